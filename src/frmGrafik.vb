' A Windows Forms window that declares a main menu, a picture box, labels, group boxes, radio
' buttons, a checked list box and printing components, all WithEvents so handlers can bind to them
' through Handles clauses. The constructor builds the controls through InitializeComponent before
' anything else runs. Private fields hold string arrays, Single and Int32 measurements,
' rectangles, fonts, brushes and pens for drawing. Dispose releases the designer's component
' container before handing off to the base form.
Partial Public Class frmGrafik
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new object to one of these fields moves its Handles-bound event
    ''' handlers to that object.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuDatei As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBeenden As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtras As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAnsicht As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMonat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJahr As System.Windows.Forms.MenuItem
    Friend WithEvents picGrafik As System.Windows.Forms.PictureBox
    Friend WithEvents lblUeberWaehr4 As System.Windows.Forms.Label
    Friend WithEvents lblUeberWaehr3 As System.Windows.Forms.Label
    Friend WithEvents lblUeberWaehr2 As System.Windows.Forms.Label
    Friend WithEvents lblUeberWaehr1 As System.Windows.Forms.Label
    Friend WithEvents lblAusVar As System.Windows.Forms.Label
    Friend WithEvents lblUebersch As System.Windows.Forms.Label
    Friend WithEvents lblAusFix As System.Windows.Forms.Label
    Friend WithEvents lblEin As System.Windows.Forms.Label
    Friend WithEvents lblMonJahr As System.Windows.Forms.Label
    Friend WithEvents grpUebersicht As System.Windows.Forms.GroupBox
    Friend WithEvents lblGrafAusVar As System.Windows.Forms.Label
    Friend WithEvents lblGrafAusFix As System.Windows.Forms.Label
    Friend WithEvents lblGrafEin As System.Windows.Forms.Label
    Friend WithEvents mnuEntwicklung As System.Windows.Forms.MenuItem
    Friend WithEvents grpDiagrAusw As System.Windows.Forms.GroupBox
    Friend WithEvents rdbAusgVar As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAusgFix As System.Windows.Forms.RadioButton
    Friend WithEvents rdbEinnahmen As System.Windows.Forms.RadioButton
    Friend WithEvents mnuAusgabenMon As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAusgabenJahr As System.Windows.Forms.MenuItem
    Friend WithEvents lstKateg As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdSelekt As System.Windows.Forms.Button
    Friend WithEvents dlgPrintGrafik As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Calling Print on a PrintDocument raises PrintPage once per page, and a handler draws each
    ''' page with the Graphics it receives.
    ''' </summary>
    Friend WithEvents prtDocGrafik As System.Drawing.Printing.PrintDocument
    Friend WithEvents mnuDrucken As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' At class level, Dim makes these arrays Private, and each stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Dim CheckedListeEntwEin() As String
    Dim CheckedListeEntwAusFix() As String
    Dim CheckedListeEntwAusVar() As String

    Private RelKopfHoehe As Single
    Private ZeilenAbstMittel_Fett As Single
    Private ZeilenAbstMittel As Single

    Private Breite As Int32
    Private Hoehe As Int32
    Private RandLinks As Int32
    Private RandRechts As Int32
    Private RandOben As Int32
    Private RandUnten As Int32

    Private Rahmen_Kopf As Rectangle
    Private Rahmen_Zusammenfassung As Rectangle
    Private Rahmen_DiagrGross As Rectangle
    Private Rahmen_DiagrKlein As Rectangle

    ''' <summary>
    ''' Font, SolidBrush and Pen all wrap GDI+ resources and implement IDisposable.
    ''' </summary>
    Private DruckFontGross As Font
    Private DruckFontGross_Fett As Font
    Private DruckFontMittel As Font
    Private DruckFontMittel_Fett As Font
    Private DruckFontKlein As Font
    Private Brush_Schwarz As SolidBrush
    Private Brush_Grau As SolidBrush
    Private Brush_Rot As SolidBrush
    Private Brush_Weiss As SolidBrush
    Private Pen_Schwarz As Pen
    Private Pen_Grau As Pen

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is True, the call came from Dispose, so managed objects may be released;
        ' when it is False, the finalizer is running and the container is left alone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, so the form's own window resources are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub
End Class
