Partial Public Class frmGrafik

#Region "Drucken"

    ''' <summary>
    ''' Prints the yearly overview onto Graph. It draws the title, a summary of the totals shown in
    ''' the form's labels, and a bar chart of the twelve months converted into the default currency.
    ''' </summary>
    Private Sub Drucken_Grafik_JahresUebersicht(ByRef Graph As Graphics)

        ' Balken_Text holds the twelve month labels, index 0 being January, indexed in step with
        ' JahresUebersicht. hilf_2 holds the legend texts in the order income, fixed, variable,
        ' matching the brushes Balken_B, Balken_G and Balken_R.
        Dim Balken_Text(11) As String, hilf_2(2) As String

        Dim Balken_B As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_1), Balken_G As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_2), Balken_R As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_3)

        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Balken_Text(0) = "Jan." : Balken_Text(1) = "Feb." : Balken_Text(2) = "März" : Balken_Text(3) = "Apr." : Balken_Text(4) = "Mai" : Balken_Text(5) = "Jun." : Balken_Text(6) = "Jul." : Balken_Text(7) = "Aug." : Balken_Text(8) = "Sept." : Balken_Text(9) = "Okt." : Balken_Text(10) = "Nov." : Balken_Text(11) = "Dez."
                hilf_2(0) = "Einnahmen" : hilf_2(1) = "Fixe Ausg." : hilf_2(2) = "Var. Ausg."
            Case "English"
                Balken_Text(0) = "Jan." : Balken_Text(1) = "Feb." : Balken_Text(2) = "Mar." : Balken_Text(3) = "Apr." : Balken_Text(4) = "May" : Balken_Text(5) = "Jun." : Balken_Text(6) = "Jul." : Balken_Text(7) = "Aug." : Balken_Text(8) = "Sept." : Balken_Text(9) = "Oct." : Balken_Text(10) = "Nov." : Balken_Text(11) = "Dec."
                hilf_2(0) = "Income" : hilf_2(1) = "Fix exp." : hilf_2(2) = "Var. exp."
            ' Unknown language settings fall back to German.
            Case Else ''standard Deutsch
                Balken_Text(0) = "Jan." : Balken_Text(1) = "Feb." : Balken_Text(2) = "März" : Balken_Text(3) = "Apr." : Balken_Text(4) = "Mai" : Balken_Text(5) = "Jun." : Balken_Text(6) = "Jul." : Balken_Text(7) = "Aug." : Balken_Text(8) = "Sept." : Balken_Text(9) = "Okt." : Balken_Text(10) = "Nov." : Balken_Text(11) = "Dez."
                hilf_2(0) = "Einnahmen" : hilf_2(1) = "Fixe Ausg." : hilf_2(2) = "Var. Ausg."
        End Select

        ''Überschrift
        '-------------------------------------------------------------------------------------------------------------------------
        Dim UebersText As String

        Graph.FillRectangle(Brush_Grau, Rahmen_Kopf) : Graph.DrawRectangle(Pen_Schwarz, Rahmen_Kopf)
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch" : UebersText = "Gesamtübersicht für " & Datum.Year
            Case "English" : UebersText = "Overview of " & Datum.Year
            Case Else : UebersText = "Gesamtübersicht für " & Datum.Year
        End Select
        ' Centres the title in the header frame. The horizontal centre is measured from RandLinks,
        ' so this assumes Rahmen_Kopf starts at RandLinks.
        Graph.DrawString(UebersText, DruckFontGross_Fett, Brush_Schwarz, RandLinks + Rahmen_Kopf.Width / 2 - Graph.MeasureString(UebersText, DruckFontGross_Fett).Width / 2, Rahmen_Kopf.Top + Rahmen_Kopf.Height / 2 - Graph.MeasureString(UebersText, DruckFontGross_Fett).Height / 2)

        ''Zusammenfassung
        '--------------------------------------------------------------------------------------------------------------------------
        Dim A As Single, E As Single

        Graph.DrawRectangle(Pen_Schwarz, Rahmen_Zusammenfassung)
        ' Layout of every summary row: labels start 2 % of Breite from the frame's left edge
        ' (sub-items 4 %). Amounts end at 80 % of the frame width, and the currency name starts at
        ' 85 %.
        A = Rahmen_Zusammenfassung.Left + Breite * 0.02 : E = Rahmen_Zusammenfassung.Top + ZeilenAbstMittel_Fett * 0.5
        If StandardEinstellungen.Sprache = "Deutsch" Then
            ''Einnahmen
            Graph.DrawString("Summe Einnahmen:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
            ' Right-aligns the amount by subtracting its measured width from the 80 % mark, so
            ' amounts of any length line up on their last digit.
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblEin.Text, DruckFontMittel_Fett).Width
            Graph.DrawString(lblEin.Text, DruckFontMittel_Fett, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, A, E)
            ''Ausgaben
            A = Rahmen_Zusammenfassung.Left + Breite * 0.02 : E = E + ZeilenAbstMittel_Fett
            Graph.DrawString("Summe Ausgaben:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
            ' The total is rebuilt from the label texts with CSng, which parses with the current
            ' culture and throws if a label does not hold a number. Example: 1200.50 + 300.25
            ' gives "1500.75", written with the culture's decimal sign.
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett).Width
            Graph.DrawString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, A, E)
            ''fixe Ausgaben
            A = Rahmen_Zusammenfassung.Left + Breite * 0.04 : E = E + ZeilenAbstMittel_Fett
            Graph.DrawString("davon fixe Ausgaben:", DruckFontKlein, Brush_Schwarz, A, E)
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusFix.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusFix.Text, DruckFontKlein, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, A, E)
            ''variable Ausgaben
            A = Rahmen_Zusammenfassung.Left + Breite * 0.04 : E = E + ZeilenAbstMittel_Fett
            Graph.DrawString("davon variable Ausgaben:", DruckFontKlein, Brush_Schwarz, A, E)
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusVar.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusVar.Text, DruckFontKlein, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, A, E)
            ''Überschuss
            A = Rahmen_Zusammenfassung.Left + Breite * 0.02 : E = E + ZeilenAbstMittel_Fett
            ' The divider takes a row of its own, and the result line is drawn one further row
            ' down.
            Graph.DrawLine(Pen_Grau, A, E, CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), E)
            A = Rahmen_Zusammenfassung.Left + Breite * 0.02 : E = E + ZeilenAbstMittel_Fett
            ' Zero counts as a surplus. Only a negative balance switches the wording and prints
            ' the amount in red.
            If CSng(lblUebersch.Text) >= 0 Then
                Graph.DrawString("Jahresüberschuss:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
                A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Schwarz, A, E)
            Else
                Graph.DrawString("Jahresfehlbetrag:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
                A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Rot, A, E)
            End If
            A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, A, E)
        ElseIf StandardEinstellungen.Sprache = "English" Then
            ''Income
            Graph.DrawString("Total income:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblEin.Text, DruckFontMittel_Fett).Width
            Graph.DrawString(lblEin.Text, DruckFontMittel_Fett, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, A, E)
            ''Expenses
            A = Rahmen_Zusammenfassung.Left + Breite * 0.02 : E = E + ZeilenAbstMittel_Fett
            Graph.DrawString("Total expenses:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett).Width
            Graph.DrawString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, A, E)
            ''fix Expenses
            A = Rahmen_Zusammenfassung.Left + Breite * 0.04 : E = E + ZeilenAbstMittel_Fett
            Graph.DrawString("Fix expenses thereof:", DruckFontKlein, Brush_Schwarz, A, E)
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusFix.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusFix.Text, DruckFontKlein, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, A, E)
            ''variable expenses
            A = Rahmen_Zusammenfassung.Left + Breite * 0.04 : E = E + ZeilenAbstMittel_Fett
            Graph.DrawString("Variable expenses thereof:", DruckFontKlein, Brush_Schwarz, A, E)
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusVar.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusVar.Text, DruckFontKlein, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, A, E)
            ''Surplus
            A = Rahmen_Zusammenfassung.Left + Breite * 0.02 : E = E + ZeilenAbstMittel_Fett
            Graph.DrawLine(Pen_Grau, A, E, CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), E)
            A = Rahmen_Zusammenfassung.Left + Breite * 0.02 : E = E + ZeilenAbstMittel_Fett
            If CSng(lblUebersch.Text) >= 0 Then
                Graph.DrawString("Yearly profit:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
                A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Schwarz, A, E)
            Else
                Graph.DrawString("Yearly loss:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
                A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Rot, A, E)
            End If
            A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, A, E)
        Else ''standard Deutsch
            ' Any language other than "Deutsch" and "English" prints the German summary.
            Graph.DrawString("Summe Einnahmen:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblEin.Text, DruckFontMittel_Fett).Width
            Graph.DrawString(lblEin.Text, DruckFontMittel_Fett, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, A, E)
            ''Ausgaben
            A = Rahmen_Zusammenfassung.Left + Breite * 0.02 : E = E + ZeilenAbstMittel_Fett
            Graph.DrawString("Summe Ausgaben:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett).Width
            Graph.DrawString(Format(CSng(lblAusFix.Text) + CSng(lblAusVar.Text), "0.00"), DruckFontMittel_Fett, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, A, E)
            ''fixe Ausgaben
            A = Rahmen_Zusammenfassung.Left + Breite * 0.04 : E = E + ZeilenAbstMittel_Fett
            Graph.DrawString("davon fixe Ausgaben:", DruckFontKlein, Brush_Schwarz, A, E)
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusFix.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusFix.Text, DruckFontKlein, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, A, E)
            ''variable Ausgaben
            A = Rahmen_Zusammenfassung.Left + Breite * 0.04 : E = E + ZeilenAbstMittel_Fett
            Graph.DrawString("davon variable Ausgaben:", DruckFontKlein, Brush_Schwarz, A, E)
            A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblAusVar.Text, DruckFontKlein).Width
            Graph.DrawString(lblAusVar.Text, DruckFontKlein, Brush_Schwarz, A, E) : A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, A, E)
            ''Überschuss
            A = Rahmen_Zusammenfassung.Left + Breite * 0.02 : E = E + ZeilenAbstMittel_Fett
            Graph.DrawLine(Pen_Grau, A, E, CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), E)
            A = Rahmen_Zusammenfassung.Left + Breite * 0.02 : E = E + ZeilenAbstMittel_Fett
            If CSng(lblUebersch.Text) >= 0 Then
                Graph.DrawString("Jahresüberschuss:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
                A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Schwarz, A, E)
            Else
                Graph.DrawString("Jahresfehlbetrag:", DruckFontMittel_Fett, Brush_Schwarz, A, E)
                A = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(lblUebersch.Text, DruckFontMittel_Fett).Width
                Graph.DrawString(lblUebersch.Text, DruckFontMittel_Fett, Brush_Rot, A, E)
            End If
            A = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
            Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, A, E)
        End If

        ''Rahmen und Diagramm
        '----------------------------------------------------------------------------------------------------------------------------
        Dim Hilf As Single, Max As Single = 0, Zaeh As Integer, Wert As Single, I As Integer

        ' Drawn before the Max check, so the frame appears even when the chart stays empty.
        Graph.DrawRectangle(Pen_Schwarz, Rahmen_DiagrKlein)
        'Höchstwert bestimmen
        For I = 0 To 11
            Hilf = 0 : For Zaeh = 0 To UBound(Waehrung)
                ' The factor converts a month's amounts into the default currency. Hilf is the
                ' Faktor of the month's currency divided by the Faktor of StWaehrung, e.g. 2 / 0.5
                ' = 4, so 100 counts as 400. If no entry in Waehrung has the month's currency
                ' name, Hilf stays 0 and the month is left out. If several entries match, the last
                ' one wins.
                If JahresUebersicht(I).Waehrung = Waehrung(Zaeh).Name Then Hilf = Waehrung(Zaeh).Faktor / StandardEinstellungen.StWaehrung.Faktor
            Next
            If Hilf > 0 Then
                Max = Math.Max(Max, JahresUebersicht(I).SummeEin * Hilf)
                ' Expenses are compared as fixed plus variable because both are stacked in one
                ' column, so the scale must fit the whole stack, not each part.
                Max = Math.Max(Max, (JahresUebersicht(I).SummeAusFix + JahresUebersicht(I).SummeAusVar) * Hilf)
            End If
        Next
        ' Leaves before the axis, legend and bars when no month yields a positive converted
        ' amount. This also keeps the divisions by Max below from dividing by zero.
        If Max <= 0 Then Balken_B.Dispose() : Balken_G.Dispose() : Balken_R.Dispose() : Exit Sub ''Ende der Sub bei zu kleinen Werten
        ' Wert is the width of one bar and of one gap: 0.96 × 0.027 ≈ 2.6 % of the frame width.
        ' Each month moves A on by three Wert (gap, income bar, expense bar), a skipped one too. For a
        ' 1000 wide frame that is 12 × 3 × 25.92 = 933.12, ending at 953.12, inside the axis,
        ' which stops at 980. The baseline E sits 10 % of the height above the bottom to leave
        ' room for the month labels.
        A = Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.02 : Wert = (Rahmen_DiagrKlein.Width - 0.04 * Rahmen_DiagrKlein.Width) * 0.027 : E = Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height
        Graph.DrawLine(Pen_Schwarz, A, E, CSng(Rahmen_DiagrKlein.Right - 0.02 * Rahmen_DiagrKlein.Width), E) ''Diagrammachsen zeichnen
        'Legende
        Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.125), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.05), CSng(Rahmen_DiagrKlein.Width * 0.75), CSng(Rahmen_DiagrKlein.Height * 0.1))
        ' Legend swatches use the same brushes and order as the bars: income, fixed, variable.
        Graph.FillRectangle(Balken_B, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.15625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.15625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawString(hilf_2(0), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.2625, Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.075)
        Graph.FillRectangle(Balken_G, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.40625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.40625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawString(hilf_2(1), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.5125, Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.075)
        Graph.FillRectangle(Balken_R, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.65625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.65625), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.08), CSng(Rahmen_DiagrKlein.Width * 0.09375), CSng(Rahmen_DiagrKlein.Height * 0.04))
        Graph.DrawString(hilf_2(2), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.7625, Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.075)

        For I = 0 To 11 ''Balken zeichnen
            A = A + Wert : Hilf = 0 : For Zaeh = 0 To UBound(Waehrung)
                If JahresUebersicht(I).Waehrung = Waehrung(Zaeh).Name Then Hilf = Waehrung(Zaeh).Faktor / StandardEinstellungen.StWaehrung.Faktor
            Next
            ' A month is drawn only when its currency was converted and none of its three sums is
            ' -1 or below. Otherwise its bars and its month label are left out, and its slot stays empty.
            If Hilf > 0 And JahresUebersicht(I).SummeEin > -1 And JahresUebersicht(I).SummeAusFix > -1 And JahresUebersicht(I).SummeAusVar > -1 Then
                ' Bars grow upward from the baseline, scaled so the largest converted amount
                ' reaches 70 % of the frame height. Example: height 400, Max 2000 and converted
                ' income 1000 give 1000 / 2000 × 400 × 0.7 = 140, so the bar tops out 180 above
                ' the bottom. The top 20 % stays free for the legend.
                Graph.FillRectangle(Balken_B, A, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - JahresUebersicht(I).SummeEin * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7), Wert, CSng(JahresUebersicht(I).SummeEin * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7))
                Graph.DrawRectangle(Pen_Schwarz, A, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - JahresUebersicht(I).SummeEin * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7), Wert, CSng(JahresUebersicht(I).SummeEin * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7))
                ' The month name goes under the income bar, just below the baseline at 9 % of the
                ' height above the bottom.
                Graph.DrawString(Balken_Text(I), DruckFontMittel, Brush_Schwarz, A, Rahmen_DiagrKlein.Bottom - 0.09 * Rahmen_DiagrKlein.Height)
                A = A + Wert
                Graph.FillRectangle(Balken_G, A, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - JahresUebersicht(I).SummeAusFix * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7), Wert, CSng(JahresUebersicht(I).SummeAusFix * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7))
                Graph.DrawRectangle(Pen_Schwarz, A, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - JahresUebersicht(I).SummeAusFix * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7), Wert, CSng(JahresUebersicht(I).SummeAusFix * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7))
                ' The variable expenses sit on top of the fixed ones in the same column. The top
                ' edge uses fixed plus variable, the height only the variable part.
                Graph.FillRectangle(Balken_R, A, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - (JahresUebersicht(I).SummeAusFix + JahresUebersicht(I).SummeAusVar) * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7), Wert, CSng(JahresUebersicht(I).SummeAusVar * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7))
                Graph.DrawRectangle(Pen_Schwarz, A, CSng(Rahmen_DiagrKlein.Bottom - 0.1 * Rahmen_DiagrKlein.Height - (JahresUebersicht(I).SummeAusFix + JahresUebersicht(I).SummeAusVar) * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7), Wert, CSng(JahresUebersicht(I).SummeAusVar * Hilf / Max * Rahmen_DiagrKlein.Height * 0.7))
            Else
                A = A + Wert
            End If
            A = A + Wert
        Next

        Balken_B.Dispose() : Balken_G.Dispose() : Balken_R.Dispose()

    End Sub

#End Region

End Class
