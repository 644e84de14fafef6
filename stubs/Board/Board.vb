''' <summary>
''' Stand-in for the MaskCreator sensor board: it plays the board on its end of the serial line
''' (a socat pty, made by serial-line.sh). Commands arrive as single characters, answers go out as
''' lines. A line on the standard input presses the board's button, which starts a grid.
''' Usage: Board.exe LINE [serial number] [start brightness] [grid width] [grid height]
''' </summary>
Module Board
    Dim line_in As IO.FileStream
    Dim line_out As IO.FileStream
    Dim serial_number As String = "MC-0001"
    Dim start_color As Integer = 160
    Dim grid_x As Integer = 12
    Dim grid_y As Integer = 7
    ' The grid under the sensor, counted from the "E"s, and the readings sent since "Data"; -1
    ' until the button starts a grid.
    Dim grid As Integer = 0
    Dim readings As Integer = -1

    Sub Main(ByVal args As String())
        line_in = New IO.FileStream(args(0), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
        line_out = New IO.FileStream(args(0), IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite)
        If args.Length > 1 Then serial_number = args(1)
        If args.Length > 2 Then start_color = args(2)
        If args.Length > 4 Then grid_x = args(3) : grid_y = args(4)
        Console.WriteLine("Board " + serial_number + " ready on " + args(0) + ": each line typed here presses its button.")

        Dim commands As New Threading.Thread(AddressOf ServeCommands)
        commands.IsBackground = True
        commands.Start()

        ' The button; the board stops when its standard input ends.
        Do While Console.ReadLine() IsNot Nothing
            SyncLock line_out
                readings = 0
                Send("Data")
                SendReading()
            End SyncLock
        Loop
    End Sub

    Sub ServeCommands()
        Do
            Dim command = line_in.ReadByte()
            If command < 0 Then Environment.Exit(0)
            SyncLock line_out
                Select Case Chr(command)
                    Case "S"
                        If readings >= 0 Then SendReading()
                    Case "E"
                        grid = grid + 1
                        readings = -1
                    Case "M"
                        Send(serial_number)
                    Case "R"
                        grid = 0
                        readings = -1
                        Send("MaskCreator started.")
                End Select
            End SyncLock
        Loop
    End Sub

    ' The light seen, 0 to 1023: none with the "Data" line, before any patch is shown; then it rises
    ' with the grey on screen when "S" came, one step per "S" from the start brightness, and falls
    ' off from the middle of the panel toward its edges.
    Sub SendReading()
        Dim grey = If(readings = 0, 0, Math.Min(255, start_color + readings - 1))
        Dim dx = ((grid Mod grid_x) - (grid_x - 1) / 2) / grid_x
        Dim dy = ((grid \ grid_x) Mod grid_y - (grid_y - 1) / 2) / grid_y
        Send(CStr(Math.Round(1023 * grey / 255 * (1 - (dx * dx + dy * dy) / 2))))
        readings = readings + 1
    End Sub

    Sub Send(ByVal answer As String)
        Dim bytes = Text.Encoding.ASCII.GetBytes(answer + vbLf)
        line_out.Write(bytes, 0, bytes.Length)
        line_out.Flush()
    End Sub
End Module
