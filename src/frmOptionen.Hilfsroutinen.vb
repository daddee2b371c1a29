' Helpers of the options form that copy settings between variables and fill its list controls. The
' Swap routines copy currencies, categories, standard settings and the points table from their
' first argument into their second, except Swap_TabPunkteKonten, which fills its first from its
' second. The Show routines clear each control and rebuild it from the Temp values.
' Get_Kateg_Von_UnterKateg maps the subcategories shown in lstUntKat back to a category index.
Partial Public Class frmOptionen

    Private Sub Show_Waehr()

        'Zeigt die Währungen in den Listboxen an

        Dim i As Integer

        lstWaehrWaehr.Items.Clear()

        cmbWaehrStdWaehr.Items.Clear()

        For i = 0 To UBound(TempWaehrung)

            cmbWaehrStdWaehr.Items.Add(TempWaehrung(i).Name)


        Next i

        ' The combo box is filled first, and only then is its text set to the standard currency.
        cmbWaehrStdWaehr.Text = TempStandardEinst.StWaehrung.Name


        For i = 0 To UBound(TempWaehrung)

            ' EUR is listed by name alone; every other currency is followed by spaces and its
            ' Datum in parentheses.
            If TempWaehrung(i).Name = "EUR" Then

                lstWaehrWaehr.Items.Add(TempWaehrung(i).Name)
            Else
                lstWaehrWaehr.Items.Add(TempWaehrung(i).Name & "                 " & "(" & CStr(TempWaehrung(i).Datum) & ")")
            End If
        Next i

    End Sub

    Private Sub Show_PunkteKonten()

        lstPunkteKonten.Items.Clear()

        If TempTabPunkte.Rows.Count > 0 Then

            Dim TabRowTemp As DataRow

            ' Each row adds two entries, the name and then the indented link, so the list holds
            ' twice as many items as the table has rows.
            For i As Integer = 0 To TempTabPunkte.Rows.Count - 1
                TabRowTemp = TempTabPunkte.Rows(i)
                lstPunkteKonten.Items.Add(TabRowTemp("Name"))
                lstPunkteKonten.Items.Add("       " & TabRowTemp("Link"))
            Next i
        End If
    End Sub

    Private Sub Swap_Kateg(ByVal Kateg_1() As Kateg, ByRef Kateg_2() As Kateg)

        If Not IsNothing(Kateg_1) Then

            'Kopiert die Kategorien

            For i As Integer = 0 To UBound(Kateg_1)
                ' The target arrays grow by one index at a time through ReDim Preserve while the
                ' values are copied.
                ReDim Preserve Kateg_2(i)

                Kateg_2(i).Name = Kateg_1(i).Name
                For j As Integer = 0 To UBound(Kateg_1(i).UnterKateg)
                    ReDim Preserve Kateg_2(i).UnterKateg(j)

                    Kateg_2(i).UnterKateg(j) = Kateg_1(i).UnterKateg(j)
                Next j
                For j As Integer = 0 To UBound(Kateg_1(i).DefWert)
                    ReDim Preserve Kateg_2(i).DefWert(j)

                    Kateg_2(i).DefWert(j) = Kateg_1(i).DefWert(j)
                Next j
            Next i
        Else
            ' A Nothing source makes the target Nothing as well.
            Kateg_2 = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Waehr_1 must hold an array, because UBound is called on it without a Nothing check.
    ''' </summary>
    Private Sub Swap_Waehr(ByVal Waehr_1() As Waehr, ByRef Waehr_2() As Waehr)

        'Kopiert die Währungen

        For i As Integer = 0 To UBound(Waehr_1)

            ReDim Preserve Waehr_2(i)
            Waehr_2(i).Name = Waehr_1(i).Name
            Waehr_2(i).Faktor = Waehr_1(i).Faktor
            Waehr_2(i).Datum = Waehr_1(i).Datum

        Next i
    End Sub

    Private Sub Swap_StEinst(ByVal StEinst_1 As StEinst, ByRef StEinst_2 As StEinst)

        'Kopiert die Standardeinstellungen

        StEinst_2.StWaehrung.Name = StEinst_1.StWaehrung.Name
        StEinst_2.StWaehrung.Faktor = StEinst_1.StWaehrung.Faktor
        StEinst_2.StWaehrung.Datum = StEinst_1.StWaehrung.Datum
        ' KategDefWerte and Sprache are assigned as whole values, while StWaehrung is copied field
        ' by field.
        StEinst_2.KategDefWerte = StEinst_1.KategDefWerte
        StEinst_2.Sprache = StEinst_1.Sprache

    End Sub

    Private Sub Swap_TabPunkteKonten(ByRef TabPkt_1 As DataTable, ByVal TabPkt_2 As DataTable)

        TabPkt_1.Rows.Clear()
        ' Columns are removed as well as rows, so the target always ends up with exactly the four
        ' columns added below.
        TabPkt_1.Columns.Clear()

        ' Columns added by name only take the String type.
        TabPkt_1.Columns.Add("Name")
        TabPkt_1.Columns.Add("Punkte")
        TabPkt_1.Columns.Add("Datum")
        TabPkt_1.Columns.Add("Link")

        If TabPkt_2.Rows.Count > 0 Then

            Dim NewRowTabpkt As DataRow
            Dim TabRowTemp As DataRow

            For i As Integer = 0 To TabPkt_2.Rows.Count - 1

                NewRowTabpkt = TabPkt_1.NewRow
                TabRowTemp = TabPkt_2.Rows(i)
                NewRowTabpkt("Name") = TabRowTemp("Name")
                NewRowTabpkt("Punkte") = TabRowTemp("Punkte")
                NewRowTabpkt("Datum") = TabRowTemp("Datum")
                NewRowTabpkt("Link") = TabRowTemp("Link")

                TabPkt_1.Rows.Add(NewRowTabpkt)
            Next i
        End If


    End Sub

    ''' <summary>
    ''' Returns -1 when KategTyp is Nothing or no category matches. Otherwise it compares the subcategories of each category
    ''' that has as many as lstUntKat shows with the lstUntKat entries, position by position, and
    ''' stops at the first full match.
    ''' </summary>
    Private Function Get_Kateg_Von_UnterKateg(ByVal KategTyp() As Kateg) As Integer

        Dim Kateg_Index As Integer
        Dim bIsSelbeUnterkateg As Boolean = False

        If Not IsNothing(KategTyp) Then

            For X1 As Integer = 0 To UBound(KategTyp)

                ' A category qualifies only when its UnterKateg array has one element more than
                ' lstUntKat shows. The loop compares the first Items.Count entries and leaves the
                ' last array element unchecked, so the list entries A, B match the array A, B, C.
                If UBound(KategTyp(X1).UnterKateg) = lstUntKat.Items.Count Then
                    'Damit es weitergeht
                    For X2 As Integer = 0 To UBound(KategTyp(X1).UnterKateg) - 1
                        If KategTyp(X1).UnterKateg(X2) = lstUntKat.Items(X2) Then
                            bIsSelbeUnterkateg = True
                            Kateg_Index = X1
                        Else
                            bIsSelbeUnterkateg = False
                            Exit For
                        End If


                    Next X2
                End If

                ' A mismatch resets the flag, so it is True here only after every compared entry
                ' matched. An empty lstUntKat never sets it.
                If bIsSelbeUnterkateg = True Then Exit For

            Next X1
        Else
            Return -1
        End If

        ' Without a full match no category is meant, and -1 tells the callers so.
        If bIsSelbeUnterkateg = False Then Return -1
        Return Kateg_Index

    End Function

End Class
