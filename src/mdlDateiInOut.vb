''' <summary>
''' Holds the household book's program-wide state (settings, chart colours, categories, currencies,
''' the current month's tables, yearly figures) and stores each value as one binary-serialized file
''' in the "Daten" folder below the working directory. All serialized reads and writes pass through
''' Datei_Lesen and Datei_Schreiben, which turn a missing or zero-byte file into Nothing and Nothing
''' into a zero-byte file. Each ReadIn routine then substitutes defaults when it gets Nothing. Month
''' and year file names come from the shared Datum, so Datum must be set before the table and year
''' routines run. Create_Ordner must have run before any write, because writing does not create the
''' folder.
''' </summary>
Module mdlDateiInOut
    '–––––––––––––––––––––––––––––––––––––––––––––
    ' Beschreibung: Programmweite Daten des Haushaltsbuchs und deren Dateien im Datenordner.
    '           Jede Datei hält genau einen Wert; eine leere Datei (0 Byte) steht für "nichts",
    '           sie wird von Loesche_LeereDateien beim Schließen entfernt.
    '  Programm: Haushaltsbuch 4.0 NetBook
    '–––––––––––––––––––––––––––––––––––––––––––––
#Region "Strukturen"
    <Serializable()> Public Structure Kateg
        Public Name As String
        ' Endet immer mit "break"; DefWert(k) ist der Default-Betrag zu UnterKateg(k).
        Public UnterKateg() As String
        Public DefWert() As Single
    End Structure

    <Serializable()> Public Structure Waehr
        Public Name As String
        ' Wert einer Einheit in EUR
        Public Faktor As Single
        Public Datum As Date
    End Structure

    <Serializable()> Public Structure Sortier
        Public SortEinnahmen As String
        Public SortAusFix As String
        Public SortAusVar As String
        Public SortPunkte As String
    End Structure

    <Serializable()> Public Structure DruckMonat
        Public DruckTabUebers As Boolean
        Public DruckTabGesamt As Boolean
        Public DruckMonUebers As Boolean
        Public DruckAusgaben As Boolean
        Public DruckAusgTorte As Boolean
    End Structure

    <Serializable()> Public Structure StEinst
        Public StWaehrung As Waehr
        Public Sprache As String
        Public KategDefWerte As Boolean
        Public Vollversion As Boolean
        Public Sortierung As Sortier
        Public DruckenMonat As DruckMonat
    End Structure

    <Serializable()> Public Structure GrfkStEinst
        Public UebersHintergrundFarbe, UebersSaeulenFarbe_1, UebersSaeulenFarbe_2, UebersSaeulenFarbe_3, UebersSaeulenFarbe_4 As Color
        Public UebersWerteAnzeigen As Boolean
        Public AusgHintergrundfarbe As Color
        ' True = Torte, False = Säule
        Public AusgDiagrammTyp As Boolean
        Public AusgWerteAnzeigen As Boolean
        Public AusgMonSaeulenFarbe_1, AusgMonSaeulenFarbe_2, AusgMonSaeulenFarbe_3, AusgMonSaeulenFarbe_4, AusgMonSaeulenFarbe_5 As Color
        Public AusgMonSaeulenFarbe_6, AusgMonSaeulenFarbe_7, AusgMonSaeulenFarbe_8, AusgMonSaeulenFarbe_9, AusgMonSaeulenFarbe_10 As Color
        Public AusgJahrSaeulenFarbe_1, AusgJahrSaeulenFarbe_2, AusgJahrSaeulenFarbe_3, AusgJahrSaeulenFarbe_4, AusgJahrSaeulenFarbe_5 As Color
        Public AusgJahrSaeulenFarbe_6, AusgJahrSaeulenFarbe_7, AusgJahrSaeulenFarbe_8, AusgJahrSaeulenFarbe_9, AusgJahrSaeulenFarbe_10 As Color
        Public EntwHintergrundfarbe As Color
        Public EntwFarbe_1, EntwFarbe_2, EntwFarbe_3, EntwFarbe_4, EntwFarbe_5, EntwFarbe_6, EntwFarbe_7, EntwFarbe_8, EntwFarbe_9, EntwFarbe_10 As Color
    End Structure

    ' Summen eines Monats in dessen Währung; -1 = fehlerhaft
    <Serializable()> Public Structure JahrUebers
        Public SummeEin As Single
        Public SummeAusFix As Single
        Public SummeAusVar As Single
        Public Waehrung As String
    End Structure

    ' Beträge eines Monats je Kategorie in der Standardwährung, parallele Arrays
    Public Structure JahrEntw
        Public KategorieEin() As String
        Public BetragEin() As Single
        Public KategorieAusFix() As String
        Public BetragAusFix() As Single
        Public KategorieAusVar() As String
        Public BetragAusVar() As Single
    End Structure
#End Region
#Region "Variablen"
    Public StandardEinstellungen As StEinst
    Public GrafikStandardEinstellungen As GrfkStEinst
    Public KategEin(), KategAusFix(), KategAusVar() As Kateg
    Public Waehrung() As Waehr
    Public TabelleEinnahmen, TabelleAusgabenFix, TabelleAusgabenVar As DataTable
    Public ViewTabEinnahmen, ViewTabAusgabenFix, ViewTabAusgabenVar As DataView
    Public TabelleAusgabenFixGesamt, TabelleAusgabenVarGesamt As DataTable
    Public TabellePunkteKonten As DataTable
    Public ViewTabPunkteKonten As DataView
    Public SummeEinnahmen, SummeAusgabenFix, SummeAusgabenVar As Single
    ''' <summary>
    ''' Twelve entries, indices 0 to 11; JahresUebersicht_ReadIn either replaces the whole array
    ''' from the year file or rebuilds it with twelve entries.
    ''' </summary>
    Public JahresUebersicht(11) As JahrUebers
    Public JahresEntwicklung(11) As JahrEntw
    ''' <summary>
    ''' Selects the year and month used to build the month and year file names, so changing it
    ''' switches which files the table and year routines touch.
    ''' </summary>
    Public Datum As Date
    Public AktuelleTabelle As String = ""
    Public AktuelleGrafik As String = ""
    Public AktuelleFarbenAuswahl As String = ""
    Public EinkListe As String = ""
    Public MsgTitle As String = "Haushaltsbuch 4.0 NetBook"
    Public FormHaupt As frmHaushaltsbuch_40
    Public FormGrafik As frmGrafik

    ' Datenordner, relativ zum Arbeitsverzeichnis wie die Hilfe
    Private Const Ordner As String = "Daten"
#End Region
#Region "Dateizugriff"
    Public Sub Create_Ordner()
        ' CreateDirectory does nothing when the folder already exists, so calling this at every
        ' start is harmless.
        IO.Directory.CreateDirectory(Ordner)
    End Sub

    ' Nothing ergibt eine leere Datei.
    Private Sub Datei_Schreiben(ByVal Datei As String, ByVal Daten As Object)
        ' FileMode.Create truncates an existing file first, so passing Nothing leaves a zero-byte
        ' file rather than the old contents.
        Using Strom As New IO.FileStream(IO.Path.Combine(Ordner, Datei), IO.FileMode.Create)
            If Not IsNothing(Daten) Then
                Dim Formatierer As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                Formatierer.Serialize(Strom, Daten)
            End If
        End Using
    End Sub

    ' Eine fehlende oder leere Datei ergibt Nothing.
    Private Function Datei_Lesen(ByVal Datei As String) As Object
        Dim Pfad As String = IO.Path.Combine(Ordner, Datei)
        ' The length check comes first because deserializing an empty stream throws; a zero-byte
        ' file is the stored form of Nothing.
        If Not IO.File.Exists(Pfad) OrElse New IO.FileInfo(Pfad).Length = 0 Then Return Nothing
        Using Strom As New IO.FileStream(Pfad, IO.FileMode.Open)
            Dim Formatierer As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            ' Returns Object; callers assign it straight to typed variables, so a file holding a
            ' different type fails at that assignment, not here.
            Return Formatierer.Deserialize(Strom)
        End Using
    End Function

    Public Sub Loesche_LeereDateien()
        For Each Datei As String In IO.Directory.GetFiles(Ordner)
            ' Only files directly inside the folder are checked; every zero-byte file is a value
            ' stored as Nothing, so deleting it loses nothing that Datei_Lesen would return.
            If New IO.FileInfo(Datei).Length = 0 Then IO.File.Delete(Datei)
        Next
    End Sub

    ' Übergibt eine Seite oder Datei dem System (Browser). Monos Process.Start reicht sie nicht an
    ' xdg-open weiter; dann bekommt xdg-open das Ziel selbst, mit "/" statt "\".
    Public Sub Seite_Oeffnen(ByVal Ziel As String)
        Try
            Process.Start(Ziel)
        Catch ex As ComponentModel.Win32Exception
            ' The target is wrapped in quotes so that a path containing spaces reaches xdg-open as
            ' a single argument.
            Process.Start("xdg-open", """" & Ziel.Replace("\", "/") & """")
        End Try
    End Sub
#End Region
#Region "Einstellungen"
    Public Sub StEinst_ReadIn()
        Dim Gelesen As Object = Datei_Lesen("StEinst.hb")
        If IsNothing(Gelesen) Then
            ' Fields not set below keep their type defaults: Vollversion, KategDefWerte,
            ' DruckTabGesamt, DruckAusgaben and DruckAusgTorte are False.
            StandardEinstellungen = New StEinst
            StandardEinstellungen.StWaehrung.Name = "EUR"
            StandardEinstellungen.StWaehrung.Faktor = 1
            StandardEinstellungen.StWaehrung.Datum = Today.Date
            StandardEinstellungen.Sprache = "Deutsch"
            StandardEinstellungen.Sortierung.SortEinnahmen = ""
            StandardEinstellungen.Sortierung.SortAusFix = ""
            StandardEinstellungen.Sortierung.SortAusVar = ""
            StandardEinstellungen.Sortierung.SortPunkte = ""
            StandardEinstellungen.DruckenMonat.DruckTabUebers = True
            StandardEinstellungen.DruckenMonat.DruckMonUebers = True
        Else
            ' The stored structure replaces the settings wholesale; no missing field is filled
            ' from the defaults above.
            StandardEinstellungen = Gelesen
        End If
    End Sub

    Public Sub StEinst_Write()
        Datei_Schreiben("StEinst.hb", StandardEinstellungen)
    End Sub

    Public Sub GrfkStEinst_ReadIn()
        Dim Gelesen As Object = Datei_Lesen("GrfkStEinst.hb")
        ' Exit Sub keeps the loaded colours; without it the defaults below would overwrite them.
        If Not IsNothing(Gelesen) Then
            GrafikStandardEinstellungen = Gelesen
            Exit Sub
        End If
        With GrafikStandardEinstellungen
            .UebersHintergrundFarbe = Color.White
            .UebersSaeulenFarbe_1 = Color.Green
            .UebersSaeulenFarbe_2 = Color.Red
            .UebersSaeulenFarbe_3 = Color.Orange
            .UebersSaeulenFarbe_4 = Color.Blue
            .UebersWerteAnzeigen = True
            .AusgHintergrundfarbe = Color.White
            .AusgDiagrammTyp = True
            .AusgWerteAnzeigen = True
            .EntwHintergrundfarbe = Color.White
            ' The monthly, yearly and trend palettes match slot for slot except slots 6 and 7,
            ' where the trend chart uses Gold and DarkCyan instead of Yellow and Cyan.
            .AusgMonSaeulenFarbe_1 = Color.Red : .AusgJahrSaeulenFarbe_1 = Color.Red : .EntwFarbe_1 = Color.Red
            .AusgMonSaeulenFarbe_2 = Color.Blue : .AusgJahrSaeulenFarbe_2 = Color.Blue : .EntwFarbe_2 = Color.Blue
            .AusgMonSaeulenFarbe_3 = Color.Green : .AusgJahrSaeulenFarbe_3 = Color.Green : .EntwFarbe_3 = Color.Green
            .AusgMonSaeulenFarbe_4 = Color.Orange : .AusgJahrSaeulenFarbe_4 = Color.Orange : .EntwFarbe_4 = Color.Orange
            .AusgMonSaeulenFarbe_5 = Color.Purple : .AusgJahrSaeulenFarbe_5 = Color.Purple : .EntwFarbe_5 = Color.Purple
            .AusgMonSaeulenFarbe_6 = Color.Yellow : .AusgJahrSaeulenFarbe_6 = Color.Yellow : .EntwFarbe_6 = Color.Gold
            .AusgMonSaeulenFarbe_7 = Color.Cyan : .AusgJahrSaeulenFarbe_7 = Color.Cyan : .EntwFarbe_7 = Color.DarkCyan
            .AusgMonSaeulenFarbe_8 = Color.Magenta : .AusgJahrSaeulenFarbe_8 = Color.Magenta : .EntwFarbe_8 = Color.Magenta
            .AusgMonSaeulenFarbe_9 = Color.Brown : .AusgJahrSaeulenFarbe_9 = Color.Brown : .EntwFarbe_9 = Color.Brown
            .AusgMonSaeulenFarbe_10 = Color.Gray : .AusgJahrSaeulenFarbe_10 = Color.Gray : .EntwFarbe_10 = Color.Gray
        End With
    End Sub

    Public Sub GrfkStEinst_Write()
        Datei_Schreiben("GrfkStEinst.hb", GrafikStandardEinstellungen)
    End Sub

    ' Waehrung(0) ist immer EUR mit dem Faktor 1.
    Public Sub Waehr_ReadIn()
        ' A missing or empty file yields Nothing, which is replaced by a one-entry array holding
        ' only EUR.
        Waehrung = Datei_Lesen("Waehrung.hb")
        If IsNothing(Waehrung) Then
            ReDim Waehrung(0)
            Waehrung(0).Name = "EUR"
            Waehrung(0).Faktor = 1
            Waehrung(0).Datum = Today.Date
        End If
    End Sub

    Public Sub Waehr_Write()
        Datei_Schreiben("Waehrung.hb", Waehrung)
    End Sub

    ' Ohne Datei bleibt die Kategorie Nothing.
    Public Sub Kat_ReadIn(ByRef Kat() As Kateg, ByVal Datei As String)
        ' ByRef lets the caller's array variable be replaced; with no file it becomes Nothing, so
        ' callers must check before indexing.
        Kat = Datei_Lesen(Datei)
    End Sub

    Public Sub Kat_Write(ByVal Kat() As Kateg, ByVal Datei As String)
        Datei_Schreiben(Datei, Kat)
    End Sub
#End Region
#Region "Tabellen"
    Private Function Neue_Tabelle(ByVal Name As String) As DataTable
        ' Columns added without a type hold strings, so Betrag is stored as text; only Datum is
        ' typed as Date.
        Neue_Tabelle = New DataTable(Name)
        Neue_Tabelle.Columns.Add("Kategorie")
        Neue_Tabelle.Columns.Add("Unterkategorie")
        Neue_Tabelle.Columns.Add("Datum", GetType(Date))
        Neue_Tabelle.Columns.Add("Betrag")
        Neue_Tabelle.Columns.Add("Waehrung")
    End Function

    Private Function Monat_Datei(ByVal Monat As Integer) As String
        ' Example: month 3 becomes "03" through the "00" format, giving Monat_<year of
        ' Datum>_03.hb; a month above 99 would not be padded or limited.
        Return "Monat_" & Datum.Year & "_" & Format(Monat, "00") & ".hb"
    End Function

    ' Liest die drei Tabellen eines Monats des Jahres von Datum; ohne Datei leere Tabellen.
    Private Function Monat_Lesen(ByVal Monat As Integer) As DataTable()
        ' The file holds an array of exactly three tables in the fixed order Einnahmen,
        ' AusgabenFix, AusgabenVar; every caller depends on indices 0, 1 and 2 meaning these.
        Dim Tabellen() As DataTable = Datei_Lesen(Monat_Datei(Monat))
        If IsNothing(Tabellen) Then
            Tabellen = New DataTable() {Neue_Tabelle("Einnahmen"), Neue_Tabelle("AusgabenFix"), Neue_Tabelle("AusgabenVar")}
        End If
        Return Tabellen
    End Function

    Public Sub EinnahmenAusgaben_ReadIn()
        Dim Tabellen() As DataTable = Monat_Lesen(Datum.Month)
        ' The tables from the file replace the module's tables outright, so views built on the
        ' previous tables no longer reflect them; that is why the views are rebuilt below.
        TabelleEinnahmen = Tabellen(0)
        TabelleAusgabenFix = Tabellen(1)
        TabelleAusgabenVar = Tabellen(2)
        ' Die Grids sind nur zum Lesen: ohne neue Zeilen nimmt Monos DataGrid auch eine leere Tabelle an.
        ViewTabEinnahmen = New DataView(TabelleEinnahmen) With {.AllowNew = False}
        ViewTabAusgabenFix = New DataView(TabelleAusgabenFix) With {.AllowNew = False}
        ViewTabAusgabenVar = New DataView(TabelleAusgabenVar) With {.AllowNew = False}
    End Sub

    Public Sub EinnahmenAusgaben_Write()
        ' With no rows in any of the three tables, Nothing is written, leaving a zero-byte file
        ' that is removed at close; reading the month later again yields three fresh empty tables.
        If TabelleEinnahmen.Rows.Count + TabelleAusgabenFix.Rows.Count + TabelleAusgabenVar.Rows.Count = 0 Then
            Datei_Schreiben(Monat_Datei(Datum.Month), Nothing)
        Else
            Datei_Schreiben(Monat_Datei(Datum.Month), New DataTable() {TabelleEinnahmen, TabelleAusgabenFix, TabelleAusgabenVar})
        End If
    End Sub

    Public Sub PunkteKonten_ReadIn()
        TabellePunkteKonten = Datei_Lesen("PunkteKonten.hb")
        If IsNothing(TabellePunkteKonten) Then
            TabellePunkteKonten = New DataTable("PunkteKonten")
            TabellePunkteKonten.Columns.Add("Name")
            TabellePunkteKonten.Columns.Add("Punkte")
            ' Unlike the month tables, Datum here is an untyped column and holds text.
            TabellePunkteKonten.Columns.Add("Datum")
            TabellePunkteKonten.Columns.Add("Link")
        End If
        ' The view wraps the current table, so it must be rebuilt whenever TabellePunkteKonten is
        ' replaced.
        ViewTabPunkteKonten = New DataView(TabellePunkteKonten) With {.AllowNew = False}
    End Sub

    Public Sub PunkteKonten_Write()
        If TabellePunkteKonten.Rows.Count = 0 Then
            Datei_Schreiben("PunkteKonten.hb", Nothing)
        Else
            Datei_Schreiben("PunkteKonten.hb", TabellePunkteKonten)
        End If
    End Sub
#End Region
#Region "Jahr"
    Public Sub JahresUebersicht_ReadIn()
        ' One file per year, chosen by the year of Datum.
        Dim Gelesen As Object = Datei_Lesen("Jahres_Geschichte_" & Datum.Year & ".hb")
        If Not IsNothing(Gelesen) Then
            JahresUebersicht = Gelesen
            Exit Sub
        End If
        ' ReDim discards a previously loaded year. Each month then starts with zero sums in the
        ' standard currency, so StEinst_ReadIn must already have run.
        ReDim JahresUebersicht(11)
        For i As Integer = 0 To 11
            JahresUebersicht(i).Waehrung = StandardEinstellungen.StWaehrung.Name
        Next
    End Sub

    Public Sub JahresUebersicht_Write()
        Datei_Schreiben("Jahres_Geschichte_" & Datum.Year & ".hb", JahresUebersicht)
    End Sub

    ' Fixe und variable Ausgaben aller Monate des Jahres von Datum
    Public Sub JahresAusgaben_ReadIn()
        ' Fresh tables on each call, so repeated calls do not accumulate rows from earlier runs.
        TabelleAusgabenFixGesamt = Neue_Tabelle("AusgabenFixGesamt")
        TabelleAusgabenVarGesamt = Neue_Tabelle("AusgabenVarGesamt")
        For Monat As Integer = 1 To 12
            Dim Tabellen() As DataTable = Monat_Lesen(Monat)
            ' Tables without a primary key get the merged rows appended, one block per month;
            ' columns missing from the Gesamt schema are ignored. Months without a file add
            ' nothing, because Monat_Lesen returns empty tables.
            TabelleAusgabenFixGesamt.Merge(Tabellen(1), False, MissingSchemaAction.Ignore)
            TabelleAusgabenVarGesamt.Merge(Tabellen(2), False, MissingSchemaAction.Ignore)
        Next
    End Sub

    ' Summen je Kategorie und Monat des Jahres von Datum
    Public Sub JahresEntwicklung_ReadIn()
        ' ReDim clears the previous year's arrays; index i holds month i + 1, so index 0 is
        ' January.
        ReDim JahresEntwicklung(11)
        For i As Integer = 0 To 11
            Dim Tabellen() As DataTable = Monat_Lesen(i + 1)
            ' The array fields of element i are passed for filling; the grouping into parallel
            ' category and amount arrays happens in Gruppiere_Ausgaben_Prozent.
            Gruppiere_Ausgaben_Prozent(Tabellen(0), JahresEntwicklung(i).KategorieEin, JahresEntwicklung(i).BetragEin)
            Gruppiere_Ausgaben_Prozent(Tabellen(1), JahresEntwicklung(i).KategorieAusFix, JahresEntwicklung(i).BetragAusFix)
            Gruppiere_Ausgaben_Prozent(Tabellen(2), JahresEntwicklung(i).KategorieAusVar, JahresEntwicklung(i).BetragAusVar)
        Next
    End Sub
#End Region
#Region "Einkaufsliste"
    Public Sub EinkListe_Read(ByVal Box As RichTextBox)
        Dim Pfad As String = IO.Path.Combine(Ordner, "EinkListe.gei")
        ' The shopping list is plain text rather than serialized data; a missing file shows as an
        ' empty box.
        If IO.File.Exists(Pfad) Then Box.Text = IO.File.ReadAllText(Pfad) Else Box.Text = ""
    End Sub

    Public Sub EinkListe_Write(ByVal Box As RichTextBox)
        ' WriteAllText overwrites the file, and an empty list leaves a zero-byte file that
        ' Loesche_LeereDateien deletes at close; the next read then finds no file and shows an
        ' empty box.
        IO.File.WriteAllText(IO.Path.Combine(Ordner, "EinkListe.gei"), Box.Text)
    End Sub
#End Region
End Module
