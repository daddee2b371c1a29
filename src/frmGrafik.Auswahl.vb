' Switches the chart form between its views and draws the monthly and yearly overview bar charts
' straight onto picGrafik. Each menu handler checks only its own view item, resizes the window,
' shows or hides the controls that view needs, reapplies the language and calls one drawing
' routine. The menu check marks are the only record of the active view, and mnuOptionen_Click
' reads them to redraw after the options dialog. In the development view, the radio buttons, the
' category checklist and the select button keep one Boolean array per data type matched to list
' positions before Zeichne_Entwicklung is called. Both drawing routines work in a 160 by 100
' logical space scaled to the picture box.
Partial Public Class frmGrafik

    ''' <summary>
    ''' Shows yearly fixed and variable expenses. This view needs neither the overview group nor any
    ''' category selection, so the overview group, radio group, checklist and select button are all
    ''' hidden, and the year-total tables are passed instead of the month tables.
    ''' </summary>
    Private Sub mnuAusgabenJahr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAusgabenJahr.Click

        mnuMonat.Checked = False
        mnuAusgabenMon.Checked = False
        mnuJahr.Checked = False
        ' Only this item stays checked, because mnuOptionen_Click picks the view to redraw from
        ' whichever item is checked first in its If chain.
        mnuAusgabenJahr.Checked = True
        mnuEntwicklung.Checked = False

        Einstellen_FensterGroesse()
        grpUebersicht.Visible = False
        grpDiagrAusw.Visible = False
        lstKateg.Visible = False
        cmdSelekt.Visible = False

        Einstellen_Sprache_Grafik()

        'Darstellung variabler und fixer Jahresausgaben im Jahresüberblick
        Zeichne_Ausgaben(TabelleAusgabenFixGesamt, TabelleAusgabenVarGesamt)


    End Sub


    ''' <summary>
    ''' Sets up the category development view. The radio group takes over the overview group's
    ''' position, income is preselected, and the checklist and select button are placed below it
    ''' before the list is filled and drawn.
    ''' </summary>
    Private Sub mnuEntwicklung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEntwicklung.Click

        mnuMonat.Checked = False
        mnuAusgabenMon.Checked = False
        mnuJahr.Checked = False
        mnuAusgabenJahr.Checked = False
        mnuEntwicklung.Checked = True

        Einstellen_FensterGroesse()

        grpUebersicht.Visible = False
        grpDiagrAusw.Top = grpUebersicht.Top
        grpDiagrAusw.Left = grpUebersicht.Left
        ' Changing Checked raises rdbEinnahmen_CheckedChanged, which also refills and redraws. If
        ' income was already checked nothing is raised, so the explicit calls below make sure the
        ' list is filled and the chart drawn either way.
        rdbEinnahmen.Checked = True
        grpDiagrAusw.Visible = True

        ' The checklist gets a fixed top of 118 in the form's coordinates.
        lstKateg.Top = 118
        lstKateg.Visible = True
        ' Keeps the button 5 units under the list whatever its height. For example, a list height
        ' of 200 gives a button top of 118 + 200 + 5 = 323.
        cmdSelekt.Top = lstKateg.Top + lstKateg.Height + 5
        cmdSelekt.Visible = True

        Einstellen_Sprache_Grafik()

        Befuelle_EntwicklungsListe()

        Zeichne_Entwicklung()

    End Sub

    ''' <summary>
    ''' Opens the graphics options modally, then resizes and redraws the current view so new colours
    ''' or settings take effect at once.
    ''' </summary>
    Private Sub mnuOptionen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionen.Click

        Dim frmGrafOptionen As New frmGrafikOptionen
        frmGrafOptionen.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' explicitly.
        frmGrafOptionen.Dispose()

        Einstellen_FensterGroesse()

        ' The checks run in a fixed order. If no menu item is checked, the Else branch draws the
        ' development chart.
        If mnuMonat.Checked = True Then
            'Darstellung der Monatsübersicht
            Zeichne_Monat()

        ElseIf mnuAusgabenMon.Checked = True Then
            'Darstellung der Monatsausgaben
            Zeichne_Ausgaben(TabelleAusgabenFix, TabelleAusgabenVar)

        ElseIf mnuJahr.Checked = True Then
            'Darstellung der Jahresübersicht
            Zeichne_Jahr()

        ElseIf mnuAusgabenJahr.Checked = True Then
            'Darstellung variabler und fixer Jahresausgaben im Jahresüberblick
            Zeichne_Ausgaben(TabelleAusgabenFixGesamt, TabelleAusgabenVarGesamt)

        Else
            'Darstellung der Jahresentwicklung einzelner Kategorien
            Zeichne_Entwicklung()
        End If


    End Sub


    ''' <summary>
    ''' Switching the data type refills the category list for that type and redraws. CheckedChanged
    ''' fires when a button is checked and again when it is unchecked.
    ''' </summary>
    Private Sub rdbEinnahmen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbEinnahmen.CheckedChanged

        Befuelle_EntwicklungsListe()
        Zeichne_Entwicklung()

    End Sub

    Private Sub rdbAusgFix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusgFix.CheckedChanged

        Befuelle_EntwicklungsListe()
        Zeichne_Entwicklung()

    End Sub

    Private Sub rdbAusgVar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusgVar.CheckedChanged

        Befuelle_EntwicklungsListe()
        Zeichne_Entwicklung()

    End Sub

    ''' <summary>
    ''' Copies the checked state of every list item into the Boolean array for the active data type,
    ''' with array index i standing for list position i. The arrays must therefore hold at least
    ''' Items.Count entries, and the list order must match the order used when the arrays were
    ''' filled.
    ''' </summary>
    Private Sub lstKateg_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstKateg.MouseUp

        Dim i As Integer


        ' Which array is written depends only on the radio buttons. Anything that is neither
        ' income nor fixed expenses counts as variable expenses.
        If rdbEinnahmen.Checked = True Then
            'bei Einnahmen

            If lstKateg.Items.Count > 0 Then
                For i = 0 To (lstKateg.Items.Count - 1)

                    ' Asks CheckedItems whether the item at position i is checked, rather than
                    ' reading a checked flag by index.
                    If lstKateg.CheckedItems.Contains(lstKateg.Items.Item(i)) = True Then
                        'in checkedliste speichern
                        CheckedListeEntwEin(i) = True
                    Else
                        CheckedListeEntwEin(i) = False
                    End If

                Next i

            End If

        ElseIf rdbAusgFix.Checked = True Then
            'bei Ausg. fix

            If lstKateg.Items.Count > 0 Then
                For i = 0 To (lstKateg.Items.Count - 1)

                    If lstKateg.CheckedItems.Contains(lstKateg.Items.Item(i)) = True Then
                        'in checkedliste speichern
                        CheckedListeEntwAusFix(i) = True
                    Else
                        CheckedListeEntwAusFix(i) = False
                    End If

                Next i

            End If
        Else
            'bei Ausg. var

            If lstKateg.Items.Count > 0 Then

                For i = 0 To (lstKateg.Items.Count - 1)

                    If lstKateg.CheckedItems.Contains(lstKateg.Items.Item(i)) = True Then
                        'in checkedliste speichern
                        CheckedListeEntwAusVar(i) = True
                    Else
                        CheckedListeEntwAusVar(i) = False
                    End If

                Next i

            End If

        End If


        ' Redraws after every click, even when the click changed no check mark.
        Zeichne_Entwicklung()

    End Sub

    ''' <summary>
    ''' Toggles all categories between checked and unchecked. The button caption is the only record
    ''' of the next action. When the caption reads "deselect" in either language, everything is
    ''' cleared; any other caption selects everything. For example, "Select all" checks every item,
    ''' sets the active array to True and changes the caption to "Deselect all".
    ''' </summary>
    Private Sub cmdSelekt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelekt.Click

        Dim i As Integer

        If cmdSelekt.Text = "Alle deselektieren" Or cmdSelekt.Text = "Deselect all" Then
            'alle deselektieren falls Wert vorher alle selektieren war

            If lstKateg.Items.Count > 0 Then

                For i = 0 To (lstKateg.Items.Count - 1)
                    ' SetItemChecked does not raise MouseUp, so lstKateg_MouseUp never copies
                    ' these changes. The active array is therefore updated in the same loop to
                    ' keep it in step with the list.
                    lstKateg.SetItemChecked(i, False)

                    If rdbEinnahmen.Checked = True Then
                        CheckedListeEntwEin(i) = False
                    ElseIf rdbAusgFix.Checked = True Then
                        CheckedListeEntwAusFix(i) = False
                    Else
                        CheckedListeEntwAusVar(i) = False
                    End If

                Next i

            End If

            'von deselektieren auf selektieren umschalten
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    cmdSelekt.Text = "Alle selektieren"
                Case "English"
                    cmdSelekt.Text = "Select all"
                Case Else
                    cmdSelekt.Text = "Alle selektieren"
            End Select

        Else
            'alle selektieren falls Wert vorher alle deselektieren war

            If lstKateg.Items.Count > 0 Then

                For i = 0 To (lstKateg.Items.Count - 1)

                    lstKateg.SetItemChecked(i, True)

                    If rdbEinnahmen.Checked = True Then
                        CheckedListeEntwEin(i) = True
                    ElseIf rdbAusgFix.Checked = True Then
                        CheckedListeEntwAusFix(i) = True
                    Else
                        CheckedListeEntwAusVar(i) = True
                    End If

                Next i

            End If

            'von selektieren auf alle deselektieren umschalten
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    cmdSelekt.Text = "Alle deselektieren"
                Case "English"
                    cmdSelekt.Text = "Deselect all"
                Case Else
                    cmdSelekt.Text = "Alle deselektieren"
            End Select

        End If

        ' The chart is redrawn only after the list, the array and the caption have all been
        ' updated.
        Zeichne_Entwicklung()

    End Sub

    ''' <summary>
    ''' Draws the month overview as four bars: income, fixed expenses, variable expenses, and the
    ''' balance (income minus both expense sums). The balance appears as a loss bar below the
    ''' baseline or a profit bar above it. All GDI objects are created up front and disposed at the
    ''' end on every path.
    ''' </summary>
    Private Sub Zeichne_Monat()

        'Darstellung der Monatsübersicht

        Dim StrBeschrift(4) As String
        Dim Stift As New Pen(Color.Black)
        Dim PinselSaeule1 As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_1)
        Dim PinselSaeule2 As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_2)
        Dim PinselSaeule3 As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_3)
        Dim PinselSaeule4 As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_4)
        ' Font size 3 is tiny by itself, but the ScaleTransform below enlarges text along with the
        ' shapes.
        Dim Schriftart As New Font("Microsoft Sans Serif", 3)
        Dim PinselSchrift As New SolidBrush(Color.Black)
        Dim gGrafikOrt As Graphics
        Dim MaxOrientierung, MinOrientierung As Single
        Dim CRect As Rectangle

        picGrafik.BackColor = GrafikStandardEinstellungen.UebersHintergrundFarbe
        ' Refresh repaints with the new background colour and wipes the previous chart, even when
        ' nothing new is drawn afterwards.
        picGrafik.Refresh()

        'Beschriftung an Sprache anpassen
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                StrBeschrift(0) = "Einnahmen"
                StrBeschrift(1) = "fixe Ausg."
                StrBeschrift(2) = "variable Ausg."
                StrBeschrift(3) = "Fehlbetrag"
                StrBeschrift(4) = "Überschuss"
            Case "English"
                StrBeschrift(0) = "Income"
                StrBeschrift(1) = "fix Exp."
                StrBeschrift(2) = "variable Exp."
                StrBeschrift(3) = "Loss"
                StrBeschrift(4) = "Profit"
            Case Else
                StrBeschrift(0) = "Einnahmen"
                StrBeschrift(1) = "fixe Ausg."
                StrBeschrift(2) = "variable Ausg."
                StrBeschrift(3) = "Fehlbetrag"
                StrBeschrift(4) = "Überschuss"
        End Select


        ' A sum of -1 marks missing data, and the empty branch leaves the chart blank. When all
        ' three sums are zero, MaxOrientierung would be 0 and every bar height would divide by
        ' zero, so nothing is drawn then either.
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then

        ElseIf SummeEinnahmen = 0 And SummeAusgabenFix = 0 And SummeAusgabenVar = 0 Then

        Else

            gGrafikOrt = picGrafik.CreateGraphics
            ' Maps the 160 by 100 logical space onto the control. For example, a 480 by 300 box
            ' gives a factor of 3, so x = 15 lands at pixel 45.
            gGrafikOrt.ScaleTransform(picGrafik.Width / 160, picGrafik.Height / 100)

            Stift.Width = 0.1

            ' MaxOrientierung is the largest of the three sums and the balance, and
            ' MinOrientierung the smallest. Together they set the vertical range to fit into 80
            ' units between y = 10 and y = 90.
            MaxOrientierung = Math.Max(SummeEinnahmen, SummeAusgabenFix)
            MaxOrientierung = Math.Max(MaxOrientierung, SummeAusgabenVar)
            MaxOrientierung = Math.Max(MaxOrientierung, (SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)))

            MinOrientierung = Math.Min(SummeEinnahmen, SummeAusgabenFix)
            MinOrientierung = Math.Min(MinOrientierung, SummeAusgabenVar)
            MinOrientierung = Math.Min(MinOrientierung, (SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)))

            ' When some value is negative, the range is Max + |Min| and the baseline rises to 90 -
            ' |Min|/(Max+|Min|)*80. For example, income 1000, fixed 800 and variable 400 give a
            ' balance of -200. The range is then 1200, the baseline sits at about 76.7, and the
            ' income bar runs from y = 10 down to the baseline.
            If MinOrientierung < 0 Then

                gGrafikOrt.DrawLine(Stift, 8, 90 - (Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80, 152, 90 - (Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)

                gGrafikOrt.FillRectangle(PinselSaeule1, 15, 90 - (SummeEinnahmen + Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80, 25, SummeEinnahmen / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)
                gGrafikOrt.DrawRectangle(Stift, 15, 90 - (SummeEinnahmen + Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80, 25, SummeEinnahmen / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)
                ' Category labels sit 2 units below the raised baseline, while bar tops are offset
                ' by the same |Min| share.
                gGrafikOrt.DrawString(StrBeschrift(0), Schriftart, PinselSchrift, 15, 92 - (Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)

                gGrafikOrt.FillRectangle(PinselSaeule2, 50, 90 - (SummeAusgabenFix + Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80, 25, SummeAusgabenFix / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)
                gGrafikOrt.DrawRectangle(Stift, 50, 90 - (SummeAusgabenFix + Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80, 25, SummeAusgabenFix / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)
                gGrafikOrt.DrawString(StrBeschrift(1), Schriftart, PinselSchrift, 50, 92 - (Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)

                gGrafikOrt.FillRectangle(PinselSaeule3, 85, 90 - (SummeAusgabenVar + Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80, 25, SummeAusgabenVar / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)
                gGrafikOrt.DrawRectangle(Stift, 85, 90 - (SummeAusgabenVar + Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80, 25, SummeAusgabenVar / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)
                gGrafikOrt.DrawString(StrBeschrift(2), Schriftart, PinselSchrift, 85, 92 - (Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)

                ' The loss bar starts at the baseline and reaches down to y = 90, with height
                ' |Min|/(Max+|Min|)*80. In the example that is about 13.3 units. Its label goes 7
                ' units above the baseline because the bar itself fills the space below.
                gGrafikOrt.FillRectangle(PinselSaeule4, 120, 90 - (Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80, 25, (Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)
                gGrafikOrt.DrawRectangle(Stift, 120, 90 - (Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80, 25, (Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)
                gGrafikOrt.DrawString(StrBeschrift(3), Schriftart, PinselSchrift, 120, 83 - (Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)

                If GrafikStandardEinstellungen.UebersWerteAnzeigen = True Then

                    ' Value labels go 7 units above each bar top. The balance value is fixed at y
                    ' = 93, just under the loss bar's bottom at 90.
                    gGrafikOrt.DrawString(Format(SummeEinnahmen, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, Schriftart, PinselSchrift, 15, 83 - (SummeEinnahmen + Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)
                    gGrafikOrt.DrawString(Format(SummeAusgabenFix, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, Schriftart, PinselSchrift, 50, 83 - (SummeAusgabenFix + Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)
                    gGrafikOrt.DrawString(Format(SummeAusgabenVar, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, Schriftart, PinselSchrift, 85, 83 - (SummeAusgabenVar + Math.Abs(MinOrientierung)) / (MaxOrientierung + Math.Abs(MinOrientierung)) * 80)
                    gGrafikOrt.DrawString(Format((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)), "0.00") & " " & StandardEinstellungen.StWaehrung.Name, Schriftart, PinselSchrift, 120, 93)

                End If


            Else
                ' With no negative value the baseline is y = 90 and the largest value fills all 80
                ' units. For example, income 1000, fixed 300 and variable 200 give a profit of
                ' 500, drawn 40 units tall with its top at y = 50.
                gGrafikOrt.DrawLine(Stift, 8, 90, 152, 90)

                gGrafikOrt.FillRectangle(PinselSaeule1, 15, 90 - (SummeEinnahmen / MaxOrientierung * 80), 25, (SummeEinnahmen / MaxOrientierung * 80))
                gGrafikOrt.DrawRectangle(Stift, 15, 90 - (SummeEinnahmen / MaxOrientierung * 80), 25, (SummeEinnahmen / MaxOrientierung * 80))
                gGrafikOrt.DrawString(StrBeschrift(0), Schriftart, PinselSchrift, 15, 92)

                gGrafikOrt.FillRectangle(PinselSaeule2, 50, 90 - (SummeAusgabenFix / MaxOrientierung * 80), 25, (SummeAusgabenFix / MaxOrientierung * 80))
                gGrafikOrt.DrawRectangle(Stift, 50, 90 - (SummeAusgabenFix / MaxOrientierung * 80), 25, (SummeAusgabenFix / MaxOrientierung * 80))
                gGrafikOrt.DrawString(StrBeschrift(1), Schriftart, PinselSchrift, 50, 92)

                gGrafikOrt.FillRectangle(PinselSaeule3, 85, 90 - (SummeAusgabenVar / MaxOrientierung * 80), 25, (SummeAusgabenVar / MaxOrientierung * 80))
                gGrafikOrt.DrawRectangle(Stift, 85, 90 - (SummeAusgabenVar / MaxOrientierung * 80), 25, (SummeAusgabenVar / MaxOrientierung * 80))
                gGrafikOrt.DrawString(StrBeschrift(2), Schriftart, PinselSchrift, 85, 92)

                CRect = New Rectangle(120, CInt(90 - ((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / MaxOrientierung * 80)), 25, CInt((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / MaxOrientierung * 80))

                ' A balance of exactly zero also lands here, giving a profit bar of zero height
                ' under the profit label.
                gGrafikOrt.FillRectangle(PinselSaeule4, 120, 90 - ((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / MaxOrientierung * 80), 25, ((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / MaxOrientierung * 80))
                gGrafikOrt.DrawRectangle(Stift, 120, 90 - ((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / MaxOrientierung * 80), 25, ((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / MaxOrientierung * 80))
                gGrafikOrt.DrawString(StrBeschrift(4), Schriftart, PinselSchrift, 120, 92)

                If GrafikStandardEinstellungen.UebersWerteAnzeigen = True Then

                    gGrafikOrt.DrawString(Format(SummeEinnahmen, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, Schriftart, PinselSchrift, 15, 83 - (SummeEinnahmen / MaxOrientierung * 80))
                    gGrafikOrt.DrawString(Format(SummeAusgabenFix, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, Schriftart, PinselSchrift, 50, 83 - (SummeAusgabenFix / MaxOrientierung * 80))
                    gGrafikOrt.DrawString(Format(SummeAusgabenVar, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, Schriftart, PinselSchrift, 85, 83 - (SummeAusgabenVar / MaxOrientierung * 80))
                    gGrafikOrt.DrawString(Format((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)), "0.00") & " " & StandardEinstellungen.StWaehrung.Name, Schriftart, PinselSchrift, 120, 83 - ((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / MaxOrientierung * 80))

                End If

            End If

            ' Graphics obtained from CreateGraphics must be disposed by the caller. The pens,
            ' brushes and font are released after this block so they are freed on the paths where
            ' nothing was drawn as well.
            gGrafikOrt.Dispose()

        End If

        Stift.Dispose()
        Schriftart.Dispose()
        PinselSchrift.Dispose()
        PinselSaeule1.Dispose()
        PinselSaeule2.Dispose()
        PinselSaeule3.Dispose()
        PinselSaeule4.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the year overview as twelve month groups: an income bar next to a stacked bar of fixed
    ''' and variable expenses. Every month's sums are first converted into the default currency. The
    ''' scale comes from the largest converted income or total expense of any month, mapped to 70
    ''' units so the legend fits above the bars.
    ''' </summary>
    Private Sub Zeichne_Jahr()

        'Darstellung der Jahresübersicht

        Dim n, jm As Integer
        Dim orientierung As Single
        Dim xPos As Single
        Dim StrMonate(11), StrBeschriftung(2) As String
        Dim Faktor As Single
        Dim Stift As New Pen(Color.Black)
        Dim PinselSaeule1 As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_1)
        Dim PinselSaeule2 As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_2)
        Dim PinselSaeule3 As New SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_3)
        Dim Schriftart As New Font("Microsoft Sans Serif", 3)
        Dim PinselSchrift As New SolidBrush(Color.Black)
        Dim gGrafikOrt As Graphics

        picGrafik.BackColor = GrafikStandardEinstellungen.UebersHintergrundFarbe
        picGrafik.Refresh()

        'Beschriftung an Sprache anpassen
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                StrMonate(0) = "Jan."
                StrMonate(1) = "Feb."
                StrMonate(2) = "März"
                StrMonate(3) = "Apr."
                StrMonate(4) = "Mai"
                StrMonate(5) = "Jun."
                StrMonate(6) = "Jul."
                StrMonate(7) = "Aug."
                StrMonate(8) = "Sept."
                StrMonate(9) = "Okt."
                StrMonate(10) = "Nov."
                StrMonate(11) = "Dez."
                StrBeschriftung(0) = "Einnahmen"
                StrBeschriftung(1) = "Fixe Ausg."
                StrBeschriftung(2) = "Var. Ausg."
            Case "English"
                StrMonate(0) = "Jan."
                StrMonate(1) = "Feb."
                StrMonate(2) = "Mar."
                StrMonate(3) = "Apr."
                StrMonate(4) = "May"
                StrMonate(5) = "Jun."
                StrMonate(6) = "Jul."
                StrMonate(7) = "Aug."
                StrMonate(8) = "Sept."
                StrMonate(9) = "Oct."
                StrMonate(10) = "Nov."
                StrMonate(11) = "Dec."
                StrBeschriftung(0) = "Income"
                StrBeschriftung(1) = "Fix exp."
                StrBeschriftung(2) = "Var. exp."
            Case Else
                StrMonate(0) = "Jan."
                StrMonate(1) = "Feb."
                StrMonate(2) = "März"
                StrMonate(3) = "Apr."
                StrMonate(4) = "Mai"
                StrMonate(5) = "Jun."
                StrMonate(6) = "Jul."
                StrMonate(7) = "Aug."
                StrMonate(8) = "Sept."
                StrMonate(9) = "Okt."
                StrMonate(10) = "Nov."
                StrMonate(11) = "Dez."
                StrBeschriftung(0) = "Einnahmen"
                StrBeschriftung(1) = "Fixe Ausg."
                StrBeschriftung(2) = "Var. Ausg."
        End Select

        'um auf 100er Skale zu kommen...
        '...alle Monate Max Werte (höchste Saeule) finden
        orientierung = 0

        For n = 0 To 11

            ' Looks up the month's currency by name to find its conversion factor, the month
            ' currency's Faktor divided by the default currency's Faktor. If several entries share
            ' a name, the last one wins. If none matches, Faktor stays 0 and the month is left out
            ' of both the scale and the drawing.
            Faktor = 0
            For jm = 0 To UBound(Waehrung)
                If JahresUebersicht(n).Waehrung = Waehrung(jm).Name Then
                    Faktor = Waehrung(jm).Faktor / StandardEinstellungen.StWaehrung.Faktor
                End If
            Next

            If Faktor > 0 Then
                orientierung = Math.Max(orientierung, JahresUebersicht(n).SummeEin * Faktor)
                ' Expenses are stacked in the chart, so the scale compares fixed plus variable
                ' together rather than each alone.
                orientierung = Math.Max(orientierung, (JahresUebersicht(n).SummeAusFix + JahresUebersicht(n).SummeAusVar) * Faktor)
            End If

        Next

        ' With no positive converted value there is nothing to scale by, and every height would
        ' divide by zero or by a negative, so the chart stays blank.
        If orientierung <= 0 Then

        Else

            gGrafikOrt = picGrafik.CreateGraphics
            gGrafikOrt.ScaleTransform(picGrafik.Width / 160, picGrafik.Height / 100)

            Stift.Width = 0.1

            'Darstellung: x-Achse, Legende (nicht vom Benutzer aenderbar), y-Achse
            gGrafikOrt.DrawRectangle(Stift, 20, 5, 120, 10)

            gGrafikOrt.FillRectangle(PinselSaeule1, 25, 8, 15, 4)
            gGrafikOrt.DrawRectangle(Stift, 25, 8, 15, 4)
            gGrafikOrt.DrawString(StrBeschriftung(0), Schriftart, PinselSchrift, 42, 7.5)

            gGrafikOrt.FillRectangle(PinselSaeule2, 65, 8, 15, 4)
            gGrafikOrt.DrawRectangle(Stift, 65, 8, 15, 4)
            gGrafikOrt.DrawString(StrBeschriftung(1), Schriftart, PinselSchrift, 82, 7.5)

            gGrafikOrt.FillRectangle(PinselSaeule3, 105, 8, 15, 4)
            gGrafikOrt.DrawRectangle(Stift, 105, 8, 15, 4)
            gGrafikOrt.DrawString(StrBeschriftung(2), Schriftart, PinselSchrift, 122, 7.5)

            gGrafikOrt.DrawLine(Stift, 8, 90, 152, 90)
            ' Month labels are spaced 12 units apart starting at x = 10, matching the bar
            ' positions computed below.
            gGrafikOrt.DrawString(StrMonate(0), Schriftart, PinselSchrift, 10, 92)
            gGrafikOrt.DrawString(StrMonate(1), Schriftart, PinselSchrift, 22, 92)
            gGrafikOrt.DrawString(StrMonate(2), Schriftart, PinselSchrift, 34, 92)
            gGrafikOrt.DrawString(StrMonate(3), Schriftart, PinselSchrift, 46, 92)
            gGrafikOrt.DrawString(StrMonate(4), Schriftart, PinselSchrift, 58, 92)
            gGrafikOrt.DrawString(StrMonate(5), Schriftart, PinselSchrift, 70, 92)
            gGrafikOrt.DrawString(StrMonate(6), Schriftart, PinselSchrift, 82, 92)
            gGrafikOrt.DrawString(StrMonate(7), Schriftart, PinselSchrift, 94, 92)
            gGrafikOrt.DrawString(StrMonate(8), Schriftart, PinselSchrift, 106, 92)
            gGrafikOrt.DrawString(StrMonate(9), Schriftart, PinselSchrift, 118, 92)
            gGrafikOrt.DrawString(StrMonate(10), Schriftart, PinselSchrift, 130, 92)
            gGrafikOrt.DrawString(StrMonate(11), Schriftart, PinselSchrift, 142, 92)

            ' Starting at -2 and adding 12 before each month gives xPos = 10 + 12n, so January's
            ' bars start at x = 10 under the "Jan." label. The income bar is 4 units wide, and the
            ' expense stack sits right beside it at xPos + 4.
            xPos = -2
            For n = 0 To 11
                xPos = xPos + 12

                Faktor = 0
                For jm = 0 To UBound(Waehrung)
                    If JahresUebersicht(n).Waehrung = Waehrung(jm).Name Then
                        Faktor = Waehrung(jm).Faktor / StandardEinstellungen.StWaehrung.Faktor
                    End If
                Next

                ' A month is drawn only when its currency was found and none of its sums is -1 or
                ' lower.
                If Faktor > 0 And JahresUebersicht(n).SummeEin > -1 And JahresUebersicht(n).SummeAusFix > -1 And JahresUebersicht(n).SummeAusVar > -1 Then

                    gGrafikOrt.FillRectangle(PinselSaeule1, xPos, 90 - JahresUebersicht(n).SummeEin * Faktor / orientierung * 70, 4, JahresUebersicht(n).SummeEin * Faktor / orientierung * 70)
                    gGrafikOrt.DrawRectangle(Stift, xPos, 90 - JahresUebersicht(n).SummeEin * Faktor / orientierung * 70, 4, JahresUebersicht(n).SummeEin * Faktor / orientierung * 70)

                    gGrafikOrt.FillRectangle(PinselSaeule2, xPos + 4, 90 - (JahresUebersicht(n).SummeAusFix * Faktor) / orientierung * 70, 4, JahresUebersicht(n).SummeAusFix * Faktor / orientierung * 70)
                    gGrafikOrt.DrawRectangle(Stift, xPos + 4, 90 - (JahresUebersicht(n).SummeAusFix * Faktor) / orientierung * 70, 4, JahresUebersicht(n).SummeAusFix * Faktor / orientierung * 70)

                    ' The variable bar's top is at fixed plus variable and its height is the
                    ' variable part, so it sits directly on the fixed bar. For example, with a
                    ' scale of 2000, fixed 600 and variable 400 at Faktor 1, the fixed bar spans y
                    ' 69 to 90 and the variable bar y 55 to 69.
                    gGrafikOrt.FillRectangle(PinselSaeule3, xPos + 4, 90 - ((JahresUebersicht(n).SummeAusFix + JahresUebersicht(n).SummeAusVar) * Faktor) / orientierung * 70, 4, JahresUebersicht(n).SummeAusVar * Faktor / orientierung * 70)
                    gGrafikOrt.DrawRectangle(Stift, xPos + 4, 90 - ((JahresUebersicht(n).SummeAusFix + JahresUebersicht(n).SummeAusVar) * Faktor) / orientierung * 70, 4, JahresUebersicht(n).SummeAusVar * Faktor / orientierung * 70)

                End If
            Next

            ' The scaled Graphics is released here. The pens, brushes and font follow after the If
            ' so they are freed even when nothing was drawn.
            gGrafikOrt.Dispose()

        End If

        Stift.Dispose()
        Schriftart.Dispose()
        PinselSchrift.Dispose()
        PinselSaeule1.Dispose()
        PinselSaeule2.Dispose()
        PinselSaeule3.Dispose()

    End Sub

End Class
