''' <summary>
''' Maps the terceros namespace, version "1.1" by default, onto classes that XmlSerializer writes
''' and reads. PorCuentadeTerceros is the root element, with rfc, nombre and version as attributes.
''' Its optional InformacionFiscalTercero and Impuestos children sit beside a mixed Items array
''' whose entries become CuentaPredial, InformacionAduanera or Parte elements, chosen by each
''' entry's runtime type. Parte entries nest their own t_InformacionAduanera list, and Impuestos
''' groups its lines under wrapper elements. Decimal and Date members are value types, so they
''' always serialize unless a companion Specified flag says otherwise.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/terceros"),  _
 Global.System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/terceros", IsNullable:=false)>  _
Public Class PorCuentadeTerceros
    
    ''' <summary>
    ''' A typed child element, written as InformacionFiscalTercero when set; Nothing omits it.
    ''' </summary>
    Private informacionFiscalTerceroField As PorCuentadeTercerosInformacionFiscalTercero
    
    ''' <summary>
    ''' Holds mixed children in one ordered array. Because the element name comes from each entry's
    ''' type, the order of the array is the order in which the elements appear in the XML.
    ''' </summary>
    Private itemsField() As Object
    
    Private impuestosField As PorCuentadeTercerosImpuestos
    
    ''' <summary>
    ''' The default "1.1" is written unless replaced, and on reading it remains when the input has
    ''' no version attribute.
    ''' </summary>
    Private versionField As String = "1.1"
    
    Private rfcField As String
    
    Private nombreField As String
    
    Public Property InformacionFiscalTercero() As PorCuentadeTercerosInformacionFiscalTercero
        Get
            Return Me.informacionFiscalTerceroField
        End Get
        Set
            Me.informacionFiscalTerceroField = value
        End Set
    End Property
    
    ''' <summary>
    ''' An entry of any type other than the three mapped ones cannot be serialized, and
    ''' XmlSerializer raises an error. Reading fills the array with instances chosen by element
    ''' name; for example, a Parte element becomes a PorCuentadeTercerosParte.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlElementAttribute("CuentaPredial", GetType(PorCuentadeTercerosCuentaPredial)),  _
     Global.System.Xml.Serialization.XmlElementAttribute("InformacionAduanera", GetType(PorCuentadeTercerosInformacionAduanera)),  _
     Global.System.Xml.Serialization.XmlElementAttribute("Parte", GetType(PorCuentadeTercerosParte))>  _
    Public Property Items() As Object()
        Get
            Return Me.itemsField
        End Get
        Set
            Me.itemsField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Impuestos is a single optional element; its Retenciones and Traslados arrays live inside it,
    ''' not on this class.
    ''' </summary>
    Public Property Impuestos() As PorCuentadeTercerosImpuestos
        Get
            Return Me.impuestosField
        End Get
        Set
            Me.impuestosField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lower-case property names match the XML attribute names directly, because an XmlAttribute
    ''' without a name uses the property name as written.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property rfc() As String
        Get
            Return Me.rfcField
        End Get
        Set
            Me.rfcField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property nombre() As String
        Get
            Return Me.nombreField
        End Get
        Set
            Me.nombreField = value
        End Set
    End Property
End Class

''' <summary>
''' A named schema type with ten optional string attributes. AnonymousType is not set, so the
''' serializer treats it as a named type of the terceros namespace rather than an inline one.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/terceros")>  _
Public Class t_UbicacionFiscal
    
    Private calleField As String
    
    Private noExteriorField As String
    
    Private noInteriorField As String
    
    Private coloniaField As String
    
    Private localidadField As String
    
    Private referenciaField As String
    
    Private municipioField As String
    
    Private estadoField As String
    
    Private paisField As String
    
    ''' <summary>
    ''' Kept as text, so leading zeros, as in "01000", survive; a numeric type would drop them.
    ''' </summary>
    Private codigoPostalField As String
    
    ''' <summary>
    ''' Every property in this class follows the same pattern: Nothing omits the attribute, and any
    ''' string, including "", is written verbatim.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property calle() As String
        Get
            Return Me.calleField
        End Get
        Set
            Me.calleField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property noExterior() As String
        Get
            Return Me.noExteriorField
        End Get
        Set
            Me.noExteriorField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property noInterior() As String
        Get
            Return Me.noInteriorField
        End Get
        Set
            Me.noInteriorField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property colonia() As String
        Get
            Return Me.coloniaField
        End Get
        Set
            Me.coloniaField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property localidad() As String
        Get
            Return Me.localidadField
        End Get
        Set
            Me.localidadField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property referencia() As String
        Get
            Return Me.referenciaField
        End Get
        Set
            Me.referenciaField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property municipio() As String
        Get
            Return Me.municipioField
        End Get
        Set
            Me.municipioField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property estado() As String
        Get
            Return Me.estadoField
        End Get
        Set
            Me.estadoField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property pais() As String
        Get
            Return Me.paisField
        End Get
        Set
            Me.paisField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property codigoPostal() As String
        Get
            Return Me.codigoPostalField
        End Get
        Set
            Me.codigoPostalField = value
        End Set
    End Property
End Class

''' <summary>
''' A named type that PorCuentadeTercerosParte uses for its InformacionAduanera elements; its three
''' members become attributes.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/terceros")>  _
Public Class t_InformacionAduanera
    
    Private numeroField As String
    
    ''' <summary>
    ''' A Date is a value type, so it is never absent: with no Specified flag, an unset instance
    ''' writes the default Date value.
    ''' </summary>
    Private fechaField As Date
    
    Private aduanaField As String
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property numero() As String
        Get
            Return Me.numeroField
        End Get
        Set
            Me.numeroField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataType "date" makes the serializer write only the yyyy-MM-dd calendar part, so any time of
    ''' day is dropped, and reading yields midnight.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute([DataType]:="date")>  _
    Public Property fecha() As Date
        Get
            Return Me.fechaField
        End Get
        Set
            Me.fechaField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property aduana() As String
        Get
            Return Me.aduanaField
        End Get
        Set
            Me.aduanaField = value
        End Set
    End Property
End Class

''' <summary>
''' An anonymous type for a Parte entry of the Items array. cantidad is always written, while
''' valorUnitario and importe are optional through their Specified flags, and each
''' t_InformacionAduanera is nested as a child element.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/terceros")>  _
Public Class PorCuentadeTercerosParte
    
    ''' <summary>
    ''' Each entry becomes a repeated InformacionAduanera element directly inside Parte, with no
    ''' wrapper; Nothing writes none.
    ''' </summary>
    Private informacionAduaneraField() As t_InformacionAduanera
    
    ''' <summary>
    ''' Has no Specified companion, so cantidad is always emitted; an unset instance writes
    ''' cantidad="0".
    ''' </summary>
    Private cantidadField As Decimal
    
    Private unidadField As String
    
    Private noIdentificacionField As String
    
    Private descripcionField As String
    
    Private valorUnitarioField As Decimal
    
    ''' <summary>
    ''' XmlSerializer pairs this flag with valorUnitario by the Specified naming convention.
    ''' valorUnitario is written only when the flag is True, and reading sets the flag to True when
    ''' the attribute is present.
    ''' </summary>
    Private valorUnitarioFieldSpecified As Boolean
    
    Private importeField As Decimal
    
    Private importeFieldSpecified As Boolean
    
    <Global.System.Xml.Serialization.XmlElementAttribute("InformacionAduanera")>  _
    Public Property InformacionAduanera() As t_InformacionAduanera()
        Get
            Return Me.informacionAduaneraField
        End Get
        Set
            Me.informacionAduaneraField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property cantidad() As Decimal
        Get
            Return Me.cantidadField
        End Get
        Set
            Me.cantidadField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property unidad() As String
        Get
            Return Me.unidadField
        End Get
        Set
            Me.unidadField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property noIdentificacion() As String
        Get
            Return Me.noIdentificacionField
        End Get
        Set
            Me.noIdentificacionField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property descripcion() As String
        Get
            Return Me.descripcionField
        End Get
        Set
            Me.descripcionField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Setting valorUnitario does not set valorUnitarioSpecified: assigning 12.5 while the flag is
    ''' still False writes no valorUnitario attribute.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property valorUnitario() As Decimal
        Get
            Return Me.valorUnitarioField
        End Get
        Set
            Me.valorUnitarioField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML; it only controls whether valorUnitario is
    ''' emitted.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property valorUnitarioSpecified() As Boolean
        Get
            Return Me.valorUnitarioFieldSpecified
        End Get
        Set
            Me.valorUnitarioFieldSpecified = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set
            Me.importeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The same convention applies to importe: with importe = 0 and importeSpecified = False the
    ''' attribute is absent, while importeSpecified = True writes importe="0".
    ''' </summary>
    <Global.System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property importeSpecified() As Boolean
        Get
            Return Me.importeFieldSpecified
        End Get
        Set
            Me.importeFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' Groups the tax lines of PorCuentadeTerceros. XmlArrayItem makes each array serialize inside a
''' wrapper element named after the property, Retenciones or Traslados, with one Retencion or
''' Traslado child per entry.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/terceros")>  _
Public Class PorCuentadeTercerosImpuestos
    
    Private retencionesField() As PorCuentadeTercerosImpuestosRetencion
    
    Private trasladosField() As PorCuentadeTercerosImpuestosTraslado
    
    ''' <summary>
    ''' An empty array still writes an empty Retenciones wrapper, while Nothing omits it. IsNullable
    ''' False means Nothing entries inside the array are skipped instead of being written with
    ''' xsi:nil.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlArrayItemAttribute("Retencion", IsNullable:=false)>  _
    Public Property Retenciones() As PorCuentadeTercerosImpuestosRetencion()
        Get
            Return Me.retencionesField
        End Get
        Set
            Me.retencionesField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlArrayItemAttribute("Traslado", IsNullable:=false)>  _
    Public Property Traslados() As PorCuentadeTercerosImpuestosTraslado()
        Get
            Return Me.trasladosField
        End Get
        Set
            Me.trasladosField = value
        End Set
    End Property
End Class

''' <summary>
''' One Retencion entry with two attributes. importe is a Decimal with no Specified flag, so it is
''' always written; a new instance gives importe="0".
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/terceros")>  _
Public Class PorCuentadeTercerosImpuestosRetencion
    
    Private impuestoField As PorCuentadeTercerosImpuestosRetencionImpuesto
    
    Private importeField As Decimal
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property impuesto() As PorCuentadeTercerosImpuestosRetencionImpuesto
        Get
            Return Me.impuestoField
        End Get
        Set
            Me.impuestoField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The serializer keeps the decimal's scale, so 150.50D is written as "150.50", not "150.5".
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set
            Me.importeField = value
        End Set
    End Property
End Class
