' Sets the main household-book form's display texts and feature access at run time.
' Sprache_Einstellen_Haupt reads StandardEinstellungen.Sprache and writes captions for the menus,
' the entry labels, the tab pages and buttons, and the column headers of the three entry grids and
' the points grid, with German as the fallback. Deselektiere_Grid clears the row selection of one
' entry grid and resets that grid's subtotal label and its Remove and Change buttons.
' Einstellen_Version_Haupt reads StandardEinstellungen.Vollversion and sets the window title and
' the enabled state of the premium menus and the fourth tab. The language and version routines
' write different properties, so neither undoes the other and they can run in either order.
Partial Public Class frmHaushaltsbuch_40

#Region "Funktionen"
#Region "Subs Allgemein"
    ''' <summary>
    ''' Sets every caption from StandardEinstellungen.Sprache in one pass. Each branch writes the
    ''' same controls, so switching language at run time overwrites the earlier texts instead of
    ''' mixing them. Only Text, HeaderText and MappingName are written here, never Enabled or the
    ''' window title, so the settings made by Einstellen_Version_Haupt survive a language change.
    ''' </summary>
    Private Sub Sprache_Einstellen_Haupt()
        '  Hauptmenüleisten
        Select Case StandardEinstellungen.Sprache
            ' The setting must match exactly. The German texts here are repeated word for word in
            ' Case Else, so any change to a German caption has to be made in both branches.
            Case "Deutsch"
                mnuDatei.Text = "Datei"
                mnuDrucken.Text = "Drucken"
                mnuBeenden.Text = "Beenden"
                mnuExtras.Text = "Extras"
                mnuTaschenrechner.Text = "Taschenrechner"
                mnuWaehrRechner.Text = "Währungsrechner"
                mnuEinkListe.Text = "Einkaufsliste"
                mnuOptionen.Text = "Optionen"
                mnuKaufen.Text = "Vollversion anmelden / kaufen für 2,79 €"
                mnuRegistrierung.Text = "Registrierung (via Internet)"
                mnuAuswertung.Text = "Auswertung"
                mnuMonat.Text = "Monatsübersicht"
                mnuAusgabenMon.Text = "Monatliche Ausgabenübersicht"
                mnuJahr.Text = "Jahresübersicht"
                mnuAusgabenJahr.Text = "Jährliche Ausgabenübersicht"
                mnuEntwicklung.Text = "Jährliche Entwicklung"
                mnuInfo.Text = "Info..."
                mnuHilfe.Text = "Hilfe"
                '  Neueingabe Grids
                lblDatum.Text = "Datum"
                grpEinnahmen.Text = "Einnahmen"
                lblEinKat.Text = "Kategorie"
                lblEinUntKat.Text = "Unterkategorie"
                lblEinBetrag.Text = "Betrag"
                grpAusgaben.Text = "Ausgaben"
                rdbAusFix.Text = "Fixe Ausgaben"
                rdbAusVar.Text = "Variable Ausgaben"
                lblAusKat.Text = "Kategorie"
                lblAusUntKat.Text = "Unterkategorie"
                lblAusBetrag.Text = "Betrag"
                '  Tab Tabelle alle 
                tabTabelle.TabPages(0).Text = "Einnahmen"
                tabTabelle.TabPages(1).Text = "Fixe Ausgaben"
                tabTabelle.TabPages(2).Text = "Variable Ausgaben"
                tabTabelle.TabPages(3).Text = "Punktekonten"

                ' Each of the three entry tabs has its own Remove and Change button pair.
                ' Deselektiere_Grid disables the matching pair when that grid's selection is
                ' cleared.
                cmdTabEinEntf.Text = "Entfernen"
                cmdTabEinAend.Text = "Ändern"
                cmdTabAusFixEntf.Text = "Entfernen"
                cmdTabAusFixAend.Text = "Ändern"
                cmdTabAusVarEntf.Text = "Entfernen"
                cmdTabAusVarAend.Text = "Ändern"

                cmdVerwalten.Text = "Verwalten"
                ' These Zwi labels are only captions. The subtotal value itself is shown in the
                ' lblTab...ZwischenSumme labels that Deselektiere_Grid resets to 0.00.
                lblEinZwiSumme.Text = "Zwischensumme"
                lblEinSumme.Text = "Summe Einnahmen"
                lblAusFixZwiSumme.Text = "Zwischensumme"
                lblAusFixSumme.Text = "Summe fixe Ausgaben"
                lblAusVarZwiSumme.Text = "Zwischensumme"
                lblAusVarSumme.Text = "Summe variable Ausgaben"
                lblPunkte.Text = "Punkte"
                '  Gesamtübersicht
                grdEin.TableStyles(0).GridColumnStyles(0).HeaderText = "Kategorie"
                ' MappingName binds a DataGrid column style to a DataTable column by name, so it
                ' keeps the German column name while only HeaderText is translated. A mapping name
                ' that matches no table column would stop that column from showing the table's
                ' data.
                grdEin.TableStyles(0).GridColumnStyles(0).MappingName = "Kategorie"
                grdEin.TableStyles(0).GridColumnStyles(1).HeaderText = "Unterkategorie"
                grdEin.TableStyles(0).GridColumnStyles(1).MappingName = "Unterkategorie"
                grdEin.TableStyles(0).GridColumnStyles(2).HeaderText = "Datum"
                grdEin.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"
                grdEin.TableStyles(0).GridColumnStyles(3).HeaderText = "Betrag"
                grdEin.TableStyles(0).GridColumnStyles(3).MappingName = "Betrag"
                grdEin.TableStyles(0).GridColumnStyles(4).HeaderText = "Währung"
                grdEin.TableStyles(0).GridColumnStyles(4).MappingName = "Waehrung"

                ' Refresh repaints the grid so the new header texts appear at once rather than on
                ' the next redraw.
                grdEin.Refresh()

                grdAusFix.TableStyles(0).GridColumnStyles(0).HeaderText = "Kategorie"
                grdAusFix.TableStyles(0).GridColumnStyles(0).MappingName = "Kategorie"
                grdAusFix.TableStyles(0).GridColumnStyles(1).HeaderText = "Unterkategorie"
                grdAusFix.TableStyles(0).GridColumnStyles(1).MappingName = "Unterkategorie"
                grdAusFix.TableStyles(0).GridColumnStyles(2).HeaderText = "Datum"
                grdAusFix.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"
                grdAusFix.TableStyles(0).GridColumnStyles(3).HeaderText = "Betrag"
                grdAusFix.TableStyles(0).GridColumnStyles(3).MappingName = "Betrag"
                grdAusFix.TableStyles(0).GridColumnStyles(4).HeaderText = "Währung"
                grdAusFix.TableStyles(0).GridColumnStyles(4).MappingName = "Waehrung"

                grdAusFix.Refresh()

                grdAusVar.TableStyles(0).GridColumnStyles(0).HeaderText = "Kategorie"
                grdAusVar.TableStyles(0).GridColumnStyles(0).MappingName = "Kategorie"
                grdAusVar.TableStyles(0).GridColumnStyles(1).HeaderText = "Unterkategorie"
                grdAusVar.TableStyles(0).GridColumnStyles(1).MappingName = "Unterkategorie"
                grdAusVar.TableStyles(0).GridColumnStyles(2).HeaderText = "Datum"
                grdAusVar.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"
                grdAusVar.TableStyles(0).GridColumnStyles(3).HeaderText = "Betrag"
                grdAusVar.TableStyles(0).GridColumnStyles(3).MappingName = "Betrag"
                grdAusVar.TableStyles(0).GridColumnStyles(4).HeaderText = "Währung"
                grdAusVar.TableStyles(0).GridColumnStyles(4).MappingName = "Waehrung"

                grdAusVar.Refresh()

                '  Punktekonten
                grdPunkteKonten.TableStyles(0).GridColumnStyles(1).HeaderText = "Punkte"
                ' Only columns 1 and 2 of the points grid are relabelled, in every language;
                ' column 0 keeps whatever header it already has.
                grdPunkteKonten.TableStyles(0).GridColumnStyles(1).MappingName = "Punkte"
                grdPunkteKonten.TableStyles(0).GridColumnStyles(2).HeaderText = "Datum"
                grdPunkteKonten.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"

                grdPunkteKonten.Refresh()

                ' Only the captions of the summary box are set; this routine writes no amounts.
                grpGesAus.Text = "Gesamtübersicht"
                lblSummeEin.Text = "Summe Einnahmen"
                lblSummeAus.Text = "Summe Ausgaben"
                lblUebersch.Text = "Monatsüberschuss / -fehlbetrag"

            ' In the English branch the header texts change, while the mapping names stay the
            ' German table column names so the same DataTables still bind.
            Case "English"
                mnuDatei.Text = "File"
                mnuDrucken.Text = "Print"
                mnuBeenden.Text = "Close"
                mnuExtras.Text = "Tools"
                mnuTaschenrechner.Text = "Calculator"
                mnuWaehrRechner.Text = "Currency calculator"
                mnuEinkListe.Text = "Shopping list"
                mnuOptionen.Text = "Options"
                mnuKaufen.Text = "Activate / buy full version for 2,79 €"
                mnuRegistrierung.Text = "Register (via internet)"
                mnuAuswertung.Text = "Evaluation"
                mnuMonat.Text = "Monthly overview"
                mnuAusgabenMon.Text = "Monthly expense overview"
                mnuJahr.Text = "Yearly overview"
                mnuAusgabenJahr.Text = "Yearly expense overview"
                mnuEntwicklung.Text = "Yearly development"
                mnuInfo.Text = "About..."
                mnuHilfe.Text = "Help"
                '  Neueingabe Grids
                lblDatum.Text = "Date"
                grpEinnahmen.Text = "Income"
                lblEinKat.Text = "Category"
                lblEinUntKat.Text = "Sub category"
                lblEinBetrag.Text = "Amount"
                grpAusgaben.Text = "Expenses"
                rdbAusFix.Text = "Fix expenses"
                rdbAusVar.Text = "Variable expenses"
                lblAusKat.Text = "Category"
                lblAusUntKat.Text = "Sub category"
                lblAusBetrag.Text = "Amount"
                '  Tab Tabelle alle 
                tabTabelle.TabPages(0).Text = "Income"
                tabTabelle.TabPages(1).Text = "Fix expenses"
                tabTabelle.TabPages(2).Text = "Variable expenses"
                ' Index 3 is the points-accounts page, labelled Bonus accounts here and
                ' Punktekonten in German.
                tabTabelle.TabPages(3).Text = "Bonus accounts"

                cmdTabEinEntf.Text = "Remove"
                cmdTabEinAend.Text = "Change"
                cmdTabAusFixEntf.Text = "Remove"
                cmdTabAusFixAend.Text = "Change"
                cmdTabAusVarEntf.Text = "Remove"
                cmdTabAusVarAend.Text = "Change"

                cmdVerwalten.Text = "Manage"
                lblEinZwiSumme.Text = "Subtotal"
                lblEinSumme.Text = "Total income"
                lblAusFixZwiSumme.Text = "Subtotal"
                lblAusFixSumme.Text = "Total fix expemses"
                lblAusVarZwiSumme.Text = "Subtotal"
                lblAusVarSumme.Text = "Total variable expenses"
                lblPunkte.Text = "Credits"
                '  Gesamtübersicht
                grdEin.TableStyles(0).GridColumnStyles(0).HeaderText = "Category"
                grdEin.TableStyles(0).GridColumnStyles(0).MappingName = "Kategorie"
                grdEin.TableStyles(0).GridColumnStyles(1).HeaderText = "Sub category"
                grdEin.TableStyles(0).GridColumnStyles(1).MappingName = "Unterkategorie"
                grdEin.TableStyles(0).GridColumnStyles(2).HeaderText = "Date"
                grdEin.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"
                grdEin.TableStyles(0).GridColumnStyles(3).HeaderText = "Amount"
                grdEin.TableStyles(0).GridColumnStyles(3).MappingName = "Betrag"
                grdEin.TableStyles(0).GridColumnStyles(4).HeaderText = "Currency"

                grdEin.Refresh()

                grdAusFix.TableStyles(0).GridColumnStyles(0).HeaderText = "Category"
                grdAusFix.TableStyles(0).GridColumnStyles(0).MappingName = "Kategorie"
                grdAusFix.TableStyles(0).GridColumnStyles(1).HeaderText = "Sub category"
                grdAusFix.TableStyles(0).GridColumnStyles(1).MappingName = "Unterkategorie"
                grdAusFix.TableStyles(0).GridColumnStyles(2).HeaderText = "Date"
                grdAusFix.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"
                grdAusFix.TableStyles(0).GridColumnStyles(3).HeaderText = "Amount"
                grdAusFix.TableStyles(0).GridColumnStyles(3).MappingName = "Betrag"
                grdAusFix.TableStyles(0).GridColumnStyles(4).HeaderText = "Currency"
                grdAusFix.TableStyles(0).GridColumnStyles(4).MappingName = "Waehrung"

                grdAusFix.Refresh()

                grdAusVar.TableStyles(0).GridColumnStyles(0).HeaderText = "Category"
                grdAusVar.TableStyles(0).GridColumnStyles(0).MappingName = "Kategorie"
                grdAusVar.TableStyles(0).GridColumnStyles(1).HeaderText = "Sub category"
                grdAusVar.TableStyles(0).GridColumnStyles(1).MappingName = "Unterkategorie"
                grdAusVar.TableStyles(0).GridColumnStyles(2).HeaderText = "Date"
                grdAusVar.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"
                grdAusVar.TableStyles(0).GridColumnStyles(3).HeaderText = "Amount"
                grdAusVar.TableStyles(0).GridColumnStyles(3).MappingName = "Betrag"
                grdAusVar.TableStyles(0).GridColumnStyles(4).HeaderText = "Currency"

                grdAusVar.Refresh()

                '  Punktekonten
                grdPunkteKonten.TableStyles(0).GridColumnStyles(1).HeaderText = "Credits"
                grdPunkteKonten.TableStyles(0).GridColumnStyles(1).MappingName = "Punkte"
                grdPunkteKonten.TableStyles(0).GridColumnStyles(2).HeaderText = "Date"
                grdPunkteKonten.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"

                grdPunkteKonten.Refresh()


                ' The summary group captions are set in English. The window title is not touched
                ' in any language branch, so it reads the same whichever language is chosen.
                grpGesAus.Text = "Overview"
                lblSummeEin.Text = "Total income"
                lblSummeAus.Text = "Total expenses"
                lblUebersch.Text = "Monthly profit / -loss"

            ' Any setting other than exactly Deutsch or English, for example Français, lands here
            ' and gets the German texts, so every caption is still written.
            Case Else
                mnuDatei.Text = "Datei"
                mnuDrucken.Text = "Drucken"
                mnuBeenden.Text = "Beenden"
                mnuExtras.Text = "Extras"
                mnuTaschenrechner.Text = "Taschenrechner"
                mnuWaehrRechner.Text = "Währungsrechner"
                mnuEinkListe.Text = "Einkaufsliste"
                mnuOptionen.Text = "Optionen"
                mnuKaufen.Text = "Vollversion anmelden / kaufen für 2,79 €"
                mnuRegistrierung.Text = "Registrierung (via Internet)"
                mnuAuswertung.Text = "Auswertung"
                mnuMonat.Text = "Monatsübersicht"
                mnuAusgabenMon.Text = "Monatliche Ausgabenübersicht"
                mnuJahr.Text = "Jahresübersicht"
                mnuAusgabenJahr.Text = "Jährliche Ausgabenübersicht"
                mnuEntwicklung.Text = "Jährliche Entwicklung"
                mnuInfo.Text = "Info..."
                mnuHilfe.Text = "Hilfe"
                '  Neueingabe Grids
                lblDatum.Text = "Datum"
                grpEinnahmen.Text = "Einnahmen"
                lblEinKat.Text = "Kategorie"
                lblEinUntKat.Text = "Unterkategorie"
                lblEinBetrag.Text = "Betrag"
                grpAusgaben.Text = "Ausgaben"
                rdbAusFix.Text = "Fixe Ausgaben"
                rdbAusVar.Text = "Variable Ausgaben"
                lblAusKat.Text = "Kategorie"
                lblAusUntKat.Text = "Unterkategorie"
                lblAusBetrag.Text = "Betrag"
                '  Tab Tabelle alle 
                tabTabelle.TabPages(0).Text = "Einnahmen"
                tabTabelle.TabPages(1).Text = "Fixe Ausgaben"
                tabTabelle.TabPages(2).Text = "Variable Ausgaben"
                tabTabelle.TabPages(3).Text = "Punktekonten"

                cmdTabEinEntf.Text = "Entfernen"
                cmdTabEinAend.Text = "Ändern"
                cmdTabAusFixEntf.Text = "Entfernen"
                cmdTabAusFixAend.Text = "Ändern"
                cmdTabAusVarEntf.Text = "Entfernen"
                cmdTabAusVarAend.Text = "Ändern"

                cmdVerwalten.Text = "Verwalten"
                lblEinZwiSumme.Text = "Zwischensumme"
                lblEinSumme.Text = "Summe Einnahmen"
                lblAusFixZwiSumme.Text = "Zwischensumme"
                lblAusFixSumme.Text = "Summe fixe Ausgaben"
                lblAusVarZwiSumme.Text = "Zwischensumme"
                lblAusVarSumme.Text = "Summe variable Ausgaben"
                lblPunkte.Text = "Punkte"
                '  Gesamtübersicht
                grdEin.TableStyles(0).GridColumnStyles(0).HeaderText = "Kategorie"
                grdEin.TableStyles(0).GridColumnStyles(0).MappingName = "Kategorie"
                grdEin.TableStyles(0).GridColumnStyles(1).HeaderText = "Unterkategorie"
                grdEin.TableStyles(0).GridColumnStyles(1).MappingName = "Unterkategorie"
                grdEin.TableStyles(0).GridColumnStyles(2).HeaderText = "Datum"
                grdEin.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"
                grdEin.TableStyles(0).GridColumnStyles(3).HeaderText = "Betrag"
                grdEin.TableStyles(0).GridColumnStyles(3).MappingName = "Betrag"
                grdEin.TableStyles(0).GridColumnStyles(4).HeaderText = "Währung"
                grdEin.TableStyles(0).GridColumnStyles(4).MappingName = "Waehrung"

                grdEin.Refresh()

                grdAusFix.TableStyles(0).GridColumnStyles(0).HeaderText = "Kategorie"
                grdAusFix.TableStyles(0).GridColumnStyles(0).MappingName = "Kategorie"
                grdAusFix.TableStyles(0).GridColumnStyles(1).HeaderText = "Unterkategorie"
                grdAusFix.TableStyles(0).GridColumnStyles(1).MappingName = "Unterkategorie"
                grdAusFix.TableStyles(0).GridColumnStyles(2).HeaderText = "Datum"
                grdAusFix.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"
                grdAusFix.TableStyles(0).GridColumnStyles(3).HeaderText = "Betrag"
                grdAusFix.TableStyles(0).GridColumnStyles(3).MappingName = "Betrag"
                grdAusFix.TableStyles(0).GridColumnStyles(4).HeaderText = "Währung"
                grdAusFix.TableStyles(0).GridColumnStyles(4).MappingName = "Waehrung"

                grdAusFix.Refresh()

                grdAusVar.TableStyles(0).GridColumnStyles(0).HeaderText = "Kategorie"
                grdAusVar.TableStyles(0).GridColumnStyles(0).MappingName = "Kategorie"
                grdAusVar.TableStyles(0).GridColumnStyles(1).HeaderText = "Unterkategorie"
                grdAusVar.TableStyles(0).GridColumnStyles(1).MappingName = "Unterkategorie"
                grdAusVar.TableStyles(0).GridColumnStyles(2).HeaderText = "Datum"
                grdAusVar.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"
                grdAusVar.TableStyles(0).GridColumnStyles(3).HeaderText = "Betrag"
                grdAusVar.TableStyles(0).GridColumnStyles(3).MappingName = "Betrag"
                grdAusVar.TableStyles(0).GridColumnStyles(4).HeaderText = "Währung"
                grdAusVar.TableStyles(0).GridColumnStyles(4).MappingName = "Waehrung"

                grdAusVar.Refresh()

                '  Punktekonten
                grdPunkteKonten.TableStyles(0).GridColumnStyles(1).HeaderText = "Punkte"
                grdPunkteKonten.TableStyles(0).GridColumnStyles(1).MappingName = "Punkte"
                grdPunkteKonten.TableStyles(0).GridColumnStyles(2).HeaderText = "Datum"
                grdPunkteKonten.TableStyles(0).GridColumnStyles(2).MappingName = "Datum"

                grdPunkteKonten.Refresh()

                grpGesAus.Text = "Gesamtübersicht"
                lblSummeEin.Text = "Summe Einnahmen"
                lblSummeAus.Text = "Summe Ausgaben"
                lblUebersch.Text = "Monatsüberschuss / -fehlbetrag"

        End Select
    End Sub

    ''' <summary>
    ''' Clears the selection in one of the three entry grids, chosen by TabellenName. Afterwards the
    ''' matching subtotal shows 0.00 and its Remove and Change buttons are disabled, so neither
    ''' action can run until a row is selected again.
    ''' </summary>
    Private Sub Deselektiere_Grid(ByVal TabellenName As String)
        'Hier erfolgt die Deselektierung der Haupttabelle.
        Dim i As Integer

        ' Einnahmen selects the income grid and AusgabenFix the fixed-expense grid. Any other
        ' name, such as AusgabenVar or a misspelling of the first two, selects the
        ' variable-expense grid.
        Select Case TabellenName
            Case "Einnahmen"
                '  Alle Zeichnungen entfernen
                If TabelleEinnahmen.Rows.Count > 0 Then
                    For i = 0 To TabelleEinnahmen.Rows.Count - 1 Step 1
                        grdEin.UnSelect(i)
                    Next i
                End If

                ' The subtotal is reset to the fixed text 0.00 with a dot, not formatted through
                ' the current culture.
                lblTabEinZwischenSumme.Text = "0.00"
                ' Disabling both buttons ties Remove and Change to a selection: with nothing
                ' selected there is no row for them to act on.
                cmdTabEinEntf.Enabled = False
                cmdTabEinAend.Enabled = False

            Case "AusgabenFix"
                ' The fixed-expense grid follows the same pattern, with its own table, subtotal
                ' label and button pair.
                If TabelleAusgabenFix.Rows.Count > 0 Then
                    For i = 0 To TabelleAusgabenFix.Rows.Count - 1 Step 1
                        grdAusFix.UnSelect(i)
                    Next i
                End If

                lblTabAusFixZwischenSumme.Text = "0.00"
                cmdTabAusFixEntf.Enabled = False
                cmdTabAusFixAend.Enabled = False

            ' This branch handles the variable-expense grid, again pairing its table's row count
            ' with grdAusVar's row indices.
            Case Else
                If TabelleAusgabenVar.Rows.Count > 0 Then
                    For i = 0 To TabelleAusgabenVar.Rows.Count - 1 Step 1
                        grdAusVar.UnSelect(i)
                    Next i
                End If

                lblTabAusVarZwischenSumme.Text = "0.00"
                cmdTabAusVarEntf.Enabled = False
                cmdTabAusVarAend.Enabled = False

        End Select
    End Sub

    ''' <summary>
    ''' Applies the licence state from StandardEinstellungen.Vollversion. The free edition gets the
    ''' plain title and loses the shopping list, the monthly and yearly expense overviews, the
    ''' yearly development and the points tab. The full edition gets the PREMIUM title and all of
    ''' them back. Both branches set every flag explicitly, so calling this again after the licence
    ''' state changes switches the form fully either way.
    ''' </summary>
    Private Sub Einstellen_Version_Haupt()
        If StandardEinstellungen.Vollversion = False Then
            Me.Text = "Haushaltsbuch 4.0 NetBook"
            mnuEinkListe.Enabled = False

            mnuAusgabenMon.Enabled = False
            mnuAusgabenJahr.Enabled = False
            mnuEntwicklung.Enabled = False

            ' Disables tab page 3, the points-accounts page captioned in Sprache_Einstellen_Haupt.
            ' In Windows Forms this disables the controls on the page rather than removing the
            ' tab.
            tabTabelle.TabPages(3).Enabled = False
        Else
            ' Sprache_Einstellen_Haupt never sets the title, so this text stays the same in German
            ' and English.
            Me.Text = "Haushaltsbuch 4.0 NetBook PREMIUM"

            mnuEinkListe.Enabled = True

            mnuAusgabenMon.Enabled = True
            mnuAusgabenJahr.Enabled = True
            mnuEntwicklung.Enabled = True

            tabTabelle.TabPages(3).Enabled = True
        End If

    End Sub

#End Region
#End Region
End Class
