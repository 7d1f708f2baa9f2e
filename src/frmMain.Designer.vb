<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.cmdSwitch = New System.Windows.Forms.Button()
        Me.btnRescan = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBox0 = New System.Windows.Forms.ComboBox()
        Me.TextBox01 = New System.Windows.Forms.TextBox()
        Me.TextBox02 = New System.Windows.Forms.TextBox()
        Me.TextBox03 = New System.Windows.Forms.TextBox()
        Me.TextBox04 = New System.Windows.Forms.TextBox()
        Me.btnSend0 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.btnSend1 = New System.Windows.Forms.Button()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.btnSend2 = New System.Windows.Forms.Button()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.btnSend3 = New System.Windows.Forms.Button()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.btnSend4 = New System.Windows.Forms.Button()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.TextBox52 = New System.Windows.Forms.TextBox()
        Me.TextBox53 = New System.Windows.Forms.TextBox()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.btnSend5 = New System.Windows.Forms.Button()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.TextBox61 = New System.Windows.Forms.TextBox()
        Me.TextBox62 = New System.Windows.Forms.TextBox()
        Me.TextBox63 = New System.Windows.Forms.TextBox()
        Me.TextBox64 = New System.Windows.Forms.TextBox()
        Me.btnSend6 = New System.Windows.Forms.Button()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.TextBox71 = New System.Windows.Forms.TextBox()
        Me.TextBox72 = New System.Windows.Forms.TextBox()
        Me.TextBox73 = New System.Windows.Forms.TextBox()
        Me.TextBox74 = New System.Windows.Forms.TextBox()
        Me.btnSend7 = New System.Windows.Forms.Button()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.TextBox81 = New System.Windows.Forms.TextBox()
        Me.TextBox82 = New System.Windows.Forms.TextBox()
        Me.TextBox83 = New System.Windows.Forms.TextBox()
        Me.TextBox84 = New System.Windows.Forms.TextBox()
        Me.btnSend8 = New System.Windows.Forms.Button()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.TextBox91 = New System.Windows.Forms.TextBox()
        Me.TextBox92 = New System.Windows.Forms.TextBox()
        Me.TextBox93 = New System.Windows.Forms.TextBox()
        Me.TextBox94 = New System.Windows.Forms.TextBox()
        Me.btnSend9 = New System.Windows.Forms.Button()
        Me.btnReadAll = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbDegree = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnPicClear = New System.Windows.Forms.Button()
        Me.btnRedraw = New System.Windows.Forms.Button()
        Me.chkSave = New System.Windows.Forms.CheckBox()
        Me.txtSaveTo = New System.Windows.Forms.TextBox()
        Me.btnSaveTo = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1012, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.OpenToolStripMenuItem.Text = "&Open..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.SaveToolStripMenuItem.Text = "&Save..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(109, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Port:"
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Location = New System.Drawing.Point(48, 33)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox10.TabIndex = 2
        '
        'cmdSwitch
        '
        Me.cmdSwitch.Location = New System.Drawing.Point(156, 31)
        Me.cmdSwitch.Name = "cmdSwitch"
        Me.cmdSwitch.Size = New System.Drawing.Size(80, 25)
        Me.cmdSwitch.TabIndex = 3
        Me.cmdSwitch.Text = "Connect"
        Me.cmdSwitch.UseVisualStyleBackColor = True
        '
        'btnRescan
        '
        Me.btnRescan.Location = New System.Drawing.Point(242, 31)
        Me.btnRescan.Name = "btnRescan"
        Me.btnRescan.Size = New System.Drawing.Size(80, 25)
        Me.btnRescan.TabIndex = 4
        Me.btnRescan.Text = "Rescan"
        Me.btnRescan.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.ComboBox0)
        Me.GroupBox1.Controls.Add(Me.TextBox01)
        Me.GroupBox1.Controls.Add(Me.TextBox02)
        Me.GroupBox1.Controls.Add(Me.TextBox03)
        Me.GroupBox1.Controls.Add(Me.TextBox04)
        Me.GroupBox1.Controls.Add(Me.btnSend0)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox11)
        Me.GroupBox1.Controls.Add(Me.TextBox12)
        Me.GroupBox1.Controls.Add(Me.TextBox13)
        Me.GroupBox1.Controls.Add(Me.TextBox14)
        Me.GroupBox1.Controls.Add(Me.btnSend1)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox21)
        Me.GroupBox1.Controls.Add(Me.TextBox22)
        Me.GroupBox1.Controls.Add(Me.TextBox23)
        Me.GroupBox1.Controls.Add(Me.TextBox24)
        Me.GroupBox1.Controls.Add(Me.btnSend2)
        Me.GroupBox1.Controls.Add(Me.ComboBox3)
        Me.GroupBox1.Controls.Add(Me.TextBox31)
        Me.GroupBox1.Controls.Add(Me.TextBox32)
        Me.GroupBox1.Controls.Add(Me.TextBox33)
        Me.GroupBox1.Controls.Add(Me.TextBox34)
        Me.GroupBox1.Controls.Add(Me.btnSend3)
        Me.GroupBox1.Controls.Add(Me.ComboBox4)
        Me.GroupBox1.Controls.Add(Me.TextBox41)
        Me.GroupBox1.Controls.Add(Me.TextBox42)
        Me.GroupBox1.Controls.Add(Me.TextBox43)
        Me.GroupBox1.Controls.Add(Me.TextBox44)
        Me.GroupBox1.Controls.Add(Me.btnSend4)
        Me.GroupBox1.Controls.Add(Me.ComboBox5)
        Me.GroupBox1.Controls.Add(Me.TextBox51)
        Me.GroupBox1.Controls.Add(Me.TextBox52)
        Me.GroupBox1.Controls.Add(Me.TextBox53)
        Me.GroupBox1.Controls.Add(Me.TextBox54)
        Me.GroupBox1.Controls.Add(Me.btnSend5)
        Me.GroupBox1.Controls.Add(Me.ComboBox6)
        Me.GroupBox1.Controls.Add(Me.TextBox61)
        Me.GroupBox1.Controls.Add(Me.TextBox62)
        Me.GroupBox1.Controls.Add(Me.TextBox63)
        Me.GroupBox1.Controls.Add(Me.TextBox64)
        Me.GroupBox1.Controls.Add(Me.btnSend6)
        Me.GroupBox1.Controls.Add(Me.ComboBox7)
        Me.GroupBox1.Controls.Add(Me.TextBox71)
        Me.GroupBox1.Controls.Add(Me.TextBox72)
        Me.GroupBox1.Controls.Add(Me.TextBox73)
        Me.GroupBox1.Controls.Add(Me.TextBox74)
        Me.GroupBox1.Controls.Add(Me.btnSend7)
        Me.GroupBox1.Controls.Add(Me.ComboBox8)
        Me.GroupBox1.Controls.Add(Me.TextBox81)
        Me.GroupBox1.Controls.Add(Me.TextBox82)
        Me.GroupBox1.Controls.Add(Me.TextBox83)
        Me.GroupBox1.Controls.Add(Me.TextBox84)
        Me.GroupBox1.Controls.Add(Me.btnSend8)
        Me.GroupBox1.Controls.Add(Me.ComboBox9)
        Me.GroupBox1.Controls.Add(Me.TextBox91)
        Me.GroupBox1.Controls.Add(Me.TextBox92)
        Me.GroupBox1.Controls.Add(Me.TextBox93)
        Me.GroupBox1.Controls.Add(Me.TextBox94)
        Me.GroupBox1.Controls.Add(Me.btnSend9)
        Me.GroupBox1.Controls.Add(Me.btnReadAll)
        Me.GroupBox1.Controls.Add(Me.btnClear)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(12, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 404)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ramp programs"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(68, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Ramp 1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(188, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Ramp 2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Unit"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(68, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Temp."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(128, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Time(min)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(188, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Temp."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(248, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Time(min)"
        '
        'ComboBox0
        '
        Me.ComboBox0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox0.FormattingEnabled = True
        Me.ComboBox0.Items.AddRange(New Object() {"°F", "°C"})
        Me.ComboBox0.Location = New System.Drawing.Point(10, 52)
        Me.ComboBox0.Name = "ComboBox0"
        Me.ComboBox0.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox0.TabIndex = 13
        '
        'TextBox01
        '
        Me.TextBox01.Location = New System.Drawing.Point(68, 52)
        Me.TextBox01.Name = "TextBox01"
        Me.TextBox01.Size = New System.Drawing.Size(54, 20)
        Me.TextBox01.TabIndex = 14
        '
        'TextBox02
        '
        Me.TextBox02.Location = New System.Drawing.Point(128, 52)
        Me.TextBox02.Name = "TextBox02"
        Me.TextBox02.Size = New System.Drawing.Size(54, 20)
        Me.TextBox02.TabIndex = 15
        '
        'TextBox03
        '
        Me.TextBox03.Location = New System.Drawing.Point(188, 52)
        Me.TextBox03.Name = "TextBox03"
        Me.TextBox03.Size = New System.Drawing.Size(54, 20)
        Me.TextBox03.TabIndex = 16
        '
        'TextBox04
        '
        Me.TextBox04.Location = New System.Drawing.Point(248, 52)
        Me.TextBox04.Name = "TextBox04"
        Me.TextBox04.Size = New System.Drawing.Size(54, 20)
        Me.TextBox04.TabIndex = 17
        '
        'btnSend0
        '
        Me.btnSend0.Location = New System.Drawing.Point(310, 51)
        Me.btnSend0.Name = "btnSend0"
        Me.btnSend0.Size = New System.Drawing.Size(60, 23)
        Me.btnSend0.TabIndex = 18
        Me.btnSend0.Text = "Send"
        Me.btnSend0.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"°F", "°C"})
        Me.ComboBox1.Location = New System.Drawing.Point(10, 80)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox1.TabIndex = 19
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(68, 80)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(54, 20)
        Me.TextBox11.TabIndex = 20
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(128, 80)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(54, 20)
        Me.TextBox12.TabIndex = 21
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(188, 80)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(54, 20)
        Me.TextBox13.TabIndex = 22
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(248, 80)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(54, 20)
        Me.TextBox14.TabIndex = 23
        '
        'btnSend1
        '
        Me.btnSend1.Location = New System.Drawing.Point(310, 79)
        Me.btnSend1.Name = "btnSend1"
        Me.btnSend1.Size = New System.Drawing.Size(60, 23)
        Me.btnSend1.TabIndex = 24
        Me.btnSend1.Text = "Send"
        Me.btnSend1.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"°F", "°C"})
        Me.ComboBox2.Location = New System.Drawing.Point(10, 108)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox2.TabIndex = 25
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(68, 108)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(54, 20)
        Me.TextBox21.TabIndex = 26
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(128, 108)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(54, 20)
        Me.TextBox22.TabIndex = 27
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(188, 108)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(54, 20)
        Me.TextBox23.TabIndex = 28
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(248, 108)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(54, 20)
        Me.TextBox24.TabIndex = 29
        '
        'btnSend2
        '
        Me.btnSend2.Location = New System.Drawing.Point(310, 107)
        Me.btnSend2.Name = "btnSend2"
        Me.btnSend2.Size = New System.Drawing.Size(60, 23)
        Me.btnSend2.TabIndex = 30
        Me.btnSend2.Text = "Send"
        Me.btnSend2.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"°F", "°C"})
        Me.ComboBox3.Location = New System.Drawing.Point(10, 136)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox3.TabIndex = 31
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(68, 136)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(54, 20)
        Me.TextBox31.TabIndex = 32
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(128, 136)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(54, 20)
        Me.TextBox32.TabIndex = 33
        '
        'TextBox33
        '
        Me.TextBox33.Location = New System.Drawing.Point(188, 136)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(54, 20)
        Me.TextBox33.TabIndex = 34
        '
        'TextBox34
        '
        Me.TextBox34.Location = New System.Drawing.Point(248, 136)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(54, 20)
        Me.TextBox34.TabIndex = 35
        '
        'btnSend3
        '
        Me.btnSend3.Location = New System.Drawing.Point(310, 135)
        Me.btnSend3.Name = "btnSend3"
        Me.btnSend3.Size = New System.Drawing.Size(60, 23)
        Me.btnSend3.TabIndex = 36
        Me.btnSend3.Text = "Send"
        Me.btnSend3.UseVisualStyleBackColor = True
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"°F", "°C"})
        Me.ComboBox4.Location = New System.Drawing.Point(10, 164)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox4.TabIndex = 37
        '
        'TextBox41
        '
        Me.TextBox41.Location = New System.Drawing.Point(68, 164)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(54, 20)
        Me.TextBox41.TabIndex = 38
        '
        'TextBox42
        '
        Me.TextBox42.Location = New System.Drawing.Point(128, 164)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(54, 20)
        Me.TextBox42.TabIndex = 39
        '
        'TextBox43
        '
        Me.TextBox43.Location = New System.Drawing.Point(188, 164)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(54, 20)
        Me.TextBox43.TabIndex = 40
        '
        'TextBox44
        '
        Me.TextBox44.Location = New System.Drawing.Point(248, 164)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(54, 20)
        Me.TextBox44.TabIndex = 41
        '
        'btnSend4
        '
        Me.btnSend4.Location = New System.Drawing.Point(310, 163)
        Me.btnSend4.Name = "btnSend4"
        Me.btnSend4.Size = New System.Drawing.Size(60, 23)
        Me.btnSend4.TabIndex = 42
        Me.btnSend4.Text = "Send"
        Me.btnSend4.UseVisualStyleBackColor = True
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"°F", "°C"})
        Me.ComboBox5.Location = New System.Drawing.Point(10, 192)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox5.TabIndex = 43
        '
        'TextBox51
        '
        Me.TextBox51.Location = New System.Drawing.Point(68, 192)
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.Size = New System.Drawing.Size(54, 20)
        Me.TextBox51.TabIndex = 44
        '
        'TextBox52
        '
        Me.TextBox52.Location = New System.Drawing.Point(128, 192)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(54, 20)
        Me.TextBox52.TabIndex = 45
        '
        'TextBox53
        '
        Me.TextBox53.Location = New System.Drawing.Point(188, 192)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(54, 20)
        Me.TextBox53.TabIndex = 46
        '
        'TextBox54
        '
        Me.TextBox54.Location = New System.Drawing.Point(248, 192)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(54, 20)
        Me.TextBox54.TabIndex = 47
        '
        'btnSend5
        '
        Me.btnSend5.Location = New System.Drawing.Point(310, 191)
        Me.btnSend5.Name = "btnSend5"
        Me.btnSend5.Size = New System.Drawing.Size(60, 23)
        Me.btnSend5.TabIndex = 48
        Me.btnSend5.Text = "Send"
        Me.btnSend5.UseVisualStyleBackColor = True
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Items.AddRange(New Object() {"°F", "°C"})
        Me.ComboBox6.Location = New System.Drawing.Point(10, 220)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox6.TabIndex = 49
        '
        'TextBox61
        '
        Me.TextBox61.Location = New System.Drawing.Point(68, 220)
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(54, 20)
        Me.TextBox61.TabIndex = 50
        '
        'TextBox62
        '
        Me.TextBox62.Location = New System.Drawing.Point(128, 220)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(54, 20)
        Me.TextBox62.TabIndex = 51
        '
        'TextBox63
        '
        Me.TextBox63.Location = New System.Drawing.Point(188, 220)
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(54, 20)
        Me.TextBox63.TabIndex = 52
        '
        'TextBox64
        '
        Me.TextBox64.Location = New System.Drawing.Point(248, 220)
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(54, 20)
        Me.TextBox64.TabIndex = 53
        '
        'btnSend6
        '
        Me.btnSend6.Location = New System.Drawing.Point(310, 219)
        Me.btnSend6.Name = "btnSend6"
        Me.btnSend6.Size = New System.Drawing.Size(60, 23)
        Me.btnSend6.TabIndex = 54
        Me.btnSend6.Text = "Send"
        Me.btnSend6.UseVisualStyleBackColor = True
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Items.AddRange(New Object() {"°F", "°C"})
        Me.ComboBox7.Location = New System.Drawing.Point(10, 248)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox7.TabIndex = 55
        '
        'TextBox71
        '
        Me.TextBox71.Location = New System.Drawing.Point(68, 248)
        Me.TextBox71.Name = "TextBox71"
        Me.TextBox71.Size = New System.Drawing.Size(54, 20)
        Me.TextBox71.TabIndex = 56
        '
        'TextBox72
        '
        Me.TextBox72.Location = New System.Drawing.Point(128, 248)
        Me.TextBox72.Name = "TextBox72"
        Me.TextBox72.Size = New System.Drawing.Size(54, 20)
        Me.TextBox72.TabIndex = 57
        '
        'TextBox73
        '
        Me.TextBox73.Location = New System.Drawing.Point(188, 248)
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.Size = New System.Drawing.Size(54, 20)
        Me.TextBox73.TabIndex = 58
        '
        'TextBox74
        '
        Me.TextBox74.Location = New System.Drawing.Point(248, 248)
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.Size = New System.Drawing.Size(54, 20)
        Me.TextBox74.TabIndex = 59
        '
        'btnSend7
        '
        Me.btnSend7.Location = New System.Drawing.Point(310, 247)
        Me.btnSend7.Name = "btnSend7"
        Me.btnSend7.Size = New System.Drawing.Size(60, 23)
        Me.btnSend7.TabIndex = 60
        Me.btnSend7.Text = "Send"
        Me.btnSend7.UseVisualStyleBackColor = True
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Items.AddRange(New Object() {"°F", "°C"})
        Me.ComboBox8.Location = New System.Drawing.Point(10, 276)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox8.TabIndex = 61
        '
        'TextBox81
        '
        Me.TextBox81.Location = New System.Drawing.Point(68, 276)
        Me.TextBox81.Name = "TextBox81"
        Me.TextBox81.Size = New System.Drawing.Size(54, 20)
        Me.TextBox81.TabIndex = 62
        '
        'TextBox82
        '
        Me.TextBox82.Location = New System.Drawing.Point(128, 276)
        Me.TextBox82.Name = "TextBox82"
        Me.TextBox82.Size = New System.Drawing.Size(54, 20)
        Me.TextBox82.TabIndex = 63
        '
        'TextBox83
        '
        Me.TextBox83.Location = New System.Drawing.Point(188, 276)
        Me.TextBox83.Name = "TextBox83"
        Me.TextBox83.Size = New System.Drawing.Size(54, 20)
        Me.TextBox83.TabIndex = 64
        '
        'TextBox84
        '
        Me.TextBox84.Location = New System.Drawing.Point(248, 276)
        Me.TextBox84.Name = "TextBox84"
        Me.TextBox84.Size = New System.Drawing.Size(54, 20)
        Me.TextBox84.TabIndex = 65
        '
        'btnSend8
        '
        Me.btnSend8.Location = New System.Drawing.Point(310, 275)
        Me.btnSend8.Name = "btnSend8"
        Me.btnSend8.Size = New System.Drawing.Size(60, 23)
        Me.btnSend8.TabIndex = 66
        Me.btnSend8.Text = "Send"
        Me.btnSend8.UseVisualStyleBackColor = True
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Items.AddRange(New Object() {"°F", "°C"})
        Me.ComboBox9.Location = New System.Drawing.Point(10, 304)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(50, 21)
        Me.ComboBox9.TabIndex = 67
        '
        'TextBox91
        '
        Me.TextBox91.Location = New System.Drawing.Point(68, 304)
        Me.TextBox91.Name = "TextBox91"
        Me.TextBox91.Size = New System.Drawing.Size(54, 20)
        Me.TextBox91.TabIndex = 68
        '
        'TextBox92
        '
        Me.TextBox92.Location = New System.Drawing.Point(128, 304)
        Me.TextBox92.Name = "TextBox92"
        Me.TextBox92.Size = New System.Drawing.Size(54, 20)
        Me.TextBox92.TabIndex = 69
        '
        'TextBox93
        '
        Me.TextBox93.Location = New System.Drawing.Point(188, 304)
        Me.TextBox93.Name = "TextBox93"
        Me.TextBox93.Size = New System.Drawing.Size(54, 20)
        Me.TextBox93.TabIndex = 70
        '
        'TextBox94
        '
        Me.TextBox94.Location = New System.Drawing.Point(248, 304)
        Me.TextBox94.Name = "TextBox94"
        Me.TextBox94.Size = New System.Drawing.Size(54, 20)
        Me.TextBox94.TabIndex = 71
        '
        'btnSend9
        '
        Me.btnSend9.Location = New System.Drawing.Point(310, 303)
        Me.btnSend9.Name = "btnSend9"
        Me.btnSend9.Size = New System.Drawing.Size(60, 23)
        Me.btnSend9.TabIndex = 72
        Me.btnSend9.Text = "Send"
        Me.btnSend9.UseVisualStyleBackColor = True
        '
        'btnReadAll
        '
        Me.btnReadAll.Location = New System.Drawing.Point(10, 336)
        Me.btnReadAll.Name = "btnReadAll"
        Me.btnReadAll.Size = New System.Drawing.Size(90, 25)
        Me.btnReadAll.TabIndex = 73
        Me.btnReadAll.Text = "Read all"
        Me.btnReadAll.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(106, 336)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(90, 25)
        Me.btnClear.TabIndex = 74
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 372)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 75
        Me.Label16.Text = "Rows are programs 0 to 9. Esc restores the value read."
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbDegree)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.btnPicClear)
        Me.GroupBox2.Controls.Add(Me.btnRedraw)
        Me.GroupBox2.Controls.Add(Me.chkSave)
        Me.GroupBox2.Controls.Add(Me.txtSaveTo)
        Me.GroupBox2.Controls.Add(Me.btnSaveTo)
        Me.GroupBox2.Location = New System.Drawing.Point(400, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(600, 540)
        Me.GroupBox2.TabIndex = 76
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Oven temperature"
        '
        'lbDegree
        '
        Me.lbDegree.AutoSize = True
        Me.lbDegree.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lbDegree.Location = New System.Drawing.Point(12, 20)
        Me.lbDegree.Name = "lbDegree"
        Me.lbDegree.Size = New System.Drawing.Size(60, 24)
        Me.lbDegree.TabIndex = 77
        Me.lbDegree.Text = "-----"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(540, 16)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 32)
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(12, 54)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(576, 440)
        Me.PictureBox1.TabStop = False
        '
        'btnPicClear
        '
        Me.btnPicClear.Location = New System.Drawing.Point(12, 504)
        Me.btnPicClear.Name = "btnPicClear"
        Me.btnPicClear.Size = New System.Drawing.Size(80, 25)
        Me.btnPicClear.TabIndex = 78
        Me.btnPicClear.Text = "Clear graph"
        Me.btnPicClear.UseVisualStyleBackColor = True
        '
        'btnRedraw
        '
        Me.btnRedraw.Location = New System.Drawing.Point(98, 504)
        Me.btnRedraw.Name = "btnRedraw"
        Me.btnRedraw.Size = New System.Drawing.Size(80, 25)
        Me.btnRedraw.TabIndex = 79
        Me.btnRedraw.Text = "Redraw"
        Me.btnRedraw.UseVisualStyleBackColor = True
        '
        'chkSave
        '
        Me.chkSave.AutoSize = True
        Me.chkSave.Location = New System.Drawing.Point(190, 508)
        Me.chkSave.Name = "chkSave"
        Me.chkSave.TabIndex = 80
        Me.chkSave.Text = "Auto-save to"
        Me.chkSave.UseVisualStyleBackColor = True
        '
        'txtSaveTo
        '
        Me.txtSaveTo.Location = New System.Drawing.Point(290, 506)
        Me.txtSaveTo.Name = "txtSaveTo"
        Me.txtSaveTo.Size = New System.Drawing.Size(256, 20)
        Me.txtSaveTo.TabIndex = 81
        '
        'btnSaveTo
        '
        Me.btnSaveTo.Location = New System.Drawing.Point(552, 504)
        Me.btnSaveTo.Name = "btnSaveTo"
        Me.btnSaveTo.Size = New System.Drawing.Size(36, 25)
        Me.btnSaveTo.TabIndex = 82
        Me.btnSaveTo.Text = "..."
        Me.btnSaveTo.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(12, 476)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 83
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1012, 22)
        Me.StatusStrip1.TabIndex = 84
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Temperature logs (*.txt;*.csv)|*.txt;*.csv"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Text files (*.txt)|*.txt|CSV files (*.csv)|*.csv"
        Me.SaveFileDialog1.OverwritePrompt = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 600)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnRescan)
        Me.Controls.Add(Me.cmdSwitch)
        Me.Controls.Add(Me.ComboBox10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Digital Epoxy Cure System"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox44 As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
End Class
