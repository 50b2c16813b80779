Imports System.Net.Sockets

''' <summary>
''' The position check on tab Запросы, with the browser engine stand-in loading result pages from the search engine
''' stand-in (stubs/SearchEngine/documents.txt: for "shoes", shop.example ranks 3rd and boots.example 14th).
''' </summary>
Public Class PositionTests
    ''' <summary>Starts the search engine stand-in on a free loopback port and points the default proxy at it.</summary>
    Shared Function StartEngine(Optional options As String = "") As Process
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SearchEngine.exe")
        Dim engine = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port & " " & options) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        engine.StandardOutput.ReadLine()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Return engine
    End Function

    Shared Sub WithEngine(options As String, body As Action)
        Dim engine = StartEngine(options)
        Try
            Run(body)
        Finally
            engine.Kill()
        End Try
    End Sub

    ''' <summary>MAIN with one site and the given queries, the first query selected.</summary>
    Shared Function Open(site As String, ParamArray queries() As String) As MAIN
        ' ToolStripButton1 adds a site named through STName, and each ToolStripButton7 click adds
        ' a query named through StringQueryNameTXT.
        Dim main = OpenMain()
        main.ToolStripButton1.PerformClick()
        main.STName.Text = site
        For Each query In queries
            main.ToolStripButton7.PerformClick()
            main.StringQueryNameTXT.Text = query
        Next
        If queries.Length > 0 Then main.QueriesListInterface.SelectedIndex = 0
        Return main
    End Function

    Shared Function Stored(main As MAIN, index As Integer, name As String) As String
        ' Stored reads a value from the query's own ini file, named after the first column of its
        ' row, so it checks what was written to disk rather than what the form shows.
        Return New txtDB(main.QUERIES.DirNamePP & "/file_" & main.QUERIES.List(index)(0) & ".ini").GetParameter(name)
    End Function

    Shared Sub Check(main As MAIN)
        ' ToolStripButton16 starts a check of the selected query. The run is over once the stop
        ' button, ToolStripButton17, is disabled again.
        main.ToolStripButton16.PerformClick()
        WaitUntil(Function() Not main.ToolStripButton17.Enabled)
    End Sub

    <Fact>
    Sub SingleCheckFindsTheSiteOnTheFirstAndOnALaterPage()
        WithEngine("", Sub()
                           Dim main = Open("Search results", "shoes")
                           Check(main)
                           ' The extra two seconds give any further paging time to show. PageNmber
                           ' staying at "1" with no stored position means the run went no further
                           ' and recorded nothing.
                           Dim until = Date.Now.AddSeconds(2)
                           WaitUntil(Function() Date.Now > until)
                           Assert.Equal("1", main.PageNmber.Text)
                           Assert.Equal("", Stored(main, 0, "PreviousPosition"))

                           Dim started = Date.Now.AddSeconds(-1)
                           main.TabControl1.SelectedTab = main.TabPage1
                           main.STName.Text = "shop.example"
                           main.QueriesListInterface.SelectedIndex = 0
                           Check(main)
                           ' Ten results fit on a page, so rank 3 is on page p=0. Rank 14 for
                           ' boots.example is on p=1, which is why PageNmber shows "2".
                           Assert.Equal("3", main.Position.Text)
                           Assert.Equal("3", Stored(main, 0, "PreviousPosition"))
                           Assert.Equal("http://yandex.ru/yandsearch?text=shoes&p=0", Stored(main, 0, "QueryYandexRow"))
                           Assert.Equal(Stored(main, 0, "QueryYandexRow"), main.LinkLabel2.Text)
                           Assert.True(CDate(Stored(main, 0, "CREATED_DT")) >= started)

                           main.TabControl1.SelectedTab = main.TabPage1
                           main.STName.Text = "boots.example"
                           main.QueriesListInterface.SelectedIndex = 0
                           Check(main)
                           Assert.Equal("14", Stored(main, 0, "PreviousPosition"))
                           Assert.Equal("http://yandex.ru/yandsearch?text=shoes&p=1", Stored(main, 0, "QueryYandexRow"))
                           Assert.Equal("2", main.PageNmber.Text)
                       End Sub)
    End Sub

    <Fact>
    Sub NotFoundWithinTheDepthIsRecordedAsDepthTimesTen()
        WithEngine("", Sub()
                           Dim main = Open("absent.example", "shoes")
                           Check(main)
                           ' The progress bar reaching 100 marks the end of a run that found
                           ' nothing.
                           WaitUntil(Function() main.ProgressBar1.Value = 100)
                           ' As the test's name says, 500 is the search depth times ten.
                           ' QueryYandexRow stays empty because no result page matched.
                           Assert.Equal("500", main.Position.Text)
                           Assert.Equal("500", Stored(main, 0, "PreviousPosition"))
                           Assert.Equal("", Stored(main, 0, "QueryYandexRow"))
                       End Sub)
    End Sub

    <Fact>
    Sub KindSeekAsksThePageOfThePreviousPositionFirst()
        ' After one request the stand-in answers with block pages only, so the site is found only if p=1 is asked first.
        WithEngine("--captcha-after 1", Sub()
                                            Dim main = Open("boots.example", "shoes")
                                            ' A previous position of 14 lies on page p=1, which
                                            ' covers ranks 11 to 20.
                                            main.QUERIES.UpdateRow("PreviousPosition", "14")
                                            main.ToolStripButton9.PerformClick()
                                            main.KindSeek.Checked = True
                                            Dim messages = MessagesOf(Sub() Check(main))
                                            ' No messages means no block page was met, so p=1 was
                                            ' the only page asked for.
                                            Assert.Empty(messages)
                                            Assert.Equal("14", Stored(main, 0, "PreviousPosition"))
                                            Assert.Equal("http://yandex.ru/yandsearch?text=shoes&p=1", Stored(main, 0, "QueryYandexRow"))
                                        End Sub)
    End Sub

    <Fact>
    Sub AllQueriesRunFromTheSelectedQueryThroughTheLast()
        WithEngine("", Sub()
                           Dim main = Open("shop.example", "shoes", "catalogue", "shoes")
                           ' Starting at index 1 leaves query 0 untouched. "catalogue" then
                           ' records 1, and the second "shoes" records 3.
                           main.QueriesListInterface.SelectedIndex = 1
                           main.ToolStripButton15.PerformClick()
                           WaitUntil(Function() Stored(main, 2, "PreviousPosition") <> "" AndAlso Not main.ToolStripButton17.Enabled)
                           Assert.Equal("", Stored(main, 0, "PreviousPosition"))
                           Assert.Equal("1", Stored(main, 1, "PreviousPosition"))
                           Assert.Equal("3", Stored(main, 2, "PreviousPosition"))
                       End Sub)
    End Sub

    <Fact>
    Sub StopEndsTheRun()
        WithEngine("", Sub()
                           Dim main = Open("absent.example", "shoes")
                           main.ToolStripButton15.PerformClick()
                           ' Waiting for page 3 makes sure the run is under way before it is
                           ' stopped.
                           WaitUntil(Function() CInt(main.PageNmber.Text) >= 3)
                           Assert.Equal({"Поиск остановлен"}, MessagesOf(Sub() main.ToolStripButton17.PerformClick()))
                           Assert.False(main.ToolStripButton17.Enabled)
                           Dim page = main.PageNmber.Text
                           Dim until = Date.Now.AddSeconds(2)
                           WaitUntil(Function() Date.Now > until)
                           ' An unchanged page number two seconds after the stop, and no stored
                           ' position, show that nothing ran afterwards.
                           Assert.Equal(page, main.PageNmber.Text)
                           Assert.Equal("", Stored(main, 0, "PreviousPosition"))
                       End Sub)
    End Sub

    <Fact>
    Sub BlockPageStopsTheRunWithItsMessage()
        WithEngine("--captcha-after 0", Sub()
                                            Dim main = Open("shop.example", "shoes")
                                            Dim messages = MessagesOf(Sub()
                                                                          main.ToolStripButton15.PerformClick()
                                                                          ' The run switches to TabPage3 when it meets the
                                                                          ' block page, so the wait ends once that page is
                                                                          ' shown.
                                                                          WaitUntil(Function() main.TabControl1.SelectedTab Is main.TabPage3)
                                                                      End Sub)
                                            Assert.Equal({"Сканирование остановлено, Введите символы КАПЧИ."}, messages)
                                            Assert.Equal("", Stored(main, 0, "PreviousPosition"))
                                        End Sub)
    End Sub

    <Fact>
    Sub AllQueriesWithNoSiteOrNoQueryExplains()
        Run(Sub()
                Dim main = OpenMain()
                Assert.Equal({"Сначала добавьте сайт в список сайтов"}, MessagesOf(Sub() main.ToolStripButton19.PerformClick()))
                main.ToolStripButton1.PerformClick()
                Assert.Equal({"Для сканирования необходимо добавить поисковую фразу в список запросов"}, MessagesOf(Sub() main.ToolStripButton15.PerformClick()))
                ' With no site selected, the same button gives a different message than with a
                ' selected site that has no queries.
                main.SightsListInterface.SelectedIndex = -1
                Assert.Equal({"Сначала выберите сайт из списка сайтов"}, MessagesOf(Sub() main.ToolStripButton15.PerformClick()))
            End Sub)
    End Sub

    <Fact>
    Sub ResultLinkOpensInInternetExplorer()
        Run(Sub()
                Dim main = Open("shop.example", "shoes")
                main.LinkLabel2.Text = "http://yandex.ru/yandsearch?text=shoes&p=0"
                Dim output As New StringWriter
                Dim before = Console.Out
                Console.SetOut(output)
                Try
                    GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                        .Invoke(main.LinkLabel2, {New LinkLabelLinkClickedEventArgs(main.LinkLabel2.Links(0))})
                Finally
                    Console.SetOut(before)
                End Try
                Assert.Equal("http://yandex.ru/yandsearch?text=shoes&p=0", output.ToString().Trim())
            End Sub)
    End Sub
End Class
