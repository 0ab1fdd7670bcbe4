''' <summary>The options dialog, the points accounts and the full-version registration.</summary>
Public Class OptionenTests

    ''' <summary>
    ''' The same culture separator the main-window tests use.
    ''' </summary>
    Private Shared ReadOnly Sep As String = HauptfensterTests.Sep

    ''' <summary>
    ''' Turns list items into strings so they can be compared with string arrays.
    ''' </summary>
    Private Shared Function Eintraege(ByVal Liste As ListBox) As String()
        Return Liste.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray()
    End Function

    Private Shared Function OeffneOptionen(ByVal p As Programm) As frmOptionen
        ' The menu click is started with Beginne, and Fenster then returns the options window it
        ' opens.
        p.Beginne(Sub() p.Haupt.mnuOptionen.PerformClick())
        Return p.Fenster(Of frmOptionen)()
    End Function

    ''' <summary>The address the program hands to the system: Process.Start, called from the handler, fails here.</summary>
    Private Shared Sub AnDasSystem(ByVal p As Programm, ByVal Aktion As Action, ByVal Handler As String)
        ' The exception may arrive wrapped in any number of TargetInvocationException layers, so
        ' the loop strips them all before checking the type. The stack trace must contain both
        ' Process.Start and the named handler, which shows that handler made the call.
        Dim Fehler As Exception = Record.Exception(Sub() p.Tu(Aktion))
        Do While TypeOf Fehler Is Reflection.TargetInvocationException
            Fehler = Fehler.InnerException
        Loop
        Assert.IsType(Of ComponentModel.Win32Exception)(Fehler)
        Assert.Contains("System.Diagnostics.Process.Start", Fehler.StackTrace)
        Assert.Contains(Handler, Fehler.StackTrace)
    End Sub

    <Fact>
    Public Sub Optionen_KategorienWaehrungUndStandardwaehrungGehenMitOkAnsHauptfenster()
        Using p As New Programm(Sub(q)
                                    q.Monatsdatei("E_" & HauptfensterTests.Monat, HauptfensterTests.Zeile("Gehalt", 100))
                                    ' A stored points account with name, points 120, date and
                                    ' link, used later to check that the limited options do not
                                    ' touch it.
                                    q.Monatsdatei("PK.hb", {"Bonuskarte", "120", CStr(Today), "http://punkte.example"})
                                End Sub)
            Dim o As frmOptionen = OeffneOptionen(p)
            p.Tu(Sub()
                     o.txtKateg.Text = "Gehalt"
                     o.cmdKatHinzfg.PerformClick()
                     o.txtUntkat.Text = "Bonus"
                     ' With a category already in the box, each add puts the subcategory text
                     ' under it.
                     o.cmdKatHinzfg.PerformClick()
                     o.txtUntkat.Text = "Weihnachtsgeld"
                     o.cmdKatHinzfg.PerformClick()
                     Assert.Equal({"Bonus", "Weihnachtsgeld"}, Eintraege(o.lstUntKat))
                     o.lstUntKat.SelectedIndex = 0
                     o.cmdKatEntf.PerformClick()
                     Assert.Equal({"Weihnachtsgeld"}, Eintraege(o.lstUntKat))
                     o.rdbAusFix.PerformClick()
                     o.txtKateg.Text = "Miete"
                     o.cmdKatHinzfg.PerformClick()
                     o.txtKateg.Text = "Strom"
                     o.cmdKatHinzfg.PerformClick()
                     ' Index 0 is Miete, so removing it leaves only Strom.
                     o.lstKateg.SelectedIndex = 0
                     o.cmdKatEntf.PerformClick()
                     Assert.Equal({"Strom"}, Eintraege(o.lstKateg))

                     o.tabOptionen.SelectedIndex = 1
                     o.txtWaehrName.Text = "USD"
                     ' The letter is rejected while typing, which leaves "0" & Sep & "5".
                     Programm.Tippe(o.txtWaehrFaktor, "0x" & Sep & "5")
                     Assert.Equal("0" & Sep & "5", o.txtWaehrFaktor.Text)
                     o.cmdWaehrHinzfg.PerformClick()
                     o.txtWaehrName.Text = "CHF"
                     o.txtWaehrFaktor.Text = "1"
                     o.cmdWaehrHinzfg.PerformClick()
                     ' The list is EUR, USD, CHF at this point, so index 2 removes CHF.
                     o.lstWaehrWaehr.SelectedIndex = 2
                     o.cmdWaehrEntf.PerformClick()
                     ' A name that is there already gets the new factor.
                     o.txtWaehrName.Text = "USD"
                     o.txtWaehrFaktor.Text = "0" & Sep & "8"
                     o.cmdWaehrHinzfg.PerformClick()
                     Assert.Equal(2, o.lstWaehrWaehr.Items.Count)
                     o.lstWaehrWaehr.SelectedIndex = 1
                     ' The selected currency's factor is shown with four decimals against EUR.
                     Assert.Equal("1 USD = " & Format(0.8!, "0.0000") & " EUR", o.lblWaehrFaktor.Text)
                     o.cmbWaehrStdWaehr.SelectedIndex = 1
                 End Sub)
            p.Beginne(Sub() o.cmdOK.PerformClick())
            ' OK asks for confirmation first, and Yes applies the changes to the main window.
            Assert.Equal("Haushaltsbuch 3.1", p.Meldung(DialogResult.Yes))
            ' The test waits until the dialog is hidden before checking the main window.
            p.Warte(Function() p.Hole(Function() Not o.Visible))
            p.Tu(Sub()
                     Dim h As frmHaushaltsbuch_31 = p.Haupt
                     Assert.Equal("Gehalt", h.cmbEinKat.Text)
                     Assert.Equal("Weihnachtsgeld", h.cmbEinUntKat.Text)
                     Assert.Equal("Strom", h.cmbAusKat.Text)
                     Assert.Equal(0.8!, Waehrung(1).Faktor)
                     Assert.Equal("USD", h.lblEinWaehr.Text)
                     Assert.Equal("USD", h.lblTabAusFixWaehr1.Text)
                     ' The stored 100 EUR is shown in the default currency USD as 100 / 0.8 = 125.
                     Assert.Equal(HauptfensterTests.Betrag(125), h.lblTabEinSumme.Text)
                     ' The limited version's options leave the stored points accounts as they are.
                     Assert.Equal("Bonuskarte", TabellePunkteKonten.Rows.Cast(Of DataRow).Single()("Name"))
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Optionen_MeldungenNeinZuruecksetzenUndAbbrechen()
        Using p As New Programm()
            Dim o As frmOptionen = OeffneOptionen(p)
            p.Tu(Sub()
                     o.tabOptionen.SelectedIndex = 1
                     o.txtWaehrName.Text = "EUR"
                     o.txtWaehrFaktor.Text = "2"
                 End Sub)
            p.Beginne(Sub() o.cmdWaehrHinzfg.PerformClick())
            ' EUR is already in the list, and a second add of it is refused with a message,
            ' leaving the list unchanged.
            p.Meldung(DialogResult.OK)
            p.Tu(Sub()
                     Assert.Equal({"EUR"}, Eintraege(o.lstWaehrWaehr))
                     o.txtWaehrName.Text = "USD"
                 End Sub)
            p.Beginne(Sub() o.cmdWaehrHinzfg.PerformClick())
            ' USD is also refused with a message. It is accepted only after the factor is filled
            ' in again.
            p.Meldung(DialogResult.OK)
            p.Tu(Sub()
                     Assert.Equal({"EUR"}, Eintraege(o.lstWaehrWaehr))
                     o.txtWaehrFaktor.Text = "2"
                     o.cmdWaehrHinzfg.PerformClick()
                     o.cmbWaehrStdWaehr.SelectedIndex = 1
                     o.lstWaehrWaehr.SelectedIndex = 1
                 End Sub)
            p.Beginne(Sub() o.cmdWaehrEntf.PerformClick())
            ' Removing USD while it is the default currency is refused with a message, so both
            ' entries stay.
            p.Meldung(DialogResult.OK)
            p.Tu(Sub() Assert.Equal(2, o.lstWaehrWaehr.Items.Count))

            p.Beginne(Sub() o.cmdOK.PerformClick())
            ' Answering No keeps the dialog open with its unsaved changes.
            p.Meldung(DialogResult.No)
            p.Tu(Sub()
                     Assert.True(o.Visible)
                     Assert.Equal(2, o.lstWaehrWaehr.Items.Count)
                     ' cmdZurueck restores the stored options: only EUR, which is also the
                     ' default.
                     o.cmdZurueck.PerformClick()
                     Assert.Equal({"EUR"}, Eintraege(o.lstWaehrWaehr))
                     Assert.Equal("EUR", o.cmbWaehrStdWaehr.Text)

                     o.tabOptionen.SelectedIndex = 0
                     o.txtKateg.Text = "Gehalt"
                     o.cmdKatHinzfg.PerformClick()
                     ' Cancel applies nothing, so KategEin stays Nothing and the main window's
                     ' category box stays empty.
                     o.cmdAbbrechen.PerformClick()
                     Assert.Null(KategEin)
                     Assert.Equal("", p.Haupt.cmbEinKat.Text)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Punktekonten_VerwaltenAuswaehlenPunkteSpeichernUndLink()
        Using p As New Programm()
            p.Vollversion()
            p.Beginne(Sub()
                          p.Haupt.tabTabelle.SelectedIndex = 3
                          ' Verwalten on the points tab (index 3) opens the options at the points
                          ' page (index 2), which is enabled in the full version.
                          p.Haupt.cmdVerwalten.PerformClick()
                      End Sub)
            Dim o As frmOptionen = p.Fenster(Of frmOptionen)()
            p.Tu(Sub()
                     Assert.Equal(2, o.tabOptionen.SelectedIndex)
                     Assert.True(o.tabPunkte.Enabled)
                     o.txtPunkteName.Text = "Bonuskarte"
                     o.txtPunkteLink.Text = "http://punkte.example"
                     o.cmdPunkteHinzufuegen.PerformClick()
                     o.txtPunkteName.Text = "Tankkarte"
                     ' The link box still holds the earlier text, so Tankkarte is added with a
                     ' link as well.
                     o.cmdPunkteHinzufuegen.PerformClick()
                     ' Each account takes two list lines, the name and then its indented link.
                     ' Index 3 is Tankkarte's link line, and removing it removes the whole
                     ' account.
                     o.lstPunkteKonten.SelectedIndex = 3
                     o.cmdPunkteEntfernen.PerformClick()
                     Assert.Equal({"Bonuskarte", "       http://punkte.example"}, Eintraege(o.lstPunkteKonten))
                 End Sub)
            p.Beginne(Sub() o.cmdOK.PerformClick())
            p.Meldung(DialogResult.Yes)
            p.Warte(Function() p.Hole(Function() Not o.Visible))
            p.Tu(Sub()
                     Dim h As frmHaushaltsbuch_31 = p.Haupt
                     Programm.Klick(h.grdPunkteKonten, 0, MouseButtons.Right, 1)
                     Assert.True(h.grdPunkteKonten.IsSelected(0))
                     Assert.Equal("Bonuskarte", h.lblPunktekontoName.Text)
                     ' A new account starts with 0 points.
                     Assert.Equal("0", h.txtPunkte.Text)
                     h.txtPunkte.Text = "150"
                     Programm.Taste(h.txtPunkte, ChrW(13))
                     ' Enter stores the points as the string "150" and clears the box.
                     Assert.Equal("150", TabellePunkteKonten.Rows(0)("Punkte"))
                     Assert.Equal("", h.txtPunkte.Text)
                 End Sub)
            ' A left-click on the account row in column 3 makes the MouseDown handler hand the
            ' link to the system.
            AnDasSystem(p, Sub() Programm.Klick(p.Haupt.grdPunkteKonten, 0, MouseButtons.Left, 3), "grdPunkteKonten_MouseDown")
        End Using
    End Sub

    <Fact>
    Public Sub Anmeldung_LeererUndFalscherCodeLassenDieVersionBeschraenkt()
        Using p As New Programm()
            p.Beginne(Sub() p.Haupt.mnuKaufen.PerformClick())
            Dim a As frmAnmeldung = p.Fenster(Of frmAnmeldung)()
            ' An empty code gives no message, and the window stays open.
            p.Tu(Sub() a.cmdAnmelden.PerformClick())
            p.Tu(Sub()
                     Assert.True(a.Visible)
                     a.txtCode.Text = "FALSCH-1234"
                 End Sub)
            p.Beginne(Sub() a.cmdAnmelden.PerformClick())
            ' A wrong code is answered with a message carrying the program title.
            Assert.Equal("Haushaltsbuch 3.1", p.Meldung(DialogResult.OK))
            Assert.True(IO.File.Exists(p.Datei("Hilfe/VollVers.htm")))
            AnDasSystem(p, Sub() a.cmdKaufen.PerformClick(), "cmdKaufen_Click")
            ' After the window is closed, the version is still limited.
            p.Tu(Sub() a.Close())
            p.Warte(Function() p.Hole(Function() Not a.Visible))
            p.Tu(Sub()
                     Assert.False(StandardEinstellungen.Vollversion)
                     Assert.False(p.Haupt.mnuEinkListe.Enabled)
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Vollversion_SchaltetLogoEinkaufslistePunktekontenUndOptionsseiteFrei()
        ' Same rule as before: the other month is always in the current year.
        Dim AndererMonat As Date = If(Today.Month = 1, Today.AddMonths(1), Today.AddMonths(-1))
        Using p As New Programm()
            p.Tu(Sub()
                     p.Haupt.dtpDatum.Value = AndererMonat
                     p.Haupt.txtEinBetrag.Text = "40"
                     Programm.Taste(p.Haupt.txtEinBetrag, ChrW(13))
                 End Sub)
            ' The entry is made in another month before unlocking, to check that unlocking keeps
            ' the session's month and rows.
            p.Vollversion()
            p.Tu(Sub()
                     ' The month and its entries of this session stay.
                     Assert.Equal(AndererMonat.Month, Datum.Month)
                     Assert.Equal(1, TabelleEinnahmen.Rows.Count)
                     Assert.Equal(HauptfensterTests.Betrag(40), p.Haupt.lblTabEinSumme.Text)
                     ' After unlocking, the logo shown is the one at index 1.
                     Assert.Equal(HauptfensterTests.Logo(p.Haupt, 1), CType(p.Haupt.picLogoHaupt.Image, Bitmap).GetPixel(9, 9))
                     Assert.True(p.Haupt.tabPunkteKonten.Enabled)
                 End Sub)
            Dim o As frmOptionen = OeffneOptionen(p)
            p.Tu(Sub()
                     Assert.True(o.tabPunkte.Enabled)
                     o.Close()
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Registrierung_GibtDieAdresseAnDasSystem()
        Using p As New Programm()
            AnDasSystem(p, Sub() p.Haupt.mnuRegistrierung.PerformClick(), "mnuRegistrierung_Click")
        End Using
    End Sub

    <Fact>
    Public Sub Hilfe_GibtDasHilfedokumentAnDasSystem()
        Using p As New Programm()
            ' Hole reads the shortcut from the window, and F1 opens the help.
            Assert.Equal(Shortcut.F1, p.Hole(Function() p.Haupt.mnuHilfe.Shortcut))
            Assert.True(IO.File.Exists(p.Datei("Hilfe/Hilfe.htm")))
            AnDasSystem(p, Sub() p.Haupt.mnuHilfe.PerformClick(), "mnuHilfe_Click")
        End Using
    End Sub

End Class
