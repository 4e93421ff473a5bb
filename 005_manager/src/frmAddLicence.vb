''' <summary>
''' Lets the user add or renew a licence: it shows this machine's site code, accepts a typed or
''' pasted unlock code, and can fetch evaluation or renewal codes over the internet. Both a typed
''' code and each comma-separated code from the internet pass through TryUnlockCode. TryUnlockCode
''' checks the code against the machine number and the stored unlock IDs, records an accepted
''' licence and saves its account number. The caller sets Mode before the form loads and may set
''' LicenseDetails for the clipboard text. Each path that finishes its work closes the form and
''' reloads the main window's licence list and summary.
''' </summary>
Public Class frmAddLicence
    ''' <summary>
    ''' Read only in Load, so it must be set before the form is shown.
    ''' </summary>
    Public Mode As String
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Call Command2_Click()
    End Sub
    Public Sub Command2_Click()
        ' Builds the ID and site code header, then appends whatever the caller put in
        ' LicenseDetails, so a support request can be pasted elsewhere.
        Clipboard.Clear()
        Dim C As String
        C = "License ID:" & InpLicenseID.Text & vbCrLf
        C = C + "Site Code:" & Text1.Text & vbCrLf & vbCrLf
        C = C + LicenseDetails
        Clipboard.SetText(C)
    End Sub

    ''' <summary>
    ''' Set by the caller; an unset value is Nothing, which concatenates as empty text.
    ''' </summary>
    Public LicenseDetails As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Text2.Text = Clipboard.GetText
    End Sub

    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        'Get an Eval/Renewal Unlock Code (via Internet)
        Dim COID As String
        Dim URL As String
        Dim AppName As String
        Dim Evaluation As Integer

        Dim LoggedIn As Boolean
        Dim AllInternet As String
        Dim ShortTextTitle As String
        Dim LicenseAll As String

        Try
            ' Close ends a dialog as Hide does on Windows; under Mono, Hide leaves the main window disabled.
            Me.Close()
            ' The form closes before any web step, so every later exit must show the main window
            ' again, as the CERT_END block does.
            LoggedIn = False
            URL = "http://admin.addressvendor.example/WebAccountLogin.aspx?do=1&Desktop=1&Reseller=" & GetResellerID()
            AppName = "TelteLix Customer"
            ' A stored COID of 0 means no account is known yet. Answering No here skips the web
            ' step and continues with an empty COID, which Val turns into 0.
            If Manager.GetCOID = 0 Then
                If MsgBox("You will now be taken to our web page to create/identify your on-line account." _
                          & "  Continue?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, ApplicationName & " : Get Unlock from Internet") _
                          = vbYes Then
                    'Get COID from the web
                    Call DisplayWebPage(URL)
                    Call ShowFirstSplashScreen("Please log in/create an account...")
                    If FrmSplashFirst.CancelFlg = 0 Then
                        ' Polls every half second and pumps messages so the splash screen's cancel
                        ' can set CancelFlg; the loop ends when a window with AppName appears in
                        ' the window list or the user cancels.
                        Do Until WindowsStuff.IsApplicationInWindowList(AppName) Or FrmSplashFirst.CancelFlg
                            Call WaitFor(0.5)
                            System.Windows.Forms.Application.DoEvents()
                        Loop
                        If FrmSplashFirst.CancelFlg = 0 Then
                            'Find "SPC" in window list!
                            Dim W As String
                            W = WindowsStuff.GetApplicationInWindowList() & " "

                            Dim Pos As Long
                            Dim wa As String
                            ' The account page's window title carries the licence ID next to ":
                            ' I_". The code takes 50 characters starting 15 before that marker;
                            ' the second ':' extraction is kept as COID and the second ' '
                            ' extraction as ShortTextTitle.
                            Pos = InStr(W, ": I_")
                            If Pos <> 0 Then
                                wa = Mid(W, Pos - 15, 50)
                                COID = ExtractCode(wa, -1, ":")
                                COID = Trim(ExtractCode(wa, -1, ":"))
                                ShortTextTitle = Trim(ExtractCode(wa, -1, " "))
                                ShortTextTitle = Trim(ExtractCode(wa, -1, " "))

                                Call KillFirstInstallSplash()
                                MsgBox("Account identified, License ID:" & COID & ", please close the Web browser window when re" & _
                                       "ady...", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, ApplicationName & " : Account Identified")
                            Else
                                GoTo CERT_END
                            End If
                        Else
                            GoTo CERT_END
                        End If
                    Else
                        GoTo CERT_END
                    End If
                End If
            Else
                COID = Manager.GetCOID
            End If
            Call ShowFirstSplashScreen("Checking for License/Renewal")

            ' Val reads the leading number in COID, so an empty or non-numeric COID is sent as 0.
            ' Mode argument 0 asks what is available without claiming an evaluation.
            LicenseAll = Internet.GetUnlockFromInternet(CDbl(Val(COID)), Text1.Text, 0, _
            AllInternet, 0)

            Call KillFirstInstallSplash()
            ' An empty reply means nothing is waiting for this account and site code.
            If LicenseAll = "" Then
                MsgBox("No License is available, please purchase a license and then try again." & vbCrLf & vbCrLf & _
                "Or if you are expecting an unlock code to be waiting for you please ring " & PhoneNumber & " stating:" & vbCrLf & vbCrLf & _
                "License ID:" & COID & " Site Code:" & Text1.Text _
                , MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "License Manager")
            Else
                ' An offer reply starts with "EVAL" followed by a two-character area, e.g.
                ' "EVALAB" gives area 'AB'; "ZZ" means all areas.
                If Microsoft.VisualBasic.Left(LicenseAll, 4) = "EVAL" Then
                    Dim A As String
                    A = Mid(LicenseAll, 5, 2)
                    If A = "ZZ" Then
                        A = "A 5 User Evaluation code for all postcode areas is available."
                    Else
                        A = "A 5 User Evaluation code for postcode area " & Chr(39) & A & Chr(39) & " is available."
                    End If
                    If MsgBox(A & vbCrLf & vbCrLf & "Do you want to use this?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ApplicationName & " : Get Evaluation code?") = vbYes Then
                        Call ShowFirstSplashScreen("Getting Evaluation code")
                        ' Asks again, this time passing True to claim the evaluation code itself.
                        LicenseAll = Internet.GetUnlockFromInternet(CDbl(Val(COID)), Text1.Text, _
                        True, AllInternet, 0)
                        Call KillFirstInstallSplash()
                        ' Evaluation is an Integer, so True is stored as -1 and tests as true at
                        ' the renewal step.
                        Evaluation = True
                    Else
                        'No Eval wanted
                        GoTo CERT_END
                    End If
                Else
                    'Not an eval code
                End If
                'Setup code (2 lines) and store
                Dim nok As Integer
                ' The trailing comma makes the last code end in a separator like the others. The
                ' loop below ends only once LicenseAll and LIC are both empty, so it relies on
                ' ExtractCode taking each piece off LicenseAll.
                LicenseAll = LicenseAll & ","
                'Get the next bit and single it out
                Dim LIC As String
                ' An empty first piece marks the whole reply as failed, even if later codes
                ' unlock.
                LIC = ExtractCode(LicenseAll, -1, ",")
                'Check for a null one
                If LIC = "" Then nok = True
                'Load the rest in kind
                Do Until LicenseAll = "" And LIC = ""
                    'Check for a null one
                    If LIC = "" Then
                        'Hole lower down/
                    Else
                        'Try to unlock it
                        If TryUnlockCode(LIC) = False Then nok = True
                    End If
                    'Get the next bit and single it out
                    LIC = ExtractCode(LicenseAll, -1, ",")
                Loop
                ' nok is an Integer set to True (-1), so Not nok is false after any failure and
                ' true (-1) only while it is still 0.
                If Not nok Then
                    ' After every code unlocked, a final request passes True as the last argument;
                    ' the evaluation flag is repeated so the request matches what was just
                    ' claimed.
                    If Evaluation Then
                        'Just got an Eval - try for renewal
                        LicenseAll = Internet.GetUnlockFromInternet(CDbl(Val(COID)), Text1.Text, _
                        True, AllInternet, True)
                    Else
                        'Normal
                        LicenseAll = Internet.GetUnlockFromInternet(CDbl(Val(COID)), Text1.Text, _
                        False, AllInternet, True)
                    End If
                Else
                    'Errors bring shown in 'brac code and unlockcode
                End If
            End If
' Reached on cancel, an unidentified account and a declined evaluation. The form was closed at the
' start, so this refreshes and shows the main window instead.
CERT_END:
            ' Cancel, an unidentified account, a declined evaluation and a normal finish all end
            ' here.
            Call Licenses.LoadListBox(frmMain.List1)
            frmMain.setSummary()
            frmMain.Show()
            Call KillFirstInstallSplash()

        Catch ex As Exception
            ' Also catches failures from the window-list parsing and from the web requests.
            MsgBox("Error " & ex.Message & " At position : Get Eval from internet", MsgBoxStyle.MsgBoxSetForeground Or _
            MsgBoxStyle.Critical, ApplicationName)
        End Try
    End Sub
    Public Function TryUnlockCode(ByVal UnlockCode As String) As Boolean
        ' Try a code to see if it unlocks something
        ' This is used in Getting Eval/Renewal code from the Internet
        Dim U As zUnlockCode
        Dim RetStr As String
        Dim ResetCode As String

        U = New zUnlockCode

        ' Any failing line is skipped, so the function still reaches the final True unless the
        ' reset-code branch exits early.
        On Error Resume Next
        TryUnlockCode = 0
        ' Reloads licences so All_UnlockUniqueID reflects codes already used before this one is
        ' checked.
        Call Licenses.load()
        RetStr = U.TryUnlockCode(UnlockCode, Machine.GetMachineNumber, Licenses.All_UnlockUniqueID)
        Call LogActivity(RetStr, "", "", "", "", "", "")
        ' Only a result starting "OK : " counts as accepted; any other text is the reason for
        ' rejection.
        If Microsoft.VisualBasic.Left(RetStr, 5) = "OK : " Then
            'Good code (put up message)
            MsgBox("License : " & RetStr, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, ApplicationName & " : Unlock Accepted")
            'Add to list of valid license
            With U
                Licenses.Add(.COID, .DataType, .LicenseType, .UsersOrCredits, .StartDate, .EndDate, _
                             .EvalArea, .ComputerNameNo, .CreditSystem, .UnlockUniqueID)
                ' The COID is saved only when the code carried one; a credit-system licence also
                ' switches on AllowCredits.
                If Len(.COID) <> 0 Then
                    Call Machine.SaveCOID(.COID)
                    If .CreditSystem = True Then AllowCredits = True
                End If
            End With
        ElseIf Len(UnlockCode) < 20 Then
            'Could be a reset code
            ResetCode = U.TryResetCode(Text2.Text, SettupDir)
            If ResetCode <> "" Then
                MsgBox(ResetCode, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, ApplicationName)
            Else
                'Bad code
                MsgBox(RetStr, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, ApplicationName)
                ' The only path that returns False; a rejected long code still returns True after
                ' its message.
                Exit Function
            End If
        Else
            'Bad code
            MsgBox(RetStr, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, ApplicationName)
        End If
        U = Nothing
        TryUnlockCode = True
    End Function
    Public Sub KillFirstInstallSplash()
        ' Kill FirstInstall Splash Screen
        FrmSplashFirst.Hide()
    End Sub
    Public Sub ShowFirstSplashScreen(ByVal Message As String)
        ' Display the 'FirstInstall Splash Screen'/message for first Postcode unlock
        ' The form is resident and just needs 'showing'
        FrmSplashFirst.Text = ApplicationName
        FrmSplashFirst.Label1.Text = Message
        FrmSplashFirst.Show()
        FrmSplashFirst.Refresh()
        ' Refresh and DoEvents make the message paint before the blocking web calls that follow.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        Call HideThis()
    End Sub
    ''' <summary>
    ''' Same close-and-refresh sequence as the end of the internet path, used by the cancel button.
    ''' </summary>
    Public Sub HideThis()
        On Error Resume Next
        Me.Close()
        Licenses.LoadListBox(frmMain.List1)
        frmMain.setSummary()
        frmMain.Show()

    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        On Error Resume Next
        ' Surrounding spaces are trimmed so a pasted code with stray whitespace still matches.
        If TryUnlockCode(Trim(Text2.Text)) Then
            'Close Form
            Me.Close()
            Licenses.LoadListBox(frmMain.List1)
            frmMain.setSummary()
            frmMain.Show()
        End If
    End Sub

    Private Sub Frame4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame4.Enter

    End Sub

    Private Sub frmAddLicence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any setting other than "on", in any case, hides the internet frame and moves the
        ' manual-activation frame into its place.
        If UCase(allowInternet) <> "ON" Then
            Frame3.Visible = False
            Frame4.Top = Frame3.Top
            Frame4.Text = "Activate Postcode License:"
            Label4.Visible = False
        End If
        ' Prefixes the application name on every Load, so a reused instance gains a second prefix.
        Me.Text = ApplicationName & " : " & Me.Text
        ' Mode must be set before Load; "ADD" gives the new-licence text, any other value the renewal
        ' text.
        If Mode = "ADD" Then
            Label2.Text = "To obtain new license either:" & vbCrLf & "    Phone " & PhoneNumber & vbCrLf & vbCrLf & _
                "Quoting your site code (Above)" & vbCrLf & "then enter your Activation code to activate License (sen" & _
                         "t via e-mail)" & vbCrLf
        Else
            Label2.Text = "To renew a license either:" & vbCrLf & "    Phone " & PhoneNumber & vbCrLf + _
          "    e-mail " & eMail & vbCrLf & vbCrLf & "Quoting your site code (Above) and the License numbe" & _
                                "r" & vbCrLf & vbCrLf
        End If
        ' The machine number is the site code shown to the user, copied to the clipboard and sent
        ' with internet requests.
        Text1.Text = Machine.GetMachineNumber

    End Sub
  End Class
