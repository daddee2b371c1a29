' Draws a twelve-month line chart of per-category amounts onto picGrafik, and prepares and
' dispatches the printed page for whichever chart view is selected. Zeichne_Entwicklung_Linie
' reads one table of JahresEntwicklung (income, fixed or variable expenses) in two passes. The
' first pass finds the largest amount among checked categories and rounds it up to an axis
' ceiling. The second pass plots a dot per month and category and joins it to the same category's
' dot from the previous month, then a colour legend is added. The PrintPage handler fills
' class-level fonts, brushes, pens, page size, margins and the Rahmen_ frame rectangles before
' calling a Drucken_ routine, so those fields are only valid once this handler has set them within
' the same print call.
Partial Public Class frmGrafik

    ''' <summary>
    ''' TabName "Einnahmen" selects income and "AusgabenFix" selects fixed expenses; any other value
    ''' selects variable expenses. JahresEntwicklung is read at indexes 0 to 11, so it must hold at
    ''' least twelve months. Drawing goes through CreateGraphics, so the chart stays only until the
    ''' picture box next repaints itself.
    ''' </summary>
    Private Sub Zeichne_Entwicklung_Linie(ByVal TabName As String)

        Dim Zz As Integer
        Dim s As Integer, r As Integer
        Dim c As Integer

        Dim PenAchsen As New Pen(Color.Black)
        ' The starting colour does not matter, because the brush and line pen are recoloured
        ' before every point, line and legend entry.
        Dim BrushPunkte As New SolidBrush(GrafikStandardEinstellungen.EntwFarbe_1)
        Dim PenLinien As New Pen(Color.Black)
        ' The point size is tiny because the scale transform below also enlarges text, so labels
        ' grow and shrink with the picture box.
        Dim FontAchsenbeschriftung As New Font("Microsoft Sans Serif", 3)
        Dim BrushAchsenbeschriftung As New SolidBrush(Color.Black)

        ' Month spacing in the virtual coordinates: the twelfth label lands at 20 + 11 * 13.6 =
        ' 169.6, just inside the x axis end at 175.
        Dim Zz_Abst As Single = 13.6
        ' Indexed 0 to 11, the same as JahresEntwicklung, so label k and data month k share one x
        ' position.
        Dim Monat(11) As String

        ' Ten series colours; categories beyond the tenth reuse them cyclically through the index
        ' s computed below.
        Dim FarbArray(9) As Color
        FarbArray(0) = GrafikStandardEinstellungen.EntwFarbe_1
        FarbArray(1) = GrafikStandardEinstellungen.EntwFarbe_2
        FarbArray(2) = GrafikStandardEinstellungen.EntwFarbe_3
        FarbArray(3) = GrafikStandardEinstellungen.EntwFarbe_4
        FarbArray(4) = GrafikStandardEinstellungen.EntwFarbe_5
        FarbArray(5) = GrafikStandardEinstellungen.EntwFarbe_6
        FarbArray(6) = GrafikStandardEinstellungen.EntwFarbe_7
        FarbArray(7) = GrafikStandardEinstellungen.EntwFarbe_8
        FarbArray(8) = GrafikStandardEinstellungen.EntwFarbe_9
        FarbArray(9) = GrafikStandardEinstellungen.EntwFarbe_10

        ' Any language setting other than "English" gets the German labels.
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

        ' Refresh repaints the box with the new background immediately; drawing comes after it so
        ' the repaint does not wipe the new chart.
        picGrafik.BackColor = GrafikStandardEinstellungen.EntwHintergrundfarbe
        picGrafik.Refresh()

        Dim g As Graphics = picGrafik.CreateGraphics()
        ' Maps a virtual 224 x 100 canvas onto the box, e.g. a 448 x 200 pixel box gives a factor
        ' of 2 on both axes; every coordinate below is in this virtual space.
        g.ScaleTransform(CType(picGrafik.Width / 224, Single), CType(picGrafik.Height / 100, Single))

        'einzeichnen des Zeichenbg (1 Punkt = 1Pixel) andere Masse durch ScaleTrafo

        PenAchsen.Width = 0.1
        ' Pen widths are in virtual units too, so they scale with the box.
        PenLinien.Width = 0.6

        Dim XPos As Single


        ' The x axis lies at y = 90 and the y axis rises to y = 10, so the plot height is 80
        ' units: a value equal to MaxY ends at y = 10.
        g.DrawLine(PenAchsen, 20, 90, 175, 90)
        g.DrawLine(PenAchsen, 20, 90, 20, 10)
        ' The currency name in the top-left corner serves as the unit of the y axis.
        g.DrawString("(" & StandardEinstellungen.StWaehrung.Name & ")", FontAchsenbeschriftung, BrushAchsenbeschriftung, 2, 2)

        ' Labels sit at 20 + k * 13.6; the plotting loop reproduces exactly these positions.
        XPos = 20
        g.DrawString(Monat(0), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)
        XPos += Zz_Abst
        g.DrawString(Monat(1), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)
        XPos += Zz_Abst
        g.DrawString(Monat(2), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)
        XPos += Zz_Abst
        g.DrawString(Monat(3), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)
        XPos += Zz_Abst
        g.DrawString(Monat(4), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)
        XPos += Zz_Abst
        g.DrawString(Monat(5), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)
        XPos += Zz_Abst
        g.DrawString(Monat(6), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)
        XPos += Zz_Abst
        g.DrawString(Monat(7), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)
        XPos += Zz_Abst
        g.DrawString(Monat(8), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)
        XPos += Zz_Abst
        g.DrawString(Monat(9), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)
        XPos += Zz_Abst
        g.DrawString(Monat(10), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)
        XPos += Zz_Abst
        g.DrawString(Monat(11), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos, 92)

        ' First pass: only amounts whose category is checked in lstKateg count, so hidden
        ' categories cannot stretch the axis.
        Zz = 0
        'Ermittlung der Zahl grösste Einnahmen/Ausgabe 
        Dim BetragMax As Single = 0
        Do While Zz <= 11

            Select Case TabName
                Case "Einnahmen"
                    ' A month without entries holds Nothing and is skipped. Kategorie arrays are
                    ' read with the same index as the Betrag arrays, so each amount pairs with the
                    ' category at the same index.
                    If Not IsNothing(JahresEntwicklung(Zz).BetragEin) Then
                        For r = 0 To UBound(JahresEntwicklung(Zz).BetragEin)
                            ' Because BetragMax starts at 0 and only grows, zero and negative
                            ' amounts never affect it.
                            If JahresEntwicklung(Zz).BetragEin(r) > BetragMax Then
                                If lstKateg.CheckedItems.Contains(JahresEntwicklung(Zz).KategorieEin(r)) Then
                                    BetragMax = JahresEntwicklung(Zz).BetragEin(r)
                                End If
                            End If
                        Next
                    End If

                Case "AusgabenFix"
                    If Not IsNothing(JahresEntwicklung(Zz).BetragAusFix) Then
                        For r = 0 To UBound(JahresEntwicklung(Zz).BetragAusFix)
                            If JahresEntwicklung(Zz).BetragAusFix(r) > BetragMax Then
                                If lstKateg.CheckedItems.Contains(JahresEntwicklung(Zz).KategorieAusFix(r)) Then
                                    BetragMax = JahresEntwicklung(Zz).BetragAusFix(r)
                                End If
                            End If
                        Next
                    End If

                Case Else
                    If Not IsNothing(JahresEntwicklung(Zz).BetragAusVar) Then
                        For r = 0 To UBound(JahresEntwicklung(Zz).BetragAusVar)
                            If JahresEntwicklung(Zz).BetragAusVar(r) > BetragMax Then
                                If lstKateg.CheckedItems.Contains(JahresEntwicklung(Zz).KategorieAusVar(r)) Then
                                    BetragMax = JahresEntwicklung(Zz).BetragAusVar(r)
                                End If
                            End If
                        Next
                    End If
            End Select
            Zz += 1
        Loop

        Dim MaxY As Single
        ' Zero means no checked category has a positive amount anywhere: axes and month labels
        ' stay, but no scale, points or legend are drawn. All GDI objects are released before
        ' leaving.
        If BetragMax = 0 Then
            g.Dispose() : PenAchsen.Dispose() : BrushPunkte.Dispose() : PenLinien.Dispose() : FontAchsenbeschriftung.Dispose() : BrushAchsenbeschriftung.Dispose()
            Exit Sub
        ElseIf BetragMax < 1 Then
            ' The ladder rounds the maximum up to the next step of a fixed series, e.g. 1234 falls
            ' in 1000 to 1500 and gives MaxY = 1500. MaxY is the divisor for every point below, so
            ' it must equal the value handed to Skaliere_Diagramm_Y in the same branch.
            MaxY = 1
            Skaliere_Diagramm_Y(g, 1.0, 5)
        ElseIf BetragMax >= 1 And BetragMax < 5 Then
            MaxY = 5
            Skaliere_Diagramm_Y(g, 5.0, 5)
        ElseIf BetragMax >= 5 And BetragMax < 10 Then
            MaxY = 10
            Skaliere_Diagramm_Y(g, 10.0, 5)
        ElseIf BetragMax >= 10 And BetragMax < 15 Then
            MaxY = 15
            Skaliere_Diagramm_Y(g, 15.0, 6)
        ElseIf BetragMax >= 15 And BetragMax < 25 Then
            MaxY = 25
            Skaliere_Diagramm_Y(g, 25.0, 5)
        ElseIf BetragMax >= 25 And BetragMax < 50 Then
            MaxY = 50
            Skaliere_Diagramm_Y(g, 50.0, 5)
        ElseIf BetragMax >= 50 And BetragMax < 75 Then
            MaxY = 75
            Skaliere_Diagramm_Y(g, 75.0, 3)
        ElseIf BetragMax >= 75 And BetragMax < 100 Then
            MaxY = 100
            Skaliere_Diagramm_Y(g, 100.0, 5)
        ElseIf BetragMax >= 100 And BetragMax < 150 Then
            MaxY = 150
            Skaliere_Diagramm_Y(g, 150.0, 3)
        ElseIf BetragMax >= 150 And BetragMax < 250 Then
            MaxY = 250
            Skaliere_Diagramm_Y(g, 250.0, 5)
        ElseIf BetragMax >= 250 And BetragMax < 500 Then
            MaxY = 500
            Skaliere_Diagramm_Y(g, 500.0, 5)
        ElseIf BetragMax >= 500 And BetragMax < 750 Then
            MaxY = 750
            Skaliere_Diagramm_Y(g, 750.0, 3)
        ElseIf BetragMax >= 750 And BetragMax < 1000 Then
            MaxY = 1000
            Skaliere_Diagramm_Y(g, 1000.0, 5)
        ElseIf BetragMax >= 1000 And BetragMax < 1500 Then
            MaxY = 1500
            Skaliere_Diagramm_Y(g, 1500.0, 3)
        ElseIf BetragMax >= 1500 And BetragMax < 2000 Then
            MaxY = 2000
            Skaliere_Diagramm_Y(g, 2000.0, 4)
        ElseIf BetragMax >= 2000 And BetragMax < 2500 Then
            MaxY = 2500
            Skaliere_Diagramm_Y(g, 2500.0, 5)
        ElseIf BetragMax >= 2500 And BetragMax < 3000 Then
            MaxY = 3000
            Skaliere_Diagramm_Y(g, 3000.0, 6)
        ElseIf BetragMax >= 3000 And BetragMax < 4000 Then
            MaxY = 4000
            Skaliere_Diagramm_Y(g, 4000.0, 4)
        ElseIf BetragMax >= 4000 And BetragMax < 5000 Then
            MaxY = 5000
            Skaliere_Diagramm_Y(g, 5000.0, 5)
        ElseIf BetragMax >= 5000 And BetragMax < 7500 Then
            MaxY = 7500
            Skaliere_Diagramm_Y(g, 7500.0, 3)
        ElseIf BetragMax >= 7500 And BetragMax < 10000 Then
            MaxY = 10000
            Skaliere_Diagramm_Y(g, 10000.0, 5)
        Else
            ' Above 10000 there is no rounding, so the largest point lands exactly at the top of
            ' the axis.
            MaxY = BetragMax
            Skaliere_Diagramm_Y(g, BetragMax, 5)
        End If

        ' Second pass: XPos restarts at the first label so points line up with the month names.
        XPos = 20
        Zz = 0
        Do While Zz <= 11

            ' The x position moves before every month except the first, so XPos stays equal to
            ' the x of month label Zz.
            If Zz > 0 Then XPos += Zz_Abst

            Select Case TabName
                Case "Einnahmen"
                    If Not IsNothing(JahresEntwicklung(Zz).BetragEin) Then
                        For c = 0 To UBound(JahresEntwicklung(Zz).BetragEin)
                            ' Only positive amounts of checked categories get a dot, the same set
                            ' the maximum was taken from, so every dot lies between y = 10 and y =
                            ' 90. The y value is 90 - 80 / MaxY * amount, e.g. MaxY 1500 and
                            ' amount 750 give 90 - 40 = 50.
                            If JahresEntwicklung(Zz).BetragEin(c) > 0.0 And lstKateg.CheckedItems.Contains(JahresEntwicklung(Zz).KategorieEin(c)) Then
                                'Puntktausgbabe bei vorhandener Categorie
                                s = 0 : r = 0
                                ' Finds the colour index s as the category's position in
                                ' lstKateg.Items modulo 10, e.g. item 12 gives s = 2. The search
                                ' stops at the match or at the last item index, so an unmatched
                                ' name takes the last item's colour. An empty list gives 0. The
                                ' legend uses the same mapping, so line and legend colours agree.
                                Do Until r >= lstKateg.Items.Count - 1 Or lstKateg.Items.Count = 0
                                    If JahresEntwicklung(Zz).KategorieEin(c) = lstKateg.Items(r) Then Exit Do
                                    s += 1
                                    If s > 9 Then s = 0
                                    r += 1
                                Loop

                                BrushPunkte.Color = FarbArray(s)
                                PenLinien.Color = FarbArray(s)
                                ' The 2 x 2 ellipse is offset by 1 in each direction so it is
                                ' centred on the data point.
                                g.FillEllipse(BrushPunkte, XPos - 1, 90 - ((80 / MaxY) * JahresEntwicklung(Zz).BetragEin(c)) - 1, 2, 2)

                                'Linie zwischen Monatsausgaben derselben Kategorie

                                If Zz > 0 Then
                                    ' Searches the previous month for the same category name and
                                    ' draws a segment from the previous x to the current x for
                                    ' each match. A category missing in the previous month
                                    ' therefore starts a new line. A previous amount of 0 has no
                                    ' dot but still starts its segment on the baseline; a negative
                                    ' one draws no segment.
                                    If Not IsNothing(JahresEntwicklung(Zz - 1).KategorieEin) Then
                                        For r = 0 To UBound(JahresEntwicklung(Zz - 1).KategorieEin)
                                            If JahresEntwicklung(Zz).KategorieEin(c) = JahresEntwicklung(Zz - 1).KategorieEin(r) Then
                                                If JahresEntwicklung(Zz - 1).BetragEin(r) >= 0 Then
                                                    g.DrawLine(PenLinien, XPos - Zz_Abst, 90 - ((80 / MaxY) * JahresEntwicklung(Zz - 1).BetragEin(r)), XPos, 90 - ((80 / MaxY) * JahresEntwicklung(Zz).BetragEin(c)))
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        Next
                    End If

                ' Same plotting as the income branch, applied to the fixed expense arrays.
                Case "AusgabenFix"
                    If Not IsNothing(JahresEntwicklung(Zz).BetragAusFix) Then
                        For c = 0 To UBound(JahresEntwicklung(Zz).BetragAusFix)
                            If JahresEntwicklung(Zz).BetragAusFix(c) > 0.0 And lstKateg.CheckedItems.Contains(JahresEntwicklung(Zz).KategorieAusFix(c)) Then
                                s = 0 : r = 0
                                Do Until r >= lstKateg.Items.Count - 1 Or lstKateg.Items.Count = 0
                                    If JahresEntwicklung(Zz).KategorieAusFix(c) = lstKateg.Items(r) Then Exit Do
                                    s += 1
                                    If s > 9 Then s = 0
                                    r += 1
                                Loop

                                BrushPunkte.Color = FarbArray(s)
                                PenLinien.Color = FarbArray(s)
                                g.FillEllipse(BrushPunkte, XPos - 1, 90 - ((80 / MaxY) * JahresEntwicklung(Zz).BetragAusFix(c)) - 1, 2, 2)
                                If Zz > 0 Then
                                    If Not IsNothing(JahresEntwicklung(Zz - 1).KategorieAusFix) Then
                                        For r = 0 To UBound(JahresEntwicklung(Zz - 1).KategorieAusFix)
                                            If JahresEntwicklung(Zz).KategorieAusFix(c) = JahresEntwicklung(Zz - 1).KategorieAusFix(r) Then
                                                If JahresEntwicklung(Zz - 1).BetragAusFix(r) >= 0 Then
                                                    g.DrawLine(PenLinien, XPos - Zz_Abst, 90 - ((80 / MaxY) * JahresEntwicklung(Zz - 1).BetragAusFix(r)), XPos, 90 - ((80 / MaxY) * JahresEntwicklung(Zz).BetragAusFix(c)))
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        Next
                    End If

                ' Variable expenses, reached for any TabName other than the two above.
                Case Else
                    If Not IsNothing(JahresEntwicklung(Zz).BetragAusVar) Then
                        For c = 0 To UBound(JahresEntwicklung(Zz).BetragAusVar)
                            If JahresEntwicklung(Zz).BetragAusVar(c) > 0.0 And lstKateg.CheckedItems.Contains(JahresEntwicklung(Zz).KategorieAusVar(c)) Then
                                'Punktausgbabe bei vorhandener Categorie
                                s = 0 : r = 0
                                Do Until r >= lstKateg.Items.Count - 1 Or lstKateg.Items.Count = 0
                                    If JahresEntwicklung(Zz).KategorieAusVar(c) = lstKateg.Items(r) Then Exit Do
                                    s += 1
                                    If s > 9 Then s = 0
                                    r += 1
                                Loop

                                BrushPunkte.Color = FarbArray(s)
                                PenLinien.Color = FarbArray(s)
                                g.FillEllipse(BrushPunkte, XPos - 1, 90 - ((80 / MaxY) * JahresEntwicklung(Zz).BetragAusVar(c)) - 1, 2, 2)

                                If Zz > 0 Then
                                    If Not IsNothing(JahresEntwicklung(Zz - 1).KategorieAusVar) Then
                                        For r = 0 To UBound(JahresEntwicklung(Zz - 1).KategorieAusVar)
                                            If JahresEntwicklung(Zz).KategorieAusVar(c) = JahresEntwicklung(Zz - 1).KategorieAusVar(r) Then
                                                If JahresEntwicklung(Zz - 1).BetragAusVar(r) >= 0 Then
                                                    'Verbindungslinien
                                                    g.DrawLine(PenLinien, XPos - Zz_Abst, 90 - ((80 / MaxY) * JahresEntwicklung(Zz - 1).BetragAusVar(r)), XPos, 90 - ((80 / MaxY) * JahresEntwicklung(Zz).BetragAusVar(c)))
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        Next
                    End If

            End Select

            Zz += 1
        Loop

        ' The legend sits right of the x axis end, starting at the top of the plot, with 7 units
        ' between entries.
        XPos = 175
        Dim YPos As Single = 10
        Zz = 0
        'Legende der KategorinMalung
        If lstKateg.CheckedItems.Count > 0 Then
            For s = 0 To lstKateg.Items.Count - 1
                If lstKateg.CheckedItems.Contains(lstKateg.Items(s)) Then
                    ' Entries start at 10 and step by 7, so eleven fit (10 to 80). The twelfth
                    ' checked category would be at 87, close to the x axis at 90, so it is
                    ' replaced by a single "more" note and the legend stops.
                    If YPos >= 84 Then '90 = y-Nullinie
                        Select Case StandardEinstellungen.Sprache
                            Case "Deutsch"
                                ' Subtracting half the height of "X" centres the text vertically
                                ' on the legend line.
                                g.DrawString("...und weitere", FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos + 12, YPos - g.MeasureString("X", FontAchsenbeschriftung).Height / 2)
                            Case "English"
                                g.DrawString("...and more", FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos + 12, YPos - g.MeasureString("X", FontAchsenbeschriftung).Height / 2)
                            Case Else
                                g.DrawString("...und weitere", FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos + 12, YPos - g.MeasureString("X", FontAchsenbeschriftung).Height / 2)
                        End Select
                        Exit For
                    End If

                    BrushPunkte.Color = FarbArray(Zz)
                    PenLinien.Color = FarbArray(Zz)
                    g.DrawLine(PenLinien, XPos, YPos, XPos + 10, YPos)
                    g.DrawString(CStr(lstKateg.Items(s)), FontAchsenbeschriftung, BrushAchsenbeschriftung, XPos + 12, YPos - g.MeasureString("X", FontAchsenbeschriftung).Height / 2)
                    YPos += 7
                End If
                Zz += 1
                If Zz > 9 Then Zz = 0
            Next
        End If
        ' Normal exit releases the same objects as the early return above.
        g.Dispose() : PenAchsen.Dispose() : BrushPunkte.Dispose() : PenLinien.Dispose() : FontAchsenbeschriftung.Dispose() : BrushAchsenbeschriftung.Dispose()
    End Sub

    ''' <summary>
    ''' Builds all print resources and frame geometry into class fields, then hands the page
    ''' Graphics to the Drucken_ routine for the current view. New fonts, brushes and pens are
    ''' created on every page event.
    ''' </summary>
    Private Sub prtDocGrafik_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
     Handles prtDocGrafik.PrintPage
        'Schriften, Pinsel und Stifte für den Druck erstellen
        DruckFontGross = New Font("Arial", 14, FontStyle.Regular)
        DruckFontGross_Fett = New Font("Arial", 14, FontStyle.Bold)
        DruckFontMittel = New Font("Arial", 10, FontStyle.Regular)
        DruckFontMittel_Fett = New Font("Arial", 10, FontStyle.Bold)
        DruckFontKlein = New Font("Arial", 8, FontStyle.Regular)
        Brush_Schwarz = New SolidBrush(Color.Black)
        Brush_Grau = New SolidBrush(Color.LightGray)
        Brush_Rot = New SolidBrush(Color.Red)
        Brush_Weiss = New SolidBrush(Color.White)
        Pen_Schwarz = New Pen(Color.Black)
        Pen_Grau = New Pen(Color.Gray)
        'Höhe der Kopfzeile relativ zur Schrifthöhe
        RelKopfHoehe = 1.5

        ' PaperSize and Margins are in hundredths of an inch, the same unit the print Graphics
        ' uses by default, so they can be combined directly with measured text heights.
        Breite = prtDocGrafik.DefaultPageSettings.PaperSize.Width
        Hoehe = prtDocGrafik.DefaultPageSettings.PaperSize.Height
        Dim Zwischenspeicher As Integer
        ' In landscape, width and height are swapped before the frames are laid out, so the
        ' frames fit the page as it lies.
        If prtDocGrafik.DefaultPageSettings.Landscape = True Then
            Zwischenspeicher = Breite
            Breite = Hoehe
            Hoehe = Zwischenspeicher
        End If
        RandLinks = prtDocGrafik.DefaultPageSettings.Margins.Left
        RandRechts = prtDocGrafik.DefaultPageSettings.Margins.Right
        RandOben = prtDocGrafik.DefaultPageSettings.Margins.Top
        RandUnten = prtDocGrafik.DefaultPageSettings.Margins.Bottom

        ' Line spacing is 1.2 times the measured height of "X" in the respective font.
        ZeilenAbstMittel_Fett = CSng(1.2 * e.Graphics.MeasureString("X", DruckFontMittel_Fett).Height)
        ZeilenAbstMittel = CSng(1.2 * e.Graphics.MeasureString("X", DruckFontMittel).Height)

        'Ermittlung der Breite aus Margin, Screenbreite und Papierausrichtung
        Rahmen_Kopf.X = RandLinks
        ' The header frame spans the printable width at the top margin; its height is 1.5 times
        ' the large bold font height (RelKopfHoehe).
        Rahmen_Kopf.Y = RandOben
        Rahmen_Kopf.Width = Breite - RandLinks - RandRechts
        Rahmen_Kopf.Height = CInt(e.Graphics.MeasureString("X", DruckFontGross_Fett).Height * RelKopfHoehe)
        Rahmen_Zusammenfassung.X = RandLinks
        ' The summary frame and the large diagram frame both start 2 percent of the page height
        ' below the header, so they begin at the same y.
        Rahmen_Zusammenfassung.Y = CInt(Rahmen_Kopf.Bottom + Hoehe * 0.02)
        Rahmen_Zusammenfassung.Width = Rahmen_Kopf.Width
        Rahmen_Zusammenfassung.Height = CInt(ZeilenAbstMittel_Fett * 7)
        Rahmen_DiagrGross.X = RandLinks
        Rahmen_DiagrGross.Y = CInt(Rahmen_Kopf.Bottom + Hoehe * 0.02)
        Rahmen_DiagrGross.Width = Rahmen_Kopf.Width
        ' The large diagram runs down to a quarter page above the bottom margin. For example,
        ' Hoehe 1169, bottom margin 100 and header bottom 133 give 1169 - 100 - 133 - 292.25 =
        ' 643.75, which rounds to 644.
        Rahmen_DiagrGross.Height = CInt(Hoehe - RandUnten - Rahmen_Kopf.Bottom - Hoehe * 0.25)
        Rahmen_DiagrKlein.X = RandLinks
        ' The small diagram sits below the summary frame, again 2 percent of the page height
        ' lower, and is 60 percent as tall as the large one.
        Rahmen_DiagrKlein.Y = CInt(Rahmen_Zusammenfassung.Bottom + Hoehe * 0.02)
        Rahmen_DiagrKlein.Width = Rahmen_Kopf.Width
        Rahmen_DiagrKlein.Height = CInt(Rahmen_DiagrGross.Height * 0.6)

        ' The menu items are tested first, in this order, then the radio buttons; if nothing is
        ' checked, variable expenses are printed. For the expense views, AusgDiagrammTyp True
        ' selects the Torte routine and False the Saeule routine. Entwicklung gets the same table
        ' names that Zeichne_Entwicklung_Linie uses as TabName.
        If mnuMonat.Checked = True Then
            Drucken_Grafik_MonatsUebersicht(e.Graphics)
        ElseIf mnuAusgabenMon.Checked = True Then
            If GrafikStandardEinstellungen.AusgDiagrammTyp = True Then
                Drucken_Grafik_Ausgaben_Torte(e.Graphics, "Monat")
            Else
                Drucken_Grafik_Ausgaben_Saeule(e.Graphics, "Monat")
            End If
        ElseIf mnuJahr.Checked = True Then
            Drucken_Grafik_JahresUebersicht(e.Graphics)
        ElseIf mnuAusgabenJahr.Checked = True Then
            If GrafikStandardEinstellungen.AusgDiagrammTyp = True Then
                Drucken_Grafik_Ausgaben_Torte(e.Graphics, "Jahr")
            Else
                Drucken_Grafik_Ausgaben_Saeule(e.Graphics, "Jahr")
            End If
        ElseIf rdbEinnahmen.Checked = True Then
            Drucken_Grafik_Entwicklung(e.Graphics, "Einnahmen")
        ElseIf rdbAusgFix.Checked = True Then
            Drucken_Grafik_Entwicklung(e.Graphics, "AusgabenFix")
        Else
            Drucken_Grafik_Entwicklung(e.Graphics, "AusgabenVar")
        End If

        ' The chart always prints on exactly one page.
        e.HasMorePages = False
    End Sub

End Class
