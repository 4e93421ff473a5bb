Imports manager.Module1

Public Class zUserCount


    Private Entry_date As String
    Private Entry_ComputerName As String
    Private Entry_DataType As String
    Dim FileContents As String


    Const Test = False

    Public Function IsUserAllowed(ByVal ComputerName As String, ByVal DataType As String, ByRef MaxUsers As Long, ByRef Charge As Integer, ByRef CreditOrErrorMessage As String, ByRef ExtraDesc As String) As Boolean
        'The 2 licences are checked these return as 0 for unlimited users!

        'Count what ever possponed first
        load()
        Dim Count As Long = CountCertainLetters(FileContents, "|" & DataType & "|")


        If InStr(FileContents, Format(Now, "yyyyMMdd") & "|" & ComputerName & "|" & DataType) > 0 Then
            'User already entered today
            IsUserAllowed = True
            CreditOrErrorMessage = Count & "/" & MaxUsers & " users" & ExtraDesc
            'will Add the previous found line for today and the new update created!
        Else
            'if count is 0 or 1 user has not been in before
            If Count < MaxUsers Then

                'if Machine name is already in then will not charge!!!!

                IsUserAllowed = True
                AddUser(ComputerName, DataType)
                CreditOrErrorMessage = Count + 1 & "/" & MaxUsers & " users" & ExtraDesc

            Else
                CreditOrErrorMessage = Count + 1 & "/" & MaxUsers & " users USER COUNT Exceeded"

            End If
        End If

    End Function

    Public Function load() As Boolean
        'reads the file it into the variable FileContents
        FileContents = ""

        FileContents = FileEncrptedFileLoad(SettupDir & "\PostcodeUsr.dll")

        If FileContents <> "" Then
            'might fail if file does not exist!
            ProcessFile()
            Return True
        Else
            'Failed as file does not exist!  All other functions most call load first
            Return False
        End If

    End Function
    Private Function save() As Boolean
        FileEncrptedFileSave(SettupDir & "\PostcodeUsr.dll", FileContents, -1)
    End Function
    Public Sub DeleteAll()
        FileEncrptedFileSave(SettupDir & "\PostcodeUsr.dll", "More shite here and more to follow", -1)
    End Sub
    Public Sub AddUser(ByVal Entry_ComputerName_ As String, ByVal Entry_DataType_ As String)
        'Only called once and that is when a user is added
        load()

        Entry_date = Format(Now, "yyyyMMdd")
        Entry_ComputerName = Entry_ComputerName_
        Entry_DataType = Entry_DataType_

        FileContents = FileContents & WriteLine()

        save()  'resave straight away

        SundryVars.SetFirstUnlock(0)

    End Sub

    Public Function WriteLine() As String
        Dim line As String = "<line>"

        line = line & Entry_date & "|"
        line = line & Entry_ComputerName & "|"
        line = line & Entry_DataType & "||||"

        WriteLine = line & "</line>"
    End Function
    Private Function LoadLine(ByVal line As String) As Boolean
        'this get a full line and splits it out into a type

        If line = "" Then Exit Function

        Try

            Entry_date = ExtractCode(line, -1, "|")
            Entry_ComputerName = ExtractCode(line, -1, "|")
            'rest not used as class can take over variables.
            'left as used to be another field here
            Entry_DataType = ExtractCode(line, -1, "|")

            'the rest are padding

            Return True

        Catch ex As Exception

            MsgBox("Error " & ex.Message & " At position : zUserCount:LoadLine", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, ApplicationName)

        End Try

    End Function

    Private Function ProcessFile() As Boolean
        'checks the first line and clears the file if it is not from today

        Dim line = HTMLGetSection("<line>", FileContents, "</line>", 0)
        If LoadLine(line) Then

            If Entry_date <> Format(Now, "yyyyMMdd") Then

                'Usage to this day ended much yesterday

                ProcessFile = False

                FileContents = "A LOAD OF OLD SHIT HERE.  MORE SHIT TO FOLLOW!!!"
                save()

            End If
        End If

    End Function
    Public Function LoadToText() As String
        'Displays contents of the file
        Dim Found As Integer

        load()

        LoadToText = ""
        Dim line = HTMLGetSection("<line>", FileContents, "</line>", -1)
        LoadToText = "Users:" & vbCrLf


        Do Until line = ""

            If LoadLine(line) Then

                Dim Data As String = ""

                Select Case Entry_DataType
                    Case "F"
                        Data = "  Full "
                    Case "T"
                        Data = "  Street "
                    Case "Z"
                        Data = "  PostZon"
                End Select

                LoadToText = LoadToText & Data & " " & Entry_ComputerName & vbCrLf
                Found = True

            End If


            line = HTMLGetSection("<line>", FileContents, "</line>", -1)
        Loop

        LoadToText = LoadToText & vbCrLf

        If Not Found Then LoadToText = ""

    End Function
   
End Class
