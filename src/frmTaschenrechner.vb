''' <summary>
''' A four-function calculator window that builds the number on the display label from key presses
''' and evaluates operators strictly left to right, with one pending operator at a time. The first
''' operator key stores the display in Wert_1. Later operator keys store it in Wert_2 and call
''' Berechnung, which folds Wert_2 into Wert_1 with the pending operator and then makes the newly
''' pressed operator the pending one. Three flags record whether the last key was an operator,
''' equals or percent, so that the next digit or separator replaces the display instead of extending
''' it. The percent key only prepares an operand in Wert_1 or Wert_2, and the following operator or
''' equals key uses that value instead of reading the display.
''' </summary>
Public Class frmTaschenrechner

    Public Sub New()
        MyBase.New()

        'Wird vom Windows Form-Designer benötigt.
        InitializeComponent()

        'Hinzufügen von Initialisierungen nach dem InitializeComponent()-Aufruf

    End Sub

    '--------------- TASCHENRECHNER PRIVATE DEFINITIONEN ------------
    Private Wert_1 As Single = 0
    ''' <summary>
    ''' Second operand; it is set from the display (or by the percent key) just before Berechnung,
    ''' which resets it to 0.
    ''' </summary>
    Private Wert_2 As Single = 0
    ''' <summary>
    ''' Pending operator applied by Berechnung: one of "Add", "Subtr", "Mult" or "Div", or empty
    ''' when no operation is pending.
    ''' </summary>
    Private [Operator] As String = ""  ' Speichert die Art des Operators
    ''' <summary>
    ''' Operator key that triggered the current Berechnung, which makes it the pending operator
    ''' afterwards; it stays empty when equals triggers Berechnung, so the chain ends there.
    ''' </summary>
    Private OperatorNext As String = ""
    ''' <summary>
    ''' True after an operator key until the next digit or separator; while it is true, further
    ''' operator keys and equals are ignored, so "5 + ×" keeps "Add".
    ''' </summary>
    Private OperatorClick As Boolean = False
    ''' <summary>
    ''' True after equals; it makes the next digit start a new number instead of appending to the
    ''' result.
    ''' </summary>
    Private IstGleichClick As Boolean = False
    ''' <summary>
    ''' True after percent; it tells the next operator or equals key to use the operand already
    ''' computed by cmdProzent rather than read the display again.
    ''' </summary>
    Private ProzentClick As Boolean = False
    '---------------------------------------------------------------
    Private Trennzeichen As System.Globalization.NumberFormatInfo = System.Globalization.NumberFormatInfo.CurrentInfo

    Private Sub frmTaschenrechner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Disables the menu entry that opens this window, so it can't be used again while the form
        ' is open; the Closed handler enables it again.
        FormHaupt.mnuTaschenrechner.Enabled = False
        lblErgebnis.Text = "0"

    End Sub

    Private Sub frmTaschenrechner_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FormHaupt.mnuTaschenrechner.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns to the start state: display "0", no pending operator and all three flags cleared.
    ''' </summary>
    Private Sub cmdCE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCE.Click

        Wert_1 = 0
        lblErgebnis.Text = "0"
        [Operator] = ""
        OperatorNext = ""
        OperatorClick = False
        IstGleichClick = False
        ProzentClick = False

    End Sub

    Private Sub cmd0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd0.Click

        ' Appends only while a number is being typed; a lone "0", or a display left by an
        ' operator, equals or percent key, is replaced instead, so "0" then 0 stays "0" and "7 +"
        ' then 0 starts a fresh "0". The other nine digit handlers follow the same pattern.
        If Not OperatorClick And Not IstGleichClick And Not ProzentClick And lblErgebnis.Text <> "0" Then
            lblErgebnis.Text = lblErgebnis.Text & "0"
        Else
            lblErgebnis.Text = "0"
            ' Clearing the flags here lets the operator and equals keys act again.
            OperatorClick = False
            IstGleichClick = False
            ProzentClick = False
        End If
    End Sub

    Private Sub cmd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd1.Click

        ' For example, display "0" then 1 gives "1", not "01", and display "12" then 1 gives
        ' "121".
        If Not OperatorClick And Not IstGleichClick And Not ProzentClick And lblErgebnis.Text <> "0" Then
            lblErgebnis.Text = lblErgebnis.Text & "1"
        Else
            lblErgebnis.Text = "1"
            OperatorClick = False
            IstGleichClick = False
            ProzentClick = False
        End If
    End Sub

    Private Sub cmd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd2.Click

        If Not OperatorClick And Not IstGleichClick And Not ProzentClick And lblErgebnis.Text <> "0" Then
            lblErgebnis.Text = lblErgebnis.Text & "2"
        Else
            lblErgebnis.Text = "2"
            OperatorClick = False
            IstGleichClick = False
            ProzentClick = False
        End If
    End Sub

    Private Sub cmd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd3.Click

        If Not OperatorClick And Not IstGleichClick And Not ProzentClick And lblErgebnis.Text <> "0" Then
            lblErgebnis.Text = lblErgebnis.Text & "3"
        Else
            lblErgebnis.Text = "3"
            OperatorClick = False
            IstGleichClick = False
            ProzentClick = False
        End If
    End Sub

    Private Sub cmd4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd4.Click

        If Not OperatorClick And Not IstGleichClick And Not ProzentClick And lblErgebnis.Text <> "0" Then
            lblErgebnis.Text = lblErgebnis.Text & "4"
        Else
            lblErgebnis.Text = "4"
            OperatorClick = False
            IstGleichClick = False
            ProzentClick = False
        End If
    End Sub

    Private Sub cmd5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd5.Click

        If Not OperatorClick And Not IstGleichClick And Not ProzentClick And lblErgebnis.Text <> "0" Then
            lblErgebnis.Text = lblErgebnis.Text & "5"
        Else
            lblErgebnis.Text = "5"
            OperatorClick = False
            IstGleichClick = False
            ProzentClick = False
        End If
    End Sub

    Private Sub cmd6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd6.Click

        If Not OperatorClick And Not IstGleichClick And Not ProzentClick And lblErgebnis.Text <> "0" Then
            lblErgebnis.Text = lblErgebnis.Text & "6"
        Else
            lblErgebnis.Text = "6"
            OperatorClick = False
            IstGleichClick = False
            ProzentClick = False
        End If
    End Sub

    Private Sub cmd7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd7.Click

        If Not OperatorClick And Not IstGleichClick And Not ProzentClick And lblErgebnis.Text <> "0" Then
            lblErgebnis.Text = lblErgebnis.Text & "7"
        Else
            lblErgebnis.Text = "7"
            OperatorClick = False
            IstGleichClick = False
            ProzentClick = False
        End If
    End Sub

    Private Sub cmd8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd8.Click

        If Not OperatorClick And Not IstGleichClick And Not ProzentClick And lblErgebnis.Text <> "0" Then
            lblErgebnis.Text = lblErgebnis.Text & "8"
        Else
            lblErgebnis.Text = "8"
            OperatorClick = False
            IstGleichClick = False
            ProzentClick = False
        End If
    End Sub

    Private Sub cmd9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd9.Click

        If Not OperatorClick And Not IstGleichClick And Not ProzentClick And lblErgebnis.Text <> "0" Then
            lblErgebnis.Text = lblErgebnis.Text & "9"
        Else
            lblErgebnis.Text = "9"
            OperatorClick = False
            IstGleichClick = False
            ProzentClick = False
        End If
    End Sub

    Private Sub cmdPunkt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPunkt.Click

        ' In a fresh state the separator starts a new number "0" followed by the current culture's
        ' decimal separator, such as "0," or "0.".
        If OperatorClick Or IstGleichClick Or ProzentClick Or lblErgebnis.Text = "0" Then
            lblErgebnis.Text = "0" & Trennzeichen.NumberDecimalSeparator
            OperatorClick = False
            IstGleichClick = False
            ProzentClick = False
        ElseIf Not OperatorClick And Not IstGleichClick And Not ProzentClick Then
            ' A second separator is appended here as well, but the TextChanged handler removes it
            ' again.
            lblErgebnis.Text = lblErgebnis.Text & Trennzeichen.NumberDecimalSeparator
        End If
    End Sub

    Private Sub cmdNeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNeg.Click

        ' Zero is left without a sign, so "-0" never appears.
        If CType(lblErgebnis.Text, Single) = 0 Or lblErgebnis.Text = "" Then
            Return
        End If
        ' Toggles the sign by removing or adding a leading minus, so "-3,5" becomes "3,5".
        If lblErgebnis.Text.Substring(0, 1) = "-" Then
            lblErgebnis.Text = lblErgebnis.Text.Substring(1, lblErgebnis.Text.Length - 1)
        Else
            lblErgebnis.Text = "-" & lblErgebnis.Text
        End If
    End Sub

    ''' <summary>
    ''' For 2 + 3 × 4 =: the + key stores Wert_1 = 2 and makes "Add" pending. The × key reads Wert_2
    ''' = 3, and Berechnung gives Wert_1 = 5, shows "5" and makes "Mult" pending. Equals then reads
    ''' 4 and gives 20, so × takes no precedence over +. The other three operator handlers differ
    ''' only in the operator name.
    ''' </summary>
    Private Sub cmdAddition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddition.Click

        If OperatorClick = False Then
            If [Operator] = "" Then
                If ProzentClick = False Then
                    Wert_1 = CType(lblErgebnis.Text, Single)
                Else
                    ' After "50 %" with nothing pending, Wert_1 already holds 0.5; this line only
                    ' shows it, and the display is not read again.
                    lblErgebnis.Text = CType(Wert_1, String)
                    ProzentClick = False
                End If
                [Operator] = "Add"
            Else
                If ProzentClick = False Then
                    Wert_2 = CType(lblErgebnis.Text, Single)
                Else
                    ProzentClick = False
                End If
                ' Recorded before Berechnung so that it becomes the pending operator once the
                ' previous one has been applied.
                OperatorNext = "Add"
                Berechnung()
            End If
            ' Blocks another operator key until a digit or separator is entered.
            OperatorClick = True
        End If
    End Sub

    Private Sub cmdSubtrakt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubtrakt.Click

        If OperatorClick = False Then
            If [Operator] = "" Then
                If ProzentClick = False Then
                    Wert_1 = CType(lblErgebnis.Text, Single)
                Else
                    lblErgebnis.Text = CType(Wert_1, String)
                    ProzentClick = False
                End If
                [Operator] = "Subtr"
            Else
                If ProzentClick = False Then
                    Wert_2 = CType(lblErgebnis.Text, Single)
                Else
                    ProzentClick = False
                End If
                OperatorNext = "Subtr"
                Berechnung()
            End If
            OperatorClick = True
        End If
    End Sub

    Private Sub cmdMultipl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultipl.Click

        If OperatorClick = False Then
            If [Operator] = "" Then
                If ProzentClick = False Then
                    Wert_1 = CType(lblErgebnis.Text, Single)
                Else
                    lblErgebnis.Text = CType(Wert_1, String)
                    ProzentClick = False
                End If
                [Operator] = "Mult"
            Else
                If ProzentClick = False Then
                    Wert_2 = CType(lblErgebnis.Text, Single)
                Else
                    ProzentClick = False
                End If
                OperatorNext = "Mult"
                Berechnung()
            End If
            OperatorClick = True
        End If
    End Sub

    Private Sub cmdDivision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDivision.Click

        If OperatorClick = False Then
            If [Operator] = "" Then
                If ProzentClick = False Then
                    Wert_1 = CType(lblErgebnis.Text, Single)
                Else
                    lblErgebnis.Text = CType(Wert_1, String)
                    ProzentClick = False
                End If
                [Operator] = "Div"
            Else
                If ProzentClick = False Then
                    Wert_2 = CType(lblErgebnis.Text, Single)
                Else
                    ProzentClick = False
                End If
                OperatorNext = "Div"
                Berechnung()
            End If
            OperatorClick = True
        End If
    End Sub

    ''' <summary>
    ''' The display text itself is not changed here.
    ''' </summary>
    Private Sub cmdProzent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdProzent.Click

        If OperatorClick = False Then
            If [Operator] = "" Then
                ' Without a pending operator the number becomes a fraction, so 50 gives Wert_1 =
                ' 0.5.
                Wert_1 = CType(lblErgebnis.Text, Single) / 100
            Else
                ' With a pending operator the percentage is taken of the first operand: "200 + 10
                ' %" gives Wert_2 = 200 * 10 / 100 = 20, so equals then yields 220.
                Wert_2 = Wert_1 * CType(lblErgebnis.Text, Single) / 100
            End If
            ' Pressing percent again recomputes from the unchanged display, so the value does not
            ' compound.
            ProzentClick = True
        End If

    End Sub

    Private Sub cmdGleich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGleich.Click

        ' Equals acts only when an operation is pending and a number has been entered after the
        ' operator; "5 + =" does nothing.
        If [Operator] <> "" And OperatorClick = False Then
            If ProzentClick = False Then
                Wert_2 = CType(lblErgebnis.Text, Single)
            Else
                ProzentClick = False
            End If
            ' OperatorNext is empty here, so Berechnung leaves no pending operator, and the next
            ' operator key starts a new chain with the shown result as Wert_1.
            Berechnung()
            IstGleichClick = True
        ElseIf [Operator] = "" Then
            ' With nothing pending, equals only shows the fraction computed by the percent key.
            If ProzentClick = True Then
                lblErgebnis.Text = CType(Wert_1, String)
                ProzentClick = False
                IstGleichClick = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps at most one decimal separator: the first one stays and each later one is removed.
    ''' </summary>
    Private Sub lblErgebnis_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblErgebnis.TextChanged

        If lblErgebnis.Text <> "" Then
            Dim pos As Integer = 0
            Dim gefunden As Boolean = False
            While pos < lblErgebnis.Text.Length()
                Dim x As String = lblErgebnis.Text.Substring(pos, 1)
                Select Case x
                    Case Trennzeichen.NumberDecimalSeparator
                        If gefunden Then
                            ' pos is not advanced after a removal, so the character that moved
                            ' into this position is checked next. Assigning Text raises this
                            ' handler again, and that nested run scans the shortened text.
                            lblErgebnis.Text = lblErgebnis.Text.Remove(pos, 1)
                        Else
                            pos = pos + 1
                            gefunden = True
                        End If
                    Case Else
                        pos = pos + 1
                End Select
            End While
        End If

    End Sub

    ''' <summary>
    ''' Applies the pending operator to Wert_1 and Wert_2, stores the result in Wert_1 and shows it
    ''' on the display.
    ''' </summary>
    Private Sub Berechnung()

        Select Case [Operator]
            Case "Add"
                Wert_1 = Wert_1 + Wert_2
            Case "Subtr"
                Wert_1 = Wert_1 - Wert_2
            Case "Mult"
                Wert_1 = Wert_1 * Wert_2
            Case "Div"
                ' On division by zero only a message is shown, and Wert_1 keeps its value, which
                ' is shown again below.
                If Wert_2 <> 0 Then
                    Wert_1 = Wert_1 / Wert_2
                Else
                    MsgBox("Fehler: Division durch Null nicht möglich!", MsgBoxStyle.OkOnly, "Taschenrechner")
                End If
        End Select
        ' The operator that triggered this call becomes pending; it is empty when the call comes
        ' from equals.
        [Operator] = OperatorNext
        OperatorNext = ""
        lblErgebnis.Text = CType(Wert_1, String)
        ' Reset after each calculation; the next operator, equals or percent key sets it again
        ' before it is used.
        Wert_2 = 0

    End Sub

End Class
