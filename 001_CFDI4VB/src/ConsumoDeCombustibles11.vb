' Holds the fuel-consumption complement as plain data objects that XmlSerializer converts to and
' from XML in the ConsumoDeCombustibles11 namespace. The root ConsumoDeCombustibles carries header
' values as XML attributes and a Conceptos array. Each entry in that array is a
' ConsumoDeCombustiblesConceptoConsumoDeCombustibles whose scalars are also attributes and whose
' Determinados array adds a further nested level. Nothing here validates or computes values. The
' root constructor presets two header attributes, and subTotalSpecified decides whether subTotal
' appears at all.
Option Strict Off
Option Explicit On

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ConsumoDeCombustibles11"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/ConsumoDeCombustibles11", IsNullable:=false)>  _
Public Class ConsumoDeCombustibles

    ''' <summary>
    ''' Serialized as a Conceptos wrapper element with one ConceptoConsumoDeCombustibles child per
    ''' entry. Because IsNullable is False, Nothing entries are skipped rather than written as nil.
    ''' A Nothing array omits the wrapper entirely.
    ''' </summary>
    Private conceptosField() As ConsumoDeCombustiblesConceptoConsumoDeCombustibles

    Private versionField As String

    Private tipoOperacionField As String

    Private numeroDeCuentaField As String

    Private subTotalField As Decimal

    ''' <summary>
    ''' Companion flag that XmlSerializer reads through subTotalSpecified. The subTotal attribute is
    ''' written only while this is True, and the serializer sets it to True when it reads the
    ''' attribute. A Decimal cannot be Nothing, so this flag is the only way to tell an absent
    ''' subtotal from a zero one. Code that assigns subTotal must also set the flag, or the value is
    ''' silently dropped from the output.
    ''' </summary>
    Private subTotalFieldSpecified As Boolean

    ''' <summary>
    ''' Unlike subTotal, total has no Specified companion, so the serializer always writes it, as 0
    ''' when it was never assigned.
    ''' </summary>
    Private totalField As Decimal

    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("ConceptoConsumoDeCombustibles", IsNullable:=false)> _
    Public Property Conceptos() As ConsumoDeCombustiblesConceptoConsumoDeCombustibles()
        Get
            Return Me.conceptosField
        End Get
        Set(ByVal value As ConsumoDeCombustiblesConceptoConsumoDeCombustibles())
            Me.conceptosField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property version() As String
        Get
            Return Me.versionField
        End Get
        Set(ByVal value As String)
            Me.versionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property tipoOperacion() As String
        Get
            Return Me.tipoOperacionField
        End Get
        Set(ByVal value As String)
            Me.tipoOperacionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property numeroDeCuenta() As String
        Get
            Return Me.numeroDeCuentaField
        End Get
        Set(ByVal value As String)
            Me.numeroDeCuentaField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property subTotal() As Decimal
        Get
            Return Me.subTotalField
        End Get
        Set(ByVal value As Decimal)
            Me.subTotalField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property subTotalSpecified() As Boolean
        Get
            ' XmlIgnore keeps the flag itself out of the XML. The serializer pairs it with
            ' subTotal by the name pattern property plus Specified, so renaming either property
            ' breaks the pairing.
            Return Me.subTotalFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.subTotalFieldSpecified = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property total() As Decimal
        Get
            Return Me.totalField
        End Get
        Set(ByVal value As Decimal)
            Me.totalField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer also calls this constructor before reading a document. The preset version and
    ''' tipoOperacion therefore survive only when the incoming XML lacks those attributes; otherwise
    ''' the document's values overwrite them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Presetting these means a newly built instance serializes both header attributes without
        ' any caller action.
        Me.versionField = "1.1"
        Me.tipoOperacionField = "monedero electrónico"
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ConsumoDeCombustibles11")>  _
Public Class ConsumoDeCombustiblesConceptoConsumoDeCombustibles

    ''' <summary>
    ''' Serialized like Conceptos: a Determinados wrapper with one Determinado child per entry.
    ''' Nothing entries are skipped because IsNullable is False.
    ''' </summary>
    Private determinadosField() As ConsumoDeCombustiblesConceptoConsumoDeCombustiblesDeterminado

    Private identificadorField As String

    ''' <summary>
    ''' Kept as a String, so the serializer writes the text exactly as assigned. Any required date
    ''' layout must already be present in the value.
    ''' </summary>
    Private fechaField As String

    Private rfcField As String

    Private claveEstacionField As String

    Private tipoCombustibleField As String

    ''' <summary>
    ''' cantidad, valorUnitario and importe are Decimal attributes without Specified flags, so each
    ''' is always written, as 0 when unset. No member of this class relates one to another.
    ''' </summary>
    Private cantidadField As Decimal

    ''' <summary>
    ''' String attributes such as this one are omitted from the XML when Nothing and are written as
    ''' an empty attribute when set to an empty string.
    ''' </summary>
    Private nombreCombustibleField As String

    Private folioOperacionField As String

    Private valorUnitarioField As Decimal

    Private importeField As Decimal

    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("Determinado", IsNullable:=false)> _
    Public Property Determinados() As ConsumoDeCombustiblesConceptoConsumoDeCombustiblesDeterminado()
        Get
            Return Me.determinadosField
        End Get
        Set(ByVal value As ConsumoDeCombustiblesConceptoConsumoDeCombustiblesDeterminado())
            Me.determinadosField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property identificador() As String
        Get
            Return Me.identificadorField
        End Get
        Set(ByVal value As String)
            Me.identificadorField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property fecha() As String
        Get
            Return Me.fechaField
        End Get
        Set(ByVal value As String)
            Me.fechaField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property rfc() As String
        Get
            Return Me.rfcField
        End Get
        Set(ByVal value As String)
            Me.rfcField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property claveEstacion() As String
        Get
            Return Me.claveEstacionField
        End Get
        Set(ByVal value As String)
            Me.claveEstacionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property tipoCombustible() As String
        Get
            Return Me.tipoCombustibleField
        End Get
        Set(ByVal value As String)
            Me.tipoCombustibleField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property cantidad() As Decimal
        Get
            Return Me.cantidadField
        End Get
        Set(ByVal value As Decimal)
            Me.cantidadField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property nombreCombustible() As String
        Get
            Return Me.nombreCombustibleField
        End Get
        Set(ByVal value As String)
            Me.nombreCombustibleField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property folioOperacion() As String
        Get
            Return Me.folioOperacionField
        End Get
        Set(ByVal value As String)
            Me.folioOperacionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property valorUnitario() As Decimal
        Get
            Return Me.valorUnitarioField
        End Get
        Set(ByVal value As Decimal)
            Me.valorUnitarioField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set(ByVal value As Decimal)
            Me.importeField = value
        End Set
    End Property

End Class
