' Holds the chart-settings half of the graphics form. It builds the category checklist for the
' yearly development chart, draws Y-axis scales for screen and print, sets captions by language,
' fixes the window layout and enables views by the full-version flag. OnPaint sends painting to
' one drawing routine according to the checked view menu item. Initialisiere_CheckEntwListen has
' to run before Befuelle_EntwicklungsListe, because the latter adds items only when the matching
' checked-state array exists. Both walk months and categories in the same order, so array index i
' holds the checked state of list position i.
Partial Public Class frmGrafik

    ''' <summary>
    ''' Rebuilds lstKateg with every distinct category name of the twelve months, for the category
    ''' set chosen by the radio buttons. Names are listed in order of first appearance (month 0
    ''' first, then by index within a month), and each item gets its checked state from the matching
    ''' CheckedListeEntw array.
    ''' </summary>
    Private Sub Befuelle_EntwicklungsListe()

        Dim nMon As Integer
        Dim nKat As Integer
        Dim bListItemFound As Boolean
        Dim nZ As Integer

        ' Clearing first means a radio-button change or repeated call rebuilds the list from
        ' scratch instead of appending to the previous set.
        lstKateg.Items.Clear()

        For nMon = 0 To 11
            ' rdbEinnahmen and rdbAusgFix are tested first, so the final Else branch covers
            ' rdbAusgVar and also the case where no radio button is checked.
            If rdbEinnahmen.Checked = True Then
                'Überprüfen, ob Kategorie mehrfach vorhanden:
                For nKat = 0 To UBound(JahresEntwicklung(nMon).KategorieEin)
                    ' Empty strings mark unused category slots and are never listed.
                    If JahresEntwicklung(nMon).KategorieEin(nKat) <> "" Then
                        bListItemFound = False
                        ' Linear duplicate search over the items already added, so a name that
                        ' occurs in several months appears only once.
                        For nZ = 0 To lstKateg.Items.Count - 1
                            If JahresEntwicklung(nMon).KategorieEin(nKat) = lstKateg.Items(nZ) Then
                                bListItemFound = True
                                Exit For
                            End If
                        Next
                        If bListItemFound = False Then
                            ' If the checked-state array was never created, no item is added, and
                            ' the list stays empty for this category set.
                            If IsNothing(CheckedListeEntwEin) = False Then
                                ' Items.Count is the position the new item is about to take.
                                ' Example: January has A and B, February has B and C; C is third
                                ' to be added, so it reads index 2, which
                                ' Initialisiere_CheckEntwListen filled for C in the same order.
                                If CheckedListeEntwEin(lstKateg.Items.Count) = True Then
                                    'Kategorienamen kopieren
                                    lstKateg.Items.Add(JahresEntwicklung(nMon).KategorieEin(nKat), True)
                                Else
                                    lstKateg.Items.Add(JahresEntwicklung(nMon).KategorieEin(nKat), False)
                                End If
                            End If
                        End If
                    End If
                Next nKat
            ElseIf rdbAusgFix.Checked = True Then
                ' Same steps as the income branch, using the fixed-expense categories and
                ' CheckedListeEntwAusFix.
                For nKat = 0 To UBound(JahresEntwicklung(nMon).KategorieAusFix)
                    If JahresEntwicklung(nMon).KategorieAusFix(nKat) <> "" Then
                        bListItemFound = False
                        For nZ = 0 To lstKateg.Items.Count - 1
                            If JahresEntwicklung(nMon).KategorieAusFix(nKat) = lstKateg.Items(nZ) Then
                                bListItemFound = True
                                Exit For
                            End If
                        Next
                        If bListItemFound = False Then
                            If IsNothing(CheckedListeEntwAusFix) = False Then
                                If CheckedListeEntwAusFix(lstKateg.Items.Count) = True Then
                                    'Kategorienamen kopieren
                                    lstKateg.Items.Add(JahresEntwicklung(nMon).KategorieAusFix(nKat), True)
                                Else
                                    lstKateg.Items.Add(JahresEntwicklung(nMon).KategorieAusFix(nKat), False)
                                End If
                            End If
                        End If
                    End If
                Next nKat
            Else
                ' Same steps again, using the variable-expense categories and
                ' CheckedListeEntwAusVar.
                For nKat = 0 To UBound(JahresEntwicklung(nMon).KategorieAusVar)
                    If JahresEntwicklung(nMon).KategorieAusVar(nKat) <> "" Then
                        bListItemFound = False
                        For nZ = 0 To lstKateg.Items.Count - 1
                            If JahresEntwicklung(nMon).KategorieAusVar(nKat) = lstKateg.Items(nZ) Then
                                bListItemFound = True
                                Exit For
                            End If
                        Next
                        If bListItemFound = False Then
                            If IsNothing(CheckedListeEntwAusVar) = False Then
                                If CheckedListeEntwAusVar(lstKateg.Items.Count) = True Then
                                    'Kategorienamen kopieren
                                    lstKateg.Items.Add(JahresEntwicklung(nMon).KategorieAusVar(nKat), True)
                                Else
                                    lstKateg.Items.Add(JahresEntwicklung(nMon).KategorieAusVar(nKat), False)
                                End If
                            End If
                        End If
                    End If
                Next nKat
            End If
        Next nMon
        ' Monos CheckedListBox zeichnet die neuen Haken sonst nicht.
        lstKateg.Refresh()

    End Sub

    ''' <summary>
    ''' Creates the checked state for each category set by finding every distinct non-empty category
    ''' name over the twelve months and appending one True per new name. The local arrays serve only
    ''' for duplicate detection and are discarded at the end.
    ''' </summary>
    Private Sub Initialisiere_CheckEntwListen()

        Dim nMon As Integer
        Dim nKat As Integer
        Dim bListItemFound As Boolean
        Dim nZ As Integer

        Dim aEin() As String
        Dim aAusFix() As String
        Dim aAusVar() As String
        ' Each local array starts with one empty slot, and "one element that is empty" is read as
        ' "no names yet". That is why the checks below test both aEin(0) and UBound.
        ReDim aEin(0)
        ReDim aAusFix(0)
        ReDim aAusVar(0)

        For nMon = 0 To 11

            ' This walk uses the same month and index order as Befuelle_EntwicklungsListe, which
            ' is what makes the appended array positions match list positions.
            For nKat = 0 To UBound(JahresEntwicklung(nMon).KategorieEin)
                If JahresEntwicklung(nMon).KategorieEin(nKat) <> "" Then

                    bListItemFound = False

                    '----------------------------------------------
                    'Überprüfen, ob Kategorie mehrfach vorhanden:
                    '----------------------------------------------
                    If aEin(0) <> "" Or UBound(aEin) > 0 Then
                        ' The search runs only once at least one name is stored, so the empty
                        ' placeholder is never compared.
                        For nZ = 0 To UBound(aEin)
                            If JahresEntwicklung(nMon).KategorieEin(nKat) = aEin(nZ) Then
                                bListItemFound = True
                                Exit For
                            End If
                        Next
                    End If

                    ' The first new name overwrites the placeholder slot, and later ones grow the
                    ' array by one with ReDim Preserve. Example: A, B, A, C gives aEin = {A, B,
                    ' C}.
                    If bListItemFound = False Then

                        'Kategorienamen kopieren
                        If aEin(0) = "" And UBound(aEin) = 0 Then
                            aEin(0) = JahresEntwicklung(nMon).KategorieEin(nKat)
                        Else
                            ReDim Preserve aEin(UBound(aEin) + 1)
                            aEin(UBound(aEin)) = JahresEntwicklung(nMon).KategorieEin(nKat)
                        End If

                        ' A missing array is created with one True. An existing array is extended,
                        ' so entries from an earlier call stay in front and new ones follow;
                        ' alignment with list positions relies on the array starting empty.
                        If IsNothing(CheckedListeEntwEin) = True Then
                            ReDim CheckedListeEntwEin(0)
                            CheckedListeEntwEin(0) = True
                        Else
                            ReDim Preserve CheckedListeEntwEin(UBound(CheckedListeEntwEin) + 1)
                            CheckedListeEntwEin(UBound(CheckedListeEntwEin)) = True
                        End If
                    End If
                End If

            Next nKat

            '----------------------------------------------
            'Ausgaben
            '----------------------------------------------

            For nKat = 0 To UBound(JahresEntwicklung(nMon).KategorieAusFix)
                ' Same distinct-name collection for fixed expenses, feeding
                ' CheckedListeEntwAusFix.
                If JahresEntwicklung(nMon).KategorieAusFix(nKat) <> "" Then

                    bListItemFound = False
                    '----------------------------------------------
                    'Überprüfen, ob Kategorie mehrfach vorhanden:
                    '----------------------------------------------
                    If aAusFix(0) <> "" Or UBound(aAusFix) > 0 Then
                        For nZ = 0 To UBound(aAusFix)
                            If JahresEntwicklung(nMon).KategorieAusFix(nKat) = aAusFix(nZ) Then
                                bListItemFound = True
                                Exit For
                            End If
                        Next
                    End If

                    If bListItemFound = False Then

                        'Kategorienamen kopieren
                        If aAusFix(0) = "" And UBound(aAusFix) = 0 Then
                            aAusFix(0) = JahresEntwicklung(nMon).KategorieAusFix(nKat)
                        Else
                            ReDim Preserve aAusFix(UBound(aAusFix) + 1)
                            aAusFix(UBound(aAusFix)) = JahresEntwicklung(nMon).KategorieAusFix(nKat)
                        End If

                        If IsNothing(CheckedListeEntwAusFix) = True Then
                            ReDim CheckedListeEntwAusFix(0)
                            CheckedListeEntwAusFix(0) = True
                        Else
                            ReDim Preserve CheckedListeEntwAusFix(UBound(CheckedListeEntwAusFix) + 1)
                            CheckedListeEntwAusFix(UBound(CheckedListeEntwAusFix)) = True
                        End If
                    End If

                    '----------------------------------------------

                End If
            Next nKat

            ' Same distinct-name collection for variable expenses, feeding CheckedListeEntwAusVar.
            For nKat = 0 To UBound(JahresEntwicklung(nMon).KategorieAusVar)
                If JahresEntwicklung(nMon).KategorieAusVar(nKat) <> "" Then

                    bListItemFound = False
                    '----------------------------------------------
                    'Überprüfen, ob Kategorie mehrfach vorhanden:
                    '----------------------------------------------
                    If aAusVar(0) <> "" Or UBound(aAusVar) > 0 Then
                        For nZ = 0 To UBound(aAusVar)
                            If JahresEntwicklung(nMon).KategorieAusVar(nKat) = aAusVar(nZ) Then
                                bListItemFound = True
                                Exit For
                            End If
                        Next
                    End If

                    If bListItemFound = False Then

                        'Kategorienamen kopieren
                        If aAusVar(0) = "" And UBound(aAusVar) = 0 Then
                            aAusVar(0) = JahresEntwicklung(nMon).KategorieAusVar(nKat)
                        Else
                            ReDim Preserve aAusVar(UBound(aAusVar) + 1)
                            aAusVar(UBound(aAusVar)) = JahresEntwicklung(nMon).KategorieAusVar(nKat)
                        End If

                        If IsNothing(CheckedListeEntwAusVar) = True Then
                            ReDim CheckedListeEntwAusVar(0)
                            CheckedListeEntwAusVar(0) = True
                        Else
                            ReDim Preserve CheckedListeEntwAusVar(UBound(CheckedListeEntwAusVar) + 1)
                            CheckedListeEntwAusVar(UBound(CheckedListeEntwAusVar)) = True
                        End If
                    End If

                    '----------------------------------------------

                End If
            Next nKat

        Next nMon

    End Sub

    ''' <summary>
    ''' Draws the Y-axis scale for the on-screen chart in a fixed coordinate frame: origin at y 90,
    ''' top at y 10, axis at x 20. StepFakt ticks split the span evenly and are labelled with
    ''' multiples of Y_Max / StepFakt.
    ''' </summary>
    Private Sub Skaliere_Diagramm_Y(ByRef Graph As Graphics, ByVal Y_Max As Single, ByVal StepFakt As Integer)

        Dim i As Integer
        Dim ScaleFont As Font
        Dim BrushZ As SolidBrush
        Dim PenScale As Pen
        Dim Strich_Y_Oben As Single
        Dim Strich_Y_Ursprung As Single
        Dim StrichX_Start As Single
        Dim StrichY As Single
        Dim StepBreite As Single
        Dim Y_Achsenwert As Single

        ' These coordinates are absolute in whatever units the passed Graphics uses, so the scale
        ' only lines up with a chart drawn in the same frame.
        StrichX_Start = 20
        Strich_Y_Ursprung = 90
        Strich_Y_Oben = 10
        Y_Achsenwert = 0

        ' The tiny font size, pen width and coordinates are all in the same units as the axis
        ' frame, and the three objects created here are disposed at the end.
        ScaleFont = New Font("Microsoft Sans Serif", 3)
        BrushZ = New SolidBrush(Color.Black)
        PenScale = New Pen(Color.Black)
        PenScale.Width = 0.1

        ' Value per tick. With StepFakt = 0 the Single division does not throw, and the loop below
        ' runs zero times, so only "0" is drawn.
        StepBreite = (Y_Max / StepFakt)

        ' The label's right edge touches x 20, and it is vertically centred on the origin by
        ' subtracting half its measured height.
        Graph.DrawString("0", ScaleFont, BrushZ, StrichX_Start - Graph.MeasureString("0", ScaleFont).Width, Strich_Y_Ursprung - Graph.MeasureString("0", ScaleFont).Height / 2)
        ' Tick i sits at 90 - 80 / StepFakt * i. Example: StepFakt 4 gives y 70, 50, 30, 10, so
        ' the last tick lands exactly on the top line.
        For i = 1 To StepFakt

            'An Skaleneinteilung Achsenmarkierung ausrichten:
            '------------------------------------------------
            StrichY = Strich_Y_Ursprung - (Strich_Y_Ursprung - Strich_Y_Oben) / StepFakt * i
            ' Short tick mark 2 units to the right of the axis position.
            Graph.DrawLine(PenScale, StrichX_Start, StrichY, StrichX_Start + 2, StrichY)

            'Formatierung auf eine Stelle nach Komma zu runden:
            'Im Fall das Step-Breite nicht ganzzahlig ist:
            '---------------------------------------------
            If Y_Achsenwert + StepBreite - CInt(Y_Achsenwert + StepBreite) <> 0 Then
                ' A sum with a fractional part is rounded to one decimal via Format, and the
                ' string converts back to Single. Example: Y_Max 10, StepFakt 4 gives labels 2.5,
                ' 5, 7.5, 10, where 5 and 10 take the whole-number branch.
                Y_Achsenwert = Format(Y_Achsenwert + StepBreite, "0.0")
            Else
                Y_Achsenwert = Format(Y_Achsenwert + StepBreite, "0")
            End If

            ' The label is right-aligned to the axis and centred on its tick in the same way as
            ' the "0" label.
            Graph.DrawString(Y_Achsenwert, ScaleFont, BrushZ, StrichX_Start - Graph.MeasureString(Y_Achsenwert, ScaleFont).Width, StrichY - Graph.MeasureString(Y_Achsenwert, ScaleFont).Height / 2)

        Next i

        ScaleFont.Dispose()
        BrushZ.Dispose()
        PenScale.Dispose()
    End Sub
    ''' <summary>
    ''' Print version of the Y-axis scale. Positions are taken as fractions of Rahmen_DiagrKlein
    ''' instead of fixed numbers, and the form-level print font, brush and pen are used.
    ''' </summary>
    Private Sub Skaliere_Drucken_Diagramm_Y(ByRef Graph As Graphics, ByVal Y_Max As Single, ByVal StepFakt As Integer)

        Dim i As Integer
        Dim StrichX_Start As Single
        Dim Strich_Y_Ursprung As Single
        Dim Strich_Y_Oben As Single
        Dim StrichY As Single
        Dim StepBreite As Single
        Dim Y_Achsenwert As Single

        ' Example: a frame with Left 0, Top 100, Width 500 and Height 200 puts the axis at x 45,
        ' the origin at y 280 and the top at y 120.
        StrichX_Start = Rahmen_DiagrKlein.Left + (Rahmen_DiagrKlein.Width * 0.09)
        Strich_Y_Ursprung = Rahmen_DiagrKlein.Top + (Rahmen_DiagrKlein.Height * 0.9)
        Strich_Y_Oben = Rahmen_DiagrKlein.Top + (Rahmen_DiagrKlein.Height * 0.1)
        Y_Achsenwert = 0

        StepBreite = (Y_Max / StepFakt)

        ' DruckFontMittel, Brush_Schwarz and Pen_Schwarz are form fields, so unlike the screen
        ' version nothing is disposed here.
        Graph.DrawString("0", DruckFontMittel, Brush_Schwarz, StrichX_Start - Graph.MeasureString("0", DruckFontMittel).Width, Strich_Y_Ursprung - Graph.MeasureString("0", DruckFontMittel).Height / 2)
        For i = 1 To StepFakt

            'An Skaleneinteilung Achsenmarkierung ausrichten:
            '------------------------------------------------
            StrichY = Strich_Y_Ursprung - (Strich_Y_Ursprung - Strich_Y_Oben) / StepFakt * i
            ' The tick length scales with the frame at 2 percent of its width (10 units for a
            ' 500-wide frame).
            Graph.DrawLine(Pen_Schwarz, StrichX_Start, StrichY, CSng(StrichX_Start + Rahmen_DiagrKlein.Width * 0.02), StrichY)

            'Formatierung auf eine Stelle nach Komma zu runden:
            'Im Fall das Step-Breite nicht ganzzahlig ist:
            '---------------------------------------------
            If Y_Achsenwert + StepBreite - CInt(Y_Achsenwert + StepBreite) <> 0 Then
                Y_Achsenwert = Format(Y_Achsenwert + StepBreite, "0.0")
            Else
                Y_Achsenwert = Format(Y_Achsenwert + StepBreite, "0")
            End If

            Graph.DrawString(Y_Achsenwert, DruckFontMittel, Brush_Schwarz, StrichX_Start - Graph.MeasureString(Y_Achsenwert, DruckFontMittel).Width, StrichY - Graph.MeasureString(Y_Achsenwert, DruckFontMittel).Height / 2)

        Next i

    End Sub

    ''' <summary>
    ''' Sets all menu, label, group and button captions for StandardEinstellungen.Sprache. Any value
    ''' other than "Deutsch" or "English" falls back to the German texts, so those two branches have
    ''' to be kept identical.
    ''' </summary>
    Private Sub Einstellen_Sprache_Grafik()
        'Einstellen der Sprache:
        '-----------------------
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Me.Text = "Grafische Übersicht"
                mnuDatei.Text = "Datei"
                mnuBeenden.Text = "Beenden"
                mnuDrucken.Text = "Grafik drucken"
                mnuExtras.Text = "Extras"
                mnuAnsicht.Text = "Ansicht"
                mnuMonat.Text = "Monatsübersicht"
                mnuAusgabenMon.Text = "Monatliche Ausgabenübersicht"
                mnuJahr.Text = "Jahresübersicht"
                mnuAusgabenJahr.Text = "Jährlche Ausgabenübersicht"
                mnuEntwicklung.Text = "Jährliche Entwicklung"
                mnuOptionen.Text = "Optionen"

                ' After the generic caption, the window title is replaced according to the first
                ' checked view item in this order. If none is checked, the generic title stays,
                ' and grpUebersicht and lblMonJahr change only for the year and month views.
                If mnuJahr.Checked = True Then
                    grpUebersicht.Text = "Jahresübersicht"
                    lblMonJahr.Text = "Jahresüberschuss / -fehlbetrag"
                    Me.Text = "Übersicht für das Jahr " & CStr(Datum.Year)
                ElseIf mnuMonat.Checked = True Then
                    grpUebersicht.Text = "Monatsübersicht"
                    lblMonJahr.Text = "Monatsüberschuss / -fehlbetrag"
                    ' The month and year come from Datum, so this must run again after Datum or
                    ' the checked view changes, or the title goes stale.
                    Me.Text = "Übersicht für den Monat " & MonthName(Datum.Month) & " " & CStr(Datum.Year)
                ElseIf mnuAusgabenMon.Checked = True Then
                    Me.Text = "Aufteilung der Ausgaben für den Monat " & MonthName(Datum.Month) & " " & CStr(Datum.Year)
                ElseIf mnuAusgabenJahr.Checked = True Then
                    Me.Text = "Aufteilung der Ausgaben für das Jahr " & CStr(Datum.Year)
                ElseIf mnuEntwicklung.Checked = True Then
                    Me.Text = "Entwicklung der Einnahmen und Ausgaben für das Jahr " & CStr(Datum.Year)
                End If

                lblGrafEin.Text = "Summe Einnahmen"
                lblGrafAusFix.Text = "Summe fixe Ausgaben"
                lblGrafAusVar.Text = "Summe variable Ausgaben"
                grpDiagrAusw.Text = "Diagrammauswahl"
                rdbEinnahmen.Text = "Einnahmen"
                rdbAusgFix.Text = "Fixe Ausgaben"
                rdbAusgVar.Text = "Variable Ausgaben"
                cmdSelekt.Text = "Alle deselektieren"

            ' English captions, with the same view-dependent title rules as the German branch.
            Case "English"
                Me.Text = "Graphical overview"
                mnuDatei.Text = "File"
                mnuBeenden.Text = "Close"
                mnuDrucken.Text = "Print chart"
                mnuExtras.Text = "Tools"
                mnuAnsicht.Text = "View"
                mnuMonat.Text = "Monthly overview"
                mnuAusgabenMon.Text = "Monthly expens overview"
                mnuJahr.Text = "Yearly overview"
                mnuAusgabenJahr.Text = "Yearly expens overview"
                mnuEntwicklung.Text = "Yearly Development"
                mnuOptionen.Text = "Options"

                If mnuJahr.Checked = True Then
                    grpUebersicht.Text = "Yearly Overview"
                    lblMonJahr.Text = "Yearly profit / loss"
                    Me.Text = "Overview of the year " & CStr(Datum.Year)
                ElseIf mnuMonat.Checked = True Then
                    grpUebersicht.Text = "Monthly overview"
                    lblMonJahr.Text = "Monthly profit / loss"
                    Me.Text = "Overview of the month " & MonthName(Datum.Month) & " " & CStr(Datum.Year)
                ElseIf mnuAusgabenMon.Checked = True Then
                    Me.Text = "Overview of expenses of month " & MonthName(Datum.Month) & " " & CStr(Datum.Year)
                ElseIf mnuAusgabenJahr.Checked = True Then
                    Me.Text = "Overview of expenses of year " & CStr(Datum.Year)
                ElseIf mnuEntwicklung.Checked = True Then
                    Me.Text = "Development of income and expenses for the year " & CStr(Datum.Year)
                End If

                lblGrafEin.Text = "Total income"
                lblGrafAusFix.Text = "Total fix expenses"
                lblGrafAusVar.Text = "Total variable expenses"
                grpDiagrAusw.Text = "Chart selection"
                rdbEinnahmen.Text = "Income"
                rdbAusgFix.Text = "Fix expenses"
                rdbAusgVar.Text = "Variable expenses"
                cmdSelekt.Text = "Deselect all"

            ' Fallback branch, text for text the same as the "Deutsch" case.
            Case Else
                Me.Text = "Grafische Übersicht"
                mnuDatei.Text = "Datei"
                mnuBeenden.Text = "Beenden"
                mnuDrucken.Text = "Grafik drucken"
                mnuExtras.Text = "Extras"
                mnuAnsicht.Text = "Ansicht"
                mnuMonat.Text = "Monatsübersicht"
                mnuAusgabenMon.Text = "Monatliche Ausgabenübersicht"
                mnuJahr.Text = "Jahresübersicht"
                mnuAusgabenJahr.Text = "Jährlche Ausgabenübersicht"
                mnuEntwicklung.Text = "Jährliche Entwicklung"
                mnuOptionen.Text = "Optionen"

                If mnuJahr.Checked = True Then
                    grpUebersicht.Text = "Jahresübersicht"
                    lblMonJahr.Text = "Jahresüberschuss / -fehlbetrag"
                    Me.Text = "Übersicht für das Jahr " & CStr(Datum.Year)
                ElseIf mnuMonat.Checked = True Then
                    grpUebersicht.Text = "Monatsübersicht"
                    lblMonJahr.Text = "Monatsüberschuss / -fehlbetrag"
                    Me.Text = "Übersicht für den Monat " & MonthName(Datum.Month) & " " & CStr(Datum.Year)
                ElseIf mnuAusgabenMon.Checked = True Then
                    Me.Text = "Aufteilung der Ausgaben für den Monat " & MonthName(Datum.Month) & " " & CStr(Datum.Year)
                ElseIf mnuAusgabenJahr.Checked = True Then
                    Me.Text = "Aufteilung der Ausgaben für das Jahr " & CStr(Datum.Year)
                ElseIf mnuEntwicklung.Checked = True Then
                    Me.Text = "Entwicklung der Einnahmen und Ausgaben für das Jahr " & CStr(Datum.Year)
                End If

                lblGrafEin.Text = "Summe Einnahmen"
                lblGrafAusFix.Text = "Summe fixe Ausgaben"
                lblGrafAusVar.Text = "Summe variable Ausgaben"
                grpDiagrAusw.Text = "Diagrammauswahl"
                rdbEinnahmen.Text = "Einnahmen"
                rdbAusgFix.Text = "Fixe Ausgaben"
                rdbAusgVar.Text = "Variable Ausgaben"
                cmdSelekt.Text = "Alle deselektieren"
        End Select

    End Sub
    ''' <summary>
    ''' Forces a fixed window and chart area size, overriding any size set before the call.
    ''' </summary>
    Private Sub Einstellen_FensterGroesse()
        'Einstellen der Fenstergröße:
        '-----------------------------
        Me.Width = 836
        Me.Height = 368

        ' The picture box sits at x 336; with width 488 its right edge is at 824, inside the
        ' 836-wide window, leaving the left part for the other controls.
        picGrafik.Left = 336
        picGrafik.Top = 12
        picGrafik.Width = 488
        picGrafik.Height = 304

    End Sub
    ''' <summary>
    ''' Both branches set Enabled explicitly, so a later change of the full-version flag is
    ''' reflected when this runs again. The restricted mode disables the three additional views and
    ''' printing.
    ''' </summary>
    Private Sub Einstellen_Version_Grafik()
        'Einstellen, ob es Vollversion ist:
        '----------------------------------
        If StandardEinstellungen.Vollversion = False Then
            mnuAusgabenMon.Enabled = False
            mnuAusgabenJahr.Enabled = False
            mnuEntwicklung.Enabled = False
            mnuDrucken.Enabled = False
        Else
            mnuAusgabenMon.Enabled = True
            mnuAusgabenJahr.Enabled = True
            mnuEntwicklung.Enabled = True
            mnuDrucken.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Each repaint runs exactly one drawing routine, picked by the first checked view menu item in
    ''' this order. The Else branch covers the development view and also the case where no view is
    ''' checked.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        'Überprüfen, welchen Monat bzw. welches Jahr angezeigt werden soll:

        If mnuMonat.Checked = True Then
            Zeichne_Monat()
        ElseIf mnuAusgabenMon.Checked = True Then
            ' The monthly and yearly expense views share Zeichne_Ausgaben and differ only in the
            ' pair of tables passed: the per-month tables here, the Gesamt tables below.
            Zeichne_Ausgaben(TabelleAusgabenFix, TabelleAusgabenVar)
        ElseIf mnuJahr.Checked = True Then
            Zeichne_Jahr()
        ElseIf mnuAusgabenJahr.Checked = True Then
            Zeichne_Ausgaben(TabelleAusgabenFixGesamt, TabelleAusgabenVarGesamt)
        Else
            ' Reached when mnuEntwicklung is checked, but also whenever none of the four items
            ' above is checked.
            Zeichne_Entwicklung()
        End If
    End Sub


End Class
