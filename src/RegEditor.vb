''' <summary>
''' Wraps Windows registry access under two hives: the first three functions work below the current
''' user key, the last three below the local machine key, each returning a stat code or a string
''' instead of throwing. A key has to exist, for instance through a Create function, before the
''' matching Write can set a value in it, since the Write functions only open keys and never make
''' them.
''' </summary>
Public Class RegEditor

    '---------------via CurrentUSER etc

    Public Shared Function CreateKey(ByVal KeyPath) As stat
        Dim res As stat
        res = stat.Error
        Try
            ' An empty path returns Error without touching the registry; CreateSubKey also opens a
            ' key that already exists, so repeating the call still gives Success.
            If (KeyPath <> "") Then
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KeyPath)
                res = stat.Success
            End If
        Catch ex As Exception
            res = stat.Error
        End Try
        Return res
    End Function


    Public Shared Function WriteKey(ByVal KeyPath As String, ByVal KeyName As String, ByVal Value As String) As stat
        Dim res As stat
        res = stat.Error

        Try
            Dim fr As Microsoft.Win32.RegistryKey
            ' OpenSubKey gives Nothing for a missing key, so SetValue then throws and the empty
            ' catch leaves the result at Error.
            fr = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KeyPath, True)
            fr.SetValue(KeyName, Value)
            res = stat.Success
        Catch ex As Exception
        End Try

        Return res 'result

    End Function

    Public Shared Function ReadKey(ByVal KeyPath As String, ByVal KeyName As String) As String
        Dim res As String
        res = ""
        Try
            Dim fr As Microsoft.Win32.RegistryKey
            fr = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KeyPath, True)
            ' Any failure, such as a missing key making fr Nothing, is swallowed and leaves the
            ' empty string as the result.
            res = fr.GetValue(KeyName)

        Catch ex As Exception
        End Try

        Return res 'result

    End Function

    '---------------via LocalMACHINE 


    Public Shared Function CreateKeyLocalMachine(ByVal KeyPath) As stat
        Dim res As stat
        res = stat.Error
        Try
            If (KeyPath <> "") Then
                Microsoft.Win32.Registry.LocalMachine.CreateSubKey(KeyPath).Close()
                res = stat.Success
            End If
        Catch ex As Exception
            res = stat.Error
        End Try
        Return res
    End Function


    Public Shared Function WriteKeyLocalMachine(ByVal KeyPath As String, ByVal KeyName As String, ByVal Value As String) As stat
        Dim res As stat
        res = stat.Error

        Try
            Dim fr As Microsoft.Win32.RegistryKey
            ' Opening this hive for writing needs write rights on it; without them OpenSubKey
            ' throws and Error is returned.
            fr = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KeyPath, True)
            fr.SetValue(KeyName, Value)
            fr.Close()
            res = stat.Success
        Catch ex As Exception
        End Try

        Return res 'result

    End Function

    Public Shared Function ReadKeyLocalMachine(ByVal KeyPath As String, ByVal KeyName As String) As String
        Dim res As String
        res = ""
        Try
            Dim fr As Microsoft.Win32.RegistryKey
            ' The key is opened for reading only, so no write access is needed.
            fr = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KeyPath, False)
            res = CStr(fr.GetValue(KeyName))
            fr.Close()

        Catch ex As Exception
        End Try

        Return res 'result

    End Function

    Public Enum stat
        Success
        [Error]
    End Enum

End Class
