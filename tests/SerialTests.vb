Imports System.IO.Ports

''' <summary>
''' The program's serial code through a real pty pair made by socat: the program gets one end,
''' the test holds the device's end with its own SerialPort. The stand-in stubs/serialevents raises
''' DataReceived on the program's port, as Windows does and Mono does not.
''' </summary>
Public Class SerialTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder, because xUnit makes a new instance per test, so the pty links
    ''' of one test never meet those of another.
    ''' </summary>
    ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "stun_serial_" & Guid.NewGuid.ToString("N"))
    ReadOnly progEnd As String = IO.Path.Combine(dir, "prog")
    ReadOnly socat As Process
    ReadOnly device As SerialPort
    ''' <summary>
    ''' The device side reads and writes code page 850, so umlauts in a dump travel as the same
    ''' characters the program expects.
    ''' </summary>
    ReadOnly cp850 As Text.Encoding = Text.Encoding.GetEncoding(850)

    ''' <summary>
    ''' Runs once before the first instance, so DataReceived is raised on the program's port in
    ''' every test.
    ''' </summary>
    Shared Sub New()
        serialevents.Launcher.StartWatching()
    End Sub

    Sub New()
        IO.Directory.CreateDirectory(dir)
        Dim devEnd = IO.Path.Combine(dir, "dev")
        ' Both ends are raw with echo off, so bytes pass through unchanged and nothing written
        ' comes back to its writer.
        socat = Process.Start(New ProcessStartInfo("socat", $"pty,raw,echo=0,link={devEnd} pty,raw,echo=0,link={progEnd}") With {.UseShellExecute = False})
        Dim until = Now.AddSeconds(10)
        ' And binds tighter than Or, so the wait ends when both links exist or after ten seconds;
        ' if time runs out, opening the device port below fails.
        Do Until IO.File.Exists(devEnd) And IO.File.Exists(progEnd) Or Now > until
            Threading.Thread.Sleep(20)
        Loop
        device = New SerialPort(devEnd) With {.Encoding = cp850}
        device.Open()
    End Sub

    ''' <summary>
    ''' The device port is closed before socat is killed, then the folder and its links are removed.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        device.Close()
        socat.Kill()
        socat.WaitForExit()
        IO.Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' The port name has to be set before the box is ticked, since ticking opens the port named in
    ''' the list.
    ''' </summary>
    Function OpenWithPort() As frm_main
        Dim f = OpenMain()
        f.cmbSerialPorts.Text = progEnd
        f.qq_checkOpenCOM.Checked = True
        Return f
    End Function

    ''' <summary>What reaches the device's end until it has been quiet a while, as code page 850.</summary>
    Function Received() As String
        ' The first wait is 500 ms; each arrival moves the end to 200 ms after it, so bytes at 100
        ' ms end the wait near 300 ms unless more follow. DoEvents lets the window's handlers run
        ' on this thread meanwhile.
        Dim got = ""
        Dim quiet = Now.AddMilliseconds(500)
        Do While Now < quiet
            Application.DoEvents()
            If device.BytesToRead > 0 Then
                got &= device.ReadExisting()
                quiet = Now.AddMilliseconds(200)
            End If
            Threading.Thread.Sleep(10)
        Loop
        Return got
    End Function

    <Fact>
    Sub TickingTheBoxOpensThePortAndLocksTheChoiceUntilUnticked()
        Using f = OpenMain()
            f.ButtonListBar1.Items(4).Selected = True
            f.cmbSerialPorts.Text = progEnd
            f.qq_checkOpenCOM.Checked = True
            Assert.True(f.SerialPort1.IsOpen)
            Assert.Equal(progEnd, f.SerialPort1.PortName)
            Assert.Equal(progEnd, f.cmbSerialPorts.Text)
            ' The status menu text joins two lng entries, so the test holds in either language.
            Assert.Equal(lng("tabButton0") & ": " & lng("ON"), f.DatenempfangStatusToolStripMenuItem.Text)
            Assert.False(f.cmbSerialPorts.Enabled)
            Assert.True(f.labSeriellportNotChangeableInfo.Visible)

            f.qq_checkOpenCOM.Checked = False
            Assert.False(f.SerialPort1.IsOpen)
            Assert.Equal(lng("tabButton0") & ": " & lng("OFF"), f.DatenempfangStatusToolStripMenuItem.Text)
            Assert.True(f.cmbSerialPorts.Enabled)
            Assert.False(f.labSeriellportNotChangeableInfo.Visible)
        End Using
    End Sub

    <Fact>
    Sub APortThatFailsToOpenIsReportedAndUnticksTheBox()
        Using f = OpenMain()
            ' The path lies in the test's folder and does not exist, so opening it fails.
            f.cmbSerialPorts.Text = IO.Path.Combine(dir, "none")
            ' AnswerDialog closes the error box with OK and gives back its message; Nothing would
            ' mean no box came up.
            Assert.NotNull(AnswerDialog(Sub() f.qq_checkOpenCOM.Checked = True))
            Assert.False(f.qq_checkOpenCOM.Checked)
            Assert.Equal(lng("tabButton0") & ": " & lng("OFF"), f.DatenempfangStatusToolStripMenuItem.Text)
            Assert.True(f.cmbSerialPorts.Enabled)
        End Using
    End Sub

    <Fact>
    Sub ThePortSavedOpenIsOpenedAgainAtStart()
        ' Settings keys join form name and control name with two underscores; the qq_ prefix is
        ' dropped, as SettingsTests shows.
        glob("frm_main__cmbSerialPorts") = progEnd
        glob("frm_main__checkOpenCOM") = "TRUE"
        Try
            Using f = OpenMain()
                Assert.True(f.SerialPort1.IsOpen)
                Assert.Equal(progEnd, f.SerialPort1.PortName)
                ' The port is closed before the window is disposed.
                f.SerialPort1.Close()
            End Using
        Finally
            ' Cleared in Finally so later tests start with no port saved as open.
            glob("frm_main__cmbSerialPorts") = ""
            glob("frm_main__checkOpenCOM") = ""
        End Try
    End Sub

    <Fact>
    Sub EachButtonsCommandArrivesAtTheDevice()
        Using f = OpenMain()
            ' With CheckBox2 off no probe runs; the download button opens the port named in the
            ' list on its own, which ticks the box.
            f.CheckBox2.Checked = False
            f.cmbSerialPorts.Text = progEnd
            ClickOn(f.btnGetDataFromEEPROM)
            Assert.True(f.qq_checkOpenCOM.Checked)
            ' Each button sends its own sequence; Received collects one sequence at a time, so
            ' each check sees only the last button's bytes.
            Assert.Equal(Chr(27) & "#", Received())
            ClickOn(f.Button8)
            Assert.Equal(Chr(27) & "#", Received())
            ClickOn(f.Button3)
            Assert.Equal(Chr(27) & "$", Received())
            ClickOn(f.Button6)
            Assert.Equal(Chr(27) & "0", Received())
            ClickOn(f.Button4)
            Assert.Equal(Chr(6), Received())
            f.txtDEBUG.Text = Chr(27) & "?"
            ' Button7 sends whatever txtDEBUG holds, unchanged.
            ClickOn(f.Button7)
            Assert.Equal(Chr(27) & "?", Received())
            ClickOn(f.Button1)
            Dim clock = Received()
            Assert.Equal(Chr(27) & "2", clock.Substring(0, 2))
            ' After the first two characters comes the program's clock as ddMMyyyyHHmmss, which
            ' must lie within five seconds before now.
            Dim sent = Date.ParseExact(clock.Substring(2), "ddMMyyyyHHmmss", Nothing)
            Assert.InRange((Now - sent).TotalSeconds, 0, 5)
            f.SerialPort1.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The probe tries every port that SerialPort.GetPortNames lists, so the test lists its own in
    ''' /dev: a file that no serial port opens, then a link to the program's end of the pty pair.
    ''' </summary>
    <Fact>
    Sub TheProbeSkipsAPortItCannotOpenAndTheDownloadGoesToThePortItFinds()
        ' Guid names keep these links apart from real ports; the ttyUSB prefix is what makes
        ' GetPortNames list them.
        Dim broken = "/dev/ttyUSB" & Guid.NewGuid.ToString("N")
        Dim listed = "/dev/ttyUSB" & Guid.NewGuid.ToString("N")
        ' An empty regular file that no serial port opens.
        IO.File.WriteAllText(broken, "")
        Try
            Using f = OpenWithPort()
                f.CheckBox2.Checked = True
                ' With only unusable ports listed the search reports failure, leaves no status
                ' window showing, unticks the box and closes the port.
                Assert.Equal(lng("MSG__searchMS_Failed"), AnswerDialog(Sub() ClickOn(f.btnGetDataFromEEPROM)))
                Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(o) o.Name = "frm_status" AndAlso o.Visible))
                Assert.False(f.qq_checkOpenCOM.Checked)
                Assert.False(f.SerialPort1.IsOpen)

                Process.Start(New ProcessStartInfo("ln", $"-s {progEnd} {listed}") With {.UseShellExecute = False}).WaitForExit()
                f.cmbSerialPorts.Text = progEnd
                f.qq_checkOpenCOM.Checked = True
                ' The device's answer runs on another thread because AnswerDialog holds the test
                ' thread in the modal box; it waits up to ten seconds for two bytes, takes them as
                ' the probe's question and answers with one line.
                Dim probe = Threading.Tasks.Task.Run(
                    Function()
                        Dim until = Now.AddSeconds(10)
                        Do Until device.BytesToRead >= 2 Or Now > until
                            Threading.Thread.Sleep(10)
                        Loop
                        Dim asked = device.ReadExisting()
                        device.Write("STUN ets" & vbCrLf)
                        Return asked
                    End Function)
                ' The found message carries the device's answer, with its leading space, and the
                ' port it came from.
                Assert.Equal(lng("MSG__searchMS_Found", " STUN ets", listed), AnswerDialog(Sub() ClickOn(f.btnGetDataFromEEPROM)))
                ' The probe asked with its own two bytes; once the box is confirmed, the download
                ' command goes to the found port.
                Assert.Equal(Chr(27) & "?", probe.Result)
                Assert.Equal(Chr(27) & "#", Received())
                Assert.True(f.qq_checkOpenCOM.Checked)
                ' The port is now the listed link, not progEnd, though both lead to the same pty.
                Assert.Equal(listed, f.SerialPort1.PortName)
                f.SerialPort1.Close()
            End Using
        Finally
            IO.File.Delete(broken)
            IO.File.Delete(listed)
        End Try
    End Sub

    <Fact>
    Sub WritingWithThePortClosedTellsSoAndSendsNothing()
        Using f = OpenMain()
            Assert.Equal(lng("MSG__errorSerialPortNotOpened"), AnswerDialog(Sub() ClickOn(f.Button3)))
            ' An empty string shows that no byte reached the device.
            Assert.Equal("", Received())
        End Using
    End Sub

    <Fact>
    Sub ADumpGoesToTxtDatInAndItsMonthFilesAndIsAcknowledged()
        ' The data folder is emptied so each month file holds only this dump.
        ClearData()
        Dim lines = {"Speicherauszug vom 05.01.2027", "Betäubungen am 28.11.2026", "0001201  07:42:15     J    1.32 A  2.10s   J    1.05 A  3.50s   J",
                     "Betäubungen am 02.12.2026", "0001208  08:15:32     J    1.30 A  2.00   N    1.00 A  3.00   J"}
        Using f = OpenWithPort()
            f.txtDatIn.Text = ""
            ' The dump comes as two pages, each opened by Chr(12), the second with Chr(0) after
            ' it, and ends with Chr(4); the program must answer Chr(6).
            device.Write(Chr(12) & String.Join(vbCrLf, lines.Take(3)) & vbCrLf & Chr(12) & Chr(0) & String.Join(vbCrLf, lines.Skip(3)) & vbCrLf & Chr(4))
            Assert.Equal(Chr(6), Received())
            ' txtDatIn shows each line followed by an empty line, with none of the control
            ' characters.
            Assert.Equal(String.Concat(lines.Select(Function(l) l & vbNewLine & vbNewLine)), f.txtDatIn.Text)
            ' Files are named year$month.db after the heading a line falls under: the first line
            ' alone in 2027$01, the second heading with its record in 2026$11, the last two in
            ' 2026$12.
            Assert.Equal(lines.Take(1), IO.File.ReadAllLines(IO.Path.Combine(DataFolder, "2027$01.db")))
            Assert.Equal(lines.Skip(1).Take(2), IO.File.ReadAllLines(IO.Path.Combine(DataFolder, "2026$11.db")))
            Assert.Equal(lines.Skip(3), IO.File.ReadAllLines(IO.Path.Combine(DataFolder, "2026$12.db")))
            ClickOn(f.btnClearIncomingData)
            ' The clear button empties the incoming text box.
            Assert.Equal("", f.txtDatIn.Text)
            f.SerialPort1.Close()
        End Using
    End Sub

End Class
