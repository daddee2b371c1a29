' Prints the yearly overview page onto a Graphics surface in three stacked parts: a grey header
' with the year, a summary box of yearly totals and a bar chart of the twelve months. The summary
' reads its amounts as text from the labels lblEin, lblAusFix, lblAusVar and lblUebersch. The
' chart reads the per-month sums in JahresUebersicht and converts them through the Waehrung table
' into the default currency StWaehrung. Positions come from the frame rectangles Rahmen_Kopf,
' Rahmen_Zusammenfassung and Rahmen_DiagrKlein together with Breite, RandLinks and
' ZeilenAbstMittel_Fett, so these and the shared fonts, pens and brushes must be set before the
' call. Header and summary are drawn first, and the chart stops after its frame when no month has
' a positive converted sum.
Partial Public Class frmGrafik

#Region "Drucken"

    ''' <summary>
    ''' Draws the whole page onto Graph, which the caller owns and which is not disposed here. Every
    ''' amount label is passed through CSng, so each of lblAusFix, lblAusVar and lblUebersch must
    ''' hold text that parses as a number in the current culture. Otherwise the conversion throws
    ''' partway through, after the header has been drawn.
    ''' </summary>
    Private Sub Drucken_Grafik_JahresUebersicht(ByRef Graph As Graphics)

        ' Balken_Text holds the twelve month labels, index 0 being January, indexed in step with
        ' JahresUebersicht. LegendenText holds the legend texts in the order income, fixed, variable,
        ' matching the brushes Balken_Ein, Balken_AusFix and Balken_AusVar.
        Dim Balken_Text(11) As String, LegendenText(2) As String

        ' The three bar brushes are created per call from the colour settings. They are disposed
        ' on both ways out of the method, the early exit for empty data and the normal end, so any
        ' new return path must dispose them too.
        Dim Balken_Ein As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_1), Balken_AusFix As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_2), Balken_AusVar As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_3)

        ' The language picks the month labels and legend texts. Any value other than "Deutsch" or
        ' "English" gets the German texts, the same fallback the title and the summary use further
        ' down.
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Balken_Text(0) = "Jan." : Balken_Text(1) = "Feb." : Balken_Text(2) = "März" : Balken_Text(3) = "Apr." : Balken_Text(4) = "Mai" : Balken_Text(5) = "Jun." : Balken_Text(6) = "Jul." : Balken_Text(7) = "Aug." : Balken_Text(8) = "Sept." : Balken_Text(9) = "Okt." : Balken_Text(10) = "Nov." : Balken_Text(11) = "Dez."
                LegendenText(0) = "Einnahmen" : LegendenText(1) = "Fixe Ausg." : LegendenText(2) = "Var. Ausg."
            Case "English"
                Balken_Text(0) = "Jan." : Balken_Text(1) = "Feb." : Balken_Text(2) = "Mar." : Balken_Text(3) = "Apr." : Balken_Text(4) = "May" : Balken_Text(5) = "Jun." : Balken_Text(6) = "Jul." : Balken_Text(7) = "Aug." : Balken_Text(8) = "Sept." : Balken_Text(9) = "Oct." : Balken_Text(10) = "Nov." : Balken_Text(11) = "Dec."
                LegendenText(0) = "Income" : LegendenText(1) = "Fix exp." : LegendenText(2) = "Var. exp."
            Case Else ''standard Deutsch
                Balken_Text(0) = "Jan." : Balken_Text(1) = "Feb." : Balken_Text(2) = "März" : Balken_Text(3) = "Apr." : Balken_Text(4) = "Mai" : Balken_Text(5) = "Jun." : Balken_Text(6) = "Jul." : Balken_Text(7) = "Aug." : Balken_Text(8) = "Sept." : Balken_Text(9) = "Okt." : Balken_Text(10) = "Nov." : Balken_Text(11) = "Dez."
                LegendenText(0) = "Einnahmen" : LegendenText(1) = "Fixe Ausg." : LegendenText(2) = "Var. Ausg."
        End Select

        ''Überschrift
        '-------------------------------------------------------------------------------------------------------------------------
        Dim UebersText As String

        ' The header box is filled before it is outlined, so the black border is drawn on top of
        ' the grey fill and stays visible.
        Graph.FillRectangle(Brush_Grau, Rahmen_Kopf) : Graph.DrawRectangle(Pen_Schwarz, Rahmen_Kopf)
        Select Case StandardEinstellungen.Sprache
            ' The year comes from the form's Datum field, not from the data in JahresUebersicht.
            Case "Deutsch" : UebersText = "Gesamtübersicht für " & Datum.Year
            Case "English" : UebersText = "Overview of " & Datum.Year
            Case Else : UebersText = "Gesamtübersicht für " & Datum.Year
        End Select
        ' The title is centred by taking half its measured size off the box centre. Horizontally
        ' the centre is RandLinks plus half of Rahmen_Kopf.Width, so the text sits centred only
        ' while the header box starts at RandLinks. Example: RandLinks 50, box width 600, text 200
        ' wide gives X = 50 + 300 - 100 = 250.
        Graph.DrawString(UebersText, DruckFontGross_Fett, Brush_Schwarz, RandLinks + Rahmen_Kopf.Width / 2 - Graph.MeasureString(UebersText, DruckFontGross_Fett).Width / 2, Rahmen_Kopf.Top + Rahmen_Kopf.Height / 2 - Graph.MeasureString(UebersText, DruckFontGross_Fett).Height / 2)

        ''Zusammenfassung
        '--------------------------------------------------------------------------------------------------------------------------
        Dim XPos As Single, YPos As Single

        Graph.DrawRectangle(Pen_Schwarz, Rahmen_Zusammenfassung)
        ' Labels start 2 % of Breite in from the box's left edge, where Breite is a form-wide
        ' width and not the box width, and half a line below the box top. Each following row moves
        ' down by one ZeilenAbstMittel_Fett.
        XPos = Rahmen_Zusammenfassung.Left + Breite * 0.02 : YPos = Rahmen_Zusammenfassung.Top + ZeilenAbstMittel_Fett * 0.5
        ' All three language branches use the same layout and differ only in their label texts. A
        ' change to positions or fonts has to be made in all three.
        If StandardEinstellungen.Sprache = "Deutsch" Then
            ''Einnahmen
            Graph.DrawString("Summe Einnahmen:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            ' Amounts are right-aligned on a column at 80 % of the box width by subtracting their
            ' measured width, and the currency name starts at 85 %. Example: Left 50, Width 500
            ' puts the right edge at 450, so a 60 wide amount starts at X = 390 and the currency
            ' at 475.
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblEin.Text, DruckFontMittel_Fett).Width
            Graph.DrawString(lblEin.Text, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            ''Ausgaben
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.02 : YPos = YPos + ZeilenAbstMittel_Fett
            Graph.DrawString("Summe Ausgaben:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            ' Total expenses are not read from a label. They are rebuilt as the Single sum of the
            ' fixed and variable labels and formatted with two decimals, e.g. 1200.5 + 300.25
            ' prints as 1500.75 with the culture's decimal separator. The same expression is
            ' computed twice, once to measure and once to draw, and both must stay identical or
            ' the right alignment shifts.
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett).Width
            Graph.DrawString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            ''fixe Ausgaben
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.04 : YPos = YPos + ZeilenAbstMittel_Fett
            Graph.DrawString("davon fixe Ausgaben:", DruckFontKlein, Brush_Schwarz, XPos, YPos)
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusFix.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusFix.Text, DruckFontKlein, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, XPos, YPos)
            ''variable Ausgaben
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.04 : YPos = YPos + ZeilenAbstMittel_Fett
            Graph.DrawString("davon variable Ausgaben:", DruckFontKlein, Brush_Schwarz, XPos, YPos)
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusVar.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusVar.Text, DruckFontKlein, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, XPos, YPos)
            ''Überschuss
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.02 : YPos = YPos + ZeilenAbstMittel_Fett
            ' A grey rule is drawn across the box, inset 2 % of Breite at each end. The line step
            ' before it and the one after it give the rule its own row between the expenses and
            ' the result.
            Graph.DrawLine(Pen_Grau, XPos, YPos, CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), YPos)
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.02 : YPos = YPos + ZeilenAbstMittel_Fett
            ' The sign of the parsed result label chooses the wording and colour: zero and
            ' positive values count as a surplus in black, and negative values get the deficit
            ' wording in red. The label text itself is printed unchanged, including any minus sign
            ' it carries.
            If CSng(lblUebersch.Text) >= 0 Then
                Graph.DrawString("Jahresüberschuss:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
                XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            Else
                Graph.DrawString("Jahresfehlbetrag:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
                XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Rot, XPos, YPos)
            End If
            ' The currency column is set after the If because both branches have moved XPos to the
            ' amount's start.
            XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
        ElseIf StandardEinstellungen.Sprache = "English" Then
            ''Income
            Graph.DrawString("Total income:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            ' The English branch repeats the German layout step for step, with the same
            ' right-aligned amount column at 80 % and currency at 85 %.
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblEin.Text, DruckFontMittel_Fett).Width
            Graph.DrawString(lblEin.Text, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            ''Expenses
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.02 : YPos = YPos + ZeilenAbstMittel_Fett
            Graph.DrawString("Total expenses:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            ' Same rebuilt Single sum of fixed and variable expenses as in the German branch,
            ' measured and drawn from identical expressions.
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett).Width
            Graph.DrawString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            ''fix Expenses
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.04 : YPos = YPos + ZeilenAbstMittel_Fett
            Graph.DrawString("Fix expenses thereof:", DruckFontKlein, Brush_Schwarz, XPos, YPos)
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusFix.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusFix.Text, DruckFontKlein, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, XPos, YPos)
            ''variable expenses
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.04 : YPos = YPos + ZeilenAbstMittel_Fett
            Graph.DrawString("Variable expenses thereof:", DruckFontKlein, Brush_Schwarz, XPos, YPos)
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusVar.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusVar.Text, DruckFontKlein, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, XPos, YPos)
            ''Surplus
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.02 : YPos = YPos + ZeilenAbstMittel_Fett
            Graph.DrawLine(Pen_Grau, XPos, YPos, CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), YPos)
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.02 : YPos = YPos + ZeilenAbstMittel_Fett
            ' Zero again counts as profit. Only a negative parsed value switches to the loss
            ' wording and the red brush.
            If CSng(lblUebersch.Text) >= 0 Then
                Graph.DrawString("Yearly profit:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
                XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            Else
                Graph.DrawString("Yearly loss:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
                XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Rot, XPos, YPos)
            End If
            XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
        Else ''standard Deutsch
            ' Any language other than "Deutsch" and "English" prints the German summary.
            Graph.DrawString("Summe Einnahmen:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            ' Fallback branch for any other language, identical to the German branch in texts and
            ' layout.
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblEin.Text, DruckFontMittel_Fett).Width
            Graph.DrawString(lblEin.Text, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            ''Ausgaben
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.02 : YPos = YPos + ZeilenAbstMittel_Fett
            Graph.DrawString("Summe Ausgaben:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett).Width
            Graph.DrawString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            ''fixe Ausgaben
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.04 : YPos = YPos + ZeilenAbstMittel_Fett
            Graph.DrawString("davon fixe Ausgaben:", DruckFontKlein, Brush_Schwarz, XPos, YPos)
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusFix.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusFix.Text, DruckFontKlein, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, XPos, YPos)
            ''variable Ausgaben
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.04 : YPos = YPos + ZeilenAbstMittel_Fett
            Graph.DrawString("davon variable Ausgaben:", DruckFontKlein, Brush_Schwarz, XPos, YPos)
            XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusVar.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusVar.Text, DruckFontKlein, Brush_Schwarz, XPos, YPos) : XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, XPos, YPos)
            ''Überschuss
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.02 : YPos = YPos + ZeilenAbstMittel_Fett
            Graph.DrawLine(Pen_Grau, XPos, YPos, CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), YPos)
            XPos = Rahmen_Zusammenfassung.Left + Breite * 0.02 : YPos = YPos + ZeilenAbstMittel_Fett
            ' Same sign test as the other branches: zero and above print black, below zero prints
            ' red with the deficit wording.
            If CSng(lblUebersch.Text) >= 0 Then
                Graph.DrawString("Jahresüberschuss:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
                XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
            Else
                Graph.DrawString("Jahresfehlbetrag:", DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
                XPos = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Rot, XPos, YPos)
            End If
            XPos = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, XPos, YPos)
        End If

        ''Rahmen und Diagramm
        '----------------------------------------------------------------------------------------------------------------------------
        Dim Faktor As Single, Max As Single = 0, Zaeh As Integer, BalkenBreite As Single, I As Integer

        ' The chart frame is drawn before the data check, so a year without usable data still
        ' prints an empty frame.
        Graph.DrawRectangle(Pen_Schwarz, Rahmen_DiagrKlein)
        'Höchstwert bestimmen
        For I = 0 To 11
            Faktor = 0 : For Zaeh = 0 To UBound(Waehrung)
                ' The factor converts a month's amounts into the default currency. Faktor is the
                ' Faktor of the month's currency divided by the Faktor of StWaehrung, e.g. 2 / 0.5
                ' = 4, so 100 counts as 400. If no entry in Waehrung has the month's currency
                ' name, Faktor stays 0 and the month is left out. If several entries match, the last
                ' one wins.
                If JahresUebersicht(I).Waehrung = Waehrung(Zaeh).Name Then Faktor = Waehrung(Zaeh).Faktor / StandardEinstellungen.StWaehrung.Faktor
            Next
            ' Months whose currency was not found are skipped. Because Max starts at 0, negative
            ' sums can never raise it.
            If Faktor > 0 Then
                Max = Math.Max(Max, JahresUebersicht(I).SummeEin * Faktor)
                Max = Math.Max(Max, (JahresUebersicht(I).SummeAusFix + JahresUebersicht(I).SummeAusVar) * Faktor)
            End If
        Next
        ' Stops when no month yields a positive converted value. This also keeps the bar heights
        ' below from dividing by zero. The axis and legend are not drawn in this case, and the
        ' brushes are released before leaving.
        If Max <= 0 Then Balken_Ein.Dispose() : Balken_AusFix.Dispose() : Balken_AusVar.Dispose() : Exit Sub ''Ende der Sub bei zu kleinen Werten
        ' BalkenBreite is the width of one bar and of one gap: 0.96 × 0.027 ≈ 2.6 % of the frame width.
        ' Each month moves XPos on by three BalkenBreite (gap, income bar, expense bar), a skipped one too. For a
        ' 1000 wide frame that is 12 × 3 × 25.92 = 933.12, ending at 953.12, inside the axis,
        ' which stops at 980. The baseline YPos sits 10 % of the height above the bottom to leave
        ' room for the month labels.
        XPos = Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.02 : BalkenBreite = (Rahmen_DiagrKlein.Width - 0.04 * Rahmen_DiagrKlein.Width) * 0.027 : YPos = Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height
        ' The baseline runs from 2 % to 98 % of the frame width at the height where the bars
        ' start.
        Graph.DrawLine(Pen_Schwarz, XPos, YPos, CSng(Rahmen_DiagrKlein.Right - 0.02 * Rahmen_DiagrKlein.Width), YPos) ''Diagrammachsen zeichnen
        'Legende
        Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.125), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.05), CSng(Rahmen_DiagrKlein.Width * 0.75), CSng(Rahmen_DiagrKlein.Height * 0.1))
        ' The legend box spans 12.5 % to 87.5 % of the frame width and 5 % to 15 % of its height.
        ' The three swatches, each 9.375 % wide and 4 % tall, start 25 % apart at 15.625, 40.625
        ' and 65.625 %, with their texts 10.625 % to the right of each swatch. Each swatch is
        ' filled before it is outlined so the border stays on top.
        Graph.FillRectangle(Balken_Ein, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.15625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.15625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawString(LegendenText(0), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.2625, Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.075)
        Graph.FillRectangle(Balken_AusFix, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.40625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.40625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawString(LegendenText(1), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.5125, Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.075)
        Graph.FillRectangle(Balken_AusVar, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.65625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.65625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawString(LegendenText(2), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.7625, Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.075)

        ' Second pass draws the bars. Each month takes three BalkenBreite slots: a gap, the income
        ' bar and the stacked expense bar. XPos is advanced once for the gap, once after the
        ' income bar and once at the end of the loop.
        For I = 0 To 11 ''Balken zeichnen
            ' The factor lookup must stay identical to the one in the maximum pass. A month
            ' converted differently here could produce bars taller than the Max scale allows.
            XPos = XPos + BalkenBreite : Faktor = 0 : For Zaeh = 0 To UBound(Waehrung)
                If JahresUebersicht(I).Waehrung = Waehrung(Zaeh).Name Then Faktor = Waehrung(Zaeh).Faktor / StandardEinstellungen.StWaehrung.Faktor
            Next
            ' A month is drawn only when its currency was converted and none of its three sums is
            ' -1 or below. Otherwise its bars and its month label are left out, and its slot stays empty.
            If Faktor > 0 And JahresUebersicht(I).SummeEin > -1 And JahresUebersicht(I).SummeAusFix > -1 And JahresUebersicht(I).SummeAusVar > -1 Then
                ' Bar height is value × Faktor / Max × 70 % of the frame height, and its top is
                ' that height above the baseline at 90 % of the height. So the tallest bar reaches
                ' 20 % below the frame top, just under the legend that ends at 15 %. Example:
                ' height 400, Max 1000, income 500 at factor 1 gives a 140 high bar whose top is
                ' Bottom - 40 - 140.
                Graph.FillRectangle(Balken_Ein, XPos, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - JahresUebersicht(I).SummeEin * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7), BalkenBreite, CSng(JahresUebersicht(I).SummeEin * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7))
                Graph.DrawRectangle(Pen_Schwarz, XPos, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - JahresUebersicht(I).SummeEin * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7), BalkenBreite, CSng(JahresUebersicht(I).SummeEin * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7))
                ' The month label is drawn under the income bar's left edge, at 9 % of the height
                ' above the bottom, just below the baseline at 10 %.
                Graph.DrawString(Balken_Text(I), DruckFontMittel, Brush_Schwarz, XPos, Rahmen_DiagrKlein.Bottom - 0.09 * Rahmen_DiagrKlein.Height)
                XPos = XPos + BalkenBreite
                ' The fixed expenses form the lower part of the expense bar, starting at the
                ' baseline.
                Graph.FillRectangle(Balken_AusFix, XPos, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - JahresUebersicht(I).SummeAusFix * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7), BalkenBreite, CSng(JahresUebersicht(I).SummeAusFix * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7))
                Graph.DrawRectangle(Pen_Schwarz, XPos, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - JahresUebersicht(I).SummeAusFix * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7), BalkenBreite, CSng(JahresUebersicht(I).SummeAusFix * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7))
                ' The variable part is stacked on the fixed part. Its top sits at the height of
                ' fixed plus variable and its own height is the variable share, so its bottom
                ' meets the fixed bar's top. Example: fixed 300 and variable 200 with Max 1000 and
                ' height 400 give a 84 high fixed bar and a 56 high variable bar whose top is 140
                ' above the baseline.
                Graph.FillRectangle(Balken_AusVar, XPos, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - (JahresUebersicht(I).SummeAusFix + JahresUebersicht(I).SummeAusVar) * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7), BalkenBreite, CSng(JahresUebersicht(I).SummeAusVar * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7))
                Graph.DrawRectangle(Pen_Schwarz, XPos, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - (JahresUebersicht(I).SummeAusFix + JahresUebersicht(I).SummeAusVar) * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7), BalkenBreite, CSng(JahresUebersicht(I).SummeAusVar * Faktor / Max * Rahmen_DiagrKlein.Height * 0.7))
            Else
                ' A skipped month still moves XPos by the width of its income bar. Together with
                ' the gap and the final step its slot keeps its full width, so later months stay
                ' in their positions.
                XPos = XPos + BalkenBreite
            End If
            XPos = XPos + BalkenBreite
        Next

        ' Only the three brushes created in this method are disposed. The shared pens, brushes and
        ' fonts used here belong to the form and stay alive.
        Balken_Ein.Dispose() : Balken_AusFix.Dispose() : Balken_AusVar.Dispose()

    End Sub

#End Region

End Class
