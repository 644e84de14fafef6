Imports System.IO

''' <summary>
''' Main window. It runs the patch-by-patch measuring sweep over the serial port, turns the readings
''' into one colour per grid, and saves and loads the results. Form2 is the window placed on the
''' second display.
''' </summary>
Public Class MaskCreator
    Inherits System.Windows.Forms.Form

    Dim ScreenResX_value As Integer = 2560
    Dim ScreenResY_value As Integer = 1440
    Dim GridX_value As Integer = 12
    Dim GridY_value As Integer = 7
    Dim current_grid_x As Integer = 1
    Dim current_grid_y As Integer = 1
    Dim start_color As Integer = 160
    Dim current_color As Integer
    Dim Reading_flag As Boolean = False
    Dim sleep_time As Integer = 20
    ''' <summary>
    ''' The first index is the shown colour 0..255 and the second is the flat grid index, so GridX *
    ''' GridY may not exceed 10001.
    ''' </summary>
    Dim data(255, 10000) As Integer
    ''' <summary>
    ''' This is indexed (column, row). SaveFiles reads column GridX and row GridY, so each must stay
    ''' at or below 100.
    ''' </summary>
    Dim cali_data(100, 100) As Integer
    Dim LCD_X As Integer
    Dim LCD_Y As Integer
    Dim Progress_step As Integer
    Dim saved_flag As Boolean = False
    Dim max_brightness As Byte = 0
    Dim min_brightness As Byte = 255
    Dim ave_data As Long = 0
    Dim masked_total As Long = 0
    Dim un_masked_total As Long = 0
    Dim magnification As Double = 0
    Dim strDate As String
    Delegate Sub myDelegate() 'delegate sub for the autoupdate process



    Private Sub MaskCreator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        'Cycle through all PORT names returned by the Framework and add them to
        'the ComboBox.
        For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1

            'Add the PORT name to our ComboBox
            cboCommPorts.Items.Add(My.Computer.Ports.SerialPortNames(i))

        Next

        'Check and Ensure our ComboBox contains PORTS.
        If cboCommPorts.Items.Count > 0 Then

            'Select the first PORT in our ComboBox by default.
            cboCommPorts.SelectedIndex = 0

        End If

        StartColor.Text = start_color
        current_color = start_color

        ScreenResX.Text = ScreenResX_value
        ScreenResY.Text = ScreenResY_value
        GridX.Text = GridX_value
        GridY.Text = GridY_value
        StartFromX.Text = current_grid_x
        StartFromY.Text = current_grid_y

        LCD_X_SIZE.Text = 121
        LCD_Y_SIZE.Text = 68
        ' This is the number of pixels spanned by 8 mm. 2560 * 8 / 121 = 169.3 is stored as 169,
        ' and 1440 * 8 / 68 = 169.4 is also stored as 169.
        LCD_X = ScreenResX_value * 8 / LCD_X_SIZE.Text
        LCD_Y = ScreenResY_value * 8 / LCD_Y_SIZE.Text

        saved_flag = False

    End Sub

    Private Sub Connect()
        '(Re)define our SerialPort object and its various properties.
        'Most of these are self explanatory.
        If SerialPort1.IsOpen Then SerialPort1.Close()
        'Attempt to open the PORT.

        Try

            'We re-set the PortName property of our SerialPort
            'object to the name of the PORT selected in our ComboBox.
            'This WILL throw an exception if the PORT is already open,
            'OR if PORT doesn't exist!
            With SerialPort1
                .PortName = cboCommPorts.Text
                .BaudRate = 9600
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
            End With


            'Open our SerialPort connection
            SerialPort1.Open()

            'Update our labels etc to provide us feedback if
            'operation was successful.
            Com_status.Text = "Connected." + vbCrLf

            ' These items write to the port, so they are enabled only once Open has succeeded.
            ShowSerialNumberToolStripMenuItem.Enabled = True
            RebootMaskCreatorToolStripMenuItem.Enabled = True

        Catch ex As Exception

            'Could NOT open the SerialPort so warn the user...

            MsgBox("Cannot connect to ELROTIX MaskCreator.", MsgBoxStyle.Critical, "MaskCreator Software")

        End Try
    End Sub

    Sub updateTemp()
        Dim TempData As String = SerialPort1.ReadLine()
        ' This hides the alignment markers so only the measuring patch is lit.
        Form2.PictureBox1.Visible = False
        Form2.PictureBox2.Visible = False
        Form2.PictureBox3.Visible = False
        Form2.PictureBox4.Visible = False
        ' Readings are stored only after a line beginning with "Data" has been seen. Timer2_Tick
        ' clears the flag at the end of each grid, so every grid needs its own header line.
        If Reading_flag = True Then 'detect the data flag
            Receive.Text = Receive.Text + TempData + "."
            ' The flat index is row-major from 1-based grid coordinates: grid (3, 2) on a 12-wide
            ' grid lands at 2 + 12 * 1 = 14. Each reading is stored as 1023 minus the value
            ' received, so a line of "1000" is kept as 23. A reading answers the "S" sent while the
            ' colour below current_color was shown; the one that comes with "Data", before any
            ' patch is shown, is stored under start_color and overwritten by that colour's reading.
            data(Math.Max(current_color - 1, start_color), current_grid_x - 1 + GridX_value * (current_grid_y - 1)) = 1023 - CDbl(TempData)
            drawing_box()
        Else
            If Mid(TempData, 1, 4) = "Data" Then
                Receive.Text = Receive.Text + TempData + CStr(current_grid_x) + "/" + CStr(current_grid_y) + vbCrLf
                Reading_flag = True
            Else
                Receive.Text = Receive.Text + TempData + vbCrLf 'if not troubleshooting remove this line
            End If
        End If
    End Sub

    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' DataReceived runs on a thread-pool thread, so updateTemp, which reads the port and
        ' writes to controls, is run on the UI thread through Invoke. ReadLine then holds the UI
        ' until a full line arrives.
        Receive.Invoke(New myDelegate(AddressOf Me.updateTemp))  'invoke to change the text on the form
    End Sub

    ' SendData subroutine with two parameters.
    Sub senddata(ByVal display As String, Optional ByVal sdata As String = "sdata")
        Try
            ' Commands sent here end in CR LF, while Timer2_Tick and the menu handlers send single
            ' characters with no line end.
            SerialPort1.Write(sdata + vbCr + vbLf)
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Connect_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Connect_button.Click
        Dim secondScreen As Screen

        If Screen.AllScreens.Length > 1 Then
            Connect()
            Form2.Close()
            secondScreen = Screen.AllScreens(1)
            Form2.StartPosition = FormStartPosition.Manual
            Form2.Location = secondScreen.Bounds.Location
            Form2.Size = New Size(ScreenResX_value, ScreenResY_value)
            Form2.Show()

        Else
            MsgBox("No external display detected.", MsgBoxStyle.Critical, "MaskCreator Software")
        End If
    End Sub

    Private Sub SetGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetGrid.Click

        ' Non-numeric text in any of these boxes throws on conversion.
        ScreenResX_value = CDbl(ScreenResX.Text)
        ScreenResY_value = CDbl(ScreenResY.Text)
        GridX_value = CDbl(GridX.Text)
        GridY_value = CDbl(GridY.Text)
        ' start_color must be 0..255. It indexes data and is used directly as a grey level.
        start_color = StartColor.Text
        current_color = start_color
        current_grid_x = CDbl(StartFromX.Text)
        current_grid_y = CDbl(StartFromY.Text)
        ' Assigning to an Integer rounds half to even. 100 / 84 = 1.19 gives 1, so a 12 x 7 grid
        ' fills the bar only to 84. 200 grids give 0.5, which rounds to 0.
        Progress_step = 100 / (GridX_value * GridY_value)


    End Sub

    Private Sub drawing_box()
        Dim grid_size_x As Integer
        Dim grid_size_y As Integer
        Dim grey As Integer
        ' Cell sizes are rounded to whole pixels. 2560 / 12 = 213.3 gives 213, so 12 cells cover
        ' 2556. 1440 / 7 = 205.7 gives 206, so 7 cells reach 1442.
        grid_size_x = ScreenResX_value / GridX_value
        grid_size_y = ScreenResY_value / GridY_value
        TextBox.Text = "Acquiring Data..."
        Form2.PictureBox.Width = grid_size_x
        Form2.PictureBox.Height = grid_size_y
        Form2.PictureBox.Location = New Point(grid_size_x * (current_grid_x - 1), grid_size_y * (current_grid_y - 1))
        Form2.PictureBox.Visible = True
        ' After the reading of 255, current_color is 256 and 255 stays shown until "E".
        grey = Math.Min(current_color, 255)
        Form2.PictureBox.BackColor = Color.FromArgb(grey, grey, grey)
        Timer2.Interval = sleep_time
        Timer2.Start()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If current_color = 256 Then
            SerialPort1.Write("E") 'sending data request.
            ' Math.Min keeps the value within Maximum, since a rounded step can overshoot: 6 grids
            ' give 17 * 6 = 102.
            Progress.Value = Math.Min(Progress.Maximum, Progress.Value + Progress_step)
            Form2.PictureBox.Visible = False
            ' Set one below start_color because the increment at the end of this sub brings the
            ' next grid back to start_color.
            current_color = start_color - 1
            Reading_flag = False
            Receive.Text = Receive.Text + vbCrLf

            current_grid_x = current_grid_x + 1
            TextBox.Text = "Move to the next grid."

            If current_grid_x = (GridX_value + 1) Then
                current_grid_x = 1
                current_grid_y = current_grid_y + 1
                If current_grid_y = (GridY_value + 1) Then
                    current_grid_y = 1
                    Calibrate.Enabled = True
                    TextBox.Text = "Measuring Completed!"
                End If
            End If

            Receive.SelectionStart = Receive.TextLength
            Receive.ScrollToCaret()

        Else
            SerialPort1.Write("S") 'sending data request.
        End If

        StartFromX.Text = current_grid_x
        StartFromY.Text = current_grid_y

        ' The increment comes after "S" is sent, so the reply handled in updateTemp is stored
        ' under the colour one below, the colour shown when "S" went out, and drawing_box then
        ' shows the advanced colour.
        current_color = current_color + 1
        ' The timer fires once per patch. drawing_box restarts it after each stored reading, so
        ' the sweep advances only as fast as the device answers.
        Timer2.Stop()
    End Sub

    Private Sub Calibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calibrate.Click
        ' This holds one colour per grid, so GridX * GridY must stay at or below 1001.
        Dim cali_data_temp(1000) As Integer
        Dim brightest_reading As Integer
        Dim current_x As Integer
        Dim current_y As Integer
        Dim nearest_color As Integer
        Dim min_bright_temp As Integer = 255

        brightest_reading = 0
        max_brightness = 0
        min_brightness = 255
        ave_data = 0
        masked_total = 0
        un_masked_total = 0
        magnification = 0

        'Span through the data to find and record the brightest reading at full color.
        For current_x = 0 To GridX_value * GridY_value - 1
            ' brightest_reading ends as the highest colour-255 reading over all grids. Every grid is
            ' matched against it.
            If data(255, current_x) > brightest_reading Then
                brightest_reading = data(255, current_x)
            End If
        Next

        'For each grid, find the color # whose reading is closest to the brightest reading.
        For current_x = 0 To GridX_value * GridY_value - 1
            For current_y = start_color To 255
                ' Because the test is <=, a tie goes to the higher colour. If no colour comes
                ' within 255 of the target, nearest_color keeps the previous grid's result, or 0
                ' for the first grid.
                If Math.Abs(data(current_y, current_x) - brightest_reading) <= min_bright_temp Then
                    min_bright_temp = Math.Abs(data(current_y, current_x) - brightest_reading)
                    nearest_color = current_y
                End If
                ' This is written on every pass. Only the value after colour 255 counts.
                cali_data_temp(current_x) = nearest_color
            Next
            min_bright_temp = 255
        Next

        'Format the data to seperate the color # for each grid.
        For current_y = 0 To GridY_value - 1
            For current_x = 0 To GridX_value - 1
                cali_data(current_x, current_y) = cali_data_temp(current_y * GridX_value + current_x)
            Next
        Next

        'Finding the max, min, and average color # overall.
        For current_y = 0 To GridY_value - 1
            For current_x = 0 To GridX_value - 1
                ave_data = cali_data(current_x, current_y) + ave_data
                masked_total = cali_data(current_x, current_y) + masked_total
                If cali_data(current_x, current_y) >= max_brightness Then
                    max_brightness = cali_data(current_x, current_y)
                End If
                If cali_data(current_x, current_y) <= min_brightness Then
                    min_brightness = cali_data(current_x, current_y)
                End If
            Next
        Next
        ' The sum is divided by the grid count, so 84 grids give sum / 84.
        ave_data = Int(ave_data / (GridX_value * GridY_value))
        un_masked_total = 255 * (GridX_value * GridY_value)

        'Provide magnification factor for the UV mask profile to ensure each point receives equal amount of UV light.
        magnification = 1.7 * un_masked_total / masked_total

        Receive.Text = Receive.Text + vbCrLf
        Receive.Text = Receive.Text + "Calibration Info:" + vbCrLf
        Receive.Text = Receive.Text + "Max brightness = " + CStr(max_brightness) + vbCrLf
        Receive.Text = Receive.Text + "Min brightness = " + CStr(min_brightness) + vbCrLf
        Receive.Text = Receive.Text + "Ave brightness = " + CStr(ave_data) + vbCrLf
        ' Mid keeps the first four characters, so 2.1417 shows as "2.14", truncated rather than
        ' rounded.
        Receive.Text = Receive.Text + "Curing time magnification = " + Mid(CStr(magnification), 1, 4) + vbCrLf

        SaveFilesToolStripMenuItem.Enabled = True
        TextBox.Text = "Mask Profile Created."

        saved_flag = False

        Receive.SelectionStart = Receive.TextLength
        Receive.ScrollToCaret()

    End Sub

    Private Sub Alignment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Alignment.Click
        Dim grid_size_x As Integer
        Dim grid_size_y As Integer
        grid_size_x = ScreenResX_value / GridX_value
        grid_size_y = ScreenResY_value / GridY_value

        'Draw marker box (an 8mm square)
        Form2.PictureBox1.Width = LCD_X
        Form2.PictureBox1.Height = LCD_Y
        'This will be the upper left corner for LCDs.
        Form2.PictureBox1.Location = New Point(grid_size_x / 2 - LCD_X / 2, grid_size_y / 2 - LCD_Y / 2)
        Form2.PictureBox1.Visible = True
        Form2.PictureBox1.BackColor = Color.White

        'Draw the black inside of the marker box
        Form2.PictureBox2.Width = LCD_X - 4
        Form2.PictureBox2.Height = LCD_Y - 4
        'This will be the upper left corner for LCDs.
        Form2.PictureBox2.Location = New Point(grid_size_x / 2 - (LCD_X - 4) / 2, grid_size_y / 2 - (LCD_Y - 4) / 2)
        Form2.PictureBox2.Visible = True
        Form2.PictureBox2.BackColor = Color.Black

        'Draw marker box (an 8mm square)
        Form2.PictureBox3.Width = LCD_X
        Form2.PictureBox3.Height = LCD_Y
        'This will be the lower right corner for LCDs.
        Form2.PictureBox3.Location = New Point(grid_size_x * (GridX_value - 1) + (grid_size_x / 2 - LCD_X / 2), grid_size_y * (GridY_value - 1) + (grid_size_y / 2 - LCD_Y / 2))
        Form2.PictureBox3.Visible = True
        Form2.PictureBox3.BackColor = Color.White

        'Draw the black inside of the marker box
        Form2.PictureBox4.Width = LCD_X - 4
        Form2.PictureBox4.Height = LCD_Y - 4
        'This will be the lower right corner for LCDs.
        Form2.PictureBox4.Location = New Point(grid_size_x * (GridX_value - 1) + (grid_size_x / 2 - (LCD_X - 4) / 2), grid_size_y * (GridY_value - 1) + (grid_size_y / 2 - (LCD_Y - 4) / 2))
        Form2.PictureBox4.Visible = True
        Form2.PictureBox4.BackColor = Color.Black
    End Sub

    Private Sub Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear.Click
        Form2.PictureBox.Visible = False
        Form2.PictureBox1.Visible = False
        Form2.PictureBox2.Visible = False
        Form2.PictureBox3.Visible = False
        Form2.PictureBox4.Visible = False
        Receive.Text = ""
    End Sub

    Private Sub SaveFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveFilesToolStripMenuItem.Click

        Dim x As Integer
        Dim y As Integer
        Dim bitmap As Bitmap
        Dim color_temp As Integer
        Dim box_width As Integer
        Dim box_height As Integer
        Dim cali_data_temp(200, 200) As Integer
        Dim cali_data_temp_final(400, 400) As Integer

        ' HH is the 24-hour clock, so saves twelve hours apart on the same day get their own
        ' prefix. The trailing space separates the prefix from each file name.
        strDate = Date.Now().ToString("ddMMMyyyy-HH.mm.ss ")

        Receive.Text = Receive.Text + vbCrLf + "File prefix: " + strDate

        'Saving MaskProfile data
        If Dir(Application.StartupPath & "\ELROTIX MaskCreator Output Files", FileAttribute.Directory) = "" Then
            MkDir(Application.StartupPath & "\ELROTIX MaskCreator Output Files")
        End If

        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\ELROTIX MaskCreator Output Files\" + strDate + "SensorData.dat") Then
            Kill(Application.StartupPath & "\ELROTIX MaskCreator Output Files\" + strDate + "SensorData.dat")
        End If

        ' LoadFilesToolStripMenuItem_Click reads this file back line by line in exactly this
        ' order. Print adds no line end, so every value carries an explicit CR LF.
        FileOpen(1, Application.StartupPath & "\ELROTIX MaskCreator Output Files\" + strDate + "SensorData.dat", OpenMode.Output)

        Print(1, "ELROTIX MaskCreator Sensor Data" + vbCrLf)

        Print(1, strDate + vbCrLf)
        Print(1, "Machine Settings:" + vbCrLf)
        Print(1, LCD_X_SIZE.Text + vbCrLf)
        Print(1, LCD_Y_SIZE.Text + vbCrLf)
        Print(1, CStr(ScreenResX_value) + vbCrLf)
        Print(1, CStr(ScreenResY_value) + vbCrLf)
        Print(1, CStr(GridX_value) + vbCrLf)
        Print(1, CStr(GridY_value) + vbCrLf)
        Print(1, CStr(start_color) + vbCrLf)

        For y = 1 To GridX_value * GridY_value
            Print(1, "Data " + CStr(y) + vbCrLf)
            ' Only colours start_color..255 are written, which is 256 - start_color values per
            ' grid (96 with the default 160).
            For x = start_color To 255
                Print(1, CStr(data(x, y - 1)) + vbCrLf)
            Next
        Next

        FileClose(1)

        'Saving Calibration Info.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\ELROTIX MaskCreator Output Files\" + strDate + "Calibration Info.txt") Then
            Kill(Application.StartupPath & "\ELROTIX MaskCreator Output Files\" + strDate + "Calibration Info.txt")
        End If
        FileOpen(2, Application.StartupPath & "\ELROTIX MaskCreator Output Files\" + strDate + "Calibration Info.txt", OpenMode.Output)
        Print(2, "ELROTIX MaskCreator Calibration Info" + vbCrLf + vbCrLf)
        Print(2, "Max brightness = " + CStr(max_brightness) + vbCrLf)
        Print(2, "Min brightness = " + CStr(min_brightness) + vbCrLf)
        Print(2, "Ave brightness = " + CStr(ave_data) + vbCrLf)
        Print(2, "Curing time magnification = " + Mid(CStr(magnification), 1, 4))

        FileClose(2)

        'Outputing PNG file second screen display.
        'Create/Re-draw the whole base form onto a new blank bitmap
        'The size of the Picture Box depends on the resolution of the external display
        'So the bitmap should be a full screen bitmap that we will read in from the image file
        'and draw. 
        Form2.PictureBox1.Visible = False
        Form2.PictureBox2.Visible = False
        Form2.PictureBox3.Visible = False
        Form2.PictureBox4.Visible = False
        Form2.PictureBox.Width = ScreenResX_value
        Form2.PictureBox.Height = ScreenResY_value
        Form2.PictureBox.Location = New Point(0, 0)
        Form2.PictureBox.Visible = True
        Form2.PictureBox.BackColor = Color.White
        bitmap = New Bitmap(Form2.PictureBox.Width, Form2.PictureBox.Height)
        ' The mask has 4G - 3 cells per axis, the size after two midpoint doublings. A 12 x 7 grid
        ' gives 45 x 25 cells of 57 x 58 px (2560 / 45 = 56.9, 1440 / 25 = 57.6). Since 45 * 57 =
        ' 2565, the last column is cut at the bitmap edge.
        box_width = Math.Round(ScreenResX_value / (GridX_value * 4 - 3))
        box_height = Math.Round(ScreenResY_value / (GridY_value * 4 - 3))

        'Clear the entire bitmap
        Using g As Graphics = Graphics.FromImage(bitmap), brush As New SolidBrush(Color.White)
            g.FillRectangle(brush, 0, 0, ScreenResX_value, ScreenResY_value)
        End Using

        ' In these loops y walks columns and x walks rows, matching cali_data(column, row).
        ' Measured values go to even positions, and the passes below fill the odd positions
        ' between them, turning G samples into 2G - 1.
        For x = 0 To GridY_value
            For y = 0 To GridX_value
                cali_data_temp(y * 2, x * 2) = cali_data(y, x)
            Next
        Next

        For x = 0 To GridY_value
            For y = 0 To GridX_value - 1
                ' Int truncates each average, so (200 + 201) / 2 = 200.5 becomes 200.
                cali_data_temp(y * 2 + 1, x * 2) = Int((cali_data_temp(y * 2, x * 2) + cali_data_temp(y * 2 + 2, x * 2)) / 2)
            Next
        Next

        For y = 0 To GridX_value
            For x = 0 To GridY_value - 1
                cali_data_temp(y * 2, x * 2 + 1) = Int((cali_data_temp(y * 2, x * 2) + cali_data_temp(y * 2, x * 2 + 2)) / 2)
            Next
        Next

        For x = 0 To GridY_value - 1
            For y = 0 To GridX_value - 1
                ' Centre cells average neighbours filled by the two passes above, so those passes
                ' must run first.
                cali_data_temp(y * 2 + 1, x * 2 + 1) = Int((cali_data_temp(y * 2 + 1, x * 2) + cali_data_temp(y * 2, x * 2 + 1) + cali_data_temp(y * 2 + 1, x * 2 + 2) + cali_data_temp(y * 2 + 2, x * 2 + 1)) / 4)
            Next
        Next


        ' This is a second doubling of the same kind: 2G - 1 samples become 4G - 3, so 12 grids
        ' become 23 and then 45 columns.
        For x = 0 To 2 * GridY_value
            For y = 0 To 2 * GridX_value
                cali_data_temp_final(y * 2, x * 2) = cali_data_temp(y, x)
            Next
        Next

        For x = 0 To 2 * GridY_value - 1
            For y = 0 To 2 * GridX_value - 1
                cali_data_temp_final(y * 2 + 1, x * 2) = Int((cali_data_temp_final(y * 2, x * 2) + cali_data_temp_final(y * 2 + 2, x * 2)) / 2)
            Next
        Next

        For y = 0 To 2 * GridX_value - 1
            For x = 0 To 2 * GridY_value - 1
                cali_data_temp_final(y * 2, x * 2 + 1) = Int((cali_data_temp_final(y * 2, x * 2) + cali_data_temp_final(y * 2, x * 2 + 2)) / 2)
            Next
        Next

        For x = 0 To 2 * GridY_value - 2
            For y = 0 To 2 * GridX_value - 2
                cali_data_temp_final(y * 2 + 1, x * 2 + 1) = Int((cali_data_temp_final(y * 2 + 1, x * 2) + cali_data_temp_final(y * 2, x * 2 + 1) + cali_data_temp_final(y * 2 + 1, x * 2 + 2) + cali_data_temp_final(y * 2 + 2, x * 2 + 1)) / 4)
            Next
        Next

        'Draw the background first and then draw the top_form data over it.
        For x = 0 To 4 * GridY_value - 4
            For y = 0 To 4 * GridX_value - 4
                color_temp = cali_data_temp_final(y, x)

                'Draw the box for this point
                ' color_temp must be 0..255, or Color.FromArgb throws.
                Using g As Graphics = Graphics.FromImage(bitmap), brush As New SolidBrush(Color.FromArgb(color_temp, color_temp, color_temp))
                    g.FillRectangle(brush, y * box_width, x * box_height, box_width, box_height)
                End Using
            Next
        Next

        'Show the new bitmap on Form2, in place of the last save's
        If Form2.PictureBox.Image IsNot Nothing Then Form2.PictureBox.Image.Dispose()
        Form2.PictureBox.Image = bitmap

        'Output this screen to a PNG file
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\ELROTIX MaskCreator Output Files\" + strDate + "Mask Profile.png") Then
            Kill(Application.StartupPath & "\ELROTIX MaskCreator Output Files\" + strDate + "Mask Profile.png")
        End If
        ' With no format given, the in-memory Bitmap is written with the PNG encoder. The encoder opens
        ' the path itself, past Mono's path mapping, so the backslashes become the platform's separator.
        Form2.PictureBox.Image.Save((Application.StartupPath & "\ELROTIX MaskCreator Output Files\" + strDate + "Mask Profile.png").Replace("\", Path.DirectorySeparatorChar))

        MsgBox("Files Saved at Output Files folder.", MsgBoxStyle.OKOnly, "MaskCreator Software | Save Files")

        saved_flag = True
    End Sub

    Private Sub LoadFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadFilesToolStripMenuItem.Click
        Dim line_temp As String
        Dim x As Integer
        Dim y As Integer
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' VB's = treats Nothing and an empty string as equal, so a dialog closed without a file
        ' name exits here.
        If OpenFileDialog1.FileName = Nothing Then
            Exit Sub
        End If
        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)

        ' This skips the title, date and "Machine Settings:" lines written by SaveFiles.
        line_temp = LineInput(1)
        line_temp = LineInput(1)
        line_temp = LineInput(1)
        LCD_X_SIZE.Text = LineInput(1)
        LCD_Y_SIZE.Text = LineInput(1)
        ScreenResX_value = LineInput(1)
        ScreenResY_value = LineInput(1)
        GridX_value = LineInput(1)
        GridY_value = LineInput(1)
        start_color = LineInput(1)
        StartColor.Text = start_color
        ScreenResX.Text = ScreenResX_value
        ScreenResY.Text = ScreenResY_value
        GridX.Text = GridX_value
        GridY.Text = GridY_value
        ' These are recomputed from the loaded sizes. A size of 0 in the file makes the conversion
        ' to Integer throw.
        LCD_X = ScreenResX_value * 8 / LCD_X_SIZE.Text
        LCD_Y = ScreenResY_value * 8 / LCD_Y_SIZE.Text

        For y = 1 To GridX_value * GridY_value
            ' This discards the "Data n" line in front of each grid's readings.
            line_temp = LineInput(1)
            For x = start_color To 255
                ' The file must hold 256 - start_color readings per grid, or LineInput reads past
                ' the end and throws.
                data(x, y - 1) = CDbl(LineInput(1))
            Next
        Next

        FileClose(1)

        SaveFilesToolStripMenuItem.Enabled = True
        Calibrate.Enabled = True

        saved_flag = False

    End Sub

    Private Sub ShowSerialNumberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowSerialNumberToolStripMenuItem.Click
        SerialPort1.Write("M")
    End Sub

    Private Sub OpenPIXLREDITORToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenPIXLREDITORToolStripMenuItem.Click
        Dim strpath As String
        Dim msgtemp As Integer

        If saved_flag = True Then
            strpath = Application.StartupPath & "\ELROTIX MaskCreator Output Files\" + strDate + "Mask Profile.png"
            Clipboard.SetText(strpath)
            msgtemp = MsgBox("A web browser will open and direct you to PIXLR EDITOR." + vbCrLf + "You can paste the Mask PNG file's location to open it.", MsgBoxStyle.OKCancel, "MaskCreator Software | PIXLR EDITOR")
        Else
            msgtemp = MsgBox("A web browser will open and direct you to PIXLR EDITOR.", MsgBoxStyle.OKCancel, "MaskCreator Software | PIXLR EDITOR")
        End If

        If msgtemp = vbOK Then
            System.Diagnostics.Process.Start("https://pixlr.com/editor/")
        End If

    End Sub

    Private Sub ReportAProblemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportAProblemToolStripMenuItem.Click
        Dim objOutlook As Object
        Dim objMail As Object
        objOutlook = CreateObject("Outlook.Application")
        If objOutlook Is Nothing Then Exit Sub
        objMail = objOutlook.CreateItem(0)
        objMail.To = "support@vendor.example"
        objMail.subject = "ELROTIX MaskCreator Problem Report"
        objMail.body = "Problem details:" + vbCrLf + vbCrLf + vbCrLf + "____________" + vbCrLf + "Instruction:" + vbCrLf + "Please describe your application, the problem you have run into and how or when the problem will occur as detail as you can. Please provide the serial number of your MaskCreator hardware. If you are using the MaskCreator on a ELROTIX 3D printer, please provide the serial number as well. If you not using the MaskCreator on other 3D printers, please tell us the brand and model of the printer you are using. We will look into the problem and working on a fix. If a new version is available with the problem fixed, you will receive an email notification." + vbCrLf + vbCrLf + "Sincerely," + vbCrLf + "ELROTIX Engineering Team."
        If objMail.Display = False Then objMail.Display(True)
    End Sub

    Private Sub SoftwareToturialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftwareToturialToolStripMenuItem.Click
        Dim msgtemp As Integer

        msgtemp = MsgBox("A web browser will open and direct you to the Toturial website.", MsgBoxStyle.OKCancel, "MaskCreator Software | Tutorial")

        If msgtemp = vbOK Then
            System.Diagnostics.Process.Start("http://www.vendor.example/maskcreator-tutorial/")
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("ELROTIX MaskCreator" + vbCrLf + "Build Version: 1.4.1" + vbCrLf + "Release Data: 1-7-2018", MsgBoxStyle.OKOnly, "MaskCreator Software | About")
    End Sub

    Private Sub RebootMaskCreatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RebootMaskCreatorToolStripMenuItem.Click
        SerialPort1.Write("R")
    End Sub
End Class
