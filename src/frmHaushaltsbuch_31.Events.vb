' Handles the events of the household book's main window and routes them to shared routines for
' loading, saving, summing and display. Load reads settings, currencies, the three category lists
' and the tables for the month in Datum from files under Source, binds sorted views to the grids
' and shows the totals. Closing writes the same files back. The date picker handler writes the old
' month before it moves Datum and reads the new one, and a change of year also writes and reads
' the year overview. Category combo boxes fill the amount boxes with default values, Enter moves
' focus toward Hinzufuegen, and grid clicks recompute a subtotal. GesamtSumme and ZwischenSumme
' report -1 when a currency is missing, and the labels then show Fehler. The Imports of Process
' lets its shared Start method be called unqualified.
Imports System.Diagnostics.Process
Partial Public Class frmHaushaltsbuch_31
    Inherits System.Windows.Forms.Form
#Region "Formular Events"
    '--------------------------------------------------------------------------------------------------------------------------------
    '---------------------------------------------------------- Formular Verarbeitung ----------------------------------------------
    '--------------------------------------------------------------------------------------------------------------------------------
    '----------------------------------------------- lädt und zeigt Daten an die noch geladen werden müssen ------------------------
    Private Sub frmHaushaltsbuch_31_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Stores this instance in FormHaupt before any of the read-in routines below run.
        FormHaupt = Me
        ' Datum is set to the picker's date (today at the start) without a time part before any
        ' file is read. The date handler compares its month and year against the picker.
        Datum = dtpDatum.Value.Date
        ' Standard settings are read first, because StandardEinstellungen.Vollversion is checked
        ' further down in this method and KategDefWerte is checked by every combo box handler.
        StEinst_ReadIn("Source\StEinst.hb")
        Output_StandWaehr()
        GrfkStEinst_ReadIn("Source\GrfkStEinst.hb")
        ' Currencies are loaded before any sum is computed, because GesamtSumme cannot convert an
        ' amount whose currency is absent and reports -1 for it.
        Waehr_ReadIn("Source\Waehrung.hb")
        ' Each category list is read into its own array and then shown. KategEin, KategAusFix and
        ' KategAusVar stay separate, and the combo handlers index into them by SelectedIndex.
        Kat_ReadIn(KategEin, "Source\KategEin.hb")
        Output_KatEin()
        Kat_ReadIn(KategAusFix, "Source\KategAusFix.hb")
        ' The fixed radio button is checked before Output_KatAus runs, so the expense combo starts
        ' in the same state that rdbAusFix_Click produces. Output_KatAus is the call both radio
        ' Click handlers use to switch lists.
        rdbAusFix.Checked = True
        Output_KatAus()
        Kat_ReadIn(KategAusVar, "Source\KategAusVar.hb")
        Output_Unterkat()
        ' Reads the income, fixed expense and variable expense tables for the month held in Datum.
        ' dtpDatum_ValueChanged calls the same routine after it moves Datum to another month.
        EinnahmenAusgaben_ReadIn()
        PunkteKonten_ReadIn()
        ' Each grid is bound to its view, which is sorted by Kategorie. The date handler repeats
        ' these six steps after every month read-in.
        grdEin.DataSource = ViewTabEinnahmen
        ViewTabEinnahmen.Sort = "Kategorie"
        grdAusFix.DataSource = ViewTabAusgabenFix
        ViewTabAusgabenFix.Sort = "Kategorie"
        grdAusVar.DataSource = ViewTabAusgabenVar
        ViewTabAusgabenVar.Sort = "Kategorie"
        ' The points grid gets its view only in the full version. mnuOptionen_Click rebinds it
        ' after the options dialog under the same condition.
        If StandardEinstellungen.Vollversion Then
            grdPunkteKonten.DataSource = ViewTabPunkteKonten
            ViewTabPunkteKonten.Sort = "Name"
        End If
        ' The year overview is read here. The date handler reads it again only when the year
        ' changes.
        JahresUebersicht_ReadIn()
        ' GesamtSumme fills its second argument with the table total, or with -1 when a needed
        ' currency is missing, as the message below explains to the user.
        GesamtSumme(TabelleEinnahmen, SummeEinnahmen)
        GesamtSumme(TabelleAusgabenFix, SummeAusgabenFix)
        GesamtSumme(TabelleAusgabenVar, SummeAusgabenVar)
        ' If any one of the three totals is -1, all three labels show Fehler, not only the table
        ' that failed.
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
            MsgBox("Die Daten können nicht berechnet werden, da eine oder mehrere Währungen nicht vorhanden sind! Bitte fügen Sie die benötigten Währungen hinzu!", 0, "Haushaltsbuch 2.1")
            lblTabEinSumme.Text = "Fehler"
            lblTabAusFixSumme.Text = "Fehler"
            lblTabAusVarSumme.Text = "Fehler"
        Else
            ' Format with "0.00" always gives two decimals, so a total of 12.5 shows as 12.50.
            lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
            lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
            lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")
        End If
        ' Subtotals start at 0.00 because no rows are selected right after loading. The grid click
        ' handlers replace them later.
        lblTabEinZwischenSumme.Text = "0.00"
        lblTabAusFixZwischenSumme.Text = "0.00"
        lblTabAusVarZwischenSumme.Text = "0.00"
        ' The limited version shows logo image 0 and locks the shopping list and the points tab
        ' page. The full version shows image 1 and unlocks both.
        If StandardEinstellungen.Vollversion = False Then
            picLogoHaupt.Image = ImgListLogo.Images(0)
            mnuEinkListe.Enabled = False
            tabPunkteKonten.Enabled = False
        Else
            picLogoHaupt.Image = ImgListLogo.Images(1)
            mnuEinkListe.Enabled = True
            tabPunkteKonten.Enabled = True
        End If
    End Sub

    '--------------------------------------------------- speichert alle daten ------------------------------------------------------
    Private Sub frmHaushaltsbuch_31_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Writes back every file that Load reads, under the same relative paths. mnuKaufen_Click
        ' calls this handler directly and passes Nothing for the event arguments, so this method
        ' must not use e.
        StEinst_Write("Source\StEinst.hb")
        GrfkStEinst_Write("Source\GrfkStEinst.hb")
        Kat_Write(KategEin, "Source\KategEin.hb")
        Kat_Write(KategAusFix, "Source\KategAusFix.hb")
        Kat_Write(KategAusVar, "Source\KategAusVar.hb")
        Waehr_Write("Source\Waehrung.hb")
        EinnahmenAusgaben_Write()
        JahresUebersicht_Write()
        PunkteKonten_Write()
        ' Loesche_LeereDateien runs last, after all of the writes above have finished.
        Loesche_LeereDateien()
    End Sub

    '--------------------------------------------- stellt das Beenden des Programms bereit -----------------------------------------
    Private Sub mnuBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBeenden.Click
        ' Close raises the Closing event, so data is saved on this path just as when the window is
        ' closed by other means.
        Me.Close()
    End Sub

    '----------------------------------------------------- stellt das Ausdrucken bereit --------------------------------------------
    Private Sub mnuDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrucken.Click
        ' Printing is skipped without any message while any of the three totals is -1.
        If SummeEinnahmen = -1 Or SummeAusgabenVar = -1 Or SummeAusgabenFix = -1 Then : Exit Sub : End If
        ' The dialog is attached to prtDocHaupt, so the printer chosen in it applies when that
        ' document is printed.
        dlgPrintHaupt.Document = prtDocHaupt
        If dlgPrintHaupt.ShowDialog = Windows.Forms.DialogResult.OK Then
            prtDocHaupt.Print()
        End If
    End Sub

    '----------------------------------------------- startet den Taschenrechner Dialog ---------------------------------------------
    Private Sub mnuTaschenrechner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTaschenrechner.Click
        ' A new calculator window is created and shown modeless on each click, so the main window
        ' stays usable alongside it.
        Dim frmTaschenrechner As New frmTaschenrechner
        frmTaschenrechner.Show()
    End Sub

    '-------------------------------------------- startet den Währungs Rechner Dialog ---------------------------------------------
    Private Sub mnuWaehrRechner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWaehrRechner.Click
        ' The currency calculator is also modeless, with a fresh instance on each click.
        Dim frmWaehrRechner As New frmWaehrRechner
        frmWaehrRechner.Show()
    End Sub

    '-------------------------------------------- startet den Grafik Dialog ----------------------------------------------
    Private Sub mnuGrafik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGrafik.Click
        Dim frmGrafik As New frmGrafik
        ' The graphics window is modal and blocks the main window until it is closed.
        frmGrafik.ShowDialog()
    End Sub

    '------------------------------------------------ startet den Optionen Dialog ----------------------------------------------------
    Private Sub mnuOptionen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionen.Click
        ' A fresh options window is created for each call. The steps after ShowDialog reload every
        ' display that the options could have changed.
        Dim frmOptionen As New frmOptionen
        ' ShowDialog blocks until the options window closes. Everything after it runs whether the
        ' dialog was confirmed or cancelled, since categories, standard currency and totals may
        ' have changed.
        ' The options rebuild the rows of TabellePunkteKonten, which Mono's DataGrid must not be
        ' bound to meanwhile (see Hinzufuegen); it is bound only in the full version.
        grdPunkteKonten.DataSource = Nothing
        frmOptionen.ShowDialog()
        ' Rebinds the points grid only in the full version, matching Load.
        If StandardEinstellungen.Vollversion Then grdPunkteKonten.DataSource = ViewTabPunkteKonten
        ' Category combos and the standard currency display are refreshed before the sums, because
        ' the options may have edited categories or currencies.
        Output_KatEin()
        Output_KatAus()
        Output_Unterkat()
        Output_StandWaehr()
        ' Totals are recomputed, since a currency added or removed in the options can turn a -1
        ' into a number or the other way round.
        GesamtSumme(TabelleEinnahmen, SummeEinnahmen)
        GesamtSumme(TabelleAusgabenFix, SummeAusgabenFix)
        GesamtSumme(TabelleAusgabenVar, SummeAusgabenVar)
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
            MsgBox("Die Daten können nicht berechner werden, da eine oder mehrere Währungen nicht vorhanden sind! Bitte fügen Sie die benötigten Währungen hinzu!", 0, "Haushaltsbuch 2.1")
            lblTabEinSumme.Text = "Fehler"
            lblTabAusFixSumme.Text = "Fehler"
            lblTabAusVarSumme.Text = "Fehler"
        Else
            lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
            lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
            lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")
        End If
        ' Zwsumme is reused for all three grids. Each ZwischenSumme call overwrites it, so each
        ' label must be set before the next call.
        Dim Zwsumme As Single
        ZwischenSumme(grdEin, Zwsumme)
        If Zwsumme = -1 Then
            lblTabEinZwischenSumme.Text = "Fehler"
        Else
            lblTabEinZwischenSumme.Text = Format(Zwsumme, "0.00")
        End If
        ZwischenSumme(grdAusFix, Zwsumme)
        If Zwsumme = -1 Then
            lblTabAusFixZwischenSumme.Text = "Fehler"
        Else
            lblTabAusFixZwischenSumme.Text = Format(Zwsumme, "0.00")
        End If
        ZwischenSumme(grdAusVar, Zwsumme)
        If Zwsumme = -1 Then
            lblTabAusVarZwischenSumme.Text = "Fehler"
        Else
            lblTabAusVarZwischenSumme.Text = Format(Zwsumme, "0.00")
        End If
        ' The year overview is refreshed last, after all sums and subtotals have been recomputed.
        JahresUebersicht_Aktualisieren()
    End Sub

    '---------------------------------------------- startet das DialogEinkFenster ----------------------------------------------
    Private Sub mnuEinkListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEinkListe.Click
        ' A new modeless shopping list window. This menu item is enabled only in the full version,
        ' as Load sets it.
        Dim frmEinkListe As New frmEinkListe
        frmEinkListe.Show()
    End Sub

    '------------------------------------------------ öffnet den Browser bei der Registrierung -----------------------------------------------
    Private Sub mnuRegistrierung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegistrierung.Click
        ' Process.Start opens the registration page with the system's default handler for web
        ' addresses.
        Start("http:\\www.anbieter.example\php\registr_hb.html")
    End Sub

    '------------------------------------------------------ startet den Kaufen Dialog -------------------------------------------
    Private Sub mnuKaufen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKaufen.Click
        Dim frmAnmeldung As New frmAnmeldung
        ' The purchase dialog is modal. Only after it closes is Vollversion checked again to see
        ' whether it changed.
        frmAnmeldung.ShowDialog()
        If StandardEinstellungen.Vollversion Then
            ' Load reads all files back in, so everything is written first, as at closing.
            ' Rerunning Load then rebinds the grids and switches the logo, the shopping list and
            ' the points tab page to the full version.
            frmHaushaltsbuch_31_Closing(sender, Nothing)
            ' Load runs again with the original event arguments, so it reads fresh versions of the
            ' files just written.
            frmHaushaltsbuch_31_Load(sender, e)
        End If
    End Sub

    '-------------------------------------------------- startet den Info Dialog ------------------------------------------------------
    Private Sub mnuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfo.Click
        ' The info window is modeless, with a new instance on each click.
        Dim frmInfo As New frmInfo
        frmInfo.Show()
    End Sub

    '-------------------------------------------------- startet das Hilfe Dokument -------------------------------------------------------
    Private Sub mnuHilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHilfe.Click
        ' Like the data files, the help path is relative and resolves against the process's
        ' working directory. Process.Start opens the page with the default handler for .htm files.
        Start("Source\Hilfe\Hilfe.htm")
    End Sub
#End Region
#Region "Datum Events"
    '-------------------------------------------------------- Datum Verarbeitung ------------------------------------------------------------
    '------------------------ setzt die Summe automatisch, sobald in einen anderen Monat gewechselt wird --------------------------------
    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged
        ' Data is swapped only when the month or the year differs from the loaded Datum. Moving
        ' from December to January changes the year and takes the first branch. Moving from March
        ' to April takes the second branch.
        If dtpDatum.Value.Month <> Datum.Month Or dtpDatum.Value.Year <> Datum.Year Then
            If dtpDatum.Value.Year <> Datum.Year Then
                ' Both writes happen before Datum moves, so the year overview and the month data
                ' are saved under the old year and month. Only then are both read for the new
                ' ones.
                JahresUebersicht_Write()
                EinnahmenAusgaben_Write()
                Datum = dtpDatum.Value.Date
                JahresUebersicht_ReadIn()
                EinnahmenAusgaben_ReadIn()
            Else
                ' Within the same year only the month tables are saved and reloaded, and the year
                ' overview in memory is kept.
                EinnahmenAusgaben_Write()
                Datum = dtpDatum.Value.Date
                EinnahmenAusgaben_ReadIn()
            End If
            ' Rebinding and re-sorting follow every read-in, as in Load.
            grdEin.DataSource = ViewTabEinnahmen
            ViewTabEinnahmen.Sort = "Kategorie"
            grdAusFix.DataSource = ViewTabAusgabenFix
            ViewTabAusgabenFix.Sort = "Kategorie"
            grdAusVar.DataSource = ViewTabAusgabenVar
            ViewTabAusgabenVar.Sort = "Kategorie"
            GesamtSumme(TabelleEinnahmen, SummeEinnahmen)
            GesamtSumme(TabelleAusgabenFix, SummeAusgabenFix)
            GesamtSumme(TabelleAusgabenVar, SummeAusgabenVar)

            ' Same all-or-nothing error display as in Load: a single -1 turns all three labels
            ' into Fehler.
            If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
                MsgBox("Die Daten können nicht berechner werden, da eine oder mehrere Währungen nicht vorhanden sind! Bitte fügen Sie die benötigten Währungen hinzu!", 0, "Haushaltsbuch 2.1")
                lblTabEinSumme.Text = "Fehler"
                lblTabAusFixSumme.Text = "Fehler"
                lblTabAusVarSumme.Text = "Fehler"
            Else
                lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
                lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
                lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")
            End If
            ' No selection carries over to a new month, so the subtotals reset to 0.00.
            lblTabEinZwischenSumme.Text = "0.00"
            lblTabAusFixZwischenSumme.Text = "0.00"
            lblTabAusVarZwischenSumme.Text = "0.00"
            ' Refreshes the year overview display after the month change.
            JahresUebersicht_Aktualisieren()
        Else
            ' Within the same month Datum still follows the picker, so the next comparison always
            ' starts from the last chosen day.
            Datum = dtpDatum.Value.Date
        End If
    End Sub
#End Region

#Region "Einnahmen Events"
    '---------------------------------------------- Einnahmen Verarbeitung ---------------------------------------------------------------
    '----------------------------- legt die Unterkategorie fest und setzt den DefaultWert ------------------------------------------------
    Private Sub cmbEinKat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEinKat.SelectedIndexChanged
        ' Output_Unterkat runs first, before cmbEinUntKat.SelectedIndex is read below.
        Output_Unterkat()
        ' With defaults on, the amount comes from KategEin. With no category selected the box is
        ' cleared. With a category but no subcategory, DefWert(0) is used. With a subcategory,
        ' DefWert at that index is used, so category 2 with subcategory 1 reads
        ' KategEin(2).DefWert(1). Subcategory index 0 and no subcategory both read DefWert(0).
        If StandardEinstellungen.KategDefWerte = True And IsNothing(KategEin) = False Then
            If cmbEinKat.SelectedIndex < 0 Then
                txtEinBetrag.Text = ""
            ElseIf cmbEinKat.SelectedIndex >= 0 And cmbEinUntKat.SelectedIndex < 0 Then
                ' A numeric comparison with Nothing compares against zero, so a default of 0
                ' leaves the box empty instead of showing 0.00.
                If KategEin(cmbEinKat.SelectedIndex).DefWert(0) <> Nothing Then : txtEinBetrag.Text = Format(KategEin(cmbEinKat.SelectedIndex).DefWert(0), "0.00") : Else : txtEinBetrag.Text = "" : End If
            ElseIf cmbEinKat.SelectedIndex >= 0 And cmbEinUntKat.SelectedIndex >= 0 Then
                If KategEin(cmbEinKat.SelectedIndex).DefWert(cmbEinUntKat.SelectedIndex) <> Nothing Then : txtEinBetrag.Text = Format(KategEin(cmbEinKat.SelectedIndex).DefWert(cmbEinUntKat.SelectedIndex), "0.00") : Else : txtEinBetrag.Text = "" : End If
            Else
                txtEinBetrag.Text = ""
            End If
        Else
            ' Reached when defaults are off or KategEin is Nothing. Either way the amount box is
            ' emptied.
            txtEinBetrag.Text = ""
        End If
    End Sub

    '---------------------------------------------------- schreibt den DefaultWert der UnterKategorie in den Einnahmen Betrag ---------------------
    Private Sub cmbEinUntKat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEinUntKat.SelectedIndexChanged
        ' When defaults are on but KategEin is Nothing or the category text names no category,
        ' neither branch runs and the amount keeps what was typed.
        If StandardEinstellungen.KategDefWerte = True And IsNothing(KategEin) = False And cmbEinKat.SelectedIndex >= 0 Then
            ' With no subcategory, the category's DefWert(0) applies, the same as in
            ' cmbEinKat_SelectedIndexChanged.
            If cmbEinUntKat.SelectedIndex < 0 Then
                If KategEin(cmbEinKat.SelectedIndex).DefWert(0) <> Nothing Then : txtEinBetrag.Text = Format(KategEin(cmbEinKat.SelectedIndex).DefWert(0), "0.00") : Else : txtEinBetrag.Text = "" : End If
            Else
                If KategEin(cmbEinKat.SelectedIndex).DefWert(cmbEinUntKat.SelectedIndex) <> Nothing Then : txtEinBetrag.Text = Format(KategEin(cmbEinKat.SelectedIndex).DefWert(cmbEinUntKat.SelectedIndex), "0.00") : Else : txtEinBetrag.Text = "" : End If
            End If
        ElseIf StandardEinstellungen.KategDefWerte = False Then
            ' With defaults off, every change of subcategory clears the amount.
            txtEinBetrag.Text = ""
        End If
    End Sub

    '------------------------------------------- steuert die automatische Autovervollständigung einer Kategorie -------------------------------
    Private Sub cmbEinKat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEinKat.TextChanged
        ' Searches the items one by one for text exactly equal to the typed text and keeps the
        ' first match.
        Dim Position_In_Array As Integer = -1
        Dim i As Integer
        For i = 0 To cmbEinKat.Items.Count - 1
            If cmbEinKat.Text = cmbEinKat.Items(i) Then
                Position_In_Array = i
                Exit For
            End If
        Next
        ' Text that matches no item sets SelectedIndex to -1. If that changes the index,
        ' cmbEinKat_SelectedIndexChanged runs and, with defaults on, clears the amount.
        cmbEinKat.SelectedIndex = Position_In_Array
    End Sub
#End Region
#Region "Ausgaben Events"
    '------------------------------------------------------ Ausgaben Verarbeitung -------------------------------------------------------   
    '------------------------------------------ legt den Defaultwert nach der Auswahl der Kategorie fest ------------------------------------
    Private Sub cmbAusKat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAusKat.SelectedIndexChanged
        ' On the expense side, defaults come only from KategAusFix and only while rdbAusFix is
        ' checked. With the variable list selected and defaults on, neither branch runs and the
        ' amount is left unchanged.
        Output_Unterkat()
        If StandardEinstellungen.KategDefWerte = True And IsNothing(KategAusFix) = False And rdbAusFix.Checked = True Then
            If cmbAusKat.SelectedIndex < 0 Then
                txtAusBetrag.Text = ""
            ElseIf cmbAusKat.SelectedIndex >= 0 And cmbAusUntKat.SelectedIndex < 0 Then
                ' A default of 0 equals Nothing here, so the box is emptied rather than filled
                ' with 0.00.
                If KategAusFix(cmbAusKat.SelectedIndex).DefWert(0) <> Nothing Then : txtAusBetrag.Text = Format(KategAusFix(cmbAusKat.SelectedIndex).DefWert(0), "0.00") : Else : txtAusBetrag.Text = "" : End If
            ElseIf cmbAusKat.SelectedIndex >= 0 And cmbAusUntKat.SelectedIndex >= 0 Then
                If KategAusFix(cmbAusKat.SelectedIndex).DefWert(cmbAusUntKat.SelectedIndex) <> Nothing Then : txtAusBetrag.Text = Format(KategAusFix(cmbAusKat.SelectedIndex).DefWert(cmbAusUntKat.SelectedIndex), "0.00") : Else : txtAusBetrag.Text = "" : End If
            Else
                txtAusBetrag.Text = ""
            End If
        ElseIf StandardEinstellungen.KategDefWerte = False Then
            txtAusBetrag.Text = ""
        End If
    End Sub

    '--------------------------------------- legt den Betrag nach der Auswahl der Unterkategorie fest -------------------------------
    Private Sub cmbAusUntKat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAusUntKat.SelectedIndexChanged
        ' Same conditions as for the category. Defaults apply only to the fixed list and need a
        ' category to be selected.
        If StandardEinstellungen.KategDefWerte = True And IsNothing(KategAusFix) = False And rdbAusFix.Checked = True And cmbAusKat.SelectedIndex >= 0 Then
            If cmbAusUntKat.SelectedIndex < 0 Then
                If KategAusFix(cmbAusKat.SelectedIndex).DefWert(0) <> Nothing Then : txtAusBetrag.Text = Format(KategAusFix(cmbAusKat.SelectedIndex).DefWert(0), "0.00") : Else : txtAusBetrag.Text = "" : End If
            Else
                If KategAusFix(cmbAusKat.SelectedIndex).DefWert(cmbAusUntKat.SelectedIndex) <> Nothing Then : txtAusBetrag.Text = Format(KategAusFix(cmbAusKat.SelectedIndex).DefWert(cmbAusUntKat.SelectedIndex), "0.00") : Else : txtAusBetrag.Text = "" : End If
            End If
        ElseIf StandardEinstellungen.KategDefWerte = False Then
            ' With defaults off, every change of subcategory clears the expense amount.
            txtAusBetrag.Text = ""
        End If
    End Sub

    '------------------------------------------- steuert die automatische Autovervollständigung einer Kategorie -------------------------------
    Private Sub cmbAusKat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAusKat.TextChanged
        ' Exact-match search over the expense items, as for income. Without a match the index
        ' becomes -1.
        Dim Position_In_Array As Integer = -1
        Dim i As Integer
        For i = 0 To cmbAusKat.Items.Count - 1
            If cmbAusKat.Text = cmbAusKat.Items(i) Then
                Position_In_Array = i
                Exit For
            End If
        Next
        cmbAusKat.SelectedIndex = Position_In_Array
    End Sub

    '-------------------------------------------------- Füllt die Ausgabenkategorien fix ein  ------------------------------------------
    Private Sub rdbAusFix_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rdbAusFix.Click
        ' After the fixed list is restored, the selection handler is called directly so the
        ' default for the current selection is filled in even if the index did not change.
        Output_KatAus()
        Output_Unterkat()
        cmbAusKat_SelectedIndexChanged(sender, e)
    End Sub

    '-------------------------------------------------- Füllt die Ausgabenkategorien variabel ein  ----------------------------------------
    Private Sub rdbAusVar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rdbAusVar.Click
        Output_KatAus()
        Output_Unterkat()
        ' The variable list has no defaults in these handlers, so switching to it empties the
        ' amount.
        txtAusBetrag.Text = ""
    End Sub
#End Region

#Region "Zahlen Events"
    '------------------------------------------------- Zahlen Verarbeitung -------------------------------------------------------
    '------------------ prüft sobald was geschrieben wird oder verändert wird, ob es sich dabei um eine Zahl handelt --------------------
    Private Sub txtEinBetrag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEinBetrag.TextChanged
        ' Text and caret position are passed to Kontr_TextBox_Zahl, which may change both.
        Dim Position As Integer = txtEinBetrag.SelectionStart, Text As String = txtEinBetrag.Text
        Kontr_TextBox_Zahl(Text, Position)
        txtEinBetrag.Text = Text
        ' The caret is set after Text is assigned, because assigning Text moves the caret to the
        ' start of the box.
        txtEinBetrag.SelectionStart = Position
    End Sub

    '---------------------------------------------- Enter Abfrage zum besseren umgang mit der Tastatur ----------------------------------------
    Private Sub cmbEinKat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbEinKat.KeyPress
        ' Enter moves through category, then subcategory, then amount. Enter in the amount box
        ' adds the entry.
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbEinUntKat.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the income subcategory moves focus to the income amount box.
    ''' </summary>
    Private Sub cmbEinUntKat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbEinUntKat.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtEinBetrag.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the amount box calls Hinzufuegen with "Einnahmen", which selects the income table.
    ''' </summary>
    Private Sub txtEinBetrag_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEinBetrag.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            Hinzufuegen("Einnahmen")
        End If
    End Sub

    '------------------ prüft sobald was geschrieben wird oder verändert wird, ob es sich dabei um eine Zahl handelt --------------------
    Private Sub txtAusBetrag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAusBetrag.TextChanged
        Dim Position As Integer = txtAusBetrag.SelectionStart, Text As String = txtAusBetrag.Text
        Kontr_TextBox_Zahl(Text, Position)
        txtAusBetrag.Text = Text
        txtAusBetrag.SelectionStart = Position
    End Sub

    ''' <summary>
    ''' The points box uses the same number check and caret restore as the two amount boxes.
    ''' </summary>
    Private Sub txtPunkte_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPunkte.TextChanged
        Dim Position As Integer = txtPunkte.SelectionStart, Text As String = txtPunkte.Text
        Kontr_TextBox_Zahl(Text, Position)
        txtPunkte.Text = Text
        txtPunkte.SelectionStart = Position
    End Sub

    '----------------------------------------- markiert beim klicken in das Feld den ganzen Text  --------------------------------------------
    Private Sub txtPunkte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPunkte.Click
        ' Selects all text on click, so typing replaces the old value.
        txtPunkte.SelectionStart = 0
        txtPunkte.SelectionLength = txtPunkte.Text.Length()
    End Sub


    '---------------------------------------------- Enter Abfrage zum besseren umgang mit der Tastatur ----------------------------------------
    Private Sub txtAusBetrag_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAusBetrag.KeyPress
        ' Enter in the expense amount box calls Hinzufuegen with "Ausgaben".
        If e.KeyChar = Chr(Keys.Enter) Then
            Hinzufuegen("Ausgaben")
        End If
    End Sub

    ''' <summary>
    ''' Enter in the expense category moves focus to the expense subcategory.
    ''' </summary>
    Private Sub cmbAusKat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAusKat.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbAusUntKat.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the expense subcategory moves focus to the expense amount box.
    ''' </summary>
    Private Sub cmbAusUntKat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAusUntKat.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtAusBetrag.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the points box calls Hinzufuegen with "Punkte".
    ''' </summary>
    Private Sub txtPunkte_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPunkte.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            Hinzufuegen("Punkte")
        End If
    End Sub
#End Region

#Region "Grid Events"
    '--------------------------------------------------- Grid Verarbeitung für die Auswahl -----------------------------------
    Private Sub grdEin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdEin.MouseDown
        Dim Zaehler As Integer
        ' HitTest returns -1 for the row when the click is outside the data rows, and such clicks
        ' are ignored.
        Dim Zeile As Integer = grdEin.HitTest(e.X, e.Y).Row
        If Zeile > -1 Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' A left click clears the selection of every row, using the table row count as the
                ' bound.
                For Zaehler = 0 To TabelleEinnahmen.Rows.Count - 1
                    grdEin.UnSelect(Zaehler)
                Next
                ' Called directly because UnSelect does not move the current cell, so no
                ' CurrentCellChanged event would follow.
                grdEin_CurrentCellChanged(sender, e)
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                ' A right click adds the row to the selection without clearing the others, so
                ' several rows can be gathered for the subtotal.
                grdEin.Select(Zeile)
                ' Setting CurrentCell raises no event when the cell is already current. The direct
                ' call after it covers that case.
                grdEin.CurrentCell = New DataGridCell(Zeile, grdEin.HitTest(e.X, e.Y).Column)
                grdEin_CurrentCellChanged(sender, e)
            End If
        End If
    End Sub

    Private Sub grdEin_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdEin.CurrentCellChanged
        ' Nothing assigned to a Single is 0, so Zwi starts at 0 before ZwischenSumme fills it.
        Dim Zwi As Single = Nothing
        ' ZwischenSumme fills Zwi from the grid. A result of -1 is shown as Fehler, just as for
        ' the totals.
        ZwischenSumme(grdEin, Zwi)
        If Zwi = -1 Then
            lblTabEinZwischenSumme.Text = "Fehler"
        Else
            lblTabEinZwischenSumme.Text = Format(Zwi, "0.00")
        End If
    End Sub

    Private Sub grdAusFix_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAusFix.MouseDown
        Dim Zaehler As Integer
        Dim Zeile As Integer
        ' Same pattern as grdEin_MouseDown, for the fixed expense grid.
        Zeile = grdAusFix.HitTest(e.X, e.Y).Row()
        If Zeile > -1 Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Clears all selections of the fixed expense grid on a left click.
                For Zaehler = 0 To TabelleAusgabenFix.Rows.Count - 1
                    grdAusFix.UnSelect(Zaehler)
                Next
                grdAusFix_CurrentCellChanged(sender, e)
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                ' A right click adds this row to the existing selection.
                grdAusFix.Select(Zeile)
                grdAusFix.CurrentCell = New DataGridCell(Zeile, grdAusFix.HitTest(e.X, e.Y).Column)
                grdAusFix_CurrentCellChanged(sender, e)
            End If
        End If
    End Sub

    Private Sub grdAusFix_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdAusFix.CurrentCellChanged
        Dim Zwi As Single = Nothing
        ' Recomputes the fixed expense subtotal. A result of -1 means Fehler.
        ZwischenSumme(grdAusFix, Zwi)
        If Zwi = -1 Then
            lblTabAusFixZwischenSumme.Text = "Fehler"
        Else
            lblTabAusFixZwischenSumme.Text = Format(Zwi, "0.00")
        End If
    End Sub

    Private Sub grdAusVar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAusVar.MouseDown
        Dim Zaehler As Integer
        ' Same pattern again, for the variable expense grid.
        Dim Zeile As Integer = grdAusVar.HitTest(e.X, e.Y).Row
        If Zeile > -1 Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                For Zaehler = 0 To TabelleAusgabenVar.Rows.Count - 1
                    grdAusVar.UnSelect(Zaehler)
                Next
                grdAusVar_CurrentCellChanged(sender, e)
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                ' A right click adds this row to the existing selection.
                grdAusVar.Select(Zeile)
                grdAusVar.CurrentCell = New DataGridCell(Zeile, grdAusVar.HitTest(e.X, e.Y).Column)
                grdAusVar_CurrentCellChanged(sender, e)
            End If
        End If
    End Sub

    Private Sub grdAusVar_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdAusVar.CurrentCellChanged
        Dim Zwi As Single = Nothing
        ' Recomputes the variable expense subtotal. A result of -1 means Fehler.
        ZwischenSumme(grdAusVar, Zwi)
        If Zwi = -1 Then
            lblTabAusVarZwischenSumme.Text = "Fehler"
        Else
            lblTabAusVarZwischenSumme.Text = Format(Zwi, "0.00")
        End If
    End Sub

    Private Sub grdPunkteKonten_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPunkteKonten.MouseDown
        Dim Zaehler As Integer
        Dim Zeile As Integer = grdPunkteKonten.HitTest(e.X, e.Y).Row
        ' The column is kept as well, because a click in column 3 and the new current cell both
        ' depend on it.
        Dim Spalte As Integer = grdPunkteKonten.HitTest(e.X, e.Y).Column
        If Zeile > -1 Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                For Zaehler = 0 To TabellePunkteKonten.Rows.Count - 1
                    grdPunkteKonten.UnSelect(Zaehler)
                Next
                grdPunkteKonten_CurrentCellChanged(sender, e)
                ' In column 3 the cell value is converted to a string and passed to Process.Start,
                ' which opens it with the system's default handler.
                If Spalte = 3 Then : Start(CStr(grdPunkteKonten(Zeile, 3))) : End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                ' Unlike the money grids, a right click here clears the selection first, so only
                ' one row is ever selected.
                For Zaehler = 0 To TabellePunkteKonten.Rows.Count - 1
                    grdPunkteKonten.UnSelect(Zaehler)
                Next
                grdPunkteKonten.Select(Zeile)
                grdPunkteKonten.CurrentCell = New DataGridCell(Zeile, Spalte)
                grdPunkteKonten_CurrentCellChanged(sender, e)
            End If
        End If
    End Sub

#End Region

End Class
