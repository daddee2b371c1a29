Module mdlBerechnung
    '–––––––––––––––––––––––––––––––––––––––––––––
    ' Beschreibung: Berechnungsmodul. Summen, Zwischensummen und Gruppierungen in der
    '           Standardwährung sowie die Kontrolle der Betragseingaben.
    '  Programm: Haushaltsbuch 4.0 NetBook
    '–––––––––––––––––––––––––––––––––––––––––––––

    ' Faktor von der Währung WaehrName in die Standardwährung; -1, wenn sie nicht in der Liste steht.
    Private Function Get_Faktor(ByVal WaehrName As String) As Single
        For j As Integer = 0 To UBound(Waehrung)
            If Waehrung(j).Name = WaehrName Then Return Waehrung(j).Faktor / StandardEinstellungen.StWaehrung.Faktor
        Next
        Return -1
    End Function

    ' Summe aller Beträge der Tabelle; -1, wenn eine Währung fehlt.
    Public Sub GesamtSumme(ByVal Tabelle As DataTable, ByRef Summe As Single)
        Dim Faktor As Single
        Summe = 0
        For Each Zeile As DataRow In Tabelle.Rows
            Faktor = Get_Faktor(Zeile("Waehrung"))
            If Faktor = -1 Then
                Summe = -1
                Exit Sub
            End If
            Summe = Summe + CSng(Zeile("Betrag")) * Faktor
        Next
    End Sub

    ' Summe der im Grid markierten Zeilen; -1, wenn eine Währung fehlt.
    Public Sub ZwischenSumme(ByVal Grid As DataGrid, ByRef Summe As Single)
        Dim Faktor As Single
        Summe = 0
        For i As Integer = 0 To CType(Grid.DataSource, DataView).Count - 1
            If Grid.IsSelected(i) Then
                Faktor = Get_Faktor(Grid.Item(i, 4))
                If Faktor = -1 Then
                    Summe = -1
                    Exit Sub
                End If
                Summe = Summe + CSng(Grid.Item(i, 3)) * Faktor
            End If
        Next
    End Sub

    Public Sub JahresUebersicht_Aktualisieren()
        JahresUebersicht(Datum.Month - 1).SummeEin = SummeEinnahmen
        JahresUebersicht(Datum.Month - 1).SummeAusFix = SummeAusgabenFix
        JahresUebersicht(Datum.Month - 1).SummeAusVar = SummeAusgabenVar
        JahresUebersicht(Datum.Month - 1).Waehrung = StandardEinstellungen.StWaehrung.Name
    End Sub

    ' Beträge je Kategorie in der Standardwährung, der größte zuerst; ("", 0) für eine leere Tabelle.
    Public Sub Gruppiere_Ausgaben_Prozent(ByVal Tabelle As DataTable, ByRef Namen() As String, ByRef Werte() As Single)
        Dim Faktor, TempWert As Single
        Dim TempName As String
        Dim i, j As Integer
        Dim Anzahl As Integer = 0
        Namen = New String() {""}
        Werte = New Single() {0}
        For Each Zeile As DataRow In Tabelle.Rows
            Faktor = Get_Faktor(Zeile("Waehrung"))
            If Faktor <> -1 Then
                ' Gesucht wird nur unter den schon gefundenen Kategorien.
                j = Array.IndexOf(Namen, Zeile("Kategorie"), 0, Anzahl)
                If j < 0 Then
                    j = Anzahl
                    Anzahl = Anzahl + 1
                    ReDim Preserve Namen(j)
                    ReDim Preserve Werte(j)
                    Namen(j) = Zeile("Kategorie")
                End If
                Werte(j) = Werte(j) + CSng(Zeile("Betrag")) * Faktor
            End If
        Next
        ' Stabil absteigend sortieren
        For i = 1 To UBound(Werte)
            j = i
            Do While j > 0 AndAlso Werte(j - 1) < Werte(j)
                TempWert = Werte(j) : Werte(j) = Werte(j - 1) : Werte(j - 1) = TempWert
                TempName = Namen(j) : Namen(j) = Namen(j - 1) : Namen(j - 1) = TempName
                j = j - 1
            Loop
        Next
    End Sub

    ' Lässt nur Ziffern und ein Dezimaltrennzeichen stehen; der Cursor rückt mit jedem
    ' entfernten Zeichen vor ihm zurück.
    Public Sub Kontr_TextBox_Zahl(ByRef Text As String, ByRef Cursor As Integer)
        Dim Komma As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim Ergebnis As String = ""
        Dim Zeichen As String
        Dim AltCursor As Integer = Cursor
        For i As Integer = 1 To Len(Text)
            Zeichen = Mid(Text, i, 1)
            If Zeichen >= "0" And Zeichen <= "9" Then
                Ergebnis = Ergebnis & Zeichen
            ElseIf Zeichen = Komma And InStr(Ergebnis, Komma) = 0 Then
                Ergebnis = Ergebnis & Zeichen
            ElseIf i <= AltCursor Then
                Cursor = Cursor - 1
            End If
        Next
        If Ergebnis = Komma Then
            Ergebnis = ""
            Cursor = 0
        End If
        Text = Ergebnis
    End Sub
End Module
