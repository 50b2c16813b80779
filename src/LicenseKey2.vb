''' <summary>
''' Decides whether this machine may run as registered and records that decision in
''' CurMachineStatus; the record is a registry timestamp, an expiry value and a failed-try counter,
''' plus a per-machine file on an FTP server when one can be reached. PrepareThisPC is the entry
''' point. A machine with no timestamp is registered as a trial (32 days), either by uploading its
''' file or by writing an encoded expiry locally. A registered machine is checked either against the
''' expiry in its downloaded file or by CheckKeyTime searching for the local encoded expiry.
''' PrepareUserEnteredKey accepts a key for the full term (181 days), compared against a digit code
''' derived from this machine and the current date string. Both registration paths end by writing
''' decoy registry values and resetting the try counter.
''' </summary>
Public Class LicenseKey2
    Private ApplicationPrefix As String = "Software\Microsoft\System Application\"

    Private KeyPath As String = ApplicationPrefix & "System"


    Private KeyNameTimeExp As String = _
    "LFCH7JAIZO592Q7UJMMQFQEGWNZUX42YO4WRH98WR5RHTGKD5C7R0M25B5UUUQU4WHV74PNKNZ8K86WQCVYU7L8BB0QLPOCBKWVMUMJQZWDANS6EJDR81A7LJT6D8C58W69MKK6ZMH5KH7YT4LBL7E"


    Private KeyNameTimeStamp As String = _
    "SM6AXYR308PNCHOXVPCCGF393X4OUMVH2JL51MFTM4IM59FN5XAY017NS6G93DJNMIU26S5IKT0M6RD4SRT6M7QAL8M5GF0JU4AXOMRM11OHBVQB2LRLTMBP2UR7FABF2R1BRQPGAGFUSI80SLC4XO"


    Private KeyNameRegTryCounter As String = _
    "16K1U40GREE58LOCXXSBNQ61V3T14JWR8RF9ZUMD7RDHJTQJ1DZ6LL4KATF1K9LHSX7RGPNDKOE5MZRCNK90UZFWW49FPV27F5ZWW9CM0WW6H97LCCOAAVX2RK4LQHXZWGZR94QNHXA7CJPX6YDMH2"

    ''' <summary>
    ''' Computed once when the instance is built, from the environment values in GetPCIdCode with no
    ''' time string and at most 50 characters. It names both the local txtDB file and the remote FTP
    ''' file, so an upload and a later download of the same machine meet at the same name.
    ''' </summary>
    Private PCid As String = GetPCIdCode("", 50)

    Private RegTryCounter As Integer = 0
    ''' <summary>
    ''' Counters are compared with &lt;=, so attempts are allowed while the stored count is 0
    ''' through 10 and refused from 11 on.
    ''' </summary>
    Private MaxRegTryCounter As Integer = 10

    'counter *10 tmp
    Private TrialVersionLicenseKeyCounter As Integer = 32

    'counter *10 tmp
    Private FullVersionLicenseKeyCounter As Integer = 181
    'max 20 digit
    Private MaxLenOfCryptedRegistryKey As Integer = 20

    Private NoiseString1 As String = "asdf"
    Private NoiseString2 As String = "qwer"

    Private AvailCharsString As String = "1234567890qazwsxedcrfvtgb"

    Private FTPaddress As String = "ftp://licensing.example"
    Private FTPlogin As String = "<FTP_LOGIN>"
    Private FTPpass As String = "<FTP_PASSWORD>"
    ''' <summary>
    ''' Local folder prefix for every txtDB file built here and for every download target.
    ''' </summary>
    Private SystemPath As String = "System"
    ''' <summary>
    ''' Written only at the end of PrepareThisPC and by PrepareUserEnteredKey. It keeps NA until one
    ''' of them runs.
    ''' </summary>
    Public CurMachineStatus As MachineStatus = MachineStatus.NA


    Public Enum MachineStatus
        RegisteredOK
        Unregistered
        Expired
        NA
        Corrupted
        Failed
        EndRegTryLimit
    End Enum

    Public Enum stat
        [Error]
        Success
    End Enum

    ''' <summary>
    ''' The result depends only on user name, machine name, OS version, processor count, runtime
    ''' version and TimeString. Repeated calls with the same TimeString on the same machine and
    ''' account therefore give the same code, which both CheckKeyTime and the user-key check rely
    ''' on.
    ''' </summary>
    Public Function GetPCIdCode(Optional ByVal TimeString As String = "", Optional ByVal xLenght As Integer = 8, Optional ByVal OnlyNums As Boolean = False) As String
        Dim DayMonth = (Now.Day).ToString & (Now.Month).ToString

        Dim res As String
        Dim PCname As String = System.Environment.MachineName.ToString
        Dim Step4 As String = System.Environment.OSVersion.ToString
        Dim ProcessorCount As String = System.Environment.ProcessorCount.ToString
        Dim CurDomain As String

        Dim Fwver As String = System.Environment.Version.ToString

        CurDomain = System.Environment.UserName.ToString
        ' The user name is placed between each field, so changing the account changes the whole
        ' code, not just one segment.
        res = CurDomain & PCname & CurDomain & Step4 & CurDomain & ProcessorCount & CurDomain & Fwver & CurDomain

        If Not (TimeString = "") Then
            res = res & TimeString
        End If

        ' Five doublings leave 32 copies of the string, which keeps it long enough for the
        ' filtering below to still exceed the requested length.
        res = res & res
        res = res & res
        res = res & res
        res = res & res
        res = res & res

        res = StringWorker.Reverse(res)

        res = StringWorker.AddOffset(res, 1)

        ' The character filter runs before the second offset and again after the noise steps, so
        ' only the uppercase letters and digits listed survive.
        res = StringWorker.SaveOnlyAvailableChars(res.ToUpper(), "0123456789abcdefghijklmnoqrstuvwxyz".ToUpper)
      
        res = StringWorker.AddOffset(res, 2)
        res = StringWorker.Randomize1(res, res)

        res = StringWorker.Randomize1(res, NoiseString1)
        res = StringWorker.Randomize1(res, NoiseString2)
        res = StringWorker.Randomize1(res, res)
        res = StringWorker.SaveOnlyAvailableChars(res.ToUpper(), "0123456789abcdefghijklmnoqrstuvwxyz".ToUpper)
      

        ' With OnlyNums the letters are removed last, so an 8-character request can return fewer
        ' than 8 digits.
        If OnlyNums Then
            res = StringWorker.SaveOnlyAvailableChars(res.ToUpper(), "0123456789".ToUpper)
        End If

        ' The result is cut to xLenght only when it is longer, so shorter results are returned as
        ' they are.
        If Len(res) > xLenght Then
            res = res.Substring(0, xLenght)
        End If

        Return res
    End Function

    ''' <summary>
    ''' Turns a code into at most 10 digits. PrepareUserEnteredKey compares the user's entry with
    ''' this function applied to GetSharedKeyForUser.
    ''' </summary>
    Public Function GetSharedCode(ByVal txt As String) As String
        txt = StringWorker.Randomize1(txt, "fdsa")
        txt = StringWorker.Reverse(txt)
        txt = StringWorker.AddNoise(txt, "jhgfdsa".ToUpper)
        txt = StringWorker.AddOffset(txt, 1)
        txt = StringWorker.GetNumFromString(txt, True)
        txt = StringWorker.Randomize1(txt, txt)

        txt = StringWorker.SaveOnlyAvailableChars(txt, "0123456789")

        If Len(txt) > 10 Then
            txt = txt.Substring(0, 10)
        End If

        Return txt
    End Function

    ' 1 step
    Public Function PrepareThisPC() As MachineStatus
        ' Stays NA when FTP reports the machine registered but its file gives no expiry value.
        PrepareThisPC = MachineStatus.NA

        If isRegistrationWasBeen() Then
            If isFtpAvailable() Then
                If (isTimeStampSuccessfull()) Then
                    'если пон че лимит не пришло (до фтп конекшена, реально ошибка)
                    Dim TimeLimit As String
                    TimeLimit = GetParameterFromFtp(KeyNameTimeExp)
                    If TimeLimit <> "" Then
                        ' The expiry is whole days from now. An expiry of tomorrow gives 1 and
                        ' means RegisteredOK, while today gives 0 and means Expired.
                        If (DateDiff(DateInterval.Day, Now, CDate(TimeLimit))) <= 0 Then
                            PrepareThisPC = MachineStatus.Expired
                        Else
                            PrepareThisPC = MachineStatus.RegisteredOK
                        End If
                    Else

                    End If

                Else
                    ' A timestamp later than the current clock, or one that does not read as a
                    ' date, is treated as tampering.
                    PrepareThisPC = MachineStatus.Corrupted 'order to proceed to 1 stage1
                End If
            Else
                If (isTimeStampSuccessfull()) Then
                    ' Without FTP, the expiry comes only from the encoded registry value.
                    PrepareThisPC = CheckKeyTime() 'order to proceed to 1 stage2
                Else
                    PrepareThisPC = MachineStatus.Corrupted 'order to proceed to 1 stage1
                End If
            End If
        Else
            If isFtpAvailable() Then
                If GetRegTryCounter() <= MaxRegTryCounter Then
                    ' Registration through FTP resets the counter to 1, and the increment that
                    ' follows leaves it at 2. The local branch performs no increment.
                    If RegisterPCtoFTP_ManualMode(TrialVersionLicenseKeyCounter) = stat.Success Then
                        UpdateRegTryCounterToRegister()
                        PrepareThisPC = MachineStatus.RegisteredOK
                    Else
                        PrepareThisPC = MachineStatus.Failed
                    End If
                Else
                    PrepareThisPC = MachineStatus.EndRegTryLimit
                End If
            Else
                If GetRegTryCounter() <= MaxRegTryCounter Then
                    If (RegisterPCtoLocal_ManualMode(TrialVersionLicenseKeyCounter) = stat.Success) Then
                        PrepareThisPC = MachineStatus.RegisteredOK
                    Else
                        PrepareThisPC = MachineStatus.Failed
                    End If
                Else
                    PrepareThisPC = MachineStatus.EndRegTryLimit
                End If
            End If

        End If

        CurMachineStatus = PrepareThisPC

    End Function


#Region "Stage 1 is about FTP"
    ''' <summary>
    ''' Proves both upload and download work by round-tripping a random id. If anything throws, the
    ''' result is False.
    ''' </summary>
    Public Function isFtpAvailable() As Boolean
        isFtpAvailable = False
        'будем писать в ФТП хеш систем с записью где он будет храниться сегодняшнее
        'проследив наличие файла по его удалению мы получим отклик о наличии ФТП + о тесте записи
        'соответственно тест пройден
        'удаляем временный файл
        Try
            Dim tmpIDstring As String = StringWorker.GetNewId(10)
            Dim tmpDB As txtDB = New txtDB(SystemPath & "/" & tmpIDstring)
            tmpDB.UpdateParameter("tmpID", tmpIDstring)

            Dim CurMachineName As String = System.Environment.MachineName.ToString
            Dim CurOSVersion As String = System.Environment.OSVersion.ToString
            Dim CurProcessorCount As String = System.Environment.ProcessorCount.ToString

            Dim CurVersion As String = System.Environment.Version.ToString
            Dim CurName As String = System.Environment.UserName.ToString

            tmpDB.UpdateParameter("MachineName", CurMachineName)
            tmpDB.UpdateParameter("OSVersion", CurOSVersion)
            tmpDB.UpdateParameter("ProcessorCount", CurProcessorCount)
            tmpDB.UpdateParameter("Version", CurVersion)
            tmpDB.UpdateParameter("UserName", CurName)
            tmpDB = Nothing

            Dim HostWebSystemPath As String = FTPaddress & "/" & tmpIDstring

            Try
                ' Upload errors are swallowed here. A failed upload then shows up as a failed
                ' download or a mismatched id below.
                My.Computer.Network.UploadFile(SystemPath & "/" & tmpIDstring, HostWebSystemPath, FTPlogin, FTPpass)
            Catch ex As Exception
            End Try


            tmpDB = New txtDB(SystemPath & "/" & tmpIDstring)
            ' The local copy's id is blanked before it is deleted. A matching id read back later
            ' can therefore only come from the server's copy.
            tmpDB.UpdateParameter("tmpID", "")
            tmpDB = Nothing

            Dim FileWorkerLocal = New DirWorker
            If FileWorkerLocal.DeleteFile(SystemPath & "/" & tmpIDstring) = DirWorker.Stat.SUCCESS Then

                ' Download only runs once the local file is gone, because this overload of
                ' DownloadFile throws when the target already exists.
                My.Computer.Network.DownloadFile(HostWebSystemPath, SystemPath & "/" & tmpIDstring, FTPlogin, FTPpass)
                tmpDB = New txtDB(SystemPath & "/" & tmpIDstring)
                Dim res As String = tmpDB.GetParameter("tmpID")
                If res = tmpIDstring Then
                    isFtpAvailable = True
                End If
                tmpDB = Nothing

                'если файл не удаляется то это остаток от копирования
                Dim FileWorker = New DirWorker
                ' A second delete removes the downloaded copy, so no probe file remains locally.
                FileWorker.DeleteFile(SystemPath & "/" & tmpIDstring)
            End If

        Catch ex As Exception

        End Try
    End Function

    Private Function isRegistrationWasBeen() As Boolean
        isRegistrationWasBeen = False
        Try
            ' Any non-empty timestamp counts as registered, whatever its content.
            If "" <> RegEditor.ReadKey(KeyPath, KeyNameTimeStamp) Then
                isRegistrationWasBeen = True
            End If
        Catch ex As Exception

        End Try
    End Function

    Private Function isTimeStampSuccessfull() As Boolean
        isTimeStampSuccessfull = False
        Try
            ' The registry string is converted to Date implicitly. A value that is not a date
            ' throws and is caught, giving False.
            Dim TimeStamp As Date = RegEditor.ReadKey(KeyPath, KeyNameTimeStamp)
            ' Equal or earlier than now passes. A timestamp in the future fails, for example after
            ' the clock has been set back.
            If Not (TimeStamp > Now) Then
                isTimeStampSuccessfull = True
            End If
        Catch ex As Exception

        End Try
    End Function

    Private Function GetParameterFromFtp(ByVal ParamName As String) As String
        GetParameterFromFtp = ""
        DownloadFileFromFtp()
        ' The file is read under the PCid name used by CreatePCidFile. The local copy is deleted
        ' right after the read.
        Dim tmpDB As txtDB = New txtDB(SystemPath & "/" & PCid)
        GetParameterFromFtp = tmpDB.GetParameter(ParamName)
        Dim FileWorker = New DirWorker
        FileWorker.DeleteFile(SystemPath & "/" & PCid)
        FileWorker = Nothing
        tmpDB = Nothing
       
    End Function

    ''' <summary>
    ''' Returns a stat, but GetParameterFromFtp ignores it and reads whatever file is present.
    ''' </summary>
    Private Function DownloadFileFromFtp()
        DownloadFileFromFtp = stat.Error
        Try
            Dim HostWebSystemPath As String = FTPaddress & "/" & PCid

            Dim FileWorker = New DirWorker
            'накась, выкуси, вдруг файл остался
            FileWorker.DeleteFile(SystemPath & "/" & PCid)

            My.Computer.Network.DownloadFile(HostWebSystemPath, SystemPath & "/" & PCid, FTPlogin, FTPpass)
            DownloadFileFromFtp = stat.Success
            FileWorker = Nothing
        Catch ex As Exception

        End Try
    End Function


#End Region

#Region "Stage 2 is about expiration keys"
    ''' <summary>
    ''' The stored value is a one-way code of a date, so the date is recovered by encoding candidate
    ''' dates and comparing each with the stored value.
    ''' </summary>
    Private Function CheckKeyTime() As MachineStatus
        CheckKeyTime = MachineStatus.NA
        Try
            Dim MyTime As DateTime = Now
            Dim MaxStep As Integer = 360
            Dim TmpKey As String = _
            RegEditor.ReadKey(KeyPath, KeyNameTimeExp)


            If TmpKey <> Nothing Then
                Dim ReadedStringFromRegistry As String
                Dim CheckDate As Date
                Dim ResultDate As Date

                Dim step_num As Integer = 0
                For day As Integer = 0 To MaxStep
                    ' Today is passed through GetDTString and back, the same string-to-date round
                    ' trip RegisterExpirationDate uses. Candidate strings then have the same form
                    ' as the one that was encoded.
                    CheckDate = Microsoft.VisualBasic.DateAdd(Microsoft.VisualBasic.DateInterval.Day, day, CDate(StringWorker.GetDTString(Now)))

                    ReadedStringFromRegistry = StringWorker.GetDTString(CheckDate)

                    Dim CheckString As String = GetPCIdCode(ReadedStringFromRegistry, MaxLenOfCryptedRegistryKey)

                    ' For example, a 32-day trial written today matches when day is 32. An expiry
                    ' already past, or more than 360 days ahead, never matches.
                    If TmpKey = CheckString Then
                        ResultDate = Microsoft.VisualBasic.DateAdd(Microsoft.VisualBasic.DateInterval.Day, day, Now)

                        Exit For
                    End If
                Next

                ' A match always lies on or after today, so any match returns RegisteredOK. No
                ' match leaves ResultDate at its default value and returns Expired.
                If ResultDate <> Nothing Then
                    If DateDiff(DateInterval.Day, Now, ResultDate) >= 0 Then
                        Return MachineStatus.RegisteredOK
                    Else
                        Return MachineStatus.Expired
                    End If
                Else
                    Return MachineStatus.Expired
                End If
            End If
        Catch ex As Exception
            Return MachineStatus.NA
        End Try
    End Function
#End Region


#Region "only to Local Machine"
    ''' <summary>
    ''' Uses And, not AndAlso, so WriteKey is attempted even when CreateKey fails. Only both
    ''' succeeding counts as success.
    ''' </summary>
    Private Function RegisterFakeKeysToRegister(ByVal keyname As String, ByVal kayval As String) As stat
        RegisterFakeKeysToRegister = stat.Error
        Try
            If RegEditor.CreateKey(KeyPath) = RegEditor.stat.Success And _
               RegEditor.WriteKey(KeyPath, keyname, kayval) = RegEditor.stat.Success Then
                RegisterFakeKeysToRegister = stat.Success
                System.Threading.Thread.Sleep(1)
            End If
        Catch ex As Exception

        End Try

    End Function

    Private Function RegisterTimeStampToRegister() As stat
        Dim CdT As String
        RegisterTimeStampToRegister = stat.Error
        ' This string is what isRegistrationWasBeen and isTimeStampSuccessfull read back.
        CdT = StringWorker.GetDTString(Now)
        Try
            If RegEditor.CreateKey(KeyPath) = RegEditor.stat.Success And _
               RegEditor.WriteKey(KeyPath, KeyNameTimeStamp, CdT) = RegEditor.stat.Success Then
                Return stat.Success
            End If
        Catch ex As Exception

        End Try
    End Function

    Private Function RegisterExpirationDate(ByVal CoutOfDay As Integer) As stat
        RegisterExpirationDate = stat.Error
        ' The date string is converted back to Date here and formatted again below. This matches
        ' the round trip CheckKeyTime performs on its candidates.
        Dim DT As Date = StringWorker.GetDTString(Microsoft.VisualBasic.DateAdd(Microsoft.VisualBasic.DateInterval.Day, CoutOfDay, Now))
        Try
            ' And evaluates both writes, so a failure in one does not stop the other. Success
            ' needs both.
            If (RegisterExpDateToFile(DT) = stat.Success And _
                RegisterExpDateToRegister(DT) = stat.Success) Then
                Return stat.Success
            End If
        Catch ex As Exception

        End Try

    End Function

#Region "LowLevel Exp Date Methods"
    Private Function RegisterExpDateToFile(ByVal DT As Date) As stat
        RegisterExpDateToFile = stat.Error
        Dim CdT As String = StringWorker.GetDTString(DT)
        Try
            ' The file name combines SystemPath with the registry key path, backslashes included.
            Dim tmpDB As txtDB = New txtDB(SystemPath & "/" & KeyPath)
            tmpDB.CreateParameter(KeyNameTimeExp)
            ' Stores the same 20-character encoded expiry that is written to the registry, not the
            ' readable date.
            If tmpDB.UpdateParameter(KeyNameTimeExp, GetPCIdCode(CdT, MaxLenOfCryptedRegistryKey), False) <> txtDB.Stat.Error Then
                Return stat.Success
            End If
        Catch ex As Exception

        End Try

    End Function

    Private Function RegisterExpDateToRegister(ByVal DT As Date) As stat
        RegisterExpDateToRegister = stat.Error
        Dim CdT As String = StringWorker.GetDTString(DT)
        Try
            If RegEditor.CreateKey(KeyPath) = RegEditor.stat.Success And _
               RegEditor.WriteKey(KeyPath, KeyNameTimeExp, GetPCIdCode(CdT, MaxLenOfCryptedRegistryKey)) = RegEditor.stat.Success Then

                Return stat.Success
            End If
        Catch ex As Exception

        End Try
    End Function

#End Region

#Region "Registry try label"
    ''' <summary>
    ''' Missing gives 0. A non-numeric value makes CInt throw, which is caught and also gives 0.
    ''' </summary>
    Private Function GetRegTryCounter() As Integer
        GetRegTryCounter = 0
        Try
            Dim RegTryCount As String = ""
            RegTryCount = RegEditor.ReadKey(KeyPath, KeyNameRegTryCounter)

            If RegTryCount = "" Then
                GetRegTryCounter = 0
            Else
                GetRegTryCounter = GetRegTryCounter + CInt(RegTryCount)
            End If
        Catch ex As Exception

        End Try

    End Function

    Private Function UpdateRegTryCounterToRegister() As stat
        UpdateRegTryCounterToRegister = stat.Error
        Dim CurTryCounter As Integer = GetRegTryCounter()
        Try
            If RegEditor.CreateKey(KeyPath) = RegEditor.stat.Success Then
                ' Read-then-write. Two overlapping callers can both write the same next value.
                If RegEditor.WriteKey(KeyPath, KeyNameRegTryCounter, CurTryCounter + 1) = RegEditor.stat.Success Then
                    Return stat.Success
                End If
            End If
        Catch ex As Exception

        End Try
    End Function

    Private Function CleanRegTryCounterToRegister() As stat
        'обнуляем счетчик
        'по другому не сделаешь
        'поэтому помни, если старт и стоп раза в пять секунд
        'то счетчик уйдет в бесконечность
        'полчаса стоппим, а потом стартуем
        CleanRegTryCounterToRegister = stat.Error
        Dim CurTryCounter As Integer = 0
        Try
            If RegEditor.CreateKey(KeyPath) = RegEditor.stat.Success Then
                ' Writes 1, not 0, so a cleared counter already counts as one try.
                If RegEditor.WriteKey(KeyPath, KeyNameRegTryCounter, CurTryCounter + 1) = RegEditor.stat.Success Then
                    Return stat.Success
                End If
            End If
        Catch ex As Exception

        End Try
    End Function
#End Region

    Private Function GetFakeBigId() As String
        Return StringWorker.GetNewIdAdvansed(MaxLenOfCryptedRegistryKey, StringWorker.IdLangMode.ENUOnly, StringWorker.IdCaseMode.UpperOnly, StringWorker.IdCharMode.CharsAndNums)
    End Function


    ''' <summary>
    ''' Five random 20-character uppercase names with random values are written into the same key as
    ''' the real entries.
    ''' </summary>
    Private Sub CreateFakes()
        RegisterFakeKeysToRegister(GetFakeBigId, GetFakeBigId)
        RegisterFakeKeysToRegister(GetFakeBigId, GetFakeBigId)
        RegisterFakeKeysToRegister(GetFakeBigId, GetFakeBigId)
        RegisterFakeKeysToRegister(GetFakeBigId, GetFakeBigId)
        RegisterFakeKeysToRegister(GetFakeBigId, GetFakeBigId)
    End Sub


    ' 2 step
    Public Function RegisterPCtoLocal_ManualMode(ByVal DayLimitCounter As Integer) As stat
        RegisterPCtoLocal_ManualMode = stat.Error

        Try
            ' AndAlso means the expiry is written only after the timestamp succeeds. A failed
            ' expiry write still leaves the timestamp in place.
            If RegisterTimeStampToRegister() = stat.Success AndAlso _
                    RegisterExpirationDate(DayLimitCounter) = stat.Success Then
                'брутфорс не прокнет
                'не сенкс
                CreateFakes()
                ' The results of the decoy writes and the counter reset are ignored. Success
                ' depends only on the two writes above.
                CleanRegTryCounterToRegister()
                Return stat.Success
                'ага, при каждом успешном включении делаем таймстамп, и ставим ограничение по времени регистрации
            End If
        Catch ex As Exception

        End Try

    End Function

#End Region

#Region "Stage 3, for FTP only PS we can reg delayed(!1 Registration) machine"
    ' 2 step
    Public Function RegisterPCtoFTP_ManualMode(ByVal DayLimitCounter As Integer) As stat
        RegisterPCtoFTP_ManualMode = stat.Error

        Try
            ' The FTP path keeps the expiry as a readable date string in the uploaded file, not as
            ' an encoded registry value. That is why PrepareThisPC can apply CDate to it directly.
            If CreatePCidFile(DayLimitCounter) = stat.Success Then

                If RegisterTimeStampToRegister() = stat.Success Then

                    Dim HostWebSystemPath As String = FTPaddress & "/" & PCid
                    ' An exception here is caught and returns Error, but the registry timestamp is
                    ' already written. Later checks then take the registered branch.
                    My.Computer.Network.UploadFile(SystemPath & "/" & PCid, HostWebSystemPath, FTPlogin, FTPpass)

                    CreateFakes()
                    CleanRegTryCounterToRegister()

                    Return stat.Success

                    'ага, при каждом успешном включении делаем таймстамп, и ставим ограничение по времени регистрации
                End If
            End If
        Catch ex As Exception

        End Try

    End Function

    Public Function GetSharedKeyForUser() As String
        ' The key is built from the current GetDTString output, so it holds only while that string
        ' is unchanged.
        Dim tmp As String = StringWorker.GetDTString(Now)
        Dim res As String = GetPCIdCode(tmp, 8, True)
        Return res
    End Function

    Public Function PrepareUserEnteredKey(ByVal userKey As String) As stat
        PrepareUserEnteredKey = stat.Error
        Try
            ' The counter is raised before the key is compared, so correct and wrong entries both
            ' use up tries. For example, after 11 entries with no success the stored count is 11
            ' and further entries are refused.
            If GetRegTryCounter() <= MaxRegTryCounter Then
                'register good in that way we always can reg by new date+1 and eventless
                'but its again 1(!1 Registration) per 1 day i even can put noy bug
                'begginer can try to hack it

                UpdateRegTryCounterToRegister()


                ' A wrong key returns Error and leaves CurMachineStatus unchanged.
                If userKey = GetSharedCode(GetSharedKeyForUser) Then
                    If isFtpAvailable() Then
                        If RegisterPCtoFTP_ManualMode(FullVersionLicenseKeyCounter) = stat.Success Then
                            PrepareUserEnteredKey = stat.Success
                            CurMachineStatus = MachineStatus.RegisteredOK
                            ' Resets the counter to 1 after success, which the registration
                            ' methods have already done.
                            CleanRegTryCounterToRegister()

                        Else
                            PrepareUserEnteredKey = stat.Error
                            CurMachineStatus = MachineStatus.Failed
                        End If
                    Else
                        If RegisterPCtoLocal_ManualMode(FullVersionLicenseKeyCounter) = stat.Success Then
                            PrepareUserEnteredKey = stat.Success
                            CurMachineStatus = MachineStatus.RegisteredOK
                            CleanRegTryCounterToRegister()
                        Else
                            PrepareUserEnteredKey = stat.Error
                            CurMachineStatus = MachineStatus.Failed
                        End If
                    End If
                End If
            End If

        Catch ex As Exception

        End Try

    End Function

#Region "low level pc id process"
    ''' <summary>
    ''' Writes the machine's file under PCid, containing its own id, the expiry date DayLimitCounter
    ''' days ahead and the environment values. The caller uploads this file afterwards.
    ''' </summary>
    Private Function CreatePCidFile(ByVal DayLimitCounter As Integer) As stat
        CreatePCidFile = stat.Error
        Try
            Dim CdT As String = StringWorker.GetDTString(Microsoft.VisualBasic.DateAdd(Microsoft.VisualBasic.DateInterval.Day, DayLimitCounter, Now))
            Dim tmpDB As txtDB = New txtDB(SystemPath & "/" & PCid)

            If tmpDB.UpdateParameter(PCid, PCid) = txtDB.Stat.SUCCESS Then

                If tmpDB.UpdateParameter(KeyNameTimeExp, CdT) = txtDB.Stat.SUCCESS Then
                    'то время на которое мы регестрируемся
                    'по 1 файлу на машину
                    Dim CurMachineName As String = System.Environment.MachineName.ToString
                    Dim CurOSVersion As String = System.Environment.OSVersion.ToString
                    Dim CurProcessorCount As String = System.Environment.ProcessorCount.ToString

                    Dim CurVersion As String = System.Environment.Version.ToString
                    Dim CurName As String = System.Environment.UserName.ToString

                    tmpDB.UpdateParameter("MachineName", CurMachineName)
                    tmpDB.UpdateParameter("OSVersion", CurOSVersion)
                    tmpDB.UpdateParameter("ProcessorCount", CurProcessorCount)
                    tmpDB.UpdateParameter("Version", CurVersion)
                    tmpDB.UpdateParameter("UserName", CurName)
                    ' The environment writes are not checked, so success depends only on the id
                    ' and expiry writes.
                    Return stat.Success
                End If
            End If
        Catch ex As Exception

        End Try

    End Function

#End Region

#End Region


End Class
