Partial Public Class frmOptionen

    Friend WithEvents cmbWaehrStdWaehr As System.Windows.Forms.ComboBox
    Friend WithEvents txtWaehrName As System.Windows.Forms.TextBox
    Friend WithEvents txtWaehrFaktor As System.Windows.Forms.TextBox
    Friend WithEvents lblWaehrFaktor As System.Windows.Forms.Label
    Friend WithEvents lstWaehrWaehr As System.Windows.Forms.ListBox
    Friend WithEvents lstPunkteKonten As System.Windows.Forms.ListBox
    Friend WithEvents txtPunkteLink As System.Windows.Forms.TextBox
    Friend WithEvents txtPunkteName As System.Windows.Forms.TextBox

#Region "Kategorien"
    'Kategorienliste, Navigation
    Private Sub cmdKatAb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKatAb.Click
        Dim TempUnterKat As Kateg
        If lstKateg.SelectedIndex > -1 Then
            Dim obj1, obj2, obj3, objueberein As Integer
            objueberein = lstKateg.SelectedIndex
            ' Only an entry above the last can move down. With 4 categories, indices 0 to 2
            ' qualify.
            If lstKateg.Items.Count > 1 And objueberein <= lstKateg.Items.Count - 2 Then
                If rdbEin.Checked Then
                    TempUnterKat.Name = TempKategEin(objueberein).Name
                    ' Swap the selected category with the one below in three passes: selected into
                    ' TempUnterKat, next into selected, TempUnterKat into next. The whole
                    ' subcategory array is copied, including its "break" entry.
                    For obj1 = 0 To UBound(TempKategEin(objueberein).UnterKateg)
                        If obj1 = 0 Then
                            ' ReDim without Preserve at step 0 discards the target's old entries,
                            ' so the target ends with the source's length. For example, a target
                            ' of 5 entries given a source of 3 ends with 3. DefWert is sized by
                            ' the UnterKateg bound, so each DefWert must be at least as long as
                            ' its UnterKateg.
                            ReDim TempUnterKat.UnterKateg(0)
                            ReDim TempUnterKat.DefWert(0)
                        Else
                            ReDim Preserve TempUnterKat.UnterKateg(obj1)
                            ReDim Preserve TempUnterKat.DefWert(obj1)
                        End If
                        TempUnterKat.UnterKateg(obj1) = TempKategEin(objueberein).UnterKateg(obj1)
                        TempUnterKat.DefWert(obj1) = TempKategEin(objueberein).DefWert(obj1)
                    Next obj1

                    TempKategEin(objueberein).Name = TempKategEin(objueberein + 1).Name

                    For obj2 = 0 To UBound(TempKategEin(objueberein + 1).UnterKateg)
                        If obj2 = 0 Then
                            ReDim TempKategEin(objueberein).UnterKateg(0)
                            ReDim TempKategEin(objueberein).DefWert(0)
                        Else
                            ReDim Preserve TempKategEin(objueberein).UnterKateg(obj2)
                            ReDim Preserve TempKategEin(objueberein).DefWert(obj2)
                        End If
                        TempKategEin(objueberein).UnterKateg(obj2) = TempKategEin(objueberein + 1).UnterKateg(obj2)
                        TempKategEin(objueberein).DefWert(obj2) = TempKategEin(objueberein + 1).DefWert(obj2)
                    Next obj2

                    TempKategEin(objueberein + 1).Name = TempUnterKat.Name
                    For obj3 = 0 To UBound(TempUnterKat.UnterKateg)
                        If obj3 = 0 Then
                            ReDim TempKategEin(objueberein + 1).UnterKateg(0)
                            ReDim TempKategEin(objueberein + 1).DefWert(0)
                        Else
                            ReDim Preserve TempKategEin(objueberein + 1).UnterKateg(obj3)
                            ReDim Preserve TempKategEin(objueberein + 1).DefWert(obj3)
                        End If
                        TempKategEin(objueberein + 1).UnterKateg(obj3) = TempUnterKat.UnterKateg(obj3)
                        TempKategEin(objueberein + 1).DefWert(obj3) = TempUnterKat.DefWert(obj3)
                    Next obj3

                ElseIf rdbAusFix.Checked Then
                    TempUnterKat.Name = TempKategAusFix(objueberein).Name
                    For obj1 = 0 To UBound(TempKategAusFix(objueberein).UnterKateg)
                        If obj1 = 0 Then
                            ReDim TempUnterKat.UnterKateg(0)
                            ReDim TempUnterKat.DefWert(0)
                        Else
                            ReDim Preserve TempUnterKat.UnterKateg(obj1)
                            ReDim Preserve TempUnterKat.DefWert(obj1)
                        End If
                        TempUnterKat.UnterKateg(obj1) = TempKategAusFix(objueberein).UnterKateg(obj1)
                        TempUnterKat.DefWert(obj1) = TempKategAusFix(objueberein).DefWert(obj1)
                    Next obj1

                    TempKategAusFix(objueberein).Name = TempKategAusFix(objueberein + 1).Name

                    For obj2 = 0 To UBound(TempKategAusFix(objueberein + 1).UnterKateg)
                        If obj2 = 0 Then
                            ReDim TempKategAusFix(objueberein).UnterKateg(0)
                            ReDim TempKategAusFix(objueberein).DefWert(0)
                        Else
                            ReDim Preserve TempKategAusFix(objueberein).UnterKateg(obj2)
                            ReDim Preserve TempKategAusFix(objueberein).DefWert(obj2)
                        End If
                        TempKategAusFix(objueberein).UnterKateg(obj2) = TempKategAusFix(objueberein + 1).UnterKateg(obj2)
                        TempKategAusFix(objueberein).DefWert(obj2) = TempKategAusFix(objueberein + 1).DefWert(obj2)
                    Next obj2

                    TempKategAusFix(objueberein + 1).Name = TempUnterKat.Name
                    For obj3 = 0 To UBound(TempUnterKat.UnterKateg)
                        If obj3 = 0 Then
                            ReDim TempKategAusFix(objueberein + 1).UnterKateg(0)
                            ReDim TempKategAusFix(objueberein + 1).DefWert(0)
                        Else
                            ReDim Preserve TempKategAusFix(objueberein + 1).UnterKateg(obj3)
                            ReDim Preserve TempKategAusFix(objueberein + 1).DefWert(obj3)
                        End If
                        TempKategAusFix(objueberein + 1).UnterKateg(obj3) = TempUnterKat.UnterKateg(obj3)
                        TempKategAusFix(objueberein + 1).DefWert(obj3) = TempUnterKat.DefWert(obj3)
                    Next obj3

                ElseIf rdbAusVar.Checked Then
                    TempUnterKat.Name = TempKategAusVar(objueberein).Name
                    For obj1 = 0 To UBound(TempKategAusVar(objueberein).UnterKateg)
                        If obj1 = 0 Then
                            ReDim TempUnterKat.UnterKateg(0)
                            ReDim TempUnterKat.DefWert(0)
                        Else
                            ReDim Preserve TempUnterKat.UnterKateg(obj1)
                            ReDim Preserve TempUnterKat.DefWert(obj1)
                        End If
                        TempUnterKat.UnterKateg(obj1) = TempKategAusVar(objueberein).UnterKateg(obj1)
                        TempUnterKat.DefWert(obj1) = TempKategAusVar(objueberein).DefWert(obj1)
                    Next obj1

                    TempKategAusVar(objueberein).Name = TempKategAusVar(objueberein + 1).Name

                    For obj2 = 0 To UBound(TempKategAusVar(objueberein + 1).UnterKateg)
                        If obj2 = 0 Then
                            ReDim TempKategAusVar(objueberein).UnterKateg(0)
                            ReDim TempKategAusVar(objueberein).DefWert(0)
                        Else
                            ReDim Preserve TempKategAusVar(objueberein).UnterKateg(obj2)
                            ReDim Preserve TempKategAusVar(objueberein).DefWert(obj2)
                        End If
                        TempKategAusVar(objueberein).UnterKateg(obj2) = TempKategAusVar(objueberein + 1).UnterKateg(obj2)
                        TempKategAusVar(objueberein).DefWert(obj2) = TempKategAusVar(objueberein + 1).DefWert(obj2)
                    Next obj2

                    TempKategAusVar(objueberein + 1).Name = TempUnterKat.Name
                    For obj3 = 0 To UBound(TempUnterKat.UnterKateg)
                        If obj3 = 0 Then
                            ReDim TempKategAusVar(objueberein + 1).UnterKateg(0)
                            ReDim TempKategAusVar(objueberein + 1).DefWert(0)
                        Else
                            ReDim Preserve TempKategAusVar(objueberein + 1).UnterKateg(obj3)
                            ReDim Preserve TempKategAusVar(objueberein + 1).DefWert(obj3)
                        End If
                        TempKategAusVar(objueberein + 1).UnterKateg(obj3) = TempUnterKat.UnterKateg(obj3)
                        TempKategAusVar(objueberein + 1).DefWert(obj3) = TempUnterKat.DefWert(obj3)
                    Next obj3
                End If
                ' Show_Kateg resets the selection to the first entry, so the moved category is
                ' selected again at its new position afterwards.
                Show_Kateg()
                Show_UnterKat()
                lstKateg.SelectedIndex = objueberein + 1
            End If
        End If
        ' This runs after the category step. If a category moved, Show_UnterKat above has cleared
        ' lstUntKat, and clearing the items drops its selection.
        If lstUntKat.SelectedIndex > -1 Then
            Dim ArrIndex, objueberein As Integer
            objueberein = lstUntKat.SelectedIndex
            If lstUntKat.Items.Count > 1 And objueberein <= lstUntKat.Items.Count - 2 Then
                If rdbEin.Checked Then
                    ' Swapping happens only when Get_Kateg_Von_UnterKateg returns an index above
                    ' -1. Otherwise the arrays and the list stay unchanged.
                    ArrIndex = Get_Kateg_Von_UnterKateg(TempKategEin)
                    If ArrIndex > -1 Then
                        ReDim TempUnterKat.UnterKateg(0)
                        ReDim TempUnterKat.DefWert(0)

                        TempUnterKat.UnterKateg(0) = TempKategEin(ArrIndex).UnterKateg(objueberein)
                        TempUnterKat.DefWert(0) = TempKategEin(ArrIndex).DefWert(objueberein)
                        ' Only this one entry and its default value trade places with the next.
                        ' The "break" entry sits after the last listed subcategory, so it never
                        ' moves, because objueberein + 1 is at most the last listed index.
                        TempKategEin(ArrIndex).UnterKateg(objueberein) = TempKategEin(ArrIndex).UnterKateg(objueberein + 1)
                        TempKategEin(ArrIndex).DefWert(objueberein) = TempKategEin(ArrIndex).DefWert(objueberein + 1)
                        TempKategEin(ArrIndex).UnterKateg(objueberein + 1) = TempUnterKat.UnterKateg(0)
                        TempKategEin(ArrIndex).DefWert(objueberein + 1) = TempUnterKat.DefWert(0)
                    End If
                ElseIf rdbAusFix.Checked Then
                    ArrIndex = Get_Kateg_Von_UnterKateg(TempKategAusFix)
                    If ArrIndex > -1 Then
                        ReDim TempUnterKat.UnterKateg(0)
                        ReDim TempUnterKat.DefWert(0)

                        TempUnterKat.UnterKateg(0) = TempKategAusFix(ArrIndex).UnterKateg(objueberein)
                        TempUnterKat.DefWert(0) = TempKategAusFix(ArrIndex).DefWert(objueberein)
                        TempKategAusFix(ArrIndex).UnterKateg(objueberein) = TempKategAusFix(ArrIndex).UnterKateg(objueberein + 1)
                        TempKategAusFix(ArrIndex).DefWert(objueberein) = TempKategAusFix(ArrIndex).DefWert(objueberein + 1)
                        TempKategAusFix(ArrIndex).UnterKateg(objueberein + 1) = TempUnterKat.UnterKateg(0)
                        TempKategAusFix(ArrIndex).DefWert(objueberein + 1) = TempUnterKat.DefWert(0)
                    End If
                ElseIf rdbAusVar.Checked Then
                    ArrIndex = Get_Kateg_Von_UnterKateg(TempKategAusVar)
                    If ArrIndex > -1 Then
                        ReDim TempUnterKat.UnterKateg(0)
                        ReDim TempUnterKat.DefWert(0)

                        TempUnterKat.UnterKateg(0) = TempKategAusVar(ArrIndex).UnterKateg(objueberein)
                        TempUnterKat.DefWert(0) = TempKategAusVar(ArrIndex).DefWert(objueberein)
                        TempKategAusVar(ArrIndex).UnterKateg(objueberein) = TempKategAusVar(ArrIndex).UnterKateg(objueberein + 1)
                        TempKategAusVar(ArrIndex).DefWert(objueberein) = TempKategAusVar(ArrIndex).DefWert(objueberein + 1)
                        TempKategAusVar(ArrIndex).UnterKateg(objueberein + 1) = TempUnterKat.UnterKateg(0)
                        TempKategAusVar(ArrIndex).DefWert(objueberein + 1) = TempUnterKat.DefWert(0)
                    End If
                End If
                Show_UnterKat()
                lstUntKat.SelectedIndex = objueberein + 1
            End If
        End If
    End Sub

    Private Sub cmdKatAuf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKatAuf.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Schiebt die gewählte Kategorie oder Unterkategorie einen Platz nach oben.
        '           Dazu wird der Eintrag darüber gewählt und mit cmdKatAb_Click nach unten
        '           geschoben, danach wird der verschobene Eintrag wieder gewählt.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim objueberein As Integer
        If lstKateg.SelectedIndex > 0 Then
            objueberein = lstKateg.SelectedIndex
            lstKateg.SelectedIndex = objueberein - 1
            Call cmdKatAb_Click(sender, e)
            lstKateg.SelectedIndex = objueberein - 1
        End If
        ' Nach dem Verschieben einer Kategorie ist lstUntKat leer, hier geht es nur um Unterkategorien
        If lstUntKat.SelectedIndex > 0 Then
            objueberein = lstUntKat.SelectedIndex
            lstKateg.SelectedIndex = -1
            lstUntKat.SelectedIndex = objueberein - 1
            Call cmdKatAb_Click(sender, e)
            lstUntKat.SelectedIndex = objueberein - 1
        End If
    End Sub

    Private Sub cmdKatEntf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKatEntf.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Entfernt die gewählte Kategorie oder Unterkategorie aus der Kopie der
        '           gewählten Art (Einnahmen, fixe oder variable Ausgaben)
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        If rdbEin.Checked = True Then Call Kateg_Entfernen(TempKategEin)
        If rdbAusFix.Checked = True Then Call Kateg_Entfernen(TempKategAusFix)
        If rdbAusVar.Checked = True Then Call Kateg_Entfernen(TempKategAusVar)
    End Sub

    Private Sub Kateg_Entfernen(ByRef Kat() As Kateg)
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Die folgenden Einträge rücken einen Platz nach vorn, der letzte entfällt.
        '           Bei Unterkategorien rückt "break" mit und bleibt der letzte Eintrag, DefWert
        '           rückt mit UnterKateg mit. Geht die letzte Kategorie, wird Kat Nothing.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim obj, obj1 As Integer
        If lstKateg.SelectedIndex > -1 Then
            obj = lstKateg.SelectedIndex
            If UBound(Kat) = 0 Then
                Kat = Nothing
            Else
                For obj1 = obj To UBound(Kat) - 1
                    Kat(obj1) = Kat(obj1 + 1)
                Next obj1
                ReDim Preserve Kat(UBound(Kat) - 1)
            End If
            Call Show_Kateg()
            Call Show_UnterKat()
        ElseIf lstUntKat.SelectedIndex > -1 Then
            ' IndexKateg ist die Kategorie, deren Unterkategorien lstUntKat zeigt
            obj = lstUntKat.SelectedIndex
            For obj1 = obj To UBound(Kat(IndexKateg).UnterKateg) - 1
                Kat(IndexKateg).UnterKateg(obj1) = Kat(IndexKateg).UnterKateg(obj1 + 1)
                Kat(IndexKateg).DefWert(obj1) = Kat(IndexKateg).DefWert(obj1 + 1)
            Next obj1
            ReDim Preserve Kat(IndexKateg).UnterKateg(UBound(Kat(IndexKateg).UnterKateg) - 1)
            ReDim Preserve Kat(IndexKateg).DefWert(UBound(Kat(IndexKateg).UnterKateg))
            Call Show_UnterKat()
        End If
    End Sub
#End Region

#Region "Währung"
    'Währungssteuerung
    Private Sub cmbWaehrStdWaehr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWaehrStdWaehr.SelectedIndexChanged
        TempStandardEinst.StWaehrung.Name = cmbWaehrStdWaehr.Text
        Dim obj1 As Integer
        ' Faktor and Datum are taken from the currency with the chosen name. If no name matches,
        ' they keep their previous values under the new name.
        For obj1 = 0 To UBound(TempWaehrung)
            If TempStandardEinst.StWaehrung.Name = TempWaehrung(obj1).Name Then
                TempStandardEinst.StWaehrung.Faktor = TempWaehrung(obj1).Faktor
                TempStandardEinst.StWaehrung.Datum = TempWaehrung(obj1).Datum
            End If
        Next
    End Sub
    Private Sub lstWaehrWaehr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWaehrWaehr.SelectedIndexChanged
        lblWaehrFaktor.Text = ""
        ' List index 0 is never shown or deleted here. The list index is used directly as the
        ' TempWaehrung index, so the list order must match the array order.
        If lstWaehrWaehr.SelectedIndex > 0 Then
            ' Faktor is the amount in EUR for one unit. A Faktor of 1.25 for "ABC" shows "1 ABC =
            ' 1.2500 EUR".
            lblWaehrFaktor.Text = "1 " & TempWaehrung(lstWaehrWaehr.SelectedIndex).Name & " = " & Format(TempWaehrung(lstWaehrWaehr.SelectedIndex).Faktor, "0.0000") & " EUR"
        End If
    End Sub

    'Währung Hinzufügen, Entfernen
    Private Sub cmdWaehrHinzfg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdWaehrHinzfg.Click
        ' EUR is the base every Faktor refers to, so it cannot be entered as a currency.
        If txtWaehrName.Text = "EUR" Then
            MsgBox("EUR ist die Standardwährung und kann nicht ersetzt werden!")
            txtWaehrName.Clear()
            txtWaehrFaktor.Clear()
            txtWaehrName.Focus()
            Exit Sub
        End If
        ' When both fields are empty, pressing Enter or the button does nothing and shows no
        ' message.
        If txtWaehrName.Text = "" And txtWaehrFaktor.Text = "" Then Exit Sub
        If txtWaehrName.Text = "" Then
            MsgBox("Eingabe für die neue Währung ist unvollständig!")
            txtWaehrName.Focus()
            Exit Sub
        End If
        If txtWaehrFaktor.Text = "" Then
            MsgBox("Eingabe für die neue Währung ist unvollständig!")
            txtWaehrFaktor.Focus()
            Exit Sub
        End If
        Dim boolWaehrBe As Boolean = False
        Dim obj1 As Integer
        For obj1 = 0 To UBound(TempWaehrung)
            ' A name that already exists updates its rate and date instead of adding a duplicate.
            If TempWaehrung(obj1).Name = txtWaehrName.Text Then
                TempWaehrung(obj1).Faktor = txtWaehrFaktor.Text
                TempWaehrung(obj1).Datum = Today.Date
                boolWaehrBe = True
                Exit For
            End If
        Next obj1
        If boolWaehrBe = False Then
            ReDim Preserve TempWaehrung(UBound(TempWaehrung) + 1)
            TempWaehrung(UBound(TempWaehrung)).Name = txtWaehrName.Text
            TempWaehrung(UBound(TempWaehrung)).Faktor = txtWaehrFaktor.Text
            TempWaehrung(UBound(TempWaehrung)).Datum = Today.Date
        End If
        ' StWaehrung holds its own Faktor and Datum. These are kept in step when the default
        ' currency's rate is changed here.
        If txtWaehrName.Text = TempStandardEinst.StWaehrung.Name Then
            TempStandardEinst.StWaehrung.Faktor = txtWaehrFaktor.Text
            TempStandardEinst.StWaehrung.Datum = Today.Date
        End If
        Show_Waehr()
        txtWaehrName.Text = ""
        txtWaehrFaktor.Text = ""
    End Sub
    Private Sub cmdWaehrEntf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdWaehrEntf.Click
        Dim obj As Integer = lstWaehrWaehr.SelectedIndex
        ' Index 0 is never removed, so TempWaehrung always keeps at least one element.
        If obj > 0 Then
            ' The default currency is matched by name, and it must stay in the list.
            If TempWaehrung(obj).Name = TempStandardEinst.StWaehrung.Name Then
                MsgBox("Die Standardwährung kann nicht gelöscht werden!")
                Exit Sub
            End If
            ' When the last entry is removed, the selection moves up to the new last entry.
            If obj = UBound(TempWaehrung) Then
                ReDim Preserve TempWaehrung(UBound(TempWaehrung) - 1)
                Show_Waehr()
                lstWaehrWaehr.SelectedIndex = obj - 1
            Else
                Dim obj1 As Integer
                ' Later entries shift down one place. The same index then selects the currency
                ' that followed the removed one.
                For obj1 = obj To UBound(TempWaehrung) - 1
                    TempWaehrung(obj1).Name = TempWaehrung(obj1 + 1).Name
                    TempWaehrung(obj1).Faktor = TempWaehrung(obj1 + 1).Faktor
                    TempWaehrung(obj1).Datum = TempWaehrung(obj1 + 1).Datum
                Next obj1
                ReDim Preserve TempWaehrung(UBound(TempWaehrung) - 1)
                Show_Waehr()
                lstWaehrWaehr.SelectedIndex = obj
            End If
        End If
    End Sub
    Private Sub txtWaehrFaktor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWaehrFaktor.TextChanged
        Dim obj As Integer
        ' The caret position is passed to Kontr_TextBox_Zahl and set back afterwards, so typing
        ' continues at the same place.
        obj = txtWaehrFaktor.SelectionStart
        Kontr_TextBox_Zahl(txtWaehrFaktor.Text, obj)
        txtWaehrFaktor.SelectionStart = obj
    End Sub
    Private Sub txtWaehrFaktor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWaehrFaktor.KeyPress
        ' Enter in the rate field acts like the add button.
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmdWaehrHinzfg_Click(sender, e)
        End If
    End Sub
    Private Sub txtWaehrName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWaehrName.KeyPress
        ' Enter in the name field moves on to the rate field.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtWaehrFaktor.Focus()
        End If
    End Sub
    Private Sub lnkKurse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkKurse.LinkClicked
        ' Seite_Oeffnen hands the URL to the default browser.
        Seite_Oeffnen("http://www.google.de/search?hl=de&q=aktuelle+Umrechnungskurse&meta=")
    End Sub
#End Region

#Region "Sonstiges"
    'Sprache
    Private Sub cmbSprache_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSprache.SelectedIndexChanged
        TempStandardEinst.Sprache = cmbSprache.Text
    End Sub
#End Region

#Region "Punktekonten"
    Private Sub cmdPunkteHinzufuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPunkteHinzufuegen.Click
        ' An account needs a name, but its link may be empty. A new account starts with 0 points
        ' and today's date.
        If Not txtPunkteName.Text = "" Then
            Dim NewRow As DataRow = TempTabPunkte.NewRow
            NewRow.Item("Name") = txtPunkteName.Text
            NewRow.Item("Punkte") = 0
            NewRow.Item("Datum") = Today.Date
            NewRow.Item("Link") = txtPunkteLink.Text
            TempTabPunkte.Rows.Add(NewRow)
            Show_PunkteKonten()
            txtPunkteName.Text = ""
            txtPunkteLink.Text = ""
            txtPunkteName.Focus()
        End If
    End Sub
    Private Sub cmdPunkteEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPunkteEntfernen.Click
        If lstPunkteKonten.SelectedIndex > -1 Then
            Dim obj As Integer
            ' The points list shows two lines per account, so list index i belongs to row i \ 2.
            ' For example, index 5 and index 4 both map to row 2. This holds only while
            ' Show_PunkteKonten writes two lines per row in Rows order.
            If Int(lstPunkteKonten.SelectedIndex / 2) - (lstPunkteKonten.SelectedIndex / 2) = 0 Then
                obj = lstPunkteKonten.SelectedIndex / 2
            Else
                obj = (lstPunkteKonten.SelectedIndex - 1) / 2
            End If
            ' DataRow.Delete removes a row added since the last AcceptChanges outright. Any other
            ' row is only marked Deleted.
            TempTabPunkte.Rows(obj).Delete()
            Show_PunkteKonten()
        End If
    End Sub
    Private Sub txtPunkteName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPunkteName.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtPunkteLink.Focus()
    End Sub
    Private Sub txtPunkteLink_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPunkteLink.KeyPress
        ' Enter in the link field adds the account, chaining from the name field.
        If e.KeyChar = ChrW(Keys.Enter) Then cmdPunkteHinzufuegen_Click(sender, e)
    End Sub

    Private Sub lnkPunkteInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPunkteInfo.LinkClicked
        Seite_Oeffnen("http://www.google.de/custom?q=punkte+sammeln&client=YOUR_CLIENT_ID&forid=1&ie=ISO-8859-1&oe=ISO-8859-1&cof=GALT%3A%23008000%3BGL%3A1%3BDIV%3A%23336699%3BVLC%3A663399%3BAH%3Acenter%3BBGC%3AFFFFFF%3B%0D%0A++++++++++++++++++++++++++++++++++++++++%09%09%09%09%09%09LBGC%3A336699%3BALC%3A0000FF%3BLC%3A0000FF%3BT%3A000000%3BGFNT%3A0000FF%3BGIMP%3A0000FF%3BFORID%3A1%3B&hl=de")
    End Sub
#End Region

    Private Sub Show_Kateg()
        Dim obj1, obj2, obj3 As Integer
        lstKateg.Items.Clear()
        ' If the array for the chosen kind is Nothing, the list stays empty and nothing is
        ' selected.
        If rdbEin.Checked And Not IsNothing(TempKategEin) Then
            For obj1 = 0 To UBound(TempKategEin)
                lstKateg.Items.Add(TempKategEin(obj1).Name)
            Next obj1
        ElseIf rdbAusFix.Checked And Not IsNothing(TempKategAusFix) Then
            For obj2 = 0 To UBound(TempKategAusFix)
                lstKateg.Items.Add(TempKategAusFix(obj2).Name)
            Next obj2
        ElseIf rdbAusVar.Checked And Not IsNothing(TempKategAusVar) Then
            For obj3 = 0 To UBound(TempKategAusVar)
                lstKateg.Items.Add(TempKategAusVar(obj3).Name)
            Next obj3
        End If
        If lstKateg.Items.Count > 0 Then lstKateg.SelectedIndex = 0
    End Sub

    Private Sub Show_UnterKat()
        Dim obj As Integer
        lstUntKat.Items.Clear()
        obj = 0
        If rdbEin.Checked And Not IsNothing(TempKategEin) Then
            ' Subcategory arrays end with a "break" entry that is never shown. Without it this
            ' loop runs past the end of the array. IndexKateg must be set to a valid category
            ' before this is called.
            Do Until TempKategEin(IndexKateg).UnterKateg(obj) = "break"
                lstUntKat.Items.Add(TempKategEin(IndexKateg).UnterKateg(obj))
                obj += 1
            Loop
        ElseIf rdbAusFix.Checked And Not IsNothing(TempKategAusFix) Then
            Do Until TempKategAusFix(IndexKateg).UnterKateg(obj) = "break"
                lstUntKat.Items.Add(TempKategAusFix(IndexKateg).UnterKateg(obj))
                obj += 1
            Loop
        ElseIf rdbAusVar.Checked And Not IsNothing(TempKategAusVar) Then
            Do Until TempKategAusVar(IndexKateg).UnterKateg(obj) = "break"
                lstUntKat.Items.Add(TempKategAusVar(IndexKateg).UnterKateg(obj))
                obj += 1
            Loop
        End If
    End Sub

End Class
