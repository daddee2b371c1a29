'–––––––––––––––––––––––––––––––––––––––––––––
' Beschreibung: Tests des Hauptfensters: Start, Buchen, Auswahl, Entfernen, Ändern,
'           Monatswechsel und Speichern beim Schließen.
'  Programm: Haushaltsbuch 4.0 NetBook
'–––––––––––––––––––––––––––––––––––––––––––––
<TestFixture()> Public Class HauptfensterTests
    Inherits Basis

    <Test()> Public Sub J01_Start_ohne_Daten()
        Starten()
        Assert.That(Haupt.Text, Is.EqualTo("Haushaltsbuch 4.0 NetBook"))
        Assert.That(Haupt.dtpDatum.Value.Month, Is.EqualTo(Today.Month))
        Assert.That(Haupt.lblEinWaehr.Text, Is.EqualTo("EUR"))
        Assert.That(Haupt.lblTabEinSumme.Text, Is.EqualTo("0,00"))
        Assert.That(Haupt.mnuEinkListe.Enabled, Is.False)
        Assert.That(IO.Directory.Exists("Daten"), Is.True)
    End Sub

    <Test()> Public Sub J02_Einnahme_buchen()
        Starten()
        Buche_Einnahme("12,50")
        Buche_Einnahme("20,00")
        Assert.That(Haupt.lblTabEinSumme.Text, Is.EqualTo("32,50"))
        Assert.That(Haupt.lblGesEin.Text, Is.EqualTo("32,50"))
        Assert.That(Haupt.lblGesUebersch.Text, Is.EqualTo("32,50"))
        Assert.That(TabelleEinnahmen.Rows.Count, Is.EqualTo(2))
    End Sub
End Class
