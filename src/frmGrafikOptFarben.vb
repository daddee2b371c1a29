Public Class frmGrafikOptFarben

    ''' <summary>
    ''' Working copy that holds the colour edits until OK copies them back. Cancel leaves it
    ''' uncopied.
    ''' </summary>
    Dim TempGrfkStdEinst As GrfkStEinst
    ''' <summary>
    ''' Index 0 to 9 holds the controls numbered 1 to 10. LabelArr holds the colour swatches,
    ''' LabelBezArr the category names and CmdArr the pick buttons. All three are filled in
    ''' Anzeige_Fenster.
    ''' </summary>
    Dim LabelArr(9) As Label
    Dim LabelBezArr(9) As Label
    Dim CmdArr(9) As Button

    Private Sub frmGrafikOptFarben_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Einstellen_Sprache_GrfkOptFarben()

        ' The working copy must be filled before Anzeige_Fenster runs, because the swatches are
        ' coloured from TempGrfkStdEinst and not from GrafikStandardEinstellungen.
        Call Swap_Colors(GrafikStandardEinstellungen, TempGrfkStdEinst)
        ' Anzeige_Fenster also fills LabelArr, LabelBezArr and CmdArr, and Waehle_Farbe indexes
        ' LabelArr. The buttons stay hidden until this call makes them visible, so no colour pick
        ' can run before the arrays are set.
        Call Anzeige_Fenster()

    End Sub


    Private Sub cmdFarbe1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFarbe1.Click
        Call Waehle_Farbe(1)
    End Sub

    Private Sub cmdFarbe2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFarbe2.Click
        Call Waehle_Farbe(2)
    End Sub

    Private Sub cmdFarbe3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFarbe3.Click
        Call Waehle_Farbe(3)
    End Sub

    Private Sub cmdFarbe4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFarbe4.Click
        Call Waehle_Farbe(4)
    End Sub

    Private Sub cmdFarbe5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFarbe5.Click
        Call Waehle_Farbe(5)
    End Sub

    Private Sub cmdFarbe6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFarbe6.Click
        Call Waehle_Farbe(6)
    End Sub

    Private Sub cmdFarbe7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFarbe7.Click
        Call Waehle_Farbe(7)
    End Sub

    Private Sub cmdFarbe8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFarbe8.Click
        Call Waehle_Farbe(8)
    End Sub

    Private Sub cmdFarbe9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFarbe9.Click
        Call Waehle_Farbe(9)
    End Sub

    Private Sub cmdFarbe10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFarbe10.Click
        Call Waehle_Farbe(10)
    End Sub


    Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        ' The form closes without copying, so all colours picked in this session are dropped.
        ' Closing with the window button has the same effect.
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Only the thirty colour fields are copied back into GrafikStandardEinstellungen. Every
        ' other setting in the global keeps its current value. This is the only place where picked
        ' colours reach the chart settings.
        Call Swap_Colors(TempGrfkStdEinst, GrafikStandardEinstellungen)
        Me.Close()
    End Sub

    Private Sub Einstellen_Sprache_GrfkOptFarben()
        ' ZWECK: Spracheinstellung der Controls (der Labels im Wesentlichen)
        ' ÜBERGABEPARAMETER: keine
        ' RÜCKGABEPARAMETER: keine

        Select Case StandardEinstellungen.Sprache
            ' Any language value other than "English" falls through to German, the same as
            ' "Deutsch". The OK text is the same in both languages and is not set here.
            Case "Deutsch"
                Me.Text = "Farben..."
                cmdAbbrechen.Text = "Abbrechen"
                lblHinweis.Text = "...Nur für die zehn ersten (wichtigsten) Kategorien können die Farben gewählt werden. Danach beginnt die Farbreihe automatisch wieder von vorn..."
            Case "English"
                Me.Text = "Colors..."
                cmdAbbrechen.Text = "Cancel"
                lblHinweis.Text = "...The colors can be chosen only for the first ten (most important) categories. After that the color-row start over from the beginning..."
            Case Else
                Me.Text = "Farben..."
                cmdAbbrechen.Text = "Abbrechen"
                lblHinweis.Text = "...Nur für die zehn ersten (wichtigsten) Kategorien können die Farben gewählt werden. Danach beginnt die Farbreihe automatisch wieder von vorn..."
        End Select

    End Sub

    ''' <summary>
    ''' Copies one way only, from StdEinst_1 into StdEinst_2, and only the ten month, ten year and
    ''' ten trend colours. StdEinst_2 is ByRef so the caller's variable receives the values.
    ''' </summary>
    Private Sub Swap_Colors(ByVal StdEinst_1 As GrfkStEinst, ByRef StdEinst_2 As GrfkStEinst)
        ' ZWECK: Farben der Standardeinstellungen-Variable in eine andere Variable kopiert 
        ' ÜBERGABEPARAMETER: Standardeinstellungen nach einem Einlesen / Standardeinstellungen-Variable
        ' RÜCKGABEPARAMETER: Standardeinstellungen-Variable (als reference)

        ' Farben der Ausgaben pro Monat
        StdEinst_2.AusgMonSaeulenFarbe_1 = StdEinst_1.AusgMonSaeulenFarbe_1
        StdEinst_2.AusgMonSaeulenFarbe_2 = StdEinst_1.AusgMonSaeulenFarbe_2
        StdEinst_2.AusgMonSaeulenFarbe_3 = StdEinst_1.AusgMonSaeulenFarbe_3
        StdEinst_2.AusgMonSaeulenFarbe_4 = StdEinst_1.AusgMonSaeulenFarbe_4
        StdEinst_2.AusgMonSaeulenFarbe_5 = StdEinst_1.AusgMonSaeulenFarbe_5
        StdEinst_2.AusgMonSaeulenFarbe_6 = StdEinst_1.AusgMonSaeulenFarbe_6
        StdEinst_2.AusgMonSaeulenFarbe_7 = StdEinst_1.AusgMonSaeulenFarbe_7
        StdEinst_2.AusgMonSaeulenFarbe_8 = StdEinst_1.AusgMonSaeulenFarbe_8
        StdEinst_2.AusgMonSaeulenFarbe_9 = StdEinst_1.AusgMonSaeulenFarbe_9
        StdEinst_2.AusgMonSaeulenFarbe_10 = StdEinst_1.AusgMonSaeulenFarbe_10
        ' Ausgaben nach Kategorie pro Jahr
        StdEinst_2.AusgJahrSaeulenFarbe_1 = StdEinst_1.AusgJahrSaeulenFarbe_1
        StdEinst_2.AusgJahrSaeulenFarbe_2 = StdEinst_1.AusgJahrSaeulenFarbe_2
        StdEinst_2.AusgJahrSaeulenFarbe_3 = StdEinst_1.AusgJahrSaeulenFarbe_3
        StdEinst_2.AusgJahrSaeulenFarbe_4 = StdEinst_1.AusgJahrSaeulenFarbe_4
        StdEinst_2.AusgJahrSaeulenFarbe_5 = StdEinst_1.AusgJahrSaeulenFarbe_5
        StdEinst_2.AusgJahrSaeulenFarbe_6 = StdEinst_1.AusgJahrSaeulenFarbe_6
        StdEinst_2.AusgJahrSaeulenFarbe_7 = StdEinst_1.AusgJahrSaeulenFarbe_7
        StdEinst_2.AusgJahrSaeulenFarbe_8 = StdEinst_1.AusgJahrSaeulenFarbe_8
        StdEinst_2.AusgJahrSaeulenFarbe_9 = StdEinst_1.AusgJahrSaeulenFarbe_9
        StdEinst_2.AusgJahrSaeulenFarbe_10 = StdEinst_1.AusgJahrSaeulenFarbe_10
        ' Entwicklung der Ausgaben über die Monate (Linien-Diagramm, Line-Chart)
        StdEinst_2.EntwFarbe_1 = StdEinst_1.EntwFarbe_1
        StdEinst_2.EntwFarbe_2 = StdEinst_1.EntwFarbe_2
        StdEinst_2.EntwFarbe_3 = StdEinst_1.EntwFarbe_3
        StdEinst_2.EntwFarbe_4 = StdEinst_1.EntwFarbe_4
        StdEinst_2.EntwFarbe_5 = StdEinst_1.EntwFarbe_5
        StdEinst_2.EntwFarbe_6 = StdEinst_1.EntwFarbe_6
        StdEinst_2.EntwFarbe_7 = StdEinst_1.EntwFarbe_7
        StdEinst_2.EntwFarbe_8 = StdEinst_1.EntwFarbe_8
        StdEinst_2.EntwFarbe_9 = StdEinst_1.EntwFarbe_9
        StdEinst_2.EntwFarbe_10 = StdEinst_1.EntwFarbe_10

    End Sub

    ''' <summary>
    ''' Index runs from 1 to 10 and maps to FarbeArr(Index - 1) and LabelArr(Index - 1). A value
    ''' outside that range throws on the array access. All ten colours of the current chart type are
    ''' read, one may be replaced, and all ten are written back.
    ''' </summary>
    Private Sub Waehle_Farbe(ByVal Index As Integer)
        ' ZWECK: Farbauswahl-Dialog anzeigen und anhand der TempGrfkStdEinstellungen Farbe anzeigen
        ' ÜBERGABEPARAMETER: Index des anzuzeigenden Labels (Kat 1 - Kat 10)
        ' RÜCKGABEPARAMETER: keine

        Dim FarbeArr(9) As System.Drawing.Color

        ' The three-way split must match the one in Anzeige_Fenster. Any value other than
        ' "AusgabenMonat" or "AusgabenJahr" selects the trend colours.
        Select Case AktuelleFarbenAuswahl
            Case "AusgabenMonat"
                FarbeArr(0) = TempGrfkStdEinst.AusgMonSaeulenFarbe_1
                FarbeArr(1) = TempGrfkStdEinst.AusgMonSaeulenFarbe_2
                FarbeArr(2) = TempGrfkStdEinst.AusgMonSaeulenFarbe_3
                FarbeArr(3) = TempGrfkStdEinst.AusgMonSaeulenFarbe_4
                FarbeArr(4) = TempGrfkStdEinst.AusgMonSaeulenFarbe_5
                FarbeArr(5) = TempGrfkStdEinst.AusgMonSaeulenFarbe_6
                FarbeArr(6) = TempGrfkStdEinst.AusgMonSaeulenFarbe_7
                FarbeArr(7) = TempGrfkStdEinst.AusgMonSaeulenFarbe_8
                FarbeArr(8) = TempGrfkStdEinst.AusgMonSaeulenFarbe_9
                FarbeArr(9) = TempGrfkStdEinst.AusgMonSaeulenFarbe_10
            Case "AusgabenJahr"
                FarbeArr(0) = TempGrfkStdEinst.AusgJahrSaeulenFarbe_1
                FarbeArr(1) = TempGrfkStdEinst.AusgJahrSaeulenFarbe_2
                FarbeArr(2) = TempGrfkStdEinst.AusgJahrSaeulenFarbe_3
                FarbeArr(3) = TempGrfkStdEinst.AusgJahrSaeulenFarbe_4
                FarbeArr(4) = TempGrfkStdEinst.AusgJahrSaeulenFarbe_5
                FarbeArr(5) = TempGrfkStdEinst.AusgJahrSaeulenFarbe_6
                FarbeArr(6) = TempGrfkStdEinst.AusgJahrSaeulenFarbe_7
                FarbeArr(7) = TempGrfkStdEinst.AusgJahrSaeulenFarbe_8
                FarbeArr(8) = TempGrfkStdEinst.AusgJahrSaeulenFarbe_9
                FarbeArr(9) = TempGrfkStdEinst.AusgJahrSaeulenFarbe_10
            Case Else
                FarbeArr(0) = TempGrfkStdEinst.EntwFarbe_1
                FarbeArr(1) = TempGrfkStdEinst.EntwFarbe_2
                FarbeArr(2) = TempGrfkStdEinst.EntwFarbe_3
                FarbeArr(3) = TempGrfkStdEinst.EntwFarbe_4
                FarbeArr(4) = TempGrfkStdEinst.EntwFarbe_5
                FarbeArr(5) = TempGrfkStdEinst.EntwFarbe_6
                FarbeArr(6) = TempGrfkStdEinst.EntwFarbe_7
                FarbeArr(7) = TempGrfkStdEinst.EntwFarbe_8
                FarbeArr(8) = TempGrfkStdEinst.EntwFarbe_9
                FarbeArr(9) = TempGrfkStdEinst.EntwFarbe_10
        End Select

        ' Farbwert des Farbauswahl-Dialogs wird auf die aktuelle Farbe der Kategorie gesetzt
        dlgAusgFarben.Color = FarbeArr(Index - 1)

        ' If the dialog is cancelled, FarbeArr is unchanged, so the write-back below rewrites the
        ' same ten colours and nothing changes.
        If dlgAusgFarben.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            FarbeArr(Index - 1) = dlgAusgFarben.Color

            Me.LabelArr(Index - 1).BackColor = dlgAusgFarben.Color
        End If

        ' The write-back uses the same selection as the read above, so a colour is always stored
        ' in the field it was read from.
        Select Case AktuelleFarbenAuswahl
            Case "AusgabenMonat"
                TempGrfkStdEinst.AusgMonSaeulenFarbe_1 = FarbeArr(0)
                TempGrfkStdEinst.AusgMonSaeulenFarbe_2 = FarbeArr(1)
                TempGrfkStdEinst.AusgMonSaeulenFarbe_3 = FarbeArr(2)
                TempGrfkStdEinst.AusgMonSaeulenFarbe_4 = FarbeArr(3)
                TempGrfkStdEinst.AusgMonSaeulenFarbe_5 = FarbeArr(4)
                TempGrfkStdEinst.AusgMonSaeulenFarbe_6 = FarbeArr(5)
                TempGrfkStdEinst.AusgMonSaeulenFarbe_7 = FarbeArr(6)
                TempGrfkStdEinst.AusgMonSaeulenFarbe_8 = FarbeArr(7)
                TempGrfkStdEinst.AusgMonSaeulenFarbe_9 = FarbeArr(8)
                TempGrfkStdEinst.AusgMonSaeulenFarbe_10 = FarbeArr(9)
            Case "AusgabenJahr"
                TempGrfkStdEinst.AusgJahrSaeulenFarbe_1 = FarbeArr(0)
                TempGrfkStdEinst.AusgJahrSaeulenFarbe_2 = FarbeArr(1)
                TempGrfkStdEinst.AusgJahrSaeulenFarbe_3 = FarbeArr(2)
                TempGrfkStdEinst.AusgJahrSaeulenFarbe_4 = FarbeArr(3)
                TempGrfkStdEinst.AusgJahrSaeulenFarbe_5 = FarbeArr(4)
                TempGrfkStdEinst.AusgJahrSaeulenFarbe_6 = FarbeArr(5)
                TempGrfkStdEinst.AusgJahrSaeulenFarbe_7 = FarbeArr(6)
                TempGrfkStdEinst.AusgJahrSaeulenFarbe_8 = FarbeArr(7)
                TempGrfkStdEinst.AusgJahrSaeulenFarbe_9 = FarbeArr(8)
                TempGrfkStdEinst.AusgJahrSaeulenFarbe_10 = FarbeArr(9)
            Case Else
                TempGrfkStdEinst.EntwFarbe_1 = FarbeArr(0)
                TempGrfkStdEinst.EntwFarbe_2 = FarbeArr(1)
                TempGrfkStdEinst.EntwFarbe_3 = FarbeArr(2)
                TempGrfkStdEinst.EntwFarbe_4 = FarbeArr(3)
                TempGrfkStdEinst.EntwFarbe_5 = FarbeArr(4)
                TempGrfkStdEinst.EntwFarbe_6 = FarbeArr(5)
                TempGrfkStdEinst.EntwFarbe_7 = FarbeArr(6)
                TempGrfkStdEinst.EntwFarbe_8 = FarbeArr(7)
                TempGrfkStdEinst.EntwFarbe_9 = FarbeArr(8)
                TempGrfkStdEinst.EntwFarbe_10 = FarbeArr(9)
        End Select

    End Sub

    Private Sub Anzeige_Fenster()
        ' ZWECK: Farben anzeigen
        ' ÜBERGABEPARAMETER: keine
        ' RÜCKGABEPARAMETER: keine

        Dim iZaehlAnz As Integer    'Durchlaufvariable für die Anzahl der Kategorien-Array´s

        'Tabellen-Arrays für die TabFix.Rows und TabVar.Rows
        Dim sKategTextFix(0) As String
        Dim sKategTextVar(0) As String

        'Array´s, die die Prozentsätze für jede Kategorie aufnehmen. Array´s tragen jeweils den Name der Tabelle.
        Dim sngKategBetragFix(0) As Single
        Dim sngKategBetragVar(0) As Single

        LabelArr(0) = lblFarbe1     'Label für die erste Kategorie, Monat oder was auch immer
        LabelArr(1) = lblFarbe2     'Label für die zweite Kategorie, Monat oder was auch immer
        LabelArr(2) = lblFarbe3     'Label für die dritte Kategorie, Monat oder was auch immer
        LabelArr(3) = lblFarbe4     'Label für die vierte Kategorie, Monat oder was auch immer
        LabelArr(4) = lblFarbe5     'Label für die fünfte Kategorie, Monat oder was auch immer
        LabelArr(5) = lblFarbe6     'Label für die sechste Kategorie, Monat oder was auch immer
        LabelArr(6) = lblFarbe7     'Label für die siebte Kategorie, Monat oder was auch immer
        LabelArr(7) = lblFarbe8     'Label für die achte Kategorie, Monat oder was auch immer
        LabelArr(8) = lblFarbe9     'Label für die neunte Kategorie, Monat oder was auch immer
        LabelArr(9) = lblFarbe10    'Label für die zehnte Kategorie, Monat oder was auch immer

        LabelBezArr(0) = lblKat1     'Label für die erste Kategorie Bezeichnung 
        LabelBezArr(1) = lblKat2     'Label für die zweite Kategorie Bezeichnung
        LabelBezArr(2) = lblKat3     'Label für die dritte Kategorie Bezeichnung
        LabelBezArr(3) = lblKat4     'Label für die vierte Kategorie Bezeichnung
        LabelBezArr(4) = lblKat5     'Label für die fünfte Kategorie Bezeichnung
        LabelBezArr(5) = lblKat6     'Label für die sechste Kategorie Bezeichnung 
        LabelBezArr(6) = lblKat7     'Label für die siebte Kategorie Bezeichnung
        LabelBezArr(7) = lblKat8     'Label für die achte Kategorie Bezeichnung
        LabelBezArr(8) = lblKat9     'Label für die neunte Kategorie Bezeichnung
        LabelBezArr(9) = lblKat10     'Label für die zehnte Kategorie Bezeichnung

        CmdArr(0) = cmdFarbe1     'Command-Button für die erste Kategorie
        CmdArr(1) = cmdFarbe2     'Command-Button für die zweite Kategorie
        CmdArr(2) = cmdFarbe3     'Command-Button für die dritte Kategorie
        CmdArr(3) = cmdFarbe4     'Command-Button für die vierte Kategorie
        CmdArr(4) = cmdFarbe5     'Command-Button für die fünfte Kategorie
        CmdArr(5) = cmdFarbe6     'Command-Button für die sechste Kategorie
        CmdArr(6) = cmdFarbe7     'Command-Button für die siebte Kategorie
        CmdArr(7) = cmdFarbe8     'Command-Button für die achte Kategorie
        CmdArr(8) = cmdFarbe9     'Command-Button für die neunte Kategorie
        CmdArr(9) = cmdFarbe10     'Command-Button für die zehnte Kategorie

        If AktuelleFarbenAuswahl = "AusgabenMonat" Then       'ausgewählten Diagrammtyp herausfinden
            'Ausgaben gruppiert nach Monat
            Me.LabelArr(0).BackColor = TempGrfkStdEinst.AusgMonSaeulenFarbe_1
            Me.LabelArr(1).BackColor = TempGrfkStdEinst.AusgMonSaeulenFarbe_2
            Me.LabelArr(2).BackColor = TempGrfkStdEinst.AusgMonSaeulenFarbe_3
            Me.LabelArr(3).BackColor = TempGrfkStdEinst.AusgMonSaeulenFarbe_4
            Me.LabelArr(4).BackColor = TempGrfkStdEinst.AusgMonSaeulenFarbe_5
            Me.LabelArr(5).BackColor = TempGrfkStdEinst.AusgMonSaeulenFarbe_6
            Me.LabelArr(6).BackColor = TempGrfkStdEinst.AusgMonSaeulenFarbe_7
            Me.LabelArr(7).BackColor = TempGrfkStdEinst.AusgMonSaeulenFarbe_8
            Me.LabelArr(8).BackColor = TempGrfkStdEinst.AusgMonSaeulenFarbe_9
            Me.LabelArr(9).BackColor = TempGrfkStdEinst.AusgMonSaeulenFarbe_10

            'Ausgaben nach Kategorie pro Monat
            Call Gruppiere_Ausgaben_Prozent(TabelleAusgabenFix, sKategTextFix, sngKategBetragFix)          'feste Ausgaben
            Call Gruppiere_Ausgaben_Prozent(TabelleAusgabenVar, sKategTextVar, sngKategBetragVar)          'variable Ausgaben

        ElseIf AktuelleFarbenAuswahl = "AusgabenJahr" Then       'ausgewählten Diagrammtyp herausfinden
            'Ausgaben gruppiert nach Jahr
            Me.LabelArr(0).BackColor = TempGrfkStdEinst.AusgJahrSaeulenFarbe_1
            Me.LabelArr(1).BackColor = TempGrfkStdEinst.AusgJahrSaeulenFarbe_2
            Me.LabelArr(2).BackColor = TempGrfkStdEinst.AusgJahrSaeulenFarbe_3
            Me.LabelArr(3).BackColor = TempGrfkStdEinst.AusgJahrSaeulenFarbe_4
            Me.LabelArr(4).BackColor = TempGrfkStdEinst.AusgJahrSaeulenFarbe_5
            Me.LabelArr(5).BackColor = TempGrfkStdEinst.AusgJahrSaeulenFarbe_6
            Me.LabelArr(6).BackColor = TempGrfkStdEinst.AusgJahrSaeulenFarbe_7
            Me.LabelArr(7).BackColor = TempGrfkStdEinst.AusgJahrSaeulenFarbe_8
            Me.LabelArr(8).BackColor = TempGrfkStdEinst.AusgJahrSaeulenFarbe_9
            Me.LabelArr(9).BackColor = TempGrfkStdEinst.AusgJahrSaeulenFarbe_10

            'Ausgaben nach Kategorie pro Jahr
            Call Gruppiere_Ausgaben_Prozent(TabelleAusgabenFixGesamt, sKategTextFix, sngKategBetragFix)          'feste Ausgaben
            Call Gruppiere_Ausgaben_Prozent(TabelleAusgabenVarGesamt, sKategTextVar, sngKategBetragVar)          'variable Ausgaben
        Else    'Entwicklung der Ausgaben wird angesprochen
            Me.LabelArr(0).BackColor = TempGrfkStdEinst.EntwFarbe_1
            Me.LabelArr(1).BackColor = TempGrfkStdEinst.EntwFarbe_2
            Me.LabelArr(2).BackColor = TempGrfkStdEinst.EntwFarbe_3
            Me.LabelArr(3).BackColor = TempGrfkStdEinst.EntwFarbe_4
            Me.LabelArr(4).BackColor = TempGrfkStdEinst.EntwFarbe_5
            Me.LabelArr(5).BackColor = TempGrfkStdEinst.EntwFarbe_6
            Me.LabelArr(6).BackColor = TempGrfkStdEinst.EntwFarbe_7
            Me.LabelArr(7).BackColor = TempGrfkStdEinst.EntwFarbe_8
            Me.LabelArr(8).BackColor = TempGrfkStdEinst.EntwFarbe_9
            Me.LabelArr(9).BackColor = TempGrfkStdEinst.EntwFarbe_10
        End If

        'Ausgaben gruppiert nach Monat oder gesamtes Jahr
        If AktuelleFarbenAuswahl = "AusgabenMonat" Or AktuelleFarbenAuswahl = "AusgabenJahr" Then
            '--------------------------------
            ' Kategorien kontrollieren und anzeigen
            '--------------------------------

            ' anzuzeigende Anzahl an Kategorien herausfinden (höchstens zehn)

            iZaehlAnz = UBound(sKategTextFix)      'Array mit der größten Größe einstellen und nach oben zählen
            ' The row count follows the longer of the two arrays, because fixed and variable
            ' categories share one colour per row.
            If UBound(sKategTextVar) > iZaehlAnz Then iZaehlAnz = UBound(sKategTextVar)

            ' At most ten rows exist. For example, fixed UBound 12 and variable UBound 5 give 12,
            ' which is capped to 9: rows 0 to 9 are shown and the hint appears.
            If iZaehlAnz > 9 Then iZaehlAnz = 9

            ' iZaehlAnz is an upper index, not a count. The arrays start with one element each, so
            ' the loop runs at least once and at least one row is shown even if both arrays keep
            ' that single element.
            For iZaehlInd As Integer = 0 To iZaehlAnz
                Me.LabelArr(iZaehlInd).Visible = True              'Farbe-Label sichtbar machen
                Me.LabelBezArr(iZaehlInd).Visible = True           'Farbe-Bezeichnung sichtbar machen
                Me.CmdArr(iZaehlInd).Visible = True                'FarbwahlCommand-Button sichtbar machen

                ' Below ten rows the buttons go 15 pixels under the last visible swatch. For three
                ' rows, lblFarbe3 has Top 80 and Height 16, so the buttons get Top 111 and Height
                ' becomes 20 + 111 + 24 + 15 = 170.
                If iZaehlAnz < 9 Then       'Form-Größe anpassen
                    Me.cmdAbbrechen.Top = LabelArr(iZaehlInd).Top + LabelArr(iZaehlInd).Height + 15
                    Me.cmdOK.Top = Me.cmdAbbrechen.Top
                Else        ' zehn Kategorien, Hinweis anzeigen
                    Me.lblHinweis.Visible = True
                    Me.cmdAbbrechen.Top = Me.lblHinweis.Top + Me.lblHinweis.Height + 15
                    Me.cmdOK.Top = Me.cmdAbbrechen.Top
                End If

                ' This is recalculated on every pass, but only the value from the last row stays.
                Me.Height = 20 + Me.cmdOK.Top + Me.cmdOK.Height + 15

            Next iZaehlInd      'Ende For-Next

            ' Kategorien-Bezeichnungen anzeigen
            For iZaehlInd As Integer = 0 To iZaehlAnz
                ' The longer array's name comes first in each row. If both have the same length,
                ' the fixed name comes first. For example, fixed UBound 3 and variable UBound 1
                ' give "fixed / variable" in rows 0 and 1, and the fixed name alone in rows 2 and
                ' 3.
                If UBound(sKategTextFix) >= UBound(sKategTextVar) Then        'feste Ausgaben und variable Ausgaben zusammen in einer Farbe.
                    ' Past the end of the shorter array only the longer array's name is shown, so
                    ' the shorter one is never read out of range.
                    If iZaehlInd <= UBound(sKategTextVar) Then      ' festes und variables Kategorien-Array verfügen über das Element Index iZaehlInd
                        Me.LabelBezArr(iZaehlInd).Text = sKategTextFix(iZaehlInd) & " / " & sKategTextVar(iZaehlInd)

                    Else
                        Me.LabelBezArr(iZaehlInd).Text = sKategTextFix(iZaehlInd)
                    End If
                Else        ' variables Kategorien-Array hat mehr Elemente als das feste Kategorien-Array.
                    If iZaehlInd <= UBound(sKategTextFix) Then      ' festes und variables Kategorien-Array verfügen über das Element Index iZaehlInd
                        Me.LabelBezArr(iZaehlInd).Text = sKategTextVar(iZaehlInd) & " / " & sKategTextFix(iZaehlInd)
                    Else
                        Me.LabelBezArr(iZaehlInd).Text = sKategTextVar(iZaehlInd)
                    End If
                End If
            Next

            'Entwicklung der Ausgaben
        Else

            ' With no entries in the list, no row is made visible. The buttons then keep their
            ' designer position and the form keeps its designer height.
            If FormGrafik.lstKateg.Items.Count > 0 Then
                '--------------------------------
                ' Kategorien kontrollieren und anzeigen
                '--------------------------------


                iZaehlAnz = FormGrafik.lstKateg.Items.Count - 1
                ' anzuzeigende Anzahl Farben herausfinden
                If iZaehlAnz > 9 Then iZaehlAnz = 9

                For iZaehlInd As Integer = 0 To iZaehlAnz
                    Me.LabelArr(iZaehlInd).Visible = True   'Farbe-Label sichtbar machen
                    Me.LabelBezArr(iZaehlInd).Visible = True    'Farbe-Bezeichnung sichtbar machen
                    Me.CmdArr(iZaehlInd).Visible = True         'FarbwahlCommand-Button sichtbar machen

                    If iZaehlAnz < 9 Then       'Form-Größe anpassen
                        Me.cmdAbbrechen.Top = Me.LabelArr(iZaehlInd).Top + Me.LabelArr(iZaehlInd).Height + 15
                        Me.cmdOK.Top = Me.cmdAbbrechen.Top
                    Else        ' zehn Kategorien, Hinweis anzeigen
                        Me.lblHinweis.Visible = True
                        Me.cmdAbbrechen.Top = Me.lblHinweis.Top + Me.lblHinweis.Height + 15
                        Me.cmdOK.Top = Me.cmdAbbrechen.Top
                    End If

                    Me.Height = 20 + Me.cmdOK.Top + cmdOK.Height + 15
                    ' Row names come straight from the chart form's category list in list order,
                    ' so row n uses colour n.
                    Me.LabelBezArr(iZaehlInd).Text = FormGrafik.lstKateg.Items(iZaehlInd)
                Next
            End If

        End If

    End Sub

End Class
