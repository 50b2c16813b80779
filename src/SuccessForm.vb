''' <summary>
''' Shows a message as both window title and label text through ShowMessage, and closes with an OK
''' or Cancel result from its two buttons, which clear the texts first.
''' </summary>
Public Class SuccessForm

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        With Me
            .Text = ""
            .Label1.Text = ""
            .Refresh()

        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        With Me
            .Text = ""
            .Label1.Text = ""
            .Refresh()

        End With
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
    Public Sub ShowMessage(ByVal txt)
        With Me
            .Show()
            .Text = txt
            .Label1.Text = txt
            ' Refresh repaints at once, so the text is visible even while the calling code keeps
            ' running without returning to the message loop.
            .Refresh()

        End With
    End Sub
End Class
