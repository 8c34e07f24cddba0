Module app_main
    Public MAIN As frm_main

    Public appTerminating As Boolean

    Public glob As New cls_globPara("")
    Public lng As cls_langPara


    ''' <summary>
    ''' Save state while the main form still exists, since Kill skips normal shutdown.
    ''' </summary>
    Public Sub appTerminate()
        glob.saveTuttiFrutti(frm_main)
        glob.saveFormPos(frm_main)
        frm_main.nfiMain.Visible = False
        frm_main.Dispose()
        glob.saveParaFile()
        Process.GetCurrentProcess.Kill()
    End Sub

    ''' <summary>
    ''' The build number becomes a letter: version 2.3 build 2 gives "2.3b", and build 0 adds none.
    ''' </summary>
    Public Function getAppVersion() As String
        Return My.Application.Info.Version.Major.ToString & "." & _
               My.Application.Info.Version.Minor.ToString & _
               If(My.Application.Info.Version.Build > 0, Chr(96 + My.Application.Info.Version.Build), "")
    End Function

End Module
