'–––––––––––––––––––––––––––––––––––––––––––––
' Beschreibung: Gemeinsamer Aufbau der Tests. Jeder Test beginnt in einem eigenen leeren
'           Arbeitsordner (dort legt das Programm seinen Datenordner an), in deutscher
'           Ländereinstellung, und startet das Hauptfenster so wie das Programm selbst.
'  Programm: Haushaltsbuch 4.0 NetBook
'–––––––––––––––––––––––––––––––––––––––––––––
Public MustInherit Class Basis
    Protected Haupt As frmHaushaltsbuch_40
    Private Ordner, AltOrdner As String

    <SetUp()> Public Sub Vorbereiten()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        AltOrdner = IO.Directory.GetCurrentDirectory()
        Ordner = IO.Path.Combine(IO.Path.GetTempPath(), "hb-test-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Ordner)
        IO.Directory.SetCurrentDirectory(Ordner)
    End Sub

    <TearDown()> Public Sub Aufraeumen()
        Dim Fehler As String = Dialoge.Fehler
        Dialoge.Leeren()
        Dim Offen As New List(Of Form)
        For Each f As Form In Application.OpenForms
            Offen.Add(f)
        Next
        For Each f As Form In Offen
            f.Dispose()
        Next
        IO.Directory.SetCurrentDirectory(AltOrdner)
        IO.Directory.Delete(Ordner, True)
        If Fehler <> "" Then Assert.Fail(Fehler)
    End Sub

    ' Startet das Hauptfenster (Load liest alle Daten aus dem Arbeitsordner).
    Protected Function Starten() As frmHaushaltsbuch_40
        Dialoge.Starten()
        Haupt = New frmHaushaltsbuch_40
        Haupt.Show()
        Application.DoEvents()
        Return Haupt
    End Function

    ' Startet als Vollversion: das Flag wird nur in diesem Prozess gesetzt; Beenden speichert es
    ' im Testordner, und der neue Start stellt sie ein, wie Load nach dem Freischalten.
    Protected Sub Starten_als_Vollversion()
        Starten()
        StandardEinstellungen.Vollversion = True
        Beenden()
        Starten()
    End Sub

    ' Schließt über Datei -> Beenden, das alles speichert.
    Protected Sub Beenden()
        Haupt.mnuBeenden.PerformClick()
        Application.DoEvents()
    End Sub

    ' Bucht einen Betrag wie der Benutzer: Kategorie, Betrag, Enter im Betragsfeld.
    Protected Sub Buche_Einnahme(ByVal Betrag As String, Optional ByVal Kategorie As String = "")
        Haupt.cmbEinKat.Text = Kategorie
        Haupt.txtEinBetrag.Text = Betrag
        Tippe_Enter(Haupt.txtEinBetrag)
    End Sub

    Protected Sub Buche_Ausgabe(ByVal Betrag As String, ByVal Fix As Boolean, Optional ByVal Kategorie As String = "")
        If Fix Then Haupt.rdbAusFix.PerformClick() Else Haupt.rdbAusVar.PerformClick()
        Haupt.cmbAusKat.Text = Kategorie
        Haupt.txtAusBetrag.Text = Betrag
        Tippe_Enter(Haupt.txtAusBetrag)
    End Sub

    ' Markiert eine Zeile des Grids durch einen Mausklick auf ihre erste Zelle.
    Protected Shared Sub Waehle_Zeile(ByVal Grid As DataGrid, ByVal Zeile As Integer)
        Dim Zelle As Rectangle = Grid.GetCellBounds(Zeile, 0)
        Klicke_in(Grid, New Point(Zelle.X + 5, Zelle.Y + Zelle.Height \ 2))
    End Sub

    ' Ein Mausklick an den Ort im Grid (auch dort, wo keine Zeile steht).
    Protected Shared Sub Klicke_in(ByVal Grid As DataGrid, ByVal Ort As Point)
        Dim Klick As New MouseEventArgs(MouseButtons.Left, 1, Ort.X, Ort.Y, 0)
        Rufe(Grid, "OnMouseDown", Klick)
        Rufe(Grid, "OnMouseUp", Klick)
        Application.DoEvents()
    End Sub

    ' Bildschirmfoto der Client-Fläche eines Steuerelements, nachdem alle Zeichenaufträge erledigt
    ' sind. Mono setzt jedes neue Fenster weiter nach rechts unten; ragt es aus dem Bildschirm,
    ' wird es zuerst an den Ursprung geschoben (wie vom Benutzer), damit es ganz sichtbar ist.
    Protected Shared Function Foto(ByVal Ort As Control) As Bitmap
        Dim Fenster As Form = Ort.FindForm()
        If Not Screen.PrimaryScreen.Bounds.Contains(Fenster.Bounds) Then Fenster.Location = Point.Empty
        Application.DoEvents()
        Return Foto(Ort.RectangleToScreen(Ort.ClientRectangle))
    End Function

    ' Bildschirmfoto eines Bereichs des Bildschirms.
    Protected Shared Function Foto(ByVal Flaeche As Rectangle) As Bitmap
        Dim Bild As New Bitmap(Flaeche.Width, Flaeche.Height)
        Using g As Graphics = Graphics.FromImage(Bild)
            g.CopyFromScreen(Flaeche.Location, Point.Empty, Flaeche.Size)
        End Using
        Return Bild
    End Function

    ' Zahl der Bildpunkte, in denen sich zwei gleich große Bilder unterscheiden.
    Protected Shared Function Unterschiede(ByVal Bild1 As Bitmap, ByVal Bild2 As Bitmap) As Integer
        For x As Integer = 0 To Bild1.Width - 1
            For y As Integer = 0 To Bild1.Height - 1
                If Bild1.GetPixel(x, y) <> Bild2.GetPixel(x, y) Then Unterschiede += 1
            Next
        Next
    End Function

    Protected Shared Sub Rufe(ByVal Ziel As Control, ByVal Methode As String, ByVal Argument As EventArgs)
        Ziel.GetType().GetMethod(Methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ziel, New Object() {Argument})
    End Sub

    ' Druckt über den PDF-Drucker von cups-pdf (er schreibt jeden Auftrag nach ~/PDF): Drucken
    ' beantwortet die Dialoge (auch den Druckdialog) und startet den Druck, zurück kommt der
    ' Text des neuen PDFs.
    Protected Shared Function Gedruckter_Text(ByVal Drucken As Action) As String
        ' cups-pdf nimmt den Heimatordner aus /etc/passwd, nicht aus $HOME.
        Dim Heim As String = Environment.GetEnvironmentVariable("HOME")
        For Each Zeile As String In IO.File.ReadAllLines("/etc/passwd")
            Dim Teile() As String = Zeile.Split(":"c)
            If Teile.Length > 5 AndAlso Teile(0) = Environment.UserName Then Heim = Teile(5)
        Next
        Dim Ausgabe As String = IO.Path.Combine(Heim, "PDF")
        IO.Directory.CreateDirectory(Ausgabe)
        Dim Vorher As New List(Of String)(IO.Directory.GetFiles(Ausgabe, "*.pdf"))
        Drucken()
        Dim Ende As Date = Now.AddSeconds(60)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(200)
            For Each Datei As String In IO.Directory.GetFiles(Ausgabe, "*.pdf")
                If Not Vorher.Contains(Datei) Then
                    Threading.Thread.Sleep(1000)
                    Dim Umwandlung As New ProcessStartInfo("pdftotext", "-layout """ & Datei & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                    Using Prozess As Process = Process.Start(Umwandlung)
                        Dim Text As String = Prozess.StandardOutput.ReadToEnd()
                        Prozess.WaitForExit()
                        IO.File.Delete(Datei)
                        Return Text
                    End Using
                End If
            Next
        Loop Until Now > Ende
        Assert.Fail("Kein PDF in " & Ausgabe)
        Return ""
    End Function

    ' pdftotext schließt jede Seite mit einem Seitenvorschub ab.
    Protected Shared Function Seiten(ByVal Text As String) As Integer
        Return Text.Split(vbFormFeed).Length - 1
    End Function

    ' Löst das KeyPress-Ereignis mit Enter aus, wie ein Tastendruck im Feld.
    Protected Shared Sub Tippe_Enter(ByVal Feld As Control)
        Rufe(Feld, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
        Application.DoEvents()
    End Sub
End Class
