' Wraps a remote SOAP postcode and address lookup service so callers can use it through ordinary
' VB methods, and defines the classes that the XmlSerializer maps the request and response bodies
' onto. WebService exposes five remote operations, each in three forms: a blocking call, a
' Begin/End pair built on IAsyncResult, and an event-based *Async call whose result arrives
' through a *Completed event. On the event path, *Async hands a cached SendOrPostCallback to
' InvokeAsync, the base class calls the matching On*OperationCompleted, and that raises the event
' with a typed EventArgs whose Result rethrows any failure. The instance keeps shared state in Url
' and UseDefaultCredentials, plus a flag recording whether credentials were chosen explicitly. A
' Begin call must be followed by the matching End call on the same instance.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PostcodeWebService
    
    ''' <summary>
    ''' SOAP client for the lookup service; the WebServiceBinding name and namespace must match the
    ''' service description, and DebuggerStepThrough makes the debugger step over these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServiceSoap", [Namespace]:="http://www.teltelix-lookup.com/")>  _
    Public Class WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first SearchForAddressAsync call and reused by every later one;
        ''' InvokeAsync calls it back through the caller's synchronization context, so a UI thread
        ''' caller gets the event on the UI thread.
        ''' </summary>
        Private SearchForAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazily created completion callback, for GetAddressRecordAsync.
        ''' </summary>
        Private GetAddressRecordOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazily created completion callback, for GetUrlforPrefuredMapAsync.
        ''' </summary>
        Private GetUrlforPrefuredMapOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazily created completion callback, for SearchForThoroughfareAddressAsync.
        ''' </summary>
        Private SearchForThoroughfareAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazily created completion callback, for SearchForPostZonDataAsync.
        ''' </summary>
        Private SearchForPostZonDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller, or the constructor for a non-local endpoint, has fixed the
        ''' credential choice; while False, the Url setter may switch default credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Fixes the endpoint and then decides whether Windows default credentials are sent, based
        ''' only on whether that endpoint is a localhost URL on a high port.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url setter below rather than straight to the base, so the
            ' local-to-remote credential rule is applied to this first assignment too.
            Me.Url = "http://www.simplylookupadmin.co.uk/WebService.asmx"
            ' A localhost URL on port 8080 takes this branch: credentials are switched on through
            ' the shadowing property, and the flag is then put back to False so a later move to a
            ' remote URL can undo them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other host or a port below 1024 the choice is treated as final, so
                ' changing Url afterwards never touches UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that leaving a local endpoint withdraws default credentials that
        ''' were switched on automatically, rather than sending them to a remote server.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three must hold: the current endpoint is local, nobody has set credentials
                ' explicitly, and the new endpoint is not local. For example, moving from
                ' localhost:8080 to a remote host with the flag False clears the credentials, but
                ' moving between two localhost ports does not.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written through MyBase so the shadowing setter does not run and mark this
                    ' automatic change as an explicit choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Every later Invoke, BeginInvoke and InvokeAsync sends to this address.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that the caller made the choice, which from
        ''' then on stops the Url setter from overriding it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set after the base value, so even setting the same value it already had counts
                ' as an explicit choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only for calls started through SearchForAddressAsync; the blocking and Begin/End
        ''' forms never raise these events.
        ''' </summary>
        Public Event SearchForAddressCompleted As SearchForAddressCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a GetAddressRecordAsync call finishes, whether it succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Public Event GetAddressRecordCompleted As GetAddressRecordCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a GetUrlforPrefuredMapAsync call finishes, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Public Event GetUrlforPrefuredMapCompleted As GetUrlforPrefuredMapCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a SearchForThoroughfareAddressAsync call finishes, whether it succeeded,
        ''' failed or was cancelled.
        ''' </summary>
        Public Event SearchForThoroughfareAddressCompleted As SearchForThoroughfareAddressCompletedEventHandler
        
        ''' <summary>
        ''' Raised when a SearchForPostZonDataAsync call finishes, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Public Event SearchForPostZonDataCompleted As SearchForPostZonDataCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style: the four arguments become child elements of one wrapper
        ''' element named after the operation, in parameter order, and the SOAP action and
        ''' namespaces here must match the service exactly or the server rejects the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.teltelix-lookup.com/SearchForAddress", RequestNamespace:="http://www.teltelix-lookup.com/", ResponseNamespace:="http://www.teltelix-lookup.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchForAddress(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal SearchPrima As PL_SearchPrimaRecord) As PL_AddressesDataReturnedRecord
            ' Blocks until the response arrives. The string must equal this method's own name,
            ' because the base class finds this attribute and the parameter layout by looking the
            ' method up by name; a SOAP fault surfaces as a SoapException thrown here.
            Dim results() As Object = Me.Invoke("SearchForAddress", New Object() {DataKey, Username, SearchType, SearchPrima})
            ' Element 0 of the results array is the return value; the service returns a single
            ' record, so nothing else is read.
            Return CType(results(0),PL_AddressesDataReturnedRecord)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking; the callback runs on a worker thread when the
        ''' response is in, and the IAsyncResult must be passed to EndSearchForAddress to collect
        ''' the record or the error.
        ''' </summary>
        Public Function BeginSearchForAddress(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal SearchPrima As PL_SearchPrimaRecord, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SearchForAddress", New Object() {DataKey, Username, SearchType, SearchPrima}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Waits if the call has not finished yet, and throws here any exception the request
        ''' produced, so errors from the Begin half only appear at this point.
        ''' </summary>
        Public Function EndSearchForAddress(ByVal asyncResult As System.IAsyncResult) As PL_AddressesDataReturnedRecord
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),PL_AddressesDataReturnedRecord)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, which leaves a caller unable to tell overlapping calls
        ''' apart in the event or to cancel one of them in particular.
        ''' </summary>
        Public Overloads Sub SearchForAddressAsync(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal SearchPrima As PL_SearchPrimaRecord)
            Me.SearchForAddressAsync(DataKey, Username, SearchType, SearchPrima, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field is filled only once and then shared by all calls; userState comes
        ''' back unchanged in the completion event and is the key CancelAsync uses to find this
        ''' call.
        ''' </summary>
        Public Overloads Sub SearchForAddressAsync(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal SearchPrima As PL_SearchPrimaRecord, ByVal userState As Object)
            If (Me.SearchForAddressOperationCompleted Is Nothing) Then
                Me.SearchForAddressOperationCompleted = AddressOf Me.OnSearchForAddressOperationCompleted
            End If
            Me.InvokeAsync("SearchForAddress", New Object() {DataKey, Username, SearchType, SearchPrima}, Me.SearchForAddressOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes; arg is always the base class's InvokeCompletedEventArgs,
        ''' repackaged as the typed args so handlers read a typed Result instead of an Object array.
        ''' </summary>
        Private Sub OnSearchForAddressOperationCompleted(ByVal arg As Object)
            ' SearchForAddressCompletedEvent is the hidden delegate field VB creates for the
            ' event; with no handler attached, the outcome, including any error, is dropped
            ' without a trace.
            If (Not (Me.SearchForAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SearchForAddressCompleted(Me, New SearchForAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped literal binding as SearchForAddress, with AddressID taking the place of the
        ''' search record as the fourth element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.teltelix-lookup.com/GetAddressRecord", RequestNamespace:="http://www.teltelix-lookup.com/", ResponseNamespace:="http://www.teltelix-lookup.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAddressRecord(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal AddressID As String) As PL_AddressRecord
            ' Arguments go on the wire in the order DataKey, Username, SearchType, AddressID;
            ' swapping entries in this array would send values under the wrong element names.
            Dim results() As Object = Me.Invoke("GetAddressRecord", New Object() {DataKey, Username, SearchType, AddressID})
            ' The service returns one PL_AddressRecord in element 0.
            Return CType(results(0),PL_AddressRecord)
        End Function
        
        ''' <summary>
        ''' Non-blocking start of GetAddressRecord; must be finished with EndGetAddressRecord.
        ''' </summary>
        Public Function BeginGetAddressRecord(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal AddressID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetAddressRecord", New Object() {DataKey, Username, SearchType, AddressID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until done and rethrows any error from the request.
        ''' </summary>
        Public Function EndGetAddressRecord(ByVal asyncResult As System.IAsyncResult) As PL_AddressRecord
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),PL_AddressRecord)
        End Function
        
        ''' <summary>
        ''' Uses Nothing as the user state, so this call cannot be cancelled on its own through
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub GetAddressRecordAsync(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal AddressID As String)
            Me.GetAddressRecordAsync(DataKey, Username, SearchType, AddressID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily creates the shared completion callback, then queues the request; the outcome
        ''' arrives in GetAddressRecordCompleted.
        ''' </summary>
        Public Overloads Sub GetAddressRecordAsync(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal AddressID As String, ByVal userState As Object)
            If (Me.GetAddressRecordOperationCompleted Is Nothing) Then
                Me.GetAddressRecordOperationCompleted = AddressOf Me.OnGetAddressRecordOperationCompleted
            End If
            Me.InvokeAsync("GetAddressRecord", New Object() {DataKey, Username, SearchType, AddressID}, Me.GetAddressRecordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base completion args into GetAddressRecordCompletedEventArgs, and does
        ''' nothing when no handler is attached.
        ''' </summary>
        Private Sub OnGetAddressRecordOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAddressRecordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAddressRecordCompleted(Me, New GetAddressRecordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes only a postcode and a zoom level, with no DataKey or Username, and
        ''' its response element carries a plain string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.teltelix-lookup.com/GetUrlforPrefuredMap", RequestNamespace:="http://www.teltelix-lookup.com/", ResponseNamespace:="http://www.teltelix-lookup.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUrlforPrefuredMap(ByVal PostCode As String, ByVal ZoomLevel As String) As String
            ' ZoomLevel is declared as String, so it is sent as whatever text the caller supplies,
            ' with no numeric check on this side.
            Dim results() As Object = Me.Invoke("GetUrlforPrefuredMap", New Object() {PostCode, ZoomLevel})
            ' Element 0 is the string the service returned; CType on a Nothing result yields
            ' Nothing rather than failing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of GetUrlforPrefuredMap; pair it with EndGetUrlforPrefuredMap.
        ''' </summary>
        Public Function BeginGetUrlforPrefuredMap(ByVal PostCode As String, ByVal ZoomLevel As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUrlforPrefuredMap", New Object() {PostCode, ZoomLevel}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until done, then returns the string or rethrows the request's error.
        ''' </summary>
        Public Function EndGetUrlforPrefuredMap(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub GetUrlforPrefuredMapAsync(ByVal PostCode As String, ByVal ZoomLevel As String)
            Me.GetUrlforPrefuredMapAsync(PostCode, ZoomLevel, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily creates the shared completion callback, then queues the two-argument request.
        ''' </summary>
        Public Overloads Sub GetUrlforPrefuredMapAsync(ByVal PostCode As String, ByVal ZoomLevel As String, ByVal userState As Object)
            If (Me.GetUrlforPrefuredMapOperationCompleted Is Nothing) Then
                Me.GetUrlforPrefuredMapOperationCompleted = AddressOf Me.OnGetUrlforPrefuredMapOperationCompleted
            End If
            Me.InvokeAsync("GetUrlforPrefuredMap", New Object() {PostCode, ZoomLevel}, Me.GetUrlforPrefuredMapOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Repackages the outcome as GetUrlforPrefuredMapCompletedEventArgs for any attached
        ''' handlers.
        ''' </summary>
        Private Sub OnGetUrlforPrefuredMapOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUrlforPrefuredMapCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUrlforPrefuredMapCompleted(Me, New GetUrlforPrefuredMapCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Wrapped literal binding with a Postcode string as the fourth element; the response uses
        ''' the same PL_AddressRecord shape as GetAddressRecord.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.teltelix-lookup.com/SearchForThoroughfareAddress", RequestNamespace:="http://www.teltelix-lookup.com/", ResponseNamespace:="http://www.teltelix-lookup.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchForThoroughfareAddress(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal Postcode As String) As PL_AddressRecord
            ' Arguments go out in the order DataKey, Username, SearchType, Postcode.
            Dim results() As Object = Me.Invoke("SearchForThoroughfareAddress", New Object() {DataKey, Username, SearchType, Postcode})
            ' The single returned record is in element 0.
            Return CType(results(0),PL_AddressRecord)
        End Function
        
        ''' <summary>
        ''' Non-blocking form; finish it with EndSearchForThoroughfareAddress.
        ''' </summary>
        Public Function BeginSearchForThoroughfareAddress(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal Postcode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SearchForThoroughfareAddress", New Object() {DataKey, Username, SearchType, Postcode}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until done, then returns the record or rethrows the request's error.
        ''' </summary>
        Public Function EndSearchForThoroughfareAddress(ByVal asyncResult As System.IAsyncResult) As PL_AddressRecord
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),PL_AddressRecord)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub SearchForThoroughfareAddressAsync(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal Postcode As String)
            Me.SearchForThoroughfareAddressAsync(DataKey, Username, SearchType, Postcode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily creates the shared completion callback, then queues the request.
        ''' </summary>
        Public Overloads Sub SearchForThoroughfareAddressAsync(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal Postcode As String, ByVal userState As Object)
            If (Me.SearchForThoroughfareAddressOperationCompleted Is Nothing) Then
                Me.SearchForThoroughfareAddressOperationCompleted = AddressOf Me.OnSearchForThoroughfareAddressOperationCompleted
            End If
            Me.InvokeAsync("SearchForThoroughfareAddress", New Object() {DataKey, Username, SearchType, Postcode}, Me.SearchForThoroughfareAddressOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Repackages the outcome as SearchForThoroughfareAddressCompletedEventArgs for any
        ''' attached handlers.
        ''' </summary>
        Private Sub OnSearchForThoroughfareAddressOperationCompleted(ByVal arg As Object)
            If (Not (Me.SearchForThoroughfareAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SearchForThoroughfareAddressCompleted(Me, New SearchForThoroughfareAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation with five arguments; HomePostCode is sent as a fifth child element
        ''' after Postcode.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.teltelix-lookup.com/SearchForPostZonData", RequestNamespace:="http://www.teltelix-lookup.com/", ResponseNamespace:="http://www.teltelix-lookup.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchForPostZonData(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal Postcode As String, ByVal HomePostCode As String) As PL_AddressRecord
            ' The order DataKey, Username, SearchType, Postcode, HomePostCode has to follow the
            ' parameter list, because the wrapped body is built by position.
            Dim results() As Object = Me.Invoke("SearchForPostZonData", New Object() {DataKey, Username, SearchType, Postcode, HomePostCode})
            ' Returns the same PL_AddressRecord type as GetAddressRecord, which includes a
            ' GeoDistanceToHomePostcode member.
            Return CType(results(0),PL_AddressRecord)
        End Function
        
        ''' <summary>
        ''' Non-blocking form with all five arguments; finish it with EndSearchForPostZonData.
        ''' </summary>
        Public Function BeginSearchForPostZonData(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal Postcode As String, ByVal HomePostCode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SearchForPostZonData", New Object() {DataKey, Username, SearchType, Postcode, HomePostCode}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until done, then returns the record or rethrows the request's error.
        ''' </summary>
        Public Function EndSearchForPostZonData(ByVal asyncResult As System.IAsyncResult) As PL_AddressRecord
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),PL_AddressRecord)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub SearchForPostZonDataAsync(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal Postcode As String, ByVal HomePostCode As String)
            Me.SearchForPostZonDataAsync(DataKey, Username, SearchType, Postcode, HomePostCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily creates the shared completion callback, then queues the five-argument request.
        ''' </summary>
        Public Overloads Sub SearchForPostZonDataAsync(ByVal DataKey As String, ByVal Username As String, ByVal SearchType As String, ByVal Postcode As String, ByVal HomePostCode As String, ByVal userState As Object)
            If (Me.SearchForPostZonDataOperationCompleted Is Nothing) Then
                Me.SearchForPostZonDataOperationCompleted = AddressOf Me.OnSearchForPostZonDataOperationCompleted
            End If
            Me.InvokeAsync("SearchForPostZonData", New Object() {DataKey, Username, SearchType, Postcode, HomePostCode}, Me.SearchForPostZonDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Repackages the outcome as SearchForPostZonDataCompletedEventArgs for any attached
        ''' handlers.
        ''' </summary>
        Private Sub OnSearchForPostZonDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.SearchForPostZonDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SearchForPostZonDataCompleted(Me, New SearchForPostZonDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending *Async call started with this userState; its Completed event still
        ''' fires, with Cancelled set, and reading Result then throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only for a URL whose host is localhost, compared without regard to case, on a port
        ''' of 1024 or higher. For example, localhost:8080 gives True, while localhost with no port
        ''' uses port 80 for http and gives False, and any other host gives False at any port.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing is checked first so the constructor and Url setter can pass a base Url that
            ' has not been set yet without an exception.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A non-empty string that is not an absolute URI makes the Uri constructor throw
            ' UriFormatException, which then escapes from the Url setter or the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When no port is written, Uri supplies the scheme's default, such as 80 or 443, so
            ' only an explicit high port passes; a loopback written as an IP address does not
            ' match the host test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for SearchForAddress; the XmlSerializer writes each public property as an
    ''' element named after it, in the namespace given here, and by default leaves out members that
    ''' are Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.teltelix-lookup.com/")>  _
    Public Class PL_SearchPrimaRecord
        
        ''' <summary>
        ''' The spelling Organistaion is the element name actually sent; renaming the property
        ''' changes the XML and the server would no longer recognise the value.
        ''' </summary>
        Private organistaionField As String
        
        Private buildingOrNumberField As String
        
        Private streetField As String
        
        Private townOrVillageField As String
        
        Private countyField As String
        
        Private pOBoxField As String
        
        Private postcodeField As String
        
        ''' <summary>
        ''' The property name is the wire element name, so it must keep exactly this spelling.
        ''' </summary>
        Public Property Organistaion() As String
            Get
                Return Me.organistaionField
            End Get
            Set
                Me.organistaionField = value
            End Set
        End Property
        
        Public Property BuildingOrNumber() As String
            Get
                Return Me.buildingOrNumberField
            End Get
            Set
                Me.buildingOrNumberField = value
            End Set
        End Property
        
        Public Property Street() As String
            Get
                Return Me.streetField
            End Get
            Set
                Me.streetField = value
            End Set
        End Property
        
        Public Property TownOrVillage() As String
            Get
                Return Me.townOrVillageField
            End Get
            Set
                Me.townOrVillageField = value
            End Set
        End Property
        
        Public Property County() As String
            Get
                Return Me.countyField
            End Get
            Set
                Me.countyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Element name on the wire comes from the property name POBox, so its case must stay as
        ''' written.
        ''' </summary>
        Public Property POBox() As String
            Get
                Return Me.pOBoxField
            End Get
            Set
                Me.pOBoxField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sent as the Postcode element of the search record; any formatting or checking of the
        ''' value is left to the service.
        ''' </summary>
        Public Property Postcode() As String
            Get
                Return Me.postcodeField
            End Get
            Set
                Me.postcodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Single-record response shared by GetAddressRecord, SearchForThoroughfareAddress and
    ''' SearchForPostZonData; nothing in the client reads its status members, so callers must check
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.teltelix-lookup.com/")>  _
    Public Class PL_AddressRecord
        
        ''' <summary>
        ''' A Boolean stays False if the response omits this element, so a missing element reads the
        ''' same as a reported failure.
        ''' </summary>
        Private addressRecordGotWithoutErrorField As Boolean
        
        Private errorMessageField As String
        
        ''' <summary>
        ''' Typed Object, unlike the String members of the same names in
        ''' PL_AddressesDataReturnedRecord, so callers get whatever the serializer built from the
        ''' element and must inspect or cast it.
        ''' </summary>
        Private creditsStatusTextField As Object
        
        ''' <summary>
        ''' Also typed Object; the same caution about casting applies.
        ''' </summary>
        Private buyMoreCreditsURLField As Object
        
        Private companyNameField As String
        
        Private line1Field As String
        
        Private line2Field As String
        
        Private line3Field As String
        
        Private townField As String
        
        Private countyStateField As String
        
        ''' <summary>
        ''' Every address and geographic member below is a String, including the ones holding
        ''' counts, coordinates and grid values, so any numeric parsing is the caller's job.
        ''' </summary>
        Private postZipCodeField As String
        
        Private countryField As String
        
        Private deliveryPointSuffixField As String
        
        Private noHouseHoldsField As String
        
        Private smallOrgField As String
        
        Private mailSortField As String
        
        Private spareField As String
        
        Private uDPRNField As String
        
        Private uniqueField As String
        
        ''' <summary>
        ''' The serializer matches element names by case, so the lower-case start of this name and
        ''' of latitude_WGS84 has to be kept exactly.
        ''' </summary>
        Private longitude_WGS84Field As String
        
        Private latitude_WGS84Field As String
        
        Private uK_os_referenceField As String
        
        Private uK_OS_grid_eastField As String
        
        Private uK_OS_grid_northField As String
        
        Private uK_NHS_codeField As String
        
        Private uK_NHS_regionField As String
        
        Private uK_countryField As String
        
        Private uK_IntroductionDateField As String
        
        Private uK_countyField As String
        
        Private uK_districtField As String
        
        Private uK_wardField As String
        
        Private uK_wardstatusField As String
        
        Private uK_gridstatusField As String
        
        ''' <summary>
        ''' Filled as text from the response; this class does no distance calculation.
        ''' </summary>
        Private geoDistanceToHomePostcodeField As String
        
        ''' <summary>
        ''' Each property name from here down is also the name of the element read from the
        ''' response.
        ''' </summary>
        Public Property AddressRecordGotWithoutError() As Boolean
            Get
                Return Me.addressRecordGotWithoutErrorField
            End Get
            Set
                Me.addressRecordGotWithoutErrorField = value
            End Set
        End Property
        
        Public Property ErrorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set
                Me.errorMessageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Exposes the Object-typed field unchanged; no conversion to String is done here.
        ''' </summary>
        Public Property CreditsStatusText() As Object
            Get
                Return Me.creditsStatusTextField
            End Get
            Set
                Me.creditsStatusTextField = value
            End Set
        End Property
        
        Public Property BuyMoreCreditsURL() As Object
            Get
                Return Me.buyMoreCreditsURLField
            End Get
            Set
                Me.buyMoreCreditsURLField = value
            End Set
        End Property
        
        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property
        
        Public Property Line1() As String
            Get
                Return Me.line1Field
            End Get
            Set
                Me.line1Field = value
            End Set
        End Property
        
        Public Property Line2() As String
            Get
                Return Me.line2Field
            End Get
            Set
                Me.line2Field = value
            End Set
        End Property
        
        Public Property Line3() As String
            Get
                Return Me.line3Field
            End Get
            Set
                Me.line3Field = value
            End Set
        End Property
        
        Public Property Town() As String
            Get
                Return Me.townField
            End Get
            Set
                Me.townField = value
            End Set
        End Property
        
        Public Property CountyState() As String
            Get
                Return Me.countyStateField
            End Get
            Set
                Me.countyStateField = value
            End Set
        End Property
        
        Public Property PostZipCode() As String
            Get
                Return Me.postZipCodeField
            End Get
            Set
                Me.postZipCodeField = value
            End Set
        End Property
        
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        Public Property DeliveryPointSuffix() As String
            Get
                Return Me.deliveryPointSuffixField
            End Get
            Set
                Me.deliveryPointSuffixField = value
            End Set
        End Property
        
        Public Property NoHouseHolds() As String
            Get
                Return Me.noHouseHoldsField
            End Get
            Set
                Me.noHouseHoldsField = value
            End Set
        End Property
        
        Public Property SmallOrg() As String
            Get
                Return Me.smallOrgField
            End Get
            Set
                Me.smallOrgField = value
            End Set
        End Property
        
        Public Property MailSort() As String
            Get
                Return Me.mailSortField
            End Get
            Set
                Me.mailSortField = value
            End Set
        End Property
        
        Public Property Spare() As String
            Get
                Return Me.spareField
            End Get
            Set
                Me.spareField = value
            End Set
        End Property
        
        Public Property UDPRN() As String
            Get
                Return Me.uDPRNField
            End Get
            Set
                Me.uDPRNField = value
            End Set
        End Property
        
        Public Property Unique() As String
            Get
                Return Me.uniqueField
            End Get
            Set
                Me.uniqueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Lower-case start matches the element name sent by the service, so do not rename it to
        ''' PascalCase.
        ''' </summary>
        Public Property longitude_WGS84() As String
            Get
                Return Me.longitude_WGS84Field
            End Get
            Set
                Me.longitude_WGS84Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same casing rule as longitude_WGS84.
        ''' </summary>
        Public Property latitude_WGS84() As String
            Get
                Return Me.latitude_WGS84Field
            End Get
            Set
                Me.latitude_WGS84Field = value
            End Set
        End Property
        
        Public Property UK_os_reference() As String
            Get
                Return Me.uK_os_referenceField
            End Get
            Set
                Me.uK_os_referenceField = value
            End Set
        End Property
        
        Public Property UK_OS_grid_east() As String
            Get
                Return Me.uK_OS_grid_eastField
            End Get
            Set
                Me.uK_OS_grid_eastField = value
            End Set
        End Property
        
        Public Property UK_OS_grid_north() As String
            Get
                Return Me.uK_OS_grid_northField
            End Get
            Set
                Me.uK_OS_grid_northField = value
            End Set
        End Property
        
        Public Property UK_NHS_code() As String
            Get
                Return Me.uK_NHS_codeField
            End Get
            Set
                Me.uK_NHS_codeField = value
            End Set
        End Property
        
        Public Property UK_NHS_region() As String
            Get
                Return Me.uK_NHS_regionField
            End Get
            Set
                Me.uK_NHS_regionField = value
            End Set
        End Property
        
        Public Property UK_country() As String
            Get
                Return Me.uK_countryField
            End Get
            Set
                Me.uK_countryField = value
            End Set
        End Property
        
        Public Property UK_IntroductionDate() As String
            Get
                Return Me.uK_IntroductionDateField
            End Get
            Set
                Me.uK_IntroductionDateField = value
            End Set
        End Property
        
        Public Property UK_county() As String
            Get
                Return Me.uK_countyField
            End Get
            Set
                Me.uK_countyField = value
            End Set
        End Property
        
        Public Property UK_district() As String
            Get
                Return Me.uK_districtField
            End Get
            Set
                Me.uK_districtField = value
            End Set
        End Property
        
        Public Property UK_ward() As String
            Get
                Return Me.uK_wardField
            End Get
            Set
                Me.uK_wardField = value
            End Set
        End Property
        
        Public Property UK_wardstatus() As String
            Get
                Return Me.uK_wardstatusField
            End Get
            Set
                Me.uK_wardstatusField = value
            End Set
        End Property
        
        Public Property UK_gridstatus() As String
            Get
                Return Me.uK_gridstatusField
            End Get
            Set
                Me.uK_gridstatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last member in declaration order, which is also the order the serializer uses for
        ''' elements.
        ''' </summary>
        Public Property GeoDistanceToHomePostcode() As String
            Get
                Return Me.geoDistanceToHomePostcodeField
            End Get
            Set
                Me.geoDistanceToHomePostcodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of the Lines array in a SearchForAddress response: an ID string paired with
    ''' display text for the address.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.teltelix-lookup.com/")>  _
    Public Class AddressLinesClass
        
        ''' <summary>
        ''' Received as text and kept as String; no format is enforced here.
        ''' </summary>
        Private idField As String
        
        Private addressField As String
        
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body of SearchForAddress: the matched lines plus a status flag, an error text and
    ''' credit information.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.teltelix-lookup.com/")>  _
    Public Class PL_AddressesDataReturnedRecord
        
        ''' <summary>
        ''' Serialized as a Lines element that wraps repeated AddressLinesClass elements; it stays
        ''' Nothing if the response omits it, so check before reading Length.
        ''' </summary>
        Private linesField() As AddressLinesClass
        
        ''' <summary>
        ''' Sent as its own element; nothing in this class ties it to Lines.Length, so loops that
        ''' index Lines should be bounded by the array itself.
        ''' </summary>
        Private lineCountField As Long
        
        ''' <summary>
        ''' Defaults to False when the element is missing.
        ''' </summary>
        Private searchPerformedWithoutErrorField As Boolean
        
        Private errorMessageField As String
        
        Private buyMoreCreditsURLField As String
        
        Private creditsStatusTextField As String
        
        ''' <summary>
        ''' A Long that defaults to 0 when the element is absent, so a missing value cannot be told
        ''' apart from zero credits.
        ''' </summary>
        Private creditsLeftField As Long
        
        ''' <summary>
        ''' Returns the array reference itself, so changes the caller makes to its elements are
        ''' visible through this record.
        ''' </summary>
        Public Property Lines() As AddressLinesClass()
            Get
                Return Me.linesField
            End Get
            Set
                Me.linesField = value
            End Set
        End Property
        
        Public Property LineCount() As Long
            Get
                Return Me.lineCountField
            End Get
            Set
                Me.lineCountField = value
            End Set
        End Property
        
        Public Property SearchPerformedWithoutError() As Boolean
            Get
                Return Me.searchPerformedWithoutErrorField
            End Get
            Set
                Me.searchPerformedWithoutErrorField = value
            End Set
        End Property
        
        Public Property ErrorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set
                Me.errorMessageField = value
            End Set
        End Property
        
        Public Property BuyMoreCreditsURL() As String
            Get
                Return Me.buyMoreCreditsURLField
            End Get
            Set
                Me.buyMoreCreditsURLField = value
            End Set
        End Property
        
        Public Property CreditsStatusText() As String
            Get
                Return Me.creditsStatusTextField
            End Get
            Set
                Me.creditsStatusTextField = value
            End Set
        End Property
        
        Public Property CreditsLeft() As Long
            Get
                Return Me.creditsLeftField
            End Get
            Set
                Me.creditsLeftField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion args for SearchForAddressAsync; Error, Cancelled and UserState come from
    ''' the base class, and the raw results are held until Result is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SearchForAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The base's Results array as passed in; element 0 carries the return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, here OnSearchForAddressOperationCompleted,
        ''' creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PL_AddressesDataReturnedRecord
            Get
                ' Throws a TargetInvocationException wrapping Error if the call failed, or an
                ' InvalidOperationException if it was cancelled, before the array is ever indexed.
                Me.RaiseExceptionIfNecessary
                ' Reached only after a successful call; the cast yields the deserialized response
                ' record.
                Return CType(Me.results(0),PL_AddressesDataReturnedRecord)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion args for GetAddressRecordAsync; same layout and rules as
    ''' SearchForAddressCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetAddressRecordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Built only by OnGetAddressRecordOperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PL_AddressRecord
            Get
                ' Failure and cancellation are raised here, so a handler must check Error or
                ' Cancelled before reading Result or be ready to catch.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PL_AddressRecord)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion args for GetUrlforPrefuredMapAsync, exposing a String result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetUrlforPrefuredMapCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws on error or cancellation before returning the string.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion args for SearchForThoroughfareAddressAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SearchForThoroughfareAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PL_AddressRecord
            Get
                ' Throws on error or cancellation before the cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PL_AddressRecord)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion args for SearchForPostZonDataAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SearchForPostZonDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PL_AddressRecord
            Get
                ' Throws on error or cancellation before the cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PL_AddressRecord)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for GetAddressRecordCompleted; sender is the WebService instance that ran
    ''' the call, since it raises the event with Me.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAddressRecordCompletedEventHandler(ByVal sender As Object, ByVal e As GetAddressRecordCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for GetUrlforPrefuredMapCompleted; sender is the calling WebService
    ''' instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetUrlforPrefuredMapCompletedEventHandler(ByVal sender As Object, ByVal e As GetUrlforPrefuredMapCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for SearchForAddressCompleted; sender is the calling WebService instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SearchForAddressCompletedEventHandler(ByVal sender As Object, ByVal e As SearchForAddressCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for SearchForPostZonDataCompleted; sender is the calling WebService
    ''' instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SearchForPostZonDataCompletedEventHandler(ByVal sender As Object, ByVal e As SearchForPostZonDataCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for SearchForThoroughfareAddressCompleted; sender is the calling
    ''' WebService instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SearchForThoroughfareAddressCompletedEventHandler(ByVal sender As Object, ByVal e As SearchForThoroughfareAddressCompletedEventArgs)
    
End Namespace
