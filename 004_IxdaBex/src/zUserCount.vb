Option Strict Off
Option Explicit On

Class zUserCount
	
	''' <summary>
	''' These hold the record most recently parsed by LoadLine or about to be written by WriteLine,
	''' and AddUser and LoadToText share them.
	''' </summary>
	Dim Entry_date As String
	Dim Entry_ComputerName As String
	Dim Entry_DataType As String
	
	
	''' <summary>
	''' Holds the decrypted file text as a run of &lt;line&gt;date|computer|type||||&lt;/line&gt;
	''' records.
	''' </summary>
	Dim FileContents As String
	
	Const Test As Boolean = False
	
	''' <summary>
	''' Counts today's users of this data type by matching "|type|" in the file. A computer already
	''' listed for today with this type is allowed without adding a record. Otherwise a record is
	''' added while the count is below MaxUsers; with MaxUsers 3 and two entries, a new computer is
	''' added as "3/3 users". When full it returns False with an exceeded message.
	''' </summary>
	Public Function IsUserAllowed(ByVal ComputerName As String, ByVal DataType As String, ByRef MaxUsers As Long, ByRef Charge As Integer, ByRef CreditOrErrorMessage As String, ByRef ExtraDesc As String) As Boolean
		load()
		'Save totals for each day (datestamp,completer and datatype
		'Note datypes are separate so a user can have a full data type and a street data type, data types are as follows:
		'    F =FULL PAF
		'    T =Thoroughfare (street
		' Z =PostZon
		'Now must see if the computer name is allready in LIST_users.dll for todays date.  IF NOT THEN ADD IT unless its full, if it is then just return "OK"
		
		Dim UsersActive As Long
        UsersActive = CountCertainLetters(FileContents, "|" & DataType & "|")

        Dim foundone As Boolean
        foundone = False
        If InStr(FileContents, Format(Now, "yyyyMMdd") & "|" & ComputerName & "|" & DataType) > 0 Then
            IsUserAllowed = True
            CreditOrErrorMessage = UsersActive & "/" & MaxUsers & " users" & ExtraDesc
            Exit Function
        End If

        If UsersActive < MaxUsers Then
            IsUserAllowed = True
            AddUser(ComputerName, DataType)
            CreditOrErrorMessage = (UsersActive + 1) & "/" & MaxUsers & " users" & ExtraDesc
            Exit Function
        End If

        CreditOrErrorMessage = (UsersActive + 1) & "/" & MaxUsers & " users" & " USER COUNT Exceeded"

    End Function
    ''' <summary>
    ''' When the file has text, ProcessFile replaces it if its first record is not from today, so
    ''' counts restart each day.
    ''' </summary>
    Public Function load() As Boolean
        FileContents = ""
        FileContents = FileEncrptedFileLoad((SettupDir + "\PostcodeUsr.dll"))
        If FileContents <> "" Then
            ProcessFile()
            load = True
        Else
            load = False
        End If
    End Function

    Private Function save() As Boolean
        FileEncrptedFileSave(SettupDir + ("\PostcodeUsr.dll"), FileContents, -1)
    End Function
    Public Sub DeleteAll()
        ' Writes text with no <line> record, so later loads find no users.
        FileEncrptedFileSave(SettupDir + ("\PostcodeUsr.dll"), "More shite here and more to follow", -1)
    End Sub
    ''' <summary>
    ''' Reloads first, so the record is appended to the current file contents, then saves.
    ''' </summary>
    Public Sub AddUser(ByVal Entry_ComputerName_ As String, ByVal Entry_DataType_ As String)
        load()
        Entry_date = Format(Now, "yyyyMMdd")
        Entry_ComputerName = Entry_ComputerName_
        Entry_DataType = Entry_DataType_

        FileContents = FileContents & WriteLine()
        save()
        SundryVars.SetFirstUnlock(0)
    End Sub
    Public Function WriteLine() As String
        Dim REtSt As String
        REtSt = "<line>"
        REtSt = REtSt & Entry_date & "|"
        REtSt = REtSt & Entry_ComputerName & "|"
        REtSt = REtSt & Entry_DataType & "||||"
        REtSt = REtSt & "</line>"
        WriteLine = REtSt


    End Function
    ''' <summary>
    ''' Three ExtractCode calls in a row fill the date, the computer name and the type, in that
    ''' order. It returns False for an empty line or on an exception.
    ''' </summary>
    Private Function LoadLine(ByVal line As String) As Boolean
        If line = "" Then Exit Function
        Try
            Dim Loc As String
            Loc = ""

            Entry_date = ExtractCode(line, -1, "|")
            Entry_ComputerName = ExtractCode(line, -1, "|")
            Entry_DataType = ExtractCode(line, -1, "|")

            LoadLine = True
        Catch ex As Exception
            MsgBox("Error " & ex.Message & " At position : zUserCount:LoadLine", MsgBoxStyle.Critical + Microsoft.VisualBasic.MsgBoxStyle.MsgBoxSetForeground, "TelteLix .NET assembly")
        End Try
    End Function
    Private Function ProcessFile() As Boolean
        Dim TheLine As String
        ' Only the first record is read here, and its date stands for the whole file.
        TheLine = HTMLGetSection("<line>", FileContents, "</line>", 0)
        If LoadLine(TheLine) = True Then
            If Entry_date <> Format(Now, "yyyyMMdd") Then
                FileContents = "A LOAD OF OLD SHIT HERE.  MORE SHIT TO FOLLOW!!!"
                save()
            End If
        End If
    End Function
    ''' <summary>
    ''' Lists the type and computer name of each record, calling HTMLGetSection with -1 until it
    ''' returns empty. It returns "" when no record parsed.
    ''' </summary>
    Public Function LoadToText() As String
        Dim UsersFound As Integer
        Load()
        Dim TheLine As String
        TheLine = HTMLGetSection("<line>", FileContents, "</line>", -1)
        Dim REtSt As String
        REtSt = "Users:" & vbCrLf
        While TheLine <> ""
            If LoadLine(TheLine) = True Then
                Dim Txt As String
                Txt = ""
                Select Case Entry_DataType
                    Case "F" : Txt = "  Full "
                    Case "T" : Txt = "  Street "
                    Case "Z" : Txt = "  PostZon"
                End Select
                REtSt = REtSt & Txt & " " & Entry_ComputerName & vbCrLf
                ' Assigning True to an Integer stores -1, so Not UsersFound is False once any
                ' record is found.
                UsersFound = True
            End If

            TheLine = HTMLGetSection("<line>", FileContents, "</line>", -1)
        End While
        REtSt = REtSt & vbCrLf
        If Not UsersFound Then REtSt = ""
        Return REtSt

    End Function
End Class
