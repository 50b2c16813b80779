''' <summary>
''' Keeps a list of string-array rows in step with a late-bound list control, one column holding
''' each row's order key. ReSortingList repeatedly takes the row with the smallest integer key,
''' removing it from the passed list, which ends empty, and renumbers keys 0, 1, 2 in the list it
''' returns. ChangeRowPlaceInList swaps two rows' keys by position and resorts, so swapping
''' positions 1 and 2 of a list keyed 0,1,2 yields row0, row2, row1. MoveRow applies it with key
''' column 3, then refills the control from column 1. DeleteRowFromList drops rows whose key equals
''' RowIndex and renumbers the rest.
''' </summary>
Public Class ListOfTWorker_Flat

    Enum TrendStatus
        UP
        DOWN
    End Enum

    'delete selected row from List
    Public Shared Function DeleteRowFromList(lst As List(Of String()), RowIndex As Integer, SortColIndex As Integer)
        Dim ReturnedData As New List(Of String())
        Try
            Dim FinalData As New List(Of String())
            Dim ColNums As Integer
            Dim count As Integer

            ColNums = lst(0).Length

            count = 0
            For Each row In lst
                If (row(SortColIndex).ToString) <> (RowIndex.ToString) Then
                    row(SortColIndex) = count
                    FinalData.Add(row)
                    count = count + 1
                End If
            Next

            ReturnedData = FinalData

        Catch ex As Exception
            ReturnedData = Nothing
        End Try
        Return ReturnedData
    End Function

    'Change selected rows in List
    Public Shared Function ChangeRowPlaceInList(lst As List(Of String()), aRowIndex As Integer, bRowIndex As Integer, SortColIndex As Integer)
        Dim ReturnedData As New List(Of String())
        Try
            Dim item1 As String
            Dim item2 As String

            item1 = lst(aRowIndex)(SortColIndex).ToString
            item2 = lst(bRowIndex)(SortColIndex).ToString

            lst(aRowIndex)(SortColIndex) = item2
            lst(bRowIndex)(SortColIndex) = item1
            lst = ReSortingList(lst, SortColIndex)

            ReturnedData = lst
        Catch ex As Exception
            ReturnedData = Nothing
        End Try
        Return ReturnedData
    End Function

    'resort list by setting column index
    Public Shared Function ReSortingList(lst As List(Of String()), ColNum As Integer) As List(Of String())
        Dim ReturnedData As New List(Of String())
        Try
            If (lst.Count > 0) Then
                Dim FinalData As New List(Of String())
                Dim Count As Integer

                Dim ColNums As Integer
                Dim item As Integer
                Dim k As Integer
                Dim index As Integer

                ColNums = lst(0).Length

                Count = 0
                For item = 0 To lst.Count - 1
                    Dim NewLine(ColNums) As String
                    NewLine = lst(0)
                    index = 0
                    For k = 0 To lst.Count - 1
                        ' Strict > keeps the earliest row on equal keys. A non-numeric key makes
                        ' CInt fail before any row is removed, which returns the rows unsorted.
                        If CInt(NewLine(ColNum)) > CInt(lst(k)(ColNum)) Then
                            NewLine = lst(k)
                            index = k
                        End If
                    Next

                    lst.RemoveAt(index)
                    NewLine(ColNum) = Count
                    FinalData.Add(NewLine)
                    Count = Count + 1
                Next
                ReturnedData = FinalData
            End If
        Catch ex As Exception
            ReturnedData = lst
        End Try
        Return ReturnedData
    End Function


    'helping enumerators
    Enum CheckStatus
        Check
        Uncheck
    End Enum


    'Checked all items in List
    Public Shared Sub CheckAllInList(ListInterface As Object, List As Object, CheckedColIndex As Integer, uCheck As CheckStatus)
        ' Column CheckedColIndex of every row is set. List must have at least as many rows as the
        ' control has items.
        If (uCheck = CheckStatus.Uncheck) Then
            For i As Integer = 0 To ListInterface.Items.Count - 1
                List(i)(CheckedColIndex) = "Unchecked"
                ListInterface.SetItemChecked(i, False)
            Next
        ElseIf (uCheck = CheckStatus.Check) Then
            For i As Integer = 0 To ListInterface.Items.Count - 1
                List(i)(CheckedColIndex) = "Checked"
                ListInterface.SetItemChecked(i, True)
            Next
        End If
    End Sub


    Public Shared Sub MoveRow(trend As TrendStatus, ByRef ListInterface As Object, ByRef List As Object)
        If (ListInterface.SelectedIndex <> -1) Then
            Dim CheckedIndex
            Dim itemValue

            CheckedIndex = ListInterface.SelectedIndex
            If trend = TrendStatus.DOWN Then
                If ListInterface.SelectedIndex < (ListInterface.Items.Count - 1) Then
                    List = ChangeRowPlaceInList(List, CheckedIndex, CheckedIndex + 1, 3)
                    CheckedIndex = CheckedIndex + 1
                End If
            ElseIf trend = TrendStatus.UP Then
                If ListInterface.SelectedIndex > 0 Then
                    List = ChangeRowPlaceInList(List, CheckedIndex, CheckedIndex - 1, 3)
                    CheckedIndex = CheckedIndex - 1
                End If
            End If
            ListInterface.Items.Clear()
            For Each itemValue In List
                ListInterface.Items.Add(itemValue(1).ToString)
            Next

        Else
            MsgBox("Выберите колонку для передвижения")
        End If
    End Sub

End Class
