'–––––––––––––––––––––––––––––––––––––––––––––
' Beschreibung: Tests des Hauptfensters: Start, Buchen, Auswahl, Entfernen, Ändern,
'           Monatswechsel und Speichern beim Schließen.
'  Programm: Haushaltsbuch 4.0 NetBook
'–––––––––––––––––––––––––––––––––––––––––––––
<TestFixture()> Public Class HauptfensterTests
    Inherits Basis

    <Test()> Public Sub Start_ohne_Daten()
        Starten()
        Assert.AreEqual("Haushaltsbuch 4.0 NetBook", Haupt.Text)
        ' Only the month is compared, so the check does not depend on the day or the time the test
        ' runs.
        Assert.AreEqual(Today.Month, Haupt.dtpDatum.Value.Month)
        Assert.AreEqual("EUR", Haupt.lblEinWaehr.Text)
        Assert.AreEqual("0,00", Haupt.lblTabEinSumme.Text)
        Assert.IsFalse(Haupt.mnuEinkListe.Enabled)
        ' The relative path resolves against the working directory of the test run, so the data
        ' folder must be created there on start.
        Assert.IsTrue(IO.Directory.Exists("Daten"))
        ' Jede leere Tabelle nimmt den Fokus (ein Klick hinein) an.
        For Each Grid As DataGrid In New DataGrid() {Haupt.grdEin, Haupt.grdAusFix, Haupt.grdAusVar, Haupt.grdPunkteKonten}
            ' The assignment treats each grid's parent as its tab page, so the grid is visible
            ' before it takes the focus. DoEvents lets the focus handlers run, and the loop passes
            ' as long as none of them throws on an empty table.
            Haupt.tabTabelle.SelectedTab = Grid.Parent
            Grid.Focus()
            Application.DoEvents()
        Next
    End Sub

    <Test()> Public Sub Einnahme_buchen()
        Starten()
        Buche_Einnahme("12,50")
        Buche_Einnahme("20,00")
        ' 12,50 + 20,00 = 32,50. With no expenses booked, the total income and the surplus both
        ' equal the income table sum.
        Assert.AreEqual("32,50", Haupt.lblTabEinSumme.Text)
        Assert.AreEqual("32,50", Haupt.lblGesEin.Text)
        Assert.AreEqual("32,50", Haupt.lblGesUebersch.Text)
        Assert.AreEqual(2, TabelleEinnahmen.Rows.Count)
    End Sub

    <Test()> Public Sub Auswahl_Zwischensumme_und_Entfernen()
        Starten()
        Buche_Einnahme("12,50")
        Buche_Einnahme("20,00")
        ' Row 1 is the second booking, 20,00, so the subtotal shows only that row.
        Waehle_Zeile(Haupt.grdEin, 1)
        Assert.AreEqual("20,00", Haupt.lblTabEinZwischenSumme.Text)
        ' The Yes answer is registered before the click that raises the confirmation question.
        ' Without it the modal question would have no answer.
        Dialoge.Klicke(MsgBoxResult.Yes)
        Haupt.cmdTabEinEntf.PerformClick()
        Assert.AreEqual(1, TabelleEinnahmen.Rows.Count)
        ' Removing the 20,00 row leaves 12,50 as the table sum and as the surplus.
        Assert.AreEqual("12,50", Haupt.lblTabEinSumme.Text)
        Assert.AreEqual("12,50", Haupt.lblGesUebersch.Text)
        ' Nach dem Entfernen wählt ein Klick die verbliebene Zeile; ist auch sie entfernt, nimmt die
        ' leere Tabelle den Klick an.
        Waehle_Zeile(Haupt.grdEin, 0)
        Assert.AreEqual("12,50", Haupt.lblTabEinZwischenSumme.Text)
        Dialoge.Klicke(MsgBoxResult.Yes)
        Haupt.cmdTabEinEntf.PerformClick()
        Assert.AreEqual(0, TabelleEinnahmen.Rows.Count)
        ' The test only requires that this click into the emptied grid raises no error.
        Klicke_in(Haupt.grdEin, New Point(20, 30))
    End Sub

    <Test()> Public Sub Ausgaben_fix_und_variabel_buchen()
        Starten()
        Buche_Einnahme("10,00")
        Buche_Ausgabe("8,00", True)
        Buche_Ausgabe("4,50", False)
        Assert.AreEqual(1, TabelleAusgabenFix.Rows.Count)
        Assert.AreEqual(1, TabelleAusgabenVar.Rows.Count)
        Assert.AreEqual("8,00", Haupt.lblTabAusFixSumme.Text)
        Assert.AreEqual("4,50", Haupt.lblTabAusVarSumme.Text)
        Assert.AreEqual("12,50", Haupt.lblGesAus.Text)
        ' Fixed 8,00 + variable 4,50 = 12,50 in expenses. 10,00 − 12,50 = −2,50, and the negative
        ' surplus is expected in red.
        Assert.AreEqual("-2,50", Haupt.lblGesUebersch.Text)
        Assert.AreEqual(Color.Red, Haupt.lblGesUebersch.ForeColor)
    End Sub

    ' Leerer Betrag bucht nichts, 0 leert das Feld, Buchstaben bleiben nicht stehen.
    <Test()> Public Sub Betragsfeld_Regeln()
        Starten()
        Buche_Einnahme("")
        ' Both inputs must leave the table empty. The check at the next assert shows that 0 also
        ' clears the input field.
        Buche_Einnahme("0")
        Assert.AreEqual(0, TabelleEinnahmen.Rows.Count)
        Assert.AreEqual("", Haupt.txtEinBetrag.Text)
        ' Assigning Text directly still passes through the field's filtering, which drops both
        ' letters: "1x2,5a" becomes "12,5".
        Haupt.txtEinBetrag.Text = "1x2,5a"
        Assert.AreEqual("12,5", Haupt.txtEinBetrag.Text)
    End Sub

    <Test()> Public Sub Eintrag_aendern()
        Starten()
        Buche_Einnahme("12,50", "Lohn")
        Waehle_Zeile(Haupt.grdEin, 0)
        ' These locals carry values out of the dialog handler, because the handler runs while the
        ' modal window is open and the asserts come only after it closes.
        Dim Offen As Boolean, Betrag As String = ""
        Dialoge.Beantworte(Sub(f)
                               Dim Fenster As frmEintragAendern = f
                               ' Ein geleertes Betragsfeld ändert nichts, und das Fenster bleibt offen.
                               Fenster.txtAendBetrag.Text = ""
                               Tippe_Enter(Fenster.txtAendBetrag)
                               Offen = Fenster.Visible
                               ' The row is read while the window is still open, to show that the
                               ' emptied input left the stored 12,50 unchanged.
                               Betrag = TabelleEinnahmen.Rows(0)("Betrag")
                               ' Mono gibt einen Klick auf das Hauptfenster trotz des modalen Fensters
                               ' weiter; er hebt die Auswahl auf, OK ändert trotzdem die gezeigte Zeile.
                               Rufe(Haupt, "OnClick", EventArgs.Empty)
                               Fenster.cmbAendKat.Text = "Zinsen"
                               Fenster.txtAendBetrag.Text = "15"
                               Fenster.cmdAendOK.PerformClick()
                           End Sub)
        ' This opens the modal change window, and the registered handler runs inside it. The
        ' asserts below run only after the window has closed.
        Haupt.cmdTabEinAend.PerformClick()
        Assert.IsTrue(Offen)
        Assert.AreEqual("12,50", Betrag)
        Assert.AreEqual("Zinsen", TabelleEinnahmen.Rows(0)("Kategorie"))
        ' The typed "15" is stored with two decimals as "15,00", and the table sum follows it.
        Assert.AreEqual("15,00", TabelleEinnahmen.Rows(0)("Betrag"))
        Assert.AreEqual("15,00", Haupt.lblTabEinSumme.Text)
    End Sub

    <Test()> Public Sub Monatswechsel_und_Speichern()
        Starten()
        Buche_Einnahme("100,00")
        ' The previous month has its own, empty table, so the 100,00 booking stays with the
        ' current month.
        Haupt.dtpDatum.Value = Today.AddMonths(-1)
        Assert.AreEqual(0, TabelleEinnahmen.Rows.Count)
        ' This fixed expense of 30,00 lands in the previous month, which is still the month on
        ' display.
        Buche_Ausgabe("30,00", True)
        Haupt.dtpDatum.Value = Today
        Assert.AreEqual("100,00", Haupt.lblTabEinSumme.Text)
        ' JahresUebersicht is indexed from zero by month, so Today.Month − 1 is the current
        ' month's entry.
        Assert.AreEqual(100, JahresUebersicht(Today.Month - 1).SummeEin)
        ' Ein Jahreswechsel liest die Jahresdaten des anderen Jahres.
        Haupt.dtpDatum.Value = Today.AddYears(-1)
        ' The same month one year back holds no income.
        Assert.AreEqual(0, JahresUebersicht(Today.Month - 1).SummeEin)
        Haupt.dtpDatum.Value = Today
        Assert.AreEqual(100, JahresUebersicht(Today.Month - 1).SummeEin)
        ' Closing and starting again shows which bookings were written to disk and read back.
        Beenden()
        Starten()
        Assert.AreEqual("100,00", Haupt.lblTabEinSumme.Text)
        Haupt.dtpDatum.Value = Today.AddMonths(-1)
        Assert.AreEqual("30,00", Haupt.lblTabAusFixSumme.Text)
        ' Today.Month − 2 is the previous month's index. In January the previous month belongs to
        ' the prior year, so the check is skipped then.
        If Today.Month > 1 Then Assert.AreEqual(30, JahresUebersicht(Today.Month - 2).SummeAusFix)
        ' Leere Dateien (keine Kategorien) werden beim Schließen entfernt.
        Assert.IsFalse(IO.File.Exists(IO.Path.Combine("Daten", "KategEin.hb")))
    End Sub

    ' Alles, was das Programm hält, wird beim Schließen gespeichert und beim Start gelesen.
    <Test()> Public Sub Alles_kommt_nach_dem_Neustart_wieder()
        Starten()
        ' The income categories are replaced by a single category. Its two subcategories pair
        ' index by index with DefWert, so "Bonus" carries the default 250.
        ReDim KategEin(0)
        KategEin(0).Name = "Lohn"
        KategEin(0).UnterKateg = New String() {"Bonus", "break"}
        KategEin(0).DefWert = New Single() {250, 0}
        ' ReDim Preserve keeps entry 0 and adds a second currency at index 1.
        ReDim Preserve Waehrung(1)
        Waehrung(1).Name = "USD"
        Waehrung(1).Faktor = 0.9
        StandardEinstellungen.Sprache = "English"
        StandardEinstellungen.KategDefWerte = True
        GrafikStandardEinstellungen.UebersSaeulenFarbe_1 = Color.Purple
        TabellePunkteKonten.Rows.Add("Miles", "10", "01.01.2026", "")
        Beenden()
        Starten()
        ' The menu caption shows that the language setting was saved and applied on the restart.
        Assert.AreEqual("File", Haupt.mnuDatei.Text)
        Assert.AreEqual("Lohn", Haupt.cmbEinKat.Items(0))
        Haupt.cmbEinKat.SelectedIndex = 0
        Haupt.cmbEinUntKat.SelectedIndex = 0
        ' With KategDefWerte saved as True, picking the first category and subcategory fills in
        ' Bonus's stored 250, formatted as "250,00".
        Assert.AreEqual("250,00", Haupt.txtEinBetrag.Text)
        Assert.AreEqual("USD", Waehrung(1).Name)
        ' Colours are compared by ToArgb, because a colour read back from storage can differ from
        ' the named Color.Purple under Color equality even when its components match.
        Assert.AreEqual(Color.Purple.ToArgb(), GrafikStandardEinstellungen.UebersSaeulenFarbe_1.ToArgb())
        Assert.AreEqual("Miles", TabellePunkteKonten.Rows(0)("Name"))
    End Sub
End Class
