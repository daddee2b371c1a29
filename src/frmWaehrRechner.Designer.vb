<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWaehrRechner
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblBetrag As System.Windows.Forms.Label
    Friend WithEvents txtBetrag As System.Windows.Forms.TextBox
    Friend WithEvents lblVon As System.Windows.Forms.Label
    Friend WithEvents cmbVon As System.Windows.Forms.ComboBox
    Friend WithEvents lblNach As System.Windows.Forms.Label
    Friend WithEvents cmbNach As System.Windows.Forms.ComboBox
    Friend WithEvents lblErgebnisText As System.Windows.Forms.Label
    Friend WithEvents lblErgebnis As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWaehrRechner))
        Me.lblBetrag = New System.Windows.Forms.Label
        Me.txtBetrag = New System.Windows.Forms.TextBox
        Me.lblVon = New System.Windows.Forms.Label
        Me.cmbVon = New System.Windows.Forms.ComboBox
        Me.lblNach = New System.Windows.Forms.Label
        Me.cmbNach = New System.Windows.Forms.ComboBox
        Me.lblErgebnisText = New System.Windows.Forms.Label
        Me.lblErgebnis = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblBetrag
        '
        Me.lblBetrag.Location = New System.Drawing.Point(8, 18)
        Me.lblBetrag.Name = "lblBetrag"
        Me.lblBetrag.Size = New System.Drawing.Size(96, 16)
        Me.lblBetrag.TabIndex = 3
        Me.lblBetrag.Text = "Betrag"
        '
        'txtBetrag
        '
        Me.txtBetrag.Location = New System.Drawing.Point(112, 16)
        Me.txtBetrag.Name = "txtBetrag"
        Me.txtBetrag.Size = New System.Drawing.Size(96, 20)
        Me.txtBetrag.TabIndex = 0
        Me.txtBetrag.Text = ""
        Me.txtBetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVon
        '
        Me.lblVon.Location = New System.Drawing.Point(8, 50)
        Me.lblVon.Name = "lblVon"
        Me.lblVon.Size = New System.Drawing.Size(96, 16)
        Me.lblVon.TabIndex = 4
        Me.lblVon.Text = "Von Währung"
        '
        'cmbVon
        '
        Me.cmbVon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVon.Location = New System.Drawing.Point(112, 48)
        Me.cmbVon.Name = "cmbVon"
        Me.cmbVon.Size = New System.Drawing.Size(96, 21)
        Me.cmbVon.TabIndex = 1
        '
        'lblNach
        '
        Me.lblNach.Location = New System.Drawing.Point(8, 82)
        Me.lblNach.Name = "lblNach"
        Me.lblNach.Size = New System.Drawing.Size(96, 16)
        Me.lblNach.TabIndex = 5
        Me.lblNach.Text = "In Währung"
        '
        'cmbNach
        '
        Me.cmbNach.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNach.Location = New System.Drawing.Point(112, 80)
        Me.cmbNach.Name = "cmbNach"
        Me.cmbNach.Size = New System.Drawing.Size(96, 21)
        Me.cmbNach.TabIndex = 2
        '
        'lblErgebnisText
        '
        Me.lblErgebnisText.Location = New System.Drawing.Point(8, 116)
        Me.lblErgebnisText.Name = "lblErgebnisText"
        Me.lblErgebnisText.Size = New System.Drawing.Size(96, 16)
        Me.lblErgebnisText.TabIndex = 6
        Me.lblErgebnisText.Text = "Ergebnis"
        '
        'lblErgebnis
        '
        Me.lblErgebnis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErgebnis.Location = New System.Drawing.Point(112, 114)
        Me.lblErgebnis.Name = "lblErgebnis"
        Me.lblErgebnis.Size = New System.Drawing.Size(96, 20)
        Me.lblErgebnis.TabIndex = 7
        Me.lblErgebnis.Text = ""
        Me.lblErgebnis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmWaehrRechner
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(218, 148)
        Me.Controls.Add(Me.lblErgebnis)
        Me.Controls.Add(Me.lblErgebnisText)
        Me.Controls.Add(Me.cmbNach)
        Me.Controls.Add(Me.lblNach)
        Me.Controls.Add(Me.cmbVon)
        Me.Controls.Add(Me.lblVon)
        Me.Controls.Add(Me.txtBetrag)
        Me.Controls.Add(Me.lblBetrag)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWaehrRechner"
        Me.Text = "Währungsrechner"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
