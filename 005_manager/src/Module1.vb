''' <summary>
''' Holds the program-wide shared objects and settings, plus helpers for string parsing, file
''' reading and writing, logging, HTTP fetches and reversible character substitution. Data files are
''' saved by scrableData followed by FileWriteTextOverright, and read back by FileGetALLText
''' followed by unScrableData. The two data tables must therefore stay exact inverses, and both
''' reverse the character order. scrable and unScrable are a separate pair that maps digits only and
''' keeps the order. SettupDir must be set before GetResellerID can find its file. Failures are
''' handled in one of three ways: retrying with doubling waits, showing a message box titled
''' ApplicationName, or returning a preset default.
''' </summary>
Module Module1
    ''' <summary>
    ''' These instances are created once when the module is first used, and every caller in the
    ''' program shares them.
    ''' </summary>
    Public Machine As zMachineId = New zMachineId
    Public Licenses As zLicenses = New zLicenses
    Public Manager As zManager = New zManager
    Public SundryVars As ZSundryVars = New ZSundryVars
    Public Internet As zInternet = New zInternet

    ''' <summary>
    ''' Used as the title of every message box raised in this module.
    ''' </summary>
    Public ApplicationName As String = "TelteLix License Manager"

    Public LastPos As String
    Public PhoneNumber As String
    Public eMail As String
    Public allowInternet As String
    Public LastErrorPosition As String = ""
    ''' <summary>
    ''' GetResellerID appends "\reseller.xml" to this folder, so while it is empty the path becomes
    ''' "\reseller.xml" alone.
    ''' </summary>
    Public SettupDir As String = ""

    Public Para1 As String
    Public Para2 As String
    Public AllowCredits As Boolean

    Public Const EncryptFiles As Boolean = True


#If DEBUG = 0 Then
    ''' <summary>
    ''' Both branches of the DEBUG condition define identical values, so the build configuration
    ''' does not change any of these constants.
    ''' </summary>
    Public Const PostcodeLiteVersion As Boolean = False
    Public Const AddressFile_Full As String = "PAF_FULL.dat"
    Public Const AddressFile_Street As String = "PAF_THOURGHFARE.dat"
    Public Const AddressFile_PostZon As String = "PAF_POSTZON.dat"

    Public Const DataFile_UserName As String = "admin"
    Public Const DataFile_Password As String = ""
    Public Const DataBase_Password As String = "YOUR_DATABASE_PASSWORD"

#Else
    Public Const PostcodeLiteVersion As Boolean = False
    Public Const AddressFile_Full As String = "PAF_FULL.dat"
    Public Const AddressFile_Street As String = "PAF_THOURGHFARE.dat"
    Public Const AddressFile_PostZon As String = "PAF_POSTZON.dat"
    Public Const DataFile_UserName As String = "admin"
    Public Const DataFile_Password As String = ""
    Public Const DataBase_Password As String = "YOUR_DATABASE_PASSWORD"

#End If

    ''' <summary>
    ''' Counts how many times ChrToCount appears in Text by repeatedly trimming Text past each match
    ''' and searching again.
    ''' </summary>
    Public Function CountCertainLetters(ByVal Text As String, ByVal ChrToCount As String) As Long
        Dim zPos As Long = InStr(Text, ChrToCount)
        Dim wPos As Long
        Do While zPos <> 0
            wPos += 1
            ' Cuts only up to and including the first character of the match, so overlapping
            ' matches are counted: searching "aaa" for "aa" returns 2.
            Text = Right(Text, Len(Text) - zPos)
            zPos = InStr(Text, ChrToCount)
        Loop
        Return wPos
    End Function

    Public Function FileExists(ByVal Filename As String) As Boolean
        Return My.Computer.FileSystem.FileExists(Filename)
    End Function

    ''' <summary>
    ''' Expects an eight-character year, month, day string, which is split into 4, 2 and 2
    ''' characters by Left, Mid and Right.
    ''' </summary>
    Public Function DLLToDate(ByVal CValue As Object) As Date
        On Error Resume Next
        ' A first character below 33 (a space or control character) yields the fixed 1900-01-01
        ' fallback. Other errors are swallowed by Resume Next, leaving whatever value was last
        ' assigned.
        If Asc(Left(CValue, 1)) < 33 Then
            DLLToDate = DateSerial(1900, 1, 1)
        Else
            DLLToDate = DateSerial(Left(CValue, 4), Mid(CValue, 5, 2), Right(CValue, 2))
        End If
    End Function

    ''' <summary>
    ''' Sets the creation, last-access and last-write times all to the same moment. New DateTime
    ''' throws if any part is out of range, and no value is ever assigned to the Boolean result.
    ''' </summary>
    Public Function ChangeFolderFileDate(ByVal Filename As String, ByVal wDay As Long, ByVal wMonth As Long, ByVal wYear As Long, ByVal wHour As Long, ByVal wMinute As Long, ByVal wSecond As Long) As Boolean
        Dim d As Date = New DateTime(wYear, wMonth, wDay, wHour, wMinute, wSecond)
        IO.File.SetCreationTime(Filename, d)
        IO.File.SetLastAccessTime(Filename, d)
        IO.File.SetLastWriteTime(Filename, d)
    End Function

    ''' <summary>
    ''' Scrambles Data once before the retry loop, so every retry writes the same scrambled text.
    ''' </summary>
    Public Function FileEncrptedFileSave(ByVal Filename As String, ByVal Data As String, ByVal AndResetDateFlg As Integer)
        Const MaxRetry As Integer = 300
        Dim Retry As Integer = 0
        Dim Waittime As Integer = 100
        Data = scrableData(Data)
RetryOnError:
        On Error GoTo ErroDetect
        ' FileWriteTextOverright catches its own exceptions and returns False. The retry handler
        ' is therefore reached mainly by errors raised here or in ChangeFolderFileDate.
        FileEncrptedFileSave = FileWriteTextOverright(Filename, Data)
        ' Any nonzero flag stamps the file with a fixed timestamp rather than the time of writing.
        If AndResetDateFlg <> 0 Then
            ChangeFolderFileDate(Filename, 20, 3, 2007, 13, 23, 0)
        End If
KeepOnGoing:
        Exit Function
ErroDetect:
        Retry += 1
        ' The wait starts at 0.1 s and doubles after each failure (0.1, 0.2, 0.4 s and so on), for
        ' up to 300 attempts before giving up silently.
        WaitFor((Waittime / 1000))
        Waittime = Waittime + Waittime
        If (Retry < MaxRetry) Then Resume RetryOnError Else Resume KeepOnGoing
    End Function

    ''' <summary>
    ''' Returns the text before the first SepChar. With ConsumeCode nonzero it also removes that
    ''' field and the separator from Desc, which is ByRef. For example, "AB,CD" returns "AB" and
    ''' leaves "CD". If there is no separator, the result is "" and Desc is unchanged, so a final
    ''' field without a trailing separator is never returned.
    ''' </summary>
    Public Function ExtractCode(ByRef Desc As String, Optional ByVal ConsumeCode As Integer = 0, Optional ByVal SepChar As String = ",") As String
        Dim zPos As Long = InStr(Desc, SepChar)
        If zPos = 0 Then
            ExtractCode = ""
            Exit Function
        End If
        ExtractCode = Left(Desc, zPos - 1)
        If ConsumeCode <> 0 Then Desc = Right(Desc, Len(Desc) - Len(ExtractCode) - 1)
    End Function

    Public Function HTMLGetSection(ByVal AttributeName As String, ByRef html As String, Optional ByVal ToEndChr As String = """", Optional ByVal ConsumeHTMLBefore As Integer = 0) As String
        HTMLGetSection = ""
        If html = "" Then Exit Function
        ' zPos points at the last character of AttributeName. When InStr finds nothing it returns
        ' 0, which makes zPos equal Len - 1, and the next check exits.
        Dim zPos As Long = InStr(html, AttributeName) + Len(AttributeName) - 1
        If zPos < Len(AttributeName) Then Exit Function
        ' Takes the text after the attribute and cuts it at the first ToEndChr. For example, html
        ' "<a>xy</a>" with "<a>" and "</a>" gives "xy". If ToEndChr is missing, everything after
        ' the attribute is returned.
        HTMLGetSection = Right(html, Len(html) - zPos)
        Dim zPos2 As Long = InStr(HTMLGetSection, ToEndChr)
        If zPos2 > 0 Then HTMLGetSection = Left(HTMLGetSection, zPos2 - 1)
        ' Consuming removes everything through the end marker. In the example above this is 3 + 2
        ' + 4 = 9 characters, which leaves html empty.
        If ConsumeHTMLBefore <> 0 Then html = Right(html, Len(html) - (zPos + (zPos2 - 1) + Len(ToEndChr)))
    End Function

    Public Sub LogErrorMessage(Optional ByVal Message As String = "", Optional ByVal AccountID As String = "", Optional ByVal AccountID2 As String = "", Optional ByVal AccountID3 As String = "", Optional ByVal AccountID4 As String = "", Optional ByVal AccountID5 As String = "", Optional ByVal AccountID6 As String = "")
        ' Both logging wrappers pass a fixed category name and four blank extra fields to
        ' LogToFile. They differ only in the category.
        LogToFile("Error", Message, AccountID, AccountID2, AccountID3, AccountID4, AccountID5, AccountID6, "", "", "", "", 102400000) 'each log only allowed to be 100mb
    End Sub

    Public Sub LogActivity(Optional ByVal Message As String = "", Optional ByVal AccountID As String = "", Optional ByVal AccountID2 As String = "", Optional ByVal AccountID3 As String = "", Optional ByVal AccountID4 As String = "", Optional ByVal AccountID5 As String = "", Optional ByVal AccountID6 As String = "")
        LogToFile("Activity", Message, AccountID, AccountID2, AccountID3, AccountID4, AccountID5, AccountID6, "", "", "", "", 102400000) 'each log only allowed to be 100mb
    End Sub


    ''' <summary>
    ''' Returns 0 when reseller.xml is absent. Otherwise the text between the reseller tags is
    ''' converted implicitly to Long, so an empty or non-numeric section throws a conversion
    ''' exception.
    ''' </summary>
    Public Function GetResellerID() As Long
        GetResellerID = 0

        Dim FI As String
        FI = SettupDir + "\reseller.xml"
        If My.Computer.FileSystem.FileExists(FI) Then
            Dim html As String
            html = FileGetALLText(FI, , , True)
            GetResellerID = HTMLGetSection("<reseller>", html, "</reseller>")
        End If
    End Function

    Public Sub WaitFor(ByVal XSeconds As Double)
        ' Converts seconds to milliseconds. CInt rounds, so waits shorter than half a millisecond
        ' become zero.
        System.Threading.Thread.Sleep(CInt((XSeconds * 1000)))
    End Sub

    ''' <summary>
    ''' Removes every character whose code is below 32, including tab, CR and LF, and keeps all
    ''' other characters in order. Empty input returns "".
    ''' </summary>
    Public Function StripHidden(ByVal Text As String) As String
        On Error Resume Next
        Dim sPosition As Integer
        Dim Character As String

        StripHidden = ""
        If Not Len(Text) > 0 Then Exit Function

        For sPosition = 1 To Len(Text)
            Character = Mid$(Text, sPosition, 1)
            If Not (Asc(Character) < 32) Then StripHidden = StripHidden + Character
        Next sPosition
    End Function

    ''' <summary>
    ''' Reads the whole file as text. If WaitforFileToExist is nonzero and the file is missing, it
    ''' polls for it instead of returning "" at once.
    ''' </summary>
    Public Function FileGetALLText(ByVal Filename As String, Optional ByVal CharToNewLine As String = "", Optional ByVal NewLineMarker As String = "", Optional ByVal WaitforFileToExist As Integer = 0) As String
        FileGetALLText = ""
        Try
            If My.Computer.FileSystem.FileExists(Filename) Then
                FileGetALLText = My.Computer.FileSystem.ReadAllText(Filename)
            Else
                If WaitforFileToExist = 0 Then Exit Function
                'most likely in backup jobs when a persons file has just been downloaded or created - usually appears within 7 seconds
                Dim Retry As Integer = 0
                ' Polls every 0.02 s, up to 301 times, which is roughly six seconds plus the
                ' overhead of each sleep.
                Do Until My.Computer.FileSystem.FileExists(Filename) Or Retry > 300
                    WaitFor(0.02)
                    Retry += 1
                Loop
                If Retry > 300 Then Exit Function Else FileGetALLText = My.Computer.FileSystem.ReadAllText(Filename)
            End If
            ' Turns each "|" into CharToNewLine. This is skipped when CharToNewLine is empty.
            If CharToNewLine <> "" Then FileGetALLText = Replace(FileGetALLText, "|", CharToNewLine)
        Catch ex As Exception
            ' Errors are reported in a message box rather than rethrown, so callers see "" or
            ' partial data instead of an exception.
            MsgBox("Error " & ex.Message & " At position : LoadLine", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, ApplicationName)
        End Try
    End Function

    Public Function FileWriteTextOverright(ByVal Filename As String, ByVal Data As String) As Boolean
        FileWriteTextOverright = False
        Try
            ' The old file is deleted before writing. If the write then fails, no file is left and
            ' False is returned.
            If My.Computer.FileSystem.FileExists(Filename) Then My.Computer.FileSystem.DeleteFile(Filename)
            My.Computer.FileSystem.WriteAllText(Filename, Data, False)
            FileWriteTextOverright = True
        Catch EX As Exception
            MsgBox("Error " & EX.Message & " At position : FileWriteTextOverright " & Filename, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, ApplicationName)
        End Try
    End Function


    Public Function GetDataFromHTTPRequest(ByVal URL As String) As String
        ' This message stays as the result if any exception occurs, so on failure the caller
        ' receives this sentence instead of the response text.
        GetDataFromHTTPRequest = "Sorry your internet connection timed out.   Is the internet working? or a firewall blocking service?"
        Try
            Dim s As String
            Dim wReq As System.Net.WebRequest = System.Net.WebRequest.Create(URL)
            Dim wRes As System.Net.WebResponse = wReq.GetResponse
            Dim st As IO.Stream = wRes.GetResponseStream
            Dim sr As System.IO.StreamReader = New IO.StreamReader(st)

            s = sr.ReadToEnd
            wRes.Close()
            GetDataFromHTTPRequest = s
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Substitutes each digit through a fixed table and passes every other character through
    ''' unchanged, keeping the order. For example, "120" becomes "367".
    ''' </summary>
    Public Function scrable(ByVal Desc As String) As String
        Dim Pos As Long
        Dim new_ As String = ""
        Dim [Char] As String
        scrable = ""
        For Pos = 1 To Len(Desc)
            [Char] = Mid(Desc, Pos, 1)
            If [Char] >= "0" And [Char] <= "9" Then
                Select Case [Char]
                    Case "0" : new_ = "7"
                    Case "1" : new_ = "3"
                    Case "2" : new_ = "6"
                    Case "3" : new_ = "8"
                    Case "4" : new_ = "5"
                    Case "5" : new_ = "9"
                    Case "6" : new_ = "1"
                    Case "7" : new_ = "0"
                    Case "8" : new_ = "2"
                    Case "9" : new_ = "4"
                End Select
                scrable = scrable & new_
            Else
                scrable = scrable & [Char]
            End If
        Next Pos
    End Function

    ''' <summary>
    ''' Applies the inverse of scrable's digit table, so "367" returns to "120". The two tables must
    ''' be changed together.
    ''' </summary>
    Public Function unScrable(ByVal Desc As String) As String
        Dim Pos As Long
        Dim new_ As String = ""
        Dim [Char] As String
        unScrable = ""
        For Pos = 1 To Len(Desc)
            [Char] = Mid(Desc, Pos, 1)
            If [Char] >= "0" And [Char] <= "9" Then
                Select Case [Char]
                    Case "7" : new_ = "0"
                    Case "3" : new_ = "1"
                    Case "6" : new_ = "2"
                    Case "8" : new_ = "3"
                    Case "5" : new_ = "4"
                    Case "9" : new_ = "5"
                    Case "1" : new_ = "6"
                    Case "0" : new_ = "7"
                    Case "2" : new_ = "8"
                    Case "4" : new_ = "9"
                End Select
                unScrable = unScrable & new_
            Else
                unScrable = unScrable & [Char]
            End If
        Next Pos
    End Function

    Public Function DisplayWebPage(ByVal URL As String)
        DisplayWebPage = ""
        Try
            ' Hands the URL to the operating system to open with its default handler. Any failure
            ' shows a message box and still returns "".
            Process.Start(URL)
        Catch EX As Exception
            MsgBox("Unable to open " & URL, MsgBoxStyle.MsgBoxSetForeground)
        End Try
    End Function

    Public Function FileEncrptedFileLoad(ByVal Filename As String) As String
        FileEncrptedFileLoad = ""
        Const MaxRetry As Integer = 300
        Dim Retry As Integer = 0
        Dim Waittime As Integer = 100
RetryOnError:
        On Error GoTo ErroDetect
        ' FileGetALLText handles its own exceptions, so this retry handler seldom runs. An empty
        ' or unreadable file returns "" without being unscrambled.
        FileEncrptedFileLoad = FileGetALLText(Filename)
        If FileEncrptedFileLoad <> "" Then
            Return unScrableData(FileEncrptedFileLoad)
        End If
KeepOnGoing:
        Exit Function
ErroDetect:
        Retry += 1
        WaitFor((Waittime / 1000))
        Waittime = Waittime + Waittime
        If (Retry < MaxRetry) Then Resume RetryOnError Else Resume KeepOnGoing
    End Function

    ''' <summary>
    ''' Reverses scrableData: it maps digits and letters back through the inverse tables and
    ''' prepends each result, which restores the original order. For example, "3iF" becomes "Ab1".
    ''' Case is preserved, and any other character is kept but also moved by the reversal.
    ''' </summary>
    Public Function unScrableData(ByVal Desc As String) As String
        Dim Pos As Long
        Dim new_ As String = ""
        Dim [Char] As String
        unScrableData = ""
        For Pos = 1 To Len(Desc)
            [Char] = Mid(Desc, Pos, 1)
            If [Char] >= "0" And [Char] <= "9" Then
                Select Case [Char]
                    Case "7" : new_ = "0"
                    Case "3" : new_ = "1"
                    Case "6" : new_ = "2"
                    Case "8" : new_ = "3"
                    Case "5" : new_ = "4"
                    Case "9" : new_ = "5"
                    Case "1" : new_ = "6"
                    Case "0" : new_ = "7"
                    Case "2" : new_ = "8"
                    Case "4" : new_ = "9"
                End Select
                unScrableData = new_ & unScrableData
            Else
                If UCase([Char]) >= "A" And UCase([Char]) <= "Z" Then
                    Select Case UCase([Char])
                        Case "F" : new_ = "A"
                        Case "I" : new_ = "B"
                        Case "S" : new_ = "C"
                        Case "Y" : new_ = "D"
                        Case "W" : new_ = "E"
                        Case "L" : new_ = "F"
                        Case "A" : new_ = "G"
                        Case "C" : new_ = "H"
                        Case "T" : new_ = "I"
                        Case "P" : new_ = "J"
                        Case "N" : new_ = "K"
                        Case "Z" : new_ = "L"
                        Case "O" : new_ = "M"
                        Case "H" : new_ = "N"
                        Case "G" : new_ = "O"
                        Case "K" : new_ = "P"
                        Case "U" : new_ = "Q"
                        Case "J" : new_ = "R"
                        Case "E" : new_ = "S"
                        Case "Q" : new_ = "T"
                        Case "R" : new_ = "U"
                        Case "X" : new_ = "V"
                        Case "B" : new_ = "W"
                        Case "D" : new_ = "X"
                        Case "M" : new_ = "Y"
                        Case "V" : new_ = "Z"
                    End Select
                    ' The table works on upper case, so a lower-case input character is lowered
                    ' again after mapping.
                    If [Char] >= "a" And [Char] <= "z" Then new_ = LCase(new_)
                    unScrableData = new_ & unScrableData
                Else
                    unScrableData = [Char] & unScrableData
                End If
            End If
        Next Pos
    End Function

    ''' <summary>
    ''' Maps digits and ASCII letters through fixed substitution tables and prepends each result, so
    ''' the output is reversed. For example, "Ab1" maps A→F, b→i and 1→3, giving "3iF". Letter case
    ''' is kept. Non-alphanumeric characters are unchanged but are reversed with the rest.
    ''' unScrableData must hold the exact inverse tables.
    ''' </summary>
    Public Function scrableData(ByVal Desc As String) As String
        Dim Pos As Long
        Dim new_ As String = ""
        Dim [Char] As String
        scrableData = ""
        For Pos = 1 To Len(Desc)
            [Char] = Mid(Desc, Pos, 1)
            If [Char] >= "0" And [Char] <= "9" Then
                Select Case [Char]
                    Case "0" : new_ = "7"
                    Case "1" : new_ = "3"
                    Case "2" : new_ = "6"
                    Case "3" : new_ = "8"
                    Case "4" : new_ = "5"
                    Case "5" : new_ = "9"
                    Case "6" : new_ = "1"
                    Case "7" : new_ = "0"
                    Case "8" : new_ = "2"
                    Case "9" : new_ = "4"
                End Select
                scrableData = new_ & scrableData
            Else
                If UCase([Char]) >= "A" And UCase([Char]) <= "Z" Then
                    Select Case UCase([Char])
                        Case "A" : new_ = "F"
                        Case "B" : new_ = "I"
                        Case "C" : new_ = "S"
                        Case "D" : new_ = "Y"
                        Case "E" : new_ = "W"
                        Case "F" : new_ = "L"
                        Case "G" : new_ = "A"
                        Case "H" : new_ = "C"
                        Case "I" : new_ = "T"
                        Case "J" : new_ = "P"
                        Case "K" : new_ = "N"
                        Case "L" : new_ = "Z"
                        Case "M" : new_ = "O"
                        Case "N" : new_ = "H"
                        Case "O" : new_ = "G"
                        Case "P" : new_ = "K"
                        Case "Q" : new_ = "U"
                        Case "R" : new_ = "J"
                        Case "S" : new_ = "E"
                        Case "T" : new_ = "Q"
                        Case "U" : new_ = "R"
                        Case "V" : new_ = "X"
                        Case "W" : new_ = "B"
                        Case "X" : new_ = "D"
                        Case "Y" : new_ = "M"
                        Case "Z" : new_ = "V"
                    End Select
                    If [Char] >= "a" And [Char] <= "z" Then new_ = LCase(new_)
                    scrableData = new_ & scrableData
                Else
                    scrableData = [Char] & scrableData
                End If
            End If
        Next Pos
    End Function

End Module
