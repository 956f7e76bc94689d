''' <summary>
''' Holds the Pagos20 totals as one element whose eleven string properties are all XML attributes.
''' They form three Retenciones totals, Traslados base and Impuesto pairs for IVA16, IVA8 and IVA0,
''' a BaseIVAExento total, and MontoTotalPagos. XmlSerializer writes each property that is not
''' Nothing and skips the rest, so a caller sets only the totals that apply. No property is computed
''' from the PagosPago entries; the caller must add up and format the values before assigning them.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"), _
 Global.System.SerializableAttribute(), _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/Pagos20")> _
Public Class PagosTotales

    ''' <summary>
    ''' The three Retenciones totals are independent. Setting TotalRetencionesIVA does not fill the
    ''' ISR or IEPS values, which stay Nothing and are left out.
    ''' </summary>
    Private totalRetencionesIVAField As String

    Private totalRetencionesISRField As String

    Private totalRetencionesIEPSField As String

    ''' <summary>
    ''' Base and Impuesto come in pairs per rate, but they are separate fields. Setting
    ''' TotalTrasladosBaseIVA16 to "1000.00" without TotalTrasladosImpuestoIVA16 writes only the
    ''' base attribute.
    ''' </summary>
    Private totalTrasladosBaseIVA16Field As String

    Private totalTrasladosImpuestoIVA16Field As String

    Private totalTrasladosBaseIVA8Field As String

    Private totalTrasladosImpuestoIVA8Field As String

    ''' <summary>
    ''' For the IVA0 pair, "0.00" is a real value and is written, whereas Nothing omits the
    ''' attribute, so callers must tell zero apart from absent.
    ''' </summary>
    Private totalTrasladosBaseIVA0Field As String

    Private totalTrasladosImpuestoIVA0Field As String

    ''' <summary>
    ''' Only a base total exists for the Exento case; there is no matching Impuesto field.
    ''' </summary>
    Private totalTrasladosBaseIVAExentoField As String

    ''' <summary>
    ''' Written as given. The class does not add up the Monto values of the PagosPago entries, so
    ''' any total must be computed by the caller.
    ''' </summary>
    Private montoTotalPagosField As String

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalRetencionesIVA() As String
        Get
            Return Me.totalRetencionesIVAField
        End Get
        Set(ByVal value As String)
            Me.totalRetencionesIVAField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalRetencionesISR() As String
        Get
            Return Me.totalRetencionesISRField
        End Get
        Set(ByVal value As String)
            Me.totalRetencionesISRField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalRetencionesIEPS() As String
        Get
            Return Me.totalRetencionesIEPSField
        End Get
        Set(ByVal value As String)
            Me.totalRetencionesIEPSField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalTrasladosBaseIVA16() As String
        Get
            Return Me.totalTrasladosBaseIVA16Field
        End Get
        Set(ByVal value As String)
            Me.totalTrasladosBaseIVA16Field = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalTrasladosImpuestoIVA16() As String
        Get
            Return Me.totalTrasladosImpuestoIVA16Field
        End Get
        Set(ByVal value As String)
            Me.totalTrasladosImpuestoIVA16Field = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalTrasladosBaseIVA8() As String
        Get
            Return Me.totalTrasladosBaseIVA8Field
        End Get
        Set(ByVal value As String)
            Me.totalTrasladosBaseIVA8Field = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalTrasladosImpuestoIVA8() As String
        Get
            Return Me.totalTrasladosImpuestoIVA8Field
        End Get
        Set(ByVal value As String)
            Me.totalTrasladosImpuestoIVA8Field = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalTrasladosBaseIVA0() As String
        Get
            Return Me.totalTrasladosBaseIVA0Field
        End Get
        Set(ByVal value As String)
            Me.totalTrasladosBaseIVA0Field = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalTrasladosImpuestoIVA0() As String
        Get
            Return Me.totalTrasladosImpuestoIVA0Field
        End Get
        Set(ByVal value As String)
            Me.totalTrasladosImpuestoIVA0Field = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalTrasladosBaseIVAExento() As String
        Get
            Return Me.totalTrasladosBaseIVAExentoField
        End Get
        Set(ByVal value As String)
            Me.totalTrasladosBaseIVAExentoField = value
        End Set
    End Property

    ''' <summary>
    ''' Every getter here returns the last assigned string untouched. A new instance has all eleven
    ''' totals as Nothing, so serializing it yields an element with no attributes.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property MontoTotalPagos() As String
        Get
            Return Me.montoTotalPagosField
        End Get
        Set(ByVal value As String)
            Me.montoTotalPagosField = value
        End Set
    End Property
End Class
