''' <summary>
''' Stand-in for the SerialPort.DataReceived event, which Mono never raises on Linux. Compiled into
''' the program only when the build is not on Windows. From the program's start until its end, a
''' background thread raises the main form's SerialPort1.DataReceived, through the port's own
''' OnDataReceived, whenever bytes wait to be read.
''' </summary>
Namespace My
    Partial Friend Class MyApplication

        Private Sub RaiseSerialDataReceived(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            RaiseDataReceivedWhileBytesWait(Function() TryCast(MainForm, MaskCreator)?.SerialPort1)
        End Sub

        Friend Shared Sub RaiseDataReceivedWhileBytesWait(ByVal port As Func(Of IO.Ports.SerialPort))
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Dim onDataReceived = GetType(IO.Ports.SerialPort).GetMethod("OnDataReceived", flags, Nothing, {GetType(IO.Ports.SerialDataReceivedEventArgs)}, Nothing)
            Dim chars = Activator.CreateInstance(GetType(IO.Ports.SerialDataReceivedEventArgs), flags, Nothing, {IO.Ports.SerialData.Chars}, Nothing)
            Dim watcher As New Threading.Thread(
                Sub()
                    Do
                        Dim serialPort = port()
                        Dim bytesWait = False
                        Try
                            bytesWait = serialPort IsNot Nothing AndAlso serialPort.IsOpen AndAlso serialPort.BytesToRead > 0
                            If bytesWait Then onDataReceived.Invoke(serialPort, {chars})
                        Catch ex As Exception When Not serialPort.IsOpen
                            ' The port closed under this thread: the program is ending or reconnecting.
                        End Try
                        If Not bytesWait Then Threading.Thread.Sleep(10)
                    Loop
                End Sub)
            watcher.IsBackground = True
            watcher.Start()
        End Sub
    End Class
End Namespace
