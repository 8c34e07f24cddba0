Imports System.Drawing.Printing
Imports System.Reflection

''' <summary>The evaluation and statistics pages, on month files the tests write into the data folder.</summary>
Public Class EvaluationTests

    ' Records from stubs/device/memory.txt: the function-test layout ("s" at position 39) and the
    ' system-test layout; Bad starts like a record and breaks off.
    Const R1201 = "0001201  07:42:15     J    1.32 A  2.10s   J    1.05 A  3.50s   J"
    ''' <summary>
    ''' R1203 holds N in the first two result columns and J in the last. R1204 and R1208 have the
    ''' layout without the trailing "s". R1205 has N only in the last column. These flags decide
    ''' which rows the error-filter and statistics tests expect.
    ''' </summary>
    Const R1203 = "0001203  07:46:51     N    0.87 A  1.20s   N    1.04 A  3.52s   J"
    Const R1204 = "0001204  06:58:30     J    1.30 A  2.00   J    1.00 A  3.00   J"
    Const R1205 = "0001205  07:01:12     J    1.35 A  2.12s   J    0.95 A  2.40s   N"
    Const R1206 = "0001206  08:10:05     J    1.29 A  2.08s   J    1.06 A  3.48s   J"
    Const R1208 = "0001208  08:15:32     J    1.30 A  2.00   N    1.00 A  3.00   J"
    Const R1209 = "0001209  09:20:18     N    1.27 A  2.09s   J    1.04 A  3.47s   J"
    Const Bad = "0001299  07:50:00     J    1.3"

    ''' <summary>November and December 2026 and January 2027, as the program files a device's memory.</summary>
    Shared Sub WriteMonths(f As frm_main)
        ClearData()
        IO.File.WriteAllLines(f.getfilespec(11, 2026), {"Speicherauszug vom 30.11.2026", "Betaeubungen am 28.11.2026", R1201})
        IO.File.WriteAllLines(f.getfilespec(12, 2026), {"Speicherauszug vom 30.12.2026", "Betaeubungen am 02.12.2026", R1206,
                                                        "Betaeubungen am 30.12.2026", R1203, R1204, Bad})
        IO.File.WriteAllLines(f.getfilespec(1, 2027), {"Speicherauszug vom 05.01.2027", "Betaeubungen am 02.01.2027", R1208, R1205,
                                                       "Betaeubungen am 05.01.2027", R1209})
    End Sub

    Shared Sub ApplyFilter(f As frm_main, from As Date, till As Date)
        f.check_filterDate.Checked = True
        f.dtp_fDate1.Value = from
        f.dtp_fDate2.Value = till
        ClickOn(f.btnApplyFilter)
    End Sub

    ''' <summary>A main window with the months written and 28.12.2026 to 04.01.2027 listed.</summary>
    Shared Function OpenLoaded() As frm_main
        Dim f = OpenMain()
        WriteMonths(f)
        ' Only the records dated 28.12.2026 to 04.01.2027 are meant to be listed, so the grid
        ' holds 1203, 1204, 1299, 1208 and 1205, in that order. It leaves out 1201 (28.11), 1206
        ' (02.12) and 1209 (05.01).
        ApplyFilter(f, New Date(2026, 12, 28), New Date(2027, 1, 4))
        Return f
    End Function

    Shared Function Row(f As frm_main, r As Integer) As String
        ' Joins every column of row r with "|" in column order (id, date, time, then the nine
        ' result columns), so one expected string checks a whole row.
        Return String.Join("|", Enumerable.Range(0, f.IGrid1.Cols.Count).Select(Function(c) f.IGrid1.Cells(r, c).Value))
    End Function

    Shared Function VisibleIds(f As frm_main) As String()
        ' Rows.Count also counts hidden rows, so the Where keeps only visible ones. Substring(3)
        ' cuts the id to its last four digits, for example "0001203" becomes "1203".
        Return Enumerable.Range(0, f.IGrid1.Rows.Count).Where(Function(r) f.IGrid1.Rows(r).Visible) _
            .Select(Function(r) CStr(f.IGrid1.Cells(r, "id").Value).Substring(3)).ToArray
    End Function

    ''' <summary>The clipboard's text by lines: Mono's clipboard turns CR LF into LF.</summary>
    Shared Function ClipboardLines() As String()
        ' A trailing line break leaves an empty last element, which the copy test expects.
        Return Clipboard.GetText.Split({vbCrLf, vbLf}, StringSplitOptions.None)
    End Function

    <Fact>
    Sub ApplyFilterReadsTheMonthsOfTheRangeInBothLayouts()
        Using f = OpenLoaded()
            ' Setting Selected goes through the stub bar's SelectOnly, so SelectedItemChanged is
            ' raised just as a click on that button would raise it.
            f.ButtonListBar1.Items(1).Selected = True
            Assert.Equal({"1203", "1204", "1299", "1208", "1205"}, VisibleIds(f))
            Assert.Equal("0001203|30.12.2026|07:46:51|N|0.87 A|1.20s|N|1.04 A|3.52s|J", Row(f, 0))
            Assert.Equal("0001204|30.12.2026|06:58:30|J|1.30 A|2.00|J|1.00 A|3.00|J", Row(f, 1))
            Assert.Equal("0001208|02.01.2027|08:15:32|J|1.30 A|2.00|N|1.00 A|3.00|J", Row(f, 3))
            ' Cell ImageIndex is 0 where the record has N (n-anst of 1203). It reads -1, as the
            ' stub gives for a cell whose index is unset or -1, where the record has J (n-herz).
            Assert.Equal(0, f.IGrid1.Cells(0, "n-anst").ImageIndex)
            Assert.Equal(-1, f.IGrid1.Cells(0, "n-herz").ImageIndex)
            ' The broken record stays in the list, marked, and the warning shows.
            Assert.Equal(lng("unreadable"), f.IGrid1.Cells(2, "date").Value)
            Assert.Equal(Color.LightCoral, f.IGrid1.Rows(2).BackColor)
            Assert.Contains(Bad, CStr(f.IGrid1.Rows(2).Tag))
            Assert.True(f.labErrorInLines.Visible)
            ' The count of 5 includes the unreadable record.
            Assert.Equal(lng("MSG__resultCount", "5"), f.labAnzTreffer.Text)

            ' Without the date filter every month file is read.
            f.check_filterDate.Checked = False
            ClickOn(f.btnApplyFilter)
            ' With no date range all three month files are read, Nov, Dec, Jan. Records keep their
            ' order within each file, which is why 1208 still comes before 1205.
            Assert.Equal({"1201", "1206", "1203", "1204", "1299", "1208", "1205", "1209"}, VisibleIds(f))
        End Using
    End Sub

    <Fact>
    Sub SecondDateBeforeTheFirstIsReportedAndSetRight()
        Using f = OpenMain()
            WriteMonths(f)
            ' The range runs backwards (05.01.2027 to 28.12.2026). The program is expected to show
            ' the range message, raise the second date to the first, and list nothing at all.
            Dim message = AnswerDialog(Sub() ApplyFilter(f, New Date(2027, 1, 5), New Date(2026, 12, 28)))
            Assert.Equal(lng("MSG__errorInvalidTimeRange"), message)
            Assert.Equal(New Date(2027, 1, 5), f.dtp_fDate2.Value.Date)
            Assert.Equal(0, f.IGrid1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Sub ErrorFilterShowsTheRowsWithNInATickedColumn()
        Using f = OpenLoaded()
            ' Error filter with no column ticked hides every row. In the listed rows, 1203 has N
            ' in columns 1 and 2, 1208 in column 2, and 1205 in column 3. So column 1 gives
            ' {1203}, columns 1+2 give {1203, 1208}, and columns 2+3 give {1203, 1208, 1205}. The
            ' broken 1299 never shows.
            f.check_fErr.Checked = True
            Assert.Empty(VisibleIds(f))
            f.check_fErr_1.Checked = True
            Assert.Equal({"1203"}, VisibleIds(f))
            f.check_fErr_2.Checked = True
            Assert.Equal({"1203", "1208"}, VisibleIds(f))
            f.check_fErr_1.Checked = False
            f.check_fErr_3.Checked = True
            Assert.Equal({"1203", "1208", "1205"}, VisibleIds(f))
            Assert.Equal(lng("MSG__resultCount", "3"), f.labAnzTreffer.Text)
            f.check_fErr.Checked = False
            ' Switching the error filter off shows all five rows again, whatever columns stay
            ' ticked.
            Assert.Equal(5, VisibleIds(f).Length)
        End Using
    End Sub

    <Fact>
    Sub KwButtonSetsTheFirstDateToTheMondayOfThatWeek()
        Using f = OpenMain()
            ' AnswerDialog answers the week-number prompt with "5" and returns the prompt's text.
            ' The expected date is what MoKW gives for week 5 of the current year.
            Assert.Equal(lng("MSG__pleaseEnterKW"), AnswerDialog(Sub() ClickOn(f.btnKW1), "5"))
            Assert.Equal(MoKW(Today.Year, 5), f.dtp_fDate1.Value.Date)
        End Using
    End Sub

    <Fact>
    Sub F5ShowsFileAndLineOfTheCurrentRow()
        Using f = OpenLoaded()
            Dim grid = f.IGrid1.Controls.OfType(Of DataGridView).Single
            grid.CurrentCell = grid.Rows(1).Cells(0)
            Dim message = AnswerDialog(Sub() PressKey(f, Keys.F5))
            Assert.Contains(lng("file") & ": " & f.getfilespec(12, 2026) & vbNewLine & lng("line") & ": 6", message)
        End Using
    End Sub

    <Fact>
    Sub CopyListPutsTheHeadersAndTheVisibleRowsOnTheClipboard()
        Using f = OpenLoaded()
            f.check_fErr.Checked = True
            f.check_fErr_2.Checked = True
            ClickOn(f.btnCopyList)
            Dim headers = {"id", "date", "time", "n-anst", "s-kopf", "z-kopf", "n-kopf", "s-herz", "z-herz", "n-herz"}.Select(Function(k) lng("IGrid1__col_" & k))
            ' Column 2 has N only in rows 0 (1203) and 3 (1208). The clipboard must hold the
            ' header line, those two rows tab-separated, and the empty string after the last line
            ' break.
            Assert.Equal({String.Join(vbTab, headers), Row(f, 0).Replace("|", vbTab), Row(f, 3).Replace("|", vbTab), ""}, ClipboardLines)
        End Using
    End Sub

    ''' <summary>Records after each page the form's last printed row, actPrintLine.</summary>
    Class PageRecorder
        Inherits PreviewPrintController
        Public ReadOnly LastRows As New List(Of Integer)
        Public Form As frm_main

        Public Overrides Sub OnEndPage(document As PrintDocument, e As PrintPageEventArgs)
            ' OnEndPage runs after each page is drawn, so each entry is the index of the last grid
            ' row the form printed on that page.
            LastRows.Add(GetField(Form, "actPrintLine"))
            MyBase.OnEndPage(document, e)
        End Sub
    End Class

    ''' <summary>
    ''' Prints into a preview as btnPrintList does once its dialog is answered. Mono prints only to a
    ''' printer CUPS lists (libcups2 comes with mono-complete), and none is here: it is told of one
    ''' by name, with A4 at 100 dpi.
    ''' </summary>
    Shared Function PrintPreview(f As frm_main) As PageRecorder
        Dim unix = GetType(PrinterSettings).Assembly.GetType("System.Drawing.Printing.PrintingServicesUnix")
        ' Adds "preview" to Mono's static table of installed printers so PrinterSettings accepts
        ' that name without CUPS knowing it.
        CType(unix.GetField("installed_printers", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Hashtable)("preview") = Nothing
        Dim name = GetType(PrinterSettings).GetField("printer_name", BindingFlags.NonPublic Or BindingFlags.Instance)
        name.SetValue(f.prnt.PrinterSettings, "preview")
        ' Both PrinterSettings objects get the name, the document's and the one inside its default
        ' page settings.
        name.SetValue(f.prnt.DefaultPageSettings.PrinterSettings, "preview")
        ' PaperSize is in hundredths of an inch: 827 x 1169 is 8.27 x 11.69 in, which is A4.
        f.prnt.DefaultPageSettings.PaperSize = New PaperSize("A4", 827, 1169)
        f.prnt.DefaultPageSettings.PrinterResolution = New PrinterResolution With {.X = 100, .Y = 100}
        f.prnt.DefaultPageSettings.PaperSource = New PaperSource
        Dim recorder As New PageRecorder With {.Form = f}
        f.prnt.PrintController = recorder
        ' The tests print twice on one form, so both private counters go back to -1 first so the
        ' second print starts again from page and row zero.
        SetField(f, "printingPage", -1)
        SetField(f, "actPrintLine", -1)
        f.prnt.Print()
        Return recorder
    End Function

    ''' <summary>How many visible rows each page holds, from the last row printed on each.</summary>
    Shared Function RowsPerPage(f As frm_main, lastRows As List(Of Integer)) As Integer()
        ' Page p covers rows from one past the previous page's last row (row 0 for p = 0) through
        ' its own last row. With last rows {49, 99, 120}, the pages are rows 0–49, 50–99 and
        ' 100–120, and each count includes only the visible rows.
        Return lastRows.Select(Function(last, p) Enumerable.Range(0, last + 1).Skip(If(p = 0, 0, lastRows(p - 1) + 1)) _
                                   .Count(Function(r) f.IGrid1.Rows(r).Visible)).ToArray
    End Function

    <Fact>
    Sub PrintingGoesOnOverPagesWithTheVisibleRows()
        Using f = OpenMain()
            ClearData()
            ' 300 records, every second with N in n-anst, and a broken one with N there too.
            Dim lines = Enumerable.Range(0, 300).Select(Function(i) (3000 + i).ToString("0000000") & If(i Mod 2 = 0, R1203, R1204).Substring(7))
            IO.File.WriteAllLines(f.getfilespec(12, 2026), {"Betaeubungen am 30.12.2026"}.Concat(lines).Concat({"0003300  07:50:00     N    1.3"}))
            ApplyFilter(f, New Date(2026, 12, 30), New Date(2026, 12, 30))
            f.cmbPrintFont.Text = FontFamily.Families.First(Function(ff) ff.Name <> f.Font.FontFamily.Name).Name

            Dim all = PrintPreview(f)
            Dim perPage = RowsPerPage(f, all.LastRows)
            Assert.Equal(all.LastRows.Count - 1, GetField(f, "printingPage"))
            Assert.Equal(301, perPage.Sum)
            ' The 301 rows need more than two pages. Every page but the last is full, and the last
            ' is not empty.
            Assert.True(perPage.Length > 2 And perPage.Last > 0)
            Assert.All(perPage.Take(perPage.Length - 1), Sub(n) Assert.Equal(perPage(0), n))
            Assert.Equal(f.cmbPrintFont.Text, CType(GetField(f, "font1"), Font).Name)

            ' With the error filter only the 151 rows shown are printed, as many to a page as before.
            f.check_fErr.Checked = True
            f.check_fErr_1.Checked = True
            Dim shown = PrintPreview(f)
            ' Printing still runs to row 300, the broken record, but only visible rows take space.
            ' With 50 rows a page, for example, the 151 rows would take 4 pages.
            Assert.Equal(300, shown.LastRows.Last)
            Assert.Equal(151, RowsPerPage(f, shown.LastRows).Sum)
            Assert.Equal(perPage(0), RowsPerPage(f, shown.LastRows)(0))
            Assert.Equal(CInt(Math.Ceiling(151 / perPage(0))), shown.LastRows.Count)
        End Using
    End Sub

    <Fact>
    Sub StatisticsListTheSelectedDaysAndCopyThem()
        Using f = OpenMain()
            WriteMonths(f)
            ' Before any day is selected the list is empty, and copying it leaves the clipboard as it was.
            Clipboard.SetText("before")
            ' Nothing is selected yet, so copying must leave the clipboard's earlier text in
            ' place.
            ClickOn(f.btnCopyStatistik)
            Assert.Equal("before", Clipboard.GetText)

            f.MonthCalendar1.SelectionRange = New SelectionRange(New Date(2026, 12, 30), New Date(2027, 1, 2))
            ' One line per selected day, days without records included. The numbers are the
            ' readable records, then the N count in each of the three flag columns. 30.12 has 1203
            ' and 1204 (Bad is not counted), giving 2, 1, 1, 0. 02.01 has 1208 and 1205, giving 2,
            ' 0, 1, 1.
            Dim expected = {"30.12.2026       2       1       1       0",
                            "31.12.2026       0       0       0       0",
                            "01.01.2027       0       0       0       0",
                            "02.01.2027       2       0       1       1"}
            Assert.Equal(expected, f.ListBox1.Items.Cast(Of String))
            ClickOn(f.btnCopyStatistik)
            Assert.Equal(expected, ClipboardLines)
        End Using
    End Sub

End Class
