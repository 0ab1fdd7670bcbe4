' Declares the main window's controls and runs that window as the program's entry point. The
' fields are three DataGrids on tab pages (grdEin, grdAusFix, grdAusVar) and grdPunkteKonten, each
' with a DataGridTableStyle and DataGridTextBoxColumn fields, plus sum and currency labels, combo
' boxes and text boxes for entering amounts, radio buttons, a date picker, a classic MainMenu with
' menu items, image lists and a print dialog and document. Main builds the form and runs it on an
' STA thread. The constructor calls InitializeComponent after the base Form exists, and Dispose
' frees the component container before handing off to the base class.
Partial Class frmHaushaltsbuch_31
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Declaring controls Friend WithEvents lets handlers in the class bind with Handles clauses,
    ''' and assigning a new object to such a field moves those handlers to it automatically.
    ''' </summary>
    Friend WithEvents Col_3_AF As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents picLogoHaupt As System.Windows.Forms.PictureBox
    Friend WithEvents mnuKaufen As System.Windows.Forms.MenuItem
    Friend WithEvents ImgListLogo As System.Windows.Forms.ImageList
    Friend WithEvents ImgListDruck As System.Windows.Forms.ImageList
    Friend WithEvents Col_2_AF As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_1_AF As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblPunktekontoName As System.Windows.Forms.Label
    ''' <summary>
    ''' A DataGridTableStyle only takes effect when its MappingName matches the name of the list
    ''' bound to the grid, so renaming a bound table without updating the style drops its column
    ''' layout.
    ''' </summary>
    Friend WithEvents Standard_AusFix As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Col_5_E As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_4_E As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_3_E As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_4_AF As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_4_Pkt As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_2_E As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_1_E As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Standard_Ein As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Col_3_Pkt As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_2_Pkt As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Col_1_Pkt As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Standard_Punkte As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its table style is declared like the other three grids' styles.
    ''' </summary>
    Friend WithEvents grdPunkteKonten As System.Windows.Forms.DataGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPunkte As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdVerwalten As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tabPunkteKonten As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A PrintDialog only reads or changes printer settings; a PrintDocument must be assigned to
    ''' its Document property for the chosen settings to apply.
    ''' </summary>
    Friend WithEvents dlgPrintHaupt As System.Windows.Forms.PrintDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Calling Print raises PrintPage once per page, and the handler must set HasMorePages to True
    ''' to get another page; otherwise printing stops after that page.
    ''' </summary>
    Friend WithEvents prtDocHaupt As System.Drawing.Printing.PrintDocument
    Friend WithEvents mnuEinkListe As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrucken As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Value always holds a DateTime, so code reading the date never sees an empty value.
    ''' </summary>
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents mnuWaehrRechner As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInfo As System.Windows.Forms.MenuItem
    Friend WithEvents grpGesAus As System.Windows.Forms.GroupBox
    Friend WithEvents grpAusgaben As System.Windows.Forms.GroupBox
    Friend WithEvents grpEinnahmen As System.Windows.Forms.GroupBox
    Friend WithEvents lblTabEinWaehr2 As System.Windows.Forms.Label
    Friend WithEvents lblTabEinWaehr1 As System.Windows.Forms.Label
    Friend WithEvents lblTabEinSumme As System.Windows.Forms.Label
    Friend WithEvents mnuRegistrierung As System.Windows.Forms.MenuItem
    Friend WithEvents Col_5_AF As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblTabEinZwischenSumme As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblTabAusFixWaehr2 As System.Windows.Forms.Label
    Friend WithEvents lblTabAusFixWaehr1 As System.Windows.Forms.Label
    Friend WithEvents lblTabAusFixSumme As System.Windows.Forms.Label
    Friend WithEvents lblTabAusFixZwischenSumme As System.Windows.Forms.Label
    Friend WithEvents cmdTabEinEntf As System.Windows.Forms.Button
    Friend WithEvents cmdTabAusVarEntf As System.Windows.Forms.Button
    Friend WithEvents lblTabAusVarZwischenSumme As System.Windows.Forms.Label
    Friend WithEvents lblTabAusVarSumme As System.Windows.Forms.Label
    Friend WithEvents mnuHilfe As System.Windows.Forms.MenuItem
    Friend WithEvents lblTabAusVarWaehr1 As System.Windows.Forms.Label
    Friend WithEvents Standard_AusVar As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents lblTabAusVarWaehr2 As System.Windows.Forms.Label
    Friend WithEvents cmdTabAusFixEntf As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Col_1_AV As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents grdEin As System.Windows.Forms.DataGrid
    Friend WithEvents grdAusFix As System.Windows.Forms.DataGrid
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents grdAusVar As System.Windows.Forms.DataGrid
    Friend WithEvents mnuGrafik As System.Windows.Forms.MenuItem
    Friend WithEvents lblAusWaehr As System.Windows.Forms.Label
    Friend WithEvents lblEinWaehr As System.Windows.Forms.Label
    Friend WithEvents lblGesWaehr1 As System.Windows.Forms.Label
    Friend WithEvents Col_2_AV As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblGesWaehr2 As System.Windows.Forms.Label
    Friend WithEvents lblGesWaehr3 As System.Windows.Forms.Label
    Friend WithEvents lblGesUebersch As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblGesEin As System.Windows.Forms.Label
    Friend WithEvents txtAusBetrag As System.Windows.Forms.TextBox
    Friend WithEvents cmbAusUntKat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAusKat As System.Windows.Forms.ComboBox
    Friend WithEvents mnuTaschenrechner As System.Windows.Forms.MenuItem
    Friend WithEvents txtEinBetrag As System.Windows.Forms.TextBox
    Friend WithEvents cmbEinUntKat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEinKat As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Col_3_AV As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons that share a parent container uncheck each other automatically, so rdbAusVar
    ''' and rdbAusFix are exclusive only if placed in the same container.
    ''' </summary>
    Friend WithEvents rdbAusVar As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdbAusFix As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tabAusgabenVariabel As System.Windows.Forms.TabPage
    Friend WithEvents tabAusgabenFix As System.Windows.Forms.TabPage
    Friend WithEvents tabEinnahmen As System.Windows.Forms.TabPage
    Friend WithEvents lblGesAus As System.Windows.Forms.Label
    ''' <summary>
    ''' The tab pages for the entries and the points accounts are meant to be hosted in this
    ''' control.
    ''' </summary>
    Friend WithEvents tabTabelle As System.Windows.Forms.TabControl
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MainMenu is shown only once it is assigned to the form's Menu property.
    ''' </summary>
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mnuOptionen As System.Windows.Forms.MenuItem
    Friend WithEvents Col_4_AV As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents mnuExtras As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDatei As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBeenden As System.Windows.Forms.MenuItem
    Friend WithEvents Col_5_AV As System.Windows.Forms.DataGridTextBoxColumn

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for COM-based features such as the
    ''' clipboard, drag and drop and common dialogs like the PrintDialog; without this attribute
    ''' those can fail at run time.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        ' Application.Run starts the message loop and returns only after this form closes, which
        ' ends the program.
        System.Windows.Forms.Application.Run(New frmHaushaltsbuch_31())
    End Sub

    Public Sub New()
        ' The base Form has to be constructed before any controls are created or added to it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called explicitly, not during finalization, so
        ' managed components are released only on that path.
        If disposing Then
            ' The container may stay Nothing if no component was ever registered in it, so the
            ' check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases so that the form's window handle and its child controls
        ' are released.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
