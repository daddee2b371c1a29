'–––––––––––––––––––––––––––––––––––––––––––––
' Beschreibung: Tests der Auswertungen (frmGrafik): Monats- und Jahresübersicht, Ausgaben-
'           übersichten, Jahresentwicklung, Grafik-Optionen und Farben. Das Programm zeichnet
'           die Diagramme direkt auf den Bildschirm (CreateGraphics); geprüft wird deshalb ein
'           Bildschirmfoto des Diagrammfelds auf die Farben aus GrafikStandardEinstellungen.
'  Programm: Haushaltsbuch 4.0 NetBook
'–––––––––––––––––––––––––––––––––––––––––––––
<TestFixture()> Public Class GrafikTests
    Inherits Basis

    <Test()> Public Sub Monatsuebersicht()
        Starten()
        Buche_Einnahme("1000")
        Buche_Ausgabe("300", True)
        Buche_Ausgabe("200", False)
        Dim Summen As String = "", Drucken As Boolean = True, Bild As Bitmap = Nothing, Leiste As Bitmap = Nothing
        Dialoge.Beantworte(Sub(f)
                               Dim g As frmGrafik = CType(f, frmGrafik)
                               Summen = g.lblEin.Text & " " & g.lblAusFix.Text & " " & g.lblAusVar.Text & " " & g.lblUebersch.Text & " " & g.lblUeberWaehr4.Text
                               Drucken = g.mnuDrucken.Enabled
                               Bild = Foto(g.picGrafik)
                               ' Über der Client-Fläche steht die Menüleiste (Datei, Extras) mit schwarzer Schrift.
                               Dim Oben As Point = g.PointToScreen(Point.Empty)
                               Leiste = Foto(New Rectangle(Oben.X, Oben.Y - SystemInformation.MenuHeight, 100, SystemInformation.MenuHeight))
                               g.mnuBeenden.PerformClick()
                           End Sub)
        Haupt.mnuMonat.PerformClick()
        Assert.AreEqual("1000,00 300,00 200,00 500,00 EUR", Summen)
        Assert.IsFalse(Drucken, "Grafik drucken gehört zur Vollversion")
        Assert.Greater(Punkte(Leiste, Color.Black), 50, "Menüleiste des Fensters")
        For Each Farbe As Color In New Color() {Color.Green, Color.Red, Color.Orange, Color.Blue}
            Assert.Greater(Punkte(Bild, Farbe), 100, "Säule in " & Farbe.Name)
        Next
    End Sub

    ' Zweig mit negativem Wert: der Fehlbetrag steht rot da und hängt als Säule unter der Nulllinie.
    <Test()> Public Sub Monatsfehlbetrag()
        Starten()
        Buche_Einnahme("100")
        Buche_Ausgabe("300", True)
        Dim Saldo As String = "", Farbe As Color, Bild As Bitmap = Nothing
        Dialoge.Beantworte(Sub(f)
                               Dim g As frmGrafik = CType(f, frmGrafik)
                               Saldo = g.lblUebersch.Text
                               Farbe = g.lblUebersch.ForeColor
                               Bild = Foto(g.picGrafik)
                               g.Close()
                           End Sub)
        Haupt.mnuMonat.PerformClick()
        Assert.AreEqual("-200,00", Saldo)
        Assert.AreEqual(Color.Red.ToArgb(), Farbe.ToArgb())
        Assert.Greater(Punkte(Bild, Color.Blue), 100, "Fehlbetragssäule")
    End Sub

    ' Monat B wird in EUR gebucht, dieser Monat nach dem Wechsel der Standardwährung auf USD
    ' (1 USD = 0,5 EUR): die Jahressumme rechnet B um (100 EUR = 200 USD) und zählt 500 USD dazu.
    <Test()> Public Sub Jahresuebersicht()
        Starten()
        Haupt.dtpDatum.Value = Anderer_Monat()
        Buche_Einnahme("100")
        Haupt.dtpDatum.Value = Today
        Waehrungen_einstellen("USD", "USD", "0,5", "")
        Buche_Einnahme("500")
        Dim Summe As String = "", Waehrung As String = "", Bild As Bitmap = Nothing, Groesse As Size
        Dialoge.Beantworte(Sub(f)
                               Dim g As frmGrafik = CType(f, frmGrafik)
                               Summe = g.lblEin.Text
                               Waehrung = g.lblUeberWaehr1.Text
                               Groesse = g.picGrafik.Size
                               Bild = Foto(g.picGrafik)
                               g.Close()
                           End Sub)
        Haupt.mnuJahr.PerformClick()
        Assert.AreEqual("700,00", Summe)
        Assert.AreEqual("USD", Waehrung)
        ' Die höchste Säule misst 70 Einheiten (von 100): Monat B = 200 / 500 * 70 = 28 Einheiten.
        Dim Spalte As Integer = CInt((12 + 12 * (Anderer_Monat().Month - 1)) * Groesse.Width / 160)
        Dim Saeule As Integer = Punkte(Bild, Color.Green, New Rectangle(Spalte, 0, 1, Bild.Height))
        Assert.AreEqual(28, Saeule * 100 / Groesse.Height, 1.5, "Höhe der Einnahmensäule von Monat B")
    End Sub

    ' Ein Monat, dessen Währung nicht mehr in der Liste steht, ergibt "Fehler" in der Jahresübersicht;
    ' Grafik drucken (Vollversion) druckt solche Daten nicht.
    <Test()> Public Sub Jahresuebersicht_Fehler_bei_fehlender_Waehrung()
        Starten_als_Vollversion()
        Waehrungen_einstellen("USD", "USD", "0,5", "")
        Haupt.dtpDatum.Value = Anderer_Monat()
        Waehrungen_einstellen("EUR", "", "", "USD")
        Dim Summen As String = ""
        Dialoge.Beantworte(Sub(f)
                               Dim g As frmGrafik = CType(f, frmGrafik)
                               Summen = g.lblEin.Text & " " & g.lblAusFix.Text & " " & g.lblAusVar.Text & " " & g.lblUebersch.Text
                               g.mnuDrucken.PerformClick()
                               g.Close()
                           End Sub)
        Haupt.mnuJahr.PerformClick()
        Assert.AreEqual("Fehler Fehler Fehler Fehler", Summen)
        Assert.AreEqual(5, Dialoge.Titel.Count, "kein Druckdialog")
    End Sub

    <Test()> Public Sub Monatliche_Ausgabenuebersicht()
        Starten_als_Vollversion()
        Buche_Ausgabe("500", True, "Miete")
        Buche_Ausgabe("100", True, "Strom")
        Buche_Ausgabe("50", False, "Essen")
        Dim Titel As String = "", Bild As Bitmap = Nothing
        Dialoge.Beantworte(Sub(f)
                               Titel = f.Text
                               Bild = Foto(CType(f, frmGrafik).picGrafik)
                               f.Close()
                           End Sub)
        Haupt.mnuAusgabenMon.PerformClick()
        Assert.AreEqual("Aufteilung der Ausgaben für den Monat " & MonthName(Today.Month) & " " & Today.Year, Titel)
        ' Oben die fixen Ausgaben (zwei Kategorien: Rot, Blau), unten die variablen (eine: Rot).
        Dim Oben As New Rectangle(0, 0, Bild.Width, Bild.Height \ 2)
        Dim Unten As New Rectangle(0, Bild.Height \ 2, Bild.Width, Bild.Height \ 2)
        Assert.Greater(Punkte(Bild, Color.Red, Oben), 1000, "Miete")
        Assert.Greater(Punkte(Bild, Color.Blue, Oben), 100, "Strom")
        Assert.Greater(Punkte(Bild, Color.Red, Unten), 1000, "Essen")
        Assert.AreEqual(0, Punkte(Bild, Color.Blue, Unten))
    End Sub

    ' Sind beide Summen 0, bleibt das Bild leer; fehlt nur eine Art, bleibt ihre Hälfte leer.
    <Test()> Public Sub Ausgabenuebersicht_zeichnet_nur_vorhandene_Ausgaben()
        Starten_als_Vollversion()
        Buche_Einnahme("100")
        Dim Bild As Bitmap = Nothing
        Dim Antwort As Action(Of Form) = Sub(f)
                                             Bild = Foto(CType(f, frmGrafik).picGrafik)
                                             f.Close()
                                         End Sub
        Dialoge.Beantworte(Antwort)
        Haupt.mnuAusgabenMon.PerformClick()
        Assert.AreEqual(Bild.Width * Bild.Height, Punkte(Bild, Color.White), "ohne Ausgaben nichts gezeichnet")
        Buche_Ausgabe("50", False, "Essen")
        Dialoge.Beantworte(Antwort)
        Haupt.mnuAusgabenMon.PerformClick()
        Assert.AreEqual(0, Punkte(Bild, Color.Red, New Rectangle(0, 0, Bild.Width, Bild.Height \ 2)), "keine fixen Ausgaben")
        Assert.Greater(Punkte(Bild, Color.Red, New Rectangle(0, Bild.Height \ 2, Bild.Width, Bild.Height \ 2)), 1000, "variable Ausgaben")
    End Sub

    ' Miete in diesem Monat, Strom in einem anderen: die Jahresübersicht zeigt beide.
    <Test()> Public Sub Jaehrliche_Ausgabenuebersicht()
        Starten_als_Vollversion()
        Buche_Ausgabe("500", True, "Miete")
        Haupt.dtpDatum.Value = Anderer_Monat()
        Buche_Ausgabe("100", True, "Strom")
        Beenden()
        Starten()
        Dim Titel As String = "", Bild As Bitmap = Nothing
        Dialoge.Beantworte(Sub(f)
                               Titel = f.Text
                               Bild = Foto(CType(f, frmGrafik).picGrafik)
                               f.Close()
                           End Sub)
        Haupt.mnuAusgabenJahr.PerformClick()
        Assert.AreEqual("Aufteilung der Ausgaben für das Jahr " & Today.Year, Titel)
        Dim Oben As New Rectangle(0, 0, Bild.Width, Bild.Height \ 2)
        Assert.Greater(Punkte(Bild, Color.Red, Oben), 1000, "Miete")
        Assert.Greater(Punkte(Bild, Color.Blue, Oben), 100, "Strom aus dem anderen Monat")
    End Sub

    ' Eine Linie je Kategorie in den Entwicklungsfarben (Lohn Rot, Zinsen Blau); eine in der Liste
    ' abgewählte Kategorie verschwindet aus dem Diagramm. Nach dem Wechsel zu den fixen Ausgaben
    ' zeigt die Liste deren Haken.
    <Test()> Public Sub Jaehrliche_Entwicklung()
        Starten_als_Vollversion()
        Buche_Einnahme("1000", "Lohn")
        Buche_Einnahme("300", "Zinsen")
        Buche_Ausgabe("500", True, "Miete")
        Buche_Ausgabe("100", True, "Strom")
        Beenden()
        Starten()
        Dim Liste As String = "", Vorher As Bitmap = Nothing, Nachher As Bitmap = Nothing, Haken As Integer = -1
        Dialoge.Beantworte(Sub(f)
                               Dim g As frmGrafik = CType(f, frmGrafik)
                               For i As Integer = 0 To g.lstKateg.Items.Count - 1
                                   Liste &= g.lstKateg.Items(i) & "=" & g.lstKateg.GetItemChecked(i) & " "
                               Next
                               Vorher = Foto(g.picGrafik)
                               ' Ein Klick auf "Zinsen": CheckOnClick hakt ab, MouseUp zeichnet neu.
                               g.lstKateg.SetItemChecked(1, False)
                               Dim Zeile As Rectangle = g.lstKateg.GetItemRectangle(1)
                               Rufe(g.lstKateg, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, Zeile.X + 5, Zeile.Y + 2, 0))
                               Nachher = Foto(g.picGrafik)
                               g.rdbAusgFix.PerformClick()
                               Dim Gezeigt As Bitmap = Foto(g.lstKateg)
                               g.lstKateg.Refresh()
                               Haken = Unterschiede(Gezeigt, Foto(g.lstKateg))
                               g.Close()
                           End Sub)
        Haupt.mnuEntwicklung.PerformClick()
        Assert.AreEqual("Lohn=True Zinsen=True ", Liste)
        Assert.Greater(Punkte(Vorher, Color.Red), 10, "Lohn")
        Assert.Greater(Punkte(Vorher, Color.Blue), 10, "Zinsen")
        Assert.Greater(Punkte(Nachher, Color.Red), 10, "Lohn bleibt")
        Assert.AreEqual(0, Punkte(Nachher, Color.Blue), "Zinsen abgewählt")
        Assert.AreEqual(0, Haken, "Haken der fixen Ausgaben")
    End Sub

    ' Optionen -> Säulenfarbe der Einnahmen über den Farbdialog; das Diagramm zeichnet neu.
    <Test()> Public Sub Grafikoptionen_Saeulenfarbe()
        Starten()
        Buche_Einnahme("1000")
        Dim Optionen As frmGrafikOptionen = Nothing
        Dim Fotos As Bitmap() = Fotos_vor_und_nach_Optionen()
        Dialoge.Beantworte(Sub(f)
                               Optionen = CType(f, frmGrafikOptionen)
                               Optionen.cmdUebersSaeule1.PerformClick()
                               Optionen.cmdOK.PerformClick()
                           End Sub)
        Dialoge.Beantworte(Sub(f) Farbe_waehlen(f, Optionen.dlgColor, Color.Purple))
        Haupt.mnuMonat.PerformClick()
        Assert.Greater(Punkte(Fotos(0), Color.Green), 1000, "Farbe vorher")
        Assert.Greater(Punkte(Fotos(1), Color.Purple), 1000, "neue Farbe")
        Assert.AreEqual(0, Punkte(Fotos(1), Color.Green), "alte Farbe")
    End Sub

    ' Ausgaben: Säulen statt Torte und die erste Palettenfarbe über frmGrafikOptFarben.
    <Test()> Public Sub Grafikoptionen_Palette_und_Saeulendiagramm()
        Starten_als_Vollversion()
        Buche_Ausgabe("500", True, "Miete")
        Dim Farben As frmGrafikOptFarben = Nothing
        Dim Fotos As Bitmap() = Fotos_vor_und_nach_Optionen()
        Dialoge.Beantworte(Sub(f)
                               Dim o As frmGrafikOptionen = CType(f, frmGrafikOptionen)
                               o.tabGrafikOpt.SelectedTab = o.tabAusgaben
                               o.rdbAusgSaeule.PerformClick()
                               o.cmdAusgFarbenMon.PerformClick()
                               o.cmdOK.PerformClick()
                           End Sub)
        Dialoge.Beantworte(Sub(f)
                               Farben = CType(f, frmGrafikOptFarben)
                               Farben.cmdFarbe1.PerformClick()
                               Farben.cmdOK.PerformClick()
                           End Sub)
        Dialoge.Beantworte(Sub(f) Farbe_waehlen(f, Farben.dlgAusgFarben, Color.Purple))
        Haupt.mnuAusgabenMon.PerformClick()
        ' Zeichenfläche 150 x 100: die Torte ist ein Kreis um (30, 27) mit Radius 20, die Säule steht
        ' bei x 26..69, y 10..45.
        Dim Vorher As Bitmap = Fotos(0), Bild As Bitmap = Fotos(1)
        Assert.AreEqual(Color.Red.ToArgb(), Vorher.GetPixel(Vorher.Width * 15 \ 150, Vorher.Height * 27 \ 100).ToArgb(), "Torte vorher")
        Assert.AreEqual(Color.Purple.ToArgb(), Bild.GetPixel(Bild.Width * 60 \ 150, Bild.Height * 40 \ 100).ToArgb(), "Säule")
        Assert.AreEqual(Color.White.ToArgb(), Bild.GetPixel(Bild.Width * 15 \ 150, Bild.Height * 27 \ 100).ToArgb(), "keine Torte")
    End Sub

    ' Beantwortet das Auswertungsfenster: ein Bild vor und eines nach Extras -> Optionen, dann
    ' schließen. Die beiden Bilder stehen im Array, sobald das Fenster beantwortet ist.
    Private Shared Function Fotos_vor_und_nach_Optionen() As Bitmap()
        Dim Fotos(1) As Bitmap
        Dialoge.Beantworte(Sub(f)
                               Dim g As frmGrafik = CType(f, frmGrafik)
                               Fotos(0) = Foto(g.picGrafik)
                               g.mnuOptionen.PerformClick()
                               Fotos(1) = Foto(g.picGrafik)
                               g.Close()
                           End Sub)
        Return Fotos
    End Function

    ' Extras -> Optionen, Währungen: fügt Neu mit Faktor hinzu, wählt die Standardwährung,
    ' entfernt Weg; OK und Ja speichern.
    Private Sub Waehrungen_einstellen(ByVal Standard As String, ByVal Neu As String, ByVal Faktor As String, ByVal Weg As String)
        Dialoge.Beantworte(Sub(f)
                               Dim o As frmOptionen = CType(f, frmOptionen)
                               o.tabOptionen.SelectedTab = o.tabWaehr
                               If Neu <> "" Then
                                   o.txtWaehrName.Text = Neu
                                   o.txtWaehrFaktor.Text = Faktor
                                   o.cmdWaehrHinzfg.PerformClick()
                               End If
                               o.cmbWaehrStdWaehr.SelectedIndex = o.cmbWaehrStdWaehr.Items.IndexOf(Standard)
                               If Weg <> "" Then
                                   For i As Integer = 0 To o.lstWaehrWaehr.Items.Count - 1
                                       If CStr(o.lstWaehrWaehr.Items(i)).StartsWith(Weg) Then o.lstWaehrWaehr.SelectedIndex = i
                                   Next
                                   o.cmdWaehrEntf.PerformClick()
                               End If
                               o.cmdOK.PerformClick()
                           End Sub)
        Dialoge.Klicke(MsgBoxResult.Yes)
        Haupt.mnuOptionen.PerformClick()
    End Sub

    ' Ein anderer Monat desselben Jahres (April oder September). Seine Säulen stehen rechts der
    ' Gruppe "Jahresübersicht", die unter Mono vergrößert in den linken Rand des Diagramms ragt.
    Private Shared Function Anderer_Monat() As Date
        Return New Date(Today.Year, If(Today.Month <= 6, 9, 4), 1)
    End Function

    ' Antwort für den Farbdialog: die Farbe einstellen, wie sie der Benutzer wählt, und OK klicken.
    Private Shared Sub Farbe_waehlen(ByVal Fenster As Form, ByVal Dialog As ColorDialog, ByVal Farbe As Color)
        Dialog.Color = Farbe
        For Each c As Control In Fenster.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = "OK" Then CType(c, Button).PerformClick()
        Next
    End Sub

    ' Zahl der Bildpunkte genau in Farbe (im ganzen Bild oder im Bereich).
    Private Shared Function Punkte(ByVal Bild As Bitmap, ByVal Farbe As Color, Optional ByVal Bereich As Rectangle = Nothing) As Integer
        If Bereich.IsEmpty Then Bereich = New Rectangle(0, 0, Bild.Width, Bild.Height)
        Dim Daten As Imaging.BitmapData = Bild.LockBits(Bereich, Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim Werte(Bereich.Width * Bereich.Height - 1) As Integer
        For Zeile As Integer = 0 To Bereich.Height - 1
            Runtime.InteropServices.Marshal.Copy(Daten.Scan0 + Zeile * Daten.Stride, Werte, Zeile * Bereich.Width, Bereich.Width)
        Next
        Bild.UnlockBits(Daten)
        Punkte = 0
        For Each Wert As Integer In Werte
            If Wert = Farbe.ToArgb() Then Punkte += 1
        Next
    End Function
End Class
