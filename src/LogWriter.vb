' Appends timestamped lines to a UTF-8 text log. The constructor fixes the log directory,
' defaulting to Logs and creating it if absent. Each Write then opens, appends to and closes the
' file, so no handle stays open between calls. With no fixed FilePath, the file is chosen per call
' from the current date, giving one file per day.
Imports System.IO
Imports System.Text

Public Class LogWriter
    Public FilePath As String
    Public LogFileDir As String
    Public Sub New(Optional FilePath As String = "", Optional LogFileDir As String = "")
        Me.FilePath = FilePath
        Me.LogFileDir = LogFileDir
        If (Me.LogFileDir = "") Then
            Me.LogFileDir = "Logs"
        End If
        Dim di As DirectoryInfo = New DirectoryInfo(Me.LogFileDir)
        If Not di.Exists Then
            di.Create()
        End If
        di = Nothing
    End Sub
    Public Sub Write(Text As String)
        Dim ThisFilePath As String = FilePath

        If (FilePath = "") Then
            ' c2 pads month and day to two digits, so month 5 gives 05 and names sort in date
            ' order.
            Dim timeStr As String = Now.Year.ToString & "." & c2(Now.Month.ToString) & "." & c2(Now.Day.ToString)
            ThisFilePath = LogFileDir & "/log_" & timeStr & ".txt"
        End If
        Dim sw As StreamWriter = New StreamWriter(ThisFilePath, True, System.Text.Encoding.UTF8)
        ' Milliseconds are padded to three digits by c3, so 5 becomes 005, keeping every stamp the
        ' same width.
        Dim timeStr2 As String = Now.Year.ToString & "." & c2(Now.Month.ToString) & "." & c2(Now.Day.ToString) & " " & c2(Now.Hour.ToString) & ":" & c2(Now.Minute.ToString) & ":" & c2(Now.Second.ToString) & "." & c3(Now.Millisecond.ToString)
        sw.WriteLine(timeStr2 & " " & Text)
        sw.Close()
        sw = Nothing
    End Sub
    Private Function c2(txt As String) As String
        Do Until Len(txt) = 2
            txt = "0" & txt
        Loop
        Return txt
    End Function
    Private Function c3(txt As String) As String
        Do Until Len(txt) = 3
            txt = "0" & txt
        Loop
        Return txt
    End Function
End Class
