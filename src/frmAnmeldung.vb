''' <summary>
''' Unlocks the full version: the typed code is compared with a fixed list of ten accepted codes,
''' and a match sets the shared StandardEinstellungen.Vollversion flag and closes the form, while a
''' miss shows a message and selects the entry for retyping. Pressing Enter in the text box runs the
''' same check as the button, and a second button opens a local help page.
''' </summary>
Public Class frmAnmeldung

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Initialisierungen nach dem Aufruf InitializeComponent() hinzufügen

    End Sub

    Private Sub cmdAnmelden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnmelden.Click
        Dim CodeGueltig(9) As String
        Dim CodeMatch As Boolean = False
        'Array mit allen gültigen Codes füllen...
        CodeGueltig(0) = "<ANMELDECODE_01>"
        CodeGueltig(1) = "<ANMELDECODE_02>"
        CodeGueltig(2) = "<ANMELDECODE_03>"
        CodeGueltig(3) = "<ANMELDECODE_04>"
        CodeGueltig(4) = "<ANMELDECODE_05>"
        CodeGueltig(5) = "<ANMELDECODE_06>"
        CodeGueltig(6) = "<ANMELDECODE_07>"
        CodeGueltig(7) = "<ANMELDECODE_08>"
        CodeGueltig(8) = "<ANMELDECODE_09>"
        CodeGueltig(9) = "<ANMELDECODE_10>"

        ' Nothing happens when the box is empty or the full version is already active.
        If txtCode.Text <> "" And StandardEinstellungen.Vollversion = False Then
            ' The loop stops at the first match, and its bounds must follow the size of
            ' CodeGueltig.
            For i As Integer = 0 To 9
                If txtCode.Text = CodeGueltig(i) Then
                    CodeMatch = True
                    Exit For
                End If
            Next
            If CodeMatch = True Then
                StandardEinstellungen.Vollversion = True
                Me.Close()
            Else
                MsgBox("Anmeldung fehlgeschlagen. Bitte überprüfen Sie den eingegebenen Code! Bei Fragen wenden Sie sich bitte an den Autor unter www.autorenseite.example!", MsgBoxStyle.OKOnly, "Haushaltsbuch 3.1")
                ' The whole rejected entry is selected, so the user can type straight over it.
                txtCode.Focus()
                txtCode.SelectionStart = 0
                txtCode.SelectionLength = txtCode.Text.Length
            End If
        End If
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        Dim WhatKey As Char = e.KeyChar
        ' Enter arrives as a carriage return character, so the check runs without clicking the
        ' button.
        If (WhatKey = ChrW(Keys.Enter)) Then
            Call cmdAnmelden_Click(sender, e)
        End If
    End Sub


    Private Sub cmdKaufen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKaufen.Click
        ' The relative path is resolved against the current working directory.
        Call Process.Start("Source\Hilfe\VollVers.htm")
    End Sub
End Class
