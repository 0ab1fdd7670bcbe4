Partial Class frmGrafik
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löscher, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuDatei As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBeenden As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtras As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAnsicht As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMonat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuJahr As System.Windows.Forms.MenuItem
    Friend WithEvents picGrafik As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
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
    Friend WithEvents mnuAusgaben As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGrafik))
        Me.picGrafik = New System.Windows.Forms.PictureBox()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuDatei = New System.Windows.Forms.MenuItem()
        Me.mnuBeenden = New System.Windows.Forms.MenuItem()
        Me.mnuExtras = New System.Windows.Forms.MenuItem()
        Me.mnuAnsicht = New System.Windows.Forms.MenuItem()
        Me.mnuMonat = New System.Windows.Forms.MenuItem()
        Me.mnuAusgaben = New System.Windows.Forms.MenuItem()
        Me.mnuJahr = New System.Windows.Forms.MenuItem()
        Me.mnuOptionen = New System.Windows.Forms.MenuItem()
        Me.lblUeberWaehr4 = New System.Windows.Forms.Label()
        Me.lblUeberWaehr3 = New System.Windows.Forms.Label()
        Me.lblUeberWaehr2 = New System.Windows.Forms.Label()
        Me.lblUeberWaehr1 = New System.Windows.Forms.Label()
        Me.lblAusVar = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblUebersch = New System.Windows.Forms.Label()
        Me.lblAusFix = New System.Windows.Forms.Label()
        Me.lblEin = New System.Windows.Forms.Label()
        Me.lblMonJahr = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpUebersicht = New System.Windows.Forms.GroupBox()
        Me.grpUebersicht.SuspendLayout()
        Me.SuspendLayout()
        '
        'picGrafik
        '
        Me.picGrafik.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.picGrafik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGrafik.Location = New System.Drawing.Point(336, 12)
        Me.picGrafik.Name = "picGrafik"
        Me.picGrafik.Size = New System.Drawing.Size(488, 304)
        Me.picGrafik.TabIndex = 0
        Me.picGrafik.TabStop = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDatei, Me.mnuExtras})
        '
        'mnuDatei
        '
        Me.mnuDatei.Index = 0
        Me.mnuDatei.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBeenden})
        Me.mnuDatei.Text = "Datei"
        '
        'mnuBeenden
        '
        Me.mnuBeenden.Index = 0
        Me.mnuBeenden.Text = "Beenden"
        '
        'mnuExtras
        '
        Me.mnuExtras.Index = 1
        Me.mnuExtras.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAnsicht, Me.mnuOptionen})
        Me.mnuExtras.Text = "Extras"
        '
        'mnuAnsicht
        '
        Me.mnuAnsicht.Index = 0
        Me.mnuAnsicht.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMonat, Me.mnuAusgaben, Me.mnuJahr})
        Me.mnuAnsicht.Text = "Ansicht"
        '
        'mnuMonat
        '
        Me.mnuMonat.Index = 0
        Me.mnuMonat.Text = "Monatsübersicht"
        '
        'mnuAusgaben
        '
        Me.mnuAusgaben.Index = 1
        Me.mnuAusgaben.Text = "Ausgabenübersicht"
        '
        'mnuJahr
        '
        Me.mnuJahr.Index = 2
        Me.mnuJahr.Text = "Jahresübersicht"
        '
        'mnuOptionen
        '
        Me.mnuOptionen.Index = 1
        Me.mnuOptionen.Text = "Optionen"
        '
        'lblUeberWaehr4
        '
        Me.lblUeberWaehr4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberWaehr4.Location = New System.Drawing.Point(266, 144)
        Me.lblUeberWaehr4.Name = "lblUeberWaehr4"
        Me.lblUeberWaehr4.Size = New System.Drawing.Size(40, 24)
        Me.lblUeberWaehr4.TabIndex = 11
        Me.lblUeberWaehr4.Text = "waehr"
        '
        'lblUeberWaehr3
        '
        Me.lblUeberWaehr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberWaehr3.Location = New System.Drawing.Point(266, 104)
        Me.lblUeberWaehr3.Name = "lblUeberWaehr3"
        Me.lblUeberWaehr3.Size = New System.Drawing.Size(40, 24)
        Me.lblUeberWaehr3.TabIndex = 10
        Me.lblUeberWaehr3.Text = "waehr"
        '
        'lblUeberWaehr2
        '
        Me.lblUeberWaehr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberWaehr2.Location = New System.Drawing.Point(266, 72)
        Me.lblUeberWaehr2.Name = "lblUeberWaehr2"
        Me.lblUeberWaehr2.Size = New System.Drawing.Size(40, 24)
        Me.lblUeberWaehr2.TabIndex = 9
        Me.lblUeberWaehr2.Text = "waehr"
        '
        'lblUeberWaehr1
        '
        Me.lblUeberWaehr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberWaehr1.Location = New System.Drawing.Point(266, 40)
        Me.lblUeberWaehr1.Name = "lblUeberWaehr1"
        Me.lblUeberWaehr1.Size = New System.Drawing.Size(40, 24)
        Me.lblUeberWaehr1.TabIndex = 8
        Me.lblUeberWaehr1.Text = "waehr"
        '
        'lblAusVar
        '
        Me.lblAusVar.BackColor = System.Drawing.Color.White
        Me.lblAusVar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAusVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAusVar.Location = New System.Drawing.Point(184, 104)
        Me.lblAusVar.Name = "lblAusVar"
        Me.lblAusVar.Size = New System.Drawing.Size(72, 16)
        Me.lblAusVar.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 24)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Summe variable Ausgaben"
        '
        'lblUebersch
        '
        Me.lblUebersch.BackColor = System.Drawing.Color.White
        Me.lblUebersch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUebersch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUebersch.Location = New System.Drawing.Point(184, 144)
        Me.lblUebersch.Name = "lblUebersch"
        Me.lblUebersch.Size = New System.Drawing.Size(72, 16)
        Me.lblUebersch.TabIndex = 5
        '
        'lblAusFix
        '
        Me.lblAusFix.BackColor = System.Drawing.Color.White
        Me.lblAusFix.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAusFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAusFix.Location = New System.Drawing.Point(184, 72)
        Me.lblAusFix.Name = "lblAusFix"
        Me.lblAusFix.Size = New System.Drawing.Size(72, 16)
        Me.lblAusFix.TabIndex = 4
        '
        'lblEin
        '
        Me.lblEin.BackColor = System.Drawing.Color.White
        Me.lblEin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEin.Location = New System.Drawing.Point(184, 40)
        Me.lblEin.Name = "lblEin"
        Me.lblEin.Size = New System.Drawing.Size(72, 16)
        Me.lblEin.TabIndex = 3
        '
        'lblMonJahr
        '
        Me.lblMonJahr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonJahr.Location = New System.Drawing.Point(8, 144)
        Me.lblMonJahr.Name = "lblMonJahr"
        Me.lblMonJahr.Size = New System.Drawing.Size(176, 24)
        Me.lblMonJahr.TabIndex = 2
        Me.lblMonJahr.Text = "Monatsüberschuss / -fehlbetrag"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Summe fixe Ausgaben"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Summe Einnahmen"
        '
        'grpUebersicht
        '
        Me.grpUebersicht.Controls.Add(Me.lblUeberWaehr4)
        Me.grpUebersicht.Controls.Add(Me.lblUeberWaehr3)
        Me.grpUebersicht.Controls.Add(Me.lblUeberWaehr2)
        Me.grpUebersicht.Controls.Add(Me.lblUeberWaehr1)
        Me.grpUebersicht.Controls.Add(Me.lblAusVar)
        Me.grpUebersicht.Controls.Add(Me.Label7)
        Me.grpUebersicht.Controls.Add(Me.lblUebersch)
        Me.grpUebersicht.Controls.Add(Me.lblAusFix)
        Me.grpUebersicht.Controls.Add(Me.lblEin)
        Me.grpUebersicht.Controls.Add(Me.lblMonJahr)
        Me.grpUebersicht.Controls.Add(Me.Label2)
        Me.grpUebersicht.Controls.Add(Me.Label1)
        Me.grpUebersicht.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUebersicht.Location = New System.Drawing.Point(8, 8)
        Me.grpUebersicht.Name = "grpUebersicht"
        Me.grpUebersicht.Size = New System.Drawing.Size(320, 184)
        Me.grpUebersicht.TabIndex = 1
        Me.grpUebersicht.TabStop = False
        Me.grpUebersicht.Text = "Monatsübersicht "
        '
        'frmGrafik
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(830, 323)
        Me.Controls.Add(Me.grpUebersicht)
        Me.Controls.Add(Me.picGrafik)
        ' Mono draws no main menu on a tool window, and the views and options are reached only
        ' through this menu.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmGrafik"
        Me.Text = "Grafische Übersicht"
        Me.grpUebersicht.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
