''' <summary>
''' File-system helpers for one folder path at a time: listing file names relative to a folder,
''' creating and emptying folders, moving and deleting files, and creating date-named folders. Each
''' method works only from its arguments and keeps no state between calls. Exceptions are swallowed,
''' so a Stat of ERROR covers both a failure and a case with nothing to do.
''' </summary>
Class DirWorker
    Function GetFileNames(ByVal DirName As String) As String()
        Dim FL = New List(Of String)
        ' A missing folder is created first, so a new folder gives an empty array. If creation
        ' fails, GetFiles throws to the caller.
        Dim DI = New System.IO.DirectoryInfo(DirName)
        If (Not DI.Exists) Then
            CreateDir(DirName)
        End If
        Dim FIA = GetFileList(DI)
        For Each FI As System.IO.FileInfo In FIA
            Dim FileName As String = FI.FullName
            ' Strips the folder path and its separator, e.g. "C:\data" (7 characters) turns
            ' "C:\data\a.txt" into "a.txt". A trailing separator of the folder is not counted twice.
            Dim L As Integer = DI.FullName.TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar).Length + 1
            Dim FN As String = FileName.Substring(L)
            FL.Add(FN)
        Next
        Return FL.ToArray()
    End Function

    Private Function GetFileList(ByVal dirInf As System.IO.DirectoryInfo) As System.IO.FileInfo()
        ' GetFiles lists only the files directly inside the folder, not those in subfolders.
        Return dirInf.GetFiles()
    End Function

    Enum Stat
        [ERROR]
        SUCCESS
    End Enum

    Function CreateDir(ByVal DirName As String) As Stat
        ' The result starts as ERROR, so a folder that already exists also returns ERROR.
        CreateDir = Stat.ERROR

        Try
            Dim DI = New System.IO.DirectoryInfo(DirName)
            If Not DI.Exists Then
                System.IO.Directory.CreateDirectory(DirName)
                CreateDir = Stat.SUCCESS
            End If
            DI = Nothing
        Catch ex As Exception
            ' nop
        End Try
    End Function

    Function TruncateDir(ByVal DirName As String) As Stat
        TruncateDir = Stat.ERROR

        Try
            Dim DI = New System.IO.DirectoryInfo(DirName)
            If DI.Exists Then
                ' The folder and all its contents are deleted, then the empty folder is recreated.
                ' A missing folder returns ERROR and is not created.
                System.IO.Directory.Delete(DirName, True)
                If CreateDir(DirName) = Stat.SUCCESS Then TruncateDir = Stat.SUCCESS
            End If
            DI = Nothing
        Catch ex As Exception
            ' nop
        End Try
    End Function

    Function RenameFile(ByVal OldName As String, ByVal NewName As String) As Stat
        RenameFile = Stat.ERROR

        Try
            Dim FI = New System.IO.FileInfo(OldName)
            If FI.Exists Then
                ' CopyTo does not overwrite, so an existing NewName throws. The exception is
                ' caught, ERROR is returned and OldName is left in place.
                FI.CopyTo(NewName)
                FI.Delete()
                RenameFile = Stat.SUCCESS
            End If
            FI = Nothing
        Catch ex As Exception
            'nop
        End Try
    End Function

    Function DeleteFile(ByVal FileName As String) As Stat
        DeleteFile = Stat.ERROR

        Try
            Dim FI = New System.IO.FileInfo(FileName)
            If FI.Exists Then
                FI.Delete()
                DeleteFile = Stat.SUCCESS
            End If
            FI = Nothing
        Catch ex As Exception
            'nop
        End Try
    End Function

    Function CreateDir_DT(Optional ByVal PrefixDirName As String = "") As String
        CreateDir_DT = ""

        Try
            ' The parts are appended without zero padding. For example, month 3 and day 5 add "35"
            ' after the year.
            Dim DirName As String = Now.Year.ToString() & Now.Month.ToString() & Now.Day.ToString

            ' The prefix is joined directly, so it must end with its own separator. The returned
            ' name leaves the prefix out.
            Dim DI = New System.IO.DirectoryInfo(PrefixDirName + DirName)
            If Not DI.Exists Then
                DI.Create()
            End If
            DI = Nothing

            CreateDir_DT = DirName
        Catch ex As Exception
            ' nop
        End Try
    End Function

    Function CreateDir_DTHH(Optional ByVal PrefixDirName As String = "") As String
        CreateDir_DTHH = ""

        Try
            ' Same as CreateDir_DT, with the hour (0–23, unpadded) added.
            Dim DirName As String = Now.Year.ToString() & Now.Month.ToString() & Now.Day.ToString() & Now.Hour.ToString()

            Dim DI = New System.IO.DirectoryInfo(PrefixDirName + DirName)
            If Not DI.Exists Then
                DI.Create()
            End If
            DI = Nothing

            CreateDir_DTHH = DirName
        Catch ex As Exception
            ' nop
        End Try
    End Function

End Class
