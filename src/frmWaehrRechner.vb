''' <summary>
''' Converts an amount typed in a text box from one currency to another, using the shared Waehrung
''' array of names, factors and dates. Load fills both combo boxes from that array and disables the
''' main form's menu entry until the form closes. Every edit of the amount is filtered to digits and
''' one decimal separator, and every change of the amount or of either currency recomputes the
''' result through Umrechnen.
''' </summary>
Public Class frmWaehrRechner

	Public Sub New()
		MyBase.New()

		'Dieser Aufruf ist für den Windows Form Designer erforderlich.
		InitializeComponent()

	End Sub

    Private Sub frmWaehrRechner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormHaupt.mnuWaehrRechner.Enabled = False
        'Füllen der ComboBoxen
        Dim i As Integer

        For i = 0 To UBound(Waehrung)
            cmbWaehrEin.Items.Add(Waehrung(i).Name)
            ' Both boxes start on the first currency, so a conversion can run before the user
            ' picks anything.
            cmbWaehrEin.SelectedIndex = 0
            cmbWaehrAus.Items.Add(Waehrung(i).Name)
            cmbWaehrAus.SelectedIndex = 0
        Next i
    End Sub
    Private Sub frmWaehrRechner_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FormHaupt.mnuWaehrRechner.Enabled = True
    End Sub

    Private Sub txtEingabe_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEingabe.TextChanged
        'Kontrolle der Eingegebenen Daten
        Dim SelIndexAlt As Integer = txtEingabe.SelectionStart
        ' The caret position and the text are passed ByRef, so the filter can shorten the text and
        ' move the caret back by one for each character it removes.
        Dim StrZeichenketteAlt As String = txtEingabe.Text

        Kontr_TextBox_Zahl(StrZeichenketteAlt, SelIndexAlt)

        txtEingabe.Text = StrZeichenketteAlt
        ' The text is written back before the caret is restored, because assigning Text resets the
        ' selection.
        txtEingabe.SelectionStart = SelIndexAlt

        Umrechnen()
    End Sub

    Private Sub cmbWaehrEin_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWaehrEin.SelectedIndexChanged
        Umrechnen()
    End Sub

    Private Sub cmbWaehrAus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWaehrAus.SelectedIndexChanged
        Umrechnen()
    End Sub

    Private Sub Umrechnen()
        ' Factors act as values in a common base, so 100 with a source factor of 2 and a target
        ' factor of 0.5 gives 100 * 2 / 0.5 = 400, shown as "400.00".
        Dim Eingabe As Single
        Dim Ausgabe As Single
        Dim u As Integer
        Dim EinWaehrung As Waehr
        Dim AusWaehrung As Waehr

        'Wenn txtEingabe leer
        If txtEingabe.Text = "" Then
            Eingabe = 0
        Else
            ' CSng reads the text in the current culture, which uses the same decimal separator
            ' the filter keeps.
            Eingabe = CSng(txtEingabe.Text)
        End If

        'Umrechnungskurs finden
        For u = 0 To UBound(Waehrung)
            'Einfügen der Einstellungen für Waehrung EIN
            If cmbWaehrEin.Text = Waehrung(u).Name Then
                ' The currency is matched by the combo text, not by the index.
                EinWaehrung.Name = cmbWaehrEin.Text
                EinWaehrung.Faktor = Waehrung(u).Faktor
                EinWaehrung.Datum = Waehrung(u).Datum
            End If
            'Einfügen der Einstellungen für Waehrung AUS
            If cmbWaehrAus.Text = Waehrung(u).Name Then
                AusWaehrung.Name = cmbWaehrAus.Text
                AusWaehrung.Faktor = Waehrung(u).Faktor
                AusWaehrung.Datum = Waehrung(u).Datum
            End If
        Next u

        'Umrechnen
        Ausgabe = Eingabe * EinWaehrung.Faktor / AusWaehrung.Faktor
        'Aufs lblAusgabe ausgeben
        lblAusgabe.Text = Format(Ausgabe, "0.00")
        'Hinweistext festlegen
        If EinWaehrung.Datum <= AusWaehrung.Datum Then
            ' The earlier of the two rate dates is shown, so the result is labelled with its older
            ' rate.
            lblInfo.Text = "Umrechnungskurs vom " & EinWaehrung.Datum
        Else
            lblInfo.Text = "Umrechnungskurs vom " & AusWaehrung.Datum
        End If
    End Sub
End Class
