Module app_main
    Public MAIN As frm_main

    Public appTerminating As Boolean

    Public glob As New cls_globPara("")
    Public lng As cls_langPara


    ''' <summary>
    ''' Save state while the main form still exists, since Kill skips normal shutdown.
    ''' </summary>
    Public Sub appTerminate()
        appTerminating = True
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

    ''' <summary>
    ''' The Monday of ISO 8601 week `week` of `year`: week 1 holds the year's first Thursday, so
    ''' it may start in December.
    ''' </summary>
    Public Function MoKW(year As Integer, week As Integer) As Date
        Dim jan4 As New Date(year, 1, 4)
        Return jan4.AddDays(-((jan4.DayOfWeek + 6) Mod 7) + (week - 1) * 7)
    End Function

    ''' <summary>Hands one received line from the serial port's thread to the UI thread.</summary>
    Public Delegate Sub del_onDatIn(buf As String)

End Module
