' Reacts to the main form closing and to key presses, and refills the serial port combo box. A
' user close while CheckBox1 is ticked only hides the form; any other close calls appTerminate
' unless appTerminating is already True.
Partial Public Class frm_main
    Inherits System.Windows.Forms.Form

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
    End Sub

    Private Sub frm_main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing And CheckBox1.Checked = True Then
            Me.Hide()
            e.Cancel = True
            Exit Sub
        End If
        If appTerminating = False Then
            appTerminate()
        End If
    End Sub

    Public Sub getSerialPortList()

        ' Clearing first stops repeated calls from listing the same ports twice.
        cmbSerialPorts.Items.Clear()
        cmbSerialPorts.Items.AddRange(IO.Ports.SerialPort.GetPortNames())

    End Sub

    Private Sub frm_main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any runtime error is skipped, so a failing F5 lookup shows no message.
        On Error Resume Next
        ' Ctrl+Alt+F6 shows or hides the expert group.
        If e.KeyCode = Keys.F6 And e.Alt = True And e.Control Then
            grpExpert.Visible = Not (grpExpert.Visible)
        End If
        If e.KeyCode = Keys.F5 Then
            MsgBox(IGrid1.CurRow.Tag & _
                                   vbCrLf & vbCrLf & lng("MSG__pressCTRLCToCopy"), MsgBoxStyle.Information, lng("MSGTITLE__lineInfo"))
        End If
    End Sub

End Class
