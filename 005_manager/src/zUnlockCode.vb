Public Class zUnlockCode


    Public CreditSystem As Integer 'does Users or Credits
    Public DataType As String 'F,T,Z
    Public LicenseType As String 'Internal, Web

    Public UsersOrCredits As Long
    Public StartDate As Date
    Public EndDate As Date
    Public COID As Long
    Public ComputerNameNo As Long 'this line does not form part of the encode/decode just used when passing data around!

    Public EvalArea As String
    Public UnlockUniqueID As String


    'Use this function to see if the erase licences code as been entered
    Public Function TryResetCode(ByVal InputSt As String, ByVal DataPath As String) As String
        TryResetCode = ""

        Dim ErrorS As String = unScrable(InputSt) 'Remove the strange characters!
        InputSt = ErrorS


        Dim Action As String
        Dim UseDate As String
        Dim SundryStuff As String

        'Funky codes that can be entered into the database section to do things!!!!
        'xx-11-xx  unlocks the license
        'xx-12-xx resets the licenses

        Action = Right(InputSt, 1)

        UseDate = Mid(InputSt, Len(InputSt) - 2, 2)

        SundryStuff = Left(InputSt, 6)

        If Not (Val(SundryStuff) = SundryVars.COID) And SundryVars.COID <> "0" Then
            MsgBox("The code entered is for License ID:" & Val(SundryStuff) & " but this machine License ID is " & SundryVars.COID, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, ApplicationName)
        End If

        If UseDate <> Format(Now.Day, "00") Then
            MsgBox("The code you have entered has expired!", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, ApplicationName)
        End If

        If (Val(SundryStuff) = SundryVars.COID And UseDate = Format(Now.Day, "00")) Or ((SundryVars.COID = "0" And UseDate = Format(Now.Day, "00"))) Then

            'ok date correct!

            If Action = "1" Then
                SundryVars.SetLockOut(0)
                TryResetCode = "Unlocked!"
            End If

            If Action = "2" Then
                'This rests the machine down to nothing!

                RestLic(DataPath)
                TryResetCode = "Licenses Deleted!"

            End If

        End If

    End Function

    Public Sub RestLic(ByVal DataPath As String)
        SundryVars.CannotContactServer = 0
        SundryVars.COID = 0
        SundryVars.FirstUnlock = ""
        SundryVars.Lockout = "F"
        SundryVars.MachineName = Manager.GetDataStorageComputerName(DataPath)
        SundryVars.TotalCreditsUsed = 0
        SundryVars.save()   'ReForce a save!

        'delete all the licenses!!!
        Licenses.DeleteAll()

        'delete all the user lines
        Dim UserCount As New zUserCount
        UserCount.DeleteAll()
        UserCount = Nothing
        Dim CreditLevel As New zCreditLevel
        CreditLevel.DeleteAll()
        CreditLevel = Nothing

    End Sub
    Public Function TryUnlockCode(ByVal InputChars As String, ByVal ThisComputerNameNo As Long, ByVal ListOf_UnlockUniqueID As String) As String
        'This function maybe called a number of times with different
        'start and end dates.  So previous calls may be invalid entries
        'but later codes might be valid.

        InputChars = UCase(InputChars)
        InputChars = Replace(InputChars, ":", "") 'remove colons
        InputChars = unScrable(InputChars) 'Remove the strange characters!

        'Pass in string to be decoded
        'Get CRC first 3 chars
        Dim CRC As Long = Val(Left(InputChars, 3))
        If CRC = MakeCRC(Right(InputChars, Len(InputChars) - 3)) Then
            'Ok passed the CRC test.

            Dim Segment1No As String = Mid(InputChars, 4, 2) 'Pos 4 to 5
            If ProcessSegment1(Val(Segment1No)) = False Then
                TryUnlockCode = "Segment1 is not valid, please try entry again!"
                Exit Function
            End If

            If ProcessStartDate(Mid(InputChars, 6, 6)) = False Then
                TryUnlockCode = "Start date is incorrect, please try entry again!"
                Exit Function
            End If

            Dim Segment2No As String = Mid(InputChars, 12, 1) '1 char
            If ProcessSegment2(Val(Segment2No)) = False Then
                TryUnlockCode = "Segment2 is not valid, please try entry again!"
                Exit Function
            End If

            COID = Val(Mid(InputChars, 13, 6))
            ComputerNameNo = Val(Mid(InputChars, 19, 3)) 'thus 13 + 6 = 19
            If Not (ThisComputerNameNo = ComputerNameNo) Then
                'Wong Machine!
                TryUnlockCode = "This registration is NOT for this computer"
                Exit Function
            End If

            UnlockUniqueID = Mid(InputChars, 22, 1)

            If InStr(ListOf_UnlockUniqueID, UnlockUniqueID) > 0 Then
                TryUnlockCode = "This registration has already been used!"
                Exit Function
            End If

            EvalArea = Mid(InputChars, 23, 2)

            Dim DateSt As String = ""
            Select Case DataType
                Case "F"
                    DateSt = DateSt & "FULL PAF:"
                Case "T"
                    DateSt = DateSt & "Thoroughfare (Street) PAF:"
                Case "Z"
                    DateSt = DateSt & "PostZon:"
                Case "E"
                    DateSt = DateSt & "Eval ALL DATA:"
            End Select
            If LicenseType = "W" Then
                DateSt = DateSt & "Web Use:"

                Dim Form = New frmWarningWebUse
                Form.TopMost = True
                Form.Show()
                Form = Nothing

            Else
                DateSt = DateSt & "Internal Use:"
                DateSt = DateSt & Format(UsersOrCredits, "#,##0") & " users"
            End If

            If StartDate > Now Then
                DateSt = DateSt & ", starting on " & Format(StartDate, "dd MMM yyyy")
            End If

            If LicenseType <> "W" Then
                DateSt = DateSt & ", expires " & Format(EndDate, "dd MMM yyyy")
            End If

            If EvalArea <> "" Then
                If EvalArea <> "ZZ" Then
                    DateSt = DateSt & ", Evalutaion Area " & EvalArea
                Else
                    DateSt = DateSt & ", ALL Areas"
                End If
            End If

            TryUnlockCode = "OK : " & DateSt

        Else
            TryUnlockCode = "Numbers entered are incorrect!   Please try again."
        End If
    End Function

    Public Function CreateUnlock(ByVal UnlockUniqueID_ As Long) As String

        'Creates a unlock code here
        CreateUnlock = ""
        Dim ErrorRes As String = ""

        'One of these per license!

        'Usercount code
        'if you change the order of the segments you have to change the tryunlock function

        CreateUnlock = MakeSegment1(ErrorRes)
        If ErrorRes <> "" Then
            CreateUnlock = "Error:" & ErrorRes
            Exit Function
        End If

        CreateUnlock = CreateUnlock & MakeStartDate(ErrorRes)
        If ErrorRes <> "" Then
            CreateUnlock = "Error:" & ErrorRes
            Exit Function
        End If

        'Date used
        CreateUnlock = CreateUnlock & MakeSegment2(ErrorRes)
        If ErrorRes <> "" Then
            CreateUnlock = "Error:" & ErrorRes
            Exit Function
        End If

        CreateUnlock = CreateUnlock & Format(COID, "000000")

        CreateUnlock = CreateUnlock & Format(ComputerNameNo, "000")


        If UnlockUniqueID_ > 36 Then
            CreateUnlock = "Error:UnlockUniqueID must not be over 36"
            Exit Function
        End If
        CreateUnlock = CreateUnlock & UnlockUniqueID_To_Code(UnlockUniqueID_)

        If EvalArea = "" Then
            EvalArea = "ZZ"
        End If

        CreateUnlock = CreateUnlock & Left(EvalArea, 2)

        'This must come last
        'add CRC of 3 leading
        CreateUnlock = Format(MakeCRC(CreateUnlock), "000") & CreateUnlock
        CreateUnlock = scrable(CreateUnlock)

        'Add colons
        CreateUnlock = Mid(CreateUnlock, 1, 4) & ":" & Mid(CreateUnlock, 5, 4) & ":" & Mid(CreateUnlock, 9, 4) & ":" & Mid(CreateUnlock, 13, 4) & ":" & Mid(CreateUnlock, 17, 4) & ":" & Mid(CreateUnlock, 21, 4)

    End Function

    Public Function UnlockUniqueID_To_Code(ByVal id As Long)
        'To make handling easier the id is store as a char with the first 9 as normal so. id = 1 will be "1"
        'id = 9 then id = A and so on.
        'So maximum is 9 + 26 = 35

        Dim Res As Object = id
        If id > 9 Then
            'OK need to do letters
            Res = Chr(id + 55)
        End If
        Return Res
    End Function

    Private Function MakeCRC(ByVal Desc As String) As Long
        'Must be done after as leading element is the crc value
        Dim CRC As Long 'As moves 3 charactors left
        Dim i As Long, c As Long

        c = Len(Desc)

        For i = 1 To c
            CRC = CRC + (Asc(Mid(Desc, i, 1)) - 45)
        Next i

        MakeCRC = CRC
    End Function

    Private Function MakeSegment1(ByRef ErrorString As String) As String
        'Users or Credits
        'Only 255 values allowed or less 
        'Credits are always multiples of 250
        ' Have a + 37 added mustn't start at 0
        ' however have a +51 extra for Web users

        Dim Segment1 As Long

        CreditSystem = -1

        If UsersOrCredits < 35 Then
            Segment1 = UsersOrCredits
            CreditSystem = 0
        Else
            Select Case UsersOrCredits
                Case 750
                    Segment1 = 37
                Case 999
                    Segment1 = 38
                    CreditSystem = 0
                Case 250
                    Segment1 = 39
                    CreditSystem = 0
                Case 500
                    Segment1 = 40
                Case 1500
                    Segment1 = 41
                Case 2500
                    Segment1 = 42
                Case 5000
                    Segment1 = 43
                Case 10000
                    Segment1 = 44
                Case 20000
                    Segment1 = 45
                Case 40000
                    Segment1 = 46
                Case 80000
                    Segment1 = 47
                Case 100000
                    Segment1 = 48
                Case 150000
                    Segment1 = 49
                Case Else
                    ErrorString = "Error in segment1 " & UsersOrCredits
            End Select
        End If

        If LicenseType = "W" Then
            'If Web Add 51
            Segment1 = Segment1 + 51
        End If

        MakeSegment1 = Format(Segment1, "00")
    End Function

    Private Function ProcessStartDate(ByVal StartDateNo As String) As Boolean
        'Converts to a real date
        'Date format is DDMMYY as this gives a 6 digit number!
        'So need to change around!
        On Error GoTo ErrHAndle

        StartDate = DateSerial(Val(Right(StartDateNo, 2)), Val(Mid(StartDateNo, 3, 2)), Val(Left(StartDateNo, 2)))

        Return True

ExitHere:
        Exit Function

ErrHAndle:
        Resume ExitHere

    End Function

    Private Function MakeStartDate(ByVal ErrorString As String) As String
        'Converts a start date to a string 6 long
        'Date format is DDMMYY as this gives a 6 digit number!
        MakeStartDate = Format(StartDate, "ddMMyy")
    End Function

    Private Function ProcessSegment1(ByVal Segement1 As Long) As Boolean
        'Set initial values
        CreditSystem = 0

        ProcessSegment1 = True

        If Segement1 > 50 Then
            LicenseType = "W"
            Segement1 = Segement1 - 51
        Else
            LicenseType = "I"
        End If

        If Segement1 < 35 Then
            'just the number of users.  Is a number from 1 to 34
            UsersOrCredits = Segement1

        Else
            'If bigger than 35 then numbers now start at 36

            Select Case Segement1
                Case 36
                    'maximum number of users is 255 on this
                    UsersOrCredits = 99999 'unlimited!
                Case 37
                    UsersOrCredits = 750
                    CreditSystem = -1
                Case 38
                    UsersOrCredits = 999
                Case 39
                    UsersOrCredits = 102
                Case 40
                    UsersOrCredits = 500
                    CreditSystem = -1
                Case 41
                    UsersOrCredits = 1500
                    CreditSystem = -1
                Case 42
                    UsersOrCredits = 2500
                    CreditSystem = -1
                Case 43
                    UsersOrCredits = 5000
                    CreditSystem = -1
                Case 44
                    UsersOrCredits = 10000
                    CreditSystem = -1
                Case 45
                    UsersOrCredits = 20000
                    CreditSystem = -1
                Case 46
                    UsersOrCredits = 40000
                    CreditSystem = -1
                Case 47
                    UsersOrCredits = 80000
                    CreditSystem = -1
                Case 48
                    UsersOrCredits = 100000
                    CreditSystem = -1
                Case 49
                    UsersOrCredits = 150000
                    CreditSystem = -1
                Case Else
                    ProcessSegment1 = False
            End Select

        End If

        Exit Function

    End Function

    Private Function ProcessSegment2(ByVal Segement2 As Long) As Boolean
        'Sets datatype and End dates
        'Default Values

        ProcessSegment2 = True

        Select Case Segement2
            Case 0
                DataType = "F" 'Full data
                EndDate = DateAdd(DateInterval.Day, 30, StartDate)
            Case 1
                DataType = "F" 'Full data
                EndDate = DateAdd(DateInterval.Month, 6, StartDate)
            Case 2
                DataType = "F" 'Full data
                EndDate = DateAdd(DateInterval.Year, 1, StartDate)
            Case 3
                DataType = "T" 'Thorough fare
                EndDate = DateAdd(DateInterval.Day, 30, StartDate)
            Case 4
                DataType = "T" 'Thorough fare
                EndDate = DateAdd(DateInterval.Month, 6, StartDate)
            Case 5
                DataType = "T" 'Thorough fare
                EndDate = DateAdd(DateInterval.Year, 1, StartDate)
            Case 6
                DataType = "Z" 'Just gives the postcode and Zon
                EndDate = DateAdd(DateInterval.Day, 30, StartDate)
            Case 7
                DataType = "Z" 'Just gives the postcode and Zon
                EndDate = DateAdd(DateInterval.Month, 6, StartDate)
            Case 8
                DataType = "Z" 'Just gives the postcode and Zon
                EndDate = DateAdd(DateInterval.Year, 1, StartDate)
            Case 9
                DataType = "E" 'Evaluate
                EndDate = DateAdd(DateInterval.Year, 1, StartDate)
        End Select
    End Function

    Private Function MakeSegment2(ByRef ErrorString As String) As String
        If DataType = "E" Then
            'EValuvate ignores evey thing else
            MakeSegment2 = 9 'E
            Exit Function
        End If

        'Days left
        'Result must be between 0 and 9
        Dim DaysLeft As Long = DateDiff("D", StartDate, EndDate)

        Dim Segment2 As Long

        If DaysLeft < 35 Then
            'a month
            Segment2 = 0
        ElseIf DaysLeft < 300 Then
            'just under a year
            Segment2 = 1
        Else
            Segment2 = 2
        End If

        'Can have a maximum of 4 date types
        Select Case DataType
            Case "F"
                'Full
            Case "T"
                'Thorough
                Segment2 = Segment2 + 3
            Case "Z"
                'Zon
                Segment2 = Segment2 + 6
            Case Else
                ErrorString = "Error in segment2 " & DataType
        End Select

        MakeSegment2 = Format(Segment2, "0")

    End Function


End Class
