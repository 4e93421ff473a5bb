''' <summary>
''' Checks the local side of IxdaBex.IxdaBex, plus FormatPostCode and the postcode test that splits
''' list-search input. The lookups read a data folder set through LMSetDataPath; with
''' NewDataFolder's empty files, the demo postcode ZZ99 still answers with "Demo Data" entries.
''' </summary>
Public Class IxdaBexLocalTests

    <Fact>
    Sub DemoPostcodeGivesThoroughfareListAndRecord()
        Dim Lookup = LocalLookup(NewDataFolder())
        Assert.True(Lookup.GetThoroughfareAddressRecord("ZZ99"))
        Assert.Equal("Victoria Rd", Lookup.Address_Line1)
        Assert.Equal("Wisbech", Lookup.Address_Town)

        Assert.True(Lookup.GetFullAddressToList("ZZ99"))
        Assert.Equal("1 Victoria Road The East Side Demo Data Wisbech", Lookup.GetFullAddressLineForSelection())
        Assert.Equal("3 Victoria Road The East Side Demo Data Wisbech", Lookup.GetFullAddressLineForSelection())
        ' Index 1 is the second listed line, 3 Victoria Road; the record itself spells it "Rd",
        ' unlike the list line.
        Assert.True(Lookup.GetFullAddressRecord(1))
        Assert.Equal("3 Victoria Rd", Lookup.Address_Line1)
        Assert.Equal("Demo Data Company", Lookup.Address_Organisation)
    End Sub

    <Fact>
    Sub FormatPostCodeBranches()
        Dim Lookup As New IxdaBex.IxdaBex(IO.Path.GetTempPath())
        Assert.Equal("", Lookup.FormatPostCode(""))
        ' Seven-character form: a four-character district loses its space, a three-character one gains it.
        Assert.Equal("PE132RN", Lookup.FormatPostCode("PE13 2RN"))
        Assert.Equal("PE132RN", Lookup.FormatPostCode("PE13  2RN"))
        Assert.Equal("PE1 2RN", Lookup.FormatPostCode("PE12RN"))
        ' The sample cases show "(" read as 9 ("PE(32RN" gives PE932RN) and "!" read as 1
        ' ("PE!2RN" gives PE1 2RN, spaced as a three-character district).
        Assert.Equal("PE932RN", Lookup.FormatPostCode("PE(32RN"))
        Assert.Equal("PE1 2RN", Lookup.FormatPostCode("PE!2RN"))
        ' A four-character input with no inward part comes back unchanged.
        Assert.Equal("ZZ99", Lookup.FormatPostCode("ZZ99"))
    End Sub

    ' A list search's "postcode,house" input: which part is the postcode.
    <Fact>
    Sub PostcodeIsToldFromHouse()
        ' DoesItAppearToBeAPostcode is reached by reflection on the Globals type and called as a
        ' shared method, with Nothing as its target.
        Dim AppearsToBe = Function(Text As String) CBool(GetType(IxdaBex.IxdaBex).Assembly.GetType("IxdaBex.Globals").GetMethod("DoesItAppearToBeAPostcode").Invoke(Nothing, {Text}))
        Assert.True(AppearsToBe("PE13 2RN"))
        Assert.True(AppearsToBe("M1 1AE"))
        Assert.False(AppearsToBe("12"))
        Assert.False(AppearsToBe("Acme"))
    End Sub

End Class

Public Class VBCOMTests

    <Fact>
    Sub ComClassLooksUpTheDemoPostcode()
        Dim Folder As String = NewDataFolder()
        ' The COM class is used through its TelteLix interface; only LMSetDataPath is set before
        ' the lookup.
        Dim Lookup As PelvaTixPostCodeCOMClass.TelteLix = New PelvaTixPostCodeCOMClass.TelteLixClass
        Lookup.LMSetDataPath(Folder)
        Assert.True(Lookup.GetThoroughfareAddressRecord("ZZ99"))
        Assert.Equal("Cambridgeshire", Lookup.Address_County)
    End Sub

End Class
