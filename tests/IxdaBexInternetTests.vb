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
        Assert.Equal(3, Lookup.RecordCount)
        Assert.Equal("1 Victoria Road The East Side Wisbech", Lookup.GetFullAddressLineForSelection())
        Assert.Equal("3 Victoria Road The East Side Wisbech", Lookup.GetFullAddressLineForSelection())
        Assert.Equal("Acme Ltd 5 Victoria Road The East Side Wisbech", Lookup.GetFullAddressLineForSelection())
        Assert.Equal("", Lookup.GetFullAddressLineForSelection())
        Assert.True(Lookup.GetFullAddressRecord(2))
        Assert.Equal("Acme Ltd", Lookup.Address_Organisation)
        Assert.Equal("5 Victoria Road", Lookup.Address_Line1)
        Assert.Equal("PE13 2RN", Lookup.Address_Postcode)
    End Sub

    <Fact>
    Sub PostZonWithDistanceToHomePostcode()
        Dim Lookup = InternetLookup("W123")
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
        Assert.Equal("3 addresses found", Lookup.GetFullAddressLineForSelectionAdv(ID, LineType))
        Assert.Equal("Victoria Road, Wisbech PE13 2RN", Lookup.GetFullAddressLineForSelectionAdv(ID, LineType))
        Assert.Equal("h", LineType)
        Assert.Equal(" 1", Lookup.GetFullAddressLineForSelectionAdv(ID, LineType))
        Assert.Equal("l", LineType)
        Assert.True(Lookup.GetFullAddressRecordByAddressID(ID))
        Assert.Equal("1 Victoria Road", Lookup.Address_Line1)
    End Sub

    <Fact>
    Sub MapUrlAndLicenceDetails()
        Dim Lookup = InternetLookup("I123")
        Assert.Equal("https://www.openstreetmap.org/?mlat=52.6617&mlon=0.1648#map=14/52.6617/0.1648", Lookup.GetUrlforPrefuredMapDistrict("PE13 2RN"))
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
