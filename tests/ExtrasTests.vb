''' <summary>The tools from the Extras menu, each opened through the main menu.</summary>
Public Class ExtrasTests

    Private Shared Function Betrag(ByVal Wert As Single) As String
        Return HauptfensterTests.Betrag(Wert)
    End Function

    ''' <summary>
    ''' Each character clicks one calculator button: "n" is the sign change and "c" is CE. Any other
    ''' character, such as a digit, is looked up by the control name "cmd" plus that character, so
    ''' "7" clicks "cmd7".
    ''' </summary>
    Private Shared Sub Druecke(ByVal Rechner As frmTaschenrechner, ByVal Tasten As String)
        For Each Taste As Char In Tasten
            Select Case Taste
                Case "+"c : Rechner.cmdAddition.PerformClick()
                Case "-"c : Rechner.cmdSubtrakt.PerformClick()
                Case "*"c : Rechner.cmdMultipl.PerformClick()
                Case "/"c : Rechner.cmdDivision.PerformClick()
                Case "%"c : Rechner.cmdProzent.PerformClick()
                Case "="c : Rechner.cmdGleich.PerformClick()
                Case "."c : Rechner.cmdPunkt.PerformClick()
                Case "n"c : Rechner.cmdNeg.PerformClick()
                Case "c"c : Rechner.cmdCE.PerformClick()
                ' The string indexer of Controls searches only the form's direct children. A
                ' character with no matching button gives Nothing, and PerformClick then throws.
                Case Else : CType(Rechner.Controls("cmd" & Taste), Button).PerformClick()
            End Select
        Next
    End Sub

    ''' <summary>How many pixels of a colour the control shows on the screen, from column AbX on.</summary>
    Private Shared Function Pixel(ByVal Ziel As Control, ByVal Farbe As Color, Optional ByVal AbX As Integer = 0) As Integer
        ' The bitmap is copied from the screen, not rendered from the control. The control must
        ' therefore be shown, uncovered and already painted, which is why callers run
        ' Application.DoEvents first.
        Using Bild As New Bitmap(Ziel.Width, Ziel.Height)
            Using g As Graphics = Graphics.FromImage(Bild)
                g.CopyFromScreen(Ziel.PointToScreen(Point.Empty), Point.Empty, Ziel.Size)
            End Using
            Dim Anzahl As Integer
            ' Counting starts at column AbX so a caller can look at only the right part. An AbX at
            ' or past the width counts nothing and returns 0.
            For x As Integer = AbX To Bild.Width - 1
                For y As Integer = 0 To Bild.Height - 1
                    ' ARGB values are compared because Color equality also compares names. A named
                    ' colour would then never equal a captured pixel with the same components.
                    If Bild.GetPixel(x, y).ToArgb() = Farbe.ToArgb() Then Anzahl += 1
                Next
            Next
            Return Anzahl
        End Using
    End Function

    <Fact>
    Public Sub Taschenrechner_RechnetVerkettetMitProzentVorzeichenUndCE()
        Using p As New Programm()
            p.Tu(Sub() p.Haupt.mnuTaschenrechner.PerformClick())
            Dim Rechner As frmTaschenrechner = p.Fenster(Of frmTaschenrechner)()
            p.Tu(Sub()
                     Assert.False(p.Haupt.mnuTaschenrechner.Enabled)
                     ' Operators chain left to right without precedence: 2+3 gives 5, then 5*4
                     ' gives 20.
                     Druecke(Rechner, "2+3*4=")
                     Assert.Equal("20", Rechner.lblErgebnis.Text)
                     ' The percent key takes 10 % of the first operand: 200+20 gives 220.
                     Druecke(Rechner, "200+10%=")
                     Assert.Equal("220", Rechner.lblErgebnis.Text)
                     Druecke(Rechner, "n")
                     Assert.Equal("-220", Rechner.lblErgebnis.Text)
                     ' "c" clears the entry before 1.5-0.25 is typed. The expected 1.25 goes
                     ' through CStr, so the decimal separator follows the current culture, as the
                     ' display does.
                     Druecke(Rechner, "c1.5-0.25=")
                     Assert.Equal(CStr(1.25!), Rechner.lblErgebnis.Text)
                     Druecke(Rechner, "c")
                     Assert.Equal("0", Rechner.lblErgebnis.Text)
                     Rechner.Close()
                     Assert.True(p.Haupt.mnuTaschenrechner.Enabled)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Taschenrechner_DivisionDurchNullMeldetSich()
        Using p As New Programm()
            p.Tu(Sub() p.Haupt.mnuTaschenrechner.PerformClick())
            Dim Rechner As frmTaschenrechner = p.Fenster(Of frmTaschenrechner)()
            p.Tu(Sub() Druecke(Rechner, "5/0"))
            ' "=" is pressed through Beginne because the division by zero opens a modal message.
            ' Tu would block on that message until it is answered.
            p.Beginne(Sub() Druecke(Rechner, "="))
            ' Meldung answers the message with OK, and its result must be "Taschenrechner".
            ' Afterwards the display still shows the dividend 5.
            Assert.Equal("Taschenrechner", p.Meldung(DialogResult.OK))
            p.Tu(Sub() Assert.Equal("5", Rechner.lblErgebnis.Text))
        End Using
    End Sub

    <Fact>
    Public Sub Waehrungsrechner_RechnetMitGespeichertemKurs()
        Dim Stand As Date = Today.AddDays(-3)
        Using p As New Programm(Sub(q)
                                    ' The rate table is written inside the setup callback so the
                                    ' program reads it when it starts. Index 1 is USD with factor
                                    ' 0.8, and index 0 keeps its default.
                                    ReDim Waehrung(1)
                                    Waehrung(1).Name = "USD" : Waehrung(1).Faktor = 0.8 : Waehrung(1).Datum = Stand
                                    Waehr_Write("Source\Waehrung.hb")
                                End Sub)
            p.Tu(Sub() p.Haupt.mnuWaehrRechner.PerformClick())
            Dim Rechner As frmWaehrRechner = p.Fenster(Of frmWaehrRechner)()
            p.Tu(Sub()
                     Assert.False(p.Haupt.mnuWaehrRechner.Enabled)
                     Rechner.cmbWaehrEin.SelectedIndex = 1
                     Rechner.txtEingabe.Text = "10"
                     ' Ten units of USD (index 1) converted to index 0 give 10 × 0.8 = 8.
                     Assert.Equal(Betrag(8), Rechner.lblAusgabe.Text)
                     Assert.Equal("Umrechnungskurs vom " & CStr(Stand), Rechner.lblInfo.Text)
                     Rechner.cmbWaehrAus.SelectedIndex = 1
                     Rechner.cmbWaehrEin.SelectedIndex = 0
                     ' With the directions swapped, 10 is divided by the factor: 10 / 0.8 = 12.5.
                     Assert.Equal(Betrag(12.5), Rechner.lblAusgabe.Text)
                     Rechner.Close()
                     Assert.True(p.Haupt.mnuWaehrRechner.Enabled)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Grafik_MonatJahrUndAusgabenaufteilung()
        Using p As New Programm(Sub(q) q.Monatsdatei("AF_" & HauptfensterTests.Monat, HauptfensterTests.Zeile("Miete", 600), HauptfensterTests.Zeile("Strom", 100)))
            p.Vollversion()
            p.Tu(Sub()
                     p.Haupt.txtEinBetrag.Text = "1000"
                     Programm.Taste(p.Haupt.txtEinBetrag, ChrW(13))
                 End Sub)
            p.Beginne(Sub() p.Haupt.mnuGrafik.PerformClick())
            Dim Grafik As frmGrafik = p.Fenster(Of frmGrafik)()
            p.Tu(Sub()
                     Assert.True(Grafik.mnuMonat.Checked)
                     Assert.True(Grafik.picGrafik.Left > Grafik.grpUebersicht.Right)
                     Assert.Equal(Betrag(1000), Grafik.lblEin.Text)
                     Assert.Equal(Betrag(700), Grafik.lblAusFix.Text)
                     Assert.Equal(Betrag(300), Grafik.lblUebersch.Text)
                     Assert.Equal("EUR", Grafik.lblUeberWaehr1.Text)
                     ' DoEvents lets the picture box paint before its pixels are taken from the
                     ' screen.
                     Application.DoEvents()
                     Assert.NotEqual(0, Pixel(Grafik.picGrafik, GrafikStandardEinstellungen.SaeulenFarbe_1))

                     Grafik.mnuJahr.PerformClick()
                     Assert.Equal("Jahresübersicht", Grafik.grpUebersicht.Text)
                     Assert.True(Grafik.picGrafik.Left > Grafik.grpUebersicht.Right)
                     Assert.Equal(Betrag(1000), Grafik.lblEin.Text)
                     Assert.NotEqual(0, Pixel(Grafik.picGrafik, GrafikStandardEinstellungen.SaeulenFarbe_2))

                     Assert.True(Grafik.mnuAusgaben.Enabled)
                     Grafik.mnuAusgaben.PerformClick()
                     ' The expenses view hides the summary group and draws blue into the picture.
                     Assert.False(Grafik.grpUebersicht.Visible)
                     Assert.NotEqual(0, Pixel(Grafik.picGrafik, Color.Blue))
                     ' Without variable expenses the right half shows no pie and no legend.
                     Assert.Equal(0, Pixel(Grafik.picGrafik, Color.Red, Grafik.picGrafik.Width \ 2))
                     Grafik.Close()
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Grafik_FehlerhafterMonatZeigtFehlerOhneBalken()
        ' The "XYZ" field makes the month's income line faulty. Meldung answers the error message
        ' that this raises with OK.
        Using p As New Programm(Sub(q) q.Monatsdatei("E_" & HauptfensterTests.Monat, HauptfensterTests.Zeile("Gehalt", 1000, "XYZ")))
            p.Meldung(DialogResult.OK)
            p.Beginne(Sub() p.Haupt.mnuGrafik.PerformClick())
            Dim Grafik As frmGrafik = p.Fenster(Of frmGrafik)()
            p.Tu(Sub()
                     Assert.False(Grafik.mnuAusgaben.Enabled)
                     Assert.Equal("Fehler", Grafik.lblEin.Text)
                     Assert.Equal("Fehler", Grafik.lblUebersch.Text)
                     Application.DoEvents()
                     ' With a faulty month no column colour may appear at all, while both income
                     ' and surplus read "Fehler".
                     Assert.Equal(0, Pixel(Grafik.picGrafik, GrafikStandardEinstellungen.SaeulenFarbe_1))
                     Grafik.Close()
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GrafikOptionen_OkBehaeltAbbrechenVerwirftUndDerNaechsteStartLiestSie()
        Using p As New Programm()
            p.Beginne(Sub() p.Haupt.mnuGrafik.PerformClick())
            Dim Grafik As frmGrafik = p.Fenster(Of frmGrafik)()
            ' The options window and the colour picker are opened through Beginne and located with
            ' Fenster. The picker is simply whichever form is neither the options window, the
            ' chart nor the main window.
            p.Beginne(Sub() Grafik.mnuOptionen.PerformClick())
            Dim Optionen As frmGrafikOptionen = p.Fenster(Of frmGrafikOptionen)()
            p.Tu(Sub() Optionen.chkWerte.Checked = False)
            p.Beginne(Sub() Optionen.cmdHintergrund.PerformClick())
            Dim Farbwahl As Form = p.Fenster(Function(f) f IsNot Optionen AndAlso f IsNot Grafik AndAlso f IsNot p.Haupt)
            p.Tu(Sub() Farbwahl.DialogResult = DialogResult.OK)
            ' Closing the picker with OK updates the label asynchronously, so the test polls on
            ' the UI thread until the colour has left gray.
            p.Warte(Function() p.Hole(Function() Optionen.lblHintergrund.BackColor <> Color.Gray))
            p.Tu(Sub() Optionen.cmdOK.PerformClick())
            p.Warte(Function() p.Hole(Function() Not Optionen.Visible))
            p.Tu(Sub()
                     Assert.False(GrafikStandardEinstellungen.WerteAnzeigen)
                     Assert.NotEqual(Color.Gray.ToArgb(), GrafikStandardEinstellungen.HintergrundFarbe.ToArgb())
                 End Sub)

            ' The second round changes the checkbox and then cancels. This must not overwrite the
            ' values kept by the first round's OK.
            p.Beginne(Sub() Grafik.mnuOptionen.PerformClick())
            Optionen = p.Fenster(Of frmGrafikOptionen)()
            p.Tu(Sub()
                     Optionen.chkWerte.Checked = True
                     Optionen.cmdAbbrechen.PerformClick()
                 End Sub)
            p.Warte(Function() p.Hole(Function() Not Optionen.Visible))
            p.Tu(Sub() Grafik.Close())
            p.Beende()
            ' The in-memory flag is set to True between stop and restart. Reading False after the
            ' restart shows that the setting comes from what OK stored, not from memory.
            GrafikStandardEinstellungen.WerteAnzeigen = True
            p.Starte()
            Assert.False(GrafikStandardEinstellungen.WerteAnzeigen)
        End Using
    End Sub

    <Fact>
    Public Sub Einkaufsliste_LaedtSpeichertUndLoeschtNachFrage()
        Using p As New Programm()
            p.Vollversion()
            p.Tu(Sub() p.Haupt.mnuEinkListe.PerformClick())
            Dim Liste As frmEinkListe = p.Fenster(Of frmEinkListe)()
            p.Tu(Sub()
                     Assert.False(p.Haupt.mnuEinkListe.Enabled)
                     ' The list starts empty. OK stores the text, closes the window and enables
                     ' the menu item again.
                     Assert.Equal("", Liste.txtEinkListe.Text)
                     Liste.txtEinkListe.Text = "Milch" & vbLf & "Brot"
                     Liste.cmdOK.PerformClick()
                     Assert.True(p.Haupt.mnuEinkListe.Enabled)
                     p.Haupt.mnuEinkListe.PerformClick()
                 End Sub)
            Liste = p.Fenster(Of frmEinkListe)()
            ' Only the start of the text is compared after reopening, so anything following the
            ' two saved lines is accepted.
            p.Tu(Sub() Assert.StartsWith("Milch" & vbLf & "Brot", Liste.txtEinkListe.Text))
            p.Beginne(Sub() Liste.cmdLoeschen.PerformClick())
            ' Deleting asks first: No keeps the list and Yes empties it. Each answer goes to a
            ' message opened through Beginne.
            p.Meldung(DialogResult.No)
            p.Tu(Sub() Assert.StartsWith("Milch" & vbLf & "Brot", Liste.txtEinkListe.Text))
            p.Beginne(Sub() Liste.cmdLoeschen.PerformClick())
            p.Meldung(DialogResult.Yes)
            p.Tu(Sub() Assert.Equal("", Liste.txtEinkListe.Text))
        End Using
    End Sub

End Class
