' The main window's other jobs, as an operator does them.
Partial Public Class WindowTests

    <Fact>
    Public Sub RescanFillsThePortListAgainWithoutDoubles()
        OnUi(Sub(f)
                 Disconnect(f)
                 ' COM1 is already listed, so this adds a second entry that the rescan must not
                 ' keep.
                 f.ComboBox10.Items.Add("COM1")
                 f.btnRescan.PerformClick()
                 Assert.Equal({"COM1"}, f.ComboBox10.Items.Cast(Of String))
                 ' After the rescan the first port in the list is selected.
                 Assert.Equal(0, f.ComboBox10.SelectedIndex)
             End Sub)
    End Sub

    <Fact>
    Public Sub CloseStopsPollingAndReturnsToTheDisconnectedState()
        OnUi(Sub(f)
                 Connect(f)
                 ' Waiting for one reading makes sure the timer has polled at least once before
                 ' the connection is closed.
                 NextReading(f)
                 f.cmdSwitch.PerformClick()
                 Assert.False(f.Timer1.Enabled)
                 Assert.False(f.SerialPort1.IsOpen)
                 ' "-----" is the placeholder the window shows while it is disconnected.
                 Assert.Equal("-----", f.lbDegree.Text)
                 Assert.True(f.ComboBox10.Enabled AndAlso f.btnRescan.Enabled)
                 Assert.False(f.GroupBox1.Enabled)
                 Assert.Equal("Connect", f.cmdSwitch.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ConnectNeedsAPortThatOpens()
        OnUi(Sub(f)
                 Disconnect(f)
                 f.ComboBox10.Items.Clear()
                 ' With an empty port list, Connect shows no message and leaves the window
                 ' disconnected.
                 Assert.Empty(Dialogs(Sub() f.cmdSwitch.PerformClick()))
                 Assert.Equal("Connect", f.cmdSwitch.Text)
                 ' COM7 is not among the ports the rescan lists, so opening it fails.
                 f.ComboBox10.Items.Add("COM7")
                 f.ComboBox10.SelectedIndex = 0
                 ' Exactly one dialog is shown, and it names the port that could not be opened.
                 Assert.Contains("COM7", Dialogs(Sub() f.cmdSwitch.PerformClick()).Single)
                 Assert.Equal("Connect", f.cmdSwitch.Text)
                 Assert.False(f.GroupBox1.Enabled)
                 ' Rescanning puts COM1 back in the list, because the later tests share this
                 ' window and Connect picks index 0.
                 f.btnRescan.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheWindowClosesThePort()
        OnUi(Sub(f)
                 Connect(f)
                 ' Raise calls the protected OnFormClosing by reflection; the cancel flag is
                 ' passed as True, so the window shared by every later test stays open while the
                 ' port is closed.
                 Raise(f, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, True))
                 Assert.False(f.SerialPort1.IsOpen)
                 ' The button still reads "Close", so clicking it returns the window to the
                 ' disconnected state. Stopping the timer first keeps it from polling the closed
                 ' port, which the lost-port test shows ends in a dialog.
                 f.Timer1.Enabled = False
                 f.cmdSwitch.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub ReadAllClearsTheBoxesThenFillsThemFromTheController()
        OnUi(Sub(f)
                 Connect(f)
                 ' A changed value shown in red marks the box as edited, so the read can be seen
                 ' to reset both its text and its colour.
                 f.TextBox53.Text = "123"
                 f.TextBox53.ForeColor = Color.Red
                 f.btnReadAll.PerformClick()
                 ' The boxes are emptied at once, before any reply arrives; the values come back
                 ' only while WaitFor pumps events.
                 Assert.All(myTextBox, Sub(t) Assert.Equal("", t.Text))
                 WaitFor(Function() myTextBox.All(Function(t) t.Text <> ""))
                 ' Program 5 is never sent, so the controller still reports "000" for it, and the
                 ' colour returns to the default.
                 Assert.Equal("000", f.TextBox53.Text)
                 Assert.Equal(Control.DefaultForeColor, f.TextBox53.ForeColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheUnitConvertsARowsTemperaturesAndMarksWhatDiffers()
        OnUi(Sub(f)
                 Connect(f)
                 ' Rows 2 and 5 have handlers in different parts of the form.
                 For Each n As Integer In {2, 5}
                     ' myTextBox holds four boxes per row in the order TextBoxn1..n4, so row n's
                     ' temperatures are at 4n and 4n+2; for row 2 these are indexes 8 and 10.
                     Dim unit As ComboBox = myComBo(n), first As TextBox = myTextBox(4 * n), second As TextBox = myTextBox(4 * n + 2)
                     first.Text = "100"
                     unit.SelectedIndex = 1
                     ' From °F to °C with rounding: (100−32)×5/9 = 37.8 gives "38", and the "000"
                     ' that was read, (0−32)×5/9 = −17.8, gives "-18".
                     Assert.Equal({"38", "-18"}, {first.Text, second.Text})
                     ' Red marks a value, or a unit, that differs from what the controller
                     ' reported.
                     Assert.Equal(Color.Red, first.ForeColor)
                     Assert.Equal(Color.Red, unit.ForeColor)
                     unit.SelectedIndex = 0
                     ' Back to °F: 38×9/5+32 = 100.4 gives "100", and −18×9/5+32 = −0.4 gives "0".
                     Assert.Equal({"100", "0"}, {first.Text, second.Text})
                     ' The unit now matches the one read, so the combo returns to the default
                     ' colour.
                     Assert.Equal(Control.DefaultForeColor, unit.ForeColor)
                     ' "0" is not the "000" read from the controller.
                     Assert.Equal(Color.Red, second.ForeColor)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub FieldChecksRefuseBadValuesAndEscapeRestoresTheValueRead()
        OnUi(Sub(f)
                 Connect(f)
                 ' The helper sets the text, requires ValidateChildren to fail, and returns the
                 ' single dialog it raised; .Single fails if any other box is refused as well.
                 Dim refused = Function(box As TextBox, text As String) As String
                                   box.Text = text
                                   Dim shown As List(Of String) = Dialogs(Sub() Assert.False(f.ValidateChildren()))
                                   Return shown.Single
                               End Function
                 ' 391 is one past the °F limit of 390.
                 Assert.Equal("For Hahrenheit, the value must between 0 to 390.(Esc to restore)", refused(f.TextBox51, "391"))
                 ' A refused box gets back the value read from the controller.
                 Assert.Equal("000", f.TextBox51.Text)
                 ' Text that is not a number gets a different message, which is checked only by
                 ' its start.
                 Assert.StartsWith("The temperture setting, for Hahrenheit is between 0 to 390", refused(f.TextBox51, "hot"))
                 Assert.Equal("The time setting must between 0 to 99(min).(Esc to restore)", refused(f.TextBox52, "100"))
                 ' For the time box, a non-number gets the same message as a value over 99.
                 Assert.Equal("The time setting must between 0 to 99(min).(Esc to restore)", refused(f.TextBox52, "soon"))
                 Assert.Equal("000", f.TextBox52.Text)
                 f.ComboBox5.SelectedIndex = 1
                 ' TextBox53 is given a value inside the °C range, so that only TextBox51 is
                 ' refused and the dialog list keeps a single entry.
                 f.TextBox53.Text = "150"
                 ' Under °C the limit drops to 199, so 200 is refused.
                 Assert.Equal("For Celsius, the value must between 0 to 199.(Esc to restore)", refused(f.TextBox51, "200"))
                 f.ComboBox5.SelectedIndex = 0
                 ' A good value stays, in red; Escape brings back the value read.
                 f.TextBox51.Text = "45" : f.TextBox53.Text = "000"
                 Assert.Empty(Dialogs(Sub() Assert.True(f.ValidateChildren())))
                 Assert.Equal(Color.Red, f.TextBox51.ForeColor)
                 ' Raise calls the protected OnKeyUp, as though Escape were pressed in the box.
                 Raise(f.TextBox51, "OnKeyUp", New KeyEventArgs(Keys.Escape))
                 Assert.Equal("000", f.TextBox51.Text)
                 Assert.Equal(Control.DefaultForeColor, f.TextBox51.ForeColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub SendRefusesABlankOrBadBoxAndSendsNothing()
        OnUi(Sub(f)
                 Connect(f)
                 ' The status line is emptied so that the check at the end shows nothing was
                 ' saved.
                 f.ToolStripStatusLabel1.Text = ""
                 f.TextBox62.Text = ""
                 ' A blank box gives two dialogs in order: the complaint, then the refusal to
                 ' send.
                 Assert.Equal({"Empty data!", "Parameters incorrect!"}, Dialogs(Sub() f.btnSend6.PerformClick()))
                 f.TextBox12.Text = "100"
                 ' A time of 100 is over the 99-minute limit, so the field check's own message
                 ' comes before the refusal.
                 Assert.Equal({"The time setting must between 0 to 99(min).(Esc to restore)", "Parameters incorrect!"}, Dialogs(Sub() f.btnSend1.PerformClick()))
                 Assert.True(f.Timer1.Enabled)
                 ' After half a second with polling still on, the status is still empty, so no
                 ' "program saved" reply ever came.
                 Wait(500)
                 Assert.Equal("", f.ToolStripStatusLabel1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheRowsAndForgetsTheValuesRead()
        OnUi(Sub(f)
                 Connect(f)
                 ' Row 3 is switched to °C so that Clear can be seen resetting it to °F.
                 f.ComboBox3.SelectedIndex = 1
                 f.btnClear.PerformClick()
                 Assert.All(myTextBox, Sub(t) Assert.Equal("", t.Text))
                 Assert.All(myComBo.Take(10), Sub(c) Assert.Equal("°F", c.Text))
                 f.TextBox12.Text = "5"
                 ' After Clear there is no value read left to restore, so Escape keeps the typed
                 ' "5".
                 Raise(f.TextBox12, "OnKeyUp", New KeyEventArgs(Keys.Escape))
                 Assert.Equal("5", f.TextBox12.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub AMenuClickWhileConnectedChecksEveryBox()
        OnUi(Sub(f)
                 Connect(f)
                 f.TextBox33.Text = "500"
                 ' 500 is over the 390 °F limit, so a click on the menu refuses it, and focus is
                 ' moved to that box.
                 Assert.Equal({"For Hahrenheit, the value must between 0 to 390.(Esc to restore)"}, Dialogs(Sub() ClickMenu(f)))
                 Assert.Same(f.TextBox33, f.ActiveControl)
                 f.TextBox74.Text = ""
                 ' A blank box gets its own message, and focus moves to it.
                 Assert.Equal("The data is blank!", Dialogs(Sub() ClickMenu(f)).Single)
                 Assert.Same(f.TextBox74, f.ActiveControl)
             End Sub)
    End Sub

    Private Sub ClickMenu(ByVal f As frmMain)
        ' The click is raised on the MenuStrip itself through its protected OnItemClicked, with
        ' the File item as the item clicked.
        Raise(f.MenuStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(f.FileToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub ClearGraphDropsTheReadingsAndRedrawKeepsThem()
        OnUi(Sub(f)
                 Connect(f)
                 NextReading(f)
                 NextReading(f)
                 Disconnect(f)
                 ' Disconnecting first keeps new readings from arriving while the run is compared.
                 Dim run As Single() = Readings(f)
                 f.ToolStripStatusLabel1.Text = "x"
                 f.btnRedraw.PerformClick()
                 Assert.Equal(run, Readings(f))
                 ' Red pixels show that the readings are drawn again.
                 Assert.True(Pixels(f, Color.Red) > 0)
                 Assert.Equal("", f.ToolStripStatusLabel1.Text)
                 f.ToolStripStatusLabel1.Text = "x"
                 f.btnPicClear.PerformClick()
                 ' Clearing the graph drops the run, so Readings returns Nothing and no red is
                 ' left.
                 Assert.Null(Readings(f))
                 Assert.Equal(0, Pixels(f, Color.Red))
                 Assert.Equal("", f.ToolStripStatusLabel1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheUnitThenOneReadingALine()
        OnUi(Sub(f)
                 Connect(f)
                 Dim unit As String = NextReading(f)
                 NextReading(f)
                 Disconnect(f)
                 Dim run As Single() = Readings(f)
                 Dim log As String = TempFile("log.txt")
                 ' Ui's timer types each queued name into the next file dialog and confirms it.
                 FileNames.Enqueue(log)
                 Assert.Equal({"File (" & log & ") saved."}, Dialogs(Sub() f.SaveToolStripMenuItem.PerformClick()))
                 ' The file holds the unit letter on its first line, then one reading per line,
                 ' each as CStr writes it.
                 Assert.Equal({unit}.Concat(run.Select(Function(r) CStr(r))), File.ReadAllLines(log))
                 ' An existing file is replaced only when the operator says so.
                 File.WriteAllText(log, "old")
                 FileNames.Enqueue(log)
                 ' "No" presses the No button of the replace question, so the old file must stay
                 ' untouched.
                 Answers.Enqueue("No")
                 Assert.Equal({"The file exist, do you want to replace it?"}, Dialogs(Sub() f.SaveToolStripMenuItem.PerformClick()))
                 Assert.Equal("old", File.ReadAllText(log))
                 f.btnPicClear.PerformClick()
                 ' With the run cleared, saving shows only the no-data message.
                 Assert.Equal({"There is no data!"}, Dialogs(Sub() f.SaveToolStripMenuItem.PerformClick()))
             End Sub)
    End Sub

    <Fact>
    Public Sub OpenLoadsALogAndRefusesABadOne()
        OnUi(Sub(f)
                 Disconnect(f)
                 f.btnPicClear.PerformClick()
                 ' TempFile deletes the folder's files that start with "run", then writes the
                 ' lines joined by CRLF.
                 Dim log As String = TempFile("run.csv", {"C", "20", "21.5", "22"})
                 FileNames.Enqueue(log)
                 ' Disconnected and with the graph cleared, opening asks nothing and raises no
                 ' dialog.
                 Assert.Empty(Dialogs(Sub() f.OpenToolStripMenuItem.PerformClick()))
                 ' The first line, "C", decides which field receives the readings and sets
                 ' TempUnit.
                 Assert.Equal(New Single() {20, 21.5, 22}, Field(f, "DegreeC"))
                 Assert.Null(Field(f, "DegreeF"))
                 Assert.Equal("C"c, TempUnit)
                 Assert.Equal("File (" & log & ") loaded.", f.ToolStripStatusLabel1.Text)
                 ' A bad line, after the operator agrees to replace the readings.
                 FileNames.Enqueue(TempFile("bad.txt", {"F", "70", "warm"}))
                 ' Readings are now loaded, so opening asks before it replaces them; "Yes" lets it
                 ' go on.
                 Answers.Enqueue("Yes")
                 Assert.Equal({"This will replace all the data, continue?", "File format incorrect!"}, Dialogs(Sub() f.OpenToolStripMenuItem.PerformClick()))
                 ' "warm" makes the whole file fail, and the readings already dropped are not
                 ' brought back.
                 Assert.Null(Readings(f))
                 FileNames.Enqueue(TempFile("run.log", {"F", "70", "71"}))
                 ' With no readings left there is no replace question; lines of the same form as
                 ' the loaded .csv log are refused under a .log name.
                 Assert.Equal({"File format incorrect!"}, Dialogs(Sub() f.OpenToolStripMenuItem.PerformClick()))
                 Assert.Null(Readings(f))
             End Sub)
    End Sub

    <Fact>
    Public Sub AFullRunIsAutoSavedUnderAFreeNameAndANewRunStarts()
        OnUi(Sub(f)
                 ' The name is chosen when auto-save is ticked, or with btnSaveTo.
                 Dim target As String = TempFile("auto.txt", {"F", "1"})
                 f.chkSave.Checked = False
                 f.txtSaveTo.Text = ""
                 FileNames.Enqueue(target)
                 ' Unticking first makes ticking a real change, and the file dialog it opens takes
                 ' the queued name.
                 f.chkSave.Checked = True
                 Assert.Equal(target, f.txtSaveTo.Text)
                 ' With no name queued, the file dialog is cancelled and the box is emptied.
                 f.btnSaveTo.PerformClick()
                 Assert.Equal("", f.txtSaveTo.Text)
                 FileNames.Enqueue(target)
                 f.btnSaveTo.PerformClick()
                 Assert.Equal(target, f.txtSaveTo.Text)

                 Connect(f)
                 Dim unit As String = NextReading(f)
                 ' 3600 readings of 100 after the unit letter; loading them over the live run
                 ' fills it.
                 FileNames.Enqueue(TempFile("full.txt", {unit}.Concat(Enumerable.Repeat("100", 3600)).ToArray))
                 Answers.Enqueue("Yes")
                 f.OpenToolStripMenuItem.PerformClick()
                 ' auto.txt is taken, so the full run is written under auto_0.txt.
                 Dim saved As String = Path.Combine(Path.GetDirectoryName(target), "auto_0.txt")
                 ' Fewer than 3600 readings after the save means a new run has begun.
                 WaitFor(Function() File.Exists(saved) AndAlso Readings(f).Length < 3600)
                 Disconnect(f)
                 f.chkSave.Checked = False
                 Dim lines As String() = File.ReadAllLines(saved)
                 ' 3601 lines: the unit letter, then 3600 readings.
                 Assert.Equal(3601, lines.Length)
                 Assert.Equal(unit, lines(0))
                 ' The existing target is left as it was written.
                 Assert.Equal("F" & vbCrLf & "1", File.ReadAllText(target))
                 ' A name with a character that is illegal in paths is refused, not thrown on.
                 Assert.False(FileNameIsOK(Path.GetDirectoryName(target) & "/auto" & vbNullChar & ".txt"))
             End Sub)
    End Sub

    <Fact>
    Public Sub TheSixtyFirstReadingWidensTheGraphToFiveMinutes()
        OnUi(Sub(f)
                 Connect(f)
                 Dim unit As String = NextReading(f)
                 ' 60 readings fill the one-minute graph, which starts at XRange 60.
                 FileNames.Enqueue(TempFile("minute.txt", {unit}.Concat(Enumerable.Repeat("100", 60)).ToArray))
                 Answers.Enqueue("Yes")
                 f.OpenToolStripMenuItem.PerformClick()
                 Assert.Equal(60, XRange)
                 ' The next polled reading is the 61st, and it switches the graph to 300 seconds
                 ' with a step of 10.
                 WaitFor(Function() XRange = 300)
                 Assert.Equal(10, XStep)
                 Assert.True(Readings(f).Length > 60)
                 Disconnect(f)
             End Sub)
    End Sub

    <Fact>
    Public Sub LosingThePortWhilePollingDisconnectsTheWindow()
        OnUi(Sub(f)
                 Connect(f)
                 ' The port is closed without the window's knowledge, so the next poll fails.
                 f.SerialPort1.Close()
                 ' The failure shows one dialog and disconnects the window.
                 Assert.Single(Dialogs(Sub() WaitFor(Function() f.cmdSwitch.Text = "Connect")))
                 Assert.False(f.Timer1.Enabled)
                 Assert.Equal("-----", f.lbDegree.Text)
                 Assert.True(f.ComboBox10.Enabled)
                 Assert.False(f.GroupBox1.Enabled)
                 ' On disconnecting, the port list is rescanned.
                 Assert.Equal({"COM1"}, f.ComboBox10.Items.Cast(Of String))
             End Sub)
    End Sub

End Class
