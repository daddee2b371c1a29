''' <summary>
''' Lets the user edit the graphic settings for the overview, expense and development charts on a
''' working copy and commit them only with OK. On load, the global GrafikStandardEinstellungen is
''' copied field by field into TempGrafikStEinst, the controls are filled from that copy, and their
''' captions are set by the language setting. Each color button and check box then writes only into
''' the copy. OK copies it back and closes, and Cancel just closes, so edits are dropped. The
''' per-series color buttons for expenses and development instead set the shared
''' AktuelleFarbenAuswahl and open frmGrafikOptFarben, but only when the related data holds a
''' positive amount.
''' </summary>
Public Class frmGrafikOptionen
    ''' <summary>
    ''' Working copy that every handler edits; its values reach the global settings only through
    ''' cmdOK_Click.
    ''' </summary>
    Private TempGrafikStEinst As GrfkStEinst

    Private Sub frmGrafikOptionen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The copy must come first because Anzeige_Fenster reads TempGrafikStEinst, and setting
        ' check boxes and radio buttons there fires CheckedChanged handlers that write back into
        ' it; filling the controls before the copy would show and store the copy's unloaded field
        ' values.
        Call Swap_GrfkStEinst(GrafikStandardEinstellungen, TempGrafikStEinst)
        Call Anzeige_Fenster()
        Call Einstellen_Sprache_GrafikOptionen()
    End Sub

    Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        ' Closes without copying back, so every change made to TempGrafikStEinst during this
        ' session is discarded.
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The direction is working copy to global, the reverse of the call in Load; the form
        ' closes right after, so this is the last write.
        Call Swap_GrfkStEinst(TempGrafikStEinst, GrafikStandardEinstellungen)
        Me.Close()
    End Sub

#Region "Übersichten"
    Private Sub cmdUebersHintergrund_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebersHintergrund.Click
        ' The dialog is seeded with the current color so it opens on it; if the user cancels,
        ' neither the copy nor the preview label changes. Every color button below follows the
        ' same pattern.
        dlgColor.Color = TempGrafikStEinst.UebersHintergrundFarbe
        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGrafikStEinst.UebersHintergrundFarbe = dlgColor.Color
            ' The label serves as the color preview, the same one Anzeige_Fenster fills on load.
            lblUebersHintergrund.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub cmdUebersSaeule1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebersSaeule1.Click
        dlgColor.Color = TempGrafikStEinst.UebersSaeulenFarbe_1
        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGrafikStEinst.UebersSaeulenFarbe_1 = dlgColor.Color
            lblUebersSaeule1.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub cmdUebersSaeule2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebersSaeule2.Click
        dlgColor.Color = TempGrafikStEinst.UebersSaeulenFarbe_2
        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGrafikStEinst.UebersSaeulenFarbe_2 = dlgColor.Color
            lblUebersSaeule2.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub cmdUebersSaeule3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebersSaeule3.Click
        dlgColor.Color = TempGrafikStEinst.UebersSaeulenFarbe_3
        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGrafikStEinst.UebersSaeulenFarbe_3 = dlgColor.Color
            lblUebersSaeule3.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub cmdUebersSaeule4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebersSaeule4.Click
        dlgColor.Color = TempGrafikStEinst.UebersSaeulenFarbe_4
        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGrafikStEinst.UebersSaeulenFarbe_4 = dlgColor.Color
            lblUebersSaeule4.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub chkUebersWerte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUebersWerte.CheckedChanged
        ' This also fires when Anzeige_Fenster sets Checked on load, and then it writes back the
        ' value that was just read.
        TempGrafikStEinst.UebersWerteAnzeigen = chkUebersWerte.Checked
    End Sub
#End Region

#Region "Ausgaben"
    ''' <summary>
    ''' AusgDiagrammTyp is a Boolean where True means pie chart and False means column chart,
    ''' matching the branch in Anzeige_Fenster.
    ''' </summary>
    Private Sub rdbAusgTorte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusgTorte.CheckedChanged
        If rdbAusgTorte.Checked Then
            TempGrafikStEinst.AusgDiagrammTyp = True
        Else
            TempGrafikStEinst.AusgDiagrammTyp = False
        End If
    End Sub

    Private Sub rdbAusgSaeule_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusgSaeule.CheckedChanged
        ' The flag is taken from the pie button here as well, so both handlers agree whichever of
        ' them fires: True only while the pie button is checked, otherwise False.
        If rdbAusgTorte.Checked Then
            TempGrafikStEinst.AusgDiagrammTyp = True
        Else
            TempGrafikStEinst.AusgDiagrammTyp = False
        End If
    End Sub

    Private Sub chkAusgWerte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAusgWerte.CheckedChanged
        TempGrafikStEinst.AusgWerteAnzeigen = chkAusgWerte.Checked
    End Sub

    Private Sub cmdAusgHintergr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAusgHintergr.Click
        dlgColor.Color = TempGrafikStEinst.AusgHintergrundfarbe
        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGrafikStEinst.AusgHintergrundfarbe = dlgColor.Color
            lblAusgHintergr.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub cmdAusgFarbenMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAusgFarbenMon.Click
        Dim frmTemp As New frmGrafikOptFarben
        ' One positive monthly total is enough. For example, fixed 0 and variable 12.5 opens the
        ' dialog, while 0 and 0, or negative totals, show the empty-table notice.
        If SummeAusgabenFix > 0 Or SummeAusgabenVar > 0 Then
            ' The selector string is set before the modal dialog opens; the yearly and development
            ' buttons set "AusgabenJahr" and "Entwicklung" the same way.
            AktuelleFarbenAuswahl = "AusgabenMonat"
            frmTemp.ShowDialog()
            ' ShowDialog does not dispose the form when it closes, so it is released here after
            ' the dialog returns.
            frmTemp.Dispose()
        Else
            ' Any language value other than "Deutsch" or "English" falls back to the German text,
            ' as in Einstellen_Sprache_GrafikOptionen.
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    MsgBox("Die Tabellen für diesen Monat sind noch leer. Keine Farbauswahl möglich!", MsgBoxStyle.OkOnly, MsgTitle)
                Case "English"
                    MsgBox("This month's tables are still empty. Color-picking not possible!", MsgBoxStyle.OkOnly, MsgTitle)
                Case Else
                    MsgBox("Die Tabellen für diesen Monat sind noch leer. Keine Farbauswahl möglich!", MsgBoxStyle.OkOnly, MsgTitle)
            End Select
        End If
    End Sub

    Private Sub cmdAusgFarbenJahr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAusgFarbenJahr.Click
        Dim frmTemp As New frmGrafikOptFarben
        Dim SummeFix, SummeVar As Single
        ' The two Single locals start at 0 and are passed to GesamtSumme along with the yearly
        ' fixed and variable tables; the dialog opens only if at least one of them ends up
        ' positive.
        Call GesamtSumme(TabelleAusgabenFixGesamt, SummeFix)
        Call GesamtSumme(TabelleAusgabenVarGesamt, SummeVar)
        If SummeFix > 0 Or SummeVar > 0 Then
            AktuelleFarbenAuswahl = "AusgabenJahr"
            frmTemp.ShowDialog()
            frmTemp.Dispose()
        Else
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    MsgBox("Die Tabellen für dieses Jahr sind noch leer. Keine Farbauswahl möglich!", MsgBoxStyle.OkOnly, MsgTitle)
                Case "English"
                    MsgBox("This year's tables are still empty. Color-picking not possible!", MsgBoxStyle.OkOnly, MsgTitle)
                Case Else
                    MsgBox("Die Tabellen für dieses Jahr sind noch leer. Keine Farbauswahl möglich!", MsgBoxStyle.OkOnly, MsgTitle)
            End Select
        End If
    End Sub
#End Region

#Region "Entwicklung"
    Private Sub cmdEntwHintergr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntwHintergr.Click
        dlgColor.Color = TempGrafikStEinst.EntwHintergrundfarbe
        If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempGrafikStEinst.EntwHintergrundfarbe = dlgColor.Color
            lblEntwHintergr.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub cmdEntwVerl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntwVerl.Click
        Dim frmTemp As New frmGrafikOptFarben
        Dim JahrLeer As Boolean = True
        ' Scans twelve entries, indices 0 to 11, and checks only element 0 of each amount array.
        ' For example, if only index 3 has BetragAusVar(0) = 40, the loop stops at i = 3.
        For i As Integer = 0 To 11 'Monat
            If JahresEntwicklung(i).BetragEin(0) > 0 Or JahresEntwicklung(i).BetragAusFix(0) > 0 Or JahresEntwicklung(i).BetragAusVar(0) > 0 Then
                JahrLeer = False
                Exit For
            End If
        Next
        ' JahrLeer stays True only when no month has a positive income or expense. False means data
        ' was found.
        If JahrLeer = False Then
            AktuelleFarbenAuswahl = "Entwicklung"
            frmTemp.ShowDialog()
            frmTemp.Dispose()
        Else
            Select Case StandardEinstellungen.Sprache
                Case "Deutsch"
                    MsgBox("Die Tabellen für dieses Jahr sind noch leer. Keine Farbauswahl möglich!", MsgBoxStyle.OkOnly, MsgTitle)
                Case "English"
                    MsgBox("This year's tables are still empty. Color-picking not possible!", MsgBoxStyle.OkOnly, MsgTitle)
                Case Else
                    MsgBox("Die Tabellen für dieses Jahr sind noch leer. Keine Farbauswahl möglich!", MsgBoxStyle.OkOnly, MsgTitle)
            End Select
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Copies ten fields from the first argument into the second, which is ByRef so the caller's
    ''' variable receives them; nothing flows back into StEinst_1. A field added to GrfkStEinst must
    ''' also be added here, or Load and OK will not carry it.
    ''' </summary>
    Private Sub Swap_GrfkStEinst(ByVal StEinst_1 As GrfkStEinst, ByRef StEinst_2 As GrfkStEinst)
        StEinst_2.UebersHintergrundFarbe = StEinst_1.UebersHintergrundFarbe
        StEinst_2.UebersSaeulenFarbe_1 = StEinst_1.UebersSaeulenFarbe_1
        StEinst_2.UebersSaeulenFarbe_2 = StEinst_1.UebersSaeulenFarbe_2
        StEinst_2.UebersSaeulenFarbe_3 = StEinst_1.UebersSaeulenFarbe_3
        StEinst_2.UebersSaeulenFarbe_4 = StEinst_1.UebersSaeulenFarbe_4
        StEinst_2.UebersWerteAnzeigen = StEinst_1.UebersWerteAnzeigen
        StEinst_2.AusgHintergrundfarbe = StEinst_1.AusgHintergrundfarbe
        StEinst_2.AusgDiagrammTyp = StEinst_1.AusgDiagrammTyp
        StEinst_2.AusgWerteAnzeigen = StEinst_1.AusgWerteAnzeigen
        StEinst_2.EntwHintergrundfarbe = StEinst_1.EntwHintergrundfarbe
    End Sub

    Private Sub Anzeige_Fenster()
        ' Pushes every value of the working copy into its control, so the dialog opens showing the
        ' settings it would save on OK.
        With TempGrafikStEinst
            ' Anzeige der aktuellen Einstellungen im Fenster
            ' Übersichten:
            lblUebersHintergrund.BackColor = .UebersHintergrundFarbe
            lblUebersSaeule1.BackColor = .UebersSaeulenFarbe_1
            lblUebersSaeule2.BackColor = .UebersSaeulenFarbe_2
            lblUebersSaeule3.BackColor = .UebersSaeulenFarbe_3
            lblUebersSaeule4.BackColor = .UebersSaeulenFarbe_4
            chkUebersWerte.Checked = .UebersWerteAnzeigen
            ' Ausgaben:
            Call Einstellen_Version_GrafikOptionen()
            ' Checking either radio button fires the CheckedChanged handlers, which set
            ' AusgDiagrammTyp back to the value just read.
            If .AusgDiagrammTyp Then
                rdbAusgTorte.Checked = True
            Else
                rdbAusgSaeule.Checked = True
            End If
            chkAusgWerte.Checked = .AusgWerteAnzeigen
            lblAusgHintergr.BackColor = .AusgHintergrundfarbe
            ' Entwicklung: 
            lblEntwHintergr.BackColor = .EntwHintergrundfarbe
        End With
    End Sub

    Private Sub Einstellen_Sprache_GrafikOptionen()
        ' The tab pages are addressed by index, so 0, 1 and 2 must stay in the order Übersichten,
        ' Ausgaben, Entwicklung for the captions to land on the right tabs.
        Select Case StandardEinstellungen.Sprache
            Case "Deutsch"
                Me.Text = "Grafik Optionen"
                cmdAbbrechen.Text = "Abbrechen"
                tabGrafikOpt.TabPages(0).Text = "Übersichten"
                lblBezUebersHintergr.Text = "Hintergrundfarbe"
                lblBezUebersSaeulen.Text = "Säulenfarben"
                lblUebersEin.Text = "(Einnahmen)"
                lblUebersAusFix.Text = "(Fixe Ausgaben)"
                lblUebersAusVar.Text = "(Var. Ausgaben)"
                lblUebersUebersch.Text = "(Übersch. / Fehlbetr.)"
                chkUebersWerte.Text = "Werte anzeigen"
                tabGrafikOpt.TabPages(1).Text = "Ausgaben"
                grpAusgDiagrTyp.Text = "Diagrammtyp"
                rdbAusgTorte.Text = "Tortendiagramm"
                rdbAusgSaeule.Text = "Säulendiagramm"
                chkAusgWerte.Text = "Werte anzeigen"
                lblBezAusgHintergr.Text = "Hintergrundfarbe"
                lblBezAusgFarbenMon.Text = "Farben für monatl. Übersicht"
                lblBezAusgFarbenJahr.Text = "Farben für jährl. Übersicht"
                tabGrafikOpt.TabPages(2).Text = "Entwicklung"
                lblBezEntwHintergr.Text = "Hintergrundfarbe"
                lblBezEntwVerl.Text = "Verlaufsfarben"
            Case "English"
                Me.Text = "Graphic options"
                cmdAbbrechen.Text = "Cancel"
                tabGrafikOpt.TabPages(0).Text = "Overviews"
                lblBezUebersHintergr.Text = "Backgroundcolor"
                lblBezUebersSaeulen.Text = "Columncolors"
                lblUebersEin.Text = "(Income)"
                lblUebersAusFix.Text = "(Fix expenses)"
                lblUebersAusVar.Text = "(Var. expenses)"
                lblUebersUebersch.Text = "(Profit / loss)"
                chkUebersWerte.Text = "Show values"
                tabGrafikOpt.TabPages(1).Text = "Expenses"
                grpAusgDiagrTyp.Text = "Chart typ"
                rdbAusgTorte.Text = "Pie chart"
                rdbAusgSaeule.Text = "Column chart"
                chkAusgWerte.Text = "Show values"
                lblBezAusgHintergr.Text = "Backgroundcolor"
                lblBezAusgFarbenMon.Text = "Colors for monthly overview"
                lblBezAusgFarbenJahr.Text = "Colors for yearly overview"
                tabGrafikOpt.TabPages(2).Text = "Development"
                lblBezEntwHintergr.Text = "Backgroundcolor"
                lblBezEntwVerl.Text = "Tracecolors"
            Case Else
                Me.Text = "Grafik Optionen"
                cmdAbbrechen.Text = "Abbrechen"
                tabGrafikOpt.TabPages(0).Text = "Übersichten"
                lblBezUebersHintergr.Text = "Hintergrundfarbe"
                lblBezUebersSaeulen.Text = "Säulenfarben"
                lblUebersEin.Text = "(Einnahmen)"
                lblUebersAusFix.Text = "(Fixe Ausgaben)"
                lblUebersAusVar.Text = "(Var. Ausgaben)"
                lblUebersUebersch.Text = "(Übersch. / Fehlbetr.)"
                chkUebersWerte.Text = "Werte anzeigen"
                tabGrafikOpt.TabPages(1).Text = "Ausgaben"
                grpAusgDiagrTyp.Text = "Diagrammtyp"
                rdbAusgTorte.Text = "Tortendiagramm"
                rdbAusgSaeule.Text = "Säulendiagramm"
                chkAusgWerte.Text = "Werte anzeigen"
                lblBezAusgHintergr.Text = "Hintergrundfarbe"
                lblBezAusgFarbenMon.Text = "Farben für monatl. Übersicht"
                lblBezAusgFarbenJahr.Text = "Farben für jährl. Übersicht"
                tabGrafikOpt.TabPages(2).Text = "Entwicklung"
                lblBezEntwHintergr.Text = "Hintergrundfarbe"
                lblBezEntwVerl.Text = "Verlaufsfarben"
        End Select
    End Sub

    Private Sub Einstellen_Version_GrafikOptionen()
        ' Only tab pages 1 and 2 depend on Vollversion; tab 0 stays usable in both cases, so a
        ' test version can still edit the overview settings.
        If StandardEinstellungen.Vollversion Then
            ' Vollversion
            tabGrafikOpt.TabPages(1).Enabled = True
            tabGrafikOpt.TabPages(2).Enabled = True
        Else
            ' Testversion:
            tabGrafikOpt.TabPages(1).Enabled = False
            tabGrafikOpt.TabPages(2).Enabled = False
        End If

    End Sub
End Class
