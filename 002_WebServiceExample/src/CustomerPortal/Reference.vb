Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CustomerPortal

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class CustRecord
        Inherits Object
        
        ''' <summary>
        ''' Client copy of the service's customer record. XmlSerializer fills it from responses and
        ''' writes it out for create and update calls. Each public property maps to an XML element
        ''' of the same name in the namespace given by XmlType, and elements follow property order.
        ''' Renaming, retyping or reordering a property therefore changes the wire format, and the
        ''' service will no longer match it.
        ''' </summary>
        Private cO_TestAccountField As Boolean
        
        ''' <summary>
        ''' Backing fields such as this one are private, so XmlSerializer does not read them; it
        ''' goes through the matching public property. A formatter that honours Serializable works
        ''' on these fields by their own names, so renaming a field changes that form even if the
        ''' property name stays the same.
        ''' </summary>
        Private cO_IDField As Long
        
        ''' <summary>
        ''' The address text is kept exactly as assigned. Nothing checks its format, so Nothing, an
        ''' empty string or any other text is stored and sent unchanged.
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
        
        ''' <summary>
        ''' The areas are held as one String, and nothing in this class splits, parses or checks it.
        ''' </summary>
        Private cO_PostcodeAreasField As String
        
        ''' <summary>
        ''' Like every Boolean field in the record, the spare flags start as False on a new
        ''' instance.
        ''' </summary>
        Private cO_Spare_Flag1Field As Boolean
        
        Private cO_Spare_Flag2Field As Boolean
        
        Private cO_Spare_Flag3Field As Boolean
        
        Private cO_Spare_String1Field As String
        
        Private cO_Spare_String2Field As String
        
        Private cO_Spare_String3Field As String
        
        Private cO_Spare_String4Field As String
        
        Private cO_Spare_String5Field As String
        
        ''' <summary>
        ''' The spare numbers start at 0.0 on a new instance, the same value an omitted element
        ''' produces.
        ''' </summary>
        Private cO_Spare_Num1Field As Double
        
        Private cO_Spare_Num2Field As Double
        
        Private cO_Spare_Num3Field As Double
        
        ''' <summary>
        ''' This is the first property, so its element comes first in the serialized record. None of
        ''' the Get and Set pairs below validate or convert anything, so whatever is assigned,
        ''' Nothing included, is what gets serialized.
        ''' </summary>
        Public Property CO_TestAccount() As Boolean
            Get
                Return Me.cO_TestAccountField
            End Get
            Set
                ' Set accepts either value. On read, the element text must be an XML Schema
                ' boolean (true, false, 1 or 0), or deserializing the whole record fails, not just
                ' this member.
                Me.cO_TestAccountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Boolean, Long and Double members cannot be absent. An omitted element leaves False
        ''' or 0, which looks the same as a real False or 0. A new CustRecord holds 0 here until the
        ''' caller or the deserializer sets it.
        ''' </summary>
        Public Property CO_ID() As Long
            Get
                ' On read the element must hold an integer within the Long range. A value such as
                ' 9223372036854775808, one past Long.MaxValue, makes the whole deserialization
                ' fail rather than wrap around.
                Return Me.cO_IDField
            End Get
            Set
                ' Negative values and 0 are stored as given. Nothing in this class treats any
                ' particular ID as a missing record.
                Me.cO_IDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' String members start as Nothing. XmlSerializer leaves a Nothing string out of the XML
        ''' but writes an empty element for "", so the service can see those two cases differently.
        ''' </summary>
        Public Property CO_e_mail_address() As String
            Get
                Return Me.cO_e_mail_addressField
            End Get
            Set
                ' A string with characters that XML 1.0 cannot carry, such as most control
                ' characters below space, is accepted here. Serialization then throws when the
                ' record is written out for a call, not at the moment of assignment.
                Me.cO_e_mail_addressField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The password is an ordinary String member. It goes into the request XML as element text
        ''' like the other strings, and nothing here encodes, masks or clears it.
        ''' </summary>
        Public Property CO_Password() As String
            Get
                Return Me.cO_PasswordField
            End Get
            Set
                Me.cO_PasswordField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Company and contact name are separate elements, and either may be Nothing while the
        ''' other is set. Neither is checked against the other.
        ''' </summary>
        Public Property CO_COMPANY() As String
            Get
                Return Me.cO_COMPANYField
            End Get
            Set
                Me.cO_COMPANYField = value
            End Set
        End Property
        
        Public Property CO_Contact_Name() As String
            Get
                Return Me.cO_Contact_NameField
            End Get
            Set
                Me.cO_Contact_NameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The three address lines are independent elements. Nothing joins, trims or reorders them,
        ''' so a blank middle line is sent as an empty element, or left out if it is Nothing.
        ''' </summary>
        Public Property CO_LINE1() As String
            Get
                Return Me.cO_LINE1Field
            End Get
            Set
                Me.cO_LINE1Field = value
            End Set
        End Property
        
        Public Property CO_LINE2() As String
            Get
                Return Me.cO_LINE2Field
            End Get
            Set
                Me.cO_LINE2Field = value
            End Set
        End Property
        
        Public Property CO_LINE3() As String
            Get
                Return Me.cO_LINE3Field
            End Get
            Set
                Me.cO_LINE3Field = value
            End Set
        End Property
        
        Public Property CO_TOWN() As String
            Get
                Return Me.cO_TOWNField
            End Get
            Set
                Me.cO_TOWNField = value
            End Set
        End Property
        
        Public Property CO_COUNTY() As String
            Get
                Return Me.cO_COUNTYField
            End Get
            Set
                Me.cO_COUNTYField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No format or case rules apply to the postcode here. The string travels exactly as set,
        ''' spaces and letter case included.
        ''' </summary>
        Public Property CO_POSTCODE() As String
            Get
                Return Me.cO_POSTCODEField
            End Get
            Set
                Me.cO_POSTCODEField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The two data-key strings travel in both directions like any other element. Nothing in
        ''' this class creates, checks or relates them to each other or to CO_ID.
        ''' </summary>
        Public Property CO_DataKey_For_Internal_use() As String
            Get
                Return Me.cO_DataKey_For_Internal_useField
            End Get
            Set
                Me.cO_DataKey_For_Internal_useField = value
            End Set
        End Property
        
        Public Property CO_DataKey_For_Web_use() As String
            Get
                Return Me.cO_DataKey_For_Web_useField
            End Get
            Set
                Me.cO_DataKey_For_Web_useField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The country is free text. No code list or length limit is enforced on either side of the
        ''' property.
        ''' </summary>
        Public Property CO_COUNTRY() As String
            Get
                Return Me.cO_COUNTRYField
            End Get
            Set
                Me.cO_COUNTRYField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because this is held as a String, leading zeros and mixed letters and digits survive the
        ''' round trip unchanged.
        ''' </summary>
        Public Property CO_VATNO() As String
            Get
                Return Me.cO_VATNOField
            End Get
            Set
                Me.cO_VATNOField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Phone and fax are text, not numbers, so a leading 0 or a + prefix is kept as written.
        ''' </summary>
        Public Property CO_Phone() As String
            Get
                Return Me.cO_PhoneField
            End Get
            Set
                Me.cO_PhoneField = value
            End Set
        End Property
        
        Public Property CO_Fax() As String
            Get
                Return Me.cO_FaxField
            End Get
            Set
                Me.cO_FaxField = value
            End Set
        End Property
        
        Public Property CO_PostcodeAreas() As String
            Get
                Return Me.cO_PostcodeAreasField
            End Get
            Set
                Me.cO_PostcodeAreasField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The spare members are sent and received like every other property. Their names are part
        ''' of the contract whatever they hold.
        ''' </summary>
        Public Property CO_Spare_Flag1() As Boolean
            Get
                Return Me.cO_Spare_Flag1Field
            End Get
            Set
                Me.cO_Spare_Flag1Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each spare flag is a separate Boolean element. Since a Boolean cannot be absent, an
        ''' unused flag is still sent as false.
        ''' </summary>
        Public Property CO_Spare_Flag2() As Boolean
            Get
                Return Me.cO_Spare_Flag2Field
            End Get
            Set
                Me.cO_Spare_Flag2Field = value
            End Set
        End Property
        
        Public Property CO_Spare_Flag3() As Boolean
            Get
                Return Me.cO_Spare_Flag3Field
            End Get
            Set
                Me.cO_Spare_Flag3Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unused spare strings left as Nothing are omitted from the XML. Strings set to "" are
        ''' sent as empty elements.
        ''' </summary>
        Public Property CO_Spare_String1() As String
            Get
                Return Me.cO_Spare_String1Field
            End Get
            Set
                Me.cO_Spare_String1Field = value
            End Set
        End Property
        
        Public Property CO_Spare_String2() As String
            Get
                Return Me.cO_Spare_String2Field
            End Get
            Set
                Me.cO_Spare_String2Field = value
            End Set
        End Property
        
        Public Property CO_Spare_String3() As String
            Get
                Return Me.cO_Spare_String3Field
            End Get
            Set
                Me.cO_Spare_String3Field = value
            End Set
        End Property
        
        Public Property CO_Spare_String4() As String
            Get
                Return Me.cO_Spare_String4Field
            End Get
            Set
                Me.cO_Spare_String4Field = value
            End Set
        End Property
        
        Public Property CO_Spare_String5() As String
            Get
                Return Me.cO_Spare_String5Field
            End Get
            Set
                Me.cO_Spare_String5Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' These are Doubles, so an omitted element reads back as 0.
        ''' </summary>
        Public Property CO_Spare_Num1() As Double
            Get
                Return Me.cO_Spare_Num1Field
            End Get
            Set
                Me.cO_Spare_Num1Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' On read, a Double element takes XML Schema forms such as 1.5, -0, INF or NaN. Text
        ''' written with a comma decimal separator, such as 1,5, makes the read fail.
        ''' </summary>
        Public Property CO_Spare_Num2() As Double
            Get
                Return Me.cO_Spare_Num2Field
            End Get
            Set
                Me.cO_Spare_Num2Field = value
            End Set
        End Property
        
        Public Property CO_Spare_Num3() As Double
            Get
                Return Me.cO_Spare_Num3Field
            End Get
            Set
                Me.cO_Spare_Num3Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Results of the asynchronous CustomerCreate call, handed to the completed event. The results
    ''' array holds the call's outputs by position: index 0 is the web method's return value, then
    ''' its out parameters in declaration order. Each property's index must match that order
    ''' exactly, or its cast fails or returns the wrong slot. DebuggerStepThrough makes the debugger
    ''' step over these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CustomerCreateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This keeps the array exactly as passed in. No property checks its length, so an array
        ''' shorter than the highest index used below throws IndexOutOfRangeException.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly can build one. exception,
        ''' cancelled and userState go to AsyncCompletedEventArgs, which exposes them as Error,
        ''' Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' In a VB constructor, MyBase.New must be the first statement. The base Error,
            ' Cancelled and UserState are therefore in place before the array is stored.
            MyBase.New(exception, cancelled, userState)
            ' Only the array reference is stored, with no copy. Any later write into that same
            ' array by whoever holds it changes what the properties below return.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' This throws before results is read if the call failed (a
                ' TargetInvocationException wrapping Error) or was cancelled
                ' (InvalidOperationException). Handlers should test Error and Cancelled before
                ' reading any property.
                Me.RaiseExceptionIfNecessary
                ' Under VB conversion rules a Nothing slot converts to False here instead of
                ' throwing.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        ''' <summary>
        ''' Each read converts the slot again, with no caching. For a CustRecord the same instance
        ''' comes back every time, so changes made to it through one read are visible through the
        ''' next.
        ''' </summary>
        Public ReadOnly Property CustomerRecord() As CustRecord
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot stays Nothing. A value of any other type throws
                ' InvalidCastException.
                Return CType(Me.results(1),CustRecord)
            End Get
        End Property
        
        ''' <summary>
        ''' Example: with results {True, record, Nothing}, Result is True, CustomerRecord is the
        ''' record and ErrorDescription is Nothing. A handler should not assume an empty string when
        ''' no error text came back.
        ''' </summary>
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' This call's array has three slots: 0 Result, 1 CustomerRecord, 2
                ' ErrorDescription.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of CustomerUpdate. It uses the same three-slot layout as the create arguments (0
    ''' Result, 1 CustomerRecord, 2 ErrorDescription) but is a separate class, so a change to one
    ''' method's outputs touches only its own class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CustomerUpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array is set once in the constructor and never replaced. Every property below
        ''' indexes into it afresh on each read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Nothing checks any of the four arguments. A Nothing array only causes trouble later,
        ''' when a property is read on a call that neither failed nor was cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' RaiseExceptionIfNecessary checks Error before Cancelled. When both are set,
                ' every property here throws TargetInvocationException, not
                ' InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 normally holds a boxed Boolean, which unboxes here. A Nothing slot also
                ' yields False, so a False Result alone cannot tell a negative answer from a
                ' missing value.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property CustomerRecord() As CustRecord
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 1 holds a CustRecord or Nothing. This class never builds a record itself
                ' and never compares it with the one that was sent.
                Return CType(Me.results(1),CustRecord)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 2 is the last slot. With a two-element array, only this read throws
                ' IndexOutOfRangeException; Result and CustomerRecord still work.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of CustomerGet, in the same three-slot layout: 0 Result, 1 CustomerRecord, 2
    ''' ErrorDescription.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CustomerGetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This holds the outputs of the fetch call by position and is shared with whoever built
        ''' the array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend keeps construction inside this assembly. The results, the exception and the flags
        ''' all come from the caller and are stored without checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result when Cancelled is True throws InvalidOperationException instead
                ' of returning False. A cancelled fetch therefore cannot be mistaken for a
                ' completed one that answered False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property CustomerRecord() As CustRecord
            Get
                Me.RaiseExceptionIfNecessary
                ' The record is returned whatever Result says. If Result is False, this slot may
                ' still hold a record or Nothing, and the code here does not consult Result.
                Return CType(Me.results(1),CustRecord)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: with results {False, Nothing, "not found"}, Result is False,
                ' CustomerRecord is Nothing and this returns "not found".
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of DoCommand. There are two slots: the String return value at 0 and ErrorDescription
    ''' at 1. Here the error text sits at index 1, not 2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DoCommandCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' As in the other classes, the base call must come first. Only after it is the array
        ''' reference kept.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result here is a String, unlike the Boolean Result of the customer calls. No Boolean in
        ''' this class reports success, so only the text values carry the outcome.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot stays Nothing after CType to String, so callers must handle a
                ' Result of Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 1 is the last of two slots. Example: results {"done", "bad input"} gives
                ' Result "done" and ErrorDescription "bad input"; both come back even if they
                ' disagree.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of CustomerGetList, in the same two-slot layout as DoCommand: 0 the String return
    ''' value, 1 ErrorDescription.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CustomerGetListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The layout is the same as DoCommand's, but the class is separate, so the two can diverge
        ''' without affecting each other.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The whole list comes back as one String. This class neither splits nor parses it, and a
        ''' Nothing slot gives Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ErrorDescription sits at index 1 here, as in DoCommand. Reading index 2 as in
                ' the customer classes would throw IndexOutOfRangeException on a two-slot array.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of CustomerGetLicenseSummary. There are five slots: 0 Result, 1 CustomerDisplay, 2
    ''' AdminDisplay, 3 ExtraInfo, 4 ErrorDescription.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CustomerGetLicenseSummaryCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' A five-slot array is expected. Nothing here checks the length, so a shorter array fails
        ''' only when a property whose index lies beyond the end is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot reads as False, and a boxed Boolean unboxes. The text slots below
                ' are returned regardless of this value.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property CustomerDisplay() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CustomerDisplay and AdminDisplay sit in adjacent slots of the same type.
                ' Swapping indexes 1 and 2 would show each audience the other's text with no error
                ' at all.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property AdminDisplay() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        Public ReadOnly Property ExtraInfo() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ExtraInfo is one String at index 3, returned unparsed and possibly Nothing.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 4 is the last slot. A four-element array fails here with
                ' IndexOutOfRangeException even after Result, both displays and ExtraInfo have
                ' been read without error.
                Return CType(Me.results(4),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of a price quote. There are six slots: 0 Result, 1 PriceToCustomer, 2
    ''' PriceToReseller, 3 PriceDescToCustomer, 4 PriceDescToReseller, 5 ErrorDescription. Both
    ''' prices are Doubles.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPriceForInternalFullAddressUsersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Six slots are expected, and the base call must still come before the array is stored.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Result is independent of the two prices. A True Result with both prices at 0.0
                ' passes through unchanged.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property PriceToCustomer() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot converts to 0 here. A missing price therefore reads as 0.0 with
                ' no error, so check Result and ErrorDescription before trusting it.
                Return CType(Me.results(1),Double)
            End Get
        End Property
        
        Public ReadOnly Property PriceToReseller() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' A boxed Double unboxes directly. Example: results {True, 12.5, 10.0, "a", "b",
                ' Nothing} gives PriceToCustomer 12.5 and PriceToReseller 10.0. Nothing here
                ' checks how the two values relate.
                Return CType(Me.results(2),Double)
            End Get
        End Property
        
        Public ReadOnly Property PriceDescToCustomer() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The two description strings follow the two prices at indexes 3 and 4. Nothing
                ' checks that a description matches its price.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        Public ReadOnly Property PriceDescToReseller() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 5 is the sixth and last slot. An array shorter than six throws
                ' IndexOutOfRangeException here while the lower slots still read normally.
                Return CType(Me.results(5),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of a price quote, in the same six-slot layout as the full-address user quote.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPriceForInternalThoroughfareAddressUsersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The constructor matches the full-address quote class exactly, but this class is
        ''' separate, so a change to one layout does not reach the other.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' The same checks and conversions apply as in the full-address quote: the throw
                ' comes first, then Nothing becomes False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property PriceToCustomer() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 1, a Double. A Nothing slot gives 0.0, so 0.0 alone does not show whether a
                ' price came back.
                Return CType(Me.results(1),Double)
            End Get
        End Property
        
        Public ReadOnly Property PriceToReseller() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 2 is the reseller price. Swapping indexes 1 and 2 would still compile and
                ' run, because both slots are Doubles.
                Return CType(Me.results(2),Double)
            End Get
        End Property
        
        Public ReadOnly Property PriceDescToCustomer() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        Public ReadOnly Property PriceDescToReseller() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: results {False, 0.0, 0.0, Nothing, Nothing, "no price"} gives
                ' ErrorDescription "no price". Both prices read as 0.0 with no exception.
                Return CType(Me.results(5),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of a price quote, in the same six-slot layout as the full-address user quote.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPriceForInternalPostzonAddressUsersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The six-slot layout again, held by reference like the others.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A cancelled or failed call throws here before index 0 is read, so the array may
                ' be Nothing in that case without a NullReferenceException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property PriceToCustomer() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' Each read of a price unboxes the slot again, so a value written into the array
                ' after construction shows on the next read.
                Return CType(Me.results(1),Double)
            End Get
        End Property
        
        Public ReadOnly Property PriceToReseller() As Double
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),Double)
            End Get
        End Property
        
        Public ReadOnly Property PriceDescToCustomer() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returned as stored. A Nothing slot stays Nothing, and an empty string stays
                ' empty.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        Public ReadOnly Property PriceDescToReseller() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The error text is the last slot. Reading it after a successful call simply
                ' returns whatever is there, often Nothing.
                Return CType(Me.results(5),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of the full-address credit pack quote. It uses the same six-slot layout as the user
    ''' quotes, not the three-slot PricesXML layout of the web credit pack quotes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPriceForInternalFullAddressCreditPacksCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' A six-element array is expected, the same shape as the user quotes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Result is False both for a False value and for a Nothing slot. Read Error and
                ' Cancelled first, since this getter throws in those cases.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property PriceToCustomer() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: results {True, 40.0, 32.0, "10 packs", "10 packs", Nothing} gives
                ' PriceToCustomer 40.0 from slot 1.
                Return CType(Me.results(1),Double)
            End Get
        End Property
        
        Public ReadOnly Property PriceToReseller() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' The reseller price comes from slot 2 and is not derived from the customer price
                ' in any way here.
                Return CType(Me.results(2),Double)
            End Get
        End Property
        
        Public ReadOnly Property PriceDescToCustomer() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        Public ReadOnly Property PriceDescToReseller() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 5. This is the only error text for the call, apart from Error on the base
                ' class, which covers failures of the call itself.
                Return CType(Me.results(5),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of PurchaseInternalCreditPacks. There are four slots: 0 Result, 1
    ''' SummaryDescription, 2 PaymentNeededToUs, 3 ErrorDescription. PaymentNeededToUs sits at index
    ''' 2 here but at index 1 in the user purchase classes, so indexes must not be copied between
    ''' purchase classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PurchaseInternalCreditPacksCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Four slots are expected. The shape differs from both the quote classes and the user
        ''' purchase classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 0 unboxes to a Boolean, with Nothing giving False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property SummaryDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' SummaryDescription sits at index 1 only in the four-slot purchase classes; the
                ' user purchase classes have no such slot.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property PaymentNeededToUs() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' As with the prices, a Nothing slot reads as 0.0, not as an error.
                Return CType(Me.results(2),Double)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 3 is the last slot here. Example: results {True, "summary", 25.0, Nothing}
                ' gives PaymentNeededToUs 25.0 and ErrorDescription Nothing.
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of PurchaseInternalFullUsers. There are three slots: 0 Result, 1 PaymentNeededToUs,
    ''' 2 ErrorDescription. There is no SummaryDescription in this layout.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PurchaseInternalFullUsersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Only three slots are expected. An array built for the four-slot layout would put its
        ''' summary text where this class reads a Double.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Result comes from slot 0 as in every other class here.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property PaymentNeededToUs() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 1 is a Double here, not a String as in the credit pack purchases. A String
                ' slot such as "25" goes through VB's Object-to-Double conversion instead of
                ' failing at once.
                Return CType(Me.results(1),Double)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: results {False, 0.0, "limit reached"} gives Result False,
                ' PaymentNeededToUs 0.0 and this text.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of PurchaseInternalThoroughfareUsers, in the same three-slot layout as the full-user
    ''' purchase: 0 Result, 1 PaymentNeededToUs, 2 ErrorDescription.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PurchaseInternalThoroughfareUsersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Same three-slot layout as the full-user purchase, held in its own class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' The throw for Error or Cancelled comes before slot 0 is read, as in every
                ' property of every class here.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property PaymentNeededToUs() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing in slot 1 reads as 0.0, which cannot be told apart from a real payment
                ' of zero.
                Return CType(Me.results(1),Double)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 2 is the last slot, and a two-element array throws
                ' IndexOutOfRangeException only on this read.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of PurchaseInternalPostZonUsers, in the same three-slot layout: 0 Result, 1
    ''' PaymentNeededToUs, 2 ErrorDescription.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PurchaseInternalPostZonUsersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The third class with the three-slot purchase layout. Its index constants must stay in
        ''' step with the call's outputs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Boolean from slot 0. Reading it repeatedly returns the same value unless the
                ' shared array is changed.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property PaymentNeededToUs() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: results {True, 99.5, Nothing} gives PaymentNeededToUs 99.5.
                Return CType(Me.results(1),Double)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ErrorDescription at index 2, matching the other user purchase classes but not
                ' the four-slot credit pack purchases.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of a web credit pack quote. There are three slots: 0 Result, 1 PricesXML, 2
    ''' ErrorDescription. Prices arrive as one XML string rather than Doubles, and nothing here
    ''' parses it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPriceForWebFullAddressCreditPacksCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Three slots are expected here, but slot 1 holds text, unlike the Double at slot 1 of the
        ''' user purchases.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Result does not say whether PricesXML is present. The two are read
                ' independently.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property PricesXML() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The XML comes back as an unparsed String and may be Nothing. Any parsing and
                ' validation is left to the caller.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 2. Example: results {True, "<prices/>", Nothing} gives PricesXML
                ' "<prices/>" and ErrorDescription Nothing.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of a web credit pack quote, in the same three-slot layout: 0 Result, 1 PricesXML, 2
    ''' ErrorDescription.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPriceForWebThoroughfareAddressCreditPacksCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The same three-slot web quote layout, in its own class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot gives False, and a failed or cancelled call throws before it is
                ' read.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property PricesXML() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The price text is returned exactly as received. Each read returns the same
                ' string instance unless the array is changed.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 2 is the last slot of this layout.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of a web credit pack quote, in the same three-slot layout: 0 Result, 1 PricesXML, 2
    ''' ErrorDescription.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPriceForWebPostZonAddressCreditPacksCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The third web quote class. It has the same slots and the same lack of length checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Result unboxes from slot 0 on every read.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property PricesXML() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' PricesXML is text at index 1. Any XML parsing, and any error it raises, happens
                ' in the caller, not here.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A two-element array throws IndexOutOfRangeException only when this property is
                ' read.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of PurchaseWebFullCreditPacks. It uses the same four-slot layout as
    ''' PurchaseInternalCreditPacks: 0 Result, 1 SummaryDescription, 2 PaymentNeededToUs, 3
    ''' ErrorDescription.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PurchaseWebFullCreditPacksCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Four slots are expected, the same as PurchaseInternalCreditPacks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Result from slot 0. Nothing becomes False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property SummaryDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The summary text at index 1 is returned unparsed and may be Nothing.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property PaymentNeededToUs() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' PaymentNeededToUs is at index 2 in this four-slot layout. Example: results
                ' {True, "summary", 15.0, Nothing} gives 15.0.
                Return CType(Me.results(2),Double)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 3 is the last slot of the four-slot layout.
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Results of PurchaseWebThoroughfareCreditPacks, in the same four-slot layout: 0 Result, 1
    ''' SummaryDescription, 2 PaymentNeededToUs, 3 ErrorDescription.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PurchaseWebThoroughfareCreditPacksCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The last four-slot purchase class. Its indexes match PurchaseWebFullCreditPacks slot for
        ''' slot.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' As elsewhere, Error or Cancelled causes a throw before slot 0 is touched.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property SummaryDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 1 holds the summary text, returned unparsed.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property PaymentNeededToUs() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 2, a Double. A Nothing slot reads as 0.0 with no exception.
                Return CType(Me.results(2),Double)
            End Get
        End Property
        
        Public ReadOnly Property ErrorDescription() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: results {False, Nothing, 0.0, "payment refused"} gives this text from
                ' index 3, while SummaryDescription reads as Nothing.
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
End Namespace
