Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

' Message types, delegates and event arguments of the utilities service that UtilitiesSOAP (005's
' utilities/Reference.vb, built in this library) names but the shipped files lack. Written from their use in
' zaltafen.vb; messages of operations that no code calls carry no members.
Namespace utilities

    ''' <summary>
    ''' One row of the total report: a taxpayer_id and its total, both carried as text, so any
    ''' numeric reading of total is left to the caller. Like every result view here, it sits in the
    ''' apps.services.soap.core.views XML namespace, apart from the request and response messages.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class ReportTotal
        ''' <summary>
        ''' IsNullable:=true makes a Nothing value serialize as an element marked xsi:nil="true"
        ''' instead of being left out, and lets such an element deserialize back to Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property total() As String
    End Class

    ''' <summary>
    ''' Every result view here pairs its payload with an error string, both nullable, so a caller
    ''' reading the payload should check error as well.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class ReportTotalResult
        ''' <summary>
        ''' As an XmlArray, the rows sit inside one wrapper element named result, with one
        ''' ReportTotal child per row; a Nothing array goes out as a nil wrapper, while an empty
        ''' array goes out as an empty wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property result() As ReportTotal()
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
    End Class

    ''' <summary>
    ''' An invoice entry of the UUID report; date is kept as the raw string received, not parsed
    ''' into a Date.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class Invoice
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [date]() As String
    End Class

    ''' <summary>
    ''' Result view of the UUID report: its invoices list plus error.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class ReportUUIDResult
        ''' <summary>
        ''' Same array layout as ReportTotalResult.result: a wrapper named invoices holding one
        ''' Invoice element per entry.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property invoices() As Invoice()
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
    End Class

    ''' <summary>
    ''' The XML document comes back inside the xml string, so it arrives as escaped text that the
    ''' caller has to load itself before using it as XML.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class GetXmlResult
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property xml() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class DatetimeResult
        ''' <summary>
        ''' The service's date and time are returned as text; turning them into a Date, and knowing
        ''' their format, are left to the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property datetime() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
    End Class

    ''' <summary>
    ''' A credit row: both credit and date are text, so comparisons or sums need parsing first.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class Credit
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property credit() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [date]() As String
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class ReportCreditResult
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property result() As Credit()
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
    End Class

    ''' <summary>
    ''' Response messages sit in the service's own XML namespace, and those with members wrap the
    ''' result view in an element named after the operation plus Result.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class report_totalResponse
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property report_totalResult() As ReportTotalResult
    End Class

    ''' <summary>
    ''' Request of the UUID report: the account's username and password travel in the message body
    ''' of each call, next to the filters.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class report_uuid
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
        ''' <summary>
        ''' date_from and date_to are Date values without IsNullable, so they are always written; if
        ''' never set they go out as the default Date value (Date.MinValue) rather than being
        ''' omitted.
        ''' </summary>
        Public Property date_from() As Date
        Public Property date_to() As Date
        ''' <summary>
        ''' invoice_type is passed through as given; no check of its value happens here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property invoice_type() As String
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class report_uuidResponse
        ''' <summary>
        ''' Wraps ReportUUIDResult under report_uuidResult, which stays Nothing if that element is
        ''' missing from the reply.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property report_uuidResult() As ReportUUIDResult
    End Class

    ''' <summary>
    ''' A class with no members serializes to an empty reset_token element, so the request carries
    ''' no parameters.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class reset_token
    End Class

    ''' <summary>
    ''' With no members, this response yields nothing beyond whether the call succeeded, which
    ''' reading Result shows by throwing or returning.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class reset_tokenResponse
    End Class

    ''' <summary>
    ''' The invoice to fetch is named by uuid together with taxpayer_id and invoice_type, beside the
    ''' same username and password fields as the other requests.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class get_xml
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property invoice_type() As String
    End Class

    ''' <summary>
    ''' get_xmlResult carries the GetXmlResult with the document text or an error.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class get_xmlResponse
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property get_xmlResult() As GetXmlResult
    End Class

    ''' <summary>
    ''' Only credentials are sent; the response carries the service's datetime text or an error.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class datetime
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class datetimeResponse
        ''' <summary>
        ''' datetimeResult stays Nothing if the reply lacks it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property datetimeResult() As DatetimeResult
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class add_token
    End Class

    ''' <summary>
    ''' Empty like add_token, so a successful reply carries no data.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class add_tokenResponse
    End Class

    ''' <summary>
    ''' Credit report request: credentials plus the taxpayer_id whose credits are listed in
    ''' ReportCreditResult.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class report_credit
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class report_creditResponse
        ''' <summary>
        ''' report_creditResult holds the Credit rows and error; if the element is absent it stays
        ''' Nothing, so check it before reading result.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property report_creditResult() As ReportCreditResult
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class update_token
    End Class

    ''' <summary>
    ''' Each delegate pairs the raising object as sender with the arguments class of the same
    ''' operation declared below, whose Result is the typed response.
    ''' </summary>
    Public Delegate Sub report_totalCompletedEventHandler(ByVal sender As Object, ByVal e As report_totalCompletedEventArgs)

    Public Delegate Sub report_uuidCompletedEventHandler(ByVal sender As Object, ByVal e As report_uuidCompletedEventArgs)

    Public Delegate Sub reset_tokenCompletedEventHandler(ByVal sender As Object, ByVal e As reset_tokenCompletedEventArgs)

    Public Delegate Sub get_xmlCompletedEventHandler(ByVal sender As Object, ByVal e As get_xmlCompletedEventArgs)

    Public Delegate Sub datetimeCompletedEventHandler(ByVal sender As Object, ByVal e As datetimeCompletedEventArgs)

    Public Delegate Sub add_tokenCompletedEventHandler(ByVal sender As Object, ByVal e As add_tokenCompletedEventArgs)

    Public Delegate Sub report_creditCompletedEventHandler(ByVal sender As Object, ByVal e As report_creditCompletedEventArgs)

    Public Delegate Sub update_tokenCompletedEventHandler(ByVal sender As Object, ByVal e As update_tokenCompletedEventArgs)

    ''' <summary>
    ''' Wraps the outcome of an asynchronous report_total call: the base class holds the error,
    ''' cancel flag and user state, and this class adds the results array that the response is read
    ''' from.
    ''' </summary>
    Public Class report_totalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Only element 0, the response message, is ever read; the array is stored as passed,
        ''' without a copy or length check.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As report_totalResponse
            Get
                ' Runs before the cast: if Error is set it throws a TargetInvocationException
                ' wrapping that error, else if Cancelled it throws InvalidOperationException, so a
                ' failed or cancelled call never reaches results(0).
                Me.RaiseExceptionIfNecessary
                ' If results(0) is Nothing the property returns Nothing; an object of another type
                ' throws InvalidCastException, and a Nothing or empty results array throws before
                ' the cast.
                Return CType(Me.results(0),report_totalResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern as report_totalCompletedEventArgs, typed to report_uuidResponse.
    ''' </summary>
    Public Class report_uuidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As report_uuidResponse
            Get
                ' A report_uuid call that failed throws here, so handlers should read Result
                ' inside a Try or check e.Error first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),report_uuidResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern; the reset_tokenResponse it returns carries no members, so reading Result
    ''' mainly serves to surface an error.
    ''' </summary>
    Public Class reset_tokenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As reset_tokenResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),reset_tokenResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for get_xml; on success Result.get_xmlResult.xml holds the document text, which
    ''' may be Nothing when the element was nil.
    ''' </summary>
    Public Class get_xmlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As get_xmlResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),get_xmlResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for datetime, whose Result gives the DatetimeResult through datetimeResult.
    ''' </summary>
    Public Class datetimeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As datetimeResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),datetimeResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for add_token; its response type has no members.
    ''' </summary>
    Public Class add_tokenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As add_tokenResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),add_tokenResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for report_credit.
    ''' </summary>
    Public Class report_creditCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As report_creditResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),report_creditResponse)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same pattern for update_token, returning results(0) cast to update_tokenResponse.
    ''' </summary>
    Public Class update_tokenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As update_tokenResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),update_tokenResponse)
            End Get
        End Property
    End Class

End Namespace
