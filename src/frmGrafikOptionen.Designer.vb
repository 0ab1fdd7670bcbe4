Partial Class frmGrafikOptionen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents cmdHintergrund As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkWerte As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblHintergrund As System.Windows.Forms.Label
    Friend WithEvents lblSaeule1 As System.Windows.Forms.Label
    Friend WithEvents lblSaeule2 As System.Windows.Forms.Label
    Friend WithEvents lblSaeule3 As System.Windows.Forms.Label
    Friend WithEvents cmdSaeule1 As System.Windows.Forms.Button
    Friend WithEvents cmdSaeule2 As System.Windows.Forms.Button
    Friend WithEvents cmdSaeule3 As System.Windows.Forms.Button
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGrafikOptionen))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdAbbrechen = New System.Windows.Forms.Button
        Me.lblHintergrund = New System.Windows.Forms.Label
        Me.cmdHintergrund = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSaeule1 = New System.Windows.Forms.Label
        Me.lblSaeule2 = New System.Windows.Forms.Label
        Me.lblSaeule3 = New System.Windows.Forms.Label
        Me.chkWerte = New System.Windows.Forms.CheckBox
        Me.cmdSaeule1 = New System.Windows.Forms.Button
        Me.cmdSaeule2 = New System.Windows.Forms.Button
        Me.cmdSaeule3 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Hintergrundfarbe"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(272, 192)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 24)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Location = New System.Drawing.Point(184, 192)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(80, 24)
        Me.cmdAbbrechen.TabIndex = 2
        Me.cmdAbbrechen.Text = "Abbrechen"
        '
        'lblHintergrund
        '
        Me.lblHintergrund.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHintergrund.Location = New System.Drawing.Point(112, 24)
        Me.lblHintergrund.Name = "lblHintergrund"
        Me.lblHintergrund.Size = New System.Drawing.Size(32, 16)
        Me.lblHintergrund.TabIndex = 3
        '
        'cmdHintergrund
        '
        Me.cmdHintergrund.Location = New System.Drawing.Point(160, 24)
        Me.cmdHintergrund.Name = "cmdHintergrund"
        Me.cmdHintergrund.Size = New System.Drawing.Size(24, 16)
        Me.cmdHintergrund.TabIndex = 4
        Me.cmdHintergrund.Text = "..."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Säulenfarben"
        '
        'lblSaeule1
        '
        Me.lblSaeule1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaeule1.Location = New System.Drawing.Point(112, 64)
        Me.lblSaeule1.Name = "lblSaeule1"
        Me.lblSaeule1.Size = New System.Drawing.Size(32, 16)
        Me.lblSaeule1.TabIndex = 6
        '
        'lblSaeule2
        '
        Me.lblSaeule2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaeule2.Location = New System.Drawing.Point(112, 96)
        Me.lblSaeule2.Name = "lblSaeule2"
        Me.lblSaeule2.Size = New System.Drawing.Size(32, 16)
        Me.lblSaeule2.TabIndex = 7
        '
        'lblSaeule3
        '
        Me.lblSaeule3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaeule3.Location = New System.Drawing.Point(112, 128)
        Me.lblSaeule3.Name = "lblSaeule3"
        Me.lblSaeule3.Size = New System.Drawing.Size(32, 16)
        Me.lblSaeule3.TabIndex = 8
        '
        'chkWerte
        '
        Me.chkWerte.Location = New System.Drawing.Point(16, 160)
        Me.chkWerte.Name = "chkWerte"
        Me.chkWerte.Size = New System.Drawing.Size(104, 16)
        Me.chkWerte.TabIndex = 9
        Me.chkWerte.Text = "Werte anzeigen"
        '
        'cmdSaeule1
        '
        Me.cmdSaeule1.Location = New System.Drawing.Point(160, 64)
        Me.cmdSaeule1.Name = "cmdSaeule1"
        Me.cmdSaeule1.Size = New System.Drawing.Size(24, 16)
        Me.cmdSaeule1.TabIndex = 10
        Me.cmdSaeule1.Text = "..."
        '
        'cmdSaeule2
        '
        Me.cmdSaeule2.Location = New System.Drawing.Point(160, 96)
        Me.cmdSaeule2.Name = "cmdSaeule2"
        Me.cmdSaeule2.Size = New System.Drawing.Size(24, 16)
        Me.cmdSaeule2.TabIndex = 11
        Me.cmdSaeule2.Text = "..."
        '
        'cmdSaeule3
        '
        Me.cmdSaeule3.Location = New System.Drawing.Point(160, 128)
        Me.cmdSaeule3.Name = "cmdSaeule3"
        Me.cmdSaeule3.Size = New System.Drawing.Size(24, 16)
        Me.cmdSaeule3.TabIndex = 12
        Me.cmdSaeule3.Text = "..."
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(200, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(216, 16)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "(Einnahmen / Monatsübersicht)"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(200, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 16)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "(fixe Ausgaben)"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(200, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 16)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "(var. Ausgaben)"
        '
        'dlgColor
        '
        Me.dlgColor.Color = System.Drawing.Color.White
        '
        'frmGrafikOptionen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(362, 224)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdSaeule3)
        Me.Controls.Add(Me.cmdSaeule2)
        Me.Controls.Add(Me.cmdSaeule1)
        Me.Controls.Add(Me.chkWerte)
        Me.Controls.Add(Me.lblSaeule3)
        Me.Controls.Add(Me.lblSaeule2)
        Me.Controls.Add(Me.lblSaeule1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdHintergrund)
        Me.Controls.Add(Me.lblHintergrund)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmGrafikOptionen"
        Me.Text = "Grafik Optionen"
        Me.ResumeLayout(False)

    End Sub
End Class
