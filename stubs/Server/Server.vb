' Stand-in server for the product's outside services, which cannot be had here: the address data
' service, the licence admin server and the customer portal. It listens on the port given on its
' command line and answers any host name, so programs reach it through http_proxy unchanged.
Imports System.Net

Public Module Server

    Public Sub Main(ByVal Args() As String)
        Dim Port As Integer = If(Args.Length > 0, CInt(Args(0)), 8080)
        Start(Port)
        Console.WriteLine("Stand-in server listening on port " & Port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ' Starts listening on Port and answers requests on a background thread.
    Public Function Start(ByVal Port As Integer) As HttpListener
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://*:" & Port & "/")
        Listener.Start()
        Dim Worker As New Threading.Thread(Sub() Serve(Listener)) With {.IsBackground = True}
        Worker.Start()
        Return Listener
    End Function

    Private Sub Serve(ByVal Listener As HttpListener)
        Do While Listener.IsListening
            Dim Context As HttpListenerContext
            Try
                Context = Listener.GetContext()
            Catch
                Exit Do
            End Try
            Dim Reply As String
            Try
                Reply = Answer(Context.Request)
            Catch ex As Exception
                Context.Response.StatusCode = 500
                Reply = ex.Message
            End Try
            If Reply Is Nothing Then
                Context.Response.StatusCode = 404
                Reply = "Not found"
            End If
            Dim Bytes() As Byte = Text.Encoding.UTF8.GetBytes(Reply)
            Context.Response.ContentType = If(Reply.StartsWith("<?xml"), "text/xml; charset=utf-8", "text/plain; charset=utf-8")
            Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
            Context.Response.Close()
        Loop
    End Sub

    Private Function Answer(ByVal Request As HttpListenerRequest) As String
        Dim Query As Specialized.NameValueCollection = Request.QueryString
        Select Case Request.Url.AbsolutePath.ToLowerInvariant()
            Case "/xmlservice/searchforaddress.aspx" : Return AddressService.SearchForAddress(Query)
            Case "/xmlservice/getaddressrecord.aspx" : Return AddressService.GetAddressRecord(Query)
            Case "/xmlservice/searchforthoroughfareaddress.aspx" : Return AddressService.SearchForThoroughfareAddress(Query)
            Case "/xmlservice/searchforpostzondata.aspx" : Return AddressService.SearchForPostZonData(Query)
            Case "/xmlservice/searchforaddressadv.aspx" : Return AddressService.SearchForAddressAdv(Query)
            Case "/xmlservice/geturlforprefuredmap.aspx" : Return AddressService.GetUrlforPrefuredMap(Query)
            Case "/xmlservice/xmlaccountinfo.aspx" : Return AddressService.XMLAccountInfo(Query)
            Case "/xmlservice/getlookups.aspx" : Return AddressService.GetLookups()
            Case "/webservicecustomerportal.asmx"
                Return Portal.Answer(New IO.StreamReader(Request.InputStream).ReadToEnd())
            Case "/getdefinitions.aspx" : Return IO.File.ReadAllText(DataFile("Definitions.xml"))
            ' The licence server: no unlock code is ever given.
            Case "/xmlservice/getlocalunlockcode.aspx"
                Return "<?xml version=""1.0"" ?><data><errormessage>No unlock code is available for licence " & Query("COID") & "</errormessage></data>"
        End Select
        Return Nothing
    End Function

    ' A file kept beside the server.
    Public Function DataFile(ByVal Name As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Name)
    End Function

    Public Function Tag(ByVal Name As String, ByVal Value As String) As String
        Return "<" & Name & ">" & Replace(Value, "&", "&amp;") & "</" & Name & ">" & vbCrLf
    End Function

End Module
