''' <summary>The start-up window: the program's name and version; it closes itself shortly after.</summary>
Public Class frm_splash

    Private Sub frm_splash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        labTitle.Text = "STUN-Data " & getAppVersion()
    End Sub

    Private Sub tmrClose_Tick(sender As Object, e As EventArgs) Handles tmrClose.Tick
        tmrClose.Stop()
        Close()
    End Sub

End Class
