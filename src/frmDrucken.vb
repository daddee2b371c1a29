''' <summary>
''' Lets the user choose which parts of a monthly household summary to print, keeps those choices in
''' StandardEinstellungen.DruckenMonat, and prints them through prtDocHaupt. PrintPage runs once per
''' printed page. The first time it creates the fonts and brushes; on every call it recomputes the
''' layout and draws the header and page number, then tries the section printers in a fixed order:
''' summary, category overview, full tables, monthly bar chart, and an expense pie or column chart.
''' Each section reports completion through a ByRef flag, and a section only runs once every earlier
''' flag is True. Y_Start carries the vertical cursor from one section to the next and across page
''' breaks, and Index_Tab and Index_Zeile carry the resume position inside the tables.
''' </summary>
Public Class frmDrucken

	''' <summary>
	''' Zero-based page counter. A value of 0 makes PrintPage create the drawing resources and print
	''' the summary box and the first table heading. The page number printed is Seite + 1, and the
	''' counter returns to 0 after the last page.
	''' </summary>
	Private Seite As Integer
	''' <summary>
	''' Row position inside the current data group. The two table printers use it to resume on the
	''' next page exactly where the previous page stopped.
	''' </summary>
	Private Index_Zeile As Integer
	''' <summary>
	''' Current data group, shared by both table printers: 0 is income, 1 is fixed expenses, 2 is
	''' variable expenses. Any value above 2 means every group is done. When a printer finishes,
	''' both indices go back to 0, and the next printer uses that to recognise a fresh start.
	''' </summary>
	Private Index_Tab As Integer
	''' <summary>
	''' Page width and height in the PageSettings unit (hundredths of an inch). They are swapped for
	''' landscape, so Breite is always the horizontal extent.
	''' </summary>
	Private Breite As Integer
	Private Hoehe As Integer
	Private RandLinks As Integer
	Private RandRechts As Integer
	Private RandOben As Integer
	Private RandUnten As Integer
	''' <summary>
	''' Line pitch, 1.2 times the measured height of "X" in the bold or regular medium font. For
	''' example, a height of 15 gives a pitch of 18. Every row and gap is counted in these units.
	''' </summary>
	Private ZeilenAbstMittel_Fett As Single
	Private ZeilenAbstMittel As Single
	''' <summary>
	''' Multiplier for the height of the grey heading bars relative to the bold line pitch; it is
	''' set to 1.5 on the first page.
	''' </summary>
	Private RelKopfHoehe As Single
	''' <summary>
	''' Five column offsets as fractions of the table width (25, 25, 20, 15, 15 percent). The
	''' full-table rows use only the first three entries to place columns 2 and 3. The amount is
	''' right-aligned at 80 percent and the currency at 85 percent.
	''' </summary>
	Private SpaltenBreite() As Single
	''' <summary>
	''' Drawing cursor shared by every section printer. The value of Y_Start left by one section is
	''' where the next section continues on the same page. On a page break it is set to the top of
	''' the next page's table area, either directly or one bold pitch above it.
	''' </summary>
	Private X_Start As Single
	Private Y_Start As Single
	''' <summary>
	''' Completion flags, in print order. Each one becomes True when its section has finished, or
	''' straight away when its checkbox is unchecked, so that the sections after it are not blocked.
	''' </summary>
	Private TeilDruckFertig_TabUebers As Boolean
	Private TeilDruckFertig_TabGesamt As Boolean
	Private TeilDruckFertig_GraphMonat As Boolean
	Private TeilDruckFertig_GraphAusg As Boolean
	''' <summary>
	''' Group headings indexed by Index_Tab, so their order must match the income, fixed, variable
	''' order used by both table printers.
	''' </summary>
	Private TabName_Deutsch() As String
	Private TabName_English() As String
	''' <summary>
	''' Fonts, brushes and pens are created only when Seite is 0, then reused on every following
	''' page of the same print job.
	''' </summary>
	Private DruckFontGross As System.Drawing.Font
	Private DruckFontGross_Fett As System.Drawing.Font
	Private DruckFontMittel As System.Drawing.Font
	Private DruckFontMittel_Fett As System.Drawing.Font
	Private DruckFontKlein As System.Drawing.Font
	Private Brush_Schwarz As System.Drawing.SolidBrush
	Private Brush_Grau As System.Drawing.SolidBrush
	Private Brush_Rot As System.Drawing.SolidBrush
	Private Brush_Weiss As System.Drawing.SolidBrush
	Private Pen_Schwarz As System.Drawing.Pen
	Private Pen_Grau As System.Drawing.Pen
	''' <summary>
	''' Layout rectangles, recomputed on every page from the current page size and margins.
	''' Rectangle stores whole numbers, so the Single results are rounded on assignment.
	''' </summary>
	Private Rahmen_Kopf As System.Drawing.Rectangle
	Private Rahmen_Zusammenfassung As System.Drawing.Rectangle
	Private Rahmen_Tabelle_Seite1 As System.Drawing.Rectangle
	Private Rahmen_Tabelle_SeiteX As System.Drawing.Rectangle

	''' <summary>
	''' Sets the language first, then restores the saved choices. After that it syncs the enabled
	''' state of the radio buttons, and finally applies the version limits last so they can override
	''' the restored values.
	''' </summary>
	Private Sub frmDrucken_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'Deschlag für das Drucken oder Optionsfenster anzeigen 
		Call Einstellen_Sprache_Drucken()

		' The three checkboxes and the expense checkbox take their values from the stored
		' defaults, which frmDrucken_Closed writes back.
		chkDruckenTabUebers.Checked = StandardEinstellungen.DruckenMonat.DruckTabUebers
		chkDruckenTabGesamt.Checked = StandardEinstellungen.DruckenMonat.DruckTabGesamt
		chkDruckenMonat.Checked = StandardEinstellungen.DruckenMonat.DruckMonUebers

		chkDruckenAusgaben.Checked = StandardEinstellungen.DruckenMonat.DruckAusgaben
		' Only one of the two chart types is stored, as a pie flag; False means the column chart.
		If StandardEinstellungen.DruckenMonat.DruckAusgTorte = True Then
			rdbDruckenTorte.Checked = True
			rdbDruckenSaeule.Checked = False
		Else
			rdbDruckenTorte.Checked = False
			rdbDruckenSaeule.Checked = True
		End If

		' The explicit call is needed because CheckedChanged fires only when the value actually
		' changes. Without it, a restored value equal to the designer default would leave the
		' radio buttons in their designer state.
		Call chkDruckenAusgaben_CheckedChanged(sender, e)
		' Must come after the restore: in the limited version it clears and disables the expense
		' chart even if the stored choice was on.
		Call Einstellen_Version_Drucken()
	End Sub

	''' <summary>
	''' Runs on every close: cancel, the window close button, and the Close after a successful
	''' print. The current choices are therefore saved even when nothing was printed.
	''' </summary>
	Private Sub frmDrucken_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		StandardEinstellungen.DruckenMonat.DruckTabUebers = chkDruckenTabUebers.Checked
		StandardEinstellungen.DruckenMonat.DruckTabGesamt = chkDruckenTabGesamt.Checked
		StandardEinstellungen.DruckenMonat.DruckMonUebers = chkDruckenMonat.Checked
		StandardEinstellungen.DruckenMonat.DruckAusgaben = chkDruckenAusgaben.Checked
		' Storing only the pie radio is enough, because the two radio buttons exclude each other.
		StandardEinstellungen.DruckenMonat.DruckAusgTorte = rdbDruckenTorte.Checked
	End Sub

	''' <summary>
	''' The chart-type choice only matters when the expense chart is selected, so both radio buttons
	''' follow that checkbox.
	''' </summary>
	Private Sub chkDruckenAusgaben_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDruckenAusgaben.CheckedChanged
		If chkDruckenAusgaben.Checked = True Then
			rdbDruckenTorte.Enabled = True
			rdbDruckenSaeule.Enabled = True
		Else
			rdbDruckenTorte.Enabled = False
			rdbDruckenSaeule.Enabled = False
		End If
	End Sub

	Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
		Call Me.Close()
	End Sub

	''' <summary>
	''' Format pads the month to two digits, so month 3 becomes "03" in the document name that the
	''' spooler shows.
	''' </summary>
	Private Sub cmdDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDrucken.Click
		'Drucken der offenen Monatsseite der Monatsübersicht 
		prtDocHaupt.DocumentName = "Haushaltsbuch_" & Datum.Year & "_" & Format(Datum.Month, "00")
		dlgPrintHaupt.Document = prtDocHaupt
		' If no section is checked the button does nothing, with no message.
		If chkDruckenTabUebers.Checked = True Or chkDruckenTabGesamt.Checked = True Or chkDruckenMonat.Checked = True Or chkDruckenAusgaben.Checked = True Then
			' At least one of the three sums must be positive. Otherwise a localised message is
			' shown and no print dialog opens; unknown languages get the German text.
			If SummeEinnahmen > 0 Or SummeAusgabenFix > 0 Or SummeAusgabenVar > 0 Then
				' Print raises PrintPage once per page until HasMorePages is False. The form
				' closes only after a confirmed print, so a cancelled dialog leaves it open with
				' its settings.
				If dlgPrintHaupt.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
					prtDocHaupt.Print()
					Call Me.Close()
				End If
			Else
				Select Case StandardEinstellungen.Sprache
					Case "Deutsch"
						Call MsgBox("Keine Daten für einen Ausdruck vorhanden!", MsgBoxStyle.OkOnly, MsgTitle)
					Case "English"
						Call MsgBox("No data for printing!", MsgBoxStyle.OkOnly, MsgTitle)
					Case Else
						Call MsgBox("Keine Daten für einen Ausdruck vorhanden!", MsgBoxStyle.OkOnly, MsgTitle)
				End Select
			End If
		End If

	End Sub

	''' <summary>
	''' Sets the window title and control labels. The title uses MonthName of Datum's month plus the
	''' year. Any language value other than "English" falls back to the German labels.
	''' </summary>
	Private Sub Einstellen_Sprache_Drucken()
		Select Case StandardEinstellungen.Sprache
			Case "Deutsch"
				Me.Text = "Übersicht drucken Monat " & MonthName(Datum.Month) & " " & Datum.Year
				grpDruckenTabellen.Text = "Tabellen"
				chkDruckenTabUebers.Text = "Tabellenübersicht"
				chkDruckenTabGesamt.Text = "Gesamtaufstellung"
				grpDruckenGrafiken.Text = "Grafiken"
				chkDruckenMonat.Text = "Grafische Monatsübersicht"
				chkDruckenAusgaben.Text = "Grafische Ausgabenübersicht"
				rdbDruckenTorte.Text = "Tortendiagramm"
				rdbDruckenSaeule.Text = "Säulendiagramm"
				cmdAbbrechen.Text = "Abbrechen"
				cmdDrucken.Text = "Drucken"
			Case "English"
				Me.Text = "Pront overview month " & MonthName(Datum.Month) & " " & Datum.Year
				grpDruckenTabellen.Text = "Tables"
				chkDruckenTabUebers.Text = "Overview of tables"
				chkDruckenTabGesamt.Text = "Complete tables"
				grpDruckenGrafiken.Text = "Charts"
				chkDruckenMonat.Text = "Graphical monthly overview"
				chkDruckenAusgaben.Text = "Graphical expenses overview"
				rdbDruckenTorte.Text = "Pie chart"
				rdbDruckenSaeule.Text = "Column chart"
				cmdAbbrechen.Text = "Cancel"
				cmdDrucken.Text = "Print"
			Case Else
				Me.Text = "Übersicht drucken Monat " & MonthName(Datum.Month) & " " & Datum.Year
				grpDruckenTabellen.Text = "Tabellen"
				chkDruckenTabUebers.Text = "Tabellenübersicht"
				chkDruckenTabGesamt.Text = "Gesamtaufstellung"
				grpDruckenGrafiken.Text = "Grafiken"
				chkDruckenMonat.Text = "Grafische Monatsübersicht"
				chkDruckenAusgaben.Text = "Grafische Ausgabenübersicht"
				rdbDruckenTorte.Text = "Tortendiagramm"
				rdbDruckenSaeule.Text = "Säulendiagramm"
				cmdAbbrechen.Text = "Abbrechen"
				cmdDrucken.Text = "Drucken"
		End Select
	End Sub

	''' <summary>
	''' In the limited version the expense chart and both radio buttons are switched off. In the
	''' full version the monthly chart checkbox is enabled and the radio buttons follow the expense
	''' checkbox, as in chkDruckenAusgaben_CheckedChanged.
	''' </summary>
	Private Sub Einstellen_Version_Drucken()
		If StandardEinstellungen.Vollversion = False Then
			' Unchecking here also fires chkDruckenAusgaben_CheckedChanged when the value changes.
			' The radio buttons are disabled explicitly anyway, because the value may already have
			' been False.
			chkDruckenAusgaben.Checked = False
			chkDruckenAusgaben.Enabled = False
			rdbDruckenSaeule.Enabled = False
			rdbDruckenTorte.Enabled = False
		Else
			chkDruckenMonat.Enabled = True
			If chkDruckenAusgaben.Checked = True Then
				rdbDruckenTorte.Enabled = True
				rdbDruckenSaeule.Enabled = True
			Else
				rdbDruckenTorte.Enabled = False
				rdbDruckenSaeule.Enabled = False
			End If
		End If
	End Sub

	''' <summary>
	''' Called once per page. Each call lays out the page, draws the header and page number, and
	''' then advances through the sections in order. Several sections can share one page: the flags
	''' are tested one after another within the same call, so a section that finishes mid-page lets
	''' the next one start at the Y_Start it left behind.
	''' </summary>
	Private Sub prtDocHaupt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtDocHaupt.PrintPage
		'Hier kommt der Druckablauf

		'Auf der ersten Seite Schriften, Pinsel, Stifte und Felder für den Druck erstellen
		If Seite = 0 Then
			DruckFontGross = New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Regular)
			DruckFontGross_Fett = New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Bold)
			DruckFontMittel = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
			DruckFontMittel_Fett = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
			DruckFontKlein = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
			Brush_Schwarz = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
			Brush_Grau = New System.Drawing.SolidBrush(System.Drawing.Color.LightGray)
			Brush_Rot = New System.Drawing.SolidBrush(System.Drawing.Color.Red)
			Brush_Weiss = New System.Drawing.SolidBrush(System.Drawing.Color.White)
			Pen_Schwarz = New System.Drawing.Pen(System.Drawing.Color.Black)
			Pen_Grau = New System.Drawing.Pen(System.Drawing.Color.Gray)
			'Höhe der Kopfzeilen relativ zur Schrifthöhe
			RelKopfHoehe = 1.5
			ReDim SpaltenBreite(4)
			ReDim TabName_Deutsch(2)
			ReDim TabName_English(2)
		End If

		'Festlegen der Seitenmaße / Ränder
		Breite = prtDocHaupt.DefaultPageSettings.PaperSize.Width
		Hoehe = prtDocHaupt.DefaultPageSettings.PaperSize.Height

		'Wenn Querformat Breite und Höhe tauschen
		If prtDocHaupt.DefaultPageSettings.Landscape = True Then
			Dim Tausch As Integer = Breite
			Breite = Hoehe
			Hoehe = Tausch
		End If

		RandLinks = prtDocHaupt.DefaultPageSettings.Margins.Left
		RandRechts = prtDocHaupt.DefaultPageSettings.Margins.Right
		RandOben = prtDocHaupt.DefaultPageSettings.Margins.Top
		RandUnten = prtDocHaupt.DefaultPageSettings.Margins.Bottom

		'Festlegen der Zeilenabstände
		ZeilenAbstMittel_Fett = 1.2 * e.Graphics.MeasureString("X", DruckFontMittel_Fett).Height
		ZeilenAbstMittel = 1.2 * e.Graphics.MeasureString("X", DruckFontMittel).Height

		'Festlegen Ränder Kopf
		Rahmen_Kopf.X = RandLinks
		Rahmen_Kopf.Y = RandOben
		Rahmen_Kopf.Width = Breite - RandLinks - RandRechts
		Rahmen_Kopf.Height = e.Graphics.MeasureString("X", DruckFontGross_Fett).Height * RelKopfHoehe

		'Festlegen Ränder Zusammenfassung
		Rahmen_Zusammenfassung.X = RandLinks
		Rahmen_Zusammenfassung.Y = Rahmen_Kopf.Bottom
		Rahmen_Zusammenfassung.Width = Rahmen_Kopf.Width
		Rahmen_Zusammenfassung.Height = ZeilenAbstMittel_Fett * 7

		'Festlegen Ränder Tabelle4 Seite 1
		Rahmen_Tabelle_Seite1.X = RandLinks
		Rahmen_Tabelle_Seite1.Y = Rahmen_Zusammenfassung.Bottom + Hoehe * 0.02
		Rahmen_Tabelle_Seite1.Width = Rahmen_Kopf.Width
		Rahmen_Tabelle_Seite1.Height = Hoehe - Rahmen_Zusammenfassung.Bottom - Hoehe * 0.02 - RandUnten - Hoehe * 0.05

		'Festlegen Ränder Tabelle4 Seite 2-x
		Rahmen_Tabelle_SeiteX.X = RandLinks
		Rahmen_Tabelle_SeiteX.Y = Rahmen_Kopf.Bottom + Hoehe * 0.02
		Rahmen_Tabelle_SeiteX.Width = Rahmen_Kopf.Width
		Rahmen_Tabelle_SeiteX.Height = Hoehe - RandOben - Rahmen_Kopf.Height - Hoehe * 0.02 - RandUnten - Hoehe * 0.05

		'Festlgeen Spaltenbreite
		SpaltenBreite(0) = Rahmen_Tabelle_SeiteX.Width * 0.25
		SpaltenBreite(1) = Rahmen_Tabelle_SeiteX.Width * 0.25
		SpaltenBreite(2) = Rahmen_Tabelle_SeiteX.Width * 0.2
		SpaltenBreite(3) = Rahmen_Tabelle_SeiteX.Width * 0.15
		SpaltenBreite(4) = Rahmen_Tabelle_SeiteX.Width * 0.15

		'Festlegen Tabnamen dt,eng
		TabName_Deutsch(0) = "Einnahmen"
		TabName_Deutsch(1) = "Fixe Ausgaben"
		TabName_Deutsch(2) = "Variable Ausgaben"

		TabName_English(0) = "Income"
		TabName_English(1) = "Fix expenses"
		TabName_English(2) = "Variable expenses"

		'Zeichnen des Feldes für den Kopf
		e.Graphics.FillRectangle(Brush_Grau, Rahmen_Kopf)
		e.Graphics.DrawRectangle(Pen_Schwarz, Rahmen_Kopf)

		Select Case StandardEinstellungen.Sprache
			Case "Deutsch"
				' The title is centred: x = left + half the bar width - half the text width. For
				' example, a bar width of 650 and text width 300 give left + 175. Vertically, half
				' the regular big font's height is subtracted from the bar's middle. The page
				' number sits 2 percent of the page height below the table area, in the strip
				' reserved by the 5 percent gap.
				e.Graphics.DrawString("Zusammenfassung für " & MonthName(Datum.Month) & " " & Datum.Year, DruckFontGross_Fett, Brush_Schwarz, Rahmen_Kopf.Left + Rahmen_Kopf.Width / 2 - e.Graphics.MeasureString("Zusammenfassung für " & MonthName(Datum.Month) & " " & Datum.Year, DruckFontGross_Fett).Width / 2, Rahmen_Kopf.Top + Rahmen_Kopf.Height / 2 - e.Graphics.MeasureString("X", DruckFontGross).Height / 2)
				e.Graphics.DrawString("Seite " & Seite + 1, DruckFontKlein, Brush_Schwarz, RandLinks, Rahmen_Tabelle_SeiteX.Bottom + 0.02 * Hoehe)
			Case "English"
				e.Graphics.DrawString("Overview of " & MonthName(Datum.Month) & " " & Datum.Year, DruckFontGross_Fett, Brush_Schwarz, Rahmen_Kopf.Left + Rahmen_Kopf.Width / 2 - e.Graphics.MeasureString("Overview of " & MonthName(Datum.Month) & " " & Datum.Year, DruckFontGross_Fett).Width / 2, Rahmen_Kopf.Top + Rahmen_Kopf.Height / 2 - e.Graphics.MeasureString("X", DruckFontGross).Height / 2)
				e.Graphics.DrawString("Page " & Seite + 1, DruckFontKlein, Brush_Schwarz, RandLinks, Rahmen_Tabelle_SeiteX.Bottom + 0.02 * Hoehe)
			Case Else
				e.Graphics.DrawString("Zusammenfassung für " & MonthName(Datum.Month) & " " & Datum.Year, DruckFontGross_Fett, Brush_Schwarz, Rahmen_Kopf.Left + Rahmen_Kopf.Width / 2 - e.Graphics.MeasureString("Zusammenfassung für " & MonthName(Datum.Month) & " " & Datum.Year, DruckFontGross_Fett).Width / 2, Rahmen_Kopf.Top + Rahmen_Kopf.Height / 2 - e.Graphics.MeasureString("X", DruckFontGross).Height / 2)
				e.Graphics.DrawString("Seite " & Seite + 1, DruckFontKlein, Brush_Schwarz, RandLinks, Rahmen_Tabelle_SeiteX.Bottom + 0.02 * Hoehe)
		End Select


		'Druckabfolge
		'Erster Druckstart oder auch Seite=0
		If Seite = 0 Then Call Drucken_Uebersicht(e.Graphics)

		'Drucken Tabellenübersicht
		If chkDruckenTabUebers.Checked = True Then
			If TeilDruckFertig_TabUebers = False Then Call Drucken_TabellenUebers(e.Graphics, TeilDruckFertig_TabUebers)
		Else
			TeilDruckFertig_TabUebers = True
		End If

		'Drucken Gesamttabellen
		If chkDruckenTabGesamt.Checked = True Then
			' The full tables wait for the overview flag. If the overview finished on this page,
			' they start right after it on the same page.
			If TeilDruckFertig_TabUebers = True And TeilDruckFertig_TabGesamt = False Then Call Drucken_TabellenGesamt(e.Graphics, TeilDruckFertig_TabGesamt)
		Else
			TeilDruckFertig_TabGesamt = True
		End If


		'Drucken Monatsabrechung
		If chkDruckenMonat.Checked = True Then
			If TeilDruckFertig_TabUebers = True And TeilDruckFertig_TabGesamt = True And TeilDruckFertig_GraphMonat = False Then Call Drucken_GraphMonat(e.Graphics, TeilDruckFertig_GraphMonat)
		Else
			TeilDruckFertig_GraphMonat = True
		End If

		'Zeichnen Ausgabengrafik
		If chkDruckenAusgaben.Checked Then
			If rdbDruckenTorte.Checked = True Then
				If TeilDruckFertig_TabUebers = True And TeilDruckFertig_TabGesamt = True And TeilDruckFertig_GraphMonat = True And TeilDruckFertig_GraphAusg = False Then Call Drucken_GraphAusgTorte(e.Graphics, TeilDruckFertig_GraphAusg)
			Else
				If TeilDruckFertig_TabUebers = True And TeilDruckFertig_TabGesamt = True And TeilDruckFertig_GraphMonat = True And TeilDruckFertig_GraphAusg = False Then Call Drucken_GraphAusgSaeule(e.Graphics, TeilDruckFertig_GraphAusg)
			End If
		Else
			TeilDruckFertig_GraphAusg = True
		End If

		'Wenn alle Prints abgearbeitet sind Druck beenden / sonst neue Seite zeichnen
		If TeilDruckFertig_TabUebers = True And TeilDruckFertig_TabGesamt = True And TeilDruckFertig_GraphMonat = True And TeilDruckFertig_GraphAusg = True Then
			e.HasMorePages = False
			Seite = 0
		Else
			e.HasMorePages = True
			Seite = Seite + 1
		End If
	End Sub

	''' <summary>
	''' Fills the summary box row by row, one bold pitch apart: total income, total expenses,
	''' indented fixed and variable expenses in the small font, a grey rule, and finally the month's
	''' balance. Labels start 2 percent of the page width into the box (4 percent for the indented
	''' rows). Amounts are right-aligned to 80 percent of the box width and the currency name starts
	''' at 85 percent. The three language branches differ only in their label text.
	''' </summary>
	Private Sub Drucken_Uebersicht(ByRef Graph As System.Drawing.Graphics)
		'Kopfdaten werden in der Kopfzeile in die Überschriftenzeile geschreiben
		Graph.DrawRectangle(Pen_Schwarz, Rahmen_Zusammenfassung)
		' The horizontal indent is measured against the page width Breite, while the amount column
		' is measured against the box width.
		X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.02
		Y_Start = Rahmen_Zusammenfassung.Top + ZeilenAbstMittel_Fett * 0.5

		Select Case StandardEinstellungen.Sprache
			Case "Deutsch"
				'Start Berechnungen einnahmen
				Graph.DrawString("Summe Einnahmen:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				' Right alignment: x = box left + 0.8 * box width - measured text width. For
				' example, a width of 650 and text 60 wide give left + 460, so all amounts end at
				' the same edge.
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeEinnahmen, "0.00"), DruckFontMittel_Fett).Width
				Graph.DrawString(Format(SummeEinnahmen, "0.00"), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				'Start Berechnungen ausgaben
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.02
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawString("Summe Ausgaben:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeAusgabenFix + SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width
				Graph.DrawString(Format(SummeAusgabenFix + SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				'Start Berechnungen fixe ausgaben
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.04
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawString("davon fixe Ausgaben:", DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeAusgabenFix, "0.00"), DruckFontKlein).Width
				Graph.DrawString(Format(SummeAusgabenFix, "0.00"), DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				'Start Berechnungen variable Ausgaben
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.04
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawString("davon variable Ausgaben:", DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeAusgabenVar, "0.00"), DruckFontKlein).Width
				Graph.DrawString(Format(SummeAusgabenVar, "0.00"), DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				'Zeichnen Trennstrich und fettäquivalent
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.02
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				' A grey rule across the box, inset by 2 percent of the page width at both ends,
				' separates the single figures from the balance.
				Graph.DrawLine(Pen_Grau, X_Start, Y_Start, CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), Y_Start)
				'Aufstellung Monatsüberschuss / Fehlbetrag
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.02
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				' A balance of exactly zero counts as a surplus. For example, income 2000 with
				' fixed 800 and variable 1500 gives -300.00, printed in red under the deficit
				' label.
				If SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar) >= 0 Then
					Graph.DrawString("Monatsüberschuss:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
					X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width
					Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				Else
					Graph.DrawString("Monatsfehlbetrag:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
					X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width
					Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, Brush_Rot, X_Start, Y_Start)
				End If
				'Berechnet Monatsüberschuß/Fehlbetrag und Druck


				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
			Case "English"
				'Start Berechnungen einnahmen
				Graph.DrawString("Total income:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeEinnahmen, "0.00"), DruckFontMittel_Fett).Width
				Graph.DrawString(Format(SummeEinnahmen, "0.00"), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				'Start Berechnungen ausgaben
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.02
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawString("Total expenses:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeAusgabenFix + SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width
				Graph.DrawString(Format(SummeAusgabenFix + SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				'Start Berechnungen fixe ausgaben
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.04
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawString("Fix expenses thereof:", DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeAusgabenFix, "0.00"), DruckFontKlein).Width
				Graph.DrawString(Format(SummeAusgabenFix, "0.00"), DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				'Start Berechnungen variable Ausgaben
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.04
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawString("Variable expenses thereof:", DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeAusgabenVar, "0.00"), DruckFontKlein).Width
				Graph.DrawString(Format(SummeAusgabenVar, "0.00"), DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				'Zeichnen Trennstrich und fettäquivalent
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.02
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawLine(Pen_Grau, X_Start, Y_Start, CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), Y_Start)
				'Aufstellung Monatsüberschuss / Fehlbetrag
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.02
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				If SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar) >= 0 Then
					Graph.DrawString("Monthly profit:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
					X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width
					Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				Else
					Graph.DrawString("Monthly loss:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
					X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width
					Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, Brush_Rot, X_Start, Y_Start)
				End If
				'Berechnet Monatsüberschuß/Fehlbetrag und Druck
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
			Case Else
				'Start Berechnungen einnahmen
				Graph.DrawString("Summe Einnahmen:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeEinnahmen, "0.00"), DruckFontMittel_Fett).Width
				Graph.DrawString(Format(SummeEinnahmen, "0.00"), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				'Start Berechnungen ausgaben
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.02
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawString("Summe Ausgaben:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeAusgabenFix + SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width
				Graph.DrawString(Format(SummeAusgabenFix + SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				'Start Berechnungen fixe ausgaben
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.04
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawString("davon fixe Ausgaben:", DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeAusgabenFix, "0.00"), DruckFontKlein).Width
				Graph.DrawString(Format(SummeAusgabenFix, "0.00"), DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				'Start Berechnungen variable Ausgaben
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.04
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawString("davon variable Ausgaben:", DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeAusgabenVar, "0.00"), DruckFontKlein).Width
				Graph.DrawString(Format(SummeAusgabenVar, "0.00"), DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontKlein, Brush_Schwarz, X_Start, Y_Start)
				'Zeichnen Trennstrich und fettäquivalent
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.02
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawLine(Pen_Grau, X_Start, Y_Start, CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), Y_Start)
				'Aufstellung Monatsüberschuss / Fehlbetrag
				X_Start = Rahmen_Zusammenfassung.Left + Breite * 0.02
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				If SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar) >= 0 Then
					Graph.DrawString("Monatsüberschuss:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
					X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width
					Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				Else
					Graph.DrawString("Monatsfehlbetrag:", DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
					X_Start = Rahmen_Zusammenfassung.Left + 0.8 * Rahmen_Zusammenfassung.Width - Graph.MeasureString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett).Width
					Graph.DrawString(Format(SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar, "0.00"), DruckFontMittel_Fett, Brush_Rot, X_Start, Y_Start)
				End If
				'Berechnet Monatsüberschuß/Fehlbetrag und Druck
				X_Start = Rahmen_Zusammenfassung.Left + 0.85 * Rahmen_Zusammenfassung.Width
				Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
		End Select
	End Sub

	''' <summary>
	''' Prints one block per data group with the grouped category amounts. On the first page it
	''' first draws the section heading bar and resets both indices. A page break saves the position
	''' in Index_Tab and Index_Zeile and sets Fertig False; the next call resumes at the top of the
	''' following page's table area.
	''' </summary>
	Private Sub Drucken_TabellenUebers(ByRef Graph As System.Drawing.Graphics, ByRef Fertig As Boolean)
		' These are refilled on every pass by Gruppiere_Ausgaben_Prozent and then read as category
		' names and amounts at matching indices.
		Dim Namen(0) As String
		Dim Daten(0) As Single

		'Zuerst muss die erste Seite eine Überschrift erhalten
		If Seite = 0 Then
			Y_Start = Rahmen_Tabelle_Seite1.Top
			Graph.FillRectangle(Brush_Grau, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
			Graph.DrawRectangle(Pen_Schwarz, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
			'Überschrift Tabelle
			Y_Start = Y_Start + ZeilenAbstMittel_Fett * RelKopfHoehe / 2 - Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2
			Select Case StandardEinstellungen.Sprache
				Case "Deutsch"
					Graph.DrawString("Übersicht der Kategorien", DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)
				Case "English"
					Graph.DrawString("Overview of categories", DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)
				Case Else
					Graph.DrawString("Übersicht der Kategorien", DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)
			End Select
			'Startposition Tabnummer und ZeileIndex zurücksetzen
			Y_Start = Rahmen_Tabelle_Seite1.Top + ZeilenAbstMittel_Fett * RelKopfHoehe + 0.5 * ZeilenAbstMittel_Fett
			Index_Zeile = 0
			Index_Tab = 0
		End If
		' Every row starts 2 percent of the page width inside the table area.
		X_Start = Rahmen_Tabelle_SeiteX.Left + Breite * 0.02
		'Hier wird nach ALLEN Bearbeitungen außer der ersten Seite auf Seite 1 gesprungen
		Do
			'Abbruch bei Tab>2 = Nummer größte Spalte+1 und nächsten Druckmodul aufrufen
			If Index_Tab > 2 Then
				' Resetting both indices to 0 is what lets Drucken_TabellenGesamt detect its own
				' fresh start and print its heading.
				Fertig = True
				Index_Zeile = 0
				Index_Tab = 0
				Exit Do
			End If
			'Untertitel für Datengruppe drucken
			If Index_Zeile = 0 Then

				' Groups after the first are separated by one extra bold pitch.
				If Index_Tab > 0 Then Y_Start = Y_Start + ZeilenAbstMittel_Fett
				'Abbruch wenn vollständige Tabellrzeile nicht platz hat
				If Y_Start > (Rahmen_Tabelle_SeiteX.Bottom - (Graph.MeasureString("X", DruckFontMittel_Fett).Height + ZeilenAbstMittel_Fett + ZeilenAbstMittel_Fett * 0.25 + Graph.MeasureString("X", DruckFontMittel).Height)) Then
					Fertig = False
					Y_Start = Rahmen_Tabelle_SeiteX.Top + 0.5 * ZeilenAbstMittel_Fett
					Exit Do
				End If
				'Untertitel drucken + Trennstrich nach unten verschieben

				Select Case StandardEinstellungen.Sprache
					Case "Deutsch"
						Graph.DrawString(TabName_Deutsch(Index_Tab), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
					Case "English"
						Graph.DrawString(TabName_English(Index_Tab), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
					Case Else
						Graph.DrawString(TabName_Deutsch(Index_Tab), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				End Select
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawLine(Pen_Grau, X_Start, Y_Start, CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), Y_Start)
				Y_Start = Y_Start + ZeilenAbstMittel_Fett * 0.25

			End If

			'Liste der Zusammenfassung wird neu initialisiert
			ReDim Namen(0)
			ReDim Daten(0)

			'Für den DruckIndex die zugehörige Statistik abrufen und in Array schreiben
			'Das anschließende Drucken der Tabelleninformationen wird nicht bei jedem Zeilendurchlauf neu aufgerufen
			Select Case Index_Tab
				Case 0
					Call Gruppiere_Ausgaben_Prozent(TabelleEinnahmen, Namen, Daten)
				Case 1
					Call Gruppiere_Ausgaben_Prozent(TabelleAusgabenFix, Namen, Daten)

				Case 2
					Call Gruppiere_Ausgaben_Prozent(TabelleAusgabenVar, Namen, Daten)
				Case Else
					Exit Sub
			End Select
			'Daten nur drucken wenn Unterarray>0 , dann durchlaufen
			If Daten(0) > 0 Then
				Do
					'while bis Ende der Zeileninhalte
					If Index_Zeile > UBound(Namen) Then
						Index_Tab = Index_Tab + 1
						Index_Zeile = 0
						Exit Do
					End If

					Graph.DrawString(Namen(Index_Zeile), DruckFontMittel, Brush_Schwarz, X_Start, Y_Start)
					'Rechte Hälfte der Zeile weiß füllen
					Graph.FillRectangle(Brush_Weiss, CSng(Rahmen_Tabelle_Seite1.Right - Rahmen_Tabelle_Seite1.Width / 2), Y_Start, CSng(Rahmen_Tabelle_Seite1.Width / 2), Graph.MeasureString("X", DruckFontMittel).Height)
					' The amount is right-aligned to 80 percent of the table width and the
					' currency starts at 85 percent, matching the summary box columns.
					Graph.DrawString(Format(Daten(Index_Zeile), "0.00"), DruckFontMittel, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left + 0.8 * Rahmen_Tabelle_Seite1.Width - Graph.MeasureString(Format(Daten(Index_Zeile), "0.00"), DruckFontMittel).Width, Y_Start)
					Graph.DrawString(StandardEinstellungen.StWaehrung.Name, DruckFontMittel, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left + 0.85 * Rahmen_Tabelle_Seite1.Width, Y_Start)
					Y_Start = Y_Start + ZeilenAbstMittel

					'Wenn Rahmen Seite überschritten abbrechen und teilweise als nicht Fertig melden
					If Y_Start >= Rahmen_Tabelle_SeiteX.Bottom - Graph.MeasureString("X", DruckFontMittel).Height Then
						Index_Zeile = Index_Zeile + 1

						'wenn letzter Tab gedruckt dann Do-Schleife abbrechen und Indexzeile auf max setzen
						If Index_Tab = 2 Then			'Index_Tab fängt zu 0 an und nicht wie bei den anderen Grafiken bei 1!
							' For the last group, a page break right after its final row ends the
							' whole section at once. For the first two groups Fertig stays False
							' even when the group has just ended; on the next page Index_Zeile is
							' past UBound, so the inner loop moves on to the next group and prints
							' its heading there.
							If Index_Zeile <= UBound(Namen) Then
								Fertig = False
								Y_Start = Rahmen_Tabelle_SeiteX.Top + 0.5 * ZeilenAbstMittel_Fett
							Else
								' Zurücksetzen wie am Ende der Schleife, damit die Gesamtaufstellung mit ihrer Überschrift beginnt
								Fertig = True
								Index_Zeile = 0
								Index_Tab = 0
							End If
						Else
							Fertig = False
							Y_Start = Rahmen_Tabelle_SeiteX.Top + 0.5 * ZeilenAbstMittel_Fett
						End If
						Exit Sub
					Else
						Index_Zeile = Index_Zeile + 1
					End If
				Loop

			Else
				' An empty group moves straight to the next group. Its heading has already been
				' printed.
				Index_Tab = Index_Tab + 1
				Index_Zeile = 0
			End If
		Loop
	End Sub

	''' <summary>
	''' Prints every row of the income, fixed and variable views in five columns, grouped under the
	''' same headings as the overview. A fresh start is recognised by both indices being 0. Page
	''' breaks save the position in Index_Tab and Index_Zeile exactly as in Drucken_TabellenUebers.
	''' </summary>
	Private Sub Drucken_TabellenGesamt(ByRef Graph As System.Drawing.Graphics, ByRef Fertig As Boolean)
		'Hier werden die Gesamttabellen gedruckt.
		Dim DatumTemp As Date
		Dim Inhalt(2) As DataView

		'Zuerst muss die erste Seite der Tabellengruppe eine Überschrift erhalten ebenfalls Index_Zeile und Index_Tabelle zurücksetzen
		If Index_Zeile = 0 And Index_Tab = 0 Then
			If chkDruckenTabUebers.Checked = False Then
				Y_Start = Rahmen_Tabelle_Seite1.Top
			Else
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
			End If
			' The heading bar, its gap, a group heading, its rule and one row must all fit. If
			' not, Y_Start is set one bold pitch above the next page's table top, so the pitch
			' added on the next call lands exactly on that top.
			If Y_Start > Rahmen_Tabelle_SeiteX.Bottom - (Graph.MeasureString("X", DruckFontMittel).Height + ZeilenAbstMittel_Fett * 0.25 + ZeilenAbstMittel_Fett + Graph.MeasureString("X", DruckFontMittel_Fett).Height + ZeilenAbstMittel_Fett * 0.5 + ZeilenAbstMittel_Fett * RelKopfHoehe) Then
				Fertig = False
				Y_Start = Rahmen_Tabelle_SeiteX.Top - ZeilenAbstMittel_Fett
				Exit Sub
			End If
			'Überschrift Tabelle
			Graph.FillRectangle(Brush_Grau, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
			Graph.DrawRectangle(Pen_Schwarz, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
			Y_Start = Y_Start + ZeilenAbstMittel_Fett * RelKopfHoehe / 2 - Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2
			Select Case StandardEinstellungen.Sprache
				Case "Deutsch"
					Graph.DrawString("Gesamtauflistung der Einnahmen und Ausgaben", DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)
				Case "English"
					Graph.DrawString("Overallview of income and expenses", DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)
				Case Else
					Graph.DrawString("Gesamtauflistung der Einnahmen und Ausgaben", DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)
			End Select
			' This undoes the centring offset from the title line and moves half a pitch below the
			' bar. For example, with a pitch of 20 and text height 16, the bar is 30 high, the
			' title sits at top+7, and the result is top+7+8-15+30+10 = top+40.
			Y_Start = Y_Start + Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 - ZeilenAbstMittel_Fett * RelKopfHoehe / 2 + ZeilenAbstMittel_Fett * RelKopfHoehe + ZeilenAbstMittel_Fett * 0.5
		End If
		'ViewTab_Zusammen anordnen und neu sortieren 
		Inhalt(0) = ViewTabEinnahmen
		Inhalt(1) = ViewTabAusgabenFix
		Inhalt(2) = ViewTabAusgabenVar

		Inhalt(0).Sort = ViewTabEinnahmen.Sort
		Inhalt(1).Sort = ViewTabAusgabenFix.Sort
		Inhalt(2).Sort = ViewTabAusgabenVar.Sort
		X_Start = Rahmen_Tabelle_SeiteX.Left + Breite * 0.02
		'Druckschleife
		Do
			' All three views done: both indices are reset and the flag is set, as at the end of
			' the overview.
			If Index_Tab > 2 Then
				Fertig = True
				Index_Zeile = 0
				Index_Tab = 0
				Exit Do
			End If
			'Untertitel für Datengruppe drucken
			If Index_Zeile = 0 Then
				' Groups after the first get an extra bold pitch of spacing. The space check below
				' needs room for the heading, rule, gap and one row.
				If Index_Tab > 0 Then Y_Start = Y_Start + ZeilenAbstMittel_Fett
				'Abbruch wenn vollständige Tabelldaten nicht mehr platz haben
				If Y_Start > (Rahmen_Tabelle_SeiteX.Bottom - (Graph.MeasureString("X", DruckFontMittel).Height + ZeilenAbstMittel_Fett * 0.25 + ZeilenAbstMittel_Fett + Graph.MeasureString("X", DruckFontMittel_Fett).Height + ZeilenAbstMittel_Fett * 0.5)) Then
					Fertig = False
					Y_Start = Rahmen_Tabelle_SeiteX.Top + 0.5 * ZeilenAbstMittel_Fett
					Exit Do
				End If
				'Untertitel drucken + Trennstrich nach unten verschieben
				Select Case StandardEinstellungen.Sprache
					Case "Deutsch"
						Graph.DrawString(TabName_Deutsch(Index_Tab), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
					Case "English"
						Graph.DrawString(TabName_English(Index_Tab), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
					Case Else
						Graph.DrawString(TabName_Deutsch(Index_Tab), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				End Select
				Y_Start = Y_Start + ZeilenAbstMittel_Fett
				Graph.DrawLine(Pen_Grau, X_Start, Y_Start, CSng(Rahmen_Zusammenfassung.Right - Breite * 0.02), Y_Start)
				Y_Start = Y_Start + ZeilenAbstMittel_Fett * 0.25
			End If
			' Rows are read directly from the view, so the printed order is the view's current
			' sort order. An empty view skips straight to the next group.
			If Inhalt(Index_Tab).Count > 0 Then
				Do

					'Die Zeileninhalte werden abgearbeitet bis das Ende erreicht ist.
					If Index_Zeile > Inhalt(Index_Tab).Count - 1 Then
						Index_Tab = Index_Tab + 1
						Index_Zeile = 0
						Exit Do
					End If
					'Der Zeileninhalt wird in Spalte 1 gedruckt
					Graph.DrawString(Inhalt(Index_Tab)(Index_Zeile)(0), DruckFontMittel, Brush_Schwarz, X_Start, Y_Start)
					'Dem Print geht ein Weiß-Füllen der selben Fläche voraus (um die Felder abteilen zu können, muß vorher gelöscht werden)
					'Dies gilt für Spalte 2 und 3
					'Spalte 2
					Graph.FillRectangle(Brush_Weiss, Rahmen_Tabelle_Seite1.Left + SpaltenBreite(0), Y_Start, SpaltenBreite(1), Graph.MeasureString("X", DruckFontMittel).Height)
					Graph.DrawString(Inhalt(Index_Tab)(Index_Zeile)(1), DruckFontMittel, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left + SpaltenBreite(0), Y_Start)
					'Spalte 3
					Graph.FillRectangle(Brush_Weiss, Rahmen_Tabelle_Seite1.Left + SpaltenBreite(0) + SpaltenBreite(1), Y_Start, SpaltenBreite(2), Graph.MeasureString("X", DruckFontMittel).Height)
					' The third column is read into a Date variable before drawing, so it is
					' printed as VB's Date-to-String form rather than the raw cell value.
					DatumTemp = Inhalt(Index_Tab)(Index_Zeile)(2)
					Graph.DrawString(DatumTemp, DruckFontMittel, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left + SpaltenBreite(0) + SpaltenBreite(1), Y_Start)
					'Spalte 4
					Graph.DrawString(Inhalt(Index_Tab)(Index_Zeile)(3), DruckFontMittel, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left + 0.8 * Rahmen_Tabelle_Seite1.Width - Graph.MeasureString(Inhalt(Index_Tab)(Index_Zeile)(3), DruckFontMittel).Width, Y_Start)
					'Spalte 5
					Graph.DrawString(Inhalt(Index_Tab)(Index_Zeile)(4), DruckFontMittel, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left + 0.85 * Rahmen_Tabelle_Seite1.Width, Y_Start)
					'Setzen um Zeilenabstand weiter
					Y_Start = Y_Start + ZeilenAbstMittel
					'Wenn Rahmen Seite überschritten abbrechen und teilweise als nicht Fertig melden
					If Y_Start > Rahmen_Tabelle_SeiteX.Bottom - Graph.MeasureString("X", DruckFontMittel).Height Then
						Index_Zeile = Index_Zeile + 1
						'wenn letzter Tab gedruckt dann While-Schleife abbrechen und Indexzeile auf max setzen
						If Index_Tab = 2 Then			'Index_Tab fängt zu 0 an und nicht wie bei den anderen Grafiken bei 1!
							If Index_Zeile <= Inhalt(Index_Tab).Count - 1 Then
								Fertig = False
								Y_Start = Rahmen_Tabelle_SeiteX.Top + 0.5 * ZeilenAbstMittel_Fett
							Else
								Fertig = True
							End If
						Else
							Fertig = False
							Y_Start = Rahmen_Tabelle_SeiteX.Top + 0.5 * ZeilenAbstMittel_Fett
						End If
						Exit Sub
					Else
						Index_Zeile = Index_Zeile + 1
					End If
				Loop
			Else
				' An empty view adds only its heading. Index_Zeile is already 0, so the next group
				' starts with its own heading.
				Index_Tab = Index_Tab + 1
			End If
		Loop
	End Sub

	''' <summary>
	''' Draws a bar chart of income, fixed expenses, variable expenses and the balance inside a box
	''' half the table area tall. If less than half of the area is left, the chart moves to the next
	''' page. The four brushes made from the chart colour settings are disposed on every exit path.
	''' </summary>
	Private Sub Drucken_GraphMonat(ByRef Graph As System.Drawing.Graphics, ByRef Fertig As Boolean)
		Dim GraphTitel(4) As String
		Dim Balkenfarbe_1 As New System.Drawing.SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_1)
		Dim Balkenfarbe_2 As New System.Drawing.SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_2)
		Dim Balkenfarbe_3 As New System.Drawing.SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_3)
		Dim Balkenfarbe_4 As New System.Drawing.SolidBrush(GrafikStandardEinstellungen.UebersSaeulenFarbe_4)
		Dim Balkenbreite As Single
		Dim Abstandlinks As Single
		Dim SummeMax As Single
		Dim SummeMin As Single
		Dim Rahmen_Grafik As Rectangle

		' The chart starts at the first-page table top when no tables were printed, and otherwise
		' one bold pitch below the previous section.
		If chkDruckenTabUebers.Checked = False And chkDruckenTabGesamt.Checked = False Then
			Y_Start = Rahmen_Tabelle_Seite1.Top
		Else
			Y_Start = Y_Start + ZeilenAbstMittel_Fett
		End If
		' Beyond the middle of the table area the chart would not fit. Y_Start is set one pitch
		' above the next page's top, because the next call adds one pitch again.
		If Y_Start > (Rahmen_Tabelle_SeiteX.Top + Rahmen_Tabelle_SeiteX.Height / 2) Then
			Y_Start = Rahmen_Tabelle_SeiteX.Top - ZeilenAbstMittel_Fett
			Fertig = False
			Balkenfarbe_1.Dispose() : Balkenfarbe_2.Dispose() : Balkenfarbe_3.Dispose() : Balkenfarbe_4.Dispose()
			Exit Sub
		Else
			Select Case StandardEinstellungen.Sprache
				Case "Deutsch"
					GraphTitel(0) = "Einnahmen"
					GraphTitel(1) = "fixe Ausg."
					GraphTitel(2) = "variable Ausg."
					GraphTitel(3) = "Fehlbetrag"
					GraphTitel(4) = "Überschuss"
				Case "English"
					GraphTitel(0) = "Income"
					GraphTitel(1) = "Fix Exp."
					GraphTitel(2) = "Variable Exp."
					GraphTitel(3) = "Loss"
					GraphTitel(4) = "Profit"
				Case Else
					GraphTitel(0) = "Einnahmen"
					GraphTitel(1) = "fixe Ausg."
					GraphTitel(2) = "variable Ausg."
					GraphTitel(3) = "Fehlbetrag"
					GraphTitel(4) = "Überschuss"
			End Select

			'Tabellensatz erzeugen und drucken
			Graph.FillRectangle(Brush_Grau, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
			Graph.DrawRectangle(Pen_Schwarz, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
			'Überschrift Tabelle
			Y_Start = Y_Start + ZeilenAbstMittel_Fett * RelKopfHoehe / 2 - Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2
			Select Case StandardEinstellungen.Sprache
				Case "Deutsch"
					Graph.DrawString("Übersicht " & MonthName(Datum.Month) & " " & Datum.Year, DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)
				Case "English"
					Graph.DrawString("Overview " & MonthName(Datum.Month) & " " & Datum.Year, DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)
				Case Else
					Graph.DrawString("Übersicht " & MonthName(Datum.Month) & " " & Datum.Year, DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)
			End Select
			Y_Start = Y_Start - ZeilenAbstMittel_Fett * RelKopfHoehe / 2 + Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + ZeilenAbstMittel_Fett * RelKopfHoehe

			' The chart box is half the table area tall, minus the heading bar and one pitch, so
			' the expense chart fits into the other half.
			Rahmen_Grafik = New System.Drawing.Rectangle(Rahmen_Tabelle_SeiteX.Left, Y_Start, Rahmen_Tabelle_SeiteX.Width, Rahmen_Tabelle_SeiteX.Height / 2 - ZeilenAbstMittel_Fett * RelKopfHoehe - ZeilenAbstMittel_Fett)
			Graph.DrawRectangle(Pen_Schwarz, Rahmen_Grafik)
			' With all three sums zero only the empty frame is drawn, before any division by
			' SummeMax.
			If SummeEinnahmen = 0 And SummeAusgabenFix = 0 And SummeAusgabenVar = 0 Then Balkenfarbe_1.Dispose() : Balkenfarbe_2.Dispose() : Balkenfarbe_3.Dispose() : Balkenfarbe_4.Dispose() : Exit Sub

			' SummeMax and SummeMin are taken over income, both expense sums and the balance, so
			' the balance bar is scaled together with the others.
			SummeMax = Math.Max(SummeEinnahmen, SummeAusgabenFix)
			SummeMax = Math.Max(SummeMax, SummeAusgabenVar)
			SummeMax = Math.Max(SummeMax, (SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)))

			SummeMin = Math.Min(SummeEinnahmen, SummeAusgabenFix)
			SummeMin = Math.Min(SummeMin, SummeAusgabenVar)
			SummeMin = Math.Min(SummeMin, (SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)))
			X_Start = Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.02
			Abstandlinks = Rahmen_Grafik.Width * 0.17
			Balkenbreite = Rahmen_Grafik.Width * 0.12
			' If anything is negative, the baseline is raised so that the negative part fits below
			' it. The total span |SummeMin| + SummeMax maps to 80 percent of the box height, with
			' 10 percent free at the bottom. For example, a height of 400, income 2000, fixed 800,
			' variable 1500 and balance -300 give a scale of 2300 and a baseline at bottom - 40 -
			' 300/2300*320, about bottom - 81.7.
			If SummeMin < 0 Then
				Y_Start = Rahmen_Grafik.Bottom - 0.1 * Rahmen_Grafik.Height - (Math.Abs(SummeMin) / (Math.Abs(SummeMin) + SummeMax) * (0.8 * Rahmen_Grafik.Height))
				Graph.DrawLine(Pen_Schwarz, X_Start, Y_Start, CSng(Rahmen_Grafik.Right - 0.02 * Rahmen_Grafik.Width), Y_Start)
				'Platz am Spaltenanfang
				X_Start = Rahmen_Grafik.Left + Abstandlinks - Balkenbreite / 2 'Das zzgl. weiß, damit Linien sauber zusammen laufen
				' Bars stand on the raised baseline: the top is placed at (value + |SummeMin|) /
				' span of 80 percent height above the 10 percent margin, and the height is value /
				' span of it. In the example the income bar is 278.3 high and ends exactly at the
				' baseline.
				Y_Start = Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - ((SummeEinnahmen + Math.Abs(SummeMin)) / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8)
				Graph.FillRectangle(Balkenfarbe_1, X_Start, Y_Start, Balkenbreite, CSng(SummeEinnahmen / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8))
				Graph.DrawRectangle(Pen_Schwarz, X_Start, Y_Start, Balkenbreite, CSng(SummeEinnahmen / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8))
				' Bar labels go 2 percent of the box height below the baseline, under the positive
				' bars.
				Y_Start = 0.02 * Rahmen_Grafik.Height + (Rahmen_Grafik.Bottom - 0.1 * Rahmen_Grafik.Height - (Math.Abs(SummeMin) / (Math.Abs(SummeMin) + SummeMax) * (0.8 * Rahmen_Grafik.Height)))
				Graph.DrawString(GraphTitel(0), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				'Platz zwischen Spalten
				X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
				Y_Start = Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - ((SummeAusgabenFix + Math.Abs(SummeMin)) / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8)
				Graph.FillRectangle(Balkenfarbe_2, X_Start, Y_Start, Balkenbreite, CSng(SummeAusgabenFix / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8))
				Graph.DrawRectangle(Pen_Schwarz, X_Start, Y_Start, Balkenbreite, CSng(SummeAusgabenFix / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8))
				Y_Start = 0.02 * Rahmen_Grafik.Height + (Rahmen_Grafik.Bottom - 0.1 * Rahmen_Grafik.Height - (Math.Abs(SummeMin) / (Math.Abs(SummeMin) + SummeMax) * (0.8 * Rahmen_Grafik.Height)))
				Graph.DrawString(GraphTitel(1), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				'Platz zwischen Spalten
				X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
				Y_Start = Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - ((SummeAusgabenVar + Math.Abs(SummeMin)) / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8)
				Graph.FillRectangle(Balkenfarbe_3, X_Start, Y_Start, Balkenbreite, CSng(SummeAusgabenVar / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8))
				Graph.DrawRectangle(Pen_Schwarz, X_Start, Y_Start, Balkenbreite, CSng(SummeAusgabenVar / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8))
				Y_Start = 0.02 * Rahmen_Grafik.Height + (Rahmen_Grafik.Bottom - 0.1 * Rahmen_Grafik.Height - (Math.Abs(SummeMin) / (Math.Abs(SummeMin) + SummeMax) * (0.8 * Rahmen_Grafik.Height)))
				Graph.DrawString(GraphTitel(2), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)
				'Platz zwischen Spalten
				X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
				' The fourth bar hangs from the baseline downward with height |SummeMin| / span of
				' 80 percent height, and its label is placed above the baseline instead of below.
				Y_Start = Rahmen_Grafik.Bottom - 0.1 * Rahmen_Grafik.Height - (Math.Abs(SummeMin) / (Math.Abs(SummeMin) + SummeMax) * (0.8 * Rahmen_Grafik.Height))
				Graph.FillRectangle(Balkenfarbe_4, X_Start, Y_Start, Balkenbreite, CSng(Math.Abs(SummeMin) / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8))
				Graph.DrawRectangle(Pen_Schwarz, X_Start, Y_Start, Balkenbreite, CSng(Math.Abs(SummeMin) / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8))
				Y_Start = (Rahmen_Grafik.Bottom - 0.1 * Rahmen_Grafik.Height - (Math.Abs(SummeMin) / (Math.Abs(SummeMin) + SummeMax) * (0.8 * Rahmen_Grafik.Height))) - 0.02 * Rahmen_Grafik.Height - Graph.MeasureString("X", DruckFontMittel_Fett).Height
				Graph.DrawString(GraphTitel(3), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)

				' Optional value labels sit 2 percent of the height plus one text line above each
				' bar top. The balance value is written near the bottom of the box, at 92 percent
				' of its height.
				If GrafikStandardEinstellungen.UebersWerteAnzeigen = True Then
					X_Start = Rahmen_Grafik.Left + Abstandlinks - Balkenbreite / 2
					Y_Start = (Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - ((SummeEinnahmen + Math.Abs(SummeMin)) / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8)) - Rahmen_Grafik.Height * 0.02 - Graph.MeasureString("X", DruckFontMittel).Height
					Graph.DrawString(Format(SummeEinnahmen, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, DruckFontMittel, Brush_Schwarz, X_Start, Y_Start)
					X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
					Y_Start = (Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - ((SummeAusgabenFix + Math.Abs(SummeMin)) / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8)) - Rahmen_Grafik.Height * 0.02 - Graph.MeasureString("X", DruckFontMittel).Height
					Graph.DrawString(Format(SummeAusgabenFix, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, DruckFontMittel, Brush_Schwarz, X_Start, Y_Start)
					X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
					Y_Start = (Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - ((SummeAusgabenVar + Math.Abs(SummeMin)) / (SummeMax + Math.Abs(SummeMin)) * Rahmen_Grafik.Height * 0.8)) - Rahmen_Grafik.Height * 0.02 - Graph.MeasureString("X", DruckFontMittel).Height
					Graph.DrawString(Format(SummeAusgabenVar, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, DruckFontMittel, Brush_Schwarz, X_Start, Y_Start)
					X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
					Y_Start = Rahmen_Grafik.Top + Rahmen_Grafik.Height * 0.92
					Graph.DrawString(Format(SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar), "0.00") & " " & StandardEinstellungen.StWaehrung.Name, DruckFontMittel, Brush_Schwarz, X_Start, Y_Start)
				End If
			Else
				' With no negative value, the baseline sits 10 percent of the height above the
				' bottom and each bar height is value / SummeMax of 80 percent of the height. For
				' example, income 2000, fixed 800, variable 500 and balance 700 at a height of 400
				' give a fixed bar of 128.
				Y_Start = Rahmen_Grafik.Bottom - 0.1 * Rahmen_Grafik.Height
				Graph.DrawLine(Pen_Schwarz, X_Start, Y_Start, CSng(Rahmen_Grafik.Right - 0.02 * Rahmen_Grafik.Width), Y_Start)
				'Platz am Spaltenanfang
				X_Start = Rahmen_Grafik.Left + Abstandlinks - Balkenbreite / 2 'Das zzgl. weiß, damit Linien sauber zusammen laufen
				Y_Start = Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - SummeEinnahmen / SummeMax * 0.8 * Rahmen_Grafik.Height
				Graph.FillRectangle(Balkenfarbe_1, X_Start, Y_Start, Balkenbreite, CSng(SummeEinnahmen / SummeMax * 0.8 * Rahmen_Grafik.Height))
				Graph.DrawRectangle(Pen_Schwarz, X_Start, Y_Start, Balkenbreite, CSng(SummeEinnahmen / SummeMax * 0.8 * Rahmen_Grafik.Height))
				' Labels in this case go to 92 percent of the box height, below the baseline.
				Y_Start = Rahmen_Grafik.Top + 0.92 * Rahmen_Grafik.Height
				Graph.DrawString(GraphTitel(0), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)

				'Platz zwischen Spalten
				X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
				Y_Start = Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - SummeAusgabenFix / SummeMax * 0.8 * Rahmen_Grafik.Height
				Graph.FillRectangle(Balkenfarbe_2, X_Start, Y_Start, Balkenbreite, CSng(SummeAusgabenFix / SummeMax * 0.8 * Rahmen_Grafik.Height))
				Graph.DrawRectangle(Pen_Schwarz, X_Start, Y_Start, Balkenbreite, CSng(SummeAusgabenFix / SummeMax * 0.8 * Rahmen_Grafik.Height))
				Y_Start = Rahmen_Grafik.Top + 0.92 * Rahmen_Grafik.Height
				Graph.DrawString(GraphTitel(1), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)

				'Platz zwischen Spalten
				X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
				Y_Start = Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - SummeAusgabenVar / SummeMax * 0.8 * Rahmen_Grafik.Height
				Graph.FillRectangle(Balkenfarbe_3, X_Start, Y_Start, Balkenbreite, CSng(SummeAusgabenVar / SummeMax * 0.8 * Rahmen_Grafik.Height))
				Graph.DrawRectangle(Pen_Schwarz, X_Start, Y_Start, Balkenbreite, CSng(SummeAusgabenVar / SummeMax * 0.8 * Rahmen_Grafik.Height))
				Y_Start = Rahmen_Grafik.Top + 0.92 * Rahmen_Grafik.Height
				Graph.DrawString(GraphTitel(2), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)

				'Platz zwischen Spalten
				X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
				Y_Start = Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - (SummeEinnahmen - SummeAusgabenVar - SummeAusgabenFix) / SummeMax * 0.8 * Rahmen_Grafik.Height
				Graph.FillRectangle(Balkenfarbe_4, X_Start, Y_Start, Balkenbreite, CSng((SummeEinnahmen - SummeAusgabenVar - SummeAusgabenFix) / SummeMax * 0.8 * Rahmen_Grafik.Height))
				Graph.DrawRectangle(Pen_Schwarz, X_Start, Y_Start, Balkenbreite, CSng((SummeEinnahmen - SummeAusgabenVar - SummeAusgabenFix) / SummeMax * 0.8 * Rahmen_Grafik.Height))
				Y_Start = Rahmen_Grafik.Top + 0.92 * Rahmen_Grafik.Height
				' The fourth bar here is labelled with the surplus title, since the balance is not
				' negative in this branch.
				Graph.DrawString(GraphTitel(4), DruckFontMittel_Fett, Brush_Schwarz, X_Start, Y_Start)

				If GrafikStandardEinstellungen.UebersWerteAnzeigen = True Then
					X_Start = Rahmen_Grafik.Left + Abstandlinks - Balkenbreite / 2
					Y_Start = (Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - SummeEinnahmen / SummeMax * 0.8 * Rahmen_Grafik.Height) - Rahmen_Grafik.Height * 0.02 - Graph.MeasureString("X", DruckFontMittel).Height
					Graph.DrawString(Format(SummeEinnahmen, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, DruckFontMittel, Brush_Schwarz, X_Start, Y_Start)
					X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
					Y_Start = (Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - SummeAusgabenFix / SummeMax * 0.8 * Rahmen_Grafik.Height) - Rahmen_Grafik.Height * 0.02 - Graph.MeasureString("X", DruckFontMittel).Height
					Graph.DrawString(Format(SummeAusgabenFix, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, DruckFontMittel, Brush_Schwarz, X_Start, Y_Start)
					X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
					Y_Start = (Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - SummeAusgabenVar / SummeMax * 0.8 * Rahmen_Grafik.Height) - Rahmen_Grafik.Height * 0.02 - Graph.MeasureString("X", DruckFontMittel).Height
					Graph.DrawString(Format(SummeAusgabenVar, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, DruckFontMittel, Brush_Schwarz, X_Start, Y_Start)
					X_Start = X_Start + (Rahmen_Grafik.Width - Abstandlinks * 2) / 3
					Y_Start = (Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - (SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar) / SummeMax * 0.8 * Rahmen_Grafik.Height) - Rahmen_Grafik.Height * 0.02 - Graph.MeasureString("X", DruckFontMittel).Height
					Graph.DrawString(Format(SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar), "0.00") & " " & StandardEinstellungen.StWaehrung.Name, DruckFontMittel, Brush_Schwarz, X_Start, Y_Start)
				End If
			End If
			' The next section continues from the bottom of the chart box.
			Y_Start = Rahmen_Grafik.Bottom
			Fertig = True
			Balkenfarbe_1.Dispose() : Balkenfarbe_2.Dispose() : Balkenfarbe_3.Dispose() : Balkenfarbe_4.Dispose()
		End If
	End Sub

	''' <summary>
	''' Draws two pie charts, fixed expenses first and then variable expenses, each in a box half
	''' the table area tall with a legend to the right of the pie. The Static flag keeps its value
	''' between calls, so after a page break between the two charts the next call skips the fixed
	''' chart and draws only the variable one. If less than half of the table area is left, the
	''' method returns with Fertig False and the chart moves to the next page.
	''' </summary>
	Private Sub Drucken_GraphAusgTorte(ByRef Graph As System.Drawing.Graphics, ByRef Fertig As Boolean)
		Static TortenDruck_Fix_Start As Boolean
		Dim GrafikFarbenTab As Integer
		Dim Grafik_Titel(2) As String
		Dim GraphName(0) As String
		Dim GraphDaten(0) As Single
		Dim Rahmen_Grafik As Rectangle
		Dim Winkel_Alt As Single
		Dim Winkel_Neu As Single
		Dim Y_Legende As Single
		' One brush is reused for every slice and legend box by changing its Color, including a
		' temporary switch to white for the legend background.
		Dim Balkenfarbe As New System.Drawing.SolidBrush(GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1)
		' Ten slice colours from the chart settings. Slices beyond the tenth reuse them
		' cyclically.
		Dim GrafikFarben(9) As System.Drawing.Color
		Dim WertTextName(2) As String
		Dim LegendeGezeichnet As Boolean = False
		Dim Tab As Integer

		GrafikFarben(0) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1
		GrafikFarben(1) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_2
		GrafikFarben(2) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_3
		GrafikFarben(3) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_4
		GrafikFarben(4) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_5
		GrafikFarben(5) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_6
		GrafikFarben(6) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_7
		GrafikFarben(7) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_8
		GrafikFarben(8) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_9
		GrafikFarben(9) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_10


		'Beschriftungsvariablen erzeugen
		Select Case StandardEinstellungen.Sprache
			Case "Deutsch"
				Grafik_Titel(0) = "Übersicht fixe Ausgaben"
				Grafik_Titel(1) = "Übersicht variable Ausgaben"
				Grafik_Titel(2) = "...und weitere..."
			Case "English"
				Grafik_Titel(0) = "Fix expenses"
				Grafik_Titel(1) = "Variable expenses"
				Grafik_Titel(2) = "...and more..."
			Case Else
				Grafik_Titel(0) = "Übersicht fixe Ausgaben"
				Grafik_Titel(1) = "Übersicht variable Ausgaben"
				Grafik_Titel(2) = "...und weitere..."
		End Select

		' The pie section starts at the first-page table top only when nothing before it was
		' printed and the fixed chart has not been drawn yet.
		If chkDruckenTabUebers.Checked = False And chkDruckenTabGesamt.Checked = False And chkDruckenMonat.Checked = False And TortenDruck_Fix_Start = False Then
			Y_Start = Rahmen_Tabelle_Seite1.Top
		Else
			Y_Start = Y_Start + ZeilenAbstMittel_Fett
		End If
		' The same half-area rule as the monthly chart. Y_Start is set one pitch above the next
		' page's top, because re-entry adds a pitch.
		If Y_Start > (Rahmen_Tabelle_SeiteX.Top + Rahmen_Tabelle_SeiteX.Height / 2) Then
			Y_Start = Rahmen_Tabelle_SeiteX.Top - ZeilenAbstMittel_Fett
			Fertig = False
			Exit Sub
		Else
			'Wenn fixe Ausgaben noch nicht gedruckt, dann Tab="Übersicht fixe Ausgaben" drucken
			If TortenDruck_Fix_Start = False Then
				'####Tabelleninfo drucken#################################################
				Graph.FillRectangle(Brush_Grau, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
				Graph.DrawRectangle(Pen_Schwarz, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
				Y_Start = Y_Start + ZeilenAbstMittel_Fett * RelKopfHoehe / 2 - Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2
				Graph.DrawString(Grafik_Titel(0), DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)

				Y_Start = Y_Start - ZeilenAbstMittel_Fett * RelKopfHoehe / 2 + Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + ZeilenAbstMittel_Fett * RelKopfHoehe
				'####Info fertig Alle weiteren Tabellen rechts daneben drucken!##########
				'Höhenrahmen_Grafik um 0.5*HöheGesamt-1*InfoHöhr-1*Zeilenabstmittel_Fett gegenüber SaeuleOrTortenRahmen verschobenen Rahmen_Grafik ermitteln
				'0.5*HöheGesamt-ZeilenAbstMittel_Fett_mitTabNummer...darüber kommt die Grafik. 
				'-ZeilenAbstMittel_Fett als Abstand
				Rahmen_Grafik = New System.Drawing.Rectangle(Rahmen_Tabelle_SeiteX.Left, Y_Start, Rahmen_Tabelle_SeiteX.Width, Rahmen_Tabelle_SeiteX.Height / 2 - ZeilenAbstMittel_Fett * RelKopfHoehe - ZeilenAbstMittel_Fett)
				Graph.DrawRectangle(Pen_Schwarz, Rahmen_Grafik)

				'Berechungen Kreisdrehwinkel
				Call Gruppiere_Ausgaben_Prozent(TabelleAusgabenFix, GraphName, GraphDaten)

				' With no fixed expenses only the titled frame is drawn, and no division by the
				' sum takes place.
				If SummeAusgabenFix > 0 Then
					'Daten für Kreisdrehwinkel werden gilt für 360= Summe_Fix_Ausg
					Winkel_Alt = 0
					Y_Legende = Rahmen_Grafik.Top + ZeilenAbstMittel
					' Slices are stacked from angle 0: each sweep is amount / sum * 360. For
					' example, a sum of 1000 with amounts 600 and 400 gives 0 to 216 and 216 to
					' 360 degrees. The pie is a square with sides 65 percent of the box height,
					' placed 7 percent of the width from the left and 10 percent of the height
					' from the top.
					For Tab = 0 To UBound(GraphName)
						'In Pen ist die größe der durchzuführenden Farbenänderung enthalten
						If GrafikFarbenTab > 9 Then GrafikFarbenTab = 0

						Winkel_Neu = Winkel_Alt + (GraphDaten(Tab) / SummeAusgabenFix) * 360
						Balkenfarbe.Color = GrafikFarben(GrafikFarbenTab)

						'Kreisdruck starten                                                         Start             Ende
						Graph.FillPie(Balkenfarbe, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07), CSng(Rahmen_Grafik.Top + Rahmen_Grafik.Height * 0.1), CSng(Rahmen_Grafik.Height * 0.65), CSng(Rahmen_Grafik.Height * 0.65), Winkel_Alt, Winkel_Neu - Winkel_Alt)
						Graph.DrawPie(Pen_Schwarz, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07), CSng(Rahmen_Grafik.Top + Rahmen_Grafik.Height * 0.1), CSng(Rahmen_Grafik.Height * 0.65), CSng(Rahmen_Grafik.Height * 0.65), Winkel_Alt, Winkel_Neu - Winkel_Alt)

						'WertText kurz/breit                                                Wenn 2*0.08*BalkenHöhe über der unteren linie ist dann drucken
						If Y_Legende < (Rahmen_Grafik.Bottom - 2 * Rahmen_Grafik.Height * 0.08) Then
							'Farbkasten zum Wert
							Graph.FillRectangle(Balkenfarbe, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07 + Rahmen_Grafik.Height * 0.65 + Rahmen_Grafik.Width * 0.05), Y_Legende, CSng(Rahmen_Grafik.Width * 0.04), CSng(Rahmen_Grafik.Height * 0.03))
							Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07 + Rahmen_Grafik.Height * 0.65 + Rahmen_Grafik.Width * 0.05), Y_Legende, CSng(Rahmen_Grafik.Width * 0.04), CSng(Rahmen_Grafik.Height * 0.03))
							'Wert/Sektorname drucken
							WertTextName(0) = GraphName(Tab) & ": "
							If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then
								WertTextName(1) = Format(GraphDaten(Tab), "0.00") & " " & StandardEinstellungen.StWaehrung.Name
								' The percentage is amount / SummeAusgabenFix * 100 with one
								' decimal; for example, 400 of 1000 gives 40.0.
								WertTextName(2) = Format((GraphDaten(Tab) / SummeAusgabenFix) * 100, "0.0") & "%"
								Graph.DrawString(WertTextName(0), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07 + Rahmen_Grafik.Height * 0.65 + Rahmen_Grafik.Width * 0.09 + Rahmen_Grafik.Width * 0.03, Y_Legende)
								' The white fill clears the value column before writing. This only
								' changes the brush colour until the next slice sets its own
								' colour at the top of the loop.
								Balkenfarbe.Color = Color.White
								Graph.FillRectangle(Balkenfarbe, CSng(Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.24), Y_Legende, CSng(Rahmen_Grafik.Width * 0.235), Graph.MeasureString("X", DruckFontMittel).Height)
								Graph.DrawString(WertTextName(1), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.1 - Graph.MeasureString(WertTextName(1), DruckFontMittel).Width, Y_Legende)
								Graph.DrawString("(" & WertTextName(2) & ")", DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.09, Y_Legende)
							Else
								WertTextName(1) = Format((GraphDaten(Tab) / SummeAusgabenFix) * 100, "0.0") & "%"
								Graph.DrawString(WertTextName(0), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07 + Rahmen_Grafik.Height * 0.65 + Rahmen_Grafik.Width * 0.09 + Rahmen_Grafik.Width * 0.03, Y_Legende)
								Balkenfarbe.Color = Color.White
								Graph.FillRectangle(Balkenfarbe, CSng(Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.15), Y_Legende, CSng(Rahmen_Grafik.Width * 0.145), Graph.MeasureString("X", DruckFontMittel).Height)
								Graph.DrawString(WertTextName(1), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.15, Y_Legende)
							End If
							Y_Legende = Y_Legende + Rahmen_Grafik.Height * 0.08
						Else
							If LegendeGezeichnet = False Then
								Graph.DrawString(Grafik_Titel(2), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07 + Rahmen_Grafik.Height * 0.65 + Rahmen_Grafik.Width * 0.09 + Rahmen_Grafik.Width * 0.03, Y_Legende)
								LegendeGezeichnet = True
							End If
						End If
						Winkel_Alt = Winkel_Neu
						GrafikFarbenTab = GrafikFarbenTab + 1
					Next
				End If
				' Marks the fixed chart as done and leaves one pitch before the variable chart,
				' whose room is checked next.
				TortenDruck_Fix_Start = True
				Y_Start = Rahmen_Grafik.Bottom + ZeilenAbstMittel_Fett
			End If

			' The variable chart gets its own half-area check, so it can move to the next page on
			' its own while the static flag remembers that the fixed chart is already printed.
			If Y_Start > (Rahmen_Tabelle_SeiteX.Top + Rahmen_Tabelle_SeiteX.Height / 2) Then
				Y_Start = Rahmen_Tabelle_SeiteX.Top - ZeilenAbstMittel_Fett
				Fertig = False
				Exit Sub
			Else
				If TortenDruck_Fix_Start = True Then
					Graph.FillRectangle(Brush_Grau, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
					Graph.DrawRectangle(Pen_Schwarz, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
					Y_Start = Y_Start + ZeilenAbstMittel_Fett * RelKopfHoehe / 2 - Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2
					Graph.DrawString(Grafik_Titel(1), DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)

					Y_Start = Y_Start - ZeilenAbstMittel_Fett * RelKopfHoehe / 2 + Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + ZeilenAbstMittel_Fett * RelKopfHoehe
					'####Info fertig#Alle weiteren Tabellen rechts daneben drucken!#########
					Rahmen_Grafik = New System.Drawing.Rectangle(Rahmen_Tabelle_SeiteX.Left, Y_Start, Rahmen_Tabelle_SeiteX.Width, Rahmen_Tabelle_SeiteX.Height / 2 - ZeilenAbstMittel_Fett * RelKopfHoehe - ZeilenAbstMittel_Fett)
					Graph.DrawRectangle(Pen_Schwarz, Rahmen_Grafik)

					'DRUCKEN VARIABLE AUSGABEN ÜBERSICHT
					'Berechungen Kreisdrehwinkel
					GraphName = New String(0) {}
					GraphDaten = New Single(0) {}
					Call Gruppiere_Ausgaben_Prozent(TabelleAusgabenVar, GraphName, GraphDaten)

					If SummeAusgabenVar > 0 Then
						'Daten für Kreisdrehwinkel werden gilt für 360= Summe_Var_Ausg
						Winkel_Alt = 0
						' The colour sequence restarts for the variable chart, so both pies begin
						' with the same first colour.
						GrafikFarbenTab = 0
						Y_Legende = Rahmen_Grafik.Top + ZeilenAbstMittel
						For Tab = 0 To UBound(GraphName)
							'In Pen ist die größe der durchzuführenden Farbenänderung enthalten
							If GrafikFarbenTab > 9 Then GrafikFarbenTab = 0

							' Same angle stacking as the fixed pie, but each share is taken
							' against SummeAusgabenVar.
							Winkel_Neu = Winkel_Alt + (GraphDaten(Tab) / SummeAusgabenVar) * 360
							Balkenfarbe.Color = GrafikFarben(GrafikFarbenTab)

							'Kreisdruck starten                                                         Start             Ende
							Graph.FillPie(Balkenfarbe, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07), CSng(Rahmen_Grafik.Top + Rahmen_Grafik.Height * 0.1), CSng(Rahmen_Grafik.Height * 0.65), CSng(Rahmen_Grafik.Height * 0.65), Winkel_Alt, Winkel_Neu - Winkel_Alt)
							Graph.DrawPie(Pen_Schwarz, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07), CSng(Rahmen_Grafik.Top + Rahmen_Grafik.Height * 0.1), CSng(Rahmen_Grafik.Height * 0.65), CSng(Rahmen_Grafik.Height * 0.65), Winkel_Alt, Winkel_Neu - Winkel_Alt)

							'WertText kurz/breit                                                Wenn 2*0.08*BalkenHöhe über der unteren linie ist dann drucken
							If Y_Legende < (Rahmen_Grafik.Bottom - 2 * Rahmen_Grafik.Height * 0.08) Then
								'Farbkasten zum Wert
								Graph.FillRectangle(Balkenfarbe, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07 + Rahmen_Grafik.Height * 0.65 + Rahmen_Grafik.Width * 0.05), Y_Legende, CSng(Rahmen_Grafik.Width * 0.04), CSng(Rahmen_Grafik.Height * 0.03))
								Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07 + Rahmen_Grafik.Height * 0.65 + Rahmen_Grafik.Width * 0.05), Y_Legende, CSng(Rahmen_Grafik.Width * 0.04), CSng(Rahmen_Grafik.Height * 0.03))
								'Wert/Sektorname drucken
								WertTextName(0) = GraphName(Tab) & ": "
								If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then
									WertTextName(1) = Format(GraphDaten(Tab), "0.00") & " " & StandardEinstellungen.StWaehrung.Name
									WertTextName(2) = Format((GraphDaten(Tab) / SummeAusgabenVar) * 100, "0.0") & "%"
									Graph.DrawString(WertTextName(0), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07 + Rahmen_Grafik.Height * 0.65 + Rahmen_Grafik.Width * 0.09 + Rahmen_Grafik.Width * 0.03, Y_Legende)
									Balkenfarbe.Color = Color.White
									Graph.FillRectangle(Balkenfarbe, CSng(Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.24), Y_Legende, CSng(Rahmen_Grafik.Width * 0.235), Graph.MeasureString("X", DruckFontMittel).Height)
									Graph.DrawString(WertTextName(1), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.1 - Graph.MeasureString(WertTextName(1), DruckFontMittel).Width, Y_Legende)
									Graph.DrawString("(" & WertTextName(2) & ")", DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.09, Y_Legende)
								Else
									WertTextName(1) = Format((GraphDaten(Tab) / SummeAusgabenVar) * 100, "0.0") & "%"
									Graph.DrawString(WertTextName(0), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07 + Rahmen_Grafik.Height * 0.65 + Rahmen_Grafik.Width * 0.09 + Rahmen_Grafik.Width * 0.03, Y_Legende)
									Balkenfarbe.Color = Color.White
									Graph.FillRectangle(Balkenfarbe, CSng(Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.15), Y_Legende, CSng(Rahmen_Grafik.Width * 0.145), Graph.MeasureString("X", DruckFontMittel).Height)
									Graph.DrawString(WertTextName(1), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.15, Y_Legende)
								End If
								Y_Legende = Y_Legende + Rahmen_Grafik.Height * 0.08
							Else
								If LegendeGezeichnet = False Then
									Graph.DrawString(Grafik_Titel(2), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.07 + Rahmen_Grafik.Height * 0.65 + Rahmen_Grafik.Width * 0.09 + Rahmen_Grafik.Width * 0.03, Y_Legende)
									LegendeGezeichnet = True
								End If
							End If
							Winkel_Alt = Winkel_Neu
							GrafikFarbenTab = GrafikFarbenTab + 1
						Next
					End If
					'Fertig ist immer True, wenn bis hier die variablen Ausgaben gedruckt werden!!
					Fertig = True
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Draws two column charts, fixed expenses and then variable expenses, using the same page
	''' logic as the pie version. A Static flag remembers across calls that the fixed chart is done.
	''' Columns take the left 65 percent of each box, with a legend of names and percentages to
	''' their right.
	''' </summary>
	Private Sub Drucken_GraphAusgSaeule(ByRef Graph As System.Drawing.Graphics, ByRef Fertig As Boolean)
		Static SaeulenDruck_Fix_Start As Boolean
		Dim GrafikFarbenTab As Integer
		Dim Grafik_Titel(2) As String
		Dim GraphName(0) As String
		Dim GraphDaten(0) As Single
		Dim Rahmen_Grafik As Rectangle
		Dim SaeulenBreite As Single
		Dim BetragMax As Single
		Dim Y_Legende As Single
		Dim Balkenfarbe As New System.Drawing.SolidBrush(GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1)
		Dim GrafikFarben(9) As System.Drawing.Color
		Dim WertTextName(2) As String
		Dim LegendeGezeichnet As Boolean = False
		Dim Tab As Integer

		GrafikFarben(0) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_1
		GrafikFarben(1) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_2
		GrafikFarben(2) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_3
		GrafikFarben(3) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_4
		GrafikFarben(4) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_5
		GrafikFarben(5) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_6
		GrafikFarben(6) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_7
		GrafikFarben(7) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_8
		GrafikFarben(8) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_9
		GrafikFarben(9) = GrafikStandardEinstellungen.AusgMonSaeulenFarbe_10


		'Beschriftungsvariablen erzeugen
		Select Case StandardEinstellungen.Sprache
			Case "Deutsch"
				Grafik_Titel(0) = "Übersicht fixe Ausgaben"
				Grafik_Titel(1) = "Übersicht variable Ausgaben"
				Grafik_Titel(2) = "...und weitere..."
			Case "English"
				Grafik_Titel(0) = "Fix expenses"
				Grafik_Titel(1) = "Variable expenses"
				Grafik_Titel(2) = "...and more..."
			Case Else
				Grafik_Titel(0) = "Übersicht fixe Ausgaben"
				Grafik_Titel(1) = "Übersicht variable Ausgaben"
				Grafik_Titel(2) = "...und weitere..."
		End Select

		' The section starts at the first-page table top only when nothing before it was printed
		' and the fixed chart is still pending.
		If chkDruckenTabUebers.Checked = False And chkDruckenTabGesamt.Checked = False And chkDruckenMonat.Checked = False And SaeulenDruck_Fix_Start = False Then
			Y_Start = Rahmen_Tabelle_Seite1.Top
		Else
			Y_Start = Y_Start + ZeilenAbstMittel_Fett
		End If

		If Y_Start > (Rahmen_Tabelle_SeiteX.Top + Rahmen_Tabelle_SeiteX.Height / 2) Then
			Y_Start = Rahmen_Tabelle_SeiteX.Top - ZeilenAbstMittel_Fett
			Fertig = False
			Exit Sub
		Else
			'Wenn fixe Ausg noch nicht gedruckt, dann Grafik für fixe Ausg drucken
			If SaeulenDruck_Fix_Start = False Then
				'Info und Rahmen für Grafik
				Graph.FillRectangle(Brush_Grau, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
				Graph.DrawRectangle(Pen_Schwarz, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
				Y_Start = Y_Start + ZeilenAbstMittel_Fett * RelKopfHoehe / 2 - Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2
				Graph.DrawString(Grafik_Titel(0), DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)

				Y_Start = Y_Start - ZeilenAbstMittel_Fett * RelKopfHoehe / 2 + Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + ZeilenAbstMittel_Fett * RelKopfHoehe
				'Rahmen für Grafik
				Rahmen_Grafik = New System.Drawing.Rectangle(Rahmen_Tabelle_SeiteX.Left, Y_Start, Rahmen_Tabelle_SeiteX.Width, Rahmen_Tabelle_SeiteX.Height / 2 - ZeilenAbstMittel_Fett * RelKopfHoehe - ZeilenAbstMittel_Fett)
				Graph.DrawRectangle(Pen_Schwarz, Rahmen_Grafik)
				' The base line runs from 5 to 65 percent of the box width, 10 percent of the
				' height above the bottom.
				Graph.DrawLine(Pen_Schwarz, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.05), CSng(Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1), CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.65), CSng(Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1))

				'Berechungen Balkenhöhe
				'ReDeclare Dynamische Arrays wieder auf Anfangsgröße 0 bringen und dann neu verwenden
				GraphName = New String(0) {}
				GraphDaten = New Single(0) {}
				Call Gruppiere_Ausgaben_Prozent(TabelleAusgabenFix, GraphName, GraphDaten)

				' With n categories (UBound = n - 1), the width 60% * W / (1.5 * UBound + 2) lets
				' the columns, spaced at 1.5 widths, fit inside the 5 to 65 percent band. For
				' example, 4 categories and W = 650 give a width of 390 / 6.5 = 60, columns
				' starting at 62.5, 152.5, 242.5 and 332.5 from the left, and a last right edge at
				' 392.5, below 422.5.
				SaeulenBreite = Rahmen_Tabelle_SeiteX.Width * 0.6 / (UBound(GraphName) * 1.5 + 2)
				If SummeAusgabenFix > 0 Then
					Y_Legende = Rahmen_Grafik.Top + ZeilenAbstMittel
					' BetragMax is the largest single amount, so the tallest column reaches 75
					' percent of the box height above the base line.
					BetragMax = GraphDaten(0)
					For Tab = 0 To UBound(GraphDaten)
						If GraphDaten(Tab) > BetragMax Then BetragMax = GraphDaten(Tab)
					Next

					For Tab = 0 To UBound(GraphName)
						If GrafikFarbenTab > 9 Then GrafikFarbenTab = 0
						Balkenfarbe.Color = GrafikFarben(GrafikFarbenTab)

						'Graph balkendruck starten                  X_Start
						X_Start = Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.05 + 0.5 * SaeulenBreite + Tab * 1.5 * SaeulenBreite
						Y_Start = Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - (GraphDaten(Tab) / BetragMax * Rahmen_Grafik.Height * 0.75)
						Graph.FillRectangle(Balkenfarbe, X_Start, Y_Start, SaeulenBreite, CSng(GraphDaten(Tab) / BetragMax * Rahmen_Grafik.Height * 0.75))
						Graph.DrawRectangle(Pen_Schwarz, X_Start, Y_Start, SaeulenBreite, CSng(GraphDaten(Tab) / BetragMax * Rahmen_Grafik.Height * 0.75))
						'WertText kurz/breit
						If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then
							' With values shown, the amount is written one text line above the
							' column top.
							Graph.DrawString(Format(GraphDaten(Tab), "0.00"), DruckFontMittel, Brush_Schwarz, X_Start, Y_Start - Graph.MeasureString("X", DruckFontMittel).Height)
						End If

						'Wenn BreitText noch passt(2*0.08*BalkenHöhe+NochEinDruck) oberhalb der unteren Linie, dann drucken sonst aussetzen
						If Y_Legende < (Rahmen_Grafik.Bottom - 2 * Rahmen_Grafik.Height * 0.08) Then
							'Farbkasten hinted en breiten Text
							Graph.FillRectangle(Balkenfarbe, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.65 + Rahmen_Grafik.Width * 0.01), Y_Legende, CSng(Rahmen_Grafik.Width * 0.04), CSng(Rahmen_Grafik.Height * 0.03))
							Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.65 + Rahmen_Grafik.Width * 0.01), Y_Legende, CSng(Rahmen_Grafik.Width * 0.04), CSng(Rahmen_Grafik.Height * 0.03))
							'Wert/Sektorname drucken
							WertTextName(0) = GraphName(Tab) & ": "
							WertTextName(1) = Format((GraphDaten(Tab) / SummeAusgabenFix) * 100, "0.0") & "%"
							Graph.DrawString(WertTextName(0), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.65 + Rahmen_Grafik.Width * 0.05 + Rahmen_Grafik.Width * 0.03, Y_Legende)
							Balkenfarbe.Color = Color.White
							' The white fill clears the narrow percentage column at the right edge
							' before writing. The next column resets the brush colour.
							Graph.FillRectangle(Balkenfarbe, CSng(Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.08), Y_Legende, CSng(Rahmen_Grafik.Width * 0.075), Graph.MeasureString("X", DruckFontMittel).Height)
							Graph.DrawString(WertTextName(1), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.08, Y_Legende)
							Y_Legende = Y_Legende + Rahmen_Grafik.Height * 0.08
						Else
							If LegendeGezeichnet = False Then
								Graph.DrawString(Grafik_Titel(2), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.65 + Rahmen_Grafik.Width * 0.05 + Rahmen_Grafik.Width * 0.03, Y_Legende)
								LegendeGezeichnet = True
							End If
						End If
						GrafikFarbenTab = GrafikFarbenTab + 1
					Next
				End If

				'Endwerte setzen / Drucksprung zur nächsten Grafik
				SaeulenDruck_Fix_Start = True
				Y_Start = Rahmen_Grafik.Bottom + ZeilenAbstMittel_Fett
			End If

			' A separate half-area check lets the variable chart move to the next page alone while
			' the static flag records that the fixed chart is already printed.
			If Y_Start > (Rahmen_Tabelle_SeiteX.Top + Rahmen_Tabelle_SeiteX.Height / 2) Then
				Y_Start = Rahmen_Tabelle_SeiteX.Top - ZeilenAbstMittel_Fett
				Fertig = False
				Exit Sub
			Else
				If SaeulenDruck_Fix_Start = True Then
					'Info und Rahmen für Grafik
					Graph.FillRectangle(Brush_Grau, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
					Graph.DrawRectangle(Pen_Schwarz, RandLinks, Y_Start, Rahmen_Kopf.Width, ZeilenAbstMittel_Fett * RelKopfHoehe)
					Y_Start = Y_Start + ZeilenAbstMittel_Fett * RelKopfHoehe / 2 - Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2
					Graph.DrawString(Grafik_Titel(1), DruckFontMittel_Fett, Brush_Schwarz, Rahmen_Tabelle_Seite1.Left, Y_Start)

					Y_Start = Y_Start - ZeilenAbstMittel_Fett * RelKopfHoehe / 2 + Graph.MeasureString("X", DruckFontMittel_Fett).Height / 2 + ZeilenAbstMittel_Fett * RelKopfHoehe
					'Rahmen für Grafik
					Rahmen_Grafik = New System.Drawing.Rectangle(Rahmen_Tabelle_SeiteX.Left, Y_Start, Rahmen_Tabelle_SeiteX.Width, Rahmen_Tabelle_SeiteX.Height / 2 - ZeilenAbstMittel_Fett * RelKopfHoehe - ZeilenAbstMittel_Fett)
					Graph.DrawRectangle(Pen_Schwarz, Rahmen_Grafik)
					Graph.DrawLine(Pen_Schwarz, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.05), CSng(Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1), CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.65), CSng(Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1))

					'Berechungen Balkenhöhe
					'ReDeclare Dynamische Arrays wieder auf Anfangsgröße 0 bringen und dann neu verwenden
					GraphName = New String(0) {}
					GraphDaten = New Single(0) {}
					Call Gruppiere_Ausgaben_Prozent(TabelleAusgabenVar, GraphName, GraphDaten)

					' The column width is recomputed from the variable category count, so the two
					' charts can have different column widths.
					SaeulenBreite = Rahmen_Tabelle_SeiteX.Width * 0.6 / (UBound(GraphName) * 1.5 + 2)
					If SummeAusgabenVar > 0 Then
						Y_Legende = Rahmen_Grafik.Top + ZeilenAbstMittel
						BetragMax = GraphDaten(0)
						For Tab = 0 To UBound(GraphDaten)
							If GraphDaten(Tab) > BetragMax Then BetragMax = GraphDaten(Tab)
						Next

						' The colour counter is not reset here, so the variable chart's colours
						' continue from where the fixed chart stopped, wrapping after the tenth.
						For Tab = 0 To UBound(GraphName)
							If GrafikFarbenTab > 9 Then GrafikFarbenTab = 0
							Balkenfarbe.Color = GrafikFarben(GrafikFarbenTab)

							'Graph balkendruck starten                  X_Start
							X_Start = Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.05 + 0.5 * SaeulenBreite + Tab * 1.5 * SaeulenBreite
							Y_Start = Rahmen_Grafik.Bottom - Rahmen_Grafik.Height * 0.1 - (GraphDaten(Tab) / BetragMax * Rahmen_Grafik.Height * 0.75)
							Graph.FillRectangle(Balkenfarbe, X_Start, Y_Start, SaeulenBreite, CSng(GraphDaten(Tab) / BetragMax * Rahmen_Grafik.Height * 0.75))
							Graph.DrawRectangle(Pen_Schwarz, X_Start, Y_Start, SaeulenBreite, CSng(GraphDaten(Tab) / BetragMax * Rahmen_Grafik.Height * 0.75))
							'WertText kurz/breit
							If GrafikStandardEinstellungen.AusgWerteAnzeigen = True Then
								Graph.DrawString(Format(GraphDaten(Tab), "0.00"), DruckFontMittel, Brush_Schwarz, X_Start, Y_Start - Graph.MeasureString("X", DruckFontMittel).Height)
							End If

							'Wenn BreitText noch passt(2*0.08*BalkenHöhe+NochEinDruck) oberhalb der unteren Linie, dann drucken  sonst aussetzen
							If Y_Legende < (Rahmen_Grafik.Bottom - 2 * Rahmen_Grafik.Height * 0.08) Then
								'Farbkasten
								Graph.FillRectangle(Balkenfarbe, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.65 + Rahmen_Grafik.Width * 0.01), Y_Legende, CSng(Rahmen_Grafik.Width * 0.04), CSng(Rahmen_Grafik.Height * 0.03))
								Graph.DrawRectangle(Pen_Schwarz, CSng(Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.65 + Rahmen_Grafik.Width * 0.01), Y_Legende, CSng(Rahmen_Grafik.Width * 0.04), CSng(Rahmen_Grafik.Height * 0.03))
								'Wert/Sektorname drucken
								WertTextName(0) = GraphName(Tab) & ": "
								' The percentage is taken against SummeAusgabenVar, the variable
								' expense sum.
								WertTextName(1) = Format((GraphDaten(Tab) / SummeAusgabenVar) * 100, "0.0") & "%"
								Graph.DrawString(WertTextName(0), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.65 + Rahmen_Grafik.Width * 0.05 + Rahmen_Grafik.Width * 0.03, Y_Legende)
								Balkenfarbe.Color = Color.White
								Graph.FillRectangle(Balkenfarbe, CSng(Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.08), Y_Legende, CSng(Rahmen_Grafik.Width * 0.075), Graph.MeasureString("X", DruckFontMittel).Height)
								Graph.DrawString(WertTextName(1), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Right - Rahmen_Grafik.Width * 0.08, Y_Legende)
								Y_Legende = Y_Legende + Rahmen_Grafik.Height * 0.08
							Else
								If LegendeGezeichnet = False Then
									Graph.DrawString(Grafik_Titel(2), DruckFontMittel, Brush_Schwarz, Rahmen_Grafik.Left + Rahmen_Grafik.Width * 0.65 + Rahmen_Grafik.Width * 0.05 + Rahmen_Grafik.Width * 0.03, Y_Legende)
									LegendeGezeichnet = True
								End If
							End If
							GrafikFarbenTab = GrafikFarbenTab + 1
						Next
					End If
					'Fertig ist immer True, wenn bis hier die variablen Ausgaben gedruckt werden!!
					Fertig = True
				End If
			End If
		End If
	End Sub

End Class
