' Handles the main form: it picks the interface language, drives a serial link to a measuring
' device, and shows the recorded data in IGrid1. Bytes from SerialPort1 are split into lines in
' SerialPort1_DataReceived, passed to processReceivedLine on the UI thread, and appended to one
' file per month under dataFolder. btnApplyFilter_Click reads those monthly files back through
' getfilespec and readStunData, and fillIgCells cuts each record into cells. Rows outside the date
' range are then removed, and filterByErrorType hides rows by their "N" flags. The shared fields
' are lng, dataFolder, fileSpec_input, inputBuffer, stickSuchMode, printingPage, actPrintLine and
' font1 to font4.
Imports stundata.vbAccelerator.Controls.ListBar
Imports System.Text

Partial Public Class frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The early exit stops a reload when the same language comes in again. Setting
    ''' cmbLangSel.SelectedIndex below raises cmbLangSel_SelectedIndexChanged, which calls back in
    ''' here with the same code, provided lng.Language equals the code passed in.
    ''' </summary>
    Public Sub selectLanguage(lang As String)
        If Not lng Is Nothing Then
            If lng.Language = lang Then Exit Sub
        End If
        ' Builds the language table from the program folder and applies it to every control of the
        ' form, then stores the code under "lng", the key Load reads with "en" as its default.
        lng = New cls_langPara(glob.appPath(), lang)
        lng.recursive_readLanguageFile(Me, Me)
        glob("lng") = lang
        ' Each list entry ends with "|||" and the code, as Load builds it, so EndsWith finds the
        ' entry that belongs to this code.
        For n = 0 To cmbLangSel.Items.Count - 1
            If cmbLangSel.Items(n).endsWith(lang) Then
                cmbLangSel.SelectedIndex = n
                Exit For
            End If
        Next
        ' The columns are rebuilt on each language change so the headers get the new texts. The
        ' keys ("id", "date", …) stay the same and are what the other methods look cells up by.
        ' btnApplyFilter_Click reads the date by index 1, so "date" must stay the second column.
        With IGrid1
            .Cols.Clear()
            Dim hdr = ""
            Dim wdt = 0
            hdr = "id"
            wdt = 64
            .Cols.Add(hdr, lng("IGrid1__col_" & hdr), wdt)
            hdr = "date"
            wdt = 68
            .Cols.Add(hdr, lng("IGrid1__col_" & hdr), wdt)
            hdr = "time"
            wdt = 64
            .Cols.Add(hdr, lng("IGrid1__col_" & hdr), wdt)
            hdr = "n-anst"
            wdt = 53
            .Cols.Add(hdr, lng("IGrid1__col_" & hdr), wdt)
            hdr = "s-kopf"
            wdt = 67
            .Cols.Add(hdr, lng("IGrid1__col_" & hdr), wdt)
            hdr = "z-kopf"
            wdt = 55
            .Cols.Add(hdr, lng("IGrid1__col_" & hdr), wdt)
            hdr = "n-kopf"
            wdt = 27
            .Cols.Add(hdr, lng("IGrid1__col_" & hdr), wdt)
            hdr = "s-herz"
            wdt = 67
            .Cols.Add(hdr, lng("IGrid1__col_" & hdr), wdt)
            hdr = "z-herz"
            wdt = 56
            .Cols.Add(hdr, lng("IGrid1__col_" & hdr), wdt)
            hdr = "n-herz"
            wdt = 31
            .Cols.Add(hdr, lng("IGrid1__col_" & hdr), wdt)
        End With

        ' Six navigation items, 0 to 5, labelled from "tabButton0" to "tabButton5". Selecting item
        ' 0 makes ButtonListBar1_Load show the first tab page.
        ButtonListBar1.Items.Clear()
        For n = 0 To 5
            ButtonListBar1.Items.Add(New ButtonListBarItem(lng("tabButton" & n), n))
        Next
        ButtonListBar1.Items(0).Selected = True

        ' A menu item is relabelled only if the table has a key for it. Otherwise its current text
        ' stays.
        For Each el In ContextMenuStrip1.Items
            If lng.Contains("frm_main__" + el.name) Then
                el.text = lng("frm_main__" + el.name)
            End If
        Next

        labTranslatedBy.Text = lng.getInfo("Author")
    End Sub

    ''' <summary>
    ''' Scans resource_&lt;lng&gt;.ctf line by line for a header "#flag", ignoring case, that has a
    ''' colon after its first character. It returns the trimmed text after the first colon, or "" if
    ''' no line matches. Example: flag "Name" becomes "#name", and the line "#NAME : English" gives
    ''' "English".
    ''' </summary>
    Function getLangFlag(lng As String, flag As String) As String
        flag = "#" & flag.ToLower
        Using sr = New IO.StreamReader(glob.appPath() & "resource_" & lng & ".ctf")
            While Not sr.EndOfStream
                Dim lin = sr.ReadLine()
                If LCase(lin).StartsWith(flag) AndAlso lin.IndexOf(":") > 0 Then
                    Return lin.Substring(lin.IndexOf(":") + 1).Trim
                End If
            End While
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' The language list is filled before selectLanguage so that the current code can be selected
    ''' in it. dataFolder is set before setInputfilespec, which builds the file path from it.
    ''' </summary>
    Private Sub frm_main_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Text = "STUN-Data " & getAppVersion()
        nfiMain.Text = Text
        nfiMain.Icon = Me.Icon
        Label12.BringToFront()
        qq_checkOpenCOM.BringToFront()
        ' Moves the tab control up so its tab strip lies above the visible area; the pages are
        ' switched through ButtonListBar1 instead.
        TabControl1.Top = -18

        'langAuswahlliste:
        For Each sfile In IO.Directory.GetFiles(glob.appPath(), "*.ctf")
            ' Only files named resource_<code>.ctf count. "resource_" has nine characters, so
            ' Substring(9) turns "resource_en" into "en".
            Dim lng As String = IO.Path.GetFileNameWithoutExtension(sfile)
            If Not lng.StartsWith("resource_") Then Continue For
            lng = lng.Substring(9)
            ' Shows the file's "#Name" entry if it has one, otherwise the bare code.
            Dim lang As String = getLangFlag(lng, "Name")
            If lang = "" Then lang = lng
            ' The 100 spaces push the code out of view in the combo box. The "|||" marker is where
            ' cmbLangSel_SelectedIndexChanged cuts the code off.
            cmbLangSel.Items.Add(lang & Space(100) & "|||" & lng)
        Next

        selectLanguage(glob("lng", "en"))

        ' Command() returns the raw command line, so the switch is found anywhere in it.
        If Command().Contains("/debug_mode=on") Then
            grpExpert.Show()
        End If

        ' hideForm is only cleared here; frm_main_Shown hides the form once while it is still set.
        If Not Command().Contains("/hide") Then
            hideForm = False
        End If

        ' Turns off the exception that is thrown when controls are touched from a thread other
        ' than the one that made them. SerialPort1_DataReceived runs on such a thread.
        CheckForIllegalCrossThreadCalls = False
        getSerialPortList()

        'getExePath:
        dataFolder = glob.fp(IO.Path.GetDirectoryName(Application.ExecutablePath), "data\")
        txtDataFolder.Text = dataFolder

        cmbPrintFont.Text = Me.Font.FontFamily.Name

        glob.readFormPos(Me, True)
        glob.readTuttiFrutti(Me)
        ' Incoming lines go to the current month's file until a received line names another month.
        setInputfilespec(Today.Month, Today.Year)
        ' Setting Checked raises checkOpenCOM_CheckedChanged, which opens the port named in
        ' cmbSerialPorts when the stored value is "TRUE".
        qq_checkOpenCOM.Checked = (glob("frm_main__checkOpenCOM") = "TRUE")

        txtDatIn.Text = ""

        Try
            ' An existing folder is left as it is. Errors while creating it are ignored here.
            IO.Directory.CreateDirectory(dataFolder)
        Catch
        End Try

        With My.Application
            ' CommandLineArgs leaves out the program path. A call with the arguments "/hide /COM=
            ' COM3" has three of them: item 1 is "/COM=", and item 2, "COM3", becomes the port,
            ' which is then opened by ticking the box.
            If .CommandLineArgs.Count > 2 Then
                If .CommandLineArgs.Item(1) = "/COM=" Then
                    cmbSerialPorts.Text = .CommandLineArgs.Item(2)
                    qq_checkOpenCOM.Checked = True
                End If
            End If
        End With

        ' The font list is filled only after cmbPrintFont.Text has been set and restored, so
        ' setfonts uses the chosen name.
        For Each f In FontFamily.Families
            cmbPrintFont.Items.Add(f.Name)
        Next

        setfonts()
    End Sub

    Private Sub frm_main_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' A minimized form is taken off the screen and leaves only the tray icon nfiMain. A
        ' double-click on the icon or the menu brings it back.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()
        End If


    End Sub

    Public Sub setInputfilespec(mon As Byte, year As Integer)
        ' The year is padded to four digits and the month to two, so month 3 gives dataFolder &
        ' "<yyyy>$03.db". getfilespec returns the same name without storing it.
        fileSpec_input = dataFolder & year.ToString("0000") & "$" & mon.ToString("00") & ".db"
    End Sub

    Public Function getfilespec(mon As Byte, year As Integer) As String
        Return dataFolder & year.ToString("0000") & "$" & mon.ToString("00") & ".db"
    End Function

    Private Sub frm_main_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Clearing the flag means only the first showing is hidden.
        If hideForm Then
            Hide()
            hideForm = False
        End If
    End Sub

    Private Sub FensterOeffnenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FensterOeffnenToolStripMenuItem.Click, WiederherstellenToolStripMenuItem.Click
        Show()
        Activate()
        WindowState = FormWindowState.Normal
    End Sub

    Private Sub nfiMain_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles nfiMain.MouseDoubleClick
        Show()
        Activate()
        WindowState = FormWindowState.Normal
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        appTerminate()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        MinimizeBox = Not CheckBox1.Checked
    End Sub

    Private Sub checkOpenCOM_CheckedChanged(sender As Object, e As System.EventArgs) Handles qq_checkOpenCOM.CheckedChanged
        ' The menu text and the lock on the port list follow the checkbox even when the port state
        ' does not change.
        DatenempfangStatusToolStripMenuItem.Text = lng("tabButton0") + ": " + If(qq_checkOpenCOM.Checked, lng("ON"), lng("OFF"))
        cmbSerialPorts.Enabled = Not qq_checkOpenCOM.Checked

        If qq_checkOpenCOM.Checked = SerialPort1.IsOpen Then Exit Sub

        If qq_checkOpenCOM.Checked Then
            Try
                SerialPort1.PortName = cmbSerialPorts.Text
                SerialPort1.Open()
                ' DTR and RTS are raised only after Open succeeded.
                SerialPort1.DtrEnable = True
                SerialPort1.RtsEnable = True
            Catch ex As Exception
                MsgBox(lng("MSG__errorConnectingDevice") + vbNewLine + lng("MSG__errorMessage") + ex.Message, MsgBoxStyle.Critical)
            End Try
        Else
            SerialPort1.Close()
        End If

        qq_checkOpenCOM.Checked = SerialPort1.IsOpen
        labSeriellportNotChangeableInfo.Visible = SerialPort1.IsOpen
        getSerialPortList()
    End Sub

    ''' <summary>
    ''' Tries every port in turn. A non-empty stickSuchMode makes SerialPort1_DataReceived collect
    ''' the reply there instead of in inputBuffer. After sending ESC "?", the loop waits 101 times
    ''' 10 ms, about one second, while still handling window messages, then closes the port. The
    ''' first port whose reply contains "ets" is taken.
    ''' </summary>
    Sub searchDataStick()
        ' Unticking closes the port through checkOpenCOM_CheckedChanged, so ticking it again opens it.
        qq_checkOpenCOM.Checked = False
        If SerialPort1.IsOpen Then SerialPort1.Close()
        cmbSerialPorts.Text = ""
        frm_status.Show()
        ' Places the status window half its own width and height inside the form's top-left
        ' corner.
        frm_status.Left = Left + frm_status.Width / 2
        frm_status.Top = Top + frm_status.Height / 2
        For Each spo In IO.Ports.SerialPort.GetPortNames
            frm_status.Label1.Text = lng("MSG__searchMS_searching", spo)
            SerialPort1.PortName = spo
            Try
                SerialPort1.Open()
            Catch
                ' A port that cannot be opened, such as one in use by another program, is skipped.
                Continue For
            End Try
            ' A single space is enough to make stickSuchMode non-empty and start collecting.
            stickSuchMode = " "
            writeCOM(Chr(27) + "?")
            For n = 0 To 100
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Next
            SerialPort1.Close()
            If stickSuchMode.Contains("ets") Then
                MsgBox(lng("MSG__searchMS_Found", stickSuchMode, spo), MsgBoxStyle.Information)
                cmbSerialPorts.Text = spo
                frm_status.Hide()
                stickSuchMode = ""
                Exit Sub
            End If
        Next
        ' Clearing it sends later data back to inputBuffer.
        stickSuchMode = ""
        MsgBox(lng("MSG__searchMS_Failed"), MsgBoxStyle.Exclamation)
        frm_status.Hide()
    End Sub

    Private Sub btnGetDataFromEEPROM_Click(sender As System.Object, e As System.EventArgs) Handles btnGetDataFromEEPROM.Click
        ' Without a port name nothing is sent. Ticking the box opens the port through its handler
        ' before ESC "#" goes out.
        If CheckBox2.Checked Then searchDataStick()
        If cmbSerialPorts.Text = "" Then Exit Sub
        qq_checkOpenCOM.Checked = True
        writeCOM(Chr(27) + "#")
    End Sub

    Sub writeCOM(str As String)
        ' Failures are reported in a message box, so no exception leaves this method. It is also
        ' called from the DataReceived thread.
        If Not SerialPort1.IsOpen Then
            MsgBox(lng("MSG__errorSerialPortNotOpened"), MsgBoxStyle.Exclamation, "STUN-Data")
            Exit Sub
        End If
        Try
            SerialPort1.Write(str)
        Catch ex As Exception
            MsgBox(lng("MSG__errorSerialPortWrite"), MsgBoxStyle.Exclamation, "STUN-Data")
        End Try
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Sends the PC clock as 14 digits, day month year hour minute second, after ESC "2".
        writeCOM(Chr(27) & "2" & Now.ToString("ddMMyyyyHHmmss"))
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        writeCOM(Chr(27) & "0")
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        writeCOM(Chr(27) & "$")
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        writeCOM(Chr(6))
    End Sub

    Private Sub SerialPort1_DataReceived(sender As System.Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' Takes only the bytes waiting now. A line can arrive over several events, so inputBuffer
        ' carries the unfinished part from one call to the next.
        Dim buf(SerialPort1.BytesToRead - 1) As Byte
        SerialPort1.Read(buf, 0, buf.Length)
        Dim deviceEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("ibm850")

        For n = 0 To buf.Length - 1
            ' CR or LF ends a line. Invoke runs processReceivedLine on the UI thread and waits for
            ' it, so the buffer is handed over before it is cleared. A CR LF pair gives a second
            ' call with an empty line.
            If buf(n) = 10 Or buf(n) = 13 Then
                Dim d As New del_onDatIn(AddressOf processReceivedLine)
                Invoke(d, inputBuffer)
                inputBuffer = ""
                ' Control bytes are set to 0 so the check below skips them. A received 0 byte is
                ' skipped in the same way.
                buf(n) = 0
            ElseIf buf(n) = 12 Then
                buf(n) = 0
            ElseIf buf(n) = 4 Then
                buf(n) = 0
                ' Byte 4 is dropped from the text and answered with byte 6.
                writeCOM(Chr(6))
            End If
            If buf(n) <> 0 Then
                If stickSuchMode <> "" Then
                    ' Each byte is decoded alone with code page 850, a single-byte encoding, so
                    ' one byte gives one character.
                    stickSuchMode += deviceEncoding.GetChars(buf, n, 1)(0)
                Else
                    inputBuffer += deviceEncoding.GetChars(buf, n, 1)(0)
                End If
            End If
        Next
    End Sub

    Function trimNewLines(old As String) As String
        Return old
    End Function

    Sub processReceivedLine(buf As String)
        txtDatIn.AppendText(buf + vbNewLine)

        ' In a header of the form "am DD.MM.YYYY" the first "." follows the day, so the two
        ' characters after it are the month and the four after the next dot are the year. The file
        ' is switched before the header is written, so each monthly file starts with its own
        ' header, which readStunData then reads as the date.
        If buf.Contains("vom ") Or buf.Contains("am ") Then
            Dim e As Integer = buf.IndexOf(".") + 1
            Dim m As String = buf.Substring(e, 2)
            Dim y As String = buf.Substring(e + 3, 4)
            setInputfilespec(CByte(m), CInt(y))
        End If

        ' Empty lines, as from CR LF pairs, are shown but not written. AppendAllText creates a
        ' missing file.
        If buf <> "" Then
            IO.File.AppendAllText(fileSpec_input, buf + vbNewLine)
        End If


        txtDatIn.SelectionStart = txtDatIn.TextLength
        txtDatIn.ScrollToCaret()

    End Sub

    ''' <summary>
    ''' With check_fErr off, every row is shown. With it on, a row stays visible only if at least
    ''' one ticked check matches an "N" in its column, so with none ticked every row is hidden. The
    ''' count of visible rows goes to labAnzTreffer.
    ''' </summary>
    Sub filterByErrorType()
        IGrid1.SuspendLayout()
        Dim rowCount = 0
        For row = 0 To IGrid1.Rows.Count - 1
            Dim visible = False
            If check_fErr.Checked Then
                If check_fErr_1.Checked And IGrid1.Cells(row, "n-anst").Value = "N" Then
                    visible = True
                End If
                If check_fErr_2.Checked And IGrid1.Cells(row, "n-kopf").Value = "N" Then
                    visible = True
                End If
                If check_fErr_3.Checked And IGrid1.Cells(row, "n-herz").Value = "N" Then
                    visible = True
                End If
                If Not visible Then
                    IGrid1.Rows(row).Visible = False
                    Continue For
                End If
            End If
            IGrid1.Rows(row).Visible = True
            rowCount += 1
        Next
        labAnzTreffer.Text = lng("MSG__resultCount", rowCount)
        IGrid1.ResumeLayout()
    End Sub

    Sub readStunData(fileSpec As String)
        ' A month without a file adds no rows.
        If Not IO.File.Exists(fileSpec) Then Exit Sub
        Dim alldat = IO.File.ReadAllLines(fileSpec)
        Dim act_date = ""
        Dim linNum = 0
        For Each sl In alldat
            ' linNum counts every line, skipped ones included, starting at 1, so the row's tag
            ' points to the real line in the file.
            linNum += 1
            sl = sl.Trim
            ' The length check also keeps Substring(0, 5) below in range.
            If sl.Length < 8 Then Continue For
            If sl.Contains(" am ") Then
                ' A header line sets the date, its last 10 characters, for the records that
                ' follow. Records before any header get an empty date.
                act_date = sl.Substring(sl.Length - 10)
            ElseIf IsNumeric(sl.Substring(0, 5)) Then
                Dim ir = IGrid1.Rows.Add()
                ir.Cells.Item("date").Value = act_date
                fillIgCells(ir, sl, linNum, fileSpec)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Cuts a record at fixed character positions. The character at position 39 picks the layout:
    ''' with "s" there, z-kopf is five characters wide and every later field sits one place further
    ''' right. A line too short for a position makes Substring throw. The row is then marked
    ''' unreadable, keeping the cells filled up to that point.
    ''' </summary>
    Sub fillIgCells(ir As TenTec.Windows.iGridLib.iGRow, lin As String, lineNum As Integer, fileName As String)
        Try
            ir.Tag = lng("file") + ": " + fileName + vbNewLine + lng("line") + ": " + lineNum.ToString
            ir.Cells.Item("id").Value = lin.Substring(0, 7)
            ir.Cells.Item("time").Value = lin.Substring(9, 8)
            ir.Cells.Item("n-anst").Value = lin.Substring(22, 1)
            ' A cell holding "N" gets image 0, any other value gets no image (-1).
            ir.Cells.Item("n-anst").ImageIndex = If(lin.Substring(22, 1) = "N", 0, -1)
            ir.Cells.Item("s-kopf").Value = lin.Substring(27, 6)
            If lin.Substring(39, 1) = "s" Then
                'FunktionsTest
                ir.Cells.Item("z-kopf").Value = lin.Substring(35, 5)
                ir.Cells.Item("n-kopf").Value = lin.Substring(43, 1)
                ir.Cells.Item("n-kopf").ImageIndex = If(lin.Substring(43, 1) = "N", 0, -1)
                ir.Cells.Item("s-herz").Value = lin.Substring(48, 6)
                ir.Cells.Item("z-herz").Value = lin.Substring(56, 5)
                ir.Cells.Item("n-herz").Value = lin.Substring(64, 1)
                ir.Cells.Item("n-herz").ImageIndex = If(lin.Substring(64, 1) = "N", 0, -1)
            Else
                'SystemTest
                ir.Cells.Item("z-kopf").Value = lin.Substring(35, 4)
                ir.Cells.Item("n-kopf").Value = lin.Substring(42, 1)
                ir.Cells.Item("n-kopf").ImageIndex = If(lin.Substring(42, 1) = "N", 0, -1)
                ir.Cells.Item("s-herz").Value = lin.Substring(47, 6)
                ir.Cells.Item("z-herz").Value = lin.Substring(55, 4)
                ir.Cells.Item("n-herz").Value = lin.Substring(62, 1)
                ir.Cells.Item("n-herz").ImageIndex = If(lin.Substring(62, 1) = "N", 0, -1)
            End If
        Catch ex As Exception
            ir.Cells.Item("date").Value = lng("unreadable")
            ir.Tag = lng("unreadable") + ": " + vbNewLine + lng("file") + ": " + fileName + vbNewLine + lng("line") + ": " + lineNum.ToString + vbNewLine + lng("content") + ": " + lin
            ir.BackColor = Color.LightCoral
            labErrorInLines.Show()
        End Try
    End Sub

    Private Sub btnApplyFilter_Click(sender As System.Object, e As System.EventArgs) Handles btnApplyFilter.Click
        labErrorInLines.Hide()

        ' A reversed range is fixed by moving the end date to the start date, and nothing is read.
        If dtp_fDate2.Value.Date < dtp_fDate1.Value.Date Then
            MsgBox(lng("MSG__errorInvalidTimeRange"), MsgBoxStyle.Critical, lng("MSG__errorFilterbyDate"))
            dtp_fDate2.Value = dtp_fDate1.Value
            Exit Sub
        End If

        frm_status.Show()
        frm_status.Label1.Text = lng("MSG__preparingData")
        frm_status.Left = Left + frm_status.Width / 2
        frm_status.Top = Top + frm_status.Height / 2
        frm_status.ProgressBar1.Value = 0
        Application.DoEvents()
        IGrid1.Rows.Clear()

        Dim from, till As Date

        ' Without a date filter the range runs from a fixed start date to 100 years from now,
        ' which covers every file that can exist.
        If check_filterDate.Checked Then
            from = New DateTime(dtp_fDate1.Value.Year, dtp_fDate1.Value.Month, dtp_fDate1.Value.Day, 0, 0, 0)
            till = New DateTime(dtp_fDate2.Value.Year, dtp_fDate2.Value.Month, dtp_fDate2.Value.Day, 23, 59, 59)
        Else
            from = New DateTime(1993, 12, 13, 0, 0, 0)
            till = Now().AddYears(100)
        End If

        ' Gives one step for each month of the years spanned.
        frm_status.ProgressBar1.Maximum = (till.Year - from.Year + 1) * 12

        'DatenSammeln:
        Dim act_year = from.Year
        Dim act_month = from.Month
        IGrid1.Rows.Clear()
        ' Reads one file per month. Example: from month 11 of year Y to month 2 of Y+1 reads 11,
        ' 12, 1 and 2. After month 2, act_month is 3, which is greater than till.Month in
        ' till.Year, so the loop ends. And binds more tightly than Or here.
        For n = 0 To 55555
            frm_status.ProgressBar1.Increment(1)
            readStunData(getfilespec(act_month, act_year))
            act_month += 1
            If act_month > 12 Then
                act_month = 1
                act_year += 1
            End If
            If act_month > till.Month And act_year = till.Year Or act_year > till.Year Then Exit For
        Next

        'Abschneiden
        Dim sdat As String
        Dim idat As DateTime

        ' Months are read whole, so rows outside the exact days are removed afterwards. Walking
        ' backwards keeps RemoveAt from shifting rows not yet checked. Rows whose date does not
        ' parse, such as unreadable ones, are kept.
        For row = IGrid1.Rows.Count - 1 To 0 Step -1
            sdat = IGrid1.Cells(row, 1).Value
            If DateTime.TryParse(sdat, idat) Then
                If idat < from Or idat > till Then
                    IGrid1.Rows.RemoveAt(row)
                End If
            End If
        Next
        frm_status.ProgressBar1.Increment(1)
        System.Threading.Thread.Sleep(200)
        filterByErrorType()
        frm_status.Hide()
    End Sub ' btnApplyFilter_Click

    ''' <summary>
    ''' The error filter is applied again as soon as one of its parts changes.
    ''' </summary>
    Private Sub check_fErr_X_CheckedChanged(sender As Object, e As System.EventArgs) Handles check_fErr_3.CheckedChanged, check_fErr_2.CheckedChanged, check_fErr_1.CheckedChanged
        filterByErrorType()
    End Sub

    Private Sub check_filterNumber_CheckedChanged(sender As Object, e As System.EventArgs) Handles check_filterNumber.CheckedChanged
        ' The number filter and the date filter exclude each other: ticking one unticks the other.
        Dim checked = check_filterNumber.Checked
        If checked Then check_filterDate.Checked = False
        nud_fNumber1.Enabled = checked
        nud_fNumber2.Enabled = checked
    End Sub

    Private Sub check_filterDate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles check_filterDate.CheckedChanged
        Dim checked = check_filterDate.Checked
        If checked Then check_filterNumber.Checked = False
        grp_filterDate.Enabled = checked
    End Sub

    Private Sub check_fErr_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles check_fErr.CheckedChanged
        check_fErr_OK.Enabled = check_fErr.Checked
        check_fErr_1.Enabled = check_fErr.Checked
        check_fErr_2.Enabled = check_fErr.Checked
        check_fErr_3.Enabled = check_fErr.Checked
        filterByErrorType()
    End Sub

    Private Sub btnKW1_Click(sender As System.Object, e As System.EventArgs) Handles btnKW1.Click
        Dim sKW = InputBox(lng("MSG__pleaseEnterKW"), "STUN-Data")
        ' Empty or non-numeric input does nothing. Otherwise the result of MoKW for the current
        ' year and the entered number becomes the start date.
        If sKW = "" Or Not IsNumeric(sKW) Then Exit Sub
        dtp_fDate1.Value = MoKW(Today.Year, sKW)
    End Sub

    Private Sub btnPrintList_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintList.Click
        ' Both counters start at -1. PrintPage adds 1 before using them, so the first page is
        ' numbered "- 1 -" and printing starts at row 0.
        printingPage = -1
        actPrintLine = -1

        If prdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            prnt.Print()
        End If
    End Sub

    ''' <summary>Takes the fonts from the print font chosen now, not from the one at start.</summary>
    Private Sub prnt_BeginPrint(sender As System.Object, e As System.Drawing.Printing.PrintEventArgs) Handles prnt.BeginPrint
        setfonts()
    End Sub

    ''' <summary>Shows the page of the selected navigation item: item n stands for page n.</summary>
    Private Sub ButtonListBar1_Load(sender As System.Object, e As System.EventArgs) Handles ButtonListBar1.Load, ButtonListBar1.SelectedItemChanged
        For n = 0 To ButtonListBar1.Items.Count - 1
            If ButtonListBar1.Items(n).Selected Then TabControl1.SelectedIndex = n
        Next
    End Sub

    ''' <summary>Puts the list as shown on the clipboard: the headers and every visible row, tab-separated.</summary>
    Private Sub btnCopyList_Click(sender As System.Object, e As System.EventArgs) Handles btnCopyList.Click
        Dim out As New StringBuilder
        Dim cells(IGrid1.Cols.Count - 1) As String
        For c = 0 To IGrid1.Cols.Count - 1
            cells(c) = IGrid1.Cols(c).Text
        Next
        out.AppendLine(Join(cells, vbTab))
        For row = 0 To IGrid1.Rows.Count - 1
            If Not IGrid1.Rows(row).Visible Then Continue For
            For c = 0 To IGrid1.Cols.Count - 1
                cells(c) = IGrid1.Cells(row, c).Value
            Next
            out.AppendLine(Join(cells, vbTab))
        Next
        Clipboard.SetText(out.ToString)
    End Sub

    ''' <summary>
    ''' Prints the visible rows under the column headers, as many as fit on a page; actPrintLine
    ''' keeps the last row printed, so the next call goes on from there.
    ''' </summary>
    Private Sub prnt_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles prnt.PrintPage
        printingPage += 1
        ' rand is used both as the left margin and as the top margin. The form's caption is
        ' printed as the title.
        Dim y As Single = rand
        e.Graphics.DrawString(Text, font2, Brushes.Black, rand, y)
        y += font2.GetHeight(e.Graphics) * 1.5
        Dim x As Single = rand
        For c = 0 To IGrid1.Cols.Count - 1
            e.Graphics.DrawString(IGrid1.Cols(c).Text, font3, Brushes.Black, x, y)
            x += IGrid1.Cols(c).Width
        Next
        y += font3.GetHeight(e.Graphics)
        ' bottom keeps room for two footer lines, and the page number is drawn one line below it.
        ' Hidden rows move actPrintLine on without using any space.
        Dim bottom As Single = e.PageBounds.Height - rand - 2 * font4.GetHeight(e.Graphics)
        Do While actPrintLine < IGrid1.Rows.Count - 1 And y + font1.GetHeight(e.Graphics) <= bottom
            actPrintLine += 1
            If Not IGrid1.Rows(actPrintLine).Visible Then Continue Do
            x = rand
            For c = 0 To IGrid1.Cols.Count - 1
                e.Graphics.DrawString(IGrid1.Cells(actPrintLine, c).Value, font1, Brushes.Black, x, y)
                x += IGrid1.Cols(c).Width
            Next
            y += font1.GetHeight(e.Graphics)
        Loop
        e.Graphics.DrawString("- " & (printingPage + 1) & " -", font4, Brushes.Black, rand, bottom + font4.GetHeight(e.Graphics))
        ' Further pages only while a visible row is left.
        e.HasMorePages = False
        For row = actPrintLine + 1 To IGrid1.Rows.Count - 1
            If IGrid1.Rows(row).Visible Then e.HasMorePages = True
        Next
    End Sub

    ''' <summary>
    ''' Lists, per day selected in MonthCalendar1, the day's records and how many hold "N" in
    ''' n-anst, n-kopf and n-herz. The records are read as btnApplyFilter reads them.
    ''' </summary>
    Private Sub MonthCalendar1_DateChanged(sender As System.Object, e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        check_filterDate.Checked = True
        ' The range is set before btnApplyFilter_Click runs, so the grid holds exactly the
        ' selected days. The counts below include rows that the error filter hides.
        dtp_fDate1.Value = e.Start
        dtp_fDate2.Value = e.End
        btnApplyFilter_Click(sender, e)
        ListBox1.Items.Clear()
        ' The loop runs from the first to the last selected day inclusive, so a single selected
        ' day gives one entry. Each entry is the date followed by four counts, each right-aligned
        ' in eight characters.
        For d = 0 To (e.End.Date - e.Start.Date).Days
            Dim day = e.Start.Date.AddDays(d)
            Dim count = 0, nAnst = 0, nKopf = 0, nHerz = 0
            Dim idat As DateTime
            For row = 0 To IGrid1.Rows.Count - 1
                If Not DateTime.TryParse(IGrid1.Cells(row, "date").Value, idat) OrElse idat <> day Then Continue For
                count += 1
                If IGrid1.Cells(row, "n-anst").Value = "N" Then nAnst += 1
                If IGrid1.Cells(row, "n-kopf").Value = "N" Then nKopf += 1
                If IGrid1.Cells(row, "n-herz").Value = "N" Then nHerz += 1
            Next
            ListBox1.Items.Add(String.Format("{0:dd.MM.yyyy}{1,8}{2,8}{3,8}{4,8}", day, count, nAnst, nKopf, nHerz))
        Next
    End Sub

    Private Sub btnCopyStatistik_Click(sender As System.Object, e As System.EventArgs) Handles btnCopyStatistik.Click
        ' Until days are selected the list is empty, and Clipboard.SetText refuses an empty text.
        If ListBox1.Items.Count = 0 Then Exit Sub
        Clipboard.SetText(Join(ListBox1.Items.Cast(Of String).ToArray, vbNewLine))
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        writeCOM(Chr(27) & "#")
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        ' Sends the debug text unchanged.
        writeCOM(txtDEBUG.Text)
    End Sub

    Private Sub btnClearIncomingData_Click(sender As System.Object, e As System.EventArgs) Handles btnClearIncomingData.Click
        txtDatIn.Clear()
    End Sub

    Private Sub cmbLangSel_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbLangSel.SelectedIndexChanged
        Dim item As String = cmbLangSel.SelectedItem
        ' Everything after "|||" is the language code.
        selectLanguage(item.Substring(item.IndexOf("|||") + 3))
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Label11.Visible = CheckBox2.Checked
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Process.Start(dataFolder)
    End Sub

    Private Sub btnShowHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnShowHelp.Click
        Process.Start(glob.appPath() & "help.pdf")
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        ' Loads any code typed into TextBox1, whether or not it is in the language list.
        selectLanguage(TextBox1.Text)
    End Sub

    ''' <summary>Writes the form's translation table for the language code in TextBox1 beside the program and opens it.</summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Dim file = glob.appPath() & "resource_" & TextBox1.Text & ".txt"
        IO.File.WriteAllText(file, cls_langPara.createLanguageFile(Me), Encoding.UTF8)
        Process.Start(file)
    End Sub

    Public Sub setfonts()
        ' font1 is used for the rows, font2 (bold, 14 pt) for the title, font3 (bold) for the
        ' column headers, and font4 (italic) for the page number.
        font1 = New Font(cmbPrintFont.Text, 10, FontStyle.Regular, GraphicsUnit.Point)
        font2 = New Font(cmbPrintFont.Text, 14, FontStyle.Bold, GraphicsUnit.Point)
        font3 = New Font(cmbPrintFont.Text, 10, FontStyle.Bold, GraphicsUnit.Point)
        font4 = New Font(cmbPrintFont.Text, 10, FontStyle.Italic, GraphicsUnit.Point)
    End Sub

End Class
