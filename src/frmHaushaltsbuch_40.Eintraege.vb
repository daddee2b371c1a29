' Handles booking entry on the household-book form. Hinzufuegen turns the amount, category and
' date fields into a new row of the income, fixed-expense or variable-expense table, or overwrites
' a points account, then refreshes the sums and the yearly overview. Entfernen deletes the rows
' selected in a grid after a confirmation, matching them back to the table by their values. The
' Output_ routines refill the category and subcategory combo boxes from KategEin, KategAusFix and
' KategAusVar, and the currency labels from StandardEinstellungen. Output_Unterkat reads the
' selected indexes of the category combos, so those must be filled and selected first.
Partial Public Class frmHaushaltsbuch_40

#Region "Sub-Routinen"

    ''' <summary>
    ''' Recomputes the surplus as income total minus expense total, two decimals, red when negative:
    ''' income 1200.00 and expenses 1350.50 give -150.50 in red. Only a change of the expense total
    ''' label triggers this handler.
    ''' </summary>
    Private Sub lblGesAus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGesAus.TextChanged
        ' If either total is still empty, the surplus label keeps its previous text and colour.
        If Not lblGesEin.Text = "" And Not lblGesAus.Text = "" Then
            ' Either total showing the German or English error text turns the surplus into
            ' "Fehler" instead of parsing it.
            If lblGesEin.Text = "Fehler" Or lblGesEin.Text = "Error" Or lblGesAus.Text = "Fehler" Or lblGesAus.Text = "Error" Then
                lblGesUebersch.Text = "Fehler"
            Else
                lblGesUebersch.Text = Format((CSng(lblGesEin.Text) - CSng(lblGesAus.Text)), "0.00")
                ' The formatted text is parsed again, so a surplus that rounds to 0.00 stays
                ' black.
                If CSng(lblGesUebersch.Text) < 0 Then
                    lblGesUebersch.ForeColor = Color.Red
                Else
                    lblGesUebersch.ForeColor = Color.Black
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' EinAus selects the branch: "Einnahmen", "Ausgaben" or "Punkte"; any other value, or an empty
    ''' amount field, adds nothing but still refreshes the yearly overview at the end.
    ''' </summary>
    Private Sub Hinzufuegen(ByVal EinAus As String)
        Dim Zeile As DataRow
        If EinAus = "Einnahmen" And Not txtEinBetrag.Text = "" Then
            ' A zero amount only clears the field, and the early exit also skips the yearly
            ' overview refresh.
            If CSng(txtEinBetrag.Text) = 0 Then
                txtEinBetrag.Text = ""
                Exit Sub
            End If
            If Not IsNothing(KategEin) Then
                ' Remembers the amount as the category's default: slot 0 when no subcategory is
                ' selected, otherwise the slot of the selected subcategory index, so subcategory 0
                ' and "no subcategory" share slot 0.
                If cmbEinKat.SelectedIndex >= 0 And cmbEinUntKat.SelectedIndex < 0 Then
                    KategEin(cmbEinKat.SelectedIndex).DefWert(0) = CSng(txtEinBetrag.Text)
                ElseIf cmbEinKat.SelectedIndex >= 0 And cmbEinUntKat.SelectedIndex >= 0 Then
                    KategEin(cmbEinKat.SelectedIndex).DefWert(cmbEinUntKat.SelectedIndex) = CSng(txtEinBetrag.Text)
                End If
            End If
            ' Switches to the income tab so the new row is visible.
            tabTabelle.SelectedIndex = 0
            Zeile = TabelleEinnahmen.NewRow
            Zeile.Item("Kategorie") = cmbEinKat.Text
            Zeile.Item("Unterkategorie") = cmbEinUntKat.Text
            Zeile.Item("Datum") = dtpDatum.Value.Date
            ' The amount is stored as formatted text, e.g. an input of 7 becomes 7.00 with the
            ' current culture's decimal separator.
            Zeile.Item("Betrag") = Format(CSng(txtEinBetrag.Text), "0.00")
            ' Each row is stamped with the default currency at entry time, so a later currency
            ' change leaves existing rows unchanged.
            Zeile.Item("Waehrung") = StandardEinstellungen.StWaehrung.Name
            ' The grid is unbound while the row is added: Mono's read-only DataGrid loses its rows when
            ' a row added to its bound list moves the current position.
            grdEin.DataSource = Nothing
            TabelleEinnahmen.Rows.Add(Zeile)
            grdEin.DataSource = ViewTabEinnahmen
            grdEin.Refresh()
            txtEinBetrag.Text = ""
            ' A sum of -1 in any of the three totals stops all sum upkeep here, and the exit also
            ' skips the focus and the yearly overview refresh.
            If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then Exit Sub
            ' GesamtSumme receives the table and SummeEinnahmen; the label then shows that field,
            ' and the subtotal label is reset to 0.00.
            GesamtSumme(TabelleEinnahmen, SummeEinnahmen)
            lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
            lblTabEinZwischenSumme.Text = "0.00"
            txtEinBetrag.Focus()
        ElseIf EinAus = "Ausgaben" And Not txtAusBetrag.Text = "" Then
            If CSng(txtAusBetrag.Text) = 0 Then
                txtAusBetrag.Text = ""
                Exit Sub
            End If
            ' Only fixed expenses record a default amount per category; the variable branch below
            ' does not touch KategAusVar.
            If rdbAusFix.Checked Then
                If Not IsNothing(KategAusFix) Then
                    If cmbAusKat.SelectedIndex >= 0 And cmbAusUntKat.SelectedIndex < 0 Then
                        KategAusFix(cmbAusKat.SelectedIndex).DefWert(0) = CSng(txtAusBetrag.Text)
                    ElseIf cmbAusKat.SelectedIndex >= 0 And cmbAusUntKat.SelectedIndex >= 0 Then
                        KategAusFix(cmbAusKat.SelectedIndex).DefWert(cmbAusUntKat.SelectedIndex) = CSng(txtAusBetrag.Text)
                    End If
                End If
                tabTabelle.SelectedIndex = 1
                Zeile = TabelleAusgabenFix.NewRow
                Zeile.Item("Kategorie") = cmbAusKat.Text
                Zeile.Item("Unterkategorie") = cmbAusUntKat.Text
                Zeile.Item("Datum") = dtpDatum.Value.Date
                Zeile.Item("Betrag") = Format(CSng(txtAusBetrag.Text), "0.00")
                Zeile.Item("Waehrung") = StandardEinstellungen.StWaehrung.Name
                grdAusFix.DataSource = Nothing
                TabelleAusgabenFix.Rows.Add(Zeile)
                grdAusFix.DataSource = ViewTabAusgabenFix
                grdAusFix.Refresh()
                txtAusBetrag.Text = ""
                If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then Exit Sub
                GesamtSumme(TabelleAusgabenFix, SummeAusgabenFix)
                lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
                lblTabAusFixZwischenSumme.Text = "0.00"
            ElseIf rdbAusVar.Checked Then
                tabTabelle.SelectedIndex = 2
                Zeile = TabelleAusgabenVar.NewRow
                Zeile.Item("Kategorie") = cmbAusKat.Text
                Zeile.Item("Unterkategorie") = cmbAusUntKat.Text
                Zeile.Item("Datum") = dtpDatum.Value.Date
                Zeile.Item("Betrag") = Format(CSng(txtAusBetrag.Text), "0.00")
                Zeile.Item("Waehrung") = StandardEinstellungen.StWaehrung.Name
                grdAusVar.DataSource = Nothing
                TabelleAusgabenVar.Rows.Add(Zeile)
                grdAusVar.DataSource = ViewTabAusgabenVar
                grdAusVar.Refresh()
                txtAusBetrag.Text = ""
                If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then Exit Sub
                GesamtSumme(TabelleAusgabenVar, SummeAusgabenVar)
                lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")
                lblTabAusVarZwischenSumme.Text = "0.00"
            End If
            txtAusBetrag.Focus()
        ElseIf EinAus = "Punkte" And Not txtPunkte.Text = "" And Not lblPunktekontoName.Text = "" Then
            Dim i As Integer
            ' Finds the first account whose name equals the label and replaces its points with the
            ' entered value; if no name matches, nothing changes.
            For i = 0 To TabellePunkteKonten.Rows.Count - 1
                Zeile = TabellePunkteKonten.Rows(i)
                If Zeile.Item("Name") = lblPunktekontoName.Text Then
                    Zeile.Item("Punkte") = CSng(txtPunkte.Text)
                    Exit For
                End If
            Next
            grdPunkteKonten.Refresh()
            txtPunkte.Text = ""
            txtPunkte.Focus()
        End If
        JahresUebersicht_Aktualisieren()
    End Sub

    ''' <summary>
    ''' Selected grid rows are copied into detached rows built with NewRow, then each copy deletes
    ''' one table row with the same five values. Matching by value rather than by index keeps this
    ''' correct when the grid's view orders rows differently from the table.
    ''' </summary>
    Private Sub Entfernen(ByRef Tabelle As DataTable, ByVal Grid As DataGrid)
        Dim Loeschen() As DataRow = Nothing
        Dim i, j As Integer
        Dim Zeile As DataRow
        For i = 0 To Tabelle.Rows.Count - 1
            ' Grid row i is read by cell position: columns 0 to 4 must stay Kategorie,
            ' Unterkategorie, Datum, Betrag and Waehrung in that order.
            If Grid.IsSelected(i) = True Then
                If IsNothing(Loeschen) Then
                    ReDim Loeschen(0)
                Else
                    ReDim Preserve Loeschen(UBound(Loeschen) + 1)
                End If
                Loeschen(UBound(Loeschen)) = Tabelle.NewRow
                Loeschen(UBound(Loeschen)).Item("Kategorie") = Grid.Item(i, 0)
                Loeschen(UBound(Loeschen)).Item("Unterkategorie") = Grid.Item(i, 1)
                Loeschen(UBound(Loeschen)).Item("Datum") = Grid.Item(i, 2)
                Loeschen(UBound(Loeschen)).Item("Betrag") = Grid.Item(i, 3)
                Loeschen(UBound(Loeschen)).Item("Waehrung") = Grid.Item(i, 4)
            End If
        Next

        If Not IsNothing(Loeschen) Then
            Dim Meldung As String
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    Meldung = "Möchten Sie die selektierten Daten wirklich löschen?"
                Case "English"
                    Meldung = "Do you really want to delete the selected items?"
                Case Else
                    Meldung = "Möchten Sie die selektierten Daten wirklich löschen?"
            End Select
            ' Answering No clears the selection and leaves without the final Refresh.
            If MsgBox(Meldung, MsgBoxStyle.YesNo, MsgTitle) = MsgBoxResult.No Then
                For i = 0 To Tabelle.Rows.Count - 1
                    Grid.UnSelect(i)
                Next
                Exit Sub
            End If
            ' After Yes too the selection is cleared, and the grid is unbound while the rows are
            ' removed: Mono's DataGrid keeps the selection and current cell of a removed row.
            For i = 0 To Tabelle.Rows.Count - 1
                Grid.UnSelect(i)
            Next
            ' The current source is saved so the same view object is bound again after removal.
            Dim Quelle As Object = Grid.DataSource
            Grid.DataSource = Nothing
            For i = 0 To UBound(Loeschen)
                For j = 0 To Tabelle.Rows.Count - 1
                    ' All five fields must match; with several identical rows, the first equal one
                    ' in the table is removed.
                    If Loeschen(i).Item("Kategorie") = Tabelle.Rows(j).Item("Kategorie") And _
                    Loeschen(i).Item("Unterkategorie") = Tabelle.Rows(j).Item("Unterkategorie") And _
                    Loeschen(i).Item("Datum") = Tabelle.Rows(j).Item("Datum") And _
                    Loeschen(i).Item("Betrag") = Tabelle.Rows(j).Item("Betrag") And _
                    Loeschen(i).Item("Waehrung") = Tabelle.Rows(j).Item("Waehrung") Then
                        Zeile = Tabelle.Rows(j)
                        Tabelle.Rows.Remove(Zeile)
                        ' Each copy removes at most one row, so identical entries disappear only
                        ' as often as they were selected.
                        Exit For
                    End If
                Next
            Next
            Grid.DataSource = Quelle
        End If
        ' Also runs when nothing was selected, in which case no dialog is shown.
        Grid.Refresh()
    End Sub

    ''' <summary>
    ''' Rebuilds the income category list from KategEin and shows the first name; with KategEin
    ''' Nothing the combo stays empty.
    ''' </summary>
    Private Sub Output_KatEin()
        Dim i As Integer
        cmbEinKat.Items.Clear()
        cmbEinKat.Text = ""
        If Not IsNothing(KategEin) Then
            For i = 0 To UBound(KategEin)
                cmbEinKat.Items.Add(KategEin(i).Name)
            Next
            ' Relies on KategEin holding at least one category whenever it is not Nothing.
            cmbEinKat.Text = CStr(cmbEinKat.Items(0))
        End If
    End Sub

    ''' <summary>
    ''' The fixed/variable radio button decides which category array fills the shared expense combo;
    ''' if the chosen array is Nothing, the combo stays empty.
    ''' </summary>
    Private Sub Output_KatAus()
        Dim i As Integer
        cmbAusKat.Items.Clear()
        cmbAusKat.Text = ""
        If rdbAusFix.Checked And Not IsNothing(KategAusFix) Then
            For i = 0 To UBound(KategAusFix)
                cmbAusKat.Items.Add(KategAusFix(i).Name)
            Next
            cmbAusKat.Text = CStr(cmbAusKat.Items(0))
        ElseIf rdbAusVar.Checked And Not IsNothing(KategAusVar) Then
            For i = 0 To UBound(KategAusVar)
                cmbAusKat.Items.Add(KategAusVar(i).Name)
            Next
            cmbAusKat.Text = CStr(cmbAusKat.Items(0))
        End If
    End Sub

    ''' <summary>
    ''' Both income and expense subcategory combos are rebuilt on every call, each from the category
    ''' at the selected index of its category combo.
    ''' </summary>
    Private Sub Output_Unterkat()
        Dim ItemNum As Integer
        Dim Item As String
        cmbEinUntKat.Items.Clear()
        cmbEinUntKat.Text = ""
        If Not IsNothing(KategEin) And cmbEinKat.SelectedIndex > -1 Then
            ItemNum = cmbEinKat.SelectedIndex
            Item = KategEin(ItemNum).UnterKateg(0)
            Dim i As Integer = 0
            ' UnterKateg is terminated by the entry "break": {"Rent","Power","break"} yields two
            ' items, so every subcategory array must contain that marker.
            While Not Item = "break"
                cmbEinUntKat.Items.Add(Item)
                i = i + 1
                Item = KategEin(ItemNum).UnterKateg(i)
            End While
            If cmbEinUntKat.Items.Count > 0 Then
                cmbEinUntKat.Text = CStr(cmbEinUntKat.Items(0))
            End If
        End If

        cmbAusUntKat.Items.Clear()
        cmbAusUntKat.Text = ""
        ' The expense side follows the same radio-button choice as Output_KatAus, so both must be
        ' called under the same selection.
        If rdbAusFix.Checked And Not IsNothing(KategAusFix) And cmbAusKat.SelectedIndex > -1 Then
            ItemNum = cmbAusKat.SelectedIndex
            Item = KategAusFix(ItemNum).UnterKateg(0)
            Dim i As Integer = 0
            While Not Item = "break"
                cmbAusUntKat.Items.Add(Item)
                i = i + 1
                Item = KategAusFix(ItemNum).UnterKateg(i)
            End While
            If cmbAusUntKat.Items.Count > 0 Then
                cmbAusUntKat.Text = CStr(cmbAusUntKat.Items(0))
            End If
        ElseIf rdbAusVar.Checked And Not IsNothing(KategAusVar) And cmbAusKat.SelectedIndex > -1 Then
            ItemNum = cmbAusKat.SelectedIndex
            Item = KategAusVar(ItemNum).UnterKateg(0)
            Dim i As Integer = 0
            While Not Item = "break"
                cmbAusUntKat.Items.Add(Item)
                i = i + 1
                Item = KategAusVar(ItemNum).UnterKateg(i)
            End While
            If cmbAusUntKat.Items.Count > 0 Then
                cmbAusUntKat.Text = CStr(cmbAusUntKat.Items(0))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the default currency name into all eleven currency labels; call it again after that
    ''' setting changes, because the labels do not follow it themselves.
    ''' </summary>
    Private Sub Output_StandWaehr()
        lblEinWaehr.Text = StandardEinstellungen.StWaehrung.Name
        lblAusWaehr.Text = StandardEinstellungen.StWaehrung.Name
        lblGesWaehr1.Text = StandardEinstellungen.StWaehrung.Name
        lblGesWaehr2.Text = StandardEinstellungen.StWaehrung.Name
        lblGesWaehr3.Text = StandardEinstellungen.StWaehrung.Name
        lblTabEinWaehr1.Text = StandardEinstellungen.StWaehrung.Name
        lblTabEinWaehr2.Text = StandardEinstellungen.StWaehrung.Name
        lblTabAusFixWaehr1.Text = StandardEinstellungen.StWaehrung.Name
        lblTabAusFixWaehr2.Text = StandardEinstellungen.StWaehrung.Name
        lblTabAusVarWaehr1.Text = StandardEinstellungen.StWaehrung.Name
        lblTabAusVarWaehr2.Text = StandardEinstellungen.StWaehrung.Name
    End Sub

#End Region

End Class
