' Builds, checks and sends numbered parameter groups over SerialPort1, and tracks edits to time
' boxes against values held in ReadText. Each send handler for groups 6 to 9 pauses Timer1, checks
' its four text boxes through the matching Validate_pN, builds a "PN=" command from its combo box
' and the four values, writes it as one line, and then restores the timer. The Validate_pN
' functions and ValidatingAll read the shared myTextBox array, where group N occupies indices 4N
' to 4N+3. Even indices go to TempertureValidate and odd ones to TimeValidate, and a failure
' focuses the matching TextBox. The KeyUp and Validating handlers compare a time box with ReadText
' at the same index, colour an edited value red, and let Escape revert it.
Imports System.ComponentModel

Partial Public Class frmMain


    ' Handles the SendX button
    Private Sub btnSend6_Click(sender As System.Object, e As System.EventArgs) Handles btnSend6.Click
        ' Records whether Timer1 was running on entry. It stays False when the timer was already
        ' stopped, so the restore steps below leave a stopped timer stopped.
        Dim timer_enabled As Boolean

        ' Timer1 is paused while the command is checked and written, and it is resumed only if it
        ' had been running before.
        If Timer1.Enabled Then
            timer_enabled = True
            Timer1.Enabled = False
        End If

        ' VB's And does not short-circuit, so Validate_p6 runs even when a box is empty. In that
        ' case it focuses the box and shows its own "Empty data!" message, and this If then also
        ' falls to "Parameters incorrect!". The command is built only when all four boxes are
        ' filled and every check in Validate_p6 passes.
        If Not (TextBox61.Text = "") And Not (TextBox62.Text = "") And Not (TextBox63.Text = "") And Not (TextBox64.Text = "") And Validate_p6() Then
            Try
                ' Substring(1, 1) takes the second character of the combo text. For example, text
                ' "x3" with boxes 120, 30, 150 and 60 yields "P6=3,120,30,150,60". Combo text
                ' shorter than two characters throws ArgumentOutOfRangeException, which the Catch
                ' below reports. strCommand is a form-level field and is overwritten on every
                ' send.
                strCommand = "P6=" & ComboBox6.Text.Substring(1, 1) & "," & TextBox61.Text & "," & TextBox62.Text & "," & TextBox63.Text & "," & TextBox64.Text
                ' SerialPort raises DataReceived once at least two bytes wait in the receive
                ' buffer, so a reply is not handled one byte at a time.
                SerialPort1.ReceivedBytesThreshold = 2
                ' WriteLine appends the port's NewLine to the command. On a closed port it throws
                ' InvalidOperationException, which lands in the Catch.
                SerialPort1.WriteLine(strCommand)

            Catch ex As Exception
                ' Any failure while building or writing the command is shown to the user, and
                ' nothing further is sent. The timer is resumed here as well.
                MsgBox(ex.Message, , "Digital Epoxy Cure System")
                If timer_enabled Then
                    Timer1.Enabled = True
                End If
            End Try

        Else
            ' Reached when any of the four boxes is empty or Validate_p6 returned False.
            MsgBox("Parameters incorrect!", , "Digital Epoxy Cure System")

        End If
        ' Runs on every path (a sent command, a caught error or a failed check), so Timer1 always
        ' ends in the state it had on entry.
        If timer_enabled Then
            Timer1.Enabled = True
        End If

    End Sub
    ' Handles the SendX button
    Private Sub btnSend7_Click(sender As System.Object, e As System.EventArgs) Handles btnSend7.Click
        ' Same flow as btnSend6_Click, for group 7, whose boxes are myTextBox indices 28 to 31.
        Dim timer_enabled As Boolean

        If Timer1.Enabled Then
            timer_enabled = True
            Timer1.Enabled = False
        End If

        ' Validate_p7 is evaluated even when a box is empty, because And does not short-circuit.
        If Not (TextBox71.Text = "") And Not (TextBox72.Text = "") And Not (TextBox73.Text = "") And Not (TextBox74.Text = "") And Validate_p7() Then
            Try
                ' Produces "P7=", then the second combo character, then the values of boxes 71,
                ' 72, 73 and 74 in that order.
                strCommand = "P7=" & ComboBox7.Text.Substring(1, 1) & "," & TextBox71.Text & "," & TextBox72.Text & "," & TextBox73.Text & "," & TextBox74.Text
                SerialPort1.ReceivedBytesThreshold = 2
                SerialPort1.WriteLine(strCommand)

            Catch ex As Exception
                MsgBox(ex.Message, , "Digital Epoxy Cure System")
                If timer_enabled Then
                    Timer1.Enabled = True
                End If
            End Try

        Else
            MsgBox("Parameters incorrect!", , "Digital Epoxy Cure System")

        End If
        If timer_enabled Then
            Timer1.Enabled = True
        End If

    End Sub
    ' Handles the SendX button
    Private Sub btnSend8_Click(sender As System.Object, e As System.EventArgs) Handles btnSend8.Click
        ' Same flow as btnSend6_Click, for group 8, whose boxes are myTextBox indices 32 to 35.
        Dim timer_enabled As Boolean

        If Timer1.Enabled Then
            timer_enabled = True
            Timer1.Enabled = False
        End If

        If Not (TextBox81.Text = "") And Not (TextBox82.Text = "") And Not (TextBox83.Text = "") And Not (TextBox84.Text = "") And Validate_p8() Then
            Try
                ' Produces "P8=", then the second combo character, then the values of boxes 81 to
                ' 84, separated by commas.
                strCommand = "P8=" & ComboBox8.Text.Substring(1, 1) & "," & TextBox81.Text & "," & TextBox82.Text & "," & TextBox83.Text & "," & TextBox84.Text
                SerialPort1.ReceivedBytesThreshold = 2
                SerialPort1.WriteLine(strCommand)

            Catch ex As Exception
                MsgBox(ex.Message, , "Digital Epoxy Cure System")
                If timer_enabled Then
                    Timer1.Enabled = True
                End If
            End Try

        Else
            MsgBox("Parameters incorrect!", , "Digital Epoxy Cure System")

        End If
        If timer_enabled Then
            Timer1.Enabled = True
        End If

    End Sub
    ' Handles the SendX button
    Private Sub btnSend9_Click(sender As System.Object, e As System.EventArgs) Handles btnSend9.Click
        ' Same flow as btnSend6_Click, for group 9, whose boxes are myTextBox indices 36 to 39.
        Dim timer_enabled As Boolean

        If Timer1.Enabled Then
            timer_enabled = True
            Timer1.Enabled = False
        End If

        If Not (TextBox91.Text = "") And Not (TextBox92.Text = "") And Not (TextBox93.Text = "") And Not (TextBox94.Text = "") And Validate_p9() Then
            Try
                ' Produces "P9=", then the second combo character, then the values of boxes 91 to
                ' 94, separated by commas.
                strCommand = "P9=" & ComboBox9.Text.Substring(1, 1) & "," & TextBox91.Text & "," & TextBox92.Text & "," & TextBox93.Text & "," & TextBox94.Text
                SerialPort1.ReceivedBytesThreshold = 2
                SerialPort1.WriteLine(strCommand)

            Catch ex As Exception
                MsgBox(ex.Message, , "Digital Epoxy Cure System")
                If timer_enabled Then
                    Timer1.Enabled = True
                End If
            End Try

        Else
            MsgBox("Parameters incorrect!", , "Digital Epoxy Cure System")

        End If
        If timer_enabled Then
            Timer1.Enabled = True
        End If

    End Sub


    ' Set Text Foreground Color
    Private Sub SetTextForeColor()
        ' Indices 0 to 39 cover all ten groups of four boxes. Each box is passed with
        ' Control.DefaultForeColor to UpdateFColor, which undoes the red set by the Validating
        ' handlers.
        For i As Integer = 0 To 39
            UpdateFColor(Control.DefaultForeColor, myTextBox(i))
        Next

        ' The ten combo boxes in myComBo, one per group, are passed with the same default colour.
        For i As Integer = 0 To 9
            UpdateFColor(Control.DefaultForeColor, myComBo(i))
        Next
    End Sub


    ''' <summary>
    ''' Checks group 0 (indices 0 to 3) in a fixed order: emptiness first, then TempertureValidate
    ''' at 0 and 2, then TimeValidate at 1 and 3. It stops at the first failure with that box
    ''' focused. Within the group, index 4N+k maps to TextBox N(k+1), so index 2 is TextBox03.
    ''' </summary>
    Private Function Validate_p0() As Boolean
        ' Empty data validation
        For i As Integer = 0 To 3
            ' An empty box is focused and reported here, before any range check, so this function
            ' never passes empty text to TempertureValidate or TimeValidate.
            If myTextBox(i).Text = "" Then
                myTextBox(i).Focus()
                MsgBox("Empty data!", , "Digital Epoxy Cure System")
                Return False
            End If
        Next

        ' On a failed range check only the focus moves. This function shows no message of its own
        ' for range failures.
        If Not TempertureValidate(0) Then
            TextBox01.Focus()
            Return False
        End If
        If Not TempertureValidate(2) Then
            TextBox03.Focus()
            Return False
        End If
        ' Time checks come after both temperature checks, so if both kinds fail, the temperature
        ' box receives focus.
        If Not TimeValidate(1) Then
            TextBox02.Focus()
            Return False
        End If
        If Not TimeValidate(3) Then
            TextBox04.Focus()
            Return False
        End If

        ' Reached only when all four boxes are filled and every check has passed.
        Return True
    End Function

    ''' <summary>
    ''' Same checks as Validate_p0, for group 1 (indices 4 to 7). For example, index 6 is TextBox13.
    ''' </summary>
    Private Function Validate_p1() As Boolean
        ' Empty data validation
        For i As Integer = 4 To 7
            If myTextBox(i).Text = "" Then
                myTextBox(i).Focus()
                MsgBox("Empty data!", , "Digital Epoxy Cure System")
                Return False
            End If
        Next

        If Not TempertureValidate(4) Then
            TextBox11.Focus()
            Return False
        End If
        If Not TempertureValidate(6) Then
            TextBox13.Focus()
            Return False
        End If
        If Not TimeValidate(5) Then
            TextBox12.Focus()
            Return False
        End If
        If Not TimeValidate(7) Then
            TextBox14.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Same checks as Validate_p0, for group 2 (indices 8 to 11, boxes TextBox21 to TextBox24).
    ''' </summary>
    Private Function Validate_p2() As Boolean
        ' Empty data validation
        For i As Integer = 8 To 11
            If myTextBox(i).Text = "" Then
                myTextBox(i).Focus()
                MsgBox("Empty data!", , "Digital Epoxy Cure System")
                Return False
            End If
        Next

        If Not TempertureValidate(8) Then
            TextBox21.Focus()
            Return False
        End If
        If Not TempertureValidate(10) Then
            TextBox23.Focus()
            Return False
        End If
        If Not TimeValidate(9) Then
            TextBox22.Focus()
            Return False
        End If
        If Not TimeValidate(11) Then
            TextBox24.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Same checks as Validate_p0, for group 3 (indices 12 to 15, boxes TextBox31 to TextBox34).
    ''' </summary>
    Private Function Validate_p3() As Boolean
        ' Empty data validation
        For i As Integer = 12 To 15
            If myTextBox(i).Text = "" Then
                myTextBox(i).Focus()
                MsgBox("Empty data!", , "Digital Epoxy Cure System")
                Return False
            End If
        Next

        If Not TempertureValidate(12) Then
            TextBox31.Focus()
            Return False
        End If
        If Not TempertureValidate(14) Then
            TextBox33.Focus()
            Return False
        End If
        If Not TimeValidate(13) Then
            TextBox32.Focus()
            Return False
        End If
        If Not TimeValidate(15) Then
            TextBox34.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Same checks as Validate_p0, for group 4 (indices 16 to 19, boxes TextBox41 to TextBox44).
    ''' </summary>
    Private Function Validate_p4() As Boolean
        ' Empty data validation
        For i As Integer = 16 To 19
            If myTextBox(i).Text = "" Then
                myTextBox(i).Focus()
                MsgBox("Empty data!", , "Digital Epoxy Cure System")
                Return False
            End If
        Next

        If Not TempertureValidate(16) Then
            TextBox41.Focus()
            Return False
        End If
        If Not TempertureValidate(18) Then
            TextBox43.Focus()
            Return False
        End If
        If Not TimeValidate(17) Then
            TextBox42.Focus()
            Return False
        End If
        If Not TimeValidate(19) Then
            TextBox44.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Same checks as Validate_p0, for group 5 (indices 20 to 23, boxes TextBox51 to TextBox54).
    ''' </summary>
    Private Function Validate_p5() As Boolean
        ' Empty data validation
        For i As Integer = 20 To 23
            If myTextBox(i).Text = "" Then
                myTextBox(i).Focus()
                MsgBox("Empty data!", , "Digital Epoxy Cure System")
                Return False
            End If
        Next

        If Not TempertureValidate(20) Then
            TextBox51.Focus()
            Return False
        End If
        If Not TempertureValidate(22) Then
            TextBox53.Focus()
            Return False
        End If
        If Not TimeValidate(21) Then
            TextBox52.Focus()
            Return False
        End If
        If Not TimeValidate(23) Then
            TextBox54.Focus()
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' Same checks as Validate_p0, for group 6 (indices 24 to 27). btnSend6_Click calls it before
    ''' it builds its command.
    ''' </summary>
    Private Function Validate_p6() As Boolean
        ' Empty data validation
        For i As Integer = 24 To 27
            If myTextBox(i).Text = "" Then
                myTextBox(i).Focus()
                MsgBox("Empty data!", , "Digital Epoxy Cure System")
                Return False
            End If
        Next

        If Not TempertureValidate(24) Then
            TextBox61.Focus()
            Return False
        End If
        If Not TempertureValidate(26) Then
            TextBox63.Focus()
            Return False
        End If
        If Not TimeValidate(25) Then
            TextBox62.Focus()
            Return False
        End If
        If Not TimeValidate(27) Then
            TextBox64.Focus()
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' Same checks as Validate_p0, for group 7 (indices 28 to 31). btnSend7_Click uses it.
    ''' </summary>
    Private Function Validate_p7() As Boolean
        ' Empty data validation
        For i As Integer = 28 To 31
            If myTextBox(i).Text = "" Then
                myTextBox(i).Focus()
                MsgBox("Empty data!", , "Digital Epoxy Cure System")
                Return False
            End If
        Next

        If Not TempertureValidate(28) Then
            TextBox71.Focus()
            Return False
        End If
        If Not TempertureValidate(30) Then
            TextBox73.Focus()
            Return False
        End If
        If Not TimeValidate(29) Then
            TextBox72.Focus()
            Return False
        End If
        If Not TimeValidate(31) Then
            TextBox74.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Same checks as Validate_p0, for group 8 (indices 32 to 35). btnSend8_Click uses it.
    ''' </summary>
    Private Function Validate_p8() As Boolean
        ' Empty data validation
        For i As Integer = 32 To 35
            If myTextBox(i).Text = "" Then
                myTextBox(i).Focus()
                MsgBox("Empty data!", , "Digital Epoxy Cure System")
                Return False
            End If
        Next

        If Not TempertureValidate(32) Then
            TextBox81.Focus()
            Return False
        End If
        If Not TempertureValidate(34) Then
            TextBox83.Focus()
            Return False
        End If
        If Not TimeValidate(33) Then
            TextBox82.Focus()
            Return False
        End If
        If Not TimeValidate(35) Then
            TextBox84.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Same checks as Validate_p0, for group 9 (indices 36 to 39). btnSend9_Click uses it.
    ''' </summary>
    Private Function Validate_p9() As Boolean
        ' Empty data validation
        For i As Integer = 36 To 39
            If myTextBox(i).Text = "" Then
                myTextBox(i).Focus()
                MsgBox("Empty data!", , "Digital Epoxy Cure System")
                Return False
            End If
        Next

        If Not TempertureValidate(36) Then
            TextBox91.Focus()
            Return False
        End If
        If Not TempertureValidate(38) Then
            TextBox93.Focus()
            Return False
        End If
        If Not TimeValidate(37) Then
            TextBox92.Focus()
            Return False
        End If
        If Not TimeValidate(39) Then
            TextBox94.Focus()
            Return False
        End If

        Return True
    End Function


    '  All boxes Validated 
    Private Function ValidatingAll() As Boolean

        ' Check whether TextBox data is blank
        For i As Integer = 0 To 39
            ' All 40 boxes are checked for blanks before any range check. The first blank anywhere
            ' is therefore reported even when an earlier group holds an out-of-range value.
            If myTextBox(i).Text = "" Then
                myTextBox(i).Focus()
                MsgBox("The data is blank!", , "Digital Epoxy Cure System")
                Return False
            End If
        Next

        ' Temperature indices (even) are checked for all ten groups before any time index. For
        ' example, with a bad value in TextBox02 (index 1) and another in TextBox91 (index 36),
        ' TextBox91 gets focus.
        If Not TempertureValidate(0) Then
            TextBox01.Focus()
            Return False
        End If
        If Not TempertureValidate(2) Then
            TextBox03.Focus()
            Return False
        End If
        If Not TempertureValidate(4) Then
            TextBox11.Focus()
            Return False
        End If
        If Not TempertureValidate(6) Then
            TextBox13.Focus()
            Return False
        End If

        If Not TempertureValidate(8) Then
            TextBox21.Focus()
            Return False
        End If
        If Not TempertureValidate(10) Then
            TextBox23.Focus()
            Return False
        End If
        If Not TempertureValidate(12) Then
            TextBox31.Focus()
            Return False
        End If
        If Not TempertureValidate(14) Then
            TextBox33.Focus()
            Return False
        End If
        If Not TempertureValidate(16) Then
            TextBox41.Focus()
            Return False
        End If
        If Not TempertureValidate(18) Then
            TextBox43.Focus()
            Return False
        End If
        If Not TempertureValidate(20) Then
            TextBox51.Focus()
            Return False
        End If
        If Not TempertureValidate(22) Then
            TextBox53.Focus()
            Return False
        End If

        If Not TempertureValidate(24) Then
            TextBox61.Focus()
            Return False
        End If
        If Not TempertureValidate(26) Then
            TextBox63.Focus()
            Return False
        End If
        If Not TempertureValidate(28) Then
            TextBox71.Focus()
            Return False
        End If
        If Not TempertureValidate(30) Then
            TextBox73.Focus()
            Return False
        End If
        If Not TempertureValidate(32) Then
            TextBox81.Focus()
            Return False
        End If
        If Not TempertureValidate(34) Then
            TextBox83.Focus()
            Return False
        End If
        If Not TempertureValidate(36) Then
            TextBox91.Focus()
            Return False
        End If
        If Not TempertureValidate(38) Then
            TextBox93.Focus()
            Return False
        End If

        ' The time indices (odd) for all groups follow, in ascending order from 1 to 39.
        If Not TimeValidate(1) Then
            TextBox02.Focus()
            Return False
        End If
        If Not TimeValidate(3) Then
            TextBox04.Focus()
            Return False
        End If
        If Not TimeValidate(5) Then
            TextBox12.Focus()
            Return False
        End If
        If Not TimeValidate(7) Then
            TextBox14.Focus()
            Return False
        End If

        If Not TimeValidate(9) Then
            TextBox22.Focus()
            Return False
        End If
        If Not TimeValidate(11) Then
            TextBox24.Focus()
            Return False
        End If
        If Not TimeValidate(13) Then
            TextBox32.Focus()
            Return False
        End If
        If Not TimeValidate(15) Then
            TextBox34.Focus()
            Return False
        End If

        If Not TimeValidate(17) Then
            TextBox42.Focus()
            Return False
        End If
        If Not TimeValidate(19) Then
            TextBox44.Focus()
            Return False
        End If
        If Not TimeValidate(21) Then
            TextBox52.Focus()
            Return False
        End If
        If Not TimeValidate(23) Then
            TextBox54.Focus()
            Return False
        End If

        If Not TimeValidate(25) Then
            TextBox62.Focus()
            Return False
        End If
        If Not TimeValidate(27) Then
            TextBox64.Focus()
            Return False
        End If
        If Not TimeValidate(29) Then
            TextBox72.Focus()
            Return False
        End If
        If Not TimeValidate(31) Then
            TextBox74.Focus()
            Return False
        End If

        If Not TimeValidate(33) Then
            TextBox82.Focus()
            Return False
        End If
        If Not TimeValidate(35) Then
            TextBox84.Focus()
            Return False
        End If
        If Not TimeValidate(37) Then
            TextBox92.Focus()
            Return False
        End If
        If Not TimeValidate(39) Then
            TextBox94.Focus()
            Return False
        End If

        ' True means all 40 boxes are filled and each has passed its check.
        Return True

    End Function

    ''' <summary>
    ''' Any menu click runs full validation when cmdSwitch shows "Close" and ReadText is loaded. The
    ''' result is discarded: the call only moves focus to the first failing box and reports a blank
    ''' box, and it does not stop the menu item's own action.
    ''' </summary>
    Private Sub MenuStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
        ' And evaluates both sides, but neither side indexes ReadText, so a Nothing array is
        ' harmless here.
        If cmdSwitch.Text = "Close" And Not (IsNothing(ReadText)) Then
            ValidatingAll()
        End If
    End Sub


    ''' <summary>
    ''' Escape reverts TextBox02 to ReadText(1), the value stored at the same index, and removes the
    ''' red marking. Nothing happens until ReadText has been loaded.
    ''' </summary>
    Private Sub TextBox02_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox02.KeyUp
        If Not (IsNothing(ReadText)) Then
            If e.KeyCode = Keys.Escape Then
                TextBox02.Text = ReadText(1)
                TextBox02.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves TextBox02. A failed TimeValidate(1) sets e.Cancel, which keeps focus
    ''' in the box. The colour update below runs whether or not the check passed.
    ''' </summary>
    Private Sub TextBox02_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox02.Validating
        If Not TimeValidate(1) Then
            e.Cancel = True
        End If

        ' Without ReadText there is no reference value, so the colour is left as it is.
        If Not (IsNothing(ReadText)) Then
            ' The values are compared as strings, so "30" and "030" differ and turn the box red
            ' even though the numbers are equal.
            If TextBox02.Text <> ReadText(1) Then
                TextBox02.ForeColor = Color.Red
            Else
                TextBox02.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same revert as TextBox02_KeyUp, using ReadText(3).
    ''' </summary>
    Private Sub TextBox04_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox04.KeyUp
        If Not (IsNothing(ReadText)) Then
            If e.KeyCode = Keys.Escape Then
                TextBox04.Text = ReadText(3)
                TextBox04.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox02_Validating, for index 3: TimeValidate(3) and the comparison with
    ''' ReadText(3).
    ''' </summary>
    Private Sub TextBox04_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox04.Validating
        If Not TimeValidate(3) Then
            e.Cancel = True
        End If

        If Not (IsNothing(ReadText)) Then
            If TextBox04.Text <> ReadText(3) Then
                TextBox04.ForeColor = Color.Red
            Else
                TextBox04.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same revert as TextBox02_KeyUp, using ReadText(5).
    ''' </summary>
    Private Sub TextBox12_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox12.KeyUp
        If Not (IsNothing(ReadText)) Then
            If e.KeyCode = Keys.Escape Then
                TextBox12.Text = ReadText(5)
                TextBox12.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox02_Validating, for index 5.
    ''' </summary>
    Private Sub TextBox12_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox12.Validating
        If Not TimeValidate(5) Then
            e.Cancel = True
        End If

        If Not (IsNothing(ReadText)) Then
            If TextBox12.Text <> ReadText(5) Then
                TextBox12.ForeColor = Color.Red
            Else
                TextBox12.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same revert as TextBox02_KeyUp, using ReadText(7).
    ''' </summary>
    Private Sub TextBox14_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox14.KeyUp
        If Not (IsNothing(ReadText)) Then
            If e.KeyCode = Keys.Escape Then
                TextBox14.Text = ReadText(7)
                TextBox14.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox02_Validating, for index 7.
    ''' </summary>
    Private Sub TextBox14_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox14.Validating
        If Not TimeValidate(7) Then
            e.Cancel = True
        End If

        If Not (IsNothing(ReadText)) Then
            If TextBox14.Text <> ReadText(7) Then
                TextBox14.ForeColor = Color.Red
            Else
                TextBox14.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same revert as TextBox02_KeyUp, using ReadText(9).
    ''' </summary>
    Private Sub TextBox22_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox22.KeyUp
        If Not (IsNothing(ReadText)) Then
            If e.KeyCode = Keys.Escape Then
                TextBox22.Text = ReadText(9)
                TextBox22.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox02_Validating, for index 9.
    ''' </summary>
    Private Sub TextBox22_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox22.Validating
        If Not TimeValidate(9) Then
            e.Cancel = True
        End If

        If Not (IsNothing(ReadText)) Then
            If TextBox22.Text <> ReadText(9) Then
                TextBox22.ForeColor = Color.Red
            Else
                TextBox22.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same revert as TextBox02_KeyUp, using ReadText(11).
    ''' </summary>
    Private Sub TextBox24_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox24.KeyUp
        If Not (IsNothing(ReadText)) Then
            If e.KeyCode = Keys.Escape Then
                TextBox24.Text = ReadText(11)
                TextBox24.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox02_Validating, for index 11.
    ''' </summary>
    Private Sub TextBox24_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox24.Validating
        If Not TimeValidate(11) Then
            e.Cancel = True
        End If

        If Not (IsNothing(ReadText)) Then
            If TextBox24.Text <> ReadText(11) Then
                TextBox24.ForeColor = Color.Red
            Else
                TextBox24.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same revert as TextBox02_KeyUp, using ReadText(13).
    ''' </summary>
    Private Sub TextBox32_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox32.KeyUp
        If Not (IsNothing(ReadText)) Then
            If e.KeyCode = Keys.Escape Then
                TextBox32.Text = ReadText(13)
                TextBox32.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox02_Validating, for index 13.
    ''' </summary>
    Private Sub TextBox32_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox32.Validating
        If Not TimeValidate(13) Then
            e.Cancel = True
        End If

        If Not (IsNothing(ReadText)) Then
            If TextBox32.Text <> ReadText(13) Then
                TextBox32.ForeColor = Color.Red
            Else
                TextBox32.ForeColor = Control.DefaultForeColor
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same revert as TextBox02_KeyUp, using ReadText(15).
    ''' </summary>
    Private Sub TextBox34_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox34.KeyUp
        If Not (IsNothing(ReadText)) Then
            If e.KeyCode = Keys.Escape Then
                TextBox34.Text = ReadText(15)
                TextBox34.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox02_Validating, for index 15.
    ''' </summary>
    Private Sub TextBox34_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox34.Validating
        If Not TimeValidate(15) Then
            e.Cancel = True
        End If

        If Not (IsNothing(ReadText)) Then
            If TextBox34.Text <> ReadText(15) Then
                TextBox34.ForeColor = Color.Red
            Else
                TextBox34.ForeColor = Control.DefaultForeColor
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same revert as TextBox02_KeyUp, using ReadText(17).
    ''' </summary>
    Private Sub TextBox42_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox42.KeyUp
        If Not (IsNothing(ReadText)) Then
            If e.KeyCode = Keys.Escape Then
                TextBox42.Text = ReadText(17)
                TextBox42.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox02_Validating, for index 17.
    ''' </summary>
    Private Sub TextBox42_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox42.Validating
        If Not TimeValidate(17) Then
            e.Cancel = True
        End If

        If Not (IsNothing(ReadText)) Then
            If TextBox42.Text <> ReadText(17) Then
                TextBox42.ForeColor = Color.Red
            Else
                TextBox42.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same revert as TextBox02_KeyUp, using ReadText(19).
    ''' </summary>
    Private Sub TextBox44_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox44.KeyUp
        If Not (IsNothing(ReadText)) Then
            If e.KeyCode = Keys.Escape Then
                TextBox44.Text = ReadText(19)
                TextBox44.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox02_Validating, for index 19: a failed check keeps focus, and a value that
    ''' differs from ReadText(19) turns red.
    ''' </summary>
    Private Sub TextBox44_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox44.Validating
        If Not TimeValidate(19) Then
            e.Cancel = True
        End If

        If Not (IsNothing(ReadText)) Then
            If TextBox44.Text <> ReadText(19) Then
                TextBox44.ForeColor = Color.Red
            Else
                TextBox44.ForeColor = Control.DefaultForeColor
            End If
        End If

    End Sub


End Class
