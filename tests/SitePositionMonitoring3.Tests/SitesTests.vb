''' <summary>The jobs of tab Сайты and the saved search settings, through MAIN's own controls.</summary>
Public Class SitesTests
    ''' <summary>
    ''' Reads one named field from a row or parameters file through txtDB, to check what the buttons
    ''' wrote to disk.
    ''' </summary>
    Shared Function Field(file As String, name As String) As String
        Return New txtDB(file).GetParameter(name)
    End Function

    <Fact>
    Sub AddSiteWritesItsFileAndQueryFolderAndSelectsIt()
        Run(Sub()
                Dim main = OpenMain()
                main.ToolStripButton1.PerformClick()
                main.ToolStripButton1.PerformClick()
                ' New sites are named file_<id> until renamed, and ids start at 0. The new site is
                ' selected, and ORD is its 0-based place in the list.
                Assert.Equal({"file_0", "file_1"}, main.SightsListInterface.Items.Cast(Of String)())
                Assert.Equal(1, main.SightsListInterface.SelectedIndex)
                Assert.Equal("1", Field("SSDX/Sights/file_1.ini", "ORD"))
                Dim reports = Field("SSDX/Sights/file_1.ini", "StringReportsDir")
                ' Each site gets its own query folder under SSDX/Sights/, created on add, and
                ' selecting the site points QUERIES at it.
                Assert.StartsWith("SSDX/Sights/", reports)
                Assert.True(Directory.Exists(reports))
                Assert.Equal(reports, main.QUERIES.DirNamePP)
            End Sub)
    End Sub

    <Fact>
    Sub RenameThroughUrlFieldChangesFileAndList()
        Run(Sub()
                Dim main = OpenMain()
                main.ToolStripButton1.PerformClick()
                ' Editing the URL box renames the site at once: NAME in its file and the list item
                ' both change, and the selection stays.
                main.STName.Text = "mysite.example"
                Assert.Equal("mysite.example", Field("SSDX/Sights/file_0.ini", "NAME"))
                Assert.Equal("mysite.example", main.SightsListInterface.Items(0))
                Assert.Equal(0, main.SightsListInterface.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Sub MoveUpAndDownSwapOrdAndFollowTheRow()
        Run(Sub()
                Dim main = OpenMain()
                For i = 1 To 3
                    main.ToolStripButton1.PerformClick()
                Next
                Dim list = main.SightsListInterface
                list.SelectedIndex = 1
                ' ToolStripButton5 moves the selected site up: index 1 goes to 0, the two rows
                ' swap ORD values, and the selection follows the row.
                main.ToolStripButton5.PerformClick()
                Assert.Equal({"file_1", "file_0", "file_2"}, list.Items.Cast(Of String)())
                Assert.Equal(0, list.SelectedIndex)
                Assert.Equal("0", Field("SSDX/Sights/file_1.ini", "ORD"))
                Assert.Equal("1", Field("SSDX/Sights/file_0.ini", "ORD"))

                ' The row is already at the top, so a second move up changes nothing.
                main.ToolStripButton5.PerformClick()
                Assert.Equal({"file_1", "file_0", "file_2"}, list.Items.Cast(Of String)())

                ' ToolStripButton4 moves the row down, which undoes the swap and keeps the
                ' selection on file_1 at index 1.
                main.ToolStripButton4.PerformClick()
                Assert.Equal({"file_0", "file_1", "file_2"}, list.Items.Cast(Of String)())
                Assert.Equal(1, list.SelectedIndex)

                list.SelectedIndex = 2
                ' At the bottom, a move down changes neither the order nor the last row's ORD of
                ' 2.
                main.ToolStripButton4.PerformClick()
                Assert.Equal({"file_0", "file_1", "file_2"}, list.Items.Cast(Of String)())
                Assert.Equal("2", Field("SSDX/Sights/file_2.ini", "ORD"))

                ' With a blank ORD in one file, a reload and a move up must still keep all three
                ' sites; they are compared as a sorted set because the order is then not fixed.
                WriteRow("SSDX/Sights/file_1.ini", "ORD", "")
                main.ToolStripButton3.PerformClick()
                list.SelectedIndex = 1
                main.ToolStripButton5.PerformClick()
                Assert.Equal({"file_0", "file_1", "file_2"}, list.Items.Cast(Of String)().OrderBy(Function(n) n))
            End Sub)
    End Sub

    <Fact>
    Sub ReloadReadsTheFilesAgainAndSelectsTheFirst()
        Run(Sub()
                Dim main = OpenMain()
                main.ToolStripButton1.PerformClick()
                ' A file written outside the program, with a gap in ORD (0 then 5), is picked up
                ' on reload and listed after file_0, and the reload selects index 0.
                WriteRow("SSDX/Sights/file_9.ini", "ID", "9", "NAME", "added.example", "ORD", "5")
                main.ToolStripButton3.PerformClick()
                Assert.Equal({"file_0", "added.example"}, main.SightsListInterface.Items.Cast(Of String)())
                Assert.Equal(0, main.SightsListInterface.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Sub DeleteAsksAndOnlyYesDeletes()
        Run(Sub()
                Dim main = OpenMain()
                main.ToolStripButton1.PerformClick()
                main.ToolStripButton2.PerformClick()
                Assert.True(Forms.ConfirmDialog.Visible)
                Assert.Equal("Удалить Сайт?", Forms.ConfirmDialog.Label1.Text)
                Forms.ConfirmDialog.Cancel_Button.PerformClick()
                Assert.True(File.Exists("SSDX/Sights/file_0.ini"))

                main.ToolStripButton2.PerformClick()
                Forms.ConfirmDialog.OK_Button.PerformClick()
                Assert.False(File.Exists("SSDX/Sights/file_0.ini"))
                Assert.Equal(0, main.SightsListInterface.Items.Count)

                ' Ids are not reused: after file_0 is deleted, the next three sites are file_1,
                ' file_2 and file_3, and deleting file_2 then adding once more gives file_4.
                For i = 1 To 3
                    main.ToolStripButton1.PerformClick()
                Next
                main.SightsListInterface.SelectedIndex = 1
                main.ToolStripButton2.PerformClick()
                Forms.ConfirmDialog.OK_Button.PerformClick()
                main.ToolStripButton1.PerformClick()
                Assert.Equal({"file_1", "file_3", "file_4"}, main.SightsListInterface.Items.Cast(Of String)())
                ' ORD is renumbered after a delete, with file_3 moving from 2 to 1, and the new
                ' file_4 takes the next place, 2.
                Assert.Equal("1", Field("SSDX/Sights/file_3.ini", "ORD"))
                Assert.Equal("2", Field("SSDX/Sights/file_4.ini", "ORD"))
            End Sub)
    End Sub

    <Fact>
    Sub DepthAndKindSeekAreSavedAndReadAtNextStart()
        Run(Sub()
                Dim main = OpenMain()
                main.DepthOfSearch.Value = 120
                main.KindSeek.Checked = True
                ' Both settings are written to SSDX/parameters.ini as soon as the control changes,
                ' with KindSeek stored as the text Checked.
                Assert.Equal("120", Field("SSDX/parameters.ini", "DepthOfSearch"))
                Assert.Equal("Checked", Field("SSDX/parameters.ini", "KindSeek"))
                main.Close()
                ' Clearing the default instance makes OpenMain build a new MAIN, which must read
                ' both values back from the file.
                Forms.MAIN = Nothing

                main = OpenMain()
                Assert.Equal(120D, main.DepthOfSearch.Value)
                Assert.True(main.KindSeek.Checked)
            End Sub)
    End Sub
End Class
