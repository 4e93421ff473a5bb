Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Constants
Friend Class zMachineId
    ''' <summary>
    ''' The first call with no designated machine claims the current data machine and returns True;
    ''' later calls need an exact name match.
    ''' </summary>
    Function IsThisOkToAppyUnlocks(ByVal DataPath As String, ByVal BeSilent As Integer) As Boolean
        'To prevent code being applied to the wrong data (i.e the wrong computer).
        'Mainly for the networked license at the moment, but does it matter if there is only the same license on one machine.
        Dim MachineName As String
        MachineName = Manager.GetDataStorageComputerName(DataPath)
        SundryVars.load(-1)
        If SundryVars.MachineName = "" Then 'The machine that it is meant to work on is not known yet.
            ' Not on an Integer is bitwise, so only -1 suppresses the warning; 1 still shows it.
            If Not BeSilent Then
                'Warning every time you apply a license. (Please don't buy networked licenses any more, they are too prone to abuse.)
                Dim warning As New frmUnlockWarning
                warning.TopMost = True
                ' The warning is shown non-modally, so the unlock goes ahead without waiting for
                ' it.
                warning.Show()
                warning = Nothing
            End If
            SundryVars.SetMachineName(MachineName)
            SundryVars.save()
            Return True
        End If
        If SundryVars.MachineName = MachineName Then
            Return True
        Else
            MsgBox("Unlocks must be applied to data on server/computer '" & MachineName & "'!", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "Address Lookup .NET assembly")
            Return False
        End If
    End Function
	Function GetDesignatedMachinename() As String
		SundryVars.load(-1) : If SundryVars.MachineName = "" Then Return "Unlock Machine not designated" Else Return "Unlock Machine:" & SundryVars.MachineName
	End Function
	Function GetMachineNumber() As String
		Dim CompName As String, OneChar As String, OneNo As Long, CompNum As Long, K As Long
		SundryVars.load(-1) : CompName = Left$(SundryVars.MachineName, 20)
		CompNum = 0 : K = 1
		' K stays 1, so this is a plain sum over the whole name; lower-case letters and other
		' characters add nothing.
		For OneNo = 1 To Len(SundryVars.MachineName)
			OneChar = Mid$(SundryVars.MachineName, OneNo, 1)
			If InStr("01923456789", OneChar) > 0 Then
				' For a name of "A1", A adds 65 + 28 = 93 and 1 adds 2, giving "095".
				CompNum = CompNum + (Val(OneChar) + 1) * K
			Else
				If OneChar >= "A" And OneChar <= "Z" Then
					CompNum = CompNum + (Asc(OneChar) + 28) * K
				End If
			End If
		Next
		' Sums above 999 keep their first three digits, so 1234 gives "123".
		GetMachineNumber = Left$(Format(Val(CompNum), "000"), 3)
	End Function
	Sub SaveCOID(ByVal COID_ As Long)
        SundryVars.SetCOID(COID_)
	End Sub
	Function GetCOIDDescription() As String
		' A zero or non-numeric COID counts as no licence.
		SundryVars.load(-1) : If Val(SundryVars.COID) = 0 Then Return "No license defined" Else Return "License ID:" & SundryVars.COID
	End Function

	Function GetSiteCode() As String
		Return Machine.GetMachineNumber()
	End Function

	Function GetCOID() As Long
		SundryVars.load(-1) : Return SundryVars.COID
	End Function
End Class
