''' <summary>
''' Shows a modeless progress window that long operations update step by step. ShowProgressBar
''' displays it with its default caption and process text. PumpProgressBar advances the bar by one,
''' restarting from zero once the next step would pass 100 (so 100 becomes 1), and optionally
''' replaces the caption or process text. HideProgressBar resets both texts before hiding, so the
''' same instance can be shown again. Each method calls Refresh so changes paint immediately.
''' </summary>
Public Class LoadingForm
    Dim DefaultLoadingText As String = "Пожалуйста подождите . . ."
    Dim DefaultErrMessageText As String = " Пожалуйста свяжитесь с IT поддержкой, предъявив данное сообщение."
    Public Sub ShowProgressBar()
        With Me
            .Show()
            .Text = DefaultLoadingText
            .ProcessText.Text = "Пожалуйста подождите . . ."
            .Refresh()
        End With
    End Sub

    Public Sub PumpProgressBar(Optional txt As String = "", Optional ProcTxt As String = "")
        Try
            With Me
                Dim PumpCount As Integer = 1
                If (PumpCount + .ProgressBar1.Value) > 100 Then
                    .ProgressBar1.Value = 0
                End If
                .ProgressBar1.Value = .ProgressBar1.Value + PumpCount

                If (txt <> "") Then
                    .Text = txt
                End If
                If (ProcTxt <> "") Then
                    .ProcessText.Text = ProcTxt
                End If
                .Refresh()
            End With
        Catch ex As Exception
            MsgBox("Произошла ошибка в процедуре PumpProgressBar 1." & DefaultErrMessageText)
        End Try
    End Sub

    Public Sub HideProgressBar()
        With Me
            .Refresh()
            .Text = "Загрузка . . ."
            .ProcessText.Text = "Пожалуйста подождите . . ."
            .Hide()
        End With
    End Sub

    Private Sub LoadingForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
