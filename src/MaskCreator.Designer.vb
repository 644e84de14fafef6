<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaskCreator
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MaskCreator))
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Connect_button = New System.Windows.Forms.Button()
        Me.Com_status = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboCommPorts = New System.Windows.Forms.ComboBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Receive = New System.Windows.Forms.TextBox()
        Me.ScreenResX = New System.Windows.Forms.TextBox()
        Me.ScreenResY = New System.Windows.Forms.TextBox()
        Me.GridX = New System.Windows.Forms.TextBox()
        Me.GridY = New System.Windows.Forms.TextBox()
        Me.SetGrid = New System.Windows.Forms.Button()
        Me.StartFromX = New System.Windows.Forms.TextBox()
        Me.StartFromY = New System.Windows.Forms.TextBox()
        Me.TextBox = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.StartColor = New System.Windows.Forms.TextBox()
        Me.Calibrate = New System.Windows.Forms.Button()
        Me.Alignment = New System.Windows.Forms.Button()
        Me.LCD_X_SIZE = New System.Windows.Forms.TextBox()
        Me.LCD_Y_SIZE = New System.Windows.Forms.TextBox()
        Me.Clear = New System.Windows.Forms.Button()
        Me.Progress = New System.Windows.Forms.ProgressBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.Menu_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_tools = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowSerialNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RebootMaskCreatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenPIXLREDITORToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportAProblemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoftwareToturialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialPort1
        '
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Connect_button)
        Me.GroupBox1.Controls.Add(Me.Com_status)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboCommPorts)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(16, 37)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(220, 80)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "MaskCreator Connection"
        '
        'Connect_button
        '
        Me.Connect_button.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Connect_button.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Connect_button.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Connect_button.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Connect_button.Location = New System.Drawing.Point(138, 18)
        Me.Connect_button.Name = "Connect_button"
        Me.Connect_button.Size = New System.Drawing.Size(76, 55)
        Me.Connect_button.TabIndex = 31
        Me.Connect_button.Text = "Connect"
        Me.Connect_button.UseVisualStyleBackColor = False
        '
        'Com_status
        '
        Me.Com_status.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Com_status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Com_status.ForeColor = System.Drawing.Color.White
        Me.Com_status.Location = New System.Drawing.Point(11, 50)
        Me.Com_status.Name = "Com_status"
        Me.Com_status.Size = New System.Drawing.Size(121, 23)
        Me.Com_status.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 16)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "PORT"
        '
        'cboCommPorts
        '
        Me.cboCommPorts.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cboCommPorts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommPorts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboCommPorts.ForeColor = System.Drawing.Color.White
        Me.cboCommPorts.FormattingEnabled = True
        Me.cboCommPorts.Location = New System.Drawing.Point(54, 20)
        Me.cboCommPorts.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCommPorts.Name = "cboCommPorts"
        Me.cboCommPorts.Size = New System.Drawing.Size(77, 24)
        Me.cboCommPorts.TabIndex = 25
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "DAT files|*.dat"
        Me.OpenFileDialog1.Title = "Open SensorData.DAT File"
        '
        'Receive
        '
        Me.Receive.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Receive.Location = New System.Drawing.Point(252, 59)
        Me.Receive.Multiline = True
        Me.Receive.Name = "Receive"
        Me.Receive.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Receive.Size = New System.Drawing.Size(321, 356)
        Me.Receive.TabIndex = 37
        '
        'ScreenResX
        '
        Me.ScreenResX.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ScreenResX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ScreenResX.ForeColor = System.Drawing.Color.White
        Me.ScreenResX.Location = New System.Drawing.Point(27, 233)
        Me.ScreenResX.Name = "ScreenResX"
        Me.ScreenResX.Size = New System.Drawing.Size(100, 23)
        Me.ScreenResX.TabIndex = 32
        '
        'ScreenResY
        '
        Me.ScreenResY.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ScreenResY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ScreenResY.ForeColor = System.Drawing.Color.White
        Me.ScreenResY.Location = New System.Drawing.Point(133, 233)
        Me.ScreenResY.Name = "ScreenResY"
        Me.ScreenResY.Size = New System.Drawing.Size(104, 23)
        Me.ScreenResY.TabIndex = 38
        '
        'GridX
        '
        Me.GridX.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GridX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridX.ForeColor = System.Drawing.Color.White
        Me.GridX.Location = New System.Drawing.Point(27, 304)
        Me.GridX.Name = "GridX"
        Me.GridX.Size = New System.Drawing.Size(100, 23)
        Me.GridX.TabIndex = 39
        '
        'GridY
        '
        Me.GridY.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GridY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridY.ForeColor = System.Drawing.Color.White
        Me.GridY.Location = New System.Drawing.Point(133, 304)
        Me.GridY.Name = "GridY"
        Me.GridY.Size = New System.Drawing.Size(104, 23)
        Me.GridY.TabIndex = 40
        '
        'SetGrid
        '
        Me.SetGrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SetGrid.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SetGrid.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetGrid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SetGrid.Location = New System.Drawing.Point(27, 477)
        Me.SetGrid.Name = "SetGrid"
        Me.SetGrid.Size = New System.Drawing.Size(209, 47)
        Me.SetGrid.TabIndex = 51
        Me.SetGrid.Text = "Comfirm Settings"
        Me.SetGrid.UseVisualStyleBackColor = False
        '
        'StartFromX
        '
        Me.StartFromX.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StartFromX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StartFromX.ForeColor = System.Drawing.Color.White
        Me.StartFromX.Location = New System.Drawing.Point(27, 392)
        Me.StartFromX.Name = "StartFromX"
        Me.StartFromX.Size = New System.Drawing.Size(100, 23)
        Me.StartFromX.TabIndex = 52
        '
        'StartFromY
        '
        Me.StartFromY.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StartFromY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StartFromY.ForeColor = System.Drawing.Color.White
        Me.StartFromY.Location = New System.Drawing.Point(133, 392)
        Me.StartFromY.Name = "StartFromY"
        Me.StartFromY.Size = New System.Drawing.Size(104, 23)
        Me.StartFromY.TabIndex = 53
        '
        'TextBox
        '
        Me.TextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox.Location = New System.Drawing.Point(252, 421)
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Size = New System.Drawing.Size(321, 27)
        Me.TextBox.TabIndex = 58
        '
        'Timer2
        '
        '
        'StartColor
        '
        Me.StartColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StartColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StartColor.ForeColor = System.Drawing.Color.White
        Me.StartColor.Location = New System.Drawing.Point(27, 445)
        Me.StartColor.Name = "StartColor"
        Me.StartColor.Size = New System.Drawing.Size(100, 23)
        Me.StartColor.TabIndex = 60
        '
        'Calibrate
        '
        Me.Calibrate.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Calibrate.Enabled = False
        Me.Calibrate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Calibrate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Calibrate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Calibrate.Location = New System.Drawing.Point(252, 502)
        Me.Calibrate.Name = "Calibrate"
        Me.Calibrate.Size = New System.Drawing.Size(321, 34)
        Me.Calibrate.TabIndex = 61
        Me.Calibrate.Text = "Create Mask Profile"
        Me.Calibrate.UseVisualStyleBackColor = False
        '
        'Alignment
        '
        Me.Alignment.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Alignment.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Alignment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Alignment.Location = New System.Drawing.Point(252, 463)
        Me.Alignment.Name = "Alignment"
        Me.Alignment.Size = New System.Drawing.Size(211, 34)
        Me.Alignment.TabIndex = 62
        Me.Alignment.Text = "Show Alignment Squares"
        Me.Alignment.UseVisualStyleBackColor = False
        '
        'LCD_X_SIZE
        '
        Me.LCD_X_SIZE.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LCD_X_SIZE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCD_X_SIZE.ForeColor = System.Drawing.Color.White
        Me.LCD_X_SIZE.Location = New System.Drawing.Point(27, 161)
        Me.LCD_X_SIZE.Name = "LCD_X_SIZE"
        Me.LCD_X_SIZE.Size = New System.Drawing.Size(100, 23)
        Me.LCD_X_SIZE.TabIndex = 63
        '
        'LCD_Y_SIZE
        '
        Me.LCD_Y_SIZE.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LCD_Y_SIZE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCD_Y_SIZE.ForeColor = System.Drawing.Color.White
        Me.LCD_Y_SIZE.Location = New System.Drawing.Point(133, 161)
        Me.LCD_Y_SIZE.Name = "LCD_Y_SIZE"
        Me.LCD_Y_SIZE.Size = New System.Drawing.Size(104, 23)
        Me.LCD_Y_SIZE.TabIndex = 64
        '
        'Clear
        '
        Me.Clear.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Clear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Clear.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Clear.Location = New System.Drawing.Point(469, 463)
        Me.Clear.Name = "Clear"
        Me.Clear.Size = New System.Drawing.Size(104, 34)
        Me.Clear.TabIndex = 65
        Me.Clear.Text = "Clear"
        Me.Clear.UseVisualStyleBackColor = False
        '
        'Progress
        '
        Me.Progress.Location = New System.Drawing.Point(27, 542)
        Me.Progress.Name = "Progress"
        Me.Progress.Size = New System.Drawing.Size(546, 23)
        Me.Progress.TabIndex = 49
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(13, 120)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 16)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Display Area Size (mm):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(24, 142)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 16)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "Width"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(130, 142)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 16)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "Height"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(13, 192)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 16)
        Me.Label6.TabIndex = 74
        Me.Label6.Text = "Display Resolution:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(130, 214)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 16)
        Me.Label7.TabIndex = 76
        Me.Label7.Text = "Height"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(24, 214)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 16)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "Width"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(13, 263)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(129, 16)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "Number of Grids:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(130, 285)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 16)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "Height"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(24, 285)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 16)
        Me.Label11.TabIndex = 78
        Me.Label11.Text = "Width"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(13, 335)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(166, 16)
        Me.Label12.TabIndex = 80
        Me.Label12.Text = "Measuring Start from:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(130, 373)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 16)
        Me.Label13.TabIndex = 82
        Me.Label13.Text = "Height"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(24, 373)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 16)
        Me.Label14.TabIndex = 81
        Me.Label14.Text = "Width"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(13, 423)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(153, 16)
        Me.Label15.TabIndex = 83
        Me.Label15.Text = "Starting Brightness:"
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.Silver
        Me.MenuStrip.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_file, Me.Menu_tools})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(600, 28)
        Me.MenuStrip.TabIndex = 84
        Me.MenuStrip.Text = "MenuStrip"
        '
        'Menu_file
        '
        Me.Menu_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveFilesToolStripMenuItem, Me.LoadFilesToolStripMenuItem})
        Me.Menu_file.Name = "Menu_file"
        Me.Menu_file.Size = New System.Drawing.Size(44, 24)
        Me.Menu_file.Text = "File"
        '
        'SaveFilesToolStripMenuItem
        '
        Me.SaveFilesToolStripMenuItem.Enabled = False
        Me.SaveFilesToolStripMenuItem.Name = "SaveFilesToolStripMenuItem"
        Me.SaveFilesToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.SaveFilesToolStripMenuItem.Text = "Save Files"
        '
        'LoadFilesToolStripMenuItem
        '
        Me.LoadFilesToolStripMenuItem.Name = "LoadFilesToolStripMenuItem"
        Me.LoadFilesToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.LoadFilesToolStripMenuItem.Text = "Load Files"
        '
        'Menu_tools
        '
        Me.Menu_tools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowSerialNumberToolStripMenuItem, Me.RebootMaskCreatorToolStripMenuItem, Me.OpenPIXLREDITORToolStripMenuItem, Me.ReportAProblemToolStripMenuItem, Me.SoftwareToturialToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.Menu_tools.Name = "Menu_tools"
        Me.Menu_tools.Size = New System.Drawing.Size(56, 24)
        Me.Menu_tools.Text = "Tools"
        '
        'ShowSerialNumberToolStripMenuItem
        '
        Me.ShowSerialNumberToolStripMenuItem.Enabled = False
        Me.ShowSerialNumberToolStripMenuItem.Name = "ShowSerialNumberToolStripMenuItem"
        Me.ShowSerialNumberToolStripMenuItem.Size = New System.Drawing.Size(214, 24)
        Me.ShowSerialNumberToolStripMenuItem.Text = "Show Serial Number"
        '
        'RebootMaskCreatorToolStripMenuItem
        '
        Me.RebootMaskCreatorToolStripMenuItem.Enabled = False
        Me.RebootMaskCreatorToolStripMenuItem.Name = "RebootMaskCreatorToolStripMenuItem"
        Me.RebootMaskCreatorToolStripMenuItem.Size = New System.Drawing.Size(214, 24)
        Me.RebootMaskCreatorToolStripMenuItem.Text = "Reboot MaskCreator"
        '
        'OpenPIXLREDITORToolStripMenuItem
        '
        Me.OpenPIXLREDITORToolStripMenuItem.Name = "OpenPIXLREDITORToolStripMenuItem"
        Me.OpenPIXLREDITORToolStripMenuItem.Size = New System.Drawing.Size(214, 24)
        Me.OpenPIXLREDITORToolStripMenuItem.Text = "Open PIXLR EDITOR"
        '
        'ReportAProblemToolStripMenuItem
        '
        Me.ReportAProblemToolStripMenuItem.Name = "ReportAProblemToolStripMenuItem"
        Me.ReportAProblemToolStripMenuItem.Size = New System.Drawing.Size(214, 24)
        Me.ReportAProblemToolStripMenuItem.Text = "Report a problem"
        '
        'SoftwareToturialToolStripMenuItem
        '
        Me.SoftwareToturialToolStripMenuItem.Name = "SoftwareToturialToolStripMenuItem"
        Me.SoftwareToturialToolStripMenuItem.Size = New System.Drawing.Size(214, 24)
        Me.SoftwareToturialToolStripMenuItem.Text = "Software Toturial"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(214, 24)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(248, 37)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 16)
        Me.Label16.TabIndex = 85
        Me.Label16.Text = "Receiving Data:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(134, 448)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(93, 16)
        Me.Label17.TabIndex = 86
        Me.Label17.Text = "to 255 (RGB)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(13, 354)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(189, 16)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "(Current Measuring Grid)"
        '
        'MaskCreator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(600, 577)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Clear)
        Me.Controls.Add(Me.LCD_Y_SIZE)
        Me.Controls.Add(Me.LCD_X_SIZE)
        Me.Controls.Add(Me.Alignment)
        Me.Controls.Add(Me.Calibrate)
        Me.Controls.Add(Me.StartColor)
        Me.Controls.Add(Me.TextBox)
        Me.Controls.Add(Me.StartFromY)
        Me.Controls.Add(Me.StartFromX)
        Me.Controls.Add(Me.SetGrid)
        Me.Controls.Add(Me.Progress)
        Me.Controls.Add(Me.GridY)
        Me.Controls.Add(Me.GridX)
        Me.Controls.Add(Me.ScreenResY)
        Me.Controls.Add(Me.ScreenResX)
        Me.Controls.Add(Me.Receive)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "MaskCreator"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MaskCreator 1.4.1"
        Me.TransparencyKey = System.Drawing.Color.Gray
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Com_status As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCommPorts As System.Windows.Forms.ComboBox
    Friend WithEvents Connect_button As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Receive As System.Windows.Forms.TextBox
    Friend WithEvents ScreenResY As System.Windows.Forms.TextBox
    Friend WithEvents GridX As System.Windows.Forms.TextBox
    Friend WithEvents GridY As System.Windows.Forms.TextBox
    Friend WithEvents SetGrid As System.Windows.Forms.Button
    Friend WithEvents StartFromX As System.Windows.Forms.TextBox
    Friend WithEvents StartFromY As System.Windows.Forms.TextBox
    Friend WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents StartColor As System.Windows.Forms.TextBox
    Friend WithEvents Calibrate As System.Windows.Forms.Button
    Friend WithEvents Alignment As System.Windows.Forms.Button
    Friend WithEvents LCD_X_SIZE As System.Windows.Forms.TextBox
    Friend WithEvents LCD_Y_SIZE As System.Windows.Forms.TextBox
    Friend WithEvents Clear As System.Windows.Forms.Button
    Friend WithEvents ScreenResX As System.Windows.Forms.TextBox
    Friend WithEvents Progress As System.Windows.Forms.ProgressBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents Menu_file As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_tools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowSerialNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenPIXLREDITORToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportAProblemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoftwareToturialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RebootMaskCreatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
