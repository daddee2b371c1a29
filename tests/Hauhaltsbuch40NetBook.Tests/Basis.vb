'–––––––––––––––––––––––––––––––––––––––––––––
' Beschreibung: Gemeinsamer Aufbau der Tests. Jeder Test beginnt in einem eigenen leeren
'           Arbeitsordner (dort legt das Programm seinen Datenordner an), in deutscher
'           Ländereinstellung, und startet das Hauptfenster so wie das Programm selbst.
'  Programm: Haushaltsbuch 4.0 NetBook
'–––––––––––––––––––––––––––––––––––––––––––––
Public MustInherit Class Basis
    Protected Haupt As frmHaushaltsbuch_40
    Private Ordner, AltOrdner As String

    <SetUp()> Public Sub Vorbereiten()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        AltOrdner = IO.Directory.GetCurrentDirectory()
        Ordner = IO.Path.Combine(IO.Path.GetTempPath(), "hb-test-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Ordner)
        IO.Directory.SetCurrentDirectory(Ordner)
    End Sub

    <TearDown()> Public Sub Aufraeumen()
        Dialoge.Leeren()
        Dim Offen As New List(Of Form)
        For Each f As Form In Application.OpenForms
            Offen.Add(f)
        Next
        For Each f As Form In Offen
            f.Dispose()
        Next
        IO.Directory.SetCurrentDirectory(AltOrdner)
        IO.Directory.Delete(Ordner, True)
    End Sub

    ' Startet das Hauptfenster (Load liest alle Daten aus dem Arbeitsordner).
    Protected Function Starten() As frmHaushaltsbuch_40
        Haupt = New frmHaushaltsbuch_40
        Haupt.Show()
        Application.DoEvents()
        Return Haupt
    End Function

    ' Schließt über Datei -> Beenden, das alles speichert.
    Protected Sub Beenden()
        Haupt.mnuBeenden.PerformClick()
        Application.DoEvents()
    End Sub

    ' Bucht einen Betrag wie der Benutzer: Kategorie, Betrag, Enter im Betragsfeld.
    Protected Sub Buche_Einnahme(ByVal Betrag As String, Optional ByVal Kategorie As String = "")
        Haupt.cmbEinKat.Text = Kategorie
        Haupt.txtEinBetrag.Text = Betrag
        Tippe_Enter(Haupt.txtEinBetrag)
    End Sub

    Protected Sub Buche_Ausgabe(ByVal Betrag As String, ByVal Fix As Boolean, Optional ByVal Kategorie As String = "")
        If Fix Then Haupt.rdbAusFix.PerformClick() Else Haupt.rdbAusVar.PerformClick()
        Haupt.cmbAusKat.Text = Kategorie
        Haupt.txtAusBetrag.Text = Betrag
        Tippe_Enter(Haupt.txtAusBetrag)
    End Sub

    ' Löst das KeyPress-Ereignis mit Enter aus, wie ein Tastendruck im Feld.
    Protected Shared Sub Tippe_Enter(ByVal Feld As Control)
        Dim Methode = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Methode.Invoke(Feld, New Object() {New KeyPressEventArgs(Chr(13))})
        Application.DoEvents()
    End Sub
End Class
