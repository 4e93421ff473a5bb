Partial Module Globals

    ' *************************************
    ' Global Objects
    ' *************************************

    Public Const ApplicationName As String = "TelteLix .NET assembly"

    Public Const EncryptFiles As Boolean = True
    Public Const PostcodeLiteVersion As Boolean = False

    Public Const AddressFile_Full As String = "PAF_FULL.dat"
    Public Const AddressFile_Street As String = "PAF_THOURGHFARE.dat"
    Public Const AddressFile_PostZon As String = "PAF_POSTZON.dat"

    Public Const DataFile_UserName As String = "admin"
    Public Const DataFile_Password As String = ""
    Public Const DataBase_Password As String = "YOUR_DATABASE_PASSWORD"

    Public SettupDir As String = ""
    Public LastErrorPosition As String = ""
    Public LastPos As String

    ''' <summary>
    ''' Module fields are created once, on first use of the module, and are shared by every caller.
    ''' </summary>
    Public Machine As New zMachineId
    Public Licenses As New zLicenses
    Public Manager As New zManager
    Public SundryVars As New ZSundryVars
    Public Internet As New zInternet

    ''' <summary>
    ''' Passes the message and up to ten account IDs unchanged to LogToFile under the "Activity"
    ''' label.
    ''' </summary>
    Public Sub LogActivity(Optional ByVal Message As String = "", _
                           Optional ByVal AccountID As String = "", _
                           Optional ByVal AccountID2 As String = "", _
                           Optional ByVal AccountID3 As String = "", _
                           Optional ByVal AccountID4 As String = "", _
                           Optional ByVal AccountID5 As String = "", _
                           Optional ByVal AccountID6 As String = "", _
                           Optional ByVal AccountID7 As String = "", _
                           Optional ByVal AccountID8 As String = "", _
                           Optional ByVal AccountID9 As String = "", _
                           Optional ByVal AccountID10 As String = "")
        LogToFile("Activity", Message, AccountID, AccountID2, AccountID3, AccountID4, AccountID5, AccountID6, AccountID7, AccountID8, AccountID9, AccountID10, 102400000L)
    End Sub

    ''' <summary>
    ''' Counts matches by cutting the text just after the first character of each match. "a|b||c"
    ''' with "|" gives 3, and a text with no match gives 0.
    ''' </summary>
    Public Function CountCertainLetters(Text As String, ChrToCount As String) As Long
        Dim pos As Long = InStr(Text, ChrToCount)
        Dim Total As Long = 0
        Do While pos
            Total = Total + 1
            Text = Right(Text, Len(Text) - pos)
            pos = InStr(Text, ChrToCount)
        Loop
        CountCertainLetters = Total
    End Function

    ''' <summary>
    ''' Returns the whole file text. When the file is missing and WaitforFileToExist is nonzero, it
    ''' checks again every 0.02 seconds, up to 301 times (about six seconds), and returns "" if the
    ''' file never appears. Any exception shows a message box titled with ApplicationName and
    ''' returns whatever text was read before the failure.
    ''' </summary>
    Function FileGetALLText(Filename As String, Optional ByVal CharToNewLine As String = "", Optional ByVal NewLineMarker As String = "", Optional ByVal WaitforFileToExist As Integer = 0) As String

        Dim wholetext As String = ""
        Dim XCntr As Integer = 0

        Try
            If My.Computer.FileSystem.FileExists(Filename) = True Then

                wholetext = My.Computer.FileSystem.ReadAllText(Filename)

            Else
                If WaitforFileToExist Then
                    ' Or evaluates both sides on every pass. The loop stops either when the file
                    ' appears or when XCntr reaches 301.
                    Do Until My.Computer.FileSystem.FileExists(Filename) = True Or XCntr > 300
                        WaitFor(0.02)
                        XCntr = XCntr + 1
                    Loop
                    ' XCntr ends above 300 only when the time ran out, so a file that appears on
                    ' the last check is still read.
                    If Not (XCntr > 300) Then
                        wholetext = My.Computer.FileSystem.ReadAllText(Filename)
                    End If
                End If
            End If

            ' Only a non-empty CharToNewLine triggers the replacement, and then every "|" in the
            ' text is replaced by it.
            If CharToNewLine <> "" Then

                wholetext = Replace(wholetext, "|", CharToNewLine)

            End If

        Catch ex As Exception
            MsgBox("Error " & ex.Message & " At position : LoadLine", vbCritical + vbMsgBoxSetForeground, ApplicationName)

        End Try

        FileGetALLText = wholetext

    End Function


    ''' <summary>
    ''' Reads a file written by FileEncrptedFileSave and reverses the scrambling with unScrableData.
    ''' A missing or empty file gives "", because unScrableData of an empty or unassigned string
    ''' returns "".
    ''' </summary>
    Function FileEncrptedFileLoad(Filename As String) As String
        Dim Result2 As String
        Dim Worked As Boolean

        Dim Waittill As Integer = 100
        Dim TimesTried As Integer = 0

Again:
        ' The handler is re-armed on every pass through Again, so each retry is covered.
        On Error GoTo ErrorLogged

        Result2 = FileGetALLText(Filename)
        If Result2 <> "" Then
            Worked = True
            GoTo ExitFunction
        End If
        GoTo ExitFunction
' Each failure waits before the next retry, and the wait doubles each time: 0.1 s, 0.2 s, 0.4 s
' and so on. After 300 failures control moves to ExitFunction with whatever Result2 holds.
ErrorLogged:
        TimesTried = TimesTried + 1
        WaitFor(Waittill / 1000)
        Waittill = Waittill * 2
        If TimesTried < 300 Then

            ' Resume, not GoTo, is needed here: it clears the active error, and an error that is
            ' still active would not be trapped again on the next attempt.
            Resume Again
        End If
        Resume ExitFunction
ExitFunction:
        FileEncrptedFileLoad = unScrableData(Result2)
    End Function


    ''' <summary>
    ''' Finds the first AttributeName in html and returns the text after it, up to but not including
    ''' ToEndChr. With html `&lt;a href="x.htm"&gt;` and AttributeName `href="`, pos is 4+6-1=9, the
    ''' text after it is `x.htm"&gt;`, pos2 is 6, and the result is "x.htm". With ConsumeHTMLBefore
    ''' set, html becomes Right(html, 16-(9+5+1)), which is "&gt;".
    ''' </summary>
    Function HTMLGetSection(ByVal AttributeName As String, ByRef html As String, Optional ByVal ToEndChr As String = """", Optional ByVal ConsumeHTMLBefore As Integer = 0) As String

        Dim Result As String = ""

        If html = "" Then

            Return Result

        End If
        ' pos points at the last character of AttributeName. When InStr finds nothing it returns
        ' 0, so pos becomes Len-1, which fails the next test.
        Dim pos As Long = InStr(html, AttributeName) + Len(AttributeName) - 1
        If pos < Len(AttributeName) Then

            Return Result

        End If
        Result = Right(html, Len(html) - pos)
        Dim pos2 As Long = InStr(Result, ToEndChr)
        ' When ToEndChr is absent, the whole remainder after the attribute is returned.
        If pos2 > 0 Then
            Result = Left(Result, pos2 - 1)
        End If
        If ConsumeHTMLBefore Then

            html = Right(html, Len(html) - (pos + (pos2 - 1) + Len(ToEndChr)))

        End If
        HTMLGetSection = Result

    End Function


    ''' <summary>
    ''' Blocks the calling thread. The delay is rounded to whole milliseconds by CInt.
    ''' </summary>
    Sub WaitFor(ByVal XSeconds As Double)
        System.Threading.Thread.Sleep(CInt(XSeconds * 1000))
    End Sub


    ''' <summary>
    ''' Copies every character whose Asc code is 32 or more, which drops tabs, carriage returns,
    ''' line feeds and other control characters.
    ''' </summary>
    Public Function StripHidden(ByVal Text As String) As String
        On Error Resume Next

        Dim i As Integer = 0
        Dim Build As String = ""
        If Len(Text) > 0 Then
            Dim Max As Integer = Len(Text)
            For i = 1 To Max
                If Asc(Mid(Text, i, 1)) >= 32 Then
                    Build = Build + Mid(Text, i, 1)
                End If
            Next i
        End If
        StripHidden = Build

    End Function

    ''' <summary>
    ''' Returns the text before the first SepChar. With Desc "AB|CD|" and "|", it returns "AB", and
    ''' a nonzero ConsumeCode leaves Desc as "CD|". When no separator remains it returns "" and
    ''' leaves Desc unchanged, so a last field with no trailing separator is never returned.
    ''' </summary>
    Function ExtractCode(ByRef Desc As String, Optional ByVal ConsumeCode As Integer = 0, Optional ByVal SepChar As String = ",") As String

        Dim pos As Long
        Dim Res As String
        pos = InStr(Desc, SepChar)
        If pos = 0 Then
            ExtractCode = ""
            Exit Function
        End If


        Res = Left(Desc, pos - 1)
        ' Only Res plus one character is removed, so consumption assumes a one-character
        ' separator.
        If ConsumeCode Then Desc = Right(Desc, Len(Desc) - Len(Res) - 1)
        ExtractCode = Res
    End Function

    ''' <summary>
    ''' Fetches the URL body as a string. Any exception is swallowed and the fixed apology text is
    ''' returned, so a caller can tell failure from content only by comparing against that text.
    ''' </summary>
    Public Function GetDataFromHTTPRequest(ByVal URL As String) As String
        Dim result As String = "Sorry your internet connection timed out.   Is the internet working? or a firewall blocking service?"

        Try
            'create a web request
            Dim req As System.Net.WebRequest
            req = System.Net.WebRequest.Create(URL)

            'Get the webresponse
            Dim resp As System.Net.WebResponse
            'Use req to create contact with remote server and GetResponse method
            'to obtain the IP stream
            resp = req.GetResponse()
            'using the response we can get access to the returned IP stream
            Dim ResponseStream As IO.Stream
            'create a stream object
            ResponseStream = resp.GetResponseStream

            Dim reader As New System.IO.StreamReader(ResponseStream)
            Dim str As String = reader.ReadToEnd
            ' Closing the response releases the connection once the body has been read.
            resp.Close()
            ' Only the &amp; entity is decoded. All other entities are left as they are.
            str = str.Replace("&amp;", "&")

            result = str
        Catch ex As Exception
        End Try
        GetDataFromHTTPRequest = result
    End Function


    ''' <summary>
    ''' Deletes an existing file and then writes Data with append set to 0, which is False. The
    ''' integer results convert to Boolean, so success returns True and any exception shows a
    ''' message box and returns False.
    ''' </summary>
    Function FileWriteTextOverright(Filename As String, Data As String) As Boolean
        FileWriteTextOverright = 0
        Try
            If FileExists(Filename) Then
                Kill(Filename)
            End If
            My.Computer.FileSystem.WriteAllText(Filename, Data, 0)
            Return 1
        Catch ex As Exception

            MsgBox("Error " & ex.Message & " At position : FileWriteTextOverright " & Filename, vbCritical + vbMsgBoxSetForeground, ApplicationName)
        End Try

    End Function

    ''' <summary>
    ''' Scrambles Data with scrableData and writes it with the same doubling-delay retry scheme as
    ''' FileEncrptedFileLoad. If AndResetDateFlg is nonzero, the file's timestamps are set to a
    ''' fixed moment. The result is the Boolean from FileWriteTextOverright, boxed as Object, or
    ''' Nothing if no write ever completed.
    ''' </summary>
    Function FileEncrptedFileSave(Filename As String, Data As String, AndResetDateFlg As Integer) As Object

        Dim Result As Object

        Dim Waittill As Integer = 100
        Dim TimesTried As Integer = 0
        ' Scrambling happens before the Again label, so a retry writes the same scrambled text
        ' instead of scrambling it a second time.
        Data = scrableData(Data)
Again:
        On Error GoTo ErrorLogged

        Result = FileWriteTextOverright(Filename, Data)
        If AndResetDateFlg Then
            ' ChangeFolderFileDate takes its arguments as day, month, year, hour, minute, second.
            ChangeFolderFileDate(Filename, 20, 3, 2007, 13, 23, 0)

        End If
        GoTo ExitFunction
ErrorLogged:
        TimesTried = TimesTried + 1
        WaitFor(Waittill / 1000)
        Waittill = Waittill * 2
        If TimesTried < 300 Then

            Resume Again
        End If
        Resume ExitFunction
ExitFunction:
        FileEncrptedFileSave = Result
    End Function


    ''' <summary>
    ''' Inverts scrableData. It maps each digit and letter back through the reverse table and
    ''' prepends each character, which undoes the reversal. Tracing "3iF": 3 gives "1", lowercase i
    ''' gives "b" in front, F gives "A" in front, so the result is "Ab1".
    ''' </summary>
    Public Function unScrableData(ByVal Desc As String) As String

        Dim pos As Long
        Dim [Char] As String
        Dim OneWord As String = ""
        Dim Result As String = ""

        unScrableData = ""
        For pos = 1 To Len(Desc)
            [Char] = Mid(Desc, pos, 1)
            If [Char] >= "0" And [Char] <= "9" Then

                Select Case [Char]
                    Case "7"
                        OneWord = "0"
                    Case "3"
                        OneWord = "1"
                    Case "6"
                        OneWord = "2"
                    Case "8"
                        OneWord = "3"
                    Case "5"
                        OneWord = "4"
                    Case "9"
                        OneWord = "5"
                    Case "1"
                        OneWord = "6"
                    Case "0"
                        OneWord = "7"
                    Case "2"
                        OneWord = "8"
                    Case "4"
                        OneWord = "9"
                End Select
                ' Prepending instead of appending is what reverses the character order.
                Result = OneWord & Result
            Else
                If UCase([Char]) >= "A" And UCase([Char]) <= "Z" Then

                    Select Case UCase([Char])
                        Case "F"
                            OneWord = "A"
                        Case "I"
                            OneWord = "B"
                        Case "S"
                            OneWord = "C"
                        Case "Y"
                            OneWord = "D"
                        Case "W"
                            OneWord = "E"
                        Case "L"
                            OneWord = "F"
                        Case "A"
                            OneWord = "G"
                        Case "C"
                            OneWord = "H"
                        Case "T"
                            OneWord = "I"
                        Case "P"
                            OneWord = "J"
                        Case "N"
                            OneWord = "K"
                        Case "Z"
                            OneWord = "L"

                        Case "O"
                            OneWord = "M"
                        Case "H"
                            OneWord = "N"
                        Case "G"
                            OneWord = "O"
                        Case "K"
                            OneWord = "P"
                        Case "U"
                            OneWord = "Q"
                        Case "J"
                            OneWord = "R"
                        Case "E"
                            OneWord = "S"
                        Case "Q"
                            OneWord = "T"
                        Case "R"
                            OneWord = "U"
                        Case "X"
                            OneWord = "V"

                        Case "B"
                            OneWord = "W"
                        Case "D"
                            OneWord = "X"

                        Case "M"
                            OneWord = "Y"

                        Case "V"
                            OneWord = "Z"

                    End Select
                    ' The table works in upper case, so the original character's case decides
                    ' whether the mapped letter is lowered.
                    If [Char] >= "a" And [Char] <= "z" Then
                        OneWord = LCase(OneWord)

                    End If
                    Result = OneWord & Result
                Else
                    ' Characters that are neither digits nor A to Z keep their value but still
                    ' take part in the reversal.
                    Result = [Char] & Result

                End If
            End If
        Next

        unScrableData = Result
    End Function


    ''' <summary>
    ''' Works like HTMLGetSection, but returns DefaultValue when html is empty, when the attribute
    ''' is missing, or when the extracted text is empty. A missing attribute leaves Result as ""
    ''' rather than returning early.
    ''' </summary>
    Function GetBetweenTags(ByVal AttributeName As String, ByRef html As String, Optional ByVal ToEndChr As String = """", Optional ByVal ConsumeHTMLBefore As Integer = 0, Optional ByVal DefaultValue As String = "") As String

        Dim Result As String = ""
        Dim pos2 As Long

        If html = "" Then
            Result = DefaultValue
            Return Result

        End If
        Dim pos As Long = InStr(html, AttributeName) + Len(AttributeName) - 1
        If Not (pos < Len(AttributeName)) Then

            Result = Right(html, Len(html) - pos)
            pos2 = InStr(Result, ToEndChr)
            If pos2 > 0 Then
                Result = Left(Result, pos2 - 1)
            End If
            If ConsumeHTMLBefore Then

                html = Right(html, Len(html) - (pos + (pos2 - 1) + Len(ToEndChr)))


            End If
        End If
        If DefaultValue <> "" Then

            If Result = "" Then
                Result = DefaultValue
            End If
        End If

        GetBetweenTags = Result

    End Function

    Public Function FileExists(Filename As String) As Boolean
        FileExists = My.Computer.FileSystem.FileExists(Filename)
    End Function


    ''' <summary>
    ''' Reads CValue as a year from its first four characters, a month from the next two and a day
    ''' from its last two. A leading character with code below 33, such as a space, gives the fixed
    ''' fallback on the next line.
    ''' </summary>
    Public Function DLLToDate(ByVal CValue As Object) As Date
        On Error Resume Next

        If Asc(Left(CValue, 1)) < 33 Then
            DLLToDate = DateSerial(1900, 1, 1)
        Else
            ' DateSerial rolls over out-of-range parts, so a month of 13 moves into the following
            ' year instead of failing.
            DLLToDate = DateSerial(Left(CValue, 4), Mid(CValue, 5, 2), Right(CValue, 2))
        End If

    End Function

    ''' <summary>
    ''' Builds a local Date from the parts and applies it to the creation, last-access and
    ''' last-write times. Parts out of range make the Date constructor throw.
    ''' </summary>
    Function ChangeFolderFileDate(Filename As String, wDay As Long, wMonth As Long, wYear As Long, wHour As Long, wMinute As Long, wSecond As Long) As Boolean
        Dim FileDate As New Date(wYear, wMonth, wDay, wHour, wMinute, wSecond)
        System.IO.File.SetCreationTime(Filename, FileDate)
        System.IO.File.SetLastAccessTime(Filename, FileDate)
        System.IO.File.SetLastWriteTime(Filename, FileDate)
    End Function

    ''' <summary>
    ''' Replaces each digit through a fixed table and keeps the order and every other character.
    ''' "105" becomes "379", and unScrable turns "379" back into "105". Its digit table is the same
    ''' one scrableData uses.
    ''' </summary>
    Function scrable(ByVal Desc As String) As String

        Dim pos As Long
        Dim [Char] As String
        Dim OneWord As String = ""

        scrable = ""
        For pos = 1 To Len(Desc)
            [Char] = Mid(Desc, pos, 1)
            If [Char] >= "0" And [Char] <= "9" Then

                Select Case [Char]
                    Case "0"
                        OneWord = "7"
                    Case "1"
                        OneWord = "3"
                    Case "2"
                        OneWord = "6"
                    Case "3"
                        OneWord = "8"
                    Case "4"
                        OneWord = "5"
                    Case "5"
                        OneWord = "9"
                    Case "6"
                        OneWord = "1"
                    Case "7"
                        OneWord = "0"
                    Case "8"
                        OneWord = "2"
                    Case "9"
                        OneWord = "4"
                End Select

                scrable = scrable + OneWord
            Else
                scrable = scrable + [Char]
            End If

        Next

    End Function

    ''' <summary>
    ''' Inverse of scrable: digits go through the reverse table, and everything else, letters
    ''' included, passes unchanged.
    ''' </summary>
    Public Function unScrable(ByVal Desc As String) As String

        Dim pos As Long
        Dim [Char] As String
        Dim OneWord As String = ""

        unScrable = ""
        For pos = 1 To Len(Desc)
            [Char] = Mid(Desc, pos, 1)
            If [Char] >= "0" And [Char] <= "9" Then
                Select Case [Char]
                    Case "7"
                        OneWord = "0"
                    Case "3"
                        OneWord = "1"
                    Case "6"
                        OneWord = "2"
                    Case "8"
                        OneWord = "3"
                    Case "5"
                        OneWord = "4"
                    Case "9"
                        OneWord = "5"
                    Case "1"
                        OneWord = "6"
                    Case "0"
                        OneWord = "7"
                    Case "2"
                        OneWord = "8"
                    Case "4"
                        OneWord = "9"
                End Select
                unScrable = unScrable + OneWord
            Else
                unScrable = unScrable + [Char]
            End If

        Next

    End Function


    ''' <summary>
    ''' Walks t from its last character to its first, adds 0, 1, 2, 0, 1, 2 and so on to each
    ''' character code, appends each sum in hex, then interleaves the result with ScrambleText. For
    ''' "AB": B gives 66+0="42", A gives 65+1="42", which makes "4242" and then "4422".
    ''' </summary>
    Function Encript(ByVal t) As String
        Dim i As Long
        Dim j As Long
        Dim x As Long
        Dim result As String = ""
        x = 0
        For i = Len(t) To 1 Step -1
            j = x Mod 3 'reset every 3
            ' Hex adds no padding, so codes below 16 give one digit and the pieces vary in length.
            result = result & Hex(Asc(Mid(t, i, 1)) + j)
            x = x + 1 ' value increments by one every char, regardless
        Next
        Encript = ScrambleText(result)
    End Function


    ''' <summary>
    ''' Outputs the characters at odd positions, then those at even positions, so "abcdef" becomes
    ''' "acebdf".
    ''' </summary>
    Private Function ScrambleText(ByVal t) As String
        Dim i As Long
        Dim z As String = ""
        For i = 1 To Len(t) Step 2
            z = z & Mid(t, i, 1)

        Next
        For i = 2 To Len(t) Step 2
            z = z & Mid(t, i, 1)

        Next
        ScrambleText = z
    End Function

    ''' <summary>
    ''' Substitutes each digit and each letter through fixed tables, keeping letter case, and
    ''' prepends every character, so the output is also reversed. Tracing "Ab1": A gives "F",
    ''' lowercase b gives "i" in front, 1 gives "3" in front, so the result is "3iF", which
    ''' unScrableData restores.
    ''' </summary>
    Function scrableData(ByVal Desc As String) As String

        Dim pos As Long
        Dim [Char] As String
        Dim OneWord As String = ""
        Dim Result As String = ""

        scrableData = ""
        For pos = 1 To Len(Desc)
            [Char] = Mid(Desc, pos, 1)
            If [Char] >= "0" And [Char] <= "9" Then

                Select Case [Char]
                    Case "0"
                        OneWord = "7"
                    Case "1"
                        OneWord = "3"
                    Case "2"
                        OneWord = "6"
                    Case "3"
                        OneWord = "8"
                    Case "4"
                        OneWord = "5"
                    Case "5"
                        OneWord = "9"
                    Case "6"
                        OneWord = "1"
                    Case "7"
                        OneWord = "0"
                    Case "8"
                        OneWord = "2"
                    Case "9"
                        OneWord = "4"
                End Select
                Result = OneWord + Result
            Else
                If UCase([Char]) >= "A" And UCase([Char]) <= "Z" Then

                    Select Case UCase([Char])
                        Case "A"
                            OneWord = "F"
                        Case "B"
                            OneWord = "I"
                        Case "C"
                            OneWord = "S"
                        Case "D"
                            OneWord = "Y"
                        Case "E"
                            OneWord = "W"
                        Case "F"
                            OneWord = "L"
                        Case "G"
                            OneWord = "A"
                        Case "H"
                            OneWord = "C"
                        Case "I"
                            OneWord = "T"
                        Case "J"
                            OneWord = "P"
                        Case "K"
                            OneWord = "N"
                        Case "L"
                            OneWord = "Z"
                        Case "M"
                            OneWord = "O"
                        Case "N"
                            OneWord = "H"
                        Case "O"
                            OneWord = "G"
                        Case "P"
                            OneWord = "K"
                        Case "Q"
                            OneWord = "U"
                        Case "R"
                            OneWord = "J"
                        Case "S"
                            OneWord = "E"
                        Case "T"
                            OneWord = "Q"
                        Case "U"
                            OneWord = "R"
                        Case "V"
                            OneWord = "X"
                        Case "W"
                            OneWord = "B"
                        Case "X"
                            OneWord = "D"
                        Case "Y"
                            OneWord = "M"
                        Case "Z"
                            OneWord = "V"
                    End Select
                    ' The table is keyed on the upper-case letter, so lower case is restored from
                    ' the input character.
                    If [Char] >= "a" And [Char] <= "z" Then
                        OneWord = LCase(OneWord)

                    End If
                    Result = OneWord + Result
                Else
                    Result = [Char] + Result

                End If
            End If

        Next
        scrableData = Result

    End Function


    ''' <summary>
    ''' Joins a unique address part and a common part, both "|"-delimited, so that the result holds
    ''' exactly 14 pipes. With UniqueAdd "Flat 1|" and CommonAddress "High St|Town|": High St moves
    ''' across to give "Flat 1| High St|" (2 pipes), and "Town|" has 1 pipe. That leaves 14-3=11
    ''' missing, so eleven pipes are put in front of "Town|".
    ''' </summary>
    Public Function FixVariableLines(UniqueAdd As String, CommonAddress As String) As String

        Dim pos As Long
        ' A single pass turns "||" into "|", so a run of three pipes becomes two.
        UniqueAdd = Replace(UniqueAdd, "||", "|")

        pos = CountCertainLetters(UniqueAdd, "|")
        ' Takes the first common field off CommonAddress. An empty first field is still consumed,
        ' but nothing is appended.
        Dim FirstCommonField As String = ExtractCode(CommonAddress, -1, "|")
        If FirstCommonField <> "" Then
            UniqueAdd = UniqueAdd & " " & FirstCommonField & "|"
        End If
        pos = CountCertainLetters(UniqueAdd, "|")

        Dim pos2 As Long = CountCertainLetters(CommonAddress, "|")
        Dim MissingFields As Long = 14 - (pos2 + pos)
        Dim j As Long
        If MissingFields = 0 Then
        ElseIf MissingFields > 0 Then

            Dim Padding As String = ""
            For j = 1 To MissingFields
                Padding = Padding & "|"
            Next
            ' Padding goes at the front of the common part, so the last common fields keep their
            ' place at the end.
            CommonAddress = Padding & CommonAddress

        Else
            ' When there are too many pipes, the surplus leading fields of the common part are
            ' discarded one at a time.
            For j = 1 To Math.Abs(MissingFields) 'Dispose extra
                ExtractCode(CommonAddress, -1, "|")

            Next
        End If


        FixVariableLines = UniqueAdd & CommonAddress
    End Function

    ''' <summary>
    ''' Returns False when the first character is a digit. Otherwise it returns True when the second
    ''' or third character is a digit. "A1" and "AB1" give True; "ABC", "1A" and "" give False.
    ''' </summary>
    Function DoesItAppearToBeAPostcode(ByVal Text As String) As Boolean

        DoesItAppearToBeAPostcode = False
        If Mid(Text, 1, 1) >= "0" And Mid(Text, 1, 1) <= "9" Then
            Exit Function
        End If
        If Mid(Text, 2, 1) >= "0" And Mid(Text, 2, 1) <= "9" Then
            DoesItAppearToBeAPostcode = True
            Exit Function
        End If
        If Mid(Text, 3, 1) >= "0" And Mid(Text, 3, 1) <= "9" Then
            DoesItAppearToBeAPostcode = True

        End If

    End Function

    ''' <summary>
    ''' Checks each character against 0 to 9 only. An empty string returns True because the loop
    ''' never runs.
    ''' </summary>
    Function StringIsAllNumbers(ByRef Text) As Boolean

        Dim i As Long
        StringIsAllNumbers = False
        For i = 1 To Len(Text)
            If Not (Mid(Text, i, 1) >= "0" And Mid(Text, i, 1) <= "9") Then
                Exit Function
            End If
        Next
        StringIsAllNumbers = True
    End Function


    ''' <summary>
    ''' Collects characters from the end back to the last separator. "12 High Street" gives
    ''' "Street", a trailing separator gives "", and text with no separator comes back whole.
    ''' </summary>
    Public Function ExtractLastWord(ByVal Desc As String, Optional ByVal [char] As String = " ") As String
        On Error Resume Next

        Dim i As Long = 0
        Dim Build As String = ""
        i = Len(Desc)
        For i = Len(Desc) To 1 Step -1
            If Mid(Desc, i, 1) = [char] Then
                Exit For
            End If
            Build = Mid(Desc, i, 1) & Build
        Next
        ExtractLastWord = Build

    End Function

    ''' <summary>
    ''' Copies characters until the NoWords-th separator, which is not included. "a b c" with
    ''' NoWords 2 gives "a b". With fewer separators, or with NoWords at zero or below, the whole
    ''' string is returned, and back-to-back separators each count as a word.
    ''' </summary>
    Public Function GetFirstWords(ByVal Desc As String, Optional ByVal [char] As String = " ", Optional ByVal NoWords As Long = 1) As String
        On Error Resume Next

        Dim i As Long = 0
        Dim Build As String = ""
        Dim WordCount As Long = 0

        For i = 1 To Len(Desc)
            If Mid(Desc, i, 1) = [char] Then
                WordCount = WordCount + 1
                If WordCount = NoWords Then
                    Exit For

                End If
            End If
            Build = Build & Mid(Desc, i, 1)
        Next
        GetFirstWords = Build


    End Function


End Module
