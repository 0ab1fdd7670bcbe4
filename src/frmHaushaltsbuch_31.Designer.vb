Partial Public Class frmHaushaltsbuch_31
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHaushaltsbuch_31))
		Me.mnuMain = New System.Windows.Forms.MainMenu
		Me.mnuDatei = New System.Windows.Forms.MenuItem
		Me.mnuBeenden = New System.Windows.Forms.MenuItem
		Me.mnuDrucken = New System.Windows.Forms.MenuItem
		Me.mnuExtras = New System.Windows.Forms.MenuItem
		Me.mnuTaschenrechner = New System.Windows.Forms.MenuItem
		Me.mnuWaehrRechner = New System.Windows.Forms.MenuItem
		Me.mnuEinkListe = New System.Windows.Forms.MenuItem
		Me.mnuGrafik = New System.Windows.Forms.MenuItem
		Me.mnuOptionen = New System.Windows.Forms.MenuItem
		Me.mnuKaufen = New System.Windows.Forms.MenuItem
		Me.mnuRegistrierung = New System.Windows.Forms.MenuItem
		Me.mnuHelp = New System.Windows.Forms.MenuItem
		Me.mnuInfo = New System.Windows.Forms.MenuItem
		Me.mnuHilfe = New System.Windows.Forms.MenuItem
		Me.grpEinnahmen = New System.Windows.Forms.GroupBox
		Me.lblEinWaehr = New System.Windows.Forms.Label
		Me.txtEinBetrag = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.cmbEinUntKat = New System.Windows.Forms.ComboBox
		Me.cmbEinKat = New System.Windows.Forms.ComboBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.grpAusgaben = New System.Windows.Forms.GroupBox
		Me.lblAusWaehr = New System.Windows.Forms.Label
		Me.txtAusBetrag = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.cmbAusUntKat = New System.Windows.Forms.ComboBox
		Me.cmbAusKat = New System.Windows.Forms.ComboBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.rdbAusVar = New System.Windows.Forms.RadioButton
		Me.rdbAusFix = New System.Windows.Forms.RadioButton
		Me.tabTabelle = New System.Windows.Forms.TabControl
		Me.tabEinnahmen = New System.Windows.Forms.TabPage
		Me.lblTabEinWaehr2 = New System.Windows.Forms.Label
		Me.lblTabEinWaehr1 = New System.Windows.Forms.Label
		Me.lblTabEinSumme = New System.Windows.Forms.Label
		Me.lblTabEinZwischenSumme = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.cmdTabEinEntf = New System.Windows.Forms.Button
		Me.grdEin = New System.Windows.Forms.DataGrid
		Me.Standard_Ein = New System.Windows.Forms.DataGridTableStyle
		Me.Col_1_E = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_2_E = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_3_E = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_4_E = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_5_E = New System.Windows.Forms.DataGridTextBoxColumn
		Me.tabAusgabenFix = New System.Windows.Forms.TabPage
		Me.lblTabAusFixWaehr2 = New System.Windows.Forms.Label
		Me.lblTabAusFixWaehr1 = New System.Windows.Forms.Label
		Me.lblTabAusFixSumme = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.lblTabAusFixZwischenSumme = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.cmdTabAusFixEntf = New System.Windows.Forms.Button
		Me.grdAusFix = New System.Windows.Forms.DataGrid
		Me.Standard_AusFix = New System.Windows.Forms.DataGridTableStyle
		Me.Col_1_AF = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_2_AF = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_3_AF = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_4_AF = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_5_AF = New System.Windows.Forms.DataGridTextBoxColumn
		Me.tabAusgabenVariabel = New System.Windows.Forms.TabPage
		Me.lblTabAusVarWaehr2 = New System.Windows.Forms.Label
		Me.lblTabAusVarWaehr1 = New System.Windows.Forms.Label
		Me.lblTabAusVarSumme = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.lblTabAusVarZwischenSumme = New System.Windows.Forms.Label
		Me.cmdTabAusVarEntf = New System.Windows.Forms.Button
		Me.grdAusVar = New System.Windows.Forms.DataGrid
		Me.Standard_AusVar = New System.Windows.Forms.DataGridTableStyle
		Me.Col_1_AV = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_2_AV = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_3_AV = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_4_AV = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_5_AV = New System.Windows.Forms.DataGridTextBoxColumn
		Me.tabPunkteKonten = New System.Windows.Forms.TabPage
		Me.Label18 = New System.Windows.Forms.Label
		Me.txtPunkte = New System.Windows.Forms.TextBox
		Me.lblPunktekontoName = New System.Windows.Forms.Label
		Me.grdPunkteKonten = New System.Windows.Forms.DataGrid
		Me.Standard_Punkte = New System.Windows.Forms.DataGridTableStyle
		Me.Col_1_Pkt = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_2_Pkt = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_3_Pkt = New System.Windows.Forms.DataGridTextBoxColumn
		Me.Col_4_Pkt = New System.Windows.Forms.DataGridTextBoxColumn
		Me.cmdVerwalten = New System.Windows.Forms.Button
		Me.grpGesAus = New System.Windows.Forms.GroupBox
		Me.lblGesWaehr1 = New System.Windows.Forms.Label
		Me.lblGesWaehr2 = New System.Windows.Forms.Label
		Me.lblGesWaehr3 = New System.Windows.Forms.Label
		Me.lblGesUebersch = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.lblGesAus = New System.Windows.Forms.Label
		Me.lblGesEin = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.dtpDatum = New System.Windows.Forms.DateTimePicker
		Me.Label1 = New System.Windows.Forms.Label
		Me.picLogoHaupt = New System.Windows.Forms.PictureBox
		Me.prtDocHaupt = New System.Drawing.Printing.PrintDocument
		Me.dlgPrintHaupt = New System.Windows.Forms.PrintDialog
		Me.ImgListDruck = New System.Windows.Forms.ImageList(Me.components)
		Me.ImgListLogo = New System.Windows.Forms.ImageList(Me.components)
		Me.grpEinnahmen.SuspendLayout()
		Me.grpAusgaben.SuspendLayout()
		Me.tabTabelle.SuspendLayout()
		Me.tabEinnahmen.SuspendLayout()
		CType(Me.grdEin, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabAusgabenFix.SuspendLayout()
		CType(Me.grdAusFix, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabAusgabenVariabel.SuspendLayout()
		CType(Me.grdAusVar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabPunkteKonten.SuspendLayout()
		CType(Me.grdPunkteKonten, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpGesAus.SuspendLayout()
		Me.SuspendLayout()
		'
		'mnuMain
		'
		Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDatei, Me.mnuExtras, Me.mnuHelp})
		'
		'mnuDatei
		'
		Me.mnuDatei.Index = 0
		Me.mnuDatei.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBeenden, Me.mnuDrucken})
		Me.mnuDatei.Text = "Datei"
		'
		'mnuBeenden
		'
		Me.mnuBeenden.Index = 0
		Me.mnuBeenden.Text = "Beenden"
		'
		'mnuDrucken
		'
		Me.mnuDrucken.Index = 1
		Me.mnuDrucken.Text = "Drucken"
		'
		'mnuExtras
		'
		Me.mnuExtras.Index = 1
		Me.mnuExtras.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTaschenrechner, Me.mnuWaehrRechner, Me.mnuEinkListe, Me.mnuGrafik, Me.mnuOptionen, Me.mnuKaufen, Me.mnuRegistrierung})
		Me.mnuExtras.Text = "Extras"
		'
		'mnuTaschenrechner
		'
		Me.mnuTaschenrechner.Index = 0
		Me.mnuTaschenrechner.Text = "Taschenrechner"
		'
		'mnuWaehrRechner
		'
		Me.mnuWaehrRechner.Index = 1
		Me.mnuWaehrRechner.Text = "Währungsrechner"
		'
		'mnuEinkListe
		'
		Me.mnuEinkListe.Index = 2
		Me.mnuEinkListe.Text = "Einkaufsliste"
		'
		'mnuGrafik
		'
		Me.mnuGrafik.Index = 3
		Me.mnuGrafik.Text = "Grafik"
		'
		'mnuOptionen
		'
		Me.mnuOptionen.Index = 4
		Me.mnuOptionen.Text = "Optionen"
		'
		'mnuKaufen
		'
		Me.mnuKaufen.Index = 5
		Me.mnuKaufen.Text = "Vollversion anmelden / kaufen für 1.99€"
		'
		'mnuRegistrierung
		'
		Me.mnuRegistrierung.Index = 6
		Me.mnuRegistrierung.Text = "Registrierung (via Internet)"
		'
		'mnuHelp
		'
		Me.mnuHelp.Index = 2
		Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuInfo, Me.mnuHilfe})
		Me.mnuHelp.Text = "?"
		'
		'mnuInfo
		'
		Me.mnuInfo.Index = 0
		Me.mnuInfo.Text = "Info..."
		'
		'mnuHilfe
		'
		Me.mnuHilfe.Index = 1
		Me.mnuHilfe.Shortcut = System.Windows.Forms.Shortcut.F1
		Me.mnuHilfe.Text = "Hilfe"
		'
		'grpEinnahmen
		'
		Me.grpEinnahmen.Controls.Add(Me.lblEinWaehr)
		Me.grpEinnahmen.Controls.Add(Me.txtEinBetrag)
		Me.grpEinnahmen.Controls.Add(Me.Label4)
		Me.grpEinnahmen.Controls.Add(Me.cmbEinUntKat)
		Me.grpEinnahmen.Controls.Add(Me.cmbEinKat)
		Me.grpEinnahmen.Controls.Add(Me.Label3)
		Me.grpEinnahmen.Controls.Add(Me.Label2)
		Me.grpEinnahmen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpEinnahmen.Location = New System.Drawing.Point(8, 200)
		Me.grpEinnahmen.Name = "grpEinnahmen"
		Me.grpEinnahmen.Size = New System.Drawing.Size(272, 160)
		Me.grpEinnahmen.TabIndex = 2
		Me.grpEinnahmen.TabStop = False
		Me.grpEinnahmen.Text = "Einnahmen"
		'
		'lblEinWaehr
		'
		Me.lblEinWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEinWaehr.Location = New System.Drawing.Point(184, 120)
		Me.lblEinWaehr.Name = "lblEinWaehr"
		Me.lblEinWaehr.Size = New System.Drawing.Size(48, 23)
		Me.lblEinWaehr.TabIndex = 6
		Me.lblEinWaehr.Text = "waehr"
		'
		'txtEinBetrag
		'
		Me.txtEinBetrag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEinBetrag.Location = New System.Drawing.Point(104, 120)
		Me.txtEinBetrag.Name = "txtEinBetrag"
		Me.txtEinBetrag.Size = New System.Drawing.Size(72, 20)
		Me.txtEinBetrag.TabIndex = 3
		Me.txtEinBetrag.Text = ""
		Me.txtEinBetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label4
		'
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(8, 120)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(80, 24)
		Me.Label4.TabIndex = 4
		Me.Label4.Text = "Betrag"
		'
		'cmbEinUntKat
		'
		Me.cmbEinUntKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbEinUntKat.Location = New System.Drawing.Point(104, 72)
		Me.cmbEinUntKat.Name = "cmbEinUntKat"
		Me.cmbEinUntKat.Size = New System.Drawing.Size(136, 21)
		Me.cmbEinUntKat.TabIndex = 2
		'
		'cmbEinKat
		'
		Me.cmbEinKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbEinKat.Location = New System.Drawing.Point(104, 32)
		Me.cmbEinKat.Name = "cmbEinKat"
		Me.cmbEinKat.Size = New System.Drawing.Size(136, 21)
		Me.cmbEinKat.TabIndex = 1
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(8, 72)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(80, 23)
		Me.Label3.TabIndex = 1
		Me.Label3.Text = "Unterkategorie"
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(9, 33)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(64, 23)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "Kategorie"
		'
		'grpAusgaben
		'
		Me.grpAusgaben.Controls.Add(Me.lblAusWaehr)
		Me.grpAusgaben.Controls.Add(Me.txtAusBetrag)
		Me.grpAusgaben.Controls.Add(Me.Label7)
		Me.grpAusgaben.Controls.Add(Me.cmbAusUntKat)
		Me.grpAusgaben.Controls.Add(Me.cmbAusKat)
		Me.grpAusgaben.Controls.Add(Me.Label6)
		Me.grpAusgaben.Controls.Add(Me.Label5)
		Me.grpAusgaben.Controls.Add(Me.rdbAusVar)
		Me.grpAusgaben.Controls.Add(Me.rdbAusFix)
		Me.grpAusgaben.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpAusgaben.Location = New System.Drawing.Point(8, 376)
		Me.grpAusgaben.Name = "grpAusgaben"
		Me.grpAusgaben.Size = New System.Drawing.Size(272, 200)
		Me.grpAusgaben.TabIndex = 3
		Me.grpAusgaben.TabStop = False
		Me.grpAusgaben.Text = "Ausgaben"
		'
		'lblAusWaehr
		'
		Me.lblAusWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAusWaehr.Location = New System.Drawing.Point(184, 160)
		Me.lblAusWaehr.Name = "lblAusWaehr"
		Me.lblAusWaehr.Size = New System.Drawing.Size(48, 16)
		Me.lblAusWaehr.TabIndex = 8
		Me.lblAusWaehr.Text = "waehr"
		'
		'txtAusBetrag
		'
		Me.txtAusBetrag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAusBetrag.Location = New System.Drawing.Point(104, 160)
		Me.txtAusBetrag.Name = "txtAusBetrag"
		Me.txtAusBetrag.Size = New System.Drawing.Size(72, 20)
		Me.txtAusBetrag.TabIndex = 7
		Me.txtAusBetrag.Text = ""
		Me.txtAusBetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label7
		'
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(16, 160)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(48, 16)
		Me.Label7.TabIndex = 6
		Me.Label7.Text = "Betrag"
		'
		'cmbAusUntKat
		'
		Me.cmbAusUntKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbAusUntKat.Location = New System.Drawing.Point(104, 112)
		Me.cmbAusUntKat.Name = "cmbAusUntKat"
		Me.cmbAusUntKat.Size = New System.Drawing.Size(136, 21)
		Me.cmbAusUntKat.TabIndex = 6
		'
		'cmbAusKat
		'
		Me.cmbAusKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbAusKat.Location = New System.Drawing.Point(104, 72)
		Me.cmbAusKat.Name = "cmbAusKat"
		Me.cmbAusKat.Size = New System.Drawing.Size(136, 21)
		Me.cmbAusKat.TabIndex = 5
		'
		'Label6
		'
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(16, 113)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(80, 16)
		Me.Label6.TabIndex = 3
		Me.Label6.Text = "Unterkategorie"
		'
		'Label5
		'
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(16, 74)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(80, 16)
		Me.Label5.TabIndex = 2
		Me.Label5.Text = "Kategorie"
		'
		'rdbAusVar
		'
		Me.rdbAusVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rdbAusVar.Location = New System.Drawing.Point(16, 48)
		Me.rdbAusVar.Name = "rdbAusVar"
		Me.rdbAusVar.Size = New System.Drawing.Size(120, 16)
		Me.rdbAusVar.TabIndex = 4
		Me.rdbAusVar.Text = "Variable Ausgaben"
		'
		'rdbAusFix
		'
		Me.rdbAusFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rdbAusFix.Location = New System.Drawing.Point(16, 24)
		Me.rdbAusFix.Name = "rdbAusFix"
		Me.rdbAusFix.Size = New System.Drawing.Size(120, 16)
		Me.rdbAusFix.TabIndex = 4
		Me.rdbAusFix.Text = "Fixe Ausgaben"
		'
		'tabTabelle
		'
		Me.tabTabelle.Controls.Add(Me.tabEinnahmen)
		Me.tabTabelle.Controls.Add(Me.tabAusgabenFix)
		Me.tabTabelle.Controls.Add(Me.tabAusgabenVariabel)
		Me.tabTabelle.Controls.Add(Me.tabPunkteKonten)
		Me.tabTabelle.Location = New System.Drawing.Point(307, 8)
		Me.tabTabelle.Name = "tabTabelle"
		Me.tabTabelle.SelectedIndex = 0
		Me.tabTabelle.Size = New System.Drawing.Size(432, 352)
		Me.tabTabelle.TabIndex = 0
		Me.tabTabelle.TabStop = False
		'
		'tabEinnahmen
		'
		Me.tabEinnahmen.Controls.Add(Me.lblTabEinWaehr2)
		Me.tabEinnahmen.Controls.Add(Me.lblTabEinWaehr1)
		Me.tabEinnahmen.Controls.Add(Me.lblTabEinSumme)
		Me.tabEinnahmen.Controls.Add(Me.lblTabEinZwischenSumme)
		Me.tabEinnahmen.Controls.Add(Me.Label17)
		Me.tabEinnahmen.Controls.Add(Me.Label15)
		Me.tabEinnahmen.Controls.Add(Me.cmdTabEinEntf)
		Me.tabEinnahmen.Controls.Add(Me.grdEin)
		Me.tabEinnahmen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tabEinnahmen.Location = New System.Drawing.Point(4, 22)
		Me.tabEinnahmen.Name = "tabEinnahmen"
		Me.tabEinnahmen.Size = New System.Drawing.Size(424, 326)
		Me.tabEinnahmen.TabIndex = 0
		Me.tabEinnahmen.Text = "Einnahmen"
		'
		'lblTabEinWaehr2
		'
		Me.lblTabEinWaehr2.Location = New System.Drawing.Point(368, 296)
		Me.lblTabEinWaehr2.Name = "lblTabEinWaehr2"
		Me.lblTabEinWaehr2.Size = New System.Drawing.Size(40, 16)
		Me.lblTabEinWaehr2.TabIndex = 7
		Me.lblTabEinWaehr2.Text = "waehr"
		'
		'lblTabEinWaehr1
		'
		Me.lblTabEinWaehr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTabEinWaehr1.Location = New System.Drawing.Point(368, 264)
		Me.lblTabEinWaehr1.Name = "lblTabEinWaehr1"
		Me.lblTabEinWaehr1.Size = New System.Drawing.Size(40, 16)
		Me.lblTabEinWaehr1.TabIndex = 6
		Me.lblTabEinWaehr1.Text = "waehr"
		'
		'lblTabEinSumme
		'
		Me.lblTabEinSumme.BackColor = System.Drawing.Color.White
		Me.lblTabEinSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTabEinSumme.Location = New System.Drawing.Point(304, 296)
		Me.lblTabEinSumme.Name = "lblTabEinSumme"
		Me.lblTabEinSumme.Size = New System.Drawing.Size(56, 16)
		Me.lblTabEinSumme.TabIndex = 5
		Me.lblTabEinSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblTabEinZwischenSumme
		'
		Me.lblTabEinZwischenSumme.BackColor = System.Drawing.Color.White
		Me.lblTabEinZwischenSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTabEinZwischenSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTabEinZwischenSumme.Location = New System.Drawing.Point(304, 264)
		Me.lblTabEinZwischenSumme.Name = "lblTabEinZwischenSumme"
		Me.lblTabEinZwischenSumme.Size = New System.Drawing.Size(56, 16)
		Me.lblTabEinZwischenSumme.TabIndex = 4
		Me.lblTabEinZwischenSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label17
		'
		Me.Label17.Location = New System.Drawing.Point(191, 296)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(112, 24)
		Me.Label17.TabIndex = 3
		Me.Label17.Text = "Summe Einnahmen"
		'
		'Label15
		'
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.Location = New System.Drawing.Point(191, 264)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(96, 24)
		Me.Label15.TabIndex = 2
		Me.Label15.Text = "Zwischensumme"
		'
		'cmdTabEinEntf
		'
		Me.cmdTabEinEntf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTabEinEntf.Location = New System.Drawing.Point(8, 256)
		Me.cmdTabEinEntf.Name = "cmdTabEinEntf"
		Me.cmdTabEinEntf.Size = New System.Drawing.Size(88, 24)
		Me.cmdTabEinEntf.TabIndex = 1
		Me.cmdTabEinEntf.TabStop = False
		Me.cmdTabEinEntf.Text = "Entfernen"
		'
		'grdEin
		'
		Me.grdEin.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.grdEin.CaptionVisible = False
		Me.grdEin.DataMember = ""
		Me.grdEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grdEin.GridLineColor = System.Drawing.Color.White
		Me.grdEin.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
		Me.grdEin.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.grdEin.Location = New System.Drawing.Point(8, 8)
		Me.grdEin.Name = "grdEin"
		Me.grdEin.PreferredColumnWidth = 78
		Me.grdEin.ReadOnly = True
		Me.grdEin.RowHeadersVisible = False
		Me.grdEin.Size = New System.Drawing.Size(410, 240)
		Me.grdEin.TabIndex = 0
		Me.grdEin.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.Standard_Ein})
		Me.grdEin.TabStop = False
		'
		'Standard_Ein
		'
		Me.Standard_Ein.DataGrid = Me.grdEin
		Me.Standard_Ein.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Col_1_E, Me.Col_2_E, Me.Col_3_E, Me.Col_4_E, Me.Col_5_E})
		Me.Standard_Ein.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.Standard_Ein.MappingName = "Einnahmen"
		Me.Standard_Ein.RowHeadersVisible = False
		'
		'Col_1_E
		'
		Me.Col_1_E.Format = ""
		Me.Col_1_E.FormatInfo = Nothing
		Me.Col_1_E.HeaderText = "Kategorie"
		Me.Col_1_E.MappingName = "Kategorie"
		Me.Col_1_E.Width = 95
		'
		'Col_2_E
		'
		Me.Col_2_E.Format = ""
		Me.Col_2_E.FormatInfo = Nothing
		Me.Col_2_E.HeaderText = "Unterkategorie"
		Me.Col_2_E.MappingName = "Unterkategorie"
		Me.Col_2_E.Width = 95
		'
		'Col_3_E
		'
		Me.Col_3_E.Format = ""
		Me.Col_3_E.FormatInfo = Nothing
		Me.Col_3_E.HeaderText = "Datum"
		Me.Col_3_E.MappingName = "Datum"
		Me.Col_3_E.Width = 70
		'
		'Col_4_E
		'
		Me.Col_4_E.Alignment = System.Windows.Forms.HorizontalAlignment.Right
		Me.Col_4_E.Format = ""
		Me.Col_4_E.FormatInfo = Nothing
		Me.Col_4_E.HeaderText = "Betrag"
		Me.Col_4_E.MappingName = "Betrag"
		Me.Col_4_E.Width = 70
		'
		'Col_5_E
		'
		Me.Col_5_E.Format = ""
		Me.Col_5_E.FormatInfo = Nothing
		Me.Col_5_E.HeaderText = "Währung"
		Me.Col_5_E.MappingName = "Waehrung"
		Me.Col_5_E.Width = 55
		'
		'tabAusgabenFix
		'
		Me.tabAusgabenFix.Controls.Add(Me.lblTabAusFixWaehr2)
		Me.tabAusgabenFix.Controls.Add(Me.lblTabAusFixWaehr1)
		Me.tabAusgabenFix.Controls.Add(Me.lblTabAusFixSumme)
		Me.tabAusgabenFix.Controls.Add(Me.Label16)
		Me.tabAusgabenFix.Controls.Add(Me.lblTabAusFixZwischenSumme)
		Me.tabAusgabenFix.Controls.Add(Me.Label14)
		Me.tabAusgabenFix.Controls.Add(Me.cmdTabAusFixEntf)
		Me.tabAusgabenFix.Controls.Add(Me.grdAusFix)
		Me.tabAusgabenFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tabAusgabenFix.Location = New System.Drawing.Point(4, 22)
		Me.tabAusgabenFix.Name = "tabAusgabenFix"
		Me.tabAusgabenFix.Size = New System.Drawing.Size(424, 326)
		Me.tabAusgabenFix.TabIndex = 1
		Me.tabAusgabenFix.Text = "Fixe Ausgaben"
		'
		'lblTabAusFixWaehr2
		'
		Me.lblTabAusFixWaehr2.Location = New System.Drawing.Point(368, 296)
		Me.lblTabAusFixWaehr2.Name = "lblTabAusFixWaehr2"
		Me.lblTabAusFixWaehr2.Size = New System.Drawing.Size(40, 16)
		Me.lblTabAusFixWaehr2.TabIndex = 7
		Me.lblTabAusFixWaehr2.Text = "waehr"
		'
		'lblTabAusFixWaehr1
		'
		Me.lblTabAusFixWaehr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTabAusFixWaehr1.Location = New System.Drawing.Point(368, 264)
		Me.lblTabAusFixWaehr1.Name = "lblTabAusFixWaehr1"
		Me.lblTabAusFixWaehr1.Size = New System.Drawing.Size(40, 24)
		Me.lblTabAusFixWaehr1.TabIndex = 6
		Me.lblTabAusFixWaehr1.Text = "waehr"
		'
		'lblTabAusFixSumme
		'
		Me.lblTabAusFixSumme.BackColor = System.Drawing.Color.White
		Me.lblTabAusFixSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTabAusFixSumme.Location = New System.Drawing.Point(304, 296)
		Me.lblTabAusFixSumme.Name = "lblTabAusFixSumme"
		Me.lblTabAusFixSumme.Size = New System.Drawing.Size(56, 16)
		Me.lblTabAusFixSumme.TabIndex = 5
		Me.lblTabAusFixSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label16
		'
		Me.Label16.Location = New System.Drawing.Point(176, 296)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(136, 16)
		Me.Label16.TabIndex = 4
		Me.Label16.Text = "Summe fixe Ausgaben"
		'
		'lblTabAusFixZwischenSumme
		'
		Me.lblTabAusFixZwischenSumme.BackColor = System.Drawing.Color.White
		Me.lblTabAusFixZwischenSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTabAusFixZwischenSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTabAusFixZwischenSumme.Location = New System.Drawing.Point(304, 264)
		Me.lblTabAusFixZwischenSumme.Name = "lblTabAusFixZwischenSumme"
		Me.lblTabAusFixZwischenSumme.Size = New System.Drawing.Size(56, 16)
		Me.lblTabAusFixZwischenSumme.TabIndex = 3
		Me.lblTabAusFixZwischenSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label14
		'
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.Location = New System.Drawing.Point(176, 264)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(96, 24)
		Me.Label14.TabIndex = 2
		Me.Label14.Text = "Zwischensumme"
		'
		'cmdTabAusFixEntf
		'
		Me.cmdTabAusFixEntf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTabAusFixEntf.Location = New System.Drawing.Point(8, 256)
		Me.cmdTabAusFixEntf.Name = "cmdTabAusFixEntf"
		Me.cmdTabAusFixEntf.Size = New System.Drawing.Size(88, 24)
		Me.cmdTabAusFixEntf.TabIndex = 1
		Me.cmdTabAusFixEntf.Text = "Entfernen"
		'
		'grdAusFix
		'
		Me.grdAusFix.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grdAusFix.CaptionVisible = False
		Me.grdAusFix.DataMember = ""
		Me.grdAusFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grdAusFix.GridLineColor = System.Drawing.Color.White
		Me.grdAusFix.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
		Me.grdAusFix.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.grdAusFix.Location = New System.Drawing.Point(8, 8)
		Me.grdAusFix.Name = "grdAusFix"
		Me.grdAusFix.ReadOnly = True
		Me.grdAusFix.RowHeadersVisible = False
		Me.grdAusFix.Size = New System.Drawing.Size(410, 240)
		Me.grdAusFix.TabIndex = 0
		Me.grdAusFix.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.Standard_AusFix})
		'
		'Standard_AusFix
		'
		Me.Standard_AusFix.DataGrid = Me.grdAusFix
		Me.Standard_AusFix.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Col_1_AF, Me.Col_2_AF, Me.Col_3_AF, Me.Col_4_AF, Me.Col_5_AF})
		Me.Standard_AusFix.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.Standard_AusFix.MappingName = "AusgabenFix"
		Me.Standard_AusFix.RowHeadersVisible = False
		'
		'Col_1_AF
		'
		Me.Col_1_AF.Format = ""
		Me.Col_1_AF.FormatInfo = Nothing
		Me.Col_1_AF.HeaderText = "Kategorie"
		Me.Col_1_AF.MappingName = "Kategorie"
		Me.Col_1_AF.Width = 95
		'
		'Col_2_AF
		'
		Me.Col_2_AF.Format = ""
		Me.Col_2_AF.FormatInfo = Nothing
		Me.Col_2_AF.HeaderText = "Unterkategorie"
		Me.Col_2_AF.MappingName = "Unterkategorie"
		Me.Col_2_AF.Width = 95
		'
		'Col_3_AF
		'
		Me.Col_3_AF.Format = ""
		Me.Col_3_AF.FormatInfo = Nothing
		Me.Col_3_AF.HeaderText = "Datum"
		Me.Col_3_AF.MappingName = "Datum"
		Me.Col_3_AF.Width = 70
		'
		'Col_4_AF
		'
		Me.Col_4_AF.Alignment = System.Windows.Forms.HorizontalAlignment.Right
		Me.Col_4_AF.Format = ""
		Me.Col_4_AF.FormatInfo = Nothing
		Me.Col_4_AF.HeaderText = "Betrag"
		Me.Col_4_AF.MappingName = "Betrag"
		Me.Col_4_AF.Width = 70
		'
		'Col_5_AF
		'
		Me.Col_5_AF.Format = ""
		Me.Col_5_AF.FormatInfo = Nothing
		Me.Col_5_AF.HeaderText = "Währung"
		Me.Col_5_AF.MappingName = "Waehrung"
		Me.Col_5_AF.Width = 55
		'
		'tabAusgabenVariabel
		'
		Me.tabAusgabenVariabel.Controls.Add(Me.lblTabAusVarWaehr2)
		Me.tabAusgabenVariabel.Controls.Add(Me.lblTabAusVarWaehr1)
		Me.tabAusgabenVariabel.Controls.Add(Me.lblTabAusVarSumme)
		Me.tabAusgabenVariabel.Controls.Add(Me.Label13)
		Me.tabAusgabenVariabel.Controls.Add(Me.Label12)
		Me.tabAusgabenVariabel.Controls.Add(Me.lblTabAusVarZwischenSumme)
		Me.tabAusgabenVariabel.Controls.Add(Me.cmdTabAusVarEntf)
		Me.tabAusgabenVariabel.Controls.Add(Me.grdAusVar)
		Me.tabAusgabenVariabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tabAusgabenVariabel.Location = New System.Drawing.Point(4, 22)
		Me.tabAusgabenVariabel.Name = "tabAusgabenVariabel"
		Me.tabAusgabenVariabel.Size = New System.Drawing.Size(424, 326)
		Me.tabAusgabenVariabel.TabIndex = 2
		Me.tabAusgabenVariabel.Text = "Variable Ausgaben"
		'
		'lblTabAusVarWaehr2
		'
		Me.lblTabAusVarWaehr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTabAusVarWaehr2.Location = New System.Drawing.Point(368, 296)
		Me.lblTabAusVarWaehr2.Name = "lblTabAusVarWaehr2"
		Me.lblTabAusVarWaehr2.Size = New System.Drawing.Size(48, 24)
		Me.lblTabAusVarWaehr2.TabIndex = 7
		Me.lblTabAusVarWaehr2.Text = "waehr"
		'
		'lblTabAusVarWaehr1
		'
		Me.lblTabAusVarWaehr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTabAusVarWaehr1.Location = New System.Drawing.Point(368, 264)
		Me.lblTabAusVarWaehr1.Name = "lblTabAusVarWaehr1"
		Me.lblTabAusVarWaehr1.Size = New System.Drawing.Size(48, 24)
		Me.lblTabAusVarWaehr1.TabIndex = 6
		Me.lblTabAusVarWaehr1.Text = "waehr"
		'
		'lblTabAusVarSumme
		'
		Me.lblTabAusVarSumme.BackColor = System.Drawing.Color.White
		Me.lblTabAusVarSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTabAusVarSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTabAusVarSumme.Location = New System.Drawing.Point(304, 296)
		Me.lblTabAusVarSumme.Name = "lblTabAusVarSumme"
		Me.lblTabAusVarSumme.Size = New System.Drawing.Size(56, 16)
		Me.lblTabAusVarSumme.TabIndex = 5
		Me.lblTabAusVarSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label13
		'
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.Location = New System.Drawing.Point(144, 296)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(152, 24)
		Me.Label13.TabIndex = 4
		Me.Label13.Text = "Summe variable Ausgaben"
		'
		'Label12
		'
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.Location = New System.Drawing.Point(146, 264)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(104, 24)
		Me.Label12.TabIndex = 3
		Me.Label12.Text = "Zwischensumme"
		'
		'lblTabAusVarZwischenSumme
		'
		Me.lblTabAusVarZwischenSumme.BackColor = System.Drawing.Color.White
		Me.lblTabAusVarZwischenSumme.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTabAusVarZwischenSumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTabAusVarZwischenSumme.Location = New System.Drawing.Point(304, 264)
		Me.lblTabAusVarZwischenSumme.Name = "lblTabAusVarZwischenSumme"
		Me.lblTabAusVarZwischenSumme.Size = New System.Drawing.Size(56, 16)
		Me.lblTabAusVarZwischenSumme.TabIndex = 2
		Me.lblTabAusVarZwischenSumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cmdTabAusVarEntf
		'
		Me.cmdTabAusVarEntf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdTabAusVarEntf.Location = New System.Drawing.Point(8, 256)
		Me.cmdTabAusVarEntf.Name = "cmdTabAusVarEntf"
		Me.cmdTabAusVarEntf.Size = New System.Drawing.Size(88, 24)
		Me.cmdTabAusVarEntf.TabIndex = 1
		Me.cmdTabAusVarEntf.Text = "Entfernen"
		'
		'grdAusVar
		'
		Me.grdAusVar.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grdAusVar.CaptionVisible = False
		Me.grdAusVar.DataMember = ""
		Me.grdAusVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grdAusVar.GridLineColor = System.Drawing.Color.White
		Me.grdAusVar.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
		Me.grdAusVar.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.grdAusVar.Location = New System.Drawing.Point(8, 8)
		Me.grdAusVar.Name = "grdAusVar"
		Me.grdAusVar.ReadOnly = True
		Me.grdAusVar.RowHeadersVisible = False
		Me.grdAusVar.Size = New System.Drawing.Size(410, 240)
		Me.grdAusVar.TabIndex = 0
		Me.grdAusVar.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.Standard_AusVar})
		'
		'Standard_AusVar
		'
		Me.Standard_AusVar.DataGrid = Me.grdAusVar
		Me.Standard_AusVar.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Col_1_AV, Me.Col_2_AV, Me.Col_3_AV, Me.Col_4_AV, Me.Col_5_AV})
		Me.Standard_AusVar.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.Standard_AusVar.MappingName = "AusgabenVar"
		Me.Standard_AusVar.RowHeadersVisible = False
		'
		'Col_1_AV
		'
		Me.Col_1_AV.Format = ""
		Me.Col_1_AV.FormatInfo = Nothing
		Me.Col_1_AV.HeaderText = "Kategorie"
		Me.Col_1_AV.MappingName = "Kategorie"
		Me.Col_1_AV.Width = 95
		'
		'Col_2_AV
		'
		Me.Col_2_AV.Format = ""
		Me.Col_2_AV.FormatInfo = Nothing
		Me.Col_2_AV.HeaderText = "Unterkategorie"
		Me.Col_2_AV.MappingName = "Unterkategorie"
		Me.Col_2_AV.Width = 95
		'
		'Col_3_AV
		'
		Me.Col_3_AV.Format = ""
		Me.Col_3_AV.FormatInfo = Nothing
		Me.Col_3_AV.HeaderText = "Datum"
		Me.Col_3_AV.MappingName = "Datum"
		Me.Col_3_AV.Width = 70
		'
		'Col_4_AV
		'
		Me.Col_4_AV.Alignment = System.Windows.Forms.HorizontalAlignment.Right
		Me.Col_4_AV.Format = ""
		Me.Col_4_AV.FormatInfo = Nothing
		Me.Col_4_AV.HeaderText = "Betrag"
		Me.Col_4_AV.MappingName = "Betrag"
		Me.Col_4_AV.Width = 70
		'
		'Col_5_AV
		'
		Me.Col_5_AV.Format = ""
		Me.Col_5_AV.FormatInfo = Nothing
		Me.Col_5_AV.HeaderText = "Währung"
		Me.Col_5_AV.MappingName = "Waehrung"
		Me.Col_5_AV.Width = 55
		'
		'tabPunkteKonten
		'
		Me.tabPunkteKonten.Controls.Add(Me.Label18)
		Me.tabPunkteKonten.Controls.Add(Me.txtPunkte)
		Me.tabPunkteKonten.Controls.Add(Me.lblPunktekontoName)
		Me.tabPunkteKonten.Controls.Add(Me.grdPunkteKonten)
		Me.tabPunkteKonten.Controls.Add(Me.cmdVerwalten)
		Me.tabPunkteKonten.Location = New System.Drawing.Point(4, 22)
		Me.tabPunkteKonten.Name = "tabPunkteKonten"
		Me.tabPunkteKonten.Size = New System.Drawing.Size(424, 326)
		Me.tabPunkteKonten.TabIndex = 3
		Me.tabPunkteKonten.Text = "Punktekonten"
		'
		'Label18
		'
		Me.Label18.Location = New System.Drawing.Point(368, 263)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(40, 16)
		Me.Label18.TabIndex = 3
		Me.Label18.Text = "Punkte"
		'
		'txtPunkte
		'
		Me.txtPunkte.Location = New System.Drawing.Point(296, 260)
		Me.txtPunkte.Name = "txtPunkte"
		Me.txtPunkte.Size = New System.Drawing.Size(64, 20)
		Me.txtPunkte.TabIndex = 0
		Me.txtPunkte.Text = ""
		Me.txtPunkte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblPunktekontoName
		'
		Me.lblPunktekontoName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPunktekontoName.Location = New System.Drawing.Point(152, 262)
		Me.lblPunktekontoName.Name = "lblPunktekontoName"
		Me.lblPunktekontoName.Size = New System.Drawing.Size(120, 24)
		Me.lblPunktekontoName.TabIndex = 2
		'
		'grdPunkteKonten
		'
		Me.grdPunkteKonten.CaptionVisible = False
		Me.grdPunkteKonten.DataMember = ""
		Me.grdPunkteKonten.GridLineColor = System.Drawing.Color.White
		Me.grdPunkteKonten.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
		Me.grdPunkteKonten.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.grdPunkteKonten.Location = New System.Drawing.Point(8, 8)
		Me.grdPunkteKonten.Name = "grdPunkteKonten"
		Me.grdPunkteKonten.PreferredColumnWidth = 78
		Me.grdPunkteKonten.ReadOnly = True
		Me.grdPunkteKonten.RowHeadersVisible = False
		Me.grdPunkteKonten.Size = New System.Drawing.Size(410, 240)
		Me.grdPunkteKonten.TabIndex = 0
		Me.grdPunkteKonten.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.Standard_Punkte})
		'
		'Standard_Punkte
		'
		Me.Standard_Punkte.DataGrid = Me.grdPunkteKonten
		Me.Standard_Punkte.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Col_1_Pkt, Me.Col_2_Pkt, Me.Col_3_Pkt, Me.Col_4_Pkt})
		Me.Standard_Punkte.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.Standard_Punkte.MappingName = "PunkteKonten"
		Me.Standard_Punkte.RowHeadersVisible = False
		'
		'Col_1_Pkt
		'
		Me.Col_1_Pkt.Format = ""
		Me.Col_1_Pkt.FormatInfo = Nothing
		Me.Col_1_Pkt.HeaderText = "Name"
		Me.Col_1_Pkt.MappingName = "Name"
		Me.Col_1_Pkt.Width = 105
		'
		'Col_2_Pkt
		'
		Me.Col_2_Pkt.Alignment = System.Windows.Forms.HorizontalAlignment.Right
		Me.Col_2_Pkt.Format = ""
		Me.Col_2_Pkt.FormatInfo = Nothing
		Me.Col_2_Pkt.HeaderText = "Punkte"
		Me.Col_2_Pkt.MappingName = "Punkte"
		Me.Col_2_Pkt.Width = 70
		'
		'Col_3_Pkt
		'
		Me.Col_3_Pkt.Format = ""
		Me.Col_3_Pkt.FormatInfo = Nothing
		Me.Col_3_Pkt.HeaderText = "Datum"
		Me.Col_3_Pkt.MappingName = "Datum"
		Me.Col_3_Pkt.Width = 70
		'
		'Col_4_Pkt
		'
		Me.Col_4_Pkt.Format = ""
		Me.Col_4_Pkt.FormatInfo = Nothing
		Me.Col_4_Pkt.HeaderText = "Link"
		Me.Col_4_Pkt.MappingName = "Link"
		Me.Col_4_Pkt.Width = 145
		'
		'cmdVerwalten
		'
		Me.cmdVerwalten.Location = New System.Drawing.Point(8, 256)
		Me.cmdVerwalten.Name = "cmdVerwalten"
		Me.cmdVerwalten.Size = New System.Drawing.Size(88, 24)
		Me.cmdVerwalten.TabIndex = 1
		Me.cmdVerwalten.Text = "Verwalten"
		'
		'grpGesAus
		'
		Me.grpGesAus.Controls.Add(Me.lblGesWaehr1)
		Me.grpGesAus.Controls.Add(Me.lblGesWaehr2)
		Me.grpGesAus.Controls.Add(Me.lblGesWaehr3)
		Me.grpGesAus.Controls.Add(Me.lblGesUebersch)
		Me.grpGesAus.Controls.Add(Me.Label11)
		Me.grpGesAus.Controls.Add(Me.lblGesAus)
		Me.grpGesAus.Controls.Add(Me.lblGesEin)
		Me.grpGesAus.Controls.Add(Me.Label9)
		Me.grpGesAus.Controls.Add(Me.Label8)
		Me.grpGesAus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpGesAus.Location = New System.Drawing.Point(308, 376)
		Me.grpGesAus.Name = "grpGesAus"
		Me.grpGesAus.Size = New System.Drawing.Size(432, 200)
		Me.grpGesAus.TabIndex = 5
		Me.grpGesAus.TabStop = False
		Me.grpGesAus.Text = "Gesamtübersicht"
		'
		'lblGesWaehr1
		'
		Me.lblGesWaehr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGesWaehr1.Location = New System.Drawing.Point(296, 72)
		Me.lblGesWaehr1.Name = "lblGesWaehr1"
		Me.lblGesWaehr1.Size = New System.Drawing.Size(40, 16)
		Me.lblGesWaehr1.TabIndex = 8
		Me.lblGesWaehr1.Text = "waehr"
		'
		'lblGesWaehr2
		'
		Me.lblGesWaehr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGesWaehr2.Location = New System.Drawing.Point(296, 112)
		Me.lblGesWaehr2.Name = "lblGesWaehr2"
		Me.lblGesWaehr2.Size = New System.Drawing.Size(40, 16)
		Me.lblGesWaehr2.TabIndex = 7
		Me.lblGesWaehr2.Text = "waehr"
		'
		'lblGesWaehr3
		'
		Me.lblGesWaehr3.Location = New System.Drawing.Point(296, 160)
		Me.lblGesWaehr3.Name = "lblGesWaehr3"
		Me.lblGesWaehr3.Size = New System.Drawing.Size(40, 16)
		Me.lblGesWaehr3.TabIndex = 6
		Me.lblGesWaehr3.Text = "waehr"
		'
		'lblGesUebersch
		'
		Me.lblGesUebersch.BackColor = System.Drawing.Color.White
		Me.lblGesUebersch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblGesUebersch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.lblGesUebersch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGesUebersch.Location = New System.Drawing.Point(208, 160)
		Me.lblGesUebersch.Name = "lblGesUebersch"
		Me.lblGesUebersch.Size = New System.Drawing.Size(72, 16)
		Me.lblGesUebersch.TabIndex = 5
		Me.lblGesUebersch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label11
		'
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.Location = New System.Drawing.Point(8, 160)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(192, 24)
		Me.Label11.TabIndex = 4
		Me.Label11.Text = "Monatsüberschuss / -fehlbetrag"
		'
		'lblGesAus
		'
		Me.lblGesAus.BackColor = System.Drawing.Color.White
		Me.lblGesAus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblGesAus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.lblGesAus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGesAus.Location = New System.Drawing.Point(208, 112)
		Me.lblGesAus.Name = "lblGesAus"
		Me.lblGesAus.Size = New System.Drawing.Size(72, 16)
		Me.lblGesAus.TabIndex = 3
		Me.lblGesAus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblGesEin
		'
		Me.lblGesEin.BackColor = System.Drawing.Color.White
		Me.lblGesEin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblGesEin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.lblGesEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGesEin.Location = New System.Drawing.Point(208, 72)
		Me.lblGesEin.Name = "lblGesEin"
		Me.lblGesEin.Size = New System.Drawing.Size(72, 16)
		Me.lblGesEin.TabIndex = 2
		Me.lblGesEin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label9
		'
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(8, 112)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(111, 24)
		Me.Label9.TabIndex = 1
		Me.Label9.Text = "Summe Ausgaben"
		'
		'Label8
		'
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(8, 72)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(111, 24)
		Me.Label8.TabIndex = 0
		Me.Label8.Text = "Summe Einnahmen"
		'
		'dtpDatum
		'
		Me.dtpDatum.Location = New System.Drawing.Point(88, 136)
		Me.dtpDatum.Name = "dtpDatum"
		Me.dtpDatum.Size = New System.Drawing.Size(192, 20)
		Me.dtpDatum.TabIndex = 0
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(18, 136)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(48, 16)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "Datum"
		'
		'picLogoHaupt
		'
		Me.picLogoHaupt.Image = CType(resources.GetObject("picLogoHaupt.Image"), System.Drawing.Image)
		Me.picLogoHaupt.Location = New System.Drawing.Point(24, 24)
		Me.picLogoHaupt.Name = "picLogoHaupt"
		Me.picLogoHaupt.Size = New System.Drawing.Size(256, 88)
		Me.picLogoHaupt.TabIndex = 8
		Me.picLogoHaupt.TabStop = False
		'
		'ImgListDruck
		'
		Me.ImgListDruck.ImageSize = New System.Drawing.Size(250, 35)
		Me.ImgListDruck.ImageStream = CType(resources.GetObject("ImgListDruck.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImgListDruck.TransparentColor = System.Drawing.Color.Transparent
		'
		'ImgListLogo
		'
		Me.ImgListLogo.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
		Me.ImgListLogo.ImageSize = New System.Drawing.Size(256, 88)
		Me.ImgListLogo.ImageStream = CType(resources.GetObject("ImgListLogo.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImgListLogo.TransparentColor = System.Drawing.Color.Transparent
		'
		'frmHaushaltsbuch_31
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(746, 579)
		Me.Controls.Add(Me.picLogoHaupt)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.dtpDatum)
		Me.Controls.Add(Me.grpGesAus)
		Me.Controls.Add(Me.tabTabelle)
		Me.Controls.Add(Me.grpAusgaben)
		Me.Controls.Add(Me.grpEinnahmen)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Menu = Me.mnuMain
		Me.Name = "frmHaushaltsbuch_31"
		Me.Text = "Haushaltsbuch 3.1"
		Me.grpEinnahmen.ResumeLayout(False)
		Me.grpAusgaben.ResumeLayout(False)
		Me.tabTabelle.ResumeLayout(False)
		Me.tabEinnahmen.ResumeLayout(False)
		CType(Me.grdEin, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabAusgabenFix.ResumeLayout(False)
		CType(Me.grdAusFix, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabAusgabenVariabel.ResumeLayout(False)
		CType(Me.grdAusVar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabPunkteKonten.ResumeLayout(False)
		CType(Me.grdPunkteKonten, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpGesAus.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

#End Region


End Class
