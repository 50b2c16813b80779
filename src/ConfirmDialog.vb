''' <summary>
''' A confirmation dialog: OK deletes the current row of one of two lists on MAIN, chosen by the
''' public Type field, then reloads that list and selects its last row. Cancel changes nothing. Type
''' defaults to Sight unless the caller sets it before showing the dialog.
''' </summary>
Public Class ConfirmDialog
    Public Enum sType
        Sight
        Query
    End Enum

    Public Type As sType

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Select Case Type
            Case ConfirmDialog.sType.Sight
                MAIN.SIGHTS.DeleteRow()
                MAIN.SIGHTS.ReloadList(False)
                MAIN.SIGHTS.SelectLastRow()
            Case ConfirmDialog.sType.Query
                MAIN.QUERIES.DeleteRow()
                MAIN.QUERIES.ReloadList(False)
                MAIN.QUERIES.SelectLastRow()
        End Select

        ' The caller that showed the dialog reads this result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ConfirmDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
