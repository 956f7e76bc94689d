Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

' Message types, delegates and event arguments of the cancellation service that CancelSOAP (Reference.vb) and
' Reference.Registrar.vb name but the shipped files lack. Written from their use in zaltafen.vb; messages of operations
' that no code calls carry no members.
Namespace cancelacion

    ''' <summary>
    ''' One folio to cancel: its UUID, the SAT reason code (01-04) and, for reason 01, the UUID that replaces it.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class UUID
        ''' <summary>
        ''' VB cannot give a member the name of its own class, so the property is called UUID1 and
        ''' the attribute sets the XML element name back to UUID. With IsNullable, a Nothing value
        ''' is written as an empty element marked xsi:nil rather than omitted; the same holds for
        ''' every IsNullable member in this file.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("UUID", IsNullable:=true)>  _
        Public Property UUID1() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Motivo() As String
        ''' <summary>
        ''' For reasons other than 01 this stays Nothing, and it is still sent, as a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property FolioSustitucion() As String
    End Class

    ''' <summary>
    ''' Holds one folio's entry in a cancellation result. The result types use a different XML
    ''' namespace from the request and response wrappers, so reading them depends on each namespace
    ''' string matching what the service sends.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class Folio
        ''' <summary>
        ''' The statuses are kept as the strings the service sends, with no conversion to codes or
        ''' enums.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property EstatusUUID() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property UUID() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property EstatusCancelacion() As String
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class CancelaCFDResult
        ''' <summary>
        ''' XmlArray writes Folios as one wrapper element containing a Folio element for each item;
        ''' a Nothing array becomes a nil wrapper element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property Folios() As Folio()
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Acuse() As String
        ''' <summary>
        ''' Fecha and CodEstatus are strings as well, so any date or status-code parsing is left to
        ''' the code that reads the result.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Fecha() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property RfcEmisor() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CodEstatus() As String
    End Class

    ''' <summary>
    ''' Holds the answer to a status query. Every field is a string, including EsCancelable, so
    ''' callers compare it against the service's text rather than treating it as a Boolean.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class StatusSat
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Estado() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CodigoEstatus() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property EsCancelable() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property EstatusCancelacion() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ValidacionEFOS() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property DetallesValidacionEFOS() As String
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class StatusSatResult
        ''' <summary>
        ''' When no element name is given, XmlSerializer uses the property name as it stands, so
        ''' these lowercase names must match the service's elements exactly; renaming a property
        ''' changes the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sat() As StatusSat
        ''' <summary>
        ''' The brackets let the VB keyword Error serve as a member name; the element stays error.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class ReceiptResult
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
        ''' <summary>
        ''' success holds the service's text as is and is not converted to a Boolean.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property success() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property receipt() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
        ''' <summary>
        ''' The brackets escape the VB keyword Date; the element name stays date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [date]() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
    End Class

    ''' <summary>
    ''' Uses the same flat layout of string fields as ReceiptResult, and keeps the request status
    ''' (status) separate from the folio's status (uuid_status).
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class QueryPendingCancellationResult
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
        ''' <summary>
        ''' xml carries a document as plain text inside the element, so the serializer escapes its
        ''' markup on the way out and unescapes it on the way back.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property xml() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid_status() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property attempts() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [date]() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
    End Class

    ''' <summary>
    ''' An empty class serializes to a bare element with no children. When reading, XmlSerializer by
    ''' default ignores child elements it has no member for, so a response of this shape still
    ''' deserializes, just without any data.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class dmethod
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class dmethodResponse
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class cancel_signature
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class cancel_signatureResponse
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_out_sat_status
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_out_sat_statusResponse
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_out_pending
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_out_pendingResponse
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_pending
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_pendingResponse
    End Class

    ''' <summary>
    ''' Holds the request for a status query. It carries the credentials, the issuer and receiver
    ''' RFCs, the uuid and the total.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_sat_status
        ''' <summary>
        ''' Credentials travel inside each request message rather than in a shared header, so every
        ''' request type that authenticates declares its own username and password.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property rtaxpayer_id() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
        ''' <summary>
        ''' total is a string, so the caller chooses the number format before sending.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property total() As String
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_sat_statusResponse
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property get_sat_statusResult() As StatusSatResult
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_related_signature
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_related_signatureResponse
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_related
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_relatedResponse
    End Class

    ''' <summary>
    ''' Asks for the pending-cancellation status of one uuid; unlike get_sat_status, it sends no
    ''' taxpayer fields and no total.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class query_pending_cancellation
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class query_pending_cancellationResponse
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property query_pending_cancellationResult() As QueryPendingCancellationResult
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class accept_reject_signature
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class accept_reject_signatureResponse
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class sign_cancel
        ''' <summary>
        ''' UUIDS is written as one wrapper element with a UUID element per folio, so a single
        ''' request can cancel several folios, each carrying its own Motivo and FolioSustitucion.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property UUIDS() As UUID()
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
        ''' <summary>
        ''' In this request serial and store_pending are both strings, whereas in cancel
        ''' store_pending is a Boolean; the caller supplies whatever text the service expects.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property serial() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property store_pending() As String
    End Class

    ''' <summary>
    ''' sign_cancel and cancel both answer with a CancelaCFDResult, so a single reading of Folios,
    ''' Acuse and CodEstatus serves both operations.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class sign_cancelResponse
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property sign_cancelResult() As CancelaCFDResult
    End Class

    ''' <summary>
    ''' Requests a receipt for one uuid; type is passed through as the caller's string and returns a
    ''' ReceiptResult.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_receipt
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property type() As String
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_receiptResponse
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property get_receiptResult() As ReceiptResult
    End Class

    ''' <summary>
    ''' Unlike sign_cancel, this request sends the certificate and key themselves, as bytes, and its
    ''' store_pending is a true Boolean.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class cancel
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property UUIDS() As UUID()
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
        ''' <summary>
        ''' A byte array with DataType base64Binary is written as base64 text inside the element, so
        ''' the caller hands over plain bytes and the serializer does the encoding.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property cer() As Byte()
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property key() As Byte()
        ''' <summary>
        ''' Having no attribute, store_pending is written as an element named after the property. A
        ''' Boolean cannot be nil, so whether it is sent is decided only by store_pendingSpecified.
        ''' </summary>
        Public Property store_pending() As Boolean
        ''' <summary>
        ''' XmlSerializer treats a Boolean property named after a member plus Specified as that
        ''' member's switch: while it is False, its default, store_pending is left out of the
        ''' request whatever its value, so a caller that wants to send it must set both. XmlIgnore
        ''' keeps the switch itself out of the XML, and on reading the serializer sets it to True
        ''' when the element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property store_pendingSpecified() As Boolean
    End Class

    ''' <summary>
    ''' Holds the same CancelaCFDResult as sign_cancelResponse, under the element name cancelResult.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class cancelResponse
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property cancelResult() As CancelaCFDResult
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_out_related
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class get_out_relatedResponse
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class out_cancel
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class out_cancelResponse
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class out_accept_reject
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class out_accept_rejectResponse
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class accept_reject
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class accept_rejectResponse
    End Class

    ''' <summary>
    ''' Each delegate is the handler type of one operation's Completed event and receives the
    ''' EventArgs class of the same name prefix; a new operation needs both a delegate and its
    ''' matching class.
    ''' </summary>
    Public Delegate Sub dmethodCompletedEventHandler(ByVal sender As Object, ByVal e As dmethodCompletedEventArgs)

    Public Delegate Sub cancel_signatureCompletedEventHandler(ByVal sender As Object, ByVal e As cancel_signatureCompletedEventArgs)

    Public Delegate Sub get_out_sat_statusCompletedEventHandler(ByVal sender As Object, ByVal e As get_out_sat_statusCompletedEventArgs)

    Public Delegate Sub get_out_pendingCompletedEventHandler(ByVal sender As Object, ByVal e As get_out_pendingCompletedEventArgs)

    Public Delegate Sub get_pendingCompletedEventHandler(ByVal sender As Object, ByVal e As get_pendingCompletedEventArgs)

    Public Delegate Sub get_sat_statusCompletedEventHandler(ByVal sender As Object, ByVal e As get_sat_statusCompletedEventArgs)

    Public Delegate Sub get_related_signatureCompletedEventHandler(ByVal sender As Object, ByVal e As get_related_signatureCompletedEventArgs)

    Public Delegate Sub get_relatedCompletedEventHandler(ByVal sender As Object, ByVal e As get_relatedCompletedEventArgs)

    Public Delegate Sub query_pending_cancellationCompletedEventHandler(ByVal sender As Object, ByVal e As query_pending_cancellationCompletedEventArgs)

    Public Delegate Sub accept_reject_signatureCompletedEventHandler(ByVal sender As Object, ByVal e As accept_reject_signatureCompletedEventArgs)

    ''' <summary>
    ''' sign_cancel's handler; its arguments class is used together with sign_cancelResponse.
    ''' </summary>
    Public Delegate Sub sign_cancelCompletedEventHandler(ByVal sender As Object, ByVal e As sign_cancelCompletedEventArgs)

    Public Delegate Sub get_receiptCompletedEventHandler(ByVal sender As Object, ByVal e As get_receiptCompletedEventArgs)

    Public Delegate Sub cancelCompletedEventHandler(ByVal sender As Object, ByVal e As cancelCompletedEventArgs)

    Public Delegate Sub get_out_relatedCompletedEventHandler(ByVal sender As Object, ByVal e As get_out_relatedCompletedEventArgs)

    Public Delegate Sub out_cancelCompletedEventHandler(ByVal sender As Object, ByVal e As out_cancelCompletedEventArgs)

    Public Delegate Sub out_accept_rejectCompletedEventHandler(ByVal sender As Object, ByVal e As out_accept_rejectCompletedEventArgs)

    Public Delegate Sub accept_rejectCompletedEventHandler(ByVal sender As Object, ByVal e As accept_rejectCompletedEventArgs)

    ''' <summary>
    ''' Every EventArgs class in this file has this same shape; only the type that Result casts to
    ''' differs.
    ''' </summary>
    Public Class dmethodCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Holds the values the call returned, with the response message expected at index 0.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Declared Friend, so only code in the same assembly can build these arguments. The
        ''' exception and cancelled flag go to AsyncCompletedEventArgs, which exposes them as Error
        ''' and Cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As dmethodResponse
            Get
                ' Throws a TargetInvocationException wrapping Error if the call failed, and an
                ' InvalidOperationException if it was cancelled, so Result can be read only after
                ' a successful call.
                Me.RaiseExceptionIfNecessary
                ' The first element must be of this response type or Nothing; any other type makes
                ' the CType throw an InvalidCastException.
                Return CType(Me.results(0),dmethodResponse)
            End Get
        End Property
    End Class

    Public Class cancel_signatureCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As cancel_signatureResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The response type has no members, so reading Result is useful only to raise the
                ' call's error or cancellation.
                Return CType(Me.results(0),cancel_signatureResponse)
            End Get
        End Property
    End Class

    Public Class get_out_sat_statusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As get_out_sat_statusResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),get_out_sat_statusResponse)
            End Get
        End Property
    End Class

    Public Class get_out_pendingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As get_out_pendingResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),get_out_pendingResponse)
            End Get
        End Property
    End Class

    Public Class get_pendingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As get_pendingResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),get_pendingResponse)
            End Get
        End Property
    End Class

    Public Class get_sat_statusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As get_sat_statusResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The returned get_sat_statusResponse wraps a StatusSatResult in
                ' get_sat_statusResult; both the sat and error fields inside it are nullable
                ' strings or objects and may come back as Nothing.
                Return CType(Me.results(0),get_sat_statusResponse)
            End Get
        End Property
    End Class

    Public Class get_related_signatureCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As get_related_signatureResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),get_related_signatureResponse)
            End Get
        End Property
    End Class

    Public Class get_relatedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As get_relatedResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),get_relatedResponse)
            End Get
        End Property
    End Class

    Public Class query_pending_cancellationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As query_pending_cancellationResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The returned response wraps a QueryPendingCancellationResult, whose status,
                ' uuid_status and attempts are all plain strings.
                Return CType(Me.results(0),query_pending_cancellationResponse)
            End Get
        End Property
    End Class

    Public Class accept_reject_signatureCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As accept_reject_signatureResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' As with the other empty response types, the cast yields an object without data;
                ' Result matters here only for raising the call's error or cancellation.
                Return CType(Me.results(0),accept_reject_signatureResponse)
            End Get
        End Property
    End Class

End Namespace
