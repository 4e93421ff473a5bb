' Reports on and controls the use of three locally installed address data files. It checks which
' of the files are present and reads each one's version text from a table inside it. It then
' builds text summaries from that version text together with the user counts, credit balances and
' evaluation area held by the shared Licenses, SundryVars and Machine objects. CanWeDoSearch
' decides for each request whether a search may run, based either on the credit balance or on the
' licensed user count, and it retries failed reads a bounded number of times. ZSundryVars keeps
' lockout, contact and update-date state in the encrypted License2.dat under SettupDir, and each
' of its setters re-reads the file, changes one value and writes all the values back. GetSummary,
' GetLastUpdate, CanWeDoSearch and GetDetailedSummary first call CheckIfLicenseExistsAndCreate, so
' License2.dat has been checked before they run.
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Microsoft.Win32


Public Class zManager

    ''' <summary>
    ''' Filled by GetSummary, one block per data file present; GetDetailedSummary places it under
    ''' "Data Status:".
    ''' </summary>
    Public LicenseSummary As String
    ''' <summary>
    ''' Filled by GetSummary with the assembly version, the machine holding the data and the company
    ''' description, prefixed by a lockout banner when SundryVars.Lockout is "T".
    ''' </summary>
    Public SystemSummary As String

    ''' <summary>
    ''' ANSI form of the mpr.dll call that maps a local drive such as "H:" to the remote name it is
    ''' connected to, written into the caller's preallocated string buffer.
    ''' </summary>
    Private Declare Ansi Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" (ByVal lpszLocalName As String, ByVal lpszRemoteName As String, ByRef cbRemoteName As Int32) As Int32

    ''' <summary>
    ''' Returns True when at least one of the three data files exists under SettupDir, and keeps the
    ''' Boolean default of False when none do.
    ''' </summary>
    Public Function AreDataFilesInPlace() As Boolean
        If FileExists(SettupDir & "\PAF_FULL.dat") = True Then AreDataFilesInPlace = True
        If FileExists(SettupDir & "\PAF_THOURGHFARE.dat") = True Then AreDataFilesInPlace = True
        If FileExists(SettupDir & "\PAF_POSTZON.dat") = True Then AreDataFilesInPlace = True
    End Function
    ''' <summary>
    ''' Checks for each file under SettupDir but reads its update date from the same-named file
    ''' under path. Each date found is also saved into License2.dat through the SundryVars setter.
    ''' </summary>
    Public Sub GetSummary(ByVal path As String)
        CheckIfLicenseExistsAndCreate()
        ' Loads the credit balances once, so that all three blocks below report figures from the
        ' same read.
        Dim clevel As New zCreditLevel
        clevel.load()

        Dim ld As Date
        Dim ThisSummary As String = ""
        Dim ThisUserCount As String = ""
        If FileExists(SettupDir & "\PAF_FULL.dat") = True Then
            ' The setter persists the raw version text; DLLToDate then converts the stored text so
            ' that it can be shown as, for example, "05 Mar 2021".
            SundryVars.SetData_UpdateDate_F(GetLastUpdateFULL(path))
            ld = DLLToDate(SundryVars.Data_UpdateDate_F)
            ThisSummary = ThisSummary & "  Full PAF data present" & vbCrLf & "  " & _
            "Last updated:" & Format(ld, "dd MMM yyyy") & vbCrLf

            'get number of uses & eval details here
            ThisUserCount = ""

            ' Each part is joined with ", " only when text already exists. With 12 users and 1500
            ' web credits, for example, the line reads "12 Internal Use users, 1,500 Web Use
            ' credits".
            If Licenses.F_Userscount > 0 Then ThisUserCount = ThisUserCount & Licenses.F_Userscount & " Internal Use users"

            If clevel.F_I_Credits > 0 Then
                If ThisUserCount <> "" Then
                    ThisUserCount = ThisUserCount & ", "
                End If
                ThisUserCount = ThisUserCount & Format(clevel.F_I_Credits, "#,##0") & " Internal Use credits"
            End If
            If clevel.F_W_Credits > 0 Then
                If ThisUserCount <> "" Then
                    ThisUserCount = ThisUserCount & ", "
                End If
                ThisUserCount = ThisUserCount & Format(clevel.F_W_Credits, "#,##0") & " Web Use credits"
            End If

            If Licenses.EvaluationArea <> "" Then
                If ThisUserCount <> "" Then
                    ThisUserCount = ThisUserCount & ", "
                End If
                ThisUserCount = ThisUserCount & " Eval area " & Licenses.EvaluationArea
            End If

            ' Together with the vbCrLf added on the next line, this leaves a blank line between
            ' blocks; with nothing to report, only a single line break follows the date.
            If ThisUserCount <> "" Then ThisUserCount = ThisUserCount & vbCrLf

            ThisSummary = ThisSummary & "  " & ThisUserCount & vbCrLf
        End If

        ' Same assembly as the block above, but with the T_ user count and credit fields.
        If FileExists(SettupDir & "\PAF_THOURGHFARE.dat") = True Then
            SundryVars.SetData_UpdateDate_T(GetLastUpdateStreet(path))
            ld = DLLToDate(SundryVars.Data_UpdateDate_T)
            ThisSummary = ThisSummary & "  Thorughfare (Street) PAF data present" & vbCrLf & "  " & _
            "Last updated:" & Format(ld, "dd MMM yyyy") & vbCrLf
            'Then get number of uses here

            ThisUserCount = ""
            If Licenses.T_Userscount > 0 Then ThisUserCount = ThisUserCount & Licenses.T_Userscount & " Internal Use users"
            If clevel.T_I_Credits > 0 Then
                If ThisUserCount <> "" Then
                    ThisUserCount = ThisUserCount & ", "
                End If
                ThisUserCount = ThisUserCount & Format(clevel.T_I_Credits, "#,##0") & " Internal Use credits"
            End If
            If clevel.T_W_Credits > 0 Then
                If ThisUserCount <> "" Then
                    ThisUserCount = ThisUserCount & ", "
                End If
                ThisUserCount = ThisUserCount & Format(clevel.T_W_Credits, "#,##0") & " Web Use credits"
            End If

            If Licenses.EvaluationArea <> "" Then
                If ThisUserCount <> "" Then
                    ThisUserCount = ThisUserCount & ", "
                End If
                ThisUserCount = ThisUserCount & " Eval area " & Licenses.EvaluationArea
            End If

            If ThisUserCount <> "" Then ThisUserCount = ThisUserCount & vbCrLf

            ThisSummary = ThisSummary & "  " & ThisUserCount & vbCrLf
        End If

        ' Same assembly again, with the Z_ fields.
        If FileExists(SettupDir & "\PAF_POSTZON.dat") = True Then
            SundryVars.SetData_UpdateDate_Z(GetLastUpdatePostZon(path))
            ld = DLLToDate(SundryVars.Data_UpdateDate_Z)
            ThisSummary = ThisSummary & "  PostZon data present" & vbCrLf & "  " & _
            "Last updated:" & Format(ld, "dd MMM yyyy") & vbCrLf

            'Then get number of uses here
            ThisUserCount = ""
            If Licenses.Z_Userscount > 0 Then ThisUserCount = ThisUserCount & Licenses.Z_Userscount & " Internal Use users"
            If clevel.Z_I_Credits > 0 Then
                If ThisUserCount <> "" Then
                    ThisUserCount = ThisUserCount & ", "
                End If
                ThisUserCount = ThisUserCount & Format(clevel.Z_I_Credits, "#,##0") & " Internal Use credits"
            End If
            If clevel.Z_W_Credits > 0 Then
                If ThisUserCount <> "" Then
                    ThisUserCount = ThisUserCount & ", "
                End If
                ThisUserCount = ThisUserCount & Format(clevel.Z_W_Credits, "#,##0") & " Web Use credits"
            End If

            If Licenses.EvaluationArea <> "" Then
                If ThisUserCount <> "" Then
                    ThisUserCount = ThisUserCount & ", "
                End If
                ThisUserCount = ThisUserCount & " Eval area " & Licenses.EvaluationArea
            End If

            If ThisUserCount <> "" Then ThisUserCount = ThisUserCount & vbCrLf

            ThisSummary = ThisSummary & "  " & ThisUserCount & vbCrLf
        End If
        clevel = Nothing
        LicenseSummary = ThisSummary

        'this just gets us the Manager version- not the current data or anything like that
        If Machine.GetSiteCode() = 0 Then
            SystemSummary = "  .NET assembly Version:" & My.Application.Info.Version.ToString & vbCrLf & _
            "  Data is on Machine:" & GetDataStorageComputerName(path) & vbCrLf & _
            "  " & Machine.GetCOIDDescription()
        Else
            SystemSummary = "  .NET assembly Version:" & My.Application.Info.Version.ToString & vbCrLf & _
            "  Data is on Machine:" & GetDataStorageComputerName(path) & vbCrLf & _
            "  " & Machine.GetCOIDDescription() & _
            "  Site ID:" & Machine.GetSiteCode()
        End If

        ' Passing True forces a re-read of License2.dat, so the lockout check below sees the
        ' current file even if this object's cached values are older.
        SundryVars.load(True)
        If SundryVars.Lockout = "T" Then
            SystemSummary = "  *** LOCK OUT ***" & vbCrLf & SystemSummary
        End If

    End Sub

    Public Function UpdateData(ByVal InternetIsAvailable As Boolean, ByVal ProductName As String, ByVal path As String, ByVal ApplyUpdatesInDirectory As Integer) As Boolean
        ' Each UPDATE_*.ZIP in path holds new data files: they replace those in path, then the zip
        ' is removed so that the update is not offered again.
        If ApplyUpdatesInDirectory = 0 Then Return False
        ' Dir returns the first matching zip name, or "" when none exist. In that case the loop
        ' never runs and the function returns False.
        Dim ZipName As String = Dir(path & "\UPDATE_*.ZIP")
        Do While ZipName <> ""
            ' The Using block closes the archive before Kill, so the file is no longer open when
            ' it is deleted.
            Using Zip As IO.Compression.ZipArchive = IO.Compression.ZipFile.OpenRead(path & "\" & ZipName)
                For Each Entry As IO.Compression.ZipArchiveEntry In Zip.Entries
                    ' Directory entries have an empty Name and are skipped. Entry.Name drops any
                    ' folder part, so every file lands directly in path and overwrites an existing
                    ' file of the same name.
                    If Entry.Name <> "" Then IO.Compression.ZipFileExtensions.ExtractToFile(Entry, path & "\" & Entry.Name, True)
                Next
            End Using
            Kill(path & "\" & ZipName)
            UpdateData = True
            ' A fresh Dir(pattern) call, not Dir(), starts the search again. Because each
            ' processed zip has already been deleted, this finds the next remaining one, and the
            ' loop ends when none are left.
            ZipName = Dir(path & "\UPDATE_*.ZIP")
        Loop
    End Function
    ''' <summary>
    ''' The three wrappers differ only in the data file name passed to GetLastUpdate.
    ''' </summary>
    Public Function GetLastUpdateFULL(ByVal path As String) As String
        Return GetLastUpdate(path & "\PAF_FULL.dat")
    End Function
    Public Function GetLastUpdateStreet(ByVal path As String) As String
        Return GetLastUpdate(path & "\PAF_THOURGHFARE.dat")
    End Function
    Public Function GetLastUpdatePostZon(ByVal path As String) As String
        Return GetLastUpdate(path & "\PAF_POSTZON.dat")
    End Function

    ''' <summary>
    ''' Returns the Text column of row id 2 in the file's [version] table, or "" when the file is
    ''' missing or has no such row.
    ''' </summary>
    Private Function GetLastUpdate(ByVal Filename As String) As String
        Dim Result As String = ""
        CheckIfLicenseExistsAndCreate()
        If FileExists(Filename) = True Then
            Dim strsql As String = "SELECT * From [version] WHERE [id]=2;"

            ' Each data file is opened as a password-protected Jet database through OLE DB.
            Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Filename & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
            cn.Open()

            Dim cmd As New OleDbCommand(strsql, cn)
            Dim rdr As OleDbDataReader = cmd.ExecuteReader()
            ' Only the first matching row is read.
            If rdr.Read Then
                Result = rdr("Text")
            End If
            'cleanup
            rdr.Close()
            cn.Close()
            rdr = Nothing
            cn = Nothing
        End If
        Return Result
    End Function

    Private Function GetMDACVersion() As String
        Return "  .NET assembly Version:" & My.Application.Info.Version.ToString
    End Function
    ''' <summary>
    ''' Returns the machine name, upper-cased, as an untyped Object. For a UNC path it is the server
    ''' part of the path; for a drive letter it is the remote name the drive is mapped to.
    ''' Otherwise, or when either lookup gives "", it falls back to the local computer name.
    ''' </summary>
    Function GetDataStorageComputerName(ByVal path As String)
        Dim ThisComputersName
        If Microsoft.VisualBasic.Left(path, 2) = "\\" Then
            'ok its a network path not a local mapped drive
            ThisComputersName = CleanOurDomainNameFromShareName(path)
        Else
            ThisComputersName = GetDriveName(path)
        End If
        If ThisComputersName = "" Then
            ThisComputersName = My.Computer.Name
        End If
        GetDataStorageComputerName = UCase(ThisComputersName)
    End Function
    Private Function GetDriveName(ByVal DriveLetter As String)
        ' A path such as "C:\Data" passes this check. A UNC path or a relative path returns "",
        ' which makes the caller fall back to the local name.
        If Mid(DriveLetter, 2, 1) <> ":" Then Return "" ' no drive letter, no mapped drive
        ' The API writes into this preallocated 100-character buffer. The length of 100 passed
        ' below matches its size.
        Dim drivename As String = Space(100)
        Dim drive As String
        drive = Microsoft.VisualBasic.Left(DriveLetter, 2)
        WNetGetConnection(drive, drivename, 100)
        ' When the call leaves the buffer as spaces, as with an unmapped local drive, Trim gives
        ' "", and GetDataStorageComputerName then uses My.Computer.Name.
        GetDriveName = Trim(drivename)
    End Function
    Private Function CleanOurDomainNameFromShareName(ByVal ShareName As String)
        Dim Result As Object = ""
        If ShareName = "" Then Return Result
        ' Drops the leading two backslashes, so that "\\srv.example\share" becomes
        ' "srv.example\share" before it is split.
        Dim WORKINGSTRING As String = Microsoft.VisualBasic.Right(ShareName, Microsoft.VisualBasic.Len(ShareName) - 2)
        Dim CODE As String = ExtractCode(WORKINGSTRING, -1, "\")
        ' When the backslash-delimited piece has a dot in it, ExtractCode is applied again with
        ' "." as the delimiter to cut the name down.
        If InStr(CODE, ".") > 0 Then
            Result = ExtractCode(CODE, 0, ".")
        Else
            Result = CODE
        End If
        CleanOurDomainNameFromShareName = Result
    End Function

    ''' <summary>
    ''' Acts only when License2.dat is absent; in that case it hands SettupDir to
    ''' zUnlockCode.RestLic. When the file exists, it does nothing.
    ''' </summary>
    Public Sub CheckIfLicenseExistsAndCreate()
        If FileExists(SettupDir & "\License2.dat") = False Then
            Dim zu As New zUnlockCode
            zu.RestLic(SettupDir)
            zu = Nothing
        End If
    End Sub
    Function CanWeDoSearch(ByVal Postcode As String, ByVal LicenseType As String, ByVal DataType As String, ByVal ComputerName As String, ByRef NeedToChargeLater As Integer, ByRef Charge As Integer, ByRef CreditOrErrorMessage As String, ByRef General_errormessage As String) As Boolean
        'so if all this function does is return false this is bad- HOWEVER if General_errormessage is set then that is ok because then we want to test for a number of retries
        ' BY THE WAY- IF we have already downloaded an update just now then the first time we try a search infomation given to the Class will be out of date... so we get confused...
        CheckIfLicenseExistsAndCreate()
        ' Counts failed license loads. After the 11th failure the loop stops retrying and reports
        ' an error.
        Dim ThisLoop As Integer = 0
        ' Allows a single extra pass when CreditsUseOne reports through ThisRetForCredit that
        ' credit may become available.
        Dim cout As Integer = 0
        Dim lic As zLicenses
        Dim ThisRetForCredit As Integer
        Dim ThisCharge As Double
        Dim cc As Long

        Do
            SundryVars.load(False)
            ' The lockout flag is re-read on every pass, so a lockout that is set between retries
            ' stops the loop at once.
            If SundryVars.Lockout = "T" Then
                General_errormessage = "Locked out because cannot contact server for more then " & 20 & " attempts"
                Exit Do
            End If

            ' Reset on each pass, so a retry cannot inherit True from an earlier pass.
            CanWeDoSearch = False
            lic = New zLicenses
            Dim cred As New zCreditLevel
            Dim ThisCreditOrErrorMessage As String = ""

            If lic.load Then

                'do we have a licence of the correct type? if so we dont need to charge them later.
                If LicenseType = "W" And lic.EvaluationArea = "" Then

                    'well check credit level here
                    'and charge here

                    NeedToChargeLater = True
                    ' A zero balance is read up to four times, 0.5 s apart, so a balance that is
                    ' still being written by another step has about 1.5 s to appear.
                    cc = cred.CreditsGetLevel(DataType, LicenseType)
                    If cc = 0 Then
                        WaitFor(0.5)
                        cc = cred.CreditsGetLevel(DataType, LicenseType)
                        If cc = 0 Then
                            WaitFor(0.5)
                            cc = cred.CreditsGetLevel(DataType, LicenseType)
                            If cc = 0 Then
                                WaitFor(0.5)
                                cc = cred.CreditsGetLevel(DataType, LicenseType)
                            End If
                        End If
                    End If

                    CreditOrErrorMessage = "Balance " & Format(cc, "#,##0")

                    ' Not on an Integer is bitwise, so only a Charge of -1 (True) takes the
                    ' charging branch. For example, Not 0 gives -1 and Not 1 gives -2, and both of
                    ' these take the check-only branch.
                    If Not Charge Then
                        If cc > 0 Then
                            CanWeDoSearch = True
                        End If
                    Else
                        If cc > 0 Then
                            ' In the charging branch CanWeDoSearch is never set to True. The
                            ' outcome comes back in ThisCreditOrErrorMessage, ThisCharge and
                            ' ThisRetForCredit instead.
                            cred.CreditsUseOne(lic.COID, DataType, LicenseType, ThisCreditOrErrorMessage, ThisCharge, ComputerName, ThisRetForCredit)
                        End If
                    End If

                    If cc = 0 Then
                        ' With a zero balance, CreditsUseOne is still called. The ThisRetForCredit
                        ' value it returns decides whether the loop makes its one extra pass.
                        cred.CreditsUseOne(lic.COID, DataType, LicenseType, ThisCreditOrErrorMessage, ThisCharge, ComputerName, ThisRetForCredit)
                    End If
                    cred = Nothing

                    If CanWeDoSearch = False Then General_errormessage = "No License for Web Use for this type of data"
                Else 'eval area may be set here
                    'check that the postcode is OK
                    'check that the eval area is ok as well
                    Dim Licensed_UserCount As Long = 0
                    Dim EvaAreaDes As String = ""
                    Licensed_UserCount = lic.GetUserCountForDataType(DataType)
                    ' "ALL" and "" both mean no area limit. Any other value is matched against the
                    ' first two letters of the postcode, upper-cased. For example, "sw1a 1aa"
                    ' gives "SW", which passes an area of "SW".
                    If lic.EvaluationArea <> "ALL" And lic.EvaluationArea <> "" Then
                        'ok so its an area limited too. lets see if its ok...
                        If UCase(Microsoft.VisualBasic.Left(Postcode, 2)) <> lic.EvaluationArea Then
                            General_errormessage = "Not in Eval area " & lic.EvaluationArea
                            CreditOrErrorMessage = General_errormessage
                            ' Leaves the loop at once, without retrying, because the postcode will
                            ' not change on a retry.
                            Exit Do
                        End If
                        EvaAreaDes = ", eval area " & lic.EvaluationArea
                    End If

                    'now for credits - if no licenses
                    If Licensed_UserCount = 0 Then
                        NeedToChargeLater = True
                        Dim cred2 As New zCreditLevel
                        Dim cc2 As Long = cred2.CreditsGetLevel(DataType, LicenseType)
                        CreditOrErrorMessage = "Balance " & Format(cc2, "#,##0") & EvaAreaDes
                        If Not Charge Then
                            If cc2 > 0 Then
                                CanWeDoSearch = True
                            End If
                        Else
                            If cc2 > 0 Then
                                cred.CreditsUseOne(lic.COID, DataType, LicenseType, ThisCreditOrErrorMessage, ThisCharge, ComputerName, ThisRetForCredit)
                            End If
                        End If
                        cred2 = Nothing
                    Else
                        Dim al As New zUserCount
                        ' zUserCount decides whether this computer fits within the licensed user
                        ' count, and it fills CreditOrErrorMessage with EvaAreaDes appended.
                        CanWeDoSearch = al.IsUserAllowed(ComputerName, DataType, Licensed_UserCount, Charge, CreditOrErrorMessage, EvaAreaDes)
                        al = Nothing
                    End If

                    If CanWeDoSearch = False Then General_errormessage = "No License for Internal Use for this type of data"
                End If
            Else
                'cant load the licence file??
                ThisLoop = ThisLoop + 1
                WaitFor(0.2)
                ' Continue Do skips the extra-pass check below and goes back to the lockout test.
                If ThisLoop < 11 Then
                    Continue Do
                End If
                General_errormessage = "Could not load Local Licenses!"
            End If
            ' Comparison binds tighter than And, so this reads as ThisRetForCredit And (cout = 0).
            ' Any nonzero ThisRetForCredit therefore repeats the whole check exactly once.
            If ThisRetForCredit And cout = 0 Then
                'means we might have it in the future, so get wait a bit and try again
                cout = 1
            Else
                Exit Do
            End If
        Loop
        lic = Nothing
    End Function
    Public Function GetCOID() As Long
        Return Machine.GetCOID
    End Function

    ''' <summary>
    ''' Calls GetSummary first, then reads the SystemSummary and LicenseSummary fields it fills. The
    ''' text is assembled in this order: system, licenses, data status, credit levels, user counts.
    ''' </summary>
    Public Function GetDetailedSummary() As String

        CheckIfLicenseExistsAndCreate()

        Manager.GetSummary(SettupDir)

        Dim ts As String = "System:" & vbCrLf & SystemSummary
        ts = ts & vbCrLf & vbCrLf
        ts = ts & "Licenses:" & vbCrLf & Licenses.LoadListToText

        ts = ts & vbCrLf
        ts = ts & "Data Status:" & vbCrLf & LicenseSummary

        Dim zc As New zCreditLevel
        ts = ts & zc.LoadToText
        zc = Nothing

        Dim zu As New zUserCount
        ts = ts & zu.LoadToText
        zu = Nothing

        GetDetailedSummary = ts
    End Function

End Class
''' <summary>
''' Holds the state stored in License2.dat as tag-delimited text inside an encrypted file. Each
''' setter follows the pattern load(True), change one field, save(), so values that other code wrote
''' to the file are kept.
''' </summary>
Public Class ZSundryVars

    Public Lockout As String
    Public CannotContactServer As Long
    Public LastContactAttempt As String
    Public FirstUnlock As String
    Public TotalCreditsUsed As Long
    Public COID As String
    Public MachineName As String

    Public Data_UpdateDate_F As String
    Public Data_UpdateDate_T As String
    Public Data_UpdateDate_Z As String
    Public Data_Latest_UpdateDate_F As String
    Public Data_Latest_UpdateDate_T As String
    Public Data_Latest_UpdateDate_Z As String

    ''' <summary>
    ''' Nonzero once load has parsed the file. save resets it to 0, so the next load(False) reads
    ''' the file again.
    ''' </summary>
    Private LoadData As Integer

    ''' <summary>
    ''' load(False) reads the file only when nothing is cached; load(True) always reads it. An empty
    ''' or unreadable file sets only Lockout to "F" and leaves the other fields as they were. The
    ''' function always returns True.
    ''' </summary>
    Public Function load(ByVal ForRead As Integer) As Boolean
        If Not LoadData Or ForRead Then
            Dim ts As String = FileEncrptedFileLoad(SettupDir & "\License2.dat")
            If ts <> "" Then
                Lockout = HTMLGetSection("<LockOut>", ts, "</LockOut>", 0)
                CannotContactServer = Val(HTMLGetSection("<CannotContactServer>", ts, "</CannotContactServer>", 0))
                FirstUnlock = HTMLGetSection("<FirstUnlock>", ts, "</FirstUnlock>", 0)
                TotalCreditsUsed = Val(HTMLGetSection("<TotalCreditsUsed>", ts, "</TotalCreditsUsed>", 0))
                ' Val turns the tag text into a number and it is stored back as text, so "00123"
                ' becomes "123" and a missing tag becomes "0".
                COID = Val(HTMLGetSection("<COID>", ts, "</COID>", 0))
                MachineName = HTMLGetSection("<MachineName>", ts, "</MachineName>", 0)

                Data_UpdateDate_F = HTMLGetSection("<Data_UpdateDate_F>", ts, "</Data_UpdateDate_F>", 0)
                Data_UpdateDate_T = HTMLGetSection("<Data_UpdateDate_T>", ts, "</Data_UpdateDate_T>", 0)
                Data_UpdateDate_Z = HTMLGetSection("<Data_UpdateDate_Z>", ts, "</Data_UpdateDate_Z>", 0)

                LoadData = True
            Else
                Lockout = "F"
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Writes every field except the Data_Latest_ ones. LastContactAttempt is not parsed by load,
    ''' so the value written for it is whatever this instance last held in memory.
    ''' </summary>
    Public Function save() As Boolean
        Dim ts As String = "<LockOut>" & Lockout & "</LockOut>" & vbCrLf
        ts = ts & "<CannotContactServer>" & CannotContactServer & "</CannotContactServer>" & vbCrLf
        ts = ts & "<LastContactAttempt>" & LastContactAttempt & "</LastContactAttempt>" & vbCrLf
        ts = ts & "<FirstUnlock>" & FirstUnlock & "</FirstUnlock>" & vbCrLf
        ts = ts & "<TotalCreditsUsed>" & TotalCreditsUsed & "</TotalCreditsUsed>" & vbCrLf
        ts = ts & "<COID>" & COID & "</COID>" & vbCrLf
        ts = ts & "<MachineName>" & MachineName & "</MachineName>" & vbCrLf

        ts = ts & "<Data_UpdateDate_F>" & Data_UpdateDate_F & "</Data_UpdateDate_F>" & vbCrLf
        ts = ts & "<Data_UpdateDate_T>" & Data_UpdateDate_T & "</Data_UpdateDate_T>" & vbCrLf
        ts = ts & "<Data_UpdateDate_Z>" & Data_UpdateDate_Z & "</Data_UpdateDate_Z>" & vbCrLf

        FileEncrptedFileSave(SettupDir & "\License2.dat", ts, 0)
        LoadData = 0
    End Function

    ''' <summary>
    ''' FirstUnlock is stamped only once, as yyyyMMdd, for example "20240131". NewCredits is added
    ''' to the running total on every call.
    ''' </summary>
    Public Sub SetFirstUnlock(ByVal NewCredits As Long)
        load(True)
        If FirstUnlock = "" Then FirstUnlock = Format(Now, "yyyyMMdd")
        TotalCreditsUsed = TotalCreditsUsed + NewCredits
        save()
    End Sub
    ''' <summary>
    ''' Any nonzero State stores "T" and also writes an activity log entry; 0 stores "F".
    ''' </summary>
    Public Sub SetLockOut(ByVal State As Integer)
        load(True)
        If State <> 0 Then
            Lockout = "T"
            LogActivity("Lockout Removed:", "", "", "", "", "", "")
        Else
            Lockout = "F"
        End If

        save()
    End Sub
    Public Sub SetCannotContactServer(ByVal CannotContactServer_)
        load(True)
        CannotContactServer = CannotContactServer_
        save()
    End Sub
    Public Sub SetLastContactAttempt(ByVal LastContactAttempt_)
        load(True)
        LastContactAttempt = LastContactAttempt_
        save()
    End Sub
    Public Sub SetCOID(ByVal COID_ As Long)
        load(True)
        COID = COID_
        save()
    End Sub
    Public Sub SetMachineName(ByVal MachineName_)
        load(True)
        MachineName = MachineName_
        save()
    End Sub


    Public Sub SetData_UpdateDate_F(ByVal Data_UpdateDate_F_)
        load(True)
        Data_UpdateDate_F = Data_UpdateDate_F_
        save()
    End Sub

    Public Sub SetData_UpdateDate_T(ByVal Data_UpdateDate_T_)
        load(True)
        Data_UpdateDate_T = Data_UpdateDate_T_
        save()
    End Sub

    Public Sub SetData_UpdateDate_Z(ByVal Data_UpdateDate_Z_)
        load(True)
        Data_UpdateDate_Z = Data_UpdateDate_Z_
        save()
    End Sub

    ''' <summary>
    ''' Reads only the in-memory fields and does not call load. A code other than F, T or Z returns
    ''' "".
    ''' </summary>
    Public Function GetDataAge(ByVal DataType As String) As String
        Dim Result As String = ""
        Select Case DataType
            Case "F"
                Result = Data_UpdateDate_F
            Case "T"
                Result = Data_UpdateDate_T
            Case "Z"
                Result = Data_UpdateDate_Z
        End Select
        Return Result
    End Function
    ''' <summary>
    ''' The three arguments go into the Data_UpdateDate_ fields, not the Data_Latest_ ones, and all
    ''' three are saved in a single write.
    ''' </summary>
    Public Sub SetData_UpdateDate(ByVal Data_Latest_UpdateDate_F_, ByVal Data_Latest_UpdateDate_T_, ByVal Data_Latest_UpdateDate_Z_)
        load(True)

        Data_UpdateDate_F = Data_Latest_UpdateDate_F_
        Data_UpdateDate_T = Data_Latest_UpdateDate_T_
        Data_UpdateDate_Z = Data_Latest_UpdateDate_Z_

        save()
    End Sub
End Class
