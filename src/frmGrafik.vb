Public Class frmGrafik

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    ' frmGrafik wird beim Laden in Monatsansicht gesetzt ...
    Private Sub frmGrafik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reusing the month handler opens the window in the month view with its menu item checked.
        ' OnPaint and mnuOptionen_Click pick the view from these check marks.
        mnuMonat_Click(sender, e)
        ' falls keine Vollversion, Button deaktivieren
        If Not StandardEinstellungen.Vollversion Then mnuAusgaben.Enabled = False
    End Sub

    ' Fenster schließen
    Private Sub mnuBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBeenden.Click
        Me.Close()
    End Sub

    Private Sub mnuMonat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonat.Click
        ' Setze Konditionen beim Menue ...
        mnuJahr.Checked = False
        mnuAusgaben.Checked = False
        mnuMonat.Checked = True

        ' Male Monatsübersicht ...
        grpUebersicht.Visible = True
        ' The picture sits to the right of the group box, which ends at x 328 in the designer and
        ' further right once the form is scaled at its start.
        picGrafik.Left = grpUebersicht.Right + 8
        picGrafik.Top = 12
        picGrafik.Width = 488

        grpUebersicht.Text = "Monatsübersicht"
        lblMonJahr.Text = "Monatsüberschuss / -fehlbetrag"
        Me.Text = "Übersicht für den Monat " & MonthName(Datum.Month, False) & " " & Datum.Year

        ' -1 in any sum marks a month with an error, and all four fields show "Fehler".
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
            lblEin.Text = "Fehler"
            lblAusFix.Text = "Fehler"
            lblAusVar.Text = "Fehler"
            lblUebersch.Text = "Fehler"
        Else
            lblEin.Text = Format(SummeEinnahmen, "0.00")
            lblAusFix.Text = Format(SummeAusgabenFix, "0.00")
            lblAusVar.Text = Format(SummeAusgabenVar, "0.00")
            ' Example: income 1500, fixed 900, variable 800 shows -200.00 in red.
            lblUebersch.Text = Format(SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar), "0.00")
            ' The sign is read back from the rounded two-decimal text, not from the raw Single.
            If CSng(lblUebersch.Text) < 0 Then
                lblUebersch.ForeColor = Color.Red
            Else : lblUebersch.ForeColor = Color.Black
            End If
        End If

        lblUeberWaehr1.Text = StandardEinstellungen.StWaehrung.Name
        lblUeberWaehr2.Text = StandardEinstellungen.StWaehrung.Name
        lblUeberWaehr3.Text = StandardEinstellungen.StWaehrung.Name
        lblUeberWaehr4.Text = StandardEinstellungen.StWaehrung.Name

        Zeichne_Monat()
    End Sub

    Private Sub mnuAusgaben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAusgaben.Click
        ' Setze Konditionen beim Menue ...
        mnuMonat.Checked = False
        mnuAusgaben.Checked = True
        mnuJahr.Checked = False

        ' Male Ausgabenvergleich aus Monatsübersicht ...
        grpUebersicht.Visible = False
        ' The expense view hides the group box and widens the picture to 816, spanning the
        ' 830-unit client width.
        picGrafik.Left = 8
        picGrafik.Top = 12
        picGrafik.Width = 816

        Me.Text = "Aufteilung der Ausgaben für den Monat " & MonthName(Datum.Month, False) & " " & Datum.Year
        Zeichne_Ausgaben()
    End Sub

    ''' <summary>
    ''' Totals the twelve months in the default currency. The first month with -1 or an unknown
    ''' currency sets all labels to "Fehler".
    ''' </summary>
    Private Sub mnuJahr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJahr.Click
        ' Setze Konditionen beim Menue ...
        mnuMonat.Checked = False
        mnuAusgaben.Checked = False
        mnuJahr.Checked = True

        ' Male Jahresübersicht ...
        grpUebersicht.Visible = True
        picGrafik.Left = grpUebersicht.Right + 8
        picGrafik.Top = 12
        picGrafik.Width = 488

        grpUebersicht.Text = "Jahresübersicht"
        lblMonJahr.Text = "Jahresüberschuss / -fehlbetrag"
        Me.Text = "Übersicht für das Jahr " & Datum.Year

        ' berechne Summen für das Jahr, also 12 Monate
        Dim Monat As Integer
        Dim Waehrungsfaktor As Single
        Dim i As Integer
        ' These locals hide the module-level sums of the same name, so the year totals never
        ' overwrite the month values that Zeichne_Monat and the expense view read. As Singles they
        ' start at 0.
        Dim SummeAusgabenFix As Single
        Dim SummeAusgabenVar As Single
        Dim SummeEinnahmen As Single

        For Monat = 0 To 11 ' 12 Monate
            ' Wenn kein Wert eingetragen wurde (-1) ...
            If JahresUebersicht(Monat).SummeEin = -1 Or JahresUebersicht(Monat).SummeAusFix = -1 Or JahresUebersicht(Monat).SummeAusVar = -1 Then
                lblEin.Text = "Fehler"
                lblAusFix.Text = "Fehler"
                lblAusVar.Text = "Fehler"
                lblUebersch.Text = "Fehler"
                ' The year chart is still drawn and shows the months before the failing one.
                Zeichne_Jahr()
                Exit Sub
            End If
            ' Ermittle Summen, wobei alles auf den eingestellten Währungsfaktor hin berechnet wird ...
            ' Waehrungsfaktor ermitteln ...
            Waehrungsfaktor = 0
            For i = 0 To UBound(Waehrung)
                ' The factor is the entry currency factor divided by the default currency factor.
                ' Example: a month factor of 2 and a default factor of 0.5 give 4, so 100 stored
                ' becomes 400. It stays 0 when no currency name matches.
                If JahresUebersicht(Monat).Waehrung = Waehrung(i).Name Then Waehrungsfaktor = Waehrung(i).Faktor / StandardEinstellungen.StWaehrung.Faktor : Exit For
            Next i
            ' Kein Faktor ermittelt ...
            If Waehrungsfaktor = 0 Then
                lblEin.Text = "Fehler"
                lblAusFix.Text = "Fehler"
                lblAusVar.Text = "Fehler"
                lblUebersch.Text = "Fehler"
                Zeichne_Jahr()
                Exit Sub
            End If
            ' Addiere Summen auf:
            SummeEinnahmen += (JahresUebersicht(Monat).SummeEin * Waehrungsfaktor)
            SummeAusgabenFix += (JahresUebersicht(Monat).SummeAusFix * Waehrungsfaktor)
            SummeAusgabenVar += (JahresUebersicht(Monat).SummeAusVar * Waehrungsfaktor)
        Next Monat

        ' zeige Werte an ...
        lblEin.Text = Format(SummeEinnahmen, "0.00")
        lblAusFix.Text = Format(SummeAusgabenFix, "0.00")
        lblAusVar.Text = Format(SummeAusgabenVar, "0.00")
        lblUebersch.Text = Format(SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar), "0.00")
        If CSng(lblUebersch.Text) < 0 Then
            lblUebersch.ForeColor = Color.Red
        Else : lblUebersch.ForeColor = Color.Black
        End If
        Zeichne_Jahr()
    End Sub

    ' Zeige Optionsfenster für Grafiken an...
    Private Sub mnuOptionen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionen.Click
        Dim fOptionen As New frmGrafikOptionen
        fOptionen.ShowDialog()
        fOptionen.Dispose()
        ' Redraws after the modal dialog closes so changed colours or value display take effect at
        ' once.
        If mnuMonat.Checked Then
            Zeichne_Monat()
        ElseIf mnuAusgaben.Checked Then
            Zeichne_Ausgaben()
        Else : Zeichne_Jahr()
        End If
    End Sub

    ' Zeichne Grafik über die Einnahmen und Ausgaben des Monats ...
    Private Sub Zeichne_Monat()
        Dim grafikGemalt As Graphics

        Dim maxWert As Single
        Dim minWert As Single

        ' Stelle Hintergrundfarbe der Grafik ein und cleare Grafik ...
        picGrafik.BackColor = GrafikStandardEinstellungen.HintergrundFarbe
        ' Refresh runs before the early exits, so a month with -1 or with all sums at 0 leaves a
        ' cleared, empty box. The exits also keep maxWert from being 0 in the divisions.
        picGrafik.Refresh()

        ' Beende Funktion, falls ein Wert = -1, also Fehler ...
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then Exit Sub

        ' Beende sonst wird bei Division durch 0 gestolpert ...
        If SummeEinnahmen = 0 And SummeAusgabenFix = 0 And SummeAusgabenVar = 0 Then Exit Sub

        ' Pens, brushes and the font are made after the early exits, which would leave them undisposed.
        Dim PenSchwarz As New Pen(Color.Black)
        Dim BrushBalken As New SolidBrush(GrafikStandardEinstellungen.SaeulenFarbe_1)
        Dim FontSchrift As New Font("Microsoft Sans Serif", 3)
        Dim BrushSchrift As New SolidBrush(Color.Black)
        ' Erstelle Grafik ...
        grafikGemalt = picGrafik.CreateGraphics
        ' Setze Grenzen der Grafik ...
        grafikGemalt.ScaleTransform(picGrafik.Width / 160, picGrafik.Height / 100)

        ' Setze Pensize ...
        PenSchwarz.Width = 0.1
        ' Suche extremen Werte ...
        maxWert = Math.Max(SummeEinnahmen, SummeAusgabenFix)
        ' The surplus takes part in both extremes, so a deficit pulls minWert below 0 and selects
        ' the shifted layout below.
        maxWert = Math.Max(maxWert, SummeAusgabenVar)
        maxWert = Math.Max(maxWert, SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar))
        minWert = Math.Min(SummeEinnahmen, SummeAusgabenFix)
        minWert = Math.Min(minWert, SummeAusgabenVar)
        minWert = Math.Min(minWert, SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar))

        ' Male die Daten ...
        ' Falls Uebersch negativ:
        If minWert < 0 Then
            ' The drawing space is 160 x 100 units and the tallest bar spans 80 of them. With a
            ' deficit the baseline rises by |minWert| / (maxWert + |minWert|) * 80, so the deficit
            ' bar hangs below it. Example: income 1000, fixed 800, variable 400, deficit 200. The
            ' range is 1200, the baseline sits at 90 - 13.33 = 76.67, the income bar top is at 10
            ' and the deficit bar runs from 76.67 to 90.
            grafikGemalt.DrawLine(PenSchwarz, 8, 90 - (Math.Abs(minWert) / (maxWert + Math.Abs(minWert)) * 80), 152, 90 - (Math.Abs(minWert) / (maxWert + Math.Abs(minWert)) * 80))
            ' Einnahmen
            grafikGemalt.FillRectangle(BrushBalken, 15, 90 - (SummeEinnahmen + Math.Abs(minWert)) / (maxWert + Math.Abs(minWert)) * 80, 25, SummeEinnahmen / (maxWert + Math.Abs(minWert)) * 80)
            grafikGemalt.DrawRectangle(PenSchwarz, 15, 90 - (SummeEinnahmen + Math.Abs(minWert)) / (maxWert + Math.Abs(minWert)) * 80, 25, SummeEinnahmen / (maxWert + Math.Abs(minWert)) * 80)
            grafikGemalt.DrawString("Einnahmen", FontSchrift, BrushSchrift, 15, 92 - Math.Abs(minWert) / (maxWert + Math.Abs(minWert)) * 80)
            ' ausgaben fix
            grafikGemalt.FillRectangle(BrushBalken, 50, 90 - (SummeAusgabenFix + Math.Abs(minWert)) / (maxWert + Math.Abs(minWert)) * 80, 25, SummeAusgabenFix / (maxWert + Math.Abs(minWert)) * 80)
            grafikGemalt.DrawRectangle(PenSchwarz, 50, 90 - (SummeAusgabenFix + Math.Abs(minWert)) / (maxWert + Math.Abs(minWert)) * 80, 25, SummeAusgabenFix / (maxWert + Math.Abs(minWert)) * 80)
            grafikGemalt.DrawString("fixe Ausg.", FontSchrift, BrushSchrift, 50, 92 - Math.Abs(minWert) / (maxWert + Math.Abs(minWert)) * 80)
            ' ausgaben variabel
            grafikGemalt.FillRectangle(BrushBalken, 85, 90 - (SummeAusgabenVar + Math.Abs(minWert)) / (maxWert + Math.Abs(minWert)) * 80, 25, SummeAusgabenVar / (maxWert + Math.Abs(minWert)) * 80)
            grafikGemalt.DrawRectangle(PenSchwarz, 85, 90 - (SummeAusgabenVar + Math.Abs(minWert)) / (maxWert + Math.Abs(minWert)) * 80, 25, SummeAusgabenVar / (maxWert + Math.Abs(minWert)) * 80)
            grafikGemalt.DrawString("variable Ausg.", FontSchrift, BrushSchrift, 85, 92 - Math.Abs(minWert) / (maxWert + Math.Abs(minWert)) * 80)
            ' Fehlbetrag ...
            grafikGemalt.FillRectangle(BrushBalken, 120, 90 - Math.Abs(minWert) / (maxWert + Math.Abs(minWert)) * 80, 25, Math.Abs(minWert) / (maxWert + Math.Abs(minWert)) * 80)
            grafikGemalt.DrawRectangle(PenSchwarz, 120, 90 - Math.Abs(minWert) / (maxWert + Math.Abs(minWert)) * 80, 25, Math.Abs(minWert) / (maxWert + Math.Abs(minWert)) * 80)
            ' The deficit label sits above the baseline because its bar hangs below it.
            grafikGemalt.DrawString("Fehlbetrag", FontSchrift, BrushSchrift, 120, 83 - Math.Abs(minWert) / (maxWert + Math.Abs(minWert)) * 80)

            ' Zeige Werte an, falls eingestellt
            If GrafikStandardEinstellungen.WerteAnzeigen Then
                ' Einnahmen
                grafikGemalt.DrawString(Format(SummeEinnahmen, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, FontSchrift, BrushSchrift, 15, 83 - (SummeEinnahmen + Math.Abs(minWert)) / (maxWert + Math.Abs(minWert)) * 80)
                'Ausgaben fix
                grafikGemalt.DrawString(Format(SummeAusgabenFix, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, FontSchrift, BrushSchrift, 50, 83 - (SummeAusgabenFix + Math.Abs(minWert)) / (maxWert + Math.Abs(minWert)) * 80)
                'Ausgaben variabel
                grafikGemalt.DrawString(Format(SummeAusgabenVar, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, FontSchrift, BrushSchrift, 85, 83 - (SummeAusgabenVar + Math.Abs(minWert)) / (maxWert + Math.Abs(minWert)) * 80)
                ' Fehlbetrag
                grafikGemalt.DrawString(Format(SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar), "0.00") & " " & StandardEinstellungen.StWaehrung.Name, FontSchrift, BrushSchrift, 120, 93)
            End If

            ' SummeEinnahme - Ausgaben positiv:
        Else
            ' With no deficit the baseline stays at 90 and maxWert alone sets the scale. Example:
            ' income 1000, fixed 300, variable 200 gives an income bar 80 units tall (top at 10)
            ' and a surplus of 500 that is 40 units tall.
            grafikGemalt.DrawLine(PenSchwarz, 8, 90, 152, 90)
            ' Einnahmen
            grafikGemalt.FillRectangle(BrushBalken, 15, 90 - (SummeEinnahmen / maxWert) * 80, 25, SummeEinnahmen / maxWert * 80)
            grafikGemalt.DrawRectangle(PenSchwarz, 15, 90 - (SummeEinnahmen / maxWert) * 80, 25, SummeEinnahmen / maxWert * 80)
            grafikGemalt.DrawString("Einnahmen", FontSchrift, BrushSchrift, 15, 92)
            ' ausgaben fix
            grafikGemalt.FillRectangle(BrushBalken, 50, 90 - (SummeAusgabenFix / maxWert) * 80, 25, SummeAusgabenFix / maxWert * 80)
            grafikGemalt.DrawRectangle(PenSchwarz, 50, 90 - (SummeAusgabenFix / maxWert) * 80, 25, SummeAusgabenFix / maxWert * 80)
            grafikGemalt.DrawString("fixe Ausg.", FontSchrift, BrushSchrift, 50, 92)
            ' ausgaben variabel
            grafikGemalt.FillRectangle(BrushBalken, 85, 90 - (SummeAusgabenVar / maxWert) * 80, 25, SummeAusgabenVar / maxWert * 80)
            grafikGemalt.DrawRectangle(PenSchwarz, 85, 90 - (SummeAusgabenVar / maxWert) * 80, 25, SummeAusgabenVar / maxWert * 80)
            grafikGemalt.DrawString("variable Ausg.", FontSchrift, BrushSchrift, 85, 92)
            ' Differenz Einnahmen - Ausgaben
            grafikGemalt.FillRectangle(BrushBalken, 120, 90 - ((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / maxWert) * 80, 25, ((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / maxWert) * 80)
            grafikGemalt.DrawRectangle(PenSchwarz, 120, 90 - ((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / maxWert) * 80, 25, ((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / maxWert) * 80)
            grafikGemalt.DrawString("Überschuss", FontSchrift, BrushSchrift, 120, 92)

            ' Zeige Werte an, falls eingestellt
            If GrafikStandardEinstellungen.WerteAnzeigen Then
                ' Einnahmen
                grafikGemalt.DrawString(Format(SummeEinnahmen, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, FontSchrift, BrushSchrift, 15, 83 - (SummeEinnahmen / maxWert) * 80)
                'Ausgaben fix
                grafikGemalt.DrawString(Format(SummeAusgabenFix, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, FontSchrift, BrushSchrift, 50, 83 - (SummeAusgabenFix / maxWert) * 80)
                'Ausgaben variabel
                grafikGemalt.DrawString(Format(SummeAusgabenVar, "0.00") & " " & StandardEinstellungen.StWaehrung.Name, FontSchrift, BrushSchrift, 85, 83 - (SummeAusgabenVar / maxWert) * 80)
                ' Differenz
                grafikGemalt.DrawString(Format(SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar), "0.00") & " " & StandardEinstellungen.StWaehrung.Name, FontSchrift, BrushSchrift, 120, 83 - ((SummeEinnahmen - (SummeAusgabenFix + SummeAusgabenVar)) / maxWert) * 80)
            End If

        End If

        grafikGemalt.Dispose()
        ' Cleare Stifte ...
        PenSchwarz.Dispose()
        FontSchrift.Dispose()
        BrushSchrift.Dispose()
        BrushBalken.Dispose()
    End Sub

    ''' <summary>
    ''' Draws two pies, fixed expenses on the left at x 10 and variable expenses on the right at x
    ''' 142, in a 268 x 100 unit space, with the largest category first.
    ''' </summary>
    Private Sub Zeichne_Ausgaben()
        Dim Farbe(9) As Color
        Dim grafikGemalt As Graphics
        Dim j As Integer

        Dim SummeAusg_Name(0) As String ' Namenfeld
        Dim SummeAusg_Betrag(0) As Single ' Beträge pro Ausgabenname
        Dim n As Integer ' Zähler

        Dim AnfangWinkel As Single
        Dim EndWinkel As Single

        Dim y As Single ' Position der Kennzeichnung

        ' Stelle Hintergrundfarbe der Grafik ein und cleare Grafik ...
        picGrafik.BackColor = GrafikStandardEinstellungen.HintergrundFarbe
        ' Clears first, then stops when the month has -1 or both expense sums are 0.
        picGrafik.Refresh()

        ' Brich Funktion ab, wenn kein Wert in Monat eingetragen wurde ...
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then Exit Sub

        ' Brich auch ab, wenn SummeAusgaben = 0
        If SummeAusgabenFix = 0 And SummeAusgabenVar = 0 Then Exit Sub

        ' As in Zeichne_Monat, made after the early exits.
        Dim PenSchwarz As New Pen(Color.Black)
        Dim BrushBalken As New SolidBrush(GrafikStandardEinstellungen.SaeulenFarbe_1)
        Dim FontSchrift As New Font("Microsoft Sans Serif", 3)
        Dim FontUeberschrift As New Font("Microsoft Sans Serif", 3, FontStyle.Bold)
        Dim BrushSchrift As New SolidBrush(Color.Black)
        ' Erstelle Grafik ...
        grafikGemalt = picGrafik.CreateGraphics
        ' Setze Grenzen der Grafik ...
        grafikGemalt.ScaleTransform(picGrafik.Width / 268, picGrafik.Height / 100)

        ' Setze Pensize ...
        PenSchwarz.Width = 0.1

        ' Farben der Ausgabenarten
        Farbe(0) = Color.Red
        Farbe(1) = Color.Blue
        Farbe(2) = Color.Green
        Farbe(3) = Color.Yellow
        Farbe(4) = Color.Black
        Farbe(5) = Color.Orange
        Farbe(6) = Color.Violet
        Farbe(7) = Color.Chocolate
        Farbe(8) = Color.Cyan
        Farbe(9) = Color.Gray

        ' Male die Überschriften
        grafikGemalt.DrawString("fixe Ausgaben", FontUeberschrift, BrushSchrift, 23, 5)
        grafikGemalt.DrawString("variable Ausgaben", FontUeberschrift, BrushSchrift, 152, 5)

        ' Male die Daten ...
        ' Male zuerst fixe Ausgaben ...
        ' Werte ermitteln ...
        Gruppiere_Ausgaben(TabelleAusgabenFix, SummeAusg_Name, SummeAusg_Betrag)
        ' erste y und AnfangWinkel festlegen
        y = 15
        ' Angles start at 0, the three o'clock position, and run clockwise as GDI+ measures them.
        AnfangWinkel = 0
        ' Erstelle die Grafik ..
        For j = 0 To UBound(SummeAusg_Name) ' Schleife über gesamtes Namensfeld
            ' Without fixed expenses there is no pie: each share would be 0 / 0.
            If SummeAusgabenFix = 0 Then Exit For
            ' There are ten colours, so the eleventh category reuses red.
            If n > 9 Then n = 0 ' falls n > 9 (Array Farben) zurücksetzen auf 0
            ' A slice takes its share of SummeAusgabenFix times 360 degrees, for example 300 of
            ' 400 gives 270 degrees and the next slice starts there. The slices close the circle
            ' only when the grouped amounts add up to SummeAusgabenFix.
            EndWinkel = AnfangWinkel + SummeAusg_Betrag(j) / SummeAusgabenFix * 360
            ' Zeichne Kreisabschnitt
            BrushBalken.Color = Farbe(n)
            grafikGemalt.FillPie(BrushBalken, 10, 20, 55, 55, AnfangWinkel, EndWinkel - AnfangWinkel)
            grafikGemalt.DrawPie(PenSchwarz, 10, 20, 55, 55, AnfangWinkel, EndWinkel - AnfangWinkel)
            ' Zeichne Kennzeichnung
            ' Falls Grenze erreicht, nur Hinweis auf weitere zeichnen
            If y < 87 Then
                ' Rows at y 15 to 79 (nine rows) get a swatch and a label. Each further category
                ' prints "...und weitere..." on its own row from 87 on.
                grafikGemalt.FillRectangle(BrushBalken, 75, y, 10, 5)
                grafikGemalt.DrawRectangle(PenSchwarz, 75, y, 10, 5)
                grafikGemalt.DrawString(SummeAusg_Name(j) & " (" & Format(SummeAusg_Betrag(j) / SummeAusgabenFix * 100, "0.0") & " %)", FontSchrift, BrushSchrift, 88, y)
            Else
                grafikGemalt.DrawString("...und weitere...", FontSchrift, BrushSchrift, 88, y)
            End If
            y = y + 8 ' nächstes Y
            AnfangWinkel = EndWinkel ' nächster Anfangswinkel
            n = n + 1
        Next j

        ' Male jetzt die variablen Ausgaben ...
        ' Werte ermitteln ...
        n = 0
        ' Reset the colour index and legend row, and shrink both arrays back to one empty slot.
        ' Gruppiere_Ausgaben treats slot 0 with amount 0 as free, so without the ReDim the fixed
        ' categories would carry over into the variable pie.
        y = 15
        ReDim SummeAusg_Name(0)
        ReDim SummeAusg_Betrag(0)
        Gruppiere_Ausgaben(TabelleAusgabenVar, SummeAusg_Name, SummeAusg_Betrag)
        ' AnfangWinkel festlegen
        AnfangWinkel = 0
        ' Erstelle die Grafik ..
        For j = 0 To UBound(SummeAusg_Name) ' Schleife über gesamtes Namensfeld
            If SummeAusgabenVar = 0 Then Exit For
            If n > 9 Then n = 0
            ' Endwinkel
            EndWinkel = AnfangWinkel + SummeAusg_Betrag(j) / SummeAusgabenVar * 360
            ' Zeichne Kreisabschnitt
            BrushBalken.Color = Farbe(n)
            ' The right pie mirrors the left one, 132 units further right, with its legend at 207
            ' and 220.
            grafikGemalt.FillPie(BrushBalken, 142, 20, 55, 55, AnfangWinkel, EndWinkel - AnfangWinkel)
            grafikGemalt.DrawPie(PenSchwarz, 142, 20, 55, 55, AnfangWinkel, EndWinkel - AnfangWinkel)
            ' Zeichne Kennzeichnung
            ' Falls Grenze erreicht, nur Hinweis auf weitere zeichnen
            If y < 87 Then
                grafikGemalt.FillRectangle(BrushBalken, 207, y, 10, 5)
                grafikGemalt.DrawRectangle(PenSchwarz, 207, y, 10, 5)
                grafikGemalt.DrawString(SummeAusg_Name(j) & " (" & Format(SummeAusg_Betrag(j) / SummeAusgabenVar * 100, "0.0") & " %)", FontSchrift, BrushSchrift, 220, y)
            Else
                grafikGemalt.DrawString("...und weitere...", FontSchrift, BrushSchrift, 220, y)
            End If
            y = y + 8 ' nächstes Y
            AnfangWinkel = EndWinkel
            n = n + 1
        Next j

        grafikGemalt.Dispose()
        ' Cleare Stifte ...
        PenSchwarz.Dispose()
        FontSchrift.Dispose()
        FontUeberschrift.Dispose()
        BrushSchrift.Dispose()
        BrushBalken.Dispose()
    End Sub

    ''' <summary>
    ''' Draws bars per month: income on the left, fixed expenses on the right with variable expenses
    ''' stacked on top.
    ''' </summary>
    Private Sub Zeichne_Jahr()
        Dim grafikGemalt As Graphics
        Dim i, j As Integer
        Dim WaehrungsFaktor As Single
        Dim hoechsteSumme As Single ' höchste Summe eines Monats
        Dim wert_x As Single

        ' Stelle Hintergrundfarbe der Grafik ein und cleare Grafik ...
        picGrafik.BackColor = GrafikStandardEinstellungen.HintergrundFarbe
        picGrafik.Refresh()

        ' Suche die höchste Summe
        ' Ermittle Summen, wobei alles auf den eingestellten Währungsfaktor hin berechnet wird ...
        hoechsteSumme = 0
        ' hoechsteSumme becomes the largest single-month income or total expense after currency
        ' conversion, and that month reaches 70 units. The scan stops at the first month with an
        ' unknown currency. If nothing is above 0, nothing is drawn, which also keeps the
        ' divisions below from dividing by 0.
        For i = 0 To 11 ' 12 Monate
            ' Waehrungsfaktor ermitteln ...
            WaehrungsFaktor = 0
            For j = 0 To UBound(Waehrung)
                ' There is no Exit For here, so if a name repeats in Waehrung the last match wins.
                If JahresUebersicht(i).Waehrung = Waehrung(j).Name Then WaehrungsFaktor = Waehrung(j).Faktor / StandardEinstellungen.StWaehrung.Faktor
            Next j
            ' Kein Faktor ermittelt ...
            If WaehrungsFaktor = 0 Then Exit For
            ' Summe ...
            hoechsteSumme = Math.Max(hoechsteSumme, JahresUebersicht(i).SummeEin * WaehrungsFaktor)
            hoechsteSumme = Math.Max(hoechsteSumme, ((JahresUebersicht(i).SummeAusFix + JahresUebersicht(i).SummeAusVar) * WaehrungsFaktor))
        Next i

        ' Beende Funktion, falls Wert < oder = 0  ...
        If hoechsteSumme <= 0 Then Exit Sub

        ' As in Zeichne_Monat, made after the early exit.
        Dim PenSchwarz As New Pen(Color.Black)
        Dim BrushBalken1 As New SolidBrush(GrafikStandardEinstellungen.SaeulenFarbe_1)
        Dim BrushBalken2 As New SolidBrush(GrafikStandardEinstellungen.SaeulenFarbe_2)
        Dim BrushBalken3 As New SolidBrush(GrafikStandardEinstellungen.SaeulenFarbe_3)
        Dim FontSchrift As New Font("Microsoft Sans Serif", 3)
        Dim BrushSchrift As New SolidBrush(Color.Black)
        ' Erstelle Grafik ...
        grafikGemalt = picGrafik.CreateGraphics
        ' Setze Grenzen der Grafik ...
        grafikGemalt.ScaleTransform(picGrafik.Width / 160, picGrafik.Height / 100)

        ' Setze Pensize ...
        PenSchwarz.Width = 0.1

        ' Male Legende auf
        grafikGemalt.DrawRectangle(PenSchwarz, 20, 5, 120, 10)

        ' The legend fills y 5 to 15, and bars reach at most y 20 (90 - 70), so they never overlap
        ' it.
        grafikGemalt.FillRectangle(BrushBalken1, 25, 8, 15, 4)
        grafikGemalt.DrawRectangle(PenSchwarz, 25, 8, 15, 4)
        grafikGemalt.DrawString("Einnahmen", FontSchrift, BrushSchrift, 42, 7.5)

        grafikGemalt.FillRectangle(BrushBalken2, 65, 8, 15, 4)
        grafikGemalt.DrawRectangle(PenSchwarz, 65, 8, 15, 4)
        grafikGemalt.DrawString("fixe Ausg.", FontSchrift, BrushSchrift, 82, 7.5)

        grafikGemalt.FillRectangle(BrushBalken3, 105, 8, 15, 4)
        grafikGemalt.DrawRectangle(PenSchwarz, 105, 8, 15, 4)
        grafikGemalt.DrawString("var. Ausg.", FontSchrift, BrushSchrift, 122, 7.5)


        ' Male Grundlinie ein...
        grafikGemalt.DrawLine(PenSchwarz, 8, 90, 152, 90)

        ' Male die Bezeichnungen ..
        grafikGemalt.DrawString("Jan.", FontSchrift, BrushSchrift, 10, 92)
        grafikGemalt.DrawString("Feb.", FontSchrift, BrushSchrift, 22, 92)
        grafikGemalt.DrawString("März", FontSchrift, BrushSchrift, 34, 92)
        grafikGemalt.DrawString("Apr.", FontSchrift, BrushSchrift, 46, 92)
        grafikGemalt.DrawString("Mai", FontSchrift, BrushSchrift, 58, 92)
        grafikGemalt.DrawString("Jun.", FontSchrift, BrushSchrift, 70, 92)
        grafikGemalt.DrawString("Jul.", FontSchrift, BrushSchrift, 82, 92)
        grafikGemalt.DrawString("Aug.", FontSchrift, BrushSchrift, 94, 92)
        grafikGemalt.DrawString("Sept.", FontSchrift, BrushSchrift, 106, 92)
        grafikGemalt.DrawString("Okt.", FontSchrift, BrushSchrift, 118, 92)
        grafikGemalt.DrawString("Nov.", FontSchrift, BrushSchrift, 130, 92)
        grafikGemalt.DrawString("Dez.", FontSchrift, BrushSchrift, 142, 92)

        ' Male die Balken für die 12 Monate ...
        wert_x = -2
        ' wert_x starts at -2 so January lands at 10. Each month takes 12 units: 4 for income, 4
        ' for expenses and 4 as a gap, which matches the label positions.
        For i = 0 To 11 ' 12 Monate
            wert_x = wert_x + 12
            ' Ermittle Summen, wobei alles auf den eingestellten Währungsfaktor hin berechnet wird ...
            ' Waehrungsfaktor ermitteln ...
            WaehrungsFaktor = 0
            For j = 0 To UBound(Waehrung)
                If JahresUebersicht(i).Waehrung = Waehrung(j).Name Then WaehrungsFaktor = Waehrung(j).Faktor / StandardEinstellungen.StWaehrung.Faktor
            Next j
            ' Kein Faktor ermittelt ...
            If WaehrungsFaktor = 0 Then Exit For

            ' Brich ab, falls kein Wert in Monat eingetragen wurde (-1) ...
            If JahresUebersicht(i).SummeEin = -1 Or JahresUebersicht(i).SummeAusFix = -1 Or JahresUebersicht(i).SummeAusVar = -1 Then Exit For

            ' Only months before the first one with -1 or an unknown currency get bars. Example:
            ' hoechsteSumme 2000 and income 1000 give a bar 35 units tall with its top at 55.
            grafikGemalt.FillRectangle(BrushBalken1, wert_x, 90 - (JahresUebersicht(i).SummeEin * WaehrungsFaktor / hoechsteSumme * 70), 4, (JahresUebersicht(i).SummeEin * WaehrungsFaktor / hoechsteSumme * 70))
            grafikGemalt.DrawRectangle(PenSchwarz, wert_x, 90 - (JahresUebersicht(i).SummeEin * WaehrungsFaktor / hoechsteSumme * 70), 4, (JahresUebersicht(i).SummeEin * WaehrungsFaktor / hoechsteSumme * 70))
            grafikGemalt.FillRectangle(BrushBalken2, wert_x + 4, 90 - (JahresUebersicht(i).SummeAusFix * WaehrungsFaktor / hoechsteSumme * 70), 4, (JahresUebersicht(i).SummeAusFix * WaehrungsFaktor / hoechsteSumme * 70))
            grafikGemalt.DrawRectangle(PenSchwarz, wert_x + 4, 90 - (JahresUebersicht(i).SummeAusFix * WaehrungsFaktor / hoechsteSumme * 70), 4, (JahresUebersicht(i).SummeAusFix * WaehrungsFaktor / hoechsteSumme * 70))
            ' The variable bar is stacked on the fixed bar: its top is 90 - (fixed + variable) *
            ' scale and its height is the variable part only.
            grafikGemalt.FillRectangle(BrushBalken3, wert_x + 4, 90 - ((JahresUebersicht(i).SummeAusFix + JahresUebersicht(i).SummeAusVar) * WaehrungsFaktor / hoechsteSumme * 70), 4, (JahresUebersicht(i).SummeAusVar * WaehrungsFaktor / hoechsteSumme * 70))
            grafikGemalt.DrawRectangle(PenSchwarz, wert_x + 4, 90 - ((JahresUebersicht(i).SummeAusFix + JahresUebersicht(i).SummeAusVar) * WaehrungsFaktor / hoechsteSumme * 70), 4, (JahresUebersicht(i).SummeAusVar * WaehrungsFaktor / hoechsteSumme * 70))
        Next i

        grafikGemalt.Dispose()
        ' Cleare Stifte ...
        PenSchwarz.Dispose()
        FontSchrift.Dispose()
        BrushSchrift.Dispose()
        BrushBalken1.Dispose()
        BrushBalken2.Dispose()
        BrushBalken3.Dispose()
    End Sub

    ' Summiert gleiche Ausgabeneinträge zusammen und legt Namen und Beträge in SummeAusg_Name/_Betrag fest ...
    Private Sub Gruppiere_Ausgaben(ByVal Tabelle As DataTable, ByRef SummeAusg_Name() As String, ByRef SummeAusg_Betrag() As Single)
        ' Columns used: Item(0) is the name, Item(3) the amount and Item(4) the currency name. On
        ' entry both arrays must hold one element with amount 0. The result is sorted by amount,
        ' largest first.
        Dim i, j, k As Integer
        Dim zwischenspeicher_Name As String
        Dim zwischenspeicher_Betrag As Single
        Dim neuerName As Boolean
        Dim Waehrungsfaktor As Single

        ' Summiere gleiche Ausgaben zusammen ...
        For i = 0 To Tabelle.Rows.Count - 1 ' Anzahl der Datensätze
            ' Kopiere Namen der Tabelle ...
            zwischenspeicher_Name = CType(Tabelle.Rows(i).Item(0), String)
            ' Ermittle Waehrungsfaktor
            Waehrungsfaktor = 0 ' Nochmal auf 0 setzen
            ' An entry whose currency is not in Waehrung counts with factor 0.
            For j = 0 To UBound(Waehrung)
                ' Währung stimmt mit Währung des Eintrags überein
                If Waehrung(j).Name = Tabelle.Rows(i).Item(4) Then Waehrungsfaktor = (Waehrung(j).Faktor / StandardEinstellungen.StWaehrung.Faktor) : Exit For
            Next j
            ' Schleife durch das Array SummeAusg_Name um zu prüfen, ob Namen mit gleicher Eintragung vorhanden
            For k = 0 To UBound(SummeAusg_Name)
                ' Names are compared exactly, and entries with the same name are added into one
                ' amount.
                If zwischenspeicher_Name = SummeAusg_Name(k) Then ' Gleicher Name gefunden
                    ' Erhöhe gemeinsamen Ausgabebetrag
                    SummeAusg_Betrag(k) = SummeAusg_Betrag(k) + (Tabelle.Rows(i).Item(3) * Waehrungsfaktor) ' Wert
                    neuerName = False
                    Exit For
                Else : neuerName = True ' neuen Namen gefunden
                End If
            Next k
            ' Falls neuen Namen gefunden, füge ihn hinzu ...
            If neuerName Then
                ' Slot 0 counts as free while its amount is 0, so the first new name fills it
                ' instead of growing the array. Example: rows Miete 500, Strom 60, Miete 500 give
                ' names {Miete, Strom} and amounts {1000, 60}.
                If SummeAusg_Betrag(0) = 0 Then
                    SummeAusg_Name(UBound(SummeAusg_Name)) = zwischenspeicher_Name
                    SummeAusg_Betrag(UBound(SummeAusg_Betrag)) = (Tabelle.Rows(i).Item(3) * Waehrungsfaktor)
                Else ' Array kann noch wachsen
                    ReDim Preserve SummeAusg_Name(UBound(SummeAusg_Name) + 1)
                    ReDim Preserve SummeAusg_Betrag(UBound(SummeAusg_Betrag) + 1)
                    SummeAusg_Name(UBound(SummeAusg_Name)) = zwischenspeicher_Name
                    SummeAusg_Betrag(UBound(SummeAusg_Betrag)) = (Tabelle.Rows(i).Item(3) * Waehrungsfaktor)
                End If
            End If
        Next i

        ' sortiere SummeAusg_Name und SummeAusg_Betrag ...
        For i = 0 To UBound(SummeAusg_Name)
            ' For each position, any later larger amount is swapped in, and the name moves with
            ' its amount. Example: {60, 1000, 200} becomes {1000, 200, 60}.
            For j = i To UBound(SummeAusg_Name)
                If SummeAusg_Betrag(i) < SummeAusg_Betrag(j) Then ' Größter lag nicht vorne
                    ' vertausche Name und Betrag ...
                    zwischenspeicher_Name = SummeAusg_Name(i)
                    zwischenspeicher_Betrag = SummeAusg_Betrag(i)
                    SummeAusg_Name(i) = SummeAusg_Name(j)
                    SummeAusg_Betrag(i) = SummeAusg_Betrag(j)
                    SummeAusg_Name(j) = zwischenspeicher_Name
                    SummeAusg_Betrag(j) = zwischenspeicher_Betrag
                End If
            Next j
        Next i
    End Sub

    ' Zeichnet Grafik beim Neuzeichnen der Form
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Drawing done through CreateGraphics is lost on the next repaint, so every form paint
        ' redraws the view whose menu item is checked. The Else branch covers the year view.
        If mnuMonat.Checked Then
            Zeichne_Monat()
        ElseIf mnuAusgaben.Checked Then
            Zeichne_Ausgaben()
        Else : Zeichne_Jahr()
        End If
    End Sub

End Class
