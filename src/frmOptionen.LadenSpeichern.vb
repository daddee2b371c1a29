' Lets the user edit three category lists, the standard settings, the currencies and a points
' table on working copies, and writes them back to the program-wide values only when the user
' confirms. On load, each global value is passed to a Temp field through the Swap_ routines.
' Clicks and key presses then change only those Temp fields, and the Show_ routines redraw the
' lists from them. OK passes the Temp fields back in the reverse direction, while Cancel simply
' closes and leaves the globals untouched. The checked radio button decides which of the three
' category arrays each edit touches.
Imports Hauhaltsbuch_4._0NetBook.mdlDateiInOut
Partial Public Class frmOptionen

    ''' <summary>
    ''' Working copies of the three category arrays. Each Kateg holds a Name, a UnterKateg string
    ''' array that always ends with a "break" entry, and a DefWert array kept at the same upper
    ''' bound as UnterKateg.
    ''' </summary>
    Dim TempKategEin() As Kateg, TempKategAusFix() As Kateg, TempKategAusVar() As Kateg
    ''' <summary>
    ''' Position in lstKateg of the category that receives new subcategories. It is changed only
    ''' when a real selection exists, so it keeps its value while lstKateg is deselected.
    ''' </summary>
    Dim IndexKateg As Integer

    ''' <summary>
    ''' Working copies of the standard settings and currencies, filled on load and handed back only
    ''' in cmdOK_Click.
    ''' </summary>
    Dim TempStandardEinst As StEinst, TempWaehrung() As Waehr
    ''' <summary>
    ''' Working copy of the points table. It is filled on load only in the full version.
    ''' </summary>
    Dim TempTabPunkte As DataTable = New DataTable

    Friend WithEvents rdbAusVar As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAusFix As System.Windows.Forms.RadioButton
    Friend WithEvents lstKateg As System.Windows.Forms.ListBox
    Friend WithEvents lstUntKat As System.Windows.Forms.ListBox
    Friend WithEvents txtKateg As System.Windows.Forms.TextBox
    Friend WithEvents txtUntkat As System.Windows.Forms.TextBox
    Friend WithEvents rdbEin As System.Windows.Forms.RadioButton
    Friend WithEvents tabOptionen As System.Windows.Forms.TabControl
    Friend WithEvents cmbSprache As System.Windows.Forms.ComboBox
    Friend WithEvents chkDefSpeichern As System.Windows.Forms.CheckBox
    Friend WithEvents cmdAlpOrdnen As System.Windows.Forms.Button
    Friend WithEvents imgOptionen As System.Windows.Forms.ImageList

    Private Sub frmOptionen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts with the first category radio button, so the first Show_Kateg call draws the
        ' TempKategEin list.
        rdbEin.Checked = True

        ' Globals go into the Temp fields here; the reverse calls in cmdOK_Click are the only
        ' place they go back.
        Call Swap_Kateg(KategEin, TempKategEin)
        Call Swap_Kateg(KategAusFix, TempKategAusFix)
        Call Swap_Kateg(KategAusVar, TempKategAusVar)
        Call Show_Kateg()
        Call Show_UnterKat()
        cmdAlpOrdnen.Image = imgOptionen.Images(0)

        Call Swap_StEinst(StandardEinstellungen, TempStandardEinst)
        Call Swap_Waehr(Waehrung, TempWaehrung)
        Call Show_Waehr()

        cmbSprache.Items.Clear()
        cmbSprache.Items.Add("Deutsch")
        cmbSprache.Items.Add("English")

        ' Unknown or empty language values fall back to German in the combo box.
        Select Case TempStandardEinst.Sprache
            Case "Deutsch"
                cmbSprache.Text = "Deutsch"
            Case "English"
                cmbSprache.Text = "English"
            Case Else
                cmbSprache.Text = "Deutsch"
        End Select

        ' The check box is read back into TempStandardEinst just before the settings are written
        ' in cmdOK_Click.
        chkDefSpeichern.Checked = TempStandardEinst.KategDefWerte

        If StandardEinstellungen.Vollversion = True Then
            Call Swap_TabPunkteKonten(TempTabPunkte, TabellePunkteKonten)
            Call Show_PunkteKonten()
        End If

        ' Tab page index 3 is disabled rather than removed, so the tab indices stay the same in
        ' both versions.
        If StandardEinstellungen.Vollversion = False Then tabOptionen.TabPages(3).Enabled = False

        Call Sprache_Einstellen_Optionen()
    End Sub

    Private Sub cmdZurueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZurueck.Click
        ' Reloading from the untouched globals throws away every edit made since the form opened.
        Call frmOptionen_Load(sender, e)
    End Sub

    Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        ' Nothing is written back, so all changes held in the Temp fields are lost.
        Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim DlgReturn As MsgBoxResult
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                DlgReturn = MsgBox("Die vorgenommenen Änderungen werden dauerhaft gespeichert. Soll der Vorgang fortgesetzt werden?", MsgBoxStyle.YesNo, MsgTitle)
            Case "English"
                DlgReturn = MsgBox("The changes you have made will be saved permanently. Do you want to continue?", MsgBoxStyle.YesNo, MsgTitle)
            Case Else
                DlgReturn = MsgBox("Die vorgenommenen Änderungen werden dauerhaft gespeichert. Soll der Vorgang fortgesetzt werden?", MsgBoxStyle.YesNo, MsgTitle)
        End Select

        ' Answering No leaves both the globals and the form state as they are, and the dialog
        ' stays open.
        If DlgReturn = MsgBoxResult.No Then Exit Sub

        ' Temp fields are passed back into the globals, the reverse direction of frmOptionen_Load.
        Call Swap_Kateg(TempKategEin, KategEin)
        Call Swap_Kateg(TempKategAusFix, KategAusFix)
        Call Swap_Kateg(TempKategAusVar, KategAusVar)


        ' The check box value must be stored before the settings are swapped, or it would not
        ' reach StandardEinstellungen.
        TempStandardEinst.KategDefWerte = chkDefSpeichern.Checked
        Call Swap_StEinst(TempStandardEinst, StandardEinstellungen)

        Call Swap_Waehr(TempWaehrung, Waehrung)
        ' The points grid of the main window is unbound while its table is rebuilt: Mono's
        ' read-only DataGrid loses its rows when they are added to its bound list.
        Dim PunkteQuelle As Object = FormHaupt.grdPunkteKonten.DataSource
        FormHaupt.grdPunkteKonten.DataSource = Nothing
        ' The original DataSource object is kept and re-assigned afterwards, so the grid binds
        ' again to whatever it showed before.
        Call Swap_TabPunkteKonten(TabellePunkteKonten, TempTabPunkte)
        FormHaupt.grdPunkteKonten.DataSource = PunkteQuelle
        Close()
    End Sub

    Private Sub lstKateg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstKateg.Click
        ' Clicking a category clears the subcategory selection, so at most one of the two lists
        ' shows a selection.
        lstUntKat.SelectedIndex = -1
    End Sub

    Private Sub lstKateg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstKateg.SelectedIndexChanged
        ' When the selection is cleared the index is -1, which is ignored so that IndexKateg keeps
        ' the last chosen category.
        If lstKateg.SelectedIndex > -1 Then
            IndexKateg = lstKateg.SelectedIndex
            Call Show_UnterKat()
        End If
    End Sub

    Private Sub lstUntKat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUntKat.Click
        ' Mirror of lstKateg_Click: selecting a subcategory deselects the category list, but
        ' IndexKateg stays on that category.
        lstKateg.SelectedIndex = -1
    End Sub

    Private Sub rdbEin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbEin.Click
        ' Each radio button redraws both lists from the array it stands for.
        Call Show_Kateg()
        Call Show_UnterKat()
    End Sub

    Private Sub rdbAusFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusFix.Click
        Call Show_Kateg()
        Call Show_UnterKat()
    End Sub

    Private Sub rdbAusVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusVar.Click
        Call Show_Kateg()
        Call Show_UnterKat()
    End Sub

    Private Sub txtKateg_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKateg.KeyPress
        ' Enter in either text box acts like the add button. That button decides between adding a
        ' category and a subcategory from which box holds text, not from which box had focus.
        If e.KeyChar = ChrW(Keys.Enter) Then Call cmdKatHinzfg_Click(sender, e)
    End Sub

    Private Sub txtUntkat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUntkat.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then Call cmdKatHinzfg_Click(sender, e)
    End Sub

    Private Sub cmdKatHinzfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKatHinzfg.Click
        ' A non-empty category box always wins. If both boxes hold text, only the category is
        ' added, and the subcategory text is lost when both boxes are cleared at the end.
        If txtKateg.Text <> "" Then
            If rdbEin.Checked = True Then
                If Not IsNothing(TempKategEin) Then
                    ' The array grows by one. The new category starts with UnterKateg = {"break"}
                    ' and DefWert = {0}, so both arrays share upper bound 0.
                    ReDim Preserve TempKategEin(UBound(TempKategEin) + 1)
                    TempKategEin(UBound(TempKategEin)).Name = txtKateg.Text
                    ReDim Preserve TempKategEin(UBound(TempKategEin)).DefWert(0)
                    TempKategEin(UBound(TempKategEin)).DefWert(0) = 0
                    ReDim Preserve TempKategEin(UBound(TempKategEin)).UnterKateg(0)
                    TempKategEin(UBound(TempKategEin)).UnterKateg(0) = "break"
                Else
                    ' A Nothing array means the list has no categories yet, so it is created with
                    ' a single element instead of being grown.
                    ReDim TempKategEin(0)
                    TempKategEin(0).Name = txtKateg.Text
                    ReDim TempKategEin(0).DefWert(0)
                    TempKategEin(0).DefWert(0) = 0
                    ReDim TempKategEin(0).UnterKateg(0)
                    TempKategEin(0).UnterKateg(0) = "break"
                End If
            End If

            If rdbAusFix.Checked = True Then
                If Not IsNothing(TempKategAusFix) Then
                    ReDim Preserve TempKategAusFix(UBound(TempKategAusFix) + 1)
                    TempKategAusFix(UBound(TempKategAusFix)).Name = txtKateg.Text
                    ReDim Preserve TempKategAusFix(UBound(TempKategAusFix)).DefWert(0)
                    TempKategAusFix(UBound(TempKategAusFix)).DefWert(0) = 0
                    ReDim Preserve TempKategAusFix(UBound(TempKategAusFix)).UnterKateg(0)
                    TempKategAusFix(UBound(TempKategAusFix)).UnterKateg(0) = "break"
                Else
                    ReDim TempKategAusFix(0)
                    TempKategAusFix(0).Name = txtKateg.Text
                    ReDim TempKategAusFix(0).DefWert(0)
                    TempKategAusFix(0).DefWert(0) = 0
                    ReDim TempKategAusFix(0).UnterKateg(0)
                    TempKategAusFix(0).UnterKateg(0) = "break"
                End If
            End If

            If rdbAusVar.Checked = True Then
                If Not IsNothing(TempKategAusVar) Then
                    ReDim Preserve TempKategAusVar(UBound(TempKategAusVar) + 1)
                    TempKategAusVar(UBound(TempKategAusVar)).Name = txtKateg.Text
                    ReDim Preserve TempKategAusVar(UBound(TempKategAusVar)).DefWert(0)
                    TempKategAusVar(UBound(TempKategAusVar)).DefWert(0) = 0
                    ReDim Preserve TempKategAusVar(UBound(TempKategAusVar)).UnterKateg(0)
                    TempKategAusVar(UBound(TempKategAusVar)).UnterKateg(0) = "break"
                Else
                    ReDim TempKategAusVar(0)
                    TempKategAusVar(0).Name = txtKateg.Text
                    ReDim TempKategAusVar(0).DefWert(0)
                    TempKategAusVar(0).DefWert(0) = 0
                    ReDim TempKategAusVar(0).UnterKateg(0)
                    TempKategAusVar(0).UnterKateg(0) = "break"
                End If
            End If
            Call Show_Kateg()
            ' Selecting the new last entry raises SelectedIndexChanged, which points IndexKateg at
            ' it and redraws its subcategories.
            lstKateg.SelectedIndex = lstKateg.Items.Count - 1
        End If
        If txtKateg.Text = "" And txtUntkat.Text <> "" Then
            ' With no category selected, for example right after a subcategory was added, the
            ' earlier IndexKateg is used as the target.
            If lstKateg.SelectedIndex > -1 Then IndexKateg = lstKateg.SelectedIndex
            If rdbEin.Checked = True Then
                ' A subcategory cannot be added while the chosen list has no categories. The
                ' message appears in the current language and the boxes are not cleared.
                If IsNothing(TempKategEin) Then
                    Select Case StandardEinstellungen.Sprache
                        Case "Deutsch"
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", MsgBoxStyle.OkOnly, MsgTitle)
                        Case "English"
                            MsgBox("In order to define a sub category, a category must exist!", MsgBoxStyle.OkOnly, MsgTitle)
                        Case Else
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", MsgBoxStyle.OkOnly, MsgTitle)
                    End Select
                    Exit Sub
                Else
                    ' The "break" end marker moves to a new last slot and the text takes its old
                    ' place. Example: {"Miete","break"} (upper bound 1) grows to upper bound 2,
                    ' then index 2 = "break" and index 1 = text, giving {"Miete","text","break"}.
                    ReDim Preserve TempKategEin(IndexKateg).UnterKateg(UBound(TempKategEin(IndexKateg).UnterKateg) + 1)
                    TempKategEin(IndexKateg).UnterKateg(UBound(TempKategEin(IndexKateg).UnterKateg)) = "break"
                    TempKategEin(IndexKateg).UnterKateg(UBound(TempKategEin(IndexKateg).UnterKateg) - 1) = txtUntkat.Text
                    ' DefWert is resized to UnterKateg's new upper bound, 2 in the example, and
                    ' its new last value is set to 0, which keeps both arrays the same length.
                    ReDim Preserve TempKategEin(IndexKateg).DefWert(UBound(TempKategEin(IndexKateg).UnterKateg))
                    TempKategEin(IndexKateg).DefWert(UBound(TempKategEin(IndexKateg).UnterKateg)) = 0
                End If
            End If

            ' The same insertion as above, applied to the second category list.
            If rdbAusFix.Checked = True Then
                If IsNothing(TempKategAusFix) Then
                    Select Case StandardEinstellungen.Sprache
                        Case "Deutsch"
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", MsgBoxStyle.OkOnly, MsgTitle)
                        Case "English"
                            MsgBox("In order to define a sub category, a category must exist!", MsgBoxStyle.OkOnly, MsgTitle)
                        Case Else
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", MsgBoxStyle.OkOnly, MsgTitle)
                    End Select
                    Exit Sub
                Else
                    ReDim Preserve TempKategAusFix(IndexKateg).UnterKateg(UBound(TempKategAusFix(IndexKateg).UnterKateg) + 1)
                    TempKategAusFix(IndexKateg).UnterKateg(UBound(TempKategAusFix(IndexKateg).UnterKateg)) = "break"
                    TempKategAusFix(IndexKateg).UnterKateg(UBound(TempKategAusFix(IndexKateg).UnterKateg) - 1) = txtUntkat.Text
                    ReDim Preserve TempKategAusFix(IndexKateg).DefWert(UBound(TempKategAusFix(IndexKateg).UnterKateg))
                    TempKategAusFix(IndexKateg).DefWert(UBound(TempKategAusFix(IndexKateg).UnterKateg)) = 0
                End If
            End If

            ' The same insertion as above, applied to the third category list.
            If rdbAusVar.Checked = True Then
                If IsNothing(TempKategAusVar) Then
                    Select Case StandardEinstellungen.Sprache
                        Case "Deutsch"
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", MsgBoxStyle.OkOnly, MsgTitle)
                        Case "English"
                            MsgBox("In order to define a sub category, a category must exist!", MsgBoxStyle.OkOnly, MsgTitle)
                        Case Else
                            MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!", MsgBoxStyle.OkOnly, MsgTitle)
                    End Select
                    Exit Sub
                Else
                    ReDim Preserve TempKategAusVar(IndexKateg).UnterKateg(UBound(TempKategAusVar(IndexKateg).UnterKateg) + 1)
                    TempKategAusVar(IndexKateg).UnterKateg(UBound(TempKategAusVar(IndexKateg).UnterKateg)) = "break"
                    TempKategAusVar(IndexKateg).UnterKateg(UBound(TempKategAusVar(IndexKateg).UnterKateg) - 1) = txtUntkat.Text
                    ReDim Preserve TempKategAusVar(IndexKateg).DefWert(UBound(TempKategAusVar(IndexKateg).UnterKateg))
                    TempKategAusVar(IndexKateg).DefWert(UBound(TempKategAusVar(IndexKateg).UnterKateg)) = 0
                End If
            End If

            Call Show_UnterKat()
            ' The category list is deselected so that the new subcategory can be highlighted.
            ' IndexKateg is unchanged because -1 is ignored in lstKateg_SelectedIndexChanged.
            lstKateg.SelectedIndex = -1
            ' The last entry of the redrawn subcategory list is selected.
            lstUntKat.SelectedIndex = lstUntKat.Items.Count - 1
        End If
        ' Both boxes are emptied in every case except the no-category message exits above.
        txtKateg.Clear()
        txtUntkat.Clear()

    End Sub

End Class
