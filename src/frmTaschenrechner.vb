Public Class frmTaschenrechner
    '–––––––––––––––––––––––––––––––––––––––––––––
    ' Beschreibung: Taschenrechner für + - x / mit = und Löschen. Die Zahlen werden in die
    '           Anzeige getippt oder über die Zifferntasten eingegeben.
    '  Programm: Haushaltsbuch 4.0 NetBook
    '–––––––––––––––––––––––––––––––––––––––––––––

    'Zwischenergebnis, offene Rechenart ("" = keine) und ob die nächste Ziffer eine neue Zahl beginnt
    Dim Ergebnis As Single
    Dim Operation As String = ""
    Dim NeueEingabe As Boolean = True
    'Dezimaltrennzeichen der aktuellen Kultur
    Dim Komma As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator

    Private Sub frmTaschenrechner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Me.Text = "Taschenrechner"

            Case "English"
                Me.Text = "Calculator"

            Case Else
                Me.Text = "Taschenrechner"

        End Select

        cmdKomma.Text = Komma
        Anzeige_Setzen("0")
    End Sub

#Region "Eingabe"
    Private Sub cmdZiffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd0.Click, cmd1.Click, cmd2.Click, cmd3.Click, cmd4.Click, cmd5.Click, cmd6.Click, cmd7.Click, cmd8.Click, cmd9.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Die Ziffer der Taste wird an die Anzeige angehängt
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        If NeueEingabe Then txtAnzeige.Text = ""
        txtAnzeige.Text = txtAnzeige.Text & CType(sender, Button).Text
    End Sub

    Private Sub cmdKomma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKomma.Click
        If NeueEingabe Then txtAnzeige.Text = "0"
        If InStr(txtAnzeige.Text, Komma) = 0 Then txtAnzeige.Text = txtAnzeige.Text & Komma
    End Sub

    'Jede Änderung der Anzeige, die nicht von Anzeige_Setzen kommt, ist eine Eingabe
    Private Sub txtAnzeige_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnzeige.TextChanged
        NeueEingabe = False
    End Sub

    Private Sub txtAnzeige_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnzeige.KeyPress
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Getippte Ziffern und das Komma gehen in die Anzeige, + - * / wirken wie
        '           die Rechentasten, Enter und = wie die Taste =. Andere Zeichen werden verworfen.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        Select Case e.KeyChar
            Case "0"c To "9"c
                If NeueEingabe Then txtAnzeige.Text = ""

            Case Komma
                If NeueEingabe Then txtAnzeige.Text = "0" : txtAnzeige.SelectionStart = 1
                If InStr(txtAnzeige.Text, Komma) > 0 Then e.Handled = True

            Case ChrW(Keys.Back)

            Case "+"c
                cmdRechenart_Click(cmdPlus, e) : e.Handled = True
            Case "-"c
                cmdRechenart_Click(cmdMinus, e) : e.Handled = True
            Case "*"c
                cmdRechenart_Click(cmdMal, e) : e.Handled = True
            Case "/"c
                cmdRechenart_Click(cmdGeteilt, e) : e.Handled = True
            Case "="c, ChrW(Keys.Enter)
                cmdGleich_Click(cmdGleich, e) : e.Handled = True

            Case Else
                e.Handled = True

        End Select
    End Sub
#End Region

#Region "Rechnen"
    Private Sub cmdRechenart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlus.Click, cmdMinus.Click, cmdMal.Click, cmdGeteilt.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Eine offene Rechnung wird ausgeführt und die neue Rechenart gemerkt.
        '           Ohne neue Zahl seit der letzten Taste wird nur die Rechenart gewechselt.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        If Not NeueEingabe Then Rechnen()
        Operation = CType(sender, Button).Text
    End Sub

    Private Sub cmdGleich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGleich.Click
        If Not NeueEingabe Then Rechnen()
        Operation = ""
    End Sub

    Private Sub cmdLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoeschen.Click
        Ergebnis = 0
        Operation = ""
        Anzeige_Setzen("0")
    End Sub

    Private Sub Rechnen()
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Verrechnet die Zahl der Anzeige mit dem Zwischenergebnis nach der offenen
        '           Rechenart und zeigt das Ergebnis. Eine Division durch 0 zeigt einen Fehler
        '           und beginnt neu mit 0.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim Wert As Single = 0
        If IsNumeric(txtAnzeige.Text) Then Wert = CSng(txtAnzeige.Text)

        Select Case Operation
            Case "+"
                Ergebnis = Ergebnis + Wert
            Case "-"
                Ergebnis = Ergebnis - Wert
            Case "x"
                Ergebnis = Ergebnis * Wert
            Case "/"
                If Wert = 0 Then
                    Ergebnis = 0
                    Select Case StandardEinstellungen.Sprache
                        Case "Deutsch"
                            Anzeige_Setzen("Division durch 0 nicht möglich")
                        Case "English"
                            Anzeige_Setzen("Division by 0 not possible")
                        Case Else
                            Anzeige_Setzen("Division durch 0 nicht möglich")
                    End Select
                    Exit Sub
                End If
                Ergebnis = Ergebnis / Wert
            Case Else
                Ergebnis = Wert
        End Select

        Anzeige_Setzen(CStr(Ergebnis))
    End Sub

    'Ergebnisse und Meldungen: die nächste Ziffer beginnt eine neue Zahl
    Private Sub Anzeige_Setzen(ByVal Text As String)
        txtAnzeige.Text = Text
        NeueEingabe = True
    End Sub
#End Region

End Class
