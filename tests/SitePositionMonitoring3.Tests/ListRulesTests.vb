''' <summary>The rules under the list jobs: txtDB's file format, the row helpers, file listing and StringWorker.Cut.</summary>
Public Class ListRulesTests
    Const Marker As String = "[[[[LeftBracketS$$$~~~@@@]]]"

    <Fact>
    Sub TxtDbRefusesMarkersAndKeepsTheRestOfTheFile()
        Run(Sub()
                Dim db As New txtDB("data/a.ini")
                Assert.Equal(txtDB.Stat.SUCCESS, db.CreateParameter("A"))
                Assert.Equal(txtDB.Stat.SUCCESS, db.UpdateParameter("A", "one"))
                Assert.Equal(txtDB.Stat.SUCCESS, db.UpdateParameter("B", "two", True))
                Dim before = File.ReadAllText("data/a.ini")

                Assert.Equal(txtDB.Stat.ERROR, db.CreateParameter("A"))
                Assert.Equal(txtDB.Stat.ERROR, db.CreateParameter("x" & Marker))
                Assert.Equal(txtDB.Stat.ERROR, db.UpdateParameter("A", "bad" & Marker))
                Assert.Equal(txtDB.Stat.ERROR, db.UpdateParameter("C", "never created"))
                ' Every refused call leaves the file exactly as it was.
                Assert.Equal(before, File.ReadAllText("data/a.ini"))

                Assert.Equal(txtDB.Stat.SUCCESS, db.UpdateParameter("A", "three"))
                Assert.Equal("three", db.GetParameter("A"))
                Assert.Equal("two", db.GetParameter("B"))
                ' A missing name and a missing file both read as "".
                Assert.Equal("", db.GetParameter("missing"))
                Assert.Equal("", New txtDB("data/none.ini").GetParameter("A"))
            End Sub)
    End Sub

    ''' <summary>
    ''' Rows builds rows {"idN", key}, where N is the row's starting position, so Ids shows both
    ''' where each row ended up and what its key became.
    ''' </summary>
    Shared Function Rows(ParamArray keys() As String) As List(Of String())
        Return keys.Select(Function(k, i) New String() {"id" & i, k}).ToList()
    End Function

    Shared Function Ids(list As List(Of String())) As String()
        Return list.Select(Function(r) r(0) & "=" & r(1)).ToArray()
    End Function

    <Fact>
    Sub ReSortingRenumbersAndKeepsTheEarlierRowOnEqualKeys()
        ' Keys 7, 2, 2, 9 sort to id1 and id2 (both 2, still in their original order), then id0
        ' (7) and id3 (9), and the key column is renumbered 0 to 3. With the non-numeric key "x",
        ' the rows come back unchanged.
        Assert.Equal({"id1=0", "id2=1", "id0=2", "id3=3"}, Ids(ListOfTWorker_Flat.ReSortingList(Rows("7", "2", "2", "9"), 1)))
        Assert.Empty(ListOfTWorker_Flat.ReSortingList(New List(Of String()), 1))
        Assert.Equal({"id0=1", "id1=x"}, Ids(ListOfTWorker_Flat.ReSortingList(Rows("1", "x"), 1)))
    End Sub

    <Fact>
    Sub ChangeRowPlaceSwapsKeysAndOutOfRangeGivesNothing()
        ' Moving row 0 to place 1 swaps the first two rows and renumbers the keys, so id1 now
        ' holds 0 and id0 holds 1. A target of 5 in a two-row list gives Nothing.
        Assert.Equal({"id1=0", "id0=1", "id2=2"}, Ids(ListOfTWorker_Flat.ChangeRowPlaceInList(Rows("0", "1", "2"), 0, 1, 1)))
        Assert.Null(ListOfTWorker_Flat.ChangeRowPlaceInList(Rows("0", "1"), 0, 5, 1))
    End Sub

    <Fact>
    Sub CheckAllMarksTheGivenColumnAndTheItems()
        Run(Sub()
                Dim box As New CheckedListBox
                box.Items.AddRange({"a", "b"})
                Dim list = Rows("0", "1")
                ' Column 0 of every row becomes "Checked", and every item in the box is checked.
                ListOfTWorker_Flat.CheckAllInList(box, list, 0, ListOfTWorker_Flat.CheckStatus.Check)
                Assert.Equal({"Checked=0", "Checked=1"}, Ids(list))
                Assert.Equal(2, box.CheckedItems.Count)
            End Sub)
    End Sub

    <Fact>
    Sub DeleteRowDropsTheKeyAndRenumbers()
        ' Row 1 is dropped and id2's key moves down from 2 to 1. Deleting from an empty list gives
        ' Nothing.
        Assert.Equal({"id0=0", "id2=1"}, Ids(ListOfTWorker_Flat.DeleteRowFromList(Rows("0", "1", "2"), 1, 1)))
        Assert.Null(ListOfTWorker_Flat.DeleteRowFromList(New List(Of String()), 0, 1))
    End Sub

    <Fact>
    Sub GetFileNamesGivesNamesOnlyAndCreatesAMissingFolder()
        Run(Sub()
                Directory.CreateDirectory("d/sub")
                File.WriteAllText("d/a.ini", "")
                File.WriteAllText("d/b.ini", "")
                ' Only file names are returned, without the folder. A trailing slash makes no
                ' difference, and the subfolder "sub" is not listed. A folder that does not exist
                ' gives an empty list and is created.
                Assert.Equal({"a.ini", "b.ini"}, New DirWorker().GetFileNames("d").OrderBy(Function(n) n))
                Assert.Equal({"a.ini", "b.ini"}, New DirWorker().GetFileNames("d/").OrderBy(Function(n) n))
                Assert.Empty(New DirWorker().GetFileNames("new"))
                Assert.True(Directory.Exists("new"))
            End Sub)
    End Sub

    <Fact>
    Sub CutBranches()
        ' With only a start marker, Cut returns the text after its first occurrence, or the whole
        ' text when it is absent. True keeps the start marker but never the end marker. An end
        ' marker before the start marker is skipped, a missing end marker gives the rest of the
        ' text, and an empty start marker cuts from the beginning.
        Assert.Equal("", StringWorker.Cut("", "["))
        Assert.Equal("abc", StringWorker.Cut("abc", "["))
        Assert.Equal("c]d", StringWorker.Cut("ab[c]d", "["))
        Assert.Equal("[c]d", StringWorker.Cut("ab[c]d", "[", "", True))
        Assert.Equal("c", StringWorker.Cut("ab[c]d", "[", "]"))
        Assert.Equal("[c", StringWorker.Cut("ab[c]d", "[", "]", True))
        Assert.Equal("c", StringWorker.Cut("]b[c]d", "[", "]"))
        Assert.Equal("cd", StringWorker.Cut("ab[cd", "[", "]"))
        Assert.Equal("ab[c", StringWorker.Cut("ab[c]d", "", "]"))
        Assert.Equal("abc", StringWorker.Cut("abc", "", "]"))
    End Sub
End Class
