Option Strict Off
Option Explicit On

''' <summary>
''' Edits copies of the global categories, currencies, default settings and bonus-point table. Only
''' cmdOK_Click writes them back, after the user confirms, so closing the form any other way drops
''' every change.
''' </summary>
Public Class frmOptionen

    'Temporäre Kategorien. Erst beim Klick auf OK speichern wir die an die globalen Kategorien weiter
    Private TempKategEin() As Kateg
    ''' <summary>
    ''' Each temporary category array is either Nothing or holds at least one category, because
    ''' removing the last one sets it back to Nothing. The code therefore tests IsNothing and never
    ''' checks for a length of zero. In every category, UnterKateg ends with the entry "break" as
    ''' its end marker. DefWert has the same upper bound, one value per UnterKateg slot including
    ''' the marker slot.
    ''' </summary>
    Private TempKategAusFix() As Kateg
    Private TempKategAusVar() As Kateg

    ''' <summary>
    ''' Set only for a real selection (index &gt; -1), so it keeps naming the owning category when
    ''' lstKateg is deselected after a subcategory click. Show_UnterKat and the subcategory add and
    ''' remove code use it as an index into the checked group's array, so it has to be in range for
    ''' that group.
    ''' </summary>
    Private IndexKateg As Integer 'Index der aktuell in der Kategorieliste markierten Kategorie

    ''' <summary>
    ''' Only the fields listed in Swap_StEinst are taken over. cmbWaehrStdWaehr and chkDefSpeichern
    ''' change this copy and never the global one.
    ''' </summary>
    Private TempStandardEinst As StEinst

    ''' <summary>
    ''' UBound is used on this array without Nothing checks, so Load has to fill it before any
    ''' currency handler runs. A position in lstWaehrWaehr equals the array index, because
    ''' Show_Waehr adds the entries in order.
    ''' </summary>
    Private TempWaehrung() As Waehr

    ''' <summary>
    ''' Gets its four columns only inside Swap_TabPunkteKonten, which Load calls in the full version
    ''' only.
    ''' </summary>
    Private TempTabPunkte As New DataTable

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Also serves as the reset, since every temporary copy is read again from the globals. The
    ''' swaps have to come before the Show calls, and Swap_StEinst before Show_Waehr, because those
    ''' calls read the temporary data and the default currency name.
    ''' </summary>
    Private Sub frmOptionen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Setting Checked does not raise Click, so the lists are filled by the explicit Show calls
        ' below. A reset therefore also returns to the income view.
        rdbEin.Checked = True 'Einnahmen defaultmäßig anzeigen, falls nicht schon vermerkt

        Swap_Kateg(KategEin, TempKategEin) 'Einnahmen in Tempspeicher einlesen
        Swap_Kateg(KategAusFix, TempKategAusFix) 'Ausgaben (fix) in Tempspeicher einlesen
        Swap_Kateg(KategAusVar, TempKategAusVar) 'Ausgaben (variabel) in Tempspeicher einlesen

        ' Show_Kateg must run first: selecting entry 0 moves IndexKateg into the current group
        ' before Show_UnterKat reads it.
        Show_Kateg() 'Anzeige oberste Ebene (Kategorien)
        Show_UnterKat() 'Anzeige untere Ebene (Unterkategorien)

        Swap_StEinst(StandardEinstellungen, TempStandardEinst)
        chkDefSpeichern.Checked = TempStandardEinst.KategDefWerte

        Swap_Waehr(Waehrung, TempWaehrung)

        Show_Waehr()

        If StandardEinstellungen.Vollversion Then 'Punktekonten nur in Vollversion verfügbar
            ' This swap takes the target first and the source second, unlike the other Swap calls:
            ' TempTabPunkte is rebuilt from TabellePunkteKonten.
            Swap_TabPunkteKonten(TempTabPunkte, TabellePunkteKonten)
            Show_PunkteKonten()
        End If
        If Not StandardEinstellungen.Vollversion Then tabPunkte.Enabled = False

    End Sub

    Private Sub cmdZurueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZurueck.Click
        'Die Einstellungen werden auf jene gesetzt, die beim Öffnen des Formulars bestanden
        Call frmOptionen_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Closes without writing anything back; the temporary copies go away with the form.
    ''' </summary>
    Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Answering No leaves the form open with the temporary changes kept.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        'Sicherheitsabfrage
        Dim Antwort As MsgBoxResult = MsgBox("Die vorgenommenen Änderungen werden dauerhaft gespeichert. Soll der Vorgang fortgesetzt werden?", MsgBoxStyle.YesNo, "Haushaltsbuch 3.1")
        If Antwort = MsgBoxResult.No Then
            Exit Sub
        End If

        'Temporäre Kategoriestruktur in globale Struktur einlesen
        Swap_Kateg(TempKategEin, KategEin)
        Swap_Kateg(TempKategAusFix, KategAusFix)
        Swap_Kateg(TempKategAusVar, KategAusVar)

        ' The check box state goes into the temporary copy first, because Swap_StEinst copies
        ' KategDefWerte from there.
        TempStandardEinst.KategDefWerte = chkDefSpeichern.Checked
        Swap_StEinst(TempStandardEinst, StandardEinstellungen) 'Temporäre Struktur in die globale einlesen

        Swap_Waehr(TempWaehrung, Waehrung)

        ' Target first: the global TabellePunkteKonten is cleared and rebuilt from TempTabPunkte,
        ' which Load fills in the full version only.
        If StandardEinstellungen.Vollversion Then Swap_TabPunkteKonten(TabellePunkteKonten, TempTabPunkte)

        Me.Close() 'Formular wieder schließen

    End Sub

    ''' <summary>
    ''' Only one of the two lists holds a selection at a time, so cmdKatEntf removes either a
    ''' category or a subcategory, not both.
    ''' </summary>
    Private Sub lstKateg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstKateg.Click
        'Unterkategorie deselektieren, falls nötig
        lstUntKat.SelectedIndex = -1
    End Sub

    Private Sub lstKateg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstKateg.SelectedIndexChanged
        If lstKateg.SelectedIndex > -1 Then
            IndexKateg = lstKateg.SelectedIndex 'Index der aktuellen Kategorie merken
            'Anzeige der Unterkategorien aktualisieren:
            Show_UnterKat()
        End If
    End Sub

    ''' <summary>
    ''' Setting -1 raises lstKateg_SelectedIndexChanged, which ignores it. IndexKateg therefore
    ''' still names the category these subcategories belong to.
    ''' </summary>
    Private Sub lstUntKat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstUntKat.Click
        'Kategorie deselektieren, falls nötig
        lstKateg.SelectedIndex = -1
    End Sub

    Private Sub rdbEin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbEin.Click
        Call Show_Kateg() 'Anzeige der Kategorien aktualisieren
        Call Show_UnterKat() 'Anzeige der Unterkategorien aktualisieren
    End Sub

    Private Sub rdbAusFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusFix.Click
        Call Show_Kateg() 'Anzeige der Kategorien aktualisieren
        Call Show_UnterKat() 'Anzeige der Unterkategorien aktualisieren
    End Sub

    Private Sub rdbAusVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbAusVar.Click
        Call Show_Kateg() 'Anzeige der Kategorien aktualisieren
        Call Show_UnterKat() 'Anzeige der Unterkategorien aktualisieren
    End Sub

    Private Sub txtKateg_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKateg.KeyPress
        'Return-Taste in der Kategorien-Textbox: Eingabe hinzufügen
        If e.KeyChar = Chr(Keys.Enter) Then
            cmdKatHinzfg_Click(sender, e)
        End If
    End Sub
    Private Sub txtUntkat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUntkat.KeyPress
        'Return-Taste in der Unterkategorien-Textbox: Eingabe hinzufügen
        If e.KeyChar = Chr(Keys.Enter) Then
            cmdKatHinzfg_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' A filled txtKateg wins: only a category is added, and any subcategory text is cleared at the
    ''' end without being used. The Enter key in either text box also ends up here.
    ''' </summary>
    Private Sub cmdKatHinzfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKatHinzfg.Click
        'Kategorie hinzufügen
        If txtKateg.Text <> "" Then
            If rdbEin.Checked Then 'Kategorie in die Einnahmen hinzufügen
                'Wenn der Kategorien-Arrays initialisiert ist, die Kategorie hinzufügen
                If Not IsNothing(TempKategEin) Then
                    ReDim Preserve TempKategEin(UBound(TempKategEin) + 1)
                    TempKategEin(UBound(TempKategEin)).Name = txtKateg.Text
                    ' A new category starts with no subcategories. Slot 0 holds only the "break"
                    ' marker and a matching DefWert of 0, which lets Show_UnterKat stop at once.
                    ReDim Preserve TempKategEin(UBound(TempKategEin)).DefWert(0)
                    TempKategEin(UBound(TempKategEin)).DefWert(0) = 0
                    ReDim Preserve TempKategEin(UBound(TempKategEin)).UnterKateg(0)
                    TempKategEin(UBound(TempKategEin)).UnterKateg(0) = "break"
                Else 'Wenn der Kategoriearray noch nicht initialisiert wurde:
                    ReDim TempKategEin(0)
                    TempKategEin(0).Name = txtKateg.Text
                    ReDim TempKategEin(0).DefWert(0)
                    TempKategEin(0).DefWert(0) = 0
                    ReDim TempKategEin(0).UnterKateg(0)
                    TempKategEin(0).UnterKateg(0) = "break"
                End If
            End If

            If rdbAusFix.Checked Then 'Kategorie in fixe Ausgaben hinzufügen
                'Wenn der Kategorien-Arrays initialisiert ist, die Kategorie hinzufügen
                If Not IsNothing(TempKategAusFix) Then
                    ReDim Preserve TempKategAusFix(UBound(TempKategAusFix) + 1)
                    TempKategAusFix(UBound(TempKategAusFix)).Name = txtKateg.Text
                    ReDim Preserve TempKategAusFix(UBound(TempKategAusFix)).DefWert(0)
                    TempKategAusFix(UBound(TempKategAusFix)).DefWert(0) = 0
                    ReDim Preserve TempKategAusFix(UBound(TempKategAusFix)).UnterKateg(0)
                    TempKategAusFix(UBound(TempKategAusFix)).UnterKateg(0) = "break"
                Else 'Wenn der Kategoriearray noch nicht initialisiert wurde:
                    ReDim TempKategAusFix(0)
                    TempKategAusFix(0).Name = txtKateg.Text
                    ReDim TempKategAusFix(0).DefWert(0)
                    TempKategAusFix(0).DefWert(0) = 0
                    ReDim TempKategAusFix(0).UnterKateg(0)
                    TempKategAusFix(0).UnterKateg(0) = "break"
                End If
            End If

            If rdbAusVar.Checked Then 'Kategorie in variable Ausgaben hinzufügen
                'Wenn der Kategorien-Arrays initialisiert ist, die Kategorie hinzufügen
                If Not IsNothing(TempKategAusVar) Then
                    ReDim Preserve TempKategAusVar(UBound(TempKategAusVar) + 1)
                    TempKategAusVar(UBound(TempKategAusVar)).Name = txtKateg.Text
                    ReDim Preserve TempKategAusVar(UBound(TempKategAusVar)).DefWert(0)
                    TempKategAusVar(UBound(TempKategAusVar)).DefWert(0) = 0
                    ReDim Preserve TempKategAusVar(UBound(TempKategAusVar)).UnterKateg(0)
                    TempKategAusVar(UBound(TempKategAusVar)).UnterKateg(0) = "break"
                Else 'Wenn der Kategoriearray noch nicht initialisiert wurde:
                    ReDim TempKategAusVar(0)
                    TempKategAusVar(0).Name = txtKateg.Text
                    ReDim TempKategAusVar(0).DefWert(0)
                    TempKategAusVar(0).DefWert(0) = 0
                    ReDim TempKategAusVar(0).UnterKateg(0)
                    TempKategAusVar(0).UnterKateg(0) = "break"
                End If
            End If

            Call Show_Kateg() 'Anzeige der Kategorien aktualisieren

            ' Selecting the new entry raises SelectedIndexChanged. That moves IndexKateg to the
            ' new category and shows its empty subcategory list.
            lstKateg.SelectedIndex = lstKateg.Items.Count - 1 'Neue Kategorie markieren

        End If

        'Unterkategorie in Kategorie hinzufügen
        If txtKateg.Text = "" And txtUntkat.Text <> "" Then
            ' Without a selection in lstKateg, the subcategory goes to the category kept in
            ' IndexKateg, e.g. the one whose subcategory was clicked last.
            If lstKateg.SelectedIndex > -1 Then IndexKateg = lstKateg.SelectedIndex 'IndexKateg auf Selektion setzen
            ' Example: UnterKateg {"Miete", "break"} grows to three slots. The marker is written
            ' into the new last slot and the old marker slot takes the new text, giving {"Miete",
            ' "Strom", "break"}. DefWert grows to the same upper bound 2, and its new slot gets 0.
            If rdbEin.Checked Then 'Einnahmen
                'Checken, ob wir überhaupt eine Kategorie haben, zu der wir eine Unterkategorie hinzufügen können
                If IsNothing(TempKategEin) Then
                    MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!")
                    Exit Sub
                Else
                    'Unterkategorie hinzufügen und im letzen "break" (gewissermaßen ein Endzeichen) einen Leerzeichen bzw. eine neue Ausgabe hinzufügen
                    ReDim Preserve TempKategEin(IndexKateg).UnterKateg(UBound(TempKategEin(IndexKateg).UnterKateg) + 1)
                    TempKategEin(IndexKateg).UnterKateg(UBound(TempKategEin(IndexKateg).UnterKateg)) = "break" 'neuen break hinzufügen
                    TempKategEin(IndexKateg).UnterKateg(UBound(TempKategEin(IndexKateg).UnterKateg) - 1) = txtUntkat.Text 'alten break durch neue Ausgabe ersetzen

                    ' DefWert is resized after UnterKateg and takes its new upper bound, so both
                    ' arrays stay the same length.
                    ReDim Preserve TempKategEin(IndexKateg).DefWert(UBound(TempKategEin(IndexKateg).UnterKateg))
                    TempKategEin(IndexKateg).DefWert(UBound(TempKategEin(IndexKateg).UnterKateg)) = 0 'Default Wert 0 für den neuen Platz im Array
                End If
            End If

            If rdbAusFix.Checked Then 'Fixe Ausgaben
                'Checken, ob wir überhaupt eine Kategorie haben, zu der wir eine Unterkategorie hinzufügen können
                If IsNothing(TempKategAusFix) Then
                    MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!")
                    Exit Sub
                Else
                    'Unterkategorie hinzufügen und im letzen "break" (gewissermaßen ein Endzeichen) einen Leerzeichen bzw. eine neue Ausgabe hinzufügen
                    ReDim Preserve TempKategAusFix(IndexKateg).UnterKateg(UBound(TempKategAusFix(IndexKateg).UnterKateg) + 1)
                    TempKategAusFix(IndexKateg).UnterKateg(UBound(TempKategAusFix(IndexKateg).UnterKateg)) = "break" 'neuen break hinzufügen
                    TempKategAusFix(IndexKateg).UnterKateg(UBound(TempKategAusFix(IndexKateg).UnterKateg) - 1) = txtUntkat.Text 'alten break durch neue Ausgabe ersetzen

                    ReDim Preserve TempKategAusFix(IndexKateg).DefWert(UBound(TempKategAusFix(IndexKateg).UnterKateg))
                    TempKategAusFix(IndexKateg).DefWert(UBound(TempKategAusFix(IndexKateg).UnterKateg)) = 0 'Default Wert 0 für den neuen Platz im Array
                End If
            End If

            If rdbAusVar.Checked Then 'Variable Ausgaben
                'Checken, ob wir überhaupt eine Kategorie haben, zu der wir eine Unterkategorie hinzufügen können
                If IsNothing(TempKategAusVar) Then
                    MsgBox("Um eine Unterkategorie zu erstellen muss eine Kategorie vorhanden sein!")
                    Exit Sub
                Else
                    'Unterkategorie hinzufügen und im letzen "break" (gewissermaßen ein Endzeichen) einen Leerzeichen bzw. eine neue Ausgabe hinzufügen
                    ReDim Preserve TempKategAusVar(IndexKateg).UnterKateg(UBound(TempKategAusVar(IndexKateg).UnterKateg) + 1)
                    TempKategAusVar(IndexKateg).UnterKateg(UBound(TempKategAusVar(IndexKateg).UnterKateg)) = "break" 'neuen break hinzufügen
                    TempKategAusVar(IndexKateg).UnterKateg(UBound(TempKategAusVar(IndexKateg).UnterKateg) - 1) = txtUntkat.Text 'alten break durch neue Ausgabe ersetzen

                    ReDim Preserve TempKategAusVar(IndexKateg).DefWert(UBound(TempKategAusVar(IndexKateg).UnterKateg))
                    TempKategAusVar(IndexKateg).DefWert(UBound(TempKategAusVar(IndexKateg).UnterKateg)) = 0 'Default Wert 0 für den neuen Platz im Array
                End If
            End If

            Call Show_UnterKat() 'Unterkategorien anzeigen

            ' Setting -1 leaves IndexKateg unchanged, because the change handler ignores -1, so
            ' the selected subcategory still belongs to it.
            lstKateg.SelectedIndex = -1 'Markierung aufheben
            lstUntKat.SelectedIndex = lstUntKat.Items.Count - 1

        End If

        ' Reached only when no message box ended the method early.
        txtKateg.Clear()
        txtUntkat.Clear()

    End Sub

    ''' <summary>
    ''' The category block runs only with a selection in lstKateg, so IndexKateg equals that
    ''' selection.
    ''' </summary>
    Private Sub cmdKatEntf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKatEntf.Click
        'Kategorie entfernen
        Dim i, j, zu, IndexAlt As Integer

        'Kategorie:
        If lstKateg.SelectedIndex > -1 Then
            If rdbEin.Checked Then 'Einnahmen
                ' There are three cases. Removing the last of several shrinks the array, and
                ' removing the only one sets it back to Nothing. Removing one in between moves
                ' every later category down one place, e.g. A, B, C with B removed gives A, C.
                If IndexKateg = UBound(TempKategEin) And UBound(TempKategEin) <> 0 Then
                    'Wenn die letzte Kategorie mit Index höher als 0 gelöscht wird, dann droppen wir den letzten Platz im Arry
                    ReDim Preserve TempKategEin(IndexKateg - 1)
                ElseIf UBound(TempKategEin) = 0 Then
                    'Wenn die letzte Kategorie mit Index 0 gelöscht wird, dann dimensionieren wir den Kategorienarray wieder auf Nothing
                    TempKategEin = Nothing
                Else
                    'Ansonsten löschen wir die Kategorie und verschieben alle drüberliegenden Kategorien noch oben
                    For i = IndexKateg To UBound(TempKategEin) - 1
                        TempKategEin(i).Name = TempKategEin(i + 1).Name
                        ' Each copied category gets sub-arrays exactly as long as the next
                        ' category's. DefWert is copied over the UnterKateg range, which relies on
                        ' both arrays having the same upper bound.
                        For j = 0 To UBound(TempKategEin(i + 1).UnterKateg)
                            ReDim Preserve TempKategEin(i).UnterKateg(j)
                            ReDim Preserve TempKategEin(i).DefWert(j)
                            TempKategEin(i).UnterKateg(j) = TempKategEin(i + 1).UnterKateg(j)
                            TempKategEin(i).DefWert(j) = TempKategEin(i + 1).DefWert(j)
                        Next j
                    Next i
                    ReDim Preserve TempKategEin(UBound(TempKategEin) - 1)
                End If
            ElseIf rdbAusFix.Checked Then 'Fixe Ausgaben
                If IndexKateg = UBound(TempKategAusFix) And UBound(TempKategAusFix) <> 0 Then
                    'Wenn die letzte Kategorie mit Index höher als 0 gelöscht wird, dann droppen wir den letzten Platz im Arry
                    ReDim Preserve TempKategAusFix(IndexKateg - 1)
                ElseIf UBound(TempKategAusFix) = 0 Then
                    'Wenn die letzte Kategorie mit Index 0 gelöscht wird, dann dimensionieren wir den Kategorienarray wieder auf Nothing
                    TempKategAusFix = Nothing
                Else
                    'Ansonsten löschen wir die Kategorie und verschieben alle drüberliegenden Kategorien noch oben
                    For i = IndexKateg To UBound(TempKategAusFix) - 1
                        TempKategAusFix(i).Name = TempKategAusFix(i + 1).Name
                        For j = 0 To UBound(TempKategAusFix(i + 1).UnterKateg)
                            ReDim Preserve TempKategAusFix(i).UnterKateg(j)
                            ReDim Preserve TempKategAusFix(i).DefWert(j)
                            TempKategAusFix(i).UnterKateg(j) = TempKategAusFix(i + 1).UnterKateg(j)
                            TempKategAusFix(i).DefWert(j) = TempKategAusFix(i + 1).DefWert(j)
                        Next j
                    Next i
                    ReDim Preserve TempKategAusFix(UBound(TempKategAusFix) - 1)
                End If
            ElseIf rdbAusVar.Checked Then 'Variable Ausgaben
                If IndexKateg = UBound(TempKategAusVar) And UBound(TempKategAusVar) <> 0 Then
                    'Wenn die letzte Kategorie mit Index höher als 0 gelöscht wird, dann droppen wir den letzten Platz im Arry
                    ReDim Preserve TempKategAusVar(IndexKateg - 1)
                ElseIf UBound(TempKategAusVar) = 0 Then
                    'Wenn die letzte Kategorie mit Index 0 gelöscht wird, dann dimensionieren wir den Kategorienarray wieder auf Nothing
                    TempKategAusVar = Nothing
                Else
                    'Ansonsten löschen wir die Kategorie und verschieben alle drüberliegenden Kategorien noch oben
                    For i = IndexKateg To UBound(TempKategAusVar) - 1
                        TempKategAusVar(i).Name = TempKategAusVar(i + 1).Name
                        For j = 0 To UBound(TempKategAusVar(i + 1).UnterKateg)
                            ReDim Preserve TempKategAusVar(i).UnterKateg(j)
                            ReDim Preserve TempKategAusVar(i).DefWert(j)
                            TempKategAusVar(i).UnterKateg(j) = TempKategAusVar(i + 1).UnterKateg(j)
                            TempKategAusVar(i).DefWert(j) = TempKategAusVar(i + 1).DefWert(j)
                        Next j
                    Next i
                    ReDim Preserve TempKategAusVar(UBound(TempKategAusVar) - 1)
                End If
            End If

            ' IndexKateg has to be saved here, because Show_Kateg selects entry 0 and that resets
            ' IndexKateg through SelectedIndexChanged.
            IndexAlt = IndexKateg  'Index der aktuellen Kategorie wird neu bestimmt (Markierung geht nach der Löschung verloren)

            Call Show_Kateg() 'Kategorienanzeige aktualisieren

            'Index bestimmen:
            If lstKateg.Items.Count = 0 Then 'Wenn es keine Kategorie mehr gibt:
                lstKateg.SelectedIndex = -1
            ElseIf IndexAlt = lstKateg.Items.Count Then 'Wenn das letzte Element gelöscht wurde:
                ' Example: with three categories and index 2 removed, two remain. IndexAlt 2 then
                ' equals the new count, so index 1 is selected.
                lstKateg.SelectedIndex = IndexAlt - 1 'Das letzte Element in der Liste markieren
            Else
                lstKateg.SelectedIndex = IndexAlt 'Ansonsten das nächste Element in der liste markieren
            End If

            ' Show_UnterKat empties lstUntKat, so the subcategory block below does not also run
            ' after a category was removed.
            Call Show_UnterKat() 'Anzeige der Unterkategorien aktualisieren

        End If

        'Unterkategorie:
        If lstUntKat.SelectedIndex > -1 Then
            zu = lstUntKat.SelectedIndex
            ' The shift also moves the "break" marker down one slot. Example: {"Miete", "Strom",
            ' "break"} with DefWert {a, b, c} and index 0 removed gives {"Strom", "break"} and {b,
            ' c}.
            If rdbEin.Checked Then 'Einnahmen
                'Unterkategorie um eins nach oben versetzen und den letzten doppelten Wert (der unterste) droppen
                For i = zu To UBound(TempKategEin(IndexKateg).UnterKateg) - 1
                    TempKategEin(IndexKateg).UnterKateg(i) = TempKategEin(IndexKateg).UnterKateg(i + 1)
                    TempKategEin(IndexKateg).DefWert(i) = TempKategEin(IndexKateg).DefWert(i + 1)
                Next i
                ReDim Preserve TempKategEin(IndexKateg).UnterKateg(UBound(TempKategEin(IndexKateg).UnterKateg) - 1)
                ' Resized after UnterKateg, so DefWert takes its new, smaller upper bound.
                ReDim Preserve TempKategEin(IndexKateg).DefWert(UBound(TempKategEin(IndexKateg).UnterKateg))
            ElseIf rdbAusFix.Checked Then 'Fixe Ausgaben
                'Unterkategorie um eins nach oben versetzen und den letzten doppelten Wert (der unterste) droppen
                For i = zu To UBound(TempKategAusFix(IndexKateg).UnterKateg) - 1
                    TempKategAusFix(IndexKateg).UnterKateg(i) = TempKategAusFix(IndexKateg).UnterKateg(i + 1)
                    TempKategAusFix(IndexKateg).DefWert(i) = TempKategAusFix(IndexKateg).DefWert(i + 1)
                Next i
                ReDim Preserve TempKategAusFix(IndexKateg).UnterKateg(UBound(TempKategAusFix(IndexKateg).UnterKateg) - 1)
                ReDim Preserve TempKategAusFix(IndexKateg).DefWert(UBound(TempKategAusFix(IndexKateg).UnterKateg))
            ElseIf rdbAusVar.Checked Then 'Variable Ausgaben
                'Unterkategorie um eins nach oben versetzen und den letzten doppelten Wert (der unterste) droppen
                For i = zu To UBound(TempKategAusVar(IndexKateg).UnterKateg) - 1
                    TempKategAusVar(IndexKateg).UnterKateg(i) = TempKategAusVar(IndexKateg).UnterKateg(i + 1)
                    TempKategAusVar(IndexKateg).DefWert(i) = TempKategAusVar(IndexKateg).DefWert(i + 1)
                Next i
                ReDim Preserve TempKategAusVar(IndexKateg).UnterKateg(UBound(TempKategAusVar(IndexKateg).UnterKateg) - 1)
                ReDim Preserve TempKategAusVar(IndexKateg).DefWert(UBound(TempKategAusVar(IndexKateg).UnterKateg))
            End If

            Call Show_UnterKat() 'Unterkategorieanzeige aktualisieren

            'Index bestimmen
            If lstUntKat.Items.Count = 0 Then 'Wenn es keine Unterkategorie mehr gibt:
                lstUntKat.SelectedIndex = -1
            ElseIf zu = lstUntKat.Items.Count Then 'Wenn das letzte Element gelöscht wurde:
                ' Removing the last subcategory selects the one above it. Otherwise the entry that
                ' moved into the freed place is selected.
                lstUntKat.SelectedIndex = zu - 1 'Das letzte Element in der Liste markieren
            Else
                lstUntKat.SelectedIndex = zu 'Ansonsten das nächste Element in der Liste markieren
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the factor and date of the chosen currency into the temporary default. If two entries
    ''' share a name, the last one wins, because the loop does not stop at a match.
    ''' </summary>
    Private Sub cmbWaehrStdWaehr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWaehrStdWaehr.SelectedIndexChanged

        TempStandardEinst.StWaehrung.Name = cmbWaehrStdWaehr.Text

        Dim i As Integer
        For i = 0 To UBound(TempWaehrung)
            If TempStandardEinst.StWaehrung.Name = TempWaehrung(i).Name Then
                TempStandardEinst.StWaehrung.Faktor = TempWaehrung(i).Faktor
                TempStandardEinst.StWaehrung.Datum = TempWaehrung(i).Datum
            End If
        Next i

    End Sub

    Private Sub lstWaehrWaehr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstWaehrWaehr.SelectedIndexChanged

        lblWaehrFaktor.Text = "" 'Feld zum Anzeigen des Umrechnungskurses leeren
        ' Entry 0 never shows a factor here, and cmdWaehrEntf never removes it.
        If lstWaehrWaehr.SelectedIndex > 0 Then
            Dim WaehrungsName As String
            Dim WaehrFaktor As Single
            WaehrungsName = TempWaehrung(lstWaehrWaehr.SelectedIndex).Name
            WaehrFaktor = TempWaehrung(lstWaehrWaehr.SelectedIndex).Faktor
            ' Example: a factor of 1.25 for "USD" shows "1 USD = 1.2500 EUR". The decimal
            ' separator follows the current culture.
            lblWaehrFaktor.Text = "1 " & WaehrungsName & " = " & Format(WaehrFaktor, "0.0000") & " EUR"
        End If

    End Sub

    Private Sub cmdWaehrHinzfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWaehrHinzfg.Click

        Dim i As Integer
        Dim Schalter As Boolean

        If txtWaehrName.Text = "EUR" Then
            MsgBox("EUR ist die Standardwährung und kann nicht ersetzt werden!")
            txtWaehrName.Clear()
            txtWaehrFaktor.Clear()
            txtWaehrName.Focus()
            Exit Sub
        End If

        ' If both boxes are empty, e.g. when Enter is pressed again after adding, the click is
        ' ignored without a message.
        If txtWaehrName.Text = "" And txtWaehrFaktor.Text = "" Then Exit Sub

        If txtWaehrName.Text = "" Then
            MsgBox("Eingabe für die neue Währung ist unvollständig!")
            txtWaehrName.Focus()
            Exit Sub
        End If

        If txtWaehrFaktor.Text = "" Then
            MsgBox("Eingabe für die neue Währung ist unvollständig!")
            txtWaehrFaktor.Focus()
            Exit Sub
        End If

        'Alle vorhandenen Währungen durchsuchen, ob die eingegebene Währung schon dabei war
        '(In dem Fall wird der Faktor bei der neuen Eingabe überschrieben)
        Schalter = False
        ' An existing name gets the new factor and today's date instead of a second entry. Names
        ' are compared as exact text.
        For i = 0 To UBound(TempWaehrung)
            If TempWaehrung(i).Name = txtWaehrName.Text Then 'Bereits vorhandene Währung
                ' CSng reads the text with the current culture, and text it cannot convert raises
                ' an exception here.
                TempWaehrung(i).Faktor = CSng(txtWaehrFaktor.Text)
                TempWaehrung(i).Datum = Today.Date
                Schalter = True
                Exit For 'Wenn die Eingabe einmal gefunden wurde: Verlassen und Suche abbrechen
            End If
        Next i

        'Wenn die Eingabe noch nicht vorhanden war, wird die Währung zu den Altbestand hinzugefügt
        If Schalter = False Then
            ReDim Preserve TempWaehrung(UBound(TempWaehrung) + 1)
            TempWaehrung(UBound(TempWaehrung)).Name = txtWaehrName.Text
            TempWaehrung(UBound(TempWaehrung)).Faktor = CSng(txtWaehrFaktor.Text)
            TempWaehrung(UBound(TempWaehrung)).Datum = Today.Date
        End If

        'Untersuchen, ob die neue Währung zu Änderungen der Standardwährung geführt hat
        If txtWaehrName.Text = TempStandardEinst.StWaehrung.Name Then
            TempStandardEinst.StWaehrung.Faktor = CSng(txtWaehrFaktor.Text)
            TempStandardEinst.StWaehrung.Datum = Today.Date
        End If

        'Anzeige neu aufbauen
        Call Show_Waehr()

        'Textfelder leeren
        txtWaehrName.Text = ""
        txtWaehrFaktor.Text = ""

    End Sub

    Private Sub cmdWaehrEntf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWaehrEntf.Click

        Dim i As Integer
        Dim aktInd As Integer = lstWaehrWaehr.SelectedIndex

        ' The default currency is recognised by its name.
        If aktInd > 0 Then
            If TempWaehrung(aktInd).Name = TempStandardEinst.StWaehrung.Name Then
                MsgBox("Die Standardwährung kann nicht gelöscht werden!")
                Exit Sub
            End If
            ' Example: with four currencies and index 1 removed, entries 2 and 3 move down. The
            ' array shrinks to upper bound 2, and index 1, now the former entry 2, stays selected.
            If aktInd = UBound(TempWaehrung) Then
                'Wenn die Währung ganz am Ende des Arrays steht, einfach löschen.

                ReDim Preserve TempWaehrung(UBound(TempWaehrung) - 1)
                Call Show_Waehr() 'Anzeige aktualisieren
                lstWaehrWaehr.SelectedIndex = aktInd - 1 'Element darüber markieren
            Else
                'Andernfalls den Array wieder befüllen:
                For i = aktInd To UBound(TempWaehrung) - 1
                    ' This is a field-by-field copy. A new field of Waehr has to be added here and
                    ' in Swap_Waehr, or it is lost.
                    TempWaehrung(i).Name = TempWaehrung(i + 1).Name
                    TempWaehrung(i).Faktor = TempWaehrung(i + 1).Faktor
                    TempWaehrung(i).Datum = TempWaehrung(i + 1).Datum
                Next i
                ReDim Preserve TempWaehrung(UBound(TempWaehrung) - 1)
                Call Show_Waehr() 'Anzeige aktualisieren
                lstWaehrWaehr.SelectedIndex = aktInd 'Element genauso markieren wie das bisherige
            End If
        End If

    End Sub

    Private Sub txtWaehrFaktor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWaehrFaktor.TextChanged

        ' sngPos carries the caret position through the call and is written back to SelectionStart
        ' afterwards.
        Dim sngPos As Integer = txtWaehrFaktor.SelectionStart
        Call Kontr_TextBox_Zahl(txtWaehrFaktor.Text, sngPos)
        txtWaehrFaktor.SelectionStart = sngPos

    End Sub

    Private Sub txtWaehrFaktor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWaehrFaktor.KeyPress
        'Return-Taste in der Faktor-Textbox: Währung hinzufügen
        If e.KeyChar = Chr(Keys.Enter) Then
            cmdWaehrHinzfg_Click(sender, e)
        End If
    End Sub

    Private Sub txtWaehrName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWaehrName.KeyPress
        'Return-Taste in der Waehrung-Textbox: Währung hinzufügen
        If e.KeyChar = Chr(Keys.Enter) Then
            cmdWaehrHinzfg_Click(sender, e)
        End If
    End Sub

    Private Sub lnkKurse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkKurse.LinkClicked
        ' Process.Start with a URL goes through the shell, so the page opens in the default
        ' browser.
        Process.Start("http://www.google.de/search?hl=de&q=aktuelle+Umrechnungskurse&meta=")
    End Sub

    Private Sub cmdPunkteHinzufuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPunkteHinzufuegen.Click

        ' Only the name is required; an empty link is stored as an empty string.
        If txtPunkteName.Text = "" Then Exit Sub 'Wenn die Name-Box leer ist, gibt es auch nichts hinzuzufügen

        'Neue Struktur anlegen
        Dim NeueStruktur As DataRow
        NeueStruktur = TempTabPunkte.NewRow

        'Neue Struktur mit Werten besetzen
        NeueStruktur("Name") = txtPunkteName.Text
        ' The columns were added by name only and are therefore String columns, so points and date
        ' are stored as text.
        NeueStruktur("Punkte") = 0
        NeueStruktur("Datum") = Today.Date
        NeueStruktur("Link") = txtPunkteLink.Text

        'Neue Struktur zur Punktetabelle hinzufügen
        TempTabPunkte.Rows.Add(NeueStruktur)

        'Anzeige akualisieren
        Show_PunkteKonten()

        'Textfelder leeren und Cursor positionieren
        txtPunkteName.Text = ""
        txtPunkteLink.Text = ""
        txtPunkteName.Focus()

    End Sub

    Private Sub cmdPunkteEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPunkteEntfernen.Click

        If lstPunkteKonten.SelectedIndex <= -1 Then Exit Sub

        Dim zuEntfernen As Integer
        If Int(lstPunkteKonten.SelectedIndex / 2) - lstPunkteKonten.SelectedIndex / 2 = 0 Then
            zuEntfernen = lstPunkteKonten.SelectedIndex / 2
        Else
            zuEntfernen = (lstPunkteKonten.SelectedIndex - 1) / 2
        End If

        ' Rows in TempTabPunkte are never accepted, so Delete removes the row at once. Later rows
        ' move up, in step with the rebuilt list.
        TempTabPunkte.Rows(zuEntfernen).Delete()
        Show_PunkteKonten()

    End Sub

    Private Sub txtPunkteName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPunkteName.KeyPress
        'Return-Taste in der Name-Textbox bewirkt ein Weiterspringen zum Link-Textfeld:
        If e.KeyChar = Chr(Keys.Enter) Then txtPunkteLink.Focus()
    End Sub
    Private Sub txtPunkteLink_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPunkteLink.KeyPress
        'Return-Taste in der Link-Textbox bewirkt, dass das Konto hinzugefügt wird:
        If e.KeyChar = Chr(Keys.Enter) Then cmdPunkteHinzufuegen_Click(sender, e)
    End Sub

    Private Sub lnkPunkteInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPunkteInfo.LinkClicked

        'Internetseite aufrufen:
        Process.Start("http://www.google.de/custom?q=punkte+sammeln&client=pub-0000000000000000&forid=1&ie=ISO-8859-1&oe=ISO-8859-1&cof=GALT%3A%23008000%3BGL%3A1%3BDIV%3A%23336699%3BVLC%3A663399%3BAH%3Acenter%3BBGC%3AFFFFFF%3B%0D%0A++++++++++++++++++++++++++++++++++++++++%09%09%09%09%09%09LBGC%3A336699%3BALC%3A0000FF%3BLC%3A0000FF%3BT%3A000000%3BGFNT%3A0000FF%3BGIMP%3A0000FF%3BFORID%3A1%3B&hl=de")

    End Sub

    ''' <summary>
    ''' After Clear nothing is selected, so selecting entry 0 raises SelectedIndexChanged. That sets
    ''' IndexKateg to 0 and shows its subcategories. An empty group leaves IndexKateg unchanged, and
    ''' Show_UnterKat then shows nothing because the array is Nothing.
    ''' </summary>
    Private Sub Show_Kateg()
        'Kategorienanzeige

        Dim i As Integer

        lstKateg.Items.Clear() 'KategorienListe leeren

        'For-Schleifen durchlaufen die Kategorien-Arrays und fügen - abhängig von der Selektion der Radiobuttons
        'die Kategorien der jeweiligen Kategorie in die Kategorienliste ein

        If rdbEin.Checked And Not IsNothing(TempKategEin) Then
            For i = 0 To UBound(TempKategEin)
                lstKateg.Items.Add(TempKategEin(i).Name)
            Next i
        ElseIf rdbAusFix.Checked And Not IsNothing(TempKategAusFix) Then
            For i = 0 To UBound(TempKategAusFix)
                lstKateg.Items.Add(TempKategAusFix(i).Name)
            Next i
        ElseIf rdbAusVar.Checked And Not IsNothing(TempKategAusVar) Then
            For i = 0 To UBound(TempKategAusVar)
                lstKateg.Items.Add(TempKategAusVar(i).Name)
            Next i
        End If

        'Erstes Element in der Liste markieren
        If lstKateg.Items.Count > 0 Then lstKateg.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Reads entries until the "break" marker. A category without the marker runs past the array
    ''' end and raises an exception, and the text "break" is reserved for the marker.
    ''' </summary>
    Private Sub Show_UnterKat()
        'Unterkategorienanzeige

        Dim i As Integer
        Dim StrTest As String

        lstUntKat.Items.Clear() 'UnterkategorienListe leeren

        i = 0 'Zählvariable

        'Wenn Kategorien-Array nicht Nothing ist:
        If rdbEin.Checked And Not IsNothing(TempKategEin) Then
            StrTest = TempKategEin(IndexKateg).UnterKateg(0) 'StrTest ist der selektierte Eintrag
            Do While StrTest <> "break" 'Wir brauchen den letzten Break nicht in die Texteingabe einzufügen
                lstUntKat.Items.Add(TempKategEin(IndexKateg).UnterKateg(i)) 'Inhalt der Unterkategorie einfügen
                i = i + 1 'Zählvariable vorruecken
                StrTest = TempKategEin(IndexKateg).UnterKateg(i) 'Selektierte Unterkatgorie ist jetzt die nächste
            Loop
        ElseIf rdbAusFix.Checked And Not IsNothing(TempKategAusFix) Then
            StrTest = TempKategAusFix(IndexKateg).UnterKateg(0)
            Do While StrTest <> "break"
                lstUntKat.Items.Add(TempKategAusFix(IndexKateg).UnterKateg(i))
                i = i + 1
                StrTest = TempKategAusFix(IndexKateg).UnterKateg(i)
            Loop
        ElseIf rdbAusVar.Checked And Not IsNothing(TempKategAusVar) Then
            StrTest = TempKategAusVar(IndexKateg).UnterKateg(0)
            Do While StrTest <> "break"
                lstUntKat.Items.Add(TempKategAusVar(IndexKateg).UnterKateg(i))
                i = i + 1
                StrTest = TempKategAusVar(IndexKateg).UnterKateg(i)
            Loop
        End If

    End Sub

    ''' <summary>
    ''' Items are filled before Text is set, because a DropDownList box can only show a text that is
    ''' one of its items. Entries other than "EUR" get their date appended after a run of spaces.
    ''' </summary>
    Private Sub Show_Waehr()
        'Anzeige der hinzugefügten Währungen aktualisieren

        Dim i As Integer

        lstWaehrWaehr.Items.Clear() 'Anzeige der bereits hinzugefügten Währungen leeren
        cmbWaehrStdWaehr.Items.Clear() 'Anzeige der Standardwährungsoptionen leeren

        'Combobox "Standardwährungen" updaten
        For i = 0 To UBound(TempWaehrung)
            cmbWaehrStdWaehr.Items.Add(TempWaehrung(i).Name)
        Next i
        cmbWaehrStdWaehr.Text = TempStandardEinst.StWaehrung.Name

        'Liste "hinzugefügte Währungen" updaten
        For i = 0 To UBound(TempWaehrung)
            If TempWaehrung(i).Name = "EUR" Then
                lstWaehrWaehr.Items.Add(TempWaehrung(i).Name)
            Else
                lstWaehrWaehr.Items.Add(TempWaehrung(i).Name & "                 (" & TempWaehrung(i).Datum & ")")
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Each account gets two list lines, its name and then its indented link. cmdPunkteEntfernen
    ''' relies on this layout.
    ''' </summary>
    Private Sub Show_PunkteKonten()
        'Anzeige der vorhandenen Punktekonten und Überleitung der Punkte in die Optionen
        Dim i As Integer
        Dim Zeile As DataRow

        lstPunkteKonten.Items.Clear()

        If TempTabPunkte.Rows.Count > 0 Then
            For i = 0 To TempTabPunkte.Rows.Count - 1
                Zeile = TempTabPunkte.Rows(i)
                lstPunkteKonten.Items.Add(Zeile("Name"))
                lstPunkteKonten.Items.Add("       " & Zeile("Link"))
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Copies Kateg_1 into Kateg_2, source first. ReDim Preserve in each pass leaves Kateg_2 and
    ''' each sub-array exactly as long as the source, so a longer target is cut down. A Nothing
    ''' source makes the target Nothing.
    ''' </summary>
    Private Sub Swap_Kateg(ByVal Kateg_1() As Kateg, ByRef Kateg_2() As Kateg)
        'Kategorienarray:
        If Not IsNothing(Kateg_1) Then
            Dim i, j As Integer

            For i = 0 To UBound(Kateg_1) 'Obere Ebene durchlaufen
                ReDim Preserve Kateg_2(i)
                Kateg_2(i).Name = Kateg_1(i).Name
                For j = 0 To UBound(Kateg_1(i).UnterKateg) 'Unterebene durchlaufen
                    ReDim Preserve Kateg_2(i).UnterKateg(j)
                    Kateg_2(i).UnterKateg(j) = Kateg_1(i).UnterKateg(j)
                Next j
                For j = 0 To UBound(Kateg_1(i).DefWert) 'DefWert-Array durchlaufen
                    ReDim Preserve Kateg_2(i).DefWert(j)
                    Kateg_2(i).DefWert(j) = Kateg_1(i).DefWert(j)
                Next j
            Next i
        Else
            Kateg_2 = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Source first. Waehr_2 ends with the same length as Waehr_1, and UBound raises an exception
    ''' if Waehr_1 is Nothing.
    ''' </summary>
    Private Sub Swap_Waehr(ByVal Waehr_1() As Waehr, ByRef Waehr_2() As Waehr)
        'Einlesen der Daten in den temporären Array:
        Dim i As Integer
        For i = 0 To UBound(Waehr_1)
            ReDim Preserve Waehr_2(i)
            Waehr_2(i).Name = Waehr_1(i).Name
            Waehr_2(i).Faktor = Waehr_1(i).Faktor
            Waehr_2(i).Datum = Waehr_1(i).Datum
        Next i
    End Sub

    ''' <summary>
    ''' Copies only these four fields; other fields of the target, such as Vollversion, keep their
    ''' values.
    ''' </summary>
    Private Sub Swap_StEinst(ByVal StEinst_1 As StEinst, ByRef StEinst_2 As StEinst)
        'Einlesen der Daten in den "Tempspeicher"
        StEinst_2.StWaehrung.Name = StEinst_1.StWaehrung.Name
        StEinst_2.StWaehrung.Faktor = StEinst_1.StWaehrung.Faktor
        StEinst_2.StWaehrung.Datum = StEinst_1.StWaehrung.Datum
        StEinst_2.KategDefWerte = StEinst_1.KategDefWerte
    End Sub

    ''' <summary>
    ''' Target first, source second. A DataTable is a reference type, so clearing TabPkt_1 changes
    ''' the caller's table even though it is passed ByVal. The two arguments must be different
    ''' tables, or the rows are gone before they are read.
    ''' </summary>
    Private Sub Swap_TabPunkteKonten(ByVal TabPkt_1 As DataTable, ByRef TabPkt_2 As DataTable)
        'Struktur der Tabelle erstellen:
        TabPkt_1.Rows.Clear() 'Werte löschen
        ' The main window's sorted view keeps using the columns of TabellePunkteKonten; under Mono
        ' it breaks when they are removed, so existing columns stay.
        If TabPkt_1.Columns.Count = 0 Then
            TabPkt_1.Columns.Add("Name")
            TabPkt_1.Columns.Add("Punkte")
            TabPkt_1.Columns.Add("Datum")
            TabPkt_1.Columns.Add("Link")
        End If

        'Zeilen in Tabelle einlesen:
        If TabPkt_2.Rows.Count > 0 Then
            Dim i As Integer
            Dim NeueZeile, Zeile As DataRow

            For i = 0 To TabPkt_2.Rows.Count - 1
                ' NewRow on TabPkt_1 gives the new row the four columns just built.
                NeueZeile = TabPkt_1.NewRow()
                Zeile = TabPkt_2.Rows(i)
                NeueZeile("Name") = Zeile("Name")
                NeueZeile("Punkte") = Zeile("Punkte")
                NeueZeile("Datum") = Zeile("Datum")
                NeueZeile("Link") = Zeile("Link")
                TabPkt_1.Rows.Add(NeueZeile)
            Next i
        End If
    End Sub

End Class
