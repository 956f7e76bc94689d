' Defines the XML-serializable message types for a SOAP stamping service and the event-argument
' types that carry its asynchronous results. The request types quick_stamp, stamped and sign_stamp
' each pair a document, held as a byte array and sent as base64, with a username and a password.
' The response wrappers stampResponse, stampedResponse and sign_stampResponse each hold one
' AcuseRecepcionCFDI, which carries status and fault fields plus an array of Incidencia records.
' The CompletedEventArgs classes take a results array at construction and expose its first
' element, typed, only after rethrowing any recorded error or cancellation.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace timbrado

    ''' <summary>
    ''' Receipt returned inside every response wrapper in this namespace; it mixes the success data
    ''' (UUID, seal, certificate number, stamped xml) with fault fields, so a caller must inspect
    ''' CodEstatus, faultcode or Incidencias rather than assume success from a non-null object. It
    ''' lives in a different XML namespace than the request and response wrappers, and that
    ''' namespace must match the server's schema or XmlSerializer leaves the nested elements unread
    ''' and the properties stay Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class AcuseRecepcionCFDI

        ''' <summary>
        ''' Unlike the request types, the document here is a plain String and is not base64-encoded,
        ''' so it arrives as text.
        ''' </summary>
        Private xmlField As String

        Private uUIDField As String

        Private faultstringField As String

        Private fechaField As String

        Private codEstatusField As String

        Private faultcodeField As String

        Private satSealField As String

        ''' <summary>
        ''' Stays Nothing when the service sends no Incidencias element, so callers must null-check
        ''' before looping.
        ''' </summary>
        Private incidenciasField() As Incidencia

        Private noCertificadoSATField As String

        ''' <summary>
        ''' IsNullable:=true makes XmlSerializer write a Nothing value as an element marked
        ''' xsi:nil="true" instead of dropping it, and accept that form when reading; the same holds
        ''' for every nullable property below.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property xml() As String
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
            End Set
        End Property

        ''' <summary>
        ''' The element name is taken from the property name exactly, and XML names are
        ''' case-sensitive, so this must stay UUID while Incidencia keeps Uuid; renaming either
        ''' changes the wire format.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property UUID() As String
            Get
                Return Me.uUIDField
            End Get
            Set
                Me.uUIDField = value
            End Set
        End Property

        ''' <summary>
        ''' faultstring and faultcode are ordinary elements of the receipt, not the SOAP Fault
        ''' envelope, so a service-side error reported here does not raise an exception on the
        ''' client.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property faultstring() As String
            Get
                Return Me.faultstringField
            End Get
            Set
                Me.faultstringField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as String, so the date text passes through unparsed and any conversion is up to the
        ''' caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Fecha() As String
            Get
                Return Me.fechaField
            End Get
            Set
                Me.fechaField = value
            End Set
        End Property

        ''' <summary>
        ''' Status code is a String, so comparisons must be string comparisons and leading zeros or
        ''' spacing matter.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CodEstatus() As String
            Get
                Return Me.codEstatusField
            End Get
            Set
                Me.codEstatusField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property faultcode() As String
            Get
                Return Me.faultcodeField
            End Get
            Set
                Me.faultcodeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property SatSeal() As String
            Get
                Return Me.satSealField
            End Get
            Set
                Me.satSealField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlArrayAttribute wraps the items in an Incidencias element; with no
        ''' XmlArrayItemAttribute each child element is named after the type, Incidencia. An empty
        ''' wrapper deserializes to a zero-length array, a missing one leaves Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property Incidencias() As Incidencia()
            Get
                Return Me.incidenciasField
            End Get
            Set
                Me.incidenciasField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property NoCertificadoSAT() As String
            Get
                Return Me.noCertificadoSATField
            End Get
            Set
                Me.noCertificadoSATField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One problem record attached to a receipt; every member is a nullable String, so
    ''' numeric-looking values such as CodigoError and dates such as FechaRegistro are not validated
    ''' or converted on read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class Incidencia

        Private idIncidenciaField As String

        Private rfcEmisorField As String

        Private uuidField As String

        Private codigoErrorField As String

        Private workProcessIdField As String

        Private mensajeIncidenciaField As String

        Private extraInfoField As String

        Private noCertificadoPacField As String

        Private fechaRegistroField As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property IdIncidencia() As String
            Get
                Return Me.idIncidenciaField
            End Get
            Set
                Me.idIncidenciaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property RfcEmisor() As String
            Get
                Return Me.rfcEmisorField
            End Get
            Set
                Me.rfcEmisorField = value
            End Set
        End Property

        ''' <summary>
        ''' Cased Uuid, not UUID as on the receipt; the serializer matches elements by this exact
        ''' spelling.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Uuid() As String
            Get
                Return Me.uuidField
            End Get
            Set
                Me.uuidField = value
            End Set
        End Property

        ''' <summary>
        ''' Error code is kept as text, so a caller matching codes must compare strings, not
        ''' numbers.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CodigoError() As String
            Get
                Return Me.codigoErrorField
            End Get
            Set
                Me.codigoErrorField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property WorkProcessId() As String
            Get
                Return Me.workProcessIdField
            End Get
            Set
                Me.workProcessIdField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property MensajeIncidencia() As String
            Get
                Return Me.mensajeIncidenciaField
            End Get
            Set
                Me.mensajeIncidenciaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ExtraInfo() As String
            Get
                Return Me.extraInfoField
            End Get
            Set
                Me.extraInfoField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property NoCertificadoPac() As String
            Get
                Return Me.noCertificadoPacField
            End Get
            Set
                Me.noCertificadoPacField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property FechaRegistro() As String
            Get
                Return Me.fechaRegistroField
            End Get
            Set
                Me.fechaRegistroField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for the quick_stamp operation; same three members as stamped and sign_stamp, so
    ''' the three differ on the wire only by the root element name taken from the class name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class quick_stamp

        Private xmlField() As Byte

        Private usernameField As String

        Private passwordField As String

        ''' <summary>
        ''' DataType base64Binary makes XmlSerializer encode the byte array as base64 text on write
        ''' and decode it on read; a Nothing array is sent as a nil element, not an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property xml() As Byte()
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property

        ''' <summary>
        ''' Sent as a plain String element in the message body; nothing in this class encodes or
        ''' transforms it before serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response wrapper for the stamped operation; its single element name stampedResult must match
    ''' the service's reply or the receipt is left Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class stampedResponse

        Private stampedResultField As AcuseRecepcionCFDI

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property stampedResult() As AcuseRecepcionCFDI
            Get
                Return Me.stampedResultField
            End Get
            Set
                Me.stampedResultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for the stamped operation, carrying the same document bytes and credentials as
    ''' quick_stamp.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class stamped

        Private xmlField() As Byte

        Private usernameField As String

        Private passwordField As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property xml() As Byte()
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response wrapper for sign_stamp; reading sign_stampResult yields Nothing when the reply
    ''' omits the element or marks it nil.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class sign_stampResponse

        Private sign_stampResultField As AcuseRecepcionCFDI

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sign_stampResult() As AcuseRecepcionCFDI
            Get
                Return Me.sign_stampResultField
            End Get
            Set
                Me.sign_stampResultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request body for sign_stamp; the xml bytes are base64-encoded exactly as in the other two
    ''' request types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class sign_stamp

        Private xmlField() As Byte

        Private usernameField As String

        Private passwordField As String

        ''' <summary>
        ''' Callers fill this with the raw bytes of the document; the serializer does the base64
        ''' step, so passing already-encoded text as bytes would encode it twice.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property xml() As Byte()
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Response wrapper for the stamp operation, holding one receipt under stampResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class stampResponse

        Private stampResultField As AcuseRecepcionCFDI

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property stampResult() As AcuseRecepcionCFDI
            Get
                Return Me.stampResultField
            End Get
            Set
                Me.stampResultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for an asynchronous stamp call; the base class stores the error,
    ''' cancellation flag and caller state, and this class adds only the raw results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class stampCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Kept untyped because the Friend constructor receives whatever array its caller passes;
        ''' the typed view exists only through Result.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend limits construction to code in the same assembly, so outside callers only ever
        ''' receive these objects through completion events.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As stampResponse
            Get
                ' AsyncCompletedEventArgs throws here if the call was cancelled or recorded an
                ' error, so reading Result after a failed call raises that error instead of
                ' returning a partial value.
                Me.RaiseExceptionIfNecessary
                ' Only the first element is read; a Nothing array or an empty one throws, and an
                ' element of another type throws InvalidCastException, while a Nothing element
                ' simply returns Nothing.
                Return CType(Me.results(0),stampResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same shape as stampCompletedEventArgs, but Result is typed for sign_stamp replies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class sign_stampCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As sign_stampResponse
            Get
                ' Checks for error or cancellation before the results array is touched, so a
                ' failed call never reaches the cast below.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),sign_stampResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for the stamped operation, following the same store-then-check pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class stampedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As stampedResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts the first result to stampedResponse; a caller still needs to read
                ' stampedResult and then the receipt's status fields to know whether stamping
                ' succeeded.
                Return CType(Me.results(0),stampedResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for quick_stamp; Result checks the base-class error state before
    ''' casting.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class quick_stampCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As quick_stampResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts results(0) to quick_stampResponse; unlike the other request operations,
                ' this wrapper type is not declared in this namespace block.
                Return CType(Me.results(0),quick_stampResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion arguments for query_pending, the one operation here with no matching request
    ''' class in this file.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class query_pendingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As query_pendingResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' Follows the same rule as the other Result properties: rethrow first, then cast
                ' the first element, so an error or cancellation surfaces as an exception and a
                ' missing element as Nothing.
                Return CType(Me.results(0),query_pendingResponse)
            End Get
        End Property
    End Class
End Namespace
