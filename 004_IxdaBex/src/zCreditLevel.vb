Friend Class zCreditLevel
    ''' <summary>
    ''' These six totals hold, for each data type and licence pair, the sum of balances on lines
    ''' whose date window covers now. ProcessFile zeroes and refills them on every load.
    ''' </summary>
    Public F_I_Credits As Int64
    Public F_W_Credits As Int64

    Public T_I_Credits As Int64
    Public T_W_Credits As Int64

    Public Z_I_Credits As Int64
    Public Z_W_Credits As Int64

    ''' <summary>
    ''' Holds the whole decrypted file as concatenated &lt;line&gt; records. ProcessFile and
    ''' CreditsUseOne rebuild it before save writes it back.
    ''' </summary>
    Private FileContents As String
    ''' <summary>
    ''' Half-day tag of the last server report for the record being processed. CreditsUseOne
    ''' compares it with the current tag to limit contacts.
    ''' </summary>
    Private LastContactAttempt As String
    Private Current_UniqueID As String
    Private current_PackSize As Int64

    ''' <summary>
    ''' The Current_ fields hold one parsed record at a time and are shared by LoadLine, WriteLine
    ''' and GetDescription, so each LoadLine call overwrites what an earlier caller left.
    ''' </summary>
    Private Current_DataType As String      'F,T,Z
    Private Current_LicenseType As String   'I,W
    Private Current_Credits As Int64
    Private Current_EndDate As Date
    Private Current_StartDate As Date

    Public Sub CreditsAdd(ByVal DataType_ As String, ByVal LicenseType_ As String, ByVal Credits_ As Int64, ByVal StartDate_ As Date, ByVal EndDate_ As Date, ByVal UniqueID As String, ByVal PackSize As Int64)
        load()
        Current_DataType = DataType_
        Current_LicenseType = LicenseType_
        Current_Credits = Credits_
        Current_EndDate = EndDate_
        Current_StartDate = StartDate_
        Current_UniqueID = UniqueID
        current_PackSize = PackSize
        ' Clearing the tag means it cannot match the current half-day tag, so the first
        ' CreditsUseOne on a new W record reports to the server.
        LastContactAttempt = ""
        FileContents = FileContents & WriteLine()
        save()
        ' Only a W purchase passes its credit count on; any other licence passes Nothing.
        SundryVars.SetFirstUnlock(If(Current_LicenseType = "W", Credits_, Nothing))
    End Sub

    Private Function LoadLine(ByVal line As String) As Boolean
        Try
            Dim TempStr As String

            TempStr = ""

            ' Fields are read in WriteLine's order: data type, licence, credits, start, end, id,
            ' pack size, last contact tag. The trailing empty fields are never read.
            Current_DataType = ExtractCode(line, -1, "|")
            Current_LicenseType = ExtractCode(line, -1, "|")
            ' Non-numeric credits text throws here; the catch shows a message and the function
            ' returns its default False, so callers skip the line. Val on the pack size gives 0
            ' for non-numeric text instead.
            Current_Credits = ExtractCode(line, -1, "|")
            Current_StartDate = DLLToDate(ExtractCode(line, -1, "|"))
            Current_EndDate = DLLToDate(ExtractCode(line, -1, "|"))
            Current_UniqueID = ExtractCode(line, -1, "|")
            current_PackSize = Val(ExtractCode(line, -1, "|"))
            LastContactAttempt = ExtractCode(line, -1, "|")

            Return True
        Catch ex As Exception
            MsgBox("Error " + ex.Message + " At position : LoadLine", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "TelteLix .NET assembly")
        End Try
    End Function

    Private Function ProcessFile() As Boolean
        Dim TempLine As String
        Dim OrigTempLine As String
        Dim TempStr2 As String
        Dim ContinueProcess As Integer
        Dim Removed As Integer
        Dim NewFileContents As String
        ' Totals are reset first so that repeated loads do not add up.
        F_I_Credits = 0
        F_W_Credits = 0
        T_I_Credits = 0
        T_W_Credits = 0
        Z_I_Credits = 0
        Z_W_Credits = 0

        NewFileContents = ""
        TempStr2 = FileContents
        ' The loop relies on each call returning the next <line> body and an empty string once
        ' none remain.
        TempLine = HTMLGetSection("<line>", FileContents, "</line>", -1)
        While TempLine <> ""
            OrigTempLine = TempLine
            If LoadLine(TempLine) Then
                ContinueProcess = 0
                If Current_EndDate >= Now Or Current_LicenseType = "W" Then
                    ContinueProcess = True
                End If
                If ContinueProcess Then
                    ' The kept record is copied as read, not rewritten. A line that fails to parse
                    ' is never appended, so it vanishes from the in-memory contents without a log
                    ' entry.
                    NewFileContents = NewFileContents & "<line>" & OrigTempLine & "</line>" & vbCrLf
                    ' A kept line counts toward the totals only inside its window: a line starting
                    ' tomorrow or ending yesterday is stored but adds nothing.
                    If Current_StartDate <= Now Then        'std date must be less than or equal to today
                        If Current_EndDate >= Now Then      'end date must be greater than or equal to today
                            Select Case Current_LicenseType
                                Case "I"
                                    Select Case Current_DataType
                                        Case "F" : F_I_Credits = F_I_Credits + Current_Credits
                                        Case "T" : T_I_Credits = T_I_Credits + Current_Credits
                                        Case "Z" : Z_I_Credits = Z_I_Credits + Current_Credits
                                    End Select
                                Case "W"
                                    Select Case Current_DataType
                                        Case "F" : F_W_Credits = F_W_Credits + Current_Credits
                                        Case "T" : T_W_Credits = T_W_Credits + Current_Credits
                                        Case "Z" : Z_W_Credits = Z_W_Credits + Current_Credits
                                    End Select
                            End Select
                        End If
                    End If
                Else
                    Removed = True
                    LogActivity("Removed:" & GetDescription(), "", "", "", "", "", "", "", "", "", "")
                End If
            End If
            TempLine = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While
        FileContents = NewFileContents
        ' The file is rewritten only when a line was purged; otherwise the disk copy stays as
        ' read.
        If Removed Then save()
    End Function

    ''' <summary>
    ''' Describes whichever record was parsed last: type, licence, balance, then the end date as
    ''' day, short month and year.
    ''' </summary>
    Public Function GetDescription() As String
        GetDescription = Current_DataType & " " & Current_LicenseType & " " & Current_Credits & " " & Format(Current_EndDate, "dd MMM yyyy")
    End Function

    ''' <summary>
    ''' An empty file skips ProcessFile, so the totals keep their earlier values and the function
    ''' returns its default False.
    ''' </summary>
    Public Function load() As Boolean
        Dim Counter As Integer

        Counter = 0
        FileContents = ""
        FileContents = FileEncrptedFileLoad(SettupDir & "\PostcodeCrd.dll")
        If FileContents <> "" Then
            ProcessFile()
            load = True
        End If
    End Function

    ''' <summary>
    ''' Writes a fixed text with no &lt;line&gt; markers, so later loads find no records and every
    ''' total ends at zero.
    ''' </summary>
    Public Sub DeleteAll()
        FileEncrptedFileSave(SettupDir & "\PostcodeCrd.dll", "More shite here and more to follow", -1)
    End Sub

    Private Function save() As Boolean
        FileEncrptedFileSave(SettupDir & "\PostcodeCrd.dll", FileContents, -1)
    End Function

    ''' <summary>
    ''' Reloads so the answer reflects the file now. An unknown type or licence leaves the default
    ''' 0, and a negative sum is reported as 0.
    ''' </summary>
    Public Function CreditsGetLevel(ByVal DataType As String, ByVal LicenseType As String) As Int64
        load()
        Select Case LicenseType
            Case "I"
                Select Case DataType
                    Case "F" : CreditsGetLevel = F_I_Credits
                    Case "T" : CreditsGetLevel = T_I_Credits
                    Case "Z" : CreditsGetLevel = Z_I_Credits
                End Select
            Case "W"
                Select Case DataType
                    Case "F" : CreditsGetLevel = F_W_Credits
                    Case "T" : CreditsGetLevel = T_W_Credits
                    Case "Z" : CreditsGetLevel = Z_W_Credits
                End Select
        End Select
        If CreditsGetLevel < 0 Then CreditsGetLevel = 0
    End Function

    Public Function CreditsUseOne(ByVal COID As Int64, ByVal DataType As String, ByVal LicenseType As String, ByVal UniqueID As String, ByVal Avg As Double, ByVal ComputerName As String, ByVal CreditBalanceHasChanged As Integer) As Int64
        Dim TempStr As String
        Dim TempStr8 As Int64
        Dim TempLine As String
        Dim TempStr2 As String
        Dim ContinueProcess As Integer
        Dim NewFileContents As String
        Dim DaysDiff As Int64
        Dim ReplyBalList As Integer
        Dim TempStr0 As String


        load() 'reload

        NewFileContents = ""
        ' Before 17:00 the tag ends in A, from 17:00 in B. An unchanged W line is therefore
        ' reported at most once per tag.
        If Hour(Now) < 17 Then
            TempStr = Format(Now(), "ddMMyyyy") & "A"
        Else
            TempStr = Format(Now(), "ddMMyyyy") & "B"
        End If

        TempStr2 = FileContents
        TempLine = HTMLGetSection("<line>", FileContents, "</line>", -1)
        While TempLine <> ""
            If LoadLine(TempLine) Then
                ' Each started line matching both type and licence is charged one credit, so two
                ' matching packs each lose one on a single call.
                If DataType = Current_DataType And LicenseType = Current_LicenseType Then

                    'correct start date is AFTER todays date, do not use if not started yet
                    If Current_StartDate <= Now Then
                        ' An expired line, or one already at or below zero, is set to 0 instead of
                        ' being decremented.
                        If Current_Credits > 0 Then
                            If Current_EndDate >= Now Then
                                Current_Credits = Current_Credits - 1
                            Else
                                Current_Credits = 0
                            End If
                        Else
                            Current_Credits = 0
                        End If
                        UniqueID = Current_UniqueID
                        ' Example: pack 1000, balance now 700, started 30 days ago gives (1000 -
                        ' 700) / 30 = 10 per day. A line started today is treated as 1 day, giving
                        ' 300.
                        DaysDiff = DateDiff("d", Current_StartDate, Now)
                        If DaysDiff = 0 Then DaysDiff = 1
                        Avg = current_PackSize - Current_Credits
                        Avg = Avg / DaysDiff

                        'End date always needs checking
                        If (TempStr <> LastContactAttempt Or _
                            Current_Credits < 1 Or _
                            Current_EndDate < Now) And _
                            LicenseType = "W" Then
                            ' Only W lines report. A report is also forced when the balance is
                            ' below 1 or the line has expired, even within the same tag.
                            LastContactAttempt = TempStr

                            TempStr0 = ""
                            ' Snapshot of the balance, because Current_Credits is passed by
                            ' reference as both Balance and the credits argument and the server
                            ' may raise or replace it.
                            TempStr8 = Current_Credits
                            ' A successful contact resets the failure count; each failure adds
                            ' one, and the 21st in a row sets lockout.
                            If Internet.InformServerOfCreditLevels(COID, Current_Credits, ComputerName, UniqueID, Avg, ReplyBalList, Current_EndDate, Current_DataType, Current_Credits, TempStr0, current_PackSize) Then
                                If SundryVars.CannotContactServer > 0 Then SundryVars.SetCannotContactServer(0)
                            Else
                                SundryVars.SetCannotContactServer(SundryVars.CannotContactServer + 1)
                                If SundryVars.CannotContactServer > 20 Then
                                    SundryVars.SetLockOut(True)
                                End If
                            End If
                            ' A date returned by the server replaces the end date before the
                            ' record is rewritten.
                            If TempStr0 <> "" Then Current_EndDate = DLLToDate(TempStr0)
                            If TempStr8 <> Current_Credits Then CreditBalanceHasChanged = True
                            ' ReplyBalList receives the server's refusal flag; a "NO" confirmation
                            ' locks the program out.
                            If ReplyBalList Then SundryVars.SetLockOut(True)
                        End If
                        ContinueProcess = True
                    End If
                End If
                ' Every parsed record is rewritten, matching or not, so changed balances, dates,
                ' pack sizes and tags all reach the file. A line that fails to parse is not
                ' carried over.
                NewFileContents = NewFileContents & WriteLine()
            End If
            TempLine = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While
        FileContents = NewFileContents
        ' The file is saved only when at least one matching started line was found.
        If ContinueProcess Then
            save()
        End If

    End Function

    Public Function LoadToText() As String
        Dim TempLine As String
        Dim ThereAreEntries As Integer

        load() 'reload

        TempLine = HTMLGetSection("<line>", FileContents, "</line>", -1)
        ' Returns an empty string when no record parses. Otherwise it gives a heading and one row
        ' per stored record, including expired W lines, with the same per-day average rule as
        ' CreditsUseOne.
        LoadToText = "Credits:" & vbCrLf
        While TempLine <> ""
            If LoadLine(TempLine) Then
                ThereAreEntries = True
                Dim DataType As String = ""
                Dim LicenseType As String = ""
                If Current_LicenseType = "I" Then LicenseType = "Internal Use" Else LicenseType = "Web Use"

                Dim Avg As Double
                Dim DaysDiff As Int64
                Select Case Current_DataType
                    Case "F" : DataType = "Full"
                    Case "T" : DataType = "Street"
                    Case "Z" : DataType = "PostZon"
                End Select
                DaysDiff = DateDiff("d", Current_StartDate, Now)
                If DaysDiff = 0 Then DaysDiff = 1
                Avg = current_PackSize - Current_Credits
                Avg = Avg / DaysDiff
                LoadToText = LoadToText & DataType & " data for " & LicenseType & ", Balance = " & Format(Current_Credits, "#,##0") & " expire " & Format(Current_EndDate, "dd MMM yyyy") & " avg " & Avg & " per day " & vbCrLf
            End If
            TempLine = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While
        LoadToText = LoadToText & vbCrLf
        If Not ThereAreEntries Then LoadToText = ""
    End Function

    Public Function WriteLine() As String
        Dim TempStr As String

        ' Builds the record LoadLine expects, with dates as yyyyMMdd, four empty padding fields
        ' and a closing CRLF.
        TempStr = "<line>"
        TempStr = TempStr & Current_DataType & "|"
        TempStr = TempStr & Current_LicenseType & "|"
        TempStr = TempStr & Current_Credits & "|"
        TempStr = TempStr & Format(Current_StartDate, "yyyyMMdd") & "|"
        TempStr = TempStr & Format(Current_EndDate, "yyyyMMdd") & "|"
        TempStr = TempStr & Current_UniqueID & "|" & current_PackSize & "|" & LastContactAttempt & "||||</line>" & vbCrLf

        Return TempStr
    End Function

    Public Function CheckWithServer() As Boolean


    End Function
End Class
