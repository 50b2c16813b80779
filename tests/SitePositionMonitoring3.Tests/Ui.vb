Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test as the program runs: with the browser engine stand-in, on an STA thread of its own, with the program's
''' default form instances (they are kept per thread) and a fresh temporary working folder, since the program keeps its
''' data relative to it.
''' </summary>
Module Ui
    ''' <summary>
    ''' GDI+ opens and closes a display connection when it starts, and Xvfb now and then resets a connection made right
    ''' after that one, which leaves WinForms without a display for the whole run: GDI+ starts first, WinForms a moment later.
    ''' </summary>
    Sub New()
        Using image As New Drawing.Bitmap(1, 1)
        End Using
        Thread.Sleep(500)
    End Sub

    Sub Run(body As Action)
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        Dim folder = Path.Combine(Path.GetTempPath(), "spm3-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim before = Environment.CurrentDirectory
        Environment.CurrentDirectory = folder
        Dim failure As Exception = Nothing
        Dim thread As New Thread(
            Sub()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                Finally
                    For Each form In Application.OpenForms.Cast(Of Form)().ToList()
                        form.Dispose()
                    Next
                End Try
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        Environment.CurrentDirectory = before
        Directory.Delete(folder, True)
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Shows MAIN's default instance as My.Application does and waits for the licence check's first tick.</summary>
    Function OpenMain() As MAIN
        Dim form = Forms.MAIN
        form.Show()
        WaitUntil(Function() Not form.LicenseKeyWorker.Enabled)
        Return form
    End Function

    ReadOnly Property Forms As Global.Site_Position_Monitoring_3.My.MyProject.MyForms
        Get
            Return Global.Site_Position_Monitoring_3.My.MyProject.Forms
        End Get
    End Property

    Sub WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 60)
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Runs action; every MsgBox it opens is read and closed. Returns their texts.</summary>
    Function MessagesOf(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim field = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim closer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().DeclaringType Is GetType(MessageBox)).ToList()
                    texts.Add(CStr(field.GetValue(box)))
                    box.Close()
                Next
            End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Writes a row file as txtDBSuperClass_Flat keeps it.</summary>
    Sub WriteRow(file As String, ParamArray fields() As String)
        Dim db As New txtDB(file)
        For i = 0 To fields.Length - 1 Step 2
            db.CreateParameter(fields(i))
            db.UpdateParameter(fields(i), fields(i + 1))
        Next
    End Sub
End Module
