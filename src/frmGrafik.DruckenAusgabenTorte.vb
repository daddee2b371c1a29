' Prints an expense overview page onto a supplied Graphics surface: a header box with a title,
' then a frame split into two pie charts, fixed expenses in the upper half and variable expenses
' in the lower half, each with its own legend. For each half, Gruppiere_Ausgaben_Prozent supplies
' parallel category and amount arrays, and GesamtSumme supplies the total. Each slice sweeps its
' share of 360 degrees, starting where the previous one ended. Layout depends on form-level state
' shared with the rest of the class: the rectangles Rahmen_Kopf and Rahmen_DiagrGross, the fonts,
' pens and brushes, Datum, and the settings objects.
Partial Public Class frmGrafik

#Region " Drucken_Grafik_Ausgaben_Torte "
    ''' <summary>
    ''' Uebersicht must equal exactly "Monat" to select the monthly tables and the AusgMon colours.
    ''' Any other value selects the yearly Gesamt tables and the AusgJahr colours.
    ''' </summary>
    Private Sub Drucken_Grafik_Ausgaben_Torte(ByRef Graph As Graphics, ByVal Uebersicht As String)

        ' After Gruppiere_Ausgaben_Prozent runs, SumArray is indexed with the same index as
        ' KatArray, so it must have at least as many elements as KatArray.
        Dim SumArray(0) As Single
        Dim KatArray(0) As String

        Dim LegendeYPos As Single

        Dim DiagrBeg As Single
        Dim DiagrMax As Single

        Dim GesamtBetrag As Single

        Dim DL As Integer

        ' Index into Farben. It starts at 0 as an Integer default and is reset explicitly only
        ' before the second chart.
        Dim j As Integer

        Dim Text(2) As String
        Dim Prozent(2) As String

        Dim Brush As SolidBrush
        ' Ten slice colours, indices 0 to 9; later categories reuse them cyclically.
        Dim Farben(9) As Color

        ' Starts False, so the "and more" line has not yet been printed for the first chart.
        Dim LegendeEingetragen As Boolean
        ' The colour set here is always overwritten before the first fill; this one brush is
        ' recoloured for every slice, swatch and white backing box, and is disposed at the end.
        Brush = New SolidBrush(GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1)

        If Uebersicht = "Monat" Then
            Farben(0) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1
            Farben(1) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_2
            Farben(2) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_3
            Farben(3) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_4
            Farben(4) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_5
            Farben(5) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_6
            Farben(6) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_7
            Farben(7) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_8
            Farben(8) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_9
            Farben(9) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_10
        Else
            Farben(0) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_1
            Farben(1) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_2
            Farben(2) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_3
            Farben(3) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_4
            Farben(4) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_5
            Farben(5) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_6
            Farben(6) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_7
            Farben(7) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_8
            Farben(8) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_9
            Farben(9) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_10
        End If

        ' Any language other than English falls back to the German texts.
        Select Case StandardEinstellungen.Sprache

            Case "Deutsch"
                Text(0) = "Übersicht fixe Ausgaben"
                Text(1) = "Übersicht variable Ausgaben"
                Text(2) = "...und weitere..."

            Case "English"
                Text(0) = "Fix expenses"
                Text(1) = "Variable expenses"

                Text(2) = "...and more..."

            Case Else
                Text(0) = "Übersicht fixe Ausgaben"
                Text(1) = "Übersicht variable Ausgaben"
                Text(2) = "...und weitere..."

        End Select

        'Kopfrechteck
        Graph.FillRectangle(Brush_Grau, Rahmen_Kopf)
        ' The header frame is filled grey first and outlined afterwards, so the border stays
        ' visible on top of the fill.
        Graph.DrawRectangle(Pen_Schwarz, Rahmen_Kopf)

        Dim Text_Ueberschrift As String

        If Uebersicht = "Monat" Then
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch" : Text_Ueberschrift = "Ausgabenübersicht für " & MonthName(Datum.Month) & " " & Datum.Year
                Case "English" : Text_Ueberschrift = "Overview of expenses for " & MonthName(Datum.Month) & " " & Datum.Year
                Case Else : Text_Ueberschrift = "Ausgabenübersicht für " & MonthName(Datum.Month) & " " & Datum.Year
            End Select
        Else
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch" : Text_Ueberschrift = "Ausgabenübersicht für " & Datum.Year
                Case "English" : Text_Ueberschrift = "Overview of expenses for " & Datum.Year
                Case Else : Text_Ueberschrift = "Ausgabenübersicht für " & Datum.Year
            End Select
        End If

        ' Centres the title in the header. For example, with a header 600 wide and a title 200
        ' wide, x = RandLinks + 300 - 100 = RandLinks + 200; y is centred the same way using the
        ' text height.
        Graph.DrawString(Text_Ueberschrift, DruckFontGross_Fett, Brush_Schwarz, _
        RandLinks + (Rahmen_Kopf.Width / 2) - (Graph.MeasureString(Text_Ueberschrift, DruckFontGross_Fett).Width / 2), _
        Rahmen_Kopf.Top + (Rahmen_Kopf.Height / 2) - (Graph.MeasureString(Text_Ueberschrift, DruckFontGross_Fett).Height / 2))

        'Großes Diagrammrechteck
        Graph.DrawRectangle(Pen_Schwarz, Rahmen_DiagrGross)

        'fixe Ausgaben

        If Uebersicht = "Monat" Then
            Gruppiere_Ausgaben_Prozent(TabelleAusgabenFix, KatArray, SumArray)
            ' The total comes back through GesamtBetrag, which is zeroed before the call.
            GesamtBetrag = 0 : GesamtSumme(TabelleAusgabenFix, GesamtBetrag)
        Else
            Gruppiere_Ausgaben_Prozent(TabelleAusgabenFixGesamt, KatArray, SumArray)
            GesamtBetrag = 0 : GesamtSumme(TabelleAusgabenFixGesamt, GesamtBetrag)
        End If

        Graph.DrawString(Text(0), DruckFontMittel_Fett, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.05, Rahmen_DiagrGross.Top + ZeilenAbstMittel)

        ' Skipping this block on a zero or negative total prevents division by zero in the angle
        ' and percentage calculations; an empty table prints only the section heading.
        If GesamtBetrag > 0 Then
            DiagrBeg = 0
            LegendeYPos = Rahmen_DiagrGross.Top + ZeilenAbstMittel 'ZeilenAbstMittel dienen als Hilfsmittel um einen gewissen Abstand zum Rahmenrand zu bekommen

            For DL = 0 To UBound(KatArray)

                ' Wraps the colour index, so the 11th category reuses Farben(0).
                If j > 9 Then j = 0

                ' With amounts 30, 50 and 20 and a total of 100, the slices span 0–108, 108–288
                ' and 288–360 degrees; the sweep passed to FillPie is DiagrMax - DiagrBeg.
                DiagrMax = DiagrBeg + (SumArray(DL) / GesamtBetrag) * 360

                Brush.Color = Farben(j)

                ' The pie's bounding square sits 7% of the frame width from the left and 10% of
                ' the height from the top, with a side of 32.5% of the height, so it fits in the
                ' upper half.
                Graph.FillPie(Brush, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07), CSng(Rahmen_DiagrGross.Top + Rahmen_DiagrGross.Height * 0.1), CSng(Rahmen_DiagrGross.Height * 0.325), CSng(Rahmen_DiagrGross.Height * 0.325), DiagrBeg, DiagrMax - DiagrBeg)
                Graph.DrawPie(Pen_Schwarz, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07), CSng(Rahmen_DiagrGross.Top + Rahmen_DiagrGross.Height * 0.1), CSng(Rahmen_DiagrGross.Height * 0.325), CSng(Rahmen_DiagrGross.Height * 0.325), DiagrBeg, DiagrMax - DiagrBeg)

                ' Legend rows are printed only while they stay two line spacings above the frame's
                ' vertical middle; slices beyond that are still drawn in the pie.
                If LegendeYPos < Rahmen_DiagrGross.Top + (Rahmen_DiagrGross.Height / 2) - 2 * ZeilenAbstMittel Then

                    ' The swatch must be drawn before the brush is switched to white below,
                    ' because it uses the current slice colour.
                    Graph.FillRectangle(Brush, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07 + Rahmen_DiagrGross.Height * 0.325 + Rahmen_DiagrGross.Width * 0.05), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.04), CSng(Rahmen_DiagrGross.Height * 0.015))
                    Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07 + Rahmen_DiagrGross.Height * 0.325 + Rahmen_DiagrGross.Width * 0.05), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.04), CSng(Rahmen_DiagrGross.Height * 0.015))

                    Prozent(0) = KatArray(DL) & ": "

                    If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then

                        ' The amount is printed with two decimals followed by the currency name.
                        Prozent(1) = Format(SumArray(DL), "0.00") & " " & StandardEinstellungen.StWaehrung.Name
                        Prozent(2) = Format((SumArray(DL) / GesamtBetrag) * 100, "0.0") & "%"

                        Graph.DrawString(Prozent(0), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07 + Rahmen_DiagrGross.Height * 0.325 + Rahmen_DiagrGross.Width * 0.09 + Rahmen_DiagrGross.Width * 0.03, LegendeYPos)
                        ' The brush is turned white to blank the value column behind the text. The
                        ' slice colour is reassigned at the start of the next pass, so this does
                        ' not leak into the pie.
                        Brush.Color = Color.White
                        Graph.FillRectangle(Brush, CSng(Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.24), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.235), Graph.MeasureString("X", DruckFontMittel).Height)
                        ' The amount is right-aligned to end 12% of the width from the right edge;
                        ' the percentage in parentheses starts 10% from the right edge.
                        Graph.DrawString(Prozent(1), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.12 - Graph.MeasureString(Prozent(1), DruckFontMittel).Width, LegendeYPos)
                        Graph.DrawString("(" & Prozent(2) & ")", DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.1, LegendeYPos)

                    Else

                        ' Without amounts, only the percentage is printed, left-aligned 15% from
                        ' the right edge.
                        Prozent(1) = Format((SumArray(DL) / GesamtBetrag) * 100, "0.0") & "%"

                        Graph.DrawString(Prozent(0), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07 + Rahmen_DiagrGross.Height * 0.325 + Rahmen_DiagrGross.Width * 0.09 + Rahmen_DiagrGross.Width * 0.03, LegendeYPos)
                        Brush.Color = Color.White
                        Graph.FillRectangle(Brush, CSng(Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.15), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.145), Graph.MeasureString("X", DruckFontMittel).Height)
                        Graph.DrawString(Prozent(1), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.15, LegendeYPos)

                    End If

                    ' Each legend row advances 4% of the frame height.
                    LegendeYPos = LegendeYPos + Rahmen_DiagrGross.Height * 0.04
                Else
                    ' LegendeEingetragen makes sure the "and more" line is printed only once, at the
                    ' first row that does not fit.
                    If LegendeEingetragen = False Then
                        ' Printed at the first row position that failed the fit test.
                        Graph.DrawString(Text(2), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07 + Rahmen_DiagrGross.Height * 0.325 + Rahmen_DiagrGross.Width * 0.045 + Rahmen_DiagrGross.Width * 0.015, LegendeYPos)
                        LegendeEingetragen = True
                    End If
                End If
                ' The next slice starts where this one ended, so the slices together close the
                ' full circle.
                DiagrBeg = DiagrMax

                ' Advances the colour once per category, whether or not the category got a legend
                ' row.
                j = j + 1
            Next
        End If

        'variable Ausgaben
        ReDim KatArray(0)
        ' Both arrays are shrunk back to one element before being refilled with the
        ' variable-expense data.
        ReDim SumArray(0)

        If Uebersicht = "Monat" Then
            Gruppiere_Ausgaben_Prozent(TabelleAusgabenVar, KatArray, SumArray)
            GesamtBetrag = 0 : GesamtSumme(TabelleAusgabenVar, GesamtBetrag)
        Else
            Gruppiere_Ausgaben_Prozent(TabelleAusgabenVarGesamt, KatArray, SumArray)
            GesamtBetrag = 0 : GesamtSumme(TabelleAusgabenVarGesamt, GesamtBetrag)
        End If

        ' The variable-expense heading starts one line spacing below the frame's vertical middle.
        Graph.DrawString(Text(1), DruckFontMittel_Fett, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.05, (Rahmen_DiagrGross.Top + Rahmen_DiagrGross.Height / 2) + ZeilenAbstMittel)

        If GesamtBetrag > 0 Then
            DiagrBeg = 0
            ' The reset makes the second chart start again at Farben(0) and lets it print its own
            ' "and more" line.
            j = 0 : LegendeEingetragen = False
            LegendeYPos = (Rahmen_DiagrGross.Top + Rahmen_DiagrGross.Height / 2) + ZeilenAbstMittel 'ZeilenAbstMittel dienen als Hilfsmittel um einen gewissen Abstand zum Rahmenrand zu bekommen

            For DL = 0 To UBound(KatArray)

                If j > 9 Then j = 0

                DiagrMax = DiagrBeg + (SumArray(DL) / GesamtBetrag) * 360

                Brush.Color = Farben(j)

                ' Same geometry as the fixed chart, moved down by half the frame height.
                Graph.FillPie(Brush, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07), CSng((Rahmen_DiagrGross.Top + Rahmen_DiagrGross.Height / 2) + Rahmen_DiagrGross.Height * 0.1), CSng(Rahmen_DiagrGross.Height * 0.325), CSng(Rahmen_DiagrGross.Height * 0.325), DiagrBeg, DiagrMax - DiagrBeg)
                Graph.DrawPie(Pen_Schwarz, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07), CSng((Rahmen_DiagrGross.Top + Rahmen_DiagrGross.Height / 2) + Rahmen_DiagrGross.Height * 0.1), CSng(Rahmen_DiagrGross.Height * 0.325), CSng(Rahmen_DiagrGross.Height * 0.325), DiagrBeg, DiagrMax - DiagrBeg)

                ' The lower legend may run to two line spacings above the bottom of the frame.
                If LegendeYPos < Rahmen_DiagrGross.Bottom - 2 * ZeilenAbstMittel Then

                    Graph.FillRectangle(Brush, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07 + Rahmen_DiagrGross.Height * 0.325 + Rahmen_DiagrGross.Width * 0.05), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.04), CSng(Rahmen_DiagrGross.Height * 0.015))
                    Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07 + Rahmen_DiagrGross.Height * 0.325 + Rahmen_DiagrGross.Width * 0.05), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.04), CSng(Rahmen_DiagrGross.Height * 0.015))

                    Prozent(0) = KatArray(DL) & ": "

                    If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then

                        Prozent(1) = Format(SumArray(DL), "0.00") & " " & StandardEinstellungen.StWaehrung.Name
                        Prozent(2) = Format((SumArray(DL) / GesamtBetrag) * 100, "0.0") & "%"

                        Graph.DrawString(Prozent(0), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07 + Rahmen_DiagrGross.Height * 0.325 + Rahmen_DiagrGross.Width * 0.09 + Rahmen_DiagrGross.Width * 0.03, LegendeYPos)
                        Brush.Color = Color.White
                        Graph.FillRectangle(Brush, CSng(Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.24), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.235), Graph.MeasureString("X", DruckFontMittel).Height)
                        Graph.DrawString(Prozent(1), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.12 - Graph.MeasureString(Prozent(1), DruckFontMittel).Width, LegendeYPos)
                        Graph.DrawString("(" & Prozent(2) & ")", DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.1, LegendeYPos)

                    Else

                        Prozent(1) = Format((SumArray(DL) / GesamtBetrag) * 100, "0.0") & "%"

                        Graph.DrawString(Prozent(0), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07 + Rahmen_DiagrGross.Height * 0.325 + Rahmen_DiagrGross.Width * 0.09 + Rahmen_DiagrGross.Width * 0.03, LegendeYPos)
                        Brush.Color = Color.White
                        Graph.FillRectangle(Brush, CSng(Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.15), LegendeYPos, CSng(Rahmen_DiagrGross.Width * 0.145), Graph.MeasureString("X", DruckFontMittel).Height)
                        Graph.DrawString(Prozent(1), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Right - Rahmen_DiagrGross.Width * 0.15, LegendeYPos)

                    End If

                    LegendeYPos = LegendeYPos + Rahmen_DiagrGross.Height * 0.04

                Else
                    If LegendeEingetragen = False Then
                        Graph.DrawString(Text(2), DruckFontMittel, Brush_Schwarz, Rahmen_DiagrGross.Left + Rahmen_DiagrGross.Width * 0.07 + Rahmen_DiagrGross.Height * 0.325 + Rahmen_DiagrGross.Width * 0.045 + Rahmen_DiagrGross.Width * 0.015, LegendeYPos)
                        LegendeEingetragen = True
                    End If
                End If

                ' Chains the slice start angles exactly as in the fixed chart.
                DiagrBeg = DiagrMax

                j = j + 1
            Next
        End If

        ' Only the brush created in this method is disposed; the shared pens, brushes and fonts
        ' remain in use by the form.
        Brush.Dispose()
    End Sub
#End Region

End Class
