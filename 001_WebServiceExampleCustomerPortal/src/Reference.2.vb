Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

''' <summary>
''' Customer account record exchanged with the service. XmlSerializer maps each public
''' read/write property to an XML element of the same name in the namespace set on
''' XmlTypeAttribute. Renaming a property, changing its type or changing that namespace breaks
''' reading and writing of the record. SerializableAttribute also lets the private fields be
''' serialized by runtime formatters, so renaming a field changes that form too.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
Public Class CustRecord

    ''' <summary>
    ''' Boolean, Long and Double fields cannot hold Nothing. When the matching element is absent
    ''' from a message, they keep their defaults: CO_TestAccount reads False, and CO_ID and the
    ''' CO_Spare_Num values read 0. String fields stay Nothing instead, so check them for
    ''' Nothing as well as for an empty string.
    ''' </summary>
    Private cO_TestAccountField As Boolean

    ''' <summary>
    ''' A 64-bit identifier. Copying it into an Integer overflows for any value above
    ''' 2,147,483,647.
    ''' </summary>
    Private cO_IDField As Long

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

    ''' <summary>
    ''' The internal-use and web-use data keys are separate strings. Nothing here links one to
    ''' the other or checks their format.
    ''' </summary>
    Private cO_DataKey_For_Internal_useField As String

    Private cO_DataKey_For_Web_useField As String

    Private cO_COUNTRYField As String

    Private cO_VATNOField As String

    Private cO_PhoneField As String

    Private cO_FaxField As String

    ''' <summary>
    ''' Carried as one string. Any list structure inside it is not split or checked here.
    ''' </summary>
    Private cO_PostcodeAreasField As String

    Private cO_Spare_Flag1Field As Boolean

    Private cO_Spare_Flag2Field As Boolean

    Private cO_Spare_Flag3Field As Boolean

    Private cO_Spare_String1Field As String

    Private cO_Spare_String2Field As String

    Private cO_Spare_String3Field As String

    Private cO_Spare_String4Field As String

    Private cO_Spare_String5Field As String

    ''' <summary>
    ''' Spare numbers are Double. Whole values above 2^53, for example 9,007,199,254,740,993,
    ''' cannot be stored exactly.
    ''' </summary>
    Private cO_Spare_Num1Field As Double

    Private cO_Spare_Num2Field As Double

    Private cO_Spare_Num3Field As Double

    ''' <summary>
    ''' Every property below is a plain pass-through with no checks. Nothing, empty strings and
    ''' any length are stored and serialized as given.
    ''' </summary>
    Public Property CO_TestAccount() As Boolean
        Get
            Return Me.cO_TestAccountField
        End Get
        Set(ByVal value As Boolean)
            Me.cO_TestAccountField = value
        End Set
    End Property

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
''' Carries the outcome of an asynchronous create call to its completion handler. The results
''' array holds the success flag, the customer record and the error text at indexes 0, 1 and 2.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CustomerCreateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Each getter reads a fixed slot of this array. If the order in which the array is filled
    ''' changes, each getter must move to the matching index, or it will return the wrong value
    ''' or throw InvalidCastException.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Friend, so only code in this assembly can build these arguments. The array reference is
    ''' stored as passed, not copied, so later changes to that array show through the getters.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            ' Throws InvalidOperationException when the call was cancelled, and
            ' TargetInvocationException wrapping Error when the call failed. Handlers should
            ' test Cancelled and Error before reading any result property.
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot converts to False, so a missing flag reads as failure. A slot
            ' holding a non-Boolean value throws InvalidCastException, and an array shorter
            ' than three slots throws IndexOutOfRangeException.
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property CustomerRecord() As CustRecord
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot gives Nothing, so test for Nothing before using the record, even
            ' after a True Result.
            Return CType(Me.results(1),CustRecord)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Same three-slot layout as the create arguments: flag, record, then error text.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CustomerUpdateCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property CustomerRecord() As CustRecord
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),CustRecord)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Same three-slot layout as the create arguments: flag, record, then error text.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CustomerGetCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property CustomerRecord() As CustRecord
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),CustRecord)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Unlike most arguments here, Result is a String, not a success flag. The error text sits at
''' index 1, not at the last slot of a longer array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class DoCommandCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' A Nothing slot comes back as Nothing, so test for Nothing as well as an empty string.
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
            Return CType(Me.results(1),String)
        End Get
    End Property
End Class

''' <summary>
''' Result is a String, and any structure inside it is left to the caller to parse. The error
''' text is at index 1.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CustomerGetListCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String)
        End Get
    End Property
End Class

''' <summary>
''' Five slots: flag, customer display text, admin display text, extra info, then error text at
''' index 4.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CustomerGetLicenseSummaryCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property CustomerDisplay() As String
        Get
            Me.RaiseExceptionIfNecessary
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
            Return CType(Me.results(3),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(4),String)
        End Get
    End Property
End Class

''' <summary>
''' Quote for user licences. Six slots: flag, customer price, reseller price, the two matching
''' description texts, then error text at index 5. The same layout is repeated in the
''' thoroughfare, postzon and credit-pack quote arguments below.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForInternalFullAddressUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    ''' <summary>
    ''' Prices are Double, so decimal amounts are not held exactly. For example, 0.1 + 0.2 gives
    ''' 0.30000000000000004. Round before display and compare with a tolerance.
    ''' </summary>
    Public ReadOnly Property PriceToCustomer() As Double
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing slot converts to 0. An absent price therefore cannot be told apart
            ' from a zero price without checking Result and ErrorDescription.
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
            Return CType(Me.results(5),String)
        End Get
    End Property
End Class

''' <summary>
''' Same six-slot price layout as GetPriceForInternalFullAddressUsersCompletedEventArgs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForInternalThoroughfareAddressUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PriceToCustomer() As Double
        Get
            Me.RaiseExceptionIfNecessary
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
            Return CType(Me.results(5),String)
        End Get
    End Property
End Class

''' <summary>
''' Same six-slot price layout as GetPriceForInternalFullAddressUsersCompletedEventArgs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForInternalPostzonAddressUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PriceToCustomer() As Double
        Get
            Me.RaiseExceptionIfNecessary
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
            Return CType(Me.results(5),String)
        End Get
    End Property
End Class

''' <summary>
''' Same six-slot price layout as the user-licence quotes, here for credit packs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForInternalFullAddressCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PriceToCustomer() As Double
        Get
            Me.RaiseExceptionIfNecessary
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
            Return CType(Me.results(5),String)
        End Get
    End Property
End Class

''' <summary>
''' Four slots: flag, summary text, payment amount, then error text. PaymentNeededToUs is at
''' index 2 here but at index 1 in the user purchase arguments, so the getters cannot be copied
''' between these classes unchanged.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseInternalCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property SummaryDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String)
        End Get
    End Property

    ''' <summary>
    ''' Double, with the same rounding limits as the quoted prices. A Nothing slot reads as 0.
    ''' </summary>
    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),Double)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(3),String)
        End Get
    End Property
End Class

''' <summary>
''' Three slots: flag, payment amount, then error text. There is no summary text, unlike the
''' credit-pack purchases.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseInternalFullUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),Double)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Same three-slot layout as PurchaseInternalFullUsersCompletedEventArgs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseInternalThoroughfareUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),Double)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Same three-slot layout as PurchaseInternalFullUsersCompletedEventArgs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseInternalPostZonUsersCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),Double)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Web credit-pack prices come back as a single XML string, not as separate price fields. The
''' caller must parse PricesXML, and the string is Nothing when the slot is empty.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForWebFullAddressCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    ''' <summary>
    ''' Parsing is left to the caller. An empty or Nothing value gives no document to load, so
    ''' check Result first.
    ''' </summary>
    Public ReadOnly Property PricesXML() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Same three-slot layout as GetPriceForWebFullAddressCreditPacksCompletedEventArgs: flag, XML
''' prices, then error text.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForWebThoroughfareAddressCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PricesXML() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Same three-slot layout as GetPriceForWebFullAddressCreditPacksCompletedEventArgs: flag, XML
''' prices, then error text.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetPriceForWebPostZonAddressCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property PricesXML() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),String)
        End Get
    End Property
End Class

''' <summary>
''' Same four-slot layout as PurchaseInternalCreditPacksCompletedEventArgs, with the payment
''' amount at index 2.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PurchaseWebFullCreditPacksCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property

    Public ReadOnly Property SummaryDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(1),String)
        End Get
    End Property

    Public ReadOnly Property PaymentNeededToUs() As Double
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(2),Double)
        End Get
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(3),String)
        End Get
    End Property
End Class
