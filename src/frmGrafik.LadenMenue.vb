Partial Public Class frmGrafik

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGrafik))
        Me.picGrafik = New System.Windows.Forms.PictureBox()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuDatei = New System.Windows.Forms.MenuItem()
        Me.mnuDrucken = New System.Windows.Forms.MenuItem()
        Me.mnuBeenden = New System.Windows.Forms.MenuItem()
        Me.mnuExtras = New System.Windows.Forms.MenuItem()
        Me.mnuAnsicht = New System.Windows.Forms.MenuItem()
        Me.mnuMonat = New System.Windows.Forms.MenuItem()
        Me.mnuAusgabenMon = New System.Windows.Forms.MenuItem()
        Me.mnuJahr = New System.Windows.Forms.MenuItem()
        Me.mnuAusgabenJahr = New System.Windows.Forms.MenuItem()
        Me.mnuEntwicklung = New System.Windows.Forms.MenuItem()
        Me.mnuOptionen = New System.Windows.Forms.MenuItem()
        Me.lblUeberWaehr4 = New System.Windows.Forms.Label()
        Me.lblUeberWaehr3 = New System.Windows.Forms.Label()
        Me.lblUeberWaehr2 = New System.Windows.Forms.Label()
        Me.lblUeberWaehr1 = New System.Windows.Forms.Label()
        Me.lblAusVar = New System.Windows.Forms.Label()
        Me.lblGrafAusVar = New System.Windows.Forms.Label()
        Me.lblUebersch = New System.Windows.Forms.Label()
        Me.lblAusFix = New System.Windows.Forms.Label()
        Me.lblEin = New System.Windows.Forms.Label()
        Me.lblMonJahr = New System.Windows.Forms.Label()
        Me.lblGrafAusFix = New System.Windows.Forms.Label()
        Me.lblGrafEin = New System.Windows.Forms.Label()
        Me.grpUebersicht = New System.Windows.Forms.GroupBox()
        Me.grpDiagrAusw = New System.Windows.Forms.GroupBox()
        Me.rdbAusgVar = New System.Windows.Forms.RadioButton()
        Me.rdbAusgFix = New System.Windows.Forms.RadioButton()
        Me.rdbEinnahmen = New System.Windows.Forms.RadioButton()
        Me.lstKateg = New System.Windows.Forms.CheckedListBox()
        Me.cmdSelekt = New System.Windows.Forms.Button()
        Me.dlgPrintGrafik = New System.Windows.Forms.PrintDialog()
        Me.prtDocGrafik = New System.Drawing.Printing.PrintDocument()
        CType(Me.picGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUebersicht.SuspendLayout()
        Me.grpDiagrAusw.SuspendLayout()
        Me.SuspendLayout()
        '
        'picGrafik
        '
        Me.picGrafik.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.picGrafik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGrafik.Location = New System.Drawing.Point(336, 12)
        Me.picGrafik.Name = "picGrafik"
        Me.picGrafik.Size = New System.Drawing.Size(488, 304)
        Me.picGrafik.TabIndex = 0
        Me.picGrafik.TabStop = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDatei, Me.mnuExtras})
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
        Me.mnuDrucken.Text = "Grafik drucken"
        '
        'mnuBeenden
        '
        Me.mnuBeenden.Index = 1
        Me.mnuBeenden.Text = "Beenden"
        '
        'mnuExtras
        '
        Me.mnuExtras.Index = 1
        Me.mnuExtras.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAnsicht, Me.mnuOptionen})
        Me.mnuExtras.Text = "Extras"
        '
        'mnuAnsicht
        '
        Me.mnuAnsicht.Index = 0
        Me.mnuAnsicht.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMonat, Me.mnuAusgabenMon, Me.mnuJahr, Me.mnuAusgabenJahr, Me.mnuEntwicklung})
        Me.mnuAnsicht.Text = "Ansicht"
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
        'mnuOptionen
        '
        Me.mnuOptionen.Index = 1
        Me.mnuOptionen.Text = "Optionen"
        '
        'lblUeberWaehr4
        '
        Me.lblUeberWaehr4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberWaehr4.Location = New System.Drawing.Point(266, 144)
        Me.lblUeberWaehr4.Name = "lblUeberWaehr4"
        Me.lblUeberWaehr4.Size = New System.Drawing.Size(40, 24)
        Me.lblUeberWaehr4.TabIndex = 11
        Me.lblUeberWaehr4.Text = "waehr"
        '
        'lblUeberWaehr3
        '
        Me.lblUeberWaehr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberWaehr3.Location = New System.Drawing.Point(266, 104)
        Me.lblUeberWaehr3.Name = "lblUeberWaehr3"
        Me.lblUeberWaehr3.Size = New System.Drawing.Size(40, 24)
        Me.lblUeberWaehr3.TabIndex = 10
        Me.lblUeberWaehr3.Text = "waehr"
        '
        'lblUeberWaehr2
        '
        Me.lblUeberWaehr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberWaehr2.Location = New System.Drawing.Point(266, 72)
        Me.lblUeberWaehr2.Name = "lblUeberWaehr2"
        Me.lblUeberWaehr2.Size = New System.Drawing.Size(40, 24)
        Me.lblUeberWaehr2.TabIndex = 9
        Me.lblUeberWaehr2.Text = "waehr"
        '
        'lblUeberWaehr1
        '
        Me.lblUeberWaehr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberWaehr1.Location = New System.Drawing.Point(266, 40)
        Me.lblUeberWaehr1.Name = "lblUeberWaehr1"
        Me.lblUeberWaehr1.Size = New System.Drawing.Size(40, 24)
        Me.lblUeberWaehr1.TabIndex = 8
        Me.lblUeberWaehr1.Text = "waehr"
        '
        'lblAusVar
        '
        Me.lblAusVar.BackColor = System.Drawing.Color.White
        Me.lblAusVar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAusVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAusVar.Location = New System.Drawing.Point(184, 104)
        Me.lblAusVar.Name = "lblAusVar"
        Me.lblAusVar.Size = New System.Drawing.Size(72, 16)
        Me.lblAusVar.TabIndex = 7
        Me.lblAusVar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGrafAusVar
        '
        Me.lblGrafAusVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrafAusVar.Location = New System.Drawing.Point(8, 104)
        Me.lblGrafAusVar.Name = "lblGrafAusVar"
        Me.lblGrafAusVar.Size = New System.Drawing.Size(152, 24)
        Me.lblGrafAusVar.TabIndex = 6
        Me.lblGrafAusVar.Text = "Summe variable Ausgaben"
        '
        'lblUebersch
        '
        Me.lblUebersch.BackColor = System.Drawing.Color.White
        Me.lblUebersch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUebersch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUebersch.Location = New System.Drawing.Point(184, 144)
        Me.lblUebersch.Name = "lblUebersch"
        Me.lblUebersch.Size = New System.Drawing.Size(72, 16)
        Me.lblUebersch.TabIndex = 5
        Me.lblUebersch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAusFix
        '
        Me.lblAusFix.BackColor = System.Drawing.Color.White
        Me.lblAusFix.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAusFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAusFix.Location = New System.Drawing.Point(184, 72)
        Me.lblAusFix.Name = "lblAusFix"
        Me.lblAusFix.Size = New System.Drawing.Size(72, 16)
        Me.lblAusFix.TabIndex = 4
        Me.lblAusFix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEin
        '
        Me.lblEin.BackColor = System.Drawing.Color.White
        Me.lblEin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEin.Location = New System.Drawing.Point(184, 40)
        Me.lblEin.Name = "lblEin"
        Me.lblEin.Size = New System.Drawing.Size(72, 16)
        Me.lblEin.TabIndex = 3
        Me.lblEin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonJahr
        '
        Me.lblMonJahr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonJahr.Location = New System.Drawing.Point(8, 144)
        Me.lblMonJahr.Name = "lblMonJahr"
        Me.lblMonJahr.Size = New System.Drawing.Size(176, 24)
        Me.lblMonJahr.TabIndex = 2
        Me.lblMonJahr.Text = "Monatsüberschuss / -fehlbetrag"
        '
        'lblGrafAusFix
        '
        Me.lblGrafAusFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrafAusFix.Location = New System.Drawing.Point(8, 72)
        Me.lblGrafAusFix.Name = "lblGrafAusFix"
        Me.lblGrafAusFix.Size = New System.Drawing.Size(128, 24)
        Me.lblGrafAusFix.TabIndex = 1
        Me.lblGrafAusFix.Text = "Summe fixe Ausgaben"
        '
        'lblGrafEin
        '
        Me.lblGrafEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrafEin.Location = New System.Drawing.Point(8, 40)
        Me.lblGrafEin.Name = "lblGrafEin"
        Me.lblGrafEin.Size = New System.Drawing.Size(112, 24)
        Me.lblGrafEin.TabIndex = 0
        Me.lblGrafEin.Text = "Summe Einnahmen"
        '
        'grpUebersicht
        '
        Me.grpUebersicht.Controls.Add(Me.lblUeberWaehr4)
        Me.grpUebersicht.Controls.Add(Me.lblUeberWaehr3)
        Me.grpUebersicht.Controls.Add(Me.lblUeberWaehr2)
        Me.grpUebersicht.Controls.Add(Me.lblUeberWaehr1)
        Me.grpUebersicht.Controls.Add(Me.lblAusVar)
        Me.grpUebersicht.Controls.Add(Me.lblGrafAusVar)
        Me.grpUebersicht.Controls.Add(Me.lblUebersch)
        Me.grpUebersicht.Controls.Add(Me.lblAusFix)
        Me.grpUebersicht.Controls.Add(Me.lblEin)
        Me.grpUebersicht.Controls.Add(Me.lblMonJahr)
        Me.grpUebersicht.Controls.Add(Me.lblGrafAusFix)
        Me.grpUebersicht.Controls.Add(Me.lblGrafEin)
        Me.grpUebersicht.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUebersicht.Location = New System.Drawing.Point(8, 8)
        Me.grpUebersicht.Name = "grpUebersicht"
        Me.grpUebersicht.Size = New System.Drawing.Size(320, 184)
        Me.grpUebersicht.TabIndex = 1
        Me.grpUebersicht.TabStop = False
        Me.grpUebersicht.Text = "Monatsübersicht "
        '
        'grpDiagrAusw
        '
        Me.grpDiagrAusw.Controls.Add(Me.rdbAusgVar)
        Me.grpDiagrAusw.Controls.Add(Me.rdbAusgFix)
        Me.grpDiagrAusw.Controls.Add(Me.rdbEinnahmen)
        Me.grpDiagrAusw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDiagrAusw.Location = New System.Drawing.Point(8, 200)
        Me.grpDiagrAusw.Name = "grpDiagrAusw"
        Me.grpDiagrAusw.Size = New System.Drawing.Size(224, 96)
        Me.grpDiagrAusw.TabIndex = 5
        Me.grpDiagrAusw.TabStop = False
        Me.grpDiagrAusw.Text = "Diagrammauswahl"
        Me.grpDiagrAusw.Visible = False
        '
        'rdbAusgVar
        '
        Me.rdbAusgVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAusgVar.Location = New System.Drawing.Point(8, 72)
        Me.rdbAusgVar.Name = "rdbAusgVar"
        Me.rdbAusgVar.Size = New System.Drawing.Size(144, 16)
        Me.rdbAusgVar.TabIndex = 7
        Me.rdbAusgVar.Text = "Variable Ausgaben"
        '
        'rdbAusgFix
        '
        Me.rdbAusgFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAusgFix.Location = New System.Drawing.Point(8, 48)
        Me.rdbAusgFix.Name = "rdbAusgFix"
        Me.rdbAusgFix.Size = New System.Drawing.Size(144, 16)
        Me.rdbAusgFix.TabIndex = 6
        Me.rdbAusgFix.Text = "Fixe Ausgaben"
        '
        'rdbEinnahmen
        '
        Me.rdbEinnahmen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbEinnahmen.Location = New System.Drawing.Point(8, 24)
        Me.rdbEinnahmen.Name = "rdbEinnahmen"
        Me.rdbEinnahmen.Size = New System.Drawing.Size(144, 16)
        Me.rdbEinnahmen.TabIndex = 5
        Me.rdbEinnahmen.Text = "Einnahmen"
        '
        'lstKateg
        '
        Me.lstKateg.CheckOnClick = True
        Me.lstKateg.Location = New System.Drawing.Point(8, 312)
        Me.lstKateg.Name = "lstKateg"
        Me.lstKateg.Size = New System.Drawing.Size(224, 199)
        Me.lstKateg.TabIndex = 6
        Me.lstKateg.TabStop = False
        Me.lstKateg.UseTabStops = False
        Me.lstKateg.Visible = False
        '
        'cmdSelekt
        '
        Me.cmdSelekt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelekt.Location = New System.Drawing.Point(8, 520)
        Me.cmdSelekt.Name = "cmdSelekt"
        Me.cmdSelekt.Size = New System.Drawing.Size(104, 24)
        Me.cmdSelekt.TabIndex = 7
        Me.cmdSelekt.Text = "alle deselektieren"
        Me.cmdSelekt.Visible = False
        '
        'dlgPrintGrafik
        '
        Me.dlgPrintGrafik.UseEXDialog = True
        '
        'frmGrafik
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(830, 563)
        Me.Controls.Add(Me.cmdSelekt)
        Me.Controls.Add(Me.grpDiagrAusw)
        Me.Controls.Add(Me.grpUebersicht)
        Me.Controls.Add(Me.picGrafik)
        Me.Controls.Add(Me.lstKateg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmGrafik"
        Me.Text = "Grafische Übersicht"
        CType(Me.picGrafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUebersicht.ResumeLayout(False)
        Me.grpDiagrAusw.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#Region "Laden und Close"
    ''' <summary>
    ''' FormGrafik is set first so that other code can reach this window while it builds the view.
    ''' </summary>
    Private Sub frmGrafik_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Festlegung der Variable Sender in der DateiInOut
        FormGrafik = Me
        'Einstellen der Texte
        Einstellen_Sprache_Grafik()
        'Version einstellen
        Einstellen_Version_Grafik()

        ' Initialisiere_CheckEntwListen has to run before Befuelle_EntwicklungsListe. While the
        ' flag arrays are still Nothing, no category names are added to the list.
        Initialisiere_CheckEntwListen()
        ' Income is selected before the list is filled, so Befuelle_EntwicklungsListe takes its
        ' income branch.
        rdbEinnahmen.Checked = True

        ' lstKateg is created hidden in InitializeComponent, so this first fill is not shown yet.
        Befuelle_EntwicklungsListe()

        ' These keys must match the strings stored in AktuelleGrafik elsewhere, or the window
        ' closes.
        Select Case AktuelleGrafik
            ' Each case calls the matching menu handler directly, passing on the Load event's
            ' sender and arguments. That handler sets the menu check marks, size, captions and
            ' drawing, just as a click would.
            Case "MonatsUebers"
                mnuMonat_Click(sender, e)
            Case "AusgabenUebersMon"
                mnuAusgabenMon_Click(sender, e)
            Case "JahresUebers"
                mnuJahr_Click(sender, e)
            Case "AusgabenUebersJahr"
                mnuAusgabenJahr_Click(sender, e)
            Case "Entwicklung"
                mnuEntwicklung_Click(sender, e)
            Case Else
                ' An empty or unknown AktuelleGrafik closes the window straight after loading.
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' Clearing the view name means the next load closes at once unless a view has been set again
    ''' beforehand.
    ''' </summary>
    Private Sub frmGrafik_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        'Aktuelle Grafik löschen
        AktuelleGrafik = ""
    End Sub
#End Region

#Region "Menü"
    ''' <summary>
    ''' Runs the data check first, then names the document, then prints. Only the yearly and
    ''' development views check the twelve JahresUebersicht entries. Every other view, the yearly
    ''' expense split included, is checked against the month sums.
    ''' </summary>
    Private Sub mnuDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrucken.Click
        'Prüft ob Daten fehlerhaft sind
        If mnuJahr.Checked = True Or mnuEntwicklung.Checked = True Then
            'Für das Jahr prüfen
            For GrafJahresIndex As Integer = 0 To 11
                ' A sum of -1 marks faulty data. If any one of the twelve months is faulty,
                ' printing is skipped without any message.
                If JahresUebersicht(GrafJahresIndex).SummeEin = -1 Or JahresUebersicht(GrafJahresIndex).SummeAusFix = -1 Or JahresUebersicht(GrafJahresIndex).SummeAusVar = -1 Then
                    'Die Daten sind fehlerhaft
                    Return
                End If
            Next
            ' A month whose currency is no longer in the list is faulty too; the year overview
            ' then shows "Fehler" in its sums, which the printout cannot convert.
            If mnuJahr.Checked = True And lblEin.Text = "Fehler" Then Return
        Else
            'Für den Monat prüfen
            If SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Or SummeEinnahmen = -1 Then
                'Die Daten sind fehlerhaft
                Return
            End If
        End If

        ' Month views add a two-digit month to the document name, so March gives
        ' Haushaltsbuch_<year>_03.
        If Me.mnuMonat.Checked = True Or Me.mnuAusgabenMon.Checked = True Then
            'Monatsübersicht
            prtDocGrafik.DocumentName = "Haushaltsbuch_" & Datum.Year & "_" & Format(Datum.Month, "00")
        Else
            'Jahresübersicht
            prtDocGrafik.DocumentName = "Haushaltsbuch_" & Datum.Year
        End If

        ' Binding the dialog to the document means the printer the user picks applies to
        ' prtDocGrafik.
        dlgPrintGrafik.Document = prtDocGrafik
        ' The document is printed only when the dialog is confirmed with OK.
        If dlgPrintGrafik.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Print raises the document's PrintPage event for each page it prints.
            prtDocGrafik.Print()
        End If
    End Sub

    ''' <summary>
    ''' Closing raises Closed, and frmGrafik_Closed then clears AktuelleGrafik.
    ''' </summary>
    Private Sub mnuBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBeenden.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Monthly overview: it fills the summary labels from the three month sums and draws the month
    ''' chart. The order of steps matches the other view handlers: check marks, size, visibility,
    ''' captions, values, chart.
    ''' </summary>
    Private Sub mnuMonat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonat.Click
        'Checkstatus verändern
        Me.mnuMonat.Checked = True : Me.mnuAusgabenMon.Checked = False : Me.mnuJahr.Checked = False : Me.mnuAusgabenJahr.Checked = False : Me.mnuEntwicklung.Checked = False

        'Fenstergröße einstellen
        Einstellen_FensterGroesse()

        'Monatsübersicht anzeigen
        Me.grpUebersicht.Visible = True

        'übrige Objekte verstecken
        Einstellen_Sprache_Grafik()
        ' Of the side controls, only the summary group stays visible. The chart choice group, the
        ' category list and the select button are hidden.
        Me.grpUebersicht.Visible = True : Me.grpDiagrAusw.Visible = False : Me.lstKateg.Visible = False : Me.cmdSelekt.Visible = False

        'Texte anpassen
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
            ' If any one of the three month sums is -1, all four boxes show "Fehler". lblUebersch
            ' keeps whatever colour it had before.
            Me.lblEin.Text = "Fehler"
            Me.lblAusFix.Text = "Fehler"
            Me.lblAusVar.Text = "Fehler"
            Me.lblUebersch.Text = "Fehler"
        Else
            ' Format uses the current culture's decimal separator. The CSng below reads the text
            ' back with the same culture, so the round trip holds.
            Me.lblEin.Text = Format(SummeEinnahmen, "0.00")
            Me.lblAusFix.Text = Format(SummeAusgabenFix, "0.00")
            Me.lblAusVar.Text = Format(SummeAusgabenVar, "0.00")
            ' The surplus is income minus both kinds of expenses: 2000 - (800 + 700) gives 500.00.
            Me.lblUebersch.Text = Format(SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar), "0.00")
            ' The sign is read back from the label text after rounding, so a deficit smaller than
            ' half a cent shows as 0.00 in black rather than red.
            If CSng(lblUebersch.Text) < 0 Then
                Me.lblUebersch.ForeColor = Color.Red
            Else
                Me.lblUebersch.ForeColor = Color.Black
            End If
        End If
        'Währungen einstellen
        Me.lblUeberWaehr1.Text = StandardEinstellungen.StWaehrung.Name
        ' All four currency labels show the default currency name, whatever the view.
        Me.lblUeberWaehr2.Text = StandardEinstellungen.StWaehrung.Name
        Me.lblUeberWaehr3.Text = StandardEinstellungen.StWaehrung.Name
        Me.lblUeberWaehr4.Text = StandardEinstellungen.StWaehrung.Name

        'Diagramm zeichen
        Zeichne_Monat()
    End Sub

    ''' <summary>
    ''' Monthly expense split: every side control is hidden, the summary group included, so the
    ''' chart stands alone. Captions are set after hiding because Einstellen_Sprache_Grafik picks
    ''' the window title by the checked item.
    ''' </summary>
    Private Sub mnuAusgabenMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAusgabenMon.Click
        'Checkstatus verändern
        Me.mnuMonat.Checked = False : Me.mnuAusgabenMon.Checked = True : Me.mnuJahr.Checked = False : Me.mnuAusgabenJahr.Checked = False : Me.mnuEntwicklung.Checked = False

        'Fenstergröße einstellen
        Einstellen_FensterGroesse()

        'ÜbrigeObjekte unsichtbar machen
        Me.grpUebersicht.Visible = False : Me.grpDiagrAusw.Visible = False : Me.lstKateg.Visible = False : Me.cmdSelekt.Visible = False

        'Texte festlegen
        Einstellen_Sprache_Grafik()

        ' OnPaint passes this same pair of month tables, so a repaint draws the same split again.
        Zeichne_Ausgaben(TabelleAusgabenFix, TabelleAusgabenVar)

    End Sub

    ''' <summary>
    ''' Yearly overview: each of the twelve months is converted to the default currency and added
    ''' up. The first month with a -1 sum or an unknown currency name stops the loop and shows
    ''' "Fehler" instead.
    ''' </summary>
    Private Sub mnuJahr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJahr.Click
        'Checkstatus verändern
        Me.mnuMonat.Checked = False : Me.mnuAusgabenMon.Checked = False : Me.mnuJahr.Checked = True : Me.mnuAusgabenJahr.Checked = False : Me.mnuEntwicklung.Checked = False

        'Fenstergröße einstellen
        Einstellen_FensterGroesse()

        'Monatsübersicht einstellen
        Me.grpUebersicht.Visible = True

        'Übrige Objekte unsichtbar machen
        Me.grpDiagrAusw.Visible = False : Me.lstKateg.Visible = False : Me.cmdSelekt.Visible = False

        'Texte festlegen
        Einstellen_Sprache_Grafik()

        'Daten auslesen und Variablen füllen
        Dim JahresSummeFix, JahresSummeVar, JahresSummeEin As Single
        'Jahresschleife
        For JahresIndex As Integer = 0 To 11
            'AUf Fehler prüfen
            If JahresUebersicht(JahresIndex).SummeEin = -1 Or JahresUebersicht(JahresIndex).SummeAusFix = -1 Or JahresUebersicht(JahresIndex).SummeAusVar = -1 Then
                'Anzeige anpassen
                Me.lblEin.Text = "Fehler"
                ' The "Fehler" set in lblEin here is the text mnuDrucken_Click looks for in the
                ' yearly view.
                Me.lblAusFix.Text = "Fehler"
                Me.lblAusVar.Text = "Fehler"
                Me.lblUebersch.Text = "Fehler"
                ' The chart is still drawn on faulty data. The currency labels and the surplus
                ' colour keep their earlier values.
                Zeichne_Jahr()
                'Funktion verlassen
                Return
            End If

            'Daten voreinstellen
            Dim Faktor As Single = 0
            'Daten auslesen
            For WaehrungsIndex As Integer = 0 To UBound(Waehrung)
                ' Currencies are matched by name. The factor converts to the default currency:
                ' with a month factor of 1.5 and a default factor of 0.5, every amount is
                ' multiplied by 3.
                If JahresUebersicht(JahresIndex).Waehrung = Waehrung(WaehrungsIndex).Name Then
                    'Währungsfaktor berechnen
                    Faktor = Waehrung(WaehrungsIndex).Faktor / StandardEinstellungen.StWaehrung.Faktor
                    'Schleife verlassen
                    Exit For
                End If
            Next

            'Prüfen ob Währungsfaktor richtig definiert ist
            If Faktor = 0 Then
                'Anzeige anpassen
                Me.lblEin.Text = "Fehler"
                ' Sums already added for earlier months are thrown away, because the labels get
                ' "Fehler" instead of totals.
                Me.lblAusFix.Text = "Fehler"
                Me.lblAusVar.Text = "Fehler"
                Me.lblUebersch.Text = "Fehler"
                ' This point is reached when no currency name matched, so Faktor stayed 0. Such a
                ' month is treated as faulty data.
                Zeichne_Jahr()
                'Funktion verlassen
                Return
            End If

            ' Each month is converted on its own before it is added, so the twelve months may be
            ' kept in different currencies.
            JahresSummeEin += JahresUebersicht(JahresIndex).SummeEin * Faktor
            ' Fixed and variable expenses use the same month factor as income. A month with
            ' SummeAusFix 200 and Faktor 3 adds 600 to the fixed total.
            JahresSummeFix += JahresUebersicht(JahresIndex).SummeAusFix * Faktor
            JahresSummeVar += JahresUebersicht(JahresIndex).SummeAusVar * Faktor
        Next

        ' The yearly totals are Single values, shown with two decimals like the month view.
        Me.lblEin.Text = Format(JahresSummeEin, "0.00")
        Me.lblAusFix.Text = Format(JahresSummeFix, "0.00")
        Me.lblAusVar.Text = Format(JahresSummeVar, "0.00")
        ' For totals of 24000 income, 9600 fixed and 8400 variable, this gives 6000.00.
        Me.lblUebersch.Text = Format(JahresSummeEin - (JahresSummeFix + JahresSummeVar), "0.00")
        ' As in the month view, the sign is read from the rounded label text, so a result that
        ' rounds to 0.00 stays black.
        If CSng(lblUebersch.Text) < 0 Then
            Me.lblUebersch.ForeColor = Color.Red
        Else
            Me.lblUebersch.ForeColor = Color.Black
        End If

        'Währungen einstellen
        Me.lblUeberWaehr1.Text = StandardEinstellungen.StWaehrung.Name
        ' Amounts have already been converted to the default currency, so this one name fits all
        ' four boxes.
        Me.lblUeberWaehr2.Text = StandardEinstellungen.StWaehrung.Name
        Me.lblUeberWaehr3.Text = StandardEinstellungen.StWaehrung.Name
        Me.lblUeberWaehr4.Text = StandardEinstellungen.StWaehrung.Name

        ' The chart is drawn only after the labels are set. OnPaint also calls Zeichne_Jahr when
        ' the form repaints while this view is checked.
        Zeichne_Jahr()
    End Sub

#End Region

End Class
