' Stand-in for the serial port and for the epoxy cure oven controller on its other end. It is
' compiled only where the OS is not Windows (see src/prj200320.vbproj); on Windows the real port
' serves. Mono's own SerialPort can't serve the program: setting ReceivedBytesThreshold throws,
' opening a pseudo-terminal fails and DataReceived is never raised, and no controller can be
' attached here. It holds only the members that frmMain calls, and one simulated port, COM1.
Namespace Global.System.IO.Ports

    Public Class SerialPort
        Inherits Global.System.ComponentModel.Component

        Public Event DataReceived As SerialDataReceivedEventHandler

        ' The controller: the oven starts at room temperature and each reading moves it this
        ' many °F toward program 0's first set temperature.
        Private Const RoomF As Single = 77
        Private Const StepF As Single = 5

        Private ReadOnly Received As New Global.System.Text.StringBuilder
        Private ReadOnly Units() As Char = "FFFFFFFFFF".ToCharArray
        Private ReadOnly Values(9, 3) As Integer
        Private OvenF As Single = RoomF
        Private PortOpen As Boolean

        Public Sub New(ByVal container As Global.System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property PortName As String = "COM1"
        Public Property ReceivedBytesThreshold As Integer = 1

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return PortOpen
            End Get
        End Property

        Public Shared Function GetPortNames() As String()
            Return New String() {"COM1"}
        End Function

        Public Sub Open()
            If Array.IndexOf(GetPortNames(), PortName) < 0 Then
                Throw New IOException("The port '" & PortName & "' does not exist.")
            End If
            PortOpen = True
        End Sub

        Public Sub Close()
            PortOpen = False
            SyncLock Received
                Received.Clear()
            End SyncLock
        End Sub

        Public Function ReadExisting() As String
            SyncLock Received
                ReadExisting = Received.ToString
                Received.Clear()
            End SyncLock
        End Function

        Public Sub WriteLine(ByVal text As String)
            If Not PortOpen Then Throw New InvalidOperationException("The port is closed.")
            Dim reply As String = Answer(text)
            Dim ready As Boolean
            SyncLock Received
                Received.Append(reply)
                ready = reply <> "" And Received.Length >= ReceivedBytesThreshold
            End SyncLock
            ' As on the real port, DataReceived comes on a thread of its own.
            If ready Then
                Dim args As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, New Object() {SerialData.Chars}, Nothing)
                Threading.ThreadPool.QueueUserWorkItem(Sub() RaiseEvent DataReceived(Me, args))
            End If
        End Sub

        ' The controller's answer to one command line; every answer line ends in CR LF.
        Private Function Answer(ByVal command As String) As String
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            command = command.Trim
            If command = "tt" Then
                Dim targetF As Single = Values(0, 0)
                If Units(0) = "C"c Then targetF = targetF * 1.8F + 32
                targetF = Math.Max(targetF, RoomF)
                OvenF += Math.Max(-StepF, Math.Min(StepF, targetF - OvenF))
                Dim shown As Single = OvenF
                If Units(0) = "C"c Then shown = (OvenF - 32) * 5 / 9
                Return shown.ToString("0.0", inv) & Units(0) & vbCrLf
            ElseIf command = "tp" Then
                Dim programs As New Text.StringBuilder
                For n As Integer = 0 To 9
                    programs.Append("P" & n & ":" & Units(n))
                    For k As Integer = 0 To 3
                        programs.Append("," & Values(n, k).ToString("000", inv))
                    Next
                    programs.Append(vbCrLf)
                Next
                Return programs.ToString
            ElseIf command Like "P#=[FC],*" Then
                ' "Pn=U,a,b,c,d" stores program n.
                Dim parts() As String = command.Substring(3).Split(","c)
                Dim numbers(3) As Single
                If parts.Length <> 5 Then Return ""
                For k As Integer = 0 To 3
                    If Not Single.TryParse(parts(k + 1), Globalization.NumberStyles.Float, inv, numbers(k)) Then Return ""
                Next
                Dim p As Integer = AscW(command(1)) - AscW("0"c)
                Units(p) = command(3)
                For k As Integer = 0 To 3
                    Values(p, k) = CInt(numbers(k))
                Next
                Return "A" & vbCrLf
            End If
            Return ""
        End Function

    End Class

End Namespace
