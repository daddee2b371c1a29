''' <summary>
''' Lets the user enter an activation key and, if the key check accepts it, marks the shared
''' settings as the full version. The language setting chooses both the captions, set once on load,
''' and the messages shown on each click. Nothing but an accepted key changes the full-version flag,
''' so closing the form by any other way leaves it as it was.
''' </summary>
Public Class frmAnmeldung

    ''' <summary>
    ''' The captions are set here, before the form is first shown, so the designer texts are never
    ''' visible.
    ''' </summary>
    Private Sub frmAnmeldung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Fenster zum Anmelden der Vollversion
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        Sprache_Einstellen_Anmeldung()
    End Sub

    Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        ' Schließen ohne Änderung; Vollversion bleibt wie sie ist.
        Me.Close()
    End Sub

    Private Sub cmdAnmelden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnmelden.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Schlüssel prüfen lassen. Nur ein angenommener Schlüssel schaltet
        '           die Vollversion frei und schließt das Fenster; sonst bleibt es offen.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '–––––––––––––––––––––––––––––––––––––––––––––
        'Leerer Schlüssel: Meldung, keine Prüfung
        If Trim(txtSchluessel.Text) = "" Then
            ' Unknown languages get the German text, just as the captions do.
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    MsgBox("Bitte geben Sie einen Freischaltschlüssel ein!", MsgBoxStyle.OkOnly, MsgTitle)
                Case "English"
                    MsgBox("Please enter an activation key!", MsgBoxStyle.OkOnly, MsgTitle)
                Case Else
                    MsgBox("Bitte geben Sie einen Freischaltschlüssel ein!", MsgBoxStyle.OkOnly, MsgTitle)
            End Select
            Exit Sub
        End If

        ' Whitespace at the ends of the key is stripped for both the empty test and the check, so
        ' " ABC " is checked as "ABC".
        If LizenzServer.Pruefe_Schluessel(Trim(txtSchluessel.Text)) = True Then
            ' The flag is set before the form closes, so code that runs after the form is gone
            ' already sees the full version.
            StandardEinstellungen.Vollversion = True
            Me.Close()
        Else
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    MsgBox("Der Freischaltschlüssel wurde nicht angenommen! Das Programm bleibt die kostenlose Version.", MsgBoxStyle.OkOnly, MsgTitle)
                Case "English"
                    MsgBox("The activation key was not accepted! The program stays the free version.", MsgBoxStyle.OkOnly, MsgTitle)
                Case Else
                    MsgBox("Der Freischaltschlüssel wurde nicht angenommen! Das Programm bleibt die kostenlose Version.", MsgBoxStyle.OkOnly, MsgTitle)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A new language needs a case here and in both message blocks of cmdAnmelden_Click, or it
    ''' silently falls back to German.
    ''' </summary>
    Private Sub Sprache_Einstellen_Anmeldung()
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Me.Text = "Vollversion anmelden"
                Me.lblSchluessel.Text = "Freischaltschlüssel"
                Me.cmdAnmelden.Text = "Anmelden"
                Me.cmdAbbrechen.Text = "Abbrechen"

            Case "English"
                Me.Text = "Activate full version"
                Me.lblSchluessel.Text = "Activation key"
                Me.cmdAnmelden.Text = "Activate"
                Me.cmdAbbrechen.Text = "Cancel"

            Case Else
                Me.Text = "Vollversion anmelden"
                Me.lblSchluessel.Text = "Freischaltschlüssel"
                Me.cmdAnmelden.Text = "Anmelden"
                Me.cmdAbbrechen.Text = "Abbrechen"

        End Select
    End Sub

End Class
