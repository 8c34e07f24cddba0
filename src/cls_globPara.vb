''' <summary>
''' The program's settings: one "key TAB value" a line, newlines kept as "|||" as the language
''' files keep them.
''' </summary>
Public Class cls_globPara

    Private m_paraFileSpec As String
    Private m_content As Dictionary(Of String, String) = New Dictionary(Of String, String)

    ''' <summary>An empty fileSpec means the settings file beside the program.</summary>
    Sub New(fileSpec As String)
        If fileSpec = "" Then fileSpec = appPath() + "stundata.ini"
        m_paraFileSpec = fileSpec
        If Not IO.File.Exists(m_paraFileSpec) Then Exit Sub
        For Each line In IO.File.ReadAllLines(m_paraFileSpec, System.Text.Encoding.UTF8)
            Dim e() As String = Split(line, vbTab, 2)
            If e.Length = 2 Then m_content(e(0)) = e(1).Replace("|||", vbNewLine)
        Next
    End Sub

    Default Public Property Item(key As String, Optional defaultValue As String = "") As String
        Get
            Dim value As String = Nothing
            If m_content.TryGetValue(key, value) Then Return value
            Return defaultValue
        End Get
        Set(value As String)
            m_content(key) = value
        End Set
    End Property

    Function appPath() As String
        Return fp(My.Computer.FileSystem.GetParentPath(Application.ExecutablePath))
    End Function

    Public Function fp(path As String, Optional fileName As String = "") As String
        Return path + IIf(path.EndsWith("\"), "", "\") + fileName
    End Function

    Public Sub saveParaFile()
        Dim out As New System.Text.StringBuilder
        For Each kv In m_content
            out.AppendLine(kv.Key + vbTab + kv.Value.Replace(vbNewLine, vbLf).Replace(vbLf, "|||"))
        Next
        IO.File.WriteAllText(m_paraFileSpec, out.ToString, System.Text.Encoding.UTF8)
    End Sub

    ''' <summary>Restores the position, and the size where withSize is True, saved by saveFormPos.</summary>
    Public Sub readFormPos(frm As Form, withSize As Boolean)
        Dim key As String = frm.Name + "__"
        If Item(key + "left") = "" Then Exit Sub
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Point(CInt(Item(key + "left")), CInt(Item(key + "top")))
        If withSize Then frm.Size = New Size(CInt(Item(key + "width")), CInt(Item(key + "height")))
    End Sub

    ''' <summary>Saves the bounds of a window in its normal state.</summary>
    Public Sub saveFormPos(frm As Form)
        If frm.WindowState <> FormWindowState.Normal Then Exit Sub
        Dim key As String = frm.Name + "__"
        Item(key + "left") = frm.Left.ToString
        Item(key + "top") = frm.Top.ToString
        Item(key + "width") = frm.Width.ToString
        Item(key + "height") = frm.Height.ToString
    End Sub

    ''' <summary>
    ''' Saves every check box ("TRUE" / "FALSE"), text box and combo box of the form, nested ones
    ''' included, as FORM__NAME. A control named qq_NAME is saved as FORM__NAME.
    ''' </summary>
    Public Sub saveTuttiFrutti(frm As Form, Optional ctrl As Control = Nothing)
        For Each subctrl As Control In If(ctrl, frm).Controls
            Dim key As String = frm.Name + "__" + If(subctrl.Name.StartsWith("qq_"), subctrl.Name.Substring(3), subctrl.Name)
            If TypeOf subctrl Is CheckBox Then
                Item(key) = If(CType(subctrl, CheckBox).Checked, "TRUE", "FALSE")
            ElseIf TypeOf subctrl Is TextBox Or TypeOf subctrl Is ComboBox Then
                Item(key) = subctrl.Text
            End If
            If subctrl.Controls.Count > 0 Then saveTuttiFrutti(frm, subctrl)
        Next
    End Sub

    ''' <summary>Restores what saveTuttiFrutti saved; controls named qq_... are left alone.</summary>
    Public Sub readTuttiFrutti(frm As Form, Optional ctrl As Control = Nothing)
        For Each subctrl As Control In If(ctrl, frm).Controls
            Dim key As String = frm.Name + "__" + subctrl.Name
            If m_content.ContainsKey(key) And Not subctrl.Name.StartsWith("qq_") Then
                If TypeOf subctrl Is CheckBox Then
                    CType(subctrl, CheckBox).Checked = (Item(key) = "TRUE")
                ElseIf TypeOf subctrl Is TextBox Or TypeOf subctrl Is ComboBox Then
                    subctrl.Text = Item(key)
                End If
            End If
            If subctrl.Controls.Count > 0 Then readTuttiFrutti(frm, subctrl)
        Next
    End Sub

End Class
