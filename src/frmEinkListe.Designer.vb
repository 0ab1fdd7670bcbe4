Partial Class frmEinkListe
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
    Friend WithEvents txtEinkListe As System.Windows.Forms.RichTextBox
    Friend WithEvents dlgPrintEinkListe As System.Windows.Forms.PrintDialog
    Friend WithEvents prtDocEinkListe As System.Drawing.Printing.PrintDocument
    Friend WithEvents tlbEinkListe As System.Windows.Forms.ToolBar
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdLoeschen As System.Windows.Forms.Button
    Friend WithEvents tlbDruck As System.Windows.Forms.ToolBarButton
    Friend WithEvents imgToolbar As System.Windows.Forms.ImageList
    Friend WithEvents picKopf As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEinkListe))
        Me.txtEinkListe = New System.Windows.Forms.RichTextBox
        Me.dlgPrintEinkListe = New System.Windows.Forms.PrintDialog
        Me.prtDocEinkListe = New System.Drawing.Printing.PrintDocument
        Me.tlbEinkListe = New System.Windows.Forms.ToolBar
        Me.tlbDruck = New System.Windows.Forms.ToolBarButton
        Me.imgToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdLoeschen = New System.Windows.Forms.Button
        Me.picKopf = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'txtEinkListe
        '
        Me.txtEinkListe.Location = New System.Drawing.Point(8, 64)
        Me.txtEinkListe.Name = "txtEinkListe"
        Me.txtEinkListe.Size = New System.Drawing.Size(416, 448)
        Me.txtEinkListe.TabIndex = 0
        Me.txtEinkListe.Text = ""
        '
        'tlbEinkListe
        '
        Me.tlbEinkListe.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tlbEinkListe.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlbDruck})
        Me.tlbEinkListe.ButtonSize = New System.Drawing.Size(32, 32)
        Me.tlbEinkListe.Dock = System.Windows.Forms.DockStyle.None
        Me.tlbEinkListe.DropDownArrows = True
        Me.tlbEinkListe.ImageList = Me.imgToolbar
        Me.tlbEinkListe.Location = New System.Drawing.Point(8, 8)
        Me.tlbEinkListe.Name = "tlbEinkListe"
        Me.tlbEinkListe.ShowToolTips = True
        Me.tlbEinkListe.Size = New System.Drawing.Size(416, 44)
        Me.tlbEinkListe.TabIndex = 4
        '
        'tlbDruck
        '
        Me.tlbDruck.ImageIndex = 0
        Me.tlbDruck.ToolTipText = "Einkaufsliste Drucken"
        '
        'imgToolbar
        '
        Me.imgToolbar.ImageSize = New System.Drawing.Size(32, 32)
        Me.imgToolbar.ImageStream = CType(resources.GetObject("imgToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(336, 528)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 24)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        '
        'cmdLoeschen
        '
        Me.cmdLoeschen.Location = New System.Drawing.Point(240, 528)
        Me.cmdLoeschen.Name = "cmdLoeschen"
        Me.cmdLoeschen.Size = New System.Drawing.Size(88, 24)
        Me.cmdLoeschen.TabIndex = 3
        Me.cmdLoeschen.Text = "Liste Löschen"
        '
        'picKopf
        '
        Me.picKopf.Image = CType(resources.GetObject("picKopf.Image"), System.Drawing.Image)
        Me.picKopf.Location = New System.Drawing.Point(8, 520)
        Me.picKopf.Name = "picKopf"
        Me.picKopf.Size = New System.Drawing.Size(176, 32)
        Me.picKopf.TabIndex = 5
        Me.picKopf.TabStop = False
        '
        'frmEinkListe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(430, 564)
        Me.Controls.Add(Me.picKopf)
        Me.Controls.Add(Me.cmdLoeschen)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.tlbEinkListe)
        Me.Controls.Add(Me.txtEinkListe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEinkListe"
        Me.Text = "Einkaufsliste"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
