''' <summary>
''' Keeps a small set of licence-related settings in memory and persists them as tagged text in the
''' encrypted License2.dat file under SettupDir. These settings are the lockout flag, the
''' server-contact value, the first unlock date, credits used, COID, machine name and the
''' per-data-type update dates. load pulls each &lt;Tag&gt;value&lt;/Tag&gt; pair out of the file,
''' and save writes the fields back in the same tag layout. Every Set method follows the same
''' read-modify-write order: force a reload, change one or more fields, then save, so values written
''' to the file since the last load are not overwritten with stale copies. LoadData records whether
''' the in-memory copy is current, and save clears it so the next unforced load rereads the file.
''' </summary>
Friend Class ZSundryVars

    Public Lockout As String                 ' Flag for lockout
    Public CannotContactServer As Long
    Public LastContactAttempt As String
    Public FirstUnlock As String       ' set the first time a full licence is unlocked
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
    ''' Loaded flag: -1 after a successful parse, and 0 at start and after save. It is combined with
    ''' bitwise Not in load, so it must stay 0 or -1.
    ''' </summary>
    Private LoadData As Integer

    ''' <summary>
    ''' ForRead receives True as -1 and False as 0, and the test is bitwise. With LoadData = -1 and
    ''' ForRead = 0, Not LoadData Or ForRead is 0 and the file is skipped, while any forced call
    ''' rereads it. The function returns True whether or not the file held anything.
    ''' </summary>
    Public Function load(ByVal ForRead As Integer) As Boolean
        ' only load if not already loaded, or when a read is forced
        If Not LoadData Or ForRead Then

            Dim filename As String
            filename = SettupDir & "\License2.dat"

            Dim LoadText As String
            LoadText = FileEncrptedFileLoad(filename)

            ' An empty result leaves every field except Lockout unchanged and does not set
            ' LoadData, so the next call tries the file again.
            If LoadText <> "" Then  ' File present and loaded ok
                Lockout = HTMLGetSection("<LockOut>", LoadText, "</LockOut>", 0)
                ' Val turns a missing or non-numeric tag into 0.
                CannotContactServer = Val(HTMLGetSection("<CannotContactServer>", LoadText, "</CannotContactServer>", 0))
                LastContactAttempt = HTMLGetSection("<LastContactAttempt>", LoadText, "</LastContactAttempt>", 0)
                FirstUnlock = HTMLGetSection("<FirstUnlock>", LoadText, "</FirstUnlock>", 0)
                TotalCreditsUsed = Val(HTMLGetSection("<TotalCreditsUsed>", LoadText, "</TotalCreditsUsed>", 0))
                ' COID goes through Val, so it holds the numeric form of the tag text, for example
                ' "0" when the tag is absent.
                COID = Val(HTMLGetSection("<COID>", LoadText, "</COID>", 0))
                MachineName = HTMLGetSection("<MachineName>", LoadText, "</MachineName>", 0)

                Data_UpdateDate_F = HTMLGetSection("<Data_UpdateDate_F>", LoadText, "</Data_UpdateDate_F>", 0)
                Data_UpdateDate_T = HTMLGetSection("<Data_UpdateDate_T>", LoadText, "</Data_UpdateDate_T>", 0)
                Data_UpdateDate_Z = HTMLGetSection("<Data_UpdateDate_Z>", LoadText, "</Data_UpdateDate_Z>", 0)

                LoadData = -1

            Else
                ' No readable file is treated as no lockout.
                Lockout = "F"
            End If
        End If

        Return True


    End Function
    ''' <summary>
    ''' Writes the fields in exactly the tag layout load parses; the Data_Latest_* fields are not
    ''' part of the file.
    ''' </summary>
    Public Function save() As Boolean
        Dim LoadText As String

        LoadText = "<LockOut>" & Lockout & "</LockOut>" & vbCrLf
        LoadText = LoadText & "<CannotContactServer>" & CannotContactServer & "</CannotContactServer>" & vbCrLf
        LoadText = LoadText & "<LastContactAttempt>" & LastContactAttempt & "</LastContactAttempt>" & vbCrLf
        LoadText = LoadText & "<FirstUnlock>" & FirstUnlock & "</FirstUnlock>" & vbCrLf
        LoadText = LoadText & "<TotalCreditsUsed>" & TotalCreditsUsed & "</TotalCreditsUsed>" & vbCrLf
        LoadText = LoadText & "<COID>" & COID & "</COID>" & vbCrLf
        LoadText = LoadText & "<MachineName>" & MachineName & "</MachineName>" & vbCrLf

        LoadText = LoadText & "<Data_UpdateDate_F>" & Data_UpdateDate_F & "</Data_UpdateDate_F>" & vbCrLf
        LoadText = LoadText & "<Data_UpdateDate_T>" & Data_UpdateDate_T & "</Data_UpdateDate_T>" & vbCrLf
        LoadText = LoadText & "<Data_UpdateDate_Z>" & Data_UpdateDate_Z & "</Data_UpdateDate_Z>" & vbCrLf


        FileEncrptedFileSave(SettupDir & "\License2.dat", LoadText, 0)

        ' Clears the loaded flag so the next load(False) rereads what was just written.
        LoadData = 0
    End Function

    ''' <summary>
    ''' FirstUnlock is set only when empty, as the current date in yyyyMMdd form, and is kept on
    ''' later calls. NewCredits is added to the running total on every call.
    ''' </summary>
    Public Sub SetFirstUnlock(ByVal NewCredits As Long)
        load(True)
        If FirstUnlock = "" Then FirstUnlock = Format(Now(), "yyyyMMdd")
        TotalCreditsUsed = TotalCreditsUsed + NewCredits
        save()
    End Sub

    Public Sub SetLockOut(ByVal State As Integer)
        load(True)
        If State <> 0 Then
            Lockout = "T"
            LogActivity("Lockout Removed:", "", "", "", "", "", "", "", "", "", "")
        Else
            Lockout = "F"
        End If
        save()
    End Sub
    ''' <summary>
    ''' The Object argument is converted to the field's Long type on assignment.
    ''' </summary>
    Public Sub SetCannotContactServer(ByVal CannotContactServer_ As Object)
        load(True)

        CannotContactServer = CannotContactServer_
        save()
    End Sub


    Public Sub SetLastContactAttempt(ByVal LastContactAttempt_ As Object)
        load(True)
        LastContactAttempt = LastContactAttempt_
        save()
    End Sub


    Public Sub SetCOID(ByVal COID_ As Long)
        load(True)
        COID = COID_
        save()
    End Sub

    Public Sub SetMachineName(ByVal MachineName_ As Object)
        load(True)
        MachineName = MachineName_
        save()
    End Sub

    Public Sub SetData_UpdateDate_F(ByVal Data_UpdateDate_F_ As Object)
        load(True)
        Data_UpdateDate_F = Data_UpdateDate_F_
        save()
    End Sub
    Public Sub SetData_UpdateDate_T(ByVal Data_UpdateDate_T_ As Object)
        load(True)
        Data_UpdateDate_T = Data_UpdateDate_T_
        save()
    End Sub
    Public Sub SetData_UpdateDate_Z(ByVal Data_UpdateDate_Z_ As Object)
        load(True)
        Data_UpdateDate_Z = Data_UpdateDate_Z_
        save()
    End Sub


    ''' <summary>
    ''' Returns the stored update date for "F", "T" or "Z", and an empty string for any other code.
    ''' It reads the in-memory fields without reloading the file.
    ''' </summary>
    Public Function GetDataAge(ByVal DataType As String) As String
        GetDataAge = ""
        Select Case DataType
            Case "F"
                GetDataAge = Data_UpdateDate_F
            Case "T"
                GetDataAge = Data_UpdateDate_T
            Case "Z"
                GetDataAge = Data_UpdateDate_Z
        End Select
    End Function

    ''' <summary>
    ''' Sets all three update dates in a single load/save cycle instead of three.
    ''' </summary>
    Public Sub SetData_UpdateDate(ByVal Data_Latest_UpdateDate_F_ As Object, ByVal Data_Latest_UpdateDate_T_ As Object, ByVal Data_Latest_UpdateDate_Z_ As Object)

        load(True)
        Data_UpdateDate_F = Data_Latest_UpdateDate_F_
        Data_UpdateDate_T = Data_Latest_UpdateDate_T_
        Data_UpdateDate_Z = Data_Latest_UpdateDate_Z_
        save()
    End Sub

End Class
