' Declares a Windows Forms form and holds its designer-managed half: a constructor, a Dispose
' override and the control fields. Construction runs the base Form constructor and then
' InitializeComponent, which is expected to create the controls and assign them to the fields
' declared here. Those fields include a classic MainMenu with MenuItems, a TabControl with four
' TabPages, and three legacy DataGrids, each with a DataGridTableStyle of five text-box columns.
' The form also has combo boxes, text boxes, labels, group boxes, buttons, radio buttons and a
' DateTimePicker. Dispose releases the designer's component container before the base form cleans
' up its own resources.
Partial Public Class frmHaushaltsbuch_40
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    ''' <summary>
    ''' The base Form must be constructed before InitializeComponent runs, because the controls are
    ''' added to the form's Controls collection and need a live form. Code that touches any control
    ''' field belongs after the InitializeComponent call, since every field is Nothing until then.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not during finalization, so managed
        ' components are released only on that path.
        If disposing Then
            ' components stays Nothing when no designer component needs a container, so the check
            ' avoids a NullReferenceException on forms without such components.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own window handle and child controls are
        ' released even when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new object to one detaches the
    ''' Handles-clause handlers from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents mnuBeenden As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtras As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem

    Friend WithEvents tabTabelle As System.Windows.Forms.TabControl
    Friend WithEvents tabEinnahmen As System.Windows.Forms.TabPage
    Friend WithEvents tabAusgabenFix As System.Windows.Forms.TabPage
    Friend WithEvents tabAusgabenVariabel As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Radio buttons are mutually exclusive only among siblings in the same parent container, so
    ''' moving one to another container changes which buttons it toggles against.
    ''' </summary>
    Friend WithEvents rdbAusFix As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAusVar As System.Windows.Forms.RadioButton

    Friend WithEvents cmbEinKat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEinUntKat As System.Windows.Forms.ComboBox
    Friend WithEvents txtEinBetrag As System.Windows.Forms.TextBox
    Friend WithEvents cmbAusKat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAusUntKat As System.Windows.Forms.ComboBox
    Friend WithEvents txtAusBetrag As System.Windows.Forms.TextBox
    Friend WithEvents lblGesEin As System.Windows.Forms.Label
    Friend WithEvents lblGesUebersch As System.Windows.Forms.Label
    Friend WithEvents lblGesWaehr3 As System.Windows.Forms.Label
    Friend WithEvents lblGesWaehr2 As System.Windows.Forms.Label
    Friend WithEvents lblGesWaehr1 As System.Windows.Forms.Label
    Friend WithEvents lblEinWaehr As System.Windows.Forms.Label
    Friend WithEvents lblAusWaehr As System.Windows.Forms.Label
    ''' <summary>
    ''' DataGrid is the older grid control; its appearance comes from a DataGridTableStyle, not from
    ''' per-column properties on the grid itself.
    ''' </summary>
    Friend WithEvents grdAusVar As System.Windows.Forms.DataGrid
    Friend WithEvents grdAusFix As System.Windows.Forms.DataGrid
    Friend WithEvents grdEin As System.Windows.Forms.DataGrid
    Friend WithEvents cmdTabAusFixEntf As System.Windows.Forms.Button
    Friend WithEvents lblTabAusVarWaehr2 As System.Windows.Forms.Label
    Friend WithEvents lblTabAusVarWaehr1 As System.Windows.Forms.Label
    Friend WithEvents lblTabAusVarSumme As System.Windows.Forms.Label
    Friend WithEvents lblTabAusVarZwischenSumme As System.Windows.Forms.Label
    Friend WithEvents cmdTabAusVarEntf As System.Windows.Forms.Button
    Friend WithEvents cmdTabEinEntf As System.Windows.Forms.Button
    Friend WithEvents lblTabAusFixZwischenSumme As System.Windows.Forms.Label
    Friend WithEvents lblTabAusFixSumme As System.Windows.Forms.Label
    Friend WithEvents lblTabAusFixWaehr1 As System.Windows.Forms.Label
    Friend WithEvents lblTabAusFixWaehr2 As System.Windows.Forms.Label
    Friend WithEvents lblTabEinZwischenSumme As System.Windows.Forms.Label
    Friend WithEvents lblTabEinSumme As System.Windows.Forms.Label
    Friend WithEvents lblTabEinWaehr1 As System.Windows.Forms.Label
    Friend WithEvents lblTabEinWaehr2 As System.Windows.Forms.Label
    Friend WithEvents mnuDatei As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionen As System.Windows.Forms.MenuItem
    Friend WithEvents grpEinnahmen As System.Windows.Forms.GroupBox
    Friend WithEvents grpAusgaben As System.Windows.Forms.GroupBox
    Friend WithEvents grpGesAus As System.Windows.Forms.GroupBox
    Friend WithEvents mnuInfo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWaehrRechner As System.Windows.Forms.MenuItem
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' A DataGridTableStyle takes effect only when its MappingName matches the name of the list
    ''' bound to the grid. Its GridColumnStyles likewise show data only when each column's
    ''' MappingName matches a column of that list.
    ''' </summary>
    Friend WithEvents Standard_Ein As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Col_1_E As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_2_E As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_3_E As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_4_E As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_5_E As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Standard_AusFix As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Col_1_AF As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_2_AF As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_3_AF As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_4_AF As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_5_AF As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Standard_AusVar As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Col_1_AV As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_2_AV As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_3_AV As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_4_AV As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_5_AV As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblGesAus As System.Windows.Forms.Label
    Friend WithEvents mnuTaschenrechner As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHilfe As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegistrierung As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrucken As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEinkListe As System.Windows.Forms.MenuItem
    Friend WithEvents tabPunkteKonten As System.Windows.Forms.TabPage
    Friend WithEvents cmdVerwalten As System.Windows.Forms.Button
    Friend WithEvents txtPunkte As System.Windows.Forms.TextBox
#End Region

    ''' <summary>
    ''' Starts as Nothing until code assigns an array, so any reader must check for Nothing before
    ''' indexing or reading its Length. It sits outside the designer region, so the form designer
    ''' does not rewrite it.
    ''' </summary>
    Private SelZeilen() As Integer

End Class
