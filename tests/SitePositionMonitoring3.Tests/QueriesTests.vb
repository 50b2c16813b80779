''' <summary>The jobs of tab Запросы on the selected site's queries, through MAIN's own controls.</summary>
Public Class QueriesTests
    ''' <summary>
    ''' Adds one site so that QUERIES.DirNamePP points at that site's query folder, because the
    ''' query buttons need a selected site before they act.
    ''' </summary>
    Shared Function OpenWithSite() As MAIN
        Dim main = OpenMain()
        main.ToolStripButton1.PerformClick()
        Return main
    End Function

    ''' <summary>
    ''' Builds a query's row file path from its id, in the same file_&lt;id&gt;.ini layout the tests
    ''' write with WriteRow.
    ''' </summary>
    Shared Function QueryFile(main As MAIN, id As String) As String
        Return main.QUERIES.DirNamePP & "/file_" & id & ".ini"
    End Function

    <Fact>
    Sub AddEditAndSelectQuery()
        Run(Sub()
                Dim main = OpenWithSite()
                main.ToolStripButton7.PerformClick()
                main.ToolStripButton7.PerformClick()
                Dim queries = main.QueriesListInterface
                Assert.Equal(2, queries.Items.Count)
                Assert.Equal(1, queries.SelectedIndex)
                ' A new, unnamed query is listed as file_<id>, so Substring(5) drops "file_" and
                ' leaves the id; for example, file_1 gives 1.
                Dim file = QueryFile(main, queries.Items(1).ToString().Substring(5))
                Assert.True(IO.File.Exists(file))

                ' Typing in the name box writes NAME to the row file at once and renames the
                ' selected list item, with no save step.
                main.StringQueryNameTXT.Text = "buy red shoes"
                Assert.Equal("buy red shoes", New txtDB(file).GetParameter("NAME"))
                Assert.Equal("buy red shoes", queries.Items(1))

                ' A query with no stored link or position shows the default link text and an empty
                ' position, and Label12 mirrors field 4 of its row in QUERIES.List.
                queries.SelectedIndex = 0
                Assert.Equal("www.seotool.example", main.LinkLabel2.Text)
                Assert.Equal("", main.Position.Text)
                Assert.Equal(main.QUERIES.List(0)(4), main.Label12.Text)
            End Sub)
    End Sub

    <Fact>
    Sub SelectingShowsStoredPositionDateAndLink()
        Run(Sub()
                Dim main = OpenWithSite()
                ' The row is written straight to disk, and the reload button then reads the folder
                ' again; the query becomes the first item and is selected.
                WriteRow(main.QUERIES.DirNamePP & "/file_7.ini", "ID", "7", "NAME", "shoes", "ORD", "0", "CREATED_DT", "01.02.2026", "PreviousPosition", "14", "QueryYandexRow", "http://yandex.ru/yandsearch?text=shoes&p=1")
                main.ToolStripButton9.PerformClick()
                Assert.Equal(0, main.QueriesListInterface.SelectedIndex)
                Assert.Equal("shoes", main.StringQueryNameTXT.Text)
                Assert.Equal("14", main.Position.Text)
                Assert.Equal("01.02.2026", main.Label12.Text)
                Assert.Equal("http://yandex.ru/yandsearch?text=shoes&p=1", main.LinkLabel2.Text)
            End Sub)
    End Sub

    <Fact>
    Sub DeleteAsksAndOnlyYesDeletes()
        Run(Sub()
                Dim main = OpenWithSite()
                main.ToolStripButton7.PerformClick()
                ' Field 0 of a QUERIES.List row is the id, which QueryFile turns into the path
                ' checked after each answer.
                Dim file = QueryFile(main, main.QUERIES.List(0)(0))
                main.ToolStripButton8.PerformClick()
                Assert.Equal("Удалить Запрос?", Forms.ConfirmDialog.Label1.Text)
                Forms.ConfirmDialog.Cancel_Button.PerformClick()
                Assert.True(IO.File.Exists(file))

                main.ToolStripButton8.PerformClick()
                Forms.ConfirmDialog.OK_Button.PerformClick()
                Assert.False(IO.File.Exists(file))
                Assert.Equal(0, main.QueriesListInterface.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Sub ReloadReadsTheSiteQueriesAgain()
        Run(Sub()
                Dim main = OpenWithSite()
                WriteRow(main.QUERIES.DirNamePP & "/file_3.ini", "ID", "3", "NAME", "shoes", "ORD", "0")
                main.ToolStripButton9.PerformClick()
                Assert.Equal({"shoes"}, main.QueriesListInterface.Items.Cast(Of String)())
            End Sub)
    End Sub

    <Fact>
    Sub WithNoSiteSelectedAddDeleteAndReloadDoNothing()
        Run(Sub()
                Dim main = OpenMain()
                main.ToolStripButton7.PerformClick()
                main.ToolStripButton8.PerformClick()
                main.ToolStripButton9.PerformClick()
                Assert.Equal(0, main.QueriesListInterface.Items.Count)
                Assert.False(Forms.ConfirmDialog.Visible)
                ' Apart from parameters.ini, no .ini file exists under the working folder, so none
                ' of the three buttons created a query or site file.
                Assert.Empty(Directory.GetFiles(".", "*.ini", SearchOption.AllDirectories).Where(Function(f) Not f.EndsWith("parameters.ini")))
            End Sub)
    End Sub

    <Fact>
    Sub AverageAndListOfPositions()
        Run(Sub()
                Dim main = OpenWithSite()
                Dim dir = main.QUERIES.DirNamePP
                WriteRow(dir & "/file_0.ini", "ID", "0", "NAME", "shoes", "ORD", "0", "PreviousPosition", "3")
                WriteRow(dir & "/file_1.ini", "ID", "1", "NAME", "boots", "ORD", "1", "PreviousPosition", "12")
                WriteRow(dir & "/file_2.ini", "ID", "2", "NAME", "socks", "ORD", "2", "PreviousPosition", "")
                ' Setting the index to -1 first makes the switch to 0 a real change, so the
                ' selection handler runs and reads the three rows just written.
                main.SightsListInterface.SelectedIndex = -1
                main.SightsListInterface.SelectedIndex = 0
                ' The blank position is left out: (3 + 12) / 2 = 7.5, which both Button7 and
                ' AVG_text must show as 8.
                Assert.Equal("8", main.Button7.Text)
                Assert.Equal("8", main.AVG_text.Text)

                ' A single message lists each query on its own line as name, tab, position; the
                ' blank position leaves just the name and the tab.
                Dim messages = MessagesOf(Sub() main.Button8.PerformClick())
                Assert.Equal({"shoes" & vbTab & "3" & vbLf & "boots" & vbTab & "12" & vbLf & "socks" & vbTab & vbLf}, messages)

                WriteRow(dir & "/file_2.ini", "PreviousPosition", "30")
                main.ToolStripButton9.PerformClick()
                ' After the reload all three positions count: (3 + 12 + 30) / 3 = 15.
                main.Button7.PerformClick()
                Assert.Equal("15", main.Button7.Text)
            End Sub)
    End Sub
End Class
