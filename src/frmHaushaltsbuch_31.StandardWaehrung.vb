' Shows the current standard currency on the form by writing the name from
' StandardEinstellungen.StWaehrung into eleven currency labels across the summary fields and the
' tab pages; only label text changes, never the setting itself.
Option Explicit On 

Partial Public Class frmHaushaltsbuch_31
    Inherits System.Windows.Forms.Form

#Region "Neues Standard-Währung einsetzen"
    ' ---------------------------------------------------------------------------
    'Überschrift: Neues Standard-Währung einsetzen
    '
    'Unterschrift: (Output_StandWaehr)
    'In dieser Prozedur wird die neue Standard-Währung in folgende Felder
    'des Form eingesetzt.
    ' ---------------------------------------------------------------------------
    Private Sub Output_StandWaehr()

        ' Each label reads the name again at call time, so this must run after the standard
        ' currency changes, or the labels keep showing the old name.
        lblEinWaehr.Text = StandardEinstellungen.StWaehrung.Name
        lblAusWaehr.Text = StandardEinstellungen.StWaehrung.Name
        lblGesWaehr1.Text = StandardEinstellungen.StWaehrung.Name
        lblGesWaehr2.Text = StandardEinstellungen.StWaehrung.Name
        lblGesWaehr3.Text = StandardEinstellungen.StWaehrung.Name
        ' The tab-page labels come in numbered pairs, and each label needs its own assignment.
        lblTabEinWaehr1.Text = StandardEinstellungen.StWaehrung.Name
        lblTabEinWaehr2.Text = StandardEinstellungen.StWaehrung.Name
        lblTabAusFixWaehr1.Text = StandardEinstellungen.StWaehrung.Name
        lblTabAusFixWaehr2.Text = StandardEinstellungen.StWaehrung.Name
        lblTabAusVarWaehr1.Text = StandardEinstellungen.StWaehrung.Name
        lblTabAusVarWaehr2.Text = StandardEinstellungen.StWaehrung.Name

    End Sub

#End Region

End Class
