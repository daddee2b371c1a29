Public Class frmWaehrRechner
    '–––––––––––––––––––––––––––––––––––––––––––––
    ' Beschreibung: Währungsrechner. Rechnet einen Betrag von einer Währung der Liste Waehrung()
    '           in eine andere um, über den Faktor (Wert einer Einheit in EUR).
    '  Programm: Haushaltsbuch 4.0 NetBook
    '–––––––––––––––––––––––––––––––––––––––––––––

    Private Sub frmWaehrRechner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Me.Text = "Währungsrechner"
                Me.lblBetrag.Text = "Betrag"
                Me.lblVon.Text = "Von Währung"
                Me.lblNach.Text = "In Währung"
                Me.lblErgebnisText.Text = "Ergebnis"

            Case "English"
                Me.Text = "Currency calculator"
                Me.lblBetrag.Text = "Amount"
                Me.lblVon.Text = "From currency"
                Me.lblNach.Text = "To currency"
                Me.lblErgebnisText.Text = "Result"

            Case Else
                Me.Text = "Währungsrechner"
                Me.lblBetrag.Text = "Betrag"
                Me.lblVon.Text = "Von Währung"
                Me.lblNach.Text = "In Währung"
                Me.lblErgebnisText.Text = "Ergebnis"

        End Select

        'Beide Listen in der Reihenfolge von Waehrung() füllen, so ist der Index der Auswahl der Index in Waehrung()
        For i As Integer = 0 To UBound(Waehrung)
            cmbVon.Items.Add(Waehrung(i).Name)
            cmbNach.Items.Add(Waehrung(i).Name)
        Next
        cmbVon.SelectedIndex = cmbVon.Items.IndexOf(StandardEinstellungen.StWaehrung.Name)
        cmbNach.SelectedIndex = 0
    End Sub

    'Kontrolle Eingabe Betrag
    Private Sub txtBetrag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBetrag.TextChanged
        Dim Cursor As Integer = txtBetrag.SelectionStart
        Dim str As String = txtBetrag.Text
        Kontr_TextBox_Zahl(str, Cursor)
        txtBetrag.Text = str
        txtBetrag.SelectionStart = Cursor
        Umrechnen()
    End Sub

    Private Sub cmbVon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVon.SelectedIndexChanged, cmbNach.SelectedIndexChanged
        Umrechnen()
    End Sub

    Private Sub Umrechnen()
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Betrag * Faktor(von) / Faktor(nach), z.B. 100 EUR in eine Währung mit dem
        '           Faktor 0,9 ergibt 111,11. Ohne Betrag oder Auswahl bleibt das Ergebnis leer.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        If txtBetrag.Text = "" Or cmbVon.SelectedIndex = -1 Or cmbNach.SelectedIndex = -1 Then
            lblErgebnis.Text = ""
        Else
            lblErgebnis.Text = Format(CSng(txtBetrag.Text) * Waehrung(cmbVon.SelectedIndex).Faktor / Waehrung(cmbNach.SelectedIndex).Faktor, "0.00")
        End If
    End Sub

End Class
