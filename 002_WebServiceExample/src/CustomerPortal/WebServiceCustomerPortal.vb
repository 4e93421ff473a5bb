Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CustomerPortal
    
    ''' <summary>
    ''' Client for the reseller service. Each operation has four entry points: a blocking call, a
    ''' Begin/End pair, and two event-based ...Async overloads. All four send the same positional
    ''' object array. That array's order and length must match the parameters of the blocking method
    ''' whose name is passed as the first string, because the base class reads the SOAP metadata
    ''' from that method. Renaming a blocking method without changing its string breaks all four
    ''' entry points.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServiceCustomerPortalSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class WebServiceCustomerPortal
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion delegate per operation. Each is Nothing until the first ...Async call of
        ''' that operation, then reused for every later call on this instance.
        ''' </summary>
        Private CustomerCreateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds the callback that routes CustomerUpdate completions to
        ''' OnCustomerUpdateOperationCompleted. Only the six-argument CustomerUpdateAsync assigns
        ''' it.
        ''' </summary>
        Private CustomerUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Routes CustomerGet completions to OnCustomerGetOperationCompleted once CustomerGetAsync
        ''' has run on this instance.
        ''' </summary>
        Private CustomerGetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for DoCommandAsync, pointing at OnDoCommandOperationCompleted. It stays Nothing
        ''' if only the blocking or Begin/End forms are used.
        ''' </summary>
        Private DoCommandOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Assigned on the first CustomerGetListAsync call. Completions of that operation pass
        ''' through it on their way to CustomerGetListCompleted.
        ''' </summary>
        Private CustomerGetListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Passes CustomerGetLicenseSummary completions to
        ''' OnCustomerGetLicenseSummaryOperationCompleted.
        ''' </summary>
        Private CustomerGetLicenseSummaryOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for the user price request made through
        ''' GetPriceForInternalFullAddressUsersAsync.
        ''' </summary>
        Private GetPriceForInternalFullAddressUsersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Plays the same role for GetPriceForInternalThoroughfareAddressUsersAsync. Each price
        ''' operation has its own field, so a completion reaches only the event of the operation
        ''' that started it.
        ''' </summary>
        Private GetPriceForInternalThoroughfareAddressUsersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Spelled with a lower-case z like its operation, unlike the PostZon fields below. Only
        ''' that operation's Async overload reads or assigns it.
        ''' </summary>
        Private GetPriceForInternalPostzonAddressUsersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for credit pack pricing requested through
        ''' GetPriceForInternalFullAddressCreditPacksAsync.
        ''' </summary>
        Private GetPriceForInternalFullAddressCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Routes PurchaseInternalCreditPacks completions, failed ones included, to
        ''' OnPurchaseInternalCreditPacksOperationCompleted.
        ''' </summary>
        Private PurchaseInternalCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback used only by PurchaseInternalFullUsersAsync.
        ''' </summary>
        Private PurchaseInternalFullUsersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback used only by PurchaseInternalThoroughfareUsersAsync.
        ''' </summary>
        Private PurchaseInternalThoroughfareUsersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback used only by PurchaseInternalPostZonUsersAsync.
        ''' </summary>
        Private PurchaseInternalPostZonUsersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Web price callback for the full-address variant. It is separate from the internal price
        ''' callbacks above.
        ''' </summary>
        Private GetPriceForWebFullAddressCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Web price callback for the thoroughfare variant.
        ''' </summary>
        Private GetPriceForWebThoroughfareAddressCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Web price callback for the PostZon variant.
        ''' </summary>
        Private GetPriceForWebPostZonAddressCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback used only by PurchaseWebFullCreditPacksAsync.
        ''' </summary>
        Private PurchaseWebFullCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback used only by PurchaseWebThoroughfareCreditPacksAsync.
        ''' </summary>
        Private PurchaseWebThoroughfareCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback used only by PurchaseWebPostZonCreditPacksAsync.
        ''' </summary>
        Private PurchaseWebPostZonCreditPacksOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetAdjacentPostcodeAreasAsync, routing to
        ''' OnGetAdjacentPostcodeAreasOperationCompleted.
        ''' </summary>
        Private GetAdjacentPostcodeAreasOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on by the constructor because the
        ''' address was local. While it stays False, moving Url from a local address to a remote one
        ''' turns default credentials off again. Once True, the Url setter never touches
        ''' credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Base construction runs first, so the base Url and credential properties can be read
            ' and written by the lines below.
            MyBase.New
            ' Read from application settings on every construction. Each new instance starts at
            ' that address, whatever an earlier instance was pointed at.
            Me.Url = My.MySettings.Default.WebServiceExample_WebServiceCustomerPortal_WebServiceCustomerPortal
            ' Local means a host named localhost on port 1024 or higher (see
            ' IsLocalFileSystemWebService). For that case the current Windows user's credentials
            ' are sent by default.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must stay after the line above. Assigning Me.UseDefaultCredentials goes
                ' through the shadowing property, which sets this flag to True. Resetting it here
                ' marks the credentials as implicit, so a later move to a remote Url can drop
                ' them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote starting address counts as an explicit choice. Later Url changes on
                ' this instance therefore never alter UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, not Overrides. Code holding this object as SoapHttpClientProtocol or another
        ''' base type sets the base Url directly and bypasses the credential reset below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Returns the base value directly and keeps no copy, so a write made through a
                ' base-type reference is visible here too.
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would mark the value as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned last, so an exception from the checks above leaves the old address in
                ' place.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also Shadows. A write through a base-type reference changes the credential setting but
        ''' does not set the explicit flag, so the Url setter may still undo it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reads the base value, so it also reflects the Url setter, which writes
                ' MyBase.UseDefaultCredentials without touching the flag.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Whether True or False, the value written here is the one the Url setter leaves
                ' in place from now on.
                MyBase.UseDefaultCredentials = value
                ' Any assignment through this class, even of the current value, stops the Url
                ' setter from changing credentials from then on.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event CustomerCreateCompleted As CustomerCreateCompletedEventHandler
        
        '''<remarks/>
        Public Event CustomerUpdateCompleted As CustomerUpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event CustomerGetCompleted As CustomerGetCompletedEventHandler
        
        '''<remarks/>
        Public Event DoCommandCompleted As DoCommandCompletedEventHandler
        
        '''<remarks/>
        Public Event CustomerGetListCompleted As CustomerGetListCompletedEventHandler
        
        '''<remarks/>
        Public Event CustomerGetLicenseSummaryCompleted As CustomerGetLicenseSummaryCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPriceForInternalFullAddressUsersCompleted As GetPriceForInternalFullAddressUsersCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPriceForInternalThoroughfareAddressUsersCompleted As GetPriceForInternalThoroughfareAddressUsersCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPriceForInternalPostzonAddressUsersCompleted As GetPriceForInternalPostzonAddressUsersCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPriceForInternalFullAddressCreditPacksCompleted As GetPriceForInternalFullAddressCreditPacksCompletedEventHandler
        
        '''<remarks/>
        Public Event PurchaseInternalCreditPacksCompleted As PurchaseInternalCreditPacksCompletedEventHandler
        
        '''<remarks/>
        Public Event PurchaseInternalFullUsersCompleted As PurchaseInternalFullUsersCompletedEventHandler
        
        '''<remarks/>
        Public Event PurchaseInternalThoroughfareUsersCompleted As PurchaseInternalThoroughfareUsersCompletedEventHandler
        
        '''<remarks/>
        Public Event PurchaseInternalPostZonUsersCompleted As PurchaseInternalPostZonUsersCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPriceForWebFullAddressCreditPacksCompleted As GetPriceForWebFullAddressCreditPacksCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPriceForWebThoroughfareAddressCreditPacksCompleted As GetPriceForWebThoroughfareAddressCreditPacksCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPriceForWebPostZonAddressCreditPacksCompleted As GetPriceForWebPostZonAddressCreditPacksCompletedEventHandler
        
        '''<remarks/>
        Public Event PurchaseWebFullCreditPacksCompleted As PurchaseWebFullCreditPacksCompletedEventHandler
        
        '''<remarks/>
        Public Event PurchaseWebThoroughfareCreditPacksCompleted As PurchaseWebThoroughfareCreditPacksCompletedEventHandler
        
        '''<remarks/>
        Public Event PurchaseWebPostZonCreditPacksCompleted As PurchaseWebPostZonCreditPacksCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAdjacentPostcodeAreasCompleted As GetAdjacentPostcodeAreasCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerCreate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CustomerCreate(ByVal Parameters As String, ByRef CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Invoke returns the response as an object array. Slot 0 is the Boolean result, then
            ' each ByRef parameter follows in declaration order: 1 is CustomerRecord, 2 is
            ' ErrorDescription. ByRef parameters are also sent in the request, so whatever they
            ' hold on entry reaches the service. A SOAP fault or transport error throws from
            ' Invoke, and both ByRef arguments keep their entry values.
            Dim results() As Object = Me.Invoke("CustomerCreate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' The caller's record variable is replaced by the service's copy, not merged with the
            ' one that was sent.
            CustomerRecord = CType(results(1),CustRecord)
            ' If slot 2 holds Nothing, the caller's ErrorDescription becomes Nothing, not the text
            ' it held on entry.
            ErrorDescription = CType(results(2),String)
            ' Only the service's own outcome ends up here. Faults and network errors never produce
            ' False; they throw from Invoke instead.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCustomerCreate(ByVal Parameters As String, ByVal CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The ByRef parameters of the blocking call become ByVal here because only their
            ' request values are needed. The returned values come back through EndCustomerCreate.
            ' The callback runs on the thread that completes the request, not on the UI thread.
            Return Me.BeginInvoke("CustomerCreate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCustomerCreate(ByVal asyncResult As System.IAsyncResult, ByRef CustomerRecord As CustRecord, ByRef ErrorDescription As String) As Boolean
            ' asyncResult must be the one returned by BeginCustomerCreate on this instance.
            ' EndInvoke rethrows any fault or transport error, and the slot layout matches the
            ' blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Written only after EndInvoke returns normally, so a rethrown fault leaves the
            ' caller's record as it was.
            CustomerRecord = CType(results(1),CustRecord)
            ' Overwritten on every normal completion, so text from an earlier call cannot linger
            ' in the caller's variable.
            ErrorDescription = CType(results(2),String)
            ' The conversion follows the Visual Basic rules that Option Strict Off allows. A
            ' Nothing in slot 0 would come out as False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CustomerCreateAsync(ByVal Parameters As String, ByVal CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Passes Nothing as userState. CancelAsync then has no distinct object to pick out
            ' this call.
            Me.CustomerCreateAsync(Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CustomerCreateAsync(ByVal Parameters As String, ByVal CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' Created once and reused. A fresh delegate per call would still work, but the field
            ' keeps one instance.
            If (Me.CustomerCreateOperationCompleted Is Nothing) Then
                Me.CustomerCreateOperationCompleted = AddressOf Me.OnCustomerCreateOperationCompleted
            End If
            ' Returns at once. Completion is posted through the synchronization context current at
            ' this call, so a call made on a Windows Forms UI thread raises
            ' CustomerCreateCompleted on that thread. The ByVal arguments here are never updated;
            ' results arrive only in the event args. A non-Nothing userState must differ from that
            ' of every call still pending on this instance, or InvokeAsync throws
            ' InvalidOperationException.
            Me.InvokeAsync("CustomerCreate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.CustomerCreateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Only CustomerCreateAsync passes this callback, so it handles no other operation. It runs
        ''' in the synchronization context captured by that call.
        ''' </summary>
        Private Sub OnCustomerCreateOperationCompleted(ByVal arg As Object)
            ' CustomerCreateCompletedEvent is the hidden delegate field behind the event. With no
            ' handler attached, the response and any error are dropped without notice.
            If (Not (Me.CustomerCreateCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class handing this callback an
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed along instead of thrown. Handlers should check
                ' both before reading the returned values.
                RaiseEvent CustomerCreateCompleted(Me, New CustomerCreateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerUpdate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CustomerUpdate(ByVal Parameters As String, ByRef CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Same slot layout as CustomerCreate: 0 is the Boolean result, 1 is CustomerRecord, 2
            ' is ErrorDescription. The record held on entry is what the service receives. Slot 1
            ' overwrites the caller's variable only if Invoke returns normally.
            Dim results() As Object = Me.Invoke("CustomerUpdate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' The variable now refers to the record read from the response. Any other reference to
            ' the record that was sent still points at the sent object.
            CustomerRecord = CType(results(1),CustRecord)
            ' Read from slot 2 whatever the Boolean says, so the caller always gets the service's
            ' text for this call.
            ErrorDescription = CType(results(2),String)
            ' Nothing on this side checks the Boolean against ErrorDescription; both are passed on
            ' as received.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCustomerUpdate(ByVal Parameters As String, ByVal CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Only request values go out here; read the updated record from EndCustomerUpdate.
            Return Me.BeginInvoke("CustomerUpdate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCustomerUpdate(ByVal asyncResult As System.IAsyncResult, ByRef CustomerRecord As CustRecord, ByRef ErrorDescription As String) As Boolean
            ' Must receive the IAsyncResult from BeginCustomerUpdate. Passing one from another
            ' operation would map that operation's result slots onto these parameters.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As in the blocking call, the returned record replaces whatever object the caller's
            ' variable held.
            CustomerRecord = CType(results(1),CustRecord)
            ' Slot 2 is converted to String. A Nothing there passes through as Nothing.
            ErrorDescription = CType(results(2),String)
            ' This line is reached only when EndInvoke has not thrown, so slot 0 is the service's
            ' own answer.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CustomerUpdateAsync(ByVal Parameters As String, ByVal CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Sends the same five request values with Nothing as userState, so the completed event
            ' args carry Nothing in UserState.
            Me.CustomerUpdateAsync(Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CustomerUpdateAsync(ByVal Parameters As String, ByVal CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' Checked on every call, but only the first call on an instance creates the delegate.
            If (Me.CustomerUpdateOperationCompleted Is Nothing) Then
                ' Binds the handler of this instance, so the event is raised on the same object
                ' that started the call.
                Me.CustomerUpdateOperationCompleted = AddressOf Me.OnCustomerUpdateOperationCompleted
            End If
            ' Uses its own delegate field, so completions reach CustomerUpdateCompleted and never
            ' the create or get events.
            Me.InvokeAsync("CustomerUpdate", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.CustomerUpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion object for one CustomerUpdateAsync call.
        ''' </summary>
        Private Sub OnCustomerUpdateOperationCompleted(ByVal arg As Object)
            ' No handler means the update response is discarded, including any Error.
            If (Not (Me.CustomerUpdateCompletedEvent) Is Nothing) Then
                ' Cast once, so Results, Error, Cancelled and UserState can be read from one typed
                ' reference.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array handed over has the blocking call's layout: slot 0 Boolean, 1
                ' record, 2 ErrorDescription.
                RaiseEvent CustomerUpdateCompleted(Me, New CustomerUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerGet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CustomerGet(ByVal Parameters As String, ByRef CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' CustomerRecord travels both ways. It is serialised into the request as it stands,
            ' and slot 1 then replaces it with the service's copy. Slot 2 is ErrorDescription and
            ' slot 0 the Boolean result.
            Dim results() As Object = Me.Invoke("CustomerGet", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' The record sent as input is replaced here by the one the service returns.
            CustomerRecord = CType(results(1),CustRecord)
            ' Set from slot 2 even when slot 0 reports success.
            ErrorDescription = CType(results(2),String)
            ' The Boolean from slot 0 is returned last, after both ByRef outputs are in place.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCustomerGet(ByVal Parameters As String, ByVal CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The CustomerRecord passed here is only sent; the record the service returns is read
            ' in EndCustomerGet.
            Return Me.BeginInvoke("CustomerGet", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCustomerGet(ByVal asyncResult As System.IAsyncResult, ByRef CustomerRecord As CustRecord, ByRef ErrorDescription As String) As Boolean
            ' Slots 1 and 2 are written before the return, so on a rethrown error neither ByRef
            ' argument changes.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 1 reaches the caller only now. The record passed to BeginCustomerGet was never
            ' modified by that call.
            CustomerRecord = CType(results(1),CustRecord)
            ' ErrorDescription from slot 2, converted to String.
            ErrorDescription = CType(results(2),String)
            ' Outcome from slot 0, returned after the outputs are written.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CustomerGetAsync(ByVal Parameters As String, ByVal CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Shorter overload: the same request with userState set to Nothing.
            Me.CustomerGetAsync(Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CustomerGetAsync(ByVal Parameters As String, ByVal CustomerRecord As CustRecord, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The CustomerGet callback is created lazily, on first use.
            If (Me.CustomerGetOperationCompleted Is Nothing) Then
                ' Points at the handler below, which raises CustomerGetCompleted.
                Me.CustomerGetOperationCompleted = AddressOf Me.OnCustomerGetOperationCompleted
            End If
            ' The returned record is reachable only through CustomerGetCompleted; the
            ' CustomerRecord argument object is not updated by this call.
            Me.InvokeAsync("CustomerGet", New Object() {Parameters, CustomerRecord, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.CustomerGetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for CustomerGetAsync calls only.
        ''' </summary>
        Private Sub OnCustomerGetOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the fetched record is dropped.
            If (Not (Me.CustomerGetCompletedEvent) Is Nothing) Then
                ' Typed view of the completion data supplied by the base class.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results, Error, Cancelled and UserState unchanged into the CustomerGet
                ' args.
                RaiseEvent CustomerGetCompleted(Me, New CustomerGetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DoCommand", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DoCommand(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As String
            ' There is no Boolean outcome here. Slot 0 is the command's String result and slot 1
            ' is ErrorDescription, the only ByRef parameter.
            Dim results() As Object = Me.Invoke("DoCommand", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Slot 1 here, not slot 2, because no record output comes before ErrorDescription.
            ErrorDescription = CType(results(1),String)
            ' The String from slot 0 is returned as is; a Nothing stays Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginDoCommand(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' ErrorDescription is sent with its current value, as in the blocking call.
            Return Me.BeginInvoke("DoCommand", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDoCommand(ByVal asyncResult As System.IAsyncResult, ByRef ErrorDescription As String) As String
            ' Slot 1 holds ErrorDescription, slot 0 the returned String.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same index, 1, as the blocking form.
            ErrorDescription = CType(results(1),String)
            ' The command's String from slot 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DoCommandAsync(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards the four request values with Nothing for userState.
            Me.DoCommandAsync(Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DoCommandAsync(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' Creates the DoCommand callback once per instance.
            If (Me.DoCommandOperationCompleted Is Nothing) Then
                ' Binds OnDoCommandOperationCompleted on this instance.
                Me.DoCommandOperationCompleted = AddressOf Me.OnDoCommandOperationCompleted
            End If
            ' The command's String result arrives only through DoCommandCompleted.
            Me.InvokeAsync("DoCommand", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.DoCommandOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for DoCommandAsync completions.
        ''' </summary>
        Private Sub OnDoCommandOperationCompleted(ByVal arg As Object)
            ' Unsubscribed completions of DoCommand are ignored.
            If (Not (Me.DoCommandCompletedEvent) Is Nothing) Then
                ' Cast of the completion object supplied by the base class.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args receive a two-slot Results array: slot 0 is the command's String, slot
                ' 1 is ErrorDescription.
                RaiseEvent DoCommandCompleted(Me, New DoCommandCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerGetList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CustomerGetList(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As String
            ' Same layout as DoCommand: slot 0 is the list, returned as a single String, and slot
            ' 1 is ErrorDescription.
            Dim results() As Object = Me.Invoke("CustomerGetList", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Index 1, because ErrorDescription is the only ByRef parameter.
            ErrorDescription = CType(results(1),String)
            ' The list comes back as one String from slot 0. Nothing here splits it into items.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginCustomerGetList(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Four request values, in the same order as the blocking signature.
            Return Me.BeginInvoke("CustomerGetList", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCustomerGetList(ByVal asyncResult As System.IAsyncResult, ByRef ErrorDescription As String) As String
            ' Mirrors the blocking call's slot mapping.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' ErrorDescription from slot 1.
            ErrorDescription = CType(results(1),String)
            ' The list String from slot 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CustomerGetListAsync(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Overload with userState set to Nothing.
            Me.CustomerGetListAsync(Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CustomerGetListAsync(ByVal Parameters As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The list callback is created lazily.
            If (Me.CustomerGetListOperationCompleted Is Nothing) Then
                ' The handler below raises CustomerGetListCompleted.
                Me.CustomerGetListOperationCompleted = AddressOf Me.OnCustomerGetListOperationCompleted
            End If
            ' The list arrives only through CustomerGetListCompleted.
            Me.InvokeAsync("CustomerGetList", New Object() {Parameters, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.CustomerGetListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for CustomerGetListAsync. It does no work when no handler is
        ''' attached.
        ''' </summary>
        Private Sub OnCustomerGetListOperationCompleted(ByVal arg As Object)
            ' Testing first lets the method skip the cast and the args allocation. RaiseEvent by
            ' itself would also do nothing with no handler attached.
            If (Not (Me.CustomerGetListCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results keep the blocking layout: slot 0 is the list, slot 1 is
                ' ErrorDescription.
                RaiseEvent CustomerGetListCompleted(Me, New CustomerGetListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerGetLicenseSummary", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CustomerGetLicenseSummary(ByVal Parameters As String, ByRef CustomerDisplay As String, ByRef AdminDisplay As String, ByRef ExtraInfo As String, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Eight request values. CustomerAccountID sits between the three display strings and
            ' the reseller credentials, and that position must match the signature. Response slots
            ' are 0 Boolean, 1 CustomerDisplay, 2 AdminDisplay, 3 ExtraInfo, 4 ErrorDescription:
            ' the ByRef parameters in order, with the ByVal ones skipped.
            Dim results() As Object = Me.Invoke("CustomerGetLicenseSummary", New Object() {Parameters, CustomerDisplay, AdminDisplay, ExtraInfo, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' All four outputs are Strings. A wrong index would still compile and silently swap
            ' texts, so the indexes must track the ByRef order above.
            CustomerDisplay = CType(results(1),String)
            ' Slot 2 is AdminDisplay, the second ByRef parameter.
            AdminDisplay = CType(results(2),String)
            ' Slot 3 is ExtraInfo. CustomerAccountID is ByVal and so takes no slot.
            ExtraInfo = CType(results(3),String)
            ' ErrorDescription is the last ByRef parameter, so it lands in the highest slot, 4.
            ErrorDescription = CType(results(4),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginCustomerGetLicenseSummary(ByVal Parameters As String, ByVal CustomerDisplay As String, ByVal AdminDisplay As String, ByVal ExtraInfo As String, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The three display strings are sent with whatever they hold; their returned values
            ' come from EndCustomerGetLicenseSummary.
            Return Me.BeginInvoke("CustomerGetLicenseSummary", New Object() {Parameters, CustomerDisplay, AdminDisplay, ExtraInfo, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCustomerGetLicenseSummary(ByVal asyncResult As System.IAsyncResult, ByRef CustomerDisplay As String, ByRef AdminDisplay As String, ByRef ExtraInfo As String, ByRef ErrorDescription As String) As Boolean
            ' Same slots 0 to 4 as the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' CustomerDisplay, the first ByRef parameter of the blocking form, from slot 1.
            CustomerDisplay = CType(results(1),String)
            ' Slot 2 gives AdminDisplay.
            AdminDisplay = CType(results(2),String)
            ' Slot 3 gives ExtraInfo.
            ExtraInfo = CType(results(3),String)
            ' Slot 4 gives ErrorDescription.
            ErrorDescription = CType(results(4),String)
            ' Slot 0 gives the result.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CustomerGetLicenseSummaryAsync(ByVal Parameters As String, ByVal CustomerDisplay As String, ByVal AdminDisplay As String, ByVal ExtraInfo As String, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Passes all eight request values on, with Nothing as userState.
            Me.CustomerGetLicenseSummaryAsync(Parameters, CustomerDisplay, AdminDisplay, ExtraInfo, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CustomerGetLicenseSummaryAsync(ByVal Parameters As String, ByVal CustomerDisplay As String, ByVal AdminDisplay As String, ByVal ExtraInfo As String, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The summary callback is created lazily.
            If (Me.CustomerGetLicenseSummaryOperationCompleted Is Nothing) Then
                ' Binds the summary completion handler of this instance.
                Me.CustomerGetLicenseSummaryOperationCompleted = AddressOf Me.OnCustomerGetLicenseSummaryOperationCompleted
            End If
            ' Outputs reach the caller only through CustomerGetLicenseSummaryCompleted.
            Me.InvokeAsync("CustomerGetLicenseSummary", New Object() {Parameters, CustomerDisplay, AdminDisplay, ExtraInfo, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.CustomerGetLicenseSummaryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for CustomerGetLicenseSummaryAsync completions.
        ''' </summary>
        Private Sub OnCustomerGetLicenseSummaryOperationCompleted(ByVal arg As Object)
            ' With no subscriber, no args object is built.
            If (Not (Me.CustomerGetLicenseSummaryCompletedEvent) Is Nothing) Then
                ' Cast to the completion type the base class passes in.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The five-slot Results array is passed on whole.
                RaiseEvent CustomerGetLicenseSummaryCompleted(Me, New CustomerGetLicenseSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForInternalFullAddressUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPriceForInternalFullAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Ten request values in signature order. Response slots are 0 Boolean, 1
            ' PriceToCustomer, 2 PriceToReseller, 3 PriceDescToCustomer, 4 PriceDescToReseller, 5
            ' ErrorDescription. The indexes skip the ByVal inputs NoUsers, NoAreas,
            ' ResellerAccountID and ResellerAccountPassword, so slot n is the nth ByRef parameter,
            ' not the nth argument.
            Dim results() As Object = Me.Invoke("GetPriceForInternalFullAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Slots 1 and 2 are both Double. Exchanging them would compile and silently swap the
            ' customer and reseller prices.
            PriceToCustomer = CType(results(1),Double)
            ' Slot 2 is the reseller price, converted from the boxed Double. A Nothing there would
            ' become 0.
            PriceToReseller = CType(results(2),Double)
            ' The first description string, from slot 3.
            PriceDescToCustomer = CType(results(3),String)
            ' The second description string, from slot 4.
            PriceDescToReseller = CType(results(4),String)
            ' ErrorDescription is the last ByRef parameter, in slot 5.
            ErrorDescription = CType(results(5),String)
            ' Slot 0 Boolean. The prices above are written whatever its value.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetPriceForInternalFullAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The two prices and two descriptions are sent as given; the quoted values come back
            ' in EndGetPriceForInternalFullAddressUsers.
            Return Me.BeginInvoke("GetPriceForInternalFullAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetPriceForInternalFullAddressUsers(ByVal asyncResult As System.IAsyncResult, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByRef ErrorDescription As String) As Boolean
            ' Slot layout identical to the blocking call, 0 through 5.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Customer price from slot 1, written only after EndInvoke returns.
            PriceToCustomer = CType(results(1),Double)
            ' Reseller price from slot 2.
            PriceToReseller = CType(results(2),Double)
            ' Customer-facing description from slot 3.
            PriceDescToCustomer = CType(results(3),String)
            ' Reseller-facing description from slot 4.
            PriceDescToReseller = CType(results(4),String)
            ' ErrorDescription from slot 5.
            ErrorDescription = CType(results(5),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPriceForInternalFullAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards the ten request values with userState set to Nothing.
            Me.GetPriceForInternalFullAddressUsersAsync(Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPriceForInternalFullAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The callback for this price operation is created once per instance.
            If (Me.GetPriceForInternalFullAddressUsersOperationCompleted Is Nothing) Then
                ' Binds the handler that raises GetPriceForInternalFullAddressUsersCompleted.
                Me.GetPriceForInternalFullAddressUsersOperationCompleted = AddressOf Me.OnGetPriceForInternalFullAddressUsersOperationCompleted
            End If
            ' The quoted prices are returned only in the completed event args; the Double
            ' arguments passed here stay as they were.
            Me.InvokeAsync("GetPriceForInternalFullAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForInternalFullAddressUsersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPriceForInternalFullAddressUsersAsync.
        ''' </summary>
        Private Sub OnGetPriceForInternalFullAddressUsersOperationCompleted(ByVal arg As Object)
            ' Skips all work when nobody has subscribed.
            If (Not (Me.GetPriceForInternalFullAddressUsersCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The six-slot Results array, with the prices at 1 and 2, goes into the args
                ' unchanged.
                RaiseEvent GetPriceForInternalFullAddressUsersCompleted(Me, New GetPriceForInternalFullAddressUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForInternalThoroughfareAddressUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPriceForInternalThoroughfareAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Same shape and slot layout as the full-address user price. Only the operation name
            ' differs, and that name selects which service method is called.
            Dim results() As Object = Me.Invoke("GetPriceForInternalThoroughfareAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Slot 1 is the customer price, slot 2 the reseller price, as in the other price
            ' calls.
            PriceToCustomer = CType(results(1),Double)
            ' The reseller price comes from slot 2, converted to Double.
            PriceToReseller = CType(results(2),Double)
            ' Description for the customer, from slot 3.
            PriceDescToCustomer = CType(results(3),String)
            ' Description for the reseller, from slot 4.
            PriceDescToReseller = CType(results(4),String)
            ' ErrorDescription from slot 5.
            ErrorDescription = CType(results(5),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetPriceForInternalThoroughfareAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The request array has the same ten values, in the same order, as the blocking call.
            Return Me.BeginInvoke("GetPriceForInternalThoroughfareAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetPriceForInternalThoroughfareAddressUsers(ByVal asyncResult As System.IAsyncResult, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByRef ErrorDescription As String) As Boolean
            ' Same mapping as the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Customer price from slot 1.
            PriceToCustomer = CType(results(1),Double)
            ' Reseller price from slot 2.
            PriceToReseller = CType(results(2),Double)
            ' Customer description from slot 3.
            PriceDescToCustomer = CType(results(3),String)
            ' Reseller description from slot 4.
            PriceDescToReseller = CType(results(4),String)
            ' ErrorDescription from slot 5.
            ErrorDescription = CType(results(5),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPriceForInternalThoroughfareAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards with userState set to Nothing.
            Me.GetPriceForInternalThoroughfareAddressUsersAsync(Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPriceForInternalThoroughfareAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The thoroughfare price callback is created lazily.
            If (Me.GetPriceForInternalThoroughfareAddressUsersOperationCompleted Is Nothing) Then
                ' Binds the handler below.
                Me.GetPriceForInternalThoroughfareAddressUsersOperationCompleted = AddressOf Me.OnGetPriceForInternalThoroughfareAddressUsersOperationCompleted
            End If
            ' Quoted prices arrive only through
            ' GetPriceForInternalThoroughfareAddressUsersCompleted.
            Me.InvokeAsync("GetPriceForInternalThoroughfareAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForInternalThoroughfareAddressUsersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPriceForInternalThoroughfareAddressUsersAsync only.
        ''' </summary>
        Private Sub OnGetPriceForInternalThoroughfareAddressUsersOperationCompleted(ByVal arg As Object)
            ' No subscriber means no cast and no args object.
            If (Not (Me.GetPriceForInternalThoroughfareAddressUsersCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the six-slot Results array along with Error, Cancelled and UserState.
                RaiseEvent GetPriceForInternalThoroughfareAddressUsersCompleted(Me, New GetPriceForInternalThoroughfareAddressUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForInternalPostzonAddressUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPriceForInternalPostzonAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' The name string uses the lower-case z of this method's own name, unlike the PostZon
            ' purchase and web price operations. The string must match the method it names, so
            ' each spelling has to be kept as it is. Slots match the other user price calls.
            Dim results() As Object = Me.Invoke("GetPriceForInternalPostzonAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Customer price from slot 1. It is written only when Invoke returns normally.
            PriceToCustomer = CType(results(1),Double)
            ' Reseller price from slot 2.
            PriceToReseller = CType(results(2),Double)
            ' Customer description from slot 3.
            PriceDescToCustomer = CType(results(3),String)
            ' Reseller description from slot 4.
            PriceDescToReseller = CType(results(4),String)
            ' ErrorDescription from slot 5.
            ErrorDescription = CType(results(5),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetPriceForInternalPostzonAddressUsers(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name string here uses the same lower-case z as the blocking call it
            ' refers to.
            Return Me.BeginInvoke("GetPriceForInternalPostzonAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetPriceForInternalPostzonAddressUsers(ByVal asyncResult As System.IAsyncResult, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByRef ErrorDescription As String) As Boolean
            ' Slots 0 to 5 as in the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Customer price from slot 1.
            PriceToCustomer = CType(results(1),Double)
            ' Reseller price from slot 2.
            PriceToReseller = CType(results(2),Double)
            ' Customer description from slot 3.
            PriceDescToCustomer = CType(results(3),String)
            ' Reseller description from slot 4.
            PriceDescToReseller = CType(results(4),String)
            ' ErrorDescription from slot 5.
            ErrorDescription = CType(results(5),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPriceForInternalPostzonAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards with userState set to Nothing.
            Me.GetPriceForInternalPostzonAddressUsersAsync(Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPriceForInternalPostzonAddressUsersAsync(ByVal Parameters As String, ByVal NoUsers As Long, ByVal NoAreas As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' This callback is created once per instance.
            If (Me.GetPriceForInternalPostzonAddressUsersOperationCompleted Is Nothing) Then
                ' Binds the handler that raises GetPriceForInternalPostzonAddressUsersCompleted.
                Me.GetPriceForInternalPostzonAddressUsersOperationCompleted = AddressOf Me.OnGetPriceForInternalPostzonAddressUsersOperationCompleted
            End If
            ' Results come only through the completed event.
            Me.InvokeAsync("GetPriceForInternalPostzonAddressUsers", New Object() {Parameters, NoUsers, NoAreas, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForInternalPostzonAddressUsersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for the lower-case z user price operation.
        ''' </summary>
        Private Sub OnGetPriceForInternalPostzonAddressUsersOperationCompleted(ByVal arg As Object)
            ' Returns without work when nothing is subscribed.
            If (Not (Me.GetPriceForInternalPostzonAddressUsersCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results keep the six-slot layout of the blocking call.
                RaiseEvent GetPriceForInternalPostzonAddressUsersCompleted(Me, New GetPriceForInternalPostzonAddressUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForInternalFullAddressCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPriceForInternalFullAddressCreditPacks(ByVal Parameters As String, ByVal NoOfCredits As Long, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Takes one count, NoOfCredits, instead of users and areas, so nine request values are
            ' sent. Response slots are the same as in user pricing: 0 Boolean, 1 and 2 the two
            ' prices, 3 and 4 the two descriptions, 5 ErrorDescription.
            Dim results() As Object = Me.Invoke("GetPriceForInternalFullAddressCreditPacks", New Object() {Parameters, NoOfCredits, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Customer price from slot 1; NoOfCredits was ByVal and takes no slot.
            PriceToCustomer = CType(results(1),Double)
            ' Reseller price from slot 2.
            PriceToReseller = CType(results(2),Double)
            ' Customer description from slot 3.
            PriceDescToCustomer = CType(results(3),String)
            ' Reseller description from slot 4.
            PriceDescToReseller = CType(results(4),String)
            ' ErrorDescription from slot 5.
            ErrorDescription = CType(results(5),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetPriceForInternalFullAddressCreditPacks(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Nine request values, with NoOfCredits second, matching the blocking signature.
            Return Me.BeginInvoke("GetPriceForInternalFullAddressCreditPacks", New Object() {Parameters, NoOfCredits, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetPriceForInternalFullAddressCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef PriceToCustomer As Double, ByRef PriceToReseller As Double, ByRef PriceDescToCustomer As String, ByRef PriceDescToReseller As String, ByRef ErrorDescription As String) As Boolean
            ' Same six slots as the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Customer price from slot 1.
            PriceToCustomer = CType(results(1),Double)
            ' Reseller price from slot 2.
            PriceToReseller = CType(results(2),Double)
            ' Customer description from slot 3.
            PriceDescToCustomer = CType(results(3),String)
            ' Reseller description from slot 4.
            PriceDescToReseller = CType(results(4),String)
            ' ErrorDescription from slot 5.
            ErrorDescription = CType(results(5),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPriceForInternalFullAddressCreditPacksAsync(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards the nine request values with userState set to Nothing.
            Me.GetPriceForInternalFullAddressCreditPacksAsync(Parameters, NoOfCredits, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPriceForInternalFullAddressCreditPacksAsync(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal PriceToCustomer As Double, ByVal PriceToReseller As Double, ByVal PriceDescToCustomer As String, ByVal PriceDescToReseller As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The credit pack price callback is created lazily.
            If (Me.GetPriceForInternalFullAddressCreditPacksOperationCompleted Is Nothing) Then
                ' Binds the handler below.
                Me.GetPriceForInternalFullAddressCreditPacksOperationCompleted = AddressOf Me.OnGetPriceForInternalFullAddressCreditPacksOperationCompleted
            End If
            ' The Double price arguments are request-only here; read quotes from the event args.
            Me.InvokeAsync("GetPriceForInternalFullAddressCreditPacks", New Object() {Parameters, NoOfCredits, PriceToCustomer, PriceToReseller, PriceDescToCustomer, PriceDescToReseller, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForInternalFullAddressCreditPacksOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPriceForInternalFullAddressCreditPacksAsync.
        ''' </summary>
        Private Sub OnGetPriceForInternalFullAddressCreditPacksOperationCompleted(ByVal arg As Object)
            ' No subscriber, no work.
            If (Not (Me.GetPriceForInternalFullAddressCreditPacksCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The six-slot Results array goes into the credit pack price args.
                RaiseEvent GetPriceForInternalFullAddressCreditPacksCompleted(Me, New GetPriceForInternalFullAddressCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseInternalCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseInternalCreditPacks(ByVal Parameters As String, ByVal NoOfCredits As Long, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Response slots are 0 Boolean, 1 SummaryDescription, 2 PaymentNeededToUs, 3
            ' ErrorDescription. If Invoke throws, PaymentNeededToUs keeps the caller's value. A
            ' non-zero starting value can then be read as the payment if the exception is caught
            ' and ignored.
            Dim results() As Object = Me.Invoke("PurchaseInternalCreditPacks", New Object() {Parameters, NoOfCredits, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' SummaryDescription is the first ByRef parameter, so it takes slot 1.
            SummaryDescription = CType(results(1),String)
            ' The amount is taken as returned; no rounding happens on this side.
            PaymentNeededToUs = CType(results(2),Double)
            ' ErrorDescription is in slot 3, after the payment in slot 2.
            ErrorDescription = CType(results(3),String)
            ' Slot 0 Boolean. The summary and payment above are written whatever its value.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginPurchaseInternalCreditPacks(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' CustomerAccountID follows the two outputs in the request, as in the blocking
            ' signature.
            Return Me.BeginInvoke("PurchaseInternalCreditPacks", New Object() {Parameters, NoOfCredits, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndPurchaseInternalCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
            ' Slots 1 to 3 as in the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Summary from slot 1, written only after EndInvoke returns.
            SummaryDescription = CType(results(1),String)
            ' Payment amount from slot 2, converted to Double.
            PaymentNeededToUs = CType(results(2),Double)
            ' ErrorDescription from slot 3.
            ErrorDescription = CType(results(3),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PurchaseInternalCreditPacksAsync(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards the eight request values with userState set to Nothing.
            Me.PurchaseInternalCreditPacksAsync(Parameters, NoOfCredits, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PurchaseInternalCreditPacksAsync(ByVal Parameters As String, ByVal NoOfCredits As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The purchase callback is created once per instance.
            If (Me.PurchaseInternalCreditPacksOperationCompleted Is Nothing) Then
                ' Binds the handler that raises PurchaseInternalCreditPacksCompleted.
                Me.PurchaseInternalCreditPacksOperationCompleted = AddressOf Me.OnPurchaseInternalCreditPacksOperationCompleted
            End If
            ' Summary and payment arrive only through PurchaseInternalCreditPacksCompleted;
            ' nothing here reports them.
            Me.InvokeAsync("PurchaseInternalCreditPacks", New Object() {Parameters, NoOfCredits, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseInternalCreditPacksOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PurchaseInternalCreditPacksAsync calls.
        ''' </summary>
        Private Sub OnPurchaseInternalCreditPacksOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the outcome of the purchase is not seen by the caller at
            ' all.
            If (Not (Me.PurchaseInternalCreditPacksCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four-slot Results array is passed on: slot 0 Boolean, 1 summary, 2 payment,
                ' 3 ErrorDescription.
                RaiseEvent PurchaseInternalCreditPacksCompleted(Me, New PurchaseInternalCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseInternalFullUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseInternalFullUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Renewall goes third as a Boolean. Response slots are 0 Boolean, 1 PaymentNeededToUs,
            ' 2 ErrorDescription. There is no summary string, unlike the credit pack purchases.
            Dim results() As Object = Me.Invoke("PurchaseInternalFullUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' On an exception from Invoke this assignment is skipped and PaymentNeededToUs keeps
            ' its entry value.
            PaymentNeededToUs = CType(results(1),Double)
            ' ErrorDescription from slot 2; there is no summary slot before it.
            ErrorDescription = CType(results(2),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginPurchaseInternalFullUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Renewall flag is sent third, as in the blocking signature.
            Return Me.BeginInvoke("PurchaseInternalFullUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndPurchaseInternalFullUsers(ByVal asyncResult As System.IAsyncResult, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
            ' Two output slots, 1 and 2, as in the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Payment from slot 1. The caller's variable is untouched if EndInvoke rethrows.
            PaymentNeededToUs = CType(results(1),Double)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PurchaseInternalFullUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards with userState set to Nothing.
            Me.PurchaseInternalFullUsersAsync(Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PurchaseInternalFullUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The callback for this purchase is created lazily.
            If (Me.PurchaseInternalFullUsersOperationCompleted Is Nothing) Then
                ' Binds the handler below.
                Me.PurchaseInternalFullUsersOperationCompleted = AddressOf Me.OnPurchaseInternalFullUsersOperationCompleted
            End If
            ' Payment amount is delivered only by PurchaseInternalFullUsersCompleted.
            Me.InvokeAsync("PurchaseInternalFullUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseInternalFullUsersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PurchaseInternalFullUsersAsync.
        ''' </summary>
        Private Sub OnPurchaseInternalFullUsersOperationCompleted(ByVal arg As Object)
            ' Unhandled completions are dropped, including failures of the purchase.
            If (Not (Me.PurchaseInternalFullUsersCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A three-slot Results array: slot 0 Boolean, 1 payment, 2 ErrorDescription.
                RaiseEvent PurchaseInternalFullUsersCompleted(Me, New PurchaseInternalFullUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseInternalThoroughfareUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseInternalThoroughfareUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Same arguments and slots as PurchaseInternalFullUsers; only the operation name
            ' differs.
            Dim results() As Object = Me.Invoke("PurchaseInternalThoroughfareUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Payment from slot 1. An exception from Invoke skips this line and keeps the caller's
            ' value.
            PaymentNeededToUs = CType(results(1),Double)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginPurchaseInternalThoroughfareUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The request array mirrors the blocking call, with Renewall third.
            Return Me.BeginInvoke("PurchaseInternalThoroughfareUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndPurchaseInternalThoroughfareUsers(ByVal asyncResult As System.IAsyncResult, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
            ' Slots 1 and 2 as in the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Payment from slot 1.
            PaymentNeededToUs = CType(results(1),Double)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PurchaseInternalThoroughfareUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards with userState set to Nothing.
            Me.PurchaseInternalThoroughfareUsersAsync(Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PurchaseInternalThoroughfareUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' This callback is created once per instance.
            If (Me.PurchaseInternalThoroughfareUsersOperationCompleted Is Nothing) Then
                ' Binds the thoroughfare purchase handler.
                Me.PurchaseInternalThoroughfareUsersOperationCompleted = AddressOf Me.OnPurchaseInternalThoroughfareUsersOperationCompleted
            End If
            ' Result only through PurchaseInternalThoroughfareUsersCompleted.
            Me.InvokeAsync("PurchaseInternalThoroughfareUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseInternalThoroughfareUsersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PurchaseInternalThoroughfareUsersAsync.
        ''' </summary>
        Private Sub OnPurchaseInternalThoroughfareUsersOperationCompleted(ByVal arg As Object)
            ' Returns at once when nobody has subscribed.
            If (Not (Me.PurchaseInternalThoroughfareUsersCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The three-slot Results array is passed on unchanged.
                RaiseEvent PurchaseInternalThoroughfareUsersCompleted(Me, New PurchaseInternalThoroughfareUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseInternalPostZonUsers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseInternalPostZonUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Same arguments and slots as the other user purchases. The name string uses the
            ' PostZon spelling of this method.
            Dim results() As Object = Me.Invoke("PurchaseInternalPostZonUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Payment from slot 1, written only on a normal return.
            PaymentNeededToUs = CType(results(1),Double)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginPurchaseInternalPostZonUsers(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The name string uses the same PostZon spelling as the blocking method it refers to.
            Return Me.BeginInvoke("PurchaseInternalPostZonUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndPurchaseInternalPostZonUsers(ByVal asyncResult As System.IAsyncResult, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
            ' Slots 1 and 2 as in the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Payment from slot 1.
            PaymentNeededToUs = CType(results(1),Double)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PurchaseInternalPostZonUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards with userState set to Nothing.
            Me.PurchaseInternalPostZonUsersAsync(Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PurchaseInternalPostZonUsersAsync(ByVal Parameters As String, ByVal NoOfUsers As Long, ByVal Renewall As Boolean, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The PostZon user purchase callback is created lazily.
            If (Me.PurchaseInternalPostZonUsersOperationCompleted Is Nothing) Then
                ' Binds the handler below.
                Me.PurchaseInternalPostZonUsersOperationCompleted = AddressOf Me.OnPurchaseInternalPostZonUsersOperationCompleted
            End If
            ' Result only through PurchaseInternalPostZonUsersCompleted.
            Me.InvokeAsync("PurchaseInternalPostZonUsers", New Object() {Parameters, NoOfUsers, Renewall, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseInternalPostZonUsersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PurchaseInternalPostZonUsersAsync.
        ''' </summary>
        Private Sub OnPurchaseInternalPostZonUsersOperationCompleted(ByVal arg As Object)
            ' No subscriber means the completion is ignored.
            If (Not (Me.PurchaseInternalPostZonUsersCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The three-slot Results array goes into the args.
                RaiseEvent PurchaseInternalPostZonUsersCompleted(Me, New PurchaseInternalPostZonUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForWebFullAddressCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPriceForWebFullAddressCreditPacks(ByVal Parameters As String, ByRef PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Prices come back as one XML string in slot 1 rather than as numeric slots. Slot 2 is
            ' ErrorDescription. PricesXML is also sent in the request with whatever it holds on
            ' entry.
            Dim results() As Object = Me.Invoke("GetPriceForWebFullAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' The prices XML replaces the caller's string. Nothing on this side parses or checks
            ' it.
            PricesXML = CType(results(1),String)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetPriceForWebFullAddressCreditPacks(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' PricesXML is sent with its current value, as in the blocking call.
            Return Me.BeginInvoke("GetPriceForWebFullAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetPriceForWebFullAddressCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef PricesXML As String, ByRef ErrorDescription As String) As Boolean
            ' Slot 1 is the prices string, slot 2 ErrorDescription.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Prices XML from slot 1, written after EndInvoke returns.
            PricesXML = CType(results(1),String)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPriceForWebFullAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards with userState set to Nothing.
            Me.GetPriceForWebFullAddressCreditPacksAsync(Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPriceForWebFullAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The web full-address price callback is created lazily.
            If (Me.GetPriceForWebFullAddressCreditPacksOperationCompleted Is Nothing) Then
                ' Binds the handler below.
                Me.GetPriceForWebFullAddressCreditPacksOperationCompleted = AddressOf Me.OnGetPriceForWebFullAddressCreditPacksOperationCompleted
            End If
            ' The prices string reaches the caller only through the completed event.
            Me.InvokeAsync("GetPriceForWebFullAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForWebFullAddressCreditPacksOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPriceForWebFullAddressCreditPacksAsync.
        ''' </summary>
        Private Sub OnGetPriceForWebFullAddressCreditPacksOperationCompleted(ByVal arg As Object)
            ' No subscriber, no work.
            If (Not (Me.GetPriceForWebFullAddressCreditPacksCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A three-slot Results array: slot 0 Boolean, 1 prices XML, 2 ErrorDescription.
                RaiseEvent GetPriceForWebFullAddressCreditPacksCompleted(Me, New GetPriceForWebFullAddressCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForWebThoroughfareAddressCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPriceForWebThoroughfareAddressCreditPacks(ByVal Parameters As String, ByRef PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Same layout as the full-address web price: slot 1 is the prices XML, slot 2
            ' ErrorDescription.
            Dim results() As Object = Me.Invoke("GetPriceForWebThoroughfareAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' The caller's PricesXML is replaced by the returned string.
            PricesXML = CType(results(1),String)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetPriceForWebThoroughfareAddressCreditPacks(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Five request values in signature order.
            Return Me.BeginInvoke("GetPriceForWebThoroughfareAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetPriceForWebThoroughfareAddressCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef PricesXML As String, ByRef ErrorDescription As String) As Boolean
            ' Same slots as the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Prices XML from slot 1.
            PricesXML = CType(results(1),String)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPriceForWebThoroughfareAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards with userState set to Nothing.
            Me.GetPriceForWebThoroughfareAddressCreditPacksAsync(Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPriceForWebThoroughfareAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' This callback is created once per instance.
            If (Me.GetPriceForWebThoroughfareAddressCreditPacksOperationCompleted Is Nothing) Then
                ' Binds the thoroughfare web price handler.
                Me.GetPriceForWebThoroughfareAddressCreditPacksOperationCompleted = AddressOf Me.OnGetPriceForWebThoroughfareAddressCreditPacksOperationCompleted
            End If
            ' Delivered only through GetPriceForWebThoroughfareAddressCreditPacksCompleted.
            Me.InvokeAsync("GetPriceForWebThoroughfareAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForWebThoroughfareAddressCreditPacksOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPriceForWebThoroughfareAddressCreditPacksAsync.
        ''' </summary>
        Private Sub OnGetPriceForWebThoroughfareAddressCreditPacksOperationCompleted(ByVal arg As Object)
            ' Returns when nothing is subscribed.
            If (Not (Me.GetPriceForWebThoroughfareAddressCreditPacksCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The three-slot Results array is passed on unchanged.
                RaiseEvent GetPriceForWebThoroughfareAddressCreditPacksCompleted(Me, New GetPriceForWebThoroughfareAddressCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPriceForWebPostZonAddressCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPriceForWebPostZonAddressCreditPacks(ByVal Parameters As String, ByRef PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Same layout as the other web price calls.
            Dim results() As Object = Me.Invoke("GetPriceForWebPostZonAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Prices XML from slot 1, replacing the caller's string.
            PricesXML = CType(results(1),String)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetPriceForWebPostZonAddressCreditPacks(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The name string uses the PostZon spelling of the blocking method it refers to.
            Return Me.BeginInvoke("GetPriceForWebPostZonAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetPriceForWebPostZonAddressCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef PricesXML As String, ByRef ErrorDescription As String) As Boolean
            ' Same slots as the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Prices XML from slot 1.
            PricesXML = CType(results(1),String)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPriceForWebPostZonAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards with userState set to Nothing.
            Me.GetPriceForWebPostZonAddressCreditPacksAsync(Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPriceForWebPostZonAddressCreditPacksAsync(ByVal Parameters As String, ByVal PricesXML As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The PostZon web price callback is created lazily.
            If (Me.GetPriceForWebPostZonAddressCreditPacksOperationCompleted Is Nothing) Then
                ' Binds the handler below.
                Me.GetPriceForWebPostZonAddressCreditPacksOperationCompleted = AddressOf Me.OnGetPriceForWebPostZonAddressCreditPacksOperationCompleted
            End If
            ' Delivered only through GetPriceForWebPostZonAddressCreditPacksCompleted.
            Me.InvokeAsync("GetPriceForWebPostZonAddressCreditPacks", New Object() {Parameters, PricesXML, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetPriceForWebPostZonAddressCreditPacksOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetPriceForWebPostZonAddressCreditPacksAsync.
        ''' </summary>
        Private Sub OnGetPriceForWebPostZonAddressCreditPacksOperationCompleted(ByVal arg As Object)
            ' No subscriber, no work.
            If (Not (Me.GetPriceForWebPostZonAddressCreditPacksCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The three-slot Results array goes into the args.
                RaiseEvent GetPriceForWebPostZonAddressCreditPacksCompleted(Me, New GetPriceForWebPostZonAddressCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseWebFullCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseWebFullCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' LineNoFromPrices takes the place of NoOfCredits. Otherwise the layout matches
            ' PurchaseInternalCreditPacks: 0 Boolean, 1 SummaryDescription, 2 PaymentNeededToUs, 3
            ' ErrorDescription.
            Dim results() As Object = Me.Invoke("PurchaseWebFullCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Summary from slot 1; LineNoFromPrices was ByVal and takes no slot.
            SummaryDescription = CType(results(1),String)
            ' As with the other purchases, this stays at the caller's value when Invoke throws.
            PaymentNeededToUs = CType(results(2),Double)
            ' ErrorDescription from slot 3.
            ErrorDescription = CType(results(3),String)
            ' Slot 0 Boolean. The summary and payment are written whatever its value.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginPurchaseWebFullCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' LineNoFromPrices is sent second, in place of a credit count.
            Return Me.BeginInvoke("PurchaseWebFullCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndPurchaseWebFullCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
            ' Slots 1 to 3 as in the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Summary from slot 1, written after EndInvoke returns.
            SummaryDescription = CType(results(1),String)
            ' Payment from slot 2.
            PaymentNeededToUs = CType(results(2),Double)
            ' ErrorDescription from slot 3.
            ErrorDescription = CType(results(3),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PurchaseWebFullCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards the eight request values with userState set to Nothing.
            Me.PurchaseWebFullCreditPacksAsync(Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PurchaseWebFullCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' This callback is created once per instance.
            If (Me.PurchaseWebFullCreditPacksOperationCompleted Is Nothing) Then
                ' Binds the handler that raises PurchaseWebFullCreditPacksCompleted.
                Me.PurchaseWebFullCreditPacksOperationCompleted = AddressOf Me.OnPurchaseWebFullCreditPacksOperationCompleted
            End If
            ' Summary and payment come only through PurchaseWebFullCreditPacksCompleted.
            Me.InvokeAsync("PurchaseWebFullCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseWebFullCreditPacksOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PurchaseWebFullCreditPacksAsync.
        ''' </summary>
        Private Sub OnPurchaseWebFullCreditPacksOperationCompleted(ByVal arg As Object)
            ' No subscriber means the purchase outcome is not reported.
            If (Not (Me.PurchaseWebFullCreditPacksCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A four-slot Results array: slot 0 Boolean, 1 summary, 2 payment, 3
                ' ErrorDescription.
                RaiseEvent PurchaseWebFullCreditPacksCompleted(Me, New PurchaseWebFullCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseWebThoroughfareCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseWebThoroughfareCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Same arguments and slots as PurchaseWebFullCreditPacks under a different operation
            ' name.
            Dim results() As Object = Me.Invoke("PurchaseWebThoroughfareCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Summary from slot 1, written only on a normal return.
            SummaryDescription = CType(results(1),String)
            ' Payment from slot 2; a Nothing there would become 0.
            PaymentNeededToUs = CType(results(2),Double)
            ' ErrorDescription from slot 3.
            ErrorDescription = CType(results(3),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginPurchaseWebThoroughfareCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The request order matches the blocking call, with CustomerAccountID after the two
            ' outputs.
            Return Me.BeginInvoke("PurchaseWebThoroughfareCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndPurchaseWebThoroughfareCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
            ' Slots 1 to 3 as in the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Summary from slot 1.
            SummaryDescription = CType(results(1),String)
            ' Payment from slot 2.
            PaymentNeededToUs = CType(results(2),Double)
            ' ErrorDescription from slot 3.
            ErrorDescription = CType(results(3),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PurchaseWebThoroughfareCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards with userState set to Nothing.
            Me.PurchaseWebThoroughfareCreditPacksAsync(Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PurchaseWebThoroughfareCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The thoroughfare web purchase callback is created lazily.
            If (Me.PurchaseWebThoroughfareCreditPacksOperationCompleted Is Nothing) Then
                ' Binds the handler below.
                Me.PurchaseWebThoroughfareCreditPacksOperationCompleted = AddressOf Me.OnPurchaseWebThoroughfareCreditPacksOperationCompleted
            End If
            ' Results come only through the completed event.
            Me.InvokeAsync("PurchaseWebThoroughfareCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseWebThoroughfareCreditPacksOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PurchaseWebThoroughfareCreditPacksAsync.
        ''' </summary>
        Private Sub OnPurchaseWebThoroughfareCreditPacksOperationCompleted(ByVal arg As Object)
            ' Returns when nobody has subscribed.
            If (Not (Me.PurchaseWebThoroughfareCreditPacksCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four-slot Results array is passed on unchanged.
                RaiseEvent PurchaseWebThoroughfareCreditPacksCompleted(Me, New PurchaseWebThoroughfareCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PurchaseWebPostZonCreditPacks", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseWebPostZonCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' Same arguments and slots as the other web credit pack purchases.
            Dim results() As Object = Me.Invoke("PurchaseWebPostZonCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' Summary from slot 1.
            SummaryDescription = CType(results(1),String)
            ' Payment from slot 2. The caller's value survives if Invoke throws.
            PaymentNeededToUs = CType(results(2),Double)
            ' ErrorDescription from slot 3.
            ErrorDescription = CType(results(3),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginPurchaseWebPostZonCreditPacks(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The name string uses the PostZon spelling of the blocking method.
            Return Me.BeginInvoke("PurchaseWebPostZonCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndPurchaseWebPostZonCreditPacks(ByVal asyncResult As System.IAsyncResult, ByRef SummaryDescription As String, ByRef PaymentNeededToUs As Double, ByRef ErrorDescription As String) As Boolean
            ' Slots 1 to 3 as in the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Summary from slot 1.
            SummaryDescription = CType(results(1),String)
            ' Payment from slot 2.
            PaymentNeededToUs = CType(results(2),Double)
            ' ErrorDescription from slot 3.
            ErrorDescription = CType(results(3),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PurchaseWebPostZonCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards with userState set to Nothing.
            Me.PurchaseWebPostZonCreditPacksAsync(Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PurchaseWebPostZonCreditPacksAsync(ByVal Parameters As String, ByVal LineNoFromPrices As Long, ByVal SummaryDescription As String, ByVal PaymentNeededToUs As Double, ByVal CustomerAccountID As Long, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' This callback is created once per instance.
            If (Me.PurchaseWebPostZonCreditPacksOperationCompleted Is Nothing) Then
                ' Binds the PostZon web purchase handler.
                Me.PurchaseWebPostZonCreditPacksOperationCompleted = AddressOf Me.OnPurchaseWebPostZonCreditPacksOperationCompleted
            End If
            ' Results come only through the completed event.
            Me.InvokeAsync("PurchaseWebPostZonCreditPacks", New Object() {Parameters, LineNoFromPrices, SummaryDescription, PaymentNeededToUs, CustomerAccountID, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.PurchaseWebPostZonCreditPacksOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for PurchaseWebPostZonCreditPacksAsync.
        ''' </summary>
        Private Sub OnPurchaseWebPostZonCreditPacksOperationCompleted(ByVal arg As Object)
            ' No subscriber, no work.
            If (Not (Me.PurchaseWebPostZonCreditPacksCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four-slot Results array goes into the args.
                RaiseEvent PurchaseWebPostZonCreditPacksCompleted(Me, New PurchaseWebPostZonCreditPacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAdjacentPostcodeAreas", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAdjacentPostcodeAreas(ByVal Parameters As String, ByVal AreaList As String, ByRef ListOfAdjacentAreas As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByRef ErrorDescription As String) As Boolean
            ' AreaList goes in by value. Slot 1 returns ListOfAdjacentAreas as a single String and
            ' slot 2 is ErrorDescription. ListOfAdjacentAreas is ByRef, so its value on entry is
            ' sent too.
            Dim results() As Object = Me.Invoke("GetAdjacentPostcodeAreas", New Object() {Parameters, AreaList, ListOfAdjacentAreas, ResellerAccountID, ResellerAccountPassword, ErrorDescription})
            ' AreaList was ByVal and takes no slot, so the adjacent areas come from slot 1.
            ListOfAdjacentAreas = CType(results(1),String)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Boolean outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetAdjacentPostcodeAreas(ByVal Parameters As String, ByVal AreaList As String, ByVal ListOfAdjacentAreas As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Six request values, with AreaList before ListOfAdjacentAreas as in the blocking
            ' signature.
            Return Me.BeginInvoke("GetAdjacentPostcodeAreas", New Object() {Parameters, AreaList, ListOfAdjacentAreas, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetAdjacentPostcodeAreas(ByVal asyncResult As System.IAsyncResult, ByRef ListOfAdjacentAreas As String, ByRef ErrorDescription As String) As Boolean
            ' Slot 1 is the adjacent areas, slot 2 ErrorDescription.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Adjacent areas from slot 1, written after EndInvoke returns.
            ListOfAdjacentAreas = CType(results(1),String)
            ' ErrorDescription from slot 2.
            ErrorDescription = CType(results(2),String)
            ' Outcome from slot 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAdjacentPostcodeAreasAsync(ByVal Parameters As String, ByVal AreaList As String, ByVal ListOfAdjacentAreas As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String)
            ' Forwards with userState set to Nothing.
            Me.GetAdjacentPostcodeAreasAsync(Parameters, AreaList, ListOfAdjacentAreas, ResellerAccountID, ResellerAccountPassword, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAdjacentPostcodeAreasAsync(ByVal Parameters As String, ByVal AreaList As String, ByVal ListOfAdjacentAreas As String, ByVal ResellerAccountID As Long, ByVal ResellerAccountPassword As String, ByVal ErrorDescription As String, ByVal userState As Object)
            ' The adjacent areas callback is created lazily.
            If (Me.GetAdjacentPostcodeAreasOperationCompleted Is Nothing) Then
                ' Binds the handler below.
                Me.GetAdjacentPostcodeAreasOperationCompleted = AddressOf Me.OnGetAdjacentPostcodeAreasOperationCompleted
            End If
            ' The adjacent areas string arrives only through GetAdjacentPostcodeAreasCompleted.
            Me.InvokeAsync("GetAdjacentPostcodeAreas", New Object() {Parameters, AreaList, ListOfAdjacentAreas, ResellerAccountID, ResellerAccountPassword, ErrorDescription}, Me.GetAdjacentPostcodeAreasOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetAdjacentPostcodeAreasAsync calls only.
        ''' </summary>
        Private Sub OnGetAdjacentPostcodeAreasOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the result of the lookup is discarded.
            If (Not (Me.GetAdjacentPostcodeAreasCompletedEvent) Is Nothing) Then
                ' Typed completion data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A three-slot Results array: slot 0 Boolean, 1 adjacent areas, 2
                ' ErrorDescription.
                RaiseEvent GetAdjacentPostcodeAreasCompleted(Me, New GetAdjacentPostcodeAreasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Passes straight to the base class. userState must be the same object that was given
            ' to the ...Async overload being cancelled. Begin/End calls are not stopped through
            ' this method.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing address counts as not local, so the constructor leaves credentials at the
            ' base default.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Returning here keeps Nothing away from the Uri constructor, which would throw
                ' ArgumentNullException.
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw UriFormatException,
            ' and that propagates to the constructor or Url setter. In the setter the new value is
            ' checked only when the old address was local and credentials were implicit, because
            ' AndAlso stops early otherwise.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions are required; localhost on a port below 1024 is treated like any
            ' remote host.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Port 1024 itself counts, because the test is greater than or equal.
                Return true
            End If
            ' Reached for remote hosts and for localhost on low ports, including the default ports
            ' 80 for http and 443 for https when no port is written.
            Return false
        End Function
    End Class
    
End Namespace
