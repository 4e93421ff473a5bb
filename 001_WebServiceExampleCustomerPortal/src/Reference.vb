' Client proxy for a SOAP web service. WebServiceCustomerPortal inherits SoapHttpClientProtocol
' and offers each remote operation in three forms: a blocking call, a Begin/End pair, and an
' event-based ...Async call. All three send the same ordered argument array under the operation's
' name. Each reply comes back as an object array: slot 0 is the return value, and the later slots
' are the ByRef parameters in declaration order. The blocking and End methods copy those slots
' into the caller's variables, while the Async path wraps the array in a per-operation
' ...CompletedEventArgs class that reads the same slots. CustRecord is the XML-serialized customer
' record exchanged by the customer calls, and a private flag links Url and UseDefaultCredentials.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' The binding attribute names the SOAP binding and the XML namespace that every request in this
''' class is sent under. Each operation below has its own SoapDocumentMethod attribute giving
''' document/literal, wrapped messages. Under that style, every argument becomes a child element of
''' one wrapper element named after the operation, in the order the arguments appear in the array
''' passed to Invoke.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="WebServiceCustomerPortalSoap", [Namespace]:="http://tempuri.org/")>  _
Public Class WebServiceCustomerPortal
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion delegate for CustomerCreateAsync, Nothing until the first such call builds it.
    ''' The fields below follow the same pattern, one per operation, so repeated ...Async calls
    ''' reuse one delegate instead of creating a new one each time.
    ''' </summary>
    Private CustomerCreateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CustomerUpdateOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CustomerGetOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' DoCommand's completion delegate. Like every field in this group it is private, so only the
    ''' matching ...Async method assigns it and only InvokeAsync calls it.
    ''' </summary>
    Private DoCommandOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CustomerGetListOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CustomerGetLicenseSummaryOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' The three internal user price operations and the internal credit pack price operation each
    ''' keep their own delegate, even though their replies have the same layout, because each one
    ''' raises a different event.
    ''' </summary>
    Private GetPriceForInternalFullAddressUsersOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetPriceForInternalThoroughfareAddressUsersOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetPriceForInternalPostzonAddressUsersOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetPriceForInternalFullAddressCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
    
    Private PurchaseInternalCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
    
    Private PurchaseInternalFullUsersOperationCompleted As System.Threading.SendOrPostCallback
    
    Private PurchaseInternalThoroughfareUsersOperationCompleted As System.Threading.SendOrPostCallback
    
    Private PurchaseInternalPostZonUsersOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Delegates for the web credit pack price and purchase operations, each created lazily in its
    ''' own ...Async method.
    ''' </summary>
    Private GetPriceForWebFullAddressCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetPriceForWebThoroughfareAddressCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetPriceForWebPostZonAddressCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
    
    Private PurchaseWebFullCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
    
    Private PurchaseWebThoroughfareCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
    
    Private PurchaseWebPostZonCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Last of the per-operation delegates, used only by GetAdjacentPostcodeAreasAsync.
    ''' </summary>
    Private GetAdjacentPostcodeAreasOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once a caller has assigned UseDefaultCredentials, or from construction when the
    ''' configured endpoint is not local. While it stays False, the Url setter may switch default
    ''' credentials off when the endpoint moves away from localhost.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' Reads the endpoint from the application settings, then records whether default credentials
    ''' were switched on automatically (local endpoint) or are left to the caller (any other
    ''' endpoint). The flag set here is what the Url setter consults later.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' Goes through this class's shadowed Url setter. The base URL is still unset at this
        ' point, so the setter's check on the old value returns False and credentials are left
        ' untouched.
        Me.Url = My.MySettings.Default.WebServiceExample_WebServiceCustomerPortal_WebServiceCustomerPortal
        ' A localhost endpoint on port 1024 or above gets the current user's Windows credentials
        ' by default; every other endpoint starts without them.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' Uses the shadowed property, whose setter marks the flag True. The next line must run
            ' after this one to reset it, so the choice counts as automatic rather than
            ' caller-made.
            Me.UseDefaultCredentials = true
            ' With the flag False, a later move of Url to a non-local host can undo this automatic
            ' choice.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' For a non-local endpoint the flag starts True, so later Url changes never alter
            ' UseDefaultCredentials by themselves.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows the base Url so that changing the endpoint can also adjust default credentials. Code
    ''' holding this object through a SoapHttpClientProtocol reference reaches the base property
    ''' instead and skips that adjustment.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three conditions must hold. Example: built with a setting whose host is
            ' localhost on port 8080, the flag is False and default credentials are on; assigning
            ' a remote host on port 80 then switches them off. Assigning a localhost URL again
            ' does not switch them back on.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property directly, so the explicit flag stays False and the
                ' automatic state is kept.
                MyBase.UseDefaultCredentials = false
            End If
            ' Stored only after the check, because the check reads the old endpoint through
            ' MyBase.Url.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base property only to record that a caller made a choice. As with Url, a
    ''' base-typed reference bypasses this setter and the flag stays as it was.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' Any assignment, even one repeating the current value, marks the choice as the
            ' caller's and stops the Url setter from overriding it later.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' Raised only when a CustomerCreateAsync call finishes, through
    ''' OnCustomerCreateOperationCompleted; the blocking and Begin/End forms never raise it.
    ''' Handlers run on the synchronization context that was current when the Async call was
    ''' started.
    ''' </summary>
    Public Event CustomerCreateCompleted As CustomerCreateCompletedEventHandler
    
    Public Event CustomerUpdateCompleted As CustomerUpdateCompletedEventHandler
    
    Public Event CustomerGetCompleted As CustomerGetCompletedEventHandler
    
    ''' <summary>
    ''' DoCommandCompleted carries a String result, unlike the Boolean result of the three customer
    ''' record events above.
    ''' </summary>
    Public Event DoCommandCompleted As DoCommandCompletedEventHandler
    
    Public Event CustomerGetListCompleted As CustomerGetListCompletedEventHandler
    
    ''' <summary>
    ''' The license summary event carries three display strings besides the Boolean and the error
    ''' text.
    ''' </summary>
    Public Event CustomerGetLicenseSummaryCompleted As CustomerGetLicenseSummaryCompletedEventHandler
    
    ''' <summary>
    ''' The three internal user price events, and the credit pack price event after them, each carry
    ''' two Double prices and two description strings.
    ''' </summary>
    Public Event GetPriceForInternalFullAddressUsersCompleted As GetPriceForInternalFullAddressUsersCompletedEventHandler
    
    Public Event GetPriceForInternalThoroughfareAddressUsersCompleted As GetPriceForInternalThoroughfareAddressUsersCompletedEventHandler
    
    Public Event GetPriceForInternalPostzonAddressUsersCompleted As GetPriceForInternalPostzonAddressUsersCompletedEventHandler
    
    Public Event GetPriceForInternalFullAddressCreditPacksCompleted As GetPriceForInternalFullAddressCreditPacksCompletedEventHandler
    
    ''' <summary>
    ''' The purchase events from here on carry the payment amount as a Double; the credit pack
    ''' purchases add a summary string.
    ''' </summary>
    Public Event PurchaseInternalCreditPacksCompleted As PurchaseInternalCreditPacksCompletedEventHandler
    
    Public Event PurchaseInternalFullUsersCompleted As PurchaseInternalFullUsersCompletedEventHandler
    
    Public Event PurchaseInternalThoroughfareUsersCompleted As PurchaseInternalThoroughfareUsersCompletedEventHandler
    
    Public Event PurchaseInternalPostZonUsersCompleted As PurchaseInternalPostZonUsersCompletedEventHandler
    
    ''' <summary>
    ''' Web price events carry their prices as one XML string rather than as separate numbers.
    ''' </summary>
    Public Event GetPriceForWebFullAddressCreditPacksCompleted As GetPriceForWebFullAddressCreditPacksCompletedEventHandler
    
    Public Event GetPriceForWebThoroughfareAddressCreditPacksCompleted As GetPriceForWebThoroughfareAddressCreditPacksCompletedEventHandler
    
    Public Event GetPriceForWebPostZonAddressCreditPacksCompleted As GetPriceForWebPostZonAddressCreditPacksCompletedEventHandler
    
    Public Event PurchaseWebFullCreditPacksCompleted As PurchaseWebFullCreditPacksCompletedEventHandler
    
    Public Event PurchaseWebThoroughfareCreditPacksCompleted As PurchaseWebThoroughfareCreditPacksCompletedEventHandler
    
    Public Event PurchaseWebPostZonCreditPacksCompleted As PurchaseWebPostZonCreditPacksCompletedEventHandler
    
    ''' <summary>
    ''' Raised when a GetAdjacentPostcodeAreasAsync call completes, with the adjacent area list as a
    ''' string.
    ''' </summary>
    Public Event GetAdjacentPostcodeAreasCompleted As GetAdjacentPostcodeAreasCompletedEventHandler
    
    ''' <summary>
    ''' Blocking call. Invoke serializes Parameters, CustomerRecord, ResellerAccountID,
    ''' ResellerAccountPassword and ErrorDescription in this order, waits for the reply and returns
    ''' its values as an array. The string passed to Invoke must equal this method's name, because
    ''' Invoke finds the SOAP attributes through it. Both ByRef parameters are sent with their
    ''' current values and then overwritten from the reply; if Invoke throws, they keep what the
    ''' caller passed.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerCreate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CustomerCreate(ByVal Parameters As String, ByRef CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("CustomerCreate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Reply slots follow the ByRef parameters in declaration order after the return value:
        ' slot 1 is CustomerRecord and slot 2 is ErrorDescription. Adding or reordering a ByRef
        ' parameter shifts every later index, here and in the matching End method and event args
        ' class.
        CustomerRecord = CType(results(1),WebServiceExample.CustomerPortal.CustRecord)
        ErrorDescription = CType(results(2),String)
        ' Slot 0 holds the service's Boolean return value.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. Every parameter is ByVal here, so output values
    ''' are only available from EndCustomerCreate. The callback fires when the reply arrives, and
    ''' asyncState is handed back inside the IAsyncResult.
    ''' </summary>
    Public Function BeginCustomerCreate(ByVal Parameters As String, ByVal CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CustomerCreate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Takes the IAsyncResult returned by BeginCustomerCreate. EndInvoke waits if the call is still
    ''' running and rethrows any fault; the reply slots are then unpacked exactly as in
    ''' CustomerCreate.
    ''' </summary>
    Public Function EndCustomerCreate(ByVal asyncResult As System.IAsyncResult, ByRef CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        CustomerRecord = CType(results(1),WebServiceExample.CustomerPortal.CustRecord)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState, so the completed event's UserState is
    ''' Nothing.
    ''' </summary>
    Public Overloads Sub CustomerCreateAsync(ByVal Parameters As String, ByVal CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.CustomerCreateAsync(Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form: the reply arrives through CustomerCreateCompleted instead of ByRef
    ''' parameters. A userState other than Nothing tags the call so CancelAsync can find it, and it
    ''' must differ from the state of any other call still pending on this proxy.
    ''' </summary>
    Public Overloads Sub CustomerCreateAsync(ByVal Parameters As String, ByVal CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Builds the completion delegate on the first call only; later calls find it set and reuse
        ' it.
        If (Me.CustomerCreateOperationCompleted Is Nothing) Then
            Me.CustomerCreateOperationCompleted = AddressOf Me.OnCustomerCreateOperationCompleted
        End If
        ' InvokeAsync records the current synchronization context, so
        ' OnCustomerCreateOperationCompleted and the event it raises run on that context, which in
        ' a forms application is the UI thread that made the call.
        Me.InvokeAsync("CustomerCreate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.CustomerCreateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for every CustomerCreateAsync call; arg carries the reply array, any
    ''' exception and the cancel flag.
    ''' </summary>
    Private Sub OnCustomerCreateOperationCompleted(ByVal arg As Object)
        ' CustomerCreateCompletedEvent is the delegate field Visual Basic keeps behind the event.
        ' With no handler attached, the finished call is discarded without error.
        If (Not (Me.CustomerCreateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' An exception from the call is not thrown here. It travels inside the event args and
            ' is thrown when a handler reads one of the result properties.
            RaiseEvent CustomerCreateCompleted(Me, New CustomerCreateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same argument order and reply layout as CustomerCreate, sent under the CustomerUpdate
    ''' action. The record goes out as the second element, and the record in the reply replaces the
    ''' caller's CustomerRecord. If Invoke throws, CustomerRecord and ErrorDescription stay as the
    ''' caller passed them.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerUpdate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CustomerUpdate(ByVal Parameters As String, ByRef CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("CustomerUpdate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Slot 1 is the record from the reply. If the reply carries none, the caller's variable
        ' becomes Nothing, so check it before reading its fields.
        CustomerRecord = CType(results(1),WebServiceExample.CustomerPortal.CustRecord)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking start of CustomerUpdate. Keep the returned IAsyncResult, because
    ''' EndCustomerUpdate needs it to collect the record and the error text.
    ''' </summary>
    Public Function BeginCustomerUpdate(ByVal Parameters As String, ByVal CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CustomerUpdate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until the update reply is in and rethrows any SOAP fault or transport error. It then
    ''' fills CustomerRecord from slot 1 and ErrorDescription from slot 2 and returns slot 0.
    ''' </summary>
    Public Function EndCustomerUpdate(ByVal asyncResult As System.IAsyncResult, ByRef CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        CustomerRecord = CType(results(1),WebServiceExample.CustomerPortal.CustRecord)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as userState.
    ''' </summary>
    Public Overloads Sub CustomerUpdateAsync(ByVal Parameters As String, ByVal CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.CustomerUpdateAsync(Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts CustomerUpdate without blocking and reports through CustomerUpdateCompleted. The
    ''' CustomerRecord passed here is sent as given, and the updated record comes back only in the
    ''' event args.
    ''' </summary>
    Public Overloads Sub CustomerUpdateAsync(ByVal Parameters As String, ByVal CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Lazily creates the shared completion delegate for CustomerUpdate.
        If (Me.CustomerUpdateOperationCompleted Is Nothing) Then
            Me.CustomerUpdateOperationCompleted = AddressOf Me.OnCustomerUpdateOperationCompleted
        End If
        ' The argument order must match the synchronous CustomerUpdate exactly, since InvokeAsync
        ' takes the message layout from that method's attributes via the name string.
        Me.InvokeAsync("CustomerUpdate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.CustomerUpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished CustomerUpdateAsync call, whether it succeeded, failed or was
    ''' cancelled.
    ''' </summary>
    Private Sub OnCustomerUpdateOperationCompleted(ByVal arg As Object)
        ' Skips building the event args when nobody is listening to CustomerUpdateCompleted.
        If (Not (Me.CustomerUpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Copies Results, Error, Cancelled and UserState into typed args whose properties read
            ' the same slots as EndCustomerUpdate.
            RaiseEvent CustomerUpdateCompleted(Me, New CustomerUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Fetch call with the same shape as CustomerCreate and CustomerUpdate. The caller's
    ''' CustomerRecord is still sent as an input element and is replaced on return by the record in
    ''' slot 1. ErrorDescription is likewise sent and then overwritten from slot 2, and the Boolean
    ''' in slot 0 is returned.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerGet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CustomerGet(ByVal Parameters As String, ByRef CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("CustomerGet", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' CType fails with InvalidCastException only if the slot holds some other type; a Nothing
        ' slot simply yields Nothing.
        CustomerRecord = CType(results(1),WebServiceExample.CustomerPortal.CustRecord)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of CustomerGet. Pair each call with exactly one EndCustomerGet that receives the
    ''' IAsyncResult it returns.
    ''' </summary>
    Public Function BeginCustomerGet(ByVal Parameters As String, ByVal CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CustomerGet", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the same three slots as CustomerGet once EndInvoke has waited for the reply.
    ''' </summary>
    Public Function EndCustomerGet(ByVal asyncResult As System.IAsyncResult, ByRef CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        CustomerRecord = CType(results(1),WebServiceExample.CustomerPortal.CustRecord)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload without userState; forwards Nothing.
    ''' </summary>
    Public Overloads Sub CustomerGetAsync(ByVal Parameters As String, ByVal CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.CustomerGetAsync(Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based CustomerGet. The fetched record arrives in
    ''' CustomerGetCompletedEventArgs.CustomerRecord, not in the argument, which is ByVal here.
    ''' </summary>
    Public Overloads Sub CustomerGetAsync(ByVal Parameters As String, ByVal CustomerRecord As WebServiceExample.CustomerPortal.CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' The delegate is created on the first call only.
        If (Me.CustomerGetOperationCompleted Is Nothing) Then
            Me.CustomerGetOperationCompleted = AddressOf Me.OnCustomerGetOperationCompleted
        End If
        ' The name string selects the SOAP action and message layout of CustomerGet, so it must
        ' stay in step with that method's name.
        Me.InvokeAsync("CustomerGet", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.CustomerGetOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the untyped completion argument into CustomerGetCompletedEventArgs.
    ''' </summary>
    Private Sub OnCustomerGetOperationCompleted(ByVal arg As Object)
        ' With no handler attached, no event is raised and the finished call is ignored.
        If (Not (Me.CustomerGetCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised on the context captured when CustomerGetAsync was called.
            RaiseEvent CustomerGetCompleted(Me, New CustomerGetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike the record calls, DoCommand returns a String and has a single ByRef output. Invoke
    ''' sends Parameters, ResellerAccountID, ResellerAccountPassword and ErrorDescription in that
    ''' order. With only one ByRef parameter the reply array has two slots, so ErrorDescription is
    ''' slot 1 here rather than the slot 2 used by the record calls.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DoCommand", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DoCommand(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As String
        Dim results() As Object = Me.Invoke("DoCommand", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ErrorDescription = CType(results(1),String)
        ' The String return value sits in slot 0; a reply without it yields Nothing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Starts DoCommand without blocking. ErrorDescription is sent, but its reply value must be
    ''' read through EndDoCommand.
    ''' </summary>
    Public Function BeginDoCommand(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DoCommand", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Waits for the DoCommand reply and maps slot 0 to the return value and slot 1 to
    ''' ErrorDescription, as the blocking form does.
    ''' </summary>
    Public Function EndDoCommand(ByVal asyncResult As System.IAsyncResult, ByRef ErrorDescription As String) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ErrorDescription = CType(results(1),String)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing for userState.
    ''' </summary>
    Public Overloads Sub DoCommandAsync(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.DoCommandAsync(Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based DoCommand. The returned text arrives as DoCommandCompletedEventArgs.Result, a
    ''' String.
    ''' </summary>
    Public Overloads Sub DoCommandAsync(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' The first call creates the delegate and later calls reuse it.
        If (Me.DoCommandOperationCompleted Is Nothing) Then
            Me.DoCommandOperationCompleted = AddressOf Me.OnDoCommandOperationCompleted
        End If
        ' Four-element array, in the same order as DoCommand's parameters.
        Me.InvokeAsync("DoCommand", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.DoCommandOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler shared by every pending DoCommandAsync call; the UserState in the args is
    ''' what tells those calls apart.
    ''' </summary>
    Private Sub OnDoCommandOperationCompleted(ByVal arg As Object)
        If (Not (Me.DoCommandCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' DoCommandCompletedEventArgs exposes slot 0 as a String Result, not a Boolean.
            RaiseEvent DoCommandCompleted(Me, New DoCommandCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same layout as DoCommand: four inputs, a String return in slot 0 and ErrorDescription in
    ''' slot 1. The list comes back as a single string whose format is set by the service; this code
    ''' does not parse it.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerGetList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CustomerGetList(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As String
        Dim results() As Object = Me.Invoke("CustomerGetList", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Slot 1, the only ByRef value.
        ErrorDescription = CType(results(1),String)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Begin form; the list string is obtained later from EndCustomerGetList.
    ''' </summary>
    Public Function BeginCustomerGetList(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CustomerGetList", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until the call finishes, then returns the list from slot 0 and sets ErrorDescription
    ''' from slot 1.
    ''' </summary>
    Public Function EndCustomerGetList(ByVal asyncResult As System.IAsyncResult, ByRef ErrorDescription As String) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ErrorDescription = CType(results(1),String)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards with no user state.
    ''' </summary>
    Public Overloads Sub CustomerGetListAsync(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.CustomerGetListAsync(Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based list request that completes through CustomerGetListCompleted.
    ''' </summary>
    Public Overloads Sub CustomerGetListAsync(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Cached delegate, created here on first use.
        If (Me.CustomerGetListOperationCompleted Is Nothing) Then
            Me.CustomerGetListOperationCompleted = AddressOf Me.OnCustomerGetListOperationCompleted
        End If
        ' The ErrorDescription argument is sent as an input element even in this form; its reply
        ' value is read from the event args.
        Me.InvokeAsync("CustomerGetList", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.CustomerGetListOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the reply for CustomerGetListCompleted handlers.
    ''' </summary>
    Private Sub OnCustomerGetListOperationCompleted(ByVal arg As Object)
        If (Not (Me.CustomerGetListCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Result is the list string from slot 0, and ErrorDescription is slot 1.
            RaiseEvent CustomerGetListCompleted(Me, New CustomerGetListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Eight arguments go out in order: Parameters, CustomerDisplay, AdminDisplay, ExtraInfo,
    ''' CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription. Only the
    ''' four ByRef strings come back, so the reply array has five slots: 0 Boolean, 1
    ''' CustomerDisplay, 2 AdminDisplay, 3 ExtraInfo, 4 ErrorDescription.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerGetLicenseSummary", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CustomerGetLicenseSummary(ByVal Parameters As String, ByRef CustomerDisplay As String, ByRef AdminDisplay As String, ByRef ExtraInfo As String, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("CustomerGetLicenseSummary", New Object() {Parameters, CustomerDisplay, AdminDisplay, ExtraInfo, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Slot numbers skip the ByVal inputs. CustomerAccountID, ResellerAccountID and
        ' ResellerAccountPassword are the fifth to seventh request elements, yet they take no
        ' reply slots.
        CustomerDisplay = CType(results(1),String)
        AdminDisplay = CType(results(2),String)
        ExtraInfo = CType(results(3),String)
        ' ErrorDescription is the last ByRef parameter, hence slot 4.
        ErrorDescription = CType(results(4),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form with all eight values passed ByVal. The three display strings and the error text
    ''' come back only through EndCustomerGetLicenseSummary.
    ''' </summary>
    Public Function BeginCustomerGetLicenseSummary(ByVal Parameters As String, ByVal CustomerDisplay As String, ByVal AdminDisplay As String, ByVal ExtraInfo As String, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CustomerGetLicenseSummary", New Object() {Parameters, CustomerDisplay, AdminDisplay, ExtraInfo, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads slots 1 to 4 into CustomerDisplay, AdminDisplay, ExtraInfo and ErrorDescription in
    ''' that order, and returns slot 0.
    ''' </summary>
    Public Function EndCustomerGetLicenseSummary(ByVal asyncResult As System.IAsyncResult, ByRef CustomerDisplay As String, ByRef AdminDisplay As String, ByRef ExtraInfo As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        CustomerDisplay = CType(results(1),String)
        AdminDisplay = CType(results(2),String)
        ExtraInfo = CType(results(3),String)
        ErrorDescription = CType(results(4),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing as user state.
    ''' </summary>
    Public Overloads Sub CustomerGetLicenseSummaryAsync(ByVal Parameters As String, ByVal CustomerDisplay As String, ByVal AdminDisplay As String, ByVal ExtraInfo As String, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.CustomerGetLicenseSummaryAsync(Parameters, CustomerDisplay, AdminDisplay, ExtraInfo, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based license summary; the display strings arrive as properties of
    ''' CustomerGetLicenseSummaryCompletedEventArgs.
    ''' </summary>
    Public Overloads Sub CustomerGetLicenseSummaryAsync(ByVal Parameters As String, ByVal CustomerDisplay As String, ByVal AdminDisplay As String, ByVal ExtraInfo As String, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Creates the completion delegate on the first call.
        If (Me.CustomerGetLicenseSummaryOperationCompleted Is Nothing) Then
            Me.CustomerGetLicenseSummaryOperationCompleted = AddressOf Me.OnCustomerGetLicenseSummaryOperationCompleted
        End If
        ' The array order must stay identical to CustomerGetLicenseSummary's parameter order.
        Me.InvokeAsync("CustomerGetLicenseSummary", New Object() {Parameters, CustomerDisplay, AdminDisplay, ExtraInfo, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.CustomerGetLicenseSummaryOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for license summary calls.
    ''' </summary>
    Private Sub OnCustomerGetLicenseSummaryOperationCompleted(ByVal arg As Object)
        If (Not (Me.CustomerGetLicenseSummaryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The args class exposes slots 1 to 4 as CustomerDisplay, AdminDisplay, ExtraInfo and
            ' ErrorDescription.
            RaiseEvent CustomerGetLicenseSummaryCompleted(Me, New CustomerGetLicenseSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Pricing call with ten arguments. Parameters, NoUsers and NoAreas are inputs, followed by
    ''' four ByRef outputs (two Double prices and two description strings), the two reseller inputs,
    ''' and ByRef ErrorDescription. The reply array has six slots: 0 Boolean, 1 PriceToCustomer, 2
    ''' PriceToReseller, 3 PriceDescToCustomer, 4 PriceDescToReseller, 5 ErrorDescription. The price
    ''' outputs' current values are sent as well.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForInternalFullAddressUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPriceForInternalFullAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("GetPriceForInternalFullAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' CType unboxes the Double in slot 1; slot 2 holds the reseller price.
        PriceToCustomer = CType(results(1),Double)
        PriceToReseller = CType(results(2),Double)
        ' Slots 3 and 4 are the description strings for the two prices.
        PriceDescToCustomer = CType(results(3),String)
        PriceDescToReseller = CType(results(4),String)
        ' The error text is the sixth slot, after all four price outputs.
        ErrorDescription = CType(results(5),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the full-address users price call; NoUsers and NoAreas are sent as 64-bit
    ''' integers.
    ''' </summary>
    Public Function BeginGetPriceForInternalFullAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetPriceForInternalFullAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' After EndInvoke has waited, copies slots 1 to 5 into the four price outputs and
    ''' ErrorDescription and returns slot 0.
    ''' </summary>
    Public Function EndGetPriceForInternalFullAddressUsers(ByVal asyncResult As System.IAsyncResult, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        PriceToCustomer = CType(results(1),Double)
        PriceToReseller = CType(results(2),Double)
        PriceDescToCustomer = CType(results(3),String)
        PriceDescToReseller = CType(results(4),String)
        ErrorDescription = CType(results(5),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with no user state.
    ''' </summary>
    Public Overloads Sub GetPriceForInternalFullAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.GetPriceForInternalFullAddressUsersAsync(Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based price request; the prices come back through
    ''' GetPriceForInternalFullAddressUsersCompletedEventArgs.
    ''' </summary>
    Public Overloads Sub GetPriceForInternalFullAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Delegate cached after the first call.
        If (Me.GetPriceForInternalFullAddressUsersOperationCompleted Is Nothing) Then
            Me.GetPriceForInternalFullAddressUsersOperationCompleted = AddressOf Me.OnGetPriceForInternalFullAddressUsersOperationCompleted
        End If
        ' The argument order matches GetPriceForInternalFullAddressUsers, whose attributes define
        ' the message.
        Me.InvokeAsync("GetPriceForInternalFullAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForInternalFullAddressUsersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for full-address user pricing.
    ''' </summary>
    Private Sub OnGetPriceForInternalFullAddressUsersOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetPriceForInternalFullAddressUsersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps reply slots 0 to 5 for the event handlers.
            RaiseEvent GetPriceForInternalFullAddressUsersCompleted(Me, New GetPriceForInternalFullAddressUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same ten-argument request and six-slot reply as GetPriceForInternalFullAddressUsers, sent
    ''' under its own action name, so code that reads one of these price replies can read this one
    ''' with the same indices.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForInternalThoroughfareAddressUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPriceForInternalThoroughfareAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("GetPriceForInternalThoroughfareAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Slot 1 is the customer price and slot 2 the reseller price, as in the full-address call.
        PriceToCustomer = CType(results(1),Double)
        PriceToReseller = CType(results(2),Double)
        PriceDescToCustomer = CType(results(3),String)
        PriceDescToReseller = CType(results(4),String)
        ' Slot 5 carries the error text.
        ErrorDescription = CType(results(5),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking start; the four price outputs are sent with the values given here.
    ''' </summary>
    Public Function BeginGetPriceForInternalThoroughfareAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetPriceForInternalThoroughfareAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Waits for the reply and unpacks it with the same index map as the blocking form.
    ''' </summary>
    Public Function EndGetPriceForInternalThoroughfareAddressUsers(ByVal asyncResult As System.IAsyncResult, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        PriceToCustomer = CType(results(1),Double)
        PriceToReseller = CType(results(2),Double)
        PriceDescToCustomer = CType(results(3),String)
        PriceDescToReseller = CType(results(4),String)
        ErrorDescription = CType(results(5),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as user state.
    ''' </summary>
    Public Overloads Sub GetPriceForInternalThoroughfareAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.GetPriceForInternalThoroughfareAddressUsersAsync(Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based form that reports through GetPriceForInternalThoroughfareAddressUsersCompleted.
    ''' </summary>
    Public Overloads Sub GetPriceForInternalThoroughfareAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' One delegate per proxy instance for this operation.
        If (Me.GetPriceForInternalThoroughfareAddressUsersOperationCompleted Is Nothing) Then
            Me.GetPriceForInternalThoroughfareAddressUsersOperationCompleted = AddressOf Me.OnGetPriceForInternalThoroughfareAddressUsersOperationCompleted
        End If
        ' Sends the same ten values as the blocking call.
        Me.InvokeAsync("GetPriceForInternalThoroughfareAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForInternalThoroughfareAddressUsersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the thoroughfare price event if anyone is listening.
    ''' </summary>
    Private Sub OnGetPriceForInternalThoroughfareAddressUsersOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetPriceForInternalThoroughfareAddressUsersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args read the same six slots.
            RaiseEvent GetPriceForInternalThoroughfareAddressUsersCompleted(Me, New GetPriceForInternalThoroughfareAddressUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Third user price operation, with the same argument list and reply layout; only the operation
    ''' name differs. Example: a reply array of True, 10.0, 8.0, two description strings and an
    ''' error string gives a return value of True, PriceToCustomer 10.0 and PriceToReseller 8.0.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForInternalPostzonAddressUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPriceForInternalPostzonAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("GetPriceForInternalPostzonAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Unboxing order: slot 1 goes to PriceToCustomer and slot 2 to PriceToReseller.
        PriceToCustomer = CType(results(1),Double)
        PriceToReseller = CType(results(2),Double)
        PriceDescToCustomer = CType(results(3),String)
        PriceDescToReseller = CType(results(4),String)
        ' Error text from slot 5.
        ErrorDescription = CType(results(5),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the Postzon user price call.
    ''' </summary>
    Public Function BeginGetPriceForInternalPostzonAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetPriceForInternalPostzonAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Collects the Postzon price reply using the six-slot map.
    ''' </summary>
    Public Function EndGetPriceForInternalPostzonAddressUsers(ByVal asyncResult As System.IAsyncResult, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        PriceToCustomer = CType(results(1),Double)
        PriceToReseller = CType(results(2),Double)
        PriceDescToCustomer = CType(results(3),String)
        PriceDescToReseller = CType(results(4),String)
        ErrorDescription = CType(results(5),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload without userState.
    ''' </summary>
    Public Overloads Sub GetPriceForInternalPostzonAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.GetPriceForInternalPostzonAddressUsersAsync(Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based Postzon price request.
    ''' </summary>
    Public Overloads Sub GetPriceForInternalPostzonAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Lazy delegate creation.
        If (Me.GetPriceForInternalPostzonAddressUsersOperationCompleted Is Nothing) Then
            Me.GetPriceForInternalPostzonAddressUsersOperationCompleted = AddressOf Me.OnGetPriceForInternalPostzonAddressUsersOperationCompleted
        End If
        ' Arguments in the order of the synchronous method.
        Me.InvokeAsync("GetPriceForInternalPostzonAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForInternalPostzonAddressUsersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for Postzon user pricing.
    ''' </summary>
    Private Sub OnGetPriceForInternalPostzonAddressUsersOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetPriceForInternalPostzonAddressUsersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the typed args from the reply array.
            RaiseEvent GetPriceForInternalPostzonAddressUsersCompleted(Me, New GetPriceForInternalPostzonAddressUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Credit pack pricing takes one count, NoOfCredits, in place of NoUsers and NoAreas, so the
    ''' request has nine elements. The reply keeps the same six-slot layout as the user price calls:
    ''' Boolean, two prices, two descriptions and the error text.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForInternalFullAddressCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPriceForInternalFullAddressCreditPacks(ByVal Parameters As String, ByVal NoOfCredits As Long, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("GetPriceForInternalFullAddressCreditPacks", New Object() {Parameters, NoOfCredits, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Dropping an input does not move any reply index, because inputs never occupy reply
        ' slots.
        PriceToCustomer = CType(results(1),Double)
        PriceToReseller = CType(results(2),Double)
        PriceDescToCustomer = CType(results(3),String)
        PriceDescToReseller = CType(results(4),String)
        ' Slot 5 is ErrorDescription.
        ErrorDescription = CType(results(5),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form; NoOfCredits is the second element sent.
    ''' </summary>
    Public Function BeginGetPriceForInternalFullAddressCreditPacks(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetPriceForInternalFullAddressCreditPacks", New Object() {Parameters, NoOfCredits, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Same unpacking as the blocking credit pack price call.
    ''' </summary>
    Public Function EndGetPriceForInternalFullAddressCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        PriceToCustomer = CType(results(1),Double)
        PriceToReseller = CType(results(2),Double)
        PriceDescToCustomer = CType(results(3),String)
        PriceDescToReseller = CType(results(4),String)
        ErrorDescription = CType(results(5),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing.
    ''' </summary>
    Public Overloads Sub GetPriceForInternalFullAddressCreditPacksAsync(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.GetPriceForInternalFullAddressCreditPacksAsync(Parameters, NoOfCredits, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based credit pack pricing.
    ''' </summary>
    Public Overloads Sub GetPriceForInternalFullAddressCreditPacksAsync(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Creates the delegate once.
        If (Me.GetPriceForInternalFullAddressCreditPacksOperationCompleted Is Nothing) Then
            Me.GetPriceForInternalFullAddressCreditPacksOperationCompleted = AddressOf Me.OnGetPriceForInternalFullAddressCreditPacksOperationCompleted
        End If
        ' Nine values, in the blocking method's order.
        Me.InvokeAsync("GetPriceForInternalFullAddressCreditPacks", New Object() {Parameters, NoOfCredits, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForInternalFullAddressCreditPacksOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler for internal credit pack price replies.
    ''' </summary>
    Private Sub OnGetPriceForInternalFullAddressCreditPacksOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetPriceForInternalFullAddressCreditPacksCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Typed args over the six reply slots.
            RaiseEvent GetPriceForInternalFullAddressCreditPacksCompleted(Me, New GetPriceForInternalFullAddressCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Purchase call. The inputs are Parameters, NoOfCredits, CustomerAccountID and the reseller
    ''' fields; the outputs are SummaryDescription, PaymentNeededToUs and ErrorDescription. The
    ''' reply array has four slots: 0 Boolean, 1 SummaryDescription, 2 PaymentNeededToUs, 3
    ''' ErrorDescription. Each call sends a separate request, and the proxy keeps no record of
    ''' earlier purchases.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseInternalCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function PurchaseInternalCreditPacks(ByVal Parameters As String, ByVal NoOfCredits As Long, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("PurchaseInternalCreditPacks", New Object() {Parameters, NoOfCredits, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Slot 1 is the summary text, which comes before the payment in the parameter list.
        SummaryDescription = CType(results(1),String)
        ' Slot 2 is the payment amount, as a Double.
        PaymentNeededToUs = CType(results(2),Double)
        ' Slot 3 is the error text.
        ErrorDescription = CType(results(3),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the internal credit pack purchase.
    ''' </summary>
    Public Function BeginPurchaseInternalCreditPacks(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("PurchaseInternalCreditPacks", New Object() {Parameters, NoOfCredits, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks slots 1 to 3 into SummaryDescription, PaymentNeededToUs and ErrorDescription after
    ''' waiting for the reply.
    ''' </summary>
    Public Function EndPurchaseInternalCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        SummaryDescription = CType(results(1),String)
        PaymentNeededToUs = CType(results(2),Double)
        ErrorDescription = CType(results(3),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with no user state.
    ''' </summary>
    Public Overloads Sub PurchaseInternalCreditPacksAsync(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.PurchaseInternalCreditPacksAsync(Parameters, NoOfCredits, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based purchase, completing through PurchaseInternalCreditPacksCompleted. CancelAsync
    ''' stops the proxy from waiting, but a request that was already sent may still reach the
    ''' service.
    ''' </summary>
    Public Overloads Sub PurchaseInternalCreditPacksAsync(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Delegate created on first use.
        If (Me.PurchaseInternalCreditPacksOperationCompleted Is Nothing) Then
            Me.PurchaseInternalCreditPacksOperationCompleted = AddressOf Me.OnPurchaseInternalCreditPacksOperationCompleted
        End If
        ' Eight values, in the order of PurchaseInternalCreditPacks.
        Me.InvokeAsync("PurchaseInternalCreditPacks", New Object() {Parameters, NoOfCredits, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseInternalCreditPacksOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for internal credit pack purchases.
    ''' </summary>
    Private Sub OnPurchaseInternalCreditPacksOperationCompleted(ByVal arg As Object)
        If (Not (Me.PurchaseInternalCreditPacksCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args expose the four reply slots.
            RaiseEvent PurchaseInternalCreditPacksCompleted(Me, New PurchaseInternalCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' User purchase call. Renewall is a Boolean input sent third, after NoOfUsers. Only
    ''' PaymentNeededToUs and ErrorDescription are ByRef, so the reply has three slots: 0 Boolean, 1
    ''' payment, 2 error text. Unlike the credit pack purchases, there is no summary string.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseInternalFullUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function PurchaseInternalFullUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("PurchaseInternalFullUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' With no SummaryDescription, PaymentNeededToUs moves up to slot 1.
        PaymentNeededToUs = CType(results(1),Double)
        ' ErrorDescription is slot 2 in all three user purchase calls.
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form; Renewall is serialized as an XML boolean element.
    ''' </summary>
    Public Function BeginPurchaseInternalFullUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("PurchaseInternalFullUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads slot 1 into PaymentNeededToUs and slot 2 into ErrorDescription.
    ''' </summary>
    Public Function EndPurchaseInternalFullUsers(ByVal asyncResult As System.IAsyncResult, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        PaymentNeededToUs = CType(results(1),Double)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing.
    ''' </summary>
    Public Overloads Sub PurchaseInternalFullUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.PurchaseInternalFullUsersAsync(Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based full user purchase.
    ''' </summary>
    Public Overloads Sub PurchaseInternalFullUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' One-time delegate creation.
        If (Me.PurchaseInternalFullUsersOperationCompleted Is Nothing) Then
            Me.PurchaseInternalFullUsersOperationCompleted = AddressOf Me.OnPurchaseInternalFullUsersOperationCompleted
        End If
        ' The argument order matches the blocking call.
        Me.InvokeAsync("PurchaseInternalFullUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseInternalFullUsersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler for full user purchase replies.
    ''' </summary>
    Private Sub OnPurchaseInternalFullUsersOperationCompleted(ByVal arg As Object)
        If (Not (Me.PurchaseInternalFullUsersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Typed args over the three reply slots.
            RaiseEvent PurchaseInternalFullUsersCompleted(Me, New PurchaseInternalFullUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same request and three-slot reply as PurchaseInternalFullUsers, sent under the thoroughfare
    ''' action name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseInternalThoroughfareUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function PurchaseInternalThoroughfareUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("PurchaseInternalThoroughfareUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Payment in slot 1.
        PaymentNeededToUs = CType(results(1),Double)
        ' Error text in slot 2.
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the thoroughfare user purchase.
    ''' </summary>
    Public Function BeginPurchaseInternalThoroughfareUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("PurchaseInternalThoroughfareUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Completes the thoroughfare purchase and unpacks its two outputs.
    ''' </summary>
    Public Function EndPurchaseInternalThoroughfareUsers(ByVal asyncResult As System.IAsyncResult, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        PaymentNeededToUs = CType(results(1),Double)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload without userState.
    ''' </summary>
    Public Overloads Sub PurchaseInternalThoroughfareUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.PurchaseInternalThoroughfareUsersAsync(Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based thoroughfare user purchase.
    ''' </summary>
    Public Overloads Sub PurchaseInternalThoroughfareUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Delegate built once.
        If (Me.PurchaseInternalThoroughfareUsersOperationCompleted Is Nothing) Then
            Me.PurchaseInternalThoroughfareUsersOperationCompleted = AddressOf Me.OnPurchaseInternalThoroughfareUsersOperationCompleted
        End If
        ' Same eight values as the blocking form.
        Me.InvokeAsync("PurchaseInternalThoroughfareUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseInternalThoroughfareUsersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for this purchase.
    ''' </summary>
    Private Sub OnPurchaseInternalThoroughfareUsersOperationCompleted(ByVal arg As Object)
        If (Not (Me.PurchaseInternalThoroughfareUsersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the reply array in typed args.
            RaiseEvent PurchaseInternalThoroughfareUsersCompleted(Me, New PurchaseInternalThoroughfareUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Third user purchase, identical in shape to the other two. The action here is spelled PostZon
    ''' with a capital Z, while the internal user price operation uses Postzon. Invoke matches these
    ''' names exactly, so keep each spelling as it is.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseInternalPostZonUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function PurchaseInternalPostZonUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("PurchaseInternalPostZonUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Payment in slot 1.
        PaymentNeededToUs = CType(results(1),Double)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the PostZon user purchase.
    ''' </summary>
    Public Function BeginPurchaseInternalPostZonUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("PurchaseInternalPostZonUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' End form with the same two-output map.
    ''' </summary>
    Public Function EndPurchaseInternalPostZonUsers(ByVal asyncResult As System.IAsyncResult, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        PaymentNeededToUs = CType(results(1),Double)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing.
    ''' </summary>
    Public Overloads Sub PurchaseInternalPostZonUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.PurchaseInternalPostZonUsersAsync(Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based PostZon user purchase.
    ''' </summary>
    Public Overloads Sub PurchaseInternalPostZonUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Lazily creates the delegate.
        If (Me.PurchaseInternalPostZonUsersOperationCompleted Is Nothing) Then
            Me.PurchaseInternalPostZonUsersOperationCompleted = AddressOf Me.OnPurchaseInternalPostZonUsersOperationCompleted
        End If
        ' Eight values in the blocking order.
        Me.InvokeAsync("PurchaseInternalPostZonUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseInternalPostZonUsersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the PostZon user purchase.
    ''' </summary>
    Private Sub OnPurchaseInternalPostZonUsersOperationCompleted(ByVal arg As Object)
        If (Not (Me.PurchaseInternalPostZonUsersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Typed args over slots 0 to 2.
            RaiseEvent PurchaseInternalPostZonUsersCompleted(Me, New PurchaseInternalPostZonUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Web credit pack prices come back as one string, PricesXML, rather than as separate numbers.
    ''' The request is Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword,
    ''' ErrorDescription, and the reply is 0 Boolean, 1 PricesXML, 2 ErrorDescription. The XML text
    ''' is handed to the caller without being parsed.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForWebFullAddressCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPriceForWebFullAddressCreditPacks(ByVal Parameters As String, ByRef PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("GetPriceForWebFullAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Slot 1 is the price list string. The caller's incoming PricesXML value is sent first and
        ' then replaced.
        PricesXML = CType(results(1),String)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form; the XML string is read later from EndGetPriceForWebFullAddressCreditPacks.
    ''' </summary>
    Public Function BeginGetPriceForWebFullAddressCreditPacks(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetPriceForWebFullAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns slot 0 and fills PricesXML and ErrorDescription from slots 1 and 2.
    ''' </summary>
    Public Function EndGetPriceForWebFullAddressCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef PricesXML As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        PricesXML = CType(results(1),String)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with no user state.
    ''' </summary>
    Public Overloads Sub GetPriceForWebFullAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.GetPriceForWebFullAddressCreditPacksAsync(Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based web price request; the price list arrives as the event args' PricesXML property.
    ''' </summary>
    Public Overloads Sub GetPriceForWebFullAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Delegate created on the first call.
        If (Me.GetPriceForWebFullAddressCreditPacksOperationCompleted Is Nothing) Then
            Me.GetPriceForWebFullAddressCreditPacksOperationCompleted = AddressOf Me.OnGetPriceForWebFullAddressCreditPacksOperationCompleted
        End If
        ' Five values, in the blocking method's order.
        Me.InvokeAsync("GetPriceForWebFullAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForWebFullAddressCreditPacksOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler for web full-address price replies.
    ''' </summary>
    Private Sub OnGetPriceForWebFullAddressCreditPacksOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetPriceForWebFullAddressCreditPacksCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the three reply slots.
            RaiseEvent GetPriceForWebFullAddressCreditPacksCompleted(Me, New GetPriceForWebFullAddressCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same five-argument request and three-slot reply as the web full-address price call, under
    ''' the thoroughfare action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForWebThoroughfareAddressCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPriceForWebThoroughfareAddressCreditPacks(ByVal Parameters As String, ByRef PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("GetPriceForWebThoroughfareAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Price XML from slot 1.
        PricesXML = CType(results(1),String)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the web thoroughfare price call.
    ''' </summary>
    Public Function BeginGetPriceForWebThoroughfareAddressCreditPacks(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetPriceForWebThoroughfareAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Waits, then maps slots 1 and 2 onto PricesXML and ErrorDescription.
    ''' </summary>
    Public Function EndGetPriceForWebThoroughfareAddressCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef PricesXML As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        PricesXML = CType(results(1),String)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload without userState.
    ''' </summary>
    Public Overloads Sub GetPriceForWebThoroughfareAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.GetPriceForWebThoroughfareAddressCreditPacksAsync(Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based web thoroughfare price request.
    ''' </summary>
    Public Overloads Sub GetPriceForWebThoroughfareAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' One-time delegate creation.
        If (Me.GetPriceForWebThoroughfareAddressCreditPacksOperationCompleted Is Nothing) Then
            Me.GetPriceForWebThoroughfareAddressCreditPacksOperationCompleted = AddressOf Me.OnGetPriceForWebThoroughfareAddressCreditPacksOperationCompleted
        End If
        ' Argument order matches the blocking call.
        Me.InvokeAsync("GetPriceForWebThoroughfareAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForWebThoroughfareAddressCreditPacksOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for web thoroughfare prices.
    ''' </summary>
    Private Sub OnGetPriceForWebThoroughfareAddressCreditPacksOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetPriceForWebThoroughfareAddressCreditPacksCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Typed args over three slots.
            RaiseEvent GetPriceForWebThoroughfareAddressCreditPacksCompleted(Me, New GetPriceForWebThoroughfareAddressCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Third web price operation, with the same layout as the other two: price XML in slot 1 and
    ''' error text in slot 2.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForWebPostZonAddressCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPriceForWebPostZonAddressCreditPacks(ByVal Parameters As String, ByRef PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("GetPriceForWebPostZonAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' PricesXML replaced from slot 1.
        PricesXML = CType(results(1),String)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the web PostZon price call.
    ''' </summary>
    Public Function BeginGetPriceForWebPostZonAddressCreditPacks(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetPriceForWebPostZonAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' End form using the same slot map.
    ''' </summary>
    Public Function EndGetPriceForWebPostZonAddressCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef PricesXML As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        PricesXML = CType(results(1),String)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing.
    ''' </summary>
    Public Overloads Sub GetPriceForWebPostZonAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.GetPriceForWebPostZonAddressCreditPacksAsync(Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based web PostZon price request.
    ''' </summary>
    Public Overloads Sub GetPriceForWebPostZonAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Builds the delegate lazily.
        If (Me.GetPriceForWebPostZonAddressCreditPacksOperationCompleted Is Nothing) Then
            Me.GetPriceForWebPostZonAddressCreditPacksOperationCompleted = AddressOf Me.OnGetPriceForWebPostZonAddressCreditPacksOperationCompleted
        End If
        ' Five values, as in the blocking form.
        Me.InvokeAsync("GetPriceForWebPostZonAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForWebPostZonAddressCreditPacksOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler for web PostZon price replies.
    ''' </summary>
    Private Sub OnGetPriceForWebPostZonAddressCreditPacksOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetPriceForWebPostZonAddressCreditPacksCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Typed args over slots 0 to 2.
            RaiseEvent GetPriceForWebPostZonAddressCreditPacksCompleted(Me, New GetPriceForWebPostZonAddressCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Web credit pack purchase. LineNoFromPrices is a Long input sent second, and
    ''' CustomerAccountID follows the two outputs. The outputs and slots match
    ''' PurchaseInternalCreditPacks: 1 SummaryDescription, 2 PaymentNeededToUs, 3 ErrorDescription.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseWebFullCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function PurchaseWebFullCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("PurchaseWebFullCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Summary text from slot 1.
        SummaryDescription = CType(results(1),String)
        ' Payment as a Double from slot 2.
        PaymentNeededToUs = CType(results(2),Double)
        ' Error text from slot 3.
        ErrorDescription = CType(results(3),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the web full credit pack purchase.
    ''' </summary>
    Public Function BeginPurchaseWebFullCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("PurchaseWebFullCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the three outputs after EndInvoke returns.
    ''' </summary>
    Public Function EndPurchaseWebFullCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        SummaryDescription = CType(results(1),String)
        PaymentNeededToUs = CType(results(2),Double)
        ErrorDescription = CType(results(3),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with no user state.
    ''' </summary>
    Public Overloads Sub PurchaseWebFullCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.PurchaseWebFullCreditPacksAsync(Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based web full credit pack purchase.
    ''' </summary>
    Public Overloads Sub PurchaseWebFullCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Delegate created on first use.
        If (Me.PurchaseWebFullCreditPacksOperationCompleted Is Nothing) Then
            Me.PurchaseWebFullCreditPacksOperationCompleted = AddressOf Me.OnPurchaseWebFullCreditPacksOperationCompleted
        End If
        ' Eight values, in the blocking method's order.
        Me.InvokeAsync("PurchaseWebFullCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseWebFullCreditPacksOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for web full purchases.
    ''' </summary>
    Private Sub OnPurchaseWebFullCreditPacksOperationCompleted(ByVal arg As Object)
        If (Not (Me.PurchaseWebFullCreditPacksCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Typed args over four slots.
            RaiseEvent PurchaseWebFullCreditPacksCompleted(Me, New PurchaseWebFullCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same request and four-slot reply as PurchaseWebFullCreditPacks, under the thoroughfare
    ''' action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseWebThoroughfareCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function PurchaseWebThoroughfareCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("PurchaseWebThoroughfareCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Slot 1 summary, slot 2 payment, slot 3 error text.
        SummaryDescription = CType(results(1),String)
        PaymentNeededToUs = CType(results(2),Double)
        ErrorDescription = CType(results(3),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the web thoroughfare purchase.
    ''' </summary>
    Public Function BeginPurchaseWebThoroughfareCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("PurchaseWebThoroughfareCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' End form; same three outputs.
    ''' </summary>
    Public Function EndPurchaseWebThoroughfareCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        SummaryDescription = CType(results(1),String)
        PaymentNeededToUs = CType(results(2),Double)
        ErrorDescription = CType(results(3),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload without userState.
    ''' </summary>
    Public Overloads Sub PurchaseWebThoroughfareCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.PurchaseWebThoroughfareCreditPacksAsync(Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based web thoroughfare purchase.
    ''' </summary>
    Public Overloads Sub PurchaseWebThoroughfareCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Lazy delegate creation.
        If (Me.PurchaseWebThoroughfareCreditPacksOperationCompleted Is Nothing) Then
            Me.PurchaseWebThoroughfareCreditPacksOperationCompleted = AddressOf Me.OnPurchaseWebThoroughfareCreditPacksOperationCompleted
        End If
        ' Argument order matches the blocking form.
        Me.InvokeAsync("PurchaseWebThoroughfareCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseWebThoroughfareCreditPacksOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for web thoroughfare purchases.
    ''' </summary>
    Private Sub OnPurchaseWebThoroughfareCreditPacksOperationCompleted(ByVal arg As Object)
        If (Not (Me.PurchaseWebThoroughfareCreditPacksCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the four reply slots.
            RaiseEvent PurchaseWebThoroughfareCreditPacksCompleted(Me, New PurchaseWebThoroughfareCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Third web purchase, in the same shape as the other two, under the PostZon action name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseWebPostZonCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function PurchaseWebPostZonCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("PurchaseWebPostZonCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Slot 1 summary text.
        SummaryDescription = CType(results(1),String)
        PaymentNeededToUs = CType(results(2),Double)
        ErrorDescription = CType(results(3),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the web PostZon purchase.
    ''' </summary>
    Public Function BeginPurchaseWebPostZonCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("PurchaseWebPostZonCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' End form with the four-slot map.
    ''' </summary>
    Public Function EndPurchaseWebPostZonCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        SummaryDescription = CType(results(1),String)
        PaymentNeededToUs = CType(results(2),Double)
        ErrorDescription = CType(results(3),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with Nothing.
    ''' </summary>
    Public Overloads Sub PurchaseWebPostZonCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.PurchaseWebPostZonCreditPacksAsync(Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based web PostZon purchase.
    ''' </summary>
    Public Overloads Sub PurchaseWebPostZonCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Delegate built once.
        If (Me.PurchaseWebPostZonCreditPacksOperationCompleted Is Nothing) Then
            Me.PurchaseWebPostZonCreditPacksOperationCompleted = AddressOf Me.OnPurchaseWebPostZonCreditPacksOperationCompleted
        End If
        ' Eight values, in the blocking order.
        Me.InvokeAsync("PurchaseWebPostZonCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseWebPostZonCreditPacksOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for web PostZon purchases.
    ''' </summary>
    Private Sub OnPurchaseWebPostZonCreditPacksOperationCompleted(ByVal arg As Object)
        If (Not (Me.PurchaseWebPostZonCreditPacksCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Typed args over slots 0 to 3.
            RaiseEvent PurchaseWebPostZonCreditPacksCompleted(Me, New PurchaseWebPostZonCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' AreaList is an input and ListOfAdjacentAreas a ByRef output; both are plain strings whose
    ''' separators are set by the service. The reply array is 0 Boolean, 1 ListOfAdjacentAreas, 2
    ''' ErrorDescription.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAdjacentPostcodeAreas", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetAdjacentPostcodeAreas(ByVal Parameters As String, ByVal AreaList As String, ByRef ListOfAdjacentAreas As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.Invoke("GetAdjacentPostcodeAreas", New Object() {Parameters, AreaList, ListOfAdjacentAreas, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
        ' Slot 1 replaces the caller's ListOfAdjacentAreas, which was also sent as the third
        ' request element.
        ListOfAdjacentAreas = CType(results(1),String)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form; the adjacent list is read later from EndGetAdjacentPostcodeAreas.
    ''' </summary>
    Public Function BeginGetAdjacentPostcodeAreas(ByVal Parameters As String, ByVal AreaList As String, ByVal ListOfAdjacentAreas As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetAdjacentPostcodeAreas", New Object() {Parameters, AreaList, ListOfAdjacentAreas, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Maps slots 1 and 2 onto the list and the error text and returns slot 0.
    ''' </summary>
    Public Function EndGetAdjacentPostcodeAreas(ByVal asyncResult As System.IAsyncResult, ByRef ListOfAdjacentAreas As String, ByRef ErrorDescription As String) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ListOfAdjacentAreas = CType(results(1),String)
        ErrorDescription = CType(results(2),String)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload without userState.
    ''' </summary>
    Public Overloads Sub GetAdjacentPostcodeAreasAsync(ByVal Parameters As String, ByVal AreaList As String, ByVal ListOfAdjacentAreas As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
        Me.GetAdjacentPostcodeAreasAsync(Parameters, AreaList, ListOfAdjacentAreas, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based adjacent area lookup; the list arrives as the event args' ListOfAdjacentAreas.
    ''' </summary>
    Public Overloads Sub GetAdjacentPostcodeAreasAsync(ByVal Parameters As String, ByVal AreaList As String, ByVal ListOfAdjacentAreas As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
        ' Delegate created on the first call.
        If (Me.GetAdjacentPostcodeAreasOperationCompleted Is Nothing) Then
            Me.GetAdjacentPostcodeAreasOperationCompleted = AddressOf Me.OnGetAdjacentPostcodeAreasOperationCompleted
        End If
        ' Six values, in the blocking method's order.
        Me.InvokeAsync("GetAdjacentPostcodeAreas", New Object() {Parameters, AreaList, ListOfAdjacentAreas, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetAdjacentPostcodeAreasOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for adjacent area lookups.
    ''' </summary>
    Private Sub OnGetAdjacentPostcodeAreasOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetAdjacentPostcodeAreasCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the three reply slots.
            RaiseEvent GetAdjacentPostcodeAreasCompleted(Me, New GetAdjacentPostcodeAreasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Passes straight to the base: cancels the pending ...Async call that was started with this
    ''' same userState object. Any result property read from its completed event args then throws
    ''' InvalidOperationException instead of returning a value.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' An unset URL counts as not local.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' New System.Uri throws UriFormatException for a string that is not an absolute URI, so
        ' such a value ends here with an exception rather than a False result.
        Dim wsUri As System.Uri = New System.Uri(url)
        ' Port is the explicit port, or the scheme's default when none is given, so an HTTP URL
        ' without a port is checked as 80.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

''' <summary>
''' Serializable plus XmlType puts the record in the service's XML namespace. XmlSerializer writes
''' each public read/write property as an element named after it, so renaming a property changes the
''' element name the service receives.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
Public Class CustRecord

    ''' <summary>
    ''' Boolean, Long and Double fields default to False or 0 and are always serialized, so an unset
    ''' flag or number still reaches the service as False or 0.
    ''' </summary>
    Private cO_TestAccountField As Boolean

    Private cO_IDField As Long

    ''' <summary>
    ''' String fields start as Nothing. XmlSerializer leaves a Nothing string out of the message,
    ''' while an empty string is sent as an empty element.
    ''' </summary>
    Private cO_e_mail_addressField As String

    Private cO_PasswordField As String

    Private cO_COMPANYField As String

    Private cO_Contact_NameField As String

    Private cO_LINE1Field As String

    Private cO_LINE2Field As String

    Private cO_LINE3Field As String

    Private cO_TOWNField As String

    Private cO_COUNTYField As String

    Private cO_POSTCODEField As String

    Private cO_DataKey_For_Internal_useField As String

    Private cO_DataKey_For_Web_useField As String

    Private cO_COUNTRYField As String

    Private cO_VATNOField As String

    Private cO_PhoneField As String

    Private cO_FaxField As String

    Private cO_PostcodeAreasField As String

    Private cO_Spare_Flag1Field As Boolean

    Private cO_Spare_Flag2Field As Boolean

    Private cO_Spare_Flag3Field As Boolean

    Private cO_Spare_String1Field As String

    Private cO_Spare_String2Field As String

    Private cO_Spare_String3Field As String

    Private cO_Spare_String4Field As String

    Private cO_Spare_String5Field As String

    Private cO_Spare_Num1Field As Double

    Private cO_Spare_Num2Field As Double

    Private cO_Spare_Num3Field As Double

    Public Property CO_TestAccount() As Boolean
        Get
            Return Me.cO_TestAccountField
        End Get
        Set(ByVal value As Boolean)
            Me.cO_TestAccountField = value
        End Set
    End Property

    ''' <summary>
    ''' CO_ID is a Long; a new record sends 0 unless it is set.
    ''' </summary>
    Public Property CO_ID() As Long
        Get
            Return Me.cO_IDField
        End Get
        Set(ByVal value As Long)
            Me.cO_IDField = value
        End Set
    End Property

    Public Property CO_e_mail_address() As String
        Get
            Return Me.cO_e_mail_addressField
        End Get
        Set(ByVal value As String)
            Me.cO_e_mail_addressField = value
        End Set
    End Property

    Public Property CO_Password() As String
        Get
            Return Me.cO_PasswordField
        End Get
        Set(ByVal value As String)
            Me.cO_PasswordField = value
        End Set
    End Property

    Public Property CO_COMPANY() As String
        Get
            Return Me.cO_COMPANYField
        End Get
        Set(ByVal value As String)
            Me.cO_COMPANYField = value
        End Set
    End Property

    Public Property CO_Contact_Name() As String
        Get
            Return Me.cO_Contact_NameField
        End Get
        Set(ByVal value As String)
            Me.cO_Contact_NameField = value
        End Set
    End Property

    Public Property CO_LINE1() As String
        Get
            Return Me.cO_LINE1Field
        End Get
        Set(ByVal value As String)
            Me.cO_LINE1Field = value
        End Set
    End Property

    Public Property CO_LINE2() As String
        Get
            Return Me.cO_LINE2Field
        End Get
        Set(ByVal value As String)
            Me.cO_LINE2Field = value
        End Set
    End Property

    Public Property CO_LINE3() As String
        Get
            Return Me.cO_LINE3Field
        End Get
        Set(ByVal value As String)
            Me.cO_LINE3Field = value
        End Set
    End Property

    Public Property CO_TOWN() As String
        Get
            Return Me.cO_TOWNField
        End Get
        Set(ByVal value As String)
            Me.cO_TOWNField = value
        End Set
    End Property

    Public Property CO_COUNTY() As String
        Get
            Return Me.cO_COUNTYField
        End Get
        Set(ByVal value As String)
            Me.cO_COUNTYField = value
        End Set
    End Property

    Public Property CO_POSTCODE() As String
        Get
            Return Me.cO_POSTCODEField
        End Get
        Set(ByVal value As String)
            Me.cO_POSTCODEField = value
        End Set
    End Property

    Public Property CO_DataKey_For_Internal_use() As String
        Get
            Return Me.cO_DataKey_For_Internal_useField
        End Get
        Set(ByVal value As String)
            Me.cO_DataKey_For_Internal_useField = value
        End Set
    End Property

    Public Property CO_DataKey_For_Web_use() As String
        Get
            Return Me.cO_DataKey_For_Web_useField
        End Get
        Set(ByVal value As String)
            Me.cO_DataKey_For_Web_useField = value
        End Set
    End Property

    Public Property CO_COUNTRY() As String
        Get
            Return Me.cO_COUNTRYField
        End Get
        Set(ByVal value As String)
            Me.cO_COUNTRYField = value
        End Set
    End Property

    Public Property CO_VATNO() As String
        Get
            Return Me.cO_VATNOField
        End Get
        Set(ByVal value As String)
            Me.cO_VATNOField = value
        End Set
    End Property

    Public Property CO_Phone() As String
        Get
            Return Me.cO_PhoneField
        End Get
        Set(ByVal value As String)
            Me.cO_PhoneField = value
        End Set
    End Property

    Public Property CO_Fax() As String
        Get
            Return Me.cO_FaxField
        End Get
        Set(ByVal value As String)
            Me.cO_FaxField = value
        End Set
    End Property

    ''' <summary>
    ''' CO_PostcodeAreas is one string, serialized as given; this class does not split or check it.
    ''' </summary>
    Public Property CO_PostcodeAreas() As String
        Get
            Return Me.cO_PostcodeAreasField
        End Get
        Set(ByVal value As String)
            Me.cO_PostcodeAreasField = value
        End Set
    End Property

    Public Property CO_Spare_Flag1() As Boolean
        Get
            Return Me.cO_Spare_Flag1Field
        End Get
        Set(ByVal value As Boolean)
            Me.cO_Spare_Flag1Field = value
        End Set
    End Property

    Public Property CO_Spare_Flag2() As Boolean
        Get
            Return Me.cO_Spare_Flag2Field
        End Get
        Set(ByVal value As Boolean)
            Me.cO_Spare_Flag2Field = value
        End Set
    End Property

    Public Property CO_Spare_Flag3() As Boolean
        Get
            Return Me.cO_Spare_Flag3Field
        End Get
        Set(ByVal value As Boolean)
            Me.cO_Spare_Flag3Field = value
        End Set
    End Property

    Public Property CO_Spare_String1() As String
        Get
            Return Me.cO_Spare_String1Field
        End Get
        Set(ByVal value As String)
            Me.cO_Spare_String1Field = value
        End Set
    End Property

    Public Property CO_Spare_String2() As String
        Get
            Return Me.cO_Spare_String2Field
        End Get
        Set(ByVal value As String)
            Me.cO_Spare_String2Field = value
        End Set
    End Property

    Public Property CO_Spare_String3() As String
        Get
            Return Me.cO_Spare_String3Field
        End Get
        Set(ByVal value As String)
            Me.cO_Spare_String3Field = value
        End Set
    End Property

    Public Property CO_Spare_String4() As String
        Get
            Return Me.cO_Spare_String4Field
        End Get
        Set(ByVal value As String)
            Me.cO_Spare_String4Field = value
        End Set
    End Property

    Public Property CO_Spare_String5() As String
        Get
            Return Me.cO_Spare_String5Field
        End Get
        Set(ByVal value As String)
            Me.cO_Spare_String5Field = value
        End Set
    End Property

    ''' <summary>
    ''' The Double spare numbers are written even when unset, as 0.
    ''' </summary>
    Public Property CO_Spare_Num1() As Double
        Get
            Return Me.cO_Spare_Num1Field
        End Get
        Set(ByVal value As Double)
            Me.cO_Spare_Num1Field = value
        End Set
    End Property

    Public Property CO_Spare_Num2() As Double
        Get
            Return Me.cO_Spare_Num2Field
        End Get
        Set(ByVal value As Double)
            Me.cO_Spare_Num2Field = value
        End Set
    End Property

    Public Property CO_Spare_Num3() As Double
        Get
            Return Me.cO_Spare_Num3Field
        End Get
        Set(ByVal value As Double)
            Me.cO_Spare_Num3Field = value
        End Set
    End Property
End Class

''' <summary>
''' Typed event data for CustomerCreateCompleted. It holds the raw reply array and exposes its slots
''' as properties, each of which first rethrows any failure.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CustomerCreateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Reply array as InvokeAsync delivered it; it may be Nothing when the call failed or was
    ''' cancelled, in which case the properties throw before indexing it.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Friend, so only code in this assembly, the proxy's completion handler, creates these args;
    ''' the base class keeps the exception, cancelled flag and user state.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when the
            ' call failed, or otherwise an InvalidOperationException when it was cancelled, so
            ' only a completed reply reaches the cast.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property CustomerRecord() As CustRecord
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 1 is the customer record from the reply.
            Return CType(Me.results(1),CustRecord)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 2 is the error text.
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for CustomerUpdateCompleted, with the same three slots as the create args.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CustomerUpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Called only by OnCustomerUpdateOperationCompleted.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' A failed or cancelled update throws here rather than returning a default value.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property CustomerRecord() As CustRecord
        Get
            Me.RaiseExceptionIfNecessary
            ' Updated record from slot 1.
            Return CType(Me.results(1),CustRecord)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 2.
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for CustomerGetCompleted, reading slots 0 to 2.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CustomerGetCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' The stored array is the same one the proxy received; no copy is made here.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Rethrows the call's failure before any slot is read.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property CustomerRecord() As CustRecord
        Get
            Me.RaiseExceptionIfNecessary
            ' Fetched record from slot 1.
            Return CType(Me.results(1),CustRecord)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 2.
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for DoCommandCompleted; it has two slots, the String result and the error text.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class DoCommandCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Built by OnDoCommandOperationCompleted from InvokeCompletedEventArgs.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            ' Throws first for a failed or cancelled DoCommand.
            Me.RaiseExceptionIfNecessary
            ' Unlike the record args, slot 0 is a String.
            Return CType(Me.results(0),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' ErrorDescription is slot 1 here, the only ByRef output.
            Return CType(Me.results(1),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for CustomerGetListCompleted, with the same two slots as DoCommand's args.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CustomerGetListCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Stores the reply array for the properties below.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            ' Rethrows any failure before returning the list.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 1.
            Return CType(Me.results(1),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for CustomerGetLicenseSummaryCompleted, with five slots.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CustomerGetLicenseSummaryCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Created once per completed license summary call.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Every property here checks for failure first, so reading only CustomerDisplay still
            ' throws for a failed call.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property CustomerDisplay() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' CustomerDisplay from slot 1.
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property AdminDisplay() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' AdminDisplay from slot 2.
            Return CType(Me.results(2),String)
        End Get
    End Property

    Public ReadOnly Property ExtraInfo() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' ExtraInfo from slot 3.
            Return CType(Me.results(3),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' ErrorDescription from slot 4, the last ByRef parameter.
            Return CType(Me.results(4),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for the full-address user price call, with six slots.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForInternalFullAddressUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Holds the reply for the price properties.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Failure or cancellation throws here.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PriceToCustomer() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Customer price, unboxed from slot 1.
            Return CType(Me.results(1),Double)
        End Get
    End Property

    Public ReadOnly Property PriceToReseller() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Reseller price from slot 2.
            Return CType(Me.results(2),Double)
        End Get
    End Property

    Public ReadOnly Property PriceDescToCustomer() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Customer price description from slot 3.
            Return CType(Me.results(3),String)
        End Get
    End Property

    Public ReadOnly Property PriceDescToReseller() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Reseller price description from slot 4.
            Return CType(Me.results(4),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 5.
            Return CType(Me.results(5),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for the thoroughfare user price call, with the same six slots as the full-address
''' args.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForInternalThoroughfareAddressUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Stores the reply array.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Rethrows before reading the Boolean.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PriceToCustomer() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 1, the customer price.
            Return CType(Me.results(1),Double)
        End Get
    End Property

    Public ReadOnly Property PriceToReseller() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 2, the reseller price.
            Return CType(Me.results(2),Double)
        End Get
    End Property

    Public ReadOnly Property PriceDescToCustomer() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 3, the customer description.
            Return CType(Me.results(3),String)
        End Get
    End Property

    Public ReadOnly Property PriceDescToReseller() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 4, the reseller description.
            Return CType(Me.results(4),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 5, the error text.
            Return CType(Me.results(5),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for the Postzon user price call, again with six slots.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForInternalPostzonAddressUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Built by OnGetPriceForInternalPostzonAddressUsersOperationCompleted.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws for a failed or cancelled call.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PriceToCustomer() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Customer price from slot 1.
            Return CType(Me.results(1),Double)
        End Get
    End Property

    Public ReadOnly Property PriceToReseller() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Reseller price from slot 2.
            Return CType(Me.results(2),Double)
        End Get
    End Property

    Public ReadOnly Property PriceDescToCustomer() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Customer description from slot 3.
            Return CType(Me.results(3),String)
        End Get
    End Property

    Public ReadOnly Property PriceDescToReseller() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Reseller description from slot 4.
            Return CType(Me.results(4),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 5.
            Return CType(Me.results(5),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for internal credit pack pricing; the NoOfCredits input does not change the six-slot
''' layout.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForInternalFullAddressCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Keeps the reply array as delivered.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Rethrows first.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PriceToCustomer() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 1, the customer price.
            Return CType(Me.results(1),Double)
        End Get
    End Property

    Public ReadOnly Property PriceToReseller() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 2, the reseller price.
            Return CType(Me.results(2),Double)
        End Get
    End Property

    Public ReadOnly Property PriceDescToCustomer() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 3, the customer description.
            Return CType(Me.results(3),String)
        End Get
    End Property

    Public ReadOnly Property PriceDescToReseller() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 4, the reseller description.
            Return CType(Me.results(4),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Slot 5, the error text.
            Return CType(Me.results(5),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for the internal credit pack purchase, with four slots.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseInternalCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Created by the purchase completion handler.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' A failed purchase throws here, before the Boolean is read.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property SummaryDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Summary text from slot 1.
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Payment amount from slot 2.
            Return CType(Me.results(2),Double)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 3.
            Return CType(Me.results(3),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for the full user purchase, with three slots and no summary string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseInternalFullUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Stores the reply.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Rethrows any failure.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Payment from slot 1, since there is no summary slot before it.
            Return CType(Me.results(1),Double)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 2.
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for the thoroughfare user purchase, in the same three-slot shape.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseInternalThoroughfareUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Built by its completion handler.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws for failure or cancellation.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Payment from slot 1.
            Return CType(Me.results(1),Double)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 2.
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for the PostZon user purchase, in the same three-slot shape.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseInternalPostZonUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Stores the reply array.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Rethrows first.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Payment from slot 1.
            Return CType(Me.results(1),Double)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 2.
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for web full-address price lists, with three slots.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForWebFullAddressCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Built by its completion handler.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws for failure or cancellation.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PricesXML() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Price list XML from slot 1, returned as text.
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 2.
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for web thoroughfare price lists, with the same three slots.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForWebThoroughfareAddressCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Stores the reply array.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Rethrows before reading.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PricesXML() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Price XML from slot 1.
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 2.
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for web PostZon price lists, with the same three slots.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForWebPostZonAddressCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Built by its completion handler.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws for a failed call.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PricesXML() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Price XML from slot 1.
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 2.
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Event data for the web full credit pack purchase, with four slots like the internal credit pack
''' purchase.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseWebFullCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    ''' <summary>
    ''' Stores the reply array.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Rethrows first.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property SummaryDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Summary text from slot 1.
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Payment amount from slot 2.
            Return CType(Me.results(2),Double)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 3.
            Return CType(Me.results(3),String)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseWebThoroughfareCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Reply array for the web thoroughfare purchase.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Created by OnPurchaseWebThoroughfareCreditPacksOperationCompleted.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Failure or cancellation throws here.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property SummaryDescription() As String
        Get
            ' Rethrows before the summary in slot 1 is read.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            ' Payment in slot 2; reading it after a failure throws, as for every property here.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),Double)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 3.
            Return CType(Me.results(3),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseWebPostZonCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Reply array for the web PostZon purchase, with four slots.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Built by its completion handler.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Rethrows first.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property SummaryDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Summary text from slot 1.
            Return CType(Me.results(1),String)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' Payment from slot 2.
            Return CType(Me.results(2),Double)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 3.
            Return CType(Me.results(3),String)
        End Get
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetAdjacentPostcodeAreasCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Reply array for the adjacent area lookup, with three slots.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Created by OnGetAdjacentPostcodeAreasOperationCompleted.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws for failure or cancellation.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property ListOfAdjacentAreas() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Adjacent area list string from slot 1.
            Return CType(Me.results(1),String)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Error text from slot 2.
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class
