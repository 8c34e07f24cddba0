' Stand-in for the part of the Windows serial port that Mono lacks: the worker thread that raises
' SerialPort.DataReceived. Mono's SerialPort receives the bytes but never raises the event.
' Started as the program (mono serialevents.exe with the program's arguments), it loads
' stundata.exe from its own folder and runs the program's entry point in this process, while a
' background thread watches the open frm_main: whenever its SerialPort1 is open and bytes are
' waiting, it raises DataReceived, one event at a time, as Windows does.

Public Module Launcher

    <STAThread>
    Sub Main(args As String())
        StartWatching()
        Assembly.LoadFrom(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "stundata.exe")).EntryPoint.Invoke(Nothing, {args})
    End Sub

    ''' <summary>Starts the background thread that raises DataReceived on the open frm_main's SerialPort1.</summary>
    Public Sub StartWatching()
        Dim watcher As New Threading.Thread(AddressOf Watch) With {.IsBackground = True}
        watcher.Start()
    End Sub

    Sub Watch()
        Dim chars = GetType(SerialDataReceivedEventArgs).GetConstructor(BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(SerialData)}, Nothing).Invoke({SerialData.Chars})
        Dim raise = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Do
            Threading.Thread.Sleep(20)
            Try
                Dim form = Application.OpenForms("frm_main")
                If form Is Nothing Then Continue Do
                Dim port = CType(form.GetType().GetProperty("SerialPort1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), SerialPort)
                If port.IsOpen AndAlso port.BytesToRead > 0 Then raise.Invoke(port, {chars})
            Catch ex As InvalidOperationException
                ' The form or the port was closed while it was being looked at.
            End Try
        Loop
    End Sub

End Module
