''' <summary>
''' Shared string helpers for reversing, shifting character codes, turning characters into decimal
''' codes, interleaving noise, filtering, digit-driven reordering, zero padding, date stamps, random
''' identifiers and cutting text between markers. Several build on each other: AddOffset goes
''' through GetOffsetChar, GetNumFromString through GetCharNum and Reverse, Randomize1 through
''' GetNumFromString, and the date functions through StaticLenChar. The three enums select the
''' alphabet for GetNewIdAdvansed. No state lasts between calls except the shared Random used by
''' GetNewId.
''' </summary>
Public Class StringWorker


    Public Enum IdLangMode As Integer
        ENUOnly = 0
        RUSOnly = 1
        ENUandRUS = 2
    End Enum
    Public Enum IdCaseMode As Integer
        UpperOnly = 0
        LowerOnly = 1
        UpperandLower = 2
    End Enum
    Public Enum IdCharMode As Integer
        NumsOnly = 0
        CharsOnly = 1
        CharsAndNums = 2
    End Enum

    Public Shared Function Reverse(ByVal txt As String) As String
        Dim Lenght, i As Integer
        Lenght = Len(txt)

        ' Reversed characters are appended behind the original, which is then cut off: "abc" grows
        ' to "abccba" and Substring(3) leaves "cba".
        For i = 0 To Lenght - 1
            txt = txt & txt.Substring(Lenght - i - 1, 1)
        Next
        txt = txt.Substring(Lenght)

        Return txt
    End Function

    Public Shared Function AddOffset(ByVal txt As String, Optional ByVal Offset As Integer = 1) As String
        Dim uChar, before, after As String, i As Integer
        For i = 0 To Len(txt) - 1
            before = txt.Substring(0, i)
            uChar = txt.Substring(i, 1)
            uChar = GetOffsetChar(uChar, Offset)
            after = txt.Substring(i + 1)
            ' Each replacement is one character, so the length stays the same and the indexes of
            ' later characters stay valid.
            txt = before & uChar & after
        Next
        Return txt
    End Function
    Private Shared Function GetOffsetChar(ByVal uChar As String, Optional ByVal Offset As Integer = 1) As String
        Dim char_ As Char, i As Integer
        ' Only characters matching Chr of 0 to 255 are found, and a match is shifted by Offset, so
        ' "a" (97) with the default offset becomes "b"; other characters come back unchanged.
        For i = 0 To 255 '(char)
            char_ = CChar(uChar.Substring(0, 1))
            If char_ = Chr(i) Then
                Return Chr(i + Offset).ToString
            End If
        Next
        Return uChar.ToString
    End Function
    Public Shared Function GetNumFromString(ByVal txt As String, Optional ByVal OneChar As Boolean = True) As String
        Dim uChar, before, after As String
        uChar = ""
        Dim i As Integer
        For i = 0 To Len(txt) - 1
            If OneChar Then
                ' GetCharNum gives the decimal code, and reversing it and taking the first
                ' character keeps its last digit: "A" is 65 and "B" is 66, so "AB" gives "56" here
                ' and "6566" without OneChar.
                uChar = uChar & Reverse(GetCharNum(txt.Substring(i, 1))).Substring(0, 1)
            Else
                uChar = uChar & GetCharNum(txt.Substring(i, 1))
            End If
        Next
        Return uChar
    End Function

    Private Shared Function GetCharNum(ByVal uChar As String) As String
        Dim char_ As Char, res As String = ""
        Dim i As Integer
        For i = 0 To 255
            char_ = CChar(uChar.Substring(0, 1))
            If char_ = Chr(i) Then
                Return i.ToString
            End If
        Next
        Return res
    End Function

    Public Shared Function AddNoise(ByVal txt As String, ByVal noise As String) As String
        Dim lennoise, rln, i, k As Integer
        Dim uChar As String
        rln = 0
        lennoise = Len(noise)
        

        For i = 0 To Len(txt) - 1
            If rln >= lennoise Then rln = 0
            uChar = noise.Substring(rln, 1)
            ' After i insertions the original character i sits at 2i, so inserting at 2i+1 puts
            ' one noise character right after it, while the For bound stays fixed from the
            ' original length. "abc" with "XY" gives "aXbYcX", the noise wrapping back to its
            ' start.
            txt = txt.Substring(0, i + i + 1) & uChar & txt.Substring(i + i + 1)
            rln = rln + 1
        Next
        Return txt
    End Function


    Public Shared Function SaveOnlyAvailableChars(ByVal txt As String, ByVal availChars As String) As String

        Dim UnkArr(Len(txt) - 1) As String
         
        Dim i As Integer
        For i = 0 To Len(txt) - 1
             UnkArr(i) = txt.Substring(i, 1)
        Next

        Dim res As String = ""
        ' Characters are kept in their original order and repeats stay, so "a1b2a" with the ten
        ' digits as available characters gives "12".
        For Each Chr As String In UnkArr

             
            If availChars.Contains(Chr) Then
                res = res & Chr
            End If

        Next

       

        Return res
    End Function

    Public Shared Function Randomize1(ByVal txt As String, ByVal rndString As String)
        Dim nBefore, nView, nAfter As String

        Dim iString As String = ""
        Dim i As Integer
        Dim GC, Pos As Integer

        ' The seed text becomes a string of decimal codes, and each digit 0 to 9 then moves one
        ' character to the front; the same inputs always give the same result.
        rndString = GetNumFromString(rndString, False)

        For i = 0 To Len(rndString) - 1
            GC = CInt(rndString.Substring(i, 1))
            ' Pos scales the digit to the text, rounded when stored as Integer: for "abcde" digit
            ' 5 gives 4*5/10 = 2, so "c" moves to the front, giving "cabde"; digit 0 leaves the
            ' text as it is.
            Pos = (Len(txt) - 1) * GC / 10

            nBefore = txt.Substring(0, Pos)
            nView = txt.Substring(Pos, 1)
            nAfter = txt.Substring(Pos + 1)

            txt = nView & nBefore & nAfter

        Next

        Return txt

    End Function
    Public Shared Function StaticLenChar(ByVal txt As String, ByVal needLen As Integer) As String
        If Len(txt) < needLen Then
            ' Pads with leading zeros until needLen is reached; text already that long or longer
            ' is returned unchanged, so "7" with 2 gives "07".
            Do Until Len(txt) = needLen
                txt = "0" & txt
            Loop
        End If

        Return txt

    End Function

    Public Shared Function GetFullDateInString_YYYYMMDDHHMMSSmmm(Optional ByVal separator As String = "") As String
        ' Each part reads Now on its own, so the parts can come from different ticks. A four-digit
        ' year gives 17 digits, with month 3 as "03" and millisecond 5 as "005", and separator
        ' goes between the parts.
        Return Now.Year.ToString & separator & StaticLenChar(Now.Month.ToString, 2) & separator & _
               StaticLenChar(Now.Day.ToString, 2) & separator & StaticLenChar(Now.Hour.ToString, 2) & separator & _
               StaticLenChar(Now.Minute.ToString, 2) & separator & _
               StaticLenChar(Now.Second.ToString, 2) & separator & StaticLenChar(Now.Millisecond.ToString, 3)
    End Function

    Public Shared Function GetDTString(ByVal dt As DateTime) As String
        ' Year, month and day are joined by dots, with month 3 and day 5 written as "03" and "05".
        Return dt.Year.ToString & "." & StaticLenChar(dt.Month.ToString, 2) & "." & StaticLenChar(dt.Day.ToString, 2)
    End Function

    ''' <summary>
    ''' Used only by GetNewId; GetNewIdAdvansed makes its own Random on each call.
    ''' </summary>
    Private Shared rnd As New Random

    Public Shared Function GetNewId(Optional ByVal Lenght As Integer = 10) As String
        Dim res As String = ""
        Dim i As Integer = 0
        Dim FromStr As String, x As Integer
        ' One shared Random serves every call, so calls within the same tick still differ. Next
        ' excludes its upper bound, so indexes 0-25 are picked.
        FromStr = "abcdefghijklmnopqrstuvwxyz"

        While i < Lenght
            x = rnd.Next(0, Len(FromStr))
            res = res & FromStr.Substring(x, 1)
            i = i + 1
        End While

        Return res

    End Function
    Public Shared Function GetNewIdAdvansed(Optional ByVal Lenght As Integer = 10,
                                            Optional ByVal IdLangModeX As StringWorker.IdLangMode = StringWorker.IdLangMode.ENUOnly,
                                            Optional ByVal IdCaseModeX As StringWorker.IdCaseMode = StringWorker.IdCaseMode.UpperOnly,
                                            Optional ByVal IdCharModeX As StringWorker.IdCharMode = StringWorker.IdCharMode.CharsAndNums) As String
        Dim res As String = ""
        Dim i As Integer = 0
        Dim FromStr As String, x As Integer
        Dim rnd As New Random

        FromStr = ""

        Dim CHR_ru As String = "абвгдеёжзийклмнопрстуфхцчшщъыьэюя"
        Dim chr_en As String = "abcdefghijklmnopqrstuvwxyz"
        Dim all_chr As String = chr_en & CHR_ru
        Dim num As String = "0123456789"

        ' The alphabet is built in three steps: language picks the letters, case mode reshapes
        ' them and char mode adds or substitutes digits. The defaults give 26 upper-case Latin
        ' letters plus ten digits, 36 symbols; both languages in both cases with digits give (26 +
        ' 33) * 2 + 10 = 128.
        Select Case IdLangModeX
            Case StringWorker.IdLangMode.ENUOnly
                FromStr = chr_en
            Case StringWorker.IdLangMode.RUSOnly
                FromStr = CHR_ru
            Case StringWorker.IdLangMode.ENUandRUS
                FromStr = all_chr
            Case Else
                FromStr = "xxx"
        End Select

        Select Case IdCaseModeX
            Case StringWorker.IdCaseMode.LowerOnly
                FromStr = FromStr.ToLower
            Case StringWorker.IdCaseMode.UpperOnly
                FromStr = FromStr.ToUpper
            Case StringWorker.IdCaseMode.UpperandLower
                FromStr = FromStr.ToLower & FromStr.ToUpper
            Case Else
                FromStr = "eee"
        End Select

        Select Case IdCharModeX
            Case StringWorker.IdCharMode.CharsAndNums
                FromStr = FromStr & num
            Case StringWorker.IdCharMode.CharsOnly

            ' NumsOnly discards the letters chosen above, so language and case then have no effect
            ' on the result.
            Case StringWorker.IdCharMode.NumsOnly
                FromStr = num
            Case Else
                FromStr = "000"
        End Select

        ' A Lenght of zero or less skips the loop and returns an empty string.
        While i < Lenght
            x = rnd.Next(0, Len(FromStr))
            res = res & FromStr.Substring(x, 1)
            i = i + 1
        End While

        Return res

    End Function

    Public Shared Function Cut(ByVal val As String, ByVal StartBrecket As String, Optional ByVal EndBrecket As String = "", Optional ByVal Include As Boolean = False)
        Dim Len_, start_X, start_Y, end_ As Integer

        If val = "" Then Return val

        '    Return value between start POSITION and end POSITION
        '    @param Include - include start brecket 
        If StartBrecket <> "" Then
            ' If the start marker is absent the text comes back unchanged. With only a start
            ' marker the text after its first occurrence is returned, so "key=val" with "=" gives
            ' "val", or "=val" with Include.
            If val.Contains(StartBrecket) Then
                If EndBrecket = "" Then
                    start_X = (val.IndexOf(StartBrecket))
                    If Include Then Len_ = 0 Else Len_ = Len(StartBrecket)
                    val = val.Substring(start_X + Len_)
                Else
                    If val.Contains(StartBrecket) Then
                        start_Y = (val.IndexOf(StartBrecket))
                        If Include Then Len_ = 0 Else Len_ = Len(StartBrecket)
                        ' The end marker is its first occurrence after the start marker, and
                        ' without one the rest is kept. "a[b]c" with "[" and "]" gives "b", or "[b"
                        ' with Include.
                        end_ = (val.IndexOf(EndBrecket, start_Y + Len(StartBrecket)))
                        If end_ = -1 Then end_ = Len(val)
                        val = val.Substring(start_Y + Len_, end_ - (start_Y + Len_))
                    End If
                End If
            End If
        Else
            If StartBrecket = "" Then
                If val.Contains(StartBrecket) Then
                    ' With no start marker the text before the first end marker is returned, so
                    ' "abc;def" with "" and ";" gives "abc"; Include has no effect here.
                    If EndBrecket <> "" Then
                        If val.Contains(EndBrecket) Then 'если есть конец, то оставляем только начало
                            start_Y = (val.IndexOf(EndBrecket))
                            val = val.Substring(0, start_Y)
                           
                        End If
                    End If
                End If
            End If
        End If

         

        Return val
    End Function
End Class
