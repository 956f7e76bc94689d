' Models a fuel account statement complement for XmlSerializer. The root type holds a list of fuel
' concepts, and each concept holds a list of transferred-tax entries. Data moves only through
' public properties. XmlSerializer writes each array as a wrapper element with repeated children,
' and every scalar property as an attribute in the same namespace. No accessor validates or
' computes anything, so whoever fills the objects must make subtotals, totals and tax amounts
' agree before serializing.
Option Strict On
Option Explicit On


''' <summary>
''' DebuggerStepThrough makes the debugger step over these trivial accessors. XmlRoot lets this
''' class be serialized as the top element of a document, while the other two classes here appear
''' only nested inside it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/EstadoDeCuentaCombustible12"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/EstadoDeCuentaCombustible12", IsNullable:=false)>  _
Public Class EstadoDeCuentaCombustible

    ''' <summary>
    ''' Serialized as a Conceptos wrapper with one ConceptoEstadoDeCuentaCombustible child per
    ''' entry. Left as Nothing, the wrapper is omitted. An empty array still writes an empty wrapper
    ''' element.
    ''' </summary>
    Private conceptosField() As EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustible

    ''' <summary>
    ''' The initializer runs in the constructor, which XmlSerializer calls before applying the
    ''' attributes it finds. So a new instance writes 1.2, and an input document without a Version
    ''' attribute still reads back as 1.2.
    ''' </summary>
    Private versionField As String = "1.2"

    ''' <summary>
    ''' Same default mechanism as versionField: new instances, and documents that lack the
    ''' attribute, carry Tarjeta unless the property is assigned.
    ''' </summary>
    Private tipoOperacionField As String = "Tarjeta"

    ''' <summary>
    ''' A Nothing string is left out of the output rather than written as an empty attribute.
    ''' </summary>
    Private numeroDeCuentaField As String

    ''' <summary>
    ''' Decimal attributes here have no Specified companion, so SubTotal and Total are always
    ''' written, as 0 when never set. Nothing in the class checks them against the concept amounts.
    ''' </summary>
    Private subTotalField As Decimal

    Private totalField As Decimal

    <System.Xml.Serialization.XmlArrayItemAttribute("ConceptoEstadoDeCuentaCombustible", IsNullable:=false)> _
    Public Property Conceptos() As EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustible()
        Get
            Return Me.conceptosField
        End Get
        Set(value As EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustible())
            Me.conceptosField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set(value As String)
            Me.versionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoOperacion() As String
        Get
            Return Me.tipoOperacionField
        End Get
        Set(value As String)
            Me.tipoOperacionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property NumeroDeCuenta() As String
        Get
            Return Me.numeroDeCuentaField
        End Get
        Set(value As String)
            Me.numeroDeCuentaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property SubTotal() As Decimal
        Get
            Return Me.subTotalField
        End Get
        Set(value As Decimal)
            Me.subTotalField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Total() As Decimal
        Get
            Return Me.totalField
        End Get
        Set(value As Decimal)
            Me.totalField = value
        End Set
    End Property
End Class

''' <summary>
''' Item type of the root's Conceptos array. AnonymousType true means the schema declares it inline,
''' so it appears only as the element named by the parent's XmlArrayItem.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/EstadoDeCuentaCombustible12")>  _
Public Class EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustible

    ''' <summary>
    ''' Written as a Traslados wrapper holding Traslado elements. The Nothing-versus-empty rule is
    ''' the same as for the root's Conceptos array.
    ''' </summary>
    Private trasladosField() As EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustibleTraslado

    Private identificadorField As String

    ''' <summary>
    ''' XmlSerializer writes this Date in xs:dateTime form, and the value's Kind decides whether a
    ''' time-zone offset is appended. Local, Utc and Unspecified values for the same moment
    ''' therefore produce different attribute text.
    ''' </summary>
    Private fechaField As Date

    Private rfcField As String

    Private claveEstacionField As String

    ''' <summary>
    ''' Cantidad, ValorUnitario and Importe are stored independently and never multiplied here. For
    ''' 1.5 units at 10.00, the caller must set Importe to 15.00 itself, or the document carries
    ''' whatever was assigned.
    ''' </summary>
    Private cantidadField As Decimal

    Private tipoCombustibleField As c_ClaveTipoCombustible

    Private unidadField As String

    Private nombreCombustibleField As String

    Private folioOperacionField As String

    Private valorUnitarioField As Decimal

    ''' <summary>
    ''' Like every Decimal attribute of this class, it has no Specified flag and is always emitted,
    ''' so an unset Importe appears as 0 rather than being omitted.
    ''' </summary>
    Private importeField As Decimal

    <System.Xml.Serialization.XmlArrayItemAttribute("Traslado", IsNullable:=false)> _
    Public Property Traslados() As EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustibleTraslado()
        Get
            Return Me.trasladosField
        End Get
        Set(value As EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustibleTraslado())
            Me.trasladosField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Identificador() As String
        Get
            Return Me.identificadorField
        End Get
        Set(value As String)
            Me.identificadorField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Fecha() As Date
        Get
            Return Me.fechaField
        End Get
        Set(value As Date)
            Me.fechaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Rfc() As String
        Get
            Return Me.rfcField
        End Get
        Set(value As String)
            Me.rfcField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ClaveEstacion() As String
        Get
            Return Me.claveEstacionField
        End Get
        Set(value As String)
            Me.claveEstacionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Cantidad() As Decimal
        Get
            Return Me.cantidadField
        End Get
        Set(value As Decimal)
            Me.cantidadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoCombustible() As c_ClaveTipoCombustible
        Get
            Return Me.tipoCombustibleField
        End Get
        Set(value As c_ClaveTipoCombustible)
            Me.tipoCombustibleField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Unidad() As String
        Get
            Return Me.unidadField
        End Get
        Set(value As String)
            Me.unidadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property NombreCombustible() As String
        Get
            Return Me.nombreCombustibleField
        End Get
        Set(value As String)
            Me.nombreCombustibleField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property FolioOperacion() As String
        Get
            Return Me.folioOperacionField
        End Get
        Set(value As String)
            Me.folioOperacionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ValorUnitario() As Decimal
        Get
            Return Me.valorUnitarioField
        End Get
        Set(value As Decimal)
            Me.valorUnitarioField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set(value As Decimal)
            Me.importeField = value
        End Set
    End Property
End Class

''' <summary>
''' One transferred-tax line of a concept. Impuesto, TasaOCuota and Importe are all attributes of a
''' single Traslado element, with no child elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/EstadoDeCuentaCombustible12")>  _
Public Class EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustibleTraslado

    Private impuestoField As EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustibleTrasladoImpuesto

    ''' <summary>
    ''' Stored exactly as assigned, with no range check. The class never derives Importe from it, so
    ''' the two must be kept consistent by the caller.
    ''' </summary>
    Private tasaOCuotaField As Decimal

    Private importeField As Decimal

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Impuesto() As EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustibleTrasladoImpuesto
        Get
            Return Me.impuestoField
        End Get
        Set(value As EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustibleTrasladoImpuesto)
            Me.impuestoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TasaOCuota() As Decimal
        Get
            Return Me.tasaOCuotaField
        End Get
        Set(value As Decimal)
            Me.tasaOCuotaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set(value As Decimal)
            Me.importeField = value
        End Set
    End Property
End Class
