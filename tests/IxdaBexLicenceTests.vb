''' <summary>
''' Checks the licence handling of IxdaBex.IxdaBex on a folder from SampleDataFolder, whose SQLite
''' data files carry their own update dates and hold no internal-use licence.
''' </summary>
Public Class IxdaBexLicenceTests

    <Fact>
    Sub LastUpdateDatesComeFromEachDataFile()
        Dim Lookup = LocalLookup(SampleDataFolder())
        Assert.Equal("20261101", Lookup.LMGetLastUpdateDate("F"))
        Assert.Equal("20261015", Lookup.LMGetLastUpdateDate("T"))
        Assert.Equal("20260920", Lookup.LMGetLastUpdateDate("Z"))
        Assert.Contains("Last updated:01 Nov 2026", Lookup.LMGetLicienseInfo())

        ' SundryVars is a shared field read by reflection; SetData_UpdateDate takes its dates in
        ' F, T, Z order, and GetDataAge returns them in that same order.
        Dim SundryVars As Object = GetType(IxdaBex.IxdaBex).Assembly.GetType("IxdaBex.Globals").GetField("SundryVars").GetValue(Nothing)
        SundryVars.SetData_UpdateDate("20270101", "20270202", "20270303")
        Assert.Equal({"20270101", "20270202", "20270303"}, {SundryVars.GetDataAge("F"), SundryVars.GetDataAge("T"), SundryVars.GetDataAge("Z")})
    End Sub

    <Fact>
    Sub RealPostcodeStopsAtTheLicenceGate()
        Dim Lookup = LocalLookup(SampleDataFolder())
        ' With key "I" and no internal-use licence, both searches fail with the same message even
        ' though the postcode is in the sample data.
        Lookup.SetDataKey("I")
        Assert.False(Lookup.GetThoroughfareAddressRecord("PE13 2RN"))
        Assert.Equal("No License for Internal Use for this type of data", Lookup.General_errormessage)
        Assert.False(Lookup.GetFullAddressToList("PE13 2RN"))
        Assert.Equal("No License for Internal Use for this type of data", Lookup.General_errormessage)
    End Sub

    <Fact>
    Sub WrongUnlockCodeIsRefusedAndSiteCodeHasThreeDigits()
        Dim Lookup = LocalLookup(SampleDataFolder())
        Assert.Matches("^\d{3}$", Lookup.LMGetSiteCode())
        Dim Reply As String = ""
        ' The call may open message boxes; CloseBoxesDuring closes them so the call can return its
        ' reply.
        CloseBoxesDuring(Sub() Reply = Lookup.LMTryUnlockCode("ABCD-EFGH-IJKL-MNOP"))
        Assert.Equal("Numbers entered are incorrect!   Please try again.", Reply)
        ' A refused code leaves the licence text without Internal Use.
        Assert.DoesNotContain("Internal Use", Lookup.LMGetLicienseInfo())
    End Sub

End Class
