' The start, the main window and the About box.
<TestCaseOrderer("prj200320.Tests.WrittenOrder", "prj200320.Tests")>
Partial Public Class WindowTests

    ''' <summary>
    ''' WrittenOrder orders tests by metadata token, so this test runs first and sees the window as
    ''' the program left it on start.
    ''' </summary>
    <Fact>
    Public Sub TheProgramStartsOnItsWindow()
        OnUi(Sub(f)
                 Assert.True(f.Visible)
                 Assert.Equal("Digital Epoxy Cure System", f.Text)
                 ' Every row control in Module1's arrays belongs to the window that is shown.
                 Assert.All(myTextBox.Cast(Of Control).Concat(myComBo).Concat(myButton), Sub(c) Assert.Same(f, c.FindForm()))
                 Assert.Equal({"COM1"}, f.ComboBox10.Items.Cast(Of String))
                 Assert.Equal("COM1", f.ComboBox10.Text)
                 ' The unit starts as 'F', and the graph spans 60 seconds.
                 Assert.Equal("F"c, TempUnit)
                 Assert.Equal(60, XRange)
                 Assert.Equal("Connect", f.cmdSwitch.Text)
                 Assert.False(f.GroupBox1.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheEmptyGraphPaintsBeforeAnyConnection()
        OnUi(Sub(f)
                 Disconnect(f)
                 ' Clearing the graph ensures that no reading from an earlier test is drawn.
                 f.btnPicClear.PerformClick()
                 ' The axes, the dashed grid and the labels, and no reading.
                 Assert.True(Pixels(f, Color.White) > 500)
                 Assert.True(Pixels(f, Color.Gray) > 500)
                 Assert.Equal(0, Pixels(f, Color.Red))
             End Sub)
    End Sub

    <Fact>
    Public Sub EachOfTheTenRowsHoldsAUnitFourBoxesAndSend()
        OnUi(Sub(f)
                 For n As Integer = 0 To 9
                     Assert.Equal({"°F", "°C"}, myComBo(n).Items.Cast(Of String))
                     Assert.Equal(ComboBoxStyle.DropDownList, myComBo(n).DropDownStyle)
                     Assert.Same(f.GroupBox1, myComBo(n).Parent)
                     ' Row n's first box sits at index 4n, named TextBox{n}1.
                     Assert.Equal("TextBox" & n & "1", myTextBox(4 * n).Name)
                     Assert.All(myTextBox.Skip(4 * n).Take(4), Sub(t) Assert.Same(f.GroupBox1, t.Parent))
                     Assert.Equal("Send", myButton(n).Text)
                     Assert.Same(f.GroupBox1, myButton(n).Parent)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductAndVersion()
        OnUi(Sub(f)
                 Dim shown As List(Of String) = Dialogs(Sub() f.AboutToolStripMenuItem.PerformClick())
                 ' Ui's timer records the About box as title, product and version joined by "|",
                 ' then presses OK.
                 Assert.Equal({"About Digital Epoxy Cure System|Digital Epoxy Cure System|Version 1.0.0.0"}, shown)
                 ' After OK, no About box is left visible.
                 Assert.False(Application.OpenForms.OfType(Of AboutBox1).Any(Function(a) a.Visible))
             End Sub)
    End Sub

End Class
