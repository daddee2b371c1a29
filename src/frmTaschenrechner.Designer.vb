<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaschenrechner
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

    Friend WithEvents txtAnzeige As System.Windows.Forms.TextBox
    Friend WithEvents cmdLoeschen As System.Windows.Forms.Button
    Friend WithEvents cmd7 As System.Windows.Forms.Button
    Friend WithEvents cmd8 As System.Windows.Forms.Button
    Friend WithEvents cmd9 As System.Windows.Forms.Button
    Friend WithEvents cmdGeteilt As System.Windows.Forms.Button
    Friend WithEvents cmd4 As System.Windows.Forms.Button
    Friend WithEvents cmd5 As System.Windows.Forms.Button
    Friend WithEvents cmd6 As System.Windows.Forms.Button
    Friend WithEvents cmdMal As System.Windows.Forms.Button
    Friend WithEvents cmd1 As System.Windows.Forms.Button
    Friend WithEvents cmd2 As System.Windows.Forms.Button
    Friend WithEvents cmd3 As System.Windows.Forms.Button
    Friend WithEvents cmdMinus As System.Windows.Forms.Button
    Friend WithEvents cmd0 As System.Windows.Forms.Button
    Friend WithEvents cmdKomma As System.Windows.Forms.Button
    Friend WithEvents cmdGleich As System.Windows.Forms.Button
    Friend WithEvents cmdPlus As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTaschenrechner))
        Me.txtAnzeige = New System.Windows.Forms.TextBox
        Me.cmdLoeschen = New System.Windows.Forms.Button
        Me.cmd7 = New System.Windows.Forms.Button
        Me.cmd8 = New System.Windows.Forms.Button
        Me.cmd9 = New System.Windows.Forms.Button
        Me.cmdGeteilt = New System.Windows.Forms.Button
        Me.cmd4 = New System.Windows.Forms.Button
        Me.cmd5 = New System.Windows.Forms.Button
        Me.cmd6 = New System.Windows.Forms.Button
        Me.cmdMal = New System.Windows.Forms.Button
        Me.cmd1 = New System.Windows.Forms.Button
        Me.cmd2 = New System.Windows.Forms.Button
        Me.cmd3 = New System.Windows.Forms.Button
        Me.cmdMinus = New System.Windows.Forms.Button
        Me.cmd0 = New System.Windows.Forms.Button
        Me.cmdKomma = New System.Windows.Forms.Button
        Me.cmdGleich = New System.Windows.Forms.Button
        Me.cmdPlus = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtAnzeige
        '
        Me.txtAnzeige.Location = New System.Drawing.Point(8, 8)
        Me.txtAnzeige.Name = "txtAnzeige"
        Me.txtAnzeige.Size = New System.Drawing.Size(184, 20)
        Me.txtAnzeige.TabIndex = 0
        Me.txtAnzeige.Text = "0"
        Me.txtAnzeige.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdLoeschen
        '
        Me.cmdLoeschen.Location = New System.Drawing.Point(8, 40)
        Me.cmdLoeschen.Name = "cmdLoeschen"
        Me.cmdLoeschen.Size = New System.Drawing.Size(184, 32)
        Me.cmdLoeschen.TabIndex = 1
        Me.cmdLoeschen.Text = "C"
        '
        'cmd7
        '
        Me.cmd7.Location = New System.Drawing.Point(8, 80)
        Me.cmd7.Name = "cmd7"
        Me.cmd7.Size = New System.Drawing.Size(40, 32)
        Me.cmd7.TabIndex = 2
        Me.cmd7.Text = "7"
        '
        'cmd8
        '
        Me.cmd8.Location = New System.Drawing.Point(56, 80)
        Me.cmd8.Name = "cmd8"
        Me.cmd8.Size = New System.Drawing.Size(40, 32)
        Me.cmd8.TabIndex = 3
        Me.cmd8.Text = "8"
        '
        'cmd9
        '
        Me.cmd9.Location = New System.Drawing.Point(104, 80)
        Me.cmd9.Name = "cmd9"
        Me.cmd9.Size = New System.Drawing.Size(40, 32)
        Me.cmd9.TabIndex = 4
        Me.cmd9.Text = "9"
        '
        'cmdGeteilt
        '
        Me.cmdGeteilt.Location = New System.Drawing.Point(152, 80)
        Me.cmdGeteilt.Name = "cmdGeteilt"
        Me.cmdGeteilt.Size = New System.Drawing.Size(40, 32)
        Me.cmdGeteilt.TabIndex = 5
        Me.cmdGeteilt.Text = "/"
        '
        'cmd4
        '
        Me.cmd4.Location = New System.Drawing.Point(8, 120)
        Me.cmd4.Name = "cmd4"
        Me.cmd4.Size = New System.Drawing.Size(40, 32)
        Me.cmd4.TabIndex = 6
        Me.cmd4.Text = "4"
        '
        'cmd5
        '
        Me.cmd5.Location = New System.Drawing.Point(56, 120)
        Me.cmd5.Name = "cmd5"
        Me.cmd5.Size = New System.Drawing.Size(40, 32)
        Me.cmd5.TabIndex = 7
        Me.cmd5.Text = "5"
        '
        'cmd6
        '
        Me.cmd6.Location = New System.Drawing.Point(104, 120)
        Me.cmd6.Name = "cmd6"
        Me.cmd6.Size = New System.Drawing.Size(40, 32)
        Me.cmd6.TabIndex = 8
        Me.cmd6.Text = "6"
        '
        'cmdMal
        '
        Me.cmdMal.Location = New System.Drawing.Point(152, 120)
        Me.cmdMal.Name = "cmdMal"
        Me.cmdMal.Size = New System.Drawing.Size(40, 32)
        Me.cmdMal.TabIndex = 9
        Me.cmdMal.Text = "x"
        '
        'cmd1
        '
        Me.cmd1.Location = New System.Drawing.Point(8, 160)
        Me.cmd1.Name = "cmd1"
        Me.cmd1.Size = New System.Drawing.Size(40, 32)
        Me.cmd1.TabIndex = 10
        Me.cmd1.Text = "1"
        '
        'cmd2
        '
        Me.cmd2.Location = New System.Drawing.Point(56, 160)
        Me.cmd2.Name = "cmd2"
        Me.cmd2.Size = New System.Drawing.Size(40, 32)
        Me.cmd2.TabIndex = 11
        Me.cmd2.Text = "2"
        '
        'cmd3
        '
        Me.cmd3.Location = New System.Drawing.Point(104, 160)
        Me.cmd3.Name = "cmd3"
        Me.cmd3.Size = New System.Drawing.Size(40, 32)
        Me.cmd3.TabIndex = 12
        Me.cmd3.Text = "3"
        '
        'cmdMinus
        '
        Me.cmdMinus.Location = New System.Drawing.Point(152, 160)
        Me.cmdMinus.Name = "cmdMinus"
        Me.cmdMinus.Size = New System.Drawing.Size(40, 32)
        Me.cmdMinus.TabIndex = 13
        Me.cmdMinus.Text = "-"
        '
        'cmd0
        '
        Me.cmd0.Location = New System.Drawing.Point(8, 200)
        Me.cmd0.Name = "cmd0"
        Me.cmd0.Size = New System.Drawing.Size(40, 32)
        Me.cmd0.TabIndex = 14
        Me.cmd0.Text = "0"
        '
        'cmdKomma
        '
        Me.cmdKomma.Location = New System.Drawing.Point(56, 200)
        Me.cmdKomma.Name = "cmdKomma"
        Me.cmdKomma.Size = New System.Drawing.Size(40, 32)
        Me.cmdKomma.TabIndex = 15
        Me.cmdKomma.Text = ","
        '
        'cmdGleich
        '
        Me.cmdGleich.Location = New System.Drawing.Point(104, 200)
        Me.cmdGleich.Name = "cmdGleich"
        Me.cmdGleich.Size = New System.Drawing.Size(40, 32)
        Me.cmdGleich.TabIndex = 16
        Me.cmdGleich.Text = "="
        '
        'cmdPlus
        '
        Me.cmdPlus.Location = New System.Drawing.Point(152, 200)
        Me.cmdPlus.Name = "cmdPlus"
        Me.cmdPlus.Size = New System.Drawing.Size(40, 32)
        Me.cmdPlus.TabIndex = 17
        Me.cmdPlus.Text = "+"
        '
        'frmTaschenrechner
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(200, 240)
        Me.Controls.Add(Me.cmdPlus)
        Me.Controls.Add(Me.cmdGleich)
        Me.Controls.Add(Me.cmdKomma)
        Me.Controls.Add(Me.cmd0)
        Me.Controls.Add(Me.cmdMinus)
        Me.Controls.Add(Me.cmd3)
        Me.Controls.Add(Me.cmd2)
        Me.Controls.Add(Me.cmd1)
        Me.Controls.Add(Me.cmdMal)
        Me.Controls.Add(Me.cmd6)
        Me.Controls.Add(Me.cmd5)
        Me.Controls.Add(Me.cmd4)
        Me.Controls.Add(Me.cmdGeteilt)
        Me.Controls.Add(Me.cmd9)
        Me.Controls.Add(Me.cmd8)
        Me.Controls.Add(Me.cmd7)
        Me.Controls.Add(Me.cmdLoeschen)
        Me.Controls.Add(Me.txtAnzeige)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTaschenrechner"
        Me.Text = "Taschenrechner"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
