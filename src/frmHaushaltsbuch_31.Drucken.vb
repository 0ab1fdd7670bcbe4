' Prints a monthly household summary through prtDocHaupt. The first page shows totals for income,
' fixed and variable expenses and the monthly balance, both as text and as a bar chart. The
' following pages list the rows of three tables, with a subtotal after each table. BeginPrint
' zeroes the three page-state fields, and each PrintPage call reads them to know where to continue
' and advances them before setting HasMorePages. The page counter is 0 only for the summary page;
' later, IntTmpY and IntTmpX name the next table and line, so a page that fills up resumes at the
' first undrawn item.
Partial Public Class frmHaushaltsbuch_31
    Inherits System.Windows.Forms.Form

    ' IntTmpX, IntTmpY and IntSeitenzaehler keep their values between PrintPage calls and carry
    ' the place in the job from one page to the next. IntTmpY is the table (0 to 2). IntTmpX is
    ' the line within it: 0 is the heading, 1 to Rows.Count are rows, and Rows.Count + 1 is the
    ' subtotal.
    Private IntTmpX As Integer
    Private IntTmpY As Integer
    ''' <summary>
    ''' Also drives the printed page number, which is IntSeitenzaehler + 1, so the summary is page 1
    ''' and table pages start at 2.
    ''' </summary>
    Private IntSeitenzaehler As Integer

    ' A job cancelled before its last page leaves them standing, so every job starts at the summary.
    Private Sub prtDocHaupt_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles prtDocHaupt.BeginPrint
        IntSeitenzaehler = 0
        IntTmpX = 0
        IntTmpY = 0
    End Sub

    ''' <summary>
    ''' Runs once per page. It draws the header band, page number and logo on every page, then
    ''' either the summary (counter 0) or as many table lines as fit. HasMorePages stays True until
    ''' the subtotal of the third table is drawn. All fonts, brushes and pens are created fresh here
    ''' and disposed at the end of each call.
    ''' </summary>
    Private Sub prtDocHaupt_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtDocHaupt.PrintPage
        'Druckt die Zusammenfassung
        'Druckfonts und Farben
        Dim DFontStandard As New Font("Arial", 10, FontStyle.Regular)
        ' Its Height sets the vertical step of every table line below, so changing this size
        ' changes how many lines fit on a page.
        Dim DFontTabKopf As New Font("Arial", 12, FontStyle.Regular)
        Dim DFontTabKopf2 As New Font("Arial", 12, FontStyle.Bold)
        Dim DFontAKopf As New Font("Arial", 14, FontStyle.Regular)
        Dim DFontGrKopf As New Font("Arial", 16, FontStyle.Bold)
        Dim DBrushSchwarz As New SolidBrush(Color.Black)
        Dim DBrushGrau As New SolidBrush(Color.Gray)
        Dim DPenSchwarz As New Pen(Color.Black)
        Dim DStringFormat As New StringFormat(StringFormatFlags.LineLimit)
        'Druckvariablen
        Dim IntPBreite As Integer
        Dim IntPHoehe As Integer
        Dim RctAngaben As Rectangle
        Dim RctBalken As Rectangle
        Dim RctGesamt As Rectangle
        Dim RctTabelle As Rectangle
        ' Index 0 to 2 matches IntTmpY: income, fixed expenses, variable expenses.
        Dim DTabelle(2) As DataTable
        'Druckvariablen
        Dim IntTmpHilf As Integer
        Dim IntTmpRLinks As Integer
        Dim IntTmpROben As Integer
        Dim IntTmpRRechts As Integer
        Dim IntTmpRUnten As Integer
        ' Single despite the prefix; these hold the largest and smallest of the four chart values:
        ' income, fixed, variable and balance.
        Dim IntTmpMax As Single
        Dim IntTmpMin As Single
        'Werte werden gesetzt
        IntPBreite = prtDocHaupt.DefaultPageSettings.PaperSize.Width
        IntPHoehe = prtDocHaupt.DefaultPageSettings.PaperSize.Height
        IntTmpRLinks = prtDocHaupt.DefaultPageSettings.Margins.Left
        IntTmpRRechts = prtDocHaupt.DefaultPageSettings.Margins.Right
        IntTmpROben = prtDocHaupt.DefaultPageSettings.Margins.Top
        IntTmpRUnten = prtDocHaupt.DefaultPageSettings.Margins.Bottom
        'Wenn Druck auf Querformat geändert wurde, dann Breite und Höhe tauschen
        If prtDocHaupt.DefaultPageSettings.Landscape = True Then
            'Tauschen, da sonst Probleme bei der Centerberechnung
            IntTmpHilf = IntPBreite
            ' The rectangles below, the centred title, the page number, the logo and the right end
            ' of the zero lines all use the swapped size.
            IntPBreite = IntPHoehe
            IntPHoehe = IntTmpHilf
        End If
        ' Four bands share the width between the margins. RctAngaben takes 5% of the height at the
        ' top margin and RctBalken the next 26%. RctGesamt starts a 4% gap below RctBalken, and
        ' RctTabelle, used on table pages, starts the same gap below the header. The last two stop
        ' 80 units above the bottom margin to leave room for the page number and logo. For an 827
        ' by 1169 sheet with margins of 100: header 100 to 158, text block 158 to 462, chart from
        ' 509 with height 480, table area from 205 with height 784.
        RctAngaben = New Rectangle(IntTmpRLinks, IntTmpROben, IntPBreite - IntTmpRLinks - IntTmpRRechts, CInt(IntPHoehe * 0.05))
        RctBalken = New Rectangle(IntTmpRLinks, RctAngaben.Bottom, IntPBreite - IntTmpRLinks - IntTmpRRechts, CInt(IntPHoehe * 0.26))
        RctGesamt = New Rectangle(IntTmpRLinks, CInt(RctBalken.Bottom + IntPHoehe * 0.04), IntPBreite - IntTmpRLinks - IntTmpRRechts, CInt(IntPHoehe - RctBalken.Bottom - IntTmpRUnten - IntPHoehe * 0.04 - 80))
        RctTabelle = New Rectangle(IntTmpRLinks, CInt(RctAngaben.Bottom + IntPHoehe * 0.04), IntPBreite - IntTmpRLinks - IntTmpRRechts, CInt(IntPHoehe - RctAngaben.Bottom - IntPHoehe * 0.04 - IntTmpRUnten - 80))
        'Fill text variable
        Dim StrSeiteOberText As String = "Zusammenfassung für " & MonthName(Datum.Month, False) & " " & CStr(Datum.Year)
        'Print text template + borders
        e.Graphics.FillRectangle(DBrushGrau, RctAngaben)
        e.Graphics.DrawRectangle(DPenSchwarz, RctAngaben)
        ' The x offset centres the text between the margins and the y offset centres it in the
        ' header band, both from the measured string size.
        e.Graphics.DrawString(StrSeiteOberText, DFontGrKopf, DBrushSchwarz, IntTmpRLinks + (IntPBreite - IntTmpRLinks - IntTmpRRechts - e.Graphics.MeasureString(StrSeiteOberText, DFontGrKopf).Width) / 2, IntTmpROben + (RctAngaben.Height - e.Graphics.MeasureString(StrSeiteOberText, DFontGrKopf).Height) / 2)
        ' Bottom-left, one text height above the bottom margin, inside the 80-unit strip the
        ' rectangles leave free.
        e.Graphics.DrawString("Seite " & CStr(IntSeitenzaehler + 1), DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks), CSng(IntPHoehe - IntTmpRUnten - (e.Graphics.MeasureString("Seite", DFontTabKopf).Height)))
        'Draw logo
        e.Graphics.DrawImage(ImgListDruck.Images.Item(0), IntPBreite - IntTmpRRechts - 250, IntPHoehe - IntTmpRUnten - 35)
        ' Counter 0 means the summary page; it is drawn only once per job because the counter is
        ' raised right after it.
        If IntSeitenzaehler = 0 Then
            'Print balken
            e.Graphics.DrawRectangle(DPenSchwarz, RctBalken)
            ' RctBalken is split into text rows by fractions of its height h, and each y centres
            ' the text in its band. The centres fall at h/6 for income, 5h/12 for fixed, h/2 for
            ' variable, 7h/12 for total expenses and 5h/6 for the balance; with h = 304 that is
            ' about 51, 127, 152, 177 and 253 below the top. Totals use the 14pt font at 5% and
            ' 75% of the width, the two expense parts the 12pt font at 8% and 80%; the currency
            ' name stands at 91%.
            e.Graphics.DrawString("Einnahmen:", DFontAKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.05 * RctBalken.Width), CSng(RctBalken.Top + ((1 / 3) * RctBalken.Height - e.Graphics.MeasureString("Einnahmen:", DFontAKopf).Height) / 2))
            ' The "0.00" format prints two decimals, so 1234.5 appears as 1234.50.
            e.Graphics.DrawString(Format(SummeEinnahmen, "0.00"), DFontAKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.75 * RctBalken.Width), CSng(RctBalken.Top + ((1 / 3) * RctBalken.Height - e.Graphics.MeasureString("Einnahmen:", DFontAKopf).Height) / 2))
            e.Graphics.DrawString(StandardEinstellungen.StWaehrung.Name, DFontAKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.91 * RctBalken.Width), CSng(RctBalken.Top + ((1 / 3) * RctBalken.Height - e.Graphics.MeasureString("Einnahmen:", DFontAKopf).Height) / 2))

            e.Graphics.DrawString("fixe Ausgaben:", DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.08 * RctBalken.Width), CSng(RctBalken.Top + (1 / 3) * RctBalken.Height + ((1 / 6) * RctBalken.Height - e.Graphics.MeasureString("fixe Ausgaben:", DFontTabKopf).Height) / 2))
            e.Graphics.DrawString(Format(SummeAusgabenFix, "0.00"), DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.8 * RctBalken.Width), CSng(RctBalken.Top + (1 / 3) * RctBalken.Height + ((1 / 6) * RctBalken.Height - e.Graphics.MeasureString("fixe Ausgaben:", DFontTabKopf).Height) / 2))
            e.Graphics.DrawString(StandardEinstellungen.StWaehrung.Name, DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.91 * RctBalken.Width), CSng(RctBalken.Top + (1 / 3) * RctBalken.Height + ((1 / 6) * RctBalken.Height - e.Graphics.MeasureString("fixe Ausgaben:", DFontTabKopf).Height) / 2))

            e.Graphics.DrawString("variable Ausgaben:", DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.08 * RctBalken.Width), CSng(RctBalken.Top + (1 / 3) * RctBalken.Height + ((1 / 3) * RctBalken.Height - e.Graphics.MeasureString("variable Ausgaben:", DFontTabKopf).Height) / 2))
            e.Graphics.DrawString(Format(SummeAusgabenVar, "0.00"), DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.8 * RctBalken.Width), CSng(RctBalken.Top + (1 / 3) * RctBalken.Height + ((1 / 3) * RctBalken.Height - e.Graphics.MeasureString("variable Ausgaben:", DFontTabKopf).Height) / 2))
            e.Graphics.DrawString(StandardEinstellungen.StWaehrung.Name, DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.91 * RctBalken.Width), CSng(RctBalken.Top + (1 / 3) * RctBalken.Height + ((1 / 3) * RctBalken.Height - e.Graphics.MeasureString("variable Ausgaben:", DFontTabKopf).Height) / 2))

            e.Graphics.DrawString("Ausgaben:", DFontAKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.05 * RctBalken.Width), CSng(RctBalken.Top + (1 / 3) * RctBalken.Height + (0.5 * RctBalken.Height - e.Graphics.MeasureString("Ausgaben:", DFontAKopf).Height) / 2))
            e.Graphics.DrawString(Format(SummeAusgabenFix + SummeAusgabenVar, "0.00"), DFontAKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.75 * RctBalken.Width), CSng(RctBalken.Top + (1 / 3) * RctBalken.Height + (0.5 * RctBalken.Height - e.Graphics.MeasureString("Ausgaben:", DFontAKopf).Height) / 2))
            e.Graphics.DrawString(StandardEinstellungen.StWaehrung.Name, DFontAKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.91 * RctBalken.Width), CSng(RctBalken.Top + (1 / 3) * RctBalken.Height + (0.5 * RctBalken.Height - e.Graphics.MeasureString("Ausgaben:", DFontAKopf).Height) / 2))

            e.Graphics.DrawString("Monatsüberschuss / -fehlbetrag:", DFontAKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.05 * RctBalken.Width), CSng(RctBalken.Top + (2 / 3) * RctBalken.Height + ((1 / 3) * RctBalken.Height - e.Graphics.MeasureString("Monatsüberschuss / -fehlbetrag:", DFontAKopf).Height) / 2))
            ' Income minus both expense totals; a negative value prints with its minus sign and is
            ' the deficit case of the chart below.
            e.Graphics.DrawString(Format(SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar), "0.00"), DFontAKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.75 * RctBalken.Width), CSng(RctBalken.Top + (2 / 3) * RctBalken.Height + ((1 / 3) * RctBalken.Height - e.Graphics.MeasureString("Monatsüberschuss / -fehlbetrag:", DFontAKopf).Height) / 2))
            e.Graphics.DrawString(StandardEinstellungen.StWaehrung.Name, DFontAKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.91 * RctBalken.Width), CSng(RctBalken.Top + (2 / 3) * RctBalken.Height + ((1 / 3) * RctBalken.Height - e.Graphics.MeasureString("Monatsüberschuss / -fehlbetrag:", DFontAKopf).Height) / 2))

            'Balkendiagramm
            e.Graphics.DrawRectangle(DPenSchwarz, RctGesamt)
            ' With every sum zero the scaling below would divide by zero, so only a zero line at
            ' mid-height is drawn.
            If SummeEinnahmen = 0 And SummeAusgabenFix = 0 And SummeAusgabenVar = 0 Then
                'Alle gleich null: Nulllinie, keine Balken
                e.Graphics.DrawLine(DPenSchwarz, CSng(IntTmpRLinks + 0.05 * RctGesamt.Width), CSng((RctGesamt.Top + RctGesamt.Bottom) / 2), CSng(IntPBreite - IntTmpRRechts - 0.05 * RctGesamt.Width), CSng((RctGesamt.Top + RctGesamt.Bottom) / 2))
            Else
                ' The balance is included so its bar is on the same scale as the others; the
                ' minimum decides which chart layout follows.
                IntTmpMax = Math.Max(SummeEinnahmen, SummeAusgabenFix) 'Maximum finden
                IntTmpMax = Math.Max(IntTmpMax, SummeAusgabenVar)
                IntTmpMax = Math.Max(IntTmpMax, SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar))
                IntTmpMin = Math.Min(SummeEinnahmen, SummeAusgabenFix) 'Minimum finden
                IntTmpMin = Math.Min(IntTmpMin, SummeAusgabenVar)
                IntTmpMin = Math.Min(IntTmpMin, SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar))
                ' Negative minimum: the 80% of height between the 10% and 90% marks spans max -
                ' min, and the zero line sits |min| of that span above the 90% mark. For example,
                ' income 1000, fixed 800 and variable 400 give a balance of -200, so max 1000, min
                ' -200 and span 1200. With a chart height of 480, the zero line lies 432 -
                ' 384*200/1200 = 368 below the top.
                If IntTmpMin < 0 Then
                    'Fehlbetrag -> Nullinie verschieben
                    e.Graphics.DrawLine(DPenSchwarz, CSng(IntTmpRLinks + 0.05 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * Math.Abs(IntTmpMin) / (IntTmpMax - IntTmpMin))), CSng(IntPBreite - IntTmpRRechts - 0.05 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * Math.Abs(IntTmpMin) / (IntTmpMax - IntTmpMin))))

                    'Print balken Einnahmen
                    e.Graphics.FillRectangle(DBrushGrau, CSng(IntTmpRLinks + 0.15 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * (SummeEinnahmen + Math.Abs(IntTmpMin)) / (IntTmpMax - IntTmpMin))), CSng(0.1 * RctGesamt.Width), CSng(SummeEinnahmen * 0.8 * RctGesamt.Height) / (IntTmpMax - IntTmpMin))
                    ' Each positive bar is filled grey, then outlined. Its top is the zero line
                    ' raised by value*0.8h/span and its height is the same amount, so it ends on
                    ' the zero line. In the example the income bar runs from 48 to 368 below the
                    ' chart top.
                    e.Graphics.DrawRectangle(DPenSchwarz, CSng(IntTmpRLinks + 0.15 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * (SummeEinnahmen + Math.Abs(IntTmpMin)) / (IntTmpMax - IntTmpMin))), CSng(0.1 * RctGesamt.Width), CSng(SummeEinnahmen * 0.8 * RctGesamt.Height) / (IntTmpMax - IntTmpMin))
                    ' Labels of positive bars sit half a text height below the zero line, under
                    ' their bars.
                    e.Graphics.DrawString("Einnahmen", DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.15 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * Math.Abs(IntTmpMin) / (IntTmpMax - IntTmpMin)) + 0.5 * e.Graphics.MeasureString("Einnahmen", DFontTabKopf).Height))

                    'Print balken fixe Ausgaben
                    e.Graphics.FillRectangle(DBrushGrau, CSng(IntTmpRLinks + 0.35 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * (SummeAusgabenFix + Math.Abs(IntTmpMin)) / (IntTmpMax - IntTmpMin))), CSng(0.1 * RctGesamt.Width), CSng(SummeAusgabenFix * 0.8 * RctGesamt.Height) / (IntTmpMax - IntTmpMin))
                    ' Same geometry as income at 35% of the width; bars start at 15%, 35%, 55% and
                    ' 75% and are each 10% wide.
                    e.Graphics.DrawRectangle(DPenSchwarz, CSng(IntTmpRLinks + 0.35 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * (SummeAusgabenFix + Math.Abs(IntTmpMin)) / (IntTmpMax - IntTmpMin))), CSng(0.1 * RctGesamt.Width), CSng(SummeAusgabenFix * 0.8 * RctGesamt.Height) / (IntTmpMax - IntTmpMin))
                    e.Graphics.DrawString("fixe Ausg.", DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.35 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * Math.Abs(IntTmpMin) / (IntTmpMax - IntTmpMin)) + 0.5 * e.Graphics.MeasureString("fixe Ausg.", DFontTabKopf).Height))

                    'Print balken variable Ausgaben
                    e.Graphics.FillRectangle(DBrushGrau, CSng(IntTmpRLinks + 0.55 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * (SummeAusgabenVar + Math.Abs(IntTmpMin)) / (IntTmpMax - IntTmpMin))), CSng(0.1 * RctGesamt.Width), CSng(SummeAusgabenVar * 0.8 * RctGesamt.Height) / (IntTmpMax - IntTmpMin))
                    e.Graphics.DrawRectangle(DPenSchwarz, CSng(IntTmpRLinks + 0.55 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * (SummeAusgabenVar + Math.Abs(IntTmpMin)) / (IntTmpMax - IntTmpMin))), CSng(0.1 * RctGesamt.Width), CSng(SummeAusgabenVar * 0.8 * RctGesamt.Height) / (IntTmpMax - IntTmpMin))
                    e.Graphics.DrawString("variable Ausg.", DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.55 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * Math.Abs(IntTmpMin) / (IntTmpMax - IntTmpMin)) + 0.5 * e.Graphics.MeasureString("variable Ausg.", DFontTabKopf).Height))


                    'Print balken Überschuss/Fehlbetrag
                    e.Graphics.FillRectangle(DBrushGrau, CSng(IntTmpRLinks + 0.75 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * Math.Abs(IntTmpMin) / (IntTmpMax - IntTmpMin))), CSng(0.1 * RctGesamt.Width), CSng(Math.Abs(IntTmpMin) * 0.8 * RctGesamt.Height) / (IntTmpMax - IntTmpMin))
                    ' This bar starts at the zero line and hangs down by |IntTmpMin| on the same
                    ' scale: in the example 200*384/1200 = 64, reaching the 90% mark at 432.
                    e.Graphics.DrawRectangle(DPenSchwarz, CSng(IntTmpRLinks + 0.75 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * Math.Abs(IntTmpMin) / (IntTmpMax - IntTmpMin))), CSng(0.1 * RctGesamt.Width), CSng(Math.Abs(IntTmpMin) * 0.8 * RctGesamt.Height) / (IntTmpMax - IntTmpMin))
                    ' Placed 1.5 text heights above the zero line, since the space below it is
                    ' taken by the bar.
                    e.Graphics.DrawString("Fehlbetrag", DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.75 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (0.8 * RctGesamt.Height * Math.Abs(IntTmpMin) / (IntTmpMax - IntTmpMin)) - 1.5 * e.Graphics.MeasureString("Fehlbetrag", DFontTabKopf).Height))
                Else
                    'Kein Fehlbetrag
                    'Nulllinie
                    e.Graphics.DrawLine(DPenSchwarz, CSng(IntTmpRLinks + 0.05 * RctGesamt.Width), CSng(RctGesamt.Bottom - 0.1 * RctGesamt.Height), CSng(IntPBreite - IntTmpRRechts - 0.05 * RctGesamt.Width), CSng(RctGesamt.Bottom - 0.1 * RctGesamt.Height))

                    'Print balken Einnahmen
                    e.Graphics.FillRectangle(DBrushGrau, CSng(IntTmpRLinks + 0.15 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (SummeEinnahmen * 0.8 * RctGesamt.Height / IntTmpMax)), CSng(0.1 * RctGesamt.Width), CSng(SummeEinnahmen * 0.8 * RctGesamt.Height / IntTmpMax))
                    ' With no negative value and not every sum zero, income covers both expense
                    ' totals and is above zero, so IntTmpMax is positive here. The zero line sits
                    ' at the 90% mark, and each bar rises value*0.8h/max from it, so the largest
                    ' reaches the 10% mark. For example, income 1000, fixed 500, variable 300 and
                    ' surplus 200 with h = 480 give bars 384, 192, 115.2 and 76.8 high.
                    e.Graphics.DrawRectangle(DPenSchwarz, CSng(IntTmpRLinks + 0.15 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (SummeEinnahmen * 0.8 * RctGesamt.Height / IntTmpMax)), CSng(0.1 * RctGesamt.Width), CSng(SummeEinnahmen * 0.8 * RctGesamt.Height / IntTmpMax))
                    ' Labels half a text height below the zero line, as in the deficit layout.
                    e.Graphics.DrawString("Einnahmen", DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.15 * RctGesamt.Width), CSng(RctGesamt.Bottom - 0.1 * RctGesamt.Height + 0.5 * e.Graphics.MeasureString("Einnahmen", DFontTabKopf).Height))

                    'Print balken fixe Ausgaben
                    e.Graphics.FillRectangle(DBrushGrau, CSng(IntTmpRLinks + 0.35 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (SummeAusgabenFix * 0.8 * RctGesamt.Height / IntTmpMax)), CSng(0.1 * RctGesamt.Width), CSng(SummeAusgabenFix * 0.8 * RctGesamt.Height / IntTmpMax))
                    e.Graphics.DrawRectangle(DPenSchwarz, CSng(IntTmpRLinks + 0.35 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (SummeAusgabenFix * 0.8 * RctGesamt.Height / IntTmpMax)), CSng(0.1 * RctGesamt.Width), CSng(SummeAusgabenFix * 0.8 * RctGesamt.Height / IntTmpMax))
                    e.Graphics.DrawString("fixe Ausg.", DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.35 * RctGesamt.Width), CSng(RctGesamt.Bottom - 0.1 * RctGesamt.Height + 0.5 * e.Graphics.MeasureString("fixe Ausg.", DFontTabKopf).Height))

                    'Print balken variable Ausgaben
                    e.Graphics.FillRectangle(DBrushGrau, CSng(IntTmpRLinks + 0.55 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (SummeAusgabenVar * 0.8 * RctGesamt.Height / IntTmpMax)), CSng(0.1 * RctGesamt.Width), CSng(SummeAusgabenVar * 0.8 * RctGesamt.Height / IntTmpMax))
                    e.Graphics.DrawRectangle(DPenSchwarz, CSng(IntTmpRLinks + 0.55 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - (SummeAusgabenVar * 0.8 * RctGesamt.Height / IntTmpMax)), CSng(0.1 * RctGesamt.Width), CSng(SummeAusgabenVar * 0.8 * RctGesamt.Height / IntTmpMax))
                    e.Graphics.DrawString("variable Ausg.", DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.55 * RctGesamt.Width), CSng(RctGesamt.Bottom - 0.1 * RctGesamt.Height + 0.5 * e.Graphics.MeasureString("variable Ausg.", DFontTabKopf).Height))

                    'Print balken Überschuss
                    e.Graphics.FillRectangle(DBrushGrau, CSng(IntTmpRLinks + 0.75 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - ((SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar) * 0.8 * RctGesamt.Height / IntTmpMax)), CSng(0.1 * RctGesamt.Width), CSng(((SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar) * 0.8 * RctGesamt.Height / IntTmpMax)))
                    ' Height is the balance itself, which this branch guarantees is zero or more.
                    e.Graphics.DrawRectangle(DPenSchwarz, CSng(IntTmpRLinks + 0.75 * RctGesamt.Width), CSng(RctGesamt.Top + 0.9 * RctGesamt.Height - ((SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar) * 0.8 * RctGesamt.Height / IntTmpMax)), CSng(0.1 * RctGesamt.Width), CSng(((SummeEinnahmen - SummeAusgabenFix - SummeAusgabenVar) * 0.8 * RctGesamt.Height / IntTmpMax)))
                    e.Graphics.DrawString("Überschuss", DFontTabKopf, DBrushSchwarz, CSng(IntTmpRLinks + 0.75 * RctGesamt.Width), CSng(RctGesamt.Bottom - 0.1 * RctGesamt.Height + 0.5 * e.Graphics.MeasureString("Überschuss", DFontTabKopf).Height))
                End If
            End If
            'Ende Balken

            IntSeitenzaehler += 1
            e.HasMorePages = True
        Else
            ' Offset from RctTabelle.Top, restarted on each page; IntTmpX and IntTmpY carry the
            ' position between pages instead.
            Dim IntTemp As Single = 0
            'Tabellen selektieren
            DTabelle(0) = TabelleEinnahmen
            DTabelle(1) = TabelleAusgabenFix
            DTabelle(2) = TabelleAusgabenVar
            ' Each pass draws one item (heading, row or subtotal) of the current table, advancing
            ' the offset before drawing, so the first item sits one step below the area top. The
            ' loop ends when the next slot would reach the area height, or after the third
            ' subtotal. With a 40-unit step and a 784-high area, slots 40 to 760 are used and 800
            ' ends the page.
            Do
                'Jeweils um 2 Zeilen versetzt !
                IntTemp = IntTemp + DFontTabKopf.Height * 2.0
                'Seite voll:
                If IntTemp >= RctTabelle.Height Then Exit Do
                'Spaltenkopf:
                If IntTmpX = 0 Then
                    ' Heading of a new table: the name in bold, then one more step and a rule from
                    ' 5% to 95% of the width. The heading uses two steps, and only the first is
                    ' checked against the page height.
                    Dim StrTmpKat As String
                    ' IntTmpY is 0 to 2 here, since the loop leaves as soon as it passes 2.
                    Select Case IntTmpY
                        Case 0
                            StrTmpKat = "Einnahmen"
                        Case 1
                            StrTmpKat = "Fixe Ausgaben"
                        Case 2
                            StrTmpKat = "Variable Ausgaben"
                    End Select
                    e.Graphics.DrawString(StrTmpKat, DFontTabKopf2, DBrushSchwarz, CSng(RctTabelle.Left + 0.05 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                    'Tabellenüberschrift drucken:
                    IntTemp = IntTemp + DFontTabKopf.Height * 2.0
                    'Drucke Kopfzeile:
                    e.Graphics.DrawLine(DPenSchwarz, CSng(RctTabelle.Left + 0.05 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp), CSng(RctTabelle.Right - 0.05 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                    'Info: Zähler wird erhöht, danach kann gedruckt werden !
                    IntTmpX += 1


                ElseIf IntTmpX <= (DTabelle(IntTmpY).Rows.Count) Then
                    Dim DTRow As DataRow = DTabelle(IntTmpY).Rows(IntTmpX - 1)
                    e.Graphics.DrawString(CStr(DTRow.Item("Kategorie")), DFontTabKopf, DBrushSchwarz, CSng(RctTabelle.Left + 0.06 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                    e.Graphics.DrawString(CStr(DTRow.Item("Unterkategorie")), DFontTabKopf, DBrushSchwarz, CSng(RctTabelle.Left + 0.35 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                    e.Graphics.DrawString(CStr(DTRow.Item("Betrag")), DFontTabKopf, DBrushSchwarz, CSng(RctTabelle.Left + 0.75 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                    e.Graphics.DrawString(CStr(DTRow.Item("Waehrung")), DFontTabKopf, DBrushSchwarz, CSng(RctTabelle.Left + 0.87 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                    ' IntTmpX moves only after an item is drawn, so an item stopped by the
                    ' page-full check is drawn first on the next page.
                    IntTmpX += 1
                ElseIf IntTmpX > (DTabelle(IntTmpY).Rows.Count) Then
                    'Tabellenendsummen drucken:
                    Select Case IntTmpY
                        ' Reached once IntTmpX passes Rows.Count, which for an empty table is
                        ' right after its heading. The subtotal shows the same sum as the summary
                        ' page, not a total of the printed rows.
                        Case 0
                            e.Graphics.DrawString("Summe Einnahmen:", DFontTabKopf2, DBrushSchwarz, CSng(RctTabelle.Left + 0.06 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                            e.Graphics.DrawString(Format(SummeEinnahmen, "0.00"), DFontTabKopf2, DBrushSchwarz, CSng(RctTabelle.Left + 0.75 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                            e.Graphics.DrawString(StandardEinstellungen.StWaehrung.Name, DFontTabKopf2, DBrushSchwarz, CSng(RctTabelle.Left + 0.87 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                        Case 1
                            e.Graphics.DrawString("Summe fixe Ausgaben:", DFontTabKopf2, DBrushSchwarz, CSng(RctTabelle.Left + 0.06 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                            e.Graphics.DrawString(Format(SummeAusgabenFix, "0.00"), DFontTabKopf2, DBrushSchwarz, CSng(RctTabelle.Left + 0.75 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                            e.Graphics.DrawString(StandardEinstellungen.StWaehrung.Name, DFontTabKopf2, DBrushSchwarz, CSng(RctTabelle.Left + 0.87 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                        Case 2
                            e.Graphics.DrawString("Summe variable Ausgaben:", DFontTabKopf2, DBrushSchwarz, CSng(RctTabelle.Left + 0.06 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                            e.Graphics.DrawString(Format(SummeAusgabenVar, "0.00"), DFontTabKopf2, DBrushSchwarz, CSng(RctTabelle.Left + 0.75 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                            e.Graphics.DrawString(StandardEinstellungen.StWaehrung.Name, DFontTabKopf2, DBrushSchwarz, CSng(RctTabelle.Left + 0.87 * RctTabelle.Width), CSng(RctTabelle.Top + IntTemp))
                    End Select
                    IntTemp = IntTemp + DFontTabKopf.Height * 2.0
                    IntTmpX = 0
                    IntTmpY += 1
                    ' After the third table the loop stops at once, leaving IntTmpY at 3.
                    If IntTmpY > 2 Then Exit Do
                End If
            Loop
            'Eventuell neue Seite nötig:
            If IntTemp >= RctTabelle.Height And IntTmpY < 3 Then
                'Gehe zur nächsten Seite
                IntSeitenzaehler += 1
                ' Page full with tables left: the next call resumes at the stored IntTmpX and
                ' IntTmpY. The loop exits only through its two Exit Do statements, so one of these
                ' two branches always runs.
                e.HasMorePages = True
            ElseIf IntTmpY >= 3 Then
                ' All three tables are done, so the state returns to the summary position and the
                ' job ends. If the page filled on the same pass that drew the last subtotal, this
                ' branch still runs, because IntTmpY is already 3.
                IntSeitenzaehler = 0
                IntTmpX = 0
                IntTmpY = 0
                e.HasMorePages = False
            End If
        End If
        ' Every font, brush and pen is created per call, so each is disposed before the call
        ' returns.
        DFontStandard.Dispose()
        DFontTabKopf.Dispose()
        DFontTabKopf2.Dispose()
        DFontAKopf.Dispose()
        DFontGrKopf.Dispose()
        DBrushSchwarz.Dispose()
        DBrushGrau.Dispose()
        DPenSchwarz.Dispose()
        DStringFormat.Dispose()
    End Sub

End Class
