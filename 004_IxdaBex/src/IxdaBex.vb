Imports IxdaBex.Globals
Imports System.Data.OleDb

Public Class IxdaBex

    Public General_Pop_Message As String
    Public General_LookupListVersion As String

    ''' <summary>
    ''' Fallback base address; each network method copies it into ServerURL when ServerURL is still
    ''' empty, so SetServiceURL only has to be called to use another server.
    ''' </summary>
    Const DefaultServerURL As String = "http://www.addressdata.example"
    ''' <summary>
    ''' Base URL for every web call; the service paths such as /xmlservice/... are appended to it,
    ''' so it should carry no trailing slash.
    ''' </summary>
    Public ServerURL As String
    Private ResellerID_ As Long

    Public General_confirm As Boolean
    Public General_credits_display_text As String
    Public General_accountadminpage As String
    Public General_errormessage As String
    Public General_credits_display_showbutton As Boolean
    ''' <summary>
    ''' Number of list lines found by the last list search; set from the service's
    ''' &lt;recordcount&gt; in web mode and counted premise by premise in local mode.
    ''' </summary>
    Public RecordCount As Long

    Public PostZon_postcode As String

    ' Variables for address by Postcode
    Public Address_Id As String        'record 1
    ''' <summary>
    ''' Filled only by ReadXMLToRecords, and only when the response contains &lt;confirm&gt;;
    ''' otherwise they keep the values of the previous lookup.
    ''' </summary>
    Public Address_Organisation As String   'line 1
    Public Address_Line1 As String   'line 2
    Public Address_Line2 As String   'line 3
    Public Address_Line3 As String   'line 4
    Public Address_Town As String        'line 5
    Public Address_County As String        'line 6
    Public Address_Postcode As String        'line 7
    Public Address_Country As String   ' line8
    Public Address_Deliverypointsuffix As String    ' header 1 in country (DXG)
    Public Address_NoHouseHolds As String           ' header 1 in country (CAN/MAI)
    Public Address_Smallorg As String               ' header 1 in country (CAN/MAI)
    Public Address_PoBox As String                  ' header 1 in country (CAN/MAI)
    Public Address_Rawpostcode As String
    Public Address_Mailsort As String           ' Mailsort code SecondaryAddressline1
    Public Address_Unique As String             ' UCASE(Town+room+room+roo) of address 
    Public Address_UDPRN As String              ' Royal mail unique reference ID
    Public Address_Spare As String              ' Spare filed is empty
    ' Variables for PostZon data 
    Public PostZon_IntroductionDate As String
    ''' <summary>
    ''' PostZon values are kept exactly as extracted from the XML, with no trimming or numeric
    ''' conversion, so callers must parse coordinates themselves.
    ''' </summary>
    Public PostZon_Gridrefeast As String
    Public PostZon_Gridrefnorth As String
    Public PostZon_County As String
    Public PostZon_District As String
    Public PostZon_Ward As String
    Public PostZon_Usertype As String
    Public PostZon_Gridstatus As String
    Public PostZon_Country As String
    Public PostZon_Wardstatus As String
    Public PostZon_NHS_code As String
    Public PostZon_NHS_region As String
    Public PostZon_Latitude_wgs84 As String
    Public PostZon_Longitude_wgs84 As String
    Public PostZon_OSreference As String
    Public PostZon_DistanceToHomePostcode As String
    Private ComputerName_ As String
    ''' <summary>
    ''' The mode switch for the whole class: empty means every lookup goes to the web service, and
    ''' any other value means local database files are read from this folder.
    ''' </summary>
    Private DataPath_ As String
    ''' <summary>
    ''' Stored upper-cased; its first character is sent to Manager.CanWeDoSearch, and an "I" first
    ''' character makes web calls add the computer name as username.
    ''' </summary>
    Private DataKey_ As String
    ''' <summary>
    ''' No validation or trailing-slash trimming is done, so the value is concatenated as given in
    ''' front of each service path.
    ''' </summary>
    Public Sub SetServiceURL(ByVal URL As String)
        ServerURL = URL
    End Sub

    ''' <summary>
    ''' Holds the address ids of the list lines already handed out (indexes 0 to 101), so a list
    ''' position can later be turned back into an id by GetFullAddressRecord.
    ''' </summary>
    Private ListOfLineIDs(101) As String
    ''' <summary>
    ''' Next free slot in ListOfLineIDs; reset to 0 after every list search and advanced once for
    ''' each line returned.
    ''' </summary>
    Private ListOfLineIDsIndex
    ''' <summary>
    ''' Remaining list data for the selection functions; each selection call works through it from
    ''' the front, so it is consumed as lines are read.
    ''' </summary>
    Private AddressLinesXML As String
    ''' <summary>
    ''' When set, PostZon lookups also report the distance from the found postcode to this postcode.
    ''' </summary>
    Private HomePostCode_ As String
    ''' <summary>
    ''' Any nonzero value makes DisplayWebPage show each URL in a message box and copy it to the
    ''' clipboard before opening it.
    ''' </summary>
    Public ShowHTTPcallsInDetailFlg As Integer
    Public ExtraParms As String
    Public GetCountryData As String
    Public GetCountryLanguage As String
    Private Addresses() As String

    Private Nearest_Target_Longtitude As Double
    Private Nearest_Target_Latitude As Double
    Private Nearest_Target_WithInKm As Double
    Private Nearest_Address_Array_Size As Long
    Private Nearest_NumberOfRecordsReturned As Long

    ' Extra 1 to 5 are public extra to pass data to reports
    Public Extra1 As String
    Public Extra2 As String
    Public Extra3 As String
    Public Extra4 As String
    Public Extra5 As String

    ''' <summary>
    ''' The working directory is only accepted if it already exists; otherwise SettupDir keeps its
    ''' previous value and a critical message box is shown instead of an exception.
    ''' </summary>
    Public Sub New(ByVal WorkingDirectoryPATH As String)
        If My.Computer.FileSystem.DirectoryExists(WorkingDirectoryPATH) Then
            SettupDir = WorkingDirectoryPATH
        Else
            MsgBox("The working directory, '" & WorkingDirectoryPATH & "' for TelteLix .NET Assembly does not exist...  Please set to a valid directory in your software.", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "TelteLix")
        End If
    End Sub

    Public Sub LMSetOverideComputerName(ByVal ComputerName As String)
        ComputerName_ = ComputerName
    End Sub

    ''' <summary>
    ''' Sets both the local data folder and SettupDir, which switches every later lookup into local
    ''' mode. A missing manager.exe only produces a warning, and the path is kept anyway.
    ''' </summary>
    Public Sub LMSetDataPath(ByVal DataPath As String)
        DataPath_ = DataPath
        SettupDir = DataPath
        If Not My.Computer.FileSystem.FileExists(DataPath & "\manager.exe") Then
            MsgBox("License program is not in " & DataPath & " when calling LMSetDataPath in the TelteLix COM Object.  Please check path specified in program...", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "TelteLix")
        End If
    End Sub

    ''' <summary>
    ''' Upper-casing here lets the first-character checks elsewhere compare against "I" reliably.
    ''' </summary>
    Public Sub SetDataKey(ByVal DataKey As String)
        DataKey_ = StripHidden(UCase(DataKey))
    End Sub

    Public Function GetVersion() As String
        Return GetAssemblyFileVersion()
    End Function

    ''' <summary>
    ''' Scans the executing assembly's own custom attributes and returns the file version of the
    ''' first AssemblyFileVersionAttribute found.
    ''' </summary>
    Private Function GetAssemblyFileVersion() As String
        Dim ThisAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim Attributes As Object() = ThisAssembly.GetCustomAttributes(False)
        For Each Attr As Attribute In Attributes
            If TypeOf Attr Is System.Reflection.AssemblyFileVersionAttribute Then
                Dim VersionAttr As System.Reflection.AssemblyFileVersionAttribute = CType(Attr, System.Reflection.AssemblyFileVersionAttribute)
                Return VersionAttr.Version
            End If
        Next
        ' Reached only when the assembly carries no file version attribute, so callers of
        ' GetVersion must be ready for an exception rather than an empty string.
        Throw New System.Reflection.TargetInvocationException(New KeyNotFoundException("Cannot find custom attribute 'AssemblyFileVersionAttribute'"))
    End Function

    ''' <summary>
    ''' Used by GetPostZonAddressRecord: locally it is looked up in the PostZon file for a distance,
    ''' and on the web it is passed as the homepostcode parameter.
    ''' </summary>
    Public Sub SetHomePostCode(ByVal HomePostCode As String)
        HomePostCode_ = HomePostCode
    End Sub

    ''' <summary>
    ''' Sent as the id parameter of the reseller account-creation pages; it stays 0 until this is
    ''' called.
    ''' </summary>
    Public Sub SetResellerID(ByVal ResellerID As Long)
        ResellerID_ = ResellerID
    End Sub

    ''' <summary>
    ''' Returns True when there is nothing to check (web mode) or the named file exists in
    ''' DataPath_. Otherwise it records the missing path in General_errormessage, shows it only when
    ''' DisplayErrors is set, and returns False.
    ''' </summary>
    Private Function CheckDataPath(ByVal DisplayErrors As Boolean, ByVal Filename As String) As Boolean
        ' Pre-sets the failure result, so the missing-file branch returns False without an
        ' explicit Return.
        CheckDataPath = False
        If DataPath_ = "" Then
            Return True
        End If
        Dim FullFilename As String = DataPath_ & "\" & Filename
        If Not My.Computer.FileSystem.FileExists(FullFilename) Then
            If DisplayErrors Then
                MsgBox("Data file does not exist " & FullFilename, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "TelteLix Lookup")
            End If
            General_errormessage = "Data file does not exist " & FullFilename
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Copies every known tag of a lookup response into the public fields. Local lookups build
    ''' their own small XML in the same tag format, so this is the single place where both modes end
    ''' up in the fields.
    ''' </summary>
    Private Sub ReadXMLToRecords(ByVal XML As String, ByVal DoubleCheckThatDataIsReturned As Integer)
        ' Any runtime error inside the parsing skips that statement and continues, so a malformed
        ' response leaves some fields unchanged instead of failing the lookup.
        On Error Resume Next
        ' Without a <confirm> tag the response is treated as a failure. In web mode the whole raw
        ' response becomes the error message; in local mode only its <errormessage> content is
        ' used. General_confirm and all address fields are left untouched in this branch.
        If InStr(XML, "<confirm>") = 0 Then
            If DataPath_ = "" Then
                General_errormessage = XML
            Else
                General_errormessage = GetBetweenTags("<errormessage>", XML, "</errormessage>", False, "")
            End If
        Else
            Dim TagValue As String = GetBetweenTags("<confirm>", XML, "</confirm>", False, "")
            ' The confirm test is case-insensitive, so "Yes", "YES" and "yes" all mark success.
            If UCase(TagValue) = "YES" Then
                General_confirm = True
            Else
                General_confirm = False
            End If
            TagValue = GetBetweenTags("<credits_display_showbutton>", XML, "</credits_display_showbutton>", False, "")
            ' Only the exact text "1" turns the buy-more button on; any other value, including an
            ' empty tag, turns it off.
            If TagValue = "1" Then
                General_credits_display_showbutton = True
            Else
                General_credits_display_showbutton = False
            End If
            General_Pop_Message = GetBetweenTags("<pop_message>", XML, "</pop_message>", False, "")
            General_LookupListVersion = GetBetweenTags("<lookuplistversion>", XML, "</lookuplistversion>", False, "")
            General_credits_display_text = GetBetweenTags("<credits_display_text>", XML, "</credits_display_text>", False, "")
            General_accountadminpage = GetBetweenTags("<accountadminpage>", XML, "</accountadminpage>", False, "")
            General_errormessage = GetBetweenTags("<errormessage>", XML, "</errormessage>", False, "")
            Address_Id = GetBetweenTags("<id>", XML, "</id>", False, "")
            Address_Organisation = Trim(GetBetweenTags("<organisation>", XML, "</organisation>", False, ""))
            Address_Line1 = Trim(GetBetweenTags("<line1>", XML, "</line1>", False, ""))
            Address_Line2 = Trim(GetBetweenTags("<line2>", XML, "</line2>", False, ""))
            Address_Line3 = Trim(GetBetweenTags("<line3>", XML, "</line3>", False, ""))
            ' Closes gaps so filled lines come first: line1 "", line2 "Mill Lane", line3 "Ely
            ' Road" becomes line1 "Mill Lane", line2 "Ely Road", line3 "".
            If Address_Line1 = "" Then
                Address_Line1 = Address_Line2
                Address_Line2 = Address_Line3
                Address_Line3 = ""
            End If
            ' A second pass catches a gap left in line2, including one created by the shift above
            ' when line2 was empty before.
            If Address_Line2 = "" Then
                Address_Line2 = Address_Line3
                Address_Line3 = ""
            End If
            Address_Town = Trim(GetBetweenTags("<town>", XML, "</town>", False, ""))
            Address_County = Trim(GetBetweenTags("<county>", XML, "</county>", False, ""))
            Address_Postcode = Trim(GetBetweenTags("<postcode>", XML, "</postcode>", False, ""))
            Address_Country = Trim(GetBetweenTags("<country>", XML, "</country>", False, ""))
            Address_Deliverypointsuffix = GetBetweenTags("<deliverypointsuffix>", XML, "</deliverypointsuffix>", False, "")
            Address_NoHouseHolds = GetBetweenTags("<nohouseholds>", XML, "</nohouseholds>", False, "")
            Address_Smallorg = GetBetweenTags("<smallorg>", XML, "</smallorg>", False, "")
            Address_PoBox = GetBetweenTags("<pobox>", XML, "</pobox>", False, "")
            Address_Rawpostcode = GetBetweenTags("<rawpostcode>", XML, "</rawpostcode>", False, "")
            Address_Mailsort = GetBetweenTags("<pz_mailsort>", XML, "</pz_mailsort>", False, "")
            ' Callers pass True (which converts to -1) when a single record is expected, so a
            ' confirmed response without a postcode is still treated as a failure.
            If DoubleCheckThatDataIsReturned <> 0 Then
                If Address_Postcode = "" Then
                    General_confirm = False
                End If
            End If
            Address_Unique = GetBetweenTags("<unique>", XML, "</unique>", False, "")
            Address_UDPRN = GetBetweenTags("<udprn>", XML, "</udprn>", False, "")
            Address_Spare = GetBetweenTags("<spare>", XML, "</spare>", False, "")
            PostZon_IntroductionDate = GetBetweenTags("<pz_introductiondate>", XML, "</pz_introductiondate>", False, "")
            PostZon_Gridrefeast = GetBetweenTags("<pz_gridrefeast>", XML, "</pz_gridrefeast>", False, "")
            PostZon_Gridrefnorth = GetBetweenTags("<pz_gridrefnorth>", XML, "</pz_gridrefnorth>", False, "")
            PostZon_County = GetBetweenTags("<pz_county>", XML, "</pz_county>", False, "")
            PostZon_District = GetBetweenTags("<pz_district>", XML, "</pz_district>", False, "")
            PostZon_Ward = GetBetweenTags("<pz_ward>", XML, "</pz_ward>", False, "")
            PostZon_Usertype = GetBetweenTags("<pz_usertype>", XML, "</pz_usertype>", False, "")
            PostZon_Gridstatus = GetBetweenTags("<pz_gridstatus>", XML, "</pz_gridstatus>", False, "")
            PostZon_Country = GetBetweenTags("<pz_country>", XML, "</pz_country>", False, "")
            PostZon_Wardstatus = GetBetweenTags("<pz_wardstatus>", XML, "</pz_wardstatus>", False, "")
            PostZon_NHS_code = GetBetweenTags("<pz_nhs_code>", XML, "</pz_nhs_code>", False, "")
            PostZon_NHS_region = GetBetweenTags("<pz_nhs_region>", XML, "</pz_nhs_region>", False, "")
            PostZon_Latitude_wgs84 = GetBetweenTags("<pz_latitude_wgs84>", XML, "</pz_latitude_wgs84>", False, "")
            PostZon_Longitude_wgs84 = GetBetweenTags("<pz_longitude_wgs84>", XML, "</pz_longitude_wgs84>", False, "")
            PostZon_OSreference = GetBetweenTags("<pz_osreference>", XML, "</pz_osreference>", False, "")
            PostZon_DistanceToHomePostcode = GetBetweenTags("<pz_geodistancetohomepostcode>", XML, "</pz_geodistancetohomepostcode>", False, "")
            ' PostZon responses carry the postcode only in <pz_postcode>, so this fills
            ' Address_Postcode for them.
            If Address_Postcode = "" Then
                Address_Postcode = GetBetweenTags("<pz_postcode>", XML, "</pz_postcode>", False, "")
            End If
            ' A missing distance becomes "0" so callers can always convert the field to a number.
            If PostZon_DistanceToHomePostcode = "" Then
                PostZon_DistanceToHomePostcode = "0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the "K" unit to zDistance.distance and converts its result to Double; argument order
    ''' is latitude before longitude for each point.
    ''' </summary>
    Public Function GetDistance(ByVal Latitude1 As Double, ByVal Longtitude1 As Double, ByVal Latitude2 As Double, ByVal Longtitude2 As Double) As Double
        Dim Result As Double
        Dim Dist As New zDistance
        Result = CDbl(Dist.distance(Latitude1, Longtitude1, Latitude2, Longtitude2, "K"))
        Dist = Nothing
        Return Result
    End Function

    ''' <summary>
    ''' Tidies a typed postcode: doubled spaces collapse, some shifted keyboard characters become
    ''' the digit on the same key, and the length decides the spacing.
    ''' </summary>
    Public Function FormatPostCode(ByVal Postcode As String) As String
        If Postcode = "" Then
            Return Postcode
        Else
            Postcode = Replace(Postcode, "  ", " ")
            ' Maps symbols typed with Shift held back to their digits, for example "CB!" becomes
            ' "CB1" and "(" becomes "9".
            Postcode = Replace(Postcode, "!", "1")
            Postcode = Replace(Postcode, """", "2")
            Postcode = Replace(Postcode, "£", "3")
            Postcode = Replace(Postcode, "$", "4")
            Postcode = Replace(Postcode, "%", "5")
            Postcode = Replace(Postcode, "^", "6")
            Postcode = Replace(Postcode, "&", "7")
            Postcode = Replace(Postcode, "(", "9")
            Postcode = Replace(Postcode, ")", "0")
            ' Seven characters are returned as they are. Eight are cut to the first four plus the
            ' last three, so "SW1A 1AA" becomes "SW1A1AA". Six become the first three, a space and
            ' the last three, so "CB11AA" becomes "CB1 1AA". Any other length is returned
            ' unchanged.
            If Len(Postcode) = 7 Then
                Return Postcode
            Else
                Dim Inward As String = Right(Postcode, 3)
                If Len(Postcode) = 8 Then
                    Return Left(Postcode, 4) & Inward
                ElseIf Len(Postcode) = 6 Then
                    Return Left(Postcode, 3) & " " & Inward
                Else
                    Return Postcode
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Opens the map page as a side effect and always returns an empty string; nothing happens for
    ''' an empty postcode.
    ''' </summary>
    Public Function DisplayPrefuredMapArea(ByVal Postcode As String) As String
        Dim Result As String = ""
        If Postcode <> "" Then DisplayWebPage(GetUrlforPrefuredMaps(Postcode, "Area"))
        Return Result
    End Function

    Public Function DisplayPrefuredMapStreet(ByVal Postcode As String) As String
        Dim Result As String = ""
        If Postcode <> "" Then DisplayWebPage(GetUrlforPrefuredMaps(Postcode, "Street"))
        Return Result
    End Function

    Public Function DisplayPrefuredMapDistrict(ByVal Postcode As String) As String
        Dim Result As String = ""
        If Postcode <> "" Then DisplayWebPage(GetUrlforPrefuredMaps(Postcode, "District"))
        Return Result
    End Function

    Public Function DisplayDirectoryOfService(ByVal PostcodeOrTown As String, ByVal KeyWords As String, Optional ByVal TypeOfService As String = "Service") As String
        Dim Result As String = ""
        If PostcodeOrTown <> "" Then DisplayWebPage(GetUrlDirectoryOfService(PostcodeOrTown, KeyWords, TypeOfService))
        Return Result
    End Function

    ''' <summary>
    ''' Reuses the map-URL service by sending the service type and keywords as the zoom level, for
    ''' example TypeOfService "Service" and KeyWords "plumber" give zoomlevel=Service:plumber.
    ''' </summary>
    Public Function GetUrlDirectoryOfService(ByVal PostcodeOrTown As String, ByVal KeyWords As String, Optional ByVal TypeOfService As String = "Service") As String
        Dim Result As String = ""
        If PostcodeOrTown <> "" Then Result = GetUrlforPrefuredMaps(PostcodeOrTown, TypeOfService & ":" & KeyWords)
        Return Result
    End Function

    Public Function GetUrlforPrefuredMapArea(ByVal Postcode As String) As String
        Dim Result As String = ""
        If Postcode <> "" Then Result = GetUrlforPrefuredMaps(Postcode, "Area")
        Return Result
    End Function

    Public Function GetUrlforPrefuredMapStreet(ByVal Postcode As String) As String
        Dim Result As String = ""
        If Postcode <> "" Then Result = GetUrlforPrefuredMaps(Postcode, "Street")
        Return Result
    End Function

    Public Function GetUrlforPrefuredMapDistrict(ByVal Postcode As String) As String
        Dim Result As String = ""
        If Postcode <> "" Then Result = GetUrlforPrefuredMaps(Postcode, "District")
        Return Result
    End Function

    ''' <summary>
    ''' Asks the web service for a map URL and returns the text of its &lt;url&gt; tag. Errors are
    ''' shown in a message box, and "" is returned.
    ''' </summary>
    Private Function GetUrlforPrefuredMaps(ByVal Postcode As String, ByVal ZoomLevel As String) As String
        Dim Result As String = ""
        Try
            If ServerURL = "" Then ServerURL = DefaultServerURL
            ' Only inputs of 5 to 8 characters are sent; for anything else the result is ""
            ' without a network call.
            If Len(Postcode) > 4 And Len(Postcode) < 9 Then
                Dim URL As String = ServerURL & "/xmlservice/GetUrlforPrefuredMap.aspx"
                URL = URL & "?postcode=" & Postcode & "&zoomlevel=" & ZoomLevel & "&COM2=1"
                Dim Response As String = GetDataFromHTTPRequest(URL)
                Result = GetBetweenTags("<url>", Response, "</url>", False, "")
            Else
                Result = ""
            End If
        Catch ex As Exception
            MsgBox("Error " & ex.Message & " At position : GetUrlforPrefuredMaps", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "TelteLix .NET assembly")
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Only absolute http or https addresses are handed to the shell to open; any other text, or a
    ''' failure to start the process, produces an "Unable to open" message. The return value is
    ''' always an empty string.
    ''' </summary>
    Public Function DisplayWebPage(ByVal URL As String) As Object
        Dim Result As Object = ""
        ShowHTTPcallsInDetail(URL)
        Try
            Dim Target As Uri = Nothing
            ' Checking the scheme first keeps Process.Start from launching local files or other
            ' programs from a URL string.
            If Uri.TryCreate(URL, UriKind.Absolute, Target) AndAlso (Target.Scheme = Uri.UriSchemeHttp OrElse Target.Scheme = Uri.UriSchemeHttps) Then
                Process.Start(Target.AbsoluteUri)
            Else
                MsgBox("Unable to open " & URL, MsgBoxStyle.MsgBoxSetForeground)
            End If
        Catch ex As Exception
            MsgBox("Unable to open " & URL, MsgBoxStyle.MsgBoxSetForeground)
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Debug aid used only by DisplayWebPage. The Windows Forms clipboard calls need an STA thread,
    ''' so this runs safely only from a UI thread.
    ''' </summary>
    Private Sub ShowHTTPcallsInDetail(ByVal Text As String)
        If ShowHTTPcallsInDetailFlg <> 0 Then
            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(Text)
            MsgBox(Text, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "Detailed Debug Info (Also on clipboard!)")
        End If
    End Sub

    ''' <summary>
    ''' Uses the admin page the service last supplied. When none has arrived yet, it builds a login
    ''' link, adding the encrypted COID only when that value is longer than two characters.
    ''' </summary>
    Public Sub ShowAccountAdminPage()
        If General_accountadminpage = "" Then
            If Len(SundryVars.COID) > 2 Then
                General_accountadminpage = "https://www.addressdata.example/WebAccountLogin.aspx?doid=1&amp;coid=" & Encript(SundryVars.COID) & "&amp;Pay=yes"
            Else
                General_accountadminpage = "https://www.addressdata.example/WebAccountLogin.aspx"
            End If
        End If
        DisplayWebPage(General_accountadminpage)
    End Sub

    Public Sub OpenAnAccountAndLinkToResellerForInternalUse()
        Try
            If ServerURL = "" Then ServerURL = DefaultServerURL
            Dim URL As String = ServerURL & "/A2CustomerAccount/WebAccountCreateFromReseller.aspx"
            URL = URL & "?r=I&id=" & CStr(ResellerID_)
            DisplayWebPage(URL)
        Catch ex As Exception
            MsgBox("Error " & ex.Message & " At position : OpenAnAccountAndLinkToResellerForInternalUse", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "TelteLix .NET assembly")
        End Try
    End Sub

    Public Sub OpenAnAccountAndLinkToResellerForWebUse()
        Try
            If ServerURL = "" Then ServerURL = DefaultServerURL
            Dim URL As String = ServerURL & "/A2CustomerAccount/WebAccountCreateFromReseller.aspx"
            URL = URL & "?r=W&id=" & CStr(ResellerID_)
            DisplayWebPage(URL)
        Catch ex As Exception
            MsgBox("Error " & ex.Message & " At position : OpenAnAccountAndLinkToResellerForWebUse", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "TelteLix .NET assembly")
        End Try
    End Sub

    Public Sub OpenAnAccountAndLinkToResellerForWebAndInternalUse()
        Try
            If ServerURL = "" Then ServerURL = DefaultServerURL
            Dim URL As String = ServerURL & "/A2CustomerAccount/WebAccountCreateFromReseller.aspx"
            URL = URL & "?r=&id=" & CStr(ResellerID_)
            DisplayWebPage(URL)
        Catch ex As Exception
            MsgBox("Error " & ex.Message & " At position : OpenAnAccountAndLinkToResellerForWebAndInternalUse", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "TelteLix .NET assembly")
        End Try
    End Sub

    ''' <summary>
    ''' Returns Manager's last-update value for the local data type: F for full address, T for
    ''' thoroughfare, Z for PostZon, case-insensitive. Any other code gives a fixed fallback string.
    ''' It needs a data path, and without one shows a message and returns "".
    ''' </summary>
    Public Function LMGetLastUpdateDate(ByVal DataType As String) As String
        Dim Result As String = ""
        If DataPath_ = "" Then
            MsgBox("Data path must be set first", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "TelteLix")
        Else
            Select Case UCase(DataType)
                Case "F"
                    Result = Manager.GetLastUpdateFULL(DataPath_)
                Case "T"
                    Result = Manager.GetLastUpdateStreet(DataPath_)
                Case "Z"
                    Result = Manager.GetLastUpdatePostZon(DataPath_)
                Case Else
                    Result = "19000101"
            End Select
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Returns 0 in web mode, or when Machine.IsThisOkToAppyUnlocks rejects the setup folder;
    ''' otherwise returns the stored COID.
    ''' </summary>
    Public Function LMGetLicenseID() As Long
        Dim Result As Long
        If DataPath_ = "" Then
            Result = 0
        Else
            If Machine.IsThisOkToAppyUnlocks(SettupDir, True) Then Result = Machine.GetCOID()
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Returns a text message rather than raising an error when no data path is set.
    ''' </summary>
    Public Function LMGetLicienseInfo() As String
        If DataPath_ = "" Then
            Return "Data path must be set first"
        Else
            Return Manager.GetDetailedSummary()
        End If
    End Function

    ''' <summary>
    ''' Returns "" when the unlock check fails, but a message text when no data path is set, so
    ''' callers cannot treat every non-empty result as a site code.
    ''' </summary>
    Public Function LMGetSiteCode() As String
        Dim Result As String = ""
        If DataPath_ = "" Then
            Result = "Data path must be set first"
        Else
            If Machine.IsThisOkToAppyUnlocks(SettupDir, True) Then Result = Machine.GetMachineNumber()
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Tries the code as an unlock code for this machine first. If that reply does not start with
    ''' "OK : ", it tries the same code as a reset code. The reset reply replaces the result only
    ''' when it is not empty.
    ''' </summary>
    Public Function LMTryUnlockCode(ByVal UnlockCode As String) As String
        Dim Result As String = ""
        If DataPath_ = "" Then
            MsgBox("Data path must be set first", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "TelteLix")
        Else
            Dim Unlock As New zUnlockCode
            Dim UnlockReply As String
            Dim ResetReply As String
            ' The reset attempt is given this copy taken before TryUnlockCode ran, not the
            ' variable passed to the unlock attempt.
            Dim OriginalCode As String = UnlockCode
            Licenses.load()
            UnlockReply = Unlock.TryUnlockCode(UnlockCode, CLng(Machine.GetMachineNumber()), Licenses.All_UnlockUniqueID)
            LogActivity(UnlockReply, "", "", "", "", "", "", "", "", "", "")
            Result = UnlockReply
            ' Success is recognised only by the exact prefix "OK : ", including case and the
            ' spaces.
            If Left(UnlockReply, 5) <> "OK : " Then
                ResetReply = Unlock.TryResetCode(OriginalCode, DataPath_)
                If ResetReply <> "" Then Result = ResetReply
            Else
                ' On success the decoded licence fields from the unlock object are added to
                ' Licenses and the COID is saved for this machine. The summary is then recomputed,
                ' but its text is not returned.
                With Unlock
                    Licenses.Add(.COID, .DataType, .LicenseType, .UsersOrCredits, .StartDate, .EndDate, .EvalArea, .ComputerNameNo, .CreditSystem, .UnlockUniqueID)
                    Machine.SaveCOID(.COID)
                End With
                Manager.GetDetailedSummary()
                Unlock = Nothing
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Looks up the street-level record for a postcode from the local thoroughfare file or from the
    ''' web service. It fills the fields through ReadXMLToRecords and returns True only when the
    ''' result is confirmed and has a postcode. Any runtime error returns False.
    ''' </summary>
    Public Function GetThoroughfareAddressRecord(ByVal Postcode As String) As Boolean
        On Error GoTo ErrorHandler
        If ServerURL = "" Then
            ServerURL = DefaultServerURL
        End If
        GetThoroughfareAddressRecord = False
        General_credits_display_text = ""
        General_errormessage = ""
        General_confirm = False
        Dim ChargeSearch As Integer = 0
        Dim XML As String = ""
        ' In local mode a missing thoroughfare file ends the lookup here with the reason in
        ' General_errormessage.
        If Not CheckDataPath(True, "PAF_THOURGHFARE.dat") Then
            Exit Function
        End If
        ' The credit check runs before any searching, and a refusal returns False with Manager's
        ' text left in General_errormessage. The demo postcode ZZ99 skips the check.
        If DataPath_ <> "" And UCase(Postcode) <> "ZZ99" Then
            If Not Manager.CanWeDoSearch(FormatPostCode(Postcode), Left(DataKey_, 1), "T", My.Computer.Name, ChargeSearch, False, General_credits_display_text, General_errormessage) Then
                Exit Function
            End If
        End If
        ' Postcodes of 4 to 8 characters are searched; anything else only sets the error message
        ' and returns False.
        If Len(Postcode) >= 4 And Len(Postcode) < 9 Then
            Dim URL As String
            If DataPath_ <> "" Then
                ' ZZ99 in local mode returns fixed demo data without opening the database.
                If UCase(Postcode) = "ZZ99" Then
                    XML &= "<confirm>Yes</confirm>" & vbCrLf
                    XML &= "<organisation></organisation>" & vbCrLf
                    XML &= "<line1>Victoria Rd</line1>" & vbCrLf
                    XML &= "<line2>The east side</line2>" & vbCrLf
                    XML &= "<line3></line3>" & vbCrLf
                    XML &= "<town>Wisbech</town>" & vbCrLf
                    XML &= "<county>Cambridgeshire</county>" & vbCrLf
                    XML &= "<postcode>ZZ99</postcode>" & vbCrLf
                    XML &= "<country>Country</country>" & vbCrLf
                    XML &= "<pz_mailsort>51252</pz_mailsort>" & vbCrLf
                    XML &= "<credits_display_text>Test data</credits_display_text>" & vbCrLf
                    XML &= "<errormessage></errormessage>" & vbCrLf
                Else
                    Dim SQL As String = "SELECT * From [PAF_StreetAddress] WHERE [FT_Postcode]=?;"
                    ' LastPos is overwritten at each step so the last stage reached is recorded if
                    ' an error jumps to the handler.
                    LastPos = "Start"
                    LastPos = " OleDbConnection "
                    Dim Conn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataPath_ & "\PAF_THOURGHFARE.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
                    Conn.Open()
                    Dim Cmd As New OleDbCommand(SQL, Conn)
                    ' The search key goes through FormatPostCode, so it must match how FT_Postcode
                    ' is stored: seven-character codes unspaced, six-character codes with a space.
                    Cmd.Parameters.AddWithValue("@FT_Postcode", FormatPostCode(Postcode))
                    Dim Reader As OleDbDataReader = Cmd.ExecuteReader()
                    LastPos = "ADO_Connection.Open 1"
                    If Reader.Read() Then
                        XML &= "<confirm>Yes</confirm>" & vbCrLf
                        ' Only the first matching row is used. The field order that follows
                        ' depends on each ExtractCode call with True giving the next |-separated
                        ' field of the decoded data.
                        Dim AddressData As String = unScrableData(CStr(Reader("FT_Address")))
                        XML &= "<organisation></organisation>" & vbCrLf
                        XML = XML & "<line1>" & ExtractCode(AddressData, True, "|") & "</line1>" & vbCrLf
                        XML = XML & "<line2>" & ExtractCode(AddressData, True, "|") & "</line2>" & vbCrLf
                        XML = XML & "<line3>" & ExtractCode(AddressData, True, "|") & "</line3>" & vbCrLf
                        XML = XML & "<town>" & ExtractCode(AddressData, True, "|") & "</town>" & vbCrLf
                        XML = XML & "<county>" & ExtractCode(AddressData, True, "|") & "</county>" & vbCrLf
                        XML = XML & "<postcode>" & ExtractCode(AddressData, True, "|") & "</postcode>" & vbCrLf
                        XML = XML & "<country>" & ExtractCode(AddressData, True, "|") & "</country>" & vbCrLf
                        ' The field after country is read and discarded so that the next one is
                        ' stored as the mailsort code.
                        ExtractCode(AddressData, True, "|")
                        XML = XML & "<pz_mailsort>" & ExtractCode(AddressData, True, "|") & "</pz_mailsort>" & vbCrLf
                    End If
                    ' The credit text and error from the pre-search check are written into the XML
                    ' because ReadXMLToRecords overwrites both fields from it.
                    XML = XML & "<credits_display_text>" & General_credits_display_text & "</credits_display_text>" & vbCrLf
                    XML = XML & "<errormessage>" & General_errormessage & "</errormessage>" & vbCrLf
                    LastPos = "Done2"
                    Reader.Close()
                    LastPos = "Done3"
                    Conn.Close()
                    LastPos = "Done4"
                    Reader = Nothing
                    Conn = Nothing
                End If
            Else
                URL = ServerURL & "/xmlservice/SearchForThoroughfareAddress.aspx"
                ' In web mode the postcode is sent as typed; formatting is left to the service.
                URL = URL & "?datakey=" & DataKey_ & "&postcode=" & Postcode & "&COM2=1"
                If UCase(Left(DataKey_, 1)) = "I" Then
                    URL = URL & "&username=" & My.Computer.Name
                End If
                XML = GetDataFromHTTPRequest(URL)
            End If
            LastPos = "Done5"
            ' Passing True makes a confirmed result without a postcode count as not found, so a
            ' row with an empty postcode field returns False.
            ReadXMLToRecords(XML, True)
            If General_confirm Then
                GetThoroughfareAddressRecord = True
                If DataPath_ <> "" Then
                    LastPos = "CanWeDoSearch"
                    ' The charging call happens only after a confirmed result, and only when the
                    ' pre-search check left ChargeSearch nonzero, so failed searches are not
                    ' charged.
                    If ChargeSearch <> 0 Then
                        Manager.CanWeDoSearch(FormatPostCode(Postcode), Left(DataKey_, 1), "T", My.Computer.Name, ChargeSearch, True, General_credits_display_text, General_errormessage)
                    End If
                End If
            End If
        Else
            General_errormessage = "Please specify Postcode"
        End If
ExitHere:
        Exit Function
' Every runtime error in the method lands here, so callers see only False plus whatever error text
' was set before the failure.
ErrorHandler:
        GetThoroughfareAddressRecord = False
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Asks the account service about the data key. It returns True and fills all the ByRef outputs
    ''' only when the response contains an &lt;errormessage&gt; tag. Otherwise the outputs keep the
    ''' values the caller passed in.
    ''' </summary>
    Public Function GetInternetLicenseDetails(ByVal SearchType As String, ByRef errormessage As String, ByRef validlicense As String, ByRef licensestatustext As String, ByRef ondemo As String, ByRef demoarea As String, ByRef demoexpire As String, ByRef REID As String) As Boolean
        If ServerURL = "" Then ServerURL = DefaultServerURL
        Dim Found As Boolean
        Dim URL As String = ServerURL & "/xmlservice/XMLAccountInfo.aspx"
        URL = URL & "?datakey=" & DataKey_ & "&searchtype=" & SearchType
        Found = False
        If UCase(Left(DataKey_, 1)) = "I" Then URL = URL & "&username=" & My.Computer.Name
        Dim Response As String = GetDataFromHTTPRequest(URL)
        ' The presence of the error tag, even an empty one, is what marks a well-formed account
        ' response.
        If InStr(Response, "<errormessage>") > 0 Then
            Found = True
            errormessage = GetBetweenTags("<errormessage>", Response, "</errormessage>", False, "")
            validlicense = GetBetweenTags("<validlicense>", Response, "</validlicense>", False, "")
            licensestatustext = GetBetweenTags("<licensestatustext>", Response, "</licensestatustext>", False, "")
            ondemo = GetBetweenTags("<ondemo>", Response, "</ondemo>", False, "")
            demoarea = GetBetweenTags("<demoarea>", Response, "</demoarea>", False, "")
            demoexpire = GetBetweenTags("<demoexpire>", Response, "</demoexpire>", False, "")
            REID = GetBetweenTags("<resellerid>", Response, "</resellerid>", False, "")
        End If
        Return Found
    End Function

    ''' <summary>
    ''' Shows the address dialog modally and returns its ret value. The form receives this object as
    ''' AddressObj, so its searches run through this object's methods and fill its fields.
    ''' </summary>
    Public Function SearchForFullAddressWithDialogue(ByVal PostcodePrima As String, ByVal Caption As String, ByVal ShowLicienceDetails As Boolean, ByVal AllowManageAccount As Boolean, ByVal DisplayErrors As Boolean) As Boolean
        On Error GoTo ErrorHandler
        If ServerURL = "" Then
            ServerURL = DefaultServerURL
        End If
        If DataPath_ <> "" Then
            ' In local mode a missing full-address file stops before the dialog opens, with the
            ' reason shown only if DisplayErrors is set.
            If Not CheckDataPath(DisplayErrors, "PAF_FULL.dat") Then
                Exit Function
            End If
        End If
        SearchForFullAddressWithDialogue = False
        ' A new dialog is created for each call and disposed after it closes, so nothing on the
        ' form survives between searches.
        Dim AddressForm As New frmAddress
        With AddressForm
            .AddressObj = Me
            .Text = Caption
            .PostcodePrimer = PostcodePrima
            .AllowBuyMoreButton = AllowManageAccount
            .ShowLicienceDetails = ShowLicienceDetails
            .DisplayErrors = DisplayErrors
            ' AboutToDisplay runs after all options are set, so it can use them. The path and
            ' advanced-search button are set after it, and the plain search keeps the advanced
            ' button hidden.
            .AboutToDisplay()
            .path = ""
            .ADVSearchButton.Visible = False
            .TopMost = True
            .ShowDialog()
            SearchForFullAddressWithDialogue = .ret
            .Dispose()
        End With
ExitHere:
        AddressForm = Nothing
        Exit Function
ErrorHandler:
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Advanced search variant: web mode only. It also passes the path to the form and may open the
    ''' help page the user asked for once the dialog has closed.
    ''' </summary>
    Public Function SearchForFullAddressWithDialogueAdv(ByVal PostcodePrima As String, ByVal Caption As String, ByVal path As String, ByVal ShowLicienceDetails As Boolean, ByVal AllowManageAccount As Boolean, ByVal DisplayErrors As Boolean) As Boolean
        On Error GoTo ErrorHandler
        If ServerURL = "" Then
            ServerURL = DefaultServerURL
        End If
        SearchForFullAddressWithDialogueAdv = False
        ' Any data path refuses the advanced search because GetFullAddressToListAdv only uses the
        ' web service.
        If DataPath_ <> "" Then
            MsgBox("The Advanced search is not available in Local Mode", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "TelteLix Lookup")
            Exit Function
        End If
        Dim AddressForm As New frmAddress
        With AddressForm
            .AddressObj = Me
            .Text = Caption
            .PostcodePrimer = PostcodePrima
            .AllowBuyMoreButton = AllowManageAccount
            .ShowLicienceDetails = ShowLicienceDetails
            .DisplayErrors = DisplayErrors
            .AboutToDisplay()
            .path = path
            .ADVSearchButton.Visible = True
            .SetPath(path)
            .TopMost = True
            .ShowDialog()
            ' The help page opens only after the modal dialog has returned, so the browser does
            ' not sit behind a topmost form.
            If .GotoHelp Then
                DisplayWebPage("http://www.addresshelp.example/Software/AdvancedSearch.htm")
            End If
            SearchForFullAddressWithDialogueAdv = .ret
            .Dispose()
        End With
ExitHere:
        AddressForm = Nothing
        Exit Function
ErrorHandler:
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Returns the next list line and stores its id at the current index, or returns "" when no
    ''' record is left. Callers loop until an empty string comes back. The repeated calls work
    ''' because the True argument makes each call move past the record it read.
    ''' </summary>
    Public Function GetFullAddressLineForSelection() As String
        Dim Result As String = ""
        Dim Record As String = GetBetweenTags("<record>", AddressLinesXML, "</record>", True, "")
        ' The id is stored before the bounds check. Once 101 lines have been returned, the index
        ' stops advancing and later ids overwrite the last slot.
        ListOfLineIDs(ListOfLineIDsIndex) = GetBetweenTags("<id>", Record, "</id>", False, "")
        Dim AddressLine As String = GetBetweenTags("<line>", Record, "</line>", False, "")
        ' Lines beyond index 100 are not returned, which keeps the index inside the 102-slot
        ' array.
        If Record <> "" And ListOfLineIDsIndex <= 100 Then
            Result = Trim(AddressLine)
            ListOfLineIDsIndex = ListOfLineIDsIndex + 1
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Same as GetFullAddressLineForSelection, but also hands the id back through ID, so callers
    ''' can keep ids themselves instead of relying on list positions.
    ''' </summary>
    Public Function GetFullAddressLineForSelectionWithID(ByRef ID As String) As String
        Dim Result As String = ""
        Dim Record As String = GetBetweenTags("<record>", AddressLinesXML, "</record>", True, "")
        ID = GetBetweenTags("<id>", Record, "</id>", False, "")
        ListOfLineIDs(ListOfLineIDsIndex) = ID
        Dim AddressLine As String = GetBetweenTags("<line>", Record, "</line>", False, "")
        If Record <> "" And ListOfLineIDsIndex <= 100 Then
            Result = Trim(AddressLine)
            ListOfLineIDsIndex = ListOfLineIDsIndex + 1
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Runs a postcode search that produces a list of premises for selection. Web mode takes the
    ''' list from the service. Local mode decodes the postcode's row and builds one record per
    ''' premise, with optional house filters. Afterwards the selection functions read the lines and
    ''' GetFullAddressRecord fetches one.
    ''' </summary>
    Public Function GetFullAddressToList(ByVal Postcode As String) As Boolean
        On Error GoTo ErrorHandler
        If ServerURL = "" Then
            ServerURL = DefaultServerURL
        End If
        GetFullAddressToList = False
        General_credits_display_text = ""
        General_errormessage = ""
        General_confirm = False
        RecordCount = 0
        ' The list buffer and count are cleared first, so a failed search leaves no stale lines
        ' for the selection functions.
        AddressLinesXML = ""
        Dim ChargeSearch As Integer = 0
        Dim XML As String = ""
        If Not CheckDataPath(True, "PAF_FULL.dat") Then
            Exit Function
        End If
        Dim URL As String
        Dim TempStr As String
        ' The local credit check is skipped for the ZZ99 demo postcode. A refusal returns False
        ' with Manager's text in the General fields.
        If DataPath_ <> "" And UCase(Postcode) <> "ZZ99" Then
            If Not Manager.CanWeDoSearch(FormatPostCode(Postcode), Left(DataKey_, 1), "F", My.Computer.Name, ChargeSearch, False, General_credits_display_text, General_errormessage) Then
                Exit Function
            End If
        End If
        If DataPath_ <> "" Then
            ' The demo branch supplies a complete service-style response, so both the general
            ' fields and the record list come from the same canned XML.
            If UCase(Postcode) = "ZZ99" Then
                XML = "<?xml version=""1.0"" ?>"
                XML &= "<data>" & vbCrLf
                XML &= "<functionname>CustomerQuery</functionname>" & vbCrLf
                XML &= "<errormessage></errormessage>" & vbCrLf
                XML &= "<confirm>Yes</confirm>" & vbCrLf
                XML &= "<demoon>0</demoon>" & vbCrLf
                XML &= "<credits_display_text>Lookup Credits 20,157 Credits</credits_display_text>" & vbCrLf
                XML &= "<credits_display_color>0</credits_display_color>" & vbCrLf
                XML &= "<credits_display_size>12</credits_display_size>" & vbCrLf
                XML &= "<credits_display_bold>0</credits_display_bold>" & vbCrLf
                XML &= "<credits_display_showbutton>1</credits_display_showbutton>" & vbCrLf
                XML &= "<co_customerchargeoption>0</co_customerchargeoption>" & vbCrLf
                XML &= "<accountadminpage>https://www.addressdata.example/WebAccountLogin.aspx</accountadminpage>" & vbCrLf
                XML &= "<coid></coid>" & vbCrLf
                XML &= "<companyname></companyname>" & vbCrLf
                XML &= "<creditsleft>20157</creditsleft>" & vbCrLf
                XML &= "<currentprogversionno>2.0008</currentprogversionno>" & vbCrLf
                XML &= "<currentdefversionno>1.0400</currentdefversionno>" & vbCrLf
                XML &= "<ref3>333766676789EF14</ref3>" & vbCrLf
                XML &= "<co_country>UK</co_country>" & vbCrLf
                XML &= "<co_domain_id>1</co_domain_id>" & vbCrLf
                XML &= "<pop_message></pop_message>" & vbCrLf
                XML &= "<daystoexpire>2988</daystoexpire>" & vbCrLf
                XML &= "<creditstoexpire>19000</creditstoexpire>" & vbCrLf
                XML &= "<smallmessageline></smallmessageline>" & vbCrLf
                XML &= "<smallmessagelinelink></smallmessagelinelink>" & vbCrLf
                XML &= "<countryliciencedescription>Internal/Web Lookup Credits</countryliciencedescription>" & vbCrLf
                XML &= "<countrylicienceoptions></countrylicienceoptions>" & vbCrLf
                XML &= "<desc1>Spare Description Line 1</desc1>" & vbCrLf
                XML &= "<desc2>Spare Description Line 2</desc2>" & vbCrLf
                XML &= "<addressdata>" & vbCrLf
                XML &= "<maxresults>0</maxresults>" & vbCrLf
                XML &= "<recordcount>40</recordcount>" & vbCrLf
                XML &= "<records>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_1_F</id>" & vbCrLf
                XML &= "    <line>1 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_3_F</id>" & vbCrLf
                XML &= "    <line>3 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_5_F</id>" & vbCrLf
                XML &= "    <line>5 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_7_F</id>" & vbCrLf
                XML &= "    <line>7 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_8_F</id>" & vbCrLf
                XML &= "    <line>8 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_9_F</id>" & vbCrLf
                XML &= "    <line>9 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_10_F</id>" & vbCrLf
                XML &= "    <line>10 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_11_F</id>" & vbCrLf
                XML &= "    <line>11 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_12_F</id>" & vbCrLf
                XML &= "    <line>12 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_14_F</id>" & vbCrLf
                XML &= "    <line>14 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_15_F</id>" & vbCrLf
                XML &= "    <line>15 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_16_F</id>" & vbCrLf
                XML &= "    <line>16 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_17_F</id>" & vbCrLf
                XML &= "    <line>17 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "  <record>" & vbCrLf
                XML &= "    <id>ZZ99_19_F</id>" & vbCrLf
                XML &= "    <line>19 Victoria Road The East Side Demo Data Wisbech</line>" & vbCrLf
                XML &= "  </record>" & vbCrLf
                XML &= "</records>" & vbCrLf
                XML &= " <charged>0</charged>" & vbCrLf
                XML &= "</addressdata>" & vbCrLf
                XML &= "</data>"
                ' The full demo XML is kept as the list buffer; the selection functions pick out
                ' its <record> elements and ignore the other tags.
                ReadXMLToRecords(XML, False)
                AddressLinesXML = XML
                ' Overrides the credit text that ReadXMLToRecords just took from the demo XML.
                General_credits_display_text = "Demo data"
                GoTo CheckConfirm
            End If
            Dim NoFirstFieldOnly As Boolean
            Dim FirstFieldOnly As Boolean
            Dim HouseFilter As String = ""
            Dim HouseRangeFilter As String = ""
            NoFirstFieldOnly = False
            ' A trailing "[" keeps only premises whose first |-field is empty. A trailing "]"
            ' keeps only premises whose first field is filled. The marker is removed before the
            ' postcode is used.
            If Right(Postcode, 1) = "[" Then
                Postcode = Left(Postcode, Len(Postcode) - 1)
                NoFirstFieldOnly = True
            End If
            If Right(Postcode, 1) = "]" Then
                Postcode = Left(Postcode, Len(Postcode) - 1)
                FirstFieldOnly = True
            End If
            Dim SQL As String
            Dim Conn As OleDbConnection
            Dim Cmd As OleDbCommand
            Dim Reader As OleDbDataReader
            ' A comma splits the input into postcode and house filter in either order. "CB1
            ' 1AA,12" and "12,CB1 1AA" both search CB1 1AA with house filter "12 " and range
            ' filter "12-". The extra comma appended first makes ExtractCode find both parts.
            If InStr(Postcode, ",") <> 0 Then
                TempStr = Postcode & ","
                Dim FirstPart As String = ExtractCode(TempStr, True, ",")
                Dim SecondPart As String = ExtractCode(TempStr, False, ",")
                ' Whichever part does not look like a postcode is used as the house filter. An
                ' all-digit filter also gets a range form so that "12" matches "12-14".
                If DoesItAppearToBeAPostcode(FirstPart) Then
                    Postcode = FirstPart
                    ' A numeric filter ends with a space that becomes "_" in the match below, so
                    ' "12" matches the premise "12" but not "120" or "112".
                    If StringIsAllNumbers(SecondPart) Then
                        HouseFilter = SecondPart & " "
                        HouseRangeFilter = SecondPart & "-"
                    Else
                        HouseFilter = SecondPart
                    End If
                Else
                    Postcode = SecondPart
                    If StringIsAllNumbers(FirstPart) Then
                        HouseFilter = FirstPart & " "
                        HouseRangeFilter = FirstPart & "-"
                    Else
                        HouseFilter = FirstPart
                    End If
                End If
            End If
            ' One row per postcode holds every premise, so a single Read covers the whole list.
            SQL = "SELECT * From [PAF_FULLAddress] WHERE [FT_Postcode]=?;"
            Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataPath_ & "\PAF_FULL.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
            Conn.Open()
            Cmd = New OleDbCommand(SQL, Conn)
            ' Unlike the thoroughfare search, the key is also upper-cased here, so lower-case
            ' input still matches.
            Cmd.Parameters.AddWithValue("@FT_Postcode", UCase(FormatPostCode(Postcode)))
            Reader = Cmd.ExecuteReader()
            ' Confirm is set whenever the row exists, even if the filters remove every premise, so
            ' the call can return True with RecordCount 0.
            If Reader.Read() Then
                XML &= "<confirm>Yes</confirm>" & vbCrLf
                Dim AddressData As String = unScrableData(CStr(Reader("FT_Address"))) & "|"
                Dim Premises As String = ""
                Dim EndPos As Long
                ' The decoded data starts with a {…} block of premises separated by "!", followed
                ' by the street fields. For "{A!B}|…" EndPos is 5 and Premises is "A!B". Without
                ' braces EndPos stays 0, the premise list is empty and no records are produced.
                If InStr(AddressData, "{") > 0 Then
                    EndPos = InStr(AddressData, "}")
                    Premises = Mid(AddressData, 2, EndPos - 2)
                End If
                Dim StreetPart As String = ""
                Dim DataLen As Long = Len(AddressData)
                ' Everything after the closing brace is the shared street text; the "|" appended
                ' above keeps its last field terminated.
                StreetPart = Mid(AddressData, EndPos + 1, DataLen - EndPos)
                Dim Premise As String
                Dim AddressLine As String
                Dim IncludeRecord As Integer
                Dim PremiseNo As Long
                ' GetFirstWords is given a count of 5 street fields. Those fields are then joined
                ' with spaces, and runs of spaces are collapsed.
                StreetPart = GetFirstWords(StreetPart, "|", 5)
                StreetPart = Replace(StreetPart, "|", " ")
                StreetPart = Replace(StreetPart, "   ", " ")
                StreetPart = Replace(StreetPart, "  ", " ")
                TempStr = ""
                ' Each ExtractCode call with True takes the next "!"-separated premise, and the
                ' loop ends when it returns "".
                Premise = ExtractCode(Premises, True, "!")
                ' From here on an error in one premise skips that statement instead of aborting
                ' the list, so a bad premise can yield a partial or odd line rather than a
                ' failure.
                On Error Resume Next
                Do While Premise <> ""
                    ' PremiseNo counts every premise, filtered or not, so the id numbers match the
                    ' positions GetFullAddressRecordByAddressID counts when it searches the same
                    ' row.
                    PremiseNo = PremiseNo + 1
                    AddressLine = Trim(Replace(Premise, "|", " ") & " " & StreetPart)
                    ' The final word of the line is cut off by the length of what ExtractLastWord
                    ' returns, so the displayed line ends before that word.
                    TempStr = ExtractLastWord(AddressLine, " ")
                    AddressLine = Left(AddressLine, Len(AddressLine) - Len(TempStr))
                    IncludeRecord = False
                    ' With no filters every premise is listed. With a numeric filter, the premise
                    ' matches when one of its |-fields starts with the number or it contains the
                    ' range form. With a text filter, a case-insensitive substring is enough, so
                    ' "rose" matches "Rose Cottage".
                    If HouseFilter = "" And HouseRangeFilter = "" Then
                        IncludeRecord = True
                    ElseIf HouseFilter <> "" And HouseRangeFilter <> "" Then
                        ' Spaces become "_" and the premise is wrapped as "|…_". Premise "12"
                        ' becomes "|12_", which contains "|12_"; "120" becomes "|120_", which does
                        ' not.
                        If InStr(UCase("|" & Replace(Premise, " ", "_") & "_"), "|" & UCase(Replace(HouseFilter, " ", "_"))) > 0 Or InStr(UCase(Premise), UCase(HouseRangeFilter)) > 0 Then
                            IncludeRecord = True
                        End If
                    ElseIf HouseFilter <> "" Then
                        If InStr(UCase(Premise), UCase(HouseFilter)) > 0 Then
                            IncludeRecord = True
                        ElseIf InStr(UCase(Premise), UCase(HouseFilter)) > 0 Then
                            IncludeRecord = True
                        End If
                    End If
                    ' The first-field tests run after the house filters and can only remove a
                    ' premise, never add one back.
                    If NoFirstFieldOnly Then
                        Dim FirstField As String = ExtractCode(Premise, False, "|")
                        If FirstField <> "" Then
                            IncludeRecord = False
                        End If
                    End If
                    If FirstFieldOnly Then
                        Dim FirstField As String = ExtractCode(Premise, False, "|")
                        If FirstField = "" Then
                            IncludeRecord = False
                        End If
                    End If
                    If IncludeRecord <> 0 Then
                        AddressLinesXML &= "  <record>" & vbCrLf
                        ' The id has the form postcode_number_F, using the postcode as typed after
                        ' filter stripping, and GetFullAddressRecordByAddressID splits it on "_"
                        ' to search again.
                        AddressLinesXML = AddressLinesXML & "    <id>" & Postcode & "_" & CStr(PremiseNo) & "_F</id>" & vbCrLf
                        AddressLinesXML = AddressLinesXML & "    <line>" & AddressLine
                        AddressLinesXML &= "    </line>" & vbCrLf
                        AddressLinesXML &= "  </record>" & vbCrLf
                        RecordCount = RecordCount + 1
                    End If
                    Premise = ExtractCode(Premises, True, "!")
                Loop
            Else
                ' A postcode with no row still reports confirm, so local mode returns True with an
                ' empty list rather than a not-found failure.
                XML &= "<confirm>Yes</confirm>" & vbCrLf
            End If
            ' The credit text from the pre-search check is saved and restored around
            ' ReadXMLToRecords, which would otherwise blank it because this XML has no credits
            ' tag.
            TempStr = General_credits_display_text
            ReadXMLToRecords(XML, False)
            General_credits_display_text = TempStr
            Reader.Close()
            Conn.Close()
            Reader = Nothing
            Conn = Nothing
        Else
            ' In web mode the service does the filtering and numbering, and the ids it returns are
            ' passed back to it unchanged when a record is fetched.
            URL = ServerURL & "/xmlservice/SearchForAddress.aspx"
            URL = URL & "?datakey=" & DataKey_ & "&postcode=" & Postcode & "&COM2=1"
            If UCase(Left(DataKey_, 1)) = "I" Then
                URL = URL & "&username=" & My.Computer.Name
            End If
            XML = GetDataFromHTTPRequest(URL)
            ReadXMLToRecords(XML, False)
            ' The <recordcount> default of "0" keeps CLng from failing when the tag is absent; the
            ' record list is taken from inside <addressdata>.
            RecordCount = CLng(GetBetweenTags("<recordcount>", XML, "</recordcount>", False, "0"))
            AddressLinesXML = GetBetweenTags("<addressdata>", XML, "</addressdata>", False, "")
        End If
' Both the demo and normal paths arrive here, so the selection index always starts at 0 for the
' new list.
CheckConfirm:
        ListOfLineIDsIndex = 0
        If General_confirm Then
            GetFullAddressToList = True
            If DataPath_ <> "" Then
                ChargeSearch = 0
                If ChargeSearch <> 0 Then
                    Manager.CanWeDoSearch(FormatPostCode(Postcode), Left(DataKey_, 1), "F", My.Computer.Name, ChargeSearch, True, XML, General_errormessage)
                End If
            End If
        End If
ExitHere:
        Exit Function
ErrorHandler:
        GetFullAddressToList = False
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Turns a list position into the id stored by the selection functions and fetches that record.
    ''' Positions outside 0 to 99 return False without any lookup.
    ''' </summary>
    Public Function GetFullAddressRecord(ByVal SelectedListIndex As Long) As Boolean
        On Error GoTo ErrorHandler
        If SelectedListIndex > -1 And SelectedListIndex < 100 Then
            Dim AddressID As String = ListOfLineIDs(SelectedListIndex)
            GetFullAddressRecord = GetFullAddressRecordByAddressID(AddressID)
            Exit Function
        End If
ExitHere:
        Exit Function
ErrorHandler:
        GetFullAddressRecord = False
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Fetches one full address by list id and fills the fields. Local mode re-reads the postcode's
    ''' row and walks its premises until the id's number matches. Web mode sends the id to the
    ''' service. It returns True only for a confirmed result with a postcode.
    ''' </summary>
    Public Function GetFullAddressRecordByAddressID(ByVal AddressID As String) As Boolean
        On Error GoTo ErrorHandler
        If ServerURL = "" Then
            ServerURL = DefaultServerURL
        End If
        GetFullAddressRecordByAddressID = False
        General_credits_display_text = ""
        General_errormessage = ""
        General_confirm = False
        Dim ChargeSearch As Integer = 0
        Dim XML As String = ""
        Dim AddressPostcode As String = ""
        If Not CheckDataPath(True, "PAF_FULL.dat") Then
            Exit Function
        End If
        Dim URL As String
        ' ExtractCode with False reads the text before the first "_", so "CB1 1AA_3_F" gives the
        ' postcode "CB1 1AA" while AddressID stays whole for the comparison below.
        If DataPath_ <> "" Then AddressPostcode = ExtractCode(AddressID, False, "_")
        If DataPath_ <> "" And UCase(AddressPostcode) <> "ZZ99" Then
            If Not Manager.CanWeDoSearch(FormatPostCode(AddressPostcode), Left(DataKey_, 1), "F", My.Computer.Name, ChargeSearch, False, General_credits_display_text, General_errormessage) Then
                Exit Function
            End If
        End If
        If DataPath_ <> "" Then
            Dim SQL As String
            Dim FoundAddress As String
            Dim Conn As OleDbConnection
            Dim Cmd As OleDbCommand
            Dim Reader As OleDbDataReader
            ' Demo ids such as "ZZ99_3_F" produce a fixed address whose first line starts with the
            ' id's number, here "3 Victoria Rd".
            If UCase(AddressPostcode) = "ZZ99" Then
                ' The first call with True takes the postcode part, and the second takes the
                ' number that follows it.
                Dim DemoPostcode As String = ExtractCode(AddressID, True, "_")
                Dim HouseNumber As String = ExtractCode(AddressID, True, "_")
                XML &= "<confirm>Yes</confirm>" & vbCrLf
                XML &= "<organisation>Demo Data Company</organisation>" & vbCrLf
                XML = XML & "<line1>" & HouseNumber & " Victoria Rd</line1>" & vbCrLf
                XML &= "<line2>The east side</line2>" & vbCrLf
                XML &= "<line3></line3>" & vbCrLf
                XML &= "<town>Wisbech</town>" & vbCrLf
                XML &= "<county>Cambridgeshire</county>" & vbCrLf
                XML &= "<postcode>ZZ99</postcode>" & vbCrLf
                XML &= "<country>Country</country>" & vbCrLf
                XML &= "<pz_mailsort>51252</pz_mailsort>" & vbCrLf
                XML &= "<credits_display_text>Test data</credits_display_text>" & vbCrLf
                XML &= "<errormessage></errormessage>" & vbCrLf
            Else
                SQL = ""
                FoundAddress = ""
                SQL = "SELECT * From [PAF_FullAddress] WHERE [FT_Postcode]=?;"
                Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataPath_ & "\PAF_FULL.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
                Conn.Open()
                Cmd = New OleDbCommand(SQL, Conn)
                Cmd.Parameters.AddWithValue("@FT_Postcode", FormatPostCode(AddressPostcode))
                Reader = Cmd.ExecuteReader()
                If Reader.Read() Then
                    ' The premise and street split is the same one GetFullAddressToList uses, so
                    ' both methods agree on the order of premises.
                    Dim AddressData As String = unScrableData(CStr(Reader("FT_Address"))) & "|"
                    Dim Premises As String = ""
                    Dim EndPos As Long
                    Dim RecordNo As Long
                    If InStr(AddressData, "{") > 0 Then
                        EndPos = InStr(AddressData, "}")
                        Premises = Mid(AddressData, 2, EndPos - 2)
                    End If
                    Dim StreetPart As String = ""
                    Dim DataLen As Long = Len(AddressData)
                    StreetPart = Mid(AddressData, EndPos + 1, DataLen - EndPos)
                    StreetPart = Replace(StreetPart, "   ", " ")
                    StreetPart = Replace(StreetPart, "  ", " ")
                    Dim Premise As String = ExtractCode(Premises, True, "!")
                    Do While Premise <> ""
                        Dim AddressLine As String = Trim(Premise & " " & StreetPart)
                        ' RecordNo starts at 0 and counts premises already passed, so the third
                        ' premise is matched against "…_3_F". Clearing Premise ends the loop at
                        ' the first match.
                        If AddressID = AddressPostcode & "_" & CStr(RecordNo + 1) & "_F" Then
                            ' FixVariableLines assembles the |-separated field string for the
                            ' chosen premise, and that string is split into tags below.
                            AddressLine = FixVariableLines(Premise, StreetPart)
                            FoundAddress = AddressLine
                            Premise = ""
                        Else
                            RecordNo = RecordNo + 1
                            Premise = ExtractCode(Premises, True, "!")
                        End If
                    Loop
                End If
                Reader.Close()
                Conn.Close()
                Reader = Nothing
                Conn = Nothing
                ' When no premise matches, no <confirm> is written, so ReadXMLToRecords leaves the
                ' fields unchanged and the method returns False.
                If FoundAddress <> "" Then
                    XML &= "<confirm>Yes</confirm>" & vbCrLf
                    Dim AddressFields As String = FoundAddress
                    XML = XML & "<organisation>" & ExtractCode(AddressFields, True, "|") & "</organisation>" & vbCrLf
                    XML = XML & "<line1>" & ExtractCode(AddressFields, True, "|") & "</line1>" & vbCrLf
                    XML = XML & "<line2>" & ExtractCode(AddressFields, True, "|") & "</line2>" & vbCrLf
                    XML = XML & "<line3>" & ExtractCode(AddressFields, True, "|") & "</line3>" & vbCrLf
                    XML = XML & "<town>" & ExtractCode(AddressFields, True, "|") & "</town>" & vbCrLf
                    XML = XML & "<county>" & ExtractCode(AddressFields, True, "|") & "</county>" & vbCrLf
                    XML = XML & "<postcode>" & ExtractCode(AddressFields, True, "|") & "</postcode>" & vbCrLf
                    ' One field between postcode and country is read and dropped so that the later
                    ' fields keep their positions.
                    ExtractCode(AddressFields, True, "|")
                    XML = XML & "<country>" & ExtractCode(AddressFields, True, "|") & "</country>" & vbCrLf
                    XML = XML & "<deliverypointsuffix>" & ExtractCode(AddressFields, True, "|") & "</deliverypointsuffix>" & vbCrLf
                    XML = XML & "<nohouseholds>" & ExtractCode(AddressFields, True, "|") & "</nohouseholds>" & vbCrLf
                    XML = XML & "<smallorg>" & ExtractCode(AddressFields, True, "|") & "</smallorg>" & vbCrLf
                    XML = XML & "<pz_mailsort>" & ExtractCode(AddressFields, True, "|") & "</pz_mailsort>" & vbCrLf
                    XML = XML & "<spare>" & ExtractCode(AddressFields, True, "|") & "</spare>" & vbCrLf
                End If
                ' The credit text and error from the pre-search check travel inside the XML
                ' because ReadXMLToRecords overwrites both fields from it.
                XML = XML & "<credits_display_text>" & General_credits_display_text & "</credits_display_text>" & vbCrLf
                XML = XML & "<errormessage>" & General_errormessage & "</errormessage>" & vbCrLf
            End If
        Else
            ' The service receives the id exactly as it issued it, so web ids must not be rebuilt
            ' from local data.
            URL = ServerURL & "/xmlservice/GetAddressRecord.aspx"
            URL = URL & "?datakey=" & DataKey_ & "&id=" & AddressID & "&COM2=1"
            If UCase(Left(DataKey_, 1)) = "I" Then
                URL = URL & "&username=" & My.Computer.Name
            End If
            XML = GetDataFromHTTPRequest(URL)
        End If
        ' True makes a confirmed record without a postcode count as a failure.
        ReadXMLToRecords(XML, True)
        If General_confirm Then
            GetFullAddressRecordByAddressID = True
            If DataPath_ <> "" Then
                If ChargeSearch <> 0 Then
                    Manager.CanWeDoSearch(FormatPostCode(AddressPostcode), Left(DataKey_, 1), "F", My.Computer.Name, ChargeSearch, True, General_credits_display_text, General_errormessage)
                End If
            End If
        End If
ExitHere:
        Exit Function
ErrorHandler:
        GetFullAddressRecordByAddressID = False
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Looks up postcode geography: grid references, administrative areas, WGS84 coordinates and an
    ''' optional distance to the home postcode. Locally the input can be a postcode, an OS grid
    ''' reference or a "longitude|latitude" pair. Results go through ReadXMLToRecords, which also
    ''' copies pz_postcode into Address_Postcode.
    ''' </summary>
    Public Function GetPostZonAddressRecord(ByVal Postcode As String) As Boolean
        Dim HomeLat As Double, HomeLong As Double
        On Error GoTo ErrorHandler
        If ServerURL = "" Then
            ServerURL = DefaultServerURL
        End If
        GetPostZonAddressRecord = False
        General_credits_display_text = ""
        General_errormessage = ""
        General_confirm = False
        Dim ChargeSearch As Integer = 0
        Dim XML As String = ""
        If Not CheckDataPath(True, "PAF_POSTZON.dat") Then
            Exit Function
        End If
        If DataPath_ <> "" Then
            If Not Manager.CanWeDoSearch(FormatPostCode(Postcode), Left(DataKey_, 1), "Z", My.Computer.Name, ChargeSearch, False, General_credits_display_text, General_errormessage) Then
                Exit Function
            End If
        End If
        ' Inputs of four characters or fewer are rejected with an error message; unlike the full
        ' search, there is no upper limit here.
        If Len(Postcode) > 4 Then
            Dim URL As String
            If DataPath_ <> "" Then
                Dim SQL As String
                Dim SearchValue As String
                Dim Conn As OleDbConnection
                Dim Cmd As OleDbCommand
                Dim Reader As OleDbDataReader
                ' Inputs longer than 8 characters are coordinates when they contain "|", and
                ' otherwise OS references. Shorter inputs are treated as postcodes and formatted
                ' first.
                If Len(Postcode) > 8 Then
                    If InStr(Postcode, "|") > 0 Then
                        Dim TargetLongitude As Double = 0
                        Dim TargetLatitude As Double = 0
                        ' The extra "|" lets both ExtractCode calls find a delimiter:
                        ' "0.1218|52.2053" becomes "0.1218|52.2053|", giving longitude 0.1218 and
                        ' then latitude 52.2053.
                        Postcode &= "|"
                        TargetLongitude = CDbl(ExtractCode(Postcode, True, "|"))
                        TargetLatitude = CDbl(ExtractCode(Postcode, True, "|"))
                        ' The coordinates are replaced by the nearest known postcode, and that
                        ' postcode is then read like a normal search; no postcode in range returns
                        ' False.
                        Postcode = GetPostZonAddressLongLat(TargetLongitude, TargetLatitude, HomePostCode_)
                        If Postcode = "" Then
                            Exit Function
                        End If
                        SQL = "SELECT * FROM [PAF_PostZon]  WHERE (PZ_Postcode=?);"
                        SearchValue = Postcode
                    Else
                        ' OS references are passed exactly as given, without formatting or
                        ' upper-casing, so they must match PZ_OSRef exactly.
                        SQL = "SELECT * FROM [PAF_PostZon]  WHERE (PZ_OSRef=?);"
                        SearchValue = Postcode
                    End If
                Else
                    ' Upper-cased and formatted so typed input matches how PZ_Postcode is stored.
                    SQL = "SELECT * From [PAF_PostZon] WHERE [PZ_Postcode]=?;"
                    SearchValue = UCase(FormatPostCode(Postcode))
                End If
                Conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataPath_ & "\PAF_POSTZON.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
                Conn.Open()
                Cmd = New OleDbCommand(SQL, Conn)
                ' One parameter serves all three query shapes because each has a single
                ' placeholder.
                Cmd.Parameters.AddWithValue("@SearchValue", SearchValue)
                Reader = Cmd.ExecuteReader()
                ' Only the first matching row is used, and its values are written into the XML
                ' as-is.
                If Reader.Read() Then
                    XML &= "<confirm>Yes</confirm>" & vbCrLf
                    XML = XML & "<pz_introductiondate>" & Reader("PZ_IntroductionDate") & "</pz_introductiondate>" & vbCrLf
                    XML = XML & "<pz_gridrefeast>" & Reader("PZ_GridRefEast") & "</pz_gridrefeast>" & vbCrLf
                    XML = XML & "<pz_gridrefnorth>" & Reader("PZ_GridRefNorth") & "</pz_gridrefnorth>" & vbCrLf
                    XML = XML & "<pz_county>" & Reader("PZ_County") & "</pz_county>" & vbCrLf
                    XML = XML & "<pz_district>" & Reader("PZ_District") & "</pz_district>" & vbCrLf
                    XML = XML & "<pz_ward>" & Reader("PZ_Ward") & "</pz_ward>" & vbCrLf
                    XML = XML & "<pz_usertype>" & Reader("PZ_UserType") & "</pz_usertype>" & vbCrLf
                    XML = XML & "<pz_gridstatus>" & Reader("PZ_GridStatus") & "</pz_gridstatus>" & vbCrLf
                    XML = XML & "<pz_country>" & Reader("PZ_Country") & "</pz_country>" & vbCrLf
                    XML = XML & "<pz_wardstatus>" & Reader("PZ_WardStatus") & "</pz_wardstatus>" & vbCrLf
                    XML = XML & "<pz_nhs_code>" & Reader("PZ_NHS_Code") & "</pz_nhs_code>" & vbCrLf
                    XML = XML & "<pz_nhs_region>" & Reader("PZ_NHS_Region") & "</pz_nhs_region>" & vbCrLf
                    XML = XML & "<pz_latitude_wgs84>" & Reader("PZ_Lat") & "</pz_latitude_wgs84>" & vbCrLf
                    XML = XML & "<pz_longitude_wgs84>" & Reader("PZ_Long") & "</pz_longitude_wgs84>" & vbCrLf
                    XML = XML & "<pz_osreference>" & Reader("PZ_OSRef") & "</pz_osreference>" & vbCrLf
                    XML = XML & "<pz_postcode>" & Reader("PZ_Postcode") & "</pz_postcode>" & vbCrLf
                    XML = XML & "<credits_display_text>" & General_credits_display_text & "</credits_display_text>" & vbCrLf
                    XML = XML & "<errormessage>" & General_errormessage & "</errormessage>" & vbCrLf
                    ' The distance is added only when the home postcode is also found in the
                    ' PostZon file; otherwise the tag is left out and ReadXMLToRecords reports
                    ' "0".
                    If HomePostCode_ <> "" Then
                        Dim Dist As New zDistance
                        If GetPostcodeLongLat(HomeLat, HomeLong, UCase(FormatPostCode(HomePostCode_))) Then
                            ' CLng rounds the distance to a whole number, so 3.6 is reported as 4.
                            Dim DistanceKm As Long = CLng(Dist.distance(Reader("PZ_Lat"), Reader("PZ_Long"), HomeLat, HomeLong, "K"))
                            XML = XML & "<pz_geodistancetohomepostcode>" & CStr(DistanceKm) & "</pz_geodistancetohomepostcode>" & vbCrLf
                        End If
                        Dist = Nothing
                    End If
                End If
                Reader.Close()
                Conn.Close()
                Reader = Nothing
                Conn = Nothing
            Else
                URL = ServerURL & "/xmlservice/SearchForPostZonData.aspx"
                URL = URL & "?datakey=" & DataKey_ & "&postcode=" & Postcode & "&COM2=1"
                If UCase(Left(DataKey_, 1)) = "I" Then
                    URL = URL & "&username=" & My.Computer.Name
                End If
                ' In web mode the service computes the distance from the homepostcode parameter.
                If HomePostCode_ <> "" Then
                    URL = URL & "&homepostcode=" & HomePostCode_
                End If
                XML = GetDataFromHTTPRequest(URL)
            End If
            ' False is passed because PostZon XML has no <postcode> tag, and the double check
            ' would reject every result.
            ReadXMLToRecords(XML, False)
            If General_confirm Then
                GetPostZonAddressRecord = True
                If DataPath_ <> "" Then
                    If ChargeSearch <> 0 Then
                        Manager.CanWeDoSearch(FormatPostCode(Postcode), Left(DataKey_, 1), "Z", My.Computer.Name, ChargeSearch, True, General_credits_display_text, General_errormessage)
                    End If
                End If
            End If
        Else
            General_errormessage = "Please specify Postcode"
        End If
ExitHere:
        Exit Function
ErrorHandler:
        GetPostZonAddressRecord = False
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Reads the coordinates of one postcode from the local PostZon file. The ByRef outputs are
    ''' written only when the postcode is found; otherwise they keep their incoming values and False
    ''' is returned.
    ''' </summary>
    Private Function GetPostcodeLongLat(ByRef lat As Double, ByRef longt As Double, ByVal Postcode As String) As Boolean
        Dim Found As Boolean
        Dim SQL As String = "SELECT * From [PAF_PostZon] WHERE [PZ_Postcode]=?;"
        Found = False
        Dim Conn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataPath_ & "\PAF_POSTZON.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
        Conn.Open()
        Dim Cmd As New OleDbCommand(SQL, Conn)
        Cmd.Parameters.AddWithValue("@PZ_Postcode", UCase(FormatPostCode(Postcode)))
        Dim Reader As OleDbDataReader = Cmd.ExecuteReader()
        If Reader.Read() Then
            lat = CDbl(Reader("PZ_Lat"))
            longt = CDbl(Reader("PZ_Long"))
            Found = True
        End If
        Reader.Close()
        Conn.Close()
        Reader = Nothing
        Conn = Nothing
        Return Found
    End Function

    ''' <summary>
    ''' Finds the stored postcode nearest a coordinate pair. It selects rows inside a square window
    ''' around the target and then keeps the one with the smallest zDistance result. It returns ""
    ''' when the window is empty.
    ''' </summary>
    Public Function GetPostZonAddressLongLat(ByVal TargetLongitude As Double, ByVal TargetLatitude As Double, ByVal RawHomePostCode As String) As String
        Dim Result As String = ""
        Dim Dist As New zDistance
        ' Half-width of the search window, in the same units as the PZ_Long and PZ_Lat columns; a
        ' target near the edge of the data may find nothing.
        Dim SearchRange As Double = 0.091
        Dim SQL As String = "SELECT PAF_PostZon.* FROM PAF_PostZon WHERE ("
        ' The invariant culture makes the bounds always use "." as the decimal separator, so the
        ' query text stays valid under locales that write decimals with a comma.
        SQL = SQL & "((PZ_Long)>" & (TargetLongitude - SearchRange).ToString(Globalization.CultureInfo.InvariantCulture) & ") and ((PZ_Long)<" & (TargetLongitude + SearchRange).ToString(Globalization.CultureInfo.InvariantCulture) & ") and "
        SQL = SQL & "((PZ_Lat)>" & (TargetLatitude - SearchRange).ToString(Globalization.CultureInfo.InvariantCulture) & ") and ((PZ_Lat)<" & (TargetLatitude + SearchRange).ToString(Globalization.CultureInfo.InvariantCulture) & ")"
        SQL &= ");"
        Dim Conn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataPath_ & "\PAF_POSTZON.dat;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
        Conn.Open()
        Dim Cmd As New OleDbCommand(SQL, Conn)
        Dim Reader As OleDbDataReader = Cmd.ExecuteReader()
        ' Starting value for the nearest-distance search; a row is chosen only if its distance is
        ' below 1000.
        Dim NearestDistance As Double = 1000
        While Reader.Read()
            Dim Distance As Double = CDbl(Dist.distance(TargetLatitude, TargetLongitude, Reader("PZ_Lat"), Reader("PZ_Long"), "K"))
            ' The strict comparison keeps the first row read when two rows are equally close.
            If Distance < NearestDistance Then
                NearestDistance = Distance
                Result = CStr(Reader("PZ_Postcode"))
            End If
        End While
        Reader.Close()
        Conn.Close()
        Reader = Nothing
        Conn = Nothing
        Dist = Nothing
        Return Result
    End Function

    ''' <summary>
    ''' Returns the next line of an advanced-search result. The character just before the first
    ''' "&gt;" in the remaining buffer decides the line type: "h" for a header with no id, or "l"
    ''' for a selectable line with an id. Repeated calls move through the buffer.
    ''' </summary>
    Public Function GetFullAddressLineForSelectionAdv(ByRef id As String, ByRef LineType As String) As String
        Dim Result As String
        Dim LineText As String = ""
        Result = ""
        LineType = ""
        ' For a buffer beginning "<h>Ely</h>", TagEnd is 3 and the type is "h". An empty buffer
        ' gives TagEnd 0 and an empty line and type, which ends the caller's loop.
        Dim TagEnd As Long = InStr(AddressLinesXML, ">")
        If TagEnd > 0 Then
            LineType = Mid(AddressLinesXML, TagEnd - 1, 1)
            If LineType = "h" Then
                LineText = GetBetweenTags("<h>", AddressLinesXML, "</h>", True, "")
                id = ""
            ElseIf LineType = "l" Then
                LineText = GetBetweenTags("<l>", AddressLinesXML, "</l>", True, "")
                id = GetBetweenTags("<id>", AddressLinesXML, "</id>", True, "")
                LineText = Trim(LineText)
                ' Non-empty selectable lines get one leading space, which indents them under their
                ' header; the <id> is read after the line's text.
                If LineText <> "" Then LineText = " " & LineText
            End If
            Result = LineText
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Web-only multi-field search. Each non-empty criterion is URL-escaped into the query. The
    ''' &lt;records&gt; content becomes the buffer read by GetFullAddressLineForSelectionAdv, and it
    ''' returns True only for a confirmed response.
    ''' </summary>
    Public Function GetFullAddressToListAdv(ByVal company As String, ByVal house As String, ByVal street As String, ByVal town As String, ByVal county As String, ByVal postcodearea As String) As Boolean
        On Error GoTo ErrorHandler
        If ServerURL = "" Then
            ServerURL = DefaultServerURL
        End If
        GetFullAddressToListAdv = False
        General_credits_display_text = ""
        General_errormessage = ""
        General_confirm = False
        Dim URL As String = ServerURL & "/xmlservice/SearchForAddressAdv.aspx"
        URL = URL & "?datakey=" & DataKey_ & "&COM2=1"
        ' Escaping keeps spaces, "&" and similar characters in names from breaking the query
        ' string.
        If company <> "" Then
            URL = URL & "&company=" & Uri.EscapeDataString(company)
        End If
        If house <> "" Then
            URL = URL & "&house=" & Uri.EscapeDataString(house)
        End If
        If street <> "" Then
            URL = URL & "&street=" & Uri.EscapeDataString(street)
        End If
        If town <> "" Then
            URL = URL & "&town=" & Uri.EscapeDataString(town)
        End If
        If county <> "" Then
            URL = URL & "&county=" & Uri.EscapeDataString(county)
        End If
        If postcodearea <> "" Then
            URL = URL & "&postcodearea=" & Uri.EscapeDataString(postcodearea)
        End If
        ' The username parameter is added for "I" data keys, as in the other web searches.
        If UCase(Left(DataKey_, 1)) = "I" Then
            URL = URL & "&username=" & My.Computer.Name
        End If
        Dim XML As String = GetDataFromHTTPRequest(URL)
        ReadXMLToRecords(XML, False)
        ' A missing count tag gives 0 rather than a conversion error.
        Dim RecCount As String = GetBetweenTags("<recordcount>", XML, "</recordcount>", False, "")
        If RecCount <> "" Then
            RecordCount = CLng(RecCount)
        Else
            RecordCount = 0
        End If
        ' Only the inside of <records> is kept, so the first ">" the Adv line reader finds belongs
        ' to a line tag.
        AddressLinesXML = GetBetweenTags("<records>", XML, "</records>", False, "")
        ' The selection index is reset even when the search fails, so a later list read always
        ' starts fresh.
        ListOfLineIDsIndex = 0
        If General_confirm Then
            GetFullAddressToListAdv = True
            Exit Function
        End If
ExitHere:
        Exit Function
ErrorHandler:
        GetFullAddressToListAdv = False
        Resume ExitHere
    End Function

End Class
