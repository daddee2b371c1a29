Partial Public Class frmEinkListe

    ' Druckposition in EinkListe über die Seiten eines Druckauftrags; jeder Auftrag beginnt bei 0
    Private zeichenPos As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' The menu entry stays disabled while this window is open.
    ''' </summary>
    Private Sub frmEinkListe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Menüpunkt Einkaufsliste deaktivieren
        FormHaupt.mnuEinkListe.Enabled = False

        'Werte aus EinkListe.gei in die TextBox auslesen
        Call EinkListe_Read(Me.txtEinkListe)

        'Formstart Festlegungen vornehmen
        Select Case StandardEinstellungen.Sprache
            Case Is = "Deutsch"
                Me.Text = "Einkaufsliste"
                Me.cmdLoeschen.Text = "Liste löschen"
                Me.tlbEinkListe.Buttons(0).ToolTipText = "Einkaufsliste drucken"

            Case Is = "English"
                Me.Text = "Shopping list"
                Me.cmdLoeschen.Text = "Erase list"
                Me.tlbEinkListe.Buttons(0).ToolTipText = "Print shopping list"

            ' Any other language falls back to German.
            Case Else
                Me.Text = "Einkaufsliste"
                Me.cmdLoeschen.Text = "Liste löschen"
                Me.tlbEinkListe.Buttons(0).ToolTipText = "Einkaufsliste drucken"

        End Select

        'Kopf des Druckbereichs unvisible schalten
        Me.picKopf.Visible = False

    End Sub

    ''' <summary>
    ''' This runs on every close, including the title bar, not only through OK.
    ''' </summary>
    Private Sub frmEinkListe_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        'Inhalt der Einkaufsliste auswerten und in EinkListe.gei abspeichern

        'Einkaufslisteninhalt abspeichern
        Call EinkListe_Write(Me.txtEinkListe)

        'Menüpunkt Einkaufsliste wieder aktivieren
        FormHaupt.mnuEinkListe.Enabled = True

    End Sub

    Private Sub cmdLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoeschen.Click
        'Gesamte Einkaufsliste löschen (EinkListe.gei und TextBox)
        'Frage für die endgültige Löschung

        'MsgBox Nachricht festlegen
        Dim strNachricht As String

        Select Case StandardEinstellungen.Sprache
            Case Is = "Deutsch"
                strNachricht = "Sind Sie sicher, dass Sie die Einkaufsliste komplett löschen wollen?"

            Case Is = "English"
                strNachricht = "Are you sure you want to erase the complete list?"

            Case Else
                strNachricht = "Sind Sie sicher, dass Sie die Einkaufsliste komplett löschen wollen?"

        End Select

        'Bedingung als TXTBox nicht leer

        If Not Me.txtEinkListe.Text = "" Then
            'MsgBox Nachfrage für die Löschung der gesamten Einkaufsliste
            If MsgBox(strNachricht, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Both the box and EinkListe are cleared; the empty box is saved on close.
                Me.txtEinkListe.Text = ""
                EinkListe = ""
            End If

        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'Fenster wieder schließen
        Me.Close()
    End Sub

    ''' <summary>
    ''' PrintPage reads EinkListe, not the text box, so the text is copied there before printing; an
    ''' empty list prints nothing.
    ''' </summary>
    Private Sub tlbEinkListe_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbEinkListe.ButtonClick

        'Festlegung welche Toolbarbutton wurde geklickt
        Select Case Me.tlbEinkListe.Buttons.IndexOf(e.Button)

            Case Is = 0
                'Einkaufsliste Drucken, in mdlDateiInOut.vb befindet sich eine öffentliche Variable
                'mit dem Namen EinkListe.Damit kann unter Initialisierungscode die EinkListe.gei
                'gelesen werden.

                If Not Me.txtEinkListe.Text = "" Then
                    'An EinkListe die öffentliche Variabel übergeben
                    EinkListe = Me.txtEinkListe.Text

                    'Initialisierung der Druckumgebung
                    Me.dlgPrintEinkListe.Document = Me.prtDocEinkListe

                    'Rückmeldung des Klickverhalten der OK Taste Drucken/Druckereinstellungen,
                    'wenn OK gedrückt den Druckvorgang einlegen
                    If Me.dlgPrintEinkListe.ShowDialog() = DialogResult.OK Then
                        'Druck auslösen
                        zeichenPos = 0
                        Me.prtDocEinkListe.Print()
                    End If
                End If


            Case Else


        End Select
    End Sub

    Private Sub prtDocEinkListe_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtDocEinkListe.PrintPage
        'Drucken der Einkaufsliste (EinkListe)

        Dim breite As Integer
        Dim randRechts As Integer
        Dim hoehe As Integer
        Dim randLinks As Integer
        Dim randOben As Integer

        Dim tausch As Integer
        Dim randUnten As Integer
        Dim drRechteck As RectangleF
        Dim icon As Image

        Dim font As Font
        Dim brush As SolidBrush
        Dim pen As Pen
        Dim sFormat As StringFormat

        breite = Me.prtDocEinkListe.DefaultPageSettings.PaperSize.Width
        hoehe = Me.prtDocEinkListe.DefaultPageSettings.PaperSize.Height
        randLinks = Me.prtDocEinkListe.DefaultPageSettings.Margins.Left
        randRechts = Me.prtDocEinkListe.DefaultPageSettings.Margins.Right
        randOben = Me.prtDocEinkListe.DefaultPageSettings.Margins.Top
        randUnten = Me.prtDocEinkListe.DefaultPageSettings.Margins.Bottom

        ' picKopf is hidden on load and only supplies the header image.
        icon = Me.picKopf.Image

        font = New Font("Arial", 12, FontStyle.Regular)
        brush = New SolidBrush(Color.Black)
        pen = New Pen(Color.Black)
        ' LineLimit lays out only whole lines, so the character count from MeasureString matches
        ' what DrawString actually prints and no half-clipped line is skipped.
        sFormat = New StringFormat(StringFormatFlags.LineLimit)

        Dim zeilen As Integer
        Dim zeichen As Integer

        ' In landscape, paper width and height are swapped.
        If Me.prtDocEinkListe.DefaultPageSettings.Landscape Then
            'Seite ist quer
            tausch = breite
            breite = hoehe
            hoehe = tausch
        End If

        ' Text starts 100 below the top margin, under the 60-high header image and the rule drawn
        ' at +70, and ends at the right and bottom margins of the page as it lies.
        drRechteck = New RectangleF(randLinks, randOben + 100, breite - randLinks - randRechts, hoehe - randOben - 100 - randUnten)

        'Kopf erstellen
        e.Graphics.DrawImage(icon, randLinks, randOben, 400, 60)
        ' The rule ends at paper width minus the right margin.
        e.Graphics.DrawLine(pen, randLinks, randOben + 70, breite - randRechts, randOben + 70)

        'Rechteck mit Text füllen
        e.Graphics.MeasureString(Mid(EinkListe, zeichenPos + 1), font, drRechteck.Size, sFormat, zeichen, zeilen)
        ' Mid is 1-based, so zeichenPos + 1 is the first unprinted character.
        e.Graphics.DrawString(Mid(EinkListe, zeichenPos + 1), font, brush, drRechteck, sFormat)
        ' For a 1500-character list with 900 characters fitting on page one, zeichenPos becomes
        ' 900 and page two starts at character 901.
        zeichenPos = zeichenPos + zeichen

        If zeichenPos < EinkListe.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' Reset here so the next print job starts again at the beginning of the list.
            zeichenPos = 0
        End If

        font.Dispose()
        brush.Dispose()
        pen.Dispose()
        sFormat.Dispose()

    End Sub

End Class
