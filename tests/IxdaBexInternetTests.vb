Public Class IxdaBexInternetTests

    <Fact>
    Sub ThoroughfareLookup()
        Dim Lookup = InternetLookup("W123")
        Assert.True(Lookup.GetThoroughfareAddressRecord("PE13 2RN"))
        Assert.Equal("Victoria Road", Lookup.Address_Line1)
        Assert.Equal("The East Side", Lookup.Address_Line2)
        Assert.Equal("Wisbech", Lookup.Address_Town)
        Assert.Equal("51252", Lookup.Address_Mailsort)
    End Sub

    <Fact>
    Sub FullAddressListThenRecord()
        Dim Lookup = InternetLookup("W123")
        Assert.True(Lookup.GetFullAddressToList("PE13 2RN"))
        ' Three premises come back for the postcode; each selection call then returns the next
        ' line, and after the third it returns an empty string.
        Assert.Equal(3, Lookup.RecordCount)
        Assert.Equal("1 Victoria Road The East Side Wisbech", Lookup.GetFullAddressLineForSelection())
        Assert.Equal("3 Victoria Road The East Side Wisbech", Lookup.GetFullAddressLineForSelection())
        Assert.Equal("Acme Ltd 5 Victoria Road The East Side Wisbech", Lookup.GetFullAddressLineForSelection())
        Assert.Equal("", Lookup.GetFullAddressLineForSelection())
        ' The index is zero-based: 2 picks the third listed line, the Acme Ltd premise, as the
        ' organisation and line asserts confirm.
        Assert.True(Lookup.GetFullAddressRecord(2))
        Assert.Equal("Acme Ltd", Lookup.Address_Organisation)
        Assert.Equal("5 Victoria Road", Lookup.Address_Line1)
        Assert.Equal("PE13 2RN", Lookup.Address_Postcode)
    End Sub

    <Fact>
    Sub PostZonWithDistanceToHomePostcode()
        Dim Lookup = InternetLookup("W123")
        ' The home postcode is set before the PostZon lookup so that the distance is filled in;
        ' here CB2 1TN to PE13 2RN gives "51".
        Lookup.SetHomePostCode("CB2 1TN")
        Assert.True(Lookup.GetPostZonAddressRecord("PE13 2RN"))
        Assert.Equal("Fenland", Lookup.PostZon_District)
        Assert.Equal("52.6617", Lookup.PostZon_Latitude_wgs84)
        Assert.Equal("51", Lookup.PostZon_DistanceToHomePostcode)
    End Sub

    <Fact>
    Sub AdvancedSearchListsHeadersAndLines()
        Dim Lookup = InternetLookup("W123")
        Assert.True(Lookup.GetFullAddressToListAdv("", "", "Victoria", "Wisbech", "", "PE"))
        Dim ID As String = "", LineType As String = ""
        ' ID and LineType are ByRef and are rewritten on each call: "h" came with the thoroughfare
        ' line, and "l" with the premise line " 1".
        Assert.Equal("Victoria Road, Wisbech PE13 2RN", Lookup.GetFullAddressLineForSelectionAdv(ID, LineType))
        Assert.Equal("h", LineType)
        Assert.Equal(" 1", Lookup.GetFullAddressLineForSelectionAdv(ID, LineType))
        Assert.Equal("l", LineType)
        ' ID still holds what the last Adv call left, which is the " 1" premise, so the record
        ' fetched is 1 Victoria Road.
        Assert.True(Lookup.GetFullAddressRecordByAddressID(ID))
        Assert.Equal("1 Victoria Road", Lookup.Address_Line1)
    End Sub

    ' The advanced dialogue as SearchForFullAddressWithDialogueAdv builds it, driven through its
    ' controls' own events.
    <Fact>
    Sub AdvancedDialogueListsEveryAddressAndChecksItsFields()
        ' The form is looked up by name in the IxdaBex assembly and driven late-bound through
        ' Object, so its members are not checked at compile time.
        Dim Dialog As Object = Activator.CreateInstance(GetType(IxdaBex.IxdaBex).Assembly.GetType("IxdaBex.frmAddress"), True)
        Dialog.AddressObj = InternetLookup("W123")
        Dialog.path = NewDataFolder()
        Dialog.Show()
        Dialog.AdvSearchShow()
        Const Hidden = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim Control = Function(Name As String) CType(Dialog.GetType().GetProperty(Name, Hidden).GetValue(Dialog), Windows.Forms.Control)
        ' Events are raised by invoking Control's protected On<Event> method on the named control,
        ' so the form's own handlers run as they would for a user.
        Dim Raise = Sub(Name As String, EventName As String, Args As EventArgs) GetType(Windows.Forms.Control).GetMethod("On" & EventName, Hidden).Invoke(Control(Name), {Args})
        Control("Lines2").Text = "Victoria"
        Control("InpTownComb").Text = "Wisbech"
        Raise("ADVSearchFindButton", "Click", EventArgs.Empty)
        ' The list holds the header line and then the three premises, each with a leading space,
        ' the same texts the Adv selection calls return.
        Assert.Equal({"Victoria Road, Wisbech PE13 2RN", " 1", " 3", " Acme Ltd 5"}, CType(Control("AddressList"), Windows.Forms.ListBox).Items.Cast(Of String)())

        ' A key in the house box updates the criteria; a town not in the lookup list is refused.
        Control("Lines1").Text = "5"
        Raise("Lines1", "KeyUp", New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.D5))
        Assert.Contains("Building Name/No='5'", Control("CriteriaLabel").Text)
        Control("InpTownComb").Text = "Nowhere"
        Dim Validating As New ComponentModel.CancelEventArgs
        ' The refusal shows only as Cancel set on the CancelEventArgs object passed in, which the
        ' test keeps so it can read it back.
        Raise("InpTownComb", "Validating", Validating)
        Assert.True(Validating.Cancel)
        Dialog.Close()
    End Sub

    <Fact>
    Sub MapUrlAndLicenceDetails()
        Dim Lookup = InternetLookup("I123")
        ' The district's latitude and longitude appear twice: once as the marker (mlat/mlon) and
        ' once as the map centre at zoom 14.
        Assert.Equal("https://www.openstreetmap.org/?mlat=52.6617&mlon=0.1648#map=14/52.6617/0.1648", Lookup.GetUrlforPrefuredMapDistrict("PE13 2RN"))
        ' ErrorMessage starts as "x", so the empty value afterwards proves the ByRef call
        ' overwrote it.
        Dim ErrorMessage = "x", Valid = "", Status = "", OnDemo = "", DemoArea = "", DemoExpire = "", Reseller = "x"
        Assert.True(Lookup.GetInternetLicenseDetails("F", ErrorMessage, Valid, Status, OnDemo, DemoArea, DemoExpire, Reseller))
        Assert.Equal("", ErrorMessage)
        Assert.Equal("Yes", Valid)
        Assert.StartsWith("Internal use", Status)
        Assert.Equal("No", OnDemo)
    End Sub

    <Fact>
    Sub EmptyDataKeyIsRefused()
        Dim Lookup = InternetLookup("")
        Assert.False(Lookup.GetFullAddressToList("PE13 2RN"))
        Assert.StartsWith("No data key was given", Lookup.General_errormessage)
    End Sub

End Class
