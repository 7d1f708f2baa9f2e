Option Explicit On
Module Module1

    'global variables
    Public myTextBox() As System.Windows.Forms.TextBox = {frmMain.TextBox01, frmMain.TextBox02, frmMain.TextBox03, frmMain.TextBox04, frmMain.TextBox11, frmMain.TextBox12, frmMain.TextBox13, frmMain.TextBox14, frmMain.TextBox21, frmMain.TextBox22, frmMain.TextBox23, frmMain.TextBox24, frmMain.TextBox31, frmMain.TextBox32, frmMain.TextBox33, frmMain.TextBox34, frmMain.TextBox41, frmMain.TextBox42, frmMain.TextBox43, frmMain.TextBox44, frmMain.TextBox51, frmMain.TextBox52, frmMain.TextBox53, frmMain.TextBox54, frmMain.TextBox61, frmMain.TextBox62, frmMain.TextBox63, frmMain.TextBox64, frmMain.TextBox71, frmMain.TextBox72, frmMain.TextBox73, frmMain.TextBox74, frmMain.TextBox81, frmMain.TextBox82, frmMain.TextBox83, frmMain.TextBox84, frmMain.TextBox91, frmMain.TextBox92, frmMain.TextBox93, frmMain.TextBox94}
    ''' <summary>
    ''' Holds 11 combo boxes, while myButton holds 10 buttons, so one index does not fit both
    ''' arrays.
    ''' </summary>
    Public myComBo() As System.Windows.Forms.ComboBox = {frmMain.ComboBox0, frmMain.ComboBox1, frmMain.ComboBox2, frmMain.ComboBox3, frmMain.ComboBox4, frmMain.ComboBox5, frmMain.ComboBox6, frmMain.ComboBox7, frmMain.ComboBox8, frmMain.ComboBox9, frmMain.ComboBox10}
    Public myButton() As System.Windows.Forms.Button = {frmMain.btnSend0, frmMain.btnSend1, frmMain.btnSend2, frmMain.btnSend3, frmMain.btnSend4, frmMain.btnSend5, frmMain.btnSend6, frmMain.btnSend7, frmMain.btnSend8, frmMain.btnSend9}

    'In the graph
    Public scaleFactorX As Single
    Public scaleFactorY As Single   'dedicated to tune percentage growth/decline of Y axis (useful when dealing with $ expressed parameters
    Public BORDER_SPACE As Single   'distance (in points) between the graph and the filled rectangle called "border"
    Public BORDER_SPACE_Y As Single
    Public BORDER_SPACE_X_Pixel As Single     'distance (in pixel) between the graph and the filled rectangle called "border"
    Public BORDER_SPACE_Y_Pixel As Single
    Public Xmin As Single
    Public Ymin As Single
    Public Xmax As Single
    Public Ymax As Single
    Public betweenMarkersX As Single
    Public betweenMarkersY As Single

    Public XSec As Single = 60  'time in seconds (0,60 30 ... 1800...)
    Public XRange As Single = 60  'time range in seconds (60,100, 120 ... 300)
    Public XStep As Integer = 12  'tells how many Y values are to be displayed independently from the range (12)
    Public XMaxRange As Single = 3600  'the highest value XRange can reach in the graph
    Public TempUnit As Char = "F"
    Public TempUnit01 As Char = "F"


    'the graph rappresentation in app
    Public Structure GraphObject
        Dim MinX As Single
        Dim MaxX As Single
        Dim MinY As Single
        Dim MaxY As Single
        Dim AxisColor As Int16
        Dim EqualScaleXY As Boolean
    End Structure
    Public Graph As GraphObject


    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()>
    Sub Main()
        System.Windows.Forms.Application.Run(frmMain)

    End Sub

    Public Function RightString(ByVal strTemp As String, ByVal X As Integer)
        ' Max(0, ...) returns the whole string when X exceeds its length. For example, ("ABCDE",
        ' 3) gives "CDE", and X = 0 gives "".
        RightString = strTemp.Substring(System.Math.Max(0, strTemp.Length - X))
    End Function

    Public Function FileNameIsOK(ByVal fileName As String) As Boolean
        ' Nothing also compares equal to "" here, so a null name returns False.
        If fileName = "" Then
            FileNameIsOK = False
            Exit Function
        End If

        Dim f As String
        Dim p As String

        ' fileName contains the full path. A character that is illegal in paths makes the Path
        ' methods throw, so that name is not OK either.
        Try
            f = System.IO.Path.GetFileName(fileName)
            p = System.IO.Path.GetDirectoryName(fileName)
        Catch ex As ArgumentException
            FileNameIsOK = False
            Exit Function
        End Try

        ' use a method of the System.IO.Path class to validate 
        ' the name and parts of the path.
        If f.Intersect(System.IO.Path.GetInvalidFileNameChars()).Any() OrElse p.Intersect(System.IO.Path.GetInvalidPathChars()).Any() Then
            FileNameIsOK = False
            Exit Function
        End If

        FileNameIsOK = True

    End Function

    Public Function XinPixel(ByRef x As Single) As Single
        ' Shifting by -Xmin puts Xmin on the border. For example, with border 20, Xmin 0, spacing
        ' 5 and x 30, the result is 20 + 150 = 170.
        XinPixel = BORDER_SPACE_X_Pixel + (-Xmin * betweenMarkersX) + (x * betweenMarkersX)
    End Function

    Public Function YinPixel(ByRef y As Single) As Single
        ' Only the pixel Y mapping adds 8. YinPoints does not, so the two Y results differ by 8
        ' plus the border gap.
        YinPixel = BORDER_SPACE_Y_Pixel + (-Ymin * betweenMarkersY) + (y * betweenMarkersY) + 8
    End Function

    Public Function XinPoints(ByRef x As Single) As Single
        XinPoints = BORDER_SPACE + (-Xmin * betweenMarkersX) + (x * betweenMarkersX)
    End Function

    Public Function YinPoints(ByRef y As Single) As Single
        YinPoints = BORDER_SPACE + (-Ymin * betweenMarkersY) + (y * betweenMarkersY)
    End Function

    Public Sub SetGraphParameters(ByRef initialGraph As GraphObject, ByVal Unit As Char)
        'Declaration of initialGraph values
        scaleFactorY = 1
        initialGraph.MinX = 0
        initialGraph.MinY = 0
        ' MaxX copies the current XRange, so call this again after XRange changes.
        initialGraph.MaxX = XRange
        If Unit = "F" Then
            initialGraph.MaxY = 400
        Else
            initialGraph.MaxY = 200
        End If

    End Sub

    Public Sub SetGraphParameters_org(ByRef initialGraph As GraphObject)
        'Declaration of initialGraph values
        scaleFactorY = 1
        initialGraph.MinX = 0
        initialGraph.MaxX = 20
        initialGraph.MinY = -6
        initialGraph.MaxY = 14

    End Sub

End Module
