Partial Public Class frmMain

    ''' <summary>
    ''' Ten text boxes declared WithEvents so the Handles clauses below can attach their KeyUp and
    ''' Validating handlers. Each box is tied to one fixed odd index from 21 to 39, which its
    ''' handlers use with both ReadText and TimeValidate: TextBox52 uses 21, TextBox54 uses 23, and
    ''' so on up to TextBox94 with 39.
    ''' </summary>
    Friend WithEvents TextBox94 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox92 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox84 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox82 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox74 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox72 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox64 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox62 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox54 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox52 As System.Windows.Forms.TextBox

    'Set TextBox Activeity 
    Private Sub TextBox52_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox52.KeyUp
        ' Escape restores the box to the value held in ReadText at its index and clears the red
        ' "changed" colour. Nothing happens while ReadText is Nothing, because there is no stored
        ' value to go back to.
        If Not IsNothing(ReadText) Then
            If e.KeyCode = Keys.Escape Then
                TextBox52.Text = ReadText(21)
                TextBox52.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' TimeValidate looks up myTextBox(21), so this handler relies on that slot being TextBox52. On
    ''' a bad value TimeValidate has already put the stored text back, and e.Cancel keeps focus in
    ''' the box. Setting e.Cancel does not stop the colour check below.
    ''' </summary>
    Private Sub TextBox52_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox52.Validating
        If Not TimeValidate(21) Then
            e.Cancel = True
        End If

        ' Red marks a value that differs from ReadText. Trace: the user types 120, which fails the
        ' 0 to 99 check, so the text becomes ReadText(21) again. The comparison then finds them
        ' equal and the colour returns to default.
        If Not IsNothing(ReadText) Then
            If TextBox52.Text <> ReadText(21) Then
                TextBox52.ForeColor = Color.Red
            Else
                TextBox52.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Escape restore as TextBox52, using slot 23.
    ''' </summary>
    Private Sub TextBox54_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox54.KeyUp
        If Not IsNothing(ReadText) Then
            If e.KeyCode = Keys.Escape Then
                TextBox54.Text = ReadText(23)
                TextBox54.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same range check and change marking as TextBox52, using index 23 for both the box lookup and
    ''' the stored value.
    ''' </summary>
    Private Sub TextBox54_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox54.Validating
        If Not TimeValidate(23) Then
            e.Cancel = True
        End If

        If Not IsNothing(ReadText) Then
            If TextBox54.Text <> ReadText(23) Then
                TextBox54.ForeColor = Color.Red
            Else
                TextBox54.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape restores from ReadText(25), but only once ReadText exists.
    ''' </summary>
    Private Sub TextBox62_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox62.KeyUp
        If Not IsNothing(ReadText) Then
            If e.KeyCode = Keys.Escape Then
                TextBox62.Text = ReadText(25)
                TextBox62.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 25 must match this box's position in myTextBox, or the check would read a different
    ''' box.
    ''' </summary>
    Private Sub TextBox62_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox62.Validating
        If Not TimeValidate(25) Then
            e.Cancel = True
        End If

        If Not IsNothing(ReadText) Then
            If TextBox62.Text <> ReadText(25) Then
                TextBox62.ForeColor = Color.Red
            Else
                TextBox62.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape restores from ReadText(27) and resets the colour.
    ''' </summary>
    Private Sub TextBox64_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox64.KeyUp
        If Not IsNothing(ReadText) Then
            If e.KeyCode = Keys.Escape Then
                TextBox64.Text = ReadText(27)
                TextBox64.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates through slot 27 and turns the text red when it no longer matches the stored value.
    ''' </summary>
    Private Sub TextBox64_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox64.Validating
        If Not TimeValidate(27) Then
            e.Cancel = True
        End If

        If Not IsNothing(ReadText) Then
            If TextBox64.Text <> ReadText(27) Then
                TextBox64.ForeColor = Color.Red
            Else
                TextBox64.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape restores from ReadText(29).
    ''' </summary>
    Private Sub TextBox72_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox72.KeyUp
        If Not IsNothing(ReadText) Then
            If e.KeyCode = Keys.Escape Then
                TextBox72.Text = ReadText(29)
                TextBox72.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern with index 29. If ReadText is Nothing, a rejected value is replaced by an empty
    ''' string and the colour is left unchanged.
    ''' </summary>
    Private Sub TextBox72_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox72.Validating
        If Not TimeValidate(29) Then
            e.Cancel = True
        End If

        If Not IsNothing(ReadText) Then
            If TextBox72.Text <> ReadText(29) Then
                TextBox72.ForeColor = Color.Red
            Else
                TextBox72.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape restores from ReadText(31).
    ''' </summary>
    Private Sub TextBox74_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox74.KeyUp
        If Not IsNothing(ReadText) Then
            If e.KeyCode = Keys.Escape Then
                TextBox74.Text = ReadText(31)
                TextBox74.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates through slot 31, then compares with ReadText(31) for the red change mark.
    ''' </summary>
    Private Sub TextBox74_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox74.Validating
        If Not TimeValidate(31) Then
            e.Cancel = True
        End If

        If Not IsNothing(ReadText) Then
            If TextBox74.Text <> ReadText(31) Then
                TextBox74.ForeColor = Color.Red
            Else
                TextBox74.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape restores from ReadText(33).
    ''' </summary>
    Private Sub TextBox82_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox82.KeyUp
        If Not IsNothing(ReadText) Then
            If e.KeyCode = Keys.Escape Then
                TextBox82.Text = ReadText(33)
                TextBox82.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same validation and change marking, using index 33.
    ''' </summary>
    Private Sub TextBox82_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox82.Validating
        If Not TimeValidate(33) Then
            e.Cancel = True
        End If

        If Not IsNothing(ReadText) Then
            If TextBox82.Text <> ReadText(33) Then
                TextBox82.ForeColor = Color.Red
            Else
                TextBox82.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape restores from ReadText(35).
    ''' </summary>
    Private Sub TextBox84_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox84.KeyUp
        If Not IsNothing(ReadText) Then
            If e.KeyCode = Keys.Escape Then
                TextBox84.Text = ReadText(35)
                TextBox84.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same validation and change marking, using index 35.
    ''' </summary>
    Private Sub TextBox84_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox84.Validating
        If Not TimeValidate(35) Then
            e.Cancel = True
        End If

        If Not IsNothing(ReadText) Then
            If TextBox84.Text <> ReadText(35) Then
                TextBox84.ForeColor = Color.Red
            Else
                TextBox84.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape restores from ReadText(37).
    ''' </summary>
    Private Sub TextBox92_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox92.KeyUp
        If Not IsNothing(ReadText) Then
            If e.KeyCode = Keys.Escape Then
                TextBox92.Text = ReadText(37)
                TextBox92.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same validation and change marking, using index 37.
    ''' </summary>
    Private Sub TextBox92_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox92.Validating
        If Not TimeValidate(37) Then
            e.Cancel = True
        End If

        If Not IsNothing(ReadText) Then
            If TextBox92.Text <> ReadText(37) Then
                TextBox92.ForeColor = Color.Red
            Else
                TextBox92.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape restores from ReadText(39), the last of the odd slots.
    ''' </summary>
    Private Sub TextBox94_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox94.KeyUp
        If Not IsNothing(ReadText) Then
            If e.KeyCode = Keys.Escape Then
                TextBox94.Text = ReadText(39)
                TextBox94.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same validation and change marking, using index 39.
    ''' </summary>
    Private Sub TextBox94_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox94.Validating
        If Not TimeValidate(39) Then
            e.Cancel = True
        End If

        If Not IsNothing(ReadText) Then
            If TextBox94.Text <> ReadText(39) Then
                TextBox94.ForeColor = Color.Red
            Else
                TextBox94.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks a temperature entered in c0 against the unit shown in c1. The allowed range is 0 to
    ''' 390 when c1 reads "°F", and 0 to 199 for any other text. On failure it shows a message, puts
    ''' org back into c0 and returns False. Because org defaults to "", a caller that passes nothing
    ''' clears the box. An empty box always passes.
    ''' </summary>
    Private Function TempertureValidate_org(ByVal c0 As System.Windows.Forms.Control, ByVal c1 As System.Windows.Forms.Control, Optional ByVal org As String = "") As Boolean
        If c0.Text <> "" Then
            ' IsNumeric screens the text before CSng, so CSng never receives text it cannot
            ' convert. Any non-numeric text takes the Else branch with the combined message.
            If IsNumeric(c0.Text) Then
                If c1.Text = "°F" Then
                    If CSng(c0.Text) < 0 Or CSng(c0.Text) > 390 Then
                        MsgBox("For Hahrenheit, the value must between 0 to 390.(Esc to restore)",, "Digital Epoxy Cure System")
                        c0.Text = org
                        Return False
                    End If
                Else
                    If CSng(c0.Text) < 0 Or CSng(c0.Text) > 199 Then
                        MsgBox("For Celsius, the value must between 0 to 199.(Esc to restore)",, "Digital Epoxy Cure System")
                        c0.Text = org
                        Return False
                    End If
                End If
            Else
                MsgBox("The temperture setting, for Hahrenheit is between 0 to 390 and Celsius is between 0 to 199.(ESC to restore)",, "Digital Epoxy Cure System")
                c0.Text = org
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Index-based form of the temperature check. It finds the text box and its stored value by I,
    ''' and the unit combo by I / 4. Every group of four consecutive text indices shares one unit
    ''' combo.
    ''' </summary>
    Private Function TempertureValidate(ByVal I As Integer) As Boolean
        Dim c0, c1 As Control, Ic1 As Integer, org As String = ""
        Ic1 = Int(I / 4)
        c0 = myTextBox(I) : c1 = myComBo(Ic1)
        ' When ReadText has not been filled, org stays "", so a rejected entry empties the box
        ' instead of restoring an earlier value.
        If Not IsNothing(ReadText) Then org = ReadText(I)
        If c0.Text <> "" Then
            If IsNumeric(c0.Text) Then
                ' Only the exact text "°F" selects the Fahrenheit limit. Any other combo text,
                ' including an empty one, falls back to the 0 to 199 limit.
                If c1.Text = "°F" Then
                    If CSng(c0.Text) < 0 Or CSng(c0.Text) > 390 Then
                        MsgBox("For Hahrenheit, the value must between 0 to 390.(Esc to restore)",, "Digital Epoxy Cure System")
                        c0.Text = org
                        Return False
                    End If
                Else
                    If CSng(c0.Text) < 0 Or CSng(c0.Text) > 199 Then
                        MsgBox("For Celsius, the value must between 0 to 199.(Esc to restore)",, "Digital Epoxy Cure System")
                        c0.Text = org
                        Return False
                    End If
                End If
            Else
                MsgBox("The temperture setting, for Hahrenheit is between 0 to 390 and Celsius is between 0 to 199.(ESC to restore)",, "Digital Epoxy Cure System")
                c0.Text = org
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Control-based time check. An empty box passes. Numeric text outside 0 to 99 fails, and so
    ''' does non-numeric text; both failures replace the text with org and return False. Fractions
    ''' inside the range pass, so 5.5 is accepted but 99.5 is not.
    ''' </summary>
    Private Function TimeValidate_org(ByVal c0 As System.Windows.Forms.Control, Optional ByVal org As String = "") As Boolean
        If c0.Text <> "" Then
            If IsNumeric(c0.Text) Then
                If CSng(c0.Text) < 0 Or CSng(c0.Text) > 99 Then
                    MsgBox("The time setting must between 0 to 99(min).(Esc to restore)",, "Digital Epoxy Cure System")
                    c0.Text = org
                    Return False
                End If
            Else
                MsgBox("The time setting must between 0 to 99(min).(Esc to restore)",, "Digital Epoxy Cure System")
                c0.Text = org
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Index-based time check used by every Validating handler in this class. It takes the box from
    ''' myTextBox(I) and the restore value from ReadText(I), so both tables must share the same
    ''' index layout.
    ''' </summary>
    Private Function TimeValidate(ByVal I As Integer) As Boolean
        Dim c0 As Control, org As String = ""
        c0 = myTextBox(I)
        If Not IsNothing(ReadText) Then org = ReadText(I)
        If c0.Text <> "" Then
            If IsNumeric(c0.Text) Then
                ' Both bounds are inclusive: 0 and 99 pass, while -1 and 100 fail.
                If CSng(c0.Text) < 0 Or CSng(c0.Text) > 99 Then
                    MsgBox("The time setting must between 0 to 99(min).(Esc to restore)",, "Digital Epoxy Cure System")
                    c0.Text = org
                    Return False
                End If
            Else
                MsgBox("The time setting must between 0 to 99(min).(Esc to restore)",, "Digital Epoxy Cure System")
                c0.Text = org
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Discards both reading arrays and redraws. SetGraph receives the current TempUnit, so the
    ''' unit choice survives the clear.
    ''' </summary>
    Private Sub btnPicClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPicClear.Click
        DegreeC = Nothing : DegreeF = Nothing
        SetGraph(TempUnit)
        PictureBox1.Refresh()
        ToolStripStatusLabel1.Text = ""
    End Sub

    ''' <summary>
    ''' Saving is offered only when at least one of DegreeC or DegreeF holds data. Or evaluates both
    ''' IsNothing tests, which costs nothing here.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If Not IsNothing(DegreeC) Or Not IsNothing(DegreeF) Then
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If SaveFileDialog1.FileName <> "" Then
                    SaveFile(SaveFileDialog1.FileName, False)
                End If
            End If
        Else
            MsgBox("There is no data!",, "Digital Epoxy Cure System")
        End If
    End Sub

    ''' <summary>
    ''' Loads a text or CSV file of readings. The first line gives the unit, C or F, and each later
    ''' line holds one number. Any failure while reading clears both arrays and the graph, so a
    ''' partial load is never shown.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' A counts the readings taken so far. It starts at 1 because the first value is read
        ' before the loop.
        Dim MyUnit As Char, MyR0 As String, A As Integer = 1
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' And does not short-circuit, so all three tests run. The extension is lowercased, so
            ' ".TXT" and ".Csv" are accepted.
            If OpenFileDialog1.FileName <> "" And System.IO.File.Exists(OpenFileDialog1.FileName) And (LCase(System.IO.Path.GetExtension(OpenFileDialog1.FileName)) = ".txt" Or LCase(System.IO.Path.GetExtension(OpenFileDialog1.FileName)) = ".csv") Then
                ' The user is asked to confirm only when existing data would be overwritten.
                If Not IsNothing(DegreeC) Or Not IsNothing(DegreeF) Then
                    If MsgBox("This will replace all the data, continue?", MsgBoxStyle.YesNo, "Digital Epoxy Cure System") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                Dim sr As System.IO.StreamReader = Nothing
                Try
                    sr = New System.IO.StreamReader(OpenFileDialog1.FileName)

                    ' Peek returns -1 at end of file, which stops all reads. Converting the
                    ' trimmed line to Char keeps only its first character, so a line reading
                    ' "Celsius" still counts as C. An empty file leaves MyUnit at its default,
                    ' which is neither C nor F.
                    If sr.Peek > 0 Then MyUnit = CType(sr.ReadLine.Trim, Char)
                    If MyUnit = "C" Or MyUnit = "F" Then

                        ' Both arrays are cleared so that only the loaded unit ends up holding
                        ' data.
                        DegreeC = Nothing : DegreeF = Nothing
                        If MyUnit = "C" Then
                            If sr.Peek > 0 Then
                                ReDim DegreeC(0)
                                ' The first value goes through CType without an IsNumeric test. A
                                ' non-numeric line throws here and is handled by the Catch block.
                                DegreeC(0) = CType(sr.ReadLine.Trim, Single)
                            End If

                            ' The loop caps the total number of readings at XMaxRange. For
                            ' example, with XMaxRange = 3 the loop adds two values to the first
                            ' one, and any remaining lines are ignored.
                            While sr.Peek > 0 And A < XMaxRange
                                MyR0 = sr.ReadLine.Trim
                                ' A blank or non-numeric line anywhere in the body aborts the
                                ' whole load through the exception below.
                                If MyR0 <> "" And IsNumeric(MyR0) Then
                                    ' The array grows by one element per line and keeps its
                                    ' existing contents.
                                    ReDim Preserve DegreeC(UBound(DegreeC) + 1)
                                    DegreeC(UBound(DegreeC)) = CType(MyR0, Single)
                                Else
                                    Throw New System.Exception("File format incorrect!")
                                End If
                                A += 1
                            End While
                        ElseIf MyUnit = "F" Then
                            If sr.Peek > 0 Then
                                ReDim DegreeF(0)
                                ' The Fahrenheit path mirrors the Celsius one exactly, but fills
                                ' DegreeF.
                                DegreeF(0) = CType(sr.ReadLine.Trim, Single)
                            End If
                            While sr.Peek > 0 And A < XMaxRange
                                MyR0 = sr.ReadLine.Trim
                                If MyR0 <> "" And IsNumeric(MyR0) Then
                                    ReDim Preserve DegreeF(UBound(DegreeF) + 1)
                                    DegreeF(UBound(DegreeF)) = CType(MyR0, Single)
                                Else
                                    Throw New System.Exception("File format incorrect!")
                                End If
                                A += 1
                            End While
                        End If
                        ' TempUnit is switched to the file's unit before drawing, so the graph
                        ' uses the unit of the loaded data.
                        TempUnit = MyUnit
                        SetGraph(TempUnit)
                        PicBoxRefresh(PictureBox1)
                        ToolStripStatusLabel1.Text = "File (" & OpenFileDialog1.FileName & ") loaded."
                    Else
                        MsgBox("File format incorrect!", MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
                    End If
                    ' The reader is closed on the success path. The Catch block closes it on
                    ' failure, checking first that construction succeeded.
                    sr.Close()
                Catch ex As Exception
                    If Not IsNothing(sr) Then sr.Close()
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
                    ' Data is cleared after an error, so readings left over from an aborted load
                    ' are never drawn.
                    DegreeC = Nothing : DegreeF = Nothing
                    SetGraph(TempUnit)
                    PicBoxRefresh(PictureBox1)
                    ToolStripStatusLabel1.Text = ""
                End Try
            Else
                MsgBox("File format incorrect!", MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Redraws the graph from the current arrays and unit without changing any data, and clears the
    ''' status text.
    ''' </summary>
    Private Sub btnRedraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRedraw.Click
        SetGraph(TempUnit)
        PicBoxRefresh(PictureBox1)
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        My.Forms.AboutBox1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Chooses the save path. Cancelling the dialog empties txtSaveTo.
    ''' </summary>
    Private Sub btnSaveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTo.Click
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If SaveFileDialog1.FileName <> "" Then txtSaveTo.Text = SaveFileDialog1.FileName
        Else
            txtSaveTo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens only when the box becomes checked and no path is set. Unchecking never
    ''' prompts. Cancelling leaves the box checked with an empty path.
    ''' </summary>
    Private Sub chkSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSave.CheckedChanged
        If chkSave.Checked And txtSaveTo.Text = "" Then
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If SaveFileDialog1.FileName <> "" Then
                    txtSaveTo.Text = SaveFileDialog1.FileName
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rescanning is handled entirely by GetSerialPort. No other form state is touched here.
    ''' </summary>
    Private Sub btnRescan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRescan.Click
        GetSerialPort()
    End Sub

End Class
