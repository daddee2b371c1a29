'–––––––––––––––––––––––––––––––––––––––––––––
' Beschreibung: Beantwortet die modalen Fenster eines Tests (Dialoge und MsgBox) der Reihe
'           nach: jede Antwort gilt dem nächsten modalen Fenster, das sich öffnet.
'  Programm: Haushaltsbuch 4.0 NetBook
'–––––––––––––––––––––––––––––––––––––––––––––
Public Class Dialoge
    Private Shared ReadOnly Antworten As New Queue(Of Action(Of Form))
    Private Shared ReadOnly Beantwortet As New List(Of Form)
    Private Shared WithEvents Uhr As New Timer With {.Interval = 20}
    ' Titel der beantworteten Fenster, in ihrer Reihenfolge
    Public Shared ReadOnly Titel As New List(Of String)
    ' Ein modales Fenster, auf das keine Antwort wartet (nach zehn Sekunden), oder eine MsgBox
    ' ohne die erwartete Schaltfläche wird geschlossen, damit der Test scheitert statt zu hängen;
    ' was geschah, steht dann hier.
    Public Shared Fehler As String = ""
    Private Shared Wartet_Seit As Date = Date.MaxValue
    Private Shared Letzte_Antwort As Date = Date.MaxValue

    Public Shared Sub Starten()
        Uhr.Start()
    End Sub

    Public Shared Sub Beantworte(ByVal Antwort As Action(Of Form))
        Antworten.Enqueue(Antwort)
        Uhr.Start()
    End Sub

    ' Klickt in einer MsgBox oder einem Druckdialog die Schaltfläche des Ergebnisses (Yes, No, OK, Cancel).
    Public Shared Sub Klicke(ByVal Ergebnis As MsgBoxResult)
        Beantworte(Sub(f)
                       For Each c As Control In f.Controls
                           If TypeOf c Is Button AndAlso String.Equals(c.Text.Replace("&", ""), Ergebnis.ToString(), StringComparison.OrdinalIgnoreCase) Then
                               CType(c, Button).PerformClick()
                               Exit Sub
                           End If
                       Next
                       Fehler = "Keine Schaltfläche " & Ergebnis.ToString() & " in " & f.Text
                       f.Close()
                   End Sub)
    End Sub

    Public Shared ReadOnly Property Offen As Integer
        Get
            Return Antworten.Count
        End Get
    End Property

    Public Shared Sub Leeren()
        Antworten.Clear()
        Beantwortet.Clear()
        Titel.Clear()
        Fehler = ""
        Wartet_Seit = Date.MaxValue
        Letzte_Antwort = Date.MaxValue
        Uhr.Stop()
    End Sub

    ' Ein geschlossenes Fenster kann wiederkommen (derselbe Druckdialog beim nächsten Druck). Es
    ' fällt beim Verbergen aus der Liste, nicht erst beim nächsten Tick: zwischen zwei Drucken
    ' tickt die Uhr unter Mono nicht immer.
    Private Shared Sub Verborgen(ByVal sender As Object, ByVal e As EventArgs)
        If Not CType(sender, Form).Visible Then Beantwortet.Remove(sender)
    End Sub

    Private Shared Sub Uhr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Uhr.Tick
        Dim Letztes As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then Letztes = f
            If f.Modal AndAlso f.Visible AndAlso Not Beantwortet.Contains(f) Then
                If Antworten.Count = 0 Then
                    If Wartet_Seit = Date.MaxValue Then Wartet_Seit = Now
                    If Now < Wartet_Seit.AddSeconds(10) Then Exit Sub
                    Fehler = "Unbeantwortetes Fenster " & f.Text
                    Antworten.Enqueue(Sub(Fenster) Fenster.Close())
                End If
                Wartet_Seit = Date.MaxValue
                Beantwortet.Add(f)
                RemoveHandler f.VisibleChanged, AddressOf Verborgen
                AddHandler f.VisibleChanged, AddressOf Verborgen
                Titel.Add(f.Text)
                ' Erst nach dem Tick ausführen: Mono lässt den Timer nicht wieder ticken, solange
                ' sein Tick läuft, und die Antwort kann ein weiteres modales Fenster öffnen.
                f.BeginInvoke(Antworten.Dequeue(), f)
                Letzte_Antwort = Now
                Exit Sub
            End If
        Next
        ' Bleibt ein beantwortetes modales Fenster 30 Sekunden ohne neue Antwort offen (die Antwort
        ' schlug fehl), wird es ebenso geschlossen.
        If Letztes IsNot Nothing AndAlso Now > Letzte_Antwort.AddSeconds(30) Then
            If Fehler = "" Then Fehler = "Offen gebliebenes Fenster " & Letztes.Text
            Letzte_Antwort = Now
            Letztes.Close()
        End If
    End Sub
End Class
