' Draws the expense column chart for a printed page: a grey header with a centred title, then one
' large frame split into an upper half for fixed expenses and a lower half for variable expenses.
' When Uebersicht is "Monat" it uses the monthly tables, the monthly colour set and a title with
' month and year; any other value uses the Gesamt tables, the yearly colours and a title with the
' year only. For each half, Gruppiere_Ausgaben_Prozent fills the parallel category and value
' arrays and GesamtSumme fills the total. The columns are then scaled against the largest value,
' and a legend on the right shows each category's share of that total. The method reads form
' members (Datum, the frames, fonts, pens, brushes and the six expense tables), which must be set
' before it is called.
Partial Public Class frmGrafik

    '--- Daten für Säulen ermitteln und Werte ausgeben ---------------------------
    Private Sub Drucken_Grafik_Ausgaben_Saeule(ByRef Graph As Graphics, ByVal Uebersicht As String)
        ' Kategorie and WertProz are parallel, so index i names a category and holds its value;
        ' ErgBez holds the three localised labels, and ErgProz holds the legend's name text and
        ' percentage text.
        Dim Kategorie(), ErgProz(), ErgBez() As String
        Dim WertProz() As Single
        ' j picks the column colour; in the upper half it starts at the Integer default of 0.
        Dim i, j As Integer
        Dim LegendeYPos As Single
        Dim Text_Ueberschrift As String
        Dim WertMaxProz As Single
        Dim SummeFix, SummeVar As Single
        Dim RahmenStartLinks_Saeule, RahmenStartOben_Saeule As Single
        Dim SaeulenBreite As Single
        ' Ensures the "...and more..." label is written at most once per half once the legend runs
        ' out of room.
        Dim LegendeEingetragen As Boolean
        Dim SaeulenFarbe() As System.Drawing.Color
        Dim SaeulenBrush As SolidBrush

        '-------------------------------------------

        ReDim WertProz(0)
        ReDim Kategorie(0)
        ReDim ErgBez(2)
        ReDim ErgProz(2)
        LegendeEingetragen = False
        ReDim SaeulenFarbe(9)

        ' The starting colour is overwritten by SaeulenFarbe(j) before the first column is filled.
        SaeulenBrush = New SolidBrush(GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1)
        '----------------------

        If Uebersicht = "Monat" Then
            SaeulenFarbe(0) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1
            SaeulenFarbe(1) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_2
            SaeulenFarbe(2) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_3
            SaeulenFarbe(3) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_4
            SaeulenFarbe(4) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_5
            SaeulenFarbe(5) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_6
            SaeulenFarbe(6) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_7
            SaeulenFarbe(7) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_8
            SaeulenFarbe(8) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_9
            SaeulenFarbe(9) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_10
        Else
            SaeulenFarbe(0) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_1
            SaeulenFarbe(1) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_2
            SaeulenFarbe(2) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_3
            SaeulenFarbe(3) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_4
            SaeulenFarbe(4) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_5
            SaeulenFarbe(5) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_6
            SaeulenFarbe(6) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_7
            SaeulenFarbe(7) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_8
            SaeulenFarbe(8) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_9
            SaeulenFarbe(9) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_10
        End If

        ' Only "English" gives English labels; "Deutsch" and every other value fall back to the
        ' German texts.
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                ErgBez(0) = "Übersicht fixe Ausgaben"
                ErgBez(1) = "Übersicht variable Ausgaben"
                ErgBez(2) = "...und weitere..."

            Case "English"
                ErgBez(0) = "Fix expenses"
                ErgBez(1) = "Variable expenses"
                ErgBez(2) = "...and more..."

            Case Else
                ErgBez(0) = "Übersicht fixe Ausgaben"
                ErgBez(1) = "Übersicht variable Ausgaben"
                ErgBez(2) = "...und weitere..."
        End Select

        'Kopfteil

        Graph.FillRectangle(Brush_Grau, Rahmen_Kopf)
        Graph.DrawRectangle(Pen_Schwarz, Rahmen_Kopf)

        If Uebersicht = "Monat" Then
            Select Case StandardEinstellungen.Sprache

                Case "Deutsch"
                    Text_Ueberschrift = "Ausgabenübersicht für " & MonthName(Datum.Month) & " " & Datum.Year

                Case "English"
                    Text_Ueberschrift = "Overview of expenses for " & MonthName(Datum.Month) & " " & Datum.Year

                Case Else
                    Text_Ueberschrift = "Ausgabenübersicht für " & MonthName(Datum.Month) & " " & Datum.Year
            End Select
        Else
            Select Case StandardEinstellungen.Sprache

                Case "Deutsch"
                    Text_Ueberschrift = "Ausgabenübersicht für " & Datum.Year

                Case "English"
                    Text_Ueberschrift = "Overview of expenses for " & Datum.Year

                Case Else
                    Text_Ueberschrift = "Ausgabenübersicht für " & Datum.Year
            End Select
        End If

        ' Centres the title horizontally over a span of Rahmen_Kopf.Width starting at RandLinks,
        ' and vertically within the header, by subtracting half the measured text size.
        Graph.DrawString(Text_Ueberschrift, DruckFontGross_Fett, Brush_Schwarz, RandLinks + Rahmen_Kopf.Width / 2 - Graph.MeasureString(Text_Ueberschrift, DruckFontGross_Fett).Width / 2, Rahmen_Kopf.Top + Rahmen_Kopf.Height / 2 - Graph.MeasureString(Text_Ueberschrift, DruckFontGross_Fett).Height / 2)

        '--- Säule ---------------------

        Graph.DrawRectangle(Pen_Schwarz, Rahmen_DiagrGross)

        If Uebersicht = "Monat" Then
            Gruppiere_Ausgaben_Prozent(TabelleAusgabenFix, Kategorie, WertProz)
            SummeFix = 0
            GesamtSumme(TabelleAusgabenFix, SummeFix)
        Else
            Gruppiere_Ausgaben_Prozent(TabelleAusgabenFixGesamt, Kategorie, WertProz)
            SummeFix = 0
            GesamtSumme(TabelleAusgabenFixGesamt, SummeFix)
        End If
        ' Leaves room for n = UBound+1 columns, each followed by half a width of gap, inside 60%
        ' of the frame; e.g. width 1000 with 4 categories gives 600 / (3*1.5+2) = 600 / 6.5 ≈ 92.3
        ' per column, and a single category gets 300.
        SaeulenBreite = Rahmen_DiagrGross.Width * 0.6 / (UBound(Kategorie) * 1.5 + 2)

        Graph.DrawString(ErgBez(0), DruckFontMittel_Fett, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.05, Rahmen_DiagrGross.Top + ZeilenAbstMittel)
        ' The upper baseline sits at 45% of the frame height from the top and runs from 5% to 65%
        ' of the width, leaving the right part for the legend.
        Graph.DrawLine(Pen_Schwarz, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.05), CSng(Rahmen_DiagrGross.Bottom - Rahmen_DiagrGross.Height / 2 - Rahmen_DiagrGross.Height * 0.05), CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.65), CSng(Rahmen_DiagrGross.Bottom - Rahmen_DiagrGross.Height / 2 - Rahmen_DiagrGross.Height * 0.05))

        ' A total of zero or less skips the columns and the legend, so only the heading and
        ' baseline are drawn; this also keeps the percentage division from using a zero total.
        If SummeFix > 0 Then
            LegendeYPos = Rahmen_DiagrGross.Top + ZeilenAbstMittel
            ' Columns are scaled relative to the largest value, so the tallest column always gets
            ' the full available height.
            WertMaxProz = WertProz(0)
            For i = 0 To UBound(WertProz)
                If WertProz(i) > WertMaxProz Then
                    WertMaxProz = WertProz(i)
                End If
            Next

            For i = 0 To UBound(Kategorie)
                ' Cycles through the ten colours, so the eleventh category reuses the first
                ' colour.
                If j > 9 Then
                    j = 0
                End If
                SaeulenBrush.Color = SaeulenFarbe(j)
                ' Column i starts half a width after the 5% margin and 1.5 widths after column
                ' i-1; with width 92.3 and margin 50, column 2 starts at 50 + 46.2 + 276.9 ≈
                ' 373.1.
                RahmenStartLinks_Saeule = Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.05 + 0.5 * SaeulenBreite + i * 1.5 * SaeulenBreite
                ' The height is value/max times 65% of the half-frame height; with a frame height
                ' of 800, the maximum column is 260 high and a column at half the maximum is 130,
                ' drawn upward from the baseline.
                RahmenStartOben_Saeule = Rahmen_DiagrGross.Bottom - Rahmen_DiagrGross.Height / 2 - Rahmen_DiagrGross.Height * 0.05 - WertProz(i) / WertMaxProz * Rahmen_DiagrGross.Height / 2 * 0.65
                Graph.FillRectangle(SaeulenBrush, RahmenStartLinks_Saeule, RahmenStartOben_Saeule, SaeulenBreite, CSng(WertProz(i) / WertMaxProz * Rahmen_DiagrGross.Height / 2 * 0.65))
                Graph.DrawRectangle(Pen_Schwarz, RahmenStartLinks_Saeule, RahmenStartOben_Saeule, SaeulenBreite, CSng(WertProz(i) / WertMaxProz * Rahmen_DiagrGross.Height / 2 * 0.65))

                If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then
                    ' The value label sits one text-line height above the column top, at the
                    ' column's left edge.
                    Graph.DrawString(Format(WertProz(i), "0.00"), DruckFontMittel, Brush_Schwarz, RahmenStartLinks_Saeule, RahmenStartOben_Saeule - Graph.MeasureString("X", DruckFontMittel).Height)
                End If

                ' A legend row is written only while its top stays two medium line spacings above
                ' the middle of the frame, so the fixed legend never runs into the variable half.
                If LegendeYPos < Rahmen_DiagrGross.Top + Rahmen_DiagrGross.Height / 2 - 2 * ZeilenAbstMittel Then
                    Graph.FillRectangle(SaeulenBrush, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.65 + Rahmen_DiagrGross.Width * 0.01), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.04), CSng(Rahmen_DiagrGross.Height * 0.015))
                    Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.65 + Rahmen_DiagrGross.Width * 0.01), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.04), CSng(Rahmen_DiagrGross.Height * 0.015))
                    ErgProz(0) = Kategorie(i) + ": "
                    ' The share is the value divided by the half's total; e.g. 250 of 1000 prints
                    ' "25.0%".
                    ErgProz(1) = Format(WertProz(i) / SummeFix * 100, "0.0") + "%"
                    Graph.DrawString(ErgProz(0), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.65 + Rahmen_DiagrGross.Width * 0.05 + Rahmen_DiagrGross.Width * 0.03, LegendeYPos)
                    ' The brush is reused in white to blank the area behind the percentage text;
                    ' the next iteration restores the column colour from SaeulenFarbe.
                    SaeulenBrush.Color = System.Drawing.Color.White
                    Graph.FillRectangle(SaeulenBrush, CSng(Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.08), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.075), Graph.MeasureString("X", DruckFontMittel).Height)
                    Graph.DrawString(ErgProz(1), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.08, LegendeYPos)

                    ' Each legend row moves down by 4% of the frame height.
                    LegendeYPos = LegendeYPos + Rahmen_DiagrGross.Height * 0.04

                Else
                    ' Categories that no longer fit still get their column, but only one overflow
                    ' label is written in their place.
                    If LegendeEingetragen = False Then
                        Graph.DrawString(ErgBez(2), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.65 + Rahmen_DiagrGross.Width * 0.08, LegendeYPos)
                        LegendeEingetragen = True
                    End If
                End If

                j = j + 1
            Next i
        End If

        ' Resets both arrays before grouping the variable expenses.
        ReDim Kategorie(0)
        ReDim WertProz(0)

        If Uebersicht = "Monat" Then
            Gruppiere_Ausgaben_Prozent(TabelleAusgabenVar, Kategorie, WertProz)
            SummeVar = 0
            GesamtSumme(TabelleAusgabenVar, SummeVar)
        Else
            Gruppiere_Ausgaben_Prozent(TabelleAusgabenVarGesamt, Kategorie, WertProz)
            SummeVar = 0
            GesamtSumme(TabelleAusgabenVarGesamt, SummeVar)
        End If
        ' The column width is recomputed because the variable expenses can have a different number
        ' of categories.
        SaeulenBreite = Rahmen_DiagrGross.Width * 0.6 / (UBound(Kategorie) * 1.5 + 2)

        Graph.DrawString(ErgBez(1), DruckFontMittel_Fett, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.05, Rahmen_DiagrGross.Top + Rahmen_DiagrGross.Height / 2 + ZeilenAbstMittel)
        ' The lower baseline sits 5% of the frame height above the bottom, mirroring the upper one
        ' a half-frame lower.
        Graph.DrawLine(Pen_Schwarz, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.05), CSng(Rahmen_DiagrGross.Bottom - Rahmen_DiagrGross.Height * 0.05), CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.65), CSng(Rahmen_DiagrGross.Bottom - Rahmen_DiagrGross.Height * 0.05))

        If SummeVar > 0 Then
            ' Resetting the colour index and the overflow flag makes the variable half start again
            ' with the first colour and get its own overflow label.
            j = 0
            LegendeEingetragen = False
            LegendeYPos = Rahmen_DiagrGross.Top + Rahmen_DiagrGross.Height / 2 + ZeilenAbstMittel
            WertMaxProz = WertProz(0)
            For i = 0 To UBound(WertProz)
                If WertProz(i) > WertMaxProz Then
                    WertMaxProz = WertProz(i)
                End If
            Next

            For i = 0 To UBound(Kategorie)
                If j > 9 Then
                    j = 0
                End If

                SaeulenBrush.Color = SaeulenFarbe(j)
                RahmenStartLinks_Saeule = Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.05 + 0.5 * SaeulenBreite + i * 1.5 * SaeulenBreite
                ' Same scaling as the upper half, but measured up from the lower baseline, so the
                ' tallest variable column is also 65% of a half-frame.
                RahmenStartOben_Saeule = Rahmen_DiagrGross.Bottom - Rahmen_DiagrGross.Height * 0.05 - WertProz(i) / WertMaxProz * Rahmen_DiagrGross.Height / 2 * 0.65
                Graph.FillRectangle(SaeulenBrush, RahmenStartLinks_Saeule, RahmenStartOben_Saeule, SaeulenBreite, CSng(WertProz(i) / WertMaxProz * Rahmen_DiagrGross.Height / 2 * 0.65))
                Graph.DrawRectangle(Pen_Schwarz, RahmenStartLinks_Saeule, RahmenStartOben_Saeule, SaeulenBreite, CSng(WertProz(i) / WertMaxProz * Rahmen_DiagrGross.Height / 2 * 0.65))

                If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then
                    Graph.DrawString(Format(WertProz(i), "0.00"), DruckFontMittel, Brush_Schwarz, RahmenStartLinks_Saeule, RahmenStartOben_Saeule - Graph.MeasureString("X", DruckFontMittel).Height)
                End If

                ' Legend rows in the lower half may run down to two medium line spacings above the
                ' frame bottom.
                If LegendeYPos < Rahmen_DiagrGross.Bottom - 2 * ZeilenAbstMittel Then
                    Graph.FillRectangle(SaeulenBrush, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.65 + Rahmen_DiagrGross.Width * 0.01), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.04), CSng(Rahmen_DiagrGross.Height * 0.015))
                    Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.65 + Rahmen_DiagrGross.Width * 0.01), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.04), CSng(Rahmen_DiagrGross.Height * 0.015))
                    ErgProz(0) = Kategorie(i) + ": "
                    ErgProz(1) = Format(WertProz(i) / SummeVar * 100, "0.0") + "%"
                    Graph.DrawString(ErgProz(0), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.65 + Rahmen_DiagrGross.Width * 0.05 + Rahmen_DiagrGross.Width * 0.03, LegendeYPos)
                    ' As above, white blanks the percentage area, and the column colour is set
                    ' again at the start of the next iteration.
                    SaeulenBrush.Color = System.Drawing.Color.White
                    Graph.FillRectangle(SaeulenBrush, CSng(Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.08), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.075), Graph.MeasureString("X", DruckFontMittel).Height)
                    Graph.DrawString(ErgProz(1), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.08, LegendeYPos)

                    LegendeYPos = LegendeYPos + Rahmen_DiagrGross.Height * 0.04
                Else
                    If LegendeEingetragen = False Then
                        Graph.DrawString(ErgBez(2), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.65 + Rahmen_DiagrGross.Width * 0.08, LegendeYPos)
                        LegendeEingetragen = True
                    End If
                End If

                j = j + 1
            Next i
        End If

        ' Only the brush created in this method is disposed; the shared pens, brushes and fonts
        ' stay in use by the form.
        SaeulenBrush.Dispose()
    End Sub

End Class
