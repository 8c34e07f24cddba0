Imports System.Reflection

''' <summary>Opens the program's main window as the program does, and reaches its private parts.</summary>
Module TestApp
    ''' <summary>The runner is copied here, so the program's own folder is this one.</summary>
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly DataFolder As String = IO.Path.Combine(Folder, "data")

    ''' <summary>Opens a main window as a fresh start of the program does, with no language loaded yet.</summary>
    Function OpenMain() As frm_main
        lng = Nothing
        Dim f As New frm_main
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Raises Click as a user's click does.</summary>
    Sub ClickOn(c As Object)
        c.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Function GetField(o As Object, name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    Sub SetField(o As Object, name As String, value As Object)
        o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(o, value)
    End Sub

    Sub ClearData()
        If IO.Directory.Exists(DataFolder) Then IO.Directory.Delete(DataFolder, True)
        IO.Directory.CreateDirectory(DataFolder)
    End Sub
End Module
