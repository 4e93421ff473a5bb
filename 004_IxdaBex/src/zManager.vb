' Answers licence questions for the address-data features: whether the three PAF data files are
' present, what the data versions, licences and credit balances are, and whether a single search
' may run. GetSummary and GetDetailedSummary build display text, storing each data file's version
' through the shared SundryVars object so it is persisted to License2.dat. CanWeDoSearch is the
' gate before a search. It checks the lockout flag and loads licences, then chooses between
' web-use credit balances, evaluation-area limits, internal-use credits or per-machine user
' counts. Most public entry points first call CheckIfLicenseExistsAndCreate so License2.dat exists
' before anything reads it.
Imports System.Data.OleDb

Friend Class zManager

    Public LicenseSummary As String
    Public SystemSummary As String

    ''' <summary>
    ''' Win32 call that writes the remote name of a mapped local device such as "Z:" into the
    ''' caller's string buffer.
    ''' </summary>
    Private Declare Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" (ByVal lpszLocalName As String, ByVal lpszRemoteName As String, ByRef cbRemoteName As Integer) As Integer

    ''' <summary>
    ''' True when at least one of the three data files exists in SettupDir; otherwise the default
    ''' False is returned.
    ''' </summary>
    Public Function AreDataFilesInPlace() As Boolean

        If FileExists(SettupDir + "\PAF_FULL.dat") Then AreDataFilesInPlace = True
        If FileExists(SettupDir + "\PAF_THOURGHFARE.dat") Then AreDataFilesInPlace = True
        If FileExists(SettupDir + "\PAF_POSTZON.dat") Then AreDataFilesInPlace = True

    End Function


    ''' <summary>
    ''' Fills LicenseSummary and SystemSummary. File presence is checked in SettupDir, but the
    ''' version is read from path, so the two are expected to name the same folder. For each present
    ''' file the version text is saved to License2.dat through SundryVars, then converted with
    ''' DLLToDate for display.
    ''' </summary>
    Public Sub GetSummary(ByVal path As String)
        Dim DT As Date

        CheckIfLicenseExistsAndCreate()

        Dim C As zCreditLevel = New zCreditLevel
        C.load()

        Dim ST As String = ""
        Dim ST2 As String = ""

        ' Data F
        If FileExists(SettupDir + "\PAF_FULL.dat") Then
            SundryVars.SetData_UpdateDate_F(GetLastUpdateFULL(path))
            DT = DLLToDate(SundryVars.Data_UpdateDate_F)
            ST = ST & "  Full PAF data present" & vbNewLine & "  Last updated:" & Format$(DT, "dd MMM yyyy") & vbNewLine

            ST2 = ""
            ' Parts are joined with ", ": 5 users and 1200 internal credits give "5 Internal Use
            ' users, 1,200 Internal Use credits". Licenses here is the shared instance.
            If Licenses.F_Userscount > 0 Then ST2 = ST2 & Licenses.F_Userscount & " Internal Use users"

            If C.F_I_Credits > 0 Then
                If ST2 <> "" Then ST2 = ST2 & ", "
                ST2 = ST2 & Format$(C.F_I_Credits, "#,##0") & " Internal Use credits"
            End If
            If C.F_W_Credits > 0 Then
                If ST2 <> "" Then ST2 = ST2 & ", "
                ST2 = ST2 & Format$(C.F_W_Credits, "#,##0") & " Web Use credits"
            End If
            If Licenses.EvaluationArea <> "" Then
                If ST2 <> "" Then ST2 = ST2 & ", "
                ST2 = ST2 & " Eval area " & Licenses.EvaluationArea
            End If
            ' Each block ends with a blank line. When no part was added, ST2 stays empty and only
            ' the indent and a line break are appended.
            If ST2 <> "" Then ST2 = ST2 & vbNewLine
            ST = ST & "  " & ST2 & vbNewLine
        End If

        ' Data T
        If FileExists(SettupDir + "\PAF_THOURGHFARE.dat") Then
            SundryVars.SetData_UpdateDate_T(GetLastUpdateStreet(path))
            DT = DLLToDate(SundryVars.Data_UpdateDate_T)
            ST = ST & "  Thorughfare (Street) PAF data present" & vbNewLine & "  Last updated:" & Format$(DT, "dd MMM yyyy") & vbNewLine

            ST2 = ""
            If Licenses.T_Userscount > 0 Then ST2 = ST2 & Licenses.T_Userscount & " Internal Use users"
            If C.T_I_Credits > 0 Then
                If ST2 <> "" Then ST2 = ST2 & ", "
                ST2 = ST2 & Format$(C.T_I_Credits, "#,##0") & " Internal Use credits"
            End If
            If C.T_W_Credits > 0 Then
                If ST2 <> "" Then ST2 = ST2 & ", "
                ST2 = ST2 & Format$(C.T_W_Credits, "#,##0") & " Web Use credits"
            End If
            If Licenses.EvaluationArea <> "" Then
                If ST2 <> "" Then ST2 = ST2 & ", "
                ST2 = ST2 & " Eval area " & Licenses.EvaluationArea
            End If
            If ST2 <> "" Then ST2 = ST2 & vbNewLine
            ST = ST & "  " & ST2 & vbNewLine
        End If

        ' Data Z
        If FileExists(SettupDir + "\PAF_POSTZON.dat") Then
            SundryVars.SetData_UpdateDate_Z(GetLastUpdatePostZon(path))
            DT = DLLToDate(SundryVars.Data_UpdateDate_Z)
            ST = ST & "  PostZon data present" & vbNewLine & "  Last updated:" & Format$(DT, "dd MMM yyyy") & vbNewLine

            ST2 = ""
            If Licenses.Z_Userscount > 0 Then ST2 = ST2 & Licenses.Z_Userscount & " Internal Use users"
            If C.Z_I_Credits > 0 Then
                If ST2 <> "" Then ST2 = ST2 & ", "
                ST2 = ST2 & Format$(C.Z_I_Credits, "#,##0") & " Internal Use credits"
            End If
            If C.Z_W_Credits > 0 Then
                If ST2 <> "" Then ST2 = ST2 & ", "
                ST2 = ST2 & Format$(C.Z_W_Credits, "#,##0") & " Web Use credits"
            End If
            If Licenses.EvaluationArea <> "" Then
                If ST2 <> "" Then ST2 = ST2 & ", "
                ST2 = ST2 & " Eval area " & Licenses.EvaluationArea
            End If
            If ST2 <> "" Then ST2 = ST2 & vbNewLine
            ST = ST & "  " & ST2 & vbNewLine
        End If
        C = Nothing

        LicenseSummary = ST

        ' A site code of 0 marks a standalone install, whose summary has no Site ID.
        If Machine.GetSiteCode = 0 Then
            ' Standalone
            SystemSummary = "  .NET assembly Version:" &
                            My.Application.Info.Version.ToString & vbNewLine &
                            "  Data is on Machine:" & GetDataStorageComputerName(path) & vbNewLine &
                            "  " & Machine.GetCOIDDescription()
        Else
            ' Site
            SystemSummary = "  .NET assembly Version:" &
                           My.Application.Info.Version.ToString & vbNewLine &
                           "  Data is on Machine:" & GetDataStorageComputerName(path) & vbNewLine &
                           "  " & Machine.GetCOIDDescription() & "  Site ID:" &
                           Machine.GetSiteCode()
        End If
        ' A forced reload makes the lockout banner reflect the file on disk, not a cached value.
        SundryVars.load(True)
        If SundryVars.Lockout = "T" Then
            SystemSummary = "  *** LOCK OUT ***" & vbNewLine & SystemSummary
        End If

    End Sub

    ''' <summary>
    ''' Does no work and always reports that nothing was updated.
    ''' </summary>
    Public Function UpdateData(ByVal InternetIsAvailable As Boolean, ByVal ProductName As String, ByVal path As String, ByVal ApplyUpdatesInDirectory As Integer) As Boolean

        UpdateData = False
    End Function


    Public Function GetLastUpdateFULL(ByVal path As String) As String

        GetLastUpdateFULL = GetLastUpdate(path & "\PAF_FULL.dat")

    End Function

    Public Function GetLastUpdateStreet(ByVal path As String) As String
        GetLastUpdateStreet = GetLastUpdate(path & "\PAF_THOURGHFARE.dat")

    End Function

    Public Function GetLastUpdatePostZon(ByVal path As String) As String

        GetLastUpdatePostZon = GetLastUpdate(path & "\PAF_POSTZON.dat")

    End Function

    ''' <summary>
    ''' Opens the data file as a Jet database and returns the Text column of the [version] row with
    ''' id 2. When the file is absent or no row matches, it returns an empty string. Callers pass
    ''' this text to DLLToDate.
    ''' </summary>
    Private Function GetLastUpdate(ByVal Filename As String) As String

        GetLastUpdate = ""
        CheckIfLicenseExistsAndCreate()
        If FileExists(Filename) Then
            Dim sql As String = "SELECT * From [version] WHERE [id]=2;" ' Fails if not 2 in table
            Dim MyConnRead As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Filename & ";Jet OLEDB:Database Password=DATABASE_PASSWORD")
            MyConnRead.Open()
            Dim MyCommandRead As OleDbCommand = New OleDbCommand(sql, MyConnRead)
            Dim MyDataReaderRead As OleDbDataReader = MyCommandRead.ExecuteReader()

            ' Only the first row is read. Read returns False when the query matches nothing, which
            ' leaves the empty default.
            Dim MyBoolean As Boolean = MyDataReaderRead.Read()
            If MyBoolean = True Then
                GetLastUpdate = MyDataReaderRead.Item("Text")
            End If
            MyDataReaderRead.Close()
            MyConnRead.Close()
            MyDataReaderRead = Nothing
            MyConnRead = Nothing

        End If

    End Function

    Private Function GetMDACVersion() As String

        GetMDACVersion = "  .NET assembly Version:" &
                        My.Application.Info.Version.ToString
    End Function

    ''' <summary>
    ''' Names the machine that holds the data: the host part of a UNC path, the remote name behind a
    ''' mapped drive, or the local computer name when neither yields anything, as for a local path
    ''' like "C:\Data". The result is upper-cased.
    ''' </summary>
    Public Function GetDataStorageComputerName(ByVal path As String)
        If Left(path, 2) = "\\" Then
            ' UNC
            GetDataStorageComputerName = CleanOurDomainNameFromShareName(path)
        Else ' drive
            GetDataStorageComputerName = GetDriveName(path)

        End If

        If GetDataStorageComputerName = "" Then
            GetDataStorageComputerName = My.Computer.Name
        End If

        GetDataStorageComputerName = UCase(GetDataStorageComputerName)
    End Function

    ''' <summary>
    ''' Takes the first two characters, for example "Z:" from "Z:\Data", and asks WNetGetConnection
    ''' for the remote name in a 100-character buffer of spaces. Trim removes the unused padding.
    ''' </summary>
    Private Function GetDriveName(ByVal DriveLetter As String)
        ' A path without a colon in second position, such as a UNC path, returns an empty string.
        If Mid(DriveLetter, 2, 1) <> ":" Then Return "" ' no drive letter, no mapped drive

        Dim Namestring As String
        Namestring = Space(100)

        WNetGetConnection(Left(DriveLetter, 2), Namestring, 100)

        GetDriveName = Trim(Namestring)


    End Function

    ''' <summary>
    ''' Following the format assumed below, "\\srv01.corp.local\data\" loses its leading two
    ''' characters. The part up to the first backslash is taken as the host, and when the host
    ''' contains a dot only the part before it is kept.
    ''' </summary>
    Private Function CleanOurDomainNameFromShareName(ByVal ShareName As String)

        ' assume format \\computer.domain.name\shared\etc\
        CleanOurDomainNameFromShareName = ""

        ' An empty share name gives an empty result, which the caller replaces with the local
        ' computer name.
        If ShareName = "" Then
            Exit Function

        End If

        Dim net As String
        Dim computer As String


        net = Right(ShareName, Len(ShareName) - 2)                   ' dump the \\
        computer = ExtractCode(net, -1, "\")                         ' Get the computer name

        ' Trim off trailing domain, need this as an admin can put in subnet instead of FQDN ie.. same lan 
        If InStr(computer, ".") > 0 Then
            CleanOurDomainNameFromShareName = ExtractCode(computer, 0, ".")
        Else
            CleanOurDomainNameFromShareName = computer
        End If


    End Function
    ''' <summary>
    ''' Regenerates License2.dat through zUnlockCode.RestLic when it is missing, so later licence
    ''' loads have a file to read. When the file exists, nothing happens.
    ''' </summary>
    Public Sub CheckIfLicenseExistsAndCreate()
        If FileExists(SettupDir & "\License2.dat") = False Then
            Dim clsUnlockCode As zUnlockCode = New zUnlockCode
            clsUnlockCode.RestLic(SettupDir)
            clsUnlockCode = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Returns True when a search may run and reports through the ByRef arguments.
    ''' NeedToChargeLater is -1 when the search draws on credits to be charged later.
    ''' CreditOrErrorMessage carries the balance or refusal text, and General_errormessage carries
    ''' the refusal reason. Charge is tested with bitwise Not, so 0 only checks the balance while -1
    ''' (True) makes a trial charge with CreditsUseOne instead.
    ''' </summary>
    Public Function CanWeDoSearch(ByVal Postcode As String, ByVal LicenseType As String, ByVal DataType As String, ByVal ComputerName As String, ByRef NeedToChargeLater As Integer, ByRef Charge As Integer, ByRef CreditOrErrorMessage As String, ByRef General_errormessage As String) As Boolean

        CheckIfLicenseExistsAndCreate()

        CanWeDoSearch = False
        ' C01 and C02 are declared before the retry label so their counts survive each jump back
        ' to it.
        Dim C01 As Integer = 0 ' Set once a credit retry has been made
        Dim C02 As Integer = 0 ' Licence load attempts

debugme:   ' Retry point

        ' An unforced load rereads the file only when SundryVars holds no current copy.
        SundryVars.load(False)

        If SundryVars.Lockout = "T" Then
            General_errormessage = "Locked out because cannot contact server for more then 20 attempts"
            Exit Function
        End If

        ' Default to not allowed
        CanWeDoSearch = False ' Default to No
        ' This local instance is used throughout the function, not the shared Licenses object.
        Dim Licenses As zLicenses = New zLicenses

        Dim C As zCreditLevel = New zCreditLevel
        Dim Memo As String = ""   ' Memo storable with credit debit
        Dim CreditValue As Double
        Dim CreditRetry As Integer

        If Licenses.load Then
            NeedToChargeLater = 0 ' default to no charge, or charge at submission rule processing after search
            ' The web-credit path applies only when there is no evaluation area; a web request
            ' under an evaluation licence goes through the internal-use checks.
            If LicenseType = "W" And Licenses.EvaluationArea = "" Then ' Web use
                Dim balance As Long

                NeedToChargeLater = -1  ' Do charge at turn off of by rules in submit
                balance = C.CreditsGetLevel(DataType, LicenseType)

                ' A zero balance is reread up to three more times, 0.5 seconds apart, so waiting
                ' adds at most about 1.5 seconds.
                If balance = 0 Then
                    ' Allow for delays in processing newly added credits:
                    ' wait, then check the balance again, up to three times
                    WaitFor(0.5)
                    balance = C.CreditsGetLevel(DataType, LicenseType)
                    If balance = 0 Then
                        WaitFor(0.5)
                        balance = C.CreditsGetLevel(DataType, LicenseType)
                        If balance = 0 Then
                            WaitFor(0.5)
                            balance = C.CreditsGetLevel(DataType, LicenseType)
                        End If
                    End If
                End If

                CreditOrErrorMessage = "Balance " & Format$(balance, "#,##0")


                If Not Charge Then
                    If balance > 0 Then CanWeDoSearch = True
                Else ' Do a trial charge
                    If balance > 0 Then C.CreditsUseOne(Licenses.COID, DataType, LicenseType, Memo, CreditValue, ComputerName, CreditRetry)
                End If

                ' Have to re-try because of lag in processing credit additions.
                If balance = 0 Then
                    ' A zero balance still calls CreditsUseOne. The CreditRetry variable passed to
                    ' it is what the retry test near the end reads.
                    C.CreditsUseOne(Licenses.COID, DataType, LicenseType, Memo, CreditValue, ComputerName, CreditRetry)
                End If

                C = Nothing
                If CanWeDoSearch = False Then General_errormessage = "No License for Web Use for this type of data"

            Else ' Internal Use
                Dim c001 As Long = 0
                Dim EvalMess As String = ""
                c001 = Licenses.GetUserCountForDataType(DataType)

                ' Restricted evaluation licences compare the first two postcode characters,
                ' upper-cased, with the area. Area "AB" accepts "ab12 3cd" and rejects "CD1 2EF",
                ' while "ALL" or empty means no restriction.
                If Licenses.EvaluationArea <> "ALL" And Licenses.EvaluationArea <> "" Then
                    If UCase(Left(Postcode, 2)) <> Licenses.EvaluationArea Then
                        General_errormessage = "Not in Eval area " & Licenses.EvaluationArea
                        CreditOrErrorMessage = General_errormessage
                        Exit Function
                    Else
                        EvalMess = ", eval area " & Licenses.EvaluationArea
                    End If
                End If

                ' A user count of 0 for this data type means searches are paid from credits.
                ' Otherwise zUserCount decides whether this computer fits within c001 users.
                If c001 = 0 Then ' Credit Usage 
                    NeedToChargeLater = -1 ' Do charge at turn off of by rules in submit
                    Dim C2 As zCreditLevel = New zCreditLevel
                    Dim BalanceL As Long

                    BalanceL = C2.CreditsGetLevel(DataType, LicenseType)
                    CreditOrErrorMessage = "Balance " & Format$(BalanceL, "#,##0") & EvalMess

                    If Not Charge Then
                        If BalanceL > 0 Then CanWeDoSearch = True
                    Else ' Do a trial charge
                        If BalanceL > 0 Then C.CreditsUseOne(Licenses.COID, DataType, LicenseType, Memo, CreditValue, ComputerName, CreditRetry)
                    End If


                    C2 = Nothing
                Else ' Users
                    Dim UserCount As zUserCount = New zUserCount
                    CanWeDoSearch = UserCount.IsUserAllowed(ComputerName, DataType, c001, Charge, CreditOrErrorMessage, EvalMess)
                    UserCount = Nothing
                End If

                If CanWeDoSearch = False Then General_errormessage = "No License for Internal Use for this type of data"
            End If
        Else
            ' On a licence load failure the function waits 0.2 seconds and starts again. C02
            ' reaches 11 on the eleventh consecutive failure, and only then is the error reported.
            C02 = C02 + 1
            WaitFor(0.2)
            If C02 < 11 Then GoTo debugme    ' Try again in case interrupted by change of License
            General_errormessage = "Could not load Local Licenses!"
        End If


        ' A nonzero CreditRetry causes one more pass through the whole check, so a credit addition
        ' that completed meanwhile can be seen. C01 prevents a second repeat.
        If (CreditRetry And C01 = 0) Then ' Retry in case of a credit add has just gone through
            C01 = 1
            GoTo debugme ' Retry once
        End If
        Licenses = Nothing


    End Function
    Public Function GetCOID() As Long
        GetCOID = Machine.GetCOID()
    End Function
    ''' <summary>
    ''' Builds the full report in a fixed order: system summary, licence list, data status, then
    ''' credit levels and user counts from their LoadToText output. Manager.GetSummary runs first to
    ''' fill the summary strings.
    ''' </summary>
    Public Function GetDetailedSummary() As String
        Dim ST As String

        CheckIfLicenseExistsAndCreate()

        Manager.GetSummary(SettupDir)

        ST = "System:" & vbNewLine & SystemSummary
        ST = ST & vbNewLine & vbNewLine
        ST = ST & "Licenses:" & vbNewLine & Licenses.LoadListToText()

        ST = ST & vbNewLine

        ST = ST & "Data Status:" & vbNewLine & LicenseSummary


        Dim sc As zCreditLevel = New zCreditLevel
        ST = ST & sc.LoadToText()   ' Shows my credit level for each data type
        sc = Nothing

        Dim User As zUserCount = New zUserCount
        ST = ST & User.LoadToText()
        User = Nothing

        GetDetailedSummary = ST & vbNewLine



    End Function


End Class
