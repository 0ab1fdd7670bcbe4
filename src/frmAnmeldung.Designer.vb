Partial Class frmAnmeldung
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdKaufen As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents cmdAnmelden As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAnmeldung))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdKaufen = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.cmdAnmelden = New System.Windows.Forms.Button
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 48)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Um die Vollversion ""Haushaltsbuch 3.1 Premium"" für nur 1,99 € zu kaufen, klicken " & _
        "Sie bitte hier..."
        '
        'cmdKaufen
        '
        Me.cmdKaufen.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdKaufen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKaufen.Location = New System.Drawing.Point(8, 136)
        Me.cmdKaufen.Name = "cmdKaufen"
        Me.cmdKaufen.Size = New System.Drawing.Size(288, 48)
        Me.cmdKaufen.TabIndex = 1
        Me.cmdKaufen.Text = "Haushaltsbuch 3.1 PREMIUM  kaufen"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 200)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(288, 48)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Um eine bereits gekaufte Version anzumelden, geben Sie bitte hier Ihren Anmeldeco" & _
        "de ein und klicken Sie auf ""Anmelden""..."
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(8, 256)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(128, 20)
        Me.txtCode.TabIndex = 3
        Me.txtCode.Text = ""
        '
        'cmdAnmelden
        '
        Me.cmdAnmelden.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmdAnmelden.Location = New System.Drawing.Point(184, 256)
        Me.cmdAnmelden.Name = "cmdAnmelden"
        Me.cmdAnmelden.Size = New System.Drawing.Size(112, 24)
        Me.cmdAnmelden.TabIndex = 4
        Me.cmdAnmelden.Text = "Anmelden"
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(16, 8)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(280, 56)
        Me.picLogo.TabIndex = 5
        Me.picLogo.TabStop = False
        '
        'frmAnmeldung
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Orange
        Me.ClientSize = New System.Drawing.Size(306, 288)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.cmdAnmelden)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdKaufen)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAnmeldung"
        Me.Text = "Vollversion kaufen / anmelden"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
