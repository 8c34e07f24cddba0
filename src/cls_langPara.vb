' Loads a per-language translation table from a file and either returns entries by key with
' placeholder substitution or applies them to Windows Forms controls. The constructor builds the
' file path and calls readLanguageFile, which fills m_content, keyed by form and element name, and
' m_info from "#" header lines. The indexer, Contains and recursive_readLanguageFile all look keys
' up in uppercase. The shared createLanguageFile walks a form's controls and emits a header plus
' one tab-separated line per control, using the current texts as translations.
Imports System.Windows

Public Class cls_langPara

    Private m_paraFileSpec As String

    Private m_content As Dictionary(Of String, String()) = New Dictionary(Of String, String())
    Private m_info As Dictionary(Of String, String) = New Dictionary(Of String, String)

    Public Enum cLangFileFields
        qID
        qRecursionLevel
        qForm
        qSection
        qElementTyp
        qElementName
        qTranslation
        qDIZ
        qModDat
    End Enum

    Private Const tabDelimiter As String = vbTab
    Private m_Lang As String

    Sub New(folder As String, language As String)
        m_Lang = language
        ' For language "de" the file is resource_de.ctf inside folder. The folder is created
        ' first, so a new language starts with an empty table and the indexer returns "<LNG:key>"
        ' placeholders.
        m_paraFileSpec = fp(folder, "resource_" + language + ".ctf")
        System.IO.Directory.CreateDirectory(folder)
        readLanguageFile()
    End Sub

    Public ReadOnly Property Language As String
        Get
            Return m_Lang
        End Get
    End Property

    Public ReadOnly Property ParaFileSpec As String
        Get
            Return m_paraFileSpec
        End Get
    End Property

    Public Function getInfo(name As String) As String
        Dim info As String
        ' Keys are stored lowercased, so lookup ignores case. An absent name returns Nothing.
        m_info.TryGetValue(name.ToLower, info)
        Return info
    End Function

    Default Public ReadOnly Property item(key As String, ParamArray replace() As String) As String
        Get
            Dim line As String()
            Dim translation As String

            ' Uppercasing the key makes lookups case-insensitive, matching how readLanguageFile
            ' builds keys.
            If m_content.TryGetValue(UCase(key), line) Then
                translation = line(cLangFileFields.qTranslation)
                'replace ||| with newline in translation
                translation = translation.Replace("|||", vbNewLine)

                'Replace #<nummer>#-"Platzhalter" mit Übergabewerten
                For i As Integer = 1 To replace.Length
                    ' "#1#" takes replace(0). For example, "Got #1# files" with the argument "5"
                    ' becomes "Got 5 files". Line breaks are expanded before this step, so "|||"
                    ' inside an argument stays literal.
                    translation = translation.Replace("#" + CStr(i) + "#", replace(i - 1))
                Next i

            Else
                translation = "<LNG:" + key + ">"
            End If
            Return translation
        End Get
    End Property

    Function appPath() As String
        Return fp(My.Computer.FileSystem.GetParentPath(Forms.Application.ExecutablePath))
    End Function

    Public Function fp(path As String, Optional fileName As String = "") As String
        ' A backslash is added only when one is missing, so fp("data", "x.ctf") and fp("data\",
        ' "x.ctf") both give "data\x.ctf".
        Return path + IIf(path.EndsWith("\"), "", "\") + fileName
    End Function

    Public Function fpUNIX(path As String, Optional fileName As String = "") As String
        Return path + IIf(path.EndsWith("/"), "", "/") + fileName
    End Function

    Public Function Contains(key As String) As Boolean
        Return m_content.ContainsKey(UCase(key))
    End Function

    Public Shared Function getLangFileHeader() As String
        Dim header(cLangFileFields.qModDat) As String
        For field As cLangFileFields = cLangFileFields.qID To cLangFileFields.qModDat
            header(field) = field.ToString
        Next
        ' The joined names begin with "qID", which is what readLanguageFile requires on the first
        ' line.
        Return Join(header, vbTab)
    End Function

    Public Sub readLanguageFile()
        If Not IO.File.Exists(m_paraFileSpec) Then Exit Sub
        m_content.Clear()
        Dim checksum As Int64
        Dim content = IO.File.ReadAllLines(m_paraFileSpec, System.Text.Encoding.UTF8)
        ' The counter is incremented before each data line is decoded, so the first data line uses
        ' 23. Header and comment lines do not advance it.
        Dim lineNr As Integer = 22

        If Not content(0).StartsWith("qID") Then
            MsgBox("Ungültiges Format für Übersetzungsdateien")
            Exit Sub
        End If
        For Each line As String In content
            If Trim(line) = "" Or line.StartsWith("//") Or line.StartsWith(";") Or line.StartsWith("qID") Then Continue For
            If line.StartsWith("#") Then
                ' Only the first colon splits, so "#Title: A: B" stores "A: B" under "title".
                Dim info() As String = Split(line.Substring(1), ":", 2)
                m_info(info(0).Trim.ToLower) = info(1).Trim
                ' This test is case-sensitive and uses the untrimmed name, so only a line starting
                ' exactly "#Checksum:" sets the checksum.
                If info(0) = "Checksum" Then
                    Integer.TryParse(info(1).Trim, checksum)
                End If
                Continue For
            End If
            lineNr += 1
            Dim bytes As Byte() = Convert.FromBase64String(line)
            For i As Integer = 0 To bytes.Length - 1
                ' Each byte is XORed with a value derived from its position, the line counter and
                ' the checksum. Any change to the counter or checksum therefore changes how every
                ' later line decodes.
                bytes(i) = bytes(i) Xor ((137 * (i + 1) * lineNr + checksum) Mod 255)
            Next
            line = System.Text.Encoding.UTF8.GetString(bytes)
            Dim e() As String = Split(line, vbTab)
            ' At least eight fields are needed, which reaches qDIZ. qModDat may be missing.
            If e.Length < 8 Then
                m_content.Clear()
                MsgBox("Ungültiges Format für Übersetzungsdateien")
                Exit Sub
            End If
            ' Form "FrmMain" with element "btnOk" gives "FRMMAIN__BTNOK". An empty form gives just
            ' the element name. Duplicate keys overwrite earlier entries.
            Dim key As String = UCase(e(cLangFileFields.qForm) + If(e(cLangFileFields.qForm) = "", "", "__") + e(cLangFileFields.qElementName))
            m_content.Item(key) = e
        Next
        ' The number of distinct keys must equal the checksum modulo 1337. For example, a checksum
        ' of 1340 requires exactly three entries.
        If checksum Mod 1337 <> m_content.Count Then
            m_content.Clear()
            MsgBox("Ungültiges Format für Übersetzungsdateien")
            Exit Sub
        End If
    End Sub

    Public Sub recursive_readLanguageFile(frm As Forms.Form, ctrl As Forms.Control)
        Dim current As String()
        Dim key As String = UCase(frm.Name) + "__"
        For Each subctrl As Forms.Control In ctrl.Controls
            ' Children are handled before their parent. Keys always use the top-level form name,
            ' so control names must be unique per form.
            If subctrl.Controls.Count > 0 Then recursive_readLanguageFile(frm, subctrl)
            Try
                If m_content.TryGetValue(key + UCase(subctrl.Name), current) Then
                    subctrl.Text = current(cLangFileFields.qTranslation).Replace("|||", vbNewLine)
                End If
            Catch
            End Try
        Next
    End Sub

    Public Shared Function createLanguageFile(frm As Forms.Form) As String
        Dim out As New System.Text.StringBuilder
        out.AppendLine(getLangFileHeader)
        recursive_createLanguageFile(frm, frm, out)
        Return out.ToString
    End Function

    Public Shared Sub recursive_createLanguageFile(frm As Forms.Form, ctrl As Forms.Control, out As System.Text.StringBuilder)
        ' Fields that are never set stay Nothing, and Join writes them as empty columns.
        Dim co(cLangFileFields.qModDat) As String
        For Each subctrl As Forms.Control In ctrl.Controls
            If subctrl.Controls.Count > 0 Then recursive_createLanguageFile(frm, subctrl, out)
            Try
                co(cLangFileFields.qForm) = frm.Name
                co(cLangFileFields.qElementName) = subctrl.Name
                co(cLangFileFields.qElementTyp) = subctrl.GetType.Name
                co(cLangFileFields.qModDat) = Now.ToString("yyyy-MM-dd HH:mm:ss")
                ' Both CRLF and bare LF are turned into "|||", the marker the readers expand back
                ' into newlines.
                co(cLangFileFields.qTranslation) = subctrl.Text.Replace(vbNewLine, vbLf).Replace(vbLf, "|||")
                out.AppendLine(Join(co, vbTab))
            Catch
            End Try
        Next
    End Sub

End Class
