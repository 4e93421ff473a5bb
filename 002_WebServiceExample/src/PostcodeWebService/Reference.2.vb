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
    ''' Serializable record for one address line. The XmlType namespace must match the service's
    ''' schema namespace, or the elements will not bind to these properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.teltelix-lookup.com/")>  _
    Public Class AddressLinesClass
        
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
    ''' Response of an address search. XmlSerializer fills only public read/write properties, so the
    ''' setters must stay even though callers only read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.225"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.teltelix-lookup.com/")>  _
    Public Class PL_AddressesDataReturnedRecord
        
        Private linesField() As AddressLinesClass
        
        Private lineCountField As Long
        
        Private searchPerformedWithoutErrorField As Boolean
        
        Private errorMessageField As String
        
        Private buyMoreCreditsURLField As String
        
        Private creditsStatusTextField As String
        
        Private creditsLeftField As Long
        
        ''' <summary>
        ''' Stays Nothing when the response has no lines element, so check for Nothing before
        ''' indexing or taking Length.
        ''' </summary>
        Public Property Lines() As AddressLinesClass()
            Get
                Return Me.linesField
            End Get
            Set
                Me.linesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' LineCount is a separate value sent by the service and is not computed from Lines.
        ''' </summary>
        Public Property LineCount() As Long
            Get
                Return Me.lineCountField
            End Get
            Set
                Me.lineCountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When False, read ErrorMessage instead of relying on Lines.
        ''' </summary>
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
        
        ''' <summary>
        ''' Long is 64-bit here and maps to xs:long; changing the type breaks deserialization of
        ''' this element.
        ''' </summary>
        Public Property CreditsLeft() As Long
            Get
                Return Me.creditsLeftField
            End Get
            Set
                Me.creditsLeftField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SearchForAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the deserialized SOAP response values in order, and is left unread until Result is
        ''' asked for.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend so only code in this assembly builds these arguments; the base class keeps the
        ''' exception, the cancel flag and the caller's userState token.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PL_AddressesDataReturnedRecord
            Get
                ' This must run before results(0) is read. On a failed or cancelled call it throws
                ' (wrapping e.Error, or reporting cancellation), so handlers should check e.Error
                ' and e.Cancelled before touching Result.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the web method's return value; with Option Strict Off this CType is
                ' a runtime cast that fails if the element is of another type.
                Return CType(Me.results(0),PL_AddressesDataReturnedRecord)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetAddressRecordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same record type is returned by the thoroughfare and PostZon searches, unlike
        ''' SearchForAddress, which returns the lines record.
        ''' </summary>
        Public ReadOnly Property Result() As PL_AddressRecord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PL_AddressRecord)
            End Get
        End Property
    End Class
    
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
        
        ''' <summary>
        ''' The returned string is Nothing if the response carried no value.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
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
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PL_AddressRecord)
            End Get
        End Property
    End Class
    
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
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PL_AddressRecord)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion callbacks take the sender and the matching args type; Result on those args throws
    ''' if the call failed, so test e.Error first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAddressRecordCompletedEventHandler(ByVal sender As Object, ByVal e As GetAddressRecordCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetUrlforPrefuredMapCompletedEventHandler(ByVal sender As Object, ByVal e As GetUrlforPrefuredMapCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SearchForAddressCompletedEventHandler(ByVal sender As Object, ByVal e As SearchForAddressCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SearchForPostZonDataCompletedEventHandler(ByVal sender As Object, ByVal e As SearchForPostZonDataCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SearchForThoroughfareAddressCompletedEventHandler(ByVal sender As Object, ByVal e As SearchForThoroughfareAddressCompletedEventArgs)
    
End Namespace
