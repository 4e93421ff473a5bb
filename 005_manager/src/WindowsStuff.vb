Imports Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' These functions walk the desktop's top-level windows through user32. Each starts at the
''' desktop's first child and follows GW_HWNDNEXT until GetWindow gives 0.
''' </summary>
Module WindowsStuff
#Region "Windows dll locations"
    Public Declare Function GetDesktopWindow Lib "user32" () As Integer
    Public Declare Function GetWindow Lib "user32" (ByVal hwnd As Integer, ByVal wCmd As Integer) As Integer
    Public Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    Public Declare Function IsWindowVisible Lib "user32" (ByVal hwnd As Integer) As Integer
    Public Declare Function GetParent Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
#End Region

    ''' <summary>
    ''' These are Win32 values: GetWindow with 5 gives the first child, 2 the next sibling and 4 the
    ''' owner, and GetWindowLong with index -20 reads the extended style.
    ''' </summary>
    Private Const GW_CHILD = 5
    Private Const GW_HWNDNEXT = 2
    Public Const GW_OWNER = 4
    Public Const GWL_EXSTYLE = (-20)
    Public Const WS_EX_TOOLWINDOW = &H80 ' hide from alt-tab
    Public Const WS_EX_APPWINDOW = &H40000 'force to window list


    ''' <summary>
    ''' The function returns True once a window's text begins with Title, ignoring case; for
    ''' example, Title "note" matches "Notepad - a.txt". An empty Title matches the first window at
    ''' once.
    ''' </summary>
    Public Function IsApplicationInWindowList(ByVal Title As String)
        Dim hwnd As Long
        Dim strWinText As FixedLengthString
        strWinText = New FixedLengthString(255)
        IsApplicationInWindowList = False

        hwnd = GetDesktopWindow()
        hwnd = GetWindow(hwnd, GW_CHILD)
        Do


            Dim WinTextLen As Integer
            WinTextLen = GetWindowText(hwnd, strWinText.Value, 249)
            If UCase(Left(strWinText.ToString, Len(Title))) = UCase(Title) Then
                IsApplicationInWindowList = True
                GoTo ExitLoop
            End If
            hwnd = GetWindow(hwnd, GW_HWNDNEXT)
            If hwnd = 0 Then
                IsApplicationInWindowList = False
                GoTo ExitLoop
            End If
        Loop
ExitLoop:
    End Function
    ''' <summary>
    ''' The function lists at most three windows that would show in the task list, as ":App 1:A:App
    ''' 2:B:App 3:C". Windows whose text is empty after StripHidden are skipped and not counted.
    ''' </summary>
    Public Function GetApplicationInWindowList()
        Dim hwnd As Long
        Dim strWinText As FixedLengthString
        strWinText = New FixedLengthString(255)
        GetApplicationInWindowList = ""
        hwnd = GetDesktopWindow()
        hwnd = GetWindow(hwnd, GW_CHILD)
        Dim Cnt As Long
        Cnt = 1
        Do
            If IsWindowVisible(hwnd) Then
                If GetParent(hwnd) = 0 Then

                    Dim dwStyle As Long
                    Dim styleOwnerNone As Long
                    Dim lResult As Long
                    Dim WinTextLen As Long
                    Dim WinText As String
                    ' Stored in a Long, the Boolean becomes -1 or 0, so it can be combined bitwise
                    ' below.
                    styleOwnerNone = (GetWindow(hwnd, GW_OWNER) = 0)

                    dwStyle = GetWindowLong(hwnd, GWL_EXSTYLE)
                    ' Not binds before And, and And before Or. The value is therefore nonzero for
                    ' an unowned window without WS_EX_TOOLWINDOW, or for an owned window with
                    ' WS_EX_APPWINDOW.
                    lResult = Not CBool(dwStyle And WS_EX_TOOLWINDOW) And styleOwnerNone Or dwStyle And WS_EX_APPWINDOW And Not styleOwnerNone
                    If lResult Then

                        WinTextLen = GetWindowText(hwnd, strWinText.Value, 249)
                        WinText = StripHidden(strWinText.ToString)

                        If WinText <> "" Then
                            GetApplicationInWindowList = GetApplicationInWindowList & ":App " & Cnt & ":" & WinText
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
            End If
            hwnd = GetWindow(hwnd, GW_HWNDNEXT)
            ' Cnt passes 3 only after the third window has been listed, and that ends the walk.
            If Cnt > 3 Then hwnd = 0
            If hwnd = 0 Then

                GoTo ExitLoop
            End If
        Loop
ExitLoop:
    End Function
End Module
