'–––––––––––––––––––––––––––––––––––––––––––––
' Beschreibung: Tests des Druckens: Datei -> Drucken (frmDrucken) und Grafik drucken im
'           Auswertungsfenster, über den PDF-Drucker (Basis.Gedruckter_Text).
'           Mono druckt Text um den Faktor 100/72 zu weit rechts und unten (libgdiplus);
'           geprüft werden daher Texte, die trotzdem auf der Seite landen.
'  Programm: Haushaltsbuch 4.0 NetBook
'–––––––––––––––––––––––––––––––––––––––––––––
<TestFixture()> Public Class DruckenTests
    Inherits Basis

    <Test()> Public Sub Grafik_drucken()
        Starten_als_Vollversion()
        Buche_Einnahme("1000")
        Buche_Ausgabe("300", True)
        Buche_Ausgabe("200", False)
        Dim Text As String = Drucke_Grafik(False)
        StringAssert.Contains("Gesamtübersicht für " & MonthName(Today.Month) & " " & Today.Year, Text)
        StringAssert.Contains("1000,00 EUR", Text)
        Assert.AreEqual(1, Seiten(Text))
        ' Quer steht der Titel über der Mitte des breiteren Blatts, also weiter rechts.
        Assert.Greater(Spalte(Drucke_Grafik(True), "Gesamtübersicht"), Spalte(Text, "Gesamtübersicht"))
    End Sub

    <Test()> Public Sub Datei_Drucken()
        Starten()
        Buche_Einnahme("12,50", "Lohn")
        Buche_Ausgabe("3,25", True, "Miete")
        Buche_Ausgabe("1,10", False, "Essen")
        Dim Ausgabengrafik As Boolean = True
        Dim Text As String = Drucke_Uebersicht(Sub(d)
                                                   Ausgabengrafik = d.chkDruckenAusgaben.Enabled
                                                   d.chkDruckenTabUebers.Checked = True
                                                   d.chkDruckenTabGesamt.Checked = True
                                                   d.chkDruckenMonat.Checked = True
                                               End Sub)
        Assert.IsFalse(Ausgabengrafik, "die Ausgabengrafik gehört zur Vollversion")
        For Each Teil As String In New String() {"Zusammenfassung für " & MonthName(Today.Month) & " " & Today.Year,
                                                 "Übersicht der Kategorien", "Einnahmen und Ausgaben", "Lohn", "Miete", "Essen",
                                                 Today.ToString("dd.MM.yyyy"), "12,50 EUR", "3,25 EUR", "1,10 EUR"}
            StringAssert.Contains(Teil, Text)
        Next
        ' Die Auswahl gilt beim nächsten Mal, auch nach einem Neustart.
        Beenden()
        Starten()
        Dim Auswahl As String = ""
        Dialoge.Beantworte(Sub(f)
                               Dim d As frmDrucken = CType(f, frmDrucken)
                               Auswahl = d.chkDruckenTabUebers.Checked & " " & d.chkDruckenTabGesamt.Checked & " " & d.chkDruckenMonat.Checked
                               d.cmdAbbrechen.PerformClick()
                           End Sub)
        Haupt.mnuDrucken.PerformClick()
        Assert.AreEqual("True True True", Auswahl)
    End Sub

    ' 80 Buchungen in der Gesamtaufstellung brauchen mehr als eine Seite.
    <Test()> Public Sub Drucken_ueber_mehrere_Seiten()
        Starten()
        For i As Integer = 1 To 80
            Buche_Einnahme(CStr(i), "Posten" & i)
        Next
        Dim Text As String = Drucke_Uebersicht(Sub(d)
                                                   d.chkDruckenTabUebers.Checked = False
                                                   d.chkDruckenTabGesamt.Checked = True
                                                   d.chkDruckenMonat.Checked = False
                                               End Sub)
        Assert.Greater(Seiten(Text), 1)
        ' Erste und letzte Zeile; die Zeilen am Fuß jeder Seite druckt Mono unterhalb des Blattes.
        StringAssert.Contains("Posten1 ", Text)
        StringAssert.Contains("Posten80", Text)
        ' Quer sind die Seiten kürzer, es werden mehr.
        Dim Quer As String = Drucke_Uebersicht(Sub(d)
                                                   d.chkDruckenTabUebers.Checked = False
                                                   d.prtDocHaupt.DefaultPageSettings.Landscape = True
                                               End Sub)
        Assert.Greater(Seiten(Quer), Seiten(Text))
    End Sub

    ' 36 variable Ausgaben füllen die Kategorienübersicht (mit den Schriften dieser Maschine) bis
    ' genau an den Fuß der ersten Seite; die Gesamtaufstellung beginnt mit ihrer Überschrift auf
    ' der zweiten.
    <Test()> Public Sub Uebersicht_bis_zum_Seitenende()
        Starten()
        For i As Integer = 1 To 36
            Buche_Ausgabe(CStr(i), False, "K" & i)
        Next
        Dim Text As String = Drucke_Uebersicht(Sub(d)
                                                   d.chkDruckenTabUebers.Checked = True
                                                   d.chkDruckenTabGesamt.Checked = True
                                                   d.chkDruckenMonat.Checked = False
                                               End Sub)
        Assert.AreEqual(2, Seiten(Text))
        StringAssert.Contains("Einnahmen und Ausgaben", Text)
    End Sub

    ' Vollversion: die Ausgabengrafik als Säulen, fixe und variable Ausgaben mit ihren Kategorien.
    <Test()> Public Sub Drucken_Ausgabengrafik()
        Starten_als_Vollversion()
        Buche_Ausgabe("500", True, "Miete")
        Buche_Ausgabe("50", False, "Essen")
        Dim Text As String = Drucke_Uebersicht(Sub(d)
                                                   d.chkDruckenTabUebers.Checked = False
                                                   d.chkDruckenTabGesamt.Checked = False
                                                   d.chkDruckenMonat.Checked = False
                                                   d.chkDruckenAusgaben.Checked = True
                                                   d.rdbDruckenSaeule.Checked = True
                                               End Sub)
        StringAssert.Contains("Übersicht variable Ausgaben", Text)
        StringAssert.Contains("Miete", Text)
        StringAssert.Contains("Essen", Text)
        StringAssert.Contains("500,00", Text, "Wert über der Säule")
    End Sub

    ' Ohne Buchungen druckt Datei -> Drucken nichts und sagt es.
    <Test()> Public Sub Drucken_ohne_Daten()
        Starten()
        Dim Meldung As String = ""
        Dialoge.Beantworte(Sub(f)
                               CType(f, frmDrucken).cmdDrucken.PerformClick()
                               f.Close()
                           End Sub)
        Dialoge.Beantworte(Sub(f)
                               ' Mono hält den Text der MsgBox im Feld msgbox_text seines MessageBoxForm.
                               Meldung = CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                               f.Close()
                           End Sub)
        Haupt.mnuDrucken.PerformClick()
        Assert.AreEqual("Keine Daten für einen Ausdruck vorhanden!", Meldung)
        Assert.AreEqual(2, Dialoge.Titel.Count, "kein Druckdialog")
    End Sub
    ' Grafik drucken im Auswertungsfenster der Monatsübersicht, hochkant oder quer.
    Private Function Drucke_Grafik(ByVal Quer As Boolean) As String
        Return Gedruckter_Text(Sub()
                                   Dialoge.Beantworte(Sub(f)
                                                          CType(f, frmGrafik).prtDocGrafik.DefaultPageSettings.Landscape = Quer
                                                          CType(f, frmGrafik).mnuDrucken.PerformClick()
                                                          CType(f, frmGrafik).mnuBeenden.PerformClick()
                                                      End Sub)
                                   Dialoge.Klicke(MsgBoxResult.Ok)
                                   Haupt.mnuMonat.PerformClick()
                               End Sub)
    End Function

    ' Spalte, in der Teil in seiner Zeile des gedruckten Textes beginnt.
    Private Shared Function Spalte(ByVal Text As String, ByVal Teil As String) As Integer
        For Each Zeile As String In Text.Split(vbLf)
            If Zeile.Contains(Teil) Then Return Zeile.IndexOf(Teil)
        Next
        Return -1
    End Function

    ' Datei -> Drucken: Auswahl stellt das Fenster ein, dann Drucken und OK im Druckdialog.
    Private Function Drucke_Uebersicht(ByVal Auswahl As Action(Of frmDrucken)) As String
        Return Gedruckter_Text(Sub()
                                   Dialoge.Beantworte(Sub(f)
                                                          Auswahl(CType(f, frmDrucken))
                                                          CType(f, frmDrucken).cmdDrucken.PerformClick()
                                                      End Sub)
                                   Dialoge.Klicke(MsgBoxResult.Ok)
                                   Haupt.mnuDrucken.PerformClick()
                               End Sub)
    End Function

End Class
