''' <summary>The small window frm_main shows while it reads data or probes ports.</summary>
Public Class frm_status

End Class
