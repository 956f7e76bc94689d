' Holds the SOAP message types for a registration service and the event-argument types that carry
' results of its asynchronous calls. The request classes, assign and add, are filled in by the
' caller and written to XML by XmlSerializer. The response wrappers, addResponse and editResponse,
' are read back from XML and each hold a single RegistrationResult. Each completed-event-args
' class wraps the object array handed back by an asynchronous invocation and exposes its first
' element, typed, through Result, which first rethrows any stored error or cancellation. The
' properties are plain get/set pairs over private fields with no checks, so the only rules on
' values come from the XML serialization attributes.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace registrar
    
    ''' <summary>
    ''' Request body for the assign operation; its four strings serialize as child elements in the
    ''' registration namespace. Only credit carries IsNullable, so a Nothing username, password or
    ''' taxpayer_id is left out of the XML rather than written as a nil element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class assign
        
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        Private creditField As String
        
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized with the XML Schema nonNegativeInteger type but held as a string, so the
        ''' caller supplies the digits as text, for example "250", and this class does no numeric
        ''' check; Nothing is written as a nil element because IsNullable is true.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", IsNullable:=true)>  _
        Public Property credit() As String
            Get
                Return Me.creditField
            End Get
            Set
                Me.creditField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response wrapper read back after an add call; the whole outcome lives in addResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class addResponse
        
        ''' <summary>
        ''' Stays Nothing if the reply has no addResult element or marks it nil, so check it before
        ''' reading message or success.
        ''' </summary>
        Private addResultField As RegistrationResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property addResult() As RegistrationResult
            Get
                Return Me.addResultField
            End Get
            Set
                Me.addResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of a registration call, shared by addResponse and editResponse. Its XML type sits in
    ''' a different namespace from the wrappers that hold it, and the namespace here must match the
    ''' replies, or its elements are skipped during deserialization and the fields stay empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class RegistrationResult
        
        Private messageField As String
        
        Private successField As System.Nullable(Of Boolean)
        
        Private successFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean, so a nil success element deserializes to Nothing instead of False;
        ''' whether the element was present at all is tracked separately by successSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property success() As System.Nullable(Of Boolean)
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Companion flag that XmlSerializer reads for the success element. When False, the element
        ''' is omitted on output whatever success holds; on input it is set to True when the element
        ''' appears. Code that builds a RegistrationResult must set it to True for success to be
        ''' written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property successSpecified() As Boolean
            Get
                Return Me.successFieldSpecified
            End Get
            Set
                Me.successFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for the add operation. Every property is marked IsNullable, so an unset value
    ''' still appears as a nil element instead of being dropped.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class add
        
        Private reseller_usernameField As String
        
        Private reseller_passwordField As String
        
        Private taxpayer_idField As String
        
        Private type_userField As String
        
        Private couponField As String
        
        Private addedField As String
        
        Private cerField() As Byte
        
        Private keyField() As Byte
        
        Private passphraseField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_username() As String
            Get
                Return Me.reseller_usernameField
            End Get
            Set
                Me.reseller_usernameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_password() As String
            Get
                Return Me.reseller_passwordField
            End Get
            Set
                Me.reseller_passwordField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property type_user() As String
            Get
                Return Me.type_userField
            End Get
            Set
                Me.type_userField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property coupon() As String
            Get
                Return Me.couponField
            End Get
            Set
                Me.couponField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property added() As String
            Get
                Return Me.addedField
            End Get
            Set
                Me.addedField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Raw bytes that the serializer writes as base64 text; for example, the three bytes 1, 2,
        ''' 3 become "AQID". Pass the file contents, not a base64 string, or the data is encoded
        ''' twice.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property cer() As Byte()
            Get
                Return Me.cerField
            End Get
            Set
                Me.cerField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same base64 handling as cer; Nothing becomes a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property key() As Byte()
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property passphrase() As String
            Get
                Return Me.passphraseField
            End Get
            Set
                Me.passphraseField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response wrapper for the edit operation, parallel to addResponse; the outcome lives in
    ''' editResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class editResponse
        
        Private editResultField As RegistrationResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property editResult() As RegistrationResult
            Get
                Return Me.editResultField
            End Get
            Set
                Me.editResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result holder passed to handlers of the asynchronous edit call. The base class keeps the
    ''' error, the cancellation flag and the user state, while this class keeps the raw results
    ''' array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class editCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Object array from the completed invocation; only element 0, the deserialized
        ''' editResponse, is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As editResponse
            Get
                ' Throws before touching results when the call failed or was cancelled: a stored
                ' error surfaces wrapped in a TargetInvocationException, and cancellation raises
                ' InvalidOperationException. Check Error and Cancelled first, or read Result
                ' inside a Try.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),editResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as editCompletedEventArgs, typed for the add call's addResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class addCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As addResponse
            Get
                ' As in editCompletedEventArgs, an error or cancellation is thrown here before
                ' results(0) is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),addResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for the assign call, with Result typed as assignResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class assignCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As assignResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),assignResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for the switch call, with Result typed as switchResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class switchCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As switchResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),switchResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern for the get call, with Result typed as getResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As getResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast throws InvalidCastException if element 0 is some other type, so the
                ' type named here must match what the invocation was asked to return.
                Return CType(Me.results(0),getResponse)
            End Get
        End Property
    End Class
End Namespace
