''' <summary>
''' Opens the main window with OpenMain and checks its start state, that selecting each navigation
''' item shows the tab page of the same index with only that item selected, and that MoKW gives the
''' Monday of an ISO week, including weeks whose Monday lies in the year before.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Sub MainWindowOpensWithBothLanguagesGridAndNavigation()
        Using f = OpenMain()
            Assert.Equal("STUN-Data " & getAppVersion(), f.Text)
            ' Each list entry carries its language code after the first "|||"; IndexOf plus 3
            ' skips the separator, so an entry ending in "|||de" gives "de".
            Dim codes = f.cmbLangSel.Items.Cast(Of String).Select(Function(s) s.Substring(s.IndexOf("|||") + 3)).ToList()
            Assert.Contains("en", codes)
            Assert.Contains("de", codes)
            Assert.Equal(10, f.IGrid1.Cols.Count)
            Assert.Equal(6, f.ButtonListBar1.Items.Count)
            Assert.True(f.ButtonListBar1.Items(0).Selected)
            Assert.Equal(0, f.TabControl1.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Sub SelectingNavigationItemShowsItsPage()
        Using f = OpenMain()
            For n = 5 To 0 Step -1
                f.ButtonListBar1.Items(n).Selected = True
                Assert.Equal(n, f.TabControl1.SelectedIndex)
                Assert.Equal(1, Enumerable.Range(0, 6).Count(Function(i) f.ButtonListBar1.Items(i).Selected))
            Next
        End Using
    End Sub

    <Fact>
    Sub MoKWGivesTheMondayOfIsoWeekAcrossYearEnds()
        Assert.Equal(New Date(2025, 12, 29), MoKW(2026, 1))
        Assert.Equal(New Date(2021, 1, 4), MoKW(2021, 1))
        Assert.Equal(New Date(2020, 12, 28), MoKW(2020, 53))
        Assert.Equal(New Date(2026, 12, 14), MoKW(2026, 51))
    End Sub

End Class
