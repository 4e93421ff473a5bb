''' <summary>
''' Keeps a local store of data credits and talks to a web service about them. zInternet builds GET
''' requests against ServerURL and reads tagged sections such as Confirm out of each reply; a reply
''' without a Confirm section counts as failure. zCreditLevel holds that store as an encrypted file
''' of "&lt;line&gt;" entries. Each public method reloads the file and parses every entry into the
''' shared Current_ fields before acting on it. CreditsUseOne spends a credit, reports web-use
''' balances through InformServerOfCreditLevels, then writes the entries back using WriteLine.
''' </summary>
Public Class zInternet
    ''' <summary>
    ''' Base address for every request. It must be set before any method here is called, because
    ''' each URL is built by appending a path to it.
    ''' </summary>
    Public ServerURL As String
    ''' <summary>
    ''' Returns True only when the reply has a Confirm section; otherwise it returns the default
    ''' False. Lockout, Current_Credits, PackSize and SetEndDate are written back to the caller
    ''' through ByRef.
    ''' </summary>
    Public Function InformServerOfCreditLevels(ByRef COID As Long, ByRef Balance As Long, _
                ByRef name As String, _
                ByRef id As String, _
                ByRef AvgUse As Double, ByRef Lockout As Integer, _
                ByRef EndDate As Date, _
                ByRef DataType As String, _
                ByRef Current_Credits As Long, _
                ByRef SetEndDate As String, ByRef PackSize As Long) As Boolean

        Dim C As String
        Dim D As String
        Dim F As String


        Dim HasModified As Integer
        HasModified = 0

        ' Cleared first so a lockout from an earlier call cannot carry over; only a Confirm of
        ' "NO" sets it.
        Lockout = 0

        Dim URL As String

        URL = ServerURL + "/xmlservice/UpdateLocalLog.aspx"
        URL = URL + "?COID=" & COID
        URL = URL + "&Balance=" + CStr(Balance)
        URL = URL + "&Name=" + name
        URL = URL + "&ID=" + id
        URL = URL + "&AvgUse=" + Format(AvgUse, "#0.00")
        URL = URL + "&end=" + Format(EndDate, "yyyyMMdd")
        URL = URL + "&dt=" + DataType
        ' Besides the balance report, the request sends the age of the local data for this data
        ' type, taken from SundryVars.
        URL = URL + "&ud=" + SundryVars.GetDataAge(DataType)
        D = GetDataFromHTTPRequest(URL)
        C = HTMLGetSection("<Confirm>", D, "</Confirm>", 0)
        ' UCase makes the check case-insensitive. A "NO" still leaves C non-empty, so the reply is
        ' counted as a success and any adjustments below are still applied.
        If UCase(C) = "NO" Then
            Lockout = True
        End If
        If C <> "" Then
            InformServerOfCreditLevels = True
            ' Get any additional data from the server
            F = HTMLGetSection("<incree>", D, "</incree>", 0)
            ' A value of "-1" means no increase. Any other value is added, through Val, to both
            ' the balance and the pack size, so the average-use figure keeps the same base.
            If F <> "-1" Then
                Current_Credits = Current_Credits + Val(F)
                PackSize = PackSize + Val(F)
                HasModified = True
                LogActivity("Incree Credits by :" & Val(F) & " for data type " & DataType, "", "", "", "", "", "")
            End If
            ' Runs after the increase, so a set value overrides it. For example, credits 100 and
            ' pack 500 with incree 50 become 150 and 550, and then set 200 makes both 200.
            F = HTMLGetSection("<set>", D, "</set>", 0)
            If F <> "-1" Then
                Current_Credits = Val(F)
                PackSize = Val(F)
                HasModified = True
                LogActivity("Set Credits to :" & Val(F) & " for data type " & DataType, "", "", "", "", "", "")
            End If
            ' Unlike the two checks above, an empty section rather than "-1" means no new end
            ' date. The trimmed text goes back to the caller unparsed.
            F = HTMLGetSection("<enddate>", D, "</enddate>", 0)
            If F <> "" Then
                SetEndDate = Trim(F)
                HasModified = True
                LogActivity("Adjusted Expire Date:" & Trim(F) & " for data type " & DataType, "", "", "", "", "", "")
            End If

            ' Any change above is confirmed with a second request that carries the adjusted
            ' balance. Its reply is read but not examined.
            If HasModified Then
                URL = ServerURL + "/xmlservice/UpdateLocalStatusSet.aspx"
                URL = URL + "?COID=" & COID
                URL = URL + "&Balance=" + CStr(Current_Credits)
                URL = URL + "&Name=" + name
                URL = URL + "&ID=" + id
                URL = URL + "&AvgUse=" + Format(AvgUse, "#0.00")
                URL = URL + "&end=" + Format(EndDate, "yyyyMMdd")
                URL = URL + "&dt=" + DataType
                D = GetDataFromHTTPRequest(URL)

            End If
        End If

    End Function
    ''' <summary>
    ''' Sends the three local data dates and returns the text of the list section, or the literal
    ''' "FAILED" when the reply has no Confirm.
    ''' </summary>
    Public Function GetUpdateList(ByVal DateOfFullData As String, ByVal DateOfStreetDate As String, ByVal DateOfPostZonData As String)
        Dim URL As String
        Dim D As String
        Dim C As String

        URL = ServerURL + "/xmlservice/UpdateDataList.aspx"
        URL = URL + "?f=" + DateOfFullData
        URL = URL + "&t=" + DateOfStreetDate
        URL = URL + "&z=" + DateOfPostZonData
        D = GetDataFromHTTPRequest(URL)
        C = HTMLGetSection("<Confirm>", D, "</Confirm>", 0)
        If C <> "" Then
            GetUpdateList = HTMLGetSection("<list>", D, "</list>", 0)
        Else
            GetUpdateList = "FAILED"
        End If
    End Function

    ''' <summary>
    ''' Returns the unlockcodes section, or an empty string on failure. A non-zero GetEvaluationFlg
    ''' sends EVAL=1, and zero sends EVAL=0.
    ''' </summary>
    Public Function GetUnlockFromInternet(ByVal COID As Long, _
                                          ByVal SiteCode As String, _
                                          ByVal GetEvaluationFlg As Integer, _
                                          ByVal Description As String, _
                                          ByVal MarkAsAssigned As Integer) As String
        Dim URL As String
        Dim D As String
        Dim C As String
        Dim F As String
        URL = ServerURL + "/xmlservice/GetLocalUnlockCode.aspx"
        If GetEvaluationFlg Then
            URL = URL & "?COID=" & COID & "&SiteCode=" & SiteCode & "&EVAL=" & 1 & "&ASSIGN=" & MarkAsAssigned
        Else
            URL = URL & "?COID=" & COID & "&SiteCode=" & SiteCode & "&EVAL=" & 0 & "&ASSIGN=" & MarkAsAssigned
        End If

        D = GetDataFromHTTPRequest(URL)
        C = HTMLGetSection("<Confirm>", D, "</Confirm>", 0)
        If C <> "" Then
            GetUnlockFromInternet = HTMLGetSection("<unlocklist>", D, "</unlocklist>", 0)
            Description = HTMLGetSection("<unlockdesc>", D, "</unlockdesc>", 0)
            F = HTMLGetSection("<showmessage>", D, "</showmessage>", 0)
            ' An optional server message is shown to the user straight away, in a modal box,
            ' before the function returns.
            If F <> "" Then MsgBox(F, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
        Else
            GetUnlockFromInternet = ""
        End If
    End Function
End Class

''' <summary>
''' Credit ledger stored in PostcodeCrd.dll under SettupDir. The six public totals hold credits from
''' entries active right now, keyed by data type (F, T, Z) and license type (I, W). They are
''' refreshed on every load.
''' </summary>
Public Class zCreditLevel
    Public F_I_Credits As Long
    Public F_W_Credits As Long

    Public T_I_Credits As Long
    Public T_W_Credits As Long

    Public Z_I_Credits As Long
    Public Z_W_Credits As Long

    ''' <summary>
    ''' The whole decrypted file as a run of "&lt;line&gt;…&lt;/line&gt;" entries. ProcessFile and
    ''' CreditsUseOne replace it with a rebuilt copy.
    ''' </summary>
    Private FileContents As String
    ''' <summary>
    ''' Last reporting period sent to the server, as ddMMyyyy plus A or B, as set in CreditsUseOne.
    ''' </summary>
    Private LastContactAttempt As String
    ''' <summary>
    ''' The Current_ fields act as the one entry under work. LoadLine fills them from the file, and
    ''' WriteLine turns them back into text.
    ''' </summary>
    Private Current_UniqueID As String
    Private current_PackSize As Long
    Private Current_DataType As String
    Private Current_LicenseType As String
    Private Current_Credits As Long
    Private Current_EndDate As Date
    Private Current_StartDate As Date

    ''' <summary>
    ''' Loads first so expired entries are pruned and the existing entries are kept. It then appends
    ''' the new entry with a blank last-contact period and saves.
    ''' </summary>
    Public Sub CreditsAdd(ByVal DataType_ As String, ByVal LicenseType_ As String, ByVal Credits_ As Long, ByVal StartDate_ As Date, ByVal EndDate_ As Date, ByVal UniqueID As String, ByVal PackSize As Long)
        load()
        Current_DataType = DataType_
        Current_LicenseType = LicenseType_
        Current_Credits = Credits_
        Current_EndDate = EndDate_
        Current_StartDate = StartDate_
        Current_UniqueID = UniqueID
        current_PackSize = PackSize
        LastContactAttempt = ""
        FileContents += WriteLine()
        save()
        ' Web-use additions record their credit count as the first unlock, and any other license
        ' type records 0.
        If Current_LicenseType = "W" Then
            SundryVars.SetFirstUnlock(Credits_)
        Else
            SundryVars.SetFirstUnlock(0)

        End If
    End Sub

    ''' <summary>
    ''' Fields are read in order: data type, license type, credits, start date, end date, unique ID,
    ''' pack size, last contact. A text credits field that is not a number throws. The error is
    ''' shown and the function returns False, so callers skip that line.
    ''' </summary>
    Private Function LoadLine(ByVal line As String) As Boolean

        ' breaks up a line setting the fields - if a fault then result is false
        Try
            Dim dat As String
            dat = ""

            Current_DataType = ExtractCode(line, -1, "|")
            Current_LicenseType = ExtractCode(line, -1, "|")
            Current_Credits = ExtractCode(line, -1, "|")
            Current_StartDate = DLLToDate(ExtractCode(line, -1, "|"))
            Current_EndDate = DLLToDate(ExtractCode(line, -1, "|"))
            Current_UniqueID = ExtractCode(line, -1, "|")
            ' Val, unlike the implicit conversion used for credits, turns a non-numeric pack size
            ' into 0 rather than throwing.
            current_PackSize = Val(ExtractCode(line, -1, "|"))
            LastContactAttempt = ExtractCode(line, -1, "|")

            LoadLine = True

        Catch ex As Exception
            MsgBox("Error " & ex.Message & " At position : LoadLine", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, ApplicationName)
        End Try

    End Function
    ''' <summary>
    ''' Rebuilds the file contents and recomputes the six totals in one pass.
    ''' </summary>
    Private Function ProcessFile() As Boolean
        Dim HasRemovedOldEntry As Integer
        F_I_Credits = 0
        F_W_Credits = 0
        T_I_Credits = 0
        T_W_Credits = 0
        Z_I_Credits = 0
        Z_W_Credits = 0


        Dim tLine As String
        Dim line As String
        Dim OrigFile As String
        Dim IncludeEntry As Integer

        Dim RebuildString As String = ""
        ' For each entry do : load the values then process data, and maybe skip the entry
        ' so that it is not added to rebuild file

        OrigFile = FileContents
        ' The loop expects each call with -1 to give the next entry and to end with an empty
        ' string.
        line = HTMLGetSection("<line>", FileContents, "</line>", -1)
        While line <> ""
            tLine = line
            If LoadLine(line) = True Then
                IncludeEntry = 0
                ' Web-use entries are kept even after their end date, and internal entries only
                ' until it. An expired internal entry is dropped and logged.
                If (Current_EndDate >= Now Or Current_LicenseType = "W") Then
                    IncludeEntry = True
                End If
                If IncludeEntry Then
                    RebuildString = RebuildString & "<line>" & tLine & "</line>" & vbCrLf

                    ' Only entries whose start is past and whose end is not yet reached add to the
                    ' totals. A kept web entry that has expired contributes nothing.
                    If Current_StartDate <= Now Then
                        If Current_EndDate >= Now Then
                            ' this is an active license
                            Select Case Current_LicenseType
                                Case "I"
                                    Select Case Current_DataType
                                        Case "F"
                                            F_I_Credits += Current_Credits
                                        Case "T"
                                            T_I_Credits += Current_Credits
                                        Case "Z"
                                            Z_I_Credits += Current_Credits
                                    End Select

                                Case "W"
                                    Select Case Current_DataType
                                        Case "F"
                                            F_W_Credits += Current_Credits
                                        Case "T"

                                            T_W_Credits += Current_Credits
                                        Case "Z"
                                            Z_W_Credits += Current_Credits
                                    End Select
                            End Select
                        End If
                    End If
                Else
                    HasRemovedOldEntry = True
                    LogActivity("Removed:" & GetDescription(), "", "", "", "", "", "")
                End If

            End If
            ' A line that fails LoadLine is left out of RebuildString, but that alone does not
            ' trigger a save.
            line = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While

        FileContents = RebuildString
        ' The file is rewritten only when an expired entry was dropped.
        If HasRemovedOldEntry Then save()
    End Function
    Public Function GetDescription() As String
        ' Uses whichever entry was last parsed, so it is meaningful only right after LoadLine.
        GetDescription = Current_DataType & " " & Current_LicenseType & " " & Current_Credits & " " & Format(Current_EndDate, "dd MMM yyyy")
    End Function
    ''' <summary>
    ''' Returns True only when the file has content. With an empty file, ProcessFile is not run and
    ''' the totals are not reset.
    ''' </summary>
    Public Function load() As Boolean
        ' we extract the entire file and look for each line that is valid
        Dim CreditLevels As Integer = 0
        FileContents = ""

        FileContents = FileEncrptedFileLoad(SettupDir & "\PostcodeCrd.dll")
        If FileContents <> "" Then
            ProcessFile()
            load = True
        End If
    End Function
    Public Sub DeleteAll()
        FileEncrptedFileSave(SettupDir & "\PostcodeCrd.dll", "More shite here and more to follow", -1)

    End Sub
    Private Function save() As Boolean
        FileEncrptedFileSave(SettupDir & "\PostcodeCrd.dll", FileContents, -1)

    End Function

    ''' <summary>
    ''' Reloads so the totals reflect the file and the current time. Unknown type codes leave the
    ''' default of 0.
    ''' </summary>
    Public Function CreditsGetLevel(ByVal DataType As String, ByVal LicenseType As String) As Long
        load()
        Select Case LicenseType
            Case "I"
                Select Case DataType
                    Case "F"
                        CreditsGetLevel = F_I_Credits
                    Case "T"
                        CreditsGetLevel = T_I_Credits
                    Case "Z"
                        CreditsGetLevel = Z_I_Credits
                End Select
            Case "W"
                Select Case DataType
                    Case "F"
                        CreditsGetLevel = F_W_Credits
                    Case "T"
                        CreditsGetLevel = T_W_Credits
                    Case "Z"
                        CreditsGetLevel = Z_W_Credits
                End Select
        End Select
        ' Negative balances stored in the file are reported as 0.
        If CreditsGetLevel < 0 Then CreditsGetLevel = 0
    End Function

    ''' <summary>
    ''' Deducts one credit from each matching entry that has started, rather than from the first
    ''' match only. It then rewrites every parsed entry.
    ''' </summary>
    Public Function CreditsUseOne(ByVal COID As Long, _
                                    ByVal DataType As String, _
                                    ByVal LicenseType As String, _
                                   ByVal UniqueID As String, _
                                         ByVal Avg As Double, _
                                         ByVal ComputerName As String, _
                                         ByVal CreditBalanceHasChanged As Integer) As Long
        Dim line As String
        Dim OrigFile As String
        Dim IncludeEntry As Integer
        Dim RebuildString As String = ""
        Dim DateComp As String
        Dim FirstUnlock As Integer
        Dim tLine As String
        load()

        ' Loads the credits structure
        ' Searches for correct dates and reduces the credit
        ' when a match is found
        ' The morning and evening are to be treated as different 
        ' reporting periods

        If Hour(Now) < 17 Then
            DateComp = Format(Now, "ddMMyyyy") & "A"
        Else
            DateComp = Format(Now, "ddMMyyyy") & "B"
        End If
        OrigFile = FileContents
        line = HTMLGetSection("<line>", FileContents, "</line>", -1)
        While line <> ""
            tLine = line

            If LoadLine(line) = True Then
                If DataType = Current_DataType And LicenseType = Current_LicenseType Then
                    If Current_StartDate <= Now Then
                        ' this is an active license
                        If Current_Credits > 0 Then
                            ' An entry past its end date is zeroed, not decremented. An entry
                            ' already at 0 or below is set to exactly 0.
                            If (Current_EndDate >= Now) Then
                                Current_Credits = Current_Credits - 1
                            Else
                                Current_Credits = 0
                            End If
                        Else
                            Current_Credits = 0
                        End If
                        UniqueID = Current_UniqueID

                        Dim Diff As Long
                        ' Days since the start, counted as at least 1. For example, pack 500 with
                        ' 440 left after 6 days gives an average of 10 per day.
                        Diff = DateDiff("d", Current_StartDate, Now)
                        If Diff = 0 Then Diff = 1
                        Avg = ((current_PackSize - Current_Credits) / Diff)


                        ' Web entries report at most once per period. Running out of credits or
                        ' passing the end date forces a report on every use. LastContactAttempt is
                        ' set before the call, so a failed call does not repeat the report within
                        ' the same period.
                        If ((DateComp <> LastContactAttempt Or Current_Credits < 1 Or Current_EndDate < Now) And LicenseType = "W") Then
                            LastContactAttempt = DateComp

                            Dim LockOut As Integer
                            Dim OrigPointer As Long
                            Dim InCreaseDate As String = ""
                            Dim EndDate As String
                            OrigPointer = Current_Credits
                            ' Current_Credits is passed as both the reported balance and the value
                            ' to adjust, so a server increase or set lands directly in this entry.
                            If Internet.InformServerOfCreditLevels(COID, Current_Credits, ComputerName, UniqueID, Avg, LockOut, Current_EndDate, Current_DataType, Current_Credits, InCreaseDate, current_PackSize) Then
                                If SundryVars.CannotContactServer > 0 Then SundryVars.SetCannotContactServer(0)
                            Else
                                ' Consecutive failures are counted across calls. The 21st failure
                                ' in a row sets the lockout, and any success resets the count.
                                SundryVars.SetCannotContactServer(SundryVars.CannotContactServer + 1)
                                If SundryVars.CannotContactServer > 20 Then SundryVars.SetLockOut(True)

                            End If
                            ' The server's end date comes as yyyyMMdd text and is converted with
                            ' the same routine that reads stored dates.
                            If InCreaseDate <> "" Then Current_EndDate = DLLToDate(InCreaseDate)
                            If OrigPointer <> Current_Credits Then CreditBalanceHasChanged = True
                            If LockOut Then SundryVars.SetLockOut(True)
                        End If

                    End If
                    IncludeEntry = True
                End If
                ' WriteLine serialises the Current_ fields, so it must follow LoadLine. Each
                ' parsed entry, matched or not, is written back in this normal form.
                RebuildString += WriteLine()

            End If
            line = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While
        FileContents = RebuildString
        ' Saves only when at least one entry matched both type codes. Otherwise the file is left
        ' as it was.
        If IncludeEntry Then save()

    End Function
    ''' <summary>
    ''' Gives a readable summary, one row per parsed entry, with the same daily average as
    ''' CreditsUseOne. It returns an empty string when no entry could be parsed.
    ''' </summary>
    Public Function LoadToText() As String
        Dim LoadedLine As Integer
        Dim line As String

        load()

        line = HTMLGetSection("<line>", FileContents, "</line>", -1)
        LoadToText = "Credits:" & vbCrLf

        While line <> ""

            If LoadLine(line) = True Then

                LoadedLine = True

                Dim DType As String = ""
                Dim LType As String = ""
                ' Any license code other than "I" is labelled web use.
                If Current_LicenseType = "I" Then
                    LType = "Internal Use"
                Else
                    LType = "Web Use"
                End If

                Select Case Current_DataType
                    Case "F"
                        DType = "Full"
                    Case "T"
                        DType = "Street"
                    Case "Z"
                        DType = "PostZon"
                End Select

                Dim Diff As Long
                Dim Avg As Double
                Diff = DateDiff("d", Current_StartDate, Now)
                If Diff = 0 Then Diff = 1
                Avg = ((current_PackSize - Current_Credits) / Diff)


                LoadToText &= DType & " data for " & LType & ", Balance = " & Format(Current_Credits, "#,##0") & " expire " & Format(Current_EndDate, "dd MMM yyyy") & " avg " & Avg & " per day " & vbCrLf
            End If
            line = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While
        LoadToText &= vbCrLf

        If Not LoadedLine Then LoadToText = ""
    End Function
    ''' <summary>
    ''' Produces one entry with dates as yyyyMMdd and the last-contact period as the eighth field.
    ''' Four empty fields follow, and the entry ends with CRLF after the closing tag. LoadLine reads
    ''' the fields back in this order.
    ''' </summary>
    Public Function WriteLine() As String
        WriteLine = "<line>"
        WriteLine = WriteLine & Current_DataType & "|"
        WriteLine = WriteLine & Current_LicenseType & "|"
        WriteLine = WriteLine & Current_Credits & "|"
        WriteLine = WriteLine & Format(Current_StartDate, "yyyyMMdd") & "|"
        WriteLine = WriteLine & Format(Current_EndDate, "yyyyMMdd") & "|"
        WriteLine = WriteLine & Current_UniqueID & "|" & current_PackSize & "|" & LastContactAttempt & "||||"
        WriteLine = WriteLine & "</line>" & vbCrLf
    End Function
    Public Function CheckWithServer() As Boolean

    End Function
End Class
