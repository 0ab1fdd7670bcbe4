<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The main window's own jobs, each through the window that Main runs.</summary>
Public Class HauptfensterTests

    ''' <summary>
    ''' Test inputs are built with the current culture's decimal separator, so "12" &amp; Sep &amp;
    ''' "50" reads as 12.5 whatever the machine's culture is.
    ''' </summary>
    Friend Shared ReadOnly Sep As String = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
    ''' <summary>
    ''' Month-file suffix of year, underscore and month number with no leading zero; the tests put a
    ''' prefix in front of it: E_ for income, AF_ for fixed expenses and AV_ for variable expenses.
    ''' </summary>
    Friend Shared ReadOnly Monat As String = Today.Year & "_" & Today.Month & ".hb"

    ''' <summary>
    ''' Formats an amount with two decimals in the current culture, the same way the sum labels show
    ''' it: 12.5 becomes "12" &amp; Sep &amp; "50", and -520 becomes "-520" &amp; Sep &amp; "00".
    ''' </summary>
    Friend Shared Function Betrag(ByVal Wert As Single) As String
        Return Format(Wert, "0.00")
    End Function

    ''' <summary>
    ''' Builds one row of a month file with the category, an empty second field, today's date, the
    ''' amount as CStr gives it and the currency, which defaults to EUR.
    ''' </summary>
    Friend Shared Function Zeile(ByVal Kategorie As String, ByVal Wert As Single, Optional ByVal Waehrung As String = "EUR") As String()
        Return {Kategorie, "", CStr(Today), CStr(Wert), Waehrung}
    End Function

    ''' <summary>
    ''' Reads only the pixel at (9, 9) of a logo in the image list, as a quick check of which logo
    ''' the window shows: index 0 at start and index 1 after the full version.
    ''' </summary>
    Friend Shared Function Logo(ByVal h As frmHaushaltsbuch_31, ByVal Index As Integer) As Color
        Return CType(h.ImgListLogo.Images(Index), Bitmap).GetPixel(9, 9)
    End Function

    <Fact>
    Public Sub Start_ZeigtEurNullsummenUndSperrtDieVollversion()
        Using p As New Programm()
            p.Tu(Sub()
                     Dim h As frmHaushaltsbuch_31 = p.Haupt
                     Assert.Equal("Haushaltsbuch 3.1", h.Text)
                     Assert.Equal({"Datei", "Extras", "?"}, h.mnuMain.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text).ToArray())
                     ' On a fresh start, with no settings written, each of these currency labels
                     ' shows EUR.
                     For Each Waehr As Label In {h.lblEinWaehr, h.lblAusWaehr, h.lblGesWaehr1, h.lblGesWaehr3, h.lblTabEinWaehr1, h.lblTabAusVarWaehr2}
                         Assert.Equal("EUR", Waehr.Text)
                     Next
                     For Each Summe As Label In {h.lblTabEinSumme, h.lblTabAusFixSumme, h.lblTabAusVarSumme, h.lblGesEin, h.lblGesAus, h.lblGesUebersch}
                         Assert.Equal(Betrag(0), Summe.Text)
                     Next
                     Assert.Equal(Logo(h, 0), CType(h.picLogoHaupt.Image, Bitmap).GetPixel(9, 9))
                     ' Both the shopping-list menu and the points-account tab stay disabled until
                     ' the full version is unlocked.
                     Assert.False(h.mnuEinkListe.Enabled)
                     Assert.False(h.tabPunkteKonten.Enabled)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Einnahme_GibtZeileSummenUndStandardwert()
        ' The setup callback writes the income category file before the program starts. The number
        ' after the name is the category's default amount, as the 500 in the fixed-expense test
        ' shows.
        Using p As New Programm(Sub(q) Kat_Write({Programm.Kategorie("Gehalt", 0, "Grundgehalt", "Bonus")}, "Source\KategEin.hb"))
            p.Tu(Sub()
                     Dim h As frmHaushaltsbuch_31 = p.Haupt
                     Assert.Equal("Gehalt", h.cmbEinKat.Text)
                     Assert.Equal("Grundgehalt", h.cmbEinUntKat.Text)
                     ' The typed keys are 1, a, 2, separator, 5, separator, 0. The letter and the
                     ' second separator are rejected, which leaves "12" & Sep & "50".
                     Programm.Tippe(h.txtEinBetrag, "1a2" & Sep & "5" & Sep & "0")
                     Assert.Equal("12" & Sep & "50", h.txtEinBetrag.Text)
                     ' ChrW(13), the Enter key, commits the entry.
                     Programm.Taste(h.txtEinBetrag, ChrW(13))

                     Assert.Equal(1, h.grdEin.VisibleRowCount)
                     Dim R As DataRow = TabelleEinnahmen.Rows(0)
                     Assert.Equal({"Gehalt", "Grundgehalt", Betrag(12.5), "EUR"}, {R("Kategorie"), R("Unterkategorie"), R("Betrag"), R("Waehrung")})
                     Assert.Equal(Betrag(12.5), h.lblTabEinSumme.Text)
                     Assert.Equal(Betrag(12.5), h.lblGesEin.Text)
                     Assert.Equal(Betrag(12.5), h.lblGesUebersch.Text)
                     ' JahresUebersicht is indexed from zero, so the current month sits at Month -
                     ' 1.
                     Assert.Equal(12.5!, JahresUebersicht(Today.Month - 1).SummeEin)
                     Assert.Equal("", h.txtEinBetrag.Text)
                     ' The amount became the subcategory's default and comes back with it.
                     h.cmbEinUntKat.SelectedIndex = 1
                     ' Bonus has the default 0, and a zero default shows as an empty box.
                     Assert.Equal("", h.txtEinBetrag.Text)
                     h.cmbEinUntKat.SelectedIndex = 0
                     Assert.Equal(Betrag(12.5), h.txtEinBetrag.Text)
                     ' A category text that names no category has no defaults: the amount stays.
                     Programm.Tippe(h.cmbEinKat, "Xyz")
                     h.cmbEinUntKat.SelectedIndex = 1
                     Assert.Equal(Betrag(12.5), h.txtEinBetrag.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Einnahme_BetragNullWirdVerworfen()
        Using p As New Programm()
            p.Tu(Sub()
                     ' A zero amount is dropped without adding a row, but the box is still
                     ' cleared.
                     p.Haupt.cmbEinKat.Text = "Gehalt"
                     p.Haupt.txtEinBetrag.Text = "0" & Sep & "00"
                     Programm.Taste(p.Haupt.txtEinBetrag, ChrW(13))
                     Assert.Equal(0, TabelleEinnahmen.Rows.Count)
                     Assert.Equal("", p.Haupt.txtEinBetrag.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Ausgaben_FixMitStandardwertUndVariabel()
        Using p As New Programm(Sub(q)
                                    Kat_Write({Programm.Kategorie("Miete", 500, "Kaltmiete", "Nebenkosten")}, "Source\KategAusFix.hb")
                                    Kat_Write({Programm.Kategorie("Lebensmittel", 0)}, "Source\KategAusVar.hb")
                                End Sub)
            p.Tu(Sub()
                     Dim h As frmHaushaltsbuch_31 = p.Haupt
                     Assert.Equal("Miete", h.cmbAusKat.Text)
                     ' The first fixed category's default of 500 is already in the box at start.
                     Assert.Equal(Betrag(500), h.txtAusBetrag.Text)
                     ' Enter with no typed amount commits the default of 500.
                     Programm.Taste(h.txtAusBetrag, ChrW(13))
                     Assert.Equal(1, h.grdAusFix.VisibleRowCount)
                     Assert.Equal(Betrag(500), h.lblTabAusFixSumme.Text)
                     Programm.Tippe(h.cmbAusKat, "Xyz")
                     h.cmbAusUntKat.SelectedIndex = 1
                     Assert.Equal("", h.txtAusBetrag.Text)

                     ' Switching to variable expenses reloads the category box from the variable
                     ' list.
                     h.rdbAusVar.PerformClick()
                     Assert.Equal("Lebensmittel", h.cmbAusKat.Text)
                     Assert.Equal("", h.txtAusBetrag.Text)
                     h.txtAusBetrag.Text = "20"
                     Programm.Taste(h.txtAusBetrag, ChrW(13))
                     Assert.Equal("Lebensmittel", TabelleAusgabenVar.Rows(0)("Kategorie"))
                     Assert.Equal(1, h.grdAusVar.VisibleRowCount)
                     ' A committed variable expense brings the table tab to index 2.
                     Assert.Equal(2, h.tabTabelle.SelectedIndex)
                     Assert.Equal(Betrag(20), h.lblTabAusVarSumme.Text)
                     ' Total expenses are 500 + 20 = 520. The surplus is 0 - 520 = -520 and is
                     ' shown in red.
                     Assert.Equal(Betrag(520), h.lblGesAus.Text)
                     Assert.Equal(Betrag(-520), h.lblGesUebersch.Text)
                     Assert.Equal(Color.Red, h.lblGesUebersch.ForeColor)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Entfernen_FragtUndNeinLaesstDieTabelle()
        Using p As New Programm()
            p.Tu(Sub()
                     Dim h As frmHaushaltsbuch_31 = p.Haupt
                     For Each Eintrag As String() In {({"Gehalt", "100"}), ({"Bonus", "50"})}
                         h.cmbEinKat.Text = Eintrag(0)
                         h.txtEinBetrag.Text = Eintrag(1)
                         Programm.Taste(h.txtEinBetrag, ChrW(13))
                     Next
                     ' Rows entered into the empty table, right-clicked outside the first column.
                     Programm.Klick(h.grdEin, 0, MouseButtons.Right, 2)
                     Programm.Klick(h.grdEin, 1, MouseButtons.Right, 3)
                     Assert.Equal(Betrag(150), h.lblTabEinZwischenSumme.Text)
                 End Sub)
            ' The click shows a message box, so it is started with Beginne and answered with
            ' Meldung. The value Meldung returns equals the program title.
            p.Beginne(Sub() p.Haupt.cmdTabEinEntf.PerformClick())
            Assert.Equal("Haushaltsbuch 3.1", p.Meldung(DialogResult.No))
            p.Tu(Sub()
                     ' Answering No leaves both rows and clears the selection.
                     Assert.Equal(2, TabelleEinnahmen.Rows.Count)
                     Assert.False(p.Haupt.grdEin.IsSelected(0))
                     Programm.Klick(p.Haupt.grdEin, 0, MouseButtons.Right, 1)
                 End Sub)
            p.Beginne(Sub() p.Haupt.cmdTabEinEntf.PerformClick())
            p.Meldung(DialogResult.Yes)
            p.Tu(Sub()
                     ' Only Gehalt is left with a sum of 100, so the row at grid row 0 was the
                     ' Bonus row.
                     Assert.Equal("Gehalt", TabelleEinnahmen.Rows.Cast(Of DataRow).Single()("Kategorie"))
                     Assert.Equal(Betrag(100), p.Haupt.lblTabEinSumme.Text)
                     Assert.Equal(Betrag(100), p.Haupt.lblGesUebersch.Text)
                 End Sub)
            ' A table emptied by Entfernen takes new rows that can be selected and removed.
            For Each Neu As String In {"30", "7"}
                p.Tu(Sub()
                         p.Haupt.txtEinBetrag.Text = Neu
                         Programm.Taste(p.Haupt.txtEinBetrag, ChrW(13))
                         ' Each pass selects every row, so the subtotal must equal the full table
                         ' sum.
                         For Zeile As Integer = 0 To TabelleEinnahmen.Rows.Count - 1
                             Programm.Klick(p.Haupt.grdEin, Zeile, MouseButtons.Right, 2)
                         Next
                         Assert.True(p.Haupt.grdEin.IsSelected(0))
                         Assert.Equal(p.Haupt.lblTabEinSumme.Text, p.Haupt.lblTabEinZwischenSumme.Text)
                     End Sub)
                p.Beginne(Sub() p.Haupt.cmdTabEinEntf.PerformClick())
                p.Meldung(DialogResult.Yes)
                ' Answering Yes empties the table again, which is the state the next pass starts
                ' from.
                p.Tu(Sub() Assert.Equal(0, TabelleEinnahmen.Rows.Count))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Zwischensumme_SammeltRechtsGeklickteZeilen()
        ' Three variable expenses, 12, 3 and 5, are placed in this month's file before start.
        Using p As New Programm(Sub(q) q.Monatsdatei("AV_" & Monat, Zeile("Kino", 12), Zeile("Brot", 3), Zeile("Obst", 5)))
            p.Tu(Sub()
                     p.Haupt.tabTabelle.SelectedIndex = 2
                     Programm.Klick(p.Haupt.grdAusVar, 0, MouseButtons.Right)
                     Programm.Klick(p.Haupt.grdAusVar, 2, MouseButtons.Right, 3)
                     ' The result 8 is 3 + 5, the Brot and Obst rows, so those rows are shown at
                     ' grid rows 0 and 2.
                     Assert.Equal(Betrag(8), p.Haupt.lblTabAusVarZwischenSumme.Text)
                     Programm.Klick(p.Haupt.grdAusVar, 1, MouseButtons.Left)
                     ' A left-click resets the subtotal to 0.
                     Assert.Equal(Betrag(0), p.Haupt.lblTabAusVarZwischenSumme.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UnbekannteWaehrung_ZeigtUeberallFehler()
        Using p As New Programm(Sub(q) q.Monatsdatei("E_" & Monat, Zeile("Gehalt", 100, "XYZ")))
            ' Loading a row in a currency that is not in the list raises a message at start,
            ' answered here with OK.
            p.Meldung(DialogResult.OK)
            p.Tu(Sub()
                     Dim h As frmHaushaltsbuch_31 = p.Haupt
                     For Each Summe As Label In {h.lblTabEinSumme, h.lblTabAusFixSumme, h.lblTabAusVarSumme, h.lblGesEin, h.lblGesAus, h.lblGesUebersch}
                         Assert.Equal("Fehler", Summe.Text)
                     Next
                     Programm.Klick(h.grdEin, 0, MouseButtons.Right)
                     Assert.Equal("Fehler", h.lblTabEinZwischenSumme.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub UnbekannteStandardwaehrung_NeueEintraegeZeigenFehler()
        Using p As New Programm(Sub(q)
                                    ' The settings file names USD as the default currency with no
                                    ' matching entry in the currency list, so new entries get a
                                    ' currency the sums cannot convert.
                                    StandardEinstellungen = New StEinst
                                    StandardEinstellungen.StWaehrung.Name = "USD"
                                    StandardEinstellungen.StWaehrung.Faktor = 1
                                    StEinst_Write("Source\StEinst.hb")
                                End Sub)
            p.Tu(Sub()
                     Dim h As frmHaushaltsbuch_31 = p.Haupt
                     h.txtEinBetrag.Text = "10"
                     Programm.Taste(h.txtEinBetrag, ChrW(13))
                     Assert.Equal("Fehler", h.lblTabEinSumme.Text)
                     Assert.Equal("Fehler", h.lblGesUebersch.Text)
                     h.txtAusBetrag.Text = "5"
                     Programm.Taste(h.txtAusBetrag, ChrW(13))
                     ' The row is still stored even though its sum cannot be shown.
                     Assert.Equal(1, TabelleAusgabenFix.Rows.Count)
                     Assert.Equal("Fehler", h.lblTabAusFixSumme.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Datumswechsel_SchreibtUndLiestMonatUndJahr()
        ' The other month is always in the same year (January moves forward, every other month
        ' moves back), so the year overview keeps its index.
        Dim AndererMonat As Date = If(Today.Month = 1, Today.AddMonths(1), Today.AddMonths(-1))
        Using p As New Programm(Sub(q) q.Monatsdatei("E_" & Monat, Zeile("Gehalt", 100)))
            p.Tu(Sub()
                     Dim h As frmHaushaltsbuch_31 = p.Haupt
                     h.cmbEinKat.Text = "Bonus"
                     h.txtEinBetrag.Text = "50"
                     Programm.Taste(h.txtEinBetrag, ChrW(13))
                     ' Changing the month shows that month's empty table. Coming back shows the
                     ' file row plus the typed one, 100 + 50 = 150, so the typed entry survived
                     ' the switch.
                     h.dtpDatum.Value = AndererMonat
                     Assert.Equal(0, TabelleEinnahmen.Rows.Count)
                     Assert.Equal(Betrag(0), h.lblGesEin.Text)
                     h.dtpDatum.Value = Today
                     Assert.Equal(2, TabelleEinnahmen.Rows.Count)
                     Assert.Equal(Betrag(150), h.lblGesEin.Text)

                     ' A year later the same month index reads 0. Returning to today restores 150.
                     h.dtpDatum.Value = Today.AddYears(1)
                     Assert.Equal(0!, JahresUebersicht(Today.Month - 1).SummeEin)
                     h.dtpDatum.Value = Today
                     Assert.Equal(150.0!, JahresUebersicht(Today.Month - 1).SummeEin)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Beenden_SchreibtAllesUndDerNaechsteStartZeigtEs()
        Using p As New Programm(Sub(q) Kat_Write({Programm.Kategorie("Gehalt", 0)}, "Source\KategEin.hb"))
            p.Tu(Sub()
                     p.Haupt.txtEinBetrag.Text = "75"
                     Programm.Taste(p.Haupt.txtEinBetrag, ChrW(13))
                 End Sub)
            ' Only the income file is written, because both expense tables were empty.
            p.Beende()
            Assert.True(IO.File.Exists(p.Datei("HBDaten/E_" & Monat)))
            Assert.False(IO.File.Exists(p.Datei("HBDaten/AF_" & Monat)))
            Assert.False(IO.File.Exists(p.Datei("HBDaten/AV_" & Monat)))
            ' A category list that is not set leaves its file empty and closed.
            Kat_Write(Nothing, p.Datei("KategAusFix.hb"))
            ' An exclusive open fails while another handle is still open, so this succeeding shows
            ' Kat_Write closed the file.
            IO.File.Open(p.Datei("KategAusFix.hb"), IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None).Close()

            ' KategEin is shared state. Clearing it means the restart has to read the categories
            ' back from their file.
            KategEin = Nothing
            p.Starte()
            p.Tu(Sub()
                     Assert.Equal("Gehalt", p.Haupt.cmbEinKat.Text)
                     ' The amount 75 entered before quitting comes back as the category's default.
                     Assert.Equal(Betrag(75), p.Haupt.txtEinBetrag.Text)
                     Assert.Equal("Gehalt", TabelleEinnahmen.Rows(0)("Kategorie"))
                     Assert.Equal(Betrag(75), p.Haupt.lblGesEin.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Info_OeffnetDasInfofenster()
        Using p As New Programm()
            p.Tu(Sub() p.Haupt.mnuInfo.PerformClick())
            ' The Info window opens from the menu click inside Tu and is then fetched with
            ' Fenster.
            Dim Info As frmInfo = p.Fenster(Of frmInfo)()
            p.Tu(Sub()
                     Assert.Equal("Haushaltsbuch 3.1", Info.lblName.Text)
                     Info.cmdOK.PerformClick()
                     Assert.False(Info.Visible)
                 End Sub)
        End Using
    End Sub

End Class
