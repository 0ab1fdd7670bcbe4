<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptionen
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabKateg As System.Windows.Forms.TabPage
    Friend WithEvents rdbAusVar As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAusFix As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents cmdZurueck As System.Windows.Forms.Button
    Friend WithEvents lstKateg As System.Windows.Forms.ListBox
    Friend WithEvents lstUntKat As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtKateg As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdKatHinzfg As System.Windows.Forms.Button
    Friend WithEvents cmdKatEntf As System.Windows.Forms.Button
    Friend WithEvents txtUntkat As System.Windows.Forms.TextBox
    Friend WithEvents rdbEin As System.Windows.Forms.RadioButton
    Friend WithEvents grpKateg As System.Windows.Forms.GroupBox
    Friend WithEvents tabOptionen As System.Windows.Forms.TabControl
    Friend WithEvents tabWaehr As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbWaehrStdWaehr As System.Windows.Forms.ComboBox
    Friend WithEvents grpWaehr As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtWaehrName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtWaehrFaktor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdWaehrHinzfg As System.Windows.Forms.Button
    Friend WithEvents cmdWaehrEntf As System.Windows.Forms.Button
    Friend WithEvents lblWaehrFaktor As System.Windows.Forms.Label
    Friend WithEvents lstWaehrWaehr As System.Windows.Forms.ListBox
    Friend WithEvents lnkKurse As System.Windows.Forms.LinkLabel
    Friend WithEvents chkDefSpeichern As System.Windows.Forms.CheckBox
    Friend WithEvents tabPunkte As System.Windows.Forms.TabPage
    Friend WithEvents lstPunkteKonten As System.Windows.Forms.ListBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lnkPunkteInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdPunkteEntfernen As System.Windows.Forms.Button
    Friend WithEvents cmdPunkteHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents txtPunkteLink As System.Windows.Forms.TextBox
    Friend WithEvents txtPunkteName As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOptionen))
        Me.tabOptionen = New System.Windows.Forms.TabControl()
        Me.TabKateg = New System.Windows.Forms.TabPage()
        Me.grpKateg = New System.Windows.Forms.GroupBox()
        Me.chkDefSpeichern = New System.Windows.Forms.CheckBox()
        Me.cmdKatEntf = New System.Windows.Forms.Button()
        Me.cmdKatHinzfg = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUntkat = New System.Windows.Forms.TextBox()
        Me.txtKateg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstUntKat = New System.Windows.Forms.ListBox()
        Me.lstKateg = New System.Windows.Forms.ListBox()
        Me.rdbAusFix = New System.Windows.Forms.RadioButton()
        Me.rdbAusVar = New System.Windows.Forms.RadioButton()
        Me.rdbEin = New System.Windows.Forms.RadioButton()
        Me.tabWaehr = New System.Windows.Forms.TabPage()
        Me.grpWaehr = New System.Windows.Forms.GroupBox()
        Me.lnkKurse = New System.Windows.Forms.LinkLabel()
        Me.lstWaehrWaehr = New System.Windows.Forms.ListBox()
        Me.lblWaehrFaktor = New System.Windows.Forms.Label()
        Me.cmdWaehrEntf = New System.Windows.Forms.Button()
        Me.cmdWaehrHinzfg = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtWaehrFaktor = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtWaehrName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbWaehrStdWaehr = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tabPunkte = New System.Windows.Forms.TabPage()
        Me.lnkPunkteInfo = New System.Windows.Forms.LinkLabel()
        Me.cmdPunkteEntfernen = New System.Windows.Forms.Button()
        Me.cmdPunkteHinzufuegen = New System.Windows.Forms.Button()
        Me.txtPunkteLink = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPunkteName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lstPunkteKonten = New System.Windows.Forms.ListBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.cmdZurueck = New System.Windows.Forms.Button()
        Me.tabOptionen.SuspendLayout()
        Me.TabKateg.SuspendLayout()
        Me.grpKateg.SuspendLayout()
        Me.tabWaehr.SuspendLayout()
        Me.grpWaehr.SuspendLayout()
        Me.tabPunkte.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabOptionen
        '
        Me.tabOptionen.Controls.Add(Me.TabKateg)
        Me.tabOptionen.Controls.Add(Me.tabWaehr)
        Me.tabOptionen.Controls.Add(Me.tabPunkte)
        Me.tabOptionen.Location = New System.Drawing.Point(8, 8)
        Me.tabOptionen.Name = "tabOptionen"
        Me.tabOptionen.SelectedIndex = 0
        Me.tabOptionen.Size = New System.Drawing.Size(458, 328)
        Me.tabOptionen.TabIndex = 0
        '
        'TabKateg
        '
        Me.TabKateg.Controls.Add(Me.grpKateg)
        Me.TabKateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabKateg.Location = New System.Drawing.Point(4, 22)
        Me.TabKateg.Name = "TabKateg"
        Me.TabKateg.Size = New System.Drawing.Size(450, 302)
        Me.TabKateg.TabIndex = 0
        Me.TabKateg.Text = "Kategorien"
        '
        'grpKateg
        '
        Me.grpKateg.Controls.Add(Me.chkDefSpeichern)
        Me.grpKateg.Controls.Add(Me.cmdKatEntf)
        Me.grpKateg.Controls.Add(Me.cmdKatHinzfg)
        Me.grpKateg.Controls.Add(Me.Label3)
        Me.grpKateg.Controls.Add(Me.txtUntkat)
        Me.grpKateg.Controls.Add(Me.txtKateg)
        Me.grpKateg.Controls.Add(Me.Label2)
        Me.grpKateg.Controls.Add(Me.Label1)
        Me.grpKateg.Controls.Add(Me.lstUntKat)
        Me.grpKateg.Controls.Add(Me.lstKateg)
        Me.grpKateg.Controls.Add(Me.rdbAusFix)
        Me.grpKateg.Controls.Add(Me.rdbAusVar)
        Me.grpKateg.Controls.Add(Me.rdbEin)
        Me.grpKateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpKateg.Location = New System.Drawing.Point(8, 8)
        Me.grpKateg.Name = "grpKateg"
        Me.grpKateg.Size = New System.Drawing.Size(434, 288)
        Me.grpKateg.TabIndex = 0
        Me.grpKateg.TabStop = False
        Me.grpKateg.Text = "Kategorien hinzufügen / entfernen"
        '
        'chkDefSpeichern
        '
        Me.chkDefSpeichern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefSpeichern.Location = New System.Drawing.Point(152, 216)
        Me.chkDefSpeichern.Name = "chkDefSpeichern"
        Me.chkDefSpeichern.Size = New System.Drawing.Size(152, 16)
        Me.chkDefSpeichern.TabIndex = 12
        Me.chkDefSpeichern.Text = "Default-Werte speichern"
        '
        'cmdKatEntf
        '
        Me.cmdKatEntf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKatEntf.Location = New System.Drawing.Point(336, 248)
        Me.cmdKatEntf.Name = "cmdKatEntf"
        Me.cmdKatEntf.Size = New System.Drawing.Size(80, 24)
        Me.cmdKatEntf.TabIndex = 11
        Me.cmdKatEntf.Text = "&Entfernen"
        '
        'cmdKatHinzfg
        '
        Me.cmdKatHinzfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKatHinzfg.Location = New System.Drawing.Point(336, 208)
        Me.cmdKatHinzfg.Name = "cmdKatHinzfg"
        Me.cmdKatHinzfg.Size = New System.Drawing.Size(80, 24)
        Me.cmdKatHinzfg.TabIndex = 10
        Me.cmdKatHinzfg.Text = "&Hinzufügen"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(38, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 24)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Neue Kategorie"
        '
        'txtUntkat
        '
        Me.txtUntkat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUntkat.Location = New System.Drawing.Point(288, 176)
        Me.txtUntkat.Name = "txtUntkat"
        Me.txtUntkat.Size = New System.Drawing.Size(128, 20)
        Me.txtUntkat.TabIndex = 8
        Me.txtUntkat.Text = ""
        '
        'txtKateg
        '
        Me.txtKateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKateg.Location = New System.Drawing.Point(152, 176)
        Me.txtKateg.Name = "txtKateg"
        Me.txtKateg.Size = New System.Drawing.Size(128, 20)
        Me.txtKateg.TabIndex = 7
        Me.txtKateg.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(289, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 24)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Unterkategorie"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(152, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 24)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Kategorie"
        '
        'lstUntKat
        '
        Me.lstUntKat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUntKat.Location = New System.Drawing.Point(288, 56)
        Me.lstUntKat.Name = "lstUntKat"
        Me.lstUntKat.Size = New System.Drawing.Size(128, 108)
        Me.lstUntKat.TabIndex = 4
        '
        'lstKateg
        '
        Me.lstKateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstKateg.Location = New System.Drawing.Point(152, 56)
        Me.lstKateg.Name = "lstKateg"
        Me.lstKateg.Size = New System.Drawing.Size(128, 108)
        Me.lstKateg.TabIndex = 3
        '
        'rdbAusFix
        '
        Me.rdbAusFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAusFix.Location = New System.Drawing.Point(8, 56)
        Me.rdbAusFix.Name = "rdbAusFix"
        Me.rdbAusFix.Size = New System.Drawing.Size(112, 24)
        Me.rdbAusFix.TabIndex = 2
        Me.rdbAusFix.Text = "Fixe Ausgaben"
        '
        'rdbAusVar
        '
        Me.rdbAusVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAusVar.Location = New System.Drawing.Point(8, 88)
        Me.rdbAusVar.Name = "rdbAusVar"
        Me.rdbAusVar.Size = New System.Drawing.Size(128, 24)
        Me.rdbAusVar.TabIndex = 1
        Me.rdbAusVar.Text = "Variable Ausgaben"
        '
        'rdbEin
        '
        Me.rdbEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbEin.Location = New System.Drawing.Point(8, 24)
        Me.rdbEin.Name = "rdbEin"
        Me.rdbEin.Size = New System.Drawing.Size(112, 24)
        Me.rdbEin.TabIndex = 0
        Me.rdbEin.Text = "Einnahmen"
        '
        'tabWaehr
        '
        Me.tabWaehr.Controls.Add(Me.grpWaehr)
        Me.tabWaehr.Controls.Add(Me.cmbWaehrStdWaehr)
        Me.tabWaehr.Controls.Add(Me.Label4)
        Me.tabWaehr.Location = New System.Drawing.Point(4, 22)
        Me.tabWaehr.Name = "tabWaehr"
        Me.tabWaehr.Size = New System.Drawing.Size(450, 302)
        Me.tabWaehr.TabIndex = 1
        Me.tabWaehr.Text = "Währung"
        '
        'grpWaehr
        '
        Me.grpWaehr.Controls.Add(Me.lnkKurse)
        Me.grpWaehr.Controls.Add(Me.lstWaehrWaehr)
        Me.grpWaehr.Controls.Add(Me.lblWaehrFaktor)
        Me.grpWaehr.Controls.Add(Me.cmdWaehrEntf)
        Me.grpWaehr.Controls.Add(Me.cmdWaehrHinzfg)
        Me.grpWaehr.Controls.Add(Me.Label8)
        Me.grpWaehr.Controls.Add(Me.txtWaehrFaktor)
        Me.grpWaehr.Controls.Add(Me.Label7)
        Me.grpWaehr.Controls.Add(Me.Label6)
        Me.grpWaehr.Controls.Add(Me.txtWaehrName)
        Me.grpWaehr.Controls.Add(Me.Label5)
        Me.grpWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpWaehr.Location = New System.Drawing.Point(8, 64)
        Me.grpWaehr.Name = "grpWaehr"
        Me.grpWaehr.Size = New System.Drawing.Size(434, 232)
        Me.grpWaehr.TabIndex = 2
        Me.grpWaehr.TabStop = False
        Me.grpWaehr.Text = "Währung hinzufügen / entfernen"
        '
        'lnkKurse
        '
        Me.lnkKurse.Location = New System.Drawing.Point(48, 200)
        Me.lnkKurse.Name = "lnkKurse"
        Me.lnkKurse.Size = New System.Drawing.Size(336, 16)
        Me.lnkKurse.TabIndex = 11
        Me.lnkKurse.TabStop = True
        Me.lnkKurse.Text = "aktuelle Umrechnungskurse aus dem Internet (www.google.de)"
        '
        'lstWaehrWaehr
        '
        Me.lstWaehrWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstWaehrWaehr.Location = New System.Drawing.Point(264, 32)
        Me.lstWaehrWaehr.Name = "lstWaehrWaehr"
        Me.lstWaehrWaehr.Size = New System.Drawing.Size(160, 108)
        Me.lstWaehrWaehr.TabIndex = 10
        '
        'lblWaehrFaktor
        '
        Me.lblWaehrFaktor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWaehrFaktor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaehrFaktor.Location = New System.Drawing.Point(264, 152)
        Me.lblWaehrFaktor.Name = "lblWaehrFaktor"
        Me.lblWaehrFaktor.Size = New System.Drawing.Size(160, 24)
        Me.lblWaehrFaktor.TabIndex = 9
        '
        'cmdWaehrEntf
        '
        Me.cmdWaehrEntf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWaehrEntf.Location = New System.Drawing.Point(128, 152)
        Me.cmdWaehrEntf.Name = "cmdWaehrEntf"
        Me.cmdWaehrEntf.Size = New System.Drawing.Size(80, 24)
        Me.cmdWaehrEntf.TabIndex = 5
        Me.cmdWaehrEntf.Text = "&Entfernen"
        '
        'cmdWaehrHinzfg
        '
        Me.cmdWaehrHinzfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWaehrHinzfg.Location = New System.Drawing.Point(128, 112)
        Me.cmdWaehrHinzfg.Name = "cmdWaehrHinzfg"
        Me.cmdWaehrHinzfg.Size = New System.Drawing.Size(80, 24)
        Me.cmdWaehrHinzfg.TabIndex = 4
        Me.cmdWaehrHinzfg.Text = "&Hinzufügen"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(208, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 24)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "EUR)"
        '
        'txtWaehrFaktor
        '
        Me.txtWaehrFaktor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWaehrFaktor.Location = New System.Drawing.Point(144, 72)
        Me.txtWaehrFaktor.Name = "txtWaehrFaktor"
        Me.txtWaehrFaktor.Size = New System.Drawing.Size(64, 20)
        Me.txtWaehrFaktor.TabIndex = 2
        Me.txtWaehrFaktor.Text = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(128, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 24)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "(="
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 24)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Umrechnungsfaktor"
        '
        'txtWaehrName
        '
        Me.txtWaehrName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWaehrName.Location = New System.Drawing.Point(144, 32)
        Me.txtWaehrName.Name = "txtWaehrName"
        Me.txtWaehrName.Size = New System.Drawing.Size(64, 20)
        Me.txtWaehrName.TabIndex = 1
        Me.txtWaehrName.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 24)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Name (Kurzzeichen)"
        '
        'cmbWaehrStdWaehr
        '
        Me.cmbWaehrStdWaehr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaehrStdWaehr.Location = New System.Drawing.Point(152, 23)
        Me.cmbWaehrStdWaehr.Name = "cmbWaehrStdWaehr"
        Me.cmbWaehrStdWaehr.Size = New System.Drawing.Size(80, 21)
        Me.cmbWaehrStdWaehr.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Standardwährung"
        '
        'tabPunkte
        '
        Me.tabPunkte.Controls.Add(Me.lnkPunkteInfo)
        Me.tabPunkte.Controls.Add(Me.cmdPunkteEntfernen)
        Me.tabPunkte.Controls.Add(Me.cmdPunkteHinzufuegen)
        Me.tabPunkte.Controls.Add(Me.txtPunkteLink)
        Me.tabPunkte.Controls.Add(Me.Label10)
        Me.tabPunkte.Controls.Add(Me.txtPunkteName)
        Me.tabPunkte.Controls.Add(Me.Label9)
        Me.tabPunkte.Controls.Add(Me.lstPunkteKonten)
        Me.tabPunkte.Location = New System.Drawing.Point(4, 22)
        Me.tabPunkte.Name = "tabPunkte"
        Me.tabPunkte.Size = New System.Drawing.Size(450, 302)
        Me.tabPunkte.TabIndex = 2
        Me.tabPunkte.Text = "Punktekonten"
        '
        'lnkPunkteInfo
        '
        Me.lnkPunkteInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkPunkteInfo.Location = New System.Drawing.Point(8, 248)
        Me.lnkPunkteInfo.Name = "lnkPunkteInfo"
        Me.lnkPunkteInfo.Size = New System.Drawing.Size(224, 32)
        Me.lnkPunkteInfo.TabIndex = 7
        Me.lnkPunkteInfo.TabStop = True
        Me.lnkPunkteInfo.Text = "Informationen zu aktuellen Punktekonten aus dem Internet (www.google.de)"
        Me.lnkPunkteInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdPunkteEntfernen
        '
        Me.cmdPunkteEntfernen.Location = New System.Drawing.Point(136, 144)
        Me.cmdPunkteEntfernen.Name = "cmdPunkteEntfernen"
        Me.cmdPunkteEntfernen.Size = New System.Drawing.Size(80, 24)
        Me.cmdPunkteEntfernen.TabIndex = 6
        Me.cmdPunkteEntfernen.Text = "&Entfernen"
        '
        'cmdPunkteHinzufuegen
        '
        Me.cmdPunkteHinzufuegen.Location = New System.Drawing.Point(136, 104)
        Me.cmdPunkteHinzufuegen.Name = "cmdPunkteHinzufuegen"
        Me.cmdPunkteHinzufuegen.Size = New System.Drawing.Size(80, 24)
        Me.cmdPunkteHinzufuegen.TabIndex = 5
        Me.cmdPunkteHinzufuegen.Text = "&Hinzufügen"
        '
        'txtPunkteLink
        '
        Me.txtPunkteLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPunkteLink.ForeColor = System.Drawing.Color.Blue
        Me.txtPunkteLink.Location = New System.Drawing.Point(72, 64)
        Me.txtPunkteLink.Name = "txtPunkteLink"
        Me.txtPunkteLink.Size = New System.Drawing.Size(144, 20)
        Me.txtPunkteLink.TabIndex = 4
        Me.txtPunkteLink.Text = ""
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 24)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "www-Link"
        '
        'txtPunkteName
        '
        Me.txtPunkteName.Location = New System.Drawing.Point(72, 24)
        Me.txtPunkteName.Name = "txtPunkteName"
        Me.txtPunkteName.Size = New System.Drawing.Size(144, 20)
        Me.txtPunkteName.TabIndex = 2
        Me.txtPunkteName.Text = ""
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 24)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Name"
        '
        'lstPunkteKonten
        '
        Me.lstPunkteKonten.Location = New System.Drawing.Point(240, 24)
        Me.lstPunkteKonten.Name = "lstPunkteKonten"
        Me.lstPunkteKonten.Size = New System.Drawing.Size(200, 264)
        Me.lstPunkteKonten.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(376, 352)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 24)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&OK"
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Location = New System.Drawing.Point(280, 352)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(88, 24)
        Me.cmdAbbrechen.TabIndex = 2
        Me.cmdAbbrechen.Text = "&Abbrechen"
        '
        'cmdZurueck
        '
        Me.cmdZurueck.Location = New System.Drawing.Point(184, 352)
        Me.cmdZurueck.Name = "cmdZurueck"
        Me.cmdZurueck.Size = New System.Drawing.Size(88, 24)
        Me.cmdZurueck.TabIndex = 3
        Me.cmdZurueck.Text = "&Zurücksetzen"
        '
        'frmOptionen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(474, 384)
        Me.Controls.Add(Me.cmdZurueck)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.tabOptionen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmOptionen"
        Me.Text = "Optionen"
        Me.tabOptionen.ResumeLayout(False)
        Me.TabKateg.ResumeLayout(False)
        Me.grpKateg.ResumeLayout(False)
        Me.tabWaehr.ResumeLayout(False)
        Me.grpWaehr.ResumeLayout(False)
        Me.tabPunkte.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
