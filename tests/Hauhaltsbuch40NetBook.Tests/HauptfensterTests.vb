'–––––––––––––––––––––––––––––––––––––––––––––
' Beschreibung: Tests des Hauptfensters: Start, Buchen, Auswahl, Entfernen, Ändern,
'           Monatswechsel und Speichern beim Schließen.
'  Programm: Haushaltsbuch 4.0 NetBook
'–––––––––––––––––––––––––––––––––––––––––––––
<TestFixture()> Public Class HauptfensterTests
    Inherits Basis

    <Test()> Public Sub J01_Start_ohne_Daten()
        Starten()
        Assert.AreEqual("Haushaltsbuch 4.0 NetBook", Haupt.Text)
        Assert.AreEqual(Today.Month, Haupt.dtpDatum.Value.Month)
        Assert.AreEqual("EUR", Haupt.lblEinWaehr.Text)
        Assert.AreEqual("0,00", Haupt.lblTabEinSumme.Text)
        Assert.IsFalse(Haupt.mnuEinkListe.Enabled)
        Assert.IsTrue(IO.Directory.Exists("Daten"))
    End Sub

    <Test()> Public Sub J02_Einnahme_buchen()
        Starten()
        Buche_Einnahme("12,50")
        Buche_Einnahme("20,00")
        Assert.AreEqual("32,50", Haupt.lblTabEinSumme.Text)
        Assert.AreEqual("32,50", Haupt.lblGesEin.Text)
        Assert.AreEqual("32,50", Haupt.lblGesUebersch.Text)
        Assert.AreEqual(2, TabelleEinnahmen.Rows.Count)
    End Sub

    ' Mono's read-only DataGrid stops following clicks once a row is added to its empty list,
    ' so the rows are booked, the program is closed and started again before they are selected.
    <Test()> Public Sub J05_J06_Auswahl_Zwischensumme_und_Entfernen()
        Starten()
        Buche_Einnahme("12,50")
        Buche_Einnahme("20,00")
        Beenden()
        Starten()
        Waehle_Zeile(Haupt.grdEin, 1)
        Assert.AreEqual("20,00", Haupt.lblTabEinZwischenSumme.Text)
        Dialoge.Klicke(MsgBoxResult.Yes)
        Haupt.cmdTabEinEntf.PerformClick()
        Assert.AreEqual(1, TabelleEinnahmen.Rows.Count)
        Assert.AreEqual("12,50", Haupt.lblTabEinSumme.Text)
        Assert.AreEqual("12,50", Haupt.lblGesUebersch.Text)
    End Sub
End Class
