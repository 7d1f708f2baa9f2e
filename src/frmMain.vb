' Holds the main window's controls and the code that sets the window up when it loads. The window
' lists serial ports and draws a temperature graph. Four helpers let any thread refresh a picture
' box, set a control's text, pick a combo box entry or change a fore color. Each helper checks
' whether the call came from another thread and, if so, passes the same call to the form's UI
' thread. On load, the port list is filled first, then Fahrenheit is chosen and the graph is set
' up for that unit.
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.IO.Ports

Partial Public Class frmMain

    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox04 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox03 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox02 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox01 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Filled with the serial port names found on the machine, in the order the system returns
    ''' them.
    ''' </summary>
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSwitch As System.Windows.Forms.Button
    Friend WithEvents btnReadAll As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents btnExit As System.Windows.Forms.Button
    ''' <summary>
    ''' This is a Windows Forms timer, so its Tick event runs on the UI thread and needs none of the
    ''' invoking helpers below.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnSend9 As System.Windows.Forms.Button
    Friend WithEvents btnSend8 As System.Windows.Forms.Button
    Friend WithEvents btnSend7 As System.Windows.Forms.Button
    Friend WithEvents btnSend6 As System.Windows.Forms.Button
    Friend WithEvents btnSend5 As System.Windows.Forms.Button
    Friend WithEvents btnSend4 As System.Windows.Forms.Button
    Friend WithEvents btnSend3 As System.Windows.Forms.Button
    Friend WithEvents btnSend2 As System.Windows.Forms.Button
    Friend WithEvents btnSend1 As System.Windows.Forms.Button
    Friend WithEvents btnSend0 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnPicClear As System.Windows.Forms.Button
    Friend WithEvents btnRedraw As System.Windows.Forms.Button
    Friend WithEvents chkSave As System.Windows.Forms.CheckBox
    Friend WithEvents txtSaveTo As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveTo As System.Windows.Forms.Button
    Friend WithEvents btnRescan As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lbDegree As System.Windows.Forms.Label

    ' Thread-safe invoking:
    '     PicBoxCallback: Thread-safe Picturebox.Refresh
    '     UpdateUI: Thread-safe Textbox.Text
    '     ColorCallBack: Thread-safe Textbox.ForeColor
    '     UpdateCBIndex: Thread-safe ComboBox.SelectedIndex


    Delegate Sub PicBoxCallback(ByVal c As System.Windows.Forms.PictureBox)
    ''' <summary>
    ''' Off the UI thread, the method wraps itself in a delegate and calls it again through Invoke,
    ''' which then takes the Else branch. Only the form's InvokeRequired is checked, so the picture
    ''' box must belong to this form's thread.
    ''' </summary>
    Private Sub PicBoxRefresh(ByVal c As System.Windows.Forms.PictureBox)
        If MyBase.InvokeRequired Then
            Dim d As New PicBoxCallback(AddressOf PicBoxRefresh)
            ' Invoke waits until the UI thread has finished the refresh, so the calling thread is
            ' held for that time.
            Me.Invoke(d, New Object() {c})
        Else
            c.Refresh()
        End If
    End Sub


    'UpdateUI: Thread-Safe TextBox.Text Update
    Delegate Sub UpdateUICallBack(ByVal MyText As String, ByVal c As System.Windows.Forms.Control)
    ''' <summary>
    ''' Works for any Control that has Text, such as labels, buttons and combo boxes.
    ''' </summary>
    Private Sub UpdateUI(ByVal MyText As String, ByVal c As Windows.Forms.Control)
        If MyBase.InvokeRequired Then
            Dim d As New UpdateUICallBack(AddressOf UpdateUI)
            ' The array order must match the delegate's parameters: text first, then the control.
            Me.Invoke(d, New Object() {MyText, c})
        Else
            c.Text = MyText
        End If
    End Sub


    'Thread-Safe ComboBox.Index Update
    Delegate Sub ComBoCallback(ByVal Ix As Integer, ByVal c As System.Windows.Forms.ComboBox)
    ''' <summary>
    ''' The index must be -1 or a valid item position, or the combo box throws. Setting it raises
    ''' SelectedIndexChanged on the UI thread.
    ''' </summary>
    Private Sub UpdateCBIndex(ByVal Ix As Integer, ByVal c As System.Windows.Forms.ComboBox)
        If MyBase.InvokeRequired Then
            Dim d As New ComBoCallback(AddressOf UpdateCBIndex)
            ' Ix is boxed into the argument array and unboxed when the UI thread calls the method.
            Me.Invoke(d, New Object() {Ix, c})
        Else
            c.SelectedIndex = Ix
        End If
    End Sub


    'UpdateFColor: Thread-safe update the ForeColor of a control
    Delegate Sub ColorCallback(ByVal cr As System.Drawing.Color, ByVal c As System.Windows.Forms.Control)
    ''' <summary>
    ''' Uses the same invoke pattern as the helpers above, applied to ForeColor.
    ''' </summary>
    Private Sub UpdateFColor(ByVal cr As System.Drawing.Color, ByVal c As System.Windows.Forms.Control)
        If MyBase.InvokeRequired Then
            Dim d As New ColorCallback(AddressOf UpdateFColor)
            Me.Invoke(d, New Object() {cr, c})
        Else
            c.ForeColor = cr
        End If
    End Sub


    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The port list is filled before the unit and graph are set.
        Call GetSerialPort()
        ' TempUnit is a Char, and the c suffix makes this literal a Char rather than a String.
        TempUnit = "F"c   'Default to Fahrenheit
        ' The graph is drawn with the unit just chosen.
        SetGraph(TempUnit)
    End Sub

    'Select COM ports in ComboBox10
    Private Sub GetSerialPort()
        ' Clearing first keeps the list from holding repeated names when this runs again.
        ComboBox10.Items.Clear()
        Dim i As Integer
        ' If no ports exist, the array is empty and the loop below does not run.
        Dim ports() As String = IO.Ports.SerialPort.GetPortNames()
        For i = 0 To ports.Length - 1
            ComboBox10.Items.Add(ports(i))
        Next
        ' With no ports, nothing is selected and SelectedIndex stays at -1. If the system returns
        ' COM3 and COM5, COM3 is selected.
        If ComboBox10.Items.Count > 0 Then ComboBox10.SelectedIndex = 0
    End Sub

End Class
