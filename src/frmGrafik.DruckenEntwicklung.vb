' Prints the yearly-development page for one tab onto a supplied Graphics: a header with a
' localized title, a line chart with one point per month and category, and a legend of checked
' categories. Its data comes from form state: JahresEntwicklung holds twelve months, each with
' parallel amount and category arrays for income, fixed and variable expenses, and lstKateg
' decides which categories appear. The steps run in order: title and frames, axes and month
' labels, a scan for the largest plotted amount, a rounded Y ceiling passed to
' Skaliere_Drucken_Diagramm_Y, then points with connecting lines, then the legend. Series colours
' come from ten configurable colours chosen by a category's position in lstKateg, so chart and
' legend match. Any TabName other than "Einnahmen" or "AusgabenFix" is drawn as variable expenses.
Partial Public Class frmGrafik

    ' ##############################################################################################
    ' ################################    Druckroutine    ##########################################
    ' ################################    Grafiken        ##########################################
    ' ##############################################################################################
    Private Sub Drucken_Grafik_Entwicklung(ByRef Graph As Graphics, ByVal TabName As String)

        ' Horizontal distance between month positions. Twelve months give eleven gaps across 86%
        ' of the frame width, starting at 9%. For a frame 1000 wide the step is about 78.2, so
        ' January sits at Left+90 and December at Left+950, the right end of the X axis.
        Dim SchrittX As Single
        Dim Monat() As String
        ' Ten series colours. Both the chart and the legend take index (position in lstKateg) mod
        ' 10, so the 11th category reuses the first colour.
        Dim FarbArr(9) As Color
        Dim i As Integer
        Dim k As Integer
        Dim j As Integer
        Dim o As Integer
        Dim p As Integer
        ' Brush and pen are recoloured for each series and disposed on both exit paths below. The
        ' early return when nothing is plotted is one of those paths.
        Dim BrushVariabel As New SolidBrush(GrafikStandardEinstellungen.EntwFarbe_1)
        Dim PenVariabel As New Pen(Color.Black)
        Dim BetragMax As Single
        Dim Text_Ueberschrift As String
        Dim MaxY As Single
        Dim PosX As Single
        Dim PosY As Single

        SchrittX = CSng(Rahmen_DiagrKlein.Width * 0.86 / 11)
        ' Point diameter is 2% of the chart frame height, so a 500-high frame gives 10-unit dots.
        Dim PunktSize As Single = CSng(Rahmen_DiagrKlein.Height * 0.02)

        ' Die Monate einsetzen
        ReDim Monat(11)

        FarbArr(0) = GrafikStandardEinstellungen.EntwFarbe_1
        FarbArr(1) = GrafikStandardEinstellungen.EntwFarbe_2
        FarbArr(2) = GrafikStandardEinstellungen.EntwFarbe_3
        FarbArr(3) = GrafikStandardEinstellungen.EntwFarbe_4
        FarbArr(4) = GrafikStandardEinstellungen.EntwFarbe_5
        FarbArr(5) = GrafikStandardEinstellungen.EntwFarbe_6
        FarbArr(6) = GrafikStandardEinstellungen.EntwFarbe_7
        FarbArr(7) = GrafikStandardEinstellungen.EntwFarbe_8
        FarbArr(8) = GrafikStandardEinstellungen.EntwFarbe_9
        FarbArr(9) = GrafikStandardEinstellungen.EntwFarbe_10

        ' Series lines are twice as thick as the black frame lines.
        PenVariabel.Width = Pen_Schwarz.Width * 2


        ' Any language other than English falls back to the German month abbreviations. The title
        ' and the "...and more" legend text fall back the same way.
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Monat(0) = "Jan."
                Monat(1) = "Feb."
                Monat(2) = "März"
                Monat(3) = "Apr."
                Monat(4) = "Mai"
                Monat(5) = "Jun."
                Monat(6) = "Jul."
                Monat(7) = "Aug."
                Monat(8) = "Sept."
                Monat(9) = "Okt."
                Monat(10) = "Nov."
                Monat(11) = "Dez."
            Case "English"
                Monat(0) = "Jan."
                Monat(1) = "Feb."
                Monat(2) = "Mar."
                Monat(3) = "Apr."
                Monat(4) = "May"
                Monat(5) = "Jun."
                Monat(6) = "Jul."
                Monat(7) = "Aug."
                Monat(8) = "Sept."
                Monat(9) = "Oct."
                Monat(10) = "Nov."
                Monat(11) = "Dec."
            Case Else
                Monat(0) = "Jan."
                Monat(1) = "Feb."
                Monat(2) = "März"
                Monat(3) = "Apr."
                Monat(4) = "Mai"
                Monat(5) = "Jun."
                Monat(6) = "Jul."
                Monat(7) = "Aug."
                Monat(8) = "Sept."
                Monat(9) = "Okt."
                Monat(10) = "Nov."
                Monat(11) = "Dez."
        End Select

        ' The header band is filled grey before its border and title are drawn, so the title stays
        ' on top.
        Graph.FillRectangle(Brush_Grau, Rahmen_Kopf)
        Graph.DrawRectangle(Pen_Schwarz, Rahmen_Kopf)


        ' The title is chosen by the same tab test used in every data loop below. A new tab name
        ' would need a branch in each place.
        If TabName = "Einnahmen" Then
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    Text_Ueberschrift = "Jährliche Entwicklung der Einnahmen für " & CStr(Datum.Year)
                Case "English"
                    Text_Ueberschrift = "Yearly development of income for " & CStr(Datum.Year)
                Case Else
                    Text_Ueberschrift = "Jährliche Entwicklung der Einnahmen für " & CStr(Datum.Year)
            End Select
        ElseIf TabName = "AusgabenFix" Then
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    Text_Ueberschrift = "Jährliche Entwicklung der fixen Ausgaben für " & CStr(Datum.Year)
                Case "English"
                    Text_Ueberschrift = "Yearly development of fix expenses for " & CStr(Datum.Year)
                Case Else
                    Text_Ueberschrift = "Jährliche Entwicklung der fixen Ausgaben für " & CStr(Datum.Year)
            End Select
        Else
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    Text_Ueberschrift = "Jährliche Entwicklung der variablen Ausgaben für " & CStr(Datum.Year)
                Case "English"
                    Text_Ueberschrift = "Yearly development of variable expenses for " & CStr(Datum.Year)
                Case Else
                    Text_Ueberschrift = "Jährliche Entwicklung der variablen Ausgaben für " & CStr(Datum.Year)
            End Select
        End If


        ' The title is centred on RandLinks plus half the header width. It is centred vertically
        ' in Rahmen_Kopf, using the measured size of the bold large font.
        Graph.DrawString(Text_Ueberschrift, DruckFontGross_Fett, Brush_Schwarz, CSng(RandLinks + Rahmen_Kopf.Width / 2 - Graph.MeasureString(Text_Ueberschrift, DruckFontGross_Fett).Width / 2), CSng(Rahmen_Kopf.Top + Rahmen_Kopf.Height / 2 - Graph.MeasureString(Text_Ueberschrift, DruckFontGross_Fett).Height / 2))

        Graph.DrawRectangle(Pen_Schwarz, Rahmen_DiagrKlein)
        Graph.DrawRectangle(Pen_Schwarz, Rahmen_Zusammenfassung)


        ' Nun kommt das Diagramm selber
        ' Zuerst X- und y-Achse
        Graph.DrawLine(Pen_Schwarz, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.09), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9), CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.95), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9))
        ' The Y axis runs from 90% down to 10% of the frame height, and the X axis lies at 90%.
        ' Plotted values therefore span 80% of the height, which is the 0.8 factor in every point
        ' formula below.
        Graph.DrawLine(Pen_Schwarz, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.09), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9), CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.09), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.1))
        ' The currency name is printed in brackets at the top left of the chart frame as the unit
        ' of the Y axis.
        Graph.DrawString("(" & StandardEinstellungen.StWaehrung.Name & ")", DruckFontMittel, Brush_Schwarz, CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.02), CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.02))

        ' Nun geht es an die Beträge. Den Maximalbetrag finden, wenn min. 1 neuer Eintrag vorhanden ist
        BetragMax = 0
        ' Finds the largest amount over all twelve months whose category is checked in lstKateg.
        ' The amount must be checked before BetragMax is replaced. Since BetragMax starts at 0,
        ' negative and zero amounts never raise it. A month whose amount array is Nothing is
        ' skipped. Each amount index is assumed to have a category at the same index.
        For i = 0 To 11
            If TabName = "Einnahmen" Then
                If Not IsNothing(JahresEntwicklung(i).BetragEin) Then
                    For o = 0 To UBound(JahresEntwicklung(i).BetragEin)

                        If JahresEntwicklung(i).BetragEin(o) > BetragMax Then
                            If lstKateg.CheckedItems.Contains(JahresEntwicklung(i).KategorieEin(o)) Then BetragMax = JahresEntwicklung(i).BetragEin(o)
                        End If
                    Next
                End If
            ElseIf TabName = "AusgabenFix" Then
                If Not IsNothing(JahresEntwicklung(i).BetragAusFix) Then
                    For o = 0 To UBound(JahresEntwicklung(i).BetragAusFix)

                        If JahresEntwicklung(i).BetragAusFix(o) > BetragMax Then
                            If lstKateg.CheckedItems.Contains(JahresEntwicklung(i).KategorieAusFix(o)) Then BetragMax = JahresEntwicklung(i).BetragAusFix(o)
                        End If
                    Next
                End If
            Else
                If Not IsNothing(JahresEntwicklung(i).BetragAusVar) Then
                    For o = 0 To UBound(JahresEntwicklung(i).BetragAusVar)

                        If JahresEntwicklung(i).BetragAusVar(o) > BetragMax Then
                            If lstKateg.CheckedItems.Contains(JahresEntwicklung(i).KategorieAusVar(o)) Then BetragMax = JahresEntwicklung(i).BetragAusVar(o)
                        End If
                    Next
                End If
            End If
        Next


        'Nun kommen die Monate
        PosX = CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.09)
        ' Each month label starts at its point's X position (left-aligned, not centred), at 92% of
        ' the frame height, just below the X axis.
        Graph.DrawString(Monat(0), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))
        PosX += SchrittX
        Graph.DrawString(Monat(1), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))
        PosX += SchrittX
        Graph.DrawString(Monat(2), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))
        PosX += SchrittX
        Graph.DrawString(Monat(3), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))
        PosX += SchrittX
        Graph.DrawString(Monat(4), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))
        PosX += SchrittX
        Graph.DrawString(Monat(5), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))
        PosX += SchrittX
        Graph.DrawString(Monat(6), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))
        PosX += SchrittX
        Graph.DrawString(Monat(7), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))
        PosX += SchrittX
        Graph.DrawString(Monat(8), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))
        PosX += SchrittX
        Graph.DrawString(Monat(9), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))
        PosX += SchrittX
        Graph.DrawString(Monat(10), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))
        PosX += SchrittX
        Graph.DrawString(Monat(11), DruckFontMittel, Brush_Schwarz, PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.92))

        ' With no positive amount in a checked category, only the frame, axes and month labels are
        ' printed. Leaving here also keeps MaxY from being 0 in the divisions
        ' below.
        If BetragMax = 0 Then BrushVariabel.Dispose() : PenVariabel.Dispose() : Exit Sub



        ' Nun kommt der Max-Wert
        If BetragMax < 1 Then
            ' Rounds BetragMax up to the next value in a fixed ladder to give the chart ceiling
            ' MaxY. The same ceiling goes to Skaliere_Drucken_Diagramm_Y together with a second
            ' argument. Because of ElseIf order, the lower bound in each condition is already
            ' implied. Example: BetragMax 1234 takes the 1000 to 1500 branch, so MaxY is 1500 and
            ' the highest point sits at 1234/1500, about 82% of the plotting height.
            MaxY = 1
            Skaliere_Drucken_Diagramm_Y(Graph, 1, 5)
        ElseIf BetragMax >= 1 And BetragMax < 5 Then
            MaxY = 5
            Skaliere_Drucken_Diagramm_Y(Graph, 5, 5)
        ElseIf BetragMax >= 5 And BetragMax < 10 Then
            MaxY = 10
            Skaliere_Drucken_Diagramm_Y(Graph, 10, 5)
        ElseIf BetragMax >= 10 And BetragMax < 15 Then
            MaxY = 15
            Skaliere_Drucken_Diagramm_Y(Graph, 15, 6)
        ElseIf BetragMax >= 15 And BetragMax < 25 Then
            MaxY = 25
            Skaliere_Drucken_Diagramm_Y(Graph, 25, 5)
        ElseIf BetragMax >= 25 And BetragMax < 50 Then
            MaxY = 50
            Skaliere_Drucken_Diagramm_Y(Graph, 50, 5)
        ElseIf BetragMax >= 50 And BetragMax < 75 Then
            MaxY = 75
            Skaliere_Drucken_Diagramm_Y(Graph, 75, 3)
        ElseIf BetragMax >= 75 And BetragMax < 100 Then
            MaxY = 100
            Skaliere_Drucken_Diagramm_Y(Graph, 100, 5)
        ElseIf BetragMax >= 100 And BetragMax < 150 Then
            MaxY = 150
            Skaliere_Drucken_Diagramm_Y(Graph, 150, 3)
        ElseIf BetragMax >= 150 And BetragMax < 250 Then
            MaxY = 250
            Skaliere_Drucken_Diagramm_Y(Graph, 250, 5)
        ElseIf BetragMax >= 250 And BetragMax < 500 Then
            MaxY = 500
            Skaliere_Drucken_Diagramm_Y(Graph, 500, 5)
        ElseIf BetragMax >= 500 And BetragMax < 750 Then
            MaxY = 750
            Skaliere_Drucken_Diagramm_Y(Graph, 750, 3)
        ElseIf BetragMax >= 750 And BetragMax < 1000 Then
            MaxY = 1000
            Skaliere_Drucken_Diagramm_Y(Graph, 1000, 5)
        ElseIf BetragMax >= 1000 And BetragMax < 1500 Then
            MaxY = 1500
            Skaliere_Drucken_Diagramm_Y(Graph, 1500, 3)
        ElseIf BetragMax >= 1500 And BetragMax < 2000 Then
            MaxY = 2000
            Skaliere_Drucken_Diagramm_Y(Graph, 2000, 4)
        ElseIf BetragMax >= 2000 And BetragMax < 2500 Then
            MaxY = 2500
            Skaliere_Drucken_Diagramm_Y(Graph, 2500, 5)
        ElseIf BetragMax >= 2500 And BetragMax < 3000 Then
            MaxY = 3000
            Skaliere_Drucken_Diagramm_Y(Graph, 3000, 6)
        ElseIf BetragMax >= 3000 And BetragMax < 4000 Then
            MaxY = 4000
            Skaliere_Drucken_Diagramm_Y(Graph, 4000, 4)
        ElseIf BetragMax >= 4000 And BetragMax < 5000 Then
            MaxY = 5000
            Skaliere_Drucken_Diagramm_Y(Graph, 5000, 5)
        ElseIf BetragMax >= 5000 And BetragMax < 7500 Then
            MaxY = 7500
            Skaliere_Drucken_Diagramm_Y(Graph, 7500, 3)
        ElseIf BetragMax >= 7500 And BetragMax < 10000 Then
            MaxY = 10000
            Skaliere_Drucken_Diagramm_Y(Graph, 10000, 5)
        Else
            ' From 10000 upward no rounding is done, so the largest point touches the top end of
            ' the Y axis.
            MaxY = BetragMax
            Skaliere_Drucken_Diagramm_Y(Graph, BetragMax, 5)
        End If


        'Nun kommen die Punkte in die Grafik
        PosX = CSng(Rahmen_DiagrKlein.Left + Rahmen_DiagrKlein.Width * 0.09)

        ' PosX advances for every month, including months without data, so points stay aligned
        ' with the month labels.
        For i = 0 To 11
            ' PosX advances at the top of each month after January. A `Continue` or early skip
            ' placed before this line would shift every later month.
            If i > 0 Then PosX += SchrittX
            If TabName = "Einnahmen" Then
                If Not IsNothing(JahresEntwicklung(i).BetragEin) Then
                    For k = 0 To UBound(JahresEntwicklung(i).BetragEin)
                        ' Only positive amounts in checked categories get a point. A zero entry
                        ' draws no dot, but it can still be the start of a line from the previous
                        ' month.
                        If JahresEntwicklung(i).BetragEin(k) > 0 And lstKateg.CheckedItems.Contains(JahresEntwicklung(i).KategorieEin(k)) Then
                            j = 0
                            p = 0
                            ' Finds the colour index from the category's position p in
                            ' lstKateg.Items, wrapping j after 9. The loop stops at the last index
                            ' without comparing it. The last item, and any name not found earlier,
                            ' therefore ends with index (Count-1) mod 10. Example: a category at
                            ' position 12 gets colour index 2.
                            Do Until p >= lstKateg.Items.Count - 1 Or lstKateg.Items.Count = 0
                                If JahresEntwicklung(i).KategorieEin(k) = lstKateg.Items(p) Then Exit Do
                                j = j + 1
                                If j > 9 Then j = 0
                                p = p + 1
                            Loop

                            BrushVariabel.Color = FarbArr(j)
                            PenVariabel.Color = FarbArr(j)
                            ' Y position = baseline at 90% height minus the value's share of the
                            ' 80% span. The ellipse is offset by half PunktSize to centre it.
                            ' Example: height 500, MaxY 1000, amount 250 gives Top+450-100 =
                            ' Top+350.
                            Graph.FillEllipse(BrushVariabel, PosX - PunktSize / 2, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9 - Rahmen_DiagrKlein.Height * 0.8 / MaxY * JahresEntwicklung(i).BetragEin(k) - PunktSize / 2), PunktSize, PunktSize)

                            ' Joins this point to the previous month's value for the same category
                            ' name. The line runs from PosX-SchrittX to PosX and uses the same Y
                            ' formula. If the previous month has no entry for that name, no line
                            ' is drawn and the series shows a gap. A previous amount of zero draws
                            ' the line from the baseline. Several matching entries draw several
                            ' lines.
                            If i > 0 Then
                                If Not IsNothing(JahresEntwicklung(i - 1).KategorieEin) Then
                                    For p = 0 To UBound(JahresEntwicklung(i - 1).KategorieEin)
                                        If JahresEntwicklung(i).KategorieEin(k) = JahresEntwicklung(i - 1).KategorieEin(p) Then
                                            If JahresEntwicklung(i - 1).BetragEin(p) >= 0 Then Graph.DrawLine(PenVariabel, PosX - SchrittX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9 - Rahmen_DiagrKlein.Height * 0.8 / MaxY * JahresEntwicklung(i - 1).BetragEin(p)), PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9 - Rahmen_DiagrKlein.Height * 0.8 / MaxY * JahresEntwicklung(i).BetragEin(k)))
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Next
                End If
            ElseIf TabName = "AusgabenFix" Then
                ' Same plotting steps as for income, using the fixed-expense amount and category
                ' arrays of each month.
                If Not IsNothing(JahresEntwicklung(i).BetragAusFix) Then
                    For k = 0 To UBound(JahresEntwicklung(i).BetragAusFix)
                        If JahresEntwicklung(i).BetragAusFix(k) > 0 And lstKateg.CheckedItems.Contains(JahresEntwicklung(i).KategorieAusFix(k)) Then
                            j = 0
                            p = 0
                            Do Until p >= lstKateg.Items.Count - 1 Or lstKateg.Items.Count = 0
                                If JahresEntwicklung(i).KategorieAusFix(k) = lstKateg.Items(p) Then Exit Do
                                j = j + 1
                                If j > 9 Then j = 0
                                p = p + 1
                            Loop

                            BrushVariabel.Color = FarbArr(j)
                            PenVariabel.Color = FarbArr(j)
                            Graph.FillEllipse(BrushVariabel, PosX - PunktSize / 2, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9 - Rahmen_DiagrKlein.Height * 0.8 / MaxY * JahresEntwicklung(i).BetragAusFix(k) - PunktSize / 2), PunktSize, PunktSize)

                            If i > 0 Then
                                If Not IsNothing(JahresEntwicklung(i - 1).KategorieAusFix) Then
                                    For p = 0 To UBound(JahresEntwicklung(i - 1).KategorieAusFix)
                                        If JahresEntwicklung(i).KategorieAusFix(k) = JahresEntwicklung(i - 1).KategorieAusFix(p) Then
                                            If JahresEntwicklung(i - 1).BetragAusFix(p) >= 0 Then Graph.DrawLine(PenVariabel, PosX - SchrittX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9 - Rahmen_DiagrKlein.Height * 0.8 / MaxY * JahresEntwicklung(i - 1).BetragAusFix(p)), PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9 - Rahmen_DiagrKlein.Height * 0.8 / MaxY * JahresEntwicklung(i).BetragAusFix(k)))
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Next
                End If
            Else
                ' Same plotting steps as for income, using the variable-expense arrays. Every
                ' TabName not matched above lands here.
                If Not IsNothing(JahresEntwicklung(i).BetragAusVar) Then
                    For k = 0 To UBound(JahresEntwicklung(i).BetragAusVar)
                        If JahresEntwicklung(i).BetragAusVar(k) > 0 And lstKateg.CheckedItems.Contains(JahresEntwicklung(i).KategorieAusVar(k)) Then
                            j = 0
                            p = 0
                            Do Until p >= lstKateg.Items.Count - 1 Or lstKateg.Items.Count = 0
                                If JahresEntwicklung(i).KategorieAusVar(k) = lstKateg.Items(p) Then Exit Do
                                j = j + 1
                                If j > 9 Then j = 0
                                p = p + 1
                            Loop

                            BrushVariabel.Color = FarbArr(j)
                            PenVariabel.Color = FarbArr(j)
                            Graph.FillEllipse(BrushVariabel, PosX - PunktSize / 2, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9 - Rahmen_DiagrKlein.Height * 0.8 / MaxY * JahresEntwicklung(i).BetragAusVar(k) - PunktSize / 2), PunktSize, PunktSize)

                            If i > 0 Then
                                If Not IsNothing(JahresEntwicklung(i - 1).KategorieAusVar) Then
                                    For p = 0 To UBound(JahresEntwicklung(i - 1).KategorieAusVar)
                                        If JahresEntwicklung(i).KategorieAusVar(k) = JahresEntwicklung(i - 1).KategorieAusVar(p) Then
                                            If JahresEntwicklung(i - 1).BetragAusVar(p) >= 0 Then Graph.DrawLine(PenVariabel, PosX - SchrittX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9 - Rahmen_DiagrKlein.Height * 0.8 / MaxY * JahresEntwicklung(i - 1).BetragAusVar(p)), PosX, CSng(Rahmen_DiagrKlein.Top + Rahmen_DiagrKlein.Height * 0.9 - Rahmen_DiagrKlein.Height * 0.8 / MaxY * JahresEntwicklung(i).BetragAusVar(k)))
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next


        'Nun die Legenden
        PosX = CSng(Rahmen_Zusammenfassung.Left + Rahmen_Zusammenfassung.Width * 0.02)
        ' The legend starts one line spacing below the summary frame's top edge. i tracks the
        ' colour index and p counts how many times the legend moved to a new column.
        PosY = Rahmen_Zusammenfassung.Top + ZeilenAbstMittel
        i = 0
        p = 0

        ' With no checked category the legend stays empty. Otherwise k walks every item in
        ' lstKateg, so colour indices follow item positions exactly as on the chart.
        If lstKateg.CheckedItems.Count > 0 Then
            k = 0
            Do Until k > lstKateg.Items.Count - 1
                If lstKateg.CheckedItems.Contains(lstKateg.Items(k)) Then
                    ' Overflow stop. Once two column moves have happened (p >= 2) and the next row
                    ' would start within two line spacings of the bottom, "...and more" is written
                    ' in place of further entries and the loop ends. This test runs before the
                    ' column-wrap test and fires one line earlier, so the text fits in the last
                    ' row.
                    If PosY >= Rahmen_Zusammenfassung.Bottom - 2 * ZeilenAbstMittel And p >= 2 Then
                        Select Case StandardEinstellungen.Sprache
                            Case "Deutsch"
                                Graph.DrawString("...und weitere", DruckFontMittel, Brush_Schwarz, CSng(PosX + Rahmen_Zusammenfassung.Width * 0.07), CSng(PosY - Graph.MeasureString("X", DruckFontMittel).Height / 2))
                            Case "English"
                                Graph.DrawString("...and more", DruckFontMittel, Brush_Schwarz, CSng(PosX + Rahmen_Zusammenfassung.Width * 0.07), CSng(PosY - Graph.MeasureString("X", DruckFontMittel).Height / 2))
                            Case Else
                                Graph.DrawString("...und weitere", DruckFontMittel, Brush_Schwarz, CSng(PosX + Rahmen_Zusammenfassung.Width * 0.07), CSng(PosY - Graph.MeasureString("X", DruckFontMittel).Height / 2))
                        End Select
                        Exit Do
                    End If
                    ' The column is full. The legend moves one third of the frame width to the
                    ' right and restarts at the top. k is not advanced here, so the same item is
                    ' drawn on the next pass in the new column.
                    If PosY >= Rahmen_Zusammenfassung.Bottom - ZeilenAbstMittel Then
                        p = p + 1
                        PosX = CSng(PosX + Rahmen_Zusammenfassung.Width * 0.333)
                        PosY = Rahmen_Zusammenfassung.Top + ZeilenAbstMittel

                        ' Paints the new column's area inside the summary frame white: 31% of the
                        ' width and 96% of the height, starting 1% left of the column and 2% below
                        ' the top.
                        Graph.FillRectangle(Brush_Weiss, CSng(PosX - Rahmen_Zusammenfassung.Width * 0.01), CSng(Rahmen_Zusammenfassung.Top + Rahmen_Zusammenfassung.Height * 0.02), CSng(Rahmen_Zusammenfassung.Width * 0.31), CSng(Rahmen_Zusammenfassung.Height * 0.96))
                    Else
                        ' Draws a short coloured sample line, 5% of the frame width, followed by
                        ' the category text. The text is centred vertically on the line using the
                        ' height of a measured "X".
                        BrushVariabel.Color = FarbArr(i)
                        PenVariabel.Color = FarbArr(i)
                        Graph.DrawLine(PenVariabel, PosX, PosY, CSng(PosX + Rahmen_Zusammenfassung.Width * 0.05), PosY)
                        Graph.DrawString(CStr(lstKateg.Items(k)), DruckFontMittel, Brush_Schwarz, CSng(PosX + Rahmen_Zusammenfassung.Width * 0.07), CSng(PosY - Graph.MeasureString("X", DruckFontMittel).Height / 2))

                        PosY = PosY + ZeilenAbstMittel
                        k = k + 1

                        ' Wrapping i after 9 matches the wrap of j in the chart loops, so item k's
                        ' legend colour is k mod 10.
                        i = i + 1
                        If i > 9 Then i = 0
                    End If
                Else
                    ' Unchecked items are not drawn but still advance the colour index. This keeps
                    ' each checked item's legend colour equal to the colour it gets on the chart.
                    k = k + 1
                    i = i + 1
                    If i > 9 Then i = 0
                End If

            Loop
        End If
        ' Releases the brush and pen created at the start. The early return above does the same.
        BrushVariabel.Dispose()
        PenVariabel.Dispose()
    End Sub


End Class
