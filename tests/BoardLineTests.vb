''' <summary>The jobs that talk to the sensor board, through the stand-in board on a socat line.</summary>
Public Class BoardLineTests
    Inherits FormTests
    Implements IClassFixture(Of BoardLine)

    ''' <summary>
    ''' One board line serves every test in this class, since xUnit builds the fixture once for the
    ''' class and hands the same instance to each test's constructor.
    ''' </summary>
    Private ReadOnly board As BoardLine

    Public Sub New(ByVal board As BoardLine)
        Me.board = board
        ' xUnit makes a new instance for each test, so each test starts one more background
        ' watcher. The lambda reads form.SerialPort1 afresh on every round, so the watcher follows
        ' whichever port object the form holds.
        Global.MaskCreatorSoftware.My.MyApplication.RaiseDataReceivedWhileBytesWait(Function() form.SerialPort1)
    End Sub

    ''' <summary>
    ''' The board's port has to be among the form's listed ports for SelectedItem to take it; the
    ''' connect test checks the port name that results.
    ''' </summary>
    Private Sub Connect()
        form.cboCommPorts.SelectedItem = BoardLine.Port
        form.Connect_button.PerformClick()
    End Sub

    ''' <summary>Pumps the form's messages until condition holds, calling watch on each round.</summary>
    Private Shared Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal watch As Action = Nothing)
        ' A 30-second limit turns a condition that never holds into a "timed out" failure instead
        ' of a hung run.
        Dim deadline = Date.Now.AddSeconds(30)
        Do Until condition() OrElse Date.Now > deadline
            ' The test holds the UI thread, so the form's timers and queued updates only run here;
            ' without this the condition could never change.
            Application.DoEvents()
            watch?.Invoke()
            Threading.Thread.Sleep(2)
        Loop
        ' The condition is checked once more after the loop, so one that comes true at the
        ' deadline still passes.
        Assert.True(condition(), "timed out")
    End Sub

    <Fact>
    Public Sub ConnectOpensThePortAndShowsForm2OnTheSecondDisplay()
        Connect()

        Assert.True(form.SerialPort1.IsOpen)
        ' 9600 baud, no parity, 8 data bits and one stop bit.
        Assert.Equal({BoardLine.Port, "9600", "None", "8", "One"},
                     {form.SerialPort1.PortName, CStr(form.SerialPort1.BaudRate), form.SerialPort1.Parity.ToString(), CStr(form.SerialPort1.DataBits), form.SerialPort1.StopBits.ToString()})
        Assert.Equal("Connected." & vbCrLf, form.Com_status.Text)
        Assert.True(form.ShowSerialNumberToolStripMenuItem.Enabled And form.RebootMaskCreatorToolStripMenuItem.Enabled)
        Assert.True(Form2.Visible)
        ' The size matches the default screen resolution fields. The test needs a second screen,
        ' or AllScreens(1) throws.
        Assert.Equal(New Rectangle(Screen.AllScreens(1).Bounds.Location, New Size(2560, 1440)), Form2.Bounds)
    End Sub

    <Fact>
    Public Sub ConnectToAPortThatWontOpenSaysSo()
        ' The name is added to the list first so that SelectedItem can select it.
        form.cboCommPorts.Items.Add("/dev/ttyUSB-unplugged")
        form.cboCommPorts.SelectedItem = "/dev/ttyUSB-unplugged"

        Dim text = AnswerMessageBox(DialogResult.OK, AddressOf form.Connect_button.PerformClick)

        Assert.Equal("Cannot connect to ELROTIX MaskCreator.", text)
        Assert.False(form.SerialPort1.IsOpen Or form.ShowSerialNumberToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub SweepStoresEveryGridsReadingsAtTheirColours()
        ' The form is set to the same 3 x 2 grid from 250 that the board uses, so both count the
        ' same six grids.
        form.GridX.Text = "3"
        form.GridY.Text = "2"
        form.StartColor.Text = "250"
        form.SetGrid.PerformClick()
        Connect()

        For grid = 0 To 5
            ' The patch origin for a grid. For example, 2560 / 3 truncates to 853 and 1440 / 2 is
            ' 720, so grid 4 sits at (853, 720).
            Dim cell As New Point(853 * (grid Mod 3), 720 * (grid \ 3))
            Dim greys As New List(Of Integer)
            ' Each press makes the board send "Data" and a reading of 0, which starts one grid.
            board.PressButton()
            ' The bar rises 100 / 6 = 17 per grid.
            WaitUntil(Function() form.Progress.Value = Math.Min(100, 17 * (grid + 1)),
                      Sub()
                          ' Only a change of grey is recorded, so frames that repeat the same
                          ' patch add nothing.
                          If Form2.PictureBox.Visible AndAlso (greys.Count = 0 OrElse greys.Last() <> Form2.PictureBox.BackColor.R) Then
                              Assert.Equal(cell, Form2.PictureBox.Location)
                              greys.Add(Form2.PictureBox.BackColor.R)
                          End If
                      End Sub)
            Assert.NotEmpty(greys)
            Assert.Equal(greys.OrderBy(Function(grey) grey), greys)
            ' The first grey must lie between the start brightness and 255.
            Assert.InRange(greys.First(), 250, 255)
        Next

        Assert.Equal("Measuring Completed!", form.TextBox.Text)
        Assert.True(form.Calibrate.Enabled)
        Assert.Equal({"1", "1"}, {form.StartFromX.Text, form.StartFromY.Text})
        Dim data = Field(Of Integer(,))("data")
        For grid = 0 To 5
            ' Colour 249 is below the start brightness, so it is never measured and stays 0.
            Assert.Equal(0, data(249, grid))
            For colour = 250 To 254
                ' More light is kept as a lower number.
                Assert.True(data(colour, grid) > data(colour + 1, grid))
                ' The four corner grids see the same light, and so do the two middle ones.
                Assert.Equal(data(colour, If(grid Mod 3 = 1, 1, 0)), data(colour, grid))
            Next
            ' The light kept under each colour is the light of that colour, 255 included.
            Assert.Equal(250 / 255, (1023 - data(250, grid)) / (1023 - data(255, grid)), 2)
        Next
        ' The board's light falls off from the middle, so the middle grid 1 stores a lower number
        ' than corner grid 0.
        Assert.True(data(255, 1) < data(255, 0))
    End Sub

    <Fact>
    Public Sub ShowSerialNumberShowsTheBoardsAnswer()
        Connect()

        form.ShowSerialNumberToolStripMenuItem.PerformClick()

        ' The "M" answer arrives asynchronously through the watcher, so the test waits for it.
        WaitUntil(Function() form.Receive.Text.EndsWith("MC-TEST" & vbCrLf))
    End Sub

    <Fact>
    Public Sub RebootRestartsTheBoard()
        Connect()

        form.RebootMaskCreatorToolStripMenuItem.PerformClick()

        ' The board answers "MaskCreator started." only to "R", which also resets its grid count
        ' to 0.
        WaitUntil(Function() form.Receive.Text.EndsWith("MaskCreator started." & vbCrLf))
    End Sub
End Class
