' Handles application lifecycle events: startup shows a splash form, and a second launch brings
' the existing main form forward.
Namespace My
    
    Partial Friend Class MyApplication
        
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            My.Forms.frm_splash.Show()
            ' Processes pending window messages so the splash can paint before startup continues.
            Application.DoEvents()
            
        End Sub

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            My.Forms.frm_main.Show()
            ' Show only makes the form visible; Activate also brings it to the front.
            My.Forms.frm_main.Activate()
            
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        End Sub
    End Class
End Namespace
