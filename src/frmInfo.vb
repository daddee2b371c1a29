Public Class frmInfo
    '–––––––––––––––––––––––––––––––––––––––––––––
    ' Beschreibung: Info-Fenster mit Programmname und Version
    '  Programm: Haushaltsbuch 4.0 NetBook
    '–––––––––––––––––––––––––––––––––––––––––––––

    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Me.Text = "Info"
                Me.lblVersion.Text = "Version " & Application.ProductVersion

            Case "English"
                Me.Text = "About"
                Me.lblVersion.Text = "Version " & Application.ProductVersion

            Case Else
                Me.Text = "Info"
                Me.lblVersion.Text = "Version " & Application.ProductVersion

        End Select
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
