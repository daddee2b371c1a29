' Sorts the categories or subcategories of the income, fixed-expense or variable-expense list by
' name, and sets the form's captions for the chosen language. Sort_Kateg_Alp works on the form's
' working arrays TempKategEin, TempKategAusFix and TempKategAusVar, picking one by the checked
' radio button, and sorts it in place with an exchange sort. After sorting it redraws the lists
' through Show_Kateg and Show_UnterKat and selects the first row. Sprache_Einstellen_Optionen
' reads StandardEinstellungen.Sprache and writes the text of each control declared at the top of
' the class, plus the tab pages, radio buttons and checkbox.
Partial Public Class frmOptionen

    ''' <summary>
    ''' Each control declared in this block gets its caption from Sprache_Einstellen_Optionen;
    ''' WithEvents lets Handles clauses bind to their events.
    ''' </summary>
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents cmdZurueck As System.Windows.Forms.Button
    Friend WithEvents cmdKatHinzfg As System.Windows.Forms.Button
    Friend WithEvents cmdKatEntf As System.Windows.Forms.Button
    Friend WithEvents grpKateg As System.Windows.Forms.GroupBox
    Friend WithEvents grpWaehr As System.Windows.Forms.GroupBox
    Friend WithEvents cmdWaehrHinzfg As System.Windows.Forms.Button
    Friend WithEvents cmdWaehrEntf As System.Windows.Forms.Button
    Friend WithEvents lnkKurse As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPunkteInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdPunkteEntfernen As System.Windows.Forms.Button
    Friend WithEvents cmdPunkteHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents lblNeueKateg As System.Windows.Forms.Label
    Friend WithEvents lblUnterKateg As System.Windows.Forms.Label
    Friend WithEvents lblKateg As System.Windows.Forms.Label
    Friend WithEvents lblFaktWaehr As System.Windows.Forms.Label
    Friend WithEvents lblNameWaehr As System.Windows.Forms.Label
    Friend WithEvents lblStdWaehr As System.Windows.Forms.Label
    Friend WithEvents lblSprache As System.Windows.Forms.Label

#Region "Kategorien"

    ''' <summary>
    ''' Passes True, so Sort_Kateg_Alp uses its ascending comparisons. The same routine sorts the
    ''' category list or the subcategory list, depending on which list has a selection.
    ''' </summary>
    Private Sub cmdAlpOrdnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAlpOrdnen.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Sortiert die gewählten Kategorien oder Unterkategorien alphabetisch
        '           aufsteigend
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        Call Sort_Kateg_Alp(True)
    End Sub

    ''' <summary>
    ''' Sorts in place with an exchange sort. For each slot i, every later slot ii is compared with
    ''' it, and the two are swapped at once when they are out of order, so after the inner loop slot
    ''' i holds the smallest name (SortUp True) or the largest. Example, ascending, names C, A, B:
    ''' i=0 swaps with A giving A, C, B; i=1 swaps C and B giving A, B, C. StrComp with
    ''' CompareMethod.Text ignores case, and equal names (result 0) are never swapped.
    ''' </summary>
    Private Sub Sort_Kateg_Alp(ByVal SortUp As Boolean)
        ' ChangeOne marks that the current pair must be swapped, and Change holds the partner
        ' index of that pair.
        Dim ChangeOne As Boolean
        Dim Change As Integer
        ' Scratch storage for one entry during a swap: its name, its subcategory names and their
        ' default values.
        Dim Save As Kateg

        Dim i As Integer
        Dim ii As Integer
        Dim iii As Integer

        ' The category sort runs only when some row of lstKateg is selected; which row does not
        ' matter, because the whole array is sorted.
        If lstKateg.SelectedIndex > -1 Then
            ' The first checked radio button in this ElseIf chain picks the working array. The
            ' three branches below run the same code on TempKategEin, TempKategAusFix and
            ' TempKategAusVar.
            If rdbEin.Checked = True Then
                ' UBound > 0 means at least two entries; with a single entry (UBound 0) there is
                ' nothing to order and the array is left alone.
                If UBound(TempKategEin) > 0 Then

                    ' The outer loop also visits the last slot, but its inner loop is empty there
                    ' because ii would start past UBound.
                    For i = 0 To UBound(TempKategEin)
                        For ii = i + 1 To UBound(TempKategEin)

                            If SortUp = True Then
                                ' Ascending order: swap when slot i sorts after slot ii.
                                If StrComp(TempKategEin(i).Name, TempKategEin(ii).Name, CompareMethod.Text) > 0 Then
                                    ChangeOne = True
                                    Change = ii
                                End If
                            Else
                                ' Descending order: swap when slot i sorts before slot ii.
                                If StrComp(TempKategEin(i).Name, TempKategEin(ii).Name, CompareMethod.Text) < 0 Then
                                    ChangeOne = True
                                    Change = ii
                                End If
                            End If

                            If ChangeOne = True Then

                                ' A swap moves the whole entry, not just the name, so each
                                ' subcategory keeps its default value and stays under its
                                ' category. Entry i is copied into Save first, because its arrays
                                ' are replaced in the next step.
                                Save.Name = TempKategEin(i).Name
                                ' Each copy loop starts a fresh one-slot array at iii = 0 and
                                ' grows it with ReDim Preserve, so the target ends up with as many
                                ' slots as the source. Example: a source with UBound 2 gives
                                ' targets of length 1, then 2, then 3. DefWert is indexed with
                                ' UnterKateg's bound, so both arrays of an entry are expected to
                                ' share the same upper bound.
                                For iii = 0 To UBound(TempKategEin(i).UnterKateg)
                                    If iii = 0 Then
                                        Save.UnterKateg = New String(0) {}
                                        Save.DefWert = New Single(0) {}
                                    Else
                                        ReDim Preserve Save.UnterKateg(iii)
                                        ReDim Preserve Save.DefWert(iii)
                                    End If
                                    Save.UnterKateg(iii) = TempKategEin(i).UnterKateg(iii)
                                    Save.DefWert(iii) = TempKategEin(i).DefWert(iii)
                                Next

                                ' Entry Change is copied into slot i element by element into new
                                ' arrays, so slot i does not end up sharing an array object with
                                ' slot Change.
                                TempKategEin(i).Name = TempKategEin(Change).Name
                                For iii = 0 To UBound(TempKategEin(Change).UnterKateg)
                                    If iii = 0 Then
                                        TempKategEin(i).UnterKateg = New String(0) {}
                                        TempKategEin(i).DefWert = New Single(0) {}
                                    Else
                                        ReDim Preserve TempKategEin(i).UnterKateg(iii)
                                        ReDim Preserve TempKategEin(i).DefWert(iii)
                                    End If
                                    TempKategEin(i).UnterKateg(iii) = TempKategEin(Change).UnterKateg(iii)
                                    TempKategEin(i).DefWert(iii) = TempKategEin(Change).DefWert(iii)
                                Next

                                ' Save, holding the old entry i, is written into slot Change,
                                ' which completes the exchange.
                                TempKategEin(Change).Name = Save.Name
                                For iii = 0 To UBound(Save.UnterKateg)
                                    If iii = 0 Then
                                        TempKategEin(Change).UnterKateg = New String(0) {}
                                        TempKategEin(Change).DefWert = New Single(0) {}
                                    Else
                                        ReDim Preserve TempKategEin(Change).UnterKateg(iii)
                                        ReDim Preserve TempKategEin(Change).DefWert(iii)
                                    End If
                                    TempKategEin(Change).UnterKateg(iii) = Save.UnterKateg(iii)
                                    TempKategEin(Change).DefWert(iii) = Save.DefWert(iii)
                                Next

                                ' Cleared so that a later comparison for the same i swaps only
                                ' when its own test succeeds. Change keeps its old value, but it
                                ' is read only after ChangeOne is set again.
                                ChangeOne = False
                            End If

                        Next
                    Next

                End If

            ElseIf rdbAusFix.Checked = True Then
                ' Same exchange sort as above, applied to TempKategAusFix.
                If UBound(TempKategAusFix) > 0 Then

                    For i = 0 To UBound(TempKategAusFix)
                        For ii = i + 1 To UBound(TempKategAusFix)

                            If SortUp = True Then
                                If StrComp(TempKategAusFix(i).Name, TempKategAusFix(ii).Name, CompareMethod.Text) > 0 Then
                                    ChangeOne = True
                                    Change = ii
                                End If
                            Else
                                If StrComp(TempKategAusFix(i).Name, TempKategAusFix(ii).Name, CompareMethod.Text) < 0 Then
                                    ChangeOne = True
                                    Change = ii
                                End If
                            End If

                            If ChangeOne = True Then

                                Save.Name = TempKategAusFix(i).Name
                                For iii = 0 To UBound(TempKategAusFix(i).UnterKateg)
                                    If iii = 0 Then
                                        Save.UnterKateg = New String(0) {}
                                        Save.DefWert = New Single(0) {}
                                    Else
                                        ReDim Preserve Save.UnterKateg(iii)
                                        ReDim Preserve Save.DefWert(iii)
                                    End If
                                    Save.UnterKateg(iii) = TempKategAusFix(i).UnterKateg(iii)
                                    Save.DefWert(iii) = TempKategAusFix(i).DefWert(iii)
                                Next

                                TempKategAusFix(i).Name = TempKategAusFix(Change).Name
                                For iii = 0 To UBound(TempKategAusFix(Change).UnterKateg)
                                    If iii = 0 Then
                                        TempKategAusFix(i).UnterKateg = New String(0) {}
                                        TempKategAusFix(i).DefWert = New Single(0) {}
                                    Else
                                        ReDim Preserve TempKategAusFix(i).UnterKateg(iii)
                                        ReDim Preserve TempKategAusFix(i).DefWert(iii)
                                    End If
                                    TempKategAusFix(i).UnterKateg(iii) = TempKategAusFix(Change).UnterKateg(iii)
                                    TempKategAusFix(i).DefWert(iii) = TempKategAusFix(Change).DefWert(iii)
                                Next

                                TempKategAusFix(Change).Name = Save.Name
                                For iii = 0 To UBound(Save.UnterKateg)
                                    If iii = 0 Then
                                        TempKategAusFix(Change).UnterKateg = New String(0) {}
                                        TempKategAusFix(Change).DefWert = New Single(0) {}
                                    Else
                                        ReDim Preserve TempKategAusFix(Change).UnterKateg(iii)
                                        ReDim Preserve TempKategAusFix(Change).DefWert(iii)
                                    End If
                                    TempKategAusFix(Change).UnterKateg(iii) = Save.UnterKateg(iii)
                                    TempKategAusFix(Change).DefWert(iii) = Save.DefWert(iii)
                                Next

                                ChangeOne = False
                            End If

                        Next
                    Next

                End If

            ElseIf rdbAusVar.Checked = True Then
                ' Same exchange sort as above, applied to TempKategAusVar.
                If UBound(TempKategAusVar) > 0 Then

                    For i = 0 To UBound(TempKategAusVar)
                        For ii = i + 1 To UBound(TempKategAusVar)

                            If SortUp = True Then
                                If StrComp(TempKategAusVar(i).Name, TempKategAusVar(ii).Name, CompareMethod.Text) > 0 Then
                                    ChangeOne = True
                                    Change = ii
                                End If
                            Else
                                If StrComp(TempKategAusVar(i).Name, TempKategAusVar(ii).Name, CompareMethod.Text) < 0 Then
                                    ChangeOne = True
                                    Change = ii
                                End If
                            End If

                            If ChangeOne = True Then

                                Save.Name = TempKategAusVar(i).Name
                                For iii = 0 To UBound(TempKategAusVar(i).UnterKateg)
                                    If iii = 0 Then
                                        Save.UnterKateg = New String(0) {}
                                        Save.DefWert = New Single(0) {}
                                    Else
                                        ReDim Preserve Save.UnterKateg(iii)
                                        ReDim Preserve Save.DefWert(iii)
                                    End If
                                    Save.UnterKateg(iii) = TempKategAusVar(i).UnterKateg(iii)
                                    Save.DefWert(iii) = TempKategAusVar(i).DefWert(iii)
                                Next

                                TempKategAusVar(i).Name = TempKategAusVar(Change).Name
                                For iii = 0 To UBound(TempKategAusVar(Change).UnterKateg)
                                    If iii = 0 Then
                                        TempKategAusVar(i).UnterKateg = New String(0) {}
                                        TempKategAusVar(i).DefWert = New Single(0) {}
                                    Else
                                        ReDim Preserve TempKategAusVar(i).UnterKateg(iii)
                                        ReDim Preserve TempKategAusVar(i).DefWert(iii)
                                    End If
                                    TempKategAusVar(i).UnterKateg(iii) = TempKategAusVar(Change).UnterKateg(iii)
                                    TempKategAusVar(i).DefWert(iii) = TempKategAusVar(Change).DefWert(iii)
                                Next

                                TempKategAusVar(Change).Name = Save.Name
                                For iii = 0 To UBound(Save.UnterKateg)
                                    If iii = 0 Then
                                        TempKategAusVar(Change).UnterKateg = New String(0) {}
                                        TempKategAusVar(Change).DefWert = New Single(0) {}
                                    Else
                                        ReDim Preserve TempKategAusVar(Change).UnterKateg(iii)
                                        ReDim Preserve TempKategAusVar(Change).DefWert(iii)
                                    End If
                                    TempKategAusVar(Change).UnterKateg(iii) = Save.UnterKateg(iii)
                                    TempKategAusVar(Change).DefWert(iii) = Save.DefWert(iii)
                                Next

                                ChangeOne = False
                            End If

                        Next
                    Next

                End If
            End If

            ' Redraws the category list and then the subcategory list from the reordered array.
            Call Show_Kateg()
            Call Show_UnterKat()
            ' Selects the first row after sorting, because the entry that was selected before may
            ' now sit at another position.
            lstKateg.SelectedIndex = 0
        End If

        ' A separate If, not an ElseIf. It is tested after the category block has redrawn the
        ' lists, so both sorts can run in one call when lstUntKat still has a selection.
        If lstUntKat.SelectedIndex > -1 Then
            If rdbEin.Checked = True Then

                Dim ArrIndex As Integer
                ' The returned index picks the category whose subcategories are sorted; a value of
                ' -1 skips the sort.
                ArrIndex = Get_Kateg_Von_UnterKateg(TempKategEin)
                If ArrIndex > -1 Then

                    ' Only slots 0 to UBound - 1 take part, so the last slot stays where it is;
                    ' UBound > 1 guarantees at least two sortable slots. Example: UBound 3 sorts
                    ' slots 0, 1 and 2 and leaves slot 3; UBound 1 leaves a single sortable slot,
                    ' so nothing is done.
                    If UBound(TempKategEin(ArrIndex).UnterKateg) > 1 Then

                        ' Same exchange sort as for the categories, but over the subcategory
                        ' names, with both loop bounds reduced by one.
                        For i = 0 To UBound(TempKategEin(ArrIndex).UnterKateg) - 1
                            For ii = i + 1 To UBound(TempKategEin(ArrIndex).UnterKateg) - 1

                                If SortUp = True Then
                                    If StrComp(TempKategEin(ArrIndex).UnterKateg(i), TempKategEin(ArrIndex).UnterKateg(ii), CompareMethod.Text) > 0 Then
                                        ChangeOne = True
                                        Change = ii
                                    End If
                                Else
                                    If StrComp(TempKategEin(ArrIndex).UnterKateg(i), TempKategEin(ArrIndex).UnterKateg(ii), CompareMethod.Text) < 0 Then
                                        ChangeOne = True
                                        Change = ii
                                    End If
                                End If

                                If ChangeOne = True Then
                                    ' Only one subcategory moves here, so Save's arrays are shrunk
                                    ' to one slot and used as a temporary. ReDim without Preserve
                                    ' drops anything left there by an earlier category swap. The
                                    ' DefWert value travels together with its name, so the default
                                    ' stays attached to the right subcategory.
                                    ReDim Save.UnterKateg(0), Save.DefWert(0)
                                    Save.UnterKateg(0) = TempKategEin(ArrIndex).UnterKateg(i)
                                    Save.DefWert(0) = TempKategEin(ArrIndex).DefWert(i)

                                    TempKategEin(ArrIndex).UnterKateg(i) = TempKategEin(ArrIndex).UnterKateg(ii)
                                    TempKategEin(ArrIndex).DefWert(i) = TempKategEin(ArrIndex).DefWert(ii)

                                    TempKategEin(ArrIndex).UnterKateg(ii) = Save.UnterKateg(0)
                                    TempKategEin(ArrIndex).DefWert(ii) = Save.DefWert(0)

                                    ' Cleared so that the next pair is swapped only on its own
                                    ' comparison result.
                                    ChangeOne = False
                                End If

                            Next
                        Next

                    End If

                End If

            ElseIf rdbAusFix.Checked = True Then

                ' Same subcategory sort as above, applied to the selected category in
                ' TempKategAusFix.
                Dim ArrIndex As Integer
                ArrIndex = Get_Kateg_Von_UnterKateg(TempKategAusFix)
                If ArrIndex > -1 Then

                    If UBound(TempKategAusFix(ArrIndex).UnterKateg) > 1 Then

                        For i = 0 To UBound(TempKategAusFix(ArrIndex).UnterKateg) - 1
                            For ii = i + 1 To UBound(TempKategAusFix(ArrIndex).UnterKateg) - 1

                                If SortUp = True Then
                                    If StrComp(TempKategAusFix(ArrIndex).UnterKateg(i), TempKategAusFix(ArrIndex).UnterKateg(ii), CompareMethod.Text) > 0 Then
                                        ChangeOne = True
                                        Change = ii
                                    End If
                                Else
                                    If StrComp(TempKategAusFix(ArrIndex).UnterKateg(i), TempKategAusFix(ArrIndex).UnterKateg(ii), CompareMethod.Text) < 0 Then
                                        ChangeOne = True
                                        Change = ii
                                    End If
                                End If

                                If ChangeOne = True Then
                                    ReDim Save.UnterKateg(0), Save.DefWert(0)
                                    Save.UnterKateg(0) = TempKategAusFix(ArrIndex).UnterKateg(i)
                                    Save.DefWert(0) = TempKategAusFix(ArrIndex).DefWert(i)

                                    TempKategAusFix(ArrIndex).UnterKateg(i) = TempKategAusFix(ArrIndex).UnterKateg(ii)
                                    TempKategAusFix(ArrIndex).DefWert(i) = TempKategAusFix(ArrIndex).DefWert(ii)

                                    TempKategAusFix(ArrIndex).UnterKateg(ii) = Save.UnterKateg(0)
                                    TempKategAusFix(ArrIndex).DefWert(ii) = Save.DefWert(0)

                                    ChangeOne = False
                                End If

                            Next
                        Next

                    End If

                End If

            ElseIf rdbAusVar.Checked = True Then

                ' Same subcategory sort as above, applied to the selected category in
                ' TempKategAusVar.
                Dim ArrIndex As Integer
                ArrIndex = Get_Kateg_Von_UnterKateg(TempKategAusVar)
                If ArrIndex > -1 Then

                    If UBound(TempKategAusVar(ArrIndex).UnterKateg) > 1 Then

                        For i = 0 To UBound(TempKategAusVar(ArrIndex).UnterKateg) - 1
                            For ii = i + 1 To UBound(TempKategAusVar(ArrIndex).UnterKateg) - 1

                                If SortUp = True Then
                                    If StrComp(TempKategAusVar(ArrIndex).UnterKateg(i), TempKategAusVar(ArrIndex).UnterKateg(ii), CompareMethod.Text) > 0 Then
                                        ChangeOne = True
                                        Change = ii
                                    End If
                                Else
                                    If StrComp(TempKategAusVar(ArrIndex).UnterKateg(i), TempKategAusVar(ArrIndex).UnterKateg(ii), CompareMethod.Text) < 0 Then
                                        ChangeOne = True
                                        Change = ii
                                    End If
                                End If

                                If ChangeOne = True Then
                                    ReDim Save.UnterKateg(0), Save.DefWert(0)
                                    Save.UnterKateg(0) = TempKategAusVar(ArrIndex).UnterKateg(i)
                                    Save.DefWert(0) = TempKategAusVar(ArrIndex).DefWert(i)

                                    TempKategAusVar(ArrIndex).UnterKateg(i) = TempKategAusVar(ArrIndex).UnterKateg(ii)
                                    TempKategAusVar(ArrIndex).DefWert(i) = TempKategAusVar(ArrIndex).DefWert(ii)

                                    TempKategAusVar(ArrIndex).UnterKateg(ii) = Save.UnterKateg(0)
                                    TempKategAusVar(ArrIndex).DefWert(ii) = Save.DefWert(0)

                                    ChangeOne = False
                                End If

                            Next
                        Next

                    End If
                End If
            End If

            ' Only the subcategory list needs redrawing, because this block leaves the category
            ' order unchanged. Row 0 is then selected.
            Call Show_UnterKat()
            lstUntKat.SelectedIndex = 0
        End If

    End Sub

#End Region

#Region "allgemeine Methoden"

    ''' <summary>
    ''' Writes every visible caption of the form from StandardEinstellungen.Sprache, so the controls
    ''' must exist before it runs. Four tab pages are required, because TabPages(3) is addressed
    ''' directly. Captions change only when this method runs, so a later change of the language
    ''' setting shows only after another call.
    ''' </summary>
    Private Sub Sprache_Einstellen_Optionen()
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Me.Text = "Optionen"
                Me.tabOptionen.TabPages(0).Text = "Kategorien"
                Me.tabOptionen.TabPages(1).Text = "Währungen"
                Me.tabOptionen.TabPages(2).Text = "Allgemein"
                Me.tabOptionen.TabPages(3).Text = "Punktekonten"
                Me.cmdZurueck.Text = "Zurücksetzen"
                Me.cmdAbbrechen.Text = "Abbrechen"
                Me.grpKateg.Text = "Kategorien hinzufügen / entfernen"
                Me.rdbEin.Text = "Einnahmen"
                Me.rdbAusFix.Text = "Fixe Ausgaben"
                Me.rdbAusVar.Text = "Variable Ausgaben"
                Me.lblKateg.Text = "Kategorien"
                Me.lblUnterKateg.Text = "Unterkategorien"
                Me.lblNeueKateg.Text = "Neue Kategorie"
                Me.cmdKatHinzfg.Text = "Hinzufügen"
                Me.cmdKatEntf.Text = "Entfernen"
                Me.lblStdWaehr.Text = "Standardwährung"
                Me.grpWaehr.Text = "Währungen hinzufügen / entfernen"
                Me.lblNameWaehr.Text = "Name (Kurzzeichen)"
                Me.lblFaktWaehr.Text = "Umrechnungsfaktor"
                Me.cmdWaehrHinzfg.Text = "Hinzufügen"
                Me.cmdWaehrEntf.Text = "Entfernen"
                Me.lnkKurse.Text = "aktuelle Umrechnungskurse aus dem Internet (www.google.de)"
                Me.lblSprache.Text = "Sprache"
                Me.chkDefSpeichern.Text = "Default-Werte für Einnahmen und fixe Ausgaben speichern"
                Me.cmdPunkteHinzufuegen.Text = "Hinzufügen"
                Me.cmdPunkteEntfernen.Text = "Entfernen"
                Me.lnkPunkteInfo.Text = "Informationen zu aktuellen Punktekonten aus dem Internet (www.google.de)"

            ' English captions for the same controls, in the same order as the German branch.
            Case "English"
                Me.Text = "Options"
                Me.tabOptionen.TabPages(0).Text = "Categories"
                Me.tabOptionen.TabPages(1).Text = "Currencies"
                Me.tabOptionen.TabPages(2).Text = "General"
                Me.tabOptionen.TabPages(3).Text = "Bonus accounts"
                Me.cmdZurueck.Text = "Reset"
                Me.cmdAbbrechen.Text = "Cancel"
                Me.grpKateg.Text = "Add / remove categories"
                Me.rdbEin.Text = "Income"
                Me.rdbAusFix.Text = "Fix expenses"
                Me.rdbAusVar.Text = "Variable expenses"
                Me.lblKateg.Text = "Categories"
                Me.lblUnterKateg.Text = "Sub categories"
                Me.lblNeueKateg.Text = "New categorie"
                Me.cmdKatHinzfg.Text = "Add"
                Me.cmdKatEntf.Text = "Remove"
                Me.lblStdWaehr.Text = "Standard currency"
                Me.grpWaehr.Text = "Add / remove currencies"
                Me.lblNameWaehr.Text = "Name (Abbreviation)"
                Me.lblFaktWaehr.Text = "Exchange Faktor"
                Me.cmdWaehrHinzfg.Text = "Add"
                Me.cmdWaehrEntf.Text = "Remove"
                Me.lnkKurse.Text = "current exchange rates from the internet (www.google.de)"
                Me.lblSprache.Text = "Language"
                Me.chkDefSpeichern.Text = "Save default-values for income and fix expenses"
                Me.cmdPunkteHinzufuegen.Text = "Add"
                Me.cmdPunkteEntfernen.Text = "Remove"
                Me.lnkPunkteInfo.Text = "Information on bonus programs (www.google.de)"

            ' Any other value, including an unknown or empty language setting, gets the German
            ' captions, except that cmdAbbrechen is labelled "Cancel".
            Case Else
                Me.Text = "Optionen"
                Me.tabOptionen.TabPages(0).Text = "Kategorien"
                Me.tabOptionen.TabPages(1).Text = "Währungen"
                Me.tabOptionen.TabPages(2).Text = "Allgemein"
                Me.tabOptionen.TabPages(3).Text = "Punktekonten"
                Me.cmdZurueck.Text = "Zurücksetzen"
                Me.cmdAbbrechen.Text = "Cancel"
                Me.grpKateg.Text = "Kategorien hinzufügen / entfernen"
                Me.rdbEin.Text = "Einnahmen"
                Me.rdbAusFix.Text = "Fixe Ausgaben"
                Me.rdbAusVar.Text = "Variable Ausgaben"
                Me.lblKateg.Text = "Kategorien"
                Me.lblUnterKateg.Text = "Unterkategorien"
                Me.lblNeueKateg.Text = "Neue Kategorie"
                Me.cmdKatHinzfg.Text = "Hinzufügen"
                Me.cmdKatEntf.Text = "Entfernen"
                Me.lblStdWaehr.Text = "Standardwährung"
                Me.grpWaehr.Text = "Währungen hinzufügen / entfernen"
                Me.lblNameWaehr.Text = "Name (Kurzzeichen)"
                Me.lblFaktWaehr.Text = "Umrechnungsfaktor"
                Me.cmdWaehrHinzfg.Text = "Hinzufügen"
                Me.cmdWaehrEntf.Text = "Entfernen"
                Me.lnkKurse.Text = "aktuelle Umrechnungskurse aus dem Internet (www.google.de)"
                Me.lblSprache.Text = "Sprache"
                Me.chkDefSpeichern.Text = "Default-Werte für Einnahmen und fixe Ausgaben speichern"
                Me.cmdPunkteHinzufuegen.Text = "Hinzufügen"
                Me.cmdPunkteEntfernen.Text = "Entfernen"
                Me.lnkPunkteInfo.Text = "Informationen zu aktuellen Punktekonten aus dem Internet (www.google.de)"
        End Select
    End Sub

#End Region

End Class
