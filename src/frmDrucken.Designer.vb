<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDrucken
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDrucken))
		Me.cmdDrucken = New System.Windows.Forms.Button
		Me.cmdAbbrechen = New System.Windows.Forms.Button
		Me.grpDruckenGrafiken = New System.Windows.Forms.GroupBox
		Me.rdbDruckenSaeule = New System.Windows.Forms.RadioButton
		Me.rdbDruckenTorte = New System.Windows.Forms.RadioButton
		Me.chkDruckenAusgaben = New System.Windows.Forms.CheckBox
		Me.chkDruckenMonat = New System.Windows.Forms.CheckBox
		Me.dlgPrintHaupt = New System.Windows.Forms.PrintDialog
		Me.prtDocHaupt = New System.Drawing.Printing.PrintDocument
		Me.grpDruckenTabellen = New System.Windows.Forms.GroupBox
		Me.chkDruckenTabGesamt = New System.Windows.Forms.CheckBox
		Me.chkDruckenTabUebers = New System.Windows.Forms.CheckBox
		Me.grpDruckenGrafiken.SuspendLayout()
		Me.grpDruckenTabellen.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdDrucken
		'
		Me.cmdDrucken.Location = New System.Drawing.Point(168, 256)
		Me.cmdDrucken.Name = "cmdDrucken"
		Me.cmdDrucken.Size = New System.Drawing.Size(80, 24)
		Me.cmdDrucken.TabIndex = 0
		Me.cmdDrucken.Text = "Drucken"
		'
		'cmdAbbrechen
		'
		Me.cmdAbbrechen.Location = New System.Drawing.Point(80, 256)
		Me.cmdAbbrechen.Name = "cmdAbbrechen"
		Me.cmdAbbrechen.Size = New System.Drawing.Size(80, 24)
		Me.cmdAbbrechen.TabIndex = 1
		Me.cmdAbbrechen.Text = "Abbrechen"
		'
		'grpDruckenGrafiken
		'
		Me.grpDruckenGrafiken.Controls.Add(Me.rdbDruckenSaeule)
		Me.grpDruckenGrafiken.Controls.Add(Me.rdbDruckenTorte)
		Me.grpDruckenGrafiken.Controls.Add(Me.chkDruckenAusgaben)
		Me.grpDruckenGrafiken.Controls.Add(Me.chkDruckenMonat)
		Me.grpDruckenGrafiken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpDruckenGrafiken.Location = New System.Drawing.Point(8, 104)
		Me.grpDruckenGrafiken.Name = "grpDruckenGrafiken"
		Me.grpDruckenGrafiken.Size = New System.Drawing.Size(240, 144)
		Me.grpDruckenGrafiken.TabIndex = 7
		Me.grpDruckenGrafiken.TabStop = False
		Me.grpDruckenGrafiken.Text = "Grafiken"
		'
		'rdbDruckenSaeule
		'
		Me.rdbDruckenSaeule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rdbDruckenSaeule.Location = New System.Drawing.Point(40, 112)
		Me.rdbDruckenSaeule.Name = "rdbDruckenSaeule"
		Me.rdbDruckenSaeule.Size = New System.Drawing.Size(184, 16)
		Me.rdbDruckenSaeule.TabIndex = 10
		Me.rdbDruckenSaeule.Text = "Säulendiagramm"
		'
		'rdbDruckenTorte
		'
		Me.rdbDruckenTorte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rdbDruckenTorte.Location = New System.Drawing.Point(40, 88)
		Me.rdbDruckenTorte.Name = "rdbDruckenTorte"
		Me.rdbDruckenTorte.Size = New System.Drawing.Size(184, 16)
		Me.rdbDruckenTorte.TabIndex = 9
		Me.rdbDruckenTorte.Text = "Tortendiagramm"
		'
		'chkDruckenAusgaben
		'
		Me.chkDruckenAusgaben.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDruckenAusgaben.Location = New System.Drawing.Point(16, 64)
		Me.chkDruckenAusgaben.Name = "chkDruckenAusgaben"
		Me.chkDruckenAusgaben.Size = New System.Drawing.Size(208, 16)
		Me.chkDruckenAusgaben.TabIndex = 8
		Me.chkDruckenAusgaben.Text = "Grafische Ausgabenübersicht"
		'
		'chkDruckenMonat
		'
		Me.chkDruckenMonat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDruckenMonat.Location = New System.Drawing.Point(16, 24)
		Me.chkDruckenMonat.Name = "chkDruckenMonat"
		Me.chkDruckenMonat.Size = New System.Drawing.Size(208, 16)
		Me.chkDruckenMonat.TabIndex = 7
		Me.chkDruckenMonat.Text = "Grafische Monatsübersicht"
		'
		'dlgPrintHaupt
		'
		Me.dlgPrintHaupt.UseEXDialog = True
		'
		'prtDocHaupt
		'
		'
		'grpDruckenTabellen
		'
		Me.grpDruckenTabellen.Controls.Add(Me.chkDruckenTabGesamt)
		Me.grpDruckenTabellen.Controls.Add(Me.chkDruckenTabUebers)
		Me.grpDruckenTabellen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpDruckenTabellen.Location = New System.Drawing.Point(8, 16)
		Me.grpDruckenTabellen.Name = "grpDruckenTabellen"
		Me.grpDruckenTabellen.Size = New System.Drawing.Size(240, 80)
		Me.grpDruckenTabellen.TabIndex = 8
		Me.grpDruckenTabellen.TabStop = False
		Me.grpDruckenTabellen.Text = "Tabellen"
		'
		'chkDruckenTabGesamt
		'
		Me.chkDruckenTabGesamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDruckenTabGesamt.Location = New System.Drawing.Point(16, 48)
		Me.chkDruckenTabGesamt.Name = "chkDruckenTabGesamt"
		Me.chkDruckenTabGesamt.Size = New System.Drawing.Size(200, 16)
		Me.chkDruckenTabGesamt.TabIndex = 1
		Me.chkDruckenTabGesamt.Text = "Gesamtaufstellung"
		'
		'chkDruckenTabUebers
		'
		Me.chkDruckenTabUebers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDruckenTabUebers.Location = New System.Drawing.Point(16, 24)
		Me.chkDruckenTabUebers.Name = "chkDruckenTabUebers"
		Me.chkDruckenTabUebers.Size = New System.Drawing.Size(200, 16)
		Me.chkDruckenTabUebers.TabIndex = 0
		Me.chkDruckenTabUebers.Text = "Tabellenübersicht"
		'
		'frmDrucken
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(258, 288)
		Me.Controls.Add(Me.grpDruckenTabellen)
		Me.Controls.Add(Me.grpDruckenGrafiken)
		Me.Controls.Add(Me.cmdAbbrechen)
		Me.Controls.Add(Me.cmdDrucken)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmDrucken"
		Me.Text = "Übersicht drucken"
		Me.grpDruckenGrafiken.ResumeLayout(False)
		Me.grpDruckenTabellen.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents cmdDrucken As System.Windows.Forms.Button
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents grpDruckenGrafiken As System.Windows.Forms.GroupBox
    Friend WithEvents rdbDruckenSaeule As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDruckenTorte As System.Windows.Forms.RadioButton
    Friend WithEvents chkDruckenAusgaben As System.Windows.Forms.CheckBox
	Friend WithEvents chkDruckenMonat As System.Windows.Forms.CheckBox
	Friend WithEvents dlgPrintHaupt As System.Windows.Forms.PrintDialog
    Friend WithEvents prtDocHaupt As System.Drawing.Printing.PrintDocument
	Friend WithEvents grpDruckenTabellen As System.Windows.Forms.GroupBox
	Friend WithEvents chkDruckenTabUebers As System.Windows.Forms.CheckBox
	Friend WithEvents chkDruckenTabGesamt As System.Windows.Forms.CheckBox

End Class
