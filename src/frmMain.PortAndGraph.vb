' Polls a temperature device over a serial port, keeps the readings in a per-unit array, plots
' them live in PictureBox1, and saves them to a text file. Connecting starts Timer1, and each tick
' sends "tt"; SerialPort1_DataReceived buffers text until a CRLF arrives, then hands the reply to
' Parameter on the window's thread. Parameter sorts replies into three kinds: an "A"
' acknowledgement, a "P0:" parameter listing that fills the combo and text boxes, or a number with
' a unit letter that ProcessTemp appends and draws as one new segment. SetGraph must run before
' ProcessTemp draws, because it creates the flipped GraphObj_pic01 surface; PictureBox1_Paint
' redraws axes, grid and the whole curve from the arrays. A change of unit clears both arrays, so
' readings of one unit are kept at a time.
Option Explicit On

Imports System.IO
Imports System.IO.Ports

Partial Public Class frmMain

    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' When this holds "=", an "A" reply is reported as a saved program.
    ''' </summary>
    Dim strCommand As String
    ''' <summary>
    ''' Values last read from the device: ReadText in the same 0..39 order as myTextBox, ReadCombo
    ''' one unit letter per row. The Escape and Validating handlers compare against them and do
    ''' nothing while they are Nothing.
    ''' </summary>
    Dim ReadText() As String, ReadCombo() As String
    ''' <summary>
    ''' One reading per element; the index is the sample number and serves as the graph's X value.
    ''' </summary>
    Dim DegreeF() As Single, DegreeC() As Single

    ''' <summary>
    ''' Passed to SetGraphParameters, and SetGraph then reads its MinX/MaxX/MinY/MaxY as the axis
    ''' limits.
    ''' </summary>
    Dim Graph As GraphObject
    Dim drawFont As New System.Drawing.Font("Arial", 8)
    Dim drawBrush As New System.Drawing.SolidBrush(Color.White)
    Dim whitePen As New Pen(Color.White), grayPen0 As New Pen(Color.Gray)
    Dim redPen As New Pen(Color.Red)

    ''' <summary>
    ''' Plot area inside the margins, set by SetGraph.
    ''' </summary>
    Dim PictureWidth As Single
    Dim PictureHeight As Single

    ''' <summary>
    ''' Segment endpoints shared as scratch by PictureBox1_Paint and ProcessTemp.
    ''' </summary>
    Dim Px0 As Single, Px1 As Single, Py0 As Single, Py1 As Single
    ''' <summary>
    ''' Surface from CreateGraphics with Y pointing up; ProcessTemp's segments drawn on it are not
    ''' kept, so the next Paint redraws them from the arrays.
    ''' </summary>
    Dim GraphObj_pic01 As Graphics

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            If SerialPort1.IsOpen = True Then
                SerialPort1.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End Try

    End Sub

    ''' <summary>
    ''' Writes the unit letter on the first line, then one reading per line. If the file exists, an
    ''' auto-save picks a numbered name and a manual save asks before replacing.
    ''' </summary>
    Private Sub SaveFile(ByVal strFileName As String, Optional ByVal AutoSave As Boolean = False)
        Dim SaveStr As String = ""
        Dim FileCount, i As Integer
        Dim nFileName As String = strFileName
        Dim oStream As StreamWriter = Nothing
        Dim FileExt As String, FilenameWithoutExt As String
        Dim FilePath As String

        ' Dir returns an empty string when no file matches.
        If Dir(nFileName) <> "" Then

            If AutoSave Then
                FilePath = Path.GetDirectoryName(strFileName) & "\"
                FilenameWithoutExt = Path.GetFileNameWithoutExtension(strFileName)
                FileExt = Path.GetExtension(strFileName)

                ' With "run.txt" taken, this tries run_0.txt, run_1.txt and so on, stopping at the
                ' first free name or after 500 tries.
                Do Until Dir(nFileName) = "" Or FileCount >= 500
                    nFileName = FilePath & FilenameWithoutExt & "_" & FileCount & FileExt
                    FileCount += 1
                Loop

                ' All 500 names are taken, so the readings are dropped, not written over an
                ' existing file.
                If Dir(nFileName) <> "" Then
                    ToolStripStatusLabel1.Text = "The file name serial number(<=500) exceed, dataset drop."
                    Exit Sub
                End If
            Else
                If MsgBox("The file exist, do you want to replace it?", MsgBoxStyle.YesNo, "Digital Epoxy Cure System") = MsgBoxResult.No Then Exit Sub ' When AutoSave is false and answer is No, Exit without saving.
            End If
        End If


        Try
            ' DegreeC is checked first, and DegreeF only when DegreeC is Nothing. UBound > 0 needs
            ' at least two readings; with one reading no file is created.
            If Not IsNothing(DegreeC) Then
                If UBound(DegreeC) > 0 Then
                    oStream = File.CreateText(nFileName)
                    SaveStr = "C" & vbCrLf  'Write Output Units into first line.
                    For i = 0 To UBound(DegreeC) Step 1
                        SaveStr += CStr(DegreeC(i)) & vbCrLf
                    Next

                    oStream.Write(Trim(SaveStr))
                    oStream.Close()
                End If
            ElseIf Not IsNothing(DegreeF) Then
                If UBound(DegreeF) > 0 Then
                    oStream = File.CreateText(nFileName)
                    SaveStr = "F" & vbCrLf  'Write Output Units into first line.
                    For i = 0 To UBound(DegreeF) Step 1
                        SaveStr += CStr(DegreeF(i)) & vbCrLf
                    Next

                    oStream.Write(Trim(SaveStr))
                    oStream.Close()
                End If
            End If
            ' oStream still Nothing means no array had two readings.
            If IsNothing(oStream) Then
                MsgBox("There is no data!",, "Digital Epoxy Cure System")
                Exit Sub
            End If

            ToolStripStatusLabel1.Text = "File (" & nFileName & ") saved."

            ' Auto-saves run in the middle of data handling, so they report only in the status
            ' bar.
            If AutoSave = False Then
                MsgBox("File (" & nFileName & ") saved.", , "Digital Epoxy Cure System")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End Try


    End Sub

    ''' <summary>
    ''' Acts on the button's caption. "Connect" clears the graph, opens the chosen port, starts
    ''' polling, locks the port choice and asks for the full parameter listing. "Close" reverses
    ''' this.
    ''' </summary>
    Private Sub cmdSwitch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSwitch.Click
        Try
            If cmdSwitch.Text = "Connect" Then
                ' With no port chosen, the click does nothing.
                If ComboBox10.Text <> "" Then
                    btnPicClear.PerformClick()
                    Me.ToolStripStatusLabel1.Text = ""
                    SerialPort1.PortName = ComboBox10.Text
                    If SerialPort1.IsOpen = False Then
                        SerialPort1.Open()
                        Timer1.Enabled = True
                    End If
                    cmdSwitch.Text = "Close"
                    ComboBox10.Enabled = False
                    btnRescan.Enabled = False
                    GroupBox1.Enabled = True
                    btnReadAll.PerformClick()
                End If

            Else
                If SerialPort1.IsOpen Then
                    ' The timer is stopped first, so no tick writes to a port that is closing.
                    Timer1.Enabled = False
                    SerialPort1.Close()
                End If
                cmdSwitch.Text = "Connect"
                lbDegree.Text = "-----"
                ComboBox10.Enabled = True
                GroupBox1.Enabled = False
                btnRescan.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End Try


    End Sub

    ''' <summary>
    ''' Chooses the X range from how many readings the array holds, then rebuilds the scale and the
    ''' drawing surface. For example, 400 readings give i = 399, which falls in the 300..599 band,
    ''' so XRange = 600 and XStep = 10.
    ''' </summary>
    Private Sub SetGraph(Unit As Char)
        Dim i As Integer = 0

        ' Default for an empty array; i then stays 0, which is the first band anyway.
        XRange = 60 : XStep = 12
        If Unit = "C" Then
            If Not IsNothing(DegreeC) Then
                i = UBound(DegreeC)
            End If
        Else
            If Not IsNothing(DegreeF) Then
                i = UBound(DegreeF)
            End If
        End If

        ' Band edges are 60, 300, 600, 1200, 1800, 2400 and 3000. From 3000 on, the full XMaxRange
        ' is shown.
        If i >= 0 And i < 1 * 60 Then
            XRange = 60 : XStep = 12
        ElseIf i >= 1 * 60 And i < 5 * 60 Then
            XRange = 300 : XStep = 10
        ElseIf i >= 5 * 60 And i < 10 * 60 Then
            XRange = 600 : XStep = 10
        ElseIf i >= 10 * 60 And i < 20 * 60 Then
            XRange = 1200 : XStep = 20
        ElseIf i >= 20 * 60 And i < 30 * 60 Then
            XRange = 1800 : XStep = 15
        ElseIf i >= 30 * 60 And i < 40 * 60 Then
            XRange = 2400 : XStep = 20
        ElseIf i >= 40 * 60 And i < 50 * 60 Then
            XRange = 3000 : XStep = 10
        ElseIf i >= 50 * 60 Then
            XRange = XMaxRange : XStep = 12
        End If

        SetGraphParameters(Graph, Unit)

        BORDER_SPACE_X_Pixel = 26 'Px in each margin.
        BORDER_SPACE_Y_Pixel = 24 'Px in each margin.

        Xmin = Graph.MinX
        Xmax = Graph.MaxX
        Ymin = Graph.MinY
        Ymax = Graph.MaxY

        PictureWidth = PictureBox1.Width - 2 * BORDER_SPACE_X_Pixel
        PictureHeight = PictureBox1.Height - 2 * BORDER_SPACE_Y_Pixel

        ' Pixels per data unit on each axis.
        betweenMarkersX = PictureWidth / (Xmax - Xmin)
        betweenMarkersY = PictureHeight / (Ymax - Ymin)
        If Not IsNothing(GraphObj_pic01) Then GraphObj_pic01.Dispose() ' The last call's Graphics is let go.
        GraphObj_pic01 = PictureBox1.CreateGraphics 'Picturebox1 Graphics
        GraphObj_pic01.PageUnit = GraphicsUnit.Pixel ' The Unit is pixel.
        ' Origin moved to the bottom and Y flipped, so larger values plot higher, the same as in
        ' Paint.
        GraphObj_pic01.TranslateTransform(0, PictureBox1.Height)
        GraphObj_pic01.ScaleTransform(1, -1)
    End Sub

    ''' <summary>
    ''' Text is drawn before the flip, because flipped text would come out mirrored. After the flip
    ''' come the axes, the dashed grid and the full curve. This handler is what restores segments
    ''' that ProcessTemp drew straight onto the screen.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Dim GraphObj_Paint As Graphics = e.Graphics
        Dim i As Single

        GraphObj_Paint.PageUnit = GraphicsUnit.Pixel ' Graphics measured in pixel
        ' One tick every Xmax / XStep units; for example, Xmax 600 with XStep 10 gives a tick
        ' every 60.
        For i = Xmin To Xmax Step Xmax / XStep

            ' Ranges under 600 are labelled in seconds; wider ones in minutes (i / 60).
            If XRange < 600 Then 'sec
                ' Shifted left by 3 px per character to sit roughly centred on the tick.
                GraphObj_Paint.DrawString(Trim(Str(i)), drawFont, drawBrush, XinPixel(i) - 3 * Len(Trim(Str(i))), YinPixel(Ymax) - 12)
            Else
                GraphObj_Paint.DrawString(Trim(Str(i / 60)), drawFont, drawBrush, XinPixel(i) - 3 * Len(Trim(Str(i / 60))), YinPixel(Ymax) - 12)
            End If
        Next

        For i = Ymin To Ymax Step 20
            ' The surface is not flipped yet, so the label is mirrored by value. With scaleFactorY
            ' = 1 and i = Ymin, the top row reads Ymax.
            GraphObj_Paint.DrawString(Trim(Str(-scaleFactorY * i + Ymax + Ymin)), drawFont, drawBrush, XinPixel(scaleFactorX) - 9 - 4 * Len(Trim(Str(-scaleFactorY * i + Ymax + Ymin))), YinPixel(scaleFactorY * i) - 20)
        Next

        GraphObj_Paint.DrawString("(°" & CStr(TempUnit) & ")", drawFont, drawBrush, XinPixel(0) - 24, YinPixel(Ymax) - 7)
        If XRange < 600 Then
            GraphObj_Paint.DrawString(CStr(XRange) & "sec.(60min. Max)", drawFont, drawBrush, XinPixel(Xmax) - 80, YinPixel(Ymax) - 2)
        Else
            GraphObj_Paint.DrawString(CStr(XRange / 60) & "min.(60min. Max)", drawFont, drawBrush, XinPixel(Xmax) - 80, YinPixel(Ymax) - 2)
        End If

        ' From here on, drawing uses the Y-up coordinates that SetGraph also sets.
        GraphObj_Paint.TranslateTransform(0, PictureBox1.Height)
        GraphObj_Paint.ScaleTransform(1, -1)

        GraphObj_Paint.DrawLine(whitePen, XinPixel(Xmin), YinPixel(0), XinPixel(Xmax) + 5, YinPixel(0)) 'X" Axis line.
        GraphObj_Paint.DrawLine(whitePen, XinPixel(Xmax) + 5, YinPixel(0), XinPixel(Xmax), YinPixel(0) - 3) 'arrow upline.
        GraphObj_Paint.DrawLine(whitePen, XinPixel(Xmax) + 5, YinPixel(0), XinPixel(Xmax), YinPixel(0) + 3) 'arrow downline.

        GraphObj_Paint.DrawLine(whitePen, XinPixel(Xmin), YinPixel(Ymin), XinPixel(Xmin), YinPixel(Ymax) + 5) 'Y" Axis line. 
        GraphObj_Paint.DrawLine(whitePen, XinPixel(Xmin), YinPixel(Ymax) + 5, XinPixel(Xmin) - 3, YinPixel(Ymax)) 'arrow leftup.
        GraphObj_Paint.DrawLine(whitePen, XinPixel(Xmin), YinPixel(Ymax) + 5, XinPixel(Xmin) + 3, YinPixel(Ymax)) 'arrow rightup.

        ' The pen is a shared field, so it is set back to Solid after the grid.
        grayPen0.DashStyle = Drawing2D.DashStyle.Dash
        For i = Xmin To Xmax Step Xmax / XStep
            ' Zero is skipped so the dashed line does not cover the axis.
            If Not (i = 0) Then
                GraphObj_Paint.DrawLine(grayPen0, XinPixel(i), YinPixel(Ymin), XinPixel(i), YinPixel(Ymax))
            End If
        Next
        For i = Ymin To Ymax Step 20
            If Not (i = 0) Then
                GraphObj_Paint.DrawLine(grayPen0, XinPixel(Xmin), YinPixel(scaleFactorY * i), XinPixel(Xmax), YinPixel(scaleFactorY * i))
            End If
        Next
        grayPen0.DashStyle = Drawing2D.DashStyle.Solid

        ' Only the array for the current TempUnit is plotted, as one segment per pair of
        ' neighbouring readings; fewer than two readings draw nothing.
        If TempUnit = "C" Then
            If Not IsNothing(DegreeC) Then
                If UBound(DegreeC) > 0 Then

                    For i = 0 To UBound(DegreeC) - 1
                        Px0 = i : Py0 = DegreeC(i)
                        Px1 = i + 1 : Py1 = DegreeC(Px1)
                        GraphObj_Paint.DrawLine(redPen, XinPixel(Px0), YinPixel(Py0), XinPixel(Px1), YinPixel(Py1))
                    Next

                End If
            End If
        ElseIf TempUnit = "F" Then
            If Not IsNothing(DegreeF) Then
                If UBound(DegreeF) > 0 Then
                    For i = 0 To UBound(DegreeF) - 1
                        Px0 = i : Py0 = DegreeF(i)
                        Px1 = i + 1 : Py1 = DegreeF(Px1)
                        GraphObj_Paint.DrawLine(redPen, XinPixel(Px0), YinPixel(Py0), XinPixel(Px1), YinPixel(Py1))
                    Next

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' End stops the program at once, after the port is closed.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
        End If
        End
    End Sub

    ''' <summary>
    ''' Runs on the port's thread. The Static buffer keeps a partial reply between events.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        Dim l As String
        Static strRead As String = ""

        Try
            ' Chunks are appended until one comes without CRLF, which ends the loop. A reply whose
            ' CRLF has not come yet stays in strRead for the next event.
            Do
                l = SerialPort1.ReadExisting
                strRead += l
                If InStr(l, vbCrLf) = 0 Then Exit Do   ' If there is no Enter, exit loop!
            Loop

            ' The whole buffer is passed on, which may hold several CR-separated lines; Parameter
            ' splits them.
            If InStr(strRead, vbCrLf) > 0 Then
                ' The reply is handled on the window's thread, where the graph and its readings are
                ' painted.
                Me.BeginInvoke(New Action(Of String)(AddressOf Parameter), strRead)
                strRead = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End Try
    End Sub

    ''' <summary>
    ''' Sorts a complete reply by its first line. Any exception is shown in a message box, and the
    ''' reply is dropped.
    ''' </summary>
    Private Sub Parameter(ByVal strRead As String)
        Dim i, j, NoOfRec As Integer
        Dim strTmp As String
        Dim ReadType() As String, ReadSubType() As String, strReadSub() As String

        Try
            ReadType = Split(strRead, vbCr)
            ' Acknowledgement: the listing is read again and the curve is cleared and repainted.
            If ReadType(0).Trim = "A" Then
                ' DataReceived is held back until about the whole listing has arrived.
                SerialPort1.ReceivedBytesThreshold = 190 'tI0:F , tI1:F , tI2:F ..., tI4:F  and tp
                SerialPort1.WriteLine("tp")
                DegreeC = Nothing : DegreeF = Nothing
                PicBoxRefresh(PictureBox1)

                If InStr(strCommand, "=") > 0 Then
                    Me.ToolStripStatusLabel1.Text = "(" & strCommand & ") program saved!"
                End If

            ElseIf InStr(ReadType(0), "P0:") > 0 Then
                ReDim ReadCombo(9)
                ReDim ReadText(39)

                NoOfRec = 0
                For i = 0 To (UBound(ReadType) - 1) Step 1
                    ReadSubType = Split(ReadType(i), ":")
                    strReadSub = Split(ReadSubType(1), ",")
                    ReadCombo(i) = strReadSub(0)
                    If strReadSub(0) = "F" Then  'set Fahrenheit to combobox's index0
                        UpdateCBIndex(0, myComBo(i))
                    Else 'this is celsius
                        UpdateCBIndex(1, myComBo(i))
                    End If

                    For j = 1 To UBound(strReadSub) Step 1
                        UpdateUI(strReadSub(j), myTextBox(NoOfRec))
                        ReadText(NoOfRec) = strReadSub(j)
                        NoOfRec += 1
                    Next

                Next
                Call SetTextForeColor()

            Else
                ' A reading such as "77.5F": the last character is cut off, and if the rest is
                ' numeric it goes to DegreeF or DegreeC, with "F" tested first.
                ReadType(0) = ReadType(0).Trim
                strTmp = ReadType(0).Substring(0, ReadType(0).Length - 1).Trim
                If IsNumeric(strTmp) Then
                    If InStr(ReadType(0), "F") > 0 Then
                        Call ProcessTemp(DegreeF, "F", strTmp)
                    ElseIf InStr(ReadType(0), "C") > 0 Then
                        Call ProcessTemp(DegreeC, "C", strTmp)
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End Try
    End Sub

    ''' <summary>
    ''' Degree is passed ByRef, so ReDim here replaces the form's DegreeC or DegreeF itself. On a
    ''' change of unit, clearing both fields also makes Degree Nothing, so the reading starts a new
    ''' series.
    ''' </summary>
    Private Sub ProcessTemp(ByRef Degree() As Single, ByVal Unit As Char, ByVal strTmp As String)
        Try
            If Unit <> TempUnit Then
                TempUnit = Unit
                DegreeC = Nothing : DegreeF = Nothing
                SetGraph(TempUnit)
                PicBoxRefresh(PictureBox1)
                Me.ToolStripStatusLabel1.Text = ""
            End If

            UpdateUI(strTmp & "°" & CStr(TempUnit), lbDegree)

            ' The first reading is only stored; a segment needs two points.
            If IsNothing(Degree) Then
                ReDim Degree(0) : Degree(0) = CSng(strTmp)
            Else
                If UBound(Degree) < XMaxRange - 1 Then
                    ReDim Preserve Degree(UBound(Degree) + 1) : Degree(UBound(Degree)) = CSng(strTmp)


                    ' Only the newest segment is drawn, without a full repaint.
                    Px0 = UBound(Degree) - 1 : Py0 = Degree(Px0)
                    Px1 = Px0 + 1 : Py1 = Degree(Px1)
                    GraphObj_pic01.DrawLine(redPen, XinPixel(Px0), YinPixel(Py0), XinPixel(Px1), YinPixel(Py1))

                    ' Rescales when the count reaches a band edge of SetGraph: 60, 300 and each
                    ' multiple of 600. For example, the 61st reading gives UBound 60 and switches
                    ' to the 300 range.
                    If UBound(Degree) = 1 * 60 Or UBound(Degree) = 5 * 60 Or UBound(Degree) Mod (10 * 60) = 0 Then
                        SetGraph(TempUnit)
                        PicBoxRefresh(PictureBox1)
                    End If
                Else 'Session over limition, rebegin session.
                    If chkSave.Checked And FileNameIsOK(txtSaveTo.Text) Then
                        Call SaveFile(txtSaveTo.Text, True) 'Save data before rebegin session.
                    End If
                    ReDim Degree(0) : Degree(0) = CSng(strTmp)
                    SetGraph(TempUnit)
                    PicBoxRefresh(PictureBox1)
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End Try

    End Sub

    ''' <summary>
    ''' Boxes are blanked before the new listing arrives; the 190 threshold waits for the full
    ''' reply.
    ''' </summary>
    Private Sub btnReadAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadAll.Click
        SetText()
        SerialPort1.ReceivedBytesThreshold = 190 '"tI0:F , tI1:F , tI2:F ..., tI4:F  and tp" string length
        SerialPort1.WriteLine("tp")
    End Sub

    Private Sub btnReadLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A single reading reply is short, so DataReceived fires after two bytes.
        SerialPort1.ReceivedBytesThreshold = 2 '"tt" string length
        SerialPort1.WriteLine("tt")
    End Sub


    ''' <summary>
    ''' Resets colours and sets all 10 rows of 4 boxes to CC. CTBIndex runs 0..39 in the same order
    ''' Parameter fills them.
    ''' </summary>
    Private Sub SetText(Optional ByVal CC As String = "")
        Dim i, j, CTBIndex As Integer
        CTBIndex = 0 'UpdateTime
        For i = 0 To 9
            myComBo(i).ForeColor = Control.DefaultForeColor 'Combobox color reset

            For j = 0 To 3
                myTextBox(CTBIndex).ForeColor = Control.DefaultForeColor 'text color reset
                UpdateUI(CC, myTextBox(CTBIndex))
                CTBIndex += 1
            Next
        Next
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim i As Integer
        ' With no stored values, Escape no longer restores and edits are no longer marked red.
        ReadCombo = Nothing : ReadText = Nothing
        For i = 0 To 9
            myComBo(i).SelectedIndex = 0
        Next
        SetText()
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Close errors are ignored, so exiting always goes on.
        Try
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If
        Catch ex As Exception
        End Try
        End

    End Sub

    ''' <summary>
    ''' Each tick asks for one reading. If the write fails, the form returns to its disconnected
    ''' state, and GetSerialPort is called before the error is shown.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            SerialPort1.ReceivedBytesThreshold = 2 '"tt" string length
            SerialPort1.WriteLine("tt")
        Catch ex As Exception
            Timer1.Enabled = False
            cmdSwitch.Text = "Connect"
            lbDegree.Text = "-----"
            ComboBox10.Enabled = True
            GroupBox1.Enabled = False
            Call GetSerialPort()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Digital Epoxy Cure System")
        End Try
    End Sub

    Private Sub TextBox01_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox01.KeyUp
        If IsNothing(ReadText) = False Then
            ' Escape puts back the value last read from the device.
            If e.KeyCode = Keys.Escape Then
                TextBox01.Text = ReadText(0)
                TextBox01.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    Private Sub TextBox01_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox01.Validating
        ' A failed check cancels the event and keeps focus in the box. Red marks a value that
        ' differs from the device's.
        If TempertureValidate(0) = False Then e.Cancel = True
        If IsNothing(ReadText) = False Then
            If TextBox01.Text <> ReadText(0) Then
                TextBox01.ForeColor = Color.Red
            Else
                TextBox01.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox01, but for ReadText index 2.
    ''' </summary>
    Private Sub TextBox03_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox03.KeyUp
        If IsNothing(ReadText) = False Then
            If e.KeyCode = Keys.Escape Then
                TextBox03.Text = ReadText(2)
                TextBox03.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same checks as TextBox01, for index 2.
    ''' </summary>
    Private Sub TextBox03_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox03.Validating
        If TempertureValidate(2) = False Then e.Cancel = True

        If IsNothing(ReadText) = False Then

            If TextBox03.Text <> ReadText(2) Then
                TextBox03.ForeColor = Color.Red
            Else
                TextBox03.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape restores ReadText index 4.
    ''' </summary>
    Private Sub TextBox11_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox11.KeyUp
        If IsNothing(ReadText) = False Then
            If e.KeyCode = Keys.Escape Then
                TextBox11.Text = ReadText(4)
                TextBox11.ForeColor = Control.DefaultForeColor
            End If
        End If
    End Sub


End Class
