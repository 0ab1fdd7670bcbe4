' Totals the amounts of table rows, or of the selected rows of a grid, in the default currency,
' and stores the month's totals in the year overview. Each row is converted by dividing its
' currency's factor by the default currency's factor. Both summing routines report -1 through
' Ergebnis as soon as a row's currency name matches no entry in Waehrung.
Option Explicit On

Module mdlBerechnung
    Public Sub GesamtSumme(ByVal Tabelle As DataTable, ByRef Ergebnis As Single)
        Dim ergebnisEinzeln As Single
        Dim i, u As Integer

        Ergebnis = 0
        If Tabelle.Rows.Count > 0 Then
            For i = 0 To Tabelle.Rows.Count - 1
                ergebnisEinzeln = 0
                For u = 0 To UBound(Waehrung)
                    If Waehrung(u).Name = Tabelle.Rows(i)("Waehrung") Then
                        ' With a row factor of 2 and a default factor of 0.5, the multiplier is 4,
                        ' so an amount of 10 adds 40.
                        ergebnisEinzeln = Waehrung(u).Faktor / StandardEinstellungen.StWaehrung.Faktor
                        Exit For
                    End If
                Next u
                ' A multiplier still at 0 means no name matched, or that currency's factor is 0;
                ' the whole sum becomes -1 and no later rows are added.
                If ergebnisEinzeln = 0 Then
                    Ergebnis = -1
                    Exit For
                Else
                    Ergebnis = Ergebnis + (Tabelle.Rows(i)("Betrag") * ergebnisEinzeln)
                End If
            Next i
        End If
    End Sub
    Public Sub ZwischenSumme(ByVal Grid As DataGrid, ByRef Ergebnis As Single)
        Dim s, u As Integer
        Dim TabLimit As Integer
        Dim ergebnisEinzeln As Single

        ' The grid's name chooses which shared table gives the row count to walk.
        Select Case Grid.Name
            Case "grdEin"
                TabLimit = TabelleEinnahmen.Rows.Count - 1
            Case "grdAusFix"
                TabLimit = TabelleAusgabenFix.Rows.Count - 1
            Case "grdAusVar"
                TabLimit = TabelleAusgabenVar.Rows.Count - 1
        End Select

        Ergebnis = 0
        If TabLimit > -1 Then
            For s = 0 To TabLimit
                If Grid.IsSelected(s) Then
                    ergebnisEinzeln = 0
                    For u = 0 To UBound(Waehrung)
                        ' Column 4 of the grid holds the currency name and column 3 holds the
                        ' amount.
                        If Waehrung(u).Name = Grid.Item(s, 4) Then
                            ergebnisEinzeln = Waehrung(u).Faktor / StandardEinstellungen.StWaehrung.Faktor
                            Exit For
                        End If
                    Next u
                    If ergebnisEinzeln = 0 Then
                        Ergebnis = -1
                        Exit For
                    Else
                        Ergebnis = Ergebnis + (Grid.Item(s, 3) * ergebnisEinzeln)
                    End If
                End If
            Next s
        End If
    End Sub
    Public Sub JahresUebersicht_Aktualisieren()
        ' Month - 1 turns months 1 to 12 into array slots 0 to 11.
        JahresUebersicht(Datum.Month - 1).SummeEin = SummeEinnahmen
        JahresUebersicht(Datum.Month - 1).SummeAusFix = SummeAusgabenFix
        JahresUebersicht(Datum.Month - 1).SummeAusVar = SummeAusgabenVar
        ' The currency name is stored with the sums, because the sums are in the default currency.
        JahresUebersicht(Datum.Month - 1).Waehrung = StandardEinstellungen.StWaehrung.Name
    End Sub
End Module
