' Stores named string values in UTF-8 text files and manages a flat list of records, each record
' being one such file in a directory. Each value sits between an opening marker and a closing
' marker that both embed the parameter name. txtDB reads the whole file into a string on every
' call, finds markers with IndexOf and rewrites the file by splicing text. txtDBSuperClass_Flat
' keeps List and the ListBox items aligned by position, takes IDs from a counter file, and
' persists row order in each file's ORD value.
Imports System.IO
Imports System.Text

''' <summary>
''' Each instance is bound to one path. No handle stays open between calls: every method opens,
''' reads or writes, and closes the file itself.
''' </summary>
Class txtDB
    Enum Stat
        [ERROR]
        [SUCCESS]
    End Enum
    Private FilePath As String = ""
    ''' <summary>
    ''' Receives the message of the last exception caught by any method; callers only ever see
    ''' Stat.ERROR or an empty string.
    ''' </summary>
    Private ErrorText As String = ""

    ''' <summary>
    ''' A parameter X with value V is stored as
    ''' LeftBracketS+X+LeftBracketE+V+RightBracketS+X+RightBracketE. Names and values containing any
    ''' marker are rejected, so the IndexOf searches cannot match inside stored data.
    ''' </summary>
    Private LeftBracketS As String = "[[[[LeftBracketS$$$~~~@@@]]]"
    Private LeftBracketE As String = "[[[[LeftBracketE$$$~~~@@@]]]"
    Private RightBracketS As String = "[[[[RightBracketS$$$~~~@@@]]]]"
    Private RightBracketE As String = "[[[[RightBracketE$$$~~~@@@]]]]"

    ''' <summary>
    ''' Returns ERROR unless the name is valid, the file exists and the opening marker is found. A
    ''' Nothing Val throws inside the Try, which also yields ERROR.
    ''' </summary>
    Public Function UpdateParameter(ByVal Name As String, ByVal Val As String, Optional ByRef CreateBefore As Boolean = False) As Stat
        UpdateParameter = Stat.ERROR
        Try
            If Name <> Nothing And Name <> "" And Not Name.Contains(LeftBracketS) And Not Name.Contains(LeftBracketE) And Not Name.Contains(RightBracketS) And Not Name.Contains(RightBracketE) And Not Val.Contains(LeftBracketS) And Not Val.Contains(LeftBracketE) And Not Val.Contains(RightBracketS) And Not Val.Contains(RightBracketE) Then
                ' Without CreateBefore, a parameter that was never created leaves the file
                ' untouched.
                If CreateBefore Then CreateParameter(Name)
                If OpenConnection() = Stat.SUCCESS Then
                    Dim reader As New StreamReader(File.OpenRead(FilePath), Encoding.UTF8)
                    Dim txt As String = reader.ReadToEnd()
                    reader.Close()
                    reader = Nothing
                    Dim m1 As String = LeftBracketS + Name + LeftBracketE
                    Dim m2 As String = RightBracketS + Name + RightBracketE
                    Dim PosBS As Integer = txt.IndexOf(m1)
                    ' The end offset points just past the old closing marker, so the splice drops
                    ' the old value along with both old markers. Example: a file holding
                    ' "A"+m1+"old"+m2+"B" gives SubS "A" and SubE "B", and it is rewritten as
                    ' "A"+m1+Val+m2+"B".
                    Dim PosBE As Integer = txt.IndexOf(m2) + m2.Length
                    If PosBS <> -1 And PosBE <> -1 Then
                        Dim SubS As String = txt.Substring(0, PosBS)
                        Dim SubE As String = txt.Substring(PosBE)
                        Dim need As String = m1 + Val + m2
                        ' False makes the writer overwrite the file instead of appending to it.
                        Dim writer As New StreamWriter(FilePath, False, Encoding.UTF8)
                        writer.Write(SubS + need + SubE)
                        writer.Close()
                        writer = Nothing
                        UpdateParameter = Stat.SUCCESS
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorText = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Makes the parent directory and the file if needed, then appends an empty marker pair on its
    ''' own line. Creating a name that already exists returns ERROR and changes nothing, which is
    ''' why callers call it before every UpdateParameter.
    ''' </summary>
    Public Function CreateParameter(ByVal Name As String) As Stat
        CreateParameter = Stat.ERROR
        Try
            If Name <> Nothing And Name <> "" And Not Name.Contains(LeftBracketS) And Not Name.Contains(LeftBracketE) And Not Name.Contains(RightBracketS) And Not Name.Contains(RightBracketE) Then
                Dim CurFile As New FileInfo(FilePath)
                Dim sDir As New DirWorker
                sDir.CreateDir(CurFile.DirectoryName)
                If Not CurFile.Exists Then
                    Dim writer As New StreamWriter(FilePath, True, Encoding.UTF8)
                    ' Writing an empty line creates the file, so the OpenConnection check below
                    ' succeeds.
                    writer.WriteLine("")
                    writer.Close()
                    writer = Nothing
                End If
                CurFile = Nothing
                If OpenConnection() = Stat.SUCCESS Then
                    Dim reader As New StreamReader(File.OpenRead(FilePath), Encoding.UTF8)
                    Dim txt As String = reader.ReadToEnd()
                    reader.Close()
                    reader = Nothing

                    Dim cs As String = LeftBracketS + Name + LeftBracketE

                    If Not txt.Contains(cs) Then

                        Dim m1 As String = LeftBracketS + Name + LeftBracketE
                        Dim m2 As String = RightBracketS + Name + RightBracketE
                        Dim writer As New StreamWriter(FilePath, True, Encoding.UTF8)
                        writer.WriteLine(m1 + m2)
                        writer.Close()
                        writer = Nothing
                        CreateParameter = Stat.SUCCESS
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorText = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' The start offset is the opening marker's index plus its length, and the length runs from
    ''' there to the closing marker. When the name is absent, both IndexOf calls give -1, the length
    ''' comes out negative, Substring throws and the result stays "". A missing file also returns
    ''' "", but leaves ErrorText unchanged.
    ''' </summary>
    Public Function GetParameter(ByVal Name As String) As String
        GetParameter = ""
        Try
            If OpenConnection() = Stat.SUCCESS Then
                Dim reader As New StreamReader(File.OpenRead(FilePath), Encoding.UTF8)
                Dim txt As String = reader.ReadToEnd()
                reader.Close()
                reader = Nothing
                GetParameter = txt.Substring(txt.IndexOf(LeftBracketS + Name + LeftBracketE) + Len(LeftBracketS + Name + LeftBracketE), txt.IndexOf(RightBracketS + Name + RightBracketE) - txt.IndexOf(LeftBracketS + Name + LeftBracketE) - Len(LeftBracketS + Name + LeftBracketE))
            End If
        Catch ex As Exception
            ErrorText = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' SUCCESS means the name is valid, the file exists and the name is not stored yet. A name that
    ''' is already present returns ERROR.
    ''' </summary>
    Public Function CheckParameter(ByVal Name As String) As Stat
        CheckParameter = Stat.ERROR
        Try
            If Name <> Nothing And Name <> "" And Not Name.Contains(LeftBracketS) And Not Name.Contains(LeftBracketE) And Not Name.Contains(RightBracketS) And Not Name.Contains(RightBracketE) Then
                If OpenConnection() = Stat.SUCCESS Then
                    Dim reader As New StreamReader(File.OpenRead(FilePath), Encoding.UTF8)
                    Dim txt As String = reader.ReadToEnd()
                    reader.Close()
                    reader = Nothing
                    Dim uname As String = LeftBracketS + Name + LeftBracketE
                    If Not txt.Contains(uname) Then
                        CheckParameter = Stat.SUCCESS
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorText = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Only tests that the file exists; no stream is opened or held.
    ''' </summary>
    Public Function OpenConnection() As Stat
        OpenConnection = Stat.ERROR
        Try
            Dim fls As New FileInfo(FilePath)
            If fls.Exists Then OpenConnection = Stat.SUCCESS
            fls = Nothing
        Catch ex As Exception
            ErrorText = ex.Message
        End Try
    End Function

    Sub New(ByVal uFilePath As String)
        Me.FilePath = uFilePath
    End Sub

End Class

''' <summary>
''' Each row lives in DirName as "file_&lt;id&gt;.ini". List(i) matches ListInterface.Items(i), so
''' the selected index is used directly as a List index.
''' </summary>
Public Class txtDBSuperClass_Flat
    Private DirName As String = ""
    Public ParameterFileName As String = ""
    ''' <summary>
    ''' Must be set before CreateNewRow or ReloadList. These fields are stored after the five system
    ''' fields in each row array.
    ''' </summary>
    Public Columns() As String

    ''' <summary>
    ''' System fields occupy row indexes 0 to 4: ID, NAME, DESCRIPTION, ORD and CREATED_DT.
    ''' </summary>
    Private Const CountOfSystemColumns As Integer = 5

    Public WithEvents ListInterface As ListBox

    Public List As New List(Of String())
    ''' <summary>
    ''' Cleared while this class changes the data or selection itself, so UpdateRow ignores calls
    ''' that arrive meanwhile.
    ''' </summary>
    Private NeedToResond As Boolean = True

#Region "GET/SET PROPERTIES"
    ''' <summary>
    ''' The getter returns a fresh StringWorker.GetNewId(10) for an empty DirName without storing
    ''' it. The setter does store the generated value.
    ''' </summary>
    Public Property DirNamePP()
        Get
            DirNamePP = DirName
            If DirNamePP = "" Then DirNamePP = StringWorker.GetNewId(10)
        End Get
        Set(value)
            DirName = value
            If DirName = "" Then DirName = StringWorker.GetNewId(10)
        End Set
    End Property
#End Region

#Region "LIST/ROWS EDIT"
    ''' <summary>
    ''' Order matters: the new ID comes from the counter file, the current ORD values are written
    ''' back, and the row file is filled. Only after that is the row added to List and the list box,
    ''' so both stay aligned.
    ''' </summary>
    Sub CreateNewRow()
        Try
            NeedToResond = False
            Dim dir As New DirWorker
            dir.CreateDir(DirName)
            dir = Nothing

            Dim Id As String = GetNewId()
            Dim uName As String = GetNewName(Id)
            Dim uFileName As String = GetFileName(Id)
            Dim ds As String = Now.ToString

            RefreshOrders()
            Dim db As New txtDB(DirName + "/" + uFileName)
            With db
                .CreateParameter("ID")
                .UpdateParameter("ID", Id)
                .CreateParameter("NAME")
                .UpdateParameter("NAME", uName)
                .CreateParameter("DESCRIPTION")
                .UpdateParameter("DESCRIPTION", "-")
                .CreateParameter("ORD")
                ' ORD is the current item count, for example 4 rows give ORD "4". The rows
                ' were saved above as 0..3 even after a deletion, so the new row sorts last and
                ' SelectLastRow selects it.
                .UpdateParameter("ORD", ListInterface.Items.Count.ToString)
                .CreateParameter("CREATED_DT")
                .UpdateParameter("CREATED_DT", ds)
                For t = 0 To Columns.Length - 1
                    .CreateParameter(Columns(t))
                Next
            End With
            db = Nothing

            ' VB array bounds are inclusive, so with two columns the indexes run 0 to 7. Fields
            ' use 0 to 6 and the last slot stays Nothing.
            Dim NewRow(CountOfSystemColumns + Columns.Length) As String

            NewRow(0) = Id
            NewRow(1) = uName
            NewRow(2) = "-"
            NewRow(3) = ListInterface.Items.Count.ToString
            NewRow(4) = ds

            List.Add(NewRow)

            ListInterface.Items.Add(uName)
            SelectLastRow()
        Catch ex As Exception
            MsgBox("CreateNewRow Exception")
        End Try

        ' Runs after the Try block, so the flag is restored even when an exception was shown.
        NeedToResond = True
    End Sub

    ''' <summary>
    ''' Discards both in-memory collections and rebuilds them from the files on disk.
    ''' </summary>
    Sub ReloadList(Optional SaveSelectedIdx As Boolean = False)
        ' Captured first because Items.Clear resets the selection.
        Dim lastSelectedIndex = ListInterface.SelectedIndex

        List.Clear()

        ListInterface.Items.Clear()
        Dim dir As New DirWorker
        dir.CreateDir(DirName)

        Dim files() As String = dir.GetFileNames(DirName)

        dir = Nothing
        For Each uFileName In files
            Dim db As New txtDB(DirName + "/" + uFileName)

            Dim reData(CountOfSystemColumns + Columns.Length) As String

            'Get standart data
            With db
                reData(0) = .GetParameter("ID")
                reData(1) = .GetParameter("NAME")
                reData(2) = .GetParameter("DESCRIPTION")
                reData(3) = .GetParameter("ORD")
                reData(4) = .GetParameter("CREATED_DT")
                'Get flexy data
                For t = 0 To Columns.Length - 1
                    reData(t + CountOfSystemColumns) = .GetParameter(Columns(t))
                Next
            End With

            List.Add(reData)

            db = Nothing
        Next


        ' Index 3 is the ORD field. The returned list replaces List, so list box positions follow
        ' the stored order.
        List = ListOfTWorker_Flat.ReSortingList(List, 3)

        For Each row As String() In List
            ListInterface.Items.Add(row(1))
        Next

        ' Restores the selection by position, not by ID, so after a reorder or deletion it can
        ' land on a different row.
        If lastSelectedIndex <> -1 And SaveSelectedIdx Then SelectNeedRow(lastSelectedIndex)
    End Sub

    ''' <summary>
    ''' Deletes the selected row's file and rebuilds everything from disk, instead of removing
    ''' entries from List and Items directly.
    ''' </summary>
    Sub DeleteRow()
        Try
            If ListInterface.SelectedIndex <> -1 Then
                Dim idx As Integer = ListInterface.SelectedIndex
                Dim uId As String = List(idx)(0)

                Dim uFileName As String = GetFileName(uId)

                Dim dir As New DirWorker
                dir.DeleteFile(DirName + "/" + uFileName)
                ReloadList()
                dir = Nothing
            Else
                ' Asks the user to select a row to delete.
                MsgBox("Выберите строку для удаления.")
            End If
        Catch ex As Exception
            MsgBox("DeleteRow Exception")
        End Try
    End Sub

    ''' <summary>
    ''' Writes one value to the selected row's file, creating the parameter first. List is not
    ''' updated, so GetParameter returns the old value until ReloadList runs.
    ''' </summary>
    Sub UpdateRow(ParamName As String, Value As String)
        Try
            If NeedToResond Then
                If ListInterface.SelectedIndex <> -1 And NeedToResond Then
                    Dim idx As Integer = ListInterface.SelectedIndex
                    Dim uId As String = List(idx)(0)

                    Dim uFileName As String = GetFileName(uId)

                    Dim db As New txtDB(DirName + "/" + uFileName)

                    db.CreateParameter(ParamName)
                    db.UpdateParameter(ParamName, Value)

                    ListInterface.SelectedIndex = idx
                Else
                    MsgBox("Выберите строку.")
                End If
            End If
        Catch ex As Exception
            MsgBox("UpdateRow Exception")
        End Try
    End Sub

    ''' <summary>
    ''' Writes each in-memory ORD back to its file. UpdateParameter is called without CreateBefore,
    ''' so files lacking ORD stay unchanged.
    ''' </summary>
    Sub RefreshOrders()
        For t = 0 To List.Count - 1
            Dim uId As String = List(t)(0)
            Dim uOrd As String = List(t)(3)

            Dim uFileName As String = GetFileName(uId)

            Dim db As New txtDB(DirName + "/" + uFileName)
            db.UpdateParameter("ORD", uOrd)

            db = Nothing
        Next
    End Sub
#End Region

#Region "GET VALUES"
    ''' <summary>
    ''' Reads from List for the selected row rather than from disk. With no selection or an unknown
    ''' name, it returns "".
    ''' </summary>
    Function GetParameter(ParamName As String) As String
        NeedToResond = False
        '"NAME", "DESCRIPTION", "ORD", "CREATED_DT", "ID"
        GetParameter = ""

        If ListInterface.SelectedIndex <> -1 Then
            Dim idx As Integer = ListInterface.SelectedIndex
            Select Case ParamName
                Case "ID"
                    GetParameter = List(idx)(0)
                Case "NAME"
                    GetParameter = List(idx)(1)
                Case "DESCRIPTION"
                    GetParameter = List(idx)(2)
                Case "ORD"
                    GetParameter = List(idx)(3)
                Case "CREATED_DT"
                    GetParameter = List(idx)(4)
                Case Else
                    For t = 0 To Columns.Length - 1
                        If Columns(t) = ParamName Then
                            GetParameter = List(idx)(CountOfSystemColumns + t)
                            Exit For
                        End If
                    Next
            End Select
        End If

        NeedToResond = True
    End Function
#End Region

#Region "GET NEW IDS"
    ''' <summary>
    ''' The counter is stored as "Id" in ParameterFileName. An empty value gives 0; otherwise it is
    ''' incremented, so a stored "7" returns and saves "8". A non-numeric value makes CInt throw to
    ''' the caller.
    ''' </summary>
    Function GetNewId() As String
        Dim new_id As Integer
        Dim db As New txtDB(ParameterFileName)
        db.CreateParameter("Id")
        new_id = 0
        If db.GetParameter("Id") <> "" Then new_id = CInt(db.GetParameter("Id")) + 1
        db.UpdateParameter("Id", new_id.ToString)
        db = Nothing
        Return new_id.ToString
    End Function

    Function GetNewName(ByVal id As String) As String
        ' For id "7", GetNewName gives "file_7" and GetFileName gives "file_7.ini".
        Return "file_" & id & ""
    End Function

    Function GetFileName(ByVal id As String) As String
        Return "file_" & id & ".ini"
    End Function
#End Region

#Region "MOVE ROW UP/DOWN"
    ''' <summary>
    ''' MoveRow reorders List, RefreshOrders persists the new ORD values, and ReloadList re-sorts
    ''' from disk. The selection then moves up one to follow the row. The first row is skipped.
    ''' </summary>
    Sub moveUp()
        Dim SelectedRowIndex As Integer = ListInterface.SelectedIndex
        If SelectedRowIndex <> -1 And SelectedRowIndex <> 0 Then
            ListOfTWorker_Flat.MoveRow(ListOfTWorker_Flat.TrendStatus.Up, ListInterface, List)
            RefreshOrders()
            ReloadList()
            SelectNeedRow(SelectedRowIndex - 1)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors moveUp; the last row is skipped.
    ''' </summary>
    Sub moveDown()
        Dim SelectedRowIndex As Integer = ListInterface.SelectedIndex
        If SelectedRowIndex <> -1 And SelectedRowIndex <> ListInterface.Items.Count - 1 Then
            ListOfTWorker_Flat.MoveRow(ListOfTWorker_Flat.TrendStatus.Down, ListInterface, List)
            RefreshOrders()
            ReloadList()
            SelectNeedRow(SelectedRowIndex + 1)
        End If
    End Sub
#End Region

#Region "SELECT ROWS"
    Sub SelectNeedRow(ByVal RowIdx As Integer)
        ' Out-of-range indexes are ignored. A negative index passes the check and clears the
        ' selection.
        If ListInterface.Items.Count > RowIdx Then ListInterface.SelectedIndex = RowIdx
    End Sub

    Sub SelectLastRow()
        If ListInterface.Items.Count > 0 Then ListInterface.SelectedIndex = ListInterface.Items.Count - 1
    End Sub
    Sub SelectFirstRow()
        If ListInterface.Items.Count > 0 Then ListInterface.SelectedIndex = 0
    End Sub
#End Region

End Class
