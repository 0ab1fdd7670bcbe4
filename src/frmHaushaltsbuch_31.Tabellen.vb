' Maintains the form's table tabs: income, fixed expenses, variable expenses and points accounts.
' Entries are added from the input fields through Hinzufuegen, and selected grid rows are removed
' through Entfernen. After each change the matching total in SummeEinnahmen, SummeAusgabenFix or
' SummeAusgabenVar is recomputed by GesamtSumme, and a value of -1 in any of the three sums is
' shown as "Fehler". The per-table sum labels then cascade through TextChanged handlers into the
' overall income, expense and surplus labels, and JahresUebersicht_Aktualisieren refreshes the
' year overview. The category combo boxes are filled from the KategEin, KategAusFix and
' KategAusVar arrays, whose subcategory lists end at a "break" entry.
Imports System.Globalization.DateTimeFormatInfo
Imports System.Data.DataTable
Imports System.IO.File
Imports System.Windows.Forms.SystemInformation

Partial Public Class frmHaushaltsbuch_31
    Inherits System.Windows.Forms.Form

#Region "Grafische Benutzeroberfläche"

#Region "Tabellen"

    'Label-Texte
    Private Sub grdPunkteKonten_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPunkteKonten.MouseMove
        ' Compares the cursor's screen X with a threshold made of the form position, the nested
        ' control offsets and the widths of the first three columns. For example, with the form at
        ' 100, tab 10, page 4, grid 8 and column widths 80, 60 and 40, the threshold is 302, and
        ' from that point rightwards the hand cursor shows.
        Dim X As Integer = Cursor.Position.X

        'Setzen eines Hand-Cursors bei Mousen über die Zellen
        If X >= Me.Location.X + Me.tabTabelle.Location.X + Me.tabPunkteKonten.Location.X + Me.grdPunkteKonten.Location.X + Me.Col_1_Pkt.Width + Me.Col_2_Pkt.Width + Me.Col_3_Pkt.Width Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub grdPunkteKonten_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPunkteKonten.MouseLeave
        ' Restores the normal cursor so the hand set by MouseMove does not stay after the pointer
        ' leaves the grid.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the selected account's name and points in the edit fields, which Hinzufuegen("Punkte")
    ''' later reads back. The grid row count is taken from the table because the grid shows the same
    ''' rows through ViewTabPunkteKonten.
    ''' </summary>
    Private Sub grdPunkteKonten_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPunkteKonten.CurrentCellChanged
        Dim List As Integer
        Dim I As Integer
        Dim R As DataRow

        For List = 0 To TabellePunkteKonten.Rows.Count - 1
            If grdPunkteKonten.IsSelected(List) = True Then
                For I = 0 To TabellePunkteKonten.Rows.Count - 1
                    R = TabellePunkteKonten.Rows(I)
                    ' The account is looked up by its name rather than by position, so the view's
                    ' row order need not match the table's.
                    If R.Item("Name") = grdPunkteKonten.Item(List, 0) Then
                        Me.lblPunktekontoName.Text = R.Item("Name")
                        Me.txtPunkte.Text = R.Item("Punkte")
                        ' The first match ends the handler, so only one account is ever shown. If
                        ' no row is selected, every pass clears the fields and they end blank.
                        Exit Sub
                    Else
                        'Löschen der Werte, wenn noch ein andere Zelle
                        'ausgewählt wird
                        Me.lblPunktekontoName.Text = ""
                        Me.txtPunkte.Text = ""
                    End If
                Next
            Else
                'Löschen der Werte, wenn noch ein andere Zelle
                'ausgewählt wird
                Me.lblPunktekontoName.Text = ""
                Me.txtPunkte.Text = ""
            End If
        Next


    End Sub

    'Einnahmen
    Private Sub cmdTabEinEntf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabEinEntf.Click
        ' Removes the selected income rows, then recomputes only the income sum. The other two
        ' sums keep their last values.
        Me.Entfernen(TabelleEinnahmen, Me.grdEin)
        GesamtSumme(TabelleEinnahmen, SummeEinnahmen)
        ' All three labels are written together so that an error marker in any one sum shows
        ' "Fehler" everywhere. Each write also starts the TextChanged cascade into the overall
        ' labels.
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
            Me.lblTabEinSumme.Text = "Fehler"
            Me.lblTabAusFixSumme.Text = "Fehler"
            Me.lblTabAusVarSumme.Text = "Fehler"
        Else
            Me.lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
            Me.lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
            Me.lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")
        End If

        'Die Zwischensumme wieder auf null setzen und Jahresübersicht aktualisieren
        Me.lblTabEinZwischenSumme.Text = "0.00"
        ' Runs after the labels so the year overview sees the table after the removal.
        JahresUebersicht_Aktualisieren()
    End Sub

    'Ausgaben fix
    Private Sub cmdTabAusFixEntf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabAusFixEntf.Click
        ' Same sequence as the income button, applied to the fixed expenses table and its labels.
        Me.Entfernen(TabelleAusgabenFix, Me.grdAusFix)
        GesamtSumme(TabelleAusgabenFix, SummeAusgabenFix)
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
            Me.lblTabEinSumme.Text = "Fehler"
            Me.lblTabAusFixSumme.Text = "Fehler"
            Me.lblTabAusVarSumme.Text = "Fehler"
        Else
            Me.lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
            Me.lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
            Me.lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")
        End If

        'Die Zwischensumme wieder auf null setzen und Jahresübersicht aktualisieren
        Me.lblTabAusFixZwischenSumme.Text = "0.00"
        JahresUebersicht_Aktualisieren()
    End Sub

    'Ausgaben var
    Private Sub cmdTabAusVarEntf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabAusVarEntf.Click
        ' Same sequence as the income button, applied to the variable expenses table and its
        ' labels.
        Me.Entfernen(TabelleAusgabenVar, Me.grdAusVar)
        GesamtSumme(TabelleAusgabenVar, SummeAusgabenVar)
        If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
            Me.lblTabEinSumme.Text = "Fehler"
            Me.lblTabAusFixSumme.Text = "Fehler"
            Me.lblTabAusVarSumme.Text = "Fehler"
        Else
            Me.lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")
            Me.lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")
            Me.lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")
        End If

        'Die Zwischensumme wieder auf null setzen und die Jahresübersicht aktualisieren.
        Me.lblTabAusVarZwischenSumme.Text = "0.00"
        JahresUebersicht_Aktualisieren()
    End Sub

    'Verwalten
    Private Sub cmdVerwalten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerwalten.Click
        ' Opens the options dialog modally on its points accounts' tab.
        Dim frm As New frmOptionen
        ' Switches the dialog's tab before it is shown, so it opens directly on the points
        ' accounts.
        frm.tabOptionen.SelectedTab = frm.tabPunkte
        ' The options rebuild the rows of TabellePunkteKonten, which Mono's DataGrid must not be
        ' bound to meanwhile (see Hinzufuegen).
        grdPunkteKonten.DataSource = Nothing
        ' ShowDialog blocks until the dialog closes. The grid is therefore rebound only after the
        ' options are done with the table.
        frm.ShowDialog()
        frm.Dispose()
        grdPunkteKonten.DataSource = ViewTabPunkteKonten
    End Sub

#End Region

#Region "Summen-Labels"

    ''' <summary>
    ''' An empty text is not passed on, so clearing this label leaves the last overall income in
    ''' place. Copying the text into lblGesEin starts the surplus calculation.
    ''' </summary>
    Private Sub lblTabEinSumme_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTabEinSumme.TextChanged
        If Not Me.lblTabEinSumme.Text = "" Then
            Me.lblGesEin.Text = Me.lblTabEinSumme.Text
        End If
    End Sub

    Private Sub lblTabAusFixSumme_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTabAusFixSumme.TextChanged
        ' Both labels must be non-empty because CSng("") would throw. For example, "120.50" and
        ' "79.50" give "200.00" in the overall expense label.
        If Not Me.lblTabAusFixSumme.Text = "" And Not Me.lblTabAusVarSumme.Text = "" Then
            ' "Fehler" in either part is passed on as "Fehler" rather than parsed.
            If Me.lblTabAusVarSumme.Text = "Fehler" Or Me.lblTabAusFixSumme.Text = "Fehler" Then
                Me.lblGesAus.Text = "Fehler"
            Else
                Me.lblGesAus.Text = Format(CSng(Me.lblTabAusFixSumme.Text) + CSng(Me.lblTabAusVarSumme.Text), "0.00")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats the fixed-expense handler so the total is recomputed whichever of the two labels
    ''' changes last.
    ''' </summary>
    Private Sub lblTabAusVarSumme_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTabAusVarSumme.TextChanged
        If Not Me.lblTabAusFixSumme.Text = "" And Not Me.lblTabAusVarSumme.Text = "" Then
            If Me.lblTabAusVarSumme.Text = "Fehler" Or Me.lblTabAusFixSumme.Text = "Fehler" Then
                Me.lblGesAus.Text = "Fehler"
            Else
                Me.lblGesAus.Text = Format(CSng(Me.lblTabAusFixSumme.Text) + CSng(Me.lblTabAusVarSumme.Text), "0.00")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Derives the surplus as overall income minus overall expenses. For example, 1500.00 - 1650.00
    ''' gives "-150.00", which is shown in red.
    ''' </summary>
    Private Sub lblGesEin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGesEin.TextChanged
        If Not Me.lblGesEin.Text = "" And Not Me.lblGesAus.Text = "" Then
            If Me.lblGesEin.Text = "Fehler" Or Me.lblGesAus.Text = "Fehler" Then
                Me.lblGesUebersch.Text = "Fehler"
            Else
                Me.lblGesUebersch.Text = Format(CSng(Me.lblGesEin.Text) - CSng(Me.lblGesAus.Text), "0.00")
                ' Parses the surplus label's own formatted text back, which works because Format
                ' and CSng both use the current culture.
                If CSng(Me.lblGesUebersch.Text) < 0 Then
                    Me.lblGesUebersch.ForeColor = Color.Red
                Else
                    Me.lblGesUebersch.ForeColor = Color.Black
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors lblGesEin_TextChanged so the surplus follows a change on either side.
    ''' </summary>
    Private Sub lblGesAus_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGesAus.TextChanged
        If Not Me.lblGesEin.Text = "" And Not Me.lblGesAus.Text = "" Then
            If Me.lblGesEin.Text = "Fehler" Or Me.lblGesAus.Text = "Fehler" Then
                Me.lblGesUebersch.Text = "Fehler"
            Else
                Me.lblGesUebersch.Text = Format(CSng(Me.lblGesEin.Text) - CSng(Me.lblGesAus.Text), "0.00")
                If CSng(Me.lblGesUebersch.Text) < 0 Then
                    Me.lblGesUebersch.ForeColor = Color.Red
                Else
                    Me.lblGesUebersch.ForeColor = Color.Black
                End If
            End If
        End If
    End Sub

#End Region

#End Region

#Region "Funktionsbereich"

#Region "Add/Remove/Output"

#Region "Hinzufügen"
    ''' <summary>
    ''' EinAus selects the branch: "Einnahmen", "Ausgaben" or "Punkte". Any other value, or an empty
    ''' input field, skips every branch and only refreshes the year overview.
    ''' </summary>
    Private Sub Hinzufuegen(ByVal EinAus As String)
        Dim List As Integer
        Dim R As DataRow

        If EinAus = "Einnahmen" And Not Me.txtEinBetrag.Text = "" Then                                      'Einnahmen hinzufügen

            ' A zero amount clears the field and leaves before anything is stored or refreshed.
            If CSng(Me.txtEinBetrag.Text) = 0 Then
                Me.txtEinBetrag.Text = ""
                Exit Sub
            End If

            If Not IsNothing(KategEin) Then                                                                 'Den Betrag als Standardwert der (Unter-)Kategorie speichern
                ' With no subcategory selected the amount goes into DefWert(0), the same slot the
                ' first subcategory uses. Otherwise it goes into the slot of the selected
                ' subcategory.
                If Me.cmbEinKat.SelectedIndex >= 0 And Me.cmbEinUntKat.SelectedIndex < 0 Then
                    KategEin(Me.cmbEinKat.SelectedIndex).DefWert(0) = CSng(Me.txtEinBetrag.Text)
                ElseIf Me.cmbEinKat.SelectedIndex >= 0 And Me.cmbEinUntKat.SelectedIndex >= 0 Then
                    KategEin(Me.cmbEinKat.SelectedIndex).DefWert(Me.cmbEinUntKat.SelectedIndex) = CSng(Me.txtEinBetrag.Text)
                End If
            End If

            ' Switches to the tab of the table being added to, so the new row is visible.
            Me.tabTabelle.SelectedTab = Me.tabEinnahmen                                                     'Eintragung der Daten in die Tabelle
            R = TabelleEinnahmen.NewRow
            R.Item("Kategorie") = Me.cmbEinKat.Text
            R.Item("Unterkategorie") = Me.cmbEinUntKat.Text
            ' Only the date part is stored. The time of day in the picker never reaches the row.
            R.Item("Datum") = Me.dtpDatum.Value.Date
            ' The amount is stored as text with two decimals: an input of 12.5 becomes "12.50",
            ' with the culture's decimal separator.
            R.Item("Betrag") = Format(CSng(Me.txtEinBetrag.Text), "0.00")
            R.Item("Waehrung") = StandardEinstellungen.StWaehrung.Name
            ' Mono's DataGrid fails on the first row added to an empty view it is bound to, and then
            ' ignores every change of its current cell, so the row is added while the grid is unbound.
            grdEin.DataSource = Nothing
            TabelleEinnahmen.Rows.Add(R)
            grdEin.DataSource = ViewTabEinnahmen
            Me.txtEinBetrag.Text = ""

            GesamtSumme(TabelleEinnahmen, SummeEinnahmen)
            'Überprüfung ob der Eintrag fehlerhaft war.
            If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
                Me.lblTabEinSumme.Text = "Fehler"
                Exit Sub
            End If

            Me.lblTabEinSumme.Text = Format(SummeEinnahmen, "0.00")                                         'Aktualisieren der Summen
            ' Resets the sub-total label shown for this table.
            Me.lblTabEinZwischenSumme.Text = "0.00"

            Me.txtEinBetrag.Focus()
        ElseIf EinAus = "Ausgaben" And Not Me.txtAusBetrag.Text = "" Then                                       'Ausgaben hinzufügen

            If CSng(Me.txtAusBetrag.Text) = 0 Then
                Me.txtAusBetrag.Text = ""
                Exit Sub
            End If

            ' Only the fixed-expense branch stores the amount as a category default. The variable
            ' branch never touches KategAusVar.
            If Me.rdbAusFix.Checked = True Then                                                             'Ausgabe-Fixkosten

                If Not IsNothing(KategAusFix) Then                                                          'Den Betrag als Standardwert der (Unter-)Kategorie speichern
                    If Me.cmbAusKat.SelectedIndex >= 0 And Me.cmbAusUntKat.SelectedIndex < 0 Then
                        KategAusFix(Me.cmbAusKat.SelectedIndex).DefWert(0) = CSng(Me.txtAusBetrag.Text)
                    ElseIf Me.cmbAusKat.SelectedIndex >= 0 And Me.cmbAusUntKat.SelectedIndex >= 0 Then
                        KategAusFix(Me.cmbAusKat.SelectedIndex).DefWert(Me.cmbAusUntKat.SelectedIndex) = CSng(Me.txtAusBetrag.Text)
                    End If
                End If

                ' Same steps as the income branch, applied to the fixed expenses table.
                Me.tabTabelle.SelectedTab = Me.tabAusgabenFix                                               'Eintragung der Daten in die Tabelle
                R = TabelleAusgabenFix.NewRow
                R.Item("Kategorie") = Me.cmbAusKat.Text
                R.Item("Unterkategorie") = Me.cmbAusUntKat.Text
                R.Item("Datum") = Me.dtpDatum.Value.Date
                R.Item("Betrag") = Format(CSng(Me.txtAusBetrag.Text), "0.00")
                R.Item("Waehrung") = StandardEinstellungen.StWaehrung.Name
                grdAusFix.DataSource = Nothing
                TabelleAusgabenFix.Rows.Add(R)
                grdAusFix.DataSource = ViewTabAusgabenFix

                GesamtSumme(TabelleAusgabenFix, SummeAusgabenFix)
                If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then               'Überprüfung ob der Eintrag fehlerhaft war.
                    Me.lblTabAusFixSumme.Text = "Fehler"
                    Exit Sub
                End If

                Me.lblTabAusFixSumme.Text = Format(SummeAusgabenFix, "0.00")                                'Aktualisieren der Summen
                Me.lblTabAusFixZwischenSumme.Text = "0.00"

            ElseIf Me.rdbAusVar.Checked = True Then                                                         'Ausgabe-Variable Kosten

                ' Adds the row to the variable expenses table with the same columns and the same
                ' unbind-and-rebind step.
                Me.tabTabelle.SelectedTab = Me.tabAusgabenVariabel                                          'Eintragung der Daten in die Tabelle
                R = TabelleAusgabenVar.NewRow
                R.Item("Kategorie") = Me.cmbAusKat.Text
                R.Item("Unterkategorie") = Me.cmbAusUntKat.Text
                R.Item("Datum") = Me.dtpDatum.Value.Date
                R.Item("Betrag") = Format(CSng(Me.txtAusBetrag.Text), "0.00")
                R.Item("Waehrung") = StandardEinstellungen.StWaehrung.Name
                grdAusVar.DataSource = Nothing
                TabelleAusgabenVar.Rows.Add(R)
                grdAusVar.DataSource = ViewTabAusgabenVar

                GesamtSumme(TabelleAusgabenVar, SummeAusgabenVar)
                'Überprüfung ob der Eintrag fehlerhaft war.
                If SummeEinnahmen = -1 Or SummeAusgabenFix = -1 Or SummeAusgabenVar = -1 Then
                    Me.lblTabAusVarSumme.Text = "Fehler"
                    Exit Sub
                End If

                Me.lblTabAusVarSumme.Text = Format(SummeAusgabenVar, "0.00")                                'Aktualisieren der Summen
                Me.lblTabAusVarZwischenSumme.Text = "0.00"
            End If

            ' Clears and refocuses the field after either expense branch, ready for the next
            ' entry.
            Me.txtAusBetrag.Text = ""
            Me.txtAusBetrag.Focus()

        ElseIf EinAus = "Punkte" And Not Me.txtPunkte.Text = "" And Not Me.lblPunktekontoName.Text = "" Then

            ' Sets the points of the first account whose name equals the label. An unknown name
            ' leaves the table unchanged. The grid stays bound here because rows are only changed,
            ' not added.
            For List = 0 To TabellePunkteKonten.Rows.Count - 1
                R = TabellePunkteKonten.Rows(List)
                If R.Item("Name") = Me.lblPunktekontoName.Text Then
                    R.Item("Punkte") = CSng(Me.txtPunkte.Text)
                    Exit For
                End If
            Next

            Me.txtPunkte.Text = ""
            Me.txtPunkte.Focus()
        End If

        'Aktualisieren der Jahresübersicht
        JahresUebersicht_Aktualisieren()
    End Sub

#End Region

#Region "Löschen"

    ''' <summary>
    ''' Works in two phases. It first copies the five column values of each selected grid row into
    ''' detached rows from NewRow, which are never added. After confirmation, each copy removes the
    ''' first table row whose five fields all match it. Matching by value keeps removals from
    ''' shifting the positions being worked through.
    ''' </summary>
    Private Sub Entfernen(ByRef Tabelle As System.Data.DataTable, ByVal Grid As System.Windows.Forms.DataGrid)
        Dim List As Integer
        Dim Index As Integer
        Dim R() As DataRow
        Dim row As DataRow
        For List = 0 To Tabelle.Rows.Count - 1
            ' Grid row positions are read up to the table's row count. The values are taken by
            ' column position 0 to 4, in the same order as the table's columns.
            If Grid.IsSelected(List) = True Then
                ' The array starts as Nothing and grows by one element for each selected row. If
                ' it stays Nothing, nothing was selected and the method does nothing.
                If IsNothing(R) = True Then
                    ReDim R(0)
                Else
                    ReDim Preserve R(UBound(R) + 1)
                End If
                R(UBound(R)) = Tabelle.NewRow
                R(UBound(R)).Item("Kategorie") = Grid.Item(List, 0)
                R(UBound(R)).Item("Unterkategorie") = Grid.Item(List, 1)
                R(UBound(R)).Item("Datum") = Grid.Item(List, 2)
                R(UBound(R)).Item("Betrag") = Grid.Item(List, 3)
                R(UBound(R)).Item("Waehrung") = Grid.Item(List, 4)
            End If
        Next

        If Not IsNothing(R) = True Then
            ' Answering No clears the selection and leaves the table untouched.
            If MsgBox("Möchten Sie die selektierten Daten wirklich löschen?", MsgBoxStyle.YesNo, "Haushaltsbuch 3.1") = MsgBoxResult.No Then
                For List = 0 To Tabelle.Rows.Count - 1
                    Grid.UnSelect(List)
                Next
                Exit Sub
            End If

            ' As in Hinzufuegen: removing the last row from a view Mono's DataGrid is bound to makes it
            ' ignore every later change of its current cell, so the rows are removed while it is unbound.
            Dim Ansicht As Object = Grid.DataSource
            Grid.DataSource = Nothing
            For List = 0 To UBound(R)
                For Index = 0 To Tabelle.Rows.Count - 1
                    ' Two identical selected rows give two identical copies, and each copy removes
                    ' one matching table row.
                    If R(List).Item("Kategorie") = Tabelle.Rows(Index).Item("Kategorie") And R(List).Item("Unterkategorie") = Tabelle.Rows(Index).Item("Unterkategorie") And R(List).Item("Datum") = Tabelle.Rows(Index).Item("Datum") And R(List).Item("Betrag") = Tabelle.Rows(Index).Item("Betrag") And R(List).Item("Waehrung") = Tabelle.Rows(Index).Item("Waehrung") Then
                        row = Tabelle.Rows(Index)
                        Tabelle.Rows.Remove(row)

                        ' Stops at the first match so each copy deletes exactly one row.
                        Exit For
                    End If
                Next
            Next
            Grid.DataSource = Ansicht
        End If
    End Sub

#End Region

#Region "Output"

#Region "Kategorien"
    ''' <summary>
    ''' Rebuilds the income category list from KategEin and shows the first name. If KategEin is
    ''' Nothing, the combo box stays empty.
    ''' </summary>
    Private Sub Output_KatEin()
        Me.cmbEinKat.Items.Clear()                                                                          'Löschen der Items und unter-Items
        Me.cmbEinKat.Text = ""

        Dim i As Integer

        If Not IsNothing(KategEin) = True Then                                                              'Einfügen der Kategorien
            For i = 0 To UBound(KategEin)
                Me.cmbEinKat.Items.Add(KategEin(i).Name)                                                    'Einnahmen             
            Next
            Me.cmbEinKat.Text = Me.cmbEinKat.Items.Item(0)
        End If
    End Sub

    ''' <summary>
    ''' Chooses the fixed or the variable category array according to the radio button. If neither
    ''' radio button is checked, or the chosen array is Nothing, the list stays empty.
    ''' </summary>
    Private Sub Output_KatAus()
        Me.cmbAusKat.Items.Clear()                                                                          'Löschen der Items und unter-Items
        Me.cmbAusKat.Text = ""

        Dim i As Integer

        If Me.rdbAusFix.Checked = True And Not IsNothing(KategAusFix) = True Then                           'Einfügen der Kategorien
            For i = 0 To UBound(KategAusFix)
                Me.cmbAusKat.Items.Add(KategAusFix(i).Name)                                                 'Ausgaben fix
            Next
            Me.cmbAusKat.Text = Me.cmbAusKat.Items.Item(0)
        ElseIf Me.rdbAusVar.Checked = True And Not IsNothing(KategAusVar) = True Then
            For i = 0 To UBound(KategAusVar)
                Me.cmbAusKat.Items.Add(KategAusVar(i).Name)                                                 'Ausgaben var
            Next
            Me.cmbAusKat.Text = Me.cmbAusKat.Items.Item(0)
        End If
    End Sub
#End Region

#Region "Unterkategorien"

    ''' <summary>
    ''' Refills both subcategory lists for the currently selected categories. If no category is
    ''' selected, that list is only cleared.
    ''' </summary>
    Private Sub Output_Unterkat()

        Me.cmbEinUntKat.Items.Clear()                                                                       'Löschen der Items und unter-Items
        Me.cmbEinUntKat.Text = ""

        Dim k As Integer
        Dim i As Integer
        Dim j As String

        If Not IsNothing(KategEin) = True And Me.cmbEinKat.SelectedIndex > -1 Then
            k = Me.cmbEinKat.SelectedIndex

            i = 0
            ' Reads entries until the "break" entry, which is not added. For example, {"Miete",
            ' "Strom", "break"} gives two items.
            j = KategEin(k).UnterKateg(0)
            Do Until j = "break"
                Me.cmbEinUntKat.Items.Add(j)
                i += 1
                j = KategEin(k).UnterKateg(i)
            Loop
            ' A list that starts with "break" stays empty, and its text stays blank.
            If Not Me.cmbEinUntKat.Items.Count = 0 Then Me.cmbEinUntKat.Text = Me.cmbEinUntKat.Items.Item(0)
        End If

        Me.cmbAusUntKat.Items.Clear()                                                                       'Löschen der Items und unter-Items
        Me.cmbAusUntKat.Text = ""

        'Unterkategorien einfügen

        If Me.rdbAusFix.Checked = True And Not IsNothing(KategAusFix) = True And Me.cmbAusKat.SelectedIndex > -1 Then
            k = Me.cmbAusKat.SelectedIndex

            i = 0
            j = KategAusFix(k).UnterKateg(0)
            Do Until j = "break"
                Me.cmbAusUntKat.Items.Add(j)
                i += 1
                j = KategAusFix(k).UnterKateg(i)
            Loop
            If Not Me.cmbAusUntKat.Items.Count = 0 Then Me.cmbAusUntKat.Text = Me.cmbAusUntKat.Items.Item(0)
        ElseIf Me.rdbAusVar.Checked = True And Not IsNothing(KategAusVar) = True And Me.cmbAusKat.SelectedIndex > -1 Then
            k = Me.cmbAusKat.SelectedIndex

            i = 0
            j = KategAusVar(k).UnterKateg(0)
            Do Until j = "break"
                Me.cmbAusUntKat.Items.Add(j)
                i += 1
                j = KategAusVar(k).UnterKateg(i)
            Loop
            If Not Me.cmbAusUntKat.Items.Count = 0 Then Me.cmbAusUntKat.Text = Me.cmbAusUntKat.Items.Item(0)
        End If

    End Sub
#End Region

#End Region

#End Region

#End Region

End Class
