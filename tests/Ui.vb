' The window runs on one UI thread for the whole run: the program's default frmMain, as Module1's
' arrays hold it. Each test's body runs there; a timer on that thread answers the modal dialogs.
Module Ui
    Private ReadOnly Jobs As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartUi()
    Private ReadOnly Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
    Private Main As frmMain

    ' What the dialogs showed, and how to answer the next ones.
    Public ReadOnly Seen As New List(Of String)
    Public ReadOnly Answers As New Queue(Of String)
    Public ReadOnly FileNames As New Queue(Of String)

    Private Function StartUi() As Thread
        Dim t As New Thread(AddressOf Pump) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Private Sub Pump()
        Main = CType(myButton(0).FindForm(), frmMain)
        Dim answering As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler answering.Tick, AddressOf AnswerDialogs
        answering.Start()
        Main.Show()
        Dim job As Action = Nothing
        Do
            If Jobs.TryTake(job, 10) Then job() Else Application.DoEvents()
        Loop
    End Sub

    Private ReadOnly Answered As New HashSet(Of Form)

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList
            If box Is Main OrElse Not box.Visible OrElse Not Answered.Add(box) Then Continue For
            Dim text As FieldInfo = box.GetType.GetField("msgbox_text", Hidden)
            If text IsNot Nothing Then
                Seen.Add(CStr(text.GetValue(box)))
                Dim answer As String = If(Answers.Count > 0, Answers.Dequeue, "OK")
                Dim buttons = box.Controls.OfType(Of Button)
                Dim press As Button = If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer), buttons.First)
                Later(box, AddressOf press.PerformClick)
            ElseIf TypeOf box Is AboutBox1 Then
                Dim about As AboutBox1 = CType(box, AboutBox1)
                Seen.Add(about.Text & "|" & about.LabelProductName.Text & "|" & about.LabelVersion.Text)
                Later(box, AddressOf about.OKButton.PerformClick)
            Else
                For Each dialog As FileDialog In {Main.OpenFileDialog1, Main.SaveFileDialog1}
                    If GetType(FileDialog).GetField("form", Hidden).GetValue(dialog) IsNot box Then Continue For
                    If FileNames.Count = 0 Then
                        Later(box, AddressOf Button(dialog, "cancelButton").PerformClick)
                    Else
                        CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(dialog), ComboBox).Text = FileNames.Dequeue
                        Later(box, AddressOf Button(dialog, "openSaveButton").PerformClick)
                    End If
                Next
            End If
        Next
    End Sub

    ' Clicks after the timer's tick has returned, so a dialog that the click opens is answered too;
    ' a file dialog's form comes back for the next dialog.
    Private Sub Later(ByVal box As Form, ByVal click As Action)
        Main.BeginInvoke(Sub()
                             click()
                             Answered.Remove(box)
                         End Sub)
    End Sub

    Private Function Button(ByVal dialog As FileDialog, ByVal name As String) As Button
        Return CType(GetType(FileDialog).GetField(name, Hidden).GetValue(dialog), Button)
    End Function

    ' Runs a test's body on the UI thread, with no dialog answers left over, and passes its failure on.
    Public Sub OnUi(ByVal body As Action(Of frmMain))
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            Jobs.Add(Sub()
                         Seen.Clear() : Answers.Clear() : FileNames.Clear()
                         Try
                             body(Main)
                         Catch ex As Exception
                             failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                         End Try
                         done.Set()
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(1)) Then
                Throw New TimeoutException("Still open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(o) o.Text)) & "; seen: " & String.Join(", ", Seen))
            End If
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ' Runs action and returns the texts of the dialogs it showed.
    Public Function Dialogs(ByVal action As Action) As List(Of String)
        Seen.Clear()
        action()
        Wait(150)
        Return Seen.ToList
    End Function

    ' Pumps the window's events until the condition holds.
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10)
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > limit
            Wait(10)
        Loop
        Assert.True(condition(), "timed out")
    End Sub

    Public Sub Wait(ByVal milliseconds As Integer)
        Dim limit As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop Until Now > limit
    End Sub

    ' The readings of the run, in the unit that holds them, or Nothing.
    Public Function Readings(ByVal f As frmMain) As Single()
        Return If(Field(f, "DegreeF"), Field(f, "DegreeC"))
    End Function

    Public Function Field(ByVal f As frmMain, ByVal name As String) As Object
        Return GetType(frmMain).GetField(name, Hidden).GetValue(f)
    End Function

    ' Raises a key or closing event as the window raises it.
    Public Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        c.GetType.GetMethod(method, Hidden).Invoke(c, {e})
    End Sub

    ' Paints the graph into a picture and counts its pixels of one colour.
    Public Function Pixels(ByVal f As frmMain, ByVal colour As Color) As Integer
        Dim shot As New Bitmap(f.PictureBox1.Width, f.PictureBox1.Height)
        f.PictureBox1.DrawToBitmap(shot, New Rectangle(Point.Empty, shot.Size))
        For x As Integer = 0 To shot.Width - 1
            For y As Integer = 0 To shot.Height - 1
                If shot.GetPixel(x, y).ToArgb = colour.ToArgb Then Pixels += 1
            Next
        Next
    End Function

    ' Picks the port, connects and waits until the controller's programs fill the rows.
    Public Sub Connect(ByVal f As frmMain)
        Disconnect(f)
        f.ComboBox10.SelectedIndex = 0
        f.cmdSwitch.PerformClick()
        WaitFor(Function() myTextBox.All(Function(t) t.Text <> ""))
        Wait(300)
    End Sub

    ' Waits for the next reading of the oven and returns its unit letter.
    Public Function NextReading(ByVal f As frmMain) As String
        Dim count As Integer = If(Readings(f)?.Length, 0)
        WaitFor(Function() If(Readings(f)?.Length, 0) > count)
        Return Right(f.lbDegree.Text, 1)
    End Function

    ' Puts text in the port's receive buffer and raises the receive event on a thread of its own, as
    ' the port does; the handler must return without waiting for the window's thread.
    Public Sub Arrive(ByVal f As frmMain, ByVal text As String)
        Dim buffer As Text.StringBuilder = f.SerialPort1.GetType.GetField("Received", Hidden).GetValue(f.SerialPort1)
        SyncLock buffer
            buffer.Append(text)
        End SyncLock
        Dim port As New Thread(Sub() GetType(frmMain).GetMethod("SerialPort1_DataReceived", Hidden).Invoke(f, {f.SerialPort1, Nothing}))
        port.Start()
        Assert.True(port.Join(2000), "the receive event waits for the window")
    End Sub

    Public Sub Disconnect(ByVal f As frmMain)
        If f.cmdSwitch.Text = "Close" Then f.cmdSwitch.PerformClick()
    End Sub

    Public Function TempFile(ByVal name As String, Optional ByVal lines() As String = Nothing) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "prj200320-tests")
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, name)
        For Each old As String In Directory.GetFiles(folder, Path.GetFileNameWithoutExtension(name) & "*")
            IO.File.Delete(old)
        Next
        If lines IsNot Nothing Then IO.File.WriteAllText(file, String.Join(vbCrLf, lines))
        Return file
    End Function
End Module

' Runs a class's tests in the order they are written: they share the one window, and the start
' test must see it as the program left it on start.
Public Class WrittenOrder
    Implements ITestCaseOrderer

    Public Function OrderTestCases(Of TTestCase As ITestCase)(ByVal testCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements ITestCaseOrderer.OrderTestCases
        Return testCases.OrderBy(Function(t) t.TestMethod.Method.ToRuntimeMethod().MetadataToken)
    End Function
End Class
