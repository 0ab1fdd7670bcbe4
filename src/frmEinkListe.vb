' Edits and prints a shopping list held in the shared string EinkListe. Loading reads the list
' into the text box and disables the main form's menu entry, so only one such window can be open
' at a time. Closing writes the box back and enables the entry again. For printing, the box is
' copied into EinkListe, and then the PrintDocument events page through it. BeginPrint resets the
' character counter zähler, and each PrintPage draws a header image and a rule, fits as much of
' the remaining text as the area holds, and advances zähler by the characters that fitted.
Imports System.Drawing.Printing

Public Class frmEinkListe

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Initialisierungen nach dem Aufruf InitializeComponent() hinzufügen

    End Sub

    Private Sub frmEinkListe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormHaupt.mnuEinkListe.Enabled = False 'Dann kann nicht noch einmal ein Einkaufslistenfenster geöffnet werden
        Call EinkListe_Read(txtEinkListe)
        ' picKopf only supplies the header image for printing, so it stays hidden on the form.
        picKopf.Visible = False
    End Sub

    Private Sub frmEinkListe_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Saving happens on Closed, so closing through OK and closing the window both keep the
        ' list.
        Call EinkListe_Write(txtEinkListe)
        FormHaupt.mnuEinkListe.Enabled = True 'Jetzt kann wieder ein Eikaufslistenfenster geöffnet werden
    End Sub

    Private Sub cmdLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoeschen.Click
        Dim Warnung As MsgBoxResult

        If txtEinkListe.Text <> "" Then
            Warnung = MsgBox("Sind Sie sicher, dass Sie die Einkaufsliste komplett löschen wollen?", MsgBoxStyle.YesNo)
            If Warnung = MsgBoxResult.Yes Then
                txtEinkListe.Text = ""
                ' The shared string is cleared along with the box, so it matches the now empty
                ' list.
                EinkListe = ""
            End If
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub tlbEinkListe_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbEinkListe.ButtonClick
        ' Buttons are told apart by position: index 0 prints, and any other button does nothing.
        Dim Index As Integer = tlbEinkListe.Buttons.IndexOf(e.Button)

        Select Case Index
            Case 0 'Drucken
                If txtEinkListe.Text <> "" Then
                    ' PrintPage reads EinkListe, not the box, so the string must be refreshed
                    ' before Print.
                    EinkListe = txtEinkListe.Text  'In Druck übergeben
                    dlgPrintEinkListe.Document = prtDocEinkListe
                    If dlgPrintEinkListe.ShowDialog() = DialogResult.OK Then
                        prtDocEinkListe.Print()
                    End If
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Holds the number of characters of EinkListe already printed in the current job.
    ''' </summary>
    Private zähler As Integer

    ' A job cancelled before its last page leaves zähler standing, so every job starts at the top.
    Private Sub prtDocEinkListe_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles prtDocEinkListe.BeginPrint
        zähler = 0
    End Sub

    Private Sub prtDocEinkListe_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtDocEinkListe.PrintPage
        ' The values come from DefaultPageSettings in hundredths of an inch, not from the per-page
        ' settings in e.
        Dim breite As Integer = prtDocEinkListe.DefaultPageSettings.PaperSize.Width
        Dim höhe As Integer = prtDocEinkListe.DefaultPageSettings.PaperSize.Height
        Dim linkerRand As Integer = prtDocEinkListe.DefaultPageSettings.Margins.Left
        Dim obererRand As Integer = prtDocEinkListe.DefaultPageSettings.Margins.Top
        Dim rechterRand As Integer = prtDocEinkListe.DefaultPageSettings.Margins.Right
        Dim unteresRand As Integer = prtDocEinkListe.DefaultPageSettings.Margins.Bottom
        Dim Bild As System.Drawing.Image
        Dim Font As Font
        Dim Pen As Pen
        Dim Brush As SolidBrush
        Dim bereich As RectangleF
        Dim stringFormat As StringFormat
        Dim übergabeChar As Integer
        Dim übergabeLine As Integer

        'Bild einlesen
        Bild = picKopf.Image

        Font = New Font("Arial", 12, FontStyle.Regular)

        Brush = New SolidBrush(Color.Black)
        Pen = New Pen(Color.Black)
        stringFormat = New StringFormat(StringFormatFlags.LineLimit)

        'Achten wir darauf, dass das View-Fenster am Drucker ausreicht...
        If (prtDocEinkListe.DefaultPageSettings.Landscape) Then
            Dim t As Integer = breite
            breite = höhe
            höhe = t
        End If

        'Ausgabebereich festlegen
        bereich = New RectangleF(linkerRand, obererRand + 100, breite - linkerRand - rechterRand, höhe - obererRand - 100 - unteresRand)

        'Logo oben drucken
        e.Graphics.DrawImage(Bild, linkerRand, obererRand, 400, 60)

        'Obere Linie
        e.Graphics.DrawLine(Pen, linkerRand, obererRand + 70, breite - rechterRand, obererRand + 70)

        'Jetzt die Texte drucken
        e.Graphics.MeasureString(Mid(EinkListe, zähler + 1), Font, bereich.Size, stringFormat, übergabeChar, übergabeLine)
        e.Graphics.DrawString(Mid(EinkListe, zähler + 1), Font, Brush, bereich, stringFormat)
        ' For example, if 1800 characters of a 3000-character list fit, the next page starts at
        ' character 1801.
        zähler = zähler + übergabeChar

        'Muss noch eine Seite gedruckt werden?
        If zähler < EinkListe.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' The counter is reset after the last page so the next job starts from the beginning.
            zähler = 0
        End If
        ' Font, brush, pen and format are created for every page, so each page disposes them.
        Font.Dispose()
        Brush.Dispose()
        Pen.Dispose()
        stringFormat.Dispose()
    End Sub
End Class
