''' <summary>
''' Runs address and area lookups through one lookup component, driven from a single form. On load
''' the form builds the component and restores a saved data key and an optional local data path from
''' the per-user Visual Basic settings store. Each lookup button does the same setup first: it
''' pushes the key from the text box and, if a local path was saved, points the component at it. It
''' then calls a lookup and reads the results back from the component's properties. The two text
''' builders only read whatever the last successful call left on the component. The list flow spans
''' two handlers: Button2 fills the list with candidate lines, and the double-click handler fetches
''' the full record for the chosen position.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Created in Form1_Load and used by every handler, so all handlers assume the form has already
    ''' loaded; it is set to Nothing again when the form is disposed.
    ''' </summary>
    Public TelteLixLookup As IxdaBex.IxdaBex

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Stores the key under the same app, section and key name that Form1_Load reads back, so
        ' it survives a restart; the lookup handlers use the text box, not this stored value.
        SaveSetting("SimplyLookup", "Example", "DataKey", txtDataKey.Text)
    End Sub

    Private Sub Form1_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        TelteLixLookup = Nothing

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Built with the process's current directory, which need not be the executable's folder.
        TelteLixLookup = New IxdaBex.IxdaBex(CurDir)
        TelteLixLookup.SetResellerID(4) 'DO NOT CHANGE 

        ' Appends to the designer caption, but every lookup handler later replaces Text
        ' completely, so the version text is lost after the first lookup.
        Text &= " COM Version:" & TelteLixLookup.GetVersion()

        Me.Height = 400
        ' The empty default leaves the key box blank on first run.
        txtDataKey.Text = GetSetting("SimplyLookup", "Example", "DataKey", "")
        ' An empty stored path means internet mode; any non-empty value is treated as a local data
        ' folder here and in every lookup handler.
        Dim LastDataPath As String = GetSetting("SimplyLookup", "Example", "DataPATH", "")
        If LastDataPath <> "" Then
            LabelLocalDataStatus.Text = "Local DATA in " & LastDataPath
        Else
            LabelLocalDataStatus.Text = "Internet data"
        End If


    End Sub


    Private Sub ButtonBuyMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBuyMore.Click
        TelteLixLookup.ShowAccountAdminPage()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Only a Yes answer continues, and the follow-up message is shown before the account page
        ' is opened.
        If MsgBox("Open a new account on-line?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "TelteLix Lookup") = MsgBoxResult.Yes Then
            MsgBox("After your account has been opened, you will be sent the Data Keys by e-mail.   Please enter it into this software to enable 'TelteLix Lookup'", MsgBoxStyle.Information, "TelteLix Lookup")
            TelteLixLookup.OpenAnAccountAndLinkToResellerForWebAndInternalUse
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        TelteLixLookup.DisplayWebPage("http://www.teltelix-lookup.com/help2/index.htm?sync&page=html/COMObjectAPI.html")
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The key and data path are reapplied on every click, so edits to the text box or the
        ' saved path take effect without a restart.
        TelteLixLookup.SetDataKey(txtDataKey.Text)
        Dim LastDataPath As String = GetSetting("SimplyLookup", "Example", "DataPATH", "")
        If LastDataPath <> "" Then
            TelteLixLookup.LMSetDataPath(LastDataPath)
        End If

        With TelteLixLookup

            ' On True the address fields are formatted; on False a non-empty error message picks
            ' the detailed error box, otherwise a plain not-found message.
            If .GetThoroughfareAddressRecord(txtPostcode.Text) = True Then
                MsgBox(GetReturnedAddressDataToText, MsgBoxStyle.Information, "TelteLix Lookup")
                If .General_credits_display_showbutton = True Then
                    ButtonBuyMore.Visible = True
                Else
                    ButtonBuyMore.Visible = False
                End If
            Else
                If .General_errormessage <> "" Then
                    MsgBox(.General_credits_display_text & vbCrLf & .General_errormessage, MsgBoxStyle.Critical, "TelteLix Lookup")
                Else
                    MsgBox("Not found!")
                End If
            End If
            ' Runs on both success and failure, so the caption always shows the latest credits
            ' text.
            Text = "TelteLix Lookup : " & .General_credits_display_text
        End With
    End Sub

    ''' <summary>
    ''' Reads area-level properties, so call it only after GetPostZonAddressRecord has returned
    ''' True; otherwise it shows stale or empty values.
    ''' </summary>
    Public Function GetReturnedPostZonDataToText()
        Dim ReturnedText As String = ""

        With TelteLixLookup
            ReturnedText = "Data Returned:" & vbCrLf
            ReturnedText &= "  credits_display_text : " & .General_credits_display_text & vbCrLf
            ReturnedText &= vbCrLf

            ReturnedText = ReturnedText & " county : " & .PostZon_County & vbCrLf


            ReturnedText = ReturnedText & " district : " & .PostZon_District & vbCrLf
            ReturnedText = ReturnedText & " ward : " & .PostZon_Ward & vbCrLf
            ReturnedText = ReturnedText & " gridstatus : " & .PostZon_Gridstatus & vbCrLf
            ReturnedText = ReturnedText & " country : " & .PostZon_Country & vbCrLf
            ReturnedText = ReturnedText & " wardstatus : " & .PostZon_Wardstatus & vbCrLf
            ReturnedText = ReturnedText & " nhs_code : " & .PostZon_NHS_code & vbCrLf
            ReturnedText = ReturnedText & " nhs_region : " & .PostZon_NHS_region & vbCrLf

            ReturnedText &= vbCrLf

            ReturnedText = ReturnedText & " gridrefeast : " & .PostZon_Gridrefeast & vbCrLf
            ReturnedText = ReturnedText & " gridrefnorth : " & .PostZon_Gridrefnorth & vbCrLf
            ReturnedText = ReturnedText & " latitude_wgs84 : " & .PostZon_Latitude_wgs84 & vbCrLf
            ReturnedText = ReturnedText & " longitude_wgs84 : " & .PostZon_Longitude_wgs84 & vbCrLf
            ReturnedText = ReturnedText & " postcode : " & .Address_Postcode & vbCrLf
            ReturnedText = ReturnedText & vbCrLf
            ' The distance is treated as kilometres; dividing by 1.609344 gives miles, and CLng
            ' rounds halves to the even number. For example, 10 km gives 6.2137 and shows 6, while
            ' 4.02336 km gives exactly 2.5 and shows 2.
            ReturnedText = ReturnedText & " Distance to home postcode : " & .PostZon_DistanceToHomePostcode & " km " & CLng(.PostZon_DistanceToHomePostcode / 1.609344) & " miles" & vbCrLf
        End With
        GetReturnedPostZonDataToText = ReturnedText
    End Function

    ''' <summary>
    ''' Used after each call that returns a single address (Button5, Button3, Button4 and the list
    ''' double-click), reading whatever those calls left on the component.
    ''' </summary>
    Public Function GetReturnedAddressDataToText()
        Dim ReturnedText As String = ""
        With TelteLixLookup
            ReturnedText = "Data Returned : " & vbCrLf
            ReturnedText = ReturnedText & "  credits_display_text : " & .General_credits_display_text & vbCrLf
            ReturnedText = ReturnedText & "  accountadminpage : " & .General_accountadminpage & vbCrLf
            ReturnedText &= vbCrLf

            ReturnedText = ReturnedText & "  Company : " & .Address_Organisation & vbCrLf
            ReturnedText = ReturnedText & "  line1 : " & .Address_Line1 & vbCrLf
            ReturnedText = ReturnedText & "  line2 : " & .Address_Line2 & vbCrLf
            ReturnedText = ReturnedText & "  line3 : " & .Address_Line3 & vbCrLf
            ReturnedText = ReturnedText & "  town : " & .Address_Town & vbCrLf
            ReturnedText = ReturnedText & "  county : " & .Address_County & vbCrLf
            ReturnedText = ReturnedText & "  postcode : " & .Address_Postcode & vbCrLf
            ReturnedText = ReturnedText & "  country : " & .Address_Country & vbCrLf

            ReturnedText &= vbCrLf
            ReturnedText = ReturnedText & "  deliverypointsuffix : " & .Address_Deliverypointsuffix & vbCrLf
            ReturnedText = ReturnedText & "  nohouseholds : " & .Address_NoHouseHolds & vbCrLf
            ReturnedText = ReturnedText & "  smallorg : " & .Address_Smallorg & vbCrLf
            ReturnedText = ReturnedText & "  pobox : " & .Address_PoBox & vbCrLf
            ReturnedText = ReturnedText & "  rawpostcode : " & .Address_Rawpostcode & vbCrLf
            ReturnedText = ReturnedText & "  mailsort : " & .Address_Mailsort & vbCrLf
            ReturnedText = ReturnedText & "  spare : " & .Address_Spare & vbCrLf

        End With
        GetReturnedAddressDataToText = ReturnedText
    End Function

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TelteLixLookup.SetDataKey(txtDataKey.Text)
        Dim LastDataPath As String = GetSetting("SimplyLookup", "Example", "DataPATH", "")
        If LastDataPath <> "" Then
            TelteLixLookup.LMSetDataPath(LastDataPath)
        End If

        With TelteLixLookup
            ' Set before the lookup; the formatted result reports a distance to this home
            ' postcode.
            .SetHomePostCode(txtHomePostcode.Text)
            If .GetPostZonAddressRecord(txtPostcode.Text) = True Then
                MsgBox(GetReturnedPostZonDataToText(), MsgBoxStyle.Information, "TelteLix Lookup")
                If .General_credits_display_showbutton = True Then
                    ButtonBuyMore.Visible = True
                Else
                    ButtonBuyMore.Visible = False
                End If

            Else
                ' Unlike Button5, the credits text and error are shown even when the error message
                ' is empty.
                MsgBox(.General_credits_display_text & vbCrLf & .General_errormessage, MsgBoxStyle.Critical, "TelteLix Lookup")
            End If
            Text = "TelteLix Lookup : " & .General_credits_display_text
        End With
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        TelteLixLookup.DisplayPrefuredMapDistrict(txtPostcode.Text)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TelteLixLookup.SetDataKey(txtDataKey.Text)
        Dim LastDataPath As String = GetSetting("SimplyLookup", "Example", "DataPATH", "")
        ' The advanced dialogue is refused whenever a local path is saved, which is why
        ' LMSetDataPath is not called in this handler.
        If LastDataPath <> "" Then
            MsgBox("Advanced Search does not work with local data!")
        Else
            ' The postcode box is not used here; an empty string is passed, along with the current
            ' directory.
            If TelteLixLookup.SearchForFullAddressWithDialogueAdv("", "Get address using simple call to COM Object", CurDir(), True, True, True) = True Then
                MsgBox(GetReturnedAddressDataToText(), MsgBoxStyle.Information, "TelteLix Lookup")
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TelteLixLookup.SetDataKey(txtDataKey.Text)
        Dim LastDataPath As String = GetSetting("SimplyLookup", "Example", "DataPATH", "")
        If LastDataPath <> "" Then
            TelteLixLookup.LMSetDataPath(LastDataPath)
        End If


        ' Unlike Button4, this passes the postcode box and also runs against local data; on False
        ' nothing is shown.
        If TelteLixLookup.SearchForFullAddressWithDialogue(txtPostcode.Text, "Get address using simple call to COM Object", True, True, True) = True Then
            MsgBox(GetReturnedAddressDataToText(), MsgBoxStyle.Information, "TelteLix Lookup")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TelteLixLookup.SetDataKey(txtDataKey.Text)
        Dim LastDataPath As String = GetSetting("SimplyLookup", "Example", "DataPATH", "")
        If LastDataPath <> "" Then
            TelteLixLookup.LMSetDataPath(LastDataPath)
        End If


        ' Cleared first, so each item's position matches the order the component returned it,
        ' which ListBox1_DoubleClick relies on.
        ListBox1.Items.Clear()
        With TelteLixLookup
            If .GetFullAddressToList(txtPostcode.Text) = True Then
                ' The list is placed and sized at runtime over the form, and the cancel button is
                ' placed just below its bottom edge (top 25 plus height 300 gives 325).
                ListBox1.Left = 5
                ListBox1.Top = 25
                ListBox1.Width = 450
                ListBox1.Height = 300
                ListBox1.Visible = True

                ButCancelSelection.Visible = True
                ButCancelSelection.Left = 340
                ButCancelSelection.Top = 325

                Dim returnedLine As String
                returnedLine = .GetFullAddressLineForSelection
                ' Each call returns the next line, and an empty string ends the loop, so an empty
                ' line in the middle would cut the list short.
                Do While returnedLine <> ""
                    ListBox1.Items.Add(returnedLine)
                    returnedLine = .GetFullAddressLineForSelection
                Loop
                ' The buy-more button's visibility follows the component's flag after each
                ' successful lookup, as in Button5 and Button6.
                If .General_credits_display_showbutton = True Then
                    ButtonBuyMore.Visible = True
                Else
                    ButtonBuyMore.Visible = False
                End If

            Else
                MsgBox(.General_credits_display_text & vbCrLf & .General_errormessage, MsgBoxStyle.Critical, "TelteLix Lookup")
            End If
            Text = "TelteLix Lookup : " & .General_credits_display_text
        End With
    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox1.DoubleClick
        ' Both controls are hidden first, so the selection UI goes away whatever the lookup's
        ' outcome.
        ListBox1.Visible = False
        ButCancelSelection.Visible = False

        With TelteLixLookup

            ' SelectedIndex is zero-based and is -1 when no item is selected.
            If .GetFullAddressRecord(ListBox1.SelectedIndex) = True Then
                MsgBox(GetReturnedAddressDataToText(), MsgBoxStyle.Information, "TelteLix Lookup")

            Else
                MsgBox(.General_credits_display_text & vbCrLf & .General_errormessage, MsgBoxStyle.Critical, "TelteLix Lookup")
            End If
            Text = "TelteLix Lookup : " & .General_credits_display_text
        End With
    End Sub

    Private Sub ButCancelSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancelSelection.Click
        ' Only hides the controls; the items stay until the next Button2 click clears them.
        ListBox1.Visible = False
        ButCancelSelection.Visible = False

    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub AccessLocalDataFileDataSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccessLocalDataFileDataSettingsToolStripMenuItem.Click
        ' Show opens the default frmlocal instance modelessly, so this form stays usable.
        frmlocal.Show()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub GetVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetVersionToolStripMenuItem.Click
        ' Reports the same version that Form1_Load appended to the caption.
        MsgBox("Version:" & TelteLixLookup.GetVersion, MsgBoxStyle.Information, "Version")
    End Sub


End Class
