''' <summary>
''' Lets the user edit one booked entry of whichever shared table AktuelleTabelle names
''' ("Einnahmen", "AusgabenFix" or "AusgabenVar"). On Load it applies the UI language, finds the
''' table row that matches the row selected in that table's grid on FormHaupt, copies the row's five
''' columns into the controls, and then fills the category and subcategory lists from the matching
''' shared category array. Choosing another category rebuilds the subcategory list. OK, or Enter in
''' the amount box, writes the first four columns back into the remembered row and closes; the fifth
''' column is only shown in a label and is never written. An unknown table name, or no matching
''' selected row, closes the dialog instead.
''' </summary>
Public Class frmEintragAendern
    ' The table row that Load found and showed. OK writes back to it, even if the selection in
    ' the main window has changed while the dialog was open.
    Private Ind As Integer

    Private Sub frmEintragAendern_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Sprache_Einstellen_EintrAend()
        'Fenster mit Werten füllen
        Select Case AktuelleTabelle
            Case "Einnahmen"
                Ind = Get_SelIndex(TabelleEinnahmen, FormHaupt.grdEin)
                Anzeige_Fenster(TabelleEinnahmen, Ind)

            Case "AusgabenFix"
                Ind = Get_SelIndex(TabelleAusgabenFix, FormHaupt.grdAusFix)
                Anzeige_Fenster(TabelleAusgabenFix, Ind)

            Case "AusgabenVar"
                Ind = Get_SelIndex(TabelleAusgabenVar, FormHaupt.grdAusVar)
                Anzeige_Fenster(TabelleAusgabenVar, Ind)

            ' The same three names are checked again in Anzeige_Kateg, Anzeige_UnterKateg and the
            ' OK handler, so a new table name has to be added in all four places.
            Case Else
                Me.Close()
        End Select

    End Sub

    'Kontrolle Eingaben Textboxen
    Private Sub txtAendBetrag_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAendBetrag.TextChanged
        ' The text and caret position are copied out, handed to Kontr_TextBox_Zahl, and then
        ' written back, so whatever that call leaves in the two variables becomes the box's
        ' content and caret.
        Dim SelStart As Integer
        Dim Text As String

        SelStart = txtAendBetrag.SelectionStart
        Text = txtAendBetrag.Text

        Kontr_TextBox_Zahl(Text, SelStart)

        txtAendBetrag.Text = Text
        ' Assigning Text moves the caret to the start of the box, so the saved position is
        ' restored to keep it where the user was typing.
        txtAendBetrag.SelectionStart = SelStart
    End Sub
    Private Sub txtAendBetrag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAendBetrag.KeyPress

        ' Enter arrives here as character 13, which equals Keys.Enter, and saves exactly as the OK
        ' button would, including the empty-amount check.
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmdAendOK_Click(sender, e)
        End If

    End Sub

    'Events Auswahl
    Private Sub cmbAendKat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAendKat.SelectedIndexChanged
        ' Rebuilds the subcategory list for the category now in cmbAendKat, so the list never
        ' offers subcategories that belong to another category.
        Anzeige_UnterKateg()

        If cmbAendUntKat.Items.Count > 0 Then
            ' Preselects the first subcategory, so the row is never saved with a subcategory left
            ' over from the previous category.
            cmbAendUntKat.Text = cmbAendUntKat.Items.Item(0)
        Else
            cmbAendUntKat.Text = ""
        End If
    End Sub

    'Ende Events Auswahl
    Private Sub cmdAendOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAendOK.Click
        ' An empty amount changes nothing and the dialog stays open, as an empty amount in the
        ' main window books nothing.
        If txtAendBetrag.Text = "" Then Exit Sub

        'Daten in Tabellen speichern
        Select Case AktuelleTabelle
            ' Only columns 0 to 3 are written; column 4, shown in lblAendWaehr, keeps its stored
            ' value.
            Case "Einnahmen"
                TabelleEinnahmen.Rows.Item(Ind).Item(0) = cmbAendKat.Text
                TabelleEinnahmen.Rows.Item(Ind).Item(1) = cmbAendUntKat.Text
                TabelleEinnahmen.Rows.Item(Ind).Item(2) = dtpAendDatum.Value
                ' The amount is converted to Single under the current culture and stored as text
                ' with two decimals, e.g. "12,5" under a German culture becomes "12,50". If the
                ' text cannot be converted, the cast throws after columns 0 to 2 are already
                ' assigned, and the dialog stays open.
                TabelleEinnahmen.Rows.Item(Ind).Item(3) = Format(CType(txtAendBetrag.Text, Single), "0.00")

            Case "AusgabenFix"
                TabelleAusgabenFix.Rows.Item(Ind).Item(0) = cmbAendKat.Text
                TabelleAusgabenFix.Rows.Item(Ind).Item(1) = cmbAendUntKat.Text
                TabelleAusgabenFix.Rows.Item(Ind).Item(2) = dtpAendDatum.Value
                TabelleAusgabenFix.Rows.Item(Ind).Item(3) = Format(CType(txtAendBetrag.Text, Single), "0.00")

            Case "AusgabenVar"
                TabelleAusgabenVar.Rows.Item(Ind).Item(0) = cmbAendKat.Text
                TabelleAusgabenVar.Rows.Item(Ind).Item(1) = cmbAendUntKat.Text
                TabelleAusgabenVar.Rows.Item(Ind).Item(2) = dtpAendDatum.Value
                TabelleAusgabenVar.Rows.Item(Ind).Item(3) = Format(CType(txtAendBetrag.Text, Single), "0.00")

            Case Else

        End Select

        Me.Close()

    End Sub

    'Events Sprache

    Private Sub Sprache_Einstellen_EintrAend()
        ' Any setting other than "English" gets the German captions, including an empty or unknown
        ' value.
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Me.Text = "Eintrag ändern"
                Me.lblAendKat.Text = "Kategorie"
                Me.lblAendUnterKat.Text = "Unterkategorie"
                Me.lblAendDatum.Text = "Datum"
                Me.lblAendBetrag.Text = "Betrag"

            Case "English"
                Me.Text = "Change entry"
                Me.lblAendKat.Text = "Category"
                Me.lblAendUnterKat.Text = "Sub category"
                Me.lblAendDatum.Text = "Date"
                Me.lblAendBetrag.Text = "Amount"

            Case Else
                Me.Text = "Eintrag ändern"
                Me.lblAendKat.Text = "Kategorie"
                Me.lblAendUnterKat.Text = "Unterkategorie"
                Me.lblAendDatum.Text = "Datum"
                Me.lblAendBetrag.Text = "Betrag"

        End Select
    End Sub

    'Ende Events Sprache

    Private Function Get_SelIndex(ByVal Tabelle As DataTable, ByVal Grid As DataGrid) As Integer
        ' This Ind is local and shadows the class field, so the search does not overwrite the row
        ' remembered for OK.
        Dim Ind, SelInd As Integer

        SelInd = -1
        Get_SelIndex = -1

        If Tabelle.Rows.Count > 0 Then
            For Ind = 0 To Tabelle.Rows.Count - 1 Step 1
                ' Only the first selected grid row counts; with several rows selected, the later
                ' ones are ignored.
                If Grid.IsSelected(Ind) Then
                    SelInd = Ind
                    Exit For
                End If
            Next Ind

            If SelInd > -1 Then
                For Ind = 0 To Tabelle.Rows.Count - 1 Step 1
                    ' The grid row number is not used as a table index. Instead, the table row
                    ' whose columns 0 to 4 all equal that grid row's cells is searched for, so if
                    ' two rows hold identical values, the first one in the table is returned. And
                    ' evaluates all five comparisons even after one fails.
                    If Grid.Item(SelInd, 0) = Tabelle.Rows.Item(Ind).Item(0) And _
                            Grid.Item(SelInd, 1) = Tabelle.Rows.Item(Ind).Item(1) And _
                            Grid.Item(SelInd, 2) = Tabelle.Rows.Item(Ind).Item(2) And _
                            Grid.Item(SelInd, 3) = Tabelle.Rows.Item(Ind).Item(3) And _
                            Grid.Item(SelInd, 4) = Tabelle.Rows.Item(Ind).Item(4) Then

                        Get_SelIndex = Ind
                        Exit For
                    End If
                Next Ind
            End If

            Return Get_SelIndex
        Else
            Return -1
        End If

    End Function

    Private Sub Anzeige_Fenster(ByVal Tabelle As DataTable, ByVal Index As Integer)

        ' -1 means no selected row or no match, and the dialog closes without filling anything.
        If Index > -1 Then
            cmbAendKat.Text = Tabelle.Rows.Item(Index).Item(0)
            cmbAendUntKat.Text = Tabelle.Rows.Item(Index).Item(1)
            dtpAendDatum.Value = Tabelle.Rows.Item(Index).Item(2)
            txtAendBetrag.Text = Tabelle.Rows.Item(Index).Item(3)
            lblAendWaehr.Text = Tabelle.Rows.Item(Index).Item(4)

            ' This runs after cmbAendKat.Text is set, because Anzeige_UnterKateg looks up the
            ' category by that text.
            Call Anzeige_Kateg()
            Call Anzeige_UnterKateg()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Appends names without clearing the list, so it relies on being called once per dialog. If
    ''' the category array is Nothing, the list stays empty.
    ''' </summary>
    Private Sub Anzeige_Kateg()
        Dim Ind As Integer

        Select Case AktuelleTabelle
            Case "Einnahmen"
                If Not IsNothing(KategEin) Then
                    For Ind = 0 To UBound(KategEin, 1) Step 1
                        cmbAendKat.Items.Add(KategEin(Ind).Name)
                    Next Ind
                End If

            Case "AusgabenFix"
                If Not IsNothing(KategAusFix) Then
                    For Ind = 0 To UBound(KategAusFix, 1) Step 1
                        cmbAendKat.Items.Add(KategAusFix(Ind).Name)
                    Next Ind
                End If

            Case "AusgabenVar"
                If Not IsNothing(KategAusVar) Then
                    For Ind = 0 To UBound(KategAusVar, 1) Step 1
                        cmbAendKat.Items.Add(KategAusVar(Ind).Name)
                    Next Ind
                End If

            Case Else
                Me.Close()
        End Select
    End Sub

    Private Sub Anzeige_UnterKateg()
        Dim Ind, IndKat As Integer
        ' -1 marks "category not found". An unknown category name, or an empty one, leaves the
        ' cleared subcategory list empty.
        IndKat = -1

        Me.cmbAendUntKat.Items.Clear()

        Select Case AktuelleTabelle
            Case "Einnahmen"
                If Not IsNothing(KategEin) Then
                    For Ind = 0 To UBound(KategEin, 1) Step 1
                        If KategEin(Ind).Name = cmbAendKat.Text Then
                            IndKat = Ind
                            Exit For
                        End If
                    Next Ind
                    If IndKat > -1 Then
                        ' Only indexes 0 to UBound-1 are listed, so the element at the upper bound
                        ' never appears. For example, with upper bound 3, indexes 0, 1 and 2 are
                        ' added, and with upper bound 0 nothing is added.
                        If UBound(KategEin(IndKat).UnterKateg) > 0 Then
                            For Ind = 0 To UBound(KategEin(IndKat).UnterKateg) - 1 Step 1
                                cmbAendUntKat.Items.Add(KategEin(IndKat).UnterKateg(Ind))
                            Next Ind
                        End If
                    End If
                End If

            Case "AusgabenFix"
                If Not IsNothing(KategAusFix) Then
                    For Ind = 0 To UBound(KategAusFix, 1) Step 1
                        If KategAusFix(Ind).Name = cmbAendKat.Text Then
                            IndKat = Ind
                            Exit For
                        End If
                    Next Ind
                    If IndKat > -1 Then
                        If UBound(KategAusFix(IndKat).UnterKateg) > 0 Then
                            For Ind = 0 To UBound(KategAusFix(IndKat).UnterKateg) - 1 Step 1
                                cmbAendUntKat.Items.Add(KategAusFix(IndKat).UnterKateg(Ind))
                            Next Ind
                        End If
                    End If
                End If

            Case "AusgabenVar"
                If Not IsNothing(KategAusVar) Then
                    For Ind = 0 To UBound(KategAusVar, 1) Step 1
                        If KategAusVar(Ind).Name = cmbAendKat.Text Then
                            IndKat = Ind
                            Exit For
                        End If
                    Next Ind
                    If IndKat > -1 Then
                        If UBound(KategAusVar(IndKat).UnterKateg) > 0 Then
                            For Ind = 0 To UBound(KategAusVar(IndKat).UnterKateg) - 1 Step 1
                                cmbAendUntKat.Items.Add(KategAusVar(IndKat).UnterKateg(Ind))
                            Next Ind
                        End If
                    End If
                End If

            Case Else
                Me.Close()
        End Select
    End Sub

End Class
