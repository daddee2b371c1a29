' Draws the printed monthly overview page onto a Graphics surface. It has a grey header with the
' month title, a framed summary of income, fixed and variable expenses and the resulting surplus
' or deficit, and a small four-bar chart. All positions come from the layout rectangles
' Rahmen_Kopf, Rahmen_Zusammenfassung and Rahmen_DiagrKlein, the width Breite and the line step
' ZeilenAbstMittel_Fett. All values come from SummeEinnahmen, SummeAusgabenFix and
' SummeAusgabenVar, so these class members must be filled before the method runs. Texts follow
' StandardEinstellungen.Sprache, and any value other than "English" gets German. The chart uses
' one of two scalings, chosen by whether the smallest plotted value is negative.
Partial Public Class frmGrafik

    ''' <summary>
    ''' Draws the page from top to bottom in a fixed order: header, summary box, then the chart. The
    ''' chart is skipped when all three sums are zero. allgXPos and allgYPos are reused as a running
    ''' cursor, so each block sets both before drawing. Graph is only drawn on and never reassigned.
    ''' </summary>
    Private Sub Drucken_Grafik_MonatsUebersicht(ByRef Graph As Graphics)

        Dim allgText As String
        Dim allgXPos As Single, allgYPos As Single

        Dim allgFontSize As SizeF

        Dim BalkenAbstand As Single
        Dim BalkenBreite As Single
        Dim maxValue As Single, minValue As Single

        ' Five entries, index 0 to 4: income, fixed expenses, variable expenses, deficit, surplus.
        ' Each chart uses only one of index 3 and 4.
        Dim LegendenName(4) As String

        ' These four bar brushes are created on every call and belong to this method, so both
        ' exits release them. The shared pens and brushes such as Brush_Schwarz or Pen_Schwarz are
        ' not disposed here.
        Dim FarbeBrush_1 As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_1), FarbeBrush_2 As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_2)
        Dim FarbeBrush_3 As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_3), FarbeBrush_4 As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_4)

        '.: Rechteck für die Überschrift inkl. Ueberschrift
        Graph.FillRectangle(Brush_Grau, Rahmen_Kopf)
        ' The outline is drawn after the grey fill so the fill cannot paint over the black border.
        Graph.DrawRectangle(Pen_Schwarz, Rahmen_Kopf)

        'Titel der Seite zeichnen

        Select Case StandardEinstellungen.Sprache

            ' MonthName takes the month name from the current culture, not from Sprache, so the
            ' title's month word follows the system language.
            Case "Deutsch"

                allgText = "Gesamtübersicht für " & MonthName(Datum.Month) & _
                " " & Datum.Year

            Case "English"

                allgText = "Overview of " & MonthName(Datum.Month) & " " & _
                Datum.Year

            ' Any other Sprache value falls back to the German title. The title is then centred by
            ' measuring it: X is RandLinks plus half the header width minus half the text width.
            ' For example, RandLinks 40, header 600 wide and text 200 wide give X = 240. Y is the
            ' header's vertical middle minus half the text height.
            Case Else

                allgText = "Gesamtübersicht für " & MonthName(Datum.Month) & _
                " " & Datum.Year

        End Select

        'Schreibt den Text mittig als Überschrift auf die RechteckGrenze
        Graph.DrawString(allgText, DruckFontGross_Fett, _
        Brush_Schwarz, RandLinks + Rahmen_Kopf.Width / 2 - _
        Graph.MeasureString(allgText, DruckFontGross_Fett).Width / 2, _
        Rahmen_Kopf.Top + Rahmen_Kopf.Height / 2 - Graph.MeasureString _
        (allgText, DruckFontGross_Fett).Height / 2)

        '.: Zusammenfassung einzeichnen
        Graph.DrawRectangle(Pen_Schwarz, Rahmen_Zusammenfassung)


        ' Label column starts 2 % of Breite right of the box edge. Breite is a form-level width,
        ' not the box width. The first row sits half a line below the box top.
        allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.02
        allgYPos = Rahmen_Zusammenfassung.Top + ZeilenAbstMittel_Fett * 0.5


        ' All three branches lay out the same rows in the same order: income, total expenses, the
        ' two sub-amounts, a separator and the result. A layout change must be repeated in every
        ' branch, or the languages will print differently.
        Select Case StandardEinstellungen.Sprache

            Case "Deutsch"

                '1.Summe der Einnahmen
                Graph.DrawString("Summe Einnahmen:", DruckFontMittel_Fett, _
                Brush_Schwarz, allgXPos, allgYPos)

                ' Amounts are right-aligned to a column at 80 % of the box width by subtracting
                ' the measured text width. With Left 50 and width 500 the right edge is 450, so
                ' "1234.56" measuring 60 units starts at X = 390.
                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeEinnahmen, "0.00"), DruckFontMittel_Fett).Width

                Graph.DrawString(Format(SummeEinnahmen, "0.00"), _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)

                ' The currency name always starts at 85 % of the box width (475 in the example
                ' above), leaving a small gap after the right-aligned amount.
                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)

                '2.Summe der Ausgaben
                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.02
                ' Each new row moves the cursor down one ZeilenAbstMittel_Fett and resets X to the
                ' label column, because X was moved to the currency column for the previous row.
                allgYPos += ZeilenAbstMittel_Fett

                Graph.DrawString("Summe Ausgaben:", DruckFontMittel_Fett, _
                Brush_Schwarz, allgXPos, allgYPos)

                ' Total expenses are the sum of the fixed and variable parts. The same expression
                ' is measured and then drawn, so the measured width matches the printed text.
                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeAusgabenFix + SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width

                Graph.DrawString(Format(SummeAusgabenFix + SummeAusgabenVar, _
                "0.00"), DruckFontMittel_Fett, Brush_Schwarz, allgXPos, _
                allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)

                '2a.fixe Ausgaben

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.04
                ' The sub-rows are indented to 4 % of Breite and use the small font. They still
                ' advance by the bold medium line step, so every row has the same vertical pitch.
                allgYPos += ZeilenAbstMittel_Fett

                Graph.DrawString("davon fixe Ausgaben:", DruckFontKlein, _
                Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeAusgabenFix, "0.00"), DruckFontKlein).Width

                Graph.DrawString(Format(SummeAusgabenFix, "0.00"), _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

            
                '2b.variable Ausgaben

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.04
                allgYPos += ZeilenAbstMittel_Fett

                Graph.DrawString("davon variable Ausgaben:", DruckFontKlein, _
                Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeAusgabenVar, "0.00"), DruckFontKlein).Width

                Graph.DrawString(Format(SummeAusgabenVar, "0.00"), _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

                '3.eine Trennlinie zeichnen

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.02
                allgYPos += ZeilenAbstMittel_Fett

                ' The separator runs from 2 % of Breite inside the left edge to 2 % inside the
                ' right edge of the summary box. CSng is needed because the product is computed as
                ' Double.
                Graph.DrawLine(Pen_Grau, allgXPos, allgYPos, _
                CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), _
                allgYPos)

                '4.Differenz anzeigen bzw. Überschuss/Verlust

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.02
                allgYPos += ZeilenAbstMittel_Fett

                ' A difference of exactly zero counts as a surplus. Only a strictly negative
                ' result takes the deficit branch.
                If SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar) >= 0 Then


                    Graph.DrawString("Monatsüberschuss:", DruckFontMittel_Fett, _
                    Brush_Schwarz, allgXPos, allgYPos)

                    allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                    Rahmen_Zusammenfassung.Width - Graph.MeasureString _
                    (Format(SummeEinnahmen - SummeAusgabenFix - _
                    SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width

                    Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix - _
                    SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, _
                    Brush_Schwarz, allgXPos, allgYPos)

                Else

                    ' For a deficit only the number is red; the label stays black. Format "0.00"
                    ' prints the negative value with its minus sign, e.g. income 1000 and expenses
                    ' 1300 print -300.00.
                    Graph.DrawString("Monatsfehlbetrag:", _
                    DruckFontMittel_Fett, Brush_Schwarz, allgXPos, _
                    allgYPos)

                    allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                    Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                    (SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, _
                    "0.00"), DruckFontMittel_Fett).Width

                    Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix _
                    - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, _
                    Brush_Rot, allgXPos, allgYPos)

                End If

                ' The currency follows the result in both the surplus and the deficit case, so it
                ' is drawn once after the If.
                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)

            ' English texts with exactly the same positions, fonts and brushes as the German
            ' branch.
            Case "English"

                '1.Summe der Einnahmen
                Graph.DrawString("Total income:", DruckFontMittel_Fett, _
                Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeEinnahmen, "0.00"), DruckFontMittel_Fett).Width

                Graph.DrawString(Format(SummeEinnahmen, "0.00"), _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)

                '2.Summe der Ausgaben
                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.02
                allgYPos += ZeilenAbstMittel_Fett

                Graph.DrawString("Total expenses:", DruckFontMittel_Fett, _
                Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeAusgabenFix + SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width

                Graph.DrawString(Format(SummeAusgabenFix + SummeAusgabenVar, _
                "0.00"), DruckFontMittel_Fett, Brush_Schwarz, allgXPos, _
                allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)

                '2a.fixe Ausgaben

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.04
                allgYPos += ZeilenAbstMittel_Fett

                Graph.DrawString("Fix expenses thereof:", DruckFontKlein, _
                Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeAusgabenFix, "0.00"), DruckFontKlein).Width

                Graph.DrawString(Format(SummeAusgabenFix, "0.00"), _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

                '2b.variable Ausgaben

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.04
                allgYPos += ZeilenAbstMittel_Fett

                Graph.DrawString("Variable expenses thereof:", DruckFontKlein, _
                Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeAusgabenVar, "0.00"), DruckFontKlein).Width

                Graph.DrawString(Format(SummeAusgabenVar, "0.00"), _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

                '3.eine Trennlinie zeichnen

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.02
                allgYPos += ZeilenAbstMittel_Fett

                Graph.DrawLine(Pen_Grau, allgXPos, allgYPos, _
                CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), _
                allgYPos)

                '4.Differenz anzeigen bzw. Überschuss/Verlust

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.02
                allgYPos += ZeilenAbstMittel_Fett

                If SummeEinnahmen - (SummeAusgabenFix + _
                SummeAusgabenVar) >= 0 Then

                    Graph.DrawString("Monthly profit:", DruckFontMittel_Fett, _
                    Brush_Schwarz, allgXPos, allgYPos)

                    allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                    Rahmen_Zusammenfassung.Width - Graph.MeasureString _
                    (Format(SummeEinnahmen - SummeAusgabenFix - _
                    SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width

                    Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix - _
                    SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, _
                    Brush_Schwarz, allgXPos, allgYPos)

                Else

                    ' Same red-number rule as in the German branch, with the English label.
                    Graph.DrawString("Monthly loss:", _
                    DruckFontMittel_Fett, Brush_Schwarz, allgXPos, _
                    allgYPos)

                    allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                    Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                    (SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, _
                    "0.00"), DruckFontMittel_Fett).Width

                    Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix _
                    - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, _
                    Brush_Rot, allgXPos, allgYPos)

                End If

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)


            ' Fallback for unknown language values: a copy of the German branch.
            Case Else

                '1.Summe der Einnahmen
                Graph.DrawString("Summe Einnahmen:", DruckFontMittel_Fett, _
                Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeEinnahmen, "0.00"), DruckFontMittel_Fett).Width

                Graph.DrawString(Format(SummeEinnahmen, "0.00"), _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)

                '2.Summe der Ausgaben
                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.02
                allgYPos += ZeilenAbstMittel_Fett

                Graph.DrawString("Summe Ausgaben:", DruckFontMittel_Fett, _
                Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeAusgabenFix + SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width

                Graph.DrawString(Format(SummeAusgabenFix + SummeAusgabenVar, _
                "0.00"), DruckFontMittel_Fett, Brush_Schwarz, allgXPos, _
                allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)

                '2a.fixe Ausgaben

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.04
                allgYPos += ZeilenAbstMittel_Fett

                Graph.DrawString("davon fixe Ausgaben:", DruckFontKlein, _
                Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeAusgabenFix, "0.00"), DruckFontKlein).Width

                Graph.DrawString(Format(SummeAusgabenFix, "0.00"), _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

            
                '2b.variable Ausgaben

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.04
                allgYPos += ZeilenAbstMittel_Fett

                Graph.DrawString("davon variable Ausgaben:", DruckFontKlein, _
                Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                (SummeAusgabenVar, "0.00"), DruckFontKlein).Width

                Graph.DrawString(Format(SummeAusgabenVar, "0.00"), _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontKlein, Brush_Schwarz, allgXPos, allgYPos)

                '3.eine Trennlinie zeichnen

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.02
                allgYPos += ZeilenAbstMittel_Fett

                Graph.DrawLine(Pen_Grau, allgXPos, allgYPos, _
                CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), _
                allgYPos)

                '4.Differenz anzeigen bzw. Überschuss/Verlust

                allgXPos = Rahmen_Zusammenfassung.Left + Breite * 0.02
                allgYPos += ZeilenAbstMittel_Fett

                If SummeEinnahmen - (SummeAusgabenFix + _
                SummeAusgabenVar) >= 0 Then


                    Graph.DrawString("Monatsüberschuss:", DruckFontMittel_Fett, _
                    Brush_Schwarz, allgXPos, allgYPos)

                    allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                    Rahmen_Zusammenfassung.Width - Graph.MeasureString _
                    (Format(SummeEinnahmen - SummeAusgabenFix - _
                    SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width

                    Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix - _
                    SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, _
                    Brush_Schwarz, allgXPos, allgYPos)

                Else

                    Graph.DrawString("Monatsfehlbetrag:", _
                    DruckFontMittel_Fett, Brush_Schwarz, allgXPos, _
                    allgYPos)

                    allgXPos = Rahmen_Zusammenfassung.Left + 0.8 * _
                    Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format _
                    (SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, _
                    "0.00"), DruckFontMittel_Fett).Width

                    Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix _
                    - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, _
                    Brush_Rot, allgXPos, allgYPos)

                End If

                allgXPos = Rahmen_Zusammenfassung.Left + 0.85 * _
                Rahmen_Zusammenfassung.Width

                Graph.DrawString(StandardEinstellungen.StWaehrung.Name, _
                DruckFontMittel_Fett, Brush_Schwarz, allgXPos, allgYPos)

        End Select


        '.:Klein-Diagramm für den Monat einzeichnen
        Graph.DrawRectangle(Pen_Schwarz, Rahmen_DiagrKlein)


        ' The legend texts are chosen here but drawn only inside the chart branches below. With
        ' all sums zero the method leaves before using them.
        Select Case StandardEinstellungen.Sprache

            Case "Deutsch"

                LegendenName(0) = "Einnahmen"
                LegendenName(1) = "fixe Ausg."
                LegendenName(2) = "variable Ausg."
                LegendenName(3) = "Fehlbetrag"
                LegendenName(4) = "Überschuss"

            Case "English"

                LegendenName(0) = "Income"
                LegendenName(1) = "Fix Exp."
                LegendenName(2) = "Variable Exp."
                LegendenName(3) = "Loss"
                LegendenName(4) = "Profit"

            Case Else

                LegendenName(0) = "Einnahmen"
                LegendenName(1) = "fixe Ausg."
                LegendenName(2) = "variable Ausg."
                LegendenName(3) = "Fehlbetrag"
                LegendenName(4) = "Überschuss"

        End Select

        ' With all three sums zero, maxValue would be 0 and the surplus scaling divides by it. The
        ' method therefore stops after drawing the empty chart frame. The four brushes are
        ' disposed first, because Exit Sub skips the disposal at the end.
        If SummeEinnahmen = 0 And SummeAusgabenFix = 0 And _
        SummeAusgabenVar = 0 Then FarbeBrush_1.Dispose() : FarbeBrush_2.Dispose() : FarbeBrush_3.Dispose() : FarbeBrush_4.Dispose() : Exit Sub

        ' maxValue and minValue span all four plotted values: income, fixed, variable and the
        ' difference. For income 1000, fixed 800 and variable 500 the difference is -300, so
        ' maxValue = 1000 and minValue = -300.
        maxValue = Math.Max(SummeEinnahmen, SummeAusgabenFix)
        maxValue = Math.Max(maxValue, SummeAusgabenVar)
        maxValue = Math.Max(maxValue, SummeEinnahmen - _
                    (SummeAusgabenFix + SummeAusgabenVar))

        minValue = Math.Min(SummeEinnahmen, SummeAusgabenFix)
        minValue = Math.Min(minValue, SummeAusgabenVar)
        minValue = Math.Min(minValue, SummeEinnahmen - _
                    (SummeAusgabenFix + SummeAusgabenVar))

        'Zeichnen der 4 Balken

        allgXPos = Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.02
        ' The cursor first marks where the zero line starts, 2 % of the chart width in. Bars are
        ' 12 % wide and the first bar's centre is 17 % in. Later bars step by (W - 2·0.17W)/3 =
        ' 0.22W. For W = 500, the bar left edges are 55, 165, 275 and 385 relative to Left.
        BalkenAbstand = Rahmen_DiagrKlein.Width * 0.17
        BalkenBreite = Rahmen_DiagrKlein.Width * 0.12

        'es wird geprüft, ob Überschuss vorliegt oder Fehlbetrag
        If minValue < 0 Then

            'es gibt einen Fehlbetrag
            'das Rechteck muss bei -x beginnen und es muss die Summe der Beträge

            allgYPos = Rahmen_DiagrKlein.Bottom - _
            0.1 * Rahmen_DiagrKlein.Height - (Math.Abs(minValue) / _
            (Math.Abs(minValue) + maxValue)) * 0.8 * Rahmen_DiagrKlein.Height

            ' Deficit scaling: the plot band is 80 % of the height above a 10 % bottom margin,
            ' covering the range from minValue to maxValue. The zero line sits
            ' |minValue|/(|minValue|+maxValue) of the band above the margin. With H = 200, Bottom
            ' = 400 and the values above: 380 - 300/1300·160 ≈ 343.1.
            Graph.DrawLine(Pen_Schwarz, allgXPos, allgYPos, _
            CSng(Rahmen_DiagrKlein.Right - 0.02 * Rahmen_DiagrKlein.Width), _
            allgYPos)

            ' The cursor is reset from the zero line's start to the first bar's left edge (centre
            ' minus half the bar width).
            allgXPos = Rahmen_DiagrKlein.Left + BalkenAbstand - _
            BalkenBreite / 2


            ' A bar's top is its value shifted by |minValue| and scaled to the band. Income: 380 -
            ' 1300/1300·160 = 220. The bar height is 1000/1300·160 ≈ 123.1, so its bottom lands on
            ' the zero line at ≈ 343.1.
            allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height _
            * 0.1 - ((SummeEinnahmen + Math.Abs(minValue)) _
            / (maxValue + Math.Abs(minValue))) * Rahmen_DiagrKlein.Height * 0.8

            ' Fill first, then outline with the same rectangle, so the black border stays visible
            ' over the colour.
            Graph.FillRectangle(FarbeBrush_1, allgXPos, allgYPos, _
            BalkenBreite, CSng(SummeEinnahmen / (maxValue + _
            Math.Abs(minValue)) * Rahmen_DiagrKlein.Height * 0.8))

            Graph.DrawRectangle(Pen_Schwarz, allgXPos, allgYPos, _
            BalkenBreite, CSng(SummeEinnahmen / (maxValue + _
            Math.Abs(minValue)) * Rahmen_DiagrKlein.Height * 0.8))


            'Legende 1 unter den Balken ausgeben
            allgText = LegendenName(0)

            ' The first three legends go 2 % of the height below the zero line. That places them
            ' under their bars, which all stand on the zero line.
            allgYPos = 0.02 * Rahmen_DiagrKlein.Height + _
            (Rahmen_DiagrKlein.Bottom - 0.1 * _
            Rahmen_DiagrKlein.Height - (Math.Abs(minValue) / _
            (Math.Abs(minValue) + maxValue)) * 0.8 * _
            Rahmen_DiagrKlein.Height)


            Graph.DrawString(allgText, DruckFontMittel_Fett, _
            Brush_Schwarz, allgXPos, allgYPos)

            ' Moves one bar step (0.22W) to the right. The legend above was drawn at the old X, so
            ' text and bar stay left-aligned with each other.
            allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
            BalkenAbstand)) / 3

            allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height _
            * 0.1 - ((SummeAusgabenFix + Math.Abs(minValue)) / _
            (maxValue + Math.Abs(minValue))) * Rahmen_DiagrKlein.Height * 0.8

            Graph.FillRectangle(FarbeBrush_2, allgXPos, allgYPos, _
            BalkenBreite, CSng(SummeAusgabenFix / (maxValue + _
            Math.Abs(minValue)) * Rahmen_DiagrKlein.Height * 0.8))

            Graph.DrawRectangle(Pen_Schwarz, allgXPos, allgYPos, _
            BalkenBreite, CSng(SummeAusgabenFix / (maxValue + _
            Math.Abs(minValue)) * Rahmen_DiagrKlein.Height * 0.8))

            allgText = LegendenName(1)

            allgYPos = 0.02 * Rahmen_DiagrKlein.Height + _
            (Rahmen_DiagrKlein.Bottom - 0.1 * _
            Rahmen_DiagrKlein.Height - (Math.Abs(minValue) / _
            (Math.Abs(minValue) + maxValue)) * 0.8 * _
            Rahmen_DiagrKlein.Height)

            Graph.DrawString(allgText, DruckFontMittel_Fett, _
            Brush_Schwarz, allgXPos, allgYPos)

            allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
            BalkenAbstand)) / 3

            allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height _
            * 0.1 - ((SummeAusgabenVar + Math.Abs(minValue)) / _
            (maxValue + Math.Abs(minValue))) * Rahmen_DiagrKlein.Height * 0.8

            Graph.FillRectangle(FarbeBrush_3, allgXPos, allgYPos, _
            BalkenBreite, CSng(SummeAusgabenVar / (maxValue + _
            Math.Abs(minValue)) * Rahmen_DiagrKlein.Height * 0.8))

            Graph.DrawRectangle(Pen_Schwarz, allgXPos, allgYPos, _
            BalkenBreite, CSng(SummeAusgabenVar / (maxValue + _
            Math.Abs(minValue)) * Rahmen_DiagrKlein.Height * 0.8))

            allgText = LegendenName(2)

            allgYPos = 0.02 * Rahmen_DiagrKlein.Height + _
            (Rahmen_DiagrKlein.Bottom - 0.1 * _
            Rahmen_DiagrKlein.Height - (Math.Abs(minValue) / _
            (Math.Abs(minValue) + maxValue)) * 0.8 * _
            Rahmen_DiagrKlein.Height)

            Graph.DrawString(allgText, DruckFontMittel_Fett, _
            Brush_Schwarz, allgXPos, allgYPos)

            allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
            BalkenAbstand)) / 3
            ' The fourth bar hangs down from the zero line by |minValue|, ending at the bottom
            ' margin (380 in the example). When no sum is negative, |minValue| is the deficit.
            allgYPos = Rahmen_DiagrKlein.Bottom - 0.1 * _
            Rahmen_DiagrKlein.Height - ((Math.Abs(minValue) / _
            (Math.Abs(minValue) + maxValue)) * 0.8 * _
            Rahmen_DiagrKlein.Height)

            Graph.FillRectangle(FarbeBrush_4, allgXPos, allgYPos, _
            BalkenBreite, CSng(Math.Abs(minValue) / (maxValue + _
            Math.Abs(minValue)) * Rahmen_DiagrKlein.Height * 0.8))

            Graph.DrawRectangle(Pen_Schwarz, allgXPos, allgYPos, _
            BalkenBreite, CSng(Math.Abs(minValue) / (maxValue + _
            Math.Abs(minValue)) * Rahmen_DiagrKlein.Height * 0.8))

            allgText = LegendenName(3)

            ' The height of "X" in the legend font is used to lift text fully above a line.
            allgFontSize = Graph.MeasureString("X", DruckFontMittel_Fett)

            ' The deficit legend goes above the zero line, 2 % of the height plus one text height
            ' higher, because the space below the zero line is taken by the downward bar.
            allgYPos = Rahmen_DiagrKlein.Bottom - 0.1 * _
            Rahmen_DiagrKlein.Height - ((Math.Abs(minValue) / _
            (Math.Abs(minValue) + maxValue)) * 0.8 * _
            Rahmen_DiagrKlein.Height) - 0.02 * Rahmen_DiagrKlein.Height _
            - allgFontSize.Height

            Graph.DrawString(allgText, DruckFontMittel_Fett, _
            Brush_Schwarz, allgXPos, allgYPos)

            '.: den Zahlenwert Einnahmen/Fehlbetrag über den Balken schreiben

            If GrafikStandardEinstellungen.UebersWerteAnzeigen = True Then

                ' The optional value labels start again at the first bar, since allgXPos now
                ' points at the fourth bar.
                allgXPos = Rahmen_DiagrKlein.Left + BalkenAbstand - _
                BalkenBreite / 2

                ' Each value label sits 2 % of the height plus one text height above its bar's
                ' top, using the same top formula as the bar itself.
                allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height _
                * 0.1 - ((SummeEinnahmen + Math.Abs(minValue)) _
                / (maxValue + Math.Abs(minValue))) * Rahmen_DiagrKlein.Height * 0.8 - _
                Rahmen_DiagrKlein.Height * 0.02

                allgFontSize = Graph.MeasureString("X", DruckFontMittel)

                allgYPos = allgYPos - allgFontSize.Height

                allgText = Format(SummeEinnahmen, "0.00") & " " & _
                StandardEinstellungen.StWaehrung.Name


                Graph.DrawString(allgText, DruckFontMittel, Brush_Schwarz, _
                allgXPos, allgYPos)

                allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
                BalkenAbstand)) / 3

                allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height _
                * 0.1 - ((SummeAusgabenFix + Math.Abs(minValue)) / _
                (maxValue + Math.Abs(minValue))) * Rahmen_DiagrKlein.Height * 0.8 _
                - Rahmen_DiagrKlein.Height * 0.02

                allgFontSize = Graph.MeasureString("X", DruckFontMittel)

                allgYPos = allgYPos - allgFontSize.Height

                allgText = Format(SummeAusgabenFix, "0.00") & " " & _
                StandardEinstellungen.StWaehrung.Name


                Graph.DrawString(allgText, DruckFontMittel, Brush_Schwarz, _
                allgXPos, allgYPos)

                allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
                BalkenAbstand)) / 3

                allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height _
                * 0.1 - ((SummeAusgabenVar + Math.Abs(minValue)) / _
                (maxValue + Math.Abs(minValue))) * Rahmen_DiagrKlein.Height * 0.8 - _
                Rahmen_DiagrKlein.Height * 0.02

                allgFontSize = Graph.MeasureString("X", DruckFontMittel)

                allgYPos = allgYPos - allgFontSize.Height

                allgText = Format(SummeAusgabenVar, "0.00") & " " & _
                StandardEinstellungen.StWaehrung.Name


                Graph.DrawString(allgText, DruckFontMittel, Brush_Schwarz, _
                allgXPos, allgYPos)

                allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
                BalkenAbstand)) / 3

                ' The deficit value is not placed above its bar, since that spot is the zero line.
                ' It goes at Top + 0.92H, just below the bar's lower end at Top + 0.9H.
                allgYPos = Rahmen_DiagrKlein.Top + 0.92 * _
                Rahmen_DiagrKlein.Height

                ' The difference is negative in this branch, so the label shows a minus sign, e.g.
                ' "-300.00" followed by the currency name.
                allgText = Format(SummeEinnahmen - (SummeAusgabenFix + _
                SummeAusgabenVar), "0.00") & " " & StandardEinstellungen.StWaehrung.Name


                Graph.DrawString(allgText, DruckFontMittel, Brush_Schwarz, _
                allgXPos, allgYPos)

            End If

        Else

            'es gibt einen Überschuss
            'Keine Größen mehr!

            allgYPos = Rahmen_DiagrKlein.Bottom - 0.1 * _
            Rahmen_DiagrKlein.Height

            ' Surplus scaling: no value is negative, so the zero line is simply the bottom of the
            ' plot band, 10 % of the height above Bottom.
            Graph.DrawLine(Pen_Schwarz, allgXPos, allgYPos, _
            CSng(Rahmen_DiagrKlein.Right - 0.02 * Rahmen_DiagrKlein.Width), _
            allgYPos)

            allgXPos = Rahmen_DiagrKlein.Left + BalkenAbstand - _
            BalkenBreite / 2

            ' Bars scale by value/maxValue over 80 % of the height, so the largest value reaches
            ' Top + 0.1H. With H = 200, Bottom = 400, income 1000 and maxValue 1000, the top is
            ' 400 - 20 - 160 = 220.
            allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height * _
              0.1 - SummeEinnahmen / maxValue * 0.8 * Rahmen_DiagrKlein.Height

            Graph.FillRectangle(FarbeBrush_1, allgXPos, allgYPos, _
            BalkenBreite, CSng((SummeEinnahmen / maxValue) * 0.8 * _
            Rahmen_DiagrKlein.Height))

            Graph.DrawRectangle(Pen_Schwarz, allgXPos, allgYPos, _
            BalkenBreite, CSng((SummeEinnahmen / maxValue) * 0.8 * _
            Rahmen_DiagrKlein.Height))

            allgText = LegendenName(0)

            ' Legends sit at Top + 0.92H, just under the baseline at Top + 0.9H.
            allgYPos = Rahmen_DiagrKlein.Top + 0.92 * _
            Rahmen_DiagrKlein.Height

            Graph.DrawString(allgText, DruckFontMittel_Fett, _
            Brush_Schwarz, allgXPos, allgYPos)


            allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
            BalkenAbstand)) / 3


            allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height * _
             0.1 - SummeAusgabenFix / maxValue * 0.8 * Rahmen_DiagrKlein.Height

            Graph.FillRectangle(FarbeBrush_2, allgXPos, allgYPos, _
            BalkenBreite, CSng((SummeAusgabenFix / maxValue) * 0.8 * _
            Rahmen_DiagrKlein.Height))

            Graph.DrawRectangle(Pen_Schwarz, allgXPos, allgYPos, _
            BalkenBreite, CSng((SummeAusgabenFix / maxValue) * 0.8 * _
            Rahmen_DiagrKlein.Height))

            allgText = LegendenName(1)
            allgYPos = Rahmen_DiagrKlein.Top + 0.92 * Rahmen_DiagrKlein.Height

            Graph.DrawString(allgText, DruckFontMittel_Fett, Brush_Schwarz, _
            allgXPos, allgYPos)

            allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
            BalkenAbstand)) / 3

            allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height * _
             0.1 - SummeAusgabenVar / maxValue * 0.8 * Rahmen_DiagrKlein.Height

            Graph.FillRectangle(FarbeBrush_3, allgXPos, allgYPos, _
            BalkenBreite, CSng((SummeAusgabenVar / maxValue) * _
            0.8 * Rahmen_DiagrKlein.Height))

            Graph.DrawRectangle(Pen_Schwarz, allgXPos, allgYPos, _
            BalkenBreite, CSng((SummeAusgabenVar / maxValue) * _
            0.8 * Rahmen_DiagrKlein.Height))

            allgText = LegendenName(2)

            allgYPos = Rahmen_DiagrKlein.Top + 0.92 * _
            Rahmen_DiagrKlein.Height

            Graph.DrawString(allgText, DruckFontMittel_Fett, _
            Brush_Schwarz, allgXPos, allgYPos)

            allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
            BalkenAbstand)) / 3

            ' The fourth bar is the surplus, income minus both expense sums. A surplus of exactly
            ' zero gives a bar of zero height, but the legend is still drawn.
            allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height * _
            0.1 - ((SummeEinnahmen - SummeAusgabenVar - _
            SummeAusgabenFix) / maxValue) * 0.8 * Rahmen_DiagrKlein.Height

            Graph.FillRectangle(FarbeBrush_4, allgXPos, allgYPos, _
            BalkenBreite, CSng(((SummeEinnahmen - SummeAusgabenVar - _
            SummeAusgabenFix) / maxValue) * 0.8 * _
            Rahmen_DiagrKlein.Height))

            Graph.DrawRectangle(Pen_Schwarz, allgXPos, allgYPos, _
            BalkenBreite, CSng(((SummeEinnahmen - SummeAusgabenVar - _
            SummeAusgabenFix) / maxValue) * 0.8 * _
            Rahmen_DiagrKlein.Height))

            ' Index 4 is the surplus text; the deficit text is not used in this branch.
            allgText = LegendenName(4)

            allgYPos = Rahmen_DiagrKlein.Top + 0.92 * _
            Rahmen_DiagrKlein.Height

            Graph.DrawString(allgText, DruckFontMittel_Fett, _
            Brush_Schwarz, allgXPos, allgYPos)


            ' The value labels repeat the bar tops with the same scaling and are lifted by 2 % of
            ' the height plus the height of "X".
            If GrafikStandardEinstellungen.UebersWerteAnzeigen = True Then

                allgXPos = Rahmen_DiagrKlein.Left + BalkenAbstand - _
                BalkenBreite / 2


                allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height * _
                    0.1 - SummeEinnahmen / maxValue * 0.8 * Rahmen_DiagrKlein.Height - Rahmen_DiagrKlein.Height * 0.02

                allgFontSize = Graph.MeasureString("X", DruckFontMittel)

                allgYPos = allgYPos - allgFontSize.Height

                allgText = Format(SummeEinnahmen, "0.00") & " " & _
                StandardEinstellungen.StWaehrung.Name


                Graph.DrawString(allgText, DruckFontMittel, Brush_Schwarz, _
                allgXPos, allgYPos)

                allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
                BalkenAbstand)) / 3

                allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height * _
                      0.1 - SummeAusgabenFix / maxValue * 0.8 * Rahmen_DiagrKlein.Height - Rahmen_DiagrKlein.Height * 0.02

                allgFontSize = Graph.MeasureString("X", DruckFontMittel)

                allgYPos = allgYPos - allgFontSize.Height

                allgText = Format(SummeAusgabenFix, "0.00") & " " & _
                StandardEinstellungen.StWaehrung.Name


                Graph.DrawString(allgText, DruckFontMittel, Brush_Schwarz, _
                allgXPos, allgYPos)

                allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
                BalkenAbstand)) / 3

                allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height * _
                     0.1 - SummeAusgabenVar / maxValue * 0.8 * Rahmen_DiagrKlein.Height - Rahmen_DiagrKlein.Height * 0.02

                allgFontSize = Graph.MeasureString("X", DruckFontMittel)

                allgYPos = allgYPos - allgFontSize.Height

                allgText = Format(SummeAusgabenVar, "0.00") & " " & _
                StandardEinstellungen.StWaehrung.Name


                Graph.DrawString(allgText, DruckFontMittel, Brush_Schwarz, _
                allgXPos, allgYPos)


                allgXPos = allgXPos + (Rahmen_DiagrKlein.Width - (2 * _
                BalkenAbstand)) / 3

                ' The surplus label uses the same top formula as its bar. With a zero surplus it
                ' lands just above the baseline.
                allgYPos = Rahmen_DiagrKlein.Bottom - Rahmen_DiagrKlein.Height * _
            0.1 - ((SummeEinnahmen - SummeAusgabenFix - _
            SummeAusgabenVar) / maxValue) * 0.8 * Rahmen_DiagrKlein.Height - Rahmen_DiagrKlein.Height * 0.02


                allgFontSize = Graph.MeasureString("X", DruckFontMittel)

                allgYPos = allgYPos - allgFontSize.Height

                allgText = Format(SummeEinnahmen - (SummeAusgabenFix + _
                SummeAusgabenVar), "0.00") & " " & StandardEinstellungen.StWaehrung.Name


                Graph.DrawString(allgText, DruckFontMittel, Brush_Schwarz, _
                allgXPos, allgYPos)

            End If

        End If

        ' Normal exit releases the four brushes created at the start. The early exit for all-zero
        ' sums does the same itself.
        FarbeBrush_1.Dispose() : FarbeBrush_2.Dispose() : FarbeBrush_3.Dispose() : FarbeBrush_4.Dispose()
    End Sub

End Class
