Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rotating counter handed to CreateUnlock and kept for the form's lifetime, so it is shared by
    ''' every unlock generated in a session. It runs 1 to 35 and then wraps to 0, because
    ''' CreateUnlockT increments it before checking the limit.
    ''' </summary>
    Private Count2 As Long
    ''' <summary>
    ''' Builds one text block of web unlocks for eleven credit tiers, from 500 up to 250000. Each
    ''' GetWebUnlocks call adds three lines (30 days, 6 months and 1 year), and the extra vbCrLf
    ''' after each call leaves a blank line between tiers.
    ''' </summary>
    Public Function GetWebUnlocks2(ByVal unlockC As zUnlockCode, ByVal Code As String) As String
        Dim t As String = GetWebUnlocks(unlockC, Code, 500) & vbCrLf
        t &= GetWebUnlocks(unlockC, Code, 1500) & vbCrLf
        t &= GetWebUnlocks(unlockC, Code, 2500) & vbCrLf
        t &= GetWebUnlocks(unlockC, Code, 5000) & vbCrLf
        t &= GetWebUnlocks(unlockC, Code, 10000) & vbCrLf
        t &= GetWebUnlocks(unlockC, Code, 20000) & vbCrLf
        t &= GetWebUnlocks(unlockC, Code, 40000) & vbCrLf
        t &= GetWebUnlocks(unlockC, Code, 80000) & vbCrLf
        t &= GetWebUnlocks(unlockC, Code, 100000) & vbCrLf
        t &= GetWebUnlocks(unlockC, Code, 150000) & vbCrLf
        t &= GetWebUnlocks(unlockC, Code, 250000) & vbCrLf

        Return t
    End Function
    ''' <summary>
    ''' Sets the W license fields on unlockC once, then changes only EndDate between the three
    ''' codes. Each output line is a label followed by the code that CreateUnlockT returns for the
    ''' fields as they stand at that moment.
    ''' </summary>
    Public Function GetWebUnlocks(ByVal unlockC As zUnlockCode, ByVal Code As String, ByVal NoCredits As Long) As String
        GetWebUnlocks = ""
        With unlockC
            ' StartDate is taken once, but each EndDate is computed from a fresh Now. The end
            ' dates can therefore be a moment later than StartDate plus the interval.
            .StartDate = VB.Now
            .EndDate = VB.DateAdd("d", 30, Now)
            .EvalArea = ""
            .LicenseType = "W"
            .UsersOrCredits = NoCredits
            .EvalArea = ""
            .DataType = Code
            ' The label reads UsersOrCredits back from the object, so it shows the value as it was
            ' stored rather than the raw NoCredits argument.
            GetWebUnlocks = GetWebUnlocks & ("30 days, now, W " & Code & " " & .UsersOrCredits & " credits:") & CreateUnlockT(unlockC) & vbCrLf

            ' The "M" interval adds calendar months and "YYYY" adds calendar years, not fixed
            ' counts of days.
            .EndDate = VB.DateAdd("M", 6, Now)
            GetWebUnlocks = GetWebUnlocks & ("6 months, now, W " & Code & " " & .UsersOrCredits & " credits:") & CreateUnlockT(unlockC) & vbCrLf
            .EndDate = VB.DateAdd("YYYY", 1, Now)
            GetWebUnlocks = GetWebUnlocks & ("1 year, now, W " & Code & " " & .UsersOrCredits & " credits:") & CreateUnlockT(unlockC) & vbCrLf
        End With
    End Function
    ''' <summary>
    ''' The counter is advanced before use, so the first code of a session is made with 1 and the
    ''' 36th with 0. There is no As clause, so under Option Strict Off the result comes back as
    ''' Object and is concatenated as text by the callers.
    ''' </summary>
    Public Function CreateUnlockT(ByVal unlockC As zUnlockCode)
        Count2 = Count2 + 1
        If Count2 > 35 Then Count2 = 0
        Return unlockC.CreateUnlock(Count2)
    End Function
    ''' <summary>
    ''' Builds seven internal (I) unlocks in a fixed order. Fields persist from one CreateUnlockT
    ''' call to the next, so each step sets only what differs. Reordering the steps changes which
    ''' EvalArea, EndDate or user count a later code carries.
    ''' </summary>
    Public Function GetInternalUnlocks(ByVal unlockC As zUnlockCode, ByVal Code As String) As String
        GetInternalUnlocks = ""
        With unlockC
            .StartDate = VB.Now
            .EndDate = VB.DateAdd("d", 30, Now)
            .EvalArea = ""
            .LicenseType = "I"
            ' A string is assigned here and at 67 and 70. Option Strict Off allows it to be
            ' converted to whatever type UsersOrCredits has.
            .UsersOrCredits = "5"
            .DataType = Code
            GetInternalUnlocks = GetInternalUnlocks & ("30 days, now, I " & Code & " 5 users:") & CreateUnlockT(unlockC) & vbCrLf
            .EvalArea = "PE"
            GetInternalUnlocks = GetInternalUnlocks & ("30 days, now, I " & Code & " 5 users EVAL PE:") & CreateUnlockT(unlockC) & vbCrLf
            .EvalArea = "ZZ"
            GetInternalUnlocks = GetInternalUnlocks & ("30 days, now, I " & Code & " 5 users EVAL ZZ:") & CreateUnlockT(unlockC) & vbCrLf
            ' Only EndDate changes here; EvalArea is not reset until 63, so this code is made with
            ' the value set at 59.
            .EndDate = VB.DateAdd("M", 6, Now)
            GetInternalUnlocks = GetInternalUnlocks & ("6 months, now, I " & Code & " 5 users:") & CreateUnlockT(unlockC) & vbCrLf
            .EvalArea = ""
            .EndDate = VB.DateAdd("YYYY", 1, Now)
            GetInternalUnlocks = GetInternalUnlocks & ("1 year, now, I " & Code & " 5 users:") & CreateUnlockT(unlockC) & vbCrLf
            .EvalArea = ""
            .UsersOrCredits = "250"
            GetInternalUnlocks = GetInternalUnlocks & ("1 year, now, I " & Code & " 250 users:") & CreateUnlockT(unlockC) & vbCrLf
            .EvalArea = ""
            .UsersOrCredits = "999"
            GetInternalUnlocks = GetInternalUnlocks & ("1 year, now, I " & Code & " 999 users:") & CreateUnlockT(unlockC) & vbCrLf

        End With
    End Function


    ''' <summary>
    ''' On Error Resume Next makes any failure in this handler fall through silently. The main form
    ''' is hidden first, and the add-licence dialog opens modally only when the machine check on
    ''' SettupDir passes.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        Me.Hide()
        If Machine.IsThisOkToAppyUnlocks(SettupDir, 0) Then
            frmAddLicence.LicenseDetails = Manager.GetDetailedSummary
            frmAddLicence.InpLicenseID.Text = Manager.GetCOID
            ' A company ID of "0" is shown as an empty box so the user types one in.
            If frmAddLicence.InpLicenseID.Text = "0" Then frmAddLicence.InpLicenseID.Text = ""
            frmAddLicence.Mode = "ADD"
            frmAddLicence.ShowDialog()
        End If
    End Sub

    Private Sub Command5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command5.Click
        Dim Message As String

        ' Names SettupDir so the user knows where to place the downloaded file before the page
        ' opens.
        Message = "To update your local data files please download the appropriate file from the following web page, then replace the existing file in " & SettupDir
        MsgBox(Message, MsgBoxStyle.Information, "Update data files")
        DisplayWebPage("http://www.postcode-lookup.example/Software/LocalDataUpdate.htm")
    End Sub


    ''' <summary>
    ''' Reads branding values into shared globals from Brand.xml in SettupDir. allowInternet is set
    ''' to "ON" before the file check, so without the file internet checks stay enabled. With the
    ''' file present, every listed value is taken from its tag.
    ''' </summary>
    Sub GetBrandSettings()
        Const BrandFileName As String = "Brand.xml"
        Dim BrandFile As String
        Dim BrandXML As String

        BrandFile = SettupDir & "\" & BrandFileName
        allowInternet = "ON"
        If My.Computer.FileSystem.FileExists(BrandFile) Then
            BrandXML = FileGetALLText(BrandFile, "", "", 0)
            ApplicationName = HTMLGetSection("<ApplicationName>", BrandXML, "</ApplicationName>", 0)
            PhoneNumber = HTMLGetSection("<PhoneNumber>", BrandXML, "</PhoneNumber>", 0)
            eMail = HTMLGetSection("<eMail>", BrandXML, "</eMail>", 0)
            allowInternet = HTMLGetSection("<allowInternet>", BrandXML, "</allowInternet>", 0)
            Para1 = HTMLGetSection("<para1>", BrandXML, "</para1>", 0)
            Para2 = HTMLGetSection("<para2>", BrandXML, "</para2>", 0)
        End If
    End Sub
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' SettupDir must be set first because every later path is built from it. The flag file
            ' switches it to a fixed folder.
            SettupDir = CurDir()
            If My.Computer.FileSystem.FileExists("c:\ThisIsAdevMachine.flg") Then SettupDir = "D:\NET Assembly test"
            LastPos = "Set summary"
            ' Loaded here so that allowInternet is ready before setSummary reads it.
            GetBrandSettings()
            ' Captured before setSummary or any update runs, so it reflects whether a license file
            ' existed when the form loaded.
            Dim NoLicenseFile As Boolean = Not My.Computer.FileSystem.FileExists(SettupDir & "\License.dat")
            setSummary()
            ' Built-in defaults are assigned and then GetBrandSettings runs again, so a brand file
            ' overrides them.
            PhoneNumber = "01632 960000"
            LastPos = "AreUpdatesPresent"
            ApplicationName = "TelteLix"
            GetBrandSettings()
            ' Updates are applied only after the user answers Yes. The title bar shows a wait
            ' message meanwhile and is restored afterwards, and the summary is refreshed to show
            ' the updated data.
            If AreUpdatesPresent() Then
                If MsgBox("Data Update files are present, do you want to upply these updates?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ApplicationName) = MsgBoxResult.Yes Then
                    Dim oldText = Text
                    Text = "Applying updates,  please wait..."
                    LastPos = "UpdateData"
                    Manager.UpdateData(True, ApplicationName, SettupDir, -1)
                    setSummary()
                    Text = oldText
                End If
            End If
            Internet.ServerURL = "http://www.lookup-admin.example"

            ' The title combines the branded name with the assembly version.
            Text = ApplicationName & " License Manager V" & My.Application.Info.Version.ToString
            LastPos = "License"
            'if the license file does not exist, auto start the add license process
            If NoLicenseFile Then Command2_Click()

        Catch ex As Exception
            MsgBox("Error " & ex.Message & " At position : FormLoad", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.ApplicationModal, ApplicationName)
        End Try
    End Sub

    ''' <summary>
    ''' Overload with no parameters, called from Load when no license file exists. It uses Show
    ''' instead of ShowDialog, so the dialog opens modeless and Load is not blocked until it closes.
    ''' </summary>
    Private Sub Command2_Click()
        On Error Resume Next
        Me.Hide()
        If Machine.IsThisOkToAppyUnlocks(SettupDir, 0) Then
            frmAddLicence.LicenseDetails = Manager.GetDetailedSummary
            frmAddLicence.InpLicenseID.Text = Manager.GetCOID
            If frmAddLicence.InpLicenseID.Text = "0" Then
                frmAddLicence.InpLicenseID.Text = ""
            End If
            frmAddLicence.Mode = "ADD"
            frmAddLicence.Show()
        End If
    End Sub
    Public Function AreUpdatesPresent() As Boolean
        ' Dir returns the first file matching UPDATE_*.ZIP, or an empty string when none match.
        Dim FilesString As String = Dir(SettupDir & "\UPDATE_*.ZIP")
        AreUpdatesPresent = False
        ' The loop always exits on its first pass, so it acts as a single test of whether any
        ' match was found.
        While Len(FilesString) <> 0
            AreUpdatesPresent = True
            Exit While
        End While
    End Function

    ''' <summary>
    ''' Clears the display, refills the license list and calls Manager.GetSummary. That call has to
    ''' come before LicenseSummary and SystemSummary are read at the end.
    ''' </summary>
    Public Sub setSummary()
        Text1.text = ""
        Label1.text = ""
        Licenses.LoadListBox(List1)




        Manager.GetSummary(SettupDir)
        ' The data-file check runs only when allowInternet is "ON" in any letter case. When the
        ' files are missing, the download page opens without the status anchor.
        If UCase(allowInternet) = "ON" Then
            If Not Manager.AreDataFilesInPlace Then
                MsgBox("The Local Data files are not in place!" & vbCrLf & vbCrLf & "Please download from the following web site", MsgBoxStyle.Information, "TelteLix Lookup")
                showWebdataStatus(False)
            End If
        End If
        Text1.Text = Manager.LicenseSummary
        Label1.text = Manager.SystemSummary
    End Sub

    Private Sub DownloadApplicationDefinitionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DownloadApplicationDefinitionsToolStripMenuItem.Click
        If MsgBox("This will download the Application Definitions for the TelteLix Desktop Software.  It only takes a few seconds.  Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ApplicationName) = MsgBoxResult.Yes Then
            Dim DefinitionsURL As String
            Dim Definitions As String
            Dim oldText = Me.Text
            DefinitionsURL = "http://www.lookup-admin.example/GetDefinitions.aspx"
            ' The query string always sends pv=99 and co=1.
            DefinitionsURL &= "?pv=" & 99 & "&co=" & 1
            Me.Text = "Downloading definitions,  please wait..."

            Definitions = GetDataFromHTTPRequest(DefinitionsURL)
            ' A response of 1000 characters or fewer is treated as a failed download. Anything
            ' longer overwrites Definitions.xml in SettupDir.
            If Len(Definitions) > 1000 Then
                FileWriteTextOverright(SettupDir & "\Definitions.xml", Definitions)
                MsgBox("The file " & SettupDir & "\Definitions.xml has been written, this may need copying to other computers if TelteLix is installed on each computer.", MsgBoxStyle.Information, ApplicationName)
            Else
                MsgBox("Failed to download!   Internet connection may be down or firewall blocking the communication", MsgBoxStyle.Information, ApplicationName)
            End If
            Me.Text = oldText
        End If

    End Sub

    Private Sub CurrentDataStatusToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurrentDataStatusToolStripMenuItem.Click
        showWebdataStatus(True)
    End Sub
    ''' <summary>
    ''' GotoStatus is untyped. When it is true the #Status anchor is appended; otherwise PostFix
    ''' stays empty and the page opens at the top. Which page opens depends on whether lookup.exe is
    ''' present in SettupDir.
    ''' </summary>
    Sub showWebdataStatus(ByVal GotoStatus)
        Dim PostFix As String
        If GotoStatus Then PostFix = "#Status"
        If My.Computer.FileSystem.FileExists(SettupDir & "\lookup.exe") Then
            DisplayWebPage("http://www.postcode-lookup.example/Software/LocalData" & PostFix)
        Else
            DisplayWebPage("http://www.postcode-lookup.example/Software/ProgrammingCOM_local_Download.htm" & PostFix)
        End If
    End Sub


    Private Sub RefreshDisplayToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshDisplayToolStripMenuItem.Click
        On Error Resume Next
        ' The list is loaded here and loaded again inside setSummary. Errors are ignored
        ' throughout this handler.
        Licenses.LoadListBox(List1)
        setSummary()
    End Sub

    Private Sub GetSummaryOfUsersAndLicensesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetSummaryOfUsersAndLicensesToolStripMenuItem.Click
        ' Clearing first makes sure the clipboard ends up holding only the detailed summary text.
        Clipboard.Clear()
        Clipboard.SetText(Manager.GetDetailedSummary)
        MsgBox("The user list in on the Clipboard.  Please past in to notepab or word.", MsgBoxStyle.Information, ApplicationName)
    End Sub
    Private Sub GroupBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub


End Class
