''' <summary>
''' Form1 is a demo front end for the TelteLix postcode lookup component, and all of its handlers
''' share the single TelteLixLookup instance. Each lookup button follows the same steps: pass the
''' data key from the text box, pass any local data path stored in the registry, call a lookup, then
''' either format the component's result properties into a message box or show its error text. After
''' each lookup the form title is refreshed with the credit text. The list lookup is two steps:
''' Button2 fills ListBox1, and a double-click fetches the chosen record by its index.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' This one instance keeps state between calls, so the formatting functions and later calls
    ''' (GetFullAddressLineForSelection, GetFullAddressRecord) read the results of whichever lookup
    ''' ran last.
    ''' </summary>
    Public TelteLixLookup As PelvaTixPostCodeCOMClass.TelteLix = New PelvaTixPostCodeCOMClass.TelteLixClass

    ''' <summary>
    ''' Saves the key to the registry so Form1_Load can restore it on the next run; lookups use the
    ''' text box directly, so a key that has not been saved still works for this session.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveSetting("SimplyLookup", "Example", "DataKey", txtDataKey.Text)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DataStore As String

        ' Runs once at load, before any lookup or account call that may depend on it.
        TelteLixLookup.SetResellerID(4)

        Me.Text = Me.Text & " COM Version:" & TelteLixLookup.GetVersion

        Me.Height = 400
        ' GetSetting with no default returns an empty string when nothing is stored, so on the
        ' first run the key box starts blank.
        txtDataKey.Text = GetSetting("SimplyLookup", "Example", "DataKey")

        DataStore = GetSetting("SimplyLookup", "Example", "DataPATH")

        ' An empty or missing DataPATH means no local folder is configured, and every lookup below
        ' then skips LMSetDataPath.
        If DataStore = "" Then
            LabelLocalDataStatus.Text = "Internet data"
        Else
            LabelLocalDataStatus.Text = "Local DATA in " & DataStore
        End If

    End Sub

    Private Sub ButtonBuyMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBuyMore.Click
        TelteLixLookup.ShowAccountAdminPage()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If MsgBox("Open a new account on-line?", vbInformation + vbYesNo, "TelteLix Lookup") = MsgBoxResult.Yes Then
            MsgBox("After your account has been opened, you will be sent the Data Keys by e-mail.   Please enter it into this software to enable 'TelteLix Lookup'", vbInformation, "TelteLix Lookup")
            TelteLixLookup.OpenAnAccountAndLinkToResellerForWebAndInternalUse()
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        TelteLixLookup.DisplayWebPage("http://www.teltelix.com/com-object-postcode-software-local.htm")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim DataStore As String

        ' The key and path are sent again on every click, so a change to the text box or stored
        ' path takes effect without restarting.
        TelteLixLookup.SetDataKey(txtDataKey.Text)

        DataStore = GetSetting("SimplyLookup", "Example", "DataPATH")
        If DataStore <> "" Then TelteLixLookup.LMSetDataPath(DataStore)

        ' The Address_ and General_ properties read by GetReturnedAddressDataToText are only
        ' meaningful after this returns True.
        If TelteLixLookup.GetThoroughfareAddressRecord(txtPostcode.Text) Then
            MsgBox(GetReturnedAddressDataToText(), vbInformation, "TelteLix Lookup")
            ' The component decides whether the buy-more-credits button is shown, based on the
            ' account state after this call.
            If TelteLixLookup.General_credits_display_showbutton Then ButtonBuyMore.Visible = True Else ButtonBuyMore.Visible = False
        Else
            ' A False result with no error message is reported as a plain not-found rather than as
            ' a failure.
            If TelteLixLookup.General_errormessage <> "" Then
                MsgBox(TelteLixLookup.General_credits_display_text & vbCrLf & TelteLixLookup.General_errormessage, vbCritical, "TelteLix Lookup")
            Else
                MsgBox("Not found!")
            End If
        End If

        ' Runs whatever the outcome, so the title always shows the credit text from the latest
        ' call.
        Me.Text = "TelteLix Lookup : " & TelteLixLookup.General_credits_display_text
    End Sub

    ''' <summary>
    ''' Builds a report from the PostZon properties of the last GetPostZonAddressRecord call;
    ''' calling it before a successful lookup reports whatever values the component holds.
    ''' </summary>
    Public Function GetReturnedPostZonDataToText()
        Dim str As String = ""

        With TelteLixLookup

            str = "Data Returned:" & vbCrLf
            str = str & "  credits_display_text : " & .General_credits_display_text & vbCrLf

            str = str & vbCrLf

            str = str & " county : " & .PostZon_County & vbCrLf
            str = str & " district : " & .PostZon_District & vbCrLf
            str = str & " ward : " & .PostZon_Ward & vbCrLf
            str = str & " gridstatus : " & .PostZon_Gridstatus & vbCrLf
            str = str & " country : " & .PostZon_Country & vbCrLf
            str = str & " wardstatus : " & .PostZon_Wardstatus & vbCrLf
            str = str & " nhs_code : " & .PostZon_NHS_code & vbCrLf
            str = str & " nhs_region : " & .PostZon_NHS_region & vbCrLf

            str = str & vbCrLf
            str = str & " gridrefeast : " & .PostZon_Gridrefeast & vbCrLf
            str = str & " gridrefnorth : " & .PostZon_Gridrefnorth & vbCrLf
            str = str & " latitude_wgs84 : " & .PostZon_Latitude_wgs84 & vbCrLf
            str = str & " longitude_wgs84 : " & .PostZon_Longitude_wgs84 & vbCrLf


            str = str & " postcode : " & .Address_Postcode & vbCrLf


            str = str & vbCrLf
            ' Kilometres are divided by 1.609344 and CType to Long rounds to the nearest whole
            ' mile, with halves going to the even number: 16.09344 km gives 10 miles, and 4.02336
            ' km (2.5 miles) gives 2.
            str = str & " Distance to home postcode : " & .PostZon_DistanceToHomePostcode & " km " & CType(.PostZon_DistanceToHomePostcode / 1.609344, Long) & " miles" & vbCrLf
        End With

        GetReturnedPostZonDataToText = str
    End Function

    ''' <summary>
    ''' Shared by the postcode, dialogue, advanced-search and list-selection paths, since all of
    ''' them leave their result in the same Address_ properties.
    ''' </summary>
    Public Function GetReturnedAddressDataToText()
        Dim str As String = ""

        With TelteLixLookup

            str = "Data Returned : " & vbCrLf
            str = str & "  credits_display_text : " & .General_credits_display_text & vbCrLf
            str = str & "  accountadminpage : " & .General_accountadminpage & vbCrLf

            str = str & vbCrLf

            str = str & "  Company : " & .Address_Organisation & vbCrLf
            str = str & "  line1 : " & .Address_Line1 & vbCrLf
            str = str & "  line2 : " & .Address_Line2 & vbCrLf
            str = str & "  line3 : " & .Address_Line3 & vbCrLf
            str = str & "  town : " & .Address_Town & vbCrLf
            str = str & "  county : " & .Address_County & vbCrLf
            str = str & "  postcode : " & .Address_Postcode & vbCrLf
            str = str & "  country : " & .Address_Country & vbCrLf
            str = str & vbCrLf
            str = str & "  deliverypointsuffix : " & .Address_Deliverypointsuffix & vbCrLf
            str = str & "  nohouseholds : " & .Address_NoHouseHolds & vbCrLf
            str = str & "  smallorg : " & .Address_Smallorg & vbCrLf
            str = str & "  pobox : " & .Address_PoBox & vbCrLf
            str = str & "  rawpostcode : " & .Address_Rawpostcode & vbCrLf
            str = str & "  mailsort : " & .Address_Mailsort & vbCrLf
            str = str & "  spare : " & .Address_Spare & vbCrLf
        End With

        GetReturnedAddressDataToText = str
    End Function

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim DataStore As String

        TelteLixLookup.SetDataKey(txtDataKey.Text)

        DataStore = GetSetting("SimplyLookup", "Example", "DataPATH")
        If DataStore <> "" Then TelteLixLookup.LMSetDataPath(DataStore)

        ' The home postcode is passed before the lookup, so the distance shown by
        ' GetReturnedPostZonDataToText is measured from this value.
        TelteLixLookup.SetHomePostCode(txtHomePostcode.Text)
        If TelteLixLookup.GetPostZonAddressRecord(txtPostcode.Text) Then
            MsgBox(GetReturnedPostZonDataToText(), vbInformation, "TelteLix Lookup")
            If TelteLixLookup.General_credits_display_showbutton Then ButtonBuyMore.Visible = True Else ButtonBuyMore.Visible = False
        Else
            ' Unlike Button5, this path shows the critical box even when the error message is
            ' empty.
            MsgBox(TelteLixLookup.General_credits_display_text & vbCrLf & TelteLixLookup.General_errormessage, vbCritical, "TelteLix Lookup")
        End If

        Me.Text = "TelteLix Lookup : " & TelteLixLookup.General_credits_display_text
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        TelteLixLookup.DisplayPrefuredMapDistrict(txtPostcode.Text)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim DataStore As String

        TelteLixLookup.SetDataKey(txtDataKey.Text)

        DataStore = GetSetting("SimplyLookup", "Example", "DataPATH")
        ' The advanced dialogue is refused whenever a local path is stored, so LMSetDataPath is
        ' never called on this path.
        If DataStore <> "" Then
            'with local data lookup, this feature is not available.
            MsgBox("Advanced Search does not work with local data!")
            Exit Sub
        End If

        ' An empty string is passed where the other calls pass a postcode, and the current
        ' directory is passed as an extra argument.
        If TelteLixLookup.SearchForFullAddressWithDialogueAdv("", "Get address using simple call to COM Object", CurDir(), True, True, True) Then
            MsgBox(GetReturnedAddressDataToText(), vbInformation, "TelteLix Lookup")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim DataStore As String

        TelteLixLookup.SetDataKey(txtDataKey.Text)

        DataStore = GetSetting("SimplyLookup", "Example", "DataPATH")
        If DataStore <> "" Then TelteLixLookup.LMSetDataPath(DataStore)

        ' The typed postcode seeds the component's own dialogue, and a True result means the user
        ' picked an address.
        If TelteLixLookup.SearchForFullAddressWithDialogue(txtPostcode.Text, "Get address using simple call to COM Object", True, True, True) Then
            MsgBox(GetReturnedAddressDataToText(), vbInformation, "TelteLix Lookup")
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim DataStore As String
        Dim line As String

        TelteLixLookup.SetDataKey(txtDataKey.Text)

        DataStore = GetSetting("SimplyLookup", "Example", "DataPATH")
        If DataStore <> "" Then TelteLixLookup.LMSetDataPath(DataStore)

        ' Cleared before the lookup so a failed search does not leave stale lines that a
        ' double-click could match to the wrong index.
        ListBox1.Items.Clear()

        If TelteLixLookup.GetFullAddressToList(txtPostcode.Text) Then
            ' The list and its cancel button are placed over the form's other controls while the
            ' user makes a choice.
            ListBox1.Left = 5
            ListBox1.Top = 25
            ListBox1.Width = 450
            ListBox1.Height = 300
            ListBox1.Visible = True
            ButCancelSelection.Visible = True
            ButCancelSelection.Left = 340
            ButCancelSelection.Top = 325


            line = TelteLixLookup.GetFullAddressLineForSelection()

            ' Each call returns the next line, and an empty string ends the loop, so the item
            ' order matches the component's internal order.
            Do While (line <> "")
                ListBox1.Items.Add(line)
                line = TelteLixLookup.GetFullAddressLineForSelection()
            Loop

            If TelteLixLookup.General_credits_display_showbutton Then ButtonBuyMore.Visible = True Else ButtonBuyMore.Visible = False
        Else
            MsgBox(TelteLixLookup.General_credits_display_text & vbCrLf & TelteLixLookup.General_errormessage, vbCritical, "TelteLix Lookup")
        End If

        Me.Text = "TelteLix Lookup : " & TelteLixLookup.General_credits_display_text
    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ListBox1.Visible = False
        ButCancelSelection.Visible = False

        ' SelectedIndex is passed as-is; it lines up with the component's records only because the
        ' list was filled in the order the lines were returned.
        If TelteLixLookup.GetFullAddressRecord(ListBox1.SelectedIndex) Then
            MsgBox(GetReturnedAddressDataToText(), vbInformation, "TelteLix Lookup")
        Else
            MsgBox(TelteLixLookup.General_credits_display_text & vbCrLf & TelteLixLookup.General_errormessage, vbCritical, "TelteLix Lookup")
        End If

        Me.Text = "TelteLix Lookup : " & TelteLixLookup.General_credits_display_text
    End Sub

    ''' <summary>
    ''' Hides the chooser without a lookup; the items stay until the next Button2 click clears them.
    ''' </summary>
    Private Sub ButCancelSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancelSelection.Click
        ListBox1.Visible = False
        ButCancelSelection.Visible = False
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub AccessLocalDataFileDataSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccessLocalDataFileDataSettingsToolStripMenuItem.Click
        ' Opens the local data settings form; the lookups read the stored DataPATH on each click,
        ' so a change there applies to the next lookup.
        frmlocal.Show()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        TelteLixLookup.DisplayWebPage("http://www.teltelix.com/faq-test-postcodes.htm")
    End Sub
End Class
