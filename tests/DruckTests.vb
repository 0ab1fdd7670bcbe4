Imports System.Drawing.Printing

''' <summary>
''' Printing through the program's own menus, print dialogs and PrintPage handlers into a print
''' preview (the machine's default printer, a PDF printer, supplies the page settings). Each
''' printed line is a band of ink on its page.
''' </summary>
Public Class DruckTests

    ''' <summary>Runs the print action, answers the print dialog with OK and returns the pages.</summary>
    Private Shared Function Drucke(ByVal p As Programm, ByVal Dokument As PrintDocument, ByVal Aktion As Action) As Bitmap()
        Dim Vorschau As New PreviewPrintController()
        Dokument.PrintController = Vorschau
        p.Beginne(Aktion)
        Dim Dialog As Form = p.Fenster(Function(f) f.Modal AndAlso Not TypeOf f Is frmHaushaltsbuch_31)
        p.Tu(Sub() Dialog.DialogResult = DialogResult.OK)
        p.Fertig()
        Return Vorschau.GetPreviewPageInfo().Select(Function(s) CType(s.Image, Bitmap)).ToArray()
    End Function

    ''' <summary>A print controller whose job is cancelled at its second page.</summary>
    Private Class Abbruch
        Inherits PreviewPrintController
        Private Seiten As Integer
        Public Overrides Function OnStartPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs) As Graphics
            Seiten += 1
            e.Cancel = Seiten > 1
            Return MyBase.OnStartPage(document, e)
        End Function
    End Class

    ''' <summary>The rows of a page, top down: whether each holds ink.</summary>
    Private Shared Function Tinte(ByVal Seite As Bitmap) As Boolean()
        Return Enumerable.Range(0, Seite.Height).Select(Function(y) Enumerable.Range(0, Seite.Width).Any(Function(x) Seite.GetPixel(x, y).GetBrightness() < 0.8)).ToArray()
    End Function

    ''' <summary>How many separate horizontal bands of ink (text lines, rules, bars) a page holds.</summary>
    Private Shared Function Baender(ByVal Seite As Bitmap) As Integer
        Dim Zeilen As Boolean() = Tinte(Seite)
        Return Enumerable.Range(0, Zeilen.Length).Count(Function(y) Zeilen(y) And (y = 0 OrElse Not Zeilen(y - 1)))
    End Function

    ''' <summary>
    ''' Landscape: the preview draws each page on portrait paper, and all ink must lie within the
    ''' landscape page's height, the paper's width.
    ''' </summary>
    Private Shared Sub InnerhalbQuerformat(ByVal Seiten As Bitmap())
        For Each Seite As Bitmap In Seiten
            Assert.DoesNotContain(True, Tinte(Seite).Skip(Seite.Width))
        Next
    End Sub

    <Fact>
    Public Sub Drucken_ZusammenfassungUndAlleZeilenUeberMehrereSeiten()
        Dim Variabel As String()() = Enumerable.Range(1, 40).Select(Function(i) HauptfensterTests.Zeile("Ausgabe" & i, i)).ToArray()
        Using p As New Programm(Sub(q)
                                    q.Monatsdatei("E_" & HauptfensterTests.Monat, HauptfensterTests.Zeile("Gehalt", 2000))
                                    q.Monatsdatei("AF_" & HauptfensterTests.Monat, HauptfensterTests.Zeile("Miete", 700))
                                    q.Monatsdatei("AV_" & HauptfensterTests.Monat, Variabel)
                                End Sub)
            Dim Seiten As Bitmap() = Drucke(p, p.Haupt.prtDocHaupt, Sub() p.Haupt.mnuDrucken.PerformClick())
            Assert.True(Seiten.Length >= 3, Seiten.Length & " pages")
            ' Just above the chart's zero line all four bars (each a tenth of the width) stand side by side.
            Dim Balken As Integer = Enumerable.Range(0, Seiten(0).Width).Count(Function(x) Seiten(0).GetPixel(x, CInt(Seiten(0).Height * 0.75)).ToArgb() = Color.Gray.ToArgb())
            Assert.True(Balken >= 4 * 60, Balken & " bar pixels")
            ' Every table page has its title band and page number; between them stand, once each,
            ' the three headings with their rules, the 42 rows and the three sums.
            Assert.Equal(3 * 3 + 42, Seiten.Skip(1).Sum(Function(s) Baender(s) - 2))

            ' The page counters start again for the next job, also after a job cancelled at its second page.
            Assert.Equal(Seiten.Length, Drucke(p, p.Haupt.prtDocHaupt, Sub() p.Haupt.mnuDrucken.PerformClick()).Length)
            p.Haupt.prtDocHaupt.PrintController = New Abbruch()
            p.Tu(Sub() p.Haupt.prtDocHaupt.Print())
            Assert.Equal(Seiten.Length, Drucke(p, p.Haupt.prtDocHaupt, Sub() p.Haupt.mnuDrucken.PerformClick()).Length)

            ' Landscape: summary and all rows on the landscape pages.
            p.Haupt.prtDocHaupt.DefaultPageSettings.Landscape = True
            Seiten = Drucke(p, p.Haupt.prtDocHaupt, Sub() p.Haupt.mnuDrucken.PerformClick())
            InnerhalbQuerformat(Seiten)
            Assert.Equal(3 * 3 + 42, Seiten.Skip(1).Sum(Function(s) Baender(s) - 2))
        End Using
    End Sub

    <Fact>
    Public Sub Drucken_WirdBeiFehlerhafterSummeVerweigert()
        Using p As New Programm(Sub(q) q.Monatsdatei("E_" & HauptfensterTests.Monat, HauptfensterTests.Zeile("Gehalt", 100, "XYZ")))
            p.Meldung(DialogResult.OK)
            Dim Begonnen As Boolean
            p.Tu(Sub()
                     AddHandler p.Haupt.prtDocHaupt.BeginPrint, Sub() Begonnen = True
                     p.Haupt.mnuDrucken.PerformClick()
                     Assert.Equal(1, Application.OpenForms.Count)
                 End Sub)
            Assert.False(Begonnen)
        End Using
    End Sub

    <Fact>
    Public Sub Einkaufsliste_DrucktJedeZeileUnterDemKopf()
        Dim Liste As String = String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(i) "Artikel " & i))
        Using p As New Programm()
            p.Vollversion()
            p.Tu(Sub() p.Haupt.mnuEinkListe.PerformClick())
            Dim Fenster As frmEinkListe = p.Fenster(Of frmEinkListe)()
            p.Tu(Sub() Fenster.txtEinkListe.Text = Liste)
            Dim Drucken As Action = Sub() GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Fenster.tlbEinkListe, {New ToolBarButtonClickEventArgs(Fenster.tlbDruck)})
            Dim Seiten As Bitmap() = Drucke(p, Fenster.prtDocEinkListe, Drucken)
            Assert.True(Seiten.Length >= 2, Seiten.Length & " pages")
            ' Each page: the rule under the header image, then its lines of the list.
            Assert.Equal(150, Seiten.Sum(Function(s) Baender(s) - 1))

            ' After a job cancelled at its second page, and in landscape.
            Fenster.prtDocEinkListe.PrintController = New Abbruch()
            p.Tu(Sub() Fenster.prtDocEinkListe.Print())
            Fenster.prtDocEinkListe.DefaultPageSettings.Landscape = True
            Seiten = Drucke(p, Fenster.prtDocEinkListe, Drucken)
            InnerhalbQuerformat(Seiten)
            Assert.Equal(150, Seiten.Sum(Function(s) Baender(s) - 1))
        End Using
    End Sub

End Class
