''' <summary>
''' Address lookup dialog. The code that shows it sets the public fields first, then reads ret and
''' AddressObj after the form closes itself.
''' </summary>
Friend Class frmAddress
    ''' <summary>
    ''' Not read anywhere in this form's code.
    ''' </summary>
    Public DataKey As String
    ''' <summary>
    ''' Read once by Timer1_Tick after AboutToDisplay. The value "ADV" opens the advanced panel with
    ''' an empty postcode box. Any other non-empty value is put in the postcode box and searched at
    ''' once. An empty string leaves the form waiting for input.
    ''' </summary>
    Public PostcodePrimer As String
    Public UpdatesAvalFilename As String
    Public AndGetPostZonData As Integer
    ''' <summary>
    ''' Nonzero lets a lookup that worked show or hide BuyMoreButton from the lookup object's
    ''' credits flag. When zero, this code never changes the button's visibility.
    ''' </summary>
    Public AllowBuyMoreButton As Integer
    ''' <summary>
    ''' Nonzero makes the title show the lookup object's credits text after a simple find or select,
    ''' when that text is not empty. It is also handed to every advanced search call.
    ''' </summary>
    Public ShowLicienceDetails As Integer
    ''' <summary>
    ''' Nonzero shows a message box with the credits text and the error message when a simple lookup
    ''' fails. Otherwise the failure is silent, and only the empty list or ret shows it.
    ''' </summary>
    Public DisplayErrors As Integer

    ''' <summary>
    ''' Must be set before the form loads. Load hands it to AdvSearch.FormLoad, and the simple find
    ''' and select paths call it directly with no Nothing check.
    ''' </summary>
    Public AddressObj As IxdaBex
    ''' <summary>
    ''' Advanced search helper. FormLoad gives it this form and its panel controls, and most panel
    ''' events below only pass through to it.
    ''' </summary>
    Private AdvSearch As New AdvSearch

    ''' <summary>
    ''' Load passes this to AdvSearch.FormLoad. A non-empty value also makes a simple find that
    ''' worked check for address list updates. SetPath does not change this field.
    ''' </summary>
    Public path As String
    ''' <summary>
    ''' Load sets it to False. selectaddress sets it True only when AddressObj fetches the full
    ''' record, so the caller can tell a real selection from a cancel or close.
    ''' </summary>
    Public ret As Boolean
    ''' <summary>
    ''' Set True only when the user confirms the help prompt in Label10_Click. Load resets it, so
    ''' each showing starts False.
    ''' </summary>
    Public GotoHelp As Boolean

    Private Sub AddressList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddressList.DoubleClick
        'Mouse Double clock on a address in the list,
        'Take that address out of the list with its summary key (FULL|SUM)
        'Open the advanced lookup
        Call selectaddress()
    End Sub

    ''' <summary>
    ''' Fetches the full record for the highlighted line, then closes the form whether or not the
    ''' fetch worked.
    ''' </summary>
    Public Sub selectaddress()
        'Mouse Double clock on a address in the list,
        'Take that address out of the list with its summary key (FULL|SUM)
        'Open the advanced lookup
        Dim oldtitle As String

        ' The title is saved so it can be put back after the status text below. In the simple path
        ' it may be replaced by the credits text first.
        oldtitle = Me.Text
        Me.Text = "Getting Address Record from Server..."

        Me.Cursor = Cursors.WaitCursor
        ' The flag picks where the highlighted index is resolved. After an advanced find, it goes
        ' to AdvSearch.SelectFromTree. After a simple find, it is a position in the list that
        ' Command2_Click filled, and it goes to AddressObj.
        If LastSerchWasADV Then
            ' Call Address class here
            Call AdvSearch.SelectFromTree(AddressList.SelectedIndex, _
                                          ShowLicienceDetails, _
                                          DisplayErrors)
        Else
            With AddressObj
                ' If this returns False, ret stays False. The form still closes below, so the
                ' caller must check ret rather than assume a record was chosen.
                If .GetFullAddressRecord(AddressList.SelectedIndex) Then
                    ret = 1
                    Me.Cursor = Cursors.Arrow
                    ' The button is only shown or hidden when the caller allowed it. Otherwise it
                    ' keeps whatever visibility it already had.
                    If AllowBuyMoreButton Then
                        If .General_credits_display_showbutton Then
                            BuyMoreButton.Visible = True
                        Else
                            BuyMoreButton.Visible = False
                        End If
                    End If
                Else
                    Me.Cursor = System.Windows.Forms.Cursors.Arrow
                    If DisplayErrors Then
                        MsgBox(.General_credits_display_text & vbNewLine & .General_errormessage, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "TelteLix Lookup")
                    End If
                End If
            End With

            ' Example: with ShowLicienceDetails nonzero and credits text "X", the title set on the
            ' next line is "X" rather than the saved title. An empty credits text keeps the saved
            ' title.
            If ShowLicienceDetails Then
                If AddressObj.General_credits_display_text <> "" Then
                    oldtitle = AddressObj.General_credits_display_text
                End If
            End If
        End If

        Me.Text = oldtitle
        ' Closing ends the dialog on success and failure alike (as Hide does on Windows; under Mono
        ' Hide leaves the caller's windows disabled). ret tells the caller which it was.
        Me.Close()
    End Sub


    ''' <summary>
    ''' Opens the account page through the lookup object, then closes. ret is left unchanged, so the
    ''' caller sees False unless a record had already been fetched.
    ''' </summary>
    Private Sub BuyMoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyMoreButton.Click
        '******************************************************
        'User Want to look at the account admin page.
        With AddressObj
            .ShowAccountAdminPage()
        End With
        Me.Close()
    End Sub

    Private Sub ClearError_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearError.Tick
        ' ClearError was handed to AdvSearch in FormLoad, so its ticks are handled there.
        Call AdvSearch.ClearErrorTimer_Tick()
    End Sub


    ''' <summary>
    ''' Command1 is both Cancel and Select. Command2_Click sets its caption to "&amp;Select" when a
    ''' find returned lines and "&amp;Cancel" when it returned none. Any caption other than
    ''' "&amp;Cancel" with nothing highlighted (index -1) also just closes.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        '******************************************************
        'Cancel Button on Main screen
        '******************************************************

        If Command1.Text = "&Cancel" Then
            Me.Close()
        Else
            If AddressList.SelectedIndex > -1 Then
                Call selectaddress()
            Else
                Me.Close()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shared by the panel's Cancel button and Escape in the panel. It hides Frame1 and brings back
    ''' Command1 but leaves LastSerchWasADV as it was.
    ''' </summary>
    Private Sub Command11_Click()
        '*************************************************************
        ' Cancel Button on New Advanced Search 
        '*************************************************************
        Frame1.Visible = False
        Command1.Visible = True
        InpPostcode.Focus()
    End Sub

    Private Sub Command11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command11.Click
        Call Command11_Click()
    End Sub


    ' Main Find Postcode Button
    Private Sub Command2_Click()
        '******************************************************
        'Find On Main Screen
        '******************************************************
        Dim oldtitle As String
        Dim StopMessage As String

        ' Any exception in the find shows a message box. It also puts back the arrow cursor and
        ' the "&Find" caption so another search can be started.
        Try

            ' The button reads "STOP" only while a find is under way (set before the lookup call
            ' below). This branch only changes the cursor and title and shows a message, then
            ' returns. It does not call AddressObj or reset the caption.
            If Command2.Text = "STOP" Then
                Me.Cursor = Cursors.WaitCursor
                Me.Text = "Stopped... Problems with internet connection"
                StopMessage = "You have stopped the lookup process!" & vbNewLine & vbNewLine
                StopMessage = StopMessage & "If the lookup program had been taking a long time to search it may be your are having problems accessing the internet, or you personall firewall is stopping communication." & vbNewLine & vbNewLine
                StopMessage = StopMessage & "Make sure you have access to internet and no firewalls are stopping communication" & vbNewLine & vbNewLine
                MsgBox(StopMessage, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "TelteLix Lookup COM Object")
                Exit Sub
            End If

            oldtitle = Me.Text
            Me.Text = "Web Address Server is Searching for Address..."
            ' The list is cleared before the lookup, so a failed search leaves it empty. The count
            ' check near the end then turns that into the "Found nothing!" title and the Cancel
            ' caption.
            AddressList.Items.Clear()
            Me.Cursor = Cursors.WaitCursor

            With AddressObj

                Command2.Text = "STOP"
                ' The raw text of the postcode box is passed, in the format given in the tooltip,
                ' e.g. 'AB12 3CD,8' for house 8.
                If .GetFullAddressToList(InpPostcode.Text) Then

                    ' The update check is only made when a path was supplied. It gets the list
                    ' version reported by this lookup and the DownloadNewList control.
                    If path <> "" Then
                        ' We should have a updatelistversion here, So see if we can check for updates 
                        AdvSearch.CheckForAddressUpdates(.General_LookupListVersion, DownloadNewList)
                    End If

                    ' Each call returns the next result line. The first empty string ends the
                    ' loop, so lines are added in the order the lookup object gives them.
                    Dim line As String = .GetFullAddressLineForSelection()

                    Do While line <> ""
                        AddressList.Items.Add(line)
                        line = .GetFullAddressLineForSelection()
                    Loop

                    Cursor = System.Windows.Forms.Cursors.Arrow
                    If AllowBuyMoreButton Then
                        If .General_credits_display_showbutton Then
                            BuyMoreButton.Visible = True
                        Else
                            BuyMoreButton.Visible = False
                        End If
                    End If

                    Label2.Text = "Please double click on address to select"

                Else

                    Cursor = System.Windows.Forms.Cursors.Arrow
                    If DisplayErrors Then
                        MsgBox(.General_credits_display_text & vbNewLine & .General_errormessage, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "TelteLix Lookup")
                    End If

                End If

                ' Example: credits text "X" and no lines found gives the title "X - Found
                ' nothing!" after the count check below.
                If ShowLicienceDetails Then
                    If .General_credits_display_text <> "" Then
                        oldtitle = .General_credits_display_text
                    End If
                End If

            End With

            ' The first line is highlighted and the list focused, so Enter or Select picks index 0
            ' without a click.
            If AddressList.Items.Count > 0 Then
                Command1.Text = "&Select"
                AddressList.SelectedIndex = 0
                AddressList.Focus()

            Else
                oldtitle = oldtitle & " - Found nothing!"
                Command1.Text = "&Cancel"
            End If

            Me.Text = oldtitle
            Command2.Text = "&Find"

        Catch ex As Exception
            MsgBox("Error opening TelteLix Lookup software " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal + MsgBoxStyle.MsgBoxSetForeground, "TelteLix .NET assembly")
            Me.Cursor = Cursors.Arrow
            Command2.Text = "&Find"

        End Try
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' Timer1_Tick and the Enter key call the parameterless find directly. Enter clears the
        ' flag itself, but Timer1_Tick does not.
        LastSerchWasADV = False 'Set the control flag to false so we return a full address list
        Command2_Click()

    End Sub

    Private Sub ADVSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ADVSearchButton.Click
        Call AdvSearchShow()
    End Sub

    ''' <summary>
    ''' Frame1 is laid over the form at (3,3), and Command1 is hidden. Enter and Escape in the KeyUp
    ''' handler decide what to do from Frame1.Visible.
    ''' </summary>
    Public Sub AdvSearchShow()
        Frame1.Visible = True
        Frame1.Top = 3
        Frame1.Left = 3
        Command1.Visible = False
        Lines0.Focus()
        Call AdvSearch.loadcombodata()
    End Sub

    Private Sub ADVSearchLoadNewLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ADVSearchLoadNewLists.Click
        Call AdvSearch.LoadUpdatedList()
    End Sub

    ''' <summary>
    ''' Declared Integer, so True is stored as -1 and False as 0, and any nonzero value tests as
    ''' true. selectaddress reads it to choose which results the highlighted index refers to.
    ''' </summary>
    Private LastSerchWasADV As Integer = False 'Set to true when search has been done using ADV search

    Private Sub ADVSearchFindButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ADVSearchFindButton.Click
        ' Set before the find, so a later select resolves the index through AdvSearch.
        LastSerchWasADV = True
        Call AdvSearch.Find(ShowLicienceDetails, DisplayErrors)
    End Sub


    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Empties the six advanced inputs and puts focus in the first one. Results already listed are
    ''' left as they are.
    ''' </summary>
    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        '**************************************************************
        ' Clear Button on the New Advanced Search
        '**************************************************************
        Lines0.Text = ""
        Lines1.Text = ""
        Lines2.Text = ""
        InpCountiesComb.Text = ""
        InpPostcodeComb.Text = ""
        InpTownComb.Text = ""
        Lines0.Focus()
    End Sub


    Private Sub DownloadNewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadNewList.Click
        Call AdvSearch.LoadUpdatedList()
    End Sub

    ''' <summary>
    ''' This works for keys pressed in child controls because Load sets KeyPreview.
    ''' </summary>
    Private Sub frmAddress_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        'Catch keys used on main screen res
        With e
            If .KeyCode = Keys.Enter Then 'Enter pressed on Main screen
                If Frame1.Visible = False Then
                    ' Clearing the flag here means Enter on the main screen always selects through
                    ' AddressObj, even if the list came from an advanced find.
                    LastSerchWasADV = False 'Set the control flag to false so we return a full address list
                    If Command1.Text = "&Select" Then
                        Call selectaddress()
                    Else
                        ' With no postcode entered, Enter does not start a search.
                        If InpPostcode.Text <> "" Then
                            Command2_Click()
                        Else
                            InpPostcode.Text = ""
                        End If
                    End If
                Else
                    ' The advanced find runs only while its button is enabled, so Enter cannot
                    ' start a find that the button would refuse.
                    If ADVSearchFindButton.Enabled Then
                        LastSerchWasADV = True 'Set the control flag to true so we return the tree address list
                        Call AdvSearch.Find(ShowLicienceDetails, DisplayErrors)
                    End If
                End If
            End If
            ' Escape in the advanced panel only hides the panel. On the main screen it closes the
            ' form with ret still False.
            If .KeyCode = Keys.Escape Then 'Escape pressed
                If Frame1.Visible = False Then
                    Me.Close()
                Else
                    Call Command11_Click()
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' AdvSearch.FormLoad receives the path, this form, AddressObj and the controls it drives. The
    ''' caller must set those public fields before the form is shown.
    ''' </summary>
    Private Sub frmAddress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '*************************************************************************************
        'Loades the add for if it has not been preloaded
        '****************************************************************************
        ' Set Tooltips
        ToolTip1.SetToolTip(Me.InpPostcode, "Enter post code or words in address, and optionally enter house NO/Name 'AB12 3CD,8' for NO 8")

        ' 1 converts to True. Without it, the form's KeyUp handler would not see Enter and Escape
        ' typed in child controls.
        Me.KeyPreview = 1 'Enable Key press events on this
        Me.Height = 409
        Me.Width = 416
        GotoHelp = False 'So that we know if help return from help file selection

        ' 0 converts to False. The reset means a form shown again does not report an earlier
        ' selection.
        Me.ret = 0
        Label2.Text = "Please enter Postcode and press the [Find] Button"
        InpPostcode.Text = "" 'Clear box
        Call AdvSearch.FormLoad(path, Me, AddressObj, Lines0, Lines1, Lines2, InpTownComb, InpCountiesComb, InpPostcodeComb, CriteriaLabel, RightTopSectionWarning, RightBottomSectionWarning, TopWarning, BottomWarning, ADVSearchLoadNewLists, ADVSearchFindButton, ClearError, LoadCombos, AddressList, Frame1, Label2, ImageListForTree)
    End Sub

    ''' <summary>
    ''' Passes the path only to AdvSearch. The public path field, which Load and the update check
    ''' use, is not changed.
    ''' </summary>
    Public Sub SetPath(ByVal path As String)
        Call AdvSearch.SetPath(path)
    End Sub

    Public Sub AboutToDisplay()
        ' 1 converts to True. The timer's first tick turns it off again, so PostcodePrimer is
        ' acted on once per call.
        Timer1.Enabled = 1
    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
        ' 6 is the Yes result of MsgBox. No keeps the form open and GotoHelp unchanged.
        If MsgBox("Are you sure you want help?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Help on Advanced Search") = 6 Then
            GotoHelp = 1
            Me.Text = "Opening Help, Please wait...."

            ' Lets the new title paint before the form closes. The caller then reads GotoHelp.
            System.Windows.Forms.Application.DoEvents() 'Let form update
            Me.Close()

        End If
    End Sub


    Private Sub LoadCombos_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadCombos.Tick
        ' LoadCombos was handed to AdvSearch in FormLoad, so the filling of the combos on each
        ' tick happens there.
        Call AdvSearch.LoadTimer_Tick()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        'Fires when the timer runs
        On Error Resume Next
        Timer1.Enabled = False 'Disable the timer
        'Call to trigger the find if one needs to be preformed
        InpPostcode.Focus()

        ' "ADV" is compared exactly, so any other text, including other casing, is treated as a
        ' postcode and searched.
        If (PostcodePrimer = "ADV") Then
            InpPostcode.Text = ""
            Call AdvSearchShow()

        ElseIf (PostcodePrimer <> "") Then

            InpPostcode.Text = PostcodePrimer
            Command2_Click()
        End If
    End Sub

    Private Sub AdvResultsTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Call AdvSearch.SelectFromTree(AddressList.SelectedIndex, ShowLicienceDetails, DisplayErrors)
    End Sub

    Private Sub Lines0_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Lines0.KeyUp
        ' All six advanced inputs send key releases to the same AdvSearch handler, with no field
        ' number.
        Call AdvSearch.Inp_Keyup()
    End Sub

    Private Sub Lines1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Lines1.KeyUp
        Call AdvSearch.Inp_Keyup()
    End Sub

    Private Sub Lines2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Lines2.KeyUp
        Call AdvSearch.Inp_Keyup()
    End Sub

    Private Sub InpTownComb_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InpTownComb.KeyUp
        Call AdvSearch.Inp_Keyup()
    End Sub

    Private Sub InpCountiesComb_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InpCountiesComb.KeyUp
        Call AdvSearch.Inp_Keyup()
    End Sub

    Private Sub InpPostcodeComb_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InpPostcodeComb.KeyUp
        Call AdvSearch.Inp_Keyup()
    End Sub

    Private Sub Lines0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lines0.LostFocus
        ' Field numbers used with AdvSearch are: Lines0-2 as 1-3, town combo 4, counties combo 5,
        ' postcode combo 6. Validating uses the same numbers.
        Call AdvSearch.Inp_LostFocus(1)
    End Sub

    Private Sub Lines1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lines1.LostFocus
        Call AdvSearch.Inp_LostFocus(2)
    End Sub

    Private Sub Lines2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lines2.LostFocus
        Call AdvSearch.Inp_LostFocus(3)
    End Sub

    Private Sub InpTownComb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpTownComb.Click
    End Sub

    Private Sub InpTownComb_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles InpTownComb.LostFocus
        ' For the combos, leaving the control runs the lost-focus handling and then the click
        ' handling, in that order.
        Call AdvSearch.Inp_LostFocus(4)
        Call AdvSearch.Inp_Click(4)
    End Sub

    Private Sub InpCountiesComb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpCountiesComb.Click
    End Sub

    Private Sub InpCountiesComb_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles InpCountiesComb.LostFocus
        Call AdvSearch.Inp_LostFocus(5)
        Call AdvSearch.Inp_Click(5)
    End Sub

    Private Sub InpPostcodeComb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpPostcodeComb.Click
    End Sub

    Private Sub InpPostcodeComb_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles InpPostcodeComb.LostFocus
        Call AdvSearch.Inp_LostFocus(6)
        Call AdvSearch.Inp_Click(6)
    End Sub

    Private Sub InpTownComb_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles InpTownComb.Validating
        On Error Resume Next
        ' If Inp_Validate takes its flag ByRef, VB copies its final value back into e.Cancel,
        ' which keeps focus in the combo. Any error inside is ignored and the value is left as it
        ' was.
        Call AdvSearch.Inp_Validate(4, e.Cancel)
    End Sub

    Private Sub InpPostcodeComb_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles InpPostcodeComb.Validating
        On Error Resume Next
        Call AdvSearch.Inp_Validate(6, e.Cancel)

    End Sub

    Private Sub InpCountiesComb_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles InpCountiesComb.Validating
        On Error Resume Next
        Call AdvSearch.Inp_Validate(5, e.Cancel)
    End Sub

    Private Sub Lines0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lines0.TextChanged

    End Sub

    Private Sub InpTownComb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpTownComb.SelectedIndexChanged

    End Sub

    Private Sub InpCountiesComb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpCountiesComb.SelectedIndexChanged

    End Sub

    Private Sub InpPostcodeComb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InpPostcodeComb.SelectedIndexChanged

    End Sub

    Private Sub AddressList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressList.SelectedIndexChanged

    End Sub
End Class
