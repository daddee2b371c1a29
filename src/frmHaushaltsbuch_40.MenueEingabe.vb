Partial Public Class frmHaushaltsbuch_40
#Region "Load"
    ''' <summary>
    ''' Runs at startup and again from mnuKaufen_Click once the full version is unlocked, so every
    ''' step must work on a form whose grids and labels are already filled. Settings and language
    ''' come before the category lists, because the lists and the label texts read them.
    ''' </summary>
    Private Sub frmHaushaltsbuch_40_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Mit dieser Prozedur wird das erneute Öffnen des Fensters auf die selben
        '           Dateien zugreifen können, wie das Programm beim Schließen. Zudem können
        '           so die Daten eingelesen werden
        '  Programm: Haushaltsbuch 4.0
        '      Date: 06.03.07
        'Modifizert: 17.01.2010
        '–––––––––––––––––––––––––––––––––––––––––––––
        FormHaupt = Me
        '–––––––––––––––––––––––––––––––––––––––––––––
        'Datum bei Start wird aktuelles Datum festgelegt
        Datum = Today.Date
        '–––––––––––––––––––––––––––––––––––––––––––––
        'Programm auf Vorhandensein des "ordners" untersuchen, wenn nicht vorhanden, erstellen
        Create_Ordner()
        '–––––––––––––––––––––––––––––––––––––––––––––
        StEinst_ReadIn()
        ' The standard currency is shown only after StEinst_ReadIn, which loads the settings it
        ' depends on.
        Output_StandWaehr()
        '–––––––––––––––––––––––––––––––––––––––––––––
        'Falls vorhanden: Grafik Standarts einlesen
        GrfkStEinst_ReadIn()
        '–––––––––––––––––––––––––––––––––––––––––––––
        'Währungen eingelesen
        Waehr_ReadIn()
        ' The language is set before the category lists are output, so every list and label is
        ' built in the chosen language.
        Sprache_Einstellen_Haupt()
        Kat_ReadIn(KategEin, "KategEin.hb")
        Output_KatEin()
        Kat_ReadIn(KategAusFix, "KategAusFix.hb")
        ' The fixed-expense button is checked before Output_KatAus. Output_KatAus also runs again
        ' on each radio-button click, and the default amounts in cmbAusKat_SelectedIndexChanged
        ' apply only while this button is checked.
        rdbAusFix.Checked = True
        Output_KatAus()
        Kat_ReadIn(KategAusVar, "KategAusVar.hb")
        Output_Unterkat()
        EinnahmenAusgaben_ReadIn()
        '-----------------------------------------
        'Punkte einlesen und Anzeigen*
        PunkteKonten_ReadIn()
        '-----------------------------------------
        'Tabellen bei Programmstart laden
        grdEin.DataSource = ViewTabEinnahmen
        ' At startup the sort order comes from the saved settings. A date change in
        ' dtpDatum_ValueChanged sorts by "Kategorie" instead.
        ViewTabEinnahmen.Sort = StandardEinstellungen.Sortierung.SortEinnahmen
        grdAusFix.DataSource = ViewTabAusgabenFix
        ViewTabAusgabenFix.Sort = StandardEinstellungen.Sortierung.SortAusFix
        grdAusVar.DataSource = ViewTabAusgabenVar
        ViewTabAusgabenVar.Sort = StandardEinstellungen.Sortierung.SortAusVar
        ' The points grid is bound only in the full version. Otherwise it stays without a data
        ' source.
        If StandardEinstellungen.Vollversion = True Then
            grdPunkteKonten.DataSource = ViewTabPunkteKonten
            ViewTabPunkteKonten.Sort = StandardEinstellungen.Sortierung.SortPunkte
        End If

        '-----------------------------------------
        JahresUebersicht_ReadIn()
        ' Datum was set to today above, so the yearly data read here is for the current year.
        JahresAusgaben_ReadIn()
        JahresEntwicklung_ReadIn()
        '-----------------------------------------
        'Gesamtsummen in ersten "dbl-Flächen" eintragen
        ' Und die Gesamt-Ein und Ausgaben berechnen
        GesamtSumme(TabelleEinnahmen, SummeEinnahmen)
        GesamtSumme(TabelleAusgabenFix, SummeAusgabenFix)
        GesamtSumme(TabelleAusgabenVar, SummeAusgabenVar)
        ' -1 in any of the three totals is the marker for a currency that is missing from the
        ' currency list. All three labels then show the error text instead of a number.
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
            ' Any language other than "Deutsch" or "English" falls back to the German texts.
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    MsgBox("Die Daten können nicht berechnet werden, da eine oder mehrere Währungen nicht vorhanden sind! Bitte fügen Sie die benötigten Währungen hinzu!", MsgBoxStyle.OkOnly, MsgTitle)
                    lblTabEinSumme.Text = "Fehler"
                    lblTabAusFixSumme.Text = "Fehler"
                    lblTabAusVarSumme.Text = "Fehler"
                Case "English"
                    MsgBox("The data could not be evaluated as one or more currencies are not existing! Please add the missing currencies!", MsgBoxStyle.OkOnly, MsgTitle)
                    lblTabEinSumme.Text = "Error"
                    lblTabAusFixSumme.Text = "Error"
                    lblTabAusVarSumme.Text = "Error"
                Case Else
                    MsgBox("Die Daten können nicht berechnet werden, da eine oder mehrere Währungen nicht vorhanden sind! Bitte fügen Sie die benötigten Währungen hinzu!", MsgBoxStyle.OkOnly, MsgTitle)
                    lblTabEinSumme.Text = "Fehler"
                    lblTabAusFixSumme.Text = "Fehler"
                    lblTabAusVarSumme.Text = "Fehler"
            End Select
        Else
            lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
            lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
            lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")
        End If
        ' No grid rows are selected after loading, so the subtotals start at 0.00.
        lblTabEinZwischenSumme.Text = "0.00"
        lblTabAusFixZwischenSumme.Text = "0.00"
        lblTabAusVarZwischenSumme.Text = "0.00"
        '-----------------------------------------
        'Version des Programms einstellen.
        Einstellen_Version_Haupt()
    End Sub
#End Region
#Region "Closing"
    ''' <summary>
    ''' Everything is written on close, whether it came from the Beenden menu or the window's close
    ''' box. Loesche_LeereDateien runs after all writes.
    ''' </summary>
    Private Sub frmHaushaltsbuch_40_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Bevor das Programm geschlossen wird, sollen die Daten gespeichert werden
        '		Die Prozedur brauch die Grafik und Tabellen Einstellungen, welche auch gleich gespeichert werden.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 29.03.07
        'Modifizert: 09.12.2009
        '–––––––––––––––––––––––––––––––––––––––––––––
        StEinst_Write()
        GrfkStEinst_Write()
        Kat_Write(KategEin, "KategEin.hb")
        Kat_Write(KategAusFix, "KategAusFix.hb")
        Kat_Write(KategAusVar, "KategAusVar.hb")
        Waehr_Write()
        EinnahmenAusgaben_Write()
        JahresUebersicht_Write()
        PunkteKonten_Write()
        Loesche_LeereDateien()
    End Sub
#End Region
#Region "Menü"
#Region "Datei Menü"
    ''' <summary>
    ''' Closing through Me.Close raises Closing, so the data is saved as well.
    ''' </summary>
    Private Sub mnuBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBeenden.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Programm wird geschlossen
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 01.04.07
        'Modifizert: 10.02.2008
        '–––––––––––––––––––––––––––––––––––––––––––––
        Me.Close()
    End Sub
    Private Sub mnuDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrucken.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Das Programm soll als physikalisches Blatt Pa
        '           'Drucken', 'Anwendung Drucken' 
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 25.02.08
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmDrucken
        ' Printing is refused without a message while any total still holds the -1 error marker.
        ' The form object is created either way.
        If SummeEinnahmen = -1 Or SummeAusgabenVar = -1 Or SummeAusgabenFix = -1 Then
            Exit Sub
        Else
            f.ShowDialog()
        End If
    End Sub
#End Region
#Region "Extras Menü"
    Private Sub mnuTaschenrechner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTaschenrechner.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Neue Formular kommt vor, dass Modade-freies öffnet            
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 21.02.2008
        'Modifizert: -
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmTaschenrechner
        ' Modeless, so the calculator stays open next to the main window.
        f.Show()
    End Sub
    Private Sub mnuWaehrRechner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWaehrRechner.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Neue Formular kommt vor, dass Modade-freies öffnet            
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 03.03.2008
        'Modifizert: -
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmWaehrRechner
        f.Show()
    End Sub

    ''' <summary>
    ''' Options is modal. Once it closes, categories, currency and language may have changed, so
    ''' lists, labels, totals and subtotals are all rebuilt from the current data.
    ''' </summary>
    Private Sub mnuOptionen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionen.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Es wird die Optionen-Form geöffnet, damit dort Sachen eingestellt werden können.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 03.03.2008
        'Modifizert: 04.04.2009, 07.12.2009
        '		Einige Prozeduren werden nun schon im Berechnungsmodul deklariert, welches
        '		voher mit der Form geladen werden muss.
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmOptionen
        f.ShowDialog()
        Output_KatEin()
        Output_KatAus()
        Output_Unterkat()
        Output_StandWaehr()
        Sprache_Einstellen_Haupt()
        'Verdichtungen und deren Tabellen aktualisieren!
        GesamtSumme(TabelleEinnahmen, SummeEinnahmen)
        GesamtSumme(TabelleAusgabenFix, SummeAusgabenFix)
        GesamtSumme(TabelleAusgabenVar, SummeAusgabenVar)
        ' tmpZWSumme is reused for all three grids. Each check reads the value left by the
        ' ZwischenSumme call just above it.
        Dim tmpZWSumme As Single
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    MsgBox("Die Daten können nicht berechnet werden, da eine oder mehrere Währungen nicht vorhanden sind! Bitte fügen Sie die benötigten Währungen hinzu!", MsgBoxStyle.OkOnly, MsgTitle)
                    lblTabEinSumme.Text = "Fehler"
                    lblTabAusFixSumme.Text = "Fehler"
                    lblTabAusVarSumme.Text = "Fehler"
                Case "English"
                    MsgBox("The data could not be evaluated as one or more currencies are not existing! Please add the missing currencies!", MsgBoxStyle.OkOnly, MsgTitle)
                    lblTabEinSumme.Text = "Error"
                    lblTabAusFixSumme.Text = "Error"
                    lblTabAusVarSumme.Text = "Error"
                Case Else
                    MsgBox("Die Daten können nicht berechnet werden, da eine oder mehrere Währungen nicht vorhanden sind! Bitte fügen Sie die benötigten Währungen hinzu!", MsgBoxStyle.OkOnly, MsgTitle)
                    lblTabEinSumme.Text = "Fehler"
                    lblTabAusFixSumme.Text = "Fehler"
                    lblTabAusVarSumme.Text = "Fehler"
            End Select
        Else
            lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
            lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
            lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")
        End If
        ' A subtotal of -1 means the same as for the totals: a currency could not be resolved.
        ZwischenSumme(grdEin, tmpZWSumme)
        If tmpZWSumme = -1 Then
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    lblTabEinZwischenSumme.Text = "Fehler"
                Case "English"
                    lblTabEinZwischenSumme.Text = "Error"
                Case Else
                    lblTabEinZwischenSumme.Text = "Fehler"
            End Select
        Else
            lblTabEinZwischenSumme.Text = Format(tmpZWSumme, "0.00")
        End If
        ZwischenSumme(grdAusFix, tmpZWSumme)
        If tmpZWSumme = -1 Then
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    lblTabAusFixZwischenSumme.Text = "Fehler"
                Case "English"
                    lblTabAusFixZwischenSumme.Text = "Error"
                Case Else
                    lblTabAusFixZwischenSumme.Text = "Fehler"
            End Select
        Else
            lblTabAusFixZwischenSumme.Text = Format(tmpZWSumme, "0.00")
        End If
        ZwischenSumme(grdAusVar, tmpZWSumme)
        If tmpZWSumme = -1 Then
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    lblTabAusVarZwischenSumme.Text = "Fehler"
                Case "English"
                    lblTabAusVarZwischenSumme.Text = "Error"
                Case Else
                    lblTabAusVarZwischenSumme.Text = "Fehler"
            End Select
        Else
            lblTabAusVarZwischenSumme.Text = Format(tmpZWSumme, "0.00")
        End If
        '–––––––––––––––––––––––––––––––––––––––––––––
        JahresUebersicht_Aktualisieren()
    End Sub
    Private Sub mnuEinkListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEinkListe.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Form Einkaufsliste öffnen   
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 07.12.2009
        'Modifizert: -
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmEinkListe
        f.Show()
    End Sub

    ''' <summary>
    ''' Opens the registration page with the shell's default handler. Any language other than
    ''' English gets the German page.
    ''' </summary>
    Private Sub mnuRegistrierung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegistrierung.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Programm wird registriert, eventuell mit subs                
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 10.02.08
        'Modifizert: -
        '–––––––––––––––––––––––––––––––––––––––––––––
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Seite_Oeffnen("http:\\www.hb-registrierung.example\php\registr_hb.html")
            Case "English"
                Seite_Oeffnen("http:\\www.hb-registrierung.example\php\registr_hb_eng.html")
            Case Else
                Seite_Oeffnen("http:\\www.hb-registrierung.example\php\registr_hb.html")
        End Select
    End Sub

    Private Sub mnuKaufen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKaufen.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Anmelden zur Vollversion 
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 16.06.09
        'Modifizert: -
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmAnmeldung
        ' Modal. StandardEinstellungen.Vollversion is checked only after the dialog closes.
        f.ShowDialog()
        '–––––––––––––––––––––––––––––––––––––––––––––
        'Falls Vollversion freigeschalten, alle Formen und das Haupt neu laden.
        ' Ausser Formen welche über Berechnung laufen.
        If StandardEinstellungen.Vollversion = True Then
            ' The settings are written first because Load calls StEinst_ReadIn. Without this
            ' write, the reload would replace the unlocked state with the stored one.
            StEinst_Write()
            ' Re-running Load rebinds the points grid, re-reads all files and resets Datum to
            ' today.
            frmHaushaltsbuch_40_Load(sender, e)
        End If
    End Sub

#End Region
#Region "Auswertung Menü"
    Private Sub mnuMonat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonat.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Es soll eine Form geöffnet werden, welcher dann ein Pie.gif (Einst_Grafik)
        '          abrufen kann bzw. Daten hat um zu Berechnen       
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 21.09.07
        'Modifizert: -
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmGrafik
        ' AktuelleGrafik is the only input given to frmGrafik here, so it is set before the dialog
        ' opens. The same form serves all five chart menu items.
        AktuelleGrafik = "MonatsUebers"
        f.ShowDialog()
    End Sub
    Private Sub mnuAusgabenMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAusgabenMon.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Es soll eine Form geöffnet werden, welcher dann ein Leinien.gif (Einst_Grafik)
        '          abrufen kann bzw. Daten hat um zu Berechnen       
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 21.10.07
        'Modifizert: -
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmGrafik
        AktuelleGrafik = "AusgabenUebersMon"
        f.ShowDialog()
    End Sub
    Private Sub mnuJahr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJahr.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Es soll eine Form geöffnet werden, welcher dann ein Pie.gif (Einst_Grafik)
        '          abrufen kann bzw. Daten hat um zu Berechnen       
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 21.09.07
        'Modifizert: -
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmGrafik
        AktuelleGrafik = "JahresUebers"
        f.ShowDialog()
    End Sub
    Private Sub mnuAusgabenJahr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAusgabenJahr.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Es soll eine Form geöffnet werden, welcher dann ein Balken.gif (Einst_Grafik)
        '          abrufen kann bzw. Daten hat um zu Berechnen       
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 21.09.07
        'Modifizert: -
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmGrafik
        AktuelleGrafik = "AusgabenUebersJahr"
        f.ShowDialog()
    End Sub
    Private Sub mnuEntwicklung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEntwicklung.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Es soll eine Form geöffnet werden, welcher dann ein Pie.gif (Einst_Grafik)
        '          abrufen kann bzw. Daten hat um zu Berechnen       
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 30.09.07
        'Modifizert: -
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmGrafik
        AktuelleGrafik = "Entwicklung"
        f.ShowDialog()
    End Sub
#End Region
    Private Sub mnuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfo.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Eine neue Form soll angezeigt werden
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 25.02.08
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim f As New frmInfo
        f.Show()
    End Sub
    ''' <summary>
    ''' The help path is relative, so it resolves against the current working directory. Any
    ''' language other than English opens the German index.
    ''' </summary>
    Private Sub mnuHilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHilfe.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Es soll das Hilfe öffnen         
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 08.02.08
        'Modifizert: -
        '–––––––––––––––––––––––––––––––––––––––––––––
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Seite_Oeffnen("Source\Hilfe\index.htm")
            Case "English"
                Seite_Oeffnen("Source\Hilfe\index_eng.htm")
            Case Else
                Seite_Oeffnen("Source\Hilfe\index.htm")
        End Select
    End Sub
#End Region
#Region "Formular Tatsachen"
    ''' <summary>
    ''' A click on the free form area, or on one of the group boxes below, clears the selection in
    ''' all three grids and releases SelZeilen. The four handlers are kept identical.
    ''' </summary>
    Private Sub frmHaushaltsbuch_40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Wird Deselektiert und eigenes Array wird freigegeben.   
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 02.03.09
        '–––––––––––––––––––––––––––––––––––––––––––––
        Deselektiere_Grid("Einnahmen")
        Deselektiere_Grid("AusgabenFix")
        Deselektiere_Grid("AusgabenVar")
        SelZeilen = Nothing
    End Sub

    Private Sub grpEinnahmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpEinnahmen.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Wird Deselektiert und eigenes Array wird freigegeben.   
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 02.03.09
        '–––––––––––––––––––––––––––––––––––––––––––––
        Deselektiere_Grid("Einnahmen")
        Deselektiere_Grid("AusgabenFix")
        Deselektiere_Grid("AusgabenVar")
        SelZeilen = Nothing
    End Sub

    Private Sub grpAusgaben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpAusgaben.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Wird Deselektiert und eigenes Array wird freigegeben.   
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 02.03.09
        '–––––––––––––––––––––––––––––––––––––––––––––
        Deselektiere_Grid("Einnahmen")
        Deselektiere_Grid("AusgabenFix")
        Deselektiere_Grid("AusgabenVar")
        SelZeilen = Nothing
    End Sub

    Private Sub grpGesAus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpGesAus.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Wird Deselektiert und eigenes Array wird freigegeben.   
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 02.03.09
        '–––––––––––––––––––––––––––––––––––––––––––––
        Deselektiere_Grid("Einnahmen")
        Deselektiere_Grid("AusgabenFix")
        Deselektiere_Grid("AusgabenVar")
        SelZeilen = Nothing
    End Sub
#End Region
#Region "Daten Datum"
    ''' <summary>
    ''' Only a change of month or year reloads data. A change of day alone just updates Datum. The
    ''' write calls stay before Datum is reassigned and the read calls after it. None of these calls
    ''' takes a date argument, so this order is what ties each call to its own month.
    ''' </summary>
    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Entsprechend den gewählten Datum sollen auch die Daten angezeigt werden
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 01.04.07
        'Modifizert: 23.11.2009, 28.03.2010
        '-	Die Prozedur hat die Aufgabe,
        '	Die momentan eingelesenen Daten zuerst zuschreiben und anschließend die zum angeklickten 
        '	Monat gehörigen Daten einzulesen.
        '–––––––––––––––––––––––––––––––––––––––––––––

        ' Schauen ob sich die Datum geändert haben
        ' ich frage nur den Monat und das Jahr ab, da der Tag ohne Relevenz ist.
        If dtpDatum.Value.Month <> Datum.Month Or dtpDatum.Value.Year <> Datum.Year Then
            ' wenn sich Jahr geändert hat
            ' Jahresübersicht, einnahmen und Ausgaben neu einlesen.
            If dtpDatum.Value.Year <> Datum.Year Then
                ' alte Jahresübersicht und alte Einnahmen...
                JahresUebersicht_Write()
                ' On a year change the yearly overview is written as well. The yearly expenses and
                ' the development data are only read, never written, in this handler.
                EinnahmenAusgaben_Write()
                ' Datum auf neues setzen
                Datum = dtpDatum.Value.Date
                ' neue Jahresübersicht eischließlich Ausgaben und Entwicklung einlesen
                ' da neues Jahr.
                JahresUebersicht_ReadIn()
                JahresAusgaben_ReadIn()
                JahresEntwicklung_ReadIn()
                ' neue Einnahmen
                EinnahmenAusgaben_ReadIn()
            Else
                ' wenn nur Monatsdaten geändert:
                ' Einnamen und ausgaben schreiben und
                EinnahmenAusgaben_Write()
                ' Daten neu fest legen
                Datum = dtpDatum.Value.Date
                ' neue Einnahmen und Ausgaben einlesen
                EinnahmenAusgaben_ReadIn()
            End If
            ' The sort is fixed to "Kategorie" here, not the saved sort from StandardEinstellungen
            ' used at startup.
            grdEin.DataSource = ViewTabEinnahmen
            ViewTabEinnahmen.Sort = "Kategorie"
            grdAusFix.DataSource = ViewTabAusgabenFix
            ViewTabAusgabenFix.Sort = "Kategorie"
            grdAusVar.DataSource = ViewTabAusgabenVar
            ViewTabAusgabenVar.Sort = "Kategorie"
            '-Gesamtsummen in ersten "dbl-Flächen" eintragen 
            ' Hier alle Gesamtsummen wirklich neu berechnen!-----------------------------------------
            GesamtSumme(TabelleEinnahmen, SummeEinnahmen)
            GesamtSumme(TabelleAusgabenFix, SummeAusgabenFix)
            GesamtSumme(TabelleAusgabenVar, SummeAusgabenVar)
            If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
                ' Unlike Load and Options, this message is always in German and uses a fixed title
                ' rather than MsgTitle.
                MsgBox("Die Daten können nicht berechner werden, da eine oder mehrere Währungen nicht vorhanden sind! Bitte fügen Sie die benötigten Währungen hinzu!", MsgBoxStyle.OkOnly, "Haushaltsbuch 4.0")
                lblTabEinSumme.Text = "Fehler"
                lblTabAusFixSumme.Text = "Fehler"
                lblTabAusVarSumme.Text = "Fehler"
            Else
                lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
                lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
                lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")
            End If
            ' The new month starts with no rows selected, so the subtotals reset to 0.00.
            lblTabEinZwischenSumme.Text = "0.00"
            lblTabAusFixZwischenSumme.Text = "0.00"
            lblTabAusVarZwischenSumme.Text = "0.00"
            'Jahresubersicht hat alle Daten indirekt als Werte in Ordner "Jahres_Geschichte.hb"
            '–––––––––––––––––––––––––––––––––––––––––––––––––––––––
            'Wenn Datum geändert wurde die Jahresübersicht*aktualisieren
            JahresUebersicht_Aktualisieren()
            ' With no selection in the freshly loaded grids, delete and edit are disabled until a
            ' row is picked.
            cmdTabEinEntf.Enabled = False
            cmdTabEinAend.Enabled = False
            cmdTabAusFixEntf.Enabled = False
            cmdTabAusFixAend.Enabled = False
            cmdTabAusVarEntf.Enabled = False
            cmdTabAusVarAend.Enabled = False
        Else
            ' wenn noch nicht einmal annährend geändert hat
            Datum = dtpDatum.Value.Date
        End If
    End Sub
#End Region
#Region "Daten_Einnahmen"
    ''' <summary>
    ''' Output_Unterkat refills the subcategory list first, so cmbEinUntKat.SelectedIndex below
    ''' refers to the new category. A stored default of 0 counts as "no default" and leaves the
    ''' amount empty. Example: category 2, subcategory 1, DefWert(1) = 12.5 gives "12.50".
    ''' </summary>
    Private Sub cmbEinKat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEinKat.SelectedIndexChanged
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Wenn die Einnahmen-Kategorie geändert wird soll auch die Unterkategorie auf den neuen I
        '           Stand gesetzt werden.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 12.06.07
        'Modifizert: 10.01.09
        '			Falls Standarteinstellungen verlangen, dann soll bei Kategoriewahrl der Standart 
        '           den Unterkategorie geladen werden, sonst löschen       
        '–––––––––––––––––––––––––––––––––––––––––––––
        Output_Unterkat()
        If StandardEinstellungen.KategDefWerte = True And Not IsNothing(KategEin) = True Then
            ' Kategorie hat Index==-1 = Kategorie wurde gelöscht, somit auch keine Unterkat da
            If cmbEinKat.SelectedIndex < 0 Then
                txtEinBetrag.Text = ""
                'Kategorie hat Index>=0, Unterkategorie wurde noch nicht gewählt
            ElseIf cmbEinKat.SelectedIndex >= 0 And cmbEinUntKat.SelectedIndex < 0 Then
                ' With no subcategory selected, slot 0 is used. That is the same slot as the first
                ' subcategory.
                If KategEin(cmbEinKat.SelectedIndex).DefWert(0) <> 0 Then
                    txtEinBetrag.Text = Format(KategEin(cmbEinKat.SelectedIndex).DefWert(0), "0.00")
                Else
                    txtEinBetrag.Text = ""
                End If

            Else

                ' Kategorie und unterkat haben eine Index
                If cmbEinKat.SelectedIndex >= 0 And cmbEinUntKat.SelectedIndex >= 0 Then
                    If KategEin(cmbEinKat.SelectedIndex).DefWert(cmbEinUntKat.SelectedIndex) <> 0 Then
                        txtEinBetrag.Text = Format(KategEin(cmbEinKat.SelectedIndex).DefWert(cmbEinUntKat.SelectedIndex), "0.00")
                    Else
                        txtEinBetrag.Text = ""
                    End If
                Else
                    txtEinBetrag.Text = ""
                End If
            End If
        Else
            txtEinBetrag.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' When defaults are on but KategEin is Nothing or no category is chosen (a typed unknown name),
    ''' the amount is left unchanged. It is cleared only when defaults are switched off.
    ''' </summary>
    Private Sub cmbEinUntKat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEinUntKat.SelectedIndexChanged
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Bei Auswahl der Unterkategorie, bei vorhandenen Einstellungen, soll der gekoppelte 
        '			Betrag der Unterkategorie übertragen werden.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 02.03.09
        '–––––––––––––––––––––––––––––––––––––––––––––
        If StandardEinstellungen.KategDefWerte = True And Not IsNothing(KategEin) = True And cmbEinKat.SelectedIndex >= 0 Then
            ' falls Unterkat gelöscht 
            If cmbEinUntKat.SelectedIndex < 0 Then
                ' übergibt den Index der Unterkategorie da, da selektierte Unterkategorie nicht
                ' existent
                If KategEin(cmbEinKat.SelectedIndex).DefWert(0) <> 0 Then
                    ' No subcategory is selected, so the category's slot 0 is used, as in
                    ' cmbEinKat_SelectedIndexChanged.
                    txtEinBetrag.Text = Format(KategEin(cmbEinKat.SelectedIndex).DefWert(0), "0.00")
                Else
                    txtEinBetrag.Text = ""
                End If
            Else
                If KategEin(cmbEinKat.SelectedIndex).DefWert(cmbEinUntKat.SelectedIndex) <> 0 Then
                    txtEinBetrag.Text = Format(KategEin(cmbEinKat.SelectedIndex).DefWert(cmbEinUntKat.SelectedIndex), "0.00")
                Else
                    txtEinBetrag.Text = ""
                End If
            End If
        Else
            If StandardEinstellungen.KategDefWerte = False Then
                txtEinBetrag.Text = ""
            End If
        End If
    End Sub
#End Region
#Region "Daten Ausgaben"
    ''' <summary>
    ''' Default amounts exist only for fixed expenses, which is why rdbAusFix.Checked is part of the
    ''' condition. With variable expenses checked and defaults on, the amount is left as it is here;
    ''' rdbAusVar_Click clears it itself.
    ''' </summary>
    Private Sub cmbAusKat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAusKat.SelectedIndexChanged
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Fixe Kategorie, nicht Variabel
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 12.05.07
        'Modifizert: 10.01.09
        '–––––––––––––––––––––––––––––––––––––––––––––
        Output_Unterkat()
        If StandardEinstellungen.KategDefWerte = True And Not IsNothing(KategAusFix) = True And rdbAusFix.Checked = True Then
            ' Kategorie hat Index==-1 = Kategorie wurde gelöscht, somit auch keine Unterkat da
            If cmbAusKat.SelectedIndex < 0 Then
                txtAusBetrag.Text = ""
                'Kategorie hat Index>=0, Unterkategorie wurde noch nicht gewählt
            ElseIf cmbAusKat.SelectedIndex >= 0 And cmbAusUntKat.SelectedIndex < 0 Then
                ' Slot 0 again stands in when no subcategory is selected. It is shared with the
                ' first subcategory.
                If KategAusFix(cmbAusKat.SelectedIndex).DefWert(0) <> 0 Then
                    txtAusBetrag.Text = Format(KategAusFix(cmbAusKat.SelectedIndex).DefWert(0), "0.00")
                Else
                    txtAusBetrag.Text = ""
                End If

            Else
                ' Kategorie und unterkat haben eine Index
                If cmbAusKat.SelectedIndex >= 0 And cmbAusUntKat.SelectedIndex >= 0 Then
                    If KategAusFix(cmbAusKat.SelectedIndex).DefWert(cmbAusUntKat.SelectedIndex) <> 0 Then
                        txtAusBetrag.Text = Format(KategAusFix(cmbAusKat.SelectedIndex).DefWert(cmbAusUntKat.SelectedIndex), "0.00")
                    Else
                        txtAusBetrag.Text = ""
                    End If
                Else
                    txtAusBetrag.Text = ""
                End If
            End If

        Else
            If StandardEinstellungen.KategDefWerte = False Then
                txtAusBetrag.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors cmbEinUntKat_SelectedIndexChanged for fixed expenses. A variable-expense selection
    ''' never fills in an amount.
    ''' </summary>
    Private Sub cmbAusUntKat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAusUntKat.SelectedIndexChanged
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Bei Auswahl der Unterkategorie, bei vorhandenen Einstellungen, soll der gekoppelte 
        '			Betrag der Unterkategorie übertragen werden.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 02.03.09
        '–––––––––––––––––––––––––––––––––––––––––––––
        If StandardEinstellungen.KategDefWerte = True And Not IsNothing(KategAusFix) = True And rdbAusFix.Checked = True And cmbAusKat.SelectedIndex >= 0 Then
            ' falls Unterkat gelöscht 
            If cmbAusUntKat.SelectedIndex < 0 Then
                ' übergibt den Index der Unterkategorie da, da selektierte Unterkategorie nicht
                ' existent
                If KategAusFix(cmbAusKat.SelectedIndex).DefWert(0) <> 0 Then
                    txtAusBetrag.Text = Format(KategAusFix(cmbAusKat.SelectedIndex).DefWert(0), "0.00")
                Else
                    txtAusBetrag.Text = ""
                End If
            Else
                If KategAusFix(cmbAusKat.SelectedIndex).DefWert(cmbAusUntKat.SelectedIndex) <> 0 Then
                    txtAusBetrag.Text = Format(KategAusFix(cmbAusKat.SelectedIndex).DefWert(cmbAusUntKat.SelectedIndex), "0.00")
                Else
                    txtAusBetrag.Text = ""
                End If
            End If
        Else
            If StandardEinstellungen.KategDefWerte = False Then
                txtAusBetrag.Text = ""
            End If
        End If
    End Sub
#End Region
#Region "Daten Kategorien Textändern"
    ''' <summary>
    ''' Keeps SelectedIndex in step with typed text. An exact item match selects that item. Anything
    ''' else sets -1, which the SelectedIndexChanged handler treats as a deleted category and clears
    ''' the amount.
    ''' </summary>
    Private Sub cmbEinKat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEinKat.TextChanged
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Wird bei jeder kleinsten Textänderung aktualisiert
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 00.00.08
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim i As Integer
        Dim IndexFound As Integer = -1
        For i = 0 To cmbEinKat.Items.Count - 1
            If cmbEinKat.Text = cmbEinKat.Items.Item(i) Then
                ' Exit For keeps the first matching item if a name occurs more than once.
                IndexFound = i
                Exit For
            End If
        Next
        cmbEinKat.SelectedIndex = IndexFound
    End Sub

    ''' <summary>
    ''' Same matching as cmbEinKat_TextChanged, for the expense categories.
    ''' </summary>
    Private Sub cmbAusKat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAusKat.TextChanged
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Wird bei jeder kleinsten Textänderung aktualisiert
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 00.00.08
        '–––––––––––––––––––––––––––––––––––––––––––––
        Dim i As Integer
        Dim IndexFound As Integer = -1
        For i = 0 To cmbAusKat.Items.Count - 1
            If cmbAusKat.Text = cmbAusKat.Items.Item(i) Then
                IndexFound = i
                Exit For
            End If
        Next
        cmbAusKat.SelectedIndex = IndexFound
    End Sub
#End Region
#Region "Daten RAdio-Buttons"
    ''' <summary>
    ''' The list is reloaded for fixed expenses, and the selection handler is then called directly
    ''' so the default amount is applied at once. Because Click and CheckedChanged both fire, this
    ''' can run twice per click.
    ''' </summary>
    Private Sub rdbAusFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusFix.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Klick erzeugt systembedingt immer CheckedChanged und Click. Somit wird die Sub z.T.
        '           in "Doppelpack" abgearbeitet..
        '			Gewünschtes Verhalten. Soll bei jedem Wechsel die als erstes in der CMbox stehende Unterka
        '           Kategorie geladen werden, außer es sind Standarteinstellungne vorhanden. Dann Standart.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 29.12.07
        'Modifizert: 10.01.09
        '–––––––––––––––––––––––––––––––––––––––––––––
        Output_KatAus()
        Output_Unterkat()
        cmbAusKat_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Variable expenses never have defaults, so the amount is always cleared after the list
    ''' switch.
    ''' </summary>
    Private Sub rdbAusVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusVar.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Klick erzeugt systembedingt immer CheckedChanged und Click. Somit wird die Sub z.T.
        '           in "Doppelpack" abgearbeitet..
        '			Gewünschtes Verhalten. Variable Hat nie Standart-Werte
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 29.12.07
        '–––––––––––––––––––––––––––––––––––––––––––––
        Output_KatAus()
        Output_Unterkat()
        txtAusBetrag.Text = ""
    End Sub
#End Region
#Region "Textboxen"
    ''' <summary>
    ''' Kontr_TextBox_Zahl may change both str and Cursor. Both are written back. Assigning Text
    ''' resets the caret, so the position saved before the call is restored afterwards.
    ''' </summary>
    Private Sub txtEinBetrag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEinBetrag.TextChanged
        Dim Cursor As Integer = txtEinBetrag.SelectionStart
        Dim str As String = txtEinBetrag.Text
        Kontr_TextBox_Zahl(str, Cursor)
        txtEinBetrag.Text = str
        txtEinBetrag.SelectionStart = Cursor
    End Sub
#Region "Sprungbefehle"
    Private Sub cmbEinKat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbEinKat.KeyPress
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Bei Enterdruck werden die Prozeduren aktiviert
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 31.12.07
        '–––––––––––––––––––––––––––––––––––––––––––––
        If e.KeyChar = ChrW(Keys.Enter) Then
            'Einsprungbefehle
            'Focus aus die nächst Kompo setzen
            cmbEinUntKat.Focus()
        End If
    End Sub

    Private Sub cmbEinUntKat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbEinUntKat.KeyPress
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Bei Enterdruck werden die Prozeduren aktiviert
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 31.12.07
        '–––––––––––––––––––––––––––––––––––––––––––––
        If e.KeyChar = ChrW(Keys.Enter) Then
            'Einsprungbefehle
            'Focus aus die nächst Kompo setzen
            txtEinBetrag.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the amount field adds the entry. The Enter chain runs category, then subcategory,
    ''' then amount, then Hinzufuegen.
    ''' </summary>
    Private Sub txtEinBetrag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEinBetrag.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Hinzufuegen("Einnahmen")
        End If
    End Sub
#End Region
#Region "Ausgaben"
    ''' <summary>
    ''' Same input check and caret handling as txtEinBetrag_TextChanged.
    ''' </summary>
    Private Sub txtAusBetrag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAusBetrag.TextChanged
        Dim Cursor As Integer = txtAusBetrag.SelectionStart
        Dim str As String = txtAusBetrag.Text
        Kontr_TextBox_Zahl(str, Cursor)
        txtAusBetrag.Text = str
        txtAusBetrag.SelectionStart = Cursor
    End Sub

#End Region
#Region "PunkteKonten"


    ''' <summary>
    ''' Same input check and caret handling as txtEinBetrag_TextChanged.
    ''' </summary>
    Private Sub txtPunkte_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPunkte.TextChanged
        Dim Cursor As Integer = txtPunkte.SelectionStart
        Dim str As String = txtPunkte.Text
        Kontr_TextBox_Zahl(str, Cursor)
        txtPunkte.Text = str
        txtPunkte.SelectionStart = Cursor
    End Sub

    ''' <summary>
    ''' Selecting the whole text lets the next keystroke replace the old value.
    ''' </summary>
    Private Sub txtPunkte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPunkte.Click
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreib:Textmarkierung dient dazu die gesamte box zu markieren.
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 25.02.08
        '–––––––––––––––––––––––––––––––––––––––––––––
        'Auf Click hin soll alles markiert werden

        txtPunkte.SelectionStart = 0
        txtPunkte.SelectionLength = txtPunkte.Text.Length
    End Sub

#End Region
#Region "Sprungbefehle"
    ''' <summary>
    ''' Enter in the expense amount adds the entry. Whether it counts as fixed or variable follows
    ''' the checked radio button.
    ''' </summary>
    Private Sub txtAusBetrag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAusBetrag.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Hinzufuegen("Ausgaben")
        End If
    End Sub

    Private Sub cmbAusKat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAusKat.KeyPress
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Bei Enterdruck werden die Prozeduren aktiviert
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 31.12.07
        '–––––––––––––––––––––––––––––––––––––––––––––
        If e.KeyChar = ChrW(Keys.Enter) Then
            'Einsprungbefehle
            'Focus aus die nächst Kompo setzen
            cmbAusUntKat.Focus()
        End If
    End Sub

    Private Sub cmbAusUntKat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAusUntKat.KeyPress
        '–––––––––––––––––––––––––––––––––––––––––––––
        ' Beschreibung: Bei Enterdruck werden die Prozeduren aktiviert
        '  Programm: Haushaltsbuch 4.0 NetBook
        '      Date: 31.12.07
        '–––––––––––––––––––––––––––––––––––––––––––––
        If e.KeyChar = ChrW(Keys.Enter) Then
            'Einsprungbefehle
            'Focus aus die nächst Kompo setzen
            txtAusBetrag.Focus()
        End If
    End Sub
#End Region
#End Region
End Class
