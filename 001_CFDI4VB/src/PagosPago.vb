''' <summary>
''' Models one Pago element of the Pagos20 namespace as a tree that XmlSerializer turns into XML and
''' back. The Pago's own data are attributes, while the documents it covers and its tax summary are
''' child elements built from PagosPagoDoctoRelacionado and PagosPagoImpuestosP. The type is
''' anonymous and has no root attribute, so it only appears nested inside a parent element. Callers
''' fill the properties before serializing; no member validates, formats or links the values, so
''' amounts and dates reach the XML exactly as given.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"), _
 Global.System.SerializableAttribute(), _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/Pagos20")> _
Public Class PagosPago

    ''' <summary>
    ''' Each array entry becomes its own DoctoRelacionado element placed directly under Pago, with
    ''' no wrapper element. Nothing or an empty array writes none, and reading collects the repeated
    ''' elements back into this array.
    ''' </summary>
    Private doctoRelacionadoField() As PagosPagoDoctoRelacionado

    ''' <summary>
    ''' Written as a single child element when set and left out entirely when Nothing.
    ''' </summary>
    Private impuestosPField As PagosPagoImpuestosP

    ''' <summary>
    ''' Kept as text, so the caller must supply the date already in the form the XML expects;
    ''' nothing here parses or reformats it.
    ''' </summary>
    Private fechaPagoField As String

    Private formaDePagoPField As String

    Private monedaPField As String

    Private tipoCambioPField As String

    Private tipoCambioPFieldSpecified As Boolean

    ''' <summary>
    ''' Amounts are strings, so the exact text is written: "1500.00" and "1500" produce different
    ''' attributes, and this class does no rounding or decimal check.
    ''' </summary>
    Private montoField As String

    Private numOperacionField As String

    Private rfcEmisorCtaOrdField As String

    Private nomBancoOrdExtField As String

    Private ctaOrdenanteField As String

    Private rfcEmisorCtaBenField As String

    Private ctaBeneficiarioField As String

    Private tipoCadPagoField As String

    Private tipoCadPagoFieldSpecified As Boolean

    ''' <summary>
    ''' Holds raw bytes; the base64Binary mapping on CertPago makes the serializer emit them as
    ''' base64 text and decode them back to bytes on reading.
    ''' </summary>
    Private certPagoField() As Byte

    Private cadPagoField As String

    ''' <summary>
    ''' Shares the base64 handling of certPagoField; for example, the bytes 0x01 0x02 0x03 are
    ''' written as "AQID".
    ''' </summary>
    Private selloPagoField() As Byte

    ''' <summary>
    ''' Setting stores the array reference itself, and entries are not copied, so later edits to the
    ''' caller's array show up in the output.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlElementAttribute("DoctoRelacionado")> _
    Public Property DoctoRelacionado() As PagosPagoDoctoRelacionado()
        Get
            Return Me.doctoRelacionadoField
        End Get
        Set(ByVal value() As PagosPagoDoctoRelacionado)
            Me.doctoRelacionadoField = value
        End Set
    End Property

    ''' <summary>
    ''' Has no XML attribute, so the serializer maps it to an element named after the property,
    ''' ImpuestosP, rather than to an attribute.
    ''' </summary>
    Public Property ImpuestosP() As PagosPagoImpuestosP
        Get
            Return Me.impuestosPField
        End Get
        Set(ByVal value As PagosPagoImpuestosP)
            Me.impuestosPField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property FechaPago() As String
        Get
            Return Me.fechaPagoField
        End Get
        Set(ByVal value As String)
            Me.fechaPagoField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property FormaDePagoP() As String
        Get
            Return Me.formaDePagoPField
        End Get
        Set(ByVal value As String)
            Me.formaDePagoPField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property MonedaP() As String
        Get
            Return Me.monedaPField
        End Get
        Set(ByVal value As String)
            Me.monedaPField = value
        End Set
    End Property

    ''' <summary>
    ''' Like the other string attributes, TipoCambioP is omitted whenever it holds Nothing, which is
    ''' how this optional value is left out of the Pago element.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoCambioP() As String
        Get
            Return Me.tipoCambioPField
        End Get
        Set(ByVal value As String)
            Me.tipoCambioPField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Monto() As String
        Get
            Return Me.montoField
        End Get
        Set(ByVal value As String)
            Me.montoField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property NumOperacion() As String
        Get
            Return Me.numOperacionField
        End Get
        Set(ByVal value As String)
            Me.numOperacionField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property RfcEmisorCtaOrd() As String
        Get
            Return Me.rfcEmisorCtaOrdField
        End Get
        Set(ByVal value As String)
            Me.rfcEmisorCtaOrdField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property NomBancoOrdExt() As String
        Get
            Return Me.nomBancoOrdExtField
        End Get
        Set(ByVal value As String)
            Me.nomBancoOrdExtField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property CtaOrdenante() As String
        Get
            Return Me.ctaOrdenanteField
        End Get
        Set(ByVal value As String)
            Me.ctaOrdenanteField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property RfcEmisorCtaBen() As String
        Get
            Return Me.rfcEmisorCtaBenField
        End Get
        Set(ByVal value As String)
            Me.rfcEmisorCtaBenField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property CtaBeneficiario() As String
        Get
            Return Me.ctaBeneficiarioField
        End Get
        Set(ByVal value As String)
            Me.ctaBeneficiarioField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoCadPago() As String
        Get
            Return Me.tipoCadPagoField
        End Get
        Set(ByVal value As String)
            Me.tipoCadPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored array, not a copy, so changes a caller makes to the returned bytes alter
    ''' what will later be serialized.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute(DataType:="base64Binary")> _
    Public Property CertPago() As Byte()
        Get
            Return Me.certPagoField
        End Get
        Set(ByVal value() As Byte)
            Me.certPagoField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property CadPago() As String
        Get
            Return Me.cadPagoField
        End Get
        Set(ByVal value As String)
            Me.cadPagoField = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same base64 mapping as CertPago; a Nothing array writes no SelloPago attribute.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute(DataType:="base64Binary")> _
    Public Property SelloPago() As Byte()
        Get
            Return Me.selloPagoField
        End Get
        Set(ByVal value() As Byte)
            Me.selloPagoField = value
        End Set
    End Property
End Class
