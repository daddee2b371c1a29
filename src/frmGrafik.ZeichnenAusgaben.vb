' Draws expense charts on the picGrafik picture box of frmGrafik, and starts the development
' chart. Zeichne_Ausgaben sizes the form and picture box, then passes the fixed and variable
' expense tables to either the pie or the column routine, chosen by
' GrafikStandardEinstellungen.AusgDiagrammTyp. Both routines get totals from GesamtSumme and
' grouped labels and values from Gruppiere_Ausgaben_Prozent. They draw on a Graphics scaled to a
' 150 by 100 logical grid, with the fixed chart in the upper half, the variable chart in the lower
' half and a legend on the right of each. Zeichne_Entwicklung resizes the form differently and
' passes a table name, chosen by radio buttons, to Zeichne_Entwicklung_Linie.
Partial Public Class frmGrafik

	''' <summary>
	''' Both branches give the form and picture box the same layout, so only the drawing routine
	''' differs: True selects the pie chart and False the column chart.
	''' </summary>
	Private Sub Zeichne_Ausgaben(ByVal TabelleFix As DataTable, ByVal TabelleVar As DataTable)
		If GrafikStandardEinstellungen.AusgDiagrammTyp = True Then
			Me.Height = 550
			Me.Width = 750
			picGrafik.Left = 8
			picGrafik.Top = 12
			picGrafik.Width = 727
			picGrafik.Height = 486
			Zeichne_Ausgaben_Torte(TabelleFix, TabelleVar)
		Else
			Me.Height = 550
			Me.Width = 750
			picGrafik.Left = 8
			picGrafik.Top = 12
			picGrafik.Width = 727
			picGrafik.Height = 486
			Zeichne_Ausgaben_Saeule(TabelleFix, TabelleVar)
		End If
	End Sub
	''' <summary>
	''' Draws two pie charts, fixed expenses above and variable expenses below, with each slice
	''' sized by a group's share of its table's total. The legend holds up to ten rows for the fixed
	''' chart and nine for the variable chart.
	''' </summary>
	Private Sub Zeichne_Ausgaben_Torte(ByVal TabelleFix As DataTable, ByVal TabelleVar As DataTable)
		Dim MeinPen As New Pen(Color.Black)
		Dim MeinBrush As New SolidBrush(GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1)
		' The font sizes look tiny because the Graphics is scaled later, which stretches them by
		' roughly 4.85 on a 727 by 486 picture box.
		Dim KleinFont As New Font("Microsoft Sans Serif", 1.5)
		Dim FettFont As New Font("Microsoft Sans Serif", 1.6, FontStyle.Bold)
		Dim SchwarzBrush As New SolidBrush(Color.Black)
		' Slices and legend rows cycle through these ten colors, so the eleventh group reuses the
		' first color.
		Dim MeineFarbe(9) As Color
		Dim LegendeEingetragen As Boolean = False
		Dim GrpBez(0) As String
		Dim GrpWert() As Single
		ReDim GrpBez(0)
		ReDim GrpWert(0)
		Dim Beschriftung(2) As String
		Dim Wert1(2) As String
		picGrafik.BackColor = GrafikStandardEinstellungen.AusgHintergrundfarbe
		' Refresh repaints the box at once with the new background, which erases any earlier chart
		' before this one is drawn over it.
		picGrafik.Refresh()

		' Any language other than English falls back to the German labels.
		Select Case StandardEinstellungen.Sprache
			Case "Deutsch"
				Beschriftung(0) = "Fixe Ausgaben"
				Beschriftung(1) = "Variable Ausgaben"
				Beschriftung(2) = "...und weitere..."
			Case "English"
				Beschriftung(0) = "Fix expenses"
				Beschriftung(1) = "Variable expenses"
				Beschriftung(2) = "...and more..."
			Case Else
				Beschriftung(0) = "Fixe Ausgaben"
				Beschriftung(1) = "Variable Ausgaben"
				Beschriftung(2) = "...und weitere..."
		End Select

		Dim SumWert1 As Single = 0
		GesamtSumme(TabelleFix, SumWert1)
		Dim SumWert2 As Single = 0
		GesamtSumme(TabelleVar, SumWert2)

		' A value of -1 in SummeEinnahmen or in either total stops the method before any Graphics
		' is created. The next check also stops it when both tables total 0.
		If SummeEinnahmen = -1 Or SumWert1 = -1 Or SumWert2 = -1 Then
			Exit Sub
		End If

		If SumWert1 = 0 And SumWert2 = 0 Then
			Exit Sub
		End If

		' CreateGraphics draws straight onto the control, and the control does not keep the
		' result, so a later repaint of picGrafik clears the chart until this method runs again.
		' The scale maps a 150 by 100 grid onto the box (727 / 150 ≈ 4.85 across, 486 / 100 = 4.86
		' down), so all coordinates below are in grid units.
		Dim Flaeche As Graphics = picGrafik.CreateGraphics()
		Flaeche.ScaleTransform(picGrafik.Width / 150, picGrafik.Height / 100)

		' After scaling, 0.1 grid units gives outlines about half a pixel wide.
		MeinPen.Width = 0.1

		' The table name picks the palette: AusgabenFix selects the monthly column colors and any
		' other name the yearly ones. Both charts share the palette chosen here.
		If TabelleFix.TableName = "AusgabenFix" Then
			MeineFarbe(0) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1
			MeineFarbe(1) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_2
			MeineFarbe(2) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_3
			MeineFarbe(3) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_4
			MeineFarbe(4) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_5
			MeineFarbe(5) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_6
			MeineFarbe(6) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_7
			MeineFarbe(7) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_8
			MeineFarbe(8) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_9
			MeineFarbe(9) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_10
		Else
			MeineFarbe(0) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_1
			MeineFarbe(1) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_2
			MeineFarbe(2) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_3
			MeineFarbe(3) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_4
			MeineFarbe(4) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_5
			MeineFarbe(5) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_6
			MeineFarbe(6) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_7
			MeineFarbe(7) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_8
			MeineFarbe(8) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_9
			MeineFarbe(9) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_10
		End If

		' The titles at y = 2 and y = 52 mark the upper and lower halves of the grid.
		Flaeche.DrawString(Beschriftung(0), FettFont, SchwarzBrush, 5, 2)
		Flaeche.DrawString(Beschriftung(1), FettFont, SchwarzBrush, 5, 52)

		' Gruppiere_Ausgaben_Prozent supplies parallel arrays of labels and values. The loops
		' below index both with Zaehler1 and need them to share an upper bound.
		Gruppiere_Ausgaben_Prozent(TabelleFix, GrpBez, GrpWert)

		' Zaehler2 starts at the Integer default of 0 and selects the color. It is kept apart from
		' Zaehler1 so it can wrap back to 0 after index 9.
		Dim Zaehler1, Zaehler2 As Integer
		Dim MarkierungY As Single = 7
		Dim StartwinkelPie As Single = 0
		Dim EndewinkelPie As Single

		' The upper pie is drawn only for a positive total, which also keeps the divisions by
		' SumWert1 from dividing by zero.
		If SumWert1 > 0 Then
			For Zaehler1 = 0 To UBound(GrpBez)

				If Zaehler2 > 9 Then
					Zaehler2 = 0
				End If

				' Each slice starts where the previous one ended. Example: with a total of 1000, a
				' group of 250 sweeps 250 / 1000 * 360 = 90 degrees, from 0 to 90, and the next
				' slice starts at 90.
				EndewinkelPie = StartwinkelPie + GrpWert(Zaehler1) / SumWert1 * 360

				MeinBrush.Color = MeineFarbe(Zaehler2)

				' The pie fills the 40 by 40 square at (10, 7). The fill comes first so the black
				' outline stays on top.
				Flaeche.FillPie(MeinBrush, 10, 7, 40, 40, StartwinkelPie, EndewinkelPie - StartwinkelPie)
				Flaeche.DrawPie(MeinPen, 10, 7, 40, 40, StartwinkelPie, EndewinkelPie - StartwinkelPie)


				' Legend rows sit 4 units apart starting at y = 7, so ten rows fit (7, 11, … 43).
				' Later groups still get slices but share a single overflow line at y = 47.
				If MarkierungY < 45 Then

					Flaeche.FillRectangle(MeinBrush, 95, MarkierungY, 5, 2)
					Flaeche.DrawRectangle(MeinPen, 95, MarkierungY, 5, 2)

					' Each row has a swatch at x = 95 and the label at x = 102. Background-colored
					' boxes from x = 121 and x = 141 then cover any label text running into the
					' number columns. The amount is right-aligned to end at x = 135 and the
					' percentage to end at x = 143.
					Wert1(0) = GrpBez(Zaehler1) & ": "
					If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then
						Wert1(1) = Format(GrpWert(Zaehler1), "0.00") & " " & StandardEinstellungen.StWaehrung.Name
						Wert1(2) = Format(GrpWert(Zaehler1) / SumWert1 * 100, "0.0") & "%"

						Flaeche.DrawString(Wert1(0), KleinFont, SchwarzBrush, 102, MarkierungY)
						' The brush is recolored to the background here, and the loop sets it back
						' to the slice color at the top of the next pass.
						MeinBrush.Color = GrafikStandardEinstellungen.AusgHintergrundfarbe
						Flaeche.FillRectangle(MeinBrush, 121, MarkierungY, 25, 4)
						' Right alignment subtracts the measured width, in grid units because of
						' the transform, from the right edge; a width of 8 starts the amount at x
						' = 127.
						Flaeche.DrawString(Wert1(1), KleinFont, SchwarzBrush, 135 - Flaeche.MeasureString(Wert1(1), KleinFont).Width, MarkierungY)
						Flaeche.FillRectangle(MeinBrush, 141, MarkierungY, 15, 4)
						Flaeche.DrawString(Wert1(2), KleinFont, SchwarzBrush, 143 - Flaeche.MeasureString(Wert1(2), KleinFont).Width, MarkierungY)

					Else
						' Without amounts, only the percentage is shown, in the column ending at x
						' = 135. For 250 of a total of 1000 it shows 25 with one decimal.
						Wert1(1) = Format(GrpWert(Zaehler1) / SumWert1 * 100, "0.0") & "%"

						Flaeche.DrawString(Wert1(0), KleinFont, SchwarzBrush, 102, MarkierungY)
						MeinBrush.Color = GrafikStandardEinstellungen.AusgHintergrundfarbe
						Flaeche.FillRectangle(MeinBrush, 121, MarkierungY, 25, 4)
						Flaeche.DrawString(Wert1(1), KleinFont, SchwarzBrush, 135 - Flaeche.MeasureString(Wert1(1), KleinFont).Width, MarkierungY)
					End If

					MarkierungY = MarkierungY + 4

				Else
					If LegendeEingetragen = False Then
						' LegendeEingetragen ensures the overflow label is written only once per
						' chart.
						Flaeche.DrawString(Beschriftung(2), KleinFont, SchwarzBrush, 102, MarkierungY)
						LegendeEingetragen = True
					End If
				End If

				StartwinkelPie = EndewinkelPie
				Zaehler2 = Zaehler2 + 1
			Next
		End If

		' The lower pie repeats the upper one for the variable table. Its pie sits at (10, 57) and
		' its legend rows start at y = 57 and continue while below 90, so nine rows fit (57 to
		' 89).
		If SumWert2 > 0 Then
			' Resetting these makes the second chart start at the first color and at the top of
			' its own legend area.
			Zaehler2 = 0
			MarkierungY = 57
			LegendeEingetragen = False

			' The arrays are cut back to one element so the variable table is grouped into fresh
			' arrays.
			ReDim GrpBez(0)
			ReDim GrpWert(0)

			MeinBrush.Color = GrafikStandardEinstellungen.AusgHintergrundfarbe
			' Paints background over everything from x = 149 rightwards, between y = 10 and the
			' bottom edge; only the last grid unit of width lies inside the visible area.
			Flaeche.FillRectangle(MeinBrush, 149, 10, 200, 90)
			Gruppiere_Ausgaben_Prozent(TabelleVar, GrpBez, GrpWert)

			' Angles restart at 0 so the lower pie forms a full circle of its own.
			StartwinkelPie = 0

			For Zaehler1 = 0 To UBound(GrpBez)

				If Zaehler2 > 9 Then
					Zaehler2 = 0
				End If

				EndewinkelPie = StartwinkelPie + GrpWert(Zaehler1) / SumWert2 * 360

				MeinBrush.Color = MeineFarbe(Zaehler2)

				Flaeche.FillPie(MeinBrush, 10, 57, 40, 40, StartwinkelPie, EndewinkelPie - StartwinkelPie)
				Flaeche.DrawPie(MeinPen, 10, 57, 40, 40, StartwinkelPie, EndewinkelPie - StartwinkelPie)

				If MarkierungY < 90 Then

					Flaeche.FillRectangle(MeinBrush, 95, MarkierungY, 5, 2)
					Flaeche.DrawRectangle(MeinPen, 95, MarkierungY, 5, 2)

					Wert1(0) = GrpBez(Zaehler1) & ": "

					If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then
						Wert1(1) = Format(GrpWert(Zaehler1), "0.00") & " " & StandardEinstellungen.StWaehrung.Name
						Wert1(2) = Format(GrpWert(Zaehler1) / SumWert2 * 100, "0.0") & "%"

						Flaeche.DrawString(Wert1(0), KleinFont, SchwarzBrush, 102, MarkierungY)
						MeinBrush.Color = GrafikStandardEinstellungen.AusgHintergrundfarbe
						Flaeche.FillRectangle(MeinBrush, 121, MarkierungY, 25, 4)
						Flaeche.DrawString(Wert1(1), KleinFont, SchwarzBrush, 135 - Flaeche.MeasureString(Wert1(1), KleinFont).Width, MarkierungY)
						Flaeche.FillRectangle(MeinBrush, 141, MarkierungY, 15, 4)
						Flaeche.DrawString(Wert1(2), KleinFont, SchwarzBrush, 143 - Flaeche.MeasureString(Wert1(2), KleinFont).Width, MarkierungY)

					Else
						Wert1(1) = Format(GrpWert(Zaehler1) / SumWert2 * 100, "0.0") & "%"

						Flaeche.DrawString(Wert1(0), KleinFont, SchwarzBrush, 102, MarkierungY)
						MeinBrush.Color = GrafikStandardEinstellungen.AusgHintergrundfarbe
						Flaeche.FillRectangle(MeinBrush, 121, MarkierungY, 25, 4)
						Flaeche.DrawString(Wert1(1), KleinFont, SchwarzBrush, 135 - Flaeche.MeasureString(Wert1(1), KleinFont).Width, MarkierungY)
					End If

					MarkierungY = MarkierungY + 4

				Else
					If LegendeEingetragen = False Then
						Flaeche.DrawString(Beschriftung(2), KleinFont, SchwarzBrush, 102, MarkierungY)
						LegendeEingetragen = True
					End If
				End If

				StartwinkelPie = EndewinkelPie
				Zaehler2 = Zaehler2 + 1
			Next

		End If

		' When a chart was drawn, the Graphics and drawing objects are released here.
		Flaeche.Dispose()
		MeinPen.Dispose()
		MeinBrush.Dispose()
		KleinFont.Dispose()
		FettFont.Dispose()
		SchwarzBrush.Dispose()
	End Sub
	''' <summary>
	''' Draws two column charts on the same grid layout as the pie routine, with fixed expenses on a
	''' baseline at y = 45 and variable expenses on one at y = 95. Each chart has the same
	''' right-hand legend.
	''' </summary>
	Private Sub Zeichne_Ausgaben_Saeule(ByVal TabelleFix As DataTable, ByVal TabelleVar As DataTable)
		Dim MeinPen As New Pen(Color.Black)
		Dim MeinBrush As New SolidBrush(GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1)
		Dim KleinFont As New Font("Microsoft Sans Serif", 1.5)
		Dim FettFont As New Font("Microsoft Sans Serif", 1.6, FontStyle.Bold)
		Dim SchwarzBrush As New SolidBrush(Color.Black)
		Dim MeineFarbe(9) As Color
		Dim LegendeEingetragen As Boolean = False
		Dim GrpBez(0) As String
		Dim GrpWert() As Single
		ReDim GrpBez(0)
		ReDim GrpWert(0)
		Dim Beschriftung(2) As String
		Dim Wert1(2) As String
		picGrafik.BackColor = GrafikStandardEinstellungen.AusgHintergrundfarbe
		picGrafik.Refresh()

		Select Case StandardEinstellungen.Sprache
			Case "Deutsch"
				Beschriftung(0) = "Fixe Ausgaben"
				Beschriftung(1) = "Variable Ausgaben"
				Beschriftung(2) = "...und weitere..."
			Case "English"
				Beschriftung(0) = "Fix expenses"
				Beschriftung(1) = "Variable expenses"
				Beschriftung(2) = "...and more..."
			Case Else
				Beschriftung(0) = "Fixe Ausgaben"
				Beschriftung(1) = "Variable Ausgaben"
				Beschriftung(2) = "...und weitere..."
		End Select

		Dim SumWert1 As Single = 0
		GesamtSumme(TabelleFix, SumWert1)
		Dim SumWert2 As Single = 0
		GesamtSumme(TabelleVar, SumWert2)

		If SummeEinnahmen = -1 Or SumWert1 = -1 Or SumWert2 = -1 Then
			Exit Sub
		End If

		If SumWert1 = 0 And SumWert2 = 0 Then
			Exit Sub
		End If

		Dim Flaeche As Graphics = picGrafik.CreateGraphics()
		Flaeche.ScaleTransform(picGrafik.Width / 150, picGrafik.Height / 100)

		MeinPen.Width = 0.1

		If TabelleFix.TableName = "AusgabenFix" Then
			MeineFarbe(0) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1
			MeineFarbe(1) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_2
			MeineFarbe(2) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_3
			MeineFarbe(3) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_4
			MeineFarbe(4) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_5
			MeineFarbe(5) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_6
			MeineFarbe(6) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_7
			MeineFarbe(7) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_8
			MeineFarbe(8) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_9
			MeineFarbe(9) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_10
		Else
			MeineFarbe(0) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_1
			MeineFarbe(1) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_2
			MeineFarbe(2) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_3
			MeineFarbe(3) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_4
			MeineFarbe(4) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_5
			MeineFarbe(5) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_6
			MeineFarbe(6) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_7
			MeineFarbe(7) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_8
			MeineFarbe(8) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_9
			MeineFarbe(9) = GrafikStandardEinstellungen.AusgJahrSaeulenFarbe_10
		End If

		' The baselines run from x = 5 to 90, which leaves x = 95 onward for the legend.
		Flaeche.DrawLine(MeinPen, 5, 45, 90, 45)
		Flaeche.DrawLine(MeinPen, 5, 95, 90, 95)

		Flaeche.DrawString(Beschriftung(0), FettFont, SchwarzBrush, 5, 2)
		Flaeche.DrawString(Beschriftung(1), FettFont, SchwarzBrush, 5, 52)

		' Both tables are grouped once here only to size the columns. The smaller width wins, so
		' both charts share one width and the larger group count still fits. With n groups the
		' upper bound is n - 1 and the width is 85 / (1.5(n - 1) + 2); for n = 5 that is 85 / 8 =
		' 10.625.
		Gruppiere_Ausgaben_Prozent(TabelleFix, GrpBez, GrpWert)
		Dim SaeulenBreite As Single = 85 / (UBound(GrpBez) * 1.5 + 2)
		ReDim GrpBez(0)
		ReDim GrpWert(0)
		Gruppiere_Ausgaben_Prozent(TabelleVar, GrpBez, GrpWert)
		If SaeulenBreite > 85 / (UBound(GrpBez) * 1.5 + 2) Then SaeulenBreite = 85 / (UBound(GrpBez) * 1.5 + 2)
		ReDim GrpBez(0)
		ReDim GrpWert(0)

		Dim Zaehler1, Zaehler2 As Integer
		Dim MarkierungY As Single = 7
		Dim MarkierungX, MarkierungY2 As Single
		Dim Umrechnungsfaktor As Single

		' After the reset, the fixed table is grouped again for drawing.
		Gruppiere_Ausgaben_Prozent(TabelleFix, GrpBez, GrpWert)

		If SumWert1 > 0 Then
			' Umrechnungsfaktor is the largest group value, so the tallest column gets the full
			' height of 35 units. Example: values 200 and 50 give heights 35 and 8.75.
			Umrechnungsfaktor = GrpWert(0)
			For Zaehler1 = 0 To UBound(GrpWert)
				If GrpWert(Zaehler1) > Umrechnungsfaktor Then Umrechnungsfaktor = GrpWert(Zaehler1)
			Next

			For Zaehler1 = 0 To UBound(GrpBez)

				If Zaehler2 > 9 Then
					Zaehler2 = 0
				End If

				MeinBrush.Color = MeineFarbe(Zaehler2)

				' Columns start half a width after x = 5 and step by 1.5 widths, leaving
				' half-width gaps. For n = 5 and a width of 10.625, the last column starts at 5 +
				' 5.3125 + 4 * 15.9375 = 74.0625 and ends at 84.6875, half a width short of x =
				' 90.
				MarkierungX = 5 + 0.5 * SaeulenBreite + Zaehler1 * 1.5 * SaeulenBreite
				' Columns grow upward from the baseline at y = 45, the line drawn above, so the
				' tallest one reaches y = 10.
				MarkierungY2 = 45 - (GrpWert(Zaehler1) / Umrechnungsfaktor * 35)

				Flaeche.FillRectangle(MeinBrush, MarkierungX, MarkierungY2, SaeulenBreite, GrpWert(Zaehler1) / Umrechnungsfaktor * 35)
				Flaeche.DrawRectangle(MeinPen, MarkierungX, MarkierungY2, SaeulenBreite, GrpWert(Zaehler1) / Umrechnungsfaktor * 35)

				' A value above each column, drawn 3 units over its top, appears only when values
				' are shown and the fixed table is named AusgabenFix.
				If GrafikStandardEinstellungen.AusgWerteAnzeigen = True And TabelleFix.TableName = "AusgabenFix" Then
					Flaeche.DrawString(Format(GrpWert(Zaehler1), "0.00"), KleinFont, SchwarzBrush, MarkierungX, MarkierungY2 - 3)
				End If

				' The legend follows the pie chart's rules: ten rows from y = 7, then one overflow
				' line, with percentages taken against SumWert1.
				If MarkierungY < 45 Then

					Flaeche.FillRectangle(MeinBrush, 95, MarkierungY, 5, 2)
					Flaeche.DrawRectangle(MeinPen, 95, MarkierungY, 5, 2)

					Wert1(0) = GrpBez(Zaehler1) & ": "

					If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then
						Wert1(1) = Format(GrpWert(Zaehler1), "0.00") & " " & StandardEinstellungen.StWaehrung.Name
						Wert1(2) = Format(GrpWert(Zaehler1) / SumWert1 * 100, "0.0") & "%"

						Flaeche.DrawString(Wert1(0), KleinFont, SchwarzBrush, 102, MarkierungY)
						' As in the pie routine, the brush becomes the background color here and
						' is reset to the column color at the start of the next pass.
						MeinBrush.Color = GrafikStandardEinstellungen.AusgHintergrundfarbe
						Flaeche.FillRectangle(MeinBrush, 121, MarkierungY, 25, 4)
						Flaeche.DrawString(Wert1(1), KleinFont, SchwarzBrush, 135 - Flaeche.MeasureString(Wert1(1), KleinFont).Width, MarkierungY)
						Flaeche.FillRectangle(MeinBrush, 141, MarkierungY, 15, 4)
						Flaeche.DrawString(Wert1(2), KleinFont, SchwarzBrush, 143 - Flaeche.MeasureString(Wert1(2), KleinFont).Width, MarkierungY)

					Else
						Wert1(1) = Format(GrpWert(Zaehler1) / SumWert1 * 100, "0.0") & "%"

						Flaeche.DrawString(Wert1(0), KleinFont, SchwarzBrush, 102, MarkierungY)
						MeinBrush.Color = GrafikStandardEinstellungen.AusgHintergrundfarbe
						Flaeche.FillRectangle(MeinBrush, 121, MarkierungY, 25, 4)
						Flaeche.DrawString(Wert1(1), KleinFont, SchwarzBrush, 135 - Flaeche.MeasureString(Wert1(1), KleinFont).Width, MarkierungY)
					End If

					MarkierungY = MarkierungY + 4

				Else
					If LegendeEingetragen = False Then
						Flaeche.DrawString(Beschriftung(2), KleinFont, SchwarzBrush, 102, MarkierungY)
						LegendeEingetragen = True
					End If
				End If

				Zaehler2 = Zaehler2 + 1
			Next
		End If

		' The legend position and flag are reset for the lower chart whether or not the upper
		' chart was drawn.
		MarkierungY = 57
		LegendeEingetragen = False

		ReDim GrpBez(0)
		ReDim GrpWert(0)

		Zaehler2 = 0
		' The variable table is grouped regardless of its total; only the drawing below depends on
		' SumWert2 being positive.
		Gruppiere_Ausgaben_Prozent(TabelleVar, GrpBez, GrpWert)

		If SumWert2 > 0 Then
			' Each chart is scaled on its own, so the variable columns are measured against their
			' own largest value and not the fixed chart's.
			Umrechnungsfaktor = GrpWert(0)
			For Zaehler1 = 0 To UBound(GrpWert)
				If GrpWert(Zaehler1) > Umrechnungsfaktor Then Umrechnungsfaktor = GrpWert(Zaehler1)
			Next

			For Zaehler1 = 0 To UBound(GrpBez)

				If Zaehler2 > 9 Then
					Zaehler2 = 0
				End If

				MeinBrush.Color = MeineFarbe(Zaehler2)

				' The upper chart's positions and shared width are reused, so columns with the
				' same index line up vertically in both charts.
				MarkierungX = 5 + 0.5 * SaeulenBreite + Zaehler1 * 1.5 * SaeulenBreite
				' The baseline for the variable chart is y = 95, the line drawn above.
				MarkierungY2 = 95 - (GrpWert(Zaehler1) / Umrechnungsfaktor * 35)

				Flaeche.FillRectangle(MeinBrush, MarkierungX, MarkierungY2, SaeulenBreite, GrpWert(Zaehler1) / Umrechnungsfaktor * 35)
				Flaeche.DrawRectangle(MeinPen, MarkierungX, MarkierungY2, SaeulenBreite, GrpWert(Zaehler1) / Umrechnungsfaktor * 35)

				' Values above the columns need the variable table to be named AusgabenVar.
				If GrafikStandardEinstellungen.AusgWerteAnzeigen = True And TabelleVar.TableName = "AusgabenVar" Then
					Flaeche.DrawString(Format(GrpWert(Zaehler1), "0.00"), KleinFont, SchwarzBrush, MarkierungX, MarkierungY2 - 3)
				End If

				' Nine legend rows fit from y = 57 to 89, so the tenth group and any later ones
				' fall to the single overflow line at y = 93.
				If MarkierungY < 90 Then
					Flaeche.FillRectangle(MeinBrush, 95, MarkierungY, 5, 2)
					Flaeche.DrawRectangle(MeinPen, 95, MarkierungY, 5, 2)

					Wert1(0) = GrpBez(Zaehler1) & ": "

					If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then

						Wert1(1) = Format(GrpWert(Zaehler1), "0.00") & " " & StandardEinstellungen.StWaehrung.Name
						Wert1(2) = Format(GrpWert(Zaehler1) / SumWert2 * 100, "0.0") & "%"

						Flaeche.DrawString(Wert1(0), KleinFont, SchwarzBrush, 102, MarkierungY)
						MeinBrush.Color = GrafikStandardEinstellungen.AusgHintergrundfarbe
						Flaeche.FillRectangle(MeinBrush, 121, MarkierungY, 25, 4)
						Flaeche.DrawString(Wert1(1), KleinFont, SchwarzBrush, 135 - Flaeche.MeasureString(Wert1(1), KleinFont).Width, MarkierungY)
						Flaeche.FillRectangle(MeinBrush, 141, MarkierungY, 15, 4)
						Flaeche.DrawString(Wert1(2), KleinFont, SchwarzBrush, 143 - Flaeche.MeasureString(Wert1(2), KleinFont).Width, MarkierungY)
					Else
						Wert1(1) = Format(GrpWert(Zaehler1) / SumWert2 * 100, "0.0") & "%"

						Flaeche.DrawString(Wert1(0), KleinFont, SchwarzBrush, 102, MarkierungY)
						MeinBrush.Color = GrafikStandardEinstellungen.AusgHintergrundfarbe
						Flaeche.FillRectangle(MeinBrush, 121, MarkierungY, 25, 4)
						Flaeche.DrawString(Wert1(1), KleinFont, SchwarzBrush, 135 - Flaeche.MeasureString(Wert1(1), KleinFont).Width, MarkierungY)
					End If

					MarkierungY = MarkierungY + 4

				Else
					If LegendeEingetragen = False Then
						Flaeche.DrawString(Beschriftung(2), KleinFont, SchwarzBrush, 102, MarkierungY)
						LegendeEingetragen = True
					End If
				End If
				Zaehler2 = Zaehler2 + 1
			Next
		End If
		Flaeche.Dispose()
		MeinPen.Dispose()
		MeinBrush.Dispose()
		KleinFont.Dispose()
		FettFont.Dispose()
		SchwarzBrush.Dispose()
	End Sub
	''' <summary>
	''' Lays out a wider, shorter form with the picture box moved to x = 240, then draws the
	''' development line chart. The radio buttons choose the data: income when rdbEinnahmen is
	''' checked, otherwise fixed expenses when rdbAusgFix is checked, otherwise variable expenses.
	''' The choice is passed on as a table name string.
	''' </summary>
	Private Sub Zeichne_Entwicklung()

		Me.Width = 1000
		Me.Height = 395

		picGrafik.Left = 240
		picGrafik.Top = 12
		picGrafik.Width = 748
		picGrafik.Height = 334

		If rdbEinnahmen.Checked = True Then
			Zeichne_Entwicklung_Linie("Einnahmen")
		ElseIf rdbAusgFix.Checked Then
			Zeichne_Entwicklung_Linie("AusgabenFix")
		Else
			Zeichne_Entwicklung_Linie("AusgabenVar")
		End If
	End Sub
End Class
