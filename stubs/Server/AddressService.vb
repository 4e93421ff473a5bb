' Stand-in for the address data service's /xmlservice pages: each reply is built from the address
' lines in addresses.txt, in the tags IxdaBex reads.
Imports System.Collections.Specialized

Public Module AddressService

    Public Class Address
        Public ID, Postcode, Organisation, Premise, Street, Locality, Town, County, Country, Mailsort, District, Ward As String
        Public Latitude, Longitude As Double

        Public ReadOnly Property Area As String
            Get
                Return New String(Postcode.TakeWhile(Function(C) Char.IsLetter(C)).ToArray())
            End Get
        End Property

        ' The address line shown in a pick list: organisation, premise, street, locality, town.
        Public ReadOnly Property Line As String
            Get
                Return String.Join(" ", {Organisation, Premise, Street, Locality, Town}.Where(Function(F) F <> ""))
            End Get
        End Property
    End Class

    Public Function Addresses() As List(Of Address)
        Dim Result As New List(Of Address)
        Dim Number As Integer = 0
        For Each Line As String In IO.File.ReadAllLines(DataFile("addresses.txt"))
            If Line.StartsWith("#") OrElse Line.Trim() = "" Then Continue For
            Dim F() As String = Line.Split("|"c)
            Number += 1
            Result.Add(New Address With {.ID = "A" & Number, .Postcode = F(0), .Organisation = F(1), .Premise = F(2), .Street = F(3),
                .Locality = F(4), .Town = F(5), .County = F(6), .Country = F(7), .Mailsort = F(8),
                .Latitude = Double.Parse(F(9), Globalization.CultureInfo.InvariantCulture),
                .Longitude = Double.Parse(F(10), Globalization.CultureInfo.InvariantCulture), .District = F(11), .Ward = F(12)})
        Next
        Return Result
    End Function

    Private Function Squeeze(ByVal Postcode As String) As String
        Return UCase(Replace(Postcode, " ", ""))
    End Function

    Private Function AtPostcode(ByVal Postcode As String) As List(Of Address)
        Return Addresses().Where(Function(A) Squeeze(A.Postcode) = Squeeze(Postcode)).ToList()
    End Function

    ' Every reply starts with the account part; a missing data key is refused.
    Private Function Refusal(ByVal Query As NameValueCollection) As String
        If Query("datakey") = "" Then Return Reply(False, "No data key was given: please enter the Data Key sent with your account.")
        Return Nothing
    End Function

    Private Function Reply(ByVal Confirm As Boolean, ByVal ErrorMessage As String, Optional ByVal Body As String = "") As String
        Return "<?xml version=""1.0"" ?>" & vbCrLf & "<data>" & vbCrLf &
            Tag("confirm", If(Confirm, "Yes", "No")) & Tag("errormessage", ErrorMessage) &
            Tag("credits_display_text", "Stand-in address service") & Tag("credits_display_showbutton", "1") &
            Tag("accountadminpage", "https://www.addressdata.example/WebAccountLogin.aspx") &
            Tag("lookuplistversion", LookupListVersion()) & Body & "</data>"
    End Function

    Private Function AddressTags(ByVal A As Address) As String
        Return Tag("id", A.ID) & Tag("organisation", A.Organisation) & Tag("line1", Trim(A.Premise & " " & A.Street)) &
            Tag("line2", A.Locality) & Tag("line3", "") & Tag("town", A.Town) & Tag("county", A.County) &
            Tag("postcode", A.Postcode) & Tag("country", A.Country) & Tag("pz_mailsort", A.Mailsort)
    End Function

    Public Function SearchForAddress(ByVal Query As NameValueCollection) As String
        Dim Refused As String = Refusal(Query)
        If Refused IsNot Nothing Then Return Refused
        ' A postcode, or else words that must all stand in the address.
        Dim Found As List(Of Address) = AtPostcode(Query("postcode"))
        If Found.Count = 0 Then
            Dim Words() As String = UCase(Query("postcode")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Found = Addresses().Where(Function(A) Words.Length > 0 AndAlso Words.All(Function(W) UCase(A.Line & " " & A.Postcode).Contains(W))).ToList()
        End If
        If Found.Count = 0 Then Return Reply(False, "No addresses found for '" & Query("postcode") & "'")
        Dim Records As String = ""
        For Each A As Address In Found
            Records &= "<record>" & Tag("id", A.ID) & Tag("line", A.Line) & "</record>" & vbCrLf
        Next
        Return Reply(True, "", "<addressdata>" & Tag("recordcount", CStr(Found.Count)) & "<records>" & Records & "</records></addressdata>" & vbCrLf)
    End Function

    Public Function GetAddressRecord(ByVal Query As NameValueCollection) As String
        Dim Refused As String = Refusal(Query)
        If Refused IsNot Nothing Then Return Refused
        Dim A As Address = Addresses().FirstOrDefault(Function(X) X.ID = Query("id"))
        If A Is Nothing Then Return Reply(False, "No address with id '" & Query("id") & "'")
        Return Reply(True, "", AddressTags(A))
    End Function

    Public Function SearchForThoroughfareAddress(ByVal Query As NameValueCollection) As String
        Dim Refused As String = Refusal(Query)
        If Refused IsNot Nothing Then Return Refused
        Dim A As Address = AtPostcode(Query("postcode")).FirstOrDefault()
        If A Is Nothing Then Return Reply(False, "Postcode '" & Query("postcode") & "' not found")
        Return Reply(True, "", Tag("organisation", "") & Tag("line1", A.Street) & Tag("line2", A.Locality) & Tag("line3", "") &
            Tag("town", A.Town) & Tag("county", A.County) & Tag("postcode", A.Postcode) & Tag("country", A.Country) & Tag("pz_mailsort", A.Mailsort))
    End Function

    Public Function SearchForPostZonData(ByVal Query As NameValueCollection) As String
        Dim Refused As String = Refusal(Query)
        If Refused IsNot Nothing Then Return Refused
        Dim A As Address = AtPostcode(Query("postcode")).FirstOrDefault()
        If A Is Nothing Then Return Reply(False, "Postcode '" & Query("postcode") & "' not found")
        Dim Body As String = Tag("pz_postcode", A.Postcode) & Tag("pz_county", A.County) & Tag("pz_district", A.District) &
            Tag("pz_ward", A.Ward) & Tag("pz_country", A.Country) & Tag("pz_mailsort", A.Mailsort) &
            Tag("pz_latitude_wgs84", A.Latitude.ToString(Globalization.CultureInfo.InvariantCulture)) &
            Tag("pz_longitude_wgs84", A.Longitude.ToString(Globalization.CultureInfo.InvariantCulture))
        Dim Home As Address = AtPostcode(Query("homepostcode")).FirstOrDefault()
        If Home IsNot Nothing Then Body &= Tag("pz_geodistancetohomepostcode", CStr(Math.Round(Kilometres(A, Home))))
        Return Reply(True, "", Body)
    End Function

    ' Great-circle distance between two addresses.
    Public Function Kilometres(ByVal A As Address, ByVal B As Address) As Double
        Dim Rad As Double = Math.PI / 180
        Dim H As Double = Math.Sin((B.Latitude - A.Latitude) * Rad / 2) ^ 2 +
            Math.Cos(A.Latitude * Rad) * Math.Cos(B.Latitude * Rad) * Math.Sin((B.Longitude - A.Longitude) * Rad / 2) ^ 2
        Return 2 * 6371 * Math.Asin(Math.Sqrt(H))
    End Function

    ' company, house, street, town, county and postcodearea each narrow the search; the reply lists
    ' a header for each street and postcode, then its addresses.
    Public Function SearchForAddressAdv(ByVal Query As NameValueCollection) As String
        Dim Refused As String = Refusal(Query)
        If Refused IsNot Nothing Then Return Refused
        Dim Has = Function(Field As String, Value As String) Value = "" OrElse UCase(Field).Contains(UCase(Value).TrimEnd("*"c))
        Dim Found As List(Of Address) = Addresses().Where(Function(A) Has(A.Organisation, Query("company")) AndAlso
            Has(A.Premise, Query("house")) AndAlso Has(A.Street, Query("street")) AndAlso Has(A.Town, Query("town")) AndAlso
            Has(A.County, Query("county")) AndAlso (Query("postcodearea") = "" OrElse A.Area = UCase(Query("postcodearea")))).ToList()
        Dim Records As String = ""
        For Each Group In Found.GroupBy(Function(A) A.Street & ", " & A.Town & " " & A.Postcode)
            Records &= "<h>" & Group.Key & "</h>"
            For Each A As Address In Group
                Records &= "<l>" & Trim(A.Organisation & " " & A.Premise) & "</l><id>" & A.ID & "</id>"
            Next
        Next
        Return Reply(True, "", Tag("recordcount", CStr(Found.Count)) & "<records>" & Records & "</records>" & vbCrLf)
    End Function

    ' A map of the postcode's position: Area, District and Street zoom in step by step.
    Public Function GetUrlforPrefuredMap(ByVal Query As NameValueCollection) As String
        Dim A As Address = AtPostcode(Query("postcode")).FirstOrDefault()
        If A Is Nothing Then Return Reply(False, "Postcode '" & Query("postcode") & "' not found")
        Dim Zoom As Integer
        Select Case LCase(Query("zoomlevel"))
            Case "area" : Zoom = 10
            Case "street" : Zoom = 17
            Case Else : Zoom = 14
        End Select
        Dim Lat As String = A.Latitude.ToString(Globalization.CultureInfo.InvariantCulture)
        Dim Lon As String = A.Longitude.ToString(Globalization.CultureInfo.InvariantCulture)
        Return Reply(True, "", Tag("url", "https://www.openstreetmap.org/?mlat=" & Lat & "&mlon=" & Lon & "#map=" & Zoom & "/" & Lat & "/" & Lon))
    End Function

    ''' <summary>
    ''' The licence details are fixed here: any non-empty data key is reported as valid and not on
    ''' demo, with the use chosen by whether the key starts with I. The service itself reports the
    ''' licence recorded for that key.
    ''' </summary>
    Public Function XMLAccountInfo(ByVal Query As NameValueCollection) As String
        Dim Refused As String = Refusal(Query)
        If Refused IsNot Nothing Then Return Refused
        Dim Use As String = If(UCase(Left(Query("datakey"), 1)) = "I", "Internal use", "Web use")
        Return Reply(True, "", Tag("validlicense", "Yes") & Tag("licensestatustext", Use & " data key " & Query("datakey") & ", search type " & Query("searchtype")) &
            Tag("ondemo", "No") & Tag("demoarea", "") & Tag("demoexpire", "") & Tag("resellerid", ""))
    End Function

    ' The advanced search's lists: postcode areas, towns and counties of the address data, each
    ' item followed by a comma.
    Public Function GetLookups() As String
        Dim All As List(Of Address) = Addresses()
        Dim List = Function(Pick As Func(Of Address, String)) String.Concat(All.Select(Pick).Distinct().OrderBy(Function(X) X).Select(Function(X) X & ","))
        Return "<?xml version=""1.0"" ?><data>" & Tag("LookupListVersion", LookupListVersion()) &
            "<A>" & List(Function(A) A.Area) & "</A><T>" & List(Function(A) A.Town) & "</T><O>" & List(Function(A) A.County) & "</O></data>"
    End Function

    ' The lists change with the data file.
    Private Function LookupListVersion() As String
        Return IO.File.GetLastWriteTimeUtc(DataFile("addresses.txt")).ToString("yyyyMMddHHmmss")
    End Function

End Module
