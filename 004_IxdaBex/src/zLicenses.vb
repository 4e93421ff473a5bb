' Keeps a list of licences in an encrypted License.dat under SettupDir, with one pipe-separated
' record per <line>…</line> section, and exposes the fields of whichever record was parsed last.
' Every read goes through load, which decrypts the file and runs ProcessFile. That pass drops
' records that have another COID or are more than 90 days past their end (web ones excepted),
' tallies current internal user counts per data type, and rewrites the file if anything was
' dropped. Add loads, appends a record in the field order LoadLine reads back, saves, and for
' credit licences also records credits.
Imports System.Windows.Forms

Friend Class zLicenses
    Public DataType As String
    Public LicenseType As String
    Public UsersOrCredits As Long
    Public StartDate As Date
    Public EndDate As Date
    Public COID As Long
    Public ComputerNameNo As Long
    Public EvalArea As String
    Public UnlockUniqueID As String
    Public CreditSystem As String
    ''' <summary>
    ''' Holds the decrypted file text; after load it contains only the records ProcessFile kept, and
    ''' save writes it back whole.
    ''' </summary>
    Private FileContents As String
    ''' <summary>
    ''' Concatenation, without separators, of the unlock IDs of every record that parsed in
    ''' ProcessFile's first pass, including ones the second pass then removes.
    ''' </summary>
    Public All_UnlockUniqueID As String
    ''' <summary>
    ''' Per-type internal user totals rebuilt by each load; zero until load has run.
    ''' </summary>
    Public F_Userscount As Long
    Public T_Userscount As Long
    Public Z_Userscount As Long
    Public EvaluationArea As String
    ''' <summary>
    ''' Types other than F, T or Z fall through the Select and return 0, the default for Long.
    ''' </summary>
    Public Function GetUserCountForDataType(ByVal DataType As String) As Long
        Select Case DataType
            Case "F"
                GetUserCountForDataType = F_Userscount
            Case "T"
                GetUserCountForDataType = T_Userscount
            Case "Z"
                GetUserCountForDataType = Z_Userscount
        End Select
    End Function
    Function Add(ByVal COID_ As Long, ByVal DataType_ As String, ByVal LicenseType_ As String, ByVal UsersOrCredits_ As Long, ByVal StartDate_ As Date, ByVal EndDate_ As Date, ByVal EvalArea_ As String, ByVal ComputerNameNo_ As Long, ByVal CreditSystem_ As Integer, ByVal UnlockUniqueID As String) As Object
        ' Loading first means the new record is appended to the cleaned contents, so saving also
        ' persists any removals; an empty file leaves FileContents empty and the new record
        ' becomes the only one.
        load()
        FileContents &= "<line>"
        FileContents &= COID_ & "|"
        FileContents &= DataType_ & "|"
        FileContents &= LicenseType_ & "|"
        FileContents &= UsersOrCredits_ & "|"
        ' Dates are stored as eight digits, year first, which LoadLine turns back with DLLToDate.
        FileContents &= Format(StartDate_, "yyyyMMdd") & "|"
        FileContents &= Format(EndDate_, "yyyyMMdd") & "|"
        FileContents &= EvalArea_ & "|"
        FileContents &= ComputerNameNo_ & "|"
        ' Any nonzero flag marks the record as a credit licence (C), otherwise user-based (U).
        If CreditSystem_ <> 0 Then
            FileContents &= "C"
        Else
            FileContents &= "U"
        End If
        ' The four empty fields after the unlock ID are written but not read by LoadLine, which
        ' stops at the tenth field.
        FileContents &= "|" & UnlockUniqueID & "||||</line>" & vbNewLine
        save()
        If CreditSystem_ <> 0 Then
            'Write some credits.
            Dim Credits As New zCreditLevel
            ' For credit licences the same amount is passed both as the licence amount and as the
            ' last argument.
            Credits.CreditsAdd(DataType_, LicenseType_, UsersOrCredits_, StartDate_, EndDate_, UnlockUniqueID, UsersOrCredits_)
            Credits = Nothing
        End If
        Return True
    End Function
    Private Function LoadLine(ByVal line As String) As Boolean
        Try
            Dim Temp As String = ""
            ' Successive calls take the fields in the order Add writes them; a non-numeric number
            ' field throws, leaving the fields already read overwritten.
            COID = ExtractCode(line, -1, "|")
            DataType = ExtractCode(line, -1, "|")
            LicenseType = ExtractCode(line, -1, "|")
            UsersOrCredits = ExtractCode(line, -1, "|")
            StartDate = DLLToDate(ExtractCode(line, -1, "|"))
            EndDate = DLLToDate(ExtractCode(line, -1, "|"))
            EvalArea = ExtractCode(line, -1, "|")
            ComputerNameNo = ExtractCode(line, -1, "|")
            CreditSystem = ExtractCode(line, -1, "|")
            UnlockUniqueID = ExtractCode(line, -1, "|")
            Return True
        Catch ex As Exception
            ' After the message the function returns False by default, so callers skip the record.
            MsgBox("Error " & ex.Message & " At position : LoadLine", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "Address Lookup .NET assembly")
        End Try
    End Function
    Function LoadListToText() As String
        Dim Section As String
        load()
        LoadListToText = ""
        ' Each call with -1 yields the next section until an empty string ends the loop;
        ' ProcessFile restores FileContents between two such passes.
        Section = HTMLGetSection("<line>", FileContents, "</line>", -1)
        While Section <> ""
            ' GetDescription reads the fields LoadLine just filled, so the two calls must stay in
            ' this order.
            If LoadLine(Section) = True Then LoadListToText = LoadListToText & "  " & GetDescription() & vbNewLine
            Section = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While
    End Function
    Sub LoadListBox(ByVal List As ListBox)
        Dim Section As String
        List.Items.Clear()
        load()
        Section = HTMLGetSection("<line>", FileContents, "</line>", -1)
        While Section <> ""
            If LoadLine(Section) = True Then List.Items.Add(GetDescription)
            'process the xml    
            Section = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While
    End Sub
    Function GetDescription() As String
        GetDescription = ""
        Select Case DataType
            Case "F"
                GetDescription &= "FULL PAF:"
            Case "T"
                GetDescription &= "Thorughfare (Street) PAF:"
            Case "Z"
                GetDescription &= "PostZon:"
            Case "E"
                GetDescription &= "Eval ALL DATA:"
        End Select
        ' Web licences show neither a user count nor an expiry; for internal ones Format renders
        ' 1500 users as 1,500.
        If LicenseType = "W" Then
            GetDescription &= "Web Use:"
        Else
            GetDescription &= "Internal Use:" & Format(UsersOrCredits, "#,##0") & " users"
        End If
        If StartDate > Now Then GetDescription &= ", starting on " & Format(StartDate, "dd MMM yyyy")
        If LicenseType <> "W" Then GetDescription &= ", expires " & Format(EndDate, "dd MMM yyyy")
        If EvalArea <> "" Then
            ' ZZ is treated as every evaluation area, as in ProcessFile.
            If EvalArea <> "ZZ" Then
                GetDescription &= ", Evalutaion Area " & EvalArea
            Else
                GetDescription &= ", ALL Areas"
            End If
        End If
    End Function
    Public Function load() As Boolean
        Dim Section As String = ""
        load = False
        FileContents = ""
        ' ProcessFile then replaces what was read with only the records it keeps.
        FileContents = FileEncrptedFileLoad(SettupDir & "\License.dat")
        If FileContents <> "" Then
            ProcessFile()
            load = True
        End If
    End Function
    Sub DeleteAll()
        ' Overwrites the file with fixed text that holds no <line> sections, so later loads find
        ' no licences.
        FileEncrptedFileSave(SettupDir & "\License.dat", "More shite here and more to follow", 0)
    End Sub
    Private Function save() As Boolean
        FileEncrptedFileSave(SettupDir & "\License.dat", FileContents, 0)
    End Function
    Private Function ProcessFile() As Boolean
        Dim Section As String
        Dim ActiveLicence As Boolean
        'Feedback is to be disabled while the evaluation software is active.
        Dim NoFeedBack As Boolean
        'This does the clean.
        '  figure out how many users in each data file
        '  removes expired licenses (after 90 days)
        '  Works out the paf type unlock code For the unlock.
        Dim TempContents As String
        Dim Code As String
        Dim FoundALicence As Boolean
        Dim DeleteFound As Boolean
        Dim TempLicence As Boolean
        Dim NewContents As String = ""
        ProcessFile = False
        F_Userscount = 0
        T_Userscount = 0
        Z_Userscount = 0
        EvaluationArea = ""
        'Work out the unlock code.
        'Firstly need to work out what if any licenses must be omitted from further processing.
        TempContents = FileContents
        Section = HTMLGetSection("<line>", FileContents, "</line>", -1)
        All_UnlockUniqueID = ""
        While Section <> ""
            Code = Section
            If LoadLine(Section) = True Then
                'CHECK FOR EXPIRED EVALUATION USERS.
                If EndDate > DateAdd("D", -90, Now) Then
                    If DataType = "E" Then NoFeedBack = True
                    If NoFeedBack = True And DataType <> "E" Then FoundALicence = True
                End If
                All_UnlockUniqueID &= UnlockUniqueID
            End If
            Section = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While
        FileContents = TempContents
        Section = HTMLGetSection("<line>", FileContents, "</line>", -1)
        'Get all the user counts etc
        While Section <> ""
            Code = Section
            If LoadLine(Section) = True Then
                TempLicence = 0
                ' Records are kept for 90 days past EndDate: one that ended 30 days ago passes,
                ' one that ended 100 days ago does not, unless it is a web licence.
                If (DateAdd("D", 90, EndDate)) > Now Then TempLicence = True
                'If Is this a web site.
                If LicenseType = "W" Then TempLicence = True
                'If the evaluation licence has not been replaced by something.
                If DataType = "E" And FoundALicence Then TempLicence = False
                ' The stored COID is loaded if not yet known; records whose COID differs as text
                ' are dropped.
                If Val(SundryVars.COID) = 0 Then SundryVars.load(0)
                If CStr(COID) <> SundryVars.COID Then TempLicence = False
                If TempLicence Then 'If the licence is OK.
                    ' Kept records are rebuilt from the raw section text, not from the parsed
                    ' fields.
                    NewContents &= "<line>" & Code & "</line>" & vbNewLine
                    If LicenseType = "I" Then
                        ' Only internal licences active today count, even though records up to 90
                        ' days expired are kept.
                        If (StartDate <= Now And EndDate >= Now) Then
                            Select Case DataType
                                Case "F"
                                    F_Userscount = F_Userscount + UsersOrCredits
                                Case "T"
                                    T_Userscount = T_Userscount + UsersOrCredits
                                Case "Z"
                                    Z_Userscount = Z_Userscount + UsersOrCredits
                                Case "E"
                                    'Accounting for the evaluation licence here.
                                    F_Userscount = 5
                                    T_Userscount = 5
                                    Z_Userscount = 5
                                    If EvalArea = "ZZ" Then
                                        EvaluationArea = "ALL"
                                    Else
                                        EvaluationArea = EvalArea
                                    End If
                            End Select
                        End If
                    End If
                Else
                    'Delete the section.
                    LogActivity("Removed:" & GetDescription(), "", "", "", "", "", "", "", "", "", "")
                    ' The file is saved only when at least one record was dropped.
                    DeleteFound = True
                End If
            End If
            Section = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While
        FileContents = NewContents
        If DeleteFound Then save()
    End Function

End Class
