''' <summary>
''' Keeps license records in an encrypted License.dat under SettupDir, each stored as a
''' &lt;line&gt;…&lt;/line&gt; section of pipe-separated fields. load reads the file and runs
''' ProcessFile, which drops long-expired records, records for another COID and superseded
''' evaluation records, and totals the active internal user counts per data type. Add,
''' LoadListToText and LoadListBox call load first, so they work on the pruned set. LoadLine unpacks
''' one record into the public fields, and GetDescription formats whatever those fields hold, so it
''' must follow LoadLine. zMachineId ties unlocks to one recorded machine name and derives a
''' three-digit code from that name.
''' </summary>
Public Class zLicenses

    Public DataType, LicenseType As String
    Public UsersOrCredits As Long
    Public StartDate As Date
    Public EndDate As Date
    Public COID As Long
    Public ComputerNameNo As Long
    Public EvalArea As String
    Public UnlockUniqueID As String
    Public CreditSystem As String
    Private FileContents As String
    Public All_UnlockUniqueID As String

    ''' <summary>
    ''' Per-type user totals, reset and rebuilt by every ProcessFile run, which counts only internal
    ''' licenses that are active today.
    ''' </summary>
    Public F_Userscount As Long
    Public T_Userscount As Long
    Public Z_Userscount As Long
    ''' <summary>
    ''' Holds "ALL" for an area of "ZZ", otherwise the area code of the last active evaluation
    ''' record ProcessFile kept.
    ''' </summary>
    Public EvaluationArea As String

    ''' <summary>
    ''' Any type other than F, T or Z falls through and returns 0, the function's default.
    ''' </summary>
    Public Function GetUserCountForDataType(DataType As String) As Long

        Select Case DataType

            Case "F"
                GetUserCountForDataType = F_Userscount
            Case "T"
                GetUserCountForDataType = T_Userscount
            Case "Z"
                GetUserCountForDataType = Z_Userscount

        End Select

    End Function

    Public Function Add(COID_ As Long, DataType_ As String, LicenseType_ As String, UsersOrCredits_ As Long, StartDate_ As Date, EndDate_ As Date, EvalArea_ As String, ComputerNameNo_ As Long, CreditSystem_ As Integer, UnlockUniqueID As String)

        Add = True

        ' Loading first prunes the stored records, so the new record is appended to the cleaned
        ' set and the save below writes the whole file back.
        load()

        FileContents = FileContents + "<line>"


        FileContents = FileContents & COID_ & "|"
        FileContents = FileContents & DataType_ & "|"
        FileContents = FileContents & LicenseType_ & "|"
        FileContents = FileContents & UsersOrCredits_ & "|"
        ' Dates are written as yyyyMMdd text and read back through DLLToDate in LoadLine.
        FileContents = FileContents & Format(StartDate_, "yyyyMMdd") & "|"
        FileContents = FileContents & Format(EndDate_, "yyyyMMdd") & "|"
        FileContents = FileContents & EvalArea_ & "|"
        FileContents = FileContents & ComputerNameNo_ & "|"
        If CreditSystem_ Then FileContents = FileContents & "C" Else FileContents = FileContents & "U"
        ' The field order here must match the order LoadLine reads them in; the four empty
        ' trailing fields are never read back.
        FileContents = FileContents & "|" & UnlockUniqueID & "||||</line>" & vbCrLf

        save()

        ' Any nonzero CreditSystem_ also passes the same values to zCreditLevel, with
        ' UsersOrCredits_ given twice.
        If CreditSystem_ Then
            Dim c As zCreditLevel = New zCreditLevel
            c.CreditsAdd(DataType_, LicenseType_, UsersOrCredits_, StartDate_, EndDate_, UnlockUniqueID, UsersOrCredits_)

            c = Nothing
        End If

    End Function

    Private Function LoadLine(line As String) As Boolean

        Try

            Dim a As String = ""

            ' Each ExtractCode call with -1 is relied on to yield the next field of line, so these
            ' assignments must keep Add's write order.
            Me.COID = ExtractCode(line, -1, "|")
            Me.DataType = ExtractCode(line, -1, "|")
            Me.LicenseType = ExtractCode(line, -1, "|")
            Me.UsersOrCredits = ExtractCode(line, -1, "|")
            Me.StartDate = DLLToDate(ExtractCode(line, -1, "|"))
            Me.EndDate = DLLToDate(ExtractCode(line, -1, "|"))
            Me.EvalArea = ExtractCode(line, -1, "|")
            Me.ComputerNameNo = ExtractCode(line, -1, "|")
            Me.CreditSystem = ExtractCode(line, -1, "|")
            Me.UnlockUniqueID = ExtractCode(line, -1, "|")
            LoadLine = True

        Catch ex As Exception

            ' On a bad field the fields set so far keep their new values, and the function returns
            ' False, so callers skip the record.
            MsgBox("Error " & ex.Message & " At position : LoadLine", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, ApplicationName)

        End Try



    End Function

    Public Function LoadListToText() As String

        load()

        Dim line, list As String

        list = ""
        ' The loops rely on each call returning the next section of FileContents and ending with
        ' an empty string.
        line = HTMLGetSection("<line>", FileContents, "</line>", -1)

        While line <> ""
            If LoadLine(line) Then
                list = list & "  " & GetDescription() & vbCrLf
            End If
            line = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While

        Return list

    End Function


    Public Sub LoadListBox(List As ListBox)

        List.Items.Clear()

        load()

        Dim line As String
        line = HTMLGetSection("<line>", FileContents, "</line>", -1)

        While line <> ""
            If LoadLine(line) Then
                List.Items.Add(GetDescription())
            End If
            line = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While


    End Sub


    Public Function GetDescription() As String

        GetDescription = ""
        Select Case DataType
            Case "F"
                GetDescription = GetDescription & "FULL PAF:"
            Case "T"
                GetDescription = GetDescription & "Thorughfare (Street) PAF:"
            Case "Z"
                GetDescription = GetDescription & "PostZon:"
            Case "E"
                GetDescription = GetDescription & "Eval ALL DATA:"
        End Select


        If LicenseType = "W" Then
            GetDescription = GetDescription & "Web Use:"
        Else
            GetDescription = GetDescription & "Internal Use:"
            GetDescription = GetDescription & Format(UsersOrCredits, "#,##0") & " users"
        End If

        If StartDate > Now() Then
            GetDescription = GetDescription & ", starting on " & Format(StartDate, "dd MMM yyyy")
        End If

        If LicenseType <> "W" Then
            GetDescription = GetDescription & ", expires " & Format(EndDate, "dd MMM yyyy")
        End If


        If EvalArea <> "" Then
            ' "ZZ" marks an evaluation covering every area.
            If EvalArea <> "ZZ" Then GetDescription = GetDescription & ", Evalutaion Area " & EvalArea Else GetDescription = GetDescription & ", ALL Areas"
        End If

    End Function


    Public Function load() As Boolean

        Dim a As String = ""

        load = False
        FileContents = ""
        ' An empty or unreadable file leaves FileContents empty, so ProcessFile is skipped and the
        ' counts keep their previous values.
        FileContents = FileEncrptedFileLoad(SettupDir & "\License.dat")
        If FileContents <> "" Then
            ProcessFile()
            load = True
        End If

    End Function


    Public Sub DeleteAll()

        FileEncrptedFileSave(SettupDir & "\License.dat", "More shite here and more to follow", 0)

    End Sub

    Private Function save() As Boolean

        FileEncrptedFileSave(SettupDir & "\License.dat", FileContents, 0)

    End Function


    Private Function ProcessFile() As Boolean

        Dim line As String, linesave As String, TestLine, jayline As String, RemovedSomthing As Integer, BadTest, NeedsEvalDataTest As Integer, ISEvalledNeedsTest As Integer
        jayline = ""
        F_Userscount = 0 : T_Userscount = 0 : Z_Userscount = 0

        EvaluationArea = ""


        ' The first pass needs a copy, because stepping through the sections changes FileContents
        ' and the second pass has to start again from the full text.
        linesave = FileContents
        line = HTMLGetSection("<line>", FileContents, "</line>", -1)
        All_UnlockUniqueID = ""

        While line <> ""
            TestLine = line

            If LoadLine(line) Then
                'Need to remove all eval data if the eval has past its end date
                If EndDate > [DateAdd]("D", -90, Now()) Then
                    ' The check depends on order: ISEvalledNeedsTest is set only when a non-E
                    ' record comes after an E record, and both records must have ended less than
                    ' 90 days ago or not yet ended.
                    If DataType = "E" Then NeedsEvalDataTest = True
                    If NeedsEvalDataTest And (DataType <> "E") Then ISEvalledNeedsTest = True
                End If
                ' Gathers the unlock IDs of all records that parse, including ones the second pass
                ' later drops.
                All_UnlockUniqueID = All_UnlockUniqueID + UnlockUniqueID
            End If

            line = HTMLGetSection("<line>", FileContents, "</line>", -1)

        End While
        'reload the main file
        FileContents = linesave


        line = HTMLGetSection("<line>", FileContents, "</line>", -1)

        While line <> ""
            TestLine = line

            If LoadLine(line) Then
                BadTest = 0
                '90 days after expiry get rid of it
                If [DateAdd]("D", 90, EndDate) > Now() Then BadTest = True
                If LicenseType = "W" Then BadTest = True


                ' Once a later paid record follows an evaluation, the evaluation record is
                ' dropped.
                If DataType = "E" And ISEvalledNeedsTest Then BadTest = False
                If Val(SundryVars.COID) = 0 Then SundryVars.load(0)
                ' Records for another COID are always dropped, whatever their dates.
                If CStr(COID) <> SundryVars.COID Then BadTest = 0

                If BadTest Then

                    ' TestLine keeps the section text so the kept record can be rewritten
                    ' unchanged.
                    jayline = jayline & "<line>" & TestLine & "</line>" & vbCrLf

                    If LicenseType = "I" Then
                        If StartDate <= Now() And EndDate >= Now() Then

                            Select Case DataType
                                Case "F"
                                    F_Userscount = F_Userscount + UsersOrCredits
                                Case "T"
                                    T_Userscount = T_Userscount + UsersOrCredits
                                Case "Z"
                                    Z_Userscount = Z_Userscount + UsersOrCredits
                                Case "E"
                                    ' An active evaluation sets each count to 5, so the result
                                    ' depends on record order: paid users read earlier are
                                    ' overwritten, while users read later are added to 5.
                                    F_Userscount = 5 : T_Userscount = 5 : Z_Userscount = 5
                                    If EvalArea = "ZZ" Then EvaluationArea = "ALL" Else EvaluationArea = EvalArea
                            End Select


                        End If


                    End If


                Else

                    LogActivity("Removed:" & GetDescription(), "", "", "", "", "", "")
                    RemovedSomthing = True

                End If

            End If

            line = HTMLGetSection("<line>", FileContents, "</line>", -1)

        End While

        ' FileContents is replaced by the kept records even when nothing is saved, so later
        ' callers see only those.
        FileContents = jayline

        If RemovedSomthing Then save()


    End Function


End Class

' Here we will need to be able to determine what computer name you are on, to stop someone using unlocks on the wrong data

Public Class zMachineId

    ''' <summary>
    ''' On first use it records the computer holding DataPath as the unlock machine and returns
    ''' True; after that, only a matching computer returns True. A mismatch shows a message and
    ''' returns the default False.
    ''' </summary>
    Public Function IsThisOkToAppyUnlocks(DataPath As String, BeSilent As Integer) As Boolean

        Dim ThisMC As String = Manager.GetDataStorageComputerName(DataPath)

        SundryVars.load(-1)

        If SundryVars.MachineName = "" Then

            ' The warning form opens only when BeSilent is 0.
            If Not BeSilent Then
                Dim uw As frmUnlockWarning = New frmUnlockWarning
                uw.TopMost = True
                uw.Show()
                uw = Nothing
            End If

            SundryVars.SetMachineName(ThisMC)
            SundryVars.save()
            Return True
        Else
            If SundryVars.MachineName = ThisMC Then Return True Else MsgBox("Unlocks must be applied to data on server/computer '" & ThisMC & "'!", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, ApplicationName)
        End If

    End Function

    Public Function GetDesignatedMachinename() As String
        SundryVars.load(-1)
        If SundryVars.MachineName = "" Then Return "Unlock Machine not designated" Else Return "Unlock Machine:" & SundryVars.MachineName
    End Function

    Public Function GetMachineNumber() As String

        Dim a As String
        Dim ComputerNameNo, mult, i As Long

        SundryVars.load(-1)

        a = Left(SundryVars.MachineName, 20)

        ComputerNameNo = 0
        mult = 1
        ' mult stays 1, so this is a plain sum over the whole name: each digit adds its value plus
        ' one, each uppercase letter adds its code plus 28, and other characters add nothing.
        For i = 1 To Len(SundryVars.MachineName)
            a = Mid(SundryVars.MachineName, i, 1)

            If InStr("01923456789", a) > 0 Then
                ComputerNameNo = ComputerNameNo + (Val(a) + 1) * mult
            ElseIf a >= "A" And a <= "Z" Then
                ComputerNameNo = ComputerNameNo + (Asc(a) + 28) * mult
            End If
        Next i

        ' For example, "PC1" gives 108 + 95 + 2 = 205, so "205". A sum above 999 keeps only its
        ' first three digits, so 1234 gives "123".
        GetMachineNumber = Left(Format(Val(ComputerNameNo), "000"), 3)
    End Function

    Public Sub SaveCOID(COID_ As Long)
        SundryVars.SetCOID(COID_)
    End Sub

    Public Function GetCOIDDescription() As String
        SundryVars.load(-1)
        If Val(SundryVars.COID) = 0 Then Return "No license defined" Else Return "License ID:" & SundryVars.COID
    End Function

    Public Function GetSiteCode() As String
        ' Returns whatever Machine.GetMachineNumber gives.
        Return Machine.GetMachineNumber
    End Function

    Public Function GetCOID() As Long
        SundryVars.load(-1)
        Return SundryVars.COID
    End Function
End Class
