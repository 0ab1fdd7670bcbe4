''' <summary>
''' Lets the user edit the chart's background colour, three column colours and a show-values flag on
''' a working copy of the global GrafikStandardEinstellungen. Load copies the global settings into
''' that copy and shows them on the labels and checkbox. The button and checkbox handlers change
''' only the copy. OK copies it back to the global settings, while Cancel closes and leaves the
''' global settings untouched.
''' </summary>
Public Class frmGrafikOptionen
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

    ' temporary storage of settings visible on GUI, that can be still changed and discarded by Cancel
    Private TempGrafikStEinst As GrfkStEinst

    ''' <summary>
    ''' Copying first means every later edit lands in TempGrafikStEinst, never directly in the
    ''' global settings.
    ''' </summary>
    Private Sub frmGrafikOptionen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' first get a temporary copy of the current settings
        Swap_GrfkStEinst(GrafikStandardEinstellungen, TempGrafikStEinst)

        ' and make these visible on the GUI
        lblHintergrund.BackColor = TempGrafikStEinst.HintergrundFarbe
        lblSaeule1.BackColor = TempGrafikStEinst.SaeulenFarbe_1
        lblSaeule2.BackColor = TempGrafikStEinst.SaeulenFarbe_2
        lblSaeule3.BackColor = TempGrafikStEinst.SaeulenFarbe_3
        ' Setting Checked can raise chkWerte_CheckedChanged, which only writes the same value back
        ' into the copy.
        chkWerte.Checked = TempGrafikStEinst.WerteAnzeigen
    End Sub

    ''' <summary>
    ''' Closing without copying discards every edit made since the form loaded.
    ''' </summary>
    Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' take over the new settings
        Swap_GrfkStEinst(TempGrafikStEinst, GrafikStandardEinstellungen)

        Close()
    End Sub

    Private Sub cmdHintergrund_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHintergrund.Click
        ' Only an OK from the colour dialog changes anything. The label's BackColor shows the
        ' chosen colour, and the next three handlers follow the same pattern.
        If (dlgColor.ShowDialog() = DialogResult.OK) Then
            TempGrafikStEinst.HintergrundFarbe = dlgColor.Color
            lblHintergrund.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub cmdSaeule1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaeule1.Click
        If (dlgColor.ShowDialog() = DialogResult.OK) Then
            TempGrafikStEinst.SaeulenFarbe_1 = dlgColor.Color
            lblSaeule1.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub cmdSaeule2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaeule2.Click
        If (dlgColor.ShowDialog() = DialogResult.OK) Then
            TempGrafikStEinst.SaeulenFarbe_2 = dlgColor.Color
            lblSaeule2.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub cmdSaeule3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaeule3.Click
        If (dlgColor.ShowDialog() = DialogResult.OK) Then
            TempGrafikStEinst.SaeulenFarbe_3 = dlgColor.Color
            lblSaeule3.BackColor = dlgColor.Color
        End If
    End Sub

    Private Sub chkWerte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWerte.CheckedChanged
        TempGrafikStEinst.WerteAnzeigen = chkWerte.Checked
    End Sub

    ''' <summary>
    ''' Copies each of the five fields from the first argument into the second, one way only, so
    ''' callers choose the direction by argument order.
    ''' </summary>
    Private Sub Swap_GrfkStEinst(ByVal StEinst_1 As GrfkStEinst, ByRef StEinst_2 As GrfkStEinst)
        StEinst_2.HintergrundFarbe = StEinst_1.HintergrundFarbe
        StEinst_2.SaeulenFarbe_1 = StEinst_1.SaeulenFarbe_1
        StEinst_2.SaeulenFarbe_2 = StEinst_1.SaeulenFarbe_2
        StEinst_2.SaeulenFarbe_3 = StEinst_1.SaeulenFarbe_3
        StEinst_2.WerteAnzeigen = StEinst_1.WerteAnzeigen
    End Sub
End Class
