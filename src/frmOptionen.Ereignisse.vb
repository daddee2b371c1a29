' Event handlers of the options form that edit working copies of the settings. Categories and
' their subcategories are kept in three arrays, TempKategEin, TempKategAusFix and TempKategAusVar;
' the radio buttons rdbEin, rdbAusFix and rdbAusVar choose which array the buttons act on.
' IndexKateg marks the category whose subcategories lstUntKat shows. Currencies live in
' TempWaehrung, each with a factor to EUR and a date, and the default currency and language live
' in TempStandardEinst. Points accounts are rows of the table TempTabPunkte. Each edit changes the
' working copy first and then calls Show_Kateg, Show_UnterKat, Show_Waehr or Show_PunkteKonten so
' the lists match the arrays again.
Partial Public Class frmOptionen

    ''' <summary>
    ''' These controls are declared WithEvents so that the Handles clauses on the handlers below can
    ''' attach to their events.
    ''' </summary>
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
        ' Kateg is used without New and its members are assigned directly, so it is a value type,
        ' and TempKat is a scratch copy. Its arrays are built fresh with ReDim, so no array is
        ' shared between the two swapped entries.
        Dim TempKat As Kateg
        ' The method acts on whichever list has a selection. The first block moves a category and
        ' the second block moves a subcategory.
        If lstKateg.SelectedIndex > -1 Then
            Dim i, SelIndex As Integer
            SelIndex = lstKateg.SelectedIndex
            ' The selected entry must not be the last one. For example, with 4 items (indexes 0 to
            ' 3), SelIndex 3 fails the test 3 <= 2, so nothing moves. Using And instead of AndAlso
            ' does no harm here, because both tests only read values.
            If lstKateg.Items.Count > 1 And SelIndex <= lstKateg.Items.Count - 2 Then
                If rdbEin.Checked Then
                    TempKat.Name = TempKategEin(SelIndex).Name
                    ' Swap the selected category with the one below in three passes: selected into
                    ' TempKat, next into selected, TempKat into next. The whole
                    ' subcategory array is copied, including its "break" entry.
                    For i = 0 To UBound(TempKategEin(SelIndex).UnterKateg)
                        If i = 0 Then
                            ReDim TempKat.UnterKateg(0)
                            ReDim TempKat.DefWert(0)
                        Else
                            ReDim Preserve TempKat.UnterKateg(i)
                            ReDim Preserve TempKat.DefWert(i)
                        End If
                        TempKat.UnterKateg(i) = TempKategEin(SelIndex).UnterKateg(i)
                        TempKat.DefWert(i) = TempKategEin(SelIndex).DefWert(i)
                    Next i

                    TempKategEin(SelIndex).Name = TempKategEin(SelIndex + 1).Name

                    ' Each target array is rebuilt to the length of its source, so the lengths are
                    ' swapped along with the contents. For example, if the selected category has
                    ' UBound 3 (three subcategories plus "break") and the next one has UBound 1,
                    ' then after the swap index SelIndex has UBound 1 and SelIndex + 1 has UBound
                    ' 3.
                    For i = 0 To UBound(TempKategEin(SelIndex + 1).UnterKateg)
                        If i = 0 Then
                            ReDim TempKategEin(SelIndex).UnterKateg(0)
                            ReDim TempKategEin(SelIndex).DefWert(0)
                        Else
                            ReDim Preserve TempKategEin(SelIndex).UnterKateg(i)
                            ReDim Preserve TempKategEin(SelIndex).DefWert(i)
                        End If
                        TempKategEin(SelIndex).UnterKateg(i) = TempKategEin(SelIndex + 1).UnterKateg(i)
                        TempKategEin(SelIndex).DefWert(i) = TempKategEin(SelIndex + 1).DefWert(i)
                    Next i

                    TempKategEin(SelIndex + 1).Name = TempKat.Name
                    For i = 0 To UBound(TempKat.UnterKateg)
                        If i = 0 Then
                            ReDim TempKategEin(SelIndex + 1).UnterKateg(0)
                            ReDim TempKategEin(SelIndex + 1).DefWert(0)
                        Else
                            ReDim Preserve TempKategEin(SelIndex + 1).UnterKateg(i)
                            ReDim Preserve TempKategEin(SelIndex + 1).DefWert(i)
                        End If
                        TempKategEin(SelIndex + 1).UnterKateg(i) = TempKat.UnterKateg(i)
                        TempKategEin(SelIndex + 1).DefWert(i) = TempKat.DefWert(i)
                    Next i

                ElseIf rdbAusFix.Checked Then
                    TempKat.Name = TempKategAusFix(SelIndex).Name
                    For i = 0 To UBound(TempKategAusFix(SelIndex).UnterKateg)
                        If i = 0 Then
                            ReDim TempKat.UnterKateg(0)
                            ReDim TempKat.DefWert(0)
                        Else
                            ReDim Preserve TempKat.UnterKateg(i)
                            ReDim Preserve TempKat.DefWert(i)
                        End If
                        TempKat.UnterKateg(i) = TempKategAusFix(SelIndex).UnterKateg(i)
                        TempKat.DefWert(i) = TempKategAusFix(SelIndex).DefWert(i)
                    Next i

                    TempKategAusFix(SelIndex).Name = TempKategAusFix(SelIndex + 1).Name

                    For i = 0 To UBound(TempKategAusFix(SelIndex + 1).UnterKateg)
                        If i = 0 Then
                            ReDim TempKategAusFix(SelIndex).UnterKateg(0)
                            ReDim TempKategAusFix(SelIndex).DefWert(0)
                        Else
                            ReDim Preserve TempKategAusFix(SelIndex).UnterKateg(i)
                            ReDim Preserve TempKategAusFix(SelIndex).DefWert(i)
                        End If
                        TempKategAusFix(SelIndex).UnterKateg(i) = TempKategAusFix(SelIndex + 1).UnterKateg(i)
                        TempKategAusFix(SelIndex).DefWert(i) = TempKategAusFix(SelIndex + 1).DefWert(i)
                    Next i

                    TempKategAusFix(SelIndex + 1).Name = TempKat.Name
                    For i = 0 To UBound(TempKat.UnterKateg)
                        If i = 0 Then
                            ReDim TempKategAusFix(SelIndex + 1).UnterKateg(0)
                            ReDim TempKategAusFix(SelIndex + 1).DefWert(0)
                        Else
                            ReDim Preserve TempKategAusFix(SelIndex + 1).UnterKateg(i)
                            ReDim Preserve TempKategAusFix(SelIndex + 1).DefWert(i)
                        End If
                        TempKategAusFix(SelIndex + 1).UnterKateg(i) = TempKat.UnterKateg(i)
                        TempKategAusFix(SelIndex + 1).DefWert(i) = TempKat.DefWert(i)
                    Next i

                ElseIf rdbAusVar.Checked Then
                    TempKat.Name = TempKategAusVar(SelIndex).Name
                    For i = 0 To UBound(TempKategAusVar(SelIndex).UnterKateg)
                        If i = 0 Then
                            ReDim TempKat.UnterKateg(0)
                            ReDim TempKat.DefWert(0)
                        Else
                            ReDim Preserve TempKat.UnterKateg(i)
                            ReDim Preserve TempKat.DefWert(i)
                        End If
                        TempKat.UnterKateg(i) = TempKategAusVar(SelIndex).UnterKateg(i)
                        TempKat.DefWert(i) = TempKategAusVar(SelIndex).DefWert(i)
                    Next i

                    TempKategAusVar(SelIndex).Name = TempKategAusVar(SelIndex + 1).Name

                    For i = 0 To UBound(TempKategAusVar(SelIndex + 1).UnterKateg)
                        If i = 0 Then
                            ReDim TempKategAusVar(SelIndex).UnterKateg(0)
                            ReDim TempKategAusVar(SelIndex).DefWert(0)
                        Else
                            ReDim Preserve TempKategAusVar(SelIndex).UnterKateg(i)
                            ReDim Preserve TempKategAusVar(SelIndex).DefWert(i)
                        End If
                        TempKategAusVar(SelIndex).UnterKateg(i) = TempKategAusVar(SelIndex + 1).UnterKateg(i)
                        TempKategAusVar(SelIndex).DefWert(i) = TempKategAusVar(SelIndex + 1).DefWert(i)
                    Next i

                    TempKategAusVar(SelIndex + 1).Name = TempKat.Name
                    For i = 0 To UBound(TempKat.UnterKateg)
                        If i = 0 Then
                            ReDim TempKategAusVar(SelIndex + 1).UnterKateg(0)
                            ReDim TempKategAusVar(SelIndex + 1).DefWert(0)
                        Else
                            ReDim Preserve TempKategAusVar(SelIndex + 1).UnterKateg(i)
                            ReDim Preserve TempKategAusVar(SelIndex + 1).DefWert(i)
                        End If
                        TempKategAusVar(SelIndex + 1).UnterKateg(i) = TempKat.UnterKateg(i)
                        TempKategAusVar(SelIndex + 1).DefWert(i) = TempKat.DefWert(i)
                    Next i
                End If
                ' Show_UnterKat clears lstUntKat and refills it without selecting an entry.
                ' Because of that, the subcategory block below is skipped after a category has
                ' moved.
                Show_Kateg()
                Show_UnterKat()
                ' Setting the selection to SelIndex + 1 keeps the moved category selected at its
                ' new place.
                lstKateg.SelectedIndex = SelIndex + 1
            End If
        End If
        If lstUntKat.SelectedIndex > -1 Then
            Dim ArrIndex, SelIndex As Integer
            SelIndex = lstUntKat.SelectedIndex
            If lstUntKat.Items.Count > 1 And SelIndex <= lstUntKat.Items.Count - 2 Then
                If rdbEin.Checked Then
                    ' Get_Kateg_Von_UnterKateg returns the index of the category that owns the
                    ' shown subcategories, or -1. If it returns -1, nothing is swapped, but the
                    ' list is still redrawn.
                    ArrIndex = Get_Kateg_Von_UnterKateg(TempKategEin)
                    If ArrIndex > -1 Then
                        ReDim TempKat.UnterKateg(0)
                        ReDim TempKat.DefWert(0)

                        ' Only element 0 of TempKat is used, as a one-slot buffer for the entry
                        ' and its default value.
                        TempKat.UnterKateg(0) = TempKategEin(ArrIndex).UnterKateg(SelIndex)
                        TempKat.DefWert(0) = TempKategEin(ArrIndex).DefWert(SelIndex)
                        ' Only this one entry and its default value trade places with the next.
                        ' The "break" entry sits after the last listed subcategory, so it never
                        ' moves, because SelIndex + 1 is at most the last listed index.
                        TempKategEin(ArrIndex).UnterKateg(SelIndex) = TempKategEin(ArrIndex).UnterKateg(SelIndex + 1)
                        TempKategEin(ArrIndex).DefWert(SelIndex) = TempKategEin(ArrIndex).DefWert(SelIndex + 1)
                        TempKategEin(ArrIndex).UnterKateg(SelIndex + 1) = TempKat.UnterKateg(0)
                        TempKategEin(ArrIndex).DefWert(SelIndex + 1) = TempKat.DefWert(0)
                    End If
                ElseIf rdbAusFix.Checked Then
                    ArrIndex = Get_Kateg_Von_UnterKateg(TempKategAusFix)
                    If ArrIndex > -1 Then
                        ReDim TempKat.UnterKateg(0)
                        ReDim TempKat.DefWert(0)

                        TempKat.UnterKateg(0) = TempKategAusFix(ArrIndex).UnterKateg(SelIndex)
                        TempKat.DefWert(0) = TempKategAusFix(ArrIndex).DefWert(SelIndex)
                        TempKategAusFix(ArrIndex).UnterKateg(SelIndex) = TempKategAusFix(ArrIndex).UnterKateg(SelIndex + 1)
                        TempKategAusFix(ArrIndex).DefWert(SelIndex) = TempKategAusFix(ArrIndex).DefWert(SelIndex + 1)
                        TempKategAusFix(ArrIndex).UnterKateg(SelIndex + 1) = TempKat.UnterKateg(0)
                        TempKategAusFix(ArrIndex).DefWert(SelIndex + 1) = TempKat.DefWert(0)
                    End If
                ElseIf rdbAusVar.Checked Then
                    ArrIndex = Get_Kateg_Von_UnterKateg(TempKategAusVar)
                    If ArrIndex > -1 Then
                        ReDim TempKat.UnterKateg(0)
                        ReDim TempKat.DefWert(0)

                        TempKat.UnterKateg(0) = TempKategAusVar(ArrIndex).UnterKateg(SelIndex)
                        TempKat.DefWert(0) = TempKategAusVar(ArrIndex).DefWert(SelIndex)
                        TempKategAusVar(ArrIndex).UnterKateg(SelIndex) = TempKategAusVar(ArrIndex).UnterKateg(SelIndex + 1)
                        TempKategAusVar(ArrIndex).DefWert(SelIndex) = TempKategAusVar(ArrIndex).DefWert(SelIndex + 1)
                        TempKategAusVar(ArrIndex).UnterKateg(SelIndex + 1) = TempKat.UnterKateg(0)
                        TempKategAusVar(ArrIndex).DefWert(SelIndex + 1) = TempKat.DefWert(0)
                    End If
                End If
                Show_UnterKat()
                ' The moved subcategory stays selected, now one row lower.
                lstUntKat.SelectedIndex = SelIndex + 1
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
        Dim SelIndex As Integer
        ' Index 0 cannot move up, so this test requires SelectedIndex > 0 and not > -1.
        If lstKateg.SelectedIndex > 0 Then
            SelIndex = lstKateg.SelectedIndex
            ' Moving entry n up is done as moving entry n - 1 down. After cmdKatAb_Click the
            ' selection sits at n, where the entry from n - 1 now is. The next line resets it to n
            ' - 1, where the originally selected entry ended up. Example: select 3, select 2, swap
            ' 2 and 3, reselect 2.
            lstKateg.SelectedIndex = SelIndex - 1
            Call cmdKatAb_Click(sender, e)
            lstKateg.SelectedIndex = SelIndex - 1
        End If
        ' Nach dem Verschieben einer Kategorie ist lstUntKat leer, hier geht es nur um Unterkategorien
        If lstUntKat.SelectedIndex > 0 Then
            SelIndex = lstUntKat.SelectedIndex
            ' Clearing the category selection makes cmdKatAb_Click skip its category block, so
            ' only the subcategory is swapped.
            lstKateg.SelectedIndex = -1
            lstUntKat.SelectedIndex = SelIndex - 1
            Call cmdKatAb_Click(sender, e)
            lstUntKat.SelectedIndex = SelIndex - 1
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
        Dim SelIndex, i As Integer
        ' A selected category takes priority. The subcategory branch runs only when no category is
        ' selected.
        If lstKateg.SelectedIndex > -1 Then
            SelIndex = lstKateg.SelectedIndex
            ' Removing the only category sets the array to Nothing, because ReDim cannot make an
            ' empty array this way. Show_Kateg and Show_UnterKat test IsNothing and then show
            ' empty lists.
            If UBound(Kat) = 0 Then
                Kat = Nothing
            Else
                ' Example: with three categories, removing index 0 copies Kat(1) to Kat(0) and
                ' Kat(2) to Kat(1), and ReDim Preserve then drops the last slot, leaving UBound 1.
                For i = SelIndex To UBound(Kat) - 1
                    Kat(i) = Kat(i + 1)
                Next i
                ReDim Preserve Kat(UBound(Kat) - 1)
            End If
            Call Show_Kateg()
            Call Show_UnterKat()
        ElseIf lstUntKat.SelectedIndex > -1 Then
            ' IndexKateg ist die Kategorie, deren Unterkategorien lstUntKat zeigt
            SelIndex = lstUntKat.SelectedIndex
            ' Example: UnterKateg {A, B, break} with UBound 2. Removing index 0 gives {B, break,
            ' break}, and the ReDim below cuts it to {B, break}.
            For i = SelIndex To UBound(Kat(IndexKateg).UnterKateg) - 1
                Kat(IndexKateg).UnterKateg(i) = Kat(IndexKateg).UnterKateg(i + 1)
                Kat(IndexKateg).DefWert(i) = Kat(IndexKateg).DefWert(i + 1)
            Next i
            ReDim Preserve Kat(IndexKateg).UnterKateg(UBound(Kat(IndexKateg).UnterKateg) - 1)
            ' This line runs after UnterKateg has been shrunk, so it reads the new UBound. That
            ' keeps DefWert exactly as long as UnterKateg, and the two must stay in this order.
            ReDim Preserve Kat(IndexKateg).DefWert(UBound(Kat(IndexKateg).UnterKateg))
            Call Show_UnterKat()
        End If
    End Sub
#End Region

#Region "Währung"
    'Währungssteuerung
    Private Sub cmbWaehrStdWaehr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWaehrStdWaehr.SelectedIndexChanged
        ' The name is stored first. Factor and date are copied only if a currency with that name
        ' exists. With no match, the previous factor and date stay in place.
        TempStandardEinst.StWaehrung.Name = cmbWaehrStdWaehr.Text
        Dim i As Integer
        For i = 0 To UBound(TempWaehrung)
            If TempStandardEinst.StWaehrung.Name = TempWaehrung(i).Name Then
                TempStandardEinst.StWaehrung.Faktor = TempWaehrung(i).Faktor
                TempStandardEinst.StWaehrung.Datum = TempWaehrung(i).Datum
            End If
        Next
    End Sub
    Private Sub lstWaehrWaehr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWaehrWaehr.SelectedIndexChanged
        lblWaehrFaktor.Text = ""
        ' The entry at index 0 never gets a label, and it cannot be removed in cmdWaehrEntf_Click
        ' either. The text "1 Name = factor EUR" shows the factor as the value of one unit of that
        ' currency in EUR.
        If lstWaehrWaehr.SelectedIndex > 0 Then
            ' The format "0.0000" always shows four decimals. For example, a factor of 1.08
            ' appears as 1.0800.
            lblWaehrFaktor.Text = "1 " & TempWaehrung(lstWaehrWaehr.SelectedIndex).Name & " = " & Format(TempWaehrung(lstWaehrWaehr.SelectedIndex).Faktor, "0.0000") & " EUR"
        End If
    End Sub

    'Währung Hinzufügen, Entfernen
    Private Sub cmdWaehrHinzfg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdWaehrHinzfg.Click
        ' The name EUR is rejected before any other check, and both fields are cleared.
        If txtWaehrName.Text = "EUR" Then
            MsgBox("EUR ist die Standardwährung und kann nicht ersetzt werden!")
            txtWaehrName.Clear()
            txtWaehrFaktor.Clear()
            txtWaehrName.Focus()
            Exit Sub
        End If
        ' If both fields are empty, nothing happens and no message appears. If only one is empty,
        ' a message appears and the missing field gets the focus.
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
        Dim i As Integer
        ' If the name already exists, that entry's factor and date are updated instead of adding a
        ' second entry. This keeps names unique, which the lookup in
        ' cmbWaehrStdWaehr_SelectedIndexChanged relies on.
        For i = 0 To UBound(TempWaehrung)
            If TempWaehrung(i).Name = txtWaehrName.Text Then
                ' The text is converted to the numeric factor by implicit conversion. How it is
                ' read depends on the current culture's number format.
                TempWaehrung(i).Faktor = txtWaehrFaktor.Text
                TempWaehrung(i).Datum = Today.Date
                boolWaehrBe = True
                Exit For
            End If
        Next i
        If boolWaehrBe = False Then
            ' A new currency is added at the end. For example, with UBound 2 the array grows to
            ' UBound 3 and index 3 takes the new values.
            ReDim Preserve TempWaehrung(UBound(TempWaehrung) + 1)
            TempWaehrung(UBound(TempWaehrung)).Name = txtWaehrName.Text
            TempWaehrung(UBound(TempWaehrung)).Faktor = txtWaehrFaktor.Text
            TempWaehrung(UBound(TempWaehrung)).Datum = Today.Date
        End If
        ' If the default currency was just changed, its copy in TempStandardEinst is updated too,
        ' so both hold the same factor and date.
        If txtWaehrName.Text = TempStandardEinst.StWaehrung.Name Then
            TempStandardEinst.StWaehrung.Faktor = txtWaehrFaktor.Text
            TempStandardEinst.StWaehrung.Datum = Today.Date
        End If
        Show_Waehr()
        txtWaehrName.Text = ""
        txtWaehrFaktor.Text = ""
    End Sub
    Private Sub cmdWaehrEntf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdWaehrEntf.Click
        Dim SelIndex As Integer = lstWaehrWaehr.SelectedIndex
        ' The default currency cannot be removed. Index 0 is excluded by the test SelIndex > 0.
        If SelIndex > 0 Then
            If TempWaehrung(SelIndex).Name = TempStandardEinst.StWaehrung.Name Then
                MsgBox("Die Standardwährung kann nicht gelöscht werden!")
                Exit Sub
            End If
            ' When the last entry is removed, the selection moves to the entry before it.
            ' Otherwise the following entries shift left and the selection stays on the same
            ' index, which now shows the next currency.
            If SelIndex = UBound(TempWaehrung) Then
                ReDim Preserve TempWaehrung(UBound(TempWaehrung) - 1)
                Show_Waehr()
                lstWaehrWaehr.SelectedIndex = SelIndex - 1
            Else
                Dim i As Integer
                ' Example: with UBound 3, removing index 1 copies index 2 to 1 and index 3 to 2,
                ' and the ReDim then cuts the array to UBound 2.
                For i = SelIndex To UBound(TempWaehrung) - 1
                    TempWaehrung(i).Name = TempWaehrung(i + 1).Name
                    TempWaehrung(i).Faktor = TempWaehrung(i + 1).Faktor
                    TempWaehrung(i).Datum = TempWaehrung(i + 1).Datum
                Next i
                ReDim Preserve TempWaehrung(UBound(TempWaehrung) - 1)
                Show_Waehr()
                lstWaehrWaehr.SelectedIndex = SelIndex
            End If
        End If
    End Sub
    Private Sub txtWaehrFaktor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWaehrFaktor.TextChanged
        Dim Cursor As Integer
        ' The caret position is read before Kontr_TextBox_Zahl checks the text and is written back
        ' afterwards, together with the Cursor value passed to it.
        Cursor = txtWaehrFaktor.SelectionStart
        Kontr_TextBox_Zahl(txtWaehrFaktor.Text, Cursor)
        txtWaehrFaktor.SelectionStart = Cursor
    End Sub
    Private Sub txtWaehrFaktor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWaehrFaktor.KeyPress
        ' ChrW(Keys.Enter) is the carriage return character. Pressing Enter in the factor field
        ' adds the currency, just like clicking the button.
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmdWaehrHinzfg_Click(sender, e)
        End If
    End Sub
    Private Sub txtWaehrName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWaehrName.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Pressing Enter in the name field only moves on to the factor field, so a currency is
            ' added only when both values have been entered.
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
        ' The language is stored in the working copy as the text shown in the combo box.
        TempStandardEinst.Sprache = cmbSprache.Text
    End Sub
#End Region

#Region "Punktekonten"
    Private Sub cmdPunkteHinzufuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPunkteHinzufuegen.Click
        ' An empty name is ignored without a message. The link may be empty. A new account starts
        ' with 0 points and today's date.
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
            ' Both fields are cleared and the focus returns to the name field, ready for the next
            ' account.
            txtPunkteName.Focus()
        End If
    End Sub
    Private Sub cmdPunkteEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPunkteEntfernen.Click
        If lstPunkteKonten.SelectedIndex > -1 Then
            Dim Zeile As Integer
            ' The mapping treats list entries 2k and 2k + 1 as table row k. An even index is
            ' halved directly, and an odd index has 1 subtracted first. For example, index 5 maps
            ' to (5 - 1) / 2 = 2, and index 4 maps to 2 as well.
            If Int(lstPunkteKonten.SelectedIndex / 2) - (lstPunkteKonten.SelectedIndex / 2) = 0 Then
                Zeile = lstPunkteKonten.SelectedIndex / 2
            Else
                Zeile = (lstPunkteKonten.SelectedIndex - 1) / 2
            End If
            ' Delete is called on the row instead of removing it from Rows, so the table's row
            ' state records the deletion.
            TempTabPunkte.Rows(Zeile).Delete()
            Show_PunkteKonten()
        End If
    End Sub
    Private Sub txtPunkteName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPunkteName.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtPunkteLink.Focus()
    End Sub
    ''' <summary>
    ''' Pressing Enter in the link field adds the account, and pressing Enter in the name field
    ''' moves to the link field.
    ''' </summary>
    Private Sub txtPunkteLink_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPunkteLink.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then cmdPunkteHinzufuegen_Click(sender, e)
    End Sub

    Private Sub lnkPunkteInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPunkteInfo.LinkClicked
        Seite_Oeffnen("http://www.google.de/custom?q=punkte+sammeln&client=YOUR_CLIENT_ID&forid=1&ie=ISO-8859-1&oe=ISO-8859-1&cof=GALT%3A%23008000%3BGL%3A1%3BDIV%3A%23336699%3BVLC%3A663399%3BAH%3Acenter%3BBGC%3AFFFFFF%3B%0D%0A++++++++++++++++++++++++++++++++++++++++%09%09%09%09%09%09LBGC%3A336699%3BALC%3A0000FF%3BLC%3A0000FF%3BT%3A000000%3BGFNT%3A0000FF%3BGIMP%3A0000FF%3BFORID%3A1%3B&hl=de")
    End Sub
#End Region

    Private Sub Show_Kateg()
        Dim i As Integer
        ' The list is rebuilt from the array of the chosen kind. An array that is Nothing gives an
        ' empty list.
        lstKateg.Items.Clear()
        If rdbEin.Checked And Not IsNothing(TempKategEin) Then
            For i = 0 To UBound(TempKategEin)
                lstKateg.Items.Add(TempKategEin(i).Name)
            Next i
        ElseIf rdbAusFix.Checked And Not IsNothing(TempKategAusFix) Then
            For i = 0 To UBound(TempKategAusFix)
                lstKateg.Items.Add(TempKategAusFix(i).Name)
            Next i
        ElseIf rdbAusVar.Checked And Not IsNothing(TempKategAusVar) Then
            For i = 0 To UBound(TempKategAusVar)
                lstKateg.Items.Add(TempKategAusVar(i).Name)
            Next i
        End If
        ' The first category is selected automatically whenever there is at least one.
        If lstKateg.Items.Count > 0 Then lstKateg.SelectedIndex = 0
    End Sub

    Private Sub Show_UnterKat()
        Dim i As Integer
        ' lstUntKat is filled from the category at IndexKateg. That index must be valid for the
        ' array of the chosen kind.
        lstUntKat.Items.Clear()
        i = 0
        If rdbEin.Checked And Not IsNothing(TempKategEin) Then
            ' The loop stops at the entry "break", which is never shown. Every UnterKateg array
            ' must contain "break" after its last real entry.
            Do Until TempKategEin(IndexKateg).UnterKateg(i) = "break"
                lstUntKat.Items.Add(TempKategEin(IndexKateg).UnterKateg(i))
                i += 1
            Loop
        ElseIf rdbAusFix.Checked And Not IsNothing(TempKategAusFix) Then
            Do Until TempKategAusFix(IndexKateg).UnterKateg(i) = "break"
                lstUntKat.Items.Add(TempKategAusFix(IndexKateg).UnterKateg(i))
                i += 1
            Loop
        ElseIf rdbAusVar.Checked And Not IsNothing(TempKategAusVar) Then
            Do Until TempKategAusVar(IndexKateg).UnterKateg(i) = "break"
                lstUntKat.Items.Add(TempKategAusVar(IndexKateg).UnterKateg(i))
                i += 1
            Loop
        End If
    End Sub

End Class
