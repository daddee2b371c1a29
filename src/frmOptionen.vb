Partial Public Class frmOptionen
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Builds every control through InitializeComponent, so the WithEvents fields below stay
    ''' Nothing until that call has run.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components such as the image list are released only on an explicit Dispose, not
        ' during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whatever the value of disposing, so the base form also releases its window and
        ' child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabKateg As System.Windows.Forms.TabPage
    Friend WithEvents tabWaehr As System.Windows.Forms.TabPage
    Friend WithEvents tabAllgem As System.Windows.Forms.TabPage
    Friend WithEvents tabPunkte As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Both move buttons show only an image and have TabStop off, so they are reached by mouse, not
    ''' Tab.
    ''' </summary>
    Friend WithEvents cmdKatAb As System.Windows.Forms.Button
    Friend WithEvents cmdKatAuf As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    ''' <summary>
    ''' Label7 and lblEur sit on either side of the factor text box, so that row reads "(= factor
    ''' EUR)".
    ''' </summary>
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblEur As System.Windows.Forms.Label
    Friend WithEvents lblLinkPkt As System.Windows.Forms.Label
    Friend WithEvents lblNamePkt As System.Windows.Forms.Label

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOptionen))
        Me.tabOptionen = New System.Windows.Forms.TabControl
        Me.TabKateg = New System.Windows.Forms.TabPage
        Me.grpKateg = New System.Windows.Forms.GroupBox
        Me.cmdAlpOrdnen = New System.Windows.Forms.Button
        Me.imgOptionen = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdKatAb = New System.Windows.Forms.Button
        Me.cmdKatAuf = New System.Windows.Forms.Button
        Me.cmdKatEntf = New System.Windows.Forms.Button
        Me.cmdKatHinzfg = New System.Windows.Forms.Button
        Me.lblNeueKateg = New System.Windows.Forms.Label
        Me.txtUntkat = New System.Windows.Forms.TextBox
        Me.txtKateg = New System.Windows.Forms.TextBox
        Me.lblUnterKateg = New System.Windows.Forms.Label
        Me.lblKateg = New System.Windows.Forms.Label
        Me.lstUntKat = New System.Windows.Forms.ListBox
        Me.lstKateg = New System.Windows.Forms.ListBox
        Me.rdbAusFix = New System.Windows.Forms.RadioButton
        Me.rdbAusVar = New System.Windows.Forms.RadioButton
        Me.rdbEin = New System.Windows.Forms.RadioButton
        Me.tabWaehr = New System.Windows.Forms.TabPage
        Me.grpWaehr = New System.Windows.Forms.GroupBox
        Me.lnkKurse = New System.Windows.Forms.LinkLabel
        Me.lstWaehrWaehr = New System.Windows.Forms.ListBox
        Me.lblWaehrFaktor = New System.Windows.Forms.Label
        Me.cmdWaehrEntf = New System.Windows.Forms.Button
        Me.cmdWaehrHinzfg = New System.Windows.Forms.Button
        Me.lblEur = New System.Windows.Forms.Label
        Me.txtWaehrFaktor = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblFaktWaehr = New System.Windows.Forms.Label
        Me.txtWaehrName = New System.Windows.Forms.TextBox
        Me.lblNameWaehr = New System.Windows.Forms.Label
        Me.cmbWaehrStdWaehr = New System.Windows.Forms.ComboBox
        Me.lblStdWaehr = New System.Windows.Forms.Label
        Me.tabAllgem = New System.Windows.Forms.TabPage
        Me.chkDefSpeichern = New System.Windows.Forms.CheckBox
        Me.cmbSprache = New System.Windows.Forms.ComboBox
        Me.lblSprache = New System.Windows.Forms.Label
        Me.tabPunkte = New System.Windows.Forms.TabPage
        Me.lnkPunkteInfo = New System.Windows.Forms.LinkLabel
        Me.cmdPunkteEntfernen = New System.Windows.Forms.Button
        Me.cmdPunkteHinzufuegen = New System.Windows.Forms.Button
        Me.txtPunkteLink = New System.Windows.Forms.TextBox
        Me.lblLinkPkt = New System.Windows.Forms.Label
        Me.txtPunkteName = New System.Windows.Forms.TextBox
        Me.lblNamePkt = New System.Windows.Forms.Label
        Me.lstPunkteKonten = New System.Windows.Forms.ListBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.cmdZurueck = New System.Windows.Forms.Button
        Me.tabOptionen.SuspendLayout()
        Me.TabKateg.SuspendLayout()
        Me.grpKateg.SuspendLayout()
        Me.tabWaehr.SuspendLayout()
        Me.grpWaehr.SuspendLayout()
        Me.tabAllgem.SuspendLayout()
        Me.tabPunkte.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabOptionen
        '
        Me.tabOptionen.Controls.Add(Me.TabKateg)
        Me.tabOptionen.Controls.Add(Me.tabWaehr)
        Me.tabOptionen.Controls.Add(Me.tabAllgem)
        Me.tabOptionen.Controls.Add(Me.tabPunkte)
        Me.tabOptionen.Location = New System.Drawing.Point(8, 8)
        Me.tabOptionen.Name = "tabOptionen"
        Me.tabOptionen.SelectedIndex = 0
        Me.tabOptionen.Size = New System.Drawing.Size(458, 328)
        Me.tabOptionen.TabIndex = 0
        '
        'TabKateg
        '
        Me.TabKateg.Controls.Add(Me.grpKateg)
        Me.TabKateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabKateg.Location = New System.Drawing.Point(4, 22)
        Me.TabKateg.Name = "TabKateg"
        Me.TabKateg.Size = New System.Drawing.Size(450, 302)
        Me.TabKateg.TabIndex = 0
        Me.TabKateg.Text = "Kategorien"
        '
        'grpKateg
        '
        Me.grpKateg.Controls.Add(Me.cmdAlpOrdnen)
        Me.grpKateg.Controls.Add(Me.cmdKatAb)
        Me.grpKateg.Controls.Add(Me.cmdKatAuf)
        Me.grpKateg.Controls.Add(Me.cmdKatEntf)
        Me.grpKateg.Controls.Add(Me.cmdKatHinzfg)
        Me.grpKateg.Controls.Add(Me.lblNeueKateg)
        Me.grpKateg.Controls.Add(Me.txtUntkat)
        Me.grpKateg.Controls.Add(Me.txtKateg)
        Me.grpKateg.Controls.Add(Me.lblUnterKateg)
        Me.grpKateg.Controls.Add(Me.lblKateg)
        Me.grpKateg.Controls.Add(Me.lstUntKat)
        Me.grpKateg.Controls.Add(Me.lstKateg)
        Me.grpKateg.Controls.Add(Me.rdbAusFix)
        Me.grpKateg.Controls.Add(Me.rdbAusVar)
        Me.grpKateg.Controls.Add(Me.rdbEin)
        Me.grpKateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpKateg.Location = New System.Drawing.Point(8, 8)
        Me.grpKateg.Name = "grpKateg"
        Me.grpKateg.Size = New System.Drawing.Size(434, 288)
        Me.grpKateg.TabIndex = 0
        Me.grpKateg.TabStop = False
        Me.grpKateg.Text = "Kategorien hinzufügen / entfernen"
        '
        'cmdAlpOrdnen
        '
        Me.cmdAlpOrdnen.ImageList = Me.imgOptionen
        Me.cmdAlpOrdnen.Location = New System.Drawing.Point(392, 56)
        Me.cmdAlpOrdnen.Name = "cmdAlpOrdnen"
        Me.cmdAlpOrdnen.Size = New System.Drawing.Size(32, 24)
        Me.cmdAlpOrdnen.TabIndex = 12
        Me.cmdAlpOrdnen.TabStop = False
        '
        'imgOptionen
        '
        Me.imgOptionen.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgOptionen.ImageStream = CType(resources.GetObject("imgOptionen.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgOptionen.TransparentColor = System.Drawing.Color.Transparent
        '
        'cmdKatAb
        '
        Me.cmdKatAb.Image = CType(resources.GetObject("cmdKatAb.Image"), System.Drawing.Image)
        Me.cmdKatAb.Location = New System.Drawing.Point(392, 139)
        Me.cmdKatAb.Name = "cmdKatAb"
        Me.cmdKatAb.Size = New System.Drawing.Size(32, 24)
        Me.cmdKatAb.TabIndex = 14
        Me.cmdKatAb.TabStop = False
        '
        'cmdKatAuf
        '
        Me.cmdKatAuf.Image = CType(resources.GetObject("cmdKatAuf.Image"), System.Drawing.Image)
        Me.cmdKatAuf.Location = New System.Drawing.Point(392, 104)
        Me.cmdKatAuf.Name = "cmdKatAuf"
        Me.cmdKatAuf.Size = New System.Drawing.Size(32, 24)
        Me.cmdKatAuf.TabIndex = 13
        Me.cmdKatAuf.TabStop = False
        '
        'cmdKatEntf
        '
        Me.cmdKatEntf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKatEntf.Location = New System.Drawing.Point(304, 248)
        Me.cmdKatEntf.Name = "cmdKatEntf"
        Me.cmdKatEntf.Size = New System.Drawing.Size(80, 24)
        Me.cmdKatEntf.TabIndex = 11
        Me.cmdKatEntf.Text = "&Entfernen"
        '
        'cmdKatHinzfg
        '
        Me.cmdKatHinzfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKatHinzfg.Location = New System.Drawing.Point(304, 208)
        Me.cmdKatHinzfg.Name = "cmdKatHinzfg"
        Me.cmdKatHinzfg.Size = New System.Drawing.Size(80, 24)
        Me.cmdKatHinzfg.TabIndex = 10
        Me.cmdKatHinzfg.Text = "&Hinzufügen"
        '
        'lblNeueKateg
        '
        Me.lblNeueKateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNeueKateg.Location = New System.Drawing.Point(38, 176)
        Me.lblNeueKateg.Name = "lblNeueKateg"
        Me.lblNeueKateg.Size = New System.Drawing.Size(88, 24)
        Me.lblNeueKateg.TabIndex = 9
        Me.lblNeueKateg.Text = "Neue Kategorie"
        '
        'txtUntkat
        '
        Me.txtUntkat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUntkat.Location = New System.Drawing.Point(272, 176)
        Me.txtUntkat.Name = "txtUntkat"
        Me.txtUntkat.Size = New System.Drawing.Size(112, 20)
        Me.txtUntkat.TabIndex = 8
        Me.txtUntkat.Text = ""
        '
        'txtKateg
        '
        Me.txtKateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKateg.Location = New System.Drawing.Point(144, 176)
        Me.txtKateg.Name = "txtKateg"
        Me.txtKateg.Size = New System.Drawing.Size(112, 20)
        Me.txtKateg.TabIndex = 7
        Me.txtKateg.Text = ""
        '
        'lblUnterKateg
        '
        Me.lblUnterKateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnterKateg.Location = New System.Drawing.Point(272, 29)
        Me.lblUnterKateg.Name = "lblUnterKateg"
        Me.lblUnterKateg.Size = New System.Drawing.Size(128, 24)
        Me.lblUnterKateg.TabIndex = 6
        Me.lblUnterKateg.Text = "Unterkategorien"
        '
        'lblKateg
        '
        Me.lblKateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKateg.Location = New System.Drawing.Point(144, 29)
        Me.lblKateg.Name = "lblKateg"
        Me.lblKateg.Size = New System.Drawing.Size(128, 24)
        Me.lblKateg.TabIndex = 5
        Me.lblKateg.Text = "Kategorien"
        '
        'lstUntKat
        '
        Me.lstUntKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUntKat.Location = New System.Drawing.Point(272, 56)
        Me.lstUntKat.Name = "lstUntKat"
        Me.lstUntKat.Size = New System.Drawing.Size(112, 108)
        Me.lstUntKat.TabIndex = 4
        '
        'lstKateg
        '
        Me.lstKateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstKateg.Location = New System.Drawing.Point(144, 56)
        Me.lstKateg.Name = "lstKateg"
        Me.lstKateg.Size = New System.Drawing.Size(112, 108)
        Me.lstKateg.TabIndex = 3
        '
        'rdbAusFix
        '
        Me.rdbAusFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAusFix.Location = New System.Drawing.Point(8, 56)
        Me.rdbAusFix.Name = "rdbAusFix"
        Me.rdbAusFix.Size = New System.Drawing.Size(112, 24)
        Me.rdbAusFix.TabIndex = 2
        Me.rdbAusFix.Text = "Fixe Ausgaben"
        '
        'rdbAusVar
        '
        Me.rdbAusVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAusVar.Location = New System.Drawing.Point(8, 88)
        Me.rdbAusVar.Name = "rdbAusVar"
        Me.rdbAusVar.Size = New System.Drawing.Size(128, 24)
        Me.rdbAusVar.TabIndex = 1
        Me.rdbAusVar.Text = "Variable Ausgaben"
        '
        'rdbEin
        '
        Me.rdbEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbEin.Location = New System.Drawing.Point(8, 24)
        Me.rdbEin.Name = "rdbEin"
        Me.rdbEin.Size = New System.Drawing.Size(112, 24)
        Me.rdbEin.TabIndex = 0
        Me.rdbEin.Text = "Einnahmen"
        '
        'tabWaehr
        '
        Me.tabWaehr.Controls.Add(Me.grpWaehr)
        Me.tabWaehr.Controls.Add(Me.cmbWaehrStdWaehr)
        Me.tabWaehr.Controls.Add(Me.lblStdWaehr)
        Me.tabWaehr.Location = New System.Drawing.Point(4, 22)
        Me.tabWaehr.Name = "tabWaehr"
        Me.tabWaehr.Size = New System.Drawing.Size(450, 302)
        Me.tabWaehr.TabIndex = 1
        Me.tabWaehr.Text = "Währung"
        '
        'grpWaehr
        '
        Me.grpWaehr.Controls.Add(Me.lnkKurse)
        Me.grpWaehr.Controls.Add(Me.lstWaehrWaehr)
        Me.grpWaehr.Controls.Add(Me.lblWaehrFaktor)
        Me.grpWaehr.Controls.Add(Me.cmdWaehrEntf)
        Me.grpWaehr.Controls.Add(Me.cmdWaehrHinzfg)
        Me.grpWaehr.Controls.Add(Me.lblEur)
        Me.grpWaehr.Controls.Add(Me.txtWaehrFaktor)
        Me.grpWaehr.Controls.Add(Me.Label7)
        Me.grpWaehr.Controls.Add(Me.lblFaktWaehr)
        Me.grpWaehr.Controls.Add(Me.txtWaehrName)
        Me.grpWaehr.Controls.Add(Me.lblNameWaehr)
        Me.grpWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpWaehr.Location = New System.Drawing.Point(8, 64)
        Me.grpWaehr.Name = "grpWaehr"
        Me.grpWaehr.Size = New System.Drawing.Size(434, 232)
        Me.grpWaehr.TabIndex = 2
        Me.grpWaehr.TabStop = False
        Me.grpWaehr.Text = "Währung hinzufügen / entfernen"
        '
        'lnkKurse
        '
        Me.lnkKurse.Location = New System.Drawing.Point(48, 200)
        Me.lnkKurse.Name = "lnkKurse"
        Me.lnkKurse.Size = New System.Drawing.Size(336, 16)
        Me.lnkKurse.TabIndex = 11
        Me.lnkKurse.TabStop = True
        Me.lnkKurse.Text = "aktuelle Umrechnungskurse aus dem Internet (www.google.de)"
        '
        'lstWaehrWaehr
        '
        Me.lstWaehrWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstWaehrWaehr.Location = New System.Drawing.Point(264, 32)
        Me.lstWaehrWaehr.Name = "lstWaehrWaehr"
        Me.lstWaehrWaehr.Size = New System.Drawing.Size(160, 108)
        Me.lstWaehrWaehr.TabIndex = 10
        '
        'lblWaehrFaktor
        '
        Me.lblWaehrFaktor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWaehrFaktor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaehrFaktor.Location = New System.Drawing.Point(264, 152)
        Me.lblWaehrFaktor.Name = "lblWaehrFaktor"
        Me.lblWaehrFaktor.Size = New System.Drawing.Size(160, 24)
        Me.lblWaehrFaktor.TabIndex = 9
        '
        'cmdWaehrEntf
        '
        Me.cmdWaehrEntf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWaehrEntf.Location = New System.Drawing.Point(128, 152)
        Me.cmdWaehrEntf.Name = "cmdWaehrEntf"
        Me.cmdWaehrEntf.Size = New System.Drawing.Size(80, 24)
        Me.cmdWaehrEntf.TabIndex = 5
        Me.cmdWaehrEntf.Text = "&Entfernen"
        '
        'cmdWaehrHinzfg
        '
        Me.cmdWaehrHinzfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWaehrHinzfg.Location = New System.Drawing.Point(128, 112)
        Me.cmdWaehrHinzfg.Name = "cmdWaehrHinzfg"
        Me.cmdWaehrHinzfg.Size = New System.Drawing.Size(80, 24)
        Me.cmdWaehrHinzfg.TabIndex = 4
        Me.cmdWaehrHinzfg.Text = "&Hinzufügen"
        '
        'lblEur
        '
        Me.lblEur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEur.Location = New System.Drawing.Point(208, 75)
        Me.lblEur.Name = "lblEur"
        Me.lblEur.Size = New System.Drawing.Size(32, 24)
        Me.lblEur.TabIndex = 5
        Me.lblEur.Text = "EUR)"
        '
        'txtWaehrFaktor
        '
        Me.txtWaehrFaktor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWaehrFaktor.Location = New System.Drawing.Point(144, 72)
        Me.txtWaehrFaktor.Name = "txtWaehrFaktor"
        Me.txtWaehrFaktor.Size = New System.Drawing.Size(64, 20)
        Me.txtWaehrFaktor.TabIndex = 2
        Me.txtWaehrFaktor.Text = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(128, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 24)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "(="
        '
        'lblFaktWaehr
        '
        Me.lblFaktWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaktWaehr.Location = New System.Drawing.Point(8, 74)
        Me.lblFaktWaehr.Name = "lblFaktWaehr"
        Me.lblFaktWaehr.Size = New System.Drawing.Size(120, 24)
        Me.lblFaktWaehr.TabIndex = 2
        Me.lblFaktWaehr.Text = "Umrechnungsfaktor"
        '
        'txtWaehrName
        '
        Me.txtWaehrName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWaehrName.Location = New System.Drawing.Point(144, 32)
        Me.txtWaehrName.Name = "txtWaehrName"
        Me.txtWaehrName.Size = New System.Drawing.Size(64, 20)
        Me.txtWaehrName.TabIndex = 1
        Me.txtWaehrName.Text = ""
        '
        'lblNameWaehr
        '
        Me.lblNameWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameWaehr.Location = New System.Drawing.Point(8, 33)
        Me.lblNameWaehr.Name = "lblNameWaehr"
        Me.lblNameWaehr.Size = New System.Drawing.Size(120, 24)
        Me.lblNameWaehr.TabIndex = 0
        Me.lblNameWaehr.Text = "Name (Kurzzeichen)"
        '
        'cmbWaehrStdWaehr
        '
        Me.cmbWaehrStdWaehr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaehrStdWaehr.Location = New System.Drawing.Point(152, 23)
        Me.cmbWaehrStdWaehr.Name = "cmbWaehrStdWaehr"
        Me.cmbWaehrStdWaehr.Size = New System.Drawing.Size(80, 21)
        Me.cmbWaehrStdWaehr.TabIndex = 0
        '
        'lblStdWaehr
        '
        Me.lblStdWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdWaehr.Location = New System.Drawing.Point(16, 24)
        Me.lblStdWaehr.Name = "lblStdWaehr"
        Me.lblStdWaehr.Size = New System.Drawing.Size(104, 16)
        Me.lblStdWaehr.TabIndex = 0
        Me.lblStdWaehr.Text = "Standardwährung"
        '
        'tabAllgem
        '
        Me.tabAllgem.Controls.Add(Me.chkDefSpeichern)
        Me.tabAllgem.Controls.Add(Me.cmbSprache)
        Me.tabAllgem.Controls.Add(Me.lblSprache)
        Me.tabAllgem.Location = New System.Drawing.Point(4, 22)
        Me.tabAllgem.Name = "tabAllgem"
        Me.tabAllgem.Size = New System.Drawing.Size(450, 302)
        Me.tabAllgem.TabIndex = 3
        Me.tabAllgem.Text = "Allgemein"
        '
        'chkDefSpeichern
        '
        Me.chkDefSpeichern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefSpeichern.Location = New System.Drawing.Point(96, 88)
        Me.chkDefSpeichern.Name = "chkDefSpeichern"
        Me.chkDefSpeichern.Size = New System.Drawing.Size(328, 16)
        Me.chkDefSpeichern.TabIndex = 13
        Me.chkDefSpeichern.Text = "Default-Werte für Einnahmen und fixe Ausgaben speichern"
        '
        'cmbSprache
        '
        Me.cmbSprache.Location = New System.Drawing.Point(96, 30)
        Me.cmbSprache.Name = "cmbSprache"
        Me.cmbSprache.Size = New System.Drawing.Size(112, 21)
        Me.cmbSprache.TabIndex = 1
        '
        'lblSprache
        '
        Me.lblSprache.Location = New System.Drawing.Point(16, 32)
        Me.lblSprache.Name = "lblSprache"
        Me.lblSprache.Size = New System.Drawing.Size(72, 16)
        Me.lblSprache.TabIndex = 0
        Me.lblSprache.Text = "Sprache"
        '
        'tabPunkte
        '
        Me.tabPunkte.Controls.Add(Me.lnkPunkteInfo)
        Me.tabPunkte.Controls.Add(Me.cmdPunkteEntfernen)
        Me.tabPunkte.Controls.Add(Me.cmdPunkteHinzufuegen)
        Me.tabPunkte.Controls.Add(Me.txtPunkteLink)
        Me.tabPunkte.Controls.Add(Me.lblLinkPkt)
        Me.tabPunkte.Controls.Add(Me.txtPunkteName)
        Me.tabPunkte.Controls.Add(Me.lblNamePkt)
        Me.tabPunkte.Controls.Add(Me.lstPunkteKonten)
        Me.tabPunkte.Location = New System.Drawing.Point(4, 22)
        Me.tabPunkte.Name = "tabPunkte"
        Me.tabPunkte.Size = New System.Drawing.Size(450, 302)
        Me.tabPunkte.TabIndex = 2
        Me.tabPunkte.Text = "Punktekonten"
        '
        'lnkPunkteInfo
        '
        Me.lnkPunkteInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPunkteInfo.Location = New System.Drawing.Point(8, 248)
        Me.lnkPunkteInfo.Name = "lnkPunkteInfo"
        Me.lnkPunkteInfo.Size = New System.Drawing.Size(224, 32)
        Me.lnkPunkteInfo.TabIndex = 7
        Me.lnkPunkteInfo.TabStop = True
        Me.lnkPunkteInfo.Text = "Informationen zu aktuellen Punktekonten aus dem Internet (www.google.de)"
        Me.lnkPunkteInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdPunkteEntfernen
        '
        Me.cmdPunkteEntfernen.Location = New System.Drawing.Point(136, 144)
        Me.cmdPunkteEntfernen.Name = "cmdPunkteEntfernen"
        Me.cmdPunkteEntfernen.Size = New System.Drawing.Size(80, 24)
        Me.cmdPunkteEntfernen.TabIndex = 6
        Me.cmdPunkteEntfernen.Text = "&Entfernen"
        '
        'cmdPunkteHinzufuegen
        '
        Me.cmdPunkteHinzufuegen.Location = New System.Drawing.Point(136, 104)
        Me.cmdPunkteHinzufuegen.Name = "cmdPunkteHinzufuegen"
        Me.cmdPunkteHinzufuegen.Size = New System.Drawing.Size(80, 24)
        Me.cmdPunkteHinzufuegen.TabIndex = 5
        Me.cmdPunkteHinzufuegen.Text = "&Hinzufügen"
        '
        'txtPunkteLink
        '
        Me.txtPunkteLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPunkteLink.ForeColor = System.Drawing.Color.Blue
        Me.txtPunkteLink.Location = New System.Drawing.Point(72, 64)
        Me.txtPunkteLink.Name = "txtPunkteLink"
        Me.txtPunkteLink.Size = New System.Drawing.Size(144, 20)
        Me.txtPunkteLink.TabIndex = 4
        Me.txtPunkteLink.Text = ""
        '
        'lblLinkPkt
        '
        Me.lblLinkPkt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinkPkt.Location = New System.Drawing.Point(8, 64)
        Me.lblLinkPkt.Name = "lblLinkPkt"
        Me.lblLinkPkt.Size = New System.Drawing.Size(56, 24)
        Me.lblLinkPkt.TabIndex = 3
        Me.lblLinkPkt.Text = "www-Link"
        '
        'txtPunkteName
        '
        Me.txtPunkteName.Location = New System.Drawing.Point(72, 24)
        Me.txtPunkteName.Name = "txtPunkteName"
        Me.txtPunkteName.Size = New System.Drawing.Size(144, 20)
        Me.txtPunkteName.TabIndex = 2
        Me.txtPunkteName.Text = ""
        '
        'lblNamePkt
        '
        Me.lblNamePkt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNamePkt.Location = New System.Drawing.Point(8, 27)
        Me.lblNamePkt.Name = "lblNamePkt"
        Me.lblNamePkt.Size = New System.Drawing.Size(40, 24)
        Me.lblNamePkt.TabIndex = 1
        Me.lblNamePkt.Text = "Name"
        '
        'lstPunkteKonten
        '
        Me.lstPunkteKonten.Location = New System.Drawing.Point(240, 24)
        Me.lstPunkteKonten.Name = "lstPunkteKonten"
        Me.lstPunkteKonten.Size = New System.Drawing.Size(200, 264)
        Me.lstPunkteKonten.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(376, 352)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 24)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&OK"
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Location = New System.Drawing.Point(280, 352)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(88, 24)
        Me.cmdAbbrechen.TabIndex = 2
        Me.cmdAbbrechen.Text = "&Abbrechen"
        '
        'cmdZurueck
        '
        Me.cmdZurueck.Location = New System.Drawing.Point(184, 352)
        Me.cmdZurueck.Name = "cmdZurueck"
        Me.cmdZurueck.Size = New System.Drawing.Size(88, 24)
        Me.cmdZurueck.TabIndex = 3
        Me.cmdZurueck.Text = "&Zurücksetzen"
        '
        'frmOptionen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(474, 384)
        Me.Controls.Add(Me.cmdZurueck)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.tabOptionen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmOptionen"
        Me.Text = "Optionen"
        Me.tabOptionen.ResumeLayout(False)
        Me.TabKateg.ResumeLayout(False)
        Me.grpKateg.ResumeLayout(False)
        Me.tabWaehr.ResumeLayout(False)
        Me.grpWaehr.ResumeLayout(False)
        Me.tabAllgem.ResumeLayout(False)
        Me.tabPunkte.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
