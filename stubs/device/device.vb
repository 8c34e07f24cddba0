' Stand-in for the stunning device, which cannot be had here.
' It sits on one end of a socat pty pair (run under LD_PRELOAD=ptyfix.so so that
' SerialPort can open a pty) and answers the program the way the device does:
'   ESC "#"            sends the memory file line by line (CR LF each), then byte 4 (EOT)
'   ESC "?"            sends one identification line containing "ets"
'   ESC "2" + 14 digits sets the clock (ddMMyyyyHHmmss)
'   anything else      is only printed
' Every command received is printed to stdout, one line each.
' Usage: mono device.exe <pty path> <memory file>

Module Program

    Dim port As SerialPort
    Dim memoryFile As String
    Dim cp850 As Text.Encoding = Text.Encoding.GetEncoding(850)
    ' Difference between the device clock and the real time.
    Dim clockOffset As TimeSpan = TimeSpan.Zero

    Sub Main(args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: device.exe <pty path> <memory file>")
            Environment.Exit(2)
        End If
        memoryFile = args(1)

        port = New SerialPort(args(0), 9600)
        port.Encoding = cp850
        port.Handshake = Handshake.XOnXOff
        port.Open()
        Say("device stand-in listening on " & args(0))

        ' Mono never raises DataReceived, so poll. Bytes of one command may come in
        ' several reads, so they are collected in buf until a command is complete.
        Dim buf As New List(Of Byte)
        Do
            If port.BytesToRead > 0 Then
                Dim chunk(port.BytesToRead - 1) As Byte
                Dim n = port.Read(chunk, 0, chunk.Length)
                For i = 0 To n - 1
                    buf.Add(chunk(i))
                Next
                HandleCommands(buf)
            Else
                Threading.Thread.Sleep(10)
            End If
        Loop
    End Sub

    ' Takes every complete command off the front of buf. An incomplete one stays
    ' there until more bytes arrive.
    Sub HandleCommands(buf As List(Of Byte))
        Do While buf.Count > 0
            If buf(0) <> 27 Then
                If buf(0) = 6 Then Say("ACK") Else Say("byte " & buf(0))
                buf.RemoveAt(0)
                Continue Do
            End If

            If buf.Count < 2 Then Exit Sub
            Dim c As Char = Chr(buf(1))
            If c = "2" Then
                If buf.Count < 16 Then Exit Sub
                SetClock(cp850.GetString(buf.ToArray(), 2, 14))
                buf.RemoveRange(0, 16)
                Continue Do
            End If

            buf.RemoveRange(0, 2)
            Select Case c
                Case "#"
                    SendMemory()
                Case "?"
                    Send("STUN ets device stand-in" & vbCrLf)
                    Say("ESC ? (identification sent)")
                Case Else
                    Say("ESC " & c)
            End Select
        Loop
    End Sub

    Sub SendMemory()
        Dim lines = IO.File.ReadAllLines(memoryFile, Text.Encoding.UTF8)
        Dim sb As New Text.StringBuilder
        For Each l In lines
            sb.Append(l).Append(vbCrLf)
        Next
        sb.Append(Chr(4))
        Send(sb.ToString())
        Say("ESC # (" & lines.Length & " lines sent, then EOT)")
    End Sub

    Sub SetClock(digits As String)
        Dim t As DateTime
        If DateTime.TryParseExact(digits, "ddMMyyyyHHmmss", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, t) Then
            clockOffset = t - DateTime.Now
            Say("ESC 2 " & digits & " (clock now " & (DateTime.Now + clockOffset).ToString("dd.MM.yyyy HH:mm:ss") & ")")
        Else
            Say("ESC 2 " & digits & " (not a valid time, clock unchanged)")
        End If
    End Sub

    Sub Send(text As String)
        Dim bytes = cp850.GetBytes(text)
        port.Write(bytes, 0, bytes.Length)
    End Sub

    Sub Say(text As String)
        Console.WriteLine(text)
        Console.Out.Flush()
    End Sub

End Module
