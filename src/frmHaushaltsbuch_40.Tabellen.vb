Partial Public Class frmHaushaltsbuch_40

    Private Sub txtPunkte_KeyPress(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPunkte.KeyPress

        ' Enter adds the points without a separate button click.
        If e.KeyChar = ChrW(Keys.Enter) Then Call Hinzufuegen("Punkte")

    End Sub

    Private Sub grdEin_MouseDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdEin.MouseDown

        Dim i As Integer, Zeile As Integer, selection As Boolean
        selection = False

        'Zeilenindex der angeklickten Zelle ermitteln:
        Zeile = grdEin.HitTest(e.X, e.Y).Row
        'Mehrfachauswahl aufheben:
        SelZeilen = Nothing

        'Falls es links-geklickt wurde und die angeklickte Zeile gültig ist...
        If e.Button = Windows.Forms.MouseButtons.Left And Zeile > -1 Then

            'Prüfen, ob in der DB ein Eintrag ist...
            If TabelleEinnahmen.Rows.Count > 0 Then

                ' Collects every other marked row in ascending order. The clicked row is appended
                ' after this loop, so it is always the last element, and CurrentCellChanged makes
                ' the last element the current row. Example: with rows 1 and 3 marked, a click on
                ' row 2 gives SelZeilen = {1, 3, 2}.
                For i = 0 To TabelleEinnahmen.Rows.Count - 1

                    'Prüfen, ob die aktuelle Zeile bereits markiert ist...
                    If grdEin.IsSelected(i) = True Then

                        'Prüfen, ob die angeklickte Zeile bereits markiert ist...
                        If Zeile = i Then

                            'Boolscher Selection auf True setzen...
                            selection = True
                        Else

                            'Array hochzählen bzw. initialisieren und Werte übergeben...
                            If IsNothing(SelZeilen) Then
                                ReDim SelZeilen(0)
                                SelZeilen(0) = i
                            Else
                                ReDim Preserve SelZeilen(UBound(SelZeilen) + 1)
                                SelZeilen(UBound(SelZeilen)) = i
                            End If 'IsNothing(SelZeilen)
                        End If 'Zeile = i
                    End If 'grdEin.IsSelected(i) = True
                Next 'i

                'Falls noch nicht selektierte Zeile angeklickt wurde...
                If selection = False And Zeile > -1 Then

                    'Array hochzählen bzw. initialisieren und Werte übergeben...
                    If IsNothing(SelZeilen) Then
                        ReDim SelZeilen(0)
                        SelZeilen(0) = Zeile
                    Else
                        ReDim Preserve SelZeilen(UBound(SelZeilen) + 1)
                        SelZeilen(UBound(SelZeilen)) = Zeile
                    End If 'IsNothing(SelZeilen)

                End If 'selection = False

            End If 'TabelleEinnahmen.Rows.Count > 0

        End If 'e.Button = Windows.Forms.MouseButtons.Left And Zeile > -1

        'Funktion aufrufen, um nicht ausgewählte Zeilen zu deselektieren:
        Call Deselektiere_Grid("Einnahmen")

    End Sub

    Private Sub grdEin_CurrentCellChanged(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) Handles grdEin.CurrentCellChanged

        Dim i As Integer
        Dim NotOutOfRange As Boolean
        Dim TabSumme As Single

        'Falls die Einnahmen Tabelle markiert wurde...

        If NOT(IsNothing(SelZeilen)) Then

            ' SelZeilen is filled by MouseDown just before this event fires. The rows are marked
            ' again here, and indices past the current row count are skipped.
            For i = 0 To UBound(SelZeilen)

                'Falls die Zeile nicht aus den "Tabellengrenzen" hinauszeigt...
                NotOutOfRange = ((TabelleEinnahmen.Rows.Count - 1) >= SelZeilen(i))

                If NotOutOfRange = True Then

                    'Zeile als aktuell markieren...
                    grdEin.Select(SelZeilen(i))

                End If 'NotOutOfRange = True

            Next 'i

            'Einzel-Auswahl...
            If TabelleEinnahmen.Rows.Count > 0 Then

                'Wählt die letzte angeklickte Zeile aus...
                grdEin.CurrentCell = New DataGridCell(SelZeilen(UBound(SelZeilen)), 0)

            End If 'TabelleEinnahmen.Rows.Count > 0

            ' With the list cleared, later cell changes such as keyboard moves skip the block
            ' above and keep the grid's own selection.
            SelZeilen = Nothing

        End If 'IsNothing(SelZeilen) = False

        Call ZwischenSumme(grdEin, TabSumme)

        ' ZwischenSumme reports failure as -1. Only values above -1 are shown as a number, and
        ' anything at or below -1 is shown as Fehler.
        If TabSumme > -1 Then

            lblTabEinZwischenSumme.Text = Format(TabSumme, "0.00")

        Else

            lblTabEinZwischenSumme.Text = "Fehler"

        End If 'TabSumme > -1

        ' Delete and change are enabled on every cell change, whether or not a row is left marked.
        cmdTabEinEntf.Enabled = True
        cmdTabEinAend.Enabled = True

    End Sub

    Private Sub grdAusFix_MouseDown(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAusFix.MouseDown

        Dim i As Integer, Zeile As Integer, selection As Boolean
        selection = False

        'Zeilenindex der angeklickten Zelle ermitteln:
        Zeile = grdAusFix.HitTest(e.X, e.Y).Row
        'Mehrfachauswahl aufheben:
        SelZeilen = Nothing

        'Falls es links-geklickt wurde und die angeklickte Zeile gültig ist...
        If e.Button = Windows.Forms.MouseButtons.Left And Zeile > -1 Then

            'Prüfen, ob in der DB ein Eintrag ist...
            If TabelleAusgabenFix.Rows.Count > 0 Then

                ' This collects the marked rows the same way as grdEin_MouseDown, with the clicked
                ' row last.
                For i = 0 To TabelleAusgabenFix.Rows.Count - 1

                    'Prüfen, ob die aktuelle Zeile bereits markiert ist...
                    If grdAusFix.IsSelected(i) = True Then

                        'Prüfen, ob die angeklickte Zeile bereits markiert ist...
                        If Zeile = i Then

                            'Boolscher Selection auf True setzen...
                            selection = True
                        Else

                            'Array hochzählen bzw. initialisieren und Werte übergeben...
                            If IsNothing(SelZeilen) Then
                                ReDim SelZeilen(0)
                                SelZeilen(0) = i
                            Else
                                ReDim Preserve SelZeilen(UBound(SelZeilen) + 1)
                                SelZeilen(UBound(SelZeilen)) = i
                            End If 'IsNothing(SelZeilen)
                        End If 'Zeile = i
                    End If 'grdAusFix.IsSelected(i) = True
                Next 'i

                'Falls noch nicht selektierte Zeile angeklickt wurde...
                If selection = False And Zeile > -1 Then

                    'Array hochzählen bzw. initialisieren und Werte übergeben...
                    If IsNothing(SelZeilen) Then
                        ReDim SelZeilen(0)
                        SelZeilen(0) = Zeile
                    Else
                        ReDim Preserve SelZeilen(UBound(SelZeilen) + 1)
                        SelZeilen(UBound(SelZeilen)) = Zeile
                    End If 'IsNothing(SelZeilen)

                End If 'selection = False

            End If 'TabelleAusgabenFix.Rows.Count > 0

        End If 'e.Button = Windows.Forms.MouseButtons.Left And Zeile > -1

        'Funktion aufrufen, um nicht ausgewählte Zeilen zu deselektieren:
        Call Deselektiere_Grid("AusgabenFix")

    End Sub

    Private Sub grdAusFix_CurrentCellChanged(ByVal sender As Object, _
                                             ByVal e As System.EventArgs) Handles grdAusFix.CurrentCellChanged

        Dim i As Integer
        Dim NotOutOfRange As Boolean
        Dim TabSumme As Single

        'Falls die Fixe Ausgabentabelle markiert wurde...

        If NOT(IsNothing(SelZeilen)) Then

            For i = 0 To UBound(SelZeilen)

                'Falls die Zeile nicht aus den "Tabellengrenzen" hinauszeigt...
                NotOutOfRange = ((TabelleAusgabenFix.Rows.Count - 1) >= SelZeilen(i))

                If NotOutOfRange = True Then

                    'Zeile als aktuell markieren...
                    grdAusFix.Select(SelZeilen(i))

                End If 'NotOutOfRange = True

            Next 'i

            'Einzel-Auswahl...
            If TabelleAusgabenFix.Rows.Count > 0 Then

                'Wählt die letzte angeklickte Zeile aus..
                grdAusFix.CurrentCell = New DataGridCell(SelZeilen(UBound(SelZeilen)), 0)

            End If 'TabelleAusgabenFix.Rows.Count > 0

            SelZeilen = Nothing

        End If 'IsNothing(SelZeilen) = False

        Call ZwischenSumme(grdAusFix, TabSumme)

        If TabSumme > -1 Then

            lblTabAusFixZwischenSumme.Text = Format(TabSumme, "0.00")

        Else

            lblTabAusFixZwischenSumme.Text = "Fehler"

        End If 'TabSumme > -1

        cmdTabAusFixEntf.Enabled = True
        cmdTabAusFixAend.Enabled = True

    End Sub

    Private Sub grdAusVar_MouseDown(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAusVar.MouseDown

        Dim i As Integer, Zeile As Integer, selection As Boolean
        selection = False

        'Zeilenindex der angeklickten Zelle ermitteln:
        Zeile = grdAusVar.HitTest(e.X, e.Y).Row
        'Mehrfachauswahl aufheben:
        SelZeilen = Nothing

        'Falls es links-geklickt wurde und die angeklickte Zeile gültig ist...
        If e.Button = Windows.Forms.MouseButtons.Left And Zeile > -1 Then

            'Prüfen, ob in der DB ein Eintrag ist...
            If TabelleAusgabenVar.Rows.Count > 0 Then

                ' This collects the marked rows the same way as grdEin_MouseDown, with the clicked
                ' row last.
                For i = 0 To TabelleAusgabenVar.Rows.Count - 1

                    'Prüfen, ob die aktuelle Zeile bereits markiert ist...
                    If grdAusVar.IsSelected(i) = True Then

                        'Prüfen, ob die angeklickte Zeile bereits markiert ist...
                        If Zeile = i Then

                            'Boolscher Selection auf True setzen...
                            selection = True
                        Else

                            'Array hochzählen bzw. initialisieren und Werte übergeben...
                            If IsNothing(SelZeilen) Then
                                ReDim SelZeilen(0)
                                SelZeilen(0) = i
                            Else
                                ReDim Preserve SelZeilen(UBound(SelZeilen) + 1)
                                SelZeilen(UBound(SelZeilen)) = i
                            End If 'IsNothing(SelZeilen)
                        End If 'Zeile = i
                    End If 'grdAusVar.IsSelected(i) = True
                Next 'i

                'Falls noch nicht selektierte Zeile angeklickt wurde...
                If selection = False And Zeile > -1 Then

                    'Array hochzählen bzw. initialisieren und Werte übergeben...
                    If IsNothing(SelZeilen) Then
                        ReDim SelZeilen(0)
                        SelZeilen(0) = Zeile
                    Else
                        ReDim Preserve SelZeilen(UBound(SelZeilen) + 1)
                        SelZeilen(UBound(SelZeilen)) = Zeile
                    End If 'IsNothing(SelZeilen)

                End If 'selection = False

            End If 'TabelleAusgabenVar.Rows.Count > 0

        End If 'e.Button = Windows.Forms.MouseButtons.Left And Zeile > -1

        'Funktion aufrufen, um nicht ausgewählte Zeilen zu deselektieren:
        Call Deselektiere_Grid("AusgabenVar")

    End Sub

    Private Sub grdAusVar_CurrentCellChanged(ByVal sender As Object, _
                                             ByVal e As System.EventArgs) Handles grdAusVar.CurrentCellChanged

        Dim i As Integer
        Dim NotOutOfRange As Boolean
        Dim TabSumme As Single

        'Falls die Variable Ausgabentabelle markiert wurde...

        If NOT(IsNothing(SelZeilen)) Then

            For i = 0 To UBound(SelZeilen)

                'Falls die Zeile nicht aus den "Tabellengrenzen" hinauszeigt...
                NotOutOfRange = ((TabelleAusgabenVar.Rows.Count - 1) >= SelZeilen(i))

                If NotOutOfRange = True Then

                    'Zeile als aktuell markieren...
                    grdAusVar.Select(SelZeilen(i))

                End If 'NotOutOfRange = True

            Next 'i

            'Einzel-Auswahl...
            If TabelleAusgabenVar.Rows.Count > 0 Then

                'Wählt die letzte angeklickte Zeile aus...
                grdAusVar.CurrentCell = New DataGridCell(SelZeilen(UBound(SelZeilen)), 0)

            End If 'TabelleAusgabenVar.Rows.Count > 0

            SelZeilen = Nothing

        End If 'IsNothing(SelZeilen) = False

        Call ZwischenSumme(grdAusVar, TabSumme)

        If TabSumme > -1 Then

            lblTabAusVarZwischenSumme.Text = Format(TabSumme, "0.00")

        Else

            lblTabAusVarZwischenSumme.Text = "Fehler"

        End If 'TabSumme > -1

        cmdTabAusVarEntf.Enabled = True
        cmdTabAusVarAend.Enabled = True

    End Sub

#Region "Punktekonto: Tabelle"

    Private Sub grdPunkteKonten_MouseDown(ByVal sender As Object, _
                                          ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPunkteKonten.MouseDown

        Dim i As Integer

        'Prüfen, ob in der DB ein Eintrag ist...
        If TabellePunkteKonten.Rows.Count > 0 Then

            ' This clears the marks and fields so a click that lands outside a row leaves nothing
            ' shown. CurrentCellChanged fills them again when a row becomes current.
            For i = 0 To TabellePunkteKonten.Rows.Count - 1

                'Grid "UnSelecten"...
                grdPunkteKonten.UnSelect(i)

            Next 'i

        End If 'TabellePunkteKonten.Rows.Count > 0

        'LabelName leeren...
        lblPunktekontoName.Text = ""
        'TextBox Punkteanzahl leeren...
        txtPunkte.Text = ""

    End Sub

    Private Sub grdPunkteKonten_MouseMove(ByVal sender As Object, _
                                          ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPunkteKonten.MouseMove

        ' Cursor.Position is in screen coordinates, so the form, tab page and grid offsets are
        ' added to reach the grid's left edge, and the hand shows from the end of the third column
        ' onward. Example: a form at X 100, offsets 10, 5 and 8, and column widths 80, 60 and 60
        ' put the boundary at X 323.
        If Cursor.Position.X >= Location.X + tabTabelle.Location.X + tabPunkteKonten.Location.X + grdPunkteKonten.Location.X + Col_1_Pkt.Width + Col_2_Pkt.Width + Col_3_Pkt.Width Then

            Me.Cursor = Cursors.Hand

        Else

            Me.Cursor = Cursors.Default

        End If 'Cursor.Position.X >= Location.X + tabTabelle.Location.X + tabPunkteKonten.Location.X + grdPunkteKonten.Location.X + Col_1_Pkt.Width + Col_2_Pkt.Width + Col_3_Pkt.Width

    End Sub

    Private Sub grdPunkteKonten_MouseLeave(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) Handles grdPunkteKonten.MouseLeave

        ' MouseMove no longer fires outside the grid, so the cursor is reset here.
        Me.Cursor = Cursors.Default

    End Sub

    'Bei Cell_Changed...
    Private Sub grdPunkteKonten_CurrentCellChanged(ByVal sender As Object, _
                                                   ByVal e As System.EventArgs) Handles grdPunkteKonten.CurrentCellChanged

        Dim currentRow As Integer
        Dim i As Integer
        Dim y As Integer
        Dim punkteRow As DataRow

        'Zeile auswählen...
        currentRow = grdPunkteKonten.CurrentCell.RowNumber
        ' The current row is marked so the IsSelected loop below finds it.
        grdPunkteKonten.Select(currentRow) 'Markiert die aktuelle Zeile...

        ' Every unmarked row clears the fields, so they only keep values if a marked row matches a
        ' table row by name.
        For i = 0 To TabellePunkteKonten.Rows.Count - 1

            'Wenn die Zeile markiert ist...
            If grdPunkteKonten.IsSelected(i) = True Then

                ' The grid row is matched to a table row by the Name in column 0, not by index, so
                ' the first table row with that name wins. Names need to be distinct for the right
                ' points to show.

                'Werte der Zeile zuweisen...
                For y = 0 To TabellePunkteKonten.Rows.Count - 1

                    'Punkteeintrag vorbereiten...
                    punkteRow = TabellePunkteKonten.Rows(y)
                    'Überprüfen, ob Kriterien übereinstimmen...
                    If punkteRow.Item("Name") = grdPunkteKonten.Item(i, 0) Then

                        'Werte übergeben...
                        lblPunktekontoName.Text = punkteRow.Item("Name")
                        txtPunkte.Text = punkteRow.Item("Punkte")

                        ' Leaving here keeps the values just set; otherwise later iterations would
                        ' clear the fields again.
                        Exit Sub

                    Else

                        'Bei !falscher! Auswahl LabelName und TextBox_Punkte leeren...
                        lblPunktekontoName.Text = ""
                        ' This is cleared while the search runs; a later match overwrites it
                        ' before Exit Sub.
                        txtPunkte.Text = ""

                    End If 'punkteRow.Item("Name") = grdPunkteKonten.Item(i, 0)

                Next 'y

            Else

                'Bei irgendwelchen anderen Aktionen LabelName und TextBox_Punkte leeren...
                lblPunktekontoName.Text = ""
                txtPunkte.Text = ""

            End If 'grdPunkteKonten.IsSelected(i) = True

        Next 'i

    End Sub

#End Region

    'Entfernen-Knopf der "Einnahmenzeile" -> löscht markierte Einnahme-Zeile...
    Private Sub cmdTabEinEntf_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles cmdTabEinEntf.Click

        ' Only the income total is recomputed, but all three total labels are rewritten. If any of
        ' the three totals holds -1, all three show Fehler.
        Call Entfernen(TabelleEinnahmen, grdEin)

        'GesamtSumme berechnen und ausgeben...
        Call GesamtSumme(TabelleEinnahmen, SummeEinnahmen)

        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then

            lblTabEinSumme.Text = "Fehler"
            lblTabAusFixSumme.Text = "Fehler"
            lblTabAusVarSumme.Text = "Fehler"

        Else

            ' Setting these labels raises their TextChanged handlers, which carry the totals into
            ' the overall income, expense and surplus labels.
            lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
            lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
            lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")

        End If

        'Zwischensumme "0.00"...
        lblTabEinZwischenSumme.Text = "0.00"

        Call JahresUebersicht_Aktualisieren()

    End Sub

    'Ändern-Knopf:
    Private Sub cmdTabEinAend_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles cmdTabEinAend.Click

        Dim i As Integer
        Dim frm As New frmEintragAendern

        Dim MarkierteZeile As Integer = -1
        Dim tmpZwischensumme As Single = 0


        If TabelleEinnahmen.Rows.Count > 0 Then

            For i = 0 To TabelleEinnahmen.Rows.Count - 1

                If grdEin.IsSelected(i) = True Then

                    ' Only the last marked row index is kept, and it serves only as a flag that
                    ' some row is marked; the dialog is not given the index.
                    MarkierteZeile = i

                End If 'grdEin.IsSelected(i) = True

            Next i

            If MarkierteZeile > (-1) Then

                ' AktuelleTabelle names the table being edited for the whole time the modal dialog
                ' is open.
                AktuelleTabelle = "Einnahmen"
                frm.ShowDialog()
                frm.Dispose()
                AktuelleTabelle = "" 'Ganz wichtig, sonst könnte eine 
                'andere Tabelle ersetzt werden...

                Call ZwischenSumme(grdEin, tmpZwischensumme)

                If tmpZwischensumme = -1 Then

                    ' Only the change handlers pick the message by language, and any Sprache other
                    ' than English falls back to German.
                    Select Case StandardEinstellungen.Sprache

                        Case "Deutsch"

                            lblTabEinZwischenSumme.Text = "Fehler"

                        Case "English"

                            lblTabEinZwischenSumme.Text = "Error"

                        Case Else

                            lblTabEinZwischenSumme.Text = "Fehler"

                    End Select

                Else

                    lblTabEinZwischenSumme.Text = Format(tmpZwischensumme, "0.00")

                End If 'tmpZwischensumme = -1

                Call GesamtSumme(TabelleEinnahmen, SummeEinnahmen)

                If SummeEinnahmen = -1 Then

                    Select Case StandardEinstellungen.Sprache

                        Case "Deutsch"

                            lblTabEinSumme.Text = "Fehler"

                        Case "English"

                            lblTabEinSumme.Text = "Error"

                        Case Else

                            lblTabEinSumme.Text = "Fehler"

                    End Select

                Else

                    lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")

                End If

                Call JahresUebersicht_Aktualisieren()

            End If 'MarkierteZeile > (-1)

        End If 'TabelleEinnahmen.Rows.Count > 0

    End Sub

    Private Sub cmdTabAusFixEntf_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles cmdTabAusFixEntf.Click

        ' This works like the income delete, recomputing only the fixed expense total.
        Call Entfernen(TabelleAusgabenFix, grdAusFix)

        'GesamtSumme berechnen und ausgeben...
        Call GesamtSumme(TabelleAusgabenFix, SummeAusgabenFix)

        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then

            lblTabEinSumme.Text = "Fehler"
            lblTabAusFixSumme.Text = "Fehler"
            lblTabAusVarSumme.Text = "Fehler"

        Else

            lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
            lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
            lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")

        End If

        'Zwischensumme "0.00"...
        lblTabAusFixZwischenSumme.Text = "0.00"

        Call JahresUebersicht_Aktualisieren()

    End Sub

    Private Sub cmdTabAusFixAend_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles cmdTabAusFixAend.Click

        Dim i As Integer
        Dim frm As New frmEintragAendern

        Dim MarkierteZeile As Integer = -1
        Dim tmpZwischensumme As Single = 0

        If TabelleAusgabenFix.Rows.Count > 0 Then

            For i = 0 To TabelleAusgabenFix.Rows.Count - 1

                If grdAusFix.IsSelected(i) = True Then

                    MarkierteZeile = i

                End If 'grdAusFix.IsSelected(i) = True

            Next i

            If MarkierteZeile > (-1) Then

                AktuelleTabelle = "AusgabenFix"
                frm.ShowDialog()
                frm.Dispose()
                AktuelleTabelle = "" 'Ganz wichtig, sonst könnte eine 
                'andere Tabelle ersetzt werden...

                Call ZwischenSumme(grdAusFix, tmpZwischensumme)

                If tmpZwischensumme = -1 Then

                    Select Case StandardEinstellungen.Sprache

                        Case "Deutsch"

                            lblTabAusFixZwischenSumme.Text = "Fehler"

                        Case "English"

                            lblTabAusFixZwischenSumme.Text = "Error"

                        Case Else

                            lblTabAusFixZwischenSumme.Text = "Fehler"

                    End Select


                Else

                    lblTabAusFixZwischenSumme.Text = Format(tmpZwischensumme, "0.00")

                End If 'tmpZwischensumme = -1

                Call GesamtSumme(TabelleAusgabenFix, SummeAusgabenFix)

                If SummeAusgabenFix = -1 Then

                    Select Case StandardEinstellungen.Sprache

                        Case "Deutsch"

                            lblTabAusFixSumme.Text = "Fehler"

                        Case "English"

                            lblTabAusFixSumme.Text = "Error"

                        Case Else

                            lblTabAusFixSumme.Text = "Fehler"

                    End Select

                Else

                    lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")

                End If 'SummeAusgabenFix = -1

                Call JahresUebersicht_Aktualisieren()

            End If 'MarkierteZeile > (-1)

        End If 'TabelleAusgabenFix.Rows.Count > 0

    End Sub

    Private Sub cmdTabAusVarEntf_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles cmdTabAusVarEntf.Click

        ' This works like the income delete, recomputing only the variable expense total.
        Call Entfernen(TabelleAusgabenVar, grdAusVar)

        'GesamtSumme berechnen und ausgeben...
        Call GesamtSumme(TabelleAusgabenVar, SummeAusgabenVar)

        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then

            lblTabEinSumme.Text = "Fehler"
            lblTabAusFixSumme.Text = "Fehler"
            lblTabAusVarSumme.Text = "Fehler"

        Else

            lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
            lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
            lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")

        End If 'SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1

        'Zwischensumme "0.00"...
        lblTabAusVarZwischenSumme.Text = "0.00"

        Call JahresUebersicht_Aktualisieren()

    End Sub

    Private Sub cmdTabAusVarAend_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles cmdTabAusVarAend.Click

        Dim i As Integer
        Dim frm As New frmEintragAendern

        Dim MarkierteZeile As Integer = -1
        Dim tmpZwischensumme As Single = 0

        If TabelleAusgabenVar.Rows.Count > 0 Then

            For i = 0 To TabelleAusgabenVar.Rows.Count - 1

                If grdAusVar.IsSelected(i) = True Then

                    MarkierteZeile = i

                End If 'grdAusVar.IsSelected(i) = True

            Next i

            If MarkierteZeile > (-1) Then

                AktuelleTabelle = "AusgabenVar"
                frm.ShowDialog()
                frm.Dispose()
                AktuelleTabelle = "" 'Ganz wichtig, sonst könnte eine 
                'andere Tabelle ersetzt werden...

                Call ZwischenSumme(grdAusVar, tmpZwischensumme)

                If tmpZwischensumme = -1 Then

                    Select Case StandardEinstellungen.Sprache

                        Case "Deutsch"

                            lblTabAusVarZwischenSumme.Text = "Fehler"

                        Case "English"

                            lblTabAusVarZwischenSumme.Text = "Error"

                        Case Else

                            lblTabAusVarZwischenSumme.Text = "Fehler"

                    End Select

                Else

                    lblTabAusVarZwischenSumme.Text = Format(tmpZwischensumme, "0.00")

                End If 'tmpZwischensumme = -1

                Call GesamtSumme(TabelleAusgabenVar, SummeAusgabenVar)

                If SummeAusgabenVar = -1 Then

                    Select Case StandardEinstellungen.Sprache

                        Case "Deutsch"

                            lblTabAusVarSumme.Text = "Fehler"

                        Case "English"

                            lblTabAusVarSumme.Text = "Error"

                        Case Else

                            lblTabAusVarSumme.Text = "Fehler"

                    End Select

                Else

                    lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")

                End If 'SummeAusgabenVar = -1

                Call JahresUebersicht_Aktualisieren()

            End If 'MarkierteZeile > (-1)

        End If 'TabelleAusgabenVar.Rows.Count > 0

    End Sub

    Private Sub cmdVerwalten_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles cmdVerwalten.Click

        Dim frmVerwaltenOeffnen As New frmOptionen

        ' Index 3 is the fourth tab. It is set before ShowDialog so the dialog opens on that tab.
        frmVerwaltenOeffnen.tabOptionen.SelectedIndex = 3
        frmVerwaltenOeffnen.ShowDialog()

    End Sub

#Region "Summen automatisch berechnen..."

    Private Sub lblTabEinSumme_TextChanged(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) Handles lblTabEinSumme.TextChanged

        ' Empty text is skipped so that clearing the table total does not blank the overall
        ' income.
        If lblTabEinSumme.Text <> "" Then

            lblGesEin.Text = lblTabEinSumme.Text

        End If 'lblTabEinSumme.Text <> ""

    End Sub

    Private Sub lblTabAusFixSumme_TextChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) Handles lblTabAusFixSumme.TextChanged

        ' This waits until both expense totals have text; until then the overall expenses keep
        ' their earlier value.
        If lblTabAusFixSumme.Text <> "" And lblTabAusVarSumme.Text <> "" Then

            ' Both spellings are tested because the change handlers write Error when Sprache is
            ' English, while the delete handlers always write Fehler.
            If lblTabAusVarSumme.Text = "Fehler" Or lblTabAusVarSumme.Text = "Error" Or lblTabAusFixSumme.Text = "Fehler" Or lblTabAusFixSumme.Text = "Error" Then

                lblGesAus.Text = "Fehler"

            Else

                ' CSng reads text that Format wrote under the same current culture, so the round
                ' trip holds, but any other text raises an exception. Example: 450.00 and 120.50
                ' give 570.50.
                lblGesAus.Text = Format(CSng(lblTabAusFixSumme.Text) + CSng(lblTabAusVarSumme.Text), "0.00")

            End If 'lblTabAusVarSumme.Text = "Fehler" Or lblTabAusVarSumme.Text = "Error" Or lblTabAusFixSumme.Text = "Fehler" Or lblTabAusFixSumme.Text = "Error"

        End If 'lblTabAusFixSumme.Text <> "" And lblTabAusVarSumme.Text <> ""

    End Sub

    Private Sub lblTabAusVarSumme_TextChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) Handles lblTabAusVarSumme.TextChanged

        If lblTabAusFixSumme.Text <> "" And lblTabAusVarSumme.Text <> "" Then

            If lblTabAusVarSumme.Text = "Fehler" Or lblTabAusVarSumme.Text = "Error" Or lblTabAusFixSumme.Text = "Fehler" Or lblTabAusFixSumme.Text = "Error" Then

                lblGesAus.Text = "Fehler"

            Else

                lblGesAus.Text = Format(CSng(lblTabAusFixSumme.Text) + CSng(lblTabAusVarSumme.Text), "0.00")

            End If 'lblTabAusVarSumme.Text = "Fehler" Or lblTabAusVarSumme.Text = "Error" Or lblTabAusFixSumme.Text = "Fehler" Or lblTabAusFixSumme.Text = "Error"

        End If 'lblTabAusFixSumme.Text <> "" And lblTabAusVarSumme.Text <> ""

    End Sub

    Private Sub lblGesEin_TextChanged(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles lblGesEin.TextChanged

        ' The surplus is computed only once both overall labels have text.
        If lblGesEin.Text <> "" And lblGesAus.Text <> "" Then

            If lblGesEin.Text = "Fehler" Or lblGesEin.Text = "Error" Or lblGesAus.Text = "Fehler" Or lblGesAus.Text = "Error" Then

                lblGesUebersch.Text = "Fehler"

            Else

                ' Example: income of 1200.00 minus expenses of 1350.50 gives -150.50, which is
                ' shown in red.
                lblGesUebersch.Text = Format(CSng(lblGesEin.Text) - CSng(lblGesAus.Text), "0.00")

                ' The colour is decided from the rounded text, so it always matches the number
                ' shown.
                If CSng(lblGesUebersch.Text) < 0 Then

                    lblGesUebersch.ForeColor = Color.Red

                Else

                    lblGesUebersch.ForeColor = Color.Black

                End If 'Ubersch < 0

            End If 'lblGesEin.text = "Fehler" Or lblGesEin.text = "Error" Or lblGesAus.text = "Fehler" Or lblGesAus.text = "Error"

        End If 'lblGesEin.text <> "" And lblGesAus.text <> ""

    End Sub

#End Region

End Class
