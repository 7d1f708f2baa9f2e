' The controller on the port: its programs in the rows, a program sent, the oven's temperature polled.
Partial Public Class WindowTests

    <Fact>
    Public Sub ConnectListsTheControllersTenPrograms()
        ' Connect closes any open connection, picks the first port, clicks cmdSwitch, then waits
        ' until no box in myTextBox is blank and 300 ms more, so the rows are checked only after
        ' every program has been read.
        OnUi(Sub(f)
                 Connect(f)
                 Assert.Equal("Close", f.cmdSwitch.Text)
                 Assert.True(f.GroupBox1.Enabled)
                 ' Take(10) leaves out ComboBox10, which holds the port names and not a unit.
                 Assert.All(myComBo.Take(10), Sub(c) Assert.Contains(c.Text, {"°F", "°C"}))
                 ' Exactly three digits in every box means the values read are zero-padded, such
                 ' as "000".
                 Assert.All(myTextBox, Sub(t) Assert.Matches("^\d{3}$", t.Text))
                 ' No test sends program 5: it stays as a fresh controller holds it.
                 Assert.Equal("°F", f.ComboBox5.Text)
                 Assert.Equal({"000", "000", "000", "000"}, {f.TextBox51.Text, f.TextBox52.Text, f.TextBox53.Text, f.TextBox54.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub SendSavesTheProgramAndReadsItBack()
        OnUi(Sub(f)
                 Connect(f)
                 f.ComboBox9.SelectedIndex = 0
                 f.TextBox91.Text = "150" : f.TextBox92.Text = "10" : f.TextBox93.Text = "200" : f.TextBox94.Text = "20"
                 ' Dialogs clears Seen, clicks Send, then pumps events for 150 ms, so an empty
                 ' list means the send raised no message box.
                 Assert.Empty(Dialogs(Sub() f.btnSend9.PerformClick()))
                 ' Both conditions are needed: the status line confirms the save, and "010" in
                 ' place of the typed "10" shows that the row was refilled from the controller's
                 ' reply.
                 WaitFor(Function() f.ToolStripStatusLabel1.Text = "(P9=F,150,10,200,20) program saved!" AndAlso f.TextBox92.Text = "010")
                 Assert.Equal({"150", "010", "200", "020"}, {f.TextBox91.Text, f.TextBox92.Text, f.TextBox93.Text, f.TextBox94.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub PollingGraphsTheOvenInTheUnitOfProgramZero()
        OnUi(Sub(f)
                 Connect(f)
                 ' Index 1 is "°C" in the items {"°F", "°C"}.
                 f.ComboBox0.SelectedIndex = 1
                 f.TextBox01.Text = "60" : f.TextBox02.Text = "10" : f.TextBox03.Text = "80" : f.TextBox04.Text = "20"
                 f.btnSend0.PerformClick()
                 WaitFor(Function() f.ToolStripStatusLabel1.Text = "(P0=C,60,10,80,20) program saved!")
                 ' NextReading returns the last character of lbDegree, so the first reading after
                 ' the save is already shown in °C.
                 Assert.Equal("C", NextReading(f))
                 NextReading(f)
                 Assert.Equal("C"c, TempUnit)
                 ' Field reads the window's private field by reflection; only DegreeC holds the
                 ' run, and DegreeF stays Nothing.
                 Assert.Null(Field(f, "DegreeF"))
                 Dim run As Single() = Field(f, "DegreeC")
                 Assert.True(run.Length >= 2)
                 Assert.Contains(CSng(f.lbDegree.Text.Replace("°C", "")), run)
                 ' Heating toward 60 °C from room temperature.
                 Assert.True(run(run.Length - 1) > run(0))
                 ' A reply that comes over two receive events is read whole, on the window's thread.
                 Disconnect(f)
                 ' Clearing the graph empties the run, so the only reading afterwards is the one
                 ' that arrives here.
                 f.btnPicClear.PerformClick()
                 Arrive(f, "72.")
                 Arrive(f, "5F" & vbCrLf)
                 ' Both receive events have returned but no reading exists yet, because the reply
                 ' is handled only when the window's thread pumps events inside WaitFor.
                 Assert.Null(Readings(f))
                 WaitFor(Function() f.lbDegree.Text = "72.5°F")
                 Assert.Equal({72.5F}, Readings(f))
             End Sub)
    End Sub

End Class
