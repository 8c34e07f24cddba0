Imports System.Reflection

Public Class OptionsTests

    <Fact>
    Sub LanguageChosenInTheListIsTheOneKept()
        Using f = OpenMain()
            Try
                ' Picking the entry by its "|||de" ending keeps the test independent of where
                ' German sits in the list; selecting it must both store the code in glob and
                ' switch lng.
                Dim de = f.cmbLangSel.Items.Cast(Of String).ToList().FindIndex(Function(s) s.EndsWith("|||de"))
                f.cmbLangSel.SelectedIndex = de
                Assert.Equal("de", glob("lng"))
                Assert.Equal("de", lng.Language)
                ' The navigation still has its six items after the window's texts change language.
                Assert.Equal(6, f.ButtonListBar1.Items.Count)
            Finally
                ' glob is shared by every test, so the language goes back to English even when an
                ' assert fails.
                glob("lng") = "en"
            End Try
        End Using
    End Sub

    <Fact>
    Sub StickSearchShowsItsWarning()
        Using f = OpenMain()
            ' Control.Visible reads False while a parent is hidden, so the page holding Label11 is
            ' shown first; otherwise the first check would fail whatever CheckBox2 does.
            f.ButtonListBar1.Items(4).Selected = True
            f.CheckBox2.Checked = True
            Assert.True(f.Label11.Visible)
            f.CheckBox2.Checked = False
            Assert.False(f.Label11.Visible)
        End Using
    End Sub

    <Fact>
    Sub ClosingHidesToTheTrayOnlyWhileCheckBox1IsTicked()
        Using f = OpenMain()
            ' While CheckBox1 is ticked the form has no minimize box and Close only hides the
            ' window; it stays undisposed, so the two tray menu items can bring it back.
            f.CheckBox1.Checked = True
            Assert.False(f.MinimizeBox)
            f.Close()
            Assert.False(f.Visible)
            Assert.False(f.IsDisposed)
            ClickOn(f.WiederherstellenToolStripMenuItem)
            Assert.True(f.Visible)
            f.Hide()
            ClickOn(f.FensterOeffnenToolStripMenuItem)
            Assert.True(f.Visible)
            ' FensterOeffnen also brings the window back to the Normal state, not just to visible.
            Assert.Equal(FormWindowState.Normal, f.WindowState)

            f.CheckBox1.Checked = False
            Assert.True(f.MinimizeBox)
            ' The end of the program is underway, so closing does not start appTerminate again.
            appTerminating = True
            Try
                f.Close()
                Assert.True(f.IsDisposed)
            Finally
                appTerminating = False
            End Try
        End Using
    End Sub

    <Fact>
    Sub CtrlAltF6TogglesTheExpertGroup()
        Using f = OpenMain()
            ' The keys are combined with Or into one Keys value; the same chord pressed twice
            ' shows and then hides the group.
            PressKey(f, Keys.F6 Or Keys.Control Or Keys.Alt)
            Assert.True(f.grpExpert.Visible)
            PressKey(f, Keys.F6 Or Keys.Control Or Keys.Alt)
            Assert.False(f.grpExpert.Visible)
        End Using
    End Sub

    <Fact>
    Sub EditWritesTheTranslationTableOfTheCode()
        ' Button10 writes resource_<code>.txt into the program folder, with the code taken from
        ' TextBox1, here "xx".
        Dim file = IO.Path.Combine(Folder, "resource_xx.txt")
        Using f = OpenMain()
            f.TextBox1.Text = "xx"
            Try
                ClickOn(f.Button10)
            Catch ex As TargetInvocationException When TypeOf ex.InnerException Is ComponentModel.Win32Exception
                ' Mono cannot hand a document to the desktop's opener; the file is written first.
            End Try
        End Using
        ' The file is read after the window is gone and deleted before the asserts, so a failing
        ' assert leaves no file behind.
        Dim lines = IO.File.ReadAllLines(file)
        IO.File.Delete(file)
        Assert.Equal(cls_langPara.getLangFileHeader(), lines(0))
        ' Lines are tab-separated: column 2 holds the form name, 5 the control name and 6 its
        ' text.
        Assert.Contains(lines, Function(l) l.Split(vbTab)(2) = "frm_main" AndAlso l.Split(vbTab)(5) = "btnShowHelp" AndAlso l.Split(vbTab)(6) = "Hilfe-Datei anzeigen")
    End Sub

    <Fact>
    Sub SettingsSavedAtTheEndComeBackAtTheNextStart()
        ' stundata.ini in the program folder is the file the next start reads; it is deleted in
        ' Finally so other tests start without it.
        Dim settings = glob.appPath() & "stundata.ini"
        ' A font family that is installed is taken, so the check does not rest on one particular
        ' font being present.
        Dim font = FontFamily.Families.Last().Name
        Try
            Using f = OpenMain()
                f.CheckBox1.Checked = False
                f.cmbSerialPorts.Text = "/dev/ttyS7"
                f.cmbPrintFont.Text = font
                f.Location = New Point(33, 44)
                f.cmbLangSel.SelectedIndex = f.cmbLangSel.Items.Cast(Of String).ToList().FindIndex(Function(s) s.EndsWith("|||de"))
                ' What appTerminate saves before it ends the process.
                glob.saveTuttiFrutti(f)
                glob.saveFormPos(f)
                glob.saveParaFile()
                f.CheckBox1.Checked = True
            End Using
            ' A new glob drops the values held in memory, so what the second window shows can only
            ' come from the saved file.
            glob = New cls_globPara("")
            Using f = OpenMain()
                Assert.Equal("de", lng.Language)
                Assert.False(f.CheckBox1.Checked)
                Assert.Equal("/dev/ttyS7", f.cmbSerialPorts.Text)
                ' font1 is private, so it is read through reflection.
                Assert.Equal(font, CType(GetField(f, "font1"), Font).FontFamily.Name)
                Assert.Equal(New Point(33, 44), f.Location)
                f.CheckBox1.Checked = True
            End Using
        Finally
            IO.File.Delete(settings)
            ' glob is replaced again after the file is gone, leaving later tests with no saved
            ' settings.
            glob = New cls_globPara("")
        End Try
    End Sub

End Class
