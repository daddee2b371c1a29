''' <summary>
''' Sets the window title from the language setting in StandardEinstellungen.Sprache and shows the
''' application's product version in a label when the window loads; the OK button closes the window.
''' </summary>
Public Class frmInfo
    '–––––––––––––––––––––––––––––––––––––––––––––
    ' Beschreibung: Info-Fenster mit Programmname und Version
    '  Programm: Haushaltsbuch 4.0 NetBook
    '–––––––––––––––––––––––––––––––––––––––––––––

    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Me.Text = "Info"

            Case "English"
                Me.Text = "About"

            ' An unknown or empty language setting falls back to the German title.
            Case Else
                Me.Text = "Info"

        End Select
        Me.lblVersion.Text = "Version " & Application.ProductVersion
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
