' Manages the temperature text boxes and unit combo boxes on the main form, and marks each one
' against values held in ReadText and ReadCombo. When a box is about to lose focus, its Validating
' handler asks TempertureValidate to check it by a ReadText slot number and holds focus if the
' check fails. It then colours the text red when it differs from that slot's stored string.
' Pressing Escape in a box's KeyUp handler copies the stored string back and clears the red.
' Changing a combo box converts its row's two boxes between Celsius and Fahrenheit, then repeats
' the same red-or-default comparison for both boxes and for the unit letter, so every handler for
' a box must use the same slot number.
Partial Public Class frmMain

    ''' <summary>
    ''' WithEvents is what allows the Handles clauses below to attach to these controls. Each box's
    ''' slot is four times its first digit plus one less than its second digit, so TextBox93 uses
    ''' 4*9+2 = 38 and TextBox11 uses 4*1+0 = 4.
    ''' </summary>
    Friend WithEvents TextBox93 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox91 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox83 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox81 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox73 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox71 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox63 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox61 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox53 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox51 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ComboBox3 sets the unit for the row made up of TextBox31 and TextBox33, and its own unit
    ''' letter is checked against ReadCombo(3).
    ''' </summary>
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' TextBox23 shares a row with TextBox21 under ComboBox2 and uses slot 10.
    ''' </summary>
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The range check and the colour check are independent. Even when TempertureValidate fails and
    ''' focus is held, the text is still compared with ReadText(4), so an entry that is out of range
    ''' also shows red if it differs.
    ''' </summary>
    Private Sub TextBox11_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox11.Validating

        'validate TextBox11 has a number and is in a given range
        If TempertureValidate(4) = False Then
            'stay with focus
            e.Cancel = True

        End If

        ' ReadText is Nothing until values have been read. While it is Nothing, no colouring
        ' happens and slot 4 is never indexed.
        If IsNothing(ReadText) = False Then


            ' The comparison is between raw strings, not numbers, so "25" and "25.0" count as
            ' different and the box turns red.
            If TextBox11.Text <> ReadText(4) Then
                TextBox11.ForeColor = Color.Red
            Else
                ' DefaultForeColor is the shared Control default, so a matching value clears any
                ' red left over from earlier edits.
                TextBox11.ForeColor = DefaultForeColor
            End If


        End If

    End Sub

    ''' <summary>
    ''' Pressing Escape undoes the edit by copying slot 6 back into the box. This is the same slot
    ''' that the Validating handler and ComboBox1's handler compare against.
    ''' </summary>
    Private Sub TextBox13_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox13.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox13.Text = ReadText(6)
                ' After the copy the text equals the stored value by construction, so the colour
                ' can be reset without comparing.
                TextBox13.ForeColor = DefaultForeColor
            End If


        End If

    End Sub

    ''' <summary>
    ''' Follows the TextBox11 handler but uses slot 6 for both the range check and the comparison. A
    ''' failed check still lets the colouring below run.
    ''' </summary>
    Private Sub TextBox13_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox13.Validating

        'validate TextBox13 has a number and is in a given range
        If TempertureValidate(6) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then

            ' A box that was restored with Escape and not edited again stays in the default colour
            ' here.
            If TextBox13.Text <> ReadText(6) Then
                TextBox13.ForeColor = Color.Red
            Else
                TextBox13.ForeColor = DefaultForeColor
            End If

        End If


    End Sub

    ''' <summary>
    ''' Escape restores only the text. ComboBox2 and its colour are left as they are.
    ''' </summary>
    Private Sub TextBox21_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox21.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox21.Text = ReadText(8)
                TextBox21.ForeColor = DefaultForeColor
            End If

        End If
    End Sub

    ''' <summary>
    ''' Uses slot 8 for both the range check and the stored value. The order matters only for focus,
    ''' because the colour is set either way.
    ''' </summary>
    Private Sub TextBox21_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox21.Validating

        'validate TextBox21 has a number and is in a given range
        If TempertureValidate(8) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then


            ' The colour is recomputed on every validation, so changing the text back to the
            ' stored string by hand also clears the red.
            If TextBox21.Text <> ReadText(8) Then
                TextBox21.ForeColor = Color.Red
            Else
                TextBox21.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 10, which is the slot that the ComboBox2 handler also checks for this box.
    ''' </summary>
    Private Sub TextBox23_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox23.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox23.Text = ReadText(10)
                TextBox23.ForeColor = DefaultForeColor
            End If

        End If
    End Sub

    ''' <summary>
    ''' Slot 10 must stay in step with the KeyUp handler above and with the comparison in
    ''' ComboBox2's handler.
    ''' </summary>
    Private Sub TextBox23_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox23.Validating

        'validate TextBox23 has a number and is in a given range
        If TempertureValidate(10) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then


            ' An empty box differs from a non-empty stored string, so clearing the box turns it
            ' red.
            If TextBox23.Text <> ReadText(10) Then
                TextBox23.ForeColor = Color.Red
            Else
                TextBox23.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 12. ComboBox3 covers this row.
    ''' </summary>
    Private Sub TextBox31_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox31.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox31.Text = ReadText(12)
                TextBox31.ForeColor = DefaultForeColor
            End If


        End If
    End Sub

    ''' <summary>
    ''' Slot 12 is used both for TempertureValidate and for the stored-value comparison.
    ''' </summary>
    Private Sub TextBox31_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox31.Validating

        'validate TextBox31 has a number and is in a given range
        If TempertureValidate(12) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then


            ' This is the same test that ComboBox3's handler runs after converting the row.
            If TextBox31.Text <> ReadText(12) Then
                TextBox31.ForeColor = Color.Red
            Else
                TextBox31.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 14 and resets the colour together, because the restored text matches by
    ''' definition.
    ''' </summary>
    Private Sub TextBox33_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox33.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox33.Text = ReadText(14)
                TextBox33.ForeColor = DefaultForeColor
            End If


        End If
    End Sub

    ''' <summary>
    ''' Slot 14 is shared with the KeyUp handler above and with ComboBox3's handler.
    ''' </summary>
    Private Sub TextBox33_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox33.Validating

        'validate TextBox33 has a number and is in a given range
        If TempertureValidate(14) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then


            If TextBox33.Text <> ReadText(14) Then
                TextBox33.ForeColor = Color.Red
            Else
                TextBox33.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 16. No combo box in this file converts this box.
    ''' </summary>
    Private Sub TextBox41_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox41.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox41.Text = ReadText(16)
                TextBox41.ForeColor = DefaultForeColor
            End If


        End If
    End Sub

    ''' <summary>
    ''' Slot 16 is used for both checks, and the comparison runs whether or not the range check
    ''' passed.
    ''' </summary>
    Private Sub TextBox41_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox41.Validating

        'validate TextBox41 has a number and is in a given range
        If TempertureValidate(16) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then


            ' The stored string is compared exactly as typed, with no trimming or number parsing.
            If TextBox41.Text <> ReadText(16) Then
                TextBox41.ForeColor = Color.Red
            Else
                TextBox41.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 18, which is 4*4+2 under the digit rule.
    ''' </summary>
    Private Sub TextBox43_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox43.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox43.Text = ReadText(18)
                TextBox43.ForeColor = DefaultForeColor
            End If


        End If
    End Sub

    ''' <summary>
    ''' Slot 18 is used for both checks here.
    ''' </summary>
    Private Sub TextBox43_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox43.Validating

        'validate TextBox43 has a number and is in a given range
        If TempertureValidate(18) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then


            If TextBox43.Text <> ReadText(18) Then
                TextBox43.ForeColor = Color.Red
            Else
                TextBox43.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 20.
    ''' </summary>
    Private Sub TextBox51_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox51.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox51.Text = ReadText(20)
                TextBox51.ForeColor = DefaultForeColor
            End If


        End If
    End Sub

    ''' <summary>
    ''' Slot 20 is used for both the range check and the comparison.
    ''' </summary>
    Private Sub TextBox51_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox51.Validating

        'validate TextBox51 has a number and is in a given range
        If TempertureValidate(20) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then

            ' Red means the current text differs from what was stored, not that it failed
            ' TempertureValidate.
            If TextBox51.Text <> ReadText(20) Then
                TextBox51.ForeColor = Color.Red
            Else
                TextBox51.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 22.
    ''' </summary>
    Private Sub TextBox53_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox53.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox53.Text = ReadText(22)
                TextBox53.ForeColor = DefaultForeColor
            End If


        End If
    End Sub

    ''' <summary>
    ''' Slot 22 is used for both checks.
    ''' </summary>
    Private Sub TextBox53_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox53.Validating

        'validate TextBox53 has a number and is in a given range
        If TempertureValidate(22) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then

            If TextBox53.Text <> ReadText(22) Then
                TextBox53.ForeColor = Color.Red
            Else
                TextBox53.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 24.
    ''' </summary>
    Private Sub TextBox61_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox61.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox61.Text = ReadText(24)
                TextBox61.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Slot 24 is used for both checks.
    ''' </summary>
    Private Sub TextBox61_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox61.Validating

        'validate TextBox61 has a number and is in a given range
        If TempertureValidate(24) = False Then
            'stay with focus
            e.Cancel = True

        End If

        If IsNothing(ReadText) = False Then

            ' The comparison is a plain string match, so "24" against a stored "24.0" shows red.
            If TextBox61.Text <> ReadText(24) Then
                TextBox61.ForeColor = Color.Red
            Else
                TextBox61.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 26.
    ''' </summary>
    Private Sub TextBox63_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox63.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox63.Text = ReadText(26)
                TextBox63.ForeColor = DefaultForeColor
            End If


        End If
    End Sub

    ''' <summary>
    ''' Slot 26 is used for both checks.
    ''' </summary>
    Private Sub TextBox63_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox63.Validating

        'validate TextBox63 has a number and is in a given range
        If TempertureValidate(26) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then

            If TextBox63.Text <> ReadText(26) Then
                TextBox63.ForeColor = Color.Red
            Else
                TextBox63.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 28.
    ''' </summary>
    Private Sub TextBox71_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox71.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox71.Text = ReadText(28)
                TextBox71.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Slot 28 is used for both checks.
    ''' </summary>
    Private Sub TextBox71_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox71.Validating

        'validate TextBox71 has a number and is in a given range
        If TempertureValidate(28) = False Then
            'stay with focus
            e.Cancel = True

        End If

        If IsNothing(ReadText) = False Then

            If TextBox71.Text <> ReadText(28) Then
                TextBox71.ForeColor = Color.Red
            Else
                TextBox71.ForeColor = DefaultForeColor
            End If

        End If


    End Sub

    ''' <summary>
    ''' Restores slot 30.
    ''' </summary>
    Private Sub TextBox73_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox73.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox73.Text = ReadText(30)
                TextBox73.ForeColor = DefaultForeColor
            End If


        End If
    End Sub

    ''' <summary>
    ''' Slot 30 is used for both checks.
    ''' </summary>
    Private Sub TextBox73_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox73.Validating

        'validate TextBox73 has a number and is in a given range
        If TempertureValidate(30) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then

            If TextBox73.Text <> ReadText(30) Then
                TextBox73.ForeColor = Color.Red
            Else
                TextBox73.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 32.
    ''' </summary>
    Private Sub TextBox81_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox81.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox81.Text = ReadText(32)
                TextBox81.ForeColor = DefaultForeColor
            End If


        End If
    End Sub

    ''' <summary>
    ''' Slot 32 is used for both checks.
    ''' </summary>
    Private Sub TextBox81_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox81.Validating

        'validate TextBox81 has a number and is in a given range
        If TempertureValidate(32) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then

            If TextBox81.Text <> ReadText(32) Then
                TextBox81.ForeColor = Color.Red
            Else
                TextBox81.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 34.
    ''' </summary>
    Private Sub TextBox83_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox83.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox83.Text = ReadText(34)
                TextBox83.ForeColor = DefaultForeColor
            End If


        End If
    End Sub

    ''' <summary>
    ''' Slot 34 is used for both checks.
    ''' </summary>
    Private Sub TextBox83_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox83.Validating

        'validate TextBox83 has a number and is in a given range
        If TempertureValidate(34) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then

            If TextBox83.Text <> ReadText(34) Then
                TextBox83.ForeColor = Color.Red
            Else
                TextBox83.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 36.
    ''' </summary>
    Private Sub TextBox91_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox91.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox91.Text = ReadText(36)
                TextBox91.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Slot 36 is used for both checks.
    ''' </summary>
    Private Sub TextBox91_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox91.Validating

        'validate TextBox91 has a number and is in a given range
        If TempertureValidate(36) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then

            If TextBox91.Text <> ReadText(36) Then
                TextBox91.ForeColor = Color.Red
            Else
                TextBox91.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores slot 38, which is the highest slot the text boxes in this file use.
    ''' </summary>
    Private Sub TextBox93_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox93.KeyUp
        'Test if anything read
        If IsNothing(ReadText) = False Then

            'Test ESCAPE key 
            If e.KeyCode = Keys.Escape Then
                TextBox93.Text = ReadText(38)
                TextBox93.ForeColor = DefaultForeColor
            End If


        End If
    End Sub

    ''' <summary>
    ''' Slot 38 is used for both checks.
    ''' </summary>
    Private Sub TextBox93_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox93.Validating

        'validate TextBox93 has a number and is in a given range
        If TempertureValidate(38) = False Then
            'stay with focus
            e.Cancel = True

        End If


        If IsNothing(ReadText) = False Then

            If TextBox93.Text <> ReadText(38) Then
                TextBox93.ForeColor = Color.Red
            Else
                TextBox93.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rewrites TextBox01 and TextBox03 in the newly chosen unit, then marks them and the combo
    ''' against the stored values. Only the exact text "°C" selects the Fahrenheit-to-Celsius
    ''' branch. Any other text, including an empty one, takes the Celsius-to-Fahrenheit branch.
    ''' </summary>
    Private Sub ComboBox0_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox0.SelectedIndexChanged
        If ComboBox0.Text = "°C" Then
            'convert F to C for First Row
            If TextBox01.Text <> "" Then
                ' CInt rounds to the nearest whole number, with halves going to even, so fractions
                ' are lost. For example, 212 becomes (212-32)*5/9 = 100, and 98.6 becomes exactly
                ' 37. Text that CSng cannot parse raises InvalidCastException here.
                TextBox01.Text = CInt((CSng(TextBox01.Text) - 32) * 5 / 9)
            End If
            ' A blank box is skipped instead of parsed, because CSng of an empty string would
            ' raise an error.
            If TextBox03.Text <> "" Then
                TextBox03.Text = CInt((CSng(TextBox03.Text) - 32) * 5 / 9)
            End If

        Else

            'convert C to F for First Row
            If TextBox01.Text <> "" Then
                ' Multiplying by 1.8 is the same as multiplying by 9/5. For example, 100 becomes
                ' 100*1.8+32 = 212, and 37 becomes 98.6, which rounds to 99.
                TextBox01.Text = CInt(CSng(TextBox01.Text) * 1.8 + 32)
            End If
            If TextBox03.Text <> "" Then
                TextBox03.Text = CInt(CSng(TextBox03.Text) * 1.8 + 32)
            End If
        End If
        'Test if anything read
        If (IsNothing(ReadText) And IsNothing(ReadCombo)) = False Then
            ' These comparisons run after the conversion. A value stored in one unit therefore
            ' shows red once the row switches to the other unit, for example when a stored "100"
            ' is now displayed as 212.
            If TextBox01.Text <> ReadText(0) Then
                TextBox01.ForeColor = Color.Red
            Else
                TextBox01.ForeColor = DefaultForeColor
            End If
            If TextBox03.Text <> ReadText(2) Then
                TextBox03.ForeColor = Color.Red
            Else
                TextBox03.ForeColor = DefaultForeColor
            End If

            ' Substring(1, 1) takes the character after the degree sign, so "°C" gives "C".
            ' ReadCombo(0) must hold that single letter for the combo to show in the default
            ' colour.
            If ComboBox0.Text.Substring(1, 1) <> ReadCombo(0) Then
                ComboBox0.ForeColor = Color.Red
            Else
                ComboBox0.ForeColor = DefaultForeColor
            End If


        End If

    End Sub

    ''' <summary>
    ''' Converts the second row, TextBox11 and TextBox13 in slots 4 and 6, using the same branch
    ''' rule. Only "°C" leads to Celsius.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.Text = "°C" Then
            'convert F to C for Second Row
            If TextBox11.Text <> "" Then
                ' At -40 the two scales meet: (-40-32)*5/9 = -40, so that value is left unchanged.
                TextBox11.Text = CInt((CSng(TextBox11.Text) - 32) * 5 / 9)
            End If
            If TextBox13.Text <> "" Then
                TextBox13.Text = CInt((CSng(TextBox13.Text) - 32) * 5 / 9)
            End If

        Else

            'convert C to F for Second Row
            If TextBox11.Text <> "" Then
                ' For example, 0 becomes 0*1.8+32 = 32, and the result is written back as a whole
                ' number.
                TextBox11.Text = CInt(CSng(TextBox11.Text) * 1.8 + 32)
            End If
            If TextBox13.Text <> "" Then
                TextBox13.Text = CInt(CSng(TextBox13.Text) * 1.8 + 32)
            End If
        End If

        'Test if anything read
        If (IsNothing(ReadText) And IsNothing(ReadCombo)) = False Then

            ' The check runs on the converted text, so switching back to the stored unit can clear
            ' the red if rounding returns the stored string exactly.
            If TextBox11.Text <> ReadText(4) Then
                TextBox11.ForeColor = Color.Red
            Else
                TextBox11.ForeColor = DefaultForeColor
            End If
            If TextBox13.Text <> ReadText(6) Then
                TextBox13.ForeColor = Color.Red
            Else
                TextBox13.ForeColor = DefaultForeColor
            End If

            ' The unit letter is compared with ReadCombo(1). The box colours above and this combo
            ' colour are decided separately.
            If ComboBox1.Text.Substring(1, 1) <> ReadCombo(1) Then
                ComboBox1.ForeColor = Color.Red
            Else
                ComboBox1.ForeColor = DefaultForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Converts the third row, TextBox21 and TextBox23 in slots 8 and 10.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If ComboBox2.Text = "°C" Then
            'convert F to C for Third Row
            If TextBox21.Text <> "" Then
                ' For example, 50 becomes (50-32)*5/9 = 10 exactly, with no rounding.
                TextBox21.Text = CInt((CSng(TextBox21.Text) - 32) * 5 / 9)
            End If
            If TextBox23.Text <> "" Then
                TextBox23.Text = CInt((CSng(TextBox23.Text) - 32) * 5 / 9)
            End If

        Else

            'convert C to F for Third Row
            If TextBox21.Text <> "" Then
                ' For example, 10 becomes 10*1.8+32 = 50, so whole multiples of 5 convert back and
                ' forth without loss.
                TextBox21.Text = CInt(CSng(TextBox21.Text) * 1.8 + 32)
            End If
            If TextBox23.Text <> "" Then
                TextBox23.Text = CInt(CSng(TextBox23.Text) * 1.8 + 32)
            End If
        End If

        'Test if anything read
        If (IsNothing(ReadText) And IsNothing(ReadCombo)) = False Then

            ' Slots 8 and 10 here must match those used by the Validating and KeyUp handlers of
            ' TextBox21 and TextBox23.
            If TextBox21.Text <> ReadText(8) Then
                TextBox21.ForeColor = Color.Red
            Else
                TextBox21.ForeColor = DefaultForeColor
            End If
            If TextBox23.Text <> ReadText(10) Then
                TextBox23.ForeColor = Color.Red
            Else
                TextBox23.ForeColor = DefaultForeColor
            End If

            ' The unit letter is compared with ReadCombo(2).
            If ComboBox2.Text.Substring(1, 1) <> ReadCombo(2) Then
                ComboBox2.ForeColor = Color.Red
            Else
                ComboBox2.ForeColor = DefaultForeColor
            End If

        End If
    End Sub

    ''' <summary>
    ''' Converts the fourth row, TextBox31 and TextBox33 in slots 12 and 14.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If ComboBox3.Text = "°C" Then
            'convert F to C for Fourth Row
            If TextBox31.Text <> "" Then
                ' For example, 32 becomes (32-32)*5/9 = 0.
                TextBox31.Text = CInt((CSng(TextBox31.Text) - 32) * 5 / 9)
            End If
            If TextBox33.Text <> "" Then
                TextBox33.Text = CInt((CSng(TextBox33.Text) - 32) * 5 / 9)
            End If

        Else

            'convert C to F for Fourth Row
            If TextBox31.Text <> "" Then
                ' For example, 25 becomes 25*1.8+32 = 77 exactly.
                TextBox31.Text = CInt(CSng(TextBox31.Text) * 1.8 + 32)
            End If
            If TextBox33.Text <> "" Then
                TextBox33.Text = CInt(CSng(TextBox33.Text) * 1.8 + 32)
            End If
        End If

        'Test if anything read
        If (IsNothing(ReadText) And IsNothing(ReadCombo)) = False Then

            ' Both boxes are re-marked together after every unit change, whether or not their text
            ' changed.
            If TextBox31.Text <> ReadText(12) Then
                TextBox31.ForeColor = Color.Red
            Else
                TextBox31.ForeColor = DefaultForeColor
            End If

            If TextBox33.Text <> ReadText(14) Then
                TextBox33.ForeColor = Color.Red
            Else
                TextBox33.ForeColor = DefaultForeColor
            End If

            ' The unit letter is compared with ReadCombo(3). It is the last of the four combo
            ' slots used in this file.
            If ComboBox3.Text.Substring(1, 1) <> ReadCombo(3) Then
                ComboBox3.ForeColor = Color.Red
            Else
                ComboBox3.ForeColor = DefaultForeColor
            End If

        End If
    End Sub

End Class
