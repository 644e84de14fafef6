Imports System.Reflection

Public Class MainFormTests
    Inherits FormTests

    <Fact>
    Public Sub StartShowsPortsAndDefaults()
        ' The port list must equal the system's serial port names, in the same order.
        Assert.Equal(My.Computer.Ports.SerialPortNames, form.cboCommPorts.Items.Cast(Of String)())
        Assert.Equal({"121", "68", "2560", "1440", "12", "7", "1", "1", "160"},
                     {form.LCD_X_SIZE.Text, form.LCD_Y_SIZE.Text, form.ScreenResX.Text, form.ScreenResY.Text,
                      form.GridX.Text, form.GridY.Text, form.StartFromX.Text, form.StartFromY.Text, form.StartColor.Text})
    End Sub

    <Fact>
    Public Sub ConfirmSettingsGivesTheTypedValuesToDrawing()
        form.ScreenResX.Text = "1200"
        form.ScreenResY.Text = "600"
        form.GridX.Text = "4"
        form.GridY.Text = "3"
        form.StartFromX.Text = "2"
        form.StartFromY.Text = "3"
        form.StartColor.Text = "200"
        ' SetGrid takes the typed values. Form2 has to be shown because drawing_box draws on it.
        form.SetGrid.PerformClick()
        Form2.Show()
        GetType(MaskCreator).GetMethod("drawing_box", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing)

        ' For example, 1200 / 4 = 300 wide and 600 / 3 = 200 high. Starting at cell (2, 3),
        ' counted from 1, gives x = 1 * 300 and y = 2 * 200.
        Assert.Equal(New Rectangle(300, 400, 300, 200), Form2.PictureBox.Bounds)
        ' The start colour 200 is used for all three channels.
        Assert.Equal(Color.FromArgb(200, 200, 200), Form2.PictureBox.BackColor)
        Assert.True(Form2.PictureBox.Visible)
    End Sub

    <Fact>
    Public Sub AlignmentSquaresFrameTheFirstAndLastGridCells()
        Form2.Show()
        ' With the defaults, this is a 12 x 7 grid on 2560 x 1440.
        form.Alignment.PerformClick()

        ' 8 mm is 169 px; the cells are 213 x 206 px, so the frames are centred at (106.5, 103)
        ' and at (11 * 213 + 106.5, 6 * 206 + 103), with halves rounded to even.
        Assert.Equal(New Rectangle(22, 18, 169, 169), Form2.PictureBox1.Bounds)
        ' Each black inside is 2 px in from its frame on every side, so it is 169 - 4 = 165
        ' across.
        Assert.Equal(New Rectangle(24, 20, 165, 165), Form2.PictureBox2.Bounds)
        ' For example, 2449.5 - 84.5 = 2365 across, and 1339 - 84.5 = 1254.5 rounds to the even
        ' 1254.
        Assert.Equal(New Rectangle(2365, 1254, 169, 169), Form2.PictureBox3.Bounds)
        Assert.Equal(New Rectangle(2367, 1256, 165, 165), Form2.PictureBox4.Bounds)
        Assert.Equal({Color.White, Color.Black, Color.White, Color.Black},
                     {Form2.PictureBox1.BackColor, Form2.PictureBox2.BackColor, Form2.PictureBox3.BackColor, Form2.PictureBox4.BackColor})
        Assert.True(Form2.PictureBox1.Visible And Form2.PictureBox2.Visible And Form2.PictureBox3.Visible And Form2.PictureBox4.Visible)
        ' The black insides lie above the white frames.
        Assert.True(Form2.Controls.GetChildIndex(Form2.PictureBox2) < Form2.Controls.GetChildIndex(Form2.PictureBox1))
        Assert.True(Form2.Controls.GetChildIndex(Form2.PictureBox4) < Form2.Controls.GetChildIndex(Form2.PictureBox3))
    End Sub

    <Fact>
    Public Sub ClearHidesForm2AndEmptiesReceivingData()
        ' Alignment shows the four squares, and the patch is shown by hand, so Clear has all five
        ' to hide.
        form.Alignment.PerformClick()
        Form2.PictureBox.Visible = True
        form.Receive.Text = "Data1/1"

        form.Clear.PerformClick()

        ' Or evaluates every operand, so any one box left visible fails the test.
        Assert.False(Form2.PictureBox.Visible Or Form2.PictureBox1.Visible Or Form2.PictureBox2.Visible Or Form2.PictureBox3.Visible Or Form2.PictureBox4.Visible)
        Assert.Equal("", form.Receive.Text)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Dim text = AnswerMessageBox(DialogResult.OK, AddressOf form.AboutToolStripMenuItem.PerformClick)

        Assert.Equal("ELROTIX MaskCreator" & vbCrLf & "Build Version: 1.4.1" & vbCrLf & "Release Data: 1-7-2018", text)
    End Sub

    <Fact>
    Public Sub ReportAProblemComposesTheSupportMail()
        ' The mail item's Display writes the mail to the console, so the output is captured here.
        ' Finally restores the console even if the click throws.
        Dim shown = Console.Out
        Dim mail As New IO.StringWriter()
        Console.SetOut(mail)
        Try
            form.ReportAProblemToolStripMenuItem.PerformClick()
        Finally
            Console.SetOut(shown)
        End Try

        ' The header lines end in vbLf, from Console.WriteLine on this platform, while the
        ' composed body uses vbCrLf.
        Assert.StartsWith("To: support@vendor.example" & vbLf & "Subject: ELROTIX MaskCreator Problem Report" & vbLf & "Problem details:", mail.ToString())
        Assert.Contains("Instruction:" & vbCrLf & "Please describe your application", mail.ToString())
    End Sub

    <Fact>
    Public Sub CancelOnTheTutorialQuestionOpensNothing()
        Dim text = AnswerMessageBox(DialogResult.Cancel, AddressOf form.SoftwareToturialToolStripMenuItem.PerformClick)

        Assert.Equal("A web browser will open and direct you to the Toturial website.", text)
    End Sub
End Class
