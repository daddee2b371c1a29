'–––––––––––––––––––––––––––––––––––––––––––––
' Beschreibung: Tests des Extras- und des ?-Menüs: Taschenrechner, Währungsrechner,
'           Vollversion anmelden, Einkaufsliste (Vollversion), Info und Hilfe.
'  Programm: Haushaltsbuch 4.0 NetBook
'–––––––––––––––––––––––––––––––––––––––––––––
<TestFixture()> Public Class ExtrasTests
    Inherits Basis

    <Test()> Public Sub Taschenrechner()
        Starten()
        Haupt.mnuTaschenrechner.PerformClick()
        Dim Rechner As frmTaschenrechner = CType(Application.OpenForms("frmTaschenrechner"), frmTaschenrechner)
        Assert.IsTrue(Rechner.Visible)
        Assert.IsFalse(Rechner.Modal)
        Assert.AreEqual("Taschenrechner", Rechner.Text)
        Tippe(Rechner, "12,5+7,5=")
        Assert.AreEqual("20", Rechner.txtAnzeige.Text)
    End Sub

    ' Division durch 0 meldet den Fehler; die nächste Rechnung beginnt neu bei 0.
    <Test()> Public Sub Regel_Taschenrechner_Division_durch_0()
        Starten()
        Haupt.mnuTaschenrechner.PerformClick()
        Dim Rechner As frmTaschenrechner = CType(Application.OpenForms("frmTaschenrechner"), frmTaschenrechner)
        Tippe(Rechner, "8/0=")
        Assert.AreEqual("Division durch 0 nicht möglich", Rechner.txtAnzeige.Text)
        Tippe(Rechner, "4+1=")
        Assert.AreEqual("5", Rechner.txtAnzeige.Text)
    End Sub

    ' Die zweite Währung wird wie vom Benutzer in den Optionen angelegt.
    <Test()> Public Sub Waehrungsrechner()
        Starten()
        Dialoge.Beantworte(Sub(f)
                               Dim Optionen As frmOptionen = CType(f, frmOptionen)
                               Optionen.tabOptionen.SelectedIndex = 1
                               Optionen.txtWaehrName.Text = "USD"
                               Optionen.txtWaehrFaktor.Text = "0,9"
                               Optionen.cmdWaehrHinzfg.PerformClick()
                               Optionen.cmdOK.PerformClick()
                           End Sub)
        Dialoge.Klicke(MsgBoxResult.Yes)
        Haupt.mnuOptionen.PerformClick()
        Haupt.mnuWaehrRechner.PerformClick()
        Dim Rechner As frmWaehrRechner = CType(Application.OpenForms("frmWaehrRechner"), frmWaehrRechner)
        Assert.IsFalse(Rechner.Modal)
        Assert.AreEqual("EUR", Rechner.cmbVon.Text)
        Rechner.txtBetrag.Text = "100"
        Rechner.cmbNach.SelectedItem = "USD"
        Assert.AreEqual("111,11", Rechner.lblErgebnis.Text)
    End Sub

    ' Ein leerer Betrag lässt das Ergebnis leer, andere Zeichen als Ziffern und Komma werden entfernt.
    <Test()> Public Sub Regel_Waehrungsrechner_leerer_und_falscher_Betrag()
        Starten()
        Haupt.mnuWaehrRechner.PerformClick()
        Dim Rechner As frmWaehrRechner = CType(Application.OpenForms("frmWaehrRechner"), frmWaehrRechner)
        Rechner.txtBetrag.Text = "7"
        Rechner.txtBetrag.Text = ""
        Assert.AreEqual("", Rechner.lblErgebnis.Text)
        Rechner.txtBetrag.Text = "abc"
        Assert.AreEqual("", Rechner.txtBetrag.Text)
        Assert.AreEqual("", Rechner.lblErgebnis.Text)
        Rechner.txtBetrag.Text = "1x2,5,0"
        Assert.AreEqual("12,50", Rechner.txtBetrag.Text)
        Assert.AreEqual("12,50", Rechner.lblErgebnis.Text)
    End Sub

    ' Ein leerer Schlüssel wird mit einer Meldung abgewiesen, ein eingegebener vom Lizenzserver
    ' (Platzhalter) abgelehnt; das Fenster bleibt offen und wird mit Abbrechen geschlossen.
    <Test()> Public Sub Vollversion_anmelden()
        Starten()
        Dim Meldungen As New List(Of String)
        Dim Offen_nach_Ablehnung As Boolean
        ' Liest den Text der MsgBox (Mono zeichnet ihn selbst, er steht im Feld msgbox_text) und bestätigt sie.
        Dim Lesen_und_OK As Action(Of Form) = Sub(f)
                                                   Meldungen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                                   f.DialogResult = DialogResult.OK
                                               End Sub
        Dialoge.Beantworte(Sub(f)
                               Dim Anmeldung As frmAnmeldung = CType(f, frmAnmeldung)
                               Anmeldung.cmdAnmelden.PerformClick()
                               Anmeldung.txtSchluessel.Text = "ABCD-1234-EFGH"
                               Anmeldung.cmdAnmelden.PerformClick()
                               Offen_nach_Ablehnung = Anmeldung.Visible
                               Anmeldung.cmdAbbrechen.PerformClick()
                           End Sub)
        Dialoge.Beantworte(Lesen_und_OK)
        Dialoge.Beantworte(Lesen_und_OK)
        Haupt.mnuKaufen.PerformClick()
        Assert.AreEqual("Vollversion anmelden", Dialoge.Titel(0))
        Assert.AreEqual(2, Meldungen.Count)
        StringAssert.Contains("Bitte geben Sie einen Freischaltschlüssel ein", Meldungen(0))
        StringAssert.Contains("nicht angenommen", Meldungen(1))
        Assert.IsTrue(Offen_nach_Ablehnung)
        Assert.AreEqual("Haushaltsbuch 4.0 NetBook", Haupt.Text)
        Assert.IsFalse(Haupt.mnuEinkListe.Enabled)
        Assert.IsFalse(Haupt.mnuAusgabenMon.Enabled)
        Assert.IsFalse(Haupt.tabTabelle.TabPages(3).Enabled)
    End Sub

    <Test()> Public Sub Einkaufsliste()
        Starten_als_Vollversion()
        Assert.AreEqual("Haushaltsbuch 4.0 NetBook PREMIUM", Haupt.Text)
        Haupt.mnuEinkListe.PerformClick()
        Dim Liste As frmEinkListe = CType(Application.OpenForms("frmEinkListe"), frmEinkListe)
        Liste.txtEinkListe.Text = "Milch" & vbLf & "Brot"
        Liste.cmdOK.PerformClick()
        StringAssert.Contains("Brot", IO.File.ReadAllText(IO.Path.Combine("Daten", "EinkListe.gei")))
        Beenden()
        Starten()
        Haupt.mnuEinkListe.PerformClick()
        Liste = CType(Application.OpenForms("frmEinkListe"), frmEinkListe)
        Assert.AreEqual("Milch" & vbLf & "Brot", Liste.txtEinkListe.Text)
        Dim Gedruckt As String = Drucke_Liste(Liste)
        StringAssert.Contains("Milch", Gedruckt)
        StringAssert.Contains("Brot", Gedruckt)
        ' Eine lange Liste endet auf jeder Seite am unteren Rand und geht auf der nächsten weiter,
        ' hochkant wie quer (dort sind die Seiten kürzer).
        Liste.txtEinkListe.Text = Posten(55)
        Assert.AreEqual(2, Seiten(Drucke_Liste(Liste)))
        Liste.txtEinkListe.Text = Posten(70)
        Liste.prtDocEinkListe.DefaultPageSettings.Landscape = True
        Assert.AreEqual(3, Seiten(Drucke_Liste(Liste)))
        Dialoge.Klicke(MsgBoxResult.Yes)
        Liste.cmdLoeschen.PerformClick()
        Assert.AreEqual("", Liste.txtEinkListe.Text)
        Liste.cmdOK.PerformClick()
        Assert.AreEqual("", IO.File.ReadAllText(IO.Path.Combine("Daten", "EinkListe.gei")))
    End Sub

    ' Solange das Fenster offen ist, ist der Menüpunkt gesperrt; Nein behält die Liste; auch das
    ' Schließen über das Fenster speichert; eine leere Liste fragt nichts und druckt nichts.
    <Test()> Public Sub Regel_Einkaufsliste_Menue_Nein_und_leere_Liste()
        Starten_als_Vollversion()
        Haupt.mnuEinkListe.PerformClick()
        Dim Liste As frmEinkListe = CType(Application.OpenForms("frmEinkListe"), frmEinkListe)
        Assert.IsFalse(Haupt.mnuEinkListe.Enabled)
        Liste.txtEinkListe.Text = "Milch"
        Dialoge.Klicke(MsgBoxResult.No)
        Liste.cmdLoeschen.PerformClick()
        Assert.AreEqual("Milch", Liste.txtEinkListe.Text)
        Liste.Close()
        Application.DoEvents()
        Assert.IsTrue(Haupt.mnuEinkListe.Enabled)
        Assert.AreEqual("Milch", IO.File.ReadAllText(IO.Path.Combine("Daten", "EinkListe.gei")))
        Haupt.mnuEinkListe.PerformClick()
        Liste = CType(Application.OpenForms("frmEinkListe"), frmEinkListe)
        Liste.txtEinkListe.Text = ""
        ' Fenster, die sich trotzdem öffnen (Frage, Druckdialog), werden geschlossen, statt den Test aufzuhalten.
        Dialoge.Beantworte(Sub(f) f.DialogResult = DialogResult.Cancel)
        Dialoge.Beantworte(Sub(f) f.DialogResult = DialogResult.Cancel)
        Liste.cmdLoeschen.PerformClick()
        Klicke_Drucken(Liste)
        Application.DoEvents()
        Assert.AreEqual(2, Dialoge.Offen)
    End Sub

    <Test()> Public Sub Info_Fenster()
        Starten()
        Haupt.mnuInfo.PerformClick()
        Dim Info As frmInfo = CType(Application.OpenForms("frmInfo"), frmInfo)
        Assert.IsTrue(Info.Visible)
        Assert.AreEqual("Info", Info.Text)
        Assert.AreEqual("Haushaltsbuch 4.0 NetBook", Info.lblProgramm.Text)
        Assert.AreEqual("Version 4.0", Info.lblVersion.Text)
        Info.cmdOK.PerformClick()
        Assert.IsTrue(Info.IsDisposed)
    End Sub

    ' ? -> Hilfe übergibt die Hilfeseite an xdg-open (hier ein Skript, das sein Argument in eine
    ' Datei schreibt); das Hauptfenster bleibt offen.
    <Test()> Public Sub Hilfe()
        Starten()
        Dim Skript As String = IO.Path.GetFullPath("xdg-open"), Ausgabe As String = Skript & ".txt"
        IO.File.WriteAllText(Skript, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & Ausgabe & """" & vbLf)
        Process.Start("chmod", "+x """ & Skript & """").WaitForExit()
        Dim Pfad As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", IO.Path.GetDirectoryName(Skript) & ":" & Pfad)
        Try
            Haupt.mnuHilfe.PerformClick()
            Dim Ende As Date = Now.AddSeconds(10)
            Do Until (IO.File.Exists(Ausgabe) AndAlso New IO.FileInfo(Ausgabe).Length > 0) OrElse Now > Ende
                Threading.Thread.Sleep(100)
            Loop
        Finally
            Environment.SetEnvironmentVariable("PATH", Pfad)
        End Try
        Assert.AreEqual("Source/Hilfe/index.htm", IO.File.ReadAllText(Ausgabe).Trim())
        Assert.IsTrue(Haupt.Visible)
    End Sub

    ' Drückt die Tasten des Taschenrechners mit den Aufschriften der Zeichen nacheinander.
    Private Shared Sub Tippe(ByVal Rechner As frmTaschenrechner, ByVal Tasten As String)
        For Each Zeichen As Char In Tasten
            Dim Taste As Button = Nothing
            For Each c As Control In Rechner.Controls
                If TypeOf c Is Button AndAlso c.Text = Zeichen Then Taste = CType(c, Button)
            Next
            Assert.IsNotNull(Taste, "Keine Taste " & Zeichen)
            Taste.PerformClick()
        Next
    End Sub
    ' Eine Einkaufsliste aus Anzahl Zeilen "Posten1", "Posten2", ...
    Private Shared Function Posten(ByVal Anzahl As Integer) As String
        Dim Zeilen(Anzahl - 1) As String
        For i As Integer = 1 To Anzahl
            Zeilen(i - 1) = "Posten" & i
        Next
        Return String.Join(vbLf, Zeilen)
    End Function

    ' Druckt die Einkaufsliste: Drucken in der Werkzeugleiste, OK im Druckdialog; zurück kommt der Text.
    Private Shared Function Drucke_Liste(ByVal Liste As frmEinkListe) As String
        Return Gedruckter_Text(Sub()
                                   Dialoge.Klicke(MsgBoxResult.OK)
                                   Klicke_Drucken(Liste)
                               End Sub)
    End Function

    ' Klick auf die Drucken-Schaltfläche (Button 0) der Werkzeugleiste der Einkaufsliste.
    Private Shared Sub Klicke_Drucken(ByVal Liste As frmEinkListe)
        Dim Klick As New ToolBarButtonClickEventArgs(Liste.tlbEinkListe.Buttons(0))
        Rufe(Liste.tlbEinkListe, "OnButtonClick", Klick)
        Application.DoEvents()
    End Sub
End Class
