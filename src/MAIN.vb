' Finds the rank of a chosen site in Yandex results for each saved query, and also shows license
' status, keeps a few settings and uploads feedback. Sites and queries live in two
' txtDBSuperClass_Flat stores, and picking a site repoints QUERIES at that site's reports folder.
' A search is a flag-driven state machine run by MainFlowTimer: InitiateStartOfSerch builds the
' first URL and sets BrowserLoaderNeedWork, BrowserLoaderProc waits for WebBrowser1 and hands over
' the HTML by setting ExecutorTNeedWork, and YandexCheckDirect either records the position or
' loads the next page and hands control back. AllExecutorProc chains queries in auto mode,
' starting the next one only when both flags are clear. The NeedToRespond flags mute change
' handlers while the code itself updates lists and text boxes.
Imports System.IO
Imports Microsoft.Win32
Imports System.Security.AccessControl

Imports Microsoft.VisualBasic.FileIO

Imports System.Runtime.InteropServices
''' <summary>
''' Main form that owns all search state; every handler and timer step runs on the UI thread and
''' shares the fields below.
''' </summary>
Public Class MAIN

#Region "Global Variables:"

    Dim LicKeyNeedWork As Boolean = True 'запускается по проверки лицензионного ключа и больше не запускается
#Region "флаги состояния активности программы"

    ''' <summary>
    ''' Site list store; each row's StringReportsDir column names the folder that holds that site's
    ''' query rows.
    ''' </summary>
    Public SIGHTS As New txtDBSuperClass_Flat
    ''' <summary>
    ''' Query store for the currently selected site; DirNamePP is reassigned whenever the site
    ''' selection changes, so its contents always follow SightsListInterface.
    ''' </summary>
    Public QUERIES As New txtDBSuperClass_Flat

#End Region
#End Region
#Region "Global App Variables:"


    ''' <summary>
    ''' While False, SightsListInterface_SelectedIndexChanged skips reloading, so adding a site can
    ''' create and fill its row before the query list is rebound.
    ''' </summary>
    Dim NeedToRespond1 As Boolean = True 'Датчик  Нужно ли отвечать- нужно на будущее
    Dim NeedToRespond2 As Boolean = True
    ''' <summary>
    ''' Cleared during site selection so that filling STName does not fire STName_TextChanged and
    ''' write NAME back into the row.
    ''' </summary>
    Dim NeedToRespond3 As Boolean = True

    ''' <summary>
    ''' Index of the next query to start in auto mode; AllExecutorProc increments it after each
    ''' start and resets it to 0 when the list is exhausted.
    ''' </summary>
    Dim AutoCurQueryIDX As Integer 'счётчик автосканирования по всем запросам
    Dim AutoSearcherNeedToWork As Boolean = False
    ''' <summary>
    ''' Set while a page is loading in WebBrowser1; BrowserLoaderProc clears it and sets
    ''' ExecutorTNeedWork once the HTML is captured.
    ''' </summary>
    Dim BrowserLoaderNeedWork As Boolean = False
    ''' <summary>
    ''' Set while captured HTML waits to be parsed; at most one of the two stage flags is normally
    ''' True at a time, which lets AllExecutorProc treat "both False" as idle.
    ''' </summary>
    Dim ExecutorTNeedWork As Boolean = False

    ''' <summary>
    ''' URL of the results page being loaded; rebuilt from the query text and curPage for every
    ''' page.
    ''' </summary>
    Dim curURL As String = ""
    ''' <summary>
    ''' Zero-based Yandex page index sent as the p parameter; the UI shows it plus one.
    ''' </summary>
    Dim curPage As Integer = 0
    ''' <summary>
    ''' Text of the selected site list item, searched for as a plain substring in the page HTML.
    ''' </summary>
    Dim SearchSight As String = "" 'Номер ШизикСлово в Зрительной Памяти "найдено"
    Dim isFindIt As Boolean 'переменная триггер нашло - не нашло
    ''' <summary>
    ''' Counts complete ticks in the Google branch of BrowserLoaderProc before the body is taken;
    ''' reset to 0 after each capture.
    ''' </summary>
    Dim googleWaitCtr As Integer = 0 'количество "проходов" которые считаем за ожидания перехода от ya к google uri и обновления программы ()

    Dim HTMLResult As String = "" 'результат перекура начальной странцы гугл/яндекс в коге документа

    ''' <summary>
    ''' These two flags gate the settings change handlers: while False, setting DepthOfSearch or
    ''' KindSeek does not write back to parameters.ini.
    ''' </summary>
    Dim DepthOfSearchNeedToWork As Boolean = False
    Dim KindSeekNeedToWork As Boolean = False

#End Region

#Region "Automatization"
    ''' <summary>
    ''' Loads the site list, shows a local logo page, enables feedback if FTP is reachable, and
    ''' restores the saved depth and seek mode from parameters.ini.
    ''' </summary>
    Private Sub MAIN_Load(sender As Object, e As EventArgs) Handles Me.Load



        'загружаем список сайтов в интерфейс-------------------------
        SIGHTS.DirNamePP = "SSDX/Sights"
        SIGHTS.ParameterFileName = "SSDX/parameters.ini"
        SIGHTS.Columns = {"StringReportsDir"}
        SIGHTS.ListInterface = SightsListInterface
        SIGHTS.ReloadList()
        SIGHTS.SelectFirstRow() 'это убирать наверное не надо.
        'подгружаем Начальную страничку---------------------------------------------
        Dim dirTest As New DirectoryInfo("asdf")
        ' The DirectoryInfo for a relative name resolves against the current directory, so its
        ' Parent is that directory and the logo path is built relative to where the program runs.
        Dim logoPath As String = dirTest.Parent.FullName & "/SSDX/logo.html"
        WebBrowser2.Navigate(logoPath)


        InitBackContact()

        'по сохранению-----------------------------------------
        Dim sSavedVal As String

        DepthOfSearchNeedToWork = True
        ' GetUserProperty sets the flag False and then True through ByRef, so it is True when the
        ' control is assigned below, and the change handler writes the same value back.
        sSavedVal = GetUserProperty("DepthOfSearch", DepthOfSearchNeedToWork)
        ' A missing or empty setting falls back to a depth of 50 pages; a non-numeric saved value
        ' would make CInt throw here.
        If sSavedVal = "" Then
            sSavedVal = "50"
        End If
        DepthOfSearch.Value = CInt(sSavedVal)


        KindSeekNeedToWork = True
        sSavedVal = GetUserProperty("KindSeek", KindSeekNeedToWork)
        ' KindSeek_CheckedChanged saves CheckState.ToString, which yields "Checked" or
        ' "Unchecked", so only that exact text restores the checked state.
        If sSavedVal = "Checked" Then
            KindSeek.CheckState = CheckState.Checked
        Else
            KindSeek.CheckState = CheckState.Unchecked
        End If


        '------------------------------------------------

    End Sub

    ''' <summary>
    ''' Reads one key from parameters.ini, returning an empty string when it has no value;
    ''' TriggerVal is set False on entry and True before return.
    ''' </summary>
    Public Function GetUserProperty(PropertyName As String, ByRef TriggerVal As Object) As String
        TriggerVal = False

        Dim rString As String = ""

        ' A fresh txtDB is opened for every call, so each read sees the file as it is on disk at
        ' that moment.
        Dim stg As New txtDB("SSDX/parameters.ini")
        stg.CreateParameter(PropertyName)

        rString = stg.GetParameter(PropertyName)

        stg = Nothing

        TriggerVal = True


        Return rString

    End Function

    ''' <summary>
    ''' Enables the feedback button only when LicenseKey2 reports its FTP target as reachable at
    ''' startup; it is not rechecked later.
    ''' </summary>
    Public Sub InitBackContact()
        Dim LKeys As New LicenseKey2
        If LKeys.isFtpAvailable = True Then
            BackConnect.Enabled = True
        Else
            BackConnect.Enabled = False
        End If
    End Sub


#Region "Activation"

    ''' <summary>
    ''' Timer-driven so the license check runs after the form is shown; checkLicenceKey disables the
    ''' timer itself, so only the first tick does the work.
    ''' </summary>
    Private Sub LicenseKeyWorker_Tick(sender As Object, e As EventArgs) Handles LicenseKeyWorker.Tick
        If LicKeyNeedWork = True Then
            checkLicenceKey()
        End If
    End Sub

    ''' <summary>
    ''' Maps the machine status from LicenseKey2 to a message on LicKeysDialog and mirrors it onto
    ''' the main form, pumping the loading bar between steps.
    ''' </summary>
    Public Sub checkLicenceKey()
        ShowProgressBar()

        PumpProgressBar("Проверка лицензионных ключей")

        ' Disabled before the slow check so another tick cannot re-enter while PrepareThisPC runs.
        LicenseKeyWorker.Enabled = False

        Dim LKeys As New LicenseKey2

        PumpProgressBar("")
        LKeys.PrepareThisPC()


        PumpProgressBar("")


        PumpProgressBar("")

        ' A status outside these six leaves the dialog text unchanged, and that previous text is
        ' what gets copied to ActivationStatusMF.
        If LKeys.CurMachineStatus = LicenseKey2.MachineStatus.RegisteredOK Then
            LicKeysDialog.ActivationStatus.Text = "Лицензионный ключ в порядке."

            PumpProgressBar("")
        ElseIf LKeys.CurMachineStatus = LicenseKey2.MachineStatus.Expired Then
            LicKeysDialog.ActivationStatus.Text = "Лицензионный ключ истёк или не обнаружен. Запросите новый лицензионный ключ."

            PumpProgressBar("")
        ElseIf LKeys.CurMachineStatus = LicenseKey2.MachineStatus.Unregistered Then
            LicKeysDialog.ActivationStatus.Text = "Продукт не активирован. Необходимо ввести лицензионный ключ."
            PumpProgressBar("")
        ElseIf LKeys.CurMachineStatus = LicenseKey2.MachineStatus.Corrupted Then
            LicKeysDialog.ActivationStatus.Text = "Продукт не активирован или лицензионный ключ поврежден. Запросите новый лицензионный ключ."
            PumpProgressBar("")
        ElseIf LKeys.CurMachineStatus = LicenseKey2.MachineStatus.NA Then
            LicKeysDialog.ActivationStatus.Text = "Продукт не активирован. Необходимо ввести лицензионный ключ"
            PumpProgressBar("")
        ElseIf LKeys.CurMachineStatus = LicenseKey2.MachineStatus.Failed Then
            LicKeysDialog.ActivationStatus.Text = "Продукт не активирован. Произошла ошибка при регистрации лицензионного ключа. Необходимо обратиться за поддержкой"
            PumpProgressBar("")
        End If

        PumpProgressBar("")


        PumpProgressBar("")

        ActivationStatusMF.Text = LicKeysDialog.ActivationStatus.Text

        PumpProgressBar("")

        HideProgressBar()

    End Sub
#Region "Progrees bar"
    ''' <summary>
    ''' These three wrappers forward to LoadingForm, a separate progress window used only during the
    ''' license check.
    ''' </summary>
    Public Sub ShowProgressBar()
        LoadingForm.ShowProgressBar()
    End Sub

    Public Sub HideProgressBar()
        LoadingForm.HideProgressBar()
    End Sub
    Public Sub PumpProgressBar(Optional txt As String = "")
        LoadingForm.PumpProgressBar(txt)
    End Sub


#End Region


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        LicKeysDialog.Show()
    End Sub


#End Region
#End Region

#Region "Server"
#Region "sight"


    ''' <summary>
    ''' Adds a site: creates a row, gives it a new 10-character id as its reports folder under the
    ''' Sights directory, binds QUERIES to it, then selects the new last item.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        ' Muted so that side effects of CreateNewRow on the list do not reload QUERIES before
        ' StringReportsDir is written.
        NeedToRespond1 = False
        SIGHTS.CreateNewRow()
        Dim GID = StringWorker.GetNewId(10)
        SIGHTS.UpdateRow("StringReportsDir", SIGHTS.DirNamePP + "/" + GID)

        QUERIES.DirNamePP = SIGHTS.GetParameter("StringReportsDir")

        QUERIES.ParameterFileName = "SSDX/parameters.ini"
        QUERIES.Columns = {"PreviousPosition", "QueryYandexRow"}
        QUERIES.ListInterface = QueriesListInterface

        NeedToRespond1 = True


        SIGHTS.ReloadList()
        ' Re-enabled before this selection, so selecting the new row runs the normal
        ' site-selection handler and loads its empty query list.
        If SightsListInterface.Items.Count > 0 Then SightsListInterface.SelectedIndex = SightsListInterface.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Nothing is removed here; ConfirmDialog is configured with Type Sight and shown non-modally,
    ''' and returns immediately.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If SightsListInterface.SelectedIndex = -1 Then
            Exit Sub
        End If

        ConfirmDialog.Text = "?"
        ConfirmDialog.Label1.Text = "Удалить Сайт?"
        ConfirmDialog.OK_Button.Text = "Да"
        ConfirmDialog.Cancel_Button.Text = "Нет"
        ConfirmDialog.Type = ConfirmDialog.sType.Sight
        ConfirmDialog.Show()
    End Sub


    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        SIGHTS.ReloadList()
        SIGHTS.SelectFirstRow() 'это убирать наверное не надо.
    End Sub

    ''' <summary>
    ''' Loads the selected site's name and rebinds QUERIES to that site's folder, then refreshes the
    ''' average position shown on Button7 and AVG_text.
    ''' </summary>
    Private Sub SightsListInterface_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SightsListInterface.SelectedIndexChanged
        NeedToRespond3 = False
        If NeedToRespond1 = True Then


            ' NeedToRespond3 is False at this point, so this assignment does not trigger the NAME
            ' write in STName_TextChanged.
            STName.Text = SIGHTS.GetParameter("NAME")




            QUERIES.DirNamePP = SIGHTS.GetParameter("StringReportsDir")

            QUERIES.ParameterFileName = "parameters.ini"
            QUERIES.Columns = {"PreviousPosition", "QueryYandexRow"}
            QUERIES.ListInterface = QueriesListInterface

            QUERIES.ReloadList()
            xCountAVGPosition()

        End If
        NeedToRespond3 = True
    End Sub


    ''' <summary>
    ''' Averages column 5 of every query row that has a value; rows with an empty column 5 are
    ''' skipped, and with no values the label stays "AVG".
    ''' </summary>
    Sub xCountAVGPosition()
        Button7.Text = "AVG"
        Dim AVG_Q_Sum As Integer = 0
        Dim AVG_Q_CTR As Integer = 0
        For i As Integer = 0 To QUERIES.List.Count - 1
            If QUERIES.List(i)(5) <> "" Then
                AVG_Q_Sum += CInt(QUERIES.List(i)(5))
                AVG_Q_CTR += 1
            End If
        Next
        If AVG_Q_CTR > 0 Then
            ' CType rounds to the nearest even integer on a tie: positions 3 and 6 give 4.5, shown
            ' as 4; positions 3 and 8 give 5.5, shown as 6.
            Button7.Text = CType(AVG_Q_Sum / AVG_Q_CTR, Integer)
            AVG_text.Text = CType(AVG_Q_Sum / AVG_Q_CTR, Integer)
        End If
    End Sub

#End Region
#Region "Querries"
    ''' <summary>
    ''' Writes the edited site name into the current row and reloads the list; skipped while the
    ''' selection handler is filling the box.
    ''' </summary>
    Private Sub STName_TextChanged(sender As Object, e As EventArgs) Handles STName.TextChanged
        If NeedToRespond3 = True Then
            SIGHTS.UpdateRow("NAME", STName.Text)
            SIGHTS.ReloadList(True)
        End If
    End Sub

    ''' <summary>
    ''' Adds an empty query to the selected site's list and selects it; without a selected site
    ''' QUERIES may point at no folder, so the call is refused.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        If SightsListInterface.SelectedIndex = -1 Then
            Exit Sub
        End If

        QUERIES.CreateNewRow()
        QUERIES.ReloadList()
        QUERIES.SelectLastRow()  'это убирать наверное не надо.
    End Sub

    ''' <summary>
    ''' Like the site delete button, only prepares and shows ConfirmDialog, here with Type Query.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click

        If SightsListInterface.SelectedIndex = -1 Then
            Exit Sub
        End If

        ConfirmDialog.Text = "?"
        ConfirmDialog.Label1.Text = "Удалить Запрос?"
        ConfirmDialog.OK_Button.Text = "Да"
        ConfirmDialog.Cancel_Button.Text = "Нет"
        ConfirmDialog.Type = ConfirmDialog.sType.Query
        ConfirmDialog.Show()
    End Sub
    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        If SightsListInterface.SelectedIndex = -1 Then
            Exit Sub
        End If

        QUERIES.ReloadList()
        QUERIES.SelectFirstRow()
    End Sub
    ''' <summary>
    ''' Shows the stored fields of the selected query; an empty saved URL is replaced by a fixed
    ''' default link text.
    ''' </summary>
    Private Sub QueriesListInterface_SelectedIndexChanged(sender As Object, e As EventArgs) Handles QueriesListInterface.SelectedIndexChanged
        ' StringQueryNameTXT_TextChanged has no guard flag, so this assignment also writes NAME
        ' back into the current query row.
        StringQueryNameTXT.Text = QUERIES.GetParameter("NAME")


        Position.Text = QUERIES.GetParameter("PreviousPosition")
        Label12.Text = QUERIES.GetParameter("CREATED_DT")  'дату запроса
        LinkLabel2.Text = QUERIES.GetParameter("QueryYandexRow")

        If LinkLabel2.Text = "" Then LinkLabel2.Text = "www.seotool.example"
    End Sub


    ''' <summary>
    ''' Runs a search for the selected query only; clearing auto mode first stops AllExecutorProc
    ''' from moving on to other queries when it finishes.
    ''' </summary>
    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        AutoSearcherNeedToWork = False
        If QueriesListInterface.SelectedIndex = -1 Then
            Exit Sub
        End If
        InitiateStartOfSerch()
    End Sub
    ''' <summary>
    ''' Starts one query's search: resets bars, builds the first Yandex URL, starts the load and
    ''' sets BrowserLoaderNeedWork so the next timer tick begins polling.
    ''' </summary>
    Sub InitiateStartOfSerch()
        If SightsListInterface.SelectedIndex <> -1 Then


            StartProgressBar()


            ' With YandexNeed unchecked, curURL is not rebuilt and the previous URL is loaded.
            If YandexNeed.Checked = True Then
                YandexCheckInitiator()
            End If


            PageNmber.Text = curPage + 1
            PageNmber2.Text = PageNmber.Text

            ' The visible list text of the site is what gets matched in result HTML, so it must
            ' appear verbatim in the page.
            SearchSight = SightsListInterface.SelectedItem.ToString

            WebBrowser1.Navigate(curURL)
            BrowserLoaderNeedWork = True
            ToolStripButton17.Enabled = True
        End If

        toLog("InitiateStartOfSerch end")
    End Sub

    ''' <summary>
    ''' Builds the first results URL and sets curPage; with KindSeek checked and a saved position,
    ''' the search starts near the page where the site was last found.
    ''' </summary>
    Sub YandexCheckInitiator()
        toLog("YandexCheckInitiator start")

        '*стартовая начальная страничка-----------------
        curURL = "http://yandex.ru/yandsearch?text=" & Uri.EscapeDataString(StringQueryNameTXT.Text)

        '*смотрим с того ли мы начинаем если начинаем... дай стера-----------------

        If KindSeek.Checked = True Then

            Dim lastPosition As String = QUERIES.GetParameter("PreviousPosition")

            ' Position 23 gives Floor((23 - 1) / 10) = 2, so the URL asks for p=2, the page
            ' holding positions 21 to 30; positions 1 to 10 give 0.
            If lastPosition <> "" Then
                'начинаем не с начала
                Dim delta As Integer = CInt(Math.Floor((CDbl(lastPosition) - 1) / 10))

                ' Set to -1 instead of the page number, so the page label reads 0 and a miss on
                ' this page advances curPage to 0 and loads p=0 next.
                curPage = -1 'подготавливаем на автоинкремент для цеплочки

                curURL = curURL & "&p=" & delta.ToString

            Else
                curPage = 0 'подготавливаем на автоинкремент для цеплочки

                ' *номер страницы который мы проверяли---
                curURL = curURL & "&p=" & curPage.ToString
            End If
        Else
            curPage = 0 'подготавливаем на автоинкремент для цеплочки

            ' *номер страницы который мы проверяли---
            curURL = curURL & "&p=" & curPage.ToString
        End If
        toLog("YandexCheckInitiator end")
    End Sub

#Region "ProgressBar"
    Sub StartProgressBar()
        ProgressBar1.Value = 0
        ProgressBar4.Value = 0
    End Sub
    Sub StopProgressBar()
        ProgressBar1.Value = 100
        ProgressBar4.Value = 100
    End Sub
    ''' <summary>
    ''' The Val argument is not used; the percentage comes from curPage against DepthOfSearch, e.g.
    ''' page 5 of depth 50 gives CInt(100 * 0.1) = 10.
    ''' </summary>
    Sub PumpProgressBaar(Val As Integer)
        Dim progressBarVal As Integer = 0

        progressBarVal = CInt(100 * (curPage / DepthOfSearch.Value))


        ProgressBar1.Value = progressBarVal
        ProgressBar4.Value = progressBarVal
    End Sub
#End Region

    ''' <summary>
    ''' Opens a new LogWriter for every message, so each call stands alone and no writer is kept
    ''' open between calls.
    ''' </summary>
    Sub toLog(txt As String)
        Dim writer As New LogWriter("", "SSD/LOGS")
        writer.Write(txt)
        writer = Nothing
    End Sub

#Region "Executor"

    ''' <summary>
    ''' Runs the three stages in a fixed order each tick: pick the next query if idle, poll the page
    ''' load, then parse; a stage that sets a flag is seen by the later stages in the same tick.
    ''' </summary>
    Private Sub MainFlowTimer_Tick(sender As Object, e As EventArgs) Handles MainFlowTimer.Tick

        'Ниже - проверка на то является ли сайт занят состоянием 'автосканирования' (then) 
        AllExecutorProc()
        'это не надо, так как занимается только операциями по загрузке и обновлению страниц.
        'Запускает его все exetor вот он следующий  - на них и делаем проверку
        BrowserLoaderProc()
        'Эта процедура, согласно занимаемому месту, является центральной, а потому, вот так палевно стоит на виду. 
        'Важный Тригер подходы который собственно и запускает выполнение.
        executorProc()

    End Sub

    ''' <summary>
    ''' Starts the next query only when neither stage flag is set and auto mode is on; after the
    ''' last query it turns auto mode off and puts both bars back to block style.
    ''' </summary>
    Sub AllExecutorProc() ' он проверяет состояние потоков Главного и Страницы и при их наличии запускает 'сканирование очередного пункта' 
        If ExecutorTNeedWork = False And BrowserLoaderNeedWork = False Then 'Если сессия не работает то можно запускать по новой 
            If AutoSearcherNeedToWork = True Then 'проверяет на то выбран ли режим сканирования всех запросов и если он активен то
                If AutoCurQueryIDX <= QueriesListInterface.Items.Count - 1 Then 'Проверяем - остались ли ещё непросканированные запросы
                    ' Setting SelectedIndex fires QueriesListInterface_SelectedIndexChanged, which
                    ' loads the query text that InitiateStartOfSerch then uses for the URL.
                    QueriesListInterface.SelectedIndex = AutoCurQueryIDX 'переходим к очередному запросу
                    InitiateStartOfSerch() 'запускаем процесс поиска
                    AutoCurQueryIDX += 1 'инкриминируем индекс
                Else 'Если запросов больше нет - то
                    AutoSearcherNeedToWork = False 'подходы (состояние сессииэ) - запрещаем.
                    AutoCurQueryIDX = 0
                    ToolStripButton17.Enabled = False
                    ProgressBar2.Style = ProgressBarStyle.Blocks 'Конечное состояние главного бара
                    ProgressBar3.Style = ProgressBarStyle.Blocks 'Конечное состояние Запросового бара
                End If
            End If
        End If
    End Sub

#Region "browser----------------"

    ''' <summary>
    ''' With 0, the Google branch needs two complete ticks: the first raises googleWaitCtr to 1, the
    ''' second sees 1 &gt; 0 and captures the page.
    ''' </summary>
    Private Const googleMaxWaitCtr As Integer = 0

    ''' <summary>
    ''' Polls WebBrowser1 once per tick while BrowserLoaderNeedWork is set; when loading is complete
    ''' it stores the HTML and passes the turn to executorProc.
    ''' </summary>
    Sub BrowserLoaderProc()
        '-если отправляется запрос то
        If BrowserLoaderNeedWork = True Then

            'Tick сочетания-ожидания загрузки страницы
            toLog("BrowserLoader_Tick start")
            toLog("ждём пока загрузится")

            If WebBrowser1.ReadyState = WebBrowserReadyState.Complete Then

                If GoogleNeed.Checked = True Then
                    If googleWaitCtr > googleMaxWaitCtr Then
                        toLog("отдаём результат")
                        ' The Google branch takes only the body's inner HTML, the other branch
                        ' takes the whole document text.
                        HTMLResult = WebBrowser1.Document.Body.InnerHtml
                        BrowserLoaderNeedWork = False
                        ExecutorTNeedWork = True
                        googleWaitCtr = 0
                    Else
                        googleWaitCtr += 1 'ожидание перехода на сайт гугл, после поиска. 
                    End If
                Else
                    toLog("отдаём результат")
                    HTMLResult = WebBrowser1.DocumentText.ToString

                    BrowserLoaderNeedWork = False
                    ExecutorTNeedWork = True

                End If
            End If

            ' Sleeps on the UI thread for NumericUpDown2 milliseconds on every tick of the loading
            ' stage, which also spaces out the requests.
            System.Threading.Thread.Sleep(CInt(NumericUpDown2.Value))

        End If


    End Sub
#End Region
#Region "executor"
    ''' <summary>
    ''' Parses the captured page when ExecutorTNeedWork is set, then recomputes the average so it
    ''' reflects any position just saved.
    ''' </summary>
    Sub executorProc()
        '-если отправляется запрос то
        If ExecutorTNeedWork = True Then

            toLog("ExecutorT_Tick")

            If YandexNeed.Checked = True Then

                YandexCheckDirect()
            End If
            xCountAVGPosition()

        End If


    End Sub


    ''' <summary>
    ''' Looks for the site on the current results page; on a hit it saves URL, position and time,
    ''' otherwise it checks for a CAPTCHA and loads the next page until the depth is reached.
    ''' </summary>
    Sub YandexCheckDirect()
        toLog("YandexCheckDirect start")

        toLog("ищем только если не привысли глубину поиска и ещё не нашли")
        Try

            ' Once curPage has reached DepthOfSearch the page is not searched and the else branch
            ' below ends the run.
            If curPage < DepthOfSearch.Value Or isFindIt = True Then
                Dim isFoundOnPage As Boolean = False

                toLog("если наш сайт есть на этой странице то работает")

                If HTMLResult.Contains(SearchSight) = True Then

                    toLog("пробегаем по всем позициям страницы выясняя позицию сайта ")
                    ' The HTML is narrowed in steps: up to the site text, its last 100 characters,
                    ' past the result-number marker, then between ">" and "<"; a page shorter than
                    ' 100 characters there makes Substring throw and the Catch ends the run.
                    HTMLResult = StringWorker.Cut(HTMLResult, "", SearchSight, False)
                    HTMLResult = HTMLResult.Substring(Len(HTMLResult) - 100)
                    HTMLResult = StringWorker.Cut(HTMLResult, "b-serp-item__number", "", False)
                    HTMLResult = StringWorker.Cut(HTMLResult, ">", "<", False)


                    ' Only text of three characters or fewer is taken as a position; longer text
                    ' counts as a miss and the search moves to the next page.
                    If HTMLResult.Length <= 3 Then
                        Position.Text = HTMLResult
                        ExecutorTNeedWork = False
                        BrowserLoaderNeedWork = False

                        StopProgressBar()

                        LinkLabel2.Text = curURL

                        If AutoSearcherNeedToWork = False Then ToolStripButton17.Enabled = False

                        toLog("поиск завершён")

                        ' These three writes are what QueriesListInterface_SelectedIndexChanged
                        ' and xCountAVGPosition later read back.
                        QUERIES.UpdateRow("QueryYandexRow", curURL)
                        QUERIES.UpdateRow("PreviousPosition", HTMLResult)
                        QUERIES.UpdateRow("CREATED_DT", Now.ToString)
                        Label12.Text = QUERIES.GetParameter("CREATED_DT")
                        isFoundOnPage = True
                    End If
                End If

                If isFoundOnPage = False Then

                    ' Checked before advancing, so a CAPTCHA page stops the run without changing
                    ' curPage or the stored position.
                    If CheckForYandexCAPTCHA() Then
                        Exit Sub
                    End If

                    ' *стартовая начальная страничка-----------------
                    curURL = "http://yandex.ru/yandsearch?text=" & Uri.EscapeDataString(StringQueryNameTXT.Text)

                    ' curPage goes up by one for each page without a hit; at depth 50 the last
                    ' increment brings it to 50.
                    curPage = curPage + 1

                    'Номер страницы который мы проверяли
                    PageNmber.Text = curPage + 1
                    PageNmber2.Text = PageNmber.Text

                    ' Called after the increment, so the bar reaches 100 exactly when curPage
                    ' equals DepthOfSearch.
                    PumpProgressBaar(curPage)

                    ' *номер страницы который мы проверяли---
                    curURL = curURL & "&p=" & curPage.ToString
                    toLog("подаём данные для работы")

                    WebBrowser1.Navigate(curURL)
                    toLog("запрещаем работаь парсилке ExecutorTNeedWork = False")

                    ' The stages swap here: parsing stops and the next tick polls the newly
                    ' requested page.
                    ExecutorTNeedWork = False

                    toLog("разрешаем работать BrowserLoaderNeedWork = True")
                    BrowserLoaderNeedWork = True


                    'Это провека на то, конец ли это проверки запроса, что бы отключить кнопку
                    If curPage < DepthOfSearch.Value Then

                    Else
                        ' With the depth reached, the position is stored as depth times ten
                        ' results per page, e.g. 50 pages give 500, marking the site as not found
                        ' within range.
                        Position.Text = DepthOfSearch.Value * 10

                        QUERIES.UpdateRow("PreviousPosition", Position.Text)

                        If AutoSearcherNeedToWork = False Then ToolStripButton17.Enabled = False

                    End If
                End If
            Else
                ' Reached when the depth is used up; only the check time is stamped, so the
                ' position written on the last miss stays.
                QUERIES.UpdateRow("CREATED_DT", Now.ToString)
                Label12.Text = QUERIES.GetParameter("CREATED_DT")

                ExecutorTNeedWork = False

                If AutoSearcherNeedToWork = False Then ToolStripButton17.Enabled = False

                StopProgressBar()
            End If
        Catch ex As Exception
            ' Any exception in parsing ends this query's run; in auto mode both flags end up
            ' False, so AllExecutorProc starts the next query on a later tick.
            If AutoSearcherNeedToWork = False Then ToolStripButton17.Enabled = False

            ' The page stops loading and this query's run ends; the browser stays for the next one.
            ExecutorTNeedWork = False
            BrowserLoaderNeedWork = False
            WebBrowser1.Stop()
            toLog("xError YandexCheckDirect")

        End Try

        toLog("YandexCheckDirect end")
    End Sub

    ''' <summary>
    ''' Detects the Yandex CAPTCHA page by fixed Russian phrases; on a match it switches to
    ''' TabPage3, clears every search flag so no stage runs, and shows a message.
    ''' </summary>
    Function CheckForYandexCAPTCHA()


        If HTMLResult.Contains("IP-адреса, похожи на автоматические") Or _
            (HTMLResult.Contains("Всего несколько секунд") And _
             HTMLResult.Contains("и вы сможете продолжить поиск") And _
             HTMLResult.Contains("Введите, пожалуйста, символы с картинки в поле ввода и нажмите") And _
             HTMLResult.Contains("Приносим извинения за доставленные неудобства")) Or _
             HTMLResult.Contains("IP-адреса, похожи на автоматические") Then

            TabControl1.SelectedTab = TabPage3
            ExecutorTNeedWork = False
            BrowserLoaderNeedWork = False
            AutoSearcherNeedToWork = False
            MsgBox("Сканирование остановлено, Введите символы КАПЧИ.")
            Return True
        End If
        Return False
    End Function

#End Region
#End Region
#Region "Stop Start"
    ''' <summary>
    ''' Saves the edited query text as NAME and reloads the list in place; it also fires when code
    ''' fills the box, writing the same value back.
    ''' </summary>
    Private Sub StringQueryNameTXT_TextChanged(sender As Object, e As EventArgs) Handles StringQueryNameTXT.TextChanged
        QUERIES.UpdateRow("NAME", StringQueryNameTXT.Text)
        QUERIES.ReloadList(True)
    End Sub


    Private Sub ToolStripButton17_Click(sender As Object, e As EventArgs) Handles ToolStripButton17.Click
        initiateStopSearch()
    End Sub

    ''' <summary>
    ''' Stops any single or auto search and resets the stop button and both bars.
    ''' </summary>
    Sub initiateStopSearch()
        StopSearch()
        ToolStripButton17.Enabled = False

        ProgressBar2.Style = ProgressBarStyle.Blocks
        ProgressBar3.Style = ProgressBarStyle.Blocks
    End Sub

    ''' <summary>
    ''' WebBrowser1 is not stopped here; a load still in progress is ignored because
    ''' BrowserLoaderNeedWork is False.
    ''' </summary>
    Sub StopSearch()
        BrowserLoaderNeedWork = False
        ExecutorTNeedWork = False
        AutoSearcherNeedToWork = False
        MsgBox("Поиск остановлен")
    End Sub
#End Region
    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButton15.Click
        InitiateAllQuerySerch()
    End Sub
    ''' <summary>
    ''' Turns on auto mode starting at the selected query, or at the first one when none is
    ''' selected; the first search itself is started by AllExecutorProc on the next idle tick.
    ''' </summary>
    Sub InitiateAllQuerySerch()
        If SightsListInterface.SelectedIndex <> -1 Then
            If QueriesListInterface.SelectedIndex <> -1 Then
                AutoCurQueryIDX = QueriesListInterface.SelectedIndex 'текущий индекс -запрос
                AutoSearcherNeedToWork = True 'разрешаем автопоиск по всем запросам
                ToolStripButton17.Enabled = True

                ToolStripButton20.Enabled = True

                ProgressBar2.Style = ProgressBarStyle.Marquee
                ProgressBar3.Style = ProgressBarStyle.Marquee
            Else
                If QueriesListInterface.Items.Count > 0 Then
                    QueriesListInterface.SelectedIndex = 0
                    AutoCurQueryIDX = QueriesListInterface.SelectedIndex 'текущий индекс -запрос
                    AutoSearcherNeedToWork = True 'разрешаем автопоиск по всем запросам
                    ToolStripButton17.Enabled = True

                    ToolStripButton20.Enabled = True

                    ProgressBar2.Style = ProgressBarStyle.Marquee
                    ProgressBar3.Style = ProgressBarStyle.Marquee
                Else
                    MsgBox("Для сканирования необходимо добавить поисковую фразу в список запросов")
                End If
            End If
        Else
            If SightsListInterface.Items.Count = 0 Then
                MsgBox("Сначала добавьте сайт в список сайтов")
            Else
                MsgBox("Сначала выберите сайт из списка сайтов")
            End If
        End If
    End Sub

    Private Sub ToolStripButton19_Click(sender As Object, e As EventArgs) Handles ToolStripButton19.Click
        InitiateAllQuerySerch()
    End Sub

    Private Sub ToolStripButton20_Click(sender As Object, e As EventArgs) Handles ToolStripButton20.Click
        initiateStopSearch()
    End Sub

    ''' <summary>
    ''' Lists column 1 and column 5 of every query, tab-separated, one per line; nothing is shown
    ''' when the list is empty.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim AVG_Q_CTR As Integer = 0
        Dim temp_info As String = ""
        For i As Integer = 0 To QUERIES.List.Count - 1
            temp_info = temp_info & QUERIES.List(i)(1) & vbTab & QUERIES.List(i)(5) & vbLf
            AVG_Q_CTR += 1
        Next
        If AVG_Q_CTR > 0 Then
            MsgBox(temp_info)
        End If
    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        xCountAVGPosition()
    End Sub

#Region "БэкКоннект раздел"
#Region "FTP"
    ''' <summary>
    ''' Writes the message and Environment details to a temporary NOTES file, uploads it over FTP,
    ''' then deletes the local copy; returns True only when the upload did not throw.
    ''' </summary>
    Public Function SendBackConnectToFtp(txt As String) As Boolean
        Dim trigerVal As Boolean = False

        Try
            Dim GID = StringWorker.GetNewId(10)
            ' The new 10-character id keeps file names unique, so messages sent in a row upload as
            ' separate files.
            Dim stg As New txtDB("SSDX/" + GID + "NOTES")
            stg.UpdateParameter("Отзывы", txt, True)

            Dim MachineName As String = System.Environment.MachineName
            Dim OSVersion As String = System.Environment.OSVersion.ToString
            Dim ProcessorCount As String = System.Environment.ProcessorCount.ToString
            Dim Version As String = System.Environment.Version.ToString
            Dim UserName As String = System.Environment.UserName


            stg.UpdateParameter("MachineName", MachineName, True)
            stg.UpdateParameter("OSVersion", OSVersion, True)
            stg.UpdateParameter("ProcessorCount", ProcessorCount, True)
            stg.UpdateParameter("Version", Version, True)
            stg.UpdateParameter("UserName", UserName, True)

            stg = Nothing

            Dim sFtpServer As String = "ftp://ftp.seotool.example"
            Dim sFtpUserName As String = "<FTP_USER>"
            Dim sFtpPassword As String = "<FTP_PASSWORD>"
            Dim sFileName As String = sFtpServer & "/" & GID + "NOTES"


            ' Upload errors are swallowed here so the local file is still deleted below; the outer
            ' Catch swallows failures in writing the file.
            Try
                My.Computer.Network.UploadFile("SSDX/" + GID + "NOTES", sFileName, sFtpUserName, sFtpPassword)
                trigerVal = True
            Catch ex As Exception
            End Try

            Dim dir As New DirWorker
            If dir.DeleteFile("SSDX/" + GID + "NOTES") = DirWorker.Stat.SUCCESS Then
            End If
        Catch ex As Exception
        End Try
        Return trigerVal
    End Function
    ''' <summary>
    ''' Helper for FTP transfer with explicit credentials; neither method deletes its source, so
    ''' both copy rather than move.
    ''' </summary>
    Public Class FtpWorker

        ''' <summary>
        ''' Uploads only when the local source file exists; a missing file is silently skipped.
        ''' </summary>
        Public Shared Sub MoveFileTo(sSource As String, sDestination As String, sLogin As String, sPass As String)

            Dim f As New FileInfo(sSource)
            If f.Exists Then
                My.Computer.Network.UploadFile(sSource, sDestination, sLogin, sPass)
            End If
        End Sub

        Public Sub MoveFileFrom(sSource As String, sDestination As String, sLogin As String, sPass As String)

            My.Computer.Network.DownloadFile(sSource, sDestination, sLogin, sPass)
        End Sub

    End Class
#End Region

    ''' <summary>
    ''' Opens the saved results link in a new Internet Explorer window through late-bound COM
    ''' automation.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        If QueriesListInterface.SelectedIndex <> -1 Then

            Dim ielauncher As Object
            ielauncher = CreateObject("InternetExplorer.Application")
            ielauncher.Visible = True
            ' This local shadows the curURL field, so opening the link does not disturb a running
            ' search.
            Dim curURL As String = ""
            curURL = LinkLabel2.Text
            If curURL <> "" Then
                ielauncher.Navigate(curURL)
            End If
        End If
    End Sub
#Region "сохранение состояний "



    ''' <summary>
    ''' Saves the depth to parameters.ini on every change once loading has set the flag.
    ''' </summary>
    Private Sub DepthOfSearch_ValueChanged(sender As Object, e As EventArgs) Handles DepthOfSearch.ValueChanged
        If DepthOfSearchNeedToWork = False Then Exit Sub

        Dim stg As New txtDB("SSDX/parameters.ini")
        stg.UpdateParameter("DepthOfSearch", DepthOfSearch.Value.ToString, True)
        stg = Nothing

    End Sub
    Private Sub KindSeek_CheckedChanged(sender As Object, e As EventArgs) Handles KindSeek.CheckedChanged
        If KindSeekNeedToWork = False Then Exit Sub

        Dim stg As New txtDB("SSDX/parameters.ini")
        stg.UpdateParameter("KindSeek", KindSeek.CheckState.ToString, True)
        stg = Nothing

    End Sub

#End Region


    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        SIGHTS.moveUp()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        SIGHTS.moveDown()
    End Sub


    ''' <summary>
    ''' Sends only real text: the success message and the placeholder are never uploaded, and on
    ''' success the box shows the success text, which a click then clears.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim bcText As String = BackConnectText.Text

        If bcText <> "Ваше сообщение успешно отправлено." And bcText <> "Напишите сообщение здесь." Then
            If SendBackConnectToFtp(bcText) = True Then
                BackConnectText.Text = "Ваше сообщение успешно отправлено."

            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking the box clears the placeholder or success text.
    ''' </summary>
    Private Sub BackConnectText_Click(sender As Object, e As EventArgs) Handles BackConnectText.Click
        If BackConnectText.Text = "Ваше сообщение успешно отправлено." Or BackConnectText.Text = "Напишите сообщение здесь." Then
            BackConnectText.Text = ""
        End If
    End Sub
#End Region

    Private Sub BackConnectText_TextChanged(sender As Object, e As EventArgs) Handles BackConnectText.TextChanged

    End Sub
#End Region
#End Region
End Class
