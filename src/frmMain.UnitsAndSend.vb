' Converts the paired temperature fields of sets 4 through 9 between Celsius and Fahrenheit when
' their unit combo box changes, and sends the ramp commands of sets 0 through 5 out through
' SerialPort1. Each ComboBoxN handler first rewrites TextBoxN1 and TextBoxN3 in the newly chosen
' unit. It then colours each field red where it differs from the stored entry for that set, a step
' skipped only when ReadText and ReadCombo are both Nothing. Each btnSendN handler pauses Timer1
' and checks the four fields of set N along with Validate_pN. It then writes one "PN=" line built
' in the shared strCommand field and restores the timer.
Partial Public Class frmMain

    ''' <summary>
    ''' The handler assumes the field values are still in the unit that was selected before the
    ''' change, so each selection flip converts them exactly once. Text that does not parse as a
    ''' number makes CSng throw here.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        ' Any text other than "°C" is treated as Fahrenheit, so the Else branch converts from
        ' Celsius.
        If ComboBox4.Text = "°C" Then
            ' Fahrenheit to Celsius, rounded by CInt to a whole degree: 100 gives (100 - 32) * 5 /
            ' 9 = 37.78, shown as 38. An empty field is left empty.
            If TextBox41.Text <> "" Then TextBox41.Text = CInt((CSng(TextBox41.Text) - 32) * 5 / 9)
            If TextBox43.Text <> "" Then TextBox43.Text = CInt((CSng(TextBox43.Text) - 32) * 5 / 9)
        Else
            ' Celsius to Fahrenheit: 38 gives 38 * 1.8 + 32 = 100.4, shown as 100. Because both
            ' directions round, flipping the unit back and forth can move a value, for example 101
            ' becomes 38 and then 100.
            If TextBox41.Text <> "" Then TextBox41.Text = CInt(CSng(TextBox41.Text) * 1.8 + 32)
            If TextBox43.Text <> "" Then TextBox43.Text = CInt(CSng(TextBox43.Text) * 1.8 + 32)
        End If
        ' For set N the two fields sit at ReadText(4N) and ReadText(4N + 2), here 16 and 18, and
        ' the unit letter sits at ReadCombo(N).
        If Not (IsNothing(ReadText) And IsNothing(ReadCombo)) Then
            ' A red forecolor marks a field whose text no longer matches the stored string
            ' exactly. The match is textual, so "38" and "38.0" count as different.
            If TextBox41.Text <> ReadText(16) Then
                TextBox41.ForeColor = Color.Red
            Else
                TextBox41.ForeColor = DefaultForeColor
            End If
            If TextBox43.Text <> ReadText(18) Then
                TextBox43.ForeColor = Color.Red
            Else
                TextBox43.ForeColor = DefaultForeColor
            End If
            ' Substring(1, 1) takes the letter after the degree sign, "C" from "°C", which is the
            ' form compared with ReadCombo and also sent in the command. The combo text needs at
            ' least two characters or Substring throws.
            If Not ComboBox4.Text.Substring(1, 1) = ReadCombo(4) Then
                ComboBox4.ForeColor = Color.Red
            Else
                ComboBox4.ForeColor = DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same conversion and highlighting as the ComboBox4 handler, for set 5, comparing against
    ''' ReadText(20), ReadText(22) and ReadCombo(5).
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        If ComboBox5.Text = "°C" Then
            If TextBox51.Text <> "" Then TextBox51.Text = CInt((CSng(TextBox51.Text) - 32) * 5 / 9)
            If TextBox53.Text <> "" Then TextBox53.Text = CInt((CSng(TextBox53.Text) - 32) * 5 / 9)
        Else
            If TextBox51.Text <> "" Then TextBox51.Text = CInt(CSng(TextBox51.Text) * 1.8 + 32)
            If TextBox53.Text <> "" Then TextBox53.Text = CInt(CSng(TextBox53.Text) * 1.8 + 32)
        End If
        If Not (IsNothing(ReadText) And IsNothing(ReadCombo)) Then
            If TextBox51.Text <> ReadText(20) Then
                TextBox51.ForeColor = Color.Red
            Else
                TextBox51.ForeColor = DefaultForeColor
            End If
            If TextBox53.Text <> ReadText(22) Then
                TextBox53.ForeColor = Color.Red
            Else
                TextBox53.ForeColor = DefaultForeColor
            End If
            If Not ComboBox5.Text.Substring(1, 1) = ReadCombo(5) Then
                ComboBox5.ForeColor = Color.Red
            Else
                ComboBox5.ForeColor = DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow for set 6, comparing against ReadText(24), ReadText(26) and ReadCombo(6).
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        If ComboBox6.Text = "°C" Then
            If TextBox61.Text <> "" Then TextBox61.Text = CInt((CSng(TextBox61.Text) - 32) * 5 / 9)
            If TextBox63.Text <> "" Then TextBox63.Text = CInt((CSng(TextBox63.Text) - 32) * 5 / 9)
        Else
            If TextBox61.Text <> "" Then TextBox61.Text = CInt(CSng(TextBox61.Text) * 1.8 + 32)
            If TextBox63.Text <> "" Then TextBox63.Text = CInt(CSng(TextBox63.Text) * 1.8 + 32)
        End If
        If Not (IsNothing(ReadText) And IsNothing(ReadCombo)) Then
            If TextBox61.Text <> ReadText(24) Then
                TextBox61.ForeColor = Color.Red
            Else
                TextBox61.ForeColor = DefaultForeColor
            End If
            If TextBox63.Text <> ReadText(26) Then
                TextBox63.ForeColor = Color.Red
            Else
                TextBox63.ForeColor = DefaultForeColor
            End If
            If Not ComboBox6.Text.Substring(1, 1) = ReadCombo(6) Then
                ComboBox6.ForeColor = Color.Red
            Else
                ComboBox6.ForeColor = DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow for set 7, comparing against ReadText(28), ReadText(30) and ReadCombo(7).
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        If ComboBox7.Text = "°C" Then
            If TextBox71.Text <> "" Then TextBox71.Text = CInt((CSng(TextBox71.Text) - 32) * 5 / 9)
            If TextBox73.Text <> "" Then TextBox73.Text = CInt((CSng(TextBox73.Text) - 32) * 5 / 9)
        Else
            If TextBox71.Text <> "" Then TextBox71.Text = CInt(CSng(TextBox71.Text) * 1.8 + 32)
            If TextBox73.Text <> "" Then TextBox73.Text = CInt(CSng(TextBox73.Text) * 1.8 + 32)
        End If
        If Not (IsNothing(ReadText) And IsNothing(ReadCombo)) Then
            If TextBox71.Text <> ReadText(28) Then
                TextBox71.ForeColor = Color.Red
            Else
                TextBox71.ForeColor = DefaultForeColor
            End If
            If TextBox73.Text <> ReadText(30) Then
                TextBox73.ForeColor = Color.Red
            Else
                TextBox73.ForeColor = DefaultForeColor
            End If
            If Not ComboBox7.Text.Substring(1, 1) = ReadCombo(7) Then
                ComboBox7.ForeColor = Color.Red
            Else
                ComboBox7.ForeColor = DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow for set 8, comparing against ReadText(32), ReadText(34) and ReadCombo(8).
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged
        If ComboBox8.Text = "°C" Then
            If TextBox81.Text <> "" Then TextBox81.Text = CInt((CSng(TextBox81.Text) - 32) * 5 / 9)
            If TextBox83.Text <> "" Then TextBox83.Text = CInt((CSng(TextBox83.Text) - 32) * 5 / 9)
        Else
            If TextBox81.Text <> "" Then TextBox81.Text = CInt(CSng(TextBox81.Text) * 1.8 + 32)
            If TextBox83.Text <> "" Then TextBox83.Text = CInt(CSng(TextBox83.Text) * 1.8 + 32)
        End If
        If Not (IsNothing(ReadText) And IsNothing(ReadCombo)) Then
            If TextBox81.Text <> ReadText(32) Then
                TextBox81.ForeColor = Color.Red
            Else
                TextBox81.ForeColor = DefaultForeColor
            End If
            If TextBox83.Text <> ReadText(34) Then
                TextBox83.ForeColor = Color.Red
            Else
                TextBox83.ForeColor = DefaultForeColor
            End If
            If Not ComboBox8.Text.Substring(1, 1) = ReadCombo(8) Then
                ComboBox8.ForeColor = Color.Red
            Else
                ComboBox8.ForeColor = DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow for set 9, comparing against ReadText(36), ReadText(38) and ReadCombo(9).
    ''' </summary>
    Private Sub ComboBox9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9.SelectedIndexChanged
        If ComboBox9.Text = "°C" Then
            If TextBox91.Text <> "" Then TextBox91.Text = CInt((CSng(TextBox91.Text) - 32) * 5 / 9)
            If TextBox93.Text <> "" Then TextBox93.Text = CInt((CSng(TextBox93.Text) - 32) * 5 / 9)
        Else
            If TextBox91.Text <> "" Then TextBox91.Text = CInt(CSng(TextBox91.Text) * 1.8 + 32)
            If TextBox93.Text <> "" Then TextBox93.Text = CInt(CSng(TextBox93.Text) * 1.8 + 32)
        End If
        If Not (IsNothing(ReadText) And IsNothing(ReadCombo)) Then
            If TextBox91.Text <> ReadText(36) Then
                TextBox91.ForeColor = Color.Red
            Else
                TextBox91.ForeColor = DefaultForeColor
            End If
            If TextBox93.Text <> ReadText(38) Then
                TextBox93.ForeColor = Color.Red
            Else
                TextBox93.ForeColor = DefaultForeColor
            End If
            If Not ComboBox9.Text.Substring(1, 1) = ReadCombo(9) Then
                ComboBox9.ForeColor = Color.Red
            Else
                ComboBox9.ForeColor = DefaultForeColor
            End If
        End If
    End Sub

    '*** Send the ramp data to the processor through serial port ***
    Private Sub btnSend0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend0.Click
        ' Records whether Timer1 was running, so that only a timer this handler stopped is
        ' switched back on. A timer that was already off stays off.
        Dim innerTimerRunning As Boolean
        ' Timer1 stays stopped for the whole send, including while any message box below is open.
        If Timer1.Enabled Then
            innerTimerRunning = True
            Timer1.Enabled = False
        End If

        '*** Checking for the validity of the parameters ***
        If TextBox01.Text <> "" And TextBox02.Text <> "" And TextBox03.Text <> "" And TextBox04.Text <> "" And Validate_p0() Then
            ' Reached only when all four boxes are non-empty and Validate_p0 returned True. VB's
            ' And does not short-circuit, so Validate_p0 runs even when a box is empty.
            Try
                '*** Send the data ***
                strCommand = "P0=" & ComboBox0.Text.Substring(1, 1) & "," & TextBox01.Text & "," & TextBox02.Text & "," & TextBox03.Text & "," & TextBox04.Text
                ' The command is "P0=" followed by the unit letter and the four fields, separated
                ' by commas: with "°F" and fields 25, 150, 30 and 60 it reads "P0=F,25,150,30,60".
                ' A ReceivedBytesThreshold of 2 makes the port raise DataReceived only once at
                ' least two bytes are waiting.
                SerialPort1.ReceivedBytesThreshold = 2
                ' WriteLine appends the port's NewLine string. It throws if the port is closed or
                ' the write times out, and that exception lands in the Catch below.
                SerialPort1.WriteLine(strCommand)
            Catch ex As Exception
                ' The exception text is shown and the send is abandoned without a retry.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
                If innerTimerRunning Then Timer1.Enabled = True
            End Try
        Else
            ' Shown for an empty field or a False result from Validate_p0; nothing is written to
            ' the port.
            MsgBox("Parameters incorrect!", MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End If

        ' Runs on every path (success, exception or invalid input) and restores the timer stopped
        ' above.
        If innerTimerRunning Then Timer1.Enabled = True
    End Sub

    '*** Send the ramp data to the processor through serial port ***
    Private Sub btnSend1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend1.Click
        ' Same flow as btnSend0_Click for set 1: fields TextBox11 to TextBox14, unit letter from
        ' ComboBox1, checked by Validate_p1, sent as a "P1=" line.
        Dim innerTimerRunning As Boolean
        If Timer1.Enabled Then
            innerTimerRunning = True
            Timer1.Enabled = False
        End If

        '*** Checking for the validity of the parameters ***
        If TextBox11.Text <> "" And TextBox12.Text <> "" And TextBox13.Text <> "" And TextBox14.Text <> "" And Validate_p1() Then
            Try
                '*** Send the data ***
                strCommand = "P1=" & ComboBox1.Text.Substring(1, 1) & "," & TextBox11.Text & "," & TextBox12.Text & "," & TextBox13.Text & "," & TextBox14.Text
                ' The threshold is set again before each write, so every send leaves the port at
                ' two bytes whatever other code set before.
                SerialPort1.ReceivedBytesThreshold = 2
                SerialPort1.WriteLine(strCommand)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
                If innerTimerRunning Then Timer1.Enabled = True
            End Try
        Else
            MsgBox("Parameters incorrect!", MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End If

        If innerTimerRunning Then Timer1.Enabled = True
    End Sub

    '*** Send the ramp data to the processor through serial port ***
    Private Sub btnSend2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend2.Click
        ' Same flow for set 2: fields TextBox21 to TextBox24, unit letter from ComboBox2, checked
        ' by Validate_p2, sent as a "P2=" line.
        Dim innerTimerRunning As Boolean
        If Timer1.Enabled Then
            innerTimerRunning = True
            Timer1.Enabled = False
        End If

        '*** Checking for the validity of the parameters ***
        If TextBox21.Text <> "" And TextBox22.Text <> "" And TextBox23.Text <> "" And TextBox24.Text <> "" And Validate_p2() Then
            Try
                '*** Send the data ***
                strCommand = "P2=" & ComboBox2.Text.Substring(1, 1) & "," & TextBox21.Text & "," & TextBox22.Text & "," & TextBox23.Text & "," & TextBox24.Text
                SerialPort1.ReceivedBytesThreshold = 2
                SerialPort1.WriteLine(strCommand)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
                If innerTimerRunning Then Timer1.Enabled = True
            End Try
        Else
            MsgBox("Parameters incorrect!", MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End If

        If innerTimerRunning Then Timer1.Enabled = True
    End Sub

    '*** Send the ramp data to the processor through serial port ***
    Private Sub btnSend3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend3.Click
        ' Same flow for set 3: fields TextBox31 to TextBox34, unit letter from ComboBox3, checked
        ' by Validate_p3, sent as a "P3=" line.
        Dim innerTimerRunning As Boolean
        If Timer1.Enabled Then
            innerTimerRunning = True
            Timer1.Enabled = False
        End If

        '*** Checking for the validity of the parameters ***
        If TextBox31.Text <> "" And TextBox32.Text <> "" And TextBox33.Text <> "" And TextBox34.Text <> "" And Validate_p3() Then
            Try
                '*** Send the data ***
                strCommand = "P3=" & ComboBox3.Text.Substring(1, 1) & "," & TextBox31.Text & "," & TextBox32.Text & "," & TextBox33.Text & "," & TextBox34.Text
                SerialPort1.ReceivedBytesThreshold = 2
                SerialPort1.WriteLine(strCommand)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
                If innerTimerRunning Then Timer1.Enabled = True
            End Try
        Else
            MsgBox("Parameters incorrect!", MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End If

        If innerTimerRunning Then Timer1.Enabled = True
    End Sub

    '*** Send the ramp data to the processor through serial port ***
    Private Sub btnSend4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend4.Click
        ' Set 4 sends TextBox41 and TextBox43, the same fields that the ComboBox4 handler
        ' converts. After a unit change, the numbers sent here and the letter taken from ComboBox4
        ' therefore agree.
        Dim innerTimerRunning As Boolean
        If Timer1.Enabled Then
            innerTimerRunning = True
            Timer1.Enabled = False
        End If

        '*** Checking for the validity of the parameters ***
        If TextBox41.Text <> "" And TextBox42.Text <> "" And TextBox43.Text <> "" And TextBox44.Text <> "" And Validate_p4() Then
            Try
                '*** Send the data ***
                strCommand = "P4=" & ComboBox4.Text.Substring(1, 1) & "," & TextBox41.Text & "," & TextBox42.Text & "," & TextBox43.Text & "," & TextBox44.Text
                SerialPort1.ReceivedBytesThreshold = 2
                SerialPort1.WriteLine(strCommand)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
                If innerTimerRunning Then Timer1.Enabled = True
            End Try
        Else
            MsgBox("Parameters incorrect!", MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End If

        If innerTimerRunning Then Timer1.Enabled = True
    End Sub

    '*** Send the ramp data to the processor through serial port ***
    Private Sub btnSend5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend5.Click
        ' Set 5 sends TextBox51 and TextBox53, which the ComboBox5 handler keeps in the unit shown
        ' by ComboBox5, checked by Validate_p5.
        Dim innerTimerRunning As Boolean
        If Timer1.Enabled Then
            innerTimerRunning = True
            Timer1.Enabled = False
        End If

        '*** Checking for the validity of the parameters ***
        If TextBox51.Text <> "" And TextBox52.Text <> "" And TextBox53.Text <> "" And TextBox54.Text <> "" And Validate_p5() Then
            Try
                '*** Send the data ***
                strCommand = "P5=" & ComboBox5.Text.Substring(1, 1) & "," & TextBox51.Text & "," & TextBox52.Text & "," & TextBox53.Text & "," & TextBox54.Text
                SerialPort1.ReceivedBytesThreshold = 2
                SerialPort1.WriteLine(strCommand)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
                If innerTimerRunning Then Timer1.Enabled = True
            End Try
        Else
            MsgBox("Parameters incorrect!", MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End If

        ' Restores Timer1 only if this handler stopped it, matching the other send handlers.
        If innerTimerRunning Then Timer1.Enabled = True
    End Sub

End Class
