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

    ''' <summary>
    ''' Runs act, which opens a modal dialog; a timer types answer into the dialog's text box, if it
    ''' has one, and closes it with OK. Gives back the dialog's message, or Nothing if none opened.
    ''' </summary>
    Function AnswerDialog(act As Action, Optional answer As String = "") As String
        Dim message As String = Nothing
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick,
                Sub()
                    Dim dlg = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.Modal)
                    If dlg Is Nothing Then Return
                    t.Stop()
                    ' Mono's message box keeps its text in a field; the InputBox shows it in a label.
                    Dim text = dlg.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    message = If(text Is Nothing, dlg.Controls.OfType(Of Label).First.Text, text.GetValue(dlg))
                    For Each box In dlg.Controls.OfType(Of TextBox)
                        box.Text = answer
                    Next
                    dlg.DialogResult = DialogResult.OK
                End Sub
            t.Start()
            act()
        End Using
        Return message
    End Function

    ''' <summary>Raises KeyDown on the form as a key press does.</summary>
    Sub PressKey(f As Form, key As Keys)
        f.GetType().GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(key)})
    End Sub

    Sub ClearData()
        If IO.Directory.Exists(DataFolder) Then IO.Directory.Delete(DataFolder, True)
        IO.Directory.CreateDirectory(DataFolder)
    End Sub
End Module
