''' <summary>
''' The stand-in board on its own socat line (stubs/serial-line.sh), set for a 3 x 2 grid from
''' brightness 250. Its button is this process's write end of the board's standard input.
''' </summary>
Public Class BoardLine
    Implements IDisposable

    Public Const Port As String = "/dev/ttyUSB8"
    Private ReadOnly line As Process

    Public Sub New()
        Dim start As New ProcessStartInfo("bash", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/serial-line.sh") & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        start.EnvironmentVariables("PORT") = Port
        start.EnvironmentVariables("BOARD_ARGS") = "MC-TEST 250 3 2"
        line = Process.Start(start)
        ' The board says it is ready once it holds its end of the line; what the line carries before
        ' that is lost.
        line.StandardOutput.ReadLine()
    End Sub

    Public Sub PressButton()
        line.StandardInput.WriteLine()
        line.StandardInput.Flush()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        line.StandardInput.Close()
        line.WaitForExit()
    End Sub
End Class
