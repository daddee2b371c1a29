Partial Public Class frmHaushaltsbuch_40

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHaushaltsbuch_40))
        Me.mnuMain = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuDatei = New System.Windows.Forms.MenuItem
        Me.mnuDrucken = New System.Windows.Forms.MenuItem
        Me.mnuBeenden = New System.Windows.Forms.MenuItem
        Me.mnuExtras = New System.Windows.Forms.MenuItem
        Me.mnuTaschenrechner = New System.Windows.Forms.MenuItem
        Me.mnuWaehrRechner = New System.Windows.Forms.MenuItem
        Me.mnuEinkListe = New System.Windows.Forms.MenuItem
        Me.mnuOptionen = New System.Windows.Forms.MenuItem
        Me.mnuKaufen = New System.Windows.Forms.MenuItem
        Me.mnuRegistrierung = New System.Windows.Forms.MenuItem
        Me.mnuAuswertung = New System.Windows.Forms.MenuItem
        Me.mnuMonat = New System.Windows.Forms.MenuItem
        Me.mnuAusgabenMon = New System.Windows.Forms.MenuItem
        Me.mnuJahr = New System.Windows.Forms.MenuItem
        Me.mnuAusgabenJahr = New System.Windows.Forms.MenuItem
        Me.mnuEntwicklung = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuInfo = New System.Windows.Forms.MenuItem
        Me.mnuHilfe = New System.Windows.Forms.MenuItem
        Me.grpEinnahmen = New System.Windows.Forms.GroupBox
        Me.lblEinWaehr = New System.Windows.Forms.Label
        Me.txtEinBetrag = New System.Windows.Forms.TextBox
        Me.lblEinBetrag = New System.Windows.Forms.Label
        Me.cmbEinUntKat = New System.Windows.Forms.ComboBox
        Me.cmbEinKat = New System.Windows.Forms.ComboBox
        Me.lblEinUntKat = New System.Windows.Forms.Label
        Me.lblEinKat = New System.Windows.Forms.Label
        Me.grpAusgaben = New System.Windows.Forms.GroupBox
        Me.lblAusWaehr = New System.Windows.Forms.Label
        Me.txtAusBetrag = New System.Windows.Forms.TextBox
        Me.lblAusBetrag = New System.Windows.Forms.Label
        Me.cmbAusUntKat = New System.Windows.Forms.ComboBox
        Me.cmbAusKat = New System.Windows.Forms.ComboBox
        Me.lblAusUntKat = New System.Windows.Forms.Label
        Me.lblAusKat = New System.Windows.Forms.Label
        Me.rdbAusVar = New System.Windows.Forms.RadioButton
        Me.rdbAusFix = New System.Windows.Forms.RadioButton
        Me.tabTabelle = New System.Windows.Forms.TabControl
        Me.tabEinnahmen = New System.Windows.Forms.TabPage
        Me.cmdTabEinAend = New System.Windows.Forms.Button
        Me.lblTabEinWaehr2 = New System.Windows.Forms.Label
        Me.lblTabEinWaehr1 = New System.Windows.Forms.Label
        Me.lblTabEinSumme = New System.Windows.Forms.Label
        Me.lblTabEinZwischenSumme = New System.Windows.Forms.Label
        Me.lblEinSumme = New System.Windows.Forms.Label
        Me.lblEinZwiSumme = New System.Windows.Forms.Label
        Me.cmdTabEinEntf = New System.Windows.Forms.Button
        Me.grdEin = New System.Windows.Forms.DataGrid
        Me.Standard_Ein = New System.Windows.Forms.DataGridTableStyle
        Me.Col_1_E = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_2_E = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_3_E = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_4_E = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_5_E = New System.Windows.Forms.DataGridTextBoxColumn
        Me.tabAusgabenFix = New System.Windows.Forms.TabPage
        Me.cmdTabAusFixAend = New System.Windows.Forms.Button
        Me.lblTabAusFixWaehr2 = New System.Windows.Forms.Label
        Me.lblTabAusFixWaehr1 = New System.Windows.Forms.Label
        Me.lblTabAusFixSumme = New System.Windows.Forms.Label
        Me.lblAusFixSumme = New System.Windows.Forms.Label
        Me.lblTabAusFixZwischenSumme = New System.Windows.Forms.Label
        Me.lblAusFixZwiSumme = New System.Windows.Forms.Label
        Me.cmdTabAusFixEntf = New System.Windows.Forms.Button
        Me.grdAusFix = New System.Windows.Forms.DataGrid
        Me.Standard_AusFix = New System.Windows.Forms.DataGridTableStyle
        Me.Col_1_AF = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_2_AF = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_3_AF = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_4_AF = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_5_AF = New System.Windows.Forms.DataGridTextBoxColumn
        Me.tabAusgabenVariabel = New System.Windows.Forms.TabPage
        Me.cmdTabAusVarAend = New System.Windows.Forms.Button
        Me.lblTabAusVarWaehr2 = New System.Windows.Forms.Label
        Me.lblTabAusVarWaehr1 = New System.Windows.Forms.Label
        Me.lblTabAusVarSumme = New System.Windows.Forms.Label
        Me.lblAusVarSumme = New System.Windows.Forms.Label
        Me.lblAusVarZwiSumme = New System.Windows.Forms.Label
        Me.lblTabAusVarZwischenSumme = New System.Windows.Forms.Label
        Me.cmdTabAusVarEntf = New System.Windows.Forms.Button
        Me.grdAusVar = New System.Windows.Forms.DataGrid
        Me.Standard_AusVar = New System.Windows.Forms.DataGridTableStyle
        Me.Col_1_AV = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_2_AV = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_3_AV = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_4_AV = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_5_AV = New System.Windows.Forms.DataGridTextBoxColumn
        Me.tabPunkteKonten = New System.Windows.Forms.TabPage
        Me.lblPunkte = New System.Windows.Forms.Label
        Me.txtPunkte = New System.Windows.Forms.TextBox
        Me.lblPunktekontoName = New System.Windows.Forms.Label
        Me.grdPunkteKonten = New System.Windows.Forms.DataGrid
        Me.Standard_Punkte = New System.Windows.Forms.DataGridTableStyle
        Me.Col_1_Pkt = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_2_Pkt = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_3_Pkt = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Col_4_Pkt = New System.Windows.Forms.DataGridTextBoxColumn
        Me.cmdVerwalten = New System.Windows.Forms.Button
        Me.grpGesAus = New System.Windows.Forms.GroupBox
        Me.lblGesWaehr1 = New System.Windows.Forms.Label
        Me.lblGesWaehr2 = New System.Windows.Forms.Label
        Me.lblGesWaehr3 = New System.Windows.Forms.Label
        Me.lblGesUebersch = New System.Windows.Forms.Label
        Me.lblUebersch = New System.Windows.Forms.Label
        Me.lblGesAus = New System.Windows.Forms.Label
        Me.lblGesEin = New System.Windows.Forms.Label
        Me.lblSummeAus = New System.Windows.Forms.Label
        Me.lblSummeEin = New System.Windows.Forms.Label
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.lblDatum = New System.Windows.Forms.Label
        Me.grpEinnahmen.SuspendLayout()
        Me.grpAusgaben.SuspendLayout()
        Me.tabTabelle.SuspendLayout()
        Me.tabEinnahmen.SuspendLayout()
        CType(Me.grdEin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAusgabenFix.SuspendLayout()
        CType(Me.grdAusFix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAusgabenVariabel.SuspendLayout()
        CType(Me.grdAusVar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPunkteKonten.SuspendLayout()
        CType(Me.grdPunkteKonten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGesAus.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDatei, Me.mnuExtras, Me.mnuAuswertung, Me.mnuHelp})
        '
        'mnuDatei
        '
        Me.mnuDatei.Index = 0
        Me.mnuDatei.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDrucken, Me.mnuBeenden})
        Me.mnuDatei.Text = "Datei"
        '
        'mnuDrucken
        '
        Me.mnuDrucken.Index = 0
        Me.mnuDrucken.Text = "Drucken"
        '
        'mnuBeenden
        '
        Me.mnuBeenden.Index = 1
        Me.mnuBeenden.Text = "Beenden"
        '
        'mnuExtras
        '
        Me.mnuExtras.Index = 1
        Me.mnuExtras.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTaschenrechner, Me.mnuWaehrRechner, Me.mnuEinkListe, Me.mnuOptionen, Me.mnuKaufen, Me.mnuRegistrierung})
        Me.mnuExtras.Text = "Extras"
        '
        'mnuTaschenrechner
        '
        Me.mnuTaschenrechner.Index = 0
        Me.mnuTaschenrechner.Text = "Taschenrechner"
        '
        'mnuWaehrRechner
        '
        Me.mnuWaehrRechner.Index = 1
        Me.mnuWaehrRechner.Text = "Währungsrechner"
        '
        'mnuEinkListe
        '
        Me.mnuEinkListe.Index = 2
        Me.mnuEinkListe.Text = "Einkaufsliste"
        '
        'mnuOptionen
        '
        Me.mnuOptionen.Index = 3
        Me.mnuOptionen.Text = "Optionen"
        '
        'mnuKaufen
        '
        Me.mnuKaufen.Index = 4
        Me.mnuKaufen.Text = "Vollversion anmelden / kaufen für 2.79€"
        '
        'mnuRegistrierung
        '
        Me.mnuRegistrierung.Index = 5
        Me.mnuRegistrierung.Text = "Registrierung (via Internet)"
        '
        'mnuAuswertung
        '
        Me.mnuAuswertung.Index = 2
        Me.mnuAuswertung.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMonat, Me.mnuAusgabenMon, Me.mnuJahr, Me.mnuAusgabenJahr, Me.mnuEntwicklung})
        Me.mnuAuswertung.Text = "Auswertung"
        '
        'mnuMonat
        '
        Me.mnuMonat.Index = 0
        Me.mnuMonat.Text = "Monatsübersicht"
        '
        'mnuAusgabenMon
        '
        Me.mnuAusgabenMon.Index = 1
        Me.mnuAusgabenMon.Text = "Monatliche Ausgabenübersicht"
        '
        'mnuJahr
        '
        Me.mnuJahr.Index = 2
        Me.mnuJahr.Text = "Jahresübersicht"
        '
        'mnuAusgabenJahr
        '
        Me.mnuAusgabenJahr.Index = 3
        Me.mnuAusgabenJahr.Text = "Jährliche Ausgabenübersicht"
        '
        'mnuEntwicklung
        '
        Me.mnuEntwicklung.Index = 4
        Me.mnuEntwicklung.Text = "Jährliche Entwicklung"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 3
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuInfo, Me.mnuHilfe})
        Me.mnuHelp.Text = "?"
        '
        'mnuInfo
        '
        Me.mnuInfo.Index = 0
        Me.mnuInfo.Text = "Info..."
        '
        'mnuHilfe
        '
        Me.mnuHilfe.Index = 1
        Me.mnuHilfe.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHilfe.Text = "Hilfe"
        '
        'grpEinnahmen
        '
        Me.grpEinnahmen.Controls.Add(Me.lblEinWaehr)
        Me.grpEinnahmen.Controls.Add(Me.txtEinBetrag)
        Me.grpEinnahmen.Controls.Add(Me.lblEinBetrag)
        Me.grpEinnahmen.Controls.Add(Me.cmbEinUntKat)
        Me.grpEinnahmen.Controls.Add(Me.cmbEinKat)
        Me.grpEinnahmen.Controls.Add(Me.lblEinUntKat)
        Me.grpEinnahmen.Controls.Add(Me.lblEinKat)
        Me.grpEinnahmen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpEinnahmen.Location = New System.Drawing.Point(11, 76)
        Me.grpEinnahmen.Name = "grpEinnahmen"
        Me.grpEinnahmen.Size = New System.Drawing.Size(272, 160)
        Me.grpEinnahmen.TabIndex = 2
        Me.grpEinnahmen.TabStop = False
        Me.grpEinnahmen.Text = "Einnahmen"
        '
        'lblEinWaehr
        '
        Me.lblEinWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEinWaehr.Location = New System.Drawing.Point(184, 120)
        Me.lblEinWaehr.Name = "lblEinWaehr"
        Me.lblEinWaehr.Size = New System.Drawing.Size(48, 23)
        Me.lblEinWaehr.TabIndex = 6
        Me.lblEinWaehr.Text = "waehr"
        '
        'txtEinBetrag
        '
        Me.txtEinBetrag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEinBetrag.Location = New System.Drawing.Point(104, 120)
        Me.txtEinBetrag.Name = "txtEinBetrag"
        Me.txtEinBetrag.Size = New System.Drawing.Size(72, 20)
        Me.txtEinBetrag.TabIndex = 3
        Me.txtEinBetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEinBetrag
        '
        Me.lblEinBetrag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEinBetrag.Location = New System.Drawing.Point(8, 120)
        Me.lblEinBetrag.Name = "lblEinBetrag"
        Me.lblEinBetrag.Size = New System.Drawing.Size(80, 24)
        Me.lblEinBetrag.TabIndex = 4
        Me.lblEinBetrag.Text = "Betrag"
        '
        'cmbEinUntKat
        '
        Me.cmbEinUntKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEinUntKat.Location = New System.Drawing.Point(104, 72)
        Me.cmbEinUntKat.Name = "cmbEinUntKat"
        Me.cmbEinUntKat.Size = New System.Drawing.Size(136, 21)
        Me.cmbEinUntKat.TabIndex = 2
        '
        'cmbEinKat
        '
        Me.cmbEinKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEinKat.Location = New System.Drawing.Point(104, 32)
        Me.cmbEinKat.Name = "cmbEinKat"
        Me.cmbEinKat.Size = New System.Drawing.Size(136, 21)
        Me.cmbEinKat.TabIndex = 1
        '
        'lblEinUntKat
        '
        Me.lblEinUntKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEinUntKat.Location = New System.Drawing.Point(8, 72)
        Me.lblEinUntKat.Name = "lblEinUntKat"
        Me.lblEinUntKat.Size = New System.Drawing.Size(80, 23)
        Me.lblEinUntKat.TabIndex = 1
        Me.lblEinUntKat.Text = "Unterkategorie"
        '
        'lblEinKat
        '
        Me.lblEinKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEinKat.Location = New System.Drawing.Point(9, 33)
        Me.lblEinKat.Name = "lblEinKat"
        Me.lblEinKat.Size = New System.Drawing.Size(64, 23)
        Me.lblEinKat.TabIndex = 0
        Me.lblEinKat.Text = "Kategorie"
        '
        'grpAusgaben
        '
        Me.grpAusgaben.Controls.Add(Me.lblAusWaehr)
        Me.grpAusgaben.Controls.Add(Me.txtAusBetrag)
        Me.grpAusgaben.Controls.Add(Me.lblAusBetrag)
        Me.grpAusgaben.Controls.Add(Me.cmbAusUntKat)
        Me.grpAusgaben.Controls.Add(Me.cmbAusKat)
        Me.grpAusgaben.Controls.Add(Me.lblAusUntKat)
        Me.grpAusgaben.Controls.Add(Me.lblAusKat)
        Me.grpAusgaben.Controls.Add(Me.rdbAusVar)
        Me.grpAusgaben.Controls.Add(Me.rdbAusFix)
        Me.grpAusgaben.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAusgaben.Location = New System.Drawing.Point(12, 262)
        Me.grpAusgaben.Name = "grpAusgaben"
        Me.grpAusgaben.Size = New System.Drawing.Size(272, 200)
        Me.grpAusgaben.TabIndex = 3
        Me.grpAusgaben.TabStop = False
        Me.grpAusgaben.Text = "Ausgaben"
        '
        'lblAusWaehr
        '
        Me.lblAusWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAusWaehr.Location = New System.Drawing.Point(184, 160)
        Me.lblAusWaehr.Name = "lblAusWaehr"
        Me.lblAusWaehr.Size = New System.Drawing.Size(48, 16)
        Me.lblAusWaehr.TabIndex = 8
        Me.lblAusWaehr.Text = "waehr"
        '
        'txtAusBetrag
        '
        Me.txtAusBetrag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAusBetrag.Location = New System.Drawing.Point(104, 160)
        Me.txtAusBetrag.Name = "txtAusBetrag"
        Me.txtAusBetrag.Size = New System.Drawing.Size(72, 20)
        Me.txtAusBetrag.TabIndex = 7
        Me.txtAusBetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAusBetrag
        '
        Me.lblAusBetrag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAusBetrag.Location = New System.Drawing.Point(16, 160)
        Me.lblAusBetrag.Name = "lblAusBetrag"
        Me.lblAusBetrag.Size = New System.Drawing.Size(48, 16)
        Me.lblAusBetrag.TabIndex = 6
        Me.lblAusBetrag.Text = "Betrag"
        '
        'cmbAusUntKat
        '
        Me.cmbAusUntKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAusUntKat.Location = New System.Drawing.Point(104, 112)
        Me.cmbAusUntKat.Name = "cmbAusUntKat"
        Me.cmbAusUntKat.Size = New System.Drawing.Size(136, 21)
        Me.cmbAusUntKat.TabIndex = 6
        '
        'cmbAusKat
        '
        Me.cmbAusKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAusKat.Location = New System.Drawing.Point(104, 72)
        Me.cmbAusKat.Name = "cmbAusKat"
        Me.cmbAusKat.Size = New System.Drawing.Size(136, 21)
        Me.cmbAusKat.TabIndex = 5
        '
        'lblAusUntKat
        '
        Me.lblAusUntKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAusUntKat.Location = New System.Drawing.Point(16, 113)
        Me.lblAusUntKat.Name = "lblAusUntKat"
        Me.lblAusUntKat.Size = New System.Drawing.Size(80, 16)
        Me.lblAusUntKat.TabIndex = 3
        Me.lblAusUntKat.Text = "Unterkategorie"
        '
        'lblAusKat
        '
        Me.lblAusKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAusKat.Location = New System.Drawing.Point(16, 74)
        Me.lblAusKat.Name = "lblAusKat"
        Me.lblAusKat.Size = New System.Drawing.Size(80, 16)
        Me.lblAusKat.TabIndex = 2
        Me.lblAusKat.Text = "Kategorie"
        '
        'rdbAusVar
        '
        Me.rdbAusVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAusVar.Location = New System.Drawing.Point(16, 48)
        Me.rdbAusVar.Name = "rdbAusVar"
        Me.rdbAusVar.Size = New System.Drawing.Size(120, 16)
        Me.rdbAusVar.TabIndex = 4
        Me.rdbAusVar.Text = "Variable Ausgaben"
        '
        'rdbAusFix
        '
        Me.rdbAusFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAusFix.Location = New System.Drawing.Point(16, 24)
        Me.rdbAusFix.Name = "rdbAusFix"
        Me.rdbAusFix.Size = New System.Drawing.Size(120, 16)
        Me.rdbAusFix.TabIndex = 4
        Me.rdbAusFix.Text = "Fixe Ausgaben"
        '
        'tabTabelle
        '
        Me.tabTabelle.Controls.Add(Me.tabEinnahmen)
        Me.tabTabelle.Controls.Add(Me.tabAusgabenFix)
        Me.tabTabelle.Controls.Add(Me.tabAusgabenVariabel)
        Me.tabTabelle.Controls.Add(Me.tabPunkteKonten)
        Me.tabTabelle.Location = New System.Drawing.Point(307, 8)
        Me.tabTabelle.Name = "tabTabelle"
        Me.tabTabelle.SelectedIndex = 0
        Me.tabTabelle.Size = New System.Drawing.Size(432, 309)
        Me.tabTabelle.TabIndex = 0
        Me.tabTabelle.TabStop = False
        '
        'tabEinnahmen
        '
        Me.tabEinnahmen.Controls.Add(Me.cmdTabEinAend)
        Me.tabEinnahmen.Controls.Add(Me.lblTabEinWaehr2)
        Me.tabEinnahmen.Controls.Add(Me.lblTabEinWaehr1)
        Me.tabEinnahmen.Controls.Add(Me.lblTabEinSumme)
        Me.tabEinnahmen.Controls.Add(Me.lblTabEinZwischenSumme)
        Me.tabEinnahmen.Controls.Add(Me.lblEinSumme)
        Me.tabEinnahmen.Controls.Add(Me.lblEinZwiSumme)
        Me.tabEinnahmen.Controls.Add(Me.cmdTabEinEntf)
        Me.tabEinnahmen.Controls.Add(Me.grdEin)
        Me.tabEinnahmen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabEinnahmen.Location = New System.Drawing.Point(4, 22)
        Me.tabEinnahmen.Name = "tabEinnahmen"
        Me.tabEinnahmen.Size = New System.Drawing.Size(424, 283)
        Me.tabEinnahmen.TabIndex = 0
        Me.tabEinnahmen.Text = "Einnahmen"
        '
        'cmdTabEinAend
        '
        Me.cmdTabEinAend.Enabled = False
        Me.cmdTabEinAend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabEinAend.Location = New System.Drawing.Point(8, 244)
        Me.cmdTabEinAend.Name = "cmdTabEinAend"
        Me.cmdTabEinAend.Size = New System.Drawing.Size(88, 24)
        Me.cmdTabEinAend.TabIndex = 8
        Me.cmdTabEinAend.TabStop = False
        Me.cmdTabEinAend.Text = "Ändern"
        '
        'lblTabEinWaehr2
        '
        Me.lblTabEinWaehr2.Location = New System.Drawing.Point(370, 248)
        Me.lblTabEinWaehr2.Name = "lblTabEinWaehr2"
        Me.lblTabEinWaehr2.Size = New System.Drawing.Size(40, 16)
        Me.lblTabEinWaehr2.TabIndex = 7
        Me.lblTabEinWaehr2.Text = "waehr"
        '
        'lblTabEinWaehr1
        '
        Me.lblTabEinWaehr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTabEinWaehr1.Location = New System.Drawing.Point(370, 216)
        Me.lblTabEinWaehr1.Name = "lblTabEinWaehr1"
        Me.lblTabEinWaehr1.Size = New System.Drawing.Size(40, 16)
        Me.lblTabEinWaehr1.TabIndex = 6
        Me.lblTabEinWaehr1.Text = "waehr"
        '
        'lblTabEinSumme
        '
        Me.lblTabEinSumme.BackColor = System.Drawing.Color.White
        Me.lblTabEinSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTabEinSumme.Location = New System.Drawing.Point(306, 248)
        Me.lblTabEinSumme.Name = "lblTabEinSumme"
        Me.lblTabEinSumme.Size = New System.Drawing.Size(56, 16)
        Me.lblTabEinSumme.TabIndex = 5
        Me.lblTabEinSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTabEinZwischenSumme
        '
        Me.lblTabEinZwischenSumme.BackColor = System.Drawing.Color.White
        Me.lblTabEinZwischenSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTabEinZwischenSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTabEinZwischenSumme.Location = New System.Drawing.Point(306, 216)
        Me.lblTabEinZwischenSumme.Name = "lblTabEinZwischenSumme"
        Me.lblTabEinZwischenSumme.Size = New System.Drawing.Size(56, 16)
        Me.lblTabEinZwischenSumme.TabIndex = 4
        Me.lblTabEinZwischenSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEinSumme
        '
        Me.lblEinSumme.Location = New System.Drawing.Point(193, 248)
        Me.lblEinSumme.Name = "lblEinSumme"
        Me.lblEinSumme.Size = New System.Drawing.Size(112, 24)
        Me.lblEinSumme.TabIndex = 3
        Me.lblEinSumme.Text = "Summe Einnahmen"
        '
        'lblEinZwiSumme
        '
        Me.lblEinZwiSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEinZwiSumme.Location = New System.Drawing.Point(193, 216)
        Me.lblEinZwiSumme.Name = "lblEinZwiSumme"
        Me.lblEinZwiSumme.Size = New System.Drawing.Size(96, 24)
        Me.lblEinZwiSumme.TabIndex = 2
        Me.lblEinZwiSumme.Text = "Zwischensumme"
        '
        'cmdTabEinEntf
        '
        Me.cmdTabEinEntf.Enabled = False
        Me.cmdTabEinEntf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabEinEntf.Location = New System.Drawing.Point(8, 212)
        Me.cmdTabEinEntf.Name = "cmdTabEinEntf"
        Me.cmdTabEinEntf.Size = New System.Drawing.Size(88, 24)
        Me.cmdTabEinEntf.TabIndex = 1
        Me.cmdTabEinEntf.TabStop = False
        Me.cmdTabEinEntf.Text = "Entfernen"
        '
        'grdEin
        '
        Me.grdEin.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdEin.CaptionVisible = False
        Me.grdEin.DataMember = ""
        Me.grdEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEin.GridLineColor = System.Drawing.Color.White
        Me.grdEin.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.grdEin.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdEin.Location = New System.Drawing.Point(8, 8)
        Me.grdEin.Name = "grdEin"
        Me.grdEin.PreferredColumnWidth = 78
        Me.grdEin.ReadOnly = True
        Me.grdEin.RowHeadersVisible = False
        Me.grdEin.Size = New System.Drawing.Size(410, 198)
        Me.grdEin.TabIndex = 0
        Me.grdEin.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.Standard_Ein})
        Me.grdEin.TabStop = False
        '
        'Standard_Ein
        '
        Me.Standard_Ein.DataGrid = Me.grdEin
        Me.Standard_Ein.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Col_1_E, Me.Col_2_E, Me.Col_3_E, Me.Col_4_E, Me.Col_5_E})
        Me.Standard_Ein.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Standard_Ein.MappingName = "Einnahmen"
        Me.Standard_Ein.RowHeadersVisible = False
        '
        'Col_1_E
        '
        Me.Col_1_E.Format = ""
        Me.Col_1_E.FormatInfo = Nothing
        Me.Col_1_E.HeaderText = "Kategorie"
        Me.Col_1_E.MappingName = "Kategorie"
        Me.Col_1_E.Width = 95
        '
        'Col_2_E
        '
        Me.Col_2_E.Format = ""
        Me.Col_2_E.FormatInfo = Nothing
        Me.Col_2_E.HeaderText = "Unterkategorie"
        Me.Col_2_E.MappingName = "Unterkategorie"
        Me.Col_2_E.Width = 95
        '
        'Col_3_E
        '
        Me.Col_3_E.Format = ""
        Me.Col_3_E.FormatInfo = Nothing
        Me.Col_3_E.HeaderText = "Datum"
        Me.Col_3_E.MappingName = "Datum"
        Me.Col_3_E.Width = 70
        '
        'Col_4_E
        '
        Me.Col_4_E.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_4_E.Format = ""
        Me.Col_4_E.FormatInfo = Nothing
        Me.Col_4_E.HeaderText = "Betrag"
        Me.Col_4_E.MappingName = "Betrag"
        Me.Col_4_E.Width = 70
        '
        'Col_5_E
        '
        Me.Col_5_E.Format = ""
        Me.Col_5_E.FormatInfo = Nothing
        Me.Col_5_E.HeaderText = "Währung"
        Me.Col_5_E.MappingName = "Waehrung"
        Me.Col_5_E.Width = 55
        '
        'tabAusgabenFix
        '
        Me.tabAusgabenFix.Controls.Add(Me.cmdTabAusFixAend)
        Me.tabAusgabenFix.Controls.Add(Me.lblTabAusFixWaehr2)
        Me.tabAusgabenFix.Controls.Add(Me.lblTabAusFixWaehr1)
        Me.tabAusgabenFix.Controls.Add(Me.lblTabAusFixSumme)
        Me.tabAusgabenFix.Controls.Add(Me.lblAusFixSumme)
        Me.tabAusgabenFix.Controls.Add(Me.lblTabAusFixZwischenSumme)
        Me.tabAusgabenFix.Controls.Add(Me.lblAusFixZwiSumme)
        Me.tabAusgabenFix.Controls.Add(Me.cmdTabAusFixEntf)
        Me.tabAusgabenFix.Controls.Add(Me.grdAusFix)
        Me.tabAusgabenFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAusgabenFix.Location = New System.Drawing.Point(4, 22)
        Me.tabAusgabenFix.Name = "tabAusgabenFix"
        Me.tabAusgabenFix.Size = New System.Drawing.Size(424, 283)
        Me.tabAusgabenFix.TabIndex = 1
        Me.tabAusgabenFix.Text = "Fixe Ausgaben"
        '
        'cmdTabAusFixAend
        '
        Me.cmdTabAusFixAend.Enabled = False
        Me.cmdTabAusFixAend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabAusFixAend.Location = New System.Drawing.Point(8, 244)
        Me.cmdTabAusFixAend.Name = "cmdTabAusFixAend"
        Me.cmdTabAusFixAend.Size = New System.Drawing.Size(88, 24)
        Me.cmdTabAusFixAend.TabIndex = 8
        Me.cmdTabAusFixAend.TabStop = False
        Me.cmdTabAusFixAend.Text = "Ändern"
        '
        'lblTabAusFixWaehr2
        '
        Me.lblTabAusFixWaehr2.Location = New System.Drawing.Point(370, 248)
        Me.lblTabAusFixWaehr2.Name = "lblTabAusFixWaehr2"
        Me.lblTabAusFixWaehr2.Size = New System.Drawing.Size(40, 16)
        Me.lblTabAusFixWaehr2.TabIndex = 7
        Me.lblTabAusFixWaehr2.Text = "waehr"
        '
        'lblTabAusFixWaehr1
        '
        Me.lblTabAusFixWaehr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTabAusFixWaehr1.Location = New System.Drawing.Point(370, 216)
        Me.lblTabAusFixWaehr1.Name = "lblTabAusFixWaehr1"
        Me.lblTabAusFixWaehr1.Size = New System.Drawing.Size(40, 24)
        Me.lblTabAusFixWaehr1.TabIndex = 6
        Me.lblTabAusFixWaehr1.Text = "waehr"
        '
        'lblTabAusFixSumme
        '
        Me.lblTabAusFixSumme.BackColor = System.Drawing.Color.White
        Me.lblTabAusFixSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTabAusFixSumme.Location = New System.Drawing.Point(306, 248)
        Me.lblTabAusFixSumme.Name = "lblTabAusFixSumme"
        Me.lblTabAusFixSumme.Size = New System.Drawing.Size(56, 16)
        Me.lblTabAusFixSumme.TabIndex = 5
        Me.lblTabAusFixSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAusFixSumme
        '
        Me.lblAusFixSumme.Location = New System.Drawing.Point(168, 248)
        Me.lblAusFixSumme.Name = "lblAusFixSumme"
        Me.lblAusFixSumme.Size = New System.Drawing.Size(136, 16)
        Me.lblAusFixSumme.TabIndex = 4
        Me.lblAusFixSumme.Text = "Summe fixe Ausgaben"
        '
        'lblTabAusFixZwischenSumme
        '
        Me.lblTabAusFixZwischenSumme.BackColor = System.Drawing.Color.White
        Me.lblTabAusFixZwischenSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTabAusFixZwischenSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTabAusFixZwischenSumme.Location = New System.Drawing.Point(306, 216)
        Me.lblTabAusFixZwischenSumme.Name = "lblTabAusFixZwischenSumme"
        Me.lblTabAusFixZwischenSumme.Size = New System.Drawing.Size(56, 16)
        Me.lblTabAusFixZwischenSumme.TabIndex = 3
        Me.lblTabAusFixZwischenSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAusFixZwiSumme
        '
        Me.lblAusFixZwiSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAusFixZwiSumme.Location = New System.Drawing.Point(168, 216)
        Me.lblAusFixZwiSumme.Name = "lblAusFixZwiSumme"
        Me.lblAusFixZwiSumme.Size = New System.Drawing.Size(96, 24)
        Me.lblAusFixZwiSumme.TabIndex = 2
        Me.lblAusFixZwiSumme.Text = "Zwischensumme"
        '
        'cmdTabAusFixEntf
        '
        Me.cmdTabAusFixEntf.Enabled = False
        Me.cmdTabAusFixEntf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabAusFixEntf.Location = New System.Drawing.Point(8, 212)
        Me.cmdTabAusFixEntf.Name = "cmdTabAusFixEntf"
        Me.cmdTabAusFixEntf.Size = New System.Drawing.Size(88, 24)
        Me.cmdTabAusFixEntf.TabIndex = 1
        Me.cmdTabAusFixEntf.Text = "Entfernen"
        '
        'grdAusFix
        '
        Me.grdAusFix.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdAusFix.CaptionVisible = False
        Me.grdAusFix.DataMember = ""
        Me.grdAusFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdAusFix.GridLineColor = System.Drawing.Color.White
        Me.grdAusFix.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.grdAusFix.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdAusFix.Location = New System.Drawing.Point(8, 8)
        Me.grdAusFix.Name = "grdAusFix"
        Me.grdAusFix.ReadOnly = True
        Me.grdAusFix.RowHeadersVisible = False
        Me.grdAusFix.Size = New System.Drawing.Size(410, 198)
        Me.grdAusFix.TabIndex = 0
        Me.grdAusFix.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.Standard_AusFix})
        '
        'Standard_AusFix
        '
        Me.Standard_AusFix.DataGrid = Me.grdAusFix
        Me.Standard_AusFix.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Col_1_AF, Me.Col_2_AF, Me.Col_3_AF, Me.Col_4_AF, Me.Col_5_AF})
        Me.Standard_AusFix.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Standard_AusFix.MappingName = "AusgabenFix"
        Me.Standard_AusFix.RowHeadersVisible = False
        '
        'Col_1_AF
        '
        Me.Col_1_AF.Format = ""
        Me.Col_1_AF.FormatInfo = Nothing
        Me.Col_1_AF.HeaderText = "Kategorie"
        Me.Col_1_AF.MappingName = "Kategorie"
        Me.Col_1_AF.Width = 95
        '
        'Col_2_AF
        '
        Me.Col_2_AF.Format = ""
        Me.Col_2_AF.FormatInfo = Nothing
        Me.Col_2_AF.HeaderText = "Unterkategorie"
        Me.Col_2_AF.MappingName = "Unterkategorie"
        Me.Col_2_AF.Width = 95
        '
        'Col_3_AF
        '
        Me.Col_3_AF.Format = ""
        Me.Col_3_AF.FormatInfo = Nothing
        Me.Col_3_AF.HeaderText = "Datum"
        Me.Col_3_AF.MappingName = "Datum"
        Me.Col_3_AF.Width = 70
        '
        'Col_4_AF
        '
        Me.Col_4_AF.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_4_AF.Format = ""
        Me.Col_4_AF.FormatInfo = Nothing
        Me.Col_4_AF.HeaderText = "Betrag"
        Me.Col_4_AF.MappingName = "Betrag"
        Me.Col_4_AF.Width = 70
        '
        'Col_5_AF
        '
        Me.Col_5_AF.Format = ""
        Me.Col_5_AF.FormatInfo = Nothing
        Me.Col_5_AF.HeaderText = "Währung"
        Me.Col_5_AF.MappingName = "Waehrung"
        Me.Col_5_AF.Width = 55
        '
        'tabAusgabenVariabel
        '
        Me.tabAusgabenVariabel.Controls.Add(Me.cmdTabAusVarAend)
        Me.tabAusgabenVariabel.Controls.Add(Me.lblTabAusVarWaehr2)
        Me.tabAusgabenVariabel.Controls.Add(Me.lblTabAusVarWaehr1)
        Me.tabAusgabenVariabel.Controls.Add(Me.lblTabAusVarSumme)
        Me.tabAusgabenVariabel.Controls.Add(Me.lblAusVarSumme)
        Me.tabAusgabenVariabel.Controls.Add(Me.lblAusVarZwiSumme)
        Me.tabAusgabenVariabel.Controls.Add(Me.lblTabAusVarZwischenSumme)
        Me.tabAusgabenVariabel.Controls.Add(Me.cmdTabAusVarEntf)
        Me.tabAusgabenVariabel.Controls.Add(Me.grdAusVar)
        Me.tabAusgabenVariabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAusgabenVariabel.Location = New System.Drawing.Point(4, 22)
        Me.tabAusgabenVariabel.Name = "tabAusgabenVariabel"
        Me.tabAusgabenVariabel.Size = New System.Drawing.Size(424, 283)
        Me.tabAusgabenVariabel.TabIndex = 2
        Me.tabAusgabenVariabel.Text = "Variable Ausgaben"
        '
        'cmdTabAusVarAend
        '
        Me.cmdTabAusVarAend.Enabled = False
        Me.cmdTabAusVarAend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabAusVarAend.Location = New System.Drawing.Point(8, 244)
        Me.cmdTabAusVarAend.Name = "cmdTabAusVarAend"
        Me.cmdTabAusVarAend.Size = New System.Drawing.Size(88, 24)
        Me.cmdTabAusVarAend.TabIndex = 8
        Me.cmdTabAusVarAend.TabStop = False
        Me.cmdTabAusVarAend.Text = "Ändern"
        '
        'lblTabAusVarWaehr2
        '
        Me.lblTabAusVarWaehr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTabAusVarWaehr2.Location = New System.Drawing.Point(370, 248)
        Me.lblTabAusVarWaehr2.Name = "lblTabAusVarWaehr2"
        Me.lblTabAusVarWaehr2.Size = New System.Drawing.Size(52, 24)
        Me.lblTabAusVarWaehr2.TabIndex = 7
        Me.lblTabAusVarWaehr2.Text = "waehr"
        '
        'lblTabAusVarWaehr1
        '
        Me.lblTabAusVarWaehr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTabAusVarWaehr1.Location = New System.Drawing.Point(370, 216)
        Me.lblTabAusVarWaehr1.Name = "lblTabAusVarWaehr1"
        Me.lblTabAusVarWaehr1.Size = New System.Drawing.Size(52, 24)
        Me.lblTabAusVarWaehr1.TabIndex = 6
        Me.lblTabAusVarWaehr1.Text = "waehr"
        '
        'lblTabAusVarSumme
        '
        Me.lblTabAusVarSumme.BackColor = System.Drawing.Color.White
        Me.lblTabAusVarSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTabAusVarSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTabAusVarSumme.Location = New System.Drawing.Point(306, 248)
        Me.lblTabAusVarSumme.Name = "lblTabAusVarSumme"
        Me.lblTabAusVarSumme.Size = New System.Drawing.Size(56, 16)
        Me.lblTabAusVarSumme.TabIndex = 5
        Me.lblTabAusVarSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAusVarSumme
        '
        Me.lblAusVarSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAusVarSumme.Location = New System.Drawing.Point(146, 248)
        Me.lblAusVarSumme.Name = "lblAusVarSumme"
        Me.lblAusVarSumme.Size = New System.Drawing.Size(156, 24)
        Me.lblAusVarSumme.TabIndex = 4
        Me.lblAusVarSumme.Text = "Summe variable Ausgaben"
        '
        'lblAusVarZwiSumme
        '
        Me.lblAusVarZwiSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAusVarZwiSumme.Location = New System.Drawing.Point(148, 216)
        Me.lblAusVarZwiSumme.Name = "lblAusVarZwiSumme"
        Me.lblAusVarZwiSumme.Size = New System.Drawing.Size(108, 24)
        Me.lblAusVarZwiSumme.TabIndex = 3
        Me.lblAusVarZwiSumme.Text = "Zwischensumme"
        '
        'lblTabAusVarZwischenSumme
        '
        Me.lblTabAusVarZwischenSumme.BackColor = System.Drawing.Color.White
        Me.lblTabAusVarZwischenSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTabAusVarZwischenSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTabAusVarZwischenSumme.Location = New System.Drawing.Point(306, 216)
        Me.lblTabAusVarZwischenSumme.Name = "lblTabAusVarZwischenSumme"
        Me.lblTabAusVarZwischenSumme.Size = New System.Drawing.Size(56, 16)
        Me.lblTabAusVarZwischenSumme.TabIndex = 2
        Me.lblTabAusVarZwischenSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdTabAusVarEntf
        '
        Me.cmdTabAusVarEntf.Enabled = False
        Me.cmdTabAusVarEntf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabAusVarEntf.Location = New System.Drawing.Point(8, 212)
        Me.cmdTabAusVarEntf.Name = "cmdTabAusVarEntf"
        Me.cmdTabAusVarEntf.Size = New System.Drawing.Size(88, 24)
        Me.cmdTabAusVarEntf.TabIndex = 1
        Me.cmdTabAusVarEntf.Text = "Entfernen"
        '
        'grdAusVar
        '
        Me.grdAusVar.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdAusVar.CaptionVisible = False
        Me.grdAusVar.DataMember = ""
        Me.grdAusVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdAusVar.GridLineColor = System.Drawing.Color.White
        Me.grdAusVar.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.grdAusVar.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdAusVar.Location = New System.Drawing.Point(8, 8)
        Me.grdAusVar.Name = "grdAusVar"
        Me.grdAusVar.ReadOnly = True
        Me.grdAusVar.RowHeadersVisible = False
        Me.grdAusVar.Size = New System.Drawing.Size(410, 198)
        Me.grdAusVar.TabIndex = 0
        Me.grdAusVar.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.Standard_AusVar})
        '
        'Standard_AusVar
        '
        Me.Standard_AusVar.DataGrid = Me.grdAusVar
        Me.Standard_AusVar.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Col_1_AV, Me.Col_2_AV, Me.Col_3_AV, Me.Col_4_AV, Me.Col_5_AV})
        Me.Standard_AusVar.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Standard_AusVar.MappingName = "AusgabenVar"
        Me.Standard_AusVar.RowHeadersVisible = False
        '
        'Col_1_AV
        '
        Me.Col_1_AV.Format = ""
        Me.Col_1_AV.FormatInfo = Nothing
        Me.Col_1_AV.HeaderText = "Kategorie"
        Me.Col_1_AV.MappingName = "Kategorie"
        Me.Col_1_AV.Width = 95
        '
        'Col_2_AV
        '
        Me.Col_2_AV.Format = ""
        Me.Col_2_AV.FormatInfo = Nothing
        Me.Col_2_AV.HeaderText = "Unterkategorie"
        Me.Col_2_AV.MappingName = "Unterkategorie"
        Me.Col_2_AV.Width = 95
        '
        'Col_3_AV
        '
        Me.Col_3_AV.Format = ""
        Me.Col_3_AV.FormatInfo = Nothing
        Me.Col_3_AV.HeaderText = "Datum"
        Me.Col_3_AV.MappingName = "Datum"
        Me.Col_3_AV.Width = 70
        '
        'Col_4_AV
        '
        Me.Col_4_AV.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_4_AV.Format = ""
        Me.Col_4_AV.FormatInfo = Nothing
        Me.Col_4_AV.HeaderText = "Betrag"
        Me.Col_4_AV.MappingName = "Betrag"
        Me.Col_4_AV.Width = 70
        '
        'Col_5_AV
        '
        Me.Col_5_AV.Format = ""
        Me.Col_5_AV.FormatInfo = Nothing
        Me.Col_5_AV.HeaderText = "Währung"
        Me.Col_5_AV.MappingName = "Waehrung"
        Me.Col_5_AV.Width = 55
        '
        'tabPunkteKonten
        '
        Me.tabPunkteKonten.Controls.Add(Me.lblPunkte)
        Me.tabPunkteKonten.Controls.Add(Me.txtPunkte)
        Me.tabPunkteKonten.Controls.Add(Me.lblPunktekontoName)
        Me.tabPunkteKonten.Controls.Add(Me.grdPunkteKonten)
        Me.tabPunkteKonten.Controls.Add(Me.cmdVerwalten)
        Me.tabPunkteKonten.Location = New System.Drawing.Point(4, 22)
        Me.tabPunkteKonten.Name = "tabPunkteKonten"
        Me.tabPunkteKonten.Size = New System.Drawing.Size(424, 283)
        Me.tabPunkteKonten.TabIndex = 3
        Me.tabPunkteKonten.Text = "Punktekonten"
        '
        'lblPunkte
        '
        Me.lblPunkte.Location = New System.Drawing.Point(368, 218)
        Me.lblPunkte.Name = "lblPunkte"
        Me.lblPunkte.Size = New System.Drawing.Size(40, 16)
        Me.lblPunkte.TabIndex = 3
        Me.lblPunkte.Text = "Punkte"
        '
        'txtPunkte
        '
        Me.txtPunkte.Location = New System.Drawing.Point(306, 215)
        Me.txtPunkte.Name = "txtPunkte"
        Me.txtPunkte.Size = New System.Drawing.Size(56, 20)
        Me.txtPunkte.TabIndex = 0
        Me.txtPunkte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPunktekontoName
        '
        Me.lblPunktekontoName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPunktekontoName.Location = New System.Drawing.Point(152, 262)
        Me.lblPunktekontoName.Name = "lblPunktekontoName"
        Me.lblPunktekontoName.Size = New System.Drawing.Size(120, 24)
        Me.lblPunktekontoName.TabIndex = 2
        '
        'grdPunkteKonten
        '
        Me.grdPunkteKonten.CaptionVisible = False
        Me.grdPunkteKonten.DataMember = ""
        Me.grdPunkteKonten.GridLineColor = System.Drawing.Color.White
        Me.grdPunkteKonten.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.grdPunkteKonten.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdPunkteKonten.Location = New System.Drawing.Point(8, 8)
        Me.grdPunkteKonten.Name = "grdPunkteKonten"
        Me.grdPunkteKonten.PreferredColumnWidth = 78
        Me.grdPunkteKonten.ReadOnly = True
        Me.grdPunkteKonten.RowHeadersVisible = False
        Me.grdPunkteKonten.Size = New System.Drawing.Size(410, 198)
        Me.grdPunkteKonten.TabIndex = 0
        Me.grdPunkteKonten.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.Standard_Punkte})
        '
        'Standard_Punkte
        '
        Me.Standard_Punkte.DataGrid = Me.grdPunkteKonten
        Me.Standard_Punkte.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Col_1_Pkt, Me.Col_2_Pkt, Me.Col_3_Pkt, Me.Col_4_Pkt})
        Me.Standard_Punkte.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Standard_Punkte.MappingName = "PunkteKonten"
        Me.Standard_Punkte.RowHeadersVisible = False
        '
        'Col_1_Pkt
        '
        Me.Col_1_Pkt.Format = ""
        Me.Col_1_Pkt.FormatInfo = Nothing
        Me.Col_1_Pkt.HeaderText = "Name"
        Me.Col_1_Pkt.MappingName = "Name"
        Me.Col_1_Pkt.Width = 105
        '
        'Col_2_Pkt
        '
        Me.Col_2_Pkt.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col_2_Pkt.Format = ""
        Me.Col_2_Pkt.FormatInfo = Nothing
        Me.Col_2_Pkt.HeaderText = "Punkte"
        Me.Col_2_Pkt.MappingName = "Punkte"
        Me.Col_2_Pkt.Width = 70
        '
        'Col_3_Pkt
        '
        Me.Col_3_Pkt.Format = ""
        Me.Col_3_Pkt.FormatInfo = Nothing
        Me.Col_3_Pkt.HeaderText = "Datum"
        Me.Col_3_Pkt.MappingName = "Datum"
        Me.Col_3_Pkt.Width = 70
        '
        'Col_4_Pkt
        '
        Me.Col_4_Pkt.Format = ""
        Me.Col_4_Pkt.FormatInfo = Nothing
        Me.Col_4_Pkt.HeaderText = "Link"
        Me.Col_4_Pkt.MappingName = "Link"
        Me.Col_4_Pkt.Width = 145
        '
        'cmdVerwalten
        '
        Me.cmdVerwalten.Location = New System.Drawing.Point(8, 212)
        Me.cmdVerwalten.Name = "cmdVerwalten"
        Me.cmdVerwalten.Size = New System.Drawing.Size(88, 24)
        Me.cmdVerwalten.TabIndex = 1
        Me.cmdVerwalten.Text = "Verwalten"
        '
        'grpGesAus
        '
        Me.grpGesAus.Controls.Add(Me.lblGesWaehr1)
        Me.grpGesAus.Controls.Add(Me.lblGesWaehr2)
        Me.grpGesAus.Controls.Add(Me.lblGesWaehr3)
        Me.grpGesAus.Controls.Add(Me.lblGesUebersch)
        Me.grpGesAus.Controls.Add(Me.lblUebersch)
        Me.grpGesAus.Controls.Add(Me.lblGesAus)
        Me.grpGesAus.Controls.Add(Me.lblGesEin)
        Me.grpGesAus.Controls.Add(Me.lblSummeAus)
        Me.grpGesAus.Controls.Add(Me.lblSummeEin)
        Me.grpGesAus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGesAus.Location = New System.Drawing.Point(307, 323)
        Me.grpGesAus.Name = "grpGesAus"
        Me.grpGesAus.Size = New System.Drawing.Size(432, 139)
        Me.grpGesAus.TabIndex = 5
        Me.grpGesAus.TabStop = False
        Me.grpGesAus.Text = "Gesamtübersicht"
        '
        'lblGesWaehr1
        '
        Me.lblGesWaehr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGesWaehr1.Location = New System.Drawing.Point(306, 35)
        Me.lblGesWaehr1.Name = "lblGesWaehr1"
        Me.lblGesWaehr1.Size = New System.Drawing.Size(40, 16)
        Me.lblGesWaehr1.TabIndex = 8
        Me.lblGesWaehr1.Text = "waehr"
        '
        'lblGesWaehr2
        '
        Me.lblGesWaehr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGesWaehr2.Location = New System.Drawing.Point(306, 68)
        Me.lblGesWaehr2.Name = "lblGesWaehr2"
        Me.lblGesWaehr2.Size = New System.Drawing.Size(40, 16)
        Me.lblGesWaehr2.TabIndex = 7
        Me.lblGesWaehr2.Text = "waehr"
        '
        'lblGesWaehr3
        '
        Me.lblGesWaehr3.Location = New System.Drawing.Point(306, 103)
        Me.lblGesWaehr3.Name = "lblGesWaehr3"
        Me.lblGesWaehr3.Size = New System.Drawing.Size(40, 16)
        Me.lblGesWaehr3.TabIndex = 6
        Me.lblGesWaehr3.Text = "waehr"
        '
        'lblGesUebersch
        '
        Me.lblGesUebersch.BackColor = System.Drawing.Color.White
        Me.lblGesUebersch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGesUebersch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblGesUebersch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGesUebersch.Location = New System.Drawing.Point(218, 103)
        Me.lblGesUebersch.Name = "lblGesUebersch"
        Me.lblGesUebersch.Size = New System.Drawing.Size(72, 16)
        Me.lblGesUebersch.TabIndex = 5
        Me.lblGesUebersch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUebersch
        '
        Me.lblUebersch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUebersch.Location = New System.Drawing.Point(18, 103)
        Me.lblUebersch.Name = "lblUebersch"
        Me.lblUebersch.Size = New System.Drawing.Size(192, 24)
        Me.lblUebersch.TabIndex = 4
        Me.lblUebersch.Text = "Monatsüberschuss / -fehlbetrag"
        '
        'lblGesAus
        '
        Me.lblGesAus.BackColor = System.Drawing.Color.White
        Me.lblGesAus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGesAus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblGesAus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGesAus.Location = New System.Drawing.Point(218, 68)
        Me.lblGesAus.Name = "lblGesAus"
        Me.lblGesAus.Size = New System.Drawing.Size(72, 16)
        Me.lblGesAus.TabIndex = 3
        Me.lblGesAus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGesEin
        '
        Me.lblGesEin.BackColor = System.Drawing.Color.White
        Me.lblGesEin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGesEin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblGesEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGesEin.Location = New System.Drawing.Point(218, 35)
        Me.lblGesEin.Name = "lblGesEin"
        Me.lblGesEin.Size = New System.Drawing.Size(72, 16)
        Me.lblGesEin.TabIndex = 2
        Me.lblGesEin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSummeAus
        '
        Me.lblSummeAus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSummeAus.Location = New System.Drawing.Point(18, 68)
        Me.lblSummeAus.Name = "lblSummeAus"
        Me.lblSummeAus.Size = New System.Drawing.Size(111, 24)
        Me.lblSummeAus.TabIndex = 1
        Me.lblSummeAus.Text = "Summe Ausgaben"
        '
        'lblSummeEin
        '
        Me.lblSummeEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSummeEin.Location = New System.Drawing.Point(18, 35)
        Me.lblSummeEin.Name = "lblSummeEin"
        Me.lblSummeEin.Size = New System.Drawing.Size(111, 24)
        Me.lblSummeEin.TabIndex = 0
        Me.lblSummeEin.Text = "Summe Einnahmen"
        '
        'dtpDatum
        '
        Me.dtpDatum.Location = New System.Drawing.Point(91, 30)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Size = New System.Drawing.Size(192, 20)
        Me.dtpDatum.TabIndex = 0
        '
        'lblDatum
        '
        Me.lblDatum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatum.Location = New System.Drawing.Point(21, 30)
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.Size = New System.Drawing.Size(48, 16)
        Me.lblDatum.TabIndex = 7
        Me.lblDatum.Text = "Datum"
        '
        'frmHaushaltsbuch_40
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(746, 470)
        Me.Controls.Add(Me.lblDatum)
        Me.Controls.Add(Me.dtpDatum)
        Me.Controls.Add(Me.grpGesAus)
        Me.Controls.Add(Me.tabTabelle)
        Me.Controls.Add(Me.grpAusgaben)
        Me.Controls.Add(Me.grpEinnahmen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.mnuMain
        Me.Name = "frmHaushaltsbuch_40"
        Me.Text = "Haushaltsbuch 4.0 NetBook"
        Me.grpEinnahmen.ResumeLayout(False)
        Me.grpEinnahmen.PerformLayout()
        Me.grpAusgaben.ResumeLayout(False)
        Me.grpAusgaben.PerformLayout()
        Me.tabTabelle.ResumeLayout(False)
        Me.tabEinnahmen.ResumeLayout(False)
        CType(Me.grdEin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAusgabenFix.ResumeLayout(False)
        CType(Me.grdAusFix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAusgabenVariabel.ResumeLayout(False)
        CType(Me.grdAusVar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPunkteKonten.ResumeLayout(False)
        Me.tabPunkteKonten.PerformLayout()
        CType(Me.grdPunkteKonten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGesAus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
