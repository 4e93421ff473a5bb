''' <summary>
''' Drives an advanced address search panel whose controls belong to a host form. FormLoad must run
''' first to hand over the controls, the address object and the folder holding three XML files, and
''' SetPath can later repoint those files. loadcombodata reads the town, county and postcode-area
''' lists from the lookup file, downloading it through UpdateList when it is absent, and
''' LoadTimer_Tick then fills one combo per tick. The Inp_ handlers and OneLostFocus keep the
''' criteria summary and the Find button's enabled state in step with the fields. Find fills
''' ResultsList and the parallel listOfIDs, which SelectFromTree indexes to fetch the chosen record,
''' and QueryInProgress stops these two from overlapping.
''' </summary>
Friend Class AdvSearch

    Public LookupVersion As String
    ''' <summary>
    ''' Nonzero when the host is a desktop form: errors then go to the warning labels instead of
    ''' message boxes, the form is hidden during a first download, and SelectFromTree leaves it open
    ''' afterwards.
    ''' </summary>
    Public ParentFormIsDesktop As Integer
    Private ParentForm As frmAddress
    Private ParentFrame As GroupBox
    ''' <summary>
    ''' Step index for LoadTimer_Tick; loadcombodata resets it to 0 before enabling the timer.
    ''' </summary>
    Private Counter As Long
    Private ImageListForTree As ImageList
    ''' <summary>
    ''' -1 while Find or SelectFromTree is running, 0 otherwise; a call arriving while it is set
    ''' returns at once, for example one re-entered through the Application.DoEvents call in Find.
    ''' </summary>
    Private QueryInProgress As Integer
    ''' <summary>
    ''' Comma-separated lists read from the lookup file by loadcombodata; they feed the combos and
    ''' are the whole-entry lists that Inp_Validate checks typed text against.
    ''' </summary>
    Private Towns, Counties, PostcodeAreas As String
    Private AddressObj As IxdaBex
    ''' <summary>
    ''' Paths of the local version file, the lookup data file and the marker file whose presence
    ''' shows the download button; all three are built from the folder given to FormLoad or SetPath.
    ''' </summary>
    Private FileName_LookupVersion As String
    Private FileName_LookupDataFilename As String
    Private FileName_UpdatesAvalFilename As String


    Private Line1Control, Line2Control, Line3Control As TextBox
    Private TownCombo, CountryCombo, PostCodeCombo As ComboBox
    Private CriteriaLabel, RightTopSectionWarning, RightBottomSectionWarning As Label
    Private ResultsList As ListBox
    Private LableUnderResultsList As Label
    Private TopWarning, BottomWarning As Label
    Private ADVSearchLoadNewLists As Button
    Private ADVSearchFindButton As Button
    Private ClearErrorTimer As Timer
    Private LoadCombosTimer As Timer

    ''' <summary>
    ''' Address IDs in the same order as the ResultsList items, so item i of the list box maps to
    ''' listOfIDs(i) in SelectFromTree.
    ''' </summary>
    Private listOfIDs As New ArrayList

    ''' <summary>
    ''' Must be called before any other member, since every handler dereferences these fields.
    ''' Parameters arrive as Object and are assigned to typed fields, so passing a control of the
    ''' wrong kind fails here with a cast error.
    ''' </summary>
    Public Sub FormLoad(ByVal path As String, ByVal Form As Object, ByVal AddObj As IxdaBex, ByVal Line1Cont As Object, ByVal Line2Cont As Object, ByVal Line3Cont As Object, ByVal TownComo As Object, ByVal CountryComo As Object, ByVal PostCodeComo As Object, ByVal CriteriaLabel2 As Object, ByVal RightTopSectionWarning2 As Object, ByVal RightBottomSectionWarning2 As Object, ByVal TopWarning2 As Object, ByVal BottomWarning2 As Object, ByVal ADVSearchLoadNewLists2 As Object, ByVal ADVSearchFindButton2 As Object, ByVal ClearError2 As Object, ByVal LoadCombos2 As Object, ByVal ResultsList2 As Object, ByVal Frame1 As Object, ByVal LableUnderResultsList2 As Object, ByVal ImageListForTree2 As Object)
        ParentForm = Form
        AddressObj = AddObj
        Line1Control = Line1Cont
        Line2Control = Line2Cont
        Line3Control = Line3Cont
        TownCombo = TownComo
        CountryCombo = CountryComo
        PostCodeCombo = PostCodeComo
        CriteriaLabel = CriteriaLabel2
        RightTopSectionWarning = RightTopSectionWarning2
        RightBottomSectionWarning = RightBottomSectionWarning2
        TopWarning = TopWarning2
        BottomWarning = BottomWarning2
        ADVSearchLoadNewLists = ADVSearchLoadNewLists2
        ADVSearchFindButton = ADVSearchFindButton2
        ClearErrorTimer = ClearError2
        LoadCombosTimer = LoadCombos2
        ResultsList = ResultsList2
        ParentFrame = Frame1
        LableUnderResultsList = LableUnderResultsList2


        ' The names are built by plain concatenation, so a folder X gives X\lookup.xml; a folder
        ' already ending in a backslash would give a doubled separator.
        FileName_LookupVersion = path & "\lookupVersion.xml"
        FileName_LookupDataFilename = path & "\lookup.xml"
        FileName_UpdatesAvalFilename = path & "\lookupUpdate.xml"

        ImageListForTree = ImageListForTree2
    End Sub

    ''' <summary>
    ''' Repoints the three files without touching the controls; the combos keep their current lists
    ''' until loadcombodata runs again.
    ''' </summary>
    Public Sub SetPath(ByVal path As String)
        FileName_LookupVersion = path & "\lookupVersion.xml"
        FileName_LookupDataFilename = path & "\lookup.xml"
        FileName_UpdatesAvalFilename = path & "\lookupUpdate.xml"
    End Sub

    Public Sub FormDispose()
    End Sub

    ''' <summary>
    ''' Reads the six criteria, asks the address object for matches and fills ResultsList and
    ''' listOfIDs. Returns False if another query is running or an exception was caught, and True
    ''' otherwise, including when nothing was found or the lookup itself failed.
    ''' </summary>
    Public Function Find(ByVal ShowLicienceDetails As Integer, ByVal DisplayErrors As Integer)
        Dim Current_Forms_Caption As String
        Dim TempResults As Integer
        Dim Line1, Line2, Line3, Town, Country, PostCode As String
        If QueryInProgress <> 0 Then Return False
        Try
            ' Set before any work so a click handled during DoEvents is rejected; the OnExit path
            ' and the catch both reset it to 0.
            QueryInProgress = -1
            Line1 = Line1Control.Text
            Line2 = Line2Control.Text
            Line3 = Line3Control.Text
            Town = TownCombo.Text
            Country = CountryCombo.Text
            PostCode = PostCodeCombo.Text
            ' Saved so OnExit can restore the caption, unless licence details are requested and
            ' the credits text replaces it.
            Current_Forms_Caption = ParentForm.Text
            ParentForm.Text = "Web Address Server is Searching for Address..."
            ParentForm.Cursor = Cursors.WaitCursor
            With AddressObj
                ' On a successful lookup the server's list version is compared with the local one
                ' first, so the download button can appear even when no address matched.
                If .GetFullAddressToListAdv(Line1, Line2, Line3, Town, Country, PostCode) = True Then
                    'update warning?
                    CheckForAddressUpdates(.General_LookupListVersion, ADVSearchLoadNewLists)
                    'check nr of records
                    If .RecordCount = 0 Then
                        Beep()
                        ShowTopWarning(.General_Pop_Message)
                        ShowBottomWarning("Nothing found!")
                        ' Jumps straight to the caption and cursor restore, skipping the result
                        ' display and the licence caption step.
                        GoTo OnExit
                    End If
                    ' The criteria frame is hidden and DoEvents lets the form repaint before the
                    ' list is filled.
                    ParentFrame.Visible = False
                    Application.DoEvents()
                    'display results
                    ResultsList.Items.Clear()
                    ' Cleared together with ResultsList so the two stay index-aligned.
                    listOfIDs.Clear()
                    Dim AddressLine, AddressID, LineType As String
                    AddressLine = ""
                    AddressID = ""
                    LineType = ""
                    TempResults = 0
                    ' Each call returns the next display line, and the matching ID is read from
                    ' AddressID afterwards; the loop ends at the first empty line.
                    AddressLine = .GetFullAddressLineForSelectionAdv(AddressID, LineType)
                    'at worst it will return an empty string so always read once
                    '99 results limit
                    TempResults = 0
                    If .RecordCount < 99 Then TempResults = -1
                    Do While AddressLine <> ""
                        ResultsList.Items.Add(AddressLine)
                        ' IDs are trimmed before storing, so SelectFromTree receives them without
                        ' surrounding spaces.
                        listOfIDs.Add(Trim(AddressID))
                        AddressLine = .GetFullAddressLineForSelectionAdv(AddressID, LineType)
                    Loop

                    ParentForm.Cursor = Cursors.Arrow
                    ResultsList.Focus()
                    LableUnderResultsList.Text = "Please double click on Building Name/Number to select address"
                Else
                    ParentForm.Cursor = Cursors.Arrow
                    ' Errors appear only when DisplayErrors is nonzero: a desktop host gets the
                    ' two warning labels, any other host a modal message box.
                    If DisplayErrors <> 0 Then
                        If ParentFormIsDesktop <> 0 Then
                            Beep()
                            ShowTopWarning(.General_credits_display_text)
                            ShowBottomWarning(.General_errormessage)
                        Else
                            MsgBox(.General_credits_display_text & vbNewLine & .General_errormessage, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "TelteLix Lookup")
                        End If
                    End If
                End If
                If ShowLicienceDetails <> 0 Then
                    If .General_credits_display_text <> "" Then
                        Current_Forms_Caption = .General_credits_display_text
                    End If
                End If
            End With
OnExit:
            ParentForm.Text = Current_Forms_Caption
            ParentForm.Cursor = Cursors.Arrow
            QueryInProgress = 0
        Catch excp As Exception
            ' Repeats the OnExit restore so the cursor and busy flag are reset and the caller gets
            ' False.
            MsgBox("Error opening TelteLix Lookup software " & excp.Message & " At position : Find", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "TelteLix .NET assembly")
            ParentForm.Text = Current_Forms_Caption
            ParentForm.Cursor = Cursors.Arrow
            QueryInProgress = 0
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Asks for confirmation, then on a successful UpdateList hides the download button and returns
    ''' focus to the first line; declining the prompt changes nothing.
    ''' </summary>
    Public Sub LoadUpdatedList()
        ' Any runtime error jumps to ErrorHandler, which shows the write-access message prepared
        ' next.
        On Error GoTo ErrorHandler
        Dim ErrorMess As String
        ErrorMess = "An error occured trying to write to file " & FileName_LookupDataFilename & " which is needed for the Advanced Lookup functionality!   Please allow access to this file."
        If MsgBox("This option will download a new 'Lookup List' for the Advanced search functionality." & vbNewLine & vbNewLine & "This will only take a few seconds!  Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "Advanced Search") = MsgBoxResult.Yes Then
            If UpdateList() = True Then
                If Line1Control.Visible Then Line1Control.Focus()
                ADVSearchLoadNewLists.Visible = False
            End If
        End If
        On Error Resume Next
        Exit Sub
ErrorHandler:
        MsgBox(ErrorMess, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "TelteLix .NET assembly")
    End Sub

    ''' <summary>Updates the list of towns, counties and postcodes
    ''' for the advanced search outside the office(no mtdata available)
    ''' </summary>
    ''' <param name="Silent">Display no message is this flag is true</param>
    ''' <remarks>Now returns a bool value true if the update was succesful
    ''' and false if not.</remarks>
    Public Function UpdateList(Optional ByVal Silent As Integer = 0) As Boolean
        Dim ReturnedData As String
        Dim VersionToSave As String
        UpdateList = False
        Dim OldCaption As String
        ' The wait caption is shown only while the HTTP request blocks, then the old caption is
        ' put back.
        OldCaption = ParentForm.Text
        ParentForm.Text = "Downloading Data, please wait..."
        ReturnedData = GetDataFromHTTPRequest(AddressObj.ServerURL & "/XMLService/GetLookups.aspx?datatype=1")
        ParentForm.Text = OldCaption
        ' The reply counts as valid only if it contains a LookupListVersion tag; otherwise nothing
        ' is written and the existing files stay as they are.
        If InStr(ReturnedData, "<LookupListVersion>") > 0 Then
            ' A small XML document holding just the version is saved on its own, which is the file
            ' GetLookupListVersion reads.
            VersionToSave = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " ?>" & "<data>" & "<LookupListVersion>" & HTMLGetSection("<LookupListVersion>", ReturnedData, "</LookupListVersion>", 0) & "</LookupListVersion></data>"
            FileWriteTextOverright(FileName_LookupVersion, VersionToSave)
            FileWriteTextOverright(FileName_LookupDataFilename, ReturnedData)
            ' Silent is an Integer, so Not is bitwise and only -1 suppresses the message; 1 gives
            ' Not 1 = -2, which still counts as True.
            If Not Silent Then
                MsgBox("The Lookup List has been updated...", MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "Advanced Search")
            End If
            UpdateList = True
            ' Removing the marker file means the next loadcombodata hides the download button.
            KillUpdateFlag()
        Else
            If Not Silent Then
                MsgBox("The Lookup List was not updated properly, please try later...", MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "Advanced Search")
            End If
        End If

    End Function
    ''' <summary>
    ''' Splits a comma-separated list into trimmed entries and binds them as the combo's DataSource;
    ''' the loop stops at the first empty string ExtractCode returns.
    ''' </summary>
    Private Sub loadCombo(ByVal Data As String, ByVal Combo As ComboBox)
        Dim RemainingData As String
        Dim Entry As String
        Dim Items As ArrayList
        Items = New ArrayList()
        RemainingData = Data
        Entry = ExtractCode(RemainingData, -1, ",")
        Do While Entry <> ""
            Items.Add(Trim(Entry))
            Entry = ExtractCode(RemainingData, -1, ",")
        Loop
        Combo.DataSource = Items
        ' Clearing Text after binding stops the first bound item from showing as a selection.
        Combo.Text = ""
    End Sub
    ''' <summary>
    ''' Deletes the marker file if present; with On Error Resume Next a file that cannot be deleted
    ''' is left in place without any message.
    ''' </summary>
    Private Sub KillUpdateFlag()
        On Error Resume Next
        If FileExists(FileName_UpdatesAvalFilename) Then Kill(FileName_UpdatesAvalFilename)
    End Sub

    ''' <summary>
    ''' Index 1-3 are the address lines and 4-6 town, county and postcode. Picking a non-empty value
    ''' in one location combo clears the other two, so normally only one location criterion reaches
    ''' Find.
    ''' </summary>
    Public Sub Inp_Click(ByVal Index As Long)
        Select Case Index
            Case 1 'Line1Control (organisation)
            Case 2 'Line2Control
            Case 3 'Line3Control
            Case 4 'town
                If TownCombo.Text <> "" Then
                    PostCodeCombo.Text = ""
                    CountryCombo.Text = ""
                End If
                OneLostFocus()
            Case 5 ' county
                If CountryCombo.Text <> "" Then
                    PostCodeCombo.Text = ""
                    TownCombo.Text = ""
                End If
                OneLostFocus()
            Case 6 'postcode
                If PostCodeCombo.Text <> "" Then
                    CountryCombo.Text = ""
                    TownCombo.Text = ""
                End If
                OneLostFocus()
        End Select
    End Sub

    ''' <summary>
    ''' Unlike Inp_Click, clears the other two location combos without checking the current one,
    ''' since a key press means a value is being typed there.
    ''' </summary>
    Public Sub Inp_KeyPress(ByVal Index As Long)
        Select Case Index
            Case 1 'Line1Control (organisation)
            Case 2 'Line2Control
            Case 3 'Line3Control
            Case 4 'town
                PostCodeCombo.Text = ""
                CountryCombo.Text = ""
                OneLostFocus()
            Case 5 ' county
                PostCodeCombo.Text = ""
                TownCombo.Text = ""
                OneLostFocus()
            Case 6 'postcode
                CountryCombo.Text = ""
                TownCombo.Text = ""
                OneLostFocus()
        End Select
    End Sub

    Public Sub Inp_LostFocus(ByVal Index As Long)
        Dim tempstring As String
        Select Case Index
            Case 1 'Line1Control (organisation)
                ' Asterisks are stripped before the length test, so "ab*" counts as 2 characters
                ' and warns, while an empty field does not warn.
                tempstring = Trim(Replace(Line1Control.Text, "*", ""))
                If tempstring <> "" Then
                    If Len(tempstring) < 3 Then
                        Beep()
                        ' Only the organisation line beeps and takes focus back; the other two
                        ' lines just show a warning.
                        Line1Control.Focus()
                        ShowTopWarning("Organisation must be longer." & vbNewLine & "Please be more specific!!!")
                    End If
                End If
            Case 2 'Line2Control
                tempstring = Trim(Replace(Line2Control.Text, "*", ""))
                If tempstring <> "" Then
                    If Len(tempstring) < 3 Then
                        ShowTopWarning("Please enter some of Road name!!!")
                    End If
                End If
            Case 3 'Line3Control
                tempstring = Trim(Replace(Line3Control.Text, "*", ""))
                If tempstring <> "" Then
                    If Len(tempstring) < 3 Then
                        ShowTopWarning("Street name must be longer." & vbNewLine & "Please be more specific!!!")
                    End If
                End If
            Case 4 'town
            Case 5 ' county
            Case 6 'postcode
        End Select
        ' Runs for every index so the summary and Find button reflect the field just left.
        OneLostFocus()
    End Sub

    ''' <summary>
    ''' Refreshes the summary and Find button on each key release.
    ''' </summary>
    Public Sub Inp_Keyup()
        OneLostFocus()
    End Sub

    ''' <summary>
    ''' Setting Cancel to True keeps focus in the combo until its text matches a whole entry of the
    ''' loaded list; an empty combo always passes.
    ''' </summary>
    Public Sub Inp_Validate(ByVal Index As Long, ByRef Cancel As Boolean)
        Select Case Index
            Case 1 'Line1Control (organisation)
            Case 2 'Line2Control
            Case 3 'Line3Control
            Case 4 'town
                If TownCombo.Text <> "" Then
                    ' Wrapping both sides in commas matches whole entries only. With Towns =
                    ' "Bath,Bathgate", "Bath" is found but "Bat" is not.
                    If InStr("," & Towns & ",", "," & TownCombo.Text & ",") = 0 Then
                        Beep()
                        Cancel = True
                        ShowBottomWarning("Can only select values from the list!")
                    End If
                End If
            Case 5 ' county
                If CountryCombo.Text <> "" Then
                    If InStr("," & Counties & ",", "," & CountryCombo.Text & ",") = 0 Then
                        Beep()
                        Cancel = True
                        ShowBottomWarning("Can only select values from the list!")
                    End If
                End If
            Case 6 'postcode
                If PostCodeCombo.Text <> "" Then
                    If InStr("," & PostcodeAreas & ",", "," & PostCodeCombo.Text & ",") = 0 Then
                        Beep()
                        Cancel = True
                        ShowBottomWarning("Can only select values from the list!")
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Binds one combo per tick, counties, then towns, then postcode areas, spreading the work over
    ''' three ticks; the fourth tick disables the timer.
    ''' </summary>
    Public Sub LoadTimer_Tick()
        Select Case Counter
            Case 0
                loadCombo(Counties, CountryCombo)
            Case 1
                loadCombo(Towns, TownCombo)
            Case 2
                loadCombo(PostcodeAreas, PostCodeCombo)
            Case Else
                LoadCombosTimer.Enabled = False
        End Select
        Counter = Counter + 1
    End Sub

    ''' <summary>
    ''' Enabling ClearErrorTimer schedules ClearErrorTimer_Tick, which hides this label and the top
    ''' one together.
    ''' </summary>
    Public Sub ShowBottomWarning(ByVal Text As String)
        BottomWarning.Visible = True
        BottomWarning.Text = Text
        ClearErrorTimer.Enabled = True
    End Sub

    Public Sub ShowTopWarning(ByVal Text As String)
        TopWarning.Visible = True
        TopWarning.Text = Text
        ClearErrorTimer.Enabled = True
    End Sub

    Public Sub OneLostFocus()
        Dim MissingSection As Integer
        Dim CriteriaSummary As String
        MissingSection = 0
        CriteriaSummary = ""
        RightTopSectionWarning.Visible = False
        RightBottomSectionWarning.Visible = False
        ' Find is enabled only when at least one address line and at least one of town, county or
        ' postcode is filled in. MissingSection is -1 when either is empty.
        If Line1Control.Text = "" And Line2Control.Text = "" And Line3Control.Text = "" Then RightTopSectionWarning.Visible = True : RightTopSectionWarning.Text = "Enter some criteria!" : MissingSection = -1
        If CountryCombo.Text = "" And PostCodeCombo.Text = "" And TownCombo.Text = "" Then RightBottomSectionWarning.Visible = True : RightBottomSectionWarning.Text = "Select one of these!" : MissingSection = -1
        ' Address lines are joined with AND and location fields with IN, so Line1 "acme" and Town
        ' "Bath" give Organisation='ACME', a new line, then " IN Town/City='BATH'".
        buildSummary(Line1Control.Text, "Organisation", CriteriaSummary, " AND ")
        buildSummary(Line2Control.Text, "Building Name/No", CriteriaSummary, " AND ")
        buildSummary(Line3Control.Text, "Street/Road/Av", CriteriaSummary, " AND ")
        buildSummary(TownCombo.Text, "Town/City", CriteriaSummary, " IN ")
        buildSummary(CountryCombo.Text, "County", CriteriaSummary, " IN ")
        buildSummary(PostCodeCombo.Text, "Postcode", CriteriaSummary, " IN ")
        CriteriaLabel.Text = CriteriaSummary
        If MissingSection <> 0 Then
            ADVSearchFindButton.Enabled = False
        Else
            ADVSearchFindButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Upper-cases the input, splits it on spaces and puts each word into an exact list or, if it
    ''' holds an asterisk, a starts-with list. For "high st*" under Street/Road/Av it appends
    ''' Street/Road/Av='HIGH' starts with 'ST*' and a new line, preceded by Seperator when Summary
    ''' already has text.
    ''' </summary>
    Public Sub buildSummary(ByVal InputSoFar As String, ByVal FieldName As String, ByRef Summary As String, ByVal Seperator As String)
        Dim startsWithPart As String
        Dim inPart As String
        Dim CompleteSummaryPart As String
        Dim Word As String
        Dim Words As String
        Words = ""
        Word = ""
        inPart = ""
        startsWithPart = ""
        CompleteSummaryPart = ""
        ' The appended space gives the last word a trailing delimiter like the others.
        Words = UCase(InputSoFar) & " "
        Word = ExtractCode(Words, -1, " ")
        Do While Word <> ""
            If InStr(Word, "*") > 0 Then
                'starts with part
                If startsWithPart <> "" Then startsWithPart = startsWithPart & ","
                startsWithPart = startsWithPart & "'" & Word & "'"
            Else
                'in part
                If inPart <> "" Then inPart = inPart & ","
                inPart = inPart & "'" & Word & "'"
            End If
            Word = ExtractCode(Words, -1, " ")
        Loop
        ' A field with no words adds nothing, so an empty input leaves Summary unchanged.
        If inPart <> "" Or startsWithPart <> "" Then CompleteSummaryPart = FieldName
        If inPart <> "" Then CompleteSummaryPart = CompleteSummaryPart & "=" & inPart
        If startsWithPart <> "" Then CompleteSummaryPart = CompleteSummaryPart & " starts with " & startsWithPart
        If CompleteSummaryPart <> "" Then
            If Summary <> "" Then Summary = Summary & Seperator
            Summary = Summary & CompleteSummaryPart & vbNewLine
        End If
    End Sub

    ''' <summary>
    ''' Loops while PostCodeCombo has no items: if the lookup file exists its three sections are
    ''' read and the combo timer started, otherwise a silent UpdateList fetches it and the loop
    ''' tries the read again. Once the combos are filled, calling it again skips the reload.
    ''' </summary>
    Public Sub loadcombodata()
        Dim ErrorMess As String
        On Error GoTo ErrorHandler

        ' The marker file is written by CheckForAddressUpdates when the server version differs
        ' from the local one, so its presence shows the download button.
        If FileExists(FileName_UpdatesAvalFilename) Then
            ADVSearchLoadNewLists.Visible = True
        Else
            ADVSearchLoadNewLists.Visible = False
        End If

        While PostCodeCombo.Items.Count = 0
            ErrorMess = "An error occured trying to open file " & FileName_LookupDataFilename & " which is needed for the Advanced Lookup functionality!"
            If FileExists(FileName_LookupDataFilename) Then
                'need to process the data 
                Dim data As String = FileGetALLText(FileName_LookupDataFilename, "", "", 0)
                ' Tags A, T and O hold postcode areas, towns and counties, each wrapped in spaces
                ' before the section is taken.
                PostcodeAreas = HTMLGetSection("<A>", " " & data & " ", "</A>", 0)
                Towns = HTMLGetSection("<T>", " " & data & " ", "</T>", 0)
                Counties = HTMLGetSection("<O>", " " & data & " ", "</O>", 0)
                ' Reset so LoadTimer_Tick starts again with counties.
                Counter = 0
                LoadCombosTimer.Enabled = True
                Exit While
            Else
                'hide the main form if it's a desktop application
                If ParentFormIsDesktop Then ParentForm.Hide()
                ErrorMess = "An error occured trying to write to file " & FileName_LookupDataFilename & " which is needed for the Advanced Lookup functionality!   Please allow access to this file."
                ' -1 suppresses UpdateList's own messages, so a failed download here ends the
                ' method without any message.
                If UpdateList(-1) Then 'silent update
                    If ParentFormIsDesktop Then ParentForm.Show()
                    ' Cleared so the next pass sees zero postcode items and reads the newly
                    ' written file.
                    CountryCombo.Items.Clear()
                    PostCodeCombo.Items.Clear()
                    TownCombo.Items.Clear()
                Else
                    Exit Sub
                End If
            End If
        End While

        If ParentFormIsDesktop Then ParentForm.Show()
        On Error Resume Next
        Exit Sub
ErrorHandler:
        MsgBox(ErrorMess, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "TelteLix .NET assembly")
    End Sub

    ''' <summary>
    ''' Fetches the full record for the ID stored at ListSelectedIndex and sets ParentForm.ret to
    ''' True on success.
    ''' </summary>
    Public Sub SelectFromTree(ByVal ListSelectedIndex As Long, ByVal ShowLicienceDetails As Integer, ByVal DisplayErrors As Integer)
        Dim AddressID As String
        Dim Current_Forms_Caption As String
        ' With Resume Next a bad index or failed call does not stop the method, so the caption is
        ' still restored and QueryInProgress reset.
        On Error Resume Next
        If QueryInProgress <> 0 Then Exit Sub
        QueryInProgress = -1
        AddressID = listOfIDs.Item(ListSelectedIndex)

        Current_Forms_Caption = ParentForm.Text
        ParentForm.Text = "Getting Address Record from Server..."
        With AddressObj
            If .GetFullAddressRecordByAddressID(AddressID) = True Then
                ParentForm.ret = True
                ParentForm.Cursor = Cursors.Arrow
            Else
                ParentForm.Cursor = Cursors.Arrow
                If DisplayErrors <> 0 Then MsgBox(.General_credits_display_text & vbNewLine & .General_errormessage, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "TelteLix Lookup")
            End If
            If ShowLicienceDetails <> 0 Then
                If .General_credits_display_text <> "" Then
                    Current_Forms_Caption = .General_credits_display_text
                End If
            End If
        End With
        ParentForm.Text = Current_Forms_Caption
        ' A non-desktop host is closed after the lookup whether or not it succeeded.
        If ParentFormIsDesktop = False Then
            ParentForm.Close()
        End If

        ParentForm.Cursor = Cursors.Arrow
        QueryInProgress = 0
    End Sub

    ''' <summary>
    ''' Disables itself first so both warning labels are hidden once per ShowTopWarning or
    ''' ShowBottomWarning call.
    ''' </summary>
    Public Sub ClearErrorTimer_Tick()
        ClearErrorTimer.Enabled = False
        BottomWarning.Visible = False
        TopWarning.Visible = False
    End Sub

    Dim AdvFirstCheckNewData As Integer
    ''' <summary>
    ''' Compares the server's version with the local version file and, if they differ, writes the
    ''' marker file and shows DownloadButton. An empty server version exits before the flag is set,
    ''' so the check runs again on the next search.
    ''' </summary>
    Public Sub CheckForAddressUpdates(ByVal LookupListVersion As String, ByVal DownloadButton As Object)
        Dim ErrorMess As String
        Dim SaveString As String
        ' The flag holds True (-1) after the first comparison, so Not gives 0 and the block is
        ' skipped from then on.
        If Not AdvFirstCheckNewData Then
            ErrorMess = "An error occured trying to open file " & FileName_LookupDataFilename & " which is needed for the Advanced Lookup functionality!"
            On Error GoTo ErrorHandler
            If LookupListVersion = "" Then Exit Sub
            ' Equal versions do nothing; a missing local version file reads as an empty string,
            ' which differs from any non-empty server version and creates the marker.
            If LookupListVersion = GetLookupListVersion() Then
            Else
                ErrorMess = "An error occured trying to create file " & FileName_UpdatesAvalFilename & " which is needed for the Advanced Lookup functionality!"
                SaveString = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " ?>" & "<data>" & "<LookupListVersion>" & GetLookupListVersion() & "</LookupListVersion></data>"
                FileWriteTextOverright(FileName_UpdatesAvalFilename, SaveString)
                DownloadButton.Visible = True
            End If
            AdvFirstCheckNewData = True
        End If
        On Error Resume Next
        Exit Sub
ErrorHandler:
        MsgBox(ErrorMess, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "TelteLix .NET assembly")
    End Sub

    ''' <summary>
    ''' Returns the text between the LookupListVersion tags of the local version file, or an empty
    ''' string when that file does not exist.
    ''' </summary>
    Public Function GetLookupListVersion() As String
        Dim data As String
        GetLookupListVersion = ""
        If FileExists(FileName_LookupVersion) Then
            data = FileGetALLText(FileName_LookupVersion, "", "", 0)
            GetLookupListVersion = HTMLGetSection("<LookupListVersion>", data, "</LookupListVersion>", 0)
        End If
    End Function

End Class
