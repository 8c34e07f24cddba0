''' <summary>
''' Saves a form's control values, its position and one plain key through one cls_globPara into a
''' temp file, then reads them back with a second instance into a fresh form of the same name.
''' Controls nested in a group box are still found; a control whose name starts with qq_ is saved
''' under the name without that prefix but is left unticked by readTuttiFrutti. A missing key gives
''' the default passed in, and multiline text, position and size all come back unchanged.
''' </summary>
Public Class SettingsTests

    <Fact>
    Sub SettingsWrittenByOneAreReadBackByANewOne()
        Dim file = IO.Path.GetTempFileName()
        Try
            Dim written As New cls_globPara(file)
            ' Manual start position keeps the location set here, so the saved position is the one
            ' checked later.
            Using frm As New Form With {.Name = "frm_x", .StartPosition = FormStartPosition.Manual, .Location = New Point(40, 50), .Size = New Size(400, 300)}
                Dim grp As New GroupBox With {.Name = "grp"}
                Dim chk As New CheckBox With {.Name = "chk", .Checked = True}
                Dim txt As New TextBox With {.Name = "txt", .Multiline = True, .Text = "a" & vbNewLine & "b"}
                Dim qq As New CheckBox With {.Name = "qq_open", .Checked = True}
                grp.Controls.AddRange({chk, txt, qq})
                frm.Controls.Add(grp)
                written.saveTuttiFrutti(frm)
                written.saveFormPos(frm)
                written("lng") = "de"
                written.saveParaFile()
            End Using

            Dim read As New cls_globPara(file)
            Assert.Equal("de", read("lng"))
            Assert.Equal("TRUE", read("frm_x__open"))
            Assert.Equal("", read("frm_x__qq_open"))
            Assert.Equal("en", read("missing", "en"))
            Using frm As New Form With {.Name = "frm_x"}
                Dim grp As New GroupBox With {.Name = "grp"}
                Dim chk As New CheckBox With {.Name = "chk"}
                Dim txt As New TextBox With {.Name = "txt", .Multiline = True}
                Dim qq As New CheckBox With {.Name = "qq_open"}
                grp.Controls.AddRange({chk, txt, qq})
                frm.Controls.Add(grp)
                read.readTuttiFrutti(frm)
                read.readFormPos(frm, True)
                Assert.True(chk.Checked)
                Assert.Equal("a" & vbNewLine & "b", txt.Text)
                Assert.False(qq.Checked)
                Assert.Equal(New Point(40, 50), frm.Location)
                Assert.Equal(New Size(400, 300), frm.Size)
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

End Class
