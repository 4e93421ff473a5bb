Option Strict Off
Option Explicit On

Class zUnlockCode
	
	'InputSt:
	'1-3=Crc
	'4-5=Users or credits and licence type
	'6-11=StartDate
	'12=How long the data lasts for as well as what data
	'13-18=COID
	'19-21=ComputerNameNo
	'22=UnLockCode ID   Use to ensure the code is not re-used
	'23-24=Change to define an Eval area.
	
	Public CreditSystem As Integer
	''' <summary>
	''' One-letter data code (F, T, Z or E) that ProcessSegment2 sets from the code's segment-2
	''' digit; MakeSegment2 reads it when building a code, and TryUnlockCode uses it for the summary
	''' text.
	''' </summary>
	Public DataType As String
	''' <summary>
	''' ProcessSegment1 sets this from whether the two-digit segment exceeds 50, and MakeSegment1
	''' adds 51 to the segment when it is "W", so both sides agree on the split.
	''' </summary>
	Public LicenseType As String 'W =Web, I is Internal
	''' <summary>
	''' Holds a plain user count for segment values under 35; otherwise it holds the users or
	''' credits picked from the segment-1 table.
	''' </summary>
	Public UsersOrCredits As Long
	''' <summary>
	''' StartDate is read from six ddMMyy characters; EndDate is then derived from it as 30 days, 6
	''' months or 1 year later, depending on the segment-2 digit.
	''' </summary>
	Public StartDate As Date
	Public EndDate As Date
	
	''' <summary>
	''' COID is six digits of the code, ComputerNameNo three digits, UnlockUniqueID one character
	''' and EvalArea two characters, where "ZZ" means all areas.
	''' </summary>
	Public COID As Long
	Public ComputerNameNo As Long
	Public EvalArea As String
	Public UnlockUniqueID As String
	''' <summary>
	''' Unscrambles the input and reads three parts from it: the first six characters as the licence
	''' ID, the two characters before the last one as a day of the month, and the last character as
	''' the action. It acts only when that day equals today's day, and only when the ID matches
	''' SundryVars.COID or the stored COID is "0". Action "1" clears the lockout and "2" resets all
	''' licences; in any other case it returns "".
	''' </summary>
	Public Function TryResetCode(ByVal InputSt As String, ByVal DataPath As String) As String
		Dim Segment1 As String
        TryResetCode = ""
		InputSt = unScrable(InputSt)
        Segment1 = Right(InputSt, 1)
        Dim Day As String
        ' For an unscrambled "123456151" (length 9), Mid(s, 7, 2) gives day "15" and the last
        ' character gives action "1".
        Day = Mid(InputSt, Len(InputSt) - 2, 2)
		InputSt = Microsoft.VisualBasic.Left(InputSt, 6)

        ' These message boxes only warn the user. The decision is made by the If below, so a
        ' mismatch shows a box and the function returns "".
        If Val(InputSt) <> SundryVars.COID And SundryVars.COID <> "0" Then MsgBox("The code entered is for License ID:" & Val(InputSt) & " but this machine License ID is " & SundryVars.COID, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "TelteLix .NET assembly")
        If Day <> Format(Now.Day, "00") Then MsgBox("The code you have entered has expired!", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "TelteLix .NET assembly")
		
        ' And binds tighter than Or, so this reads as (ID matches and the day is today) or (stored
        ' ID is "0" and the day is today).
        If Val(InputSt) = SundryVars.COID And Day = Format(Now.Day, "00") Or SundryVars.COID = "0" And Day = Format(Now.Day, "00") Then
            If Segment1 = "1" Then
                SundryVars.SetLockOut(0)
                TryResetCode = "Unlocked!"
            End If

            If Segment1 = "2" Then
                RestLic(DataPath)
                TryResetCode = "Licenses Deleted!"
            End If
        End If
	End Function
	''' <summary>
	''' Puts the SundryVars licence fields back to a cleared state and refreshes the machine name
	''' from the data path. It saves them, then empties the licence list, the daily user file and
	''' the credit-level store.
	''' </summary>
	Public Sub RestLic(ByVal DataPath As String)
		'Reset Licenses
        SundryVars.CannotContactServer = 0
        SundryVars.COID = 0
        SundryVars.FirstUnlock = ""
        SundryVars.Lockout = "F"
        SundryVars.MachineName = Manager.GetDataStorageComputerName(DataPath)
        SundryVars.TotalCreditsUsed = 0

        SundryVars.save()
        Licenses.DeleteAll()
        With New zUserCount
            .DeleteAll()
        End With
        With New zCreditLevel
            .DeleteAll()
        End With
    End Sub

	
	'1-3=Crc
    '4-5=Users or credits and licence type
    '6-11=StartDate
    '12=How long the data lasts for as well as what data
    '13-18=COID
    '19-21=ComputerNameNo
    '22=UnLockCode ID   Use to ensure the code is not re-used
    '23-24=Change to define an Eval area.

    Public Function TryUnlockCode(ByVal InputChars As String, ByVal ThisComputerNameNo As Long, ByVal ListOf_UnlockUniqueID As String) As String
		' Uppercases the code and strips the ":" group separators, then unscrambles it and checks
		' the three-digit checksum against everything after it. It then decodes the fields in a
		' fixed order, setting this object's public fields as it goes. The first failing step
		' returns its message and skips the rest. The start date must be parsed before segment 2,
		' because EndDate is computed from StartDate.
		Dim CRC As Long
		Dim Segment1 As String
		
		InputChars = UCase(InputChars)
		InputChars = Replace(InputChars, ":", "")
		
		InputChars = unScrable(InputChars)
        CRC = Val(Microsoft.VisualBasic.Left(InputChars, 3))
		
		' The checksum covers characters 4 onward, the same span that CreateUnlock summed before
		' it prepended the checksum.
		If CRC = MakeCRC(Microsoft.VisualBasic.Right(InputChars, Len(InputChars) - 3)) Then
			'CRC is processed up to segment2
			Segment1 = Mid(InputChars, 4, 2)
			If ProcessSegment1(Val(Segment1)) = False Then
				TryUnlockCode = "Segment1 is not valid, please try entry again!"
			Else
				'Process Start date
				If ProcessStartDate(Mid(InputChars, 6, 6)) = False Then
					TryUnlockCode = "Start date is incorrect, please try entry again!"
				Else
					Dim Segment2 As String
					
					'Process DataTyoe and Expiray
					Segment2 = Mid(InputChars, 12, 1)
					' A single character goes through Val, so a non-digit gives 0 and decodes as a
					' 30-day F licence.
					If ProcessSegment2(Val(Segment2)) = False Then
						TryUnlockCode = "Segment2 is not valid, please try entry again!"
					Else
						COID = Val(Mid(InputChars, 13, 6))
						ComputerNameNo = Val(Mid(InputChars, 19, 3))
                        If ThisComputerNameNo <> ComputerNameNo Then
                            TryUnlockCode = "This registration is NOT for this computer"
                        Else

                            'Check the UnLockUniqueIDvs the ListOf_UnlockUniqueID
                            UnlockUniqueID = Mid(InputChars, 22, 1)
                            ' Mid returns "" when the code is shorter than 22 characters, and
                            ' InStr of "" in a non-empty list returns 1, so such a code is
                            ' reported as already used.
                            If InStr(ListOf_UnlockUniqueID, UnlockUniqueID) <> 0 Then
                                TryUnlockCode = "This registration has already been used!"
                            Else
                                'See if they want an eval area
                                EvalArea = Mid(InputChars, 23, 2)


                                'OK segments 1and 2 and settled, now send back the details.
                                Dim Data As String
                                Data = ""
                                ' A DataType not listed here adds nothing to the summary.
                                Select Case DataType
                                    Case "F"
                                        Data = Data & "FULL PAF:"

                                    Case "T"
                                        Data = Data & "Thoroughfare (Street) PAF:"

                                    Case "Z"
                                        Data = Data & "PostZon:"

                                    Case "E"
                                        Data = Data & "Eval ALL DATA:"

                                End Select
                                ' Web licences show a warning form, and their summary leaves out
                                ' both the user count and the expiry date.
                                If LicenseType = "W" Then
                                    Data = Data & "Web Use:"
                                    With New frmWarningWebUse
                                        .TopMost = True
                                        .Show()
                                    End With
                                Else
                                    Data = Data & "Internal Use:"
                                    Data = Data & Format(UsersOrCredits, "#,##0") & " users"
                                End If

                                ' The start date is mentioned only when it lies in the future.
                                If StartDate > Now Then
                                    Data = Data & ", starting on " & Format(StartDate, "dd MMM yyyy")
                                End If

                                If LicenseType <> "W" Then
                                    Data = Data & ", expires " & Format(EndDate, "dd MMM yyyy")
                                End If

                                If EvalArea <> "" Then
                                    If EvalArea <> "ZZ" Then
                                        Data = Data & ", Evalutaion Area " & EvalArea
                                    Else
                                        Data = Data & ", ALL Areas"
                                    End If
                                End If

                                TryUnlockCode = "OK : " & Data
                            End If
                        End If
                    End If
                End If
            End If
        Else
            TryUnlockCode = "Numbers entered are incorrect!   Please try again."
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Builds a code from the public fields, which the caller must set first. The body is 2
    ''' segment-1 digits, 6 date digits, 1 segment-2 digit, a 6-digit COID, a 3-digit computer
    ''' number, 1 ID character and 2 area characters, 21 in all. A three-digit checksum is
    ''' prepended, the 24 characters are scrambled, and they are split into six groups of four.
    ''' Helpers report problems through ErrorString, and any error returns "Error:" plus its text.
    ''' </summary>
    Public Function CreateUnlock(ByVal UnlockUniqueID_ As Long) As String
        CreateUnlock = ""
        Dim CodeInput As String
        Dim ErrorString As String
        CodeInput = ""
        ErrorString = "" 'Is Zero Length if nor processing
        CodeInput = CodeInput & MakeSegment1(ErrorString)
        If ErrorString <> "" Then
            CreateUnlock = "Error:" & ErrorString
            Exit Function
        End If
        CodeInput = CodeInput & MakeStartDate(ErrorString)
        If ErrorString <> "" Then
            CreateUnlock = "Error:" & ErrorString
            Exit Function
        End If
        CodeInput = CodeInput & MakeSegment2(ErrorString)
        If ErrorString <> "" Then
            CreateUnlock = "Error:" & ErrorString
            Exit Function
        End If

        '13-18=COID
        '19-21=ComputerNameNo
        '22=UnLockCode ID   Use to ensure the code is not re-used
        '23-24=Change to define an Eval area.   ZZ = ALL Areas.

        CodeInput = CodeInput & Format(COID, "000000")
        CodeInput = CodeInput & Format(ComputerNameNo, "000")
        ' 0-9 are written as digits and 10-35 as the letters A-Z, so each ID takes one character,
        ' which TryUnlockCode reads at position 22.
        If UnlockUniqueID_ > 36 Then
            CreateUnlock = "Error:UnlockUniqueID must not be over 36"
            Exit Function
        End If
        CodeInput = CodeInput & UnlockUniqueID_To_Code(UnlockUniqueID_)
        ' An empty area defaults to "ZZ", which TryUnlockCode reports as all areas.
        If EvalArea = "" Then EvalArea = "ZZ"
        CodeInput = CodeInput & Microsoft.VisualBasic.Left(EvalArea, 2)
        ' The checksum is computed over the unscrambled body and formatted to three digits. For 21
        ' digits and uppercase letters the sum is at most 21 × (90 − 45) = 945, so it fits.
        CodeInput = Format(MakeCRC(CodeInput), "000") & CodeInput
        CreateUnlock = scrable(CodeInput)
        'NOw Insert the ":" Mid(CreateUnlock,5,4)
        CreateUnlock = Mid(CreateUnlock, 1, 4) & ":" & Mid(CreateUnlock, 5, 4) & ":" & Mid(CreateUnlock, 9, 4) & ":" & Mid(CreateUnlock, 13, 4) & ":" & Mid(CreateUnlock, 17, 4) & ":" & Mid(CreateUnlock, 21, 4)
    End Function
    ''' <summary>
    ''' Returns the number itself for 0-9; 10 becomes Chr(65) "A" and 35 becomes Chr(90) "Z".
    ''' </summary>
    Public Function UnlockUniqueID_To_Code(ByVal id As Long)
        'Convert 10-35 to A-Z
        UnlockUniqueID_To_Code = id
        If id > 9 Then UnlockUniqueID_To_Code = Chr(id + 55)
    End Function
    ''' <summary>
    ''' Sums each character's code minus 45. For "0A", that is (48 − 45) + (65 − 45) = 23.
    ''' </summary>
    Private Function MakeCRC(ByVal Desc As String) As Long
        Dim I As Long
        For I = 1 To Len(Desc)
            MakeCRC = MakeCRC + Asc(Mid(Desc, I, 1)) - 45
        Next I
    End Function
    ''' <summary>
    ''' Maps UsersOrCredits to a two-digit code: counts under 35 pass through, and listed amounts
    ''' use the table. CreditSystem ends as -1 for credit plans and 0 for user plans. An unlisted
    ''' amount sets ErrorString and leaves Sg at 0. Web licences add 51, so 10 web users encode as
    ''' "61".
    ''' </summary>
    Private Function MakeSegment1(ByRef ErrorString As String) As String
        '0-34 users
        '37=750 credits with 6 credits per report a -1 lockout
        '38=999 Users
        '39=250 credits with 1 credit per month
        '40=500 credits with a -1 lockout
        '41=1500 credits with a -1 lockout
        '42=2500 credits with a -1 lockout
        '43=5000 credits with a -1 lockout
        '44=10,000 credits with a -1 lockout
        '45=20,000 credits with a -1 lockout
        '46=40,000 credits with a -1 lockout
        '47=80,000 credits with a -1 lockout
        '48=100,000 credits with a -1 lockout
        '49=150,000 credits with a -1 lockout

        Dim Sg As Long
        CreditSystem = -1
        If UsersOrCredits < 35 Then
            Sg = UsersOrCredits
            CreditSystem = 0
        Else
            Select Case UsersOrCredits
                Case 750 : Sg = 37
                Case 999 : Sg = 38 : CreditSystem = 0
                Case 250 : Sg = 39 : CreditSystem = 0
                Case 500 : Sg = 40
                Case 1500 : Sg = 41
                Case 2500 : Sg = 42
                Case 5000 : Sg = 43
                Case 10000 : Sg = 44
                Case 20000 : Sg = 45
                Case 40000 : Sg = 46
                Case 80000 : Sg = 47
                Case 100000 : Sg = 48
                Case 150000 : Sg = 49
                Case Else : ErrorString = "Error in segment1 " & UsersOrCredits
            End Select
        End If
        If LicenseType = "W" Then Sg = Sg + 51
        MakeSegment1 = Format(Sg, "00")
    End Function
    ''' <summary>
    ''' Reads characters 1-2 as the day, 3-4 as the month and 5-6 as a two-digit year, which
    ''' DateSerial maps into a century. Any conversion error jumps to the handler, which resumes at
    ''' the exit and leaves the result False.
    ''' </summary>
    Private Function ProcessStartDate(ByVal StartDateNo As String) As Boolean
        On Error GoTo ErrEndProcessStartDate
        StartDate = DateSerial(Microsoft.VisualBasic.Right(StartDateNo, 2), Mid(StartDateNo, 3, 2), Microsoft.VisualBasic.Left(StartDateNo, 2))
        ProcessStartDate = True
        Exit Function
EndProcessStartDate:
        Exit Function
ErrEndProcessStartDate:
        Resume EndProcessStartDate
    End Function
    ''' <summary>
    ''' Produces the same ddMMyy layout that ProcessStartDate parses.
    ''' </summary>
    Private Function MakeStartDate(ByVal ErrorString As String) As String
        MakeStartDate = Format(StartDate, "ddMMyy")
    End Function
    ''' <summary>
    ''' Reverses MakeSegment1: a value over 50 means web, and 51 is subtracted first, so 61 gives
    ''' web with 10 users. CreditSystem starts at 0 and becomes -1 only for the credit codes. A
    ''' remaining 35, or anything above 49, fails.
    ''' </summary>
    Private Function ProcessSegment1(ByVal Segement1 As Long) As Boolean
        CreditSystem = 0
        ProcessSegment1 = True
        If Segement1 > 50 Then
            LicenseType = "W"
            Segement1 = Segement1 - 51
        Else
            LicenseType = "I"
        End If
        
        If Segement1 < 35 Then
            UsersOrCredits = Segement1
        Else
            Select Case Segement1
                Case 36 : UsersOrCredits = 99999
                Case 37 : UsersOrCredits = 750 : CreditSystem = -1
                Case 38 : UsersOrCredits = 999
                Case 39 : UsersOrCredits = 102
                Case 40 : UsersOrCredits = 500 : CreditSystem = -1
                Case 41 : UsersOrCredits = 1500 : CreditSystem = -1
                Case 42 : UsersOrCredits = 2500 : CreditSystem = -1
                Case 43 : UsersOrCredits = 5000 : CreditSystem = -1
                Case 44 : UsersOrCredits = 10000 : CreditSystem = -1
                Case 45 : UsersOrCredits = 20000 : CreditSystem = -1
                Case 46 : UsersOrCredits = 40000 : CreditSystem = -1
                Case 47 : UsersOrCredits = 80000 : CreditSystem = -1
                Case 48 : UsersOrCredits = 100000 : CreditSystem = -1
                Case 49 : UsersOrCredits = 150000 : CreditSystem = -1
                Case Else : ProcessSegment1 = False
            End Select
        End If
    End Function
    ''' <summary>
    ''' The digit picks both the data type and the duration. EndDate is derived from StartDate,
    ''' which must already be set.
    ''' </summary>
    Private Function ProcessSegment2(ByVal Segement2 As Long) As Boolean
        '0=1 Month F
        '1=6 Month F
        '2=1 Year F
        '3=1 Month T
        '4=6 Month T
        '5=1 Yeart  T
        '6=1 Month Z
        '7=6 Month Z
        '8=1 Year Z
        '9=1 Year E

        ProcessSegment2 = True
        Select Case Segement2
            Case 0
                DataType = "F"
                EndDate = DateAdd(DateInterval.Day, 30, StartDate)
            Case 1
                DataType = "F"
                EndDate = DateAdd(DateInterval.Month, 6, StartDate)
            Case 2
                DataType = "F"
                EndDate = DateAdd(DateInterval.Year, 1, StartDate)
            Case 3
                DataType = "T"
                EndDate = DateAdd(DateInterval.Day, 30, StartDate)
            Case 4
                DataType = "T"
                EndDate = DateAdd(DateInterval.Month, 6, StartDate)
            Case 5
                DataType = "T"
                EndDate = DateAdd(DateInterval.Year, 1, StartDate)
            Case 6
                DataType = "Z"
                EndDate = DateAdd(DateInterval.Day, 30, StartDate)
            Case 7
                DataType = "Z"
                EndDate = DateAdd(DateInterval.Month, 6, StartDate)
            Case 8
                DataType = "Z"
                EndDate = DateAdd(DateInterval.Year, 1, StartDate)
            Case 9
                DataType = "E"
                EndDate = DateAdd(DateInterval.Year, 1, StartDate)
        End Select
    End Function
    ''' <summary>
    ''' Recovers the duration from the day gap: under 35 days counts as a month, under 300 as six
    ''' months, and anything longer as a year. The data type then adds 0, 3 or 6. For example, T
    ''' over about 182 days gives 1 + 3 = 4.
    ''' </summary>
    Private Function MakeSegment2(ByRef ErrorString As String) As String
        '0=1 Month F
        '1=6 Month F
        '2=1 Year F
        '3=1 Month T
        '4=6 Month T
        '5=1 Yeart  T
        '6=1 Month Z
        '7=6 Month Z
        '8=1 Year Z
        '9=1 Year E
        
        If DataType = "E" Then
            ' E always encodes as 9, whatever the dates are.
            MakeSegment2 = 9
        Else
            Dim DayBetween As Long
            Dim Sg As Long
            
            DayBetween = DateDiff("D", StartDate, EndDate)
            If DayBetween < 35 Then
                Sg = 0
            Else
                If DayBetween < 300 Then
                    Sg = 1
                Else
                    Sg = 2
                End If
            End If
            Select Case DataType
                Case "F"
                Case "T"
                    Sg = Sg + 3
                Case "Z"
                    Sg = Sg + 6
                Case Else : ErrorString = "Error in segment2 " & DataType
            End Select
            MakeSegment2 = Format(Sg, "0")
        End If
    End Function


End Class
