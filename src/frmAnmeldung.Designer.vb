<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnmeldung
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnmeldung))
        Me.lblSchluessel = New System.Windows.Forms.Label
        Me.txtSchluessel = New System.Windows.Forms.TextBox
        Me.cmdAnmelden = New System.Windows.Forms.Button
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblSchluessel
        '
        Me.lblSchluessel.Location = New System.Drawing.Point(8, 16)
        Me.lblSchluessel.Name = "lblSchluessel"
        Me.lblSchluessel.Size = New System.Drawing.Size(248, 16)
        Me.lblSchluessel.TabIndex = 3
        Me.lblSchluessel.Text = "Freischaltschlüssel"
        '
        'txtSchluessel
        '
        Me.txtSchluessel.Location = New System.Drawing.Point(8, 40)
        Me.txtSchluessel.Name = "txtSchluessel"
        Me.txtSchluessel.Size = New System.Drawing.Size(248, 20)
        Me.txtSchluessel.TabIndex = 0
        Me.txtSchluessel.Text = ""
        '
        'cmdAnmelden
        '
        Me.cmdAnmelden.Location = New System.Drawing.Point(176, 72)
        Me.cmdAnmelden.Name = "cmdAnmelden"
        Me.cmdAnmelden.Size = New System.Drawing.Size(80, 24)
        Me.cmdAnmelden.TabIndex = 1
        Me.cmdAnmelden.Text = "Anmelden"
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Location = New System.Drawing.Point(88, 72)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(80, 24)
        Me.cmdAbbrechen.TabIndex = 2
        Me.cmdAbbrechen.Text = "Abbrechen"
        '
        'frmAnmeldung
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(266, 106)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdAnmelden)
        Me.Controls.Add(Me.txtSchluessel)
        Me.Controls.Add(Me.lblSchluessel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAnmeldung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vollversion anmelden"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSchluessel As System.Windows.Forms.Label
    Friend WithEvents txtSchluessel As System.Windows.Forms.TextBox
    Friend WithEvents cmdAnmelden As System.Windows.Forms.Button
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
End Class
