Imports System.IO
Imports System.Reflection

''' <summary>Create Mask Profile, Save Files, Load Files and the image editor's path.</summary>
Public Class MaskFilesTests
    Inherits FormTests

    ' A 2 x 2 grid from brightness 253: three readings a grid. The brightest grid at 255 reads
    ' 310, so the grids' nearest colours are 253, 255, 253 and 255.
    Private Shared ReadOnly Sample As Integer() = {300, 250, 200, 400, 350, 300, 320, 290, 260, 500, 330, 310}
    Private ReadOnly OutputFolder As String = Path.Combine(Application.StartupPath, "ELROTIX MaskCreator Output Files")
    Private ReadOnly saved As New List(Of String)

    ''' <summary>Writes a SensorData.dat the way Save Files does, for 121 x 68 mm and 2560 x 1440.</summary>
    Private Shared Function SensorData(ByVal gridX As Integer, ByVal gridY As Integer, ByVal startColor As Integer, ByVal readings As Integer()) As String
        Dim lines As New List(Of String) From {"ELROTIX MaskCreator Sensor Data", "01Jan2026-01.02.03 ", "Machine Settings:", "121", "68", "2560", "1440", CStr(gridX), CStr(gridY), CStr(startColor)}
        Dim perGrid = 256 - startColor
        For grid = 0 To (readings.Length - 1) \ perGrid
            lines.Add("Data " & (grid + 1))
            lines.AddRange(readings.Skip(grid * perGrid).Take(perGrid).Select(Function(reading) CStr(reading)))
        Next
        Dim file = Path.GetTempFileName()
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf)
        Return file
    End Function

    ''' <summary>
    ''' Chooses file in the Load Files dialog as a user would, from file's folder: Mono's dialog
    ''' would otherwise open its last folder, or a Desktop, and stop on a message if that is gone.
    ''' </summary>
    Private Sub LoadFile(ByVal file As String)
        form.OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(file)
        Dim dialogField = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form.OpenFileDialog1)
        AnswerDialog(AddressOf form.LoadFilesToolStripMenuItem.PerformClick,
            Sub(dialog)
                CType(dialogField("fileNameComboBox"), ComboBox).Text = file
                CType(dialogField("openSaveButton"), Button).PerformClick()
            End Sub)
    End Sub

    ''' <summary>Loads file, creates its mask profile and saves the files; returns their prefix.</summary>
    Private Function SaveMask(ByVal file As String) As String
        LoadFile(file)
        form.Calibrate.PerformClick()
        Assert.Equal("Files Saved at Output Files folder.", AnswerMessageBox(DialogResult.OK, AddressOf form.SaveFilesToolStripMenuItem.PerformClick))
        Dim prefix = form.Receive.Text.Substring(form.Receive.Text.LastIndexOf("File prefix: ") + 13)
        saved.AddRange(Directory.GetFiles(OutputFolder, prefix & "*"))
        Return prefix
    End Function

    <Fact>
    Public Sub LoadFilesRestoresSettingsAndReadings()
        LoadFile(SensorData(2, 2, 253, Sample))

        Assert.Equal({"121", "68", "2560", "1440", "2", "2", "253"},
                     {form.LCD_X_SIZE.Text, form.LCD_Y_SIZE.Text, form.ScreenResX.Text, form.ScreenResY.Text, form.GridX.Text, form.GridY.Text, form.StartColor.Text})
        Dim data = Field(Of Integer(,))("data")
        Assert.Equal(Sample, From grid In Enumerable.Range(0, 4) From colour In {253, 254, 255} Select data(colour, grid))
        Assert.True(form.SaveFilesToolStripMenuItem.Enabled And form.Calibrate.Enabled)

        ' Cancelling the next Load Files opens nothing, not even the file loaded last.
        form.GridX.Text = "5"
        File.Delete(form.OpenFileDialog1.FileName)
        AnswerDialog(AddressOf form.LoadFilesToolStripMenuItem.PerformClick, Sub(dialog) CType(dialog.CancelButton, Button).PerformClick())
        Assert.Equal("5", form.GridX.Text)
    End Sub

    <Fact>
    Public Sub CreateMaskProfileGivesEachGridTheColourNearestTheBrightest()
        LoadFile(SensorData(2, 2, 253, Sample))

        form.Calibrate.PerformClick()

        Dim levels = Field(Of Integer(,))("cali_data")
        Assert.Equal({253, 255, 253, 255}, {levels(0, 0), levels(1, 0), levels(0, 1), levels(1, 1)})
        ' The average divides 1016 by 4 grids; the magnification is 1.7 * 255 * 4 / 1016 = 1.7067.
        Assert.EndsWith(vbCrLf & "Calibration Info:" & vbCrLf & "Max brightness = 255" & vbCrLf & "Min brightness = 253" & vbCrLf &
                        "Ave brightness = 254" & vbCrLf & "Curing time magnification = 1.70" & vbCrLf, form.Receive.Text)
        Assert.True(form.SaveFilesToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub CreateMaskProfileBreaksTiesUpwardAndKeepsTheLastLevelForAGridFarOff()
        ' Grid 1 reads the target at both colours, grid 2 only at 254, grid 3 nowhere within 255.
        LoadFile(SensorData(3, 1, 254, {610, 610, 610, 500, 100, 100}))

        form.Calibrate.PerformClick()

        Dim levels = Field(Of Integer(,))("cali_data")
        Assert.Equal({255, 254, 254}, {levels(0, 0), levels(1, 0), levels(2, 0)})
    End Sub

    <Fact>
    Public Sub LoadFilesOfAFileWithTooFewReadingsFails()
        Assert.ThrowsAny(Of Exception)(Sub() LoadFile(SensorData(2, 2, 253, Sample.Take(11).ToArray())))

        ' The failed load leaves its file open in the program, as the program does until it ends.
        GetType(FileSystem).GetMethod("CloseAllFiles", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(Assembly)}, Nothing).Invoke(Nothing, {GetType(MaskCreator).Assembly})
    End Sub

    <Fact>
    Public Sub SaveFilesWritesDataInfoAndMaskIntoTheOutputFolder()
        Dim prefix = SaveMask(SensorData(2, 2, 253, Sample))

        Dim data = File.ReadAllLines(Path.Combine(OutputFolder, prefix & "SensorData.dat"))
        Dim expected = File.ReadAllLines(SensorData(2, 2, 253, Sample))
        expected(1) = prefix
        Assert.Equal(expected, data)
        Assert.Equal({"ELROTIX MaskCreator Calibration Info", "", "Max brightness = 255", "Min brightness = 253", "Ave brightness = 254", "Curing time magnification = 1.70"},
                     File.ReadAllLines(Path.Combine(OutputFolder, prefix & "Calibration Info.txt")))
        Using mask As New Bitmap(Path.Combine(OutputFolder, prefix & "Mask Profile.png"))
            ' 4 * 2 - 3 = 5 cells a side, of 512 x 288 px: measured grids at cells 0 and 4, a
            ' filled-in level between them at cell 2.
            Assert.Equal(New Size(2560, 1440), mask.Size)
            Assert.Equal(253, mask.GetPixel(10, 10).R)
            Assert.Equal(254, mask.GetPixel(2 * 512 + 10, 10).R)
            Assert.Equal(255, mask.GetPixel(4 * 512 + 10, 4 * 288 + 10).R)
        End Using
        Assert.Equal(New Rectangle(0, 0, 2560, 1440), Form2.PictureBox.Bounds)
        Assert.Equal(New Size(2560, 1440), Form2.PictureBox.Image.Size)
    End Sub

    <Fact>
    Public Sub SaveFilesAveragesEachFilledInCellFromItsFourNeighbours()
        ' From brightness 225, grid (1, 0) is nearest the brightest at 255 and the other three at 225.
        Dim readings = Enumerable.Repeat(0, 4 * 31).ToArray()
        For Each reading In {0, 31 + 30, 2 * 31, 3 * 31}
            readings(reading) = 500
        Next

        Dim prefix = SaveMask(SensorData(2, 2, 225, readings))

        Using mask As New Bitmap(Path.Combine(OutputFolder, prefix & "Mask Profile.png"))
            ' The middle cell averages 240, 225, 225 and 240 from the first doubling; the cell at
            ' (3, 1) averages 247, 236, 236 and 247 from the second.
            Assert.Equal(232, mask.GetPixel(2 * 512 + 10, 2 * 288 + 10).R)
            Assert.Equal(241, mask.GetPixel(3 * 512 + 10, 288 + 10).R)
        End Using
    End Sub

    <Fact>
    Public Sub OpenImageEditorPutsTheSavedMaskOnTheClipboard()
        Dim prefix = SaveMask(SensorData(2, 2, 253, Sample))

        Dim text = AnswerMessageBox(DialogResult.Cancel, AddressOf form.OpenPIXLREDITORToolStripMenuItem.PerformClick)

        Assert.StartsWith("A web browser will open and direct you to PIXLR EDITOR.", text)
        Assert.Equal(Path.Combine(OutputFolder, prefix & "Mask Profile.png"), Clipboard.GetText().Replace("\", "/"))
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        saved.ForEach(AddressOf File.Delete)
    End Sub
End Class
