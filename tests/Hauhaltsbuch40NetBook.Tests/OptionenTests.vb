'–––––––––––––––––––––––––––––––––––––––––––––
' Beschreibung: Tests des Optionen-Fensters: Kategorien, Währungen, Allgemein (Sprache und
'           Default-Werte) und Punktekonten, samt ihrer Wirkung im Hauptfenster.
'  Programm: Haushaltsbuch 4.0 NetBook
'–––––––––––––––––––––––––––––––––––––––––––––
<TestFixture()> Public Class OptionenTests
    Inherits Basis

    ' Fehler, der in den Schritten im modalen Optionen-Fenster auftrat
    Private Fehler As Exception

    ''' <summary>
    ''' Both the add button and Enter in the name field add a category. Enter in the subcategory
    ''' field adds a subcategory to the category added last.
    ''' </summary>
    <Test()> Public Sub Kategorien_anlegen()
        Starten()
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             ' The radio buttons choose which category set the list edits: income,
                             ' fixed or variable expenses.
                             o.rdbAusFix.PerformClick()
                             o.txtKateg.Text = "Miete"
                             o.cmdKatHinzfg.PerformClick()
                             o.txtKateg.Text = "Strom"
                             Tippe_Enter(o.txtKateg)
                             o.txtUntkat.Text = "Abschlag"
                             Tippe_Enter(o.txtUntkat)
                             o.txtUntkat.Text = "Nachzahlung"
                             ' With a subcategory typed, the button here adds "Nachzahlung" under
                             ' "Strom". The lists checked below show that no third fixed category
                             ' appears.
                             o.cmdKatHinzfg.PerformClick()
                             o.rdbAusVar.PerformClick()
                             o.txtKateg.Text = "Kino"
                             Tippe_Enter(o.txtKateg)
                             o.rdbEin.PerformClick()
                             ' Switching the radio buttons only changes which set is shown.
                             ' Nothing was added to income, so its list is empty.
                             Assert.AreEqual("", Eintraege(o.lstKateg.Items))
                             o.rdbAusFix.PerformClick()
                             Assert.AreEqual("Miete|Strom", Eintraege(o.lstKateg.Items))
                             ' The Yes passed as the last argument answers the question that OK
                             ' raises.
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        ' The income combo stays empty because every category went into the fixed or variable set.
        Assert.AreEqual(0, Haupt.cmbEinKat.Items.Count)
        Haupt.rdbAusFix.PerformClick()
        Assert.AreEqual("Miete|Strom", Eintraege(Haupt.cmbAusKat.Items))
        ' Setting the category text fills the subcategory combo with that category's
        ' subcategories.
        Haupt.cmbAusKat.Text = "Strom"
        Assert.AreEqual("Abschlag|Nachzahlung", Eintraege(Haupt.cmbAusUntKat.Items))
        Haupt.rdbAusVar.PerformClick()
        Assert.AreEqual("Kino", Eintraege(Haupt.cmbAusKat.Items))
    End Sub

    <Test()> Public Sub Kategorien_verschieben_sortieren_entfernen()
        Starten()
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             For Each Name As String In New String() {"Lohn", "Zinsen", "Bonus"}
                                 o.txtKateg.Text = Name
                                 Tippe_Enter(o.txtKateg)
                             Next
                             ' These subcategories go under "Bonus", the category added last, as
                             ' the check after clicking "Bonus" confirms.
                             For Each Name As String In New String() {"Weihnachten", "Urlaub", "Prämie"}
                                 o.txtUntkat.Text = Name
                                 Tippe_Enter(o.txtUntkat)
                             Next
                             Klicke_Eintrag(o.lstKateg, "Bonus")
                             ' Trace: Bonus up gives Lohn|Bonus|Zinsen, Lohn down gives
                             ' Bonus|Lohn|Zinsen, Zinsen up gives Bonus|Zinsen|Lohn, and sorting
                             ' returns Bonus|Lohn|Zinsen.
                             o.cmdKatAuf.PerformClick()
                             Assert.AreEqual("Lohn|Bonus|Zinsen", Eintraege(o.lstKateg.Items))
                             Klicke_Eintrag(o.lstKateg, "Lohn")
                             o.cmdKatAb.PerformClick()
                             Assert.AreEqual("Bonus|Lohn|Zinsen", Eintraege(o.lstKateg.Items))
                             Klicke_Eintrag(o.lstKateg, "Zinsen")
                             o.cmdKatAuf.PerformClick()
                             o.cmdAlpOrdnen.PerformClick()
                             Assert.AreEqual("Bonus|Lohn|Zinsen", Eintraege(o.lstKateg.Items))
                             Klicke_Eintrag(o.lstKateg, "Bonus")
                             Assert.AreEqual("Weihnachten|Urlaub|Prämie", Eintraege(o.lstUntKat.Items))
                             ' Once a subcategory is clicked, the same sort, up, down and remove
                             ' buttons act on the subcategory list instead of the category list.
                             Klicke_Eintrag(o.lstUntKat, "Prämie")
                             o.cmdAlpOrdnen.PerformClick()
                             Assert.AreEqual("Prämie|Urlaub|Weihnachten", Eintraege(o.lstUntKat.Items))
                             Klicke_Eintrag(o.lstUntKat, "Prämie")
                             ' Trace: Prämie down gives Urlaub|Prämie|Weihnachten, and Weihnachten
                             ' up gives Urlaub|Weihnachten|Prämie.
                             o.cmdKatAb.PerformClick()
                             Assert.AreEqual("Urlaub|Prämie|Weihnachten", Eintraege(o.lstUntKat.Items))
                             Klicke_Eintrag(o.lstUntKat, "Weihnachten")
                             o.cmdKatAuf.PerformClick()
                             Assert.AreEqual("Urlaub|Weihnachten|Prämie", Eintraege(o.lstUntKat.Items))
                             Klicke_Eintrag(o.lstUntKat, "Urlaub")
                             ' This removes the subcategory "Urlaub". The removal after the next
                             ' click then takes away the whole category "Lohn".
                             o.cmdKatEntf.PerformClick()
                             Klicke_Eintrag(o.lstKateg, "Lohn")
                             o.cmdKatEntf.PerformClick()
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        ' Only Bonus and Zinsen are left. Bonus keeps its two remaining subcategories in the order
        ' they were moved to.
        Assert.AreEqual("Bonus|Zinsen", Eintraege(Haupt.cmbEinKat.Items))
        Haupt.cmbEinKat.Text = "Bonus"
        Assert.AreEqual("Weihnachten|Prämie", Eintraege(Haupt.cmbEinUntKat.Items))
    End Sub

    ' OK fragt nach; Nein lässt das Fenster mit allen Änderungen offen. Zurücksetzen lädt die
    ' gespeicherten Einstellungen neu, Abbrechen verwirft.
    <Test()> Public Sub OK_Nein_Zuruecksetzen_Abbrechen()
        Starten()
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             o.txtKateg.Text = "Lohn"
                             Tippe_Enter(o.txtKateg)
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        Dim Sprachen As String = ""
        ' Here the question after OK is answered with No.
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             o.txtKateg.Text = "Bonus"
                             Tippe_Enter(o.txtKateg)
                             o.cmdOK.PerformClick()
                             Assert.IsTrue(o.Visible)
                             Assert.AreEqual("Lohn|Bonus", Eintraege(o.lstKateg.Items))
                             ' Resetting drops the unsaved "Bonus" and shows only "Lohn", which
                             ' was saved by the first session.
                             o.cmdZurueck.PerformClick()
                             Assert.AreEqual("Lohn", Eintraege(o.lstKateg.Items))
                             ' The language list is read after the reset. The expected
                             ' "Deutsch|English" requires each language to appear exactly once.
                             Sprachen = Eintraege(o.cmbSprache.Items)
                             o.txtKateg.Text = "Zinsen"
                             Tippe_Enter(o.txtKateg)
                             ' Cancel discards "Zinsen", so the main window still offers only
                             ' "Lohn".
                             o.cmdAbbrechen.PerformClick()
                         End Sub, MsgBoxResult.No)
        Assert.AreEqual("Lohn", Eintraege(Haupt.cmbEinKat.Items))
        Assert.AreEqual("Deutsch|English", Sprachen, "Sprachliste nach Zurücksetzen")
    End Sub

    ' Ein leerer Name fügt nichts hinzu; eine Unterkategorie ohne Kategorie gibt eine Meldung
    ' und behält die Eingabe; geht die letzte Kategorie, bleibt die Liste leer (Nothing).
    <Test()> Public Sub Regeln_leere_Eingaben_und_letzte_Kategorie()
        Starten()
        Dim Untkat As String = ""
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             ' With an empty name the button adds nothing. The answers passed
                             ' below cover only the subcategory message and the OK question.
                             o.cmdKatHinzfg.PerformClick()
                             Assert.AreEqual(0, o.lstKateg.Items.Count)
                             o.txtUntkat.Text = "Weihnachten"
                             Tippe_Enter(o.txtUntkat)
                             ' The text is read before it is cleared, to show that the message
                             ' left the input in place.
                             Untkat = o.txtUntkat.Text
                             o.txtUntkat.Clear()
                             o.txtKateg.Text = "Lohn"
                             Tippe_Enter(o.txtKateg)
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Ok, MsgBoxResult.Yes)
        Assert.AreEqual("Weihnachten", Untkat)
        ' The only category becomes the selected text of the main income combo.
        Assert.AreEqual("Lohn", Haupt.cmbEinKat.Text)
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             Klicke_Eintrag(o.lstKateg, "Lohn")
                             o.cmdKatEntf.PerformClick()
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        Assert.IsNull(KategEin)
        ' After the last category goes, the main combo has no items and no text.
        Assert.AreEqual(0, Haupt.cmbEinKat.Items.Count)
        Assert.AreEqual("", Haupt.cmbEinKat.Text)
    End Sub

    <Test()> Public Sub Waehrungen()
        Starten()
        Dim Kurs As String = ""
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             ' Tab index 1 is the currency page.
                             o.tabOptionen.SelectedIndex = 1
                             o.txtWaehrName.Text = "USD"
                             o.txtWaehrFaktor.Text = "0,9"
                             o.cmdWaehrHinzfg.PerformClick()
                             o.txtWaehrName.Text = "GBP"
                             Tippe_Enter(o.txtWaehrName)
                             o.txtWaehrFaktor.Text = "1,15"
                             Tippe_Enter(o.txtWaehrFaktor)
                             ' Adding "USD" again with a new rate updates the existing entry
                             ' instead of adding one. The list therefore holds three entries (EUR,
                             ' USD, GBP), and the rate read later is 0,95.
                             o.txtWaehrName.Text = "USD"
                             o.txtWaehrFaktor.Text = "0,95"
                             o.cmdWaehrHinzfg.PerformClick()
                             Assert.AreEqual(3, o.lstWaehrWaehr.Items.Count)
                             ' Index 2 is GBP, which is removed. Index 1 is then USD, and its rate
                             ' label shows four decimals.
                             o.lstWaehrWaehr.SelectedIndex = 2
                             o.cmdWaehrEntf.PerformClick()
                             o.lstWaehrWaehr.SelectedIndex = 1
                             Kurs = o.lblWaehrFaktor.Text
                             ' The standard currency is chosen by name, not by a fixed index.
                             o.cmbWaehrStdWaehr.SelectedIndex = o.cmbWaehrStdWaehr.Items.IndexOf("USD")
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        Assert.AreEqual("1 USD = 0,9500 EUR", Kurs)
        Assert.AreEqual("USD", Haupt.lblEinWaehr.Text)
        Assert.AreEqual("USD", Haupt.lblGesWaehr3.Text)
        ' Only EUR and USD remain after GBP was removed.
        Assert.AreEqual(2, Waehrung.Length)
        Buche_Einnahme("10,00")
        ' Each booking stores the name of the currency it was made in.
        Assert.AreEqual("USD", TabelleEinnahmen.Rows(0)("Waehrung"))
    End Sub

    ' EUR kann nicht eingegeben, die Standardwährung nicht entfernt werden; unvollständige
    ' Eingaben geben eine Meldung.
    <Test()> Public Sub Regeln_EUR_Standardwaehrung_unvollstaendig()
        Starten()
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             o.tabOptionen.SelectedIndex = 1
                             o.txtWaehrName.Text = "EUR"
                             o.txtWaehrFaktor.Text = "2"
                             ' EUR is refused with a message, and the name field is cleared.
                             o.cmdWaehrHinzfg.PerformClick()
                             Assert.AreEqual(1, o.lstWaehrWaehr.Items.Count)
                             Assert.AreEqual("", o.txtWaehrName.Text)
                             o.txtWaehrName.Text = "USD"
                             ' A name without a rate is refused as incomplete, and the list keeps
                             ' its single entry.
                             o.cmdWaehrHinzfg.PerformClick()
                             Assert.AreEqual(1, o.lstWaehrWaehr.Items.Count)
                             o.txtWaehrFaktor.Text = "0,9"
                             o.cmdWaehrHinzfg.PerformClick()
                             o.cmbWaehrStdWaehr.SelectedIndex = 1
                             o.lstWaehrWaehr.SelectedIndex = 1
                             ' The standard currency, USD at index 1, cannot be removed, and a
                             ' message is shown. The attempt on index 0 that follows leaves the
                             ' count at 2 as well.
                             o.cmdWaehrEntf.PerformClick()
                             o.lstWaehrWaehr.SelectedIndex = 0
                             o.cmdWaehrEntf.PerformClick()
                             Assert.AreEqual(2, o.lstWaehrWaehr.Items.Count)
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Ok, MsgBoxResult.Yes) ' EUR, unvollständig, Standardwährung, Frage
        Assert.AreEqual("USD", Haupt.lblEinWaehr.Text)
        Assert.AreEqual(2, Waehrung.Length)
    End Sub

    ' Gebucht in USD als Standardwährung; zurück auf EUR und USD entfernt: die Summen zeigen
    ' "Fehler" nach einer Meldung.
    <Test()> Public Sub Summe_Fehler_bei_entfernter_Waehrung()
        Starten()
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             o.tabOptionen.SelectedIndex = 1
                             o.txtWaehrName.Text = "USD"
                             o.txtWaehrFaktor.Text = "0,5"
                             o.cmdWaehrHinzfg.PerformClick()
                             ' USD at index 1 becomes the standard, so the 10,00 booked next is
                             ' stored in USD.
                             o.cmbWaehrStdWaehr.SelectedIndex = 1
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        Buche_Einnahme("10,00")
        Beenden()
        Starten()
        ' After the restart, USD is still the standard and the sum shows the booked 10,00
        ' unchanged.
        Assert.AreEqual("10,00", Haupt.lblTabEinSumme.Text)
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             o.tabOptionen.SelectedIndex = 1
                             o.cmbWaehrStdWaehr.SelectedIndex = 0
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        ' With EUR as the standard, the USD booking is converted: 10,00 × 0,5 = 5,00.
        Assert.AreEqual("5,00", Haupt.lblTabEinSumme.Text)
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             o.tabOptionen.SelectedIndex = 1
                             o.lstWaehrWaehr.SelectedIndex = 1
                             o.cmdWaehrEntf.PerformClick()
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes, MsgBoxResult.Ok)
        Assert.AreEqual("Fehler", Haupt.lblTabEinSumme.Text)
        Assert.AreEqual("Fehler", Haupt.lblGesUebersch.Text)
    End Sub

    <Test()> Public Sub Allgemein_Sprache_und_Default_Werte()
        Starten()
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             ' Tab index 2 holds the general settings.
                             o.tabOptionen.SelectedIndex = 2
                             Assert.AreEqual("Deutsch", o.cmbSprache.Text)
                             Assert.IsFalse(o.chkDefSpeichern.Checked)
                             o.cmbSprache.SelectedIndex = o.cmbSprache.Items.IndexOf("English")
                             o.chkDefSpeichern.Checked = True
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        Dim Titel As String = "", Sprache As String = "", Default_Werte As Boolean
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             ' The title is read in the second session and shows that English was
                             ' applied to the options window itself.
                             Titel = o.Text
                             o.tabOptionen.SelectedIndex = 2
                             Sprache = o.cmbSprache.Text
                             Default_Werte = o.chkDefSpeichern.Checked
                             o.chkDefSpeichern.Checked = False
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        Assert.AreEqual("Options", Titel)
        Assert.AreEqual("English", Sprache)
        Assert.IsTrue(Default_Werte)
        ' Unchecking the box and pressing OK turns KategDefWerte off in the stored settings.
        Assert.IsFalse(StandardEinstellungen.KategDefWerte)
    End Sub

    <Test()> Public Sub Englische_Texte()
        Starten()
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             o.tabOptionen.SelectedIndex = 2
                             o.cmbSprache.SelectedIndex = o.cmbSprache.Items.IndexOf("English")
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        Assert.AreEqual("File", Haupt.mnuDatei.Text)
        Assert.AreEqual("Income", Haupt.grpEinnahmen.Text)
        ' Tab page 1 of the main tables holds the fixed expenses.
        Assert.AreEqual("Fix expenses", Haupt.tabTabelle.TabPages(1).Text)
        Haupt.mnuTaschenrechner.PerformClick()
        Application.DoEvents()
        ' Open windows are found by their titles, so the English title shows that the language
        ' reached the calculator window.
        Assert.IsTrue(Offene_Fenster().Contains("Calculator"))
        Beenden()
        Starten()
        ' The restart shows that the language setting was saved.
        Assert.AreEqual("Options", Haupt.mnuOptionen.Text)
        Haupt.mnuWaehrRechner.PerformClick()
        Application.DoEvents()
        Assert.IsTrue(Offene_Fenster().Contains("Currency calculator"))
    End Sub

    ' Mit eingeschalteten Default-Werten füllt die Wahl einer Kategorie oder Unterkategorie den
    ' zuletzt gebuchten Betrag ein; ausgeschaltet bleibt das Feld leer.
    <Test()> Public Sub Default_Werte_einfuellen()
        Starten()
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             For Each Name As String In New String() {"Lohn", "Bonus"}
                                 o.txtKateg.Text = Name
                                 Tippe_Enter(o.txtKateg)
                             Next
                             ' These subcategories go under "Bonus", the income category added
                             ' last.
                             For Each Name As String In New String() {"Weihnachten", "Urlaub"}
                                 o.txtUntkat.Text = Name
                                 Tippe_Enter(o.txtUntkat)
                             Next
                             o.rdbAusFix.PerformClick()
                             o.txtKateg.Text = "Miete"
                             Tippe_Enter(o.txtKateg)
                             For Each Name As String In New String() {"Kalt", "Nebenkosten"}
                                 o.txtUntkat.Text = Name
                                 Tippe_Enter(o.txtUntkat)
                             Next
                             o.tabOptionen.SelectedIndex = 2
                             o.chkDefSpeichern.Checked = True
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        ' Booking 1500,00 under "Lohn" and 650,00 under "Miete"/"Nebenkosten" records the amounts
        ' to fill in later.
        Buche_Einnahme("1500,00", "Lohn")
        Haupt.rdbAusFix.PerformClick()
        Haupt.cmbAusKat.Text = "Miete"
        Haupt.cmbAusUntKat.Text = "Nebenkosten"
        Haupt.txtAusBetrag.Text = "650,00"
        Tippe_Enter(Haupt.txtAusBetrag)
        Haupt.cmbEinKat.Text = "Bonus"
        ' "Bonus" has no booking yet, so nothing is filled in.
        Assert.AreEqual("", Haupt.txtEinBetrag.Text)
        Haupt.cmbEinKat.Text = "Lohn"
        Assert.AreEqual("1500,00", Haupt.txtEinBetrag.Text)
        Haupt.cmbAusUntKat.Text = "Kalt"
        ' Each subcategory keeps its own amount: "Kalt" has none, while "Nebenkosten" has 650,00.
        Assert.AreEqual("", Haupt.txtAusBetrag.Text)
        Haupt.cmbAusUntKat.Text = "Nebenkosten"
        Assert.AreEqual("650,00", Haupt.txtAusBetrag.Text)
        ' Ein getipptes Zeichen macht den Namen unbekannt; Mono lässt die Liste der Unterkategorien
        ' dabei stehen, und eine Wahl daraus hat keine Kategorie für einen Default-Wert.
        Tippe(Haupt.cmbAusKat, "x"c)
        ' Index 0 of the left-over list is "Kalt". The field keeps 650,00, which shows that the
        ' pick neither filled in a value nor cleared the field.
        Haupt.cmbAusUntKat.SelectedIndex = 0
        Assert.AreEqual("650,00", Haupt.txtAusBetrag.Text)
        Haupt.cmbEinKat.Text = "Bonus"
        Tippe(Haupt.cmbEinKat, "x"c)
        ' Choosing "Bonus" has already emptied the field, so the empty text after picking "Urlaub"
        ' shows that nothing was filled in.
        Haupt.cmbEinUntKat.SelectedIndex = 1
        Assert.AreEqual("", Haupt.txtEinBetrag.Text)
        Bediene_Optionen(AddressOf Haupt.mnuOptionen.PerformClick,
                         Sub(o)
                             o.tabOptionen.SelectedIndex = 2
                             o.chkDefSpeichern.Checked = False
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        Haupt.cmbEinKat.Text = "Bonus"
        Haupt.cmbEinKat.Text = "Lohn"
        ' With defaults switched off, going back to "Lohn" no longer brings back 1500,00.
        Assert.AreEqual("", Haupt.txtEinBetrag.Text)
    End Sub

    <Test()> Public Sub Punktekonten()
        ' This test starts as the full version instead of the plain start used elsewhere.
        Starten_als_Vollversion()
        Dim Reiter As Integer = -1
        ' Tab 3 is the points accounts page. Opening the options from its manage button lands on
        ' options tab 3, which the test checks through Reiter.
        Haupt.tabTabelle.SelectedIndex = 3
        Bediene_Optionen(AddressOf Haupt.cmdVerwalten.PerformClick,
                         Sub(o)
                             Reiter = o.tabOptionen.SelectedIndex
                             o.txtPunkteName.Text = "Payback"
                             o.txtPunkteLink.Text = "www.payback.example"
                             ' Enter in the link field adds the account, just as the button does
                             ' for "Miles" and "Weg".
                             Tippe_Enter(o.txtPunkteLink)
                             o.txtPunkteName.Text = "Miles"
                             o.cmdPunkteHinzufuegen.PerformClick()
                             o.txtPunkteName.Text = "Weg"
                             o.cmdPunkteHinzufuegen.PerformClick()
                             o.lstPunkteKonten.SelectedIndex = 4
                             o.cmdPunkteEntfernen.PerformClick()
                             o.cmdOK.PerformClick()
                         End Sub, MsgBoxResult.Yes)
        Assert.AreEqual(3, Reiter)
        ' After the removal only two accounts remain, with "Miles" in row 1.
        Assert.AreEqual(2, TabellePunkteKonten.Rows.Count)
        Haupt.tabTabelle.SelectedIndex = 3
        Application.DoEvents()
        Waehle_Zeile(Haupt.grdPunkteKonten, 1)
        Assert.AreEqual("Miles", Haupt.lblPunktekontoName.Text)
        ' Der Benutzer klickt ins Punktefeld, tippt und drückt Enter: die Tabelle zeigt die neuen Punkte.
        Haupt.txtPunkte.Focus()
        Haupt.txtPunkte.Text = "250"
        ' A picture of the grid taken before Enter is compared with one taken after, and the test
        ' requires at least one difference, so the grid must repaint after the data changes.
        Dim Vorher As Bitmap = Foto(Haupt.grdPunkteKonten)
        Tippe_Enter(Haupt.txtPunkte)
        Assert.AreEqual("250", TabellePunkteKonten.Rows(1)("Punkte"))
        Assert.Greater(Unterschiede(Vorher, Foto(Haupt.grdPunkteKonten)), 0, "Die Tabelle zeigt die neuen Punkte nicht")
    End Sub

#Region "Hilfen"
    ' Öffnet das Optionen-Fenster (modal) und führt darin die Schritte aus; danach werden die
    ' Meldungen der Reihe nach beantwortet (z.B. die Frage nach OK).
    Private Sub Bediene_Optionen(ByVal Oeffnen As Action, ByVal Schritte As Action(Of frmOptionen), ByVal ParamArray Meldungen() As MsgBoxResult)
        ' Fehler is cleared so that a failure from an earlier call cannot leak into this one.
        Fehler = Nothing
        ' The first handler runs the steps on the options window. Any exception, including a
        ' failed assert, is kept in Fehler, and Finally closes the window if the steps left it
        ' open, so the test never stays stuck in the modal window.
        Dialoge.Beantworte(Sub(f)
                               Try
                                   Schritte(CType(f, frmOptionen))
                               Catch ex As Exception
                                   ' Only the first error is kept, because later errors usually
                                   ' follow from it.
                                   If Fehler Is Nothing Then Fehler = ex
                               Finally
                                   If f.Visible Then f.Close()
                               End Try
                           End Sub)
        ' The answers are registered in the order the messages are expected.
        For Each Meldung As MsgBoxResult In Meldungen
            Dialoge.Klicke(Meldung)
        Next
        ' Wächter: ein unerwartetes modales Fenster wird geschlossen und als Fehler gemeldet.
        Dialoge.Beantworte(Sub(f)
                               If Fehler Is Nothing Then Fehler = New AssertionException("Unerwartetes Fenster """ & f.Text & """")
                               f.Close()
                           End Sub)
        ' The windows and messages raised here are handled by the handlers and answers registered
        ' above.
        Oeffnen()
        Application.DoEvents()
        ' Both values are read before Leeren, since clearing would discard them.
        Dim Offen As Integer = Dialoge.Offen
        Dim Meldungsfehler As String = Dialoge.Fehler
        Dialoge.Leeren()
        ' Message errors are reported first, then an error from the steps, then the count check.
        If Meldungsfehler <> "" Then Assert.Fail(Meldungsfehler)
        ' ExceptionDispatchInfo rethrows the stored exception with its original stack trace, so a
        ' failed assert inside the steps points to the step itself.
        If Fehler IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Fehler).Throw()
        ' One entry is expected to remain, the guard handler. A higher count means some expected
        ' messages never appeared.
        Assert.AreEqual(0, Offen - 1, "nicht erschienene Meldungen")
    End Sub


    ' Tippt ein Zeichen ans Ende des Eingabefelds einer ComboBox wie über die Tastatur: als
    ' WM_CHAR an Monos inneres Textfeld (textbox_ctrl).
    Private Shared Sub Tippe(ByVal Feld As ComboBox, ByVal Zeichen As Char)
        ' Reflection reads the private field that holds the ComboBox's inner TextBox, because the
        ' character has to reach that box.
        Dim Eingabe As TextBox = CType(GetType(ComboBox).GetField("textbox_ctrl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Feld), TextBox)
        ' The caret is put at the end so that the character is appended instead of replacing a
        ' selection.
        Eingabe.SelectionStart = Eingabe.Text.Length
        ' The protected WndProc is called through reflection with the character code as wParam, so
        ' the box handles it the same way as a key typed by the user.
        GetType(TextBox).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Eingabe, New Object() {Message.Create(Eingabe.Handle, &H102, New IntPtr(AscW(Zeichen)), IntPtr.Zero)})
        Application.DoEvents()
    End Sub

    ' Wählt einen Eintrag per Mausklick: erst die Auswahl, dann das Click-Ereignis.
    Private Shared Sub Klicke_Eintrag(ByVal Liste As ListBox, ByVal Eintrag As String)
        ' IndexOf returns −1 for a missing entry, which clears the selection instead of failing.
        Liste.SelectedIndex = Liste.Items.IndexOf(Eintrag)
        ' Setting SelectedIndex alone does not raise Click, so the click is raised separately for
        ' handlers that react only to it.
        Rufe(Liste, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The items are joined with "|" so that a whole list can be compared as one string. An empty
    ''' list gives "".
    ''' </summary>
    Private Shared Function Eintraege(ByVal Liste As IList) As String
        Dim Texte As New List(Of String)
        For Each Eintrag As Object In Liste
            Texte.Add(CStr(Eintrag))
        Next
        Return String.Join("|", Texte)
    End Function

    ''' <summary>
    ''' This collects the titles of all open forms, so a test can check whether a window is open by
    ''' its title.
    ''' </summary>
    Private Shared Function Offene_Fenster() As List(Of String)
        Dim Titel As New List(Of String)
        For Each f As Form In Application.OpenForms
            Titel.Add(f.Text)
        Next
        Return Titel
    End Function
#End Region
End Class
