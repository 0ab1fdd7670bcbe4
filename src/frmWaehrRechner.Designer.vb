Partial Class frmWaehrRechner
    Inherits System.Windows.Forms.Form

	'Hinweis: Die folgende Prozedur ist für den Windows Form Designer erforderlich
	'Sie kann mit dem Windows Form Designer modifiziert werden.  
	'Die Verwendung des Code-Editors zum Bearbeiten ist nicht möglich.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Erforderlich für den Windows Form Designer
	Private components As System.ComponentModel.IContainer

    Friend WithEvents txtEingabe As System.Windows.Forms.TextBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cmbWaehrEin As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWaehrAus As System.Windows.Forms.ComboBox
    Friend WithEvents lblAusgabe As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    'Hinweis: Die folgenden Prozeduren sind für den Windows Form Designer erforderlich
    'Sie können mit dem Windows Form Designer modifiziert werden.  
    'Die Verwendung des Code-Editors zum Bearbeiten ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWaehrRechner))
        Me.txtEingabe = New System.Windows.Forms.TextBox
        Me.lblInfo = New System.Windows.Forms.Label
        Me.cmbWaehrEin = New System.Windows.Forms.ComboBox
        Me.cmbWaehrAus = New System.Windows.Forms.ComboBox
        Me.lblAusgabe = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'txtEingabe
        '
        Me.txtEingabe.Location = New System.Drawing.Point(8, 16)
        Me.txtEingabe.Name = "txtEingabe"
        Me.txtEingabe.Size = New System.Drawing.Size(88, 20)
        Me.txtEingabe.TabIndex = 0
        Me.txtEingabe.Text = ""
        '
        'lblInfo
        '
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInfo.Location = New System.Drawing.Point(8, 104)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(176, 32)
        Me.lblInfo.TabIndex = 2
        '
        'cmbWaehrEin
        '
        Me.cmbWaehrEin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaehrEin.Location = New System.Drawing.Point(120, 16)
        Me.cmbWaehrEin.Name = "cmbWaehrEin"
        Me.cmbWaehrEin.Size = New System.Drawing.Size(64, 21)
        Me.cmbWaehrEin.TabIndex = 3
        '
        'cmbWaehrAus
        '
        Me.cmbWaehrAus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaehrAus.Location = New System.Drawing.Point(120, 72)
        Me.cmbWaehrAus.Name = "cmbWaehrAus"
        Me.cmbWaehrAus.Size = New System.Drawing.Size(64, 21)
        Me.cmbWaehrAus.TabIndex = 4
        '
        'lblAusgabe
        '
        Me.lblAusgabe.BackColor = System.Drawing.Color.White
        Me.lblAusgabe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAusgabe.Location = New System.Drawing.Point(8, 72)
        Me.lblAusgabe.Name = "lblAusgabe"
        Me.lblAusgabe.Size = New System.Drawing.Size(88, 20)
        Me.lblAusgabe.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(38, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'frmWaehrRechner
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(194, 144)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblAusgabe)
        Me.Controls.Add(Me.cmbWaehrAus)
        Me.Controls.Add(Me.cmbWaehrEin)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.txtEingabe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmWaehrRechner"
        Me.Text = "Währungsrechner"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
