''' <summary>
''' Talks to the licensing web service with HTTP GET requests and reads each reply by pulling tagged
''' sections out of the response text. InformServerOfCreditLevels reports a balance and hands server
''' adjustments back through its ByRef arguments, which CreditsUseOne then stores. GetUpdateList and
''' GetUnlockFromInternet fetch a data update list and unlock codes. A reply counts only when it
''' carries a non-empty Confirm section.
''' </summary>
Friend Class zInternet
    Public ServerURL As String
    Public Function InformServerOfCreditLevels(ByRef COID As Int64, ByRef Balance As Int64, ByRef name As String, ByRef id As String, ByRef AvgUse As Double, ByRef Lockout As Integer, ByRef EndDate As Date, ByRef DataType As String, ByRef Current_Credits As Int64, ByRef SetEndDate As String, ByRef PackSize As Int64) As Boolean
        Dim x As String
        Dim b As String
        Dim s As String
        Dim Reply As Integer = 0
        ' Cleared first so the flag reflects only this reply.
        Lockout = 0

        x = ServerURL & "/xmlservice/UpdateLocalLog.aspx"
        x = x & "?COID=" & COID & "&Balance=" & Balance
        x = x & "&Name=" & name & "&ID=" & id
        x = x & "&AvgUse=" & Format(AvgUse, "#0.00")
        x = x & "&end=" & Format(EndDate, "yyyyMMdd")
        x = x & "&dt=" & DataType
        x = x & "&ud=" & SundryVars.GetDataAge(DataType)
        b = GetDataFromHTTPRequest(x)

        s = HTMLGetSection("<Confirm>", b, "</Confirm>", 0)
        ' "NO" in any letter case sets Lockout, even though the non-empty reply still counts as a
        ' successful contact.
        If UCase(s) = "NO" Then Lockout = True


        ' Without Confirm the function returns its default False, which CreditsUseOne counts as a
        ' failed contact.
        If s <> "" Then
            InformServerOfCreditLevels = True


            s = HTMLGetSection("<incree>", b, "</incree>", 0)
            ' "-1" means no increase. Otherwise the balance and pack size rise by the amount:
            ' balance 50 and pack 1000 with 100 become 150 and 1100.
            If s <> "-1" Then
                Current_Credits = Current_Credits + Val(s)
                PackSize = PackSize + Val(s)
                Reply = True
                LogActivity("Incree Credits by :" & Val(s) & " for data type " & DataType, "", "", "", "", "", "", "", "", "", "")
            End If

            s = HTMLGetSection("<set>", b, "</set>", 0)
            ' Checked after the increase, so when both are sent the set value wins for both the
            ' balance and the pack size.
            If s <> "-1" Then
                Current_Credits = Val(s)
                PackSize = Val(s)
                Reply = True
                LogActivity("Set Credits to :" & Val(s) & " for data type " & DataType, "", "", "", "", "", "", "", "", "", "")
            End If

            s = HTMLGetSection("<enddate>", b, "</enddate>", 0)
            ' The new end date is handed back as trimmed text in SetEndDate; CreditsUseOne
            ' converts it.
            If s <> "" Then
                SetEndDate = Trim(s)
                Reply = True
                LogActivity("Adjusted Expire Date:" & Trim(s) & " for data type " & DataType, "", "", "", "", "", "", "", "", "", "")
            End If

            ' After any change, a second request reports the updated balance. Its reply is not
            ' read, and the end date sent is still the one passed in.
            If Reply Then
                x = ServerURL & "/xmlservice/UpdateLocalStatusSet.aspx"
                x = x & "?COID=" & COID & "&Balance=" & Current_Credits & "&Name=" & name & "&ID=" & id
                x = x & "&AvgUse=" & Format(AvgUse, "#0.00")
                x = x & "&end=" & Format(EndDate, "yyyyMMdd")
                x = x & "&dt=" & DataType
                b = GetDataFromHTTPRequest(x)

            End If
        End If

    End Function

    Public Function GetUpdateList(ByVal DateOfFullData As String, ByVal DateOfStreetDate As String, ByVal DateOfPostZonData As String)

        Dim x As String
        Dim Confirm As String
        Dim Response As String

        x = ServerURL & "/xmlservice/UpdateDataList.aspx"
        x = x & "?f=" & DateOfFullData
        x = x & "&t=" & DateOfStreetDate
        x = x & "&z=" & DateOfPostZonData
        Response = GetDataFromHTTPRequest(x)
        Confirm = HTMLGetSection("<Confirm>", Response, "</Confirm>", 0)

        ' Callers must test for the literal "FAILED", which is returned when Confirm is absent.
        If Confirm <> "" Then
            Return HTMLGetSection("<list>", Response, "</list>", 0)
        Else
            Return "FAILED"
        End If


    End Function
    Public Function GetUnlockFromInternet(ByVal COID As Int64, ByVal SiteCode As String, ByVal GetEvaluationFlg As Integer, ByVal Description As String, ByVal MarkAsAssigned As Integer) As String
        Dim x As String
        Dim r As String
        Dim c As String
        Dim RetValue As String

        x = ServerURL & "/xmlservice/GetLocalUnlockCode.aspx"
        ' Any non-zero flag is sent as EVAL=1, zero as EVAL=0.
        If GetEvaluationFlg Then
            x = x & "?COID=" & COID & "&SiteCode=" & SiteCode & "&EVAL=" & 1 & "&ASSIGN=" & MarkAsAssigned
        Else
            x = x & "?COID=" & COID & "&SiteCode=" & SiteCode & "&EVAL=" & 0 & "&ASSIGN=" & MarkAsAssigned
        End If
        r = GetDataFromHTTPRequest(x)
        c = HTMLGetSection("<Confirm>", r, "</Confirm>", 0)
        If c <> "" Then
            RetValue = HTMLGetSection("<unlocklist>", r, "</unlocklist>", 0)
            Description = HTMLGetSection("<unlockdesc>", r, "</unlockdesc>", 0)
            c = HTMLGetSection("<showmessage>", r, "</showmessage>", 0)
            ' A non-empty showmessage section is shown in a message box before the codes are
            ' returned.
            If c <> "" Then
                MsgBox(c, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
            End If
        Else
            ' An empty string means no confirmed reply.
            RetValue = ""
        End If
        Return RetValue
    End Function
End Class
