Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Maps one part of an invoiced item. XmlSerializer writes it as an anonymous type in the cfd/4
''' namespace, so it has no named schema type of its own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Public Class ComprobanteConceptoParte
    
    ''' <summary>
    ''' Each array item becomes its own repeated InformacionAduanera element with no wrapper.
    ''' Nothing or an empty array writes none.
    ''' </summary>
    Private informacionAduaneraField() As ComprobanteConceptoParteInformacionAduanera
    
    ''' <summary>
    ''' A part has no ClaveUnidad, ObjetoImp or Descuento attribute, unlike ComprobanteConcepto. Its
    ''' other text attributes follow the same rule as Cantidad: omitted while Nothing, written as
    ''' given otherwise.
    ''' </summary>
    Private claveProdServField As String
    
    Private noIdentificacionField As String
    
    ''' <summary>
    ''' Amounts are kept as strings, so they go out exactly as given: "1.500000" stays "1.500000". A
    ''' string left as Nothing is omitted from the XML.
    ''' </summary>
    Private cantidadField As String
    
    Private unidadField As String
    
    Private descripcionField As String
    
    Private valorUnitarioField As String
    
    ''' <summary>
    ''' XmlSerializer writes ValorUnitario only while this is True. It starts False, so setting
    ''' ValorUnitario alone is not enough. Reading the XML sets it True when the attribute is
    ''' present.
    ''' </summary>
    Private valorUnitarioFieldSpecified As Boolean
    
    Private importeField As String
    
    ''' <summary>
    ''' Same rule as ValorUnitarioSpecified, applied to Importe.
    ''' </summary>
    Private importeFieldSpecified As Boolean
    
    '''<remarks/>
    <XmlElementAttribute("InformacionAduanera")>  _
    Public Property InformacionAduanera() As ComprobanteConceptoParteInformacionAduanera()
        Get
            ' Returns the stored array itself rather than a copy, so changes the caller makes to
            ' its items show up the next time the part is serialized.
            Return Me.informacionAduaneraField
        End Get
        Set
            Me.informacionAduaneraField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property ClaveProdServ() As String
        Get
            Return Me.claveProdServField
        End Get
        Set
            Me.claveProdServField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property NoIdentificacion() As String
        Get
            Return Me.noIdentificacionField
        End Get
        Set
            Me.noIdentificacionField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property Cantidad() As String
        Get
            Return Me.cantidadField
        End Get
        Set
            Me.cantidadField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property Unidad() As String
        Get
            Return Me.unidadField
        End Get
        Set
            Me.unidadField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property Descripcion() As String
        Get
            Return Me.descripcionField
        End Get
        Set
            Me.descripcionField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property ValorUnitario() As String
        Get
            Return Me.valorUnitarioField
        End Get
        Set
            ' The setter does not touch valorUnitarioFieldSpecified, so a caller building a part
            ' must set both, for example ValorUnitario = "10.00" and then ValorUnitarioSpecified =
            ' True, or the attribute is left out.
            Me.valorUnitarioField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlIgnoreAttribute()>  _
    Public Property ValorUnitarioSpecified() As Boolean
        Get
            Return Me.valorUnitarioFieldSpecified
        End Get
        Set
            Me.valorUnitarioFieldSpecified = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property Importe() As String
        Get
            Return Me.importeField
        End Get
        Set
            ' As with ValorUnitario, assigning Importe here leaves ImporteSpecified unchanged.
            Me.importeField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlIgnoreAttribute()>  _
    Public Property ImporteSpecified() As Boolean
        Get
            Return Me.importeFieldSpecified
        End Get
        Set
            Me.importeFieldSpecified = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/cfd/4")>  _
Public Class ComprobanteImpuestosTraslado
    
    ''' <summary>
    ''' These strings are written unchanged and omitted when Nothing, unlike Importe.
    ''' </summary>
    Private baseField As String
    
    Private impuestoField As String
    
    Private tipoFactorField As String
    
    ''' <summary>
    ''' Here TasaOCuota has no Specified flag, unlike the per-item
    ''' ComprobanteConceptoImpuestosTraslado, so it is written whenever it holds text.
    ''' </summary>
    Private tasaOCuotaField As String
    
    ''' <summary>
    ''' Importe is a Decimal with no Specified flag, so it is always written. If it is never set, it
    ''' goes out as 0.
    ''' </summary>
    Private importeField As Decimal
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property Base() As String
        Get
            Return Me.baseField
        End Get
        Set
            Me.baseField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property Impuesto() As String
        Get
            Return Me.impuestoField
        End Get
        Set
            Me.impuestoField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property TipoFactor() As String
        Get
            Return Me.tipoFactorField
        End Get
        Set
            Me.tipoFactorField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property TasaOCuota() As String
        Get
            Return Me.tasaOCuotaField
        End Get
        Set
            Me.tasaOCuotaField = value
        End Set
    End Property
    
    '''<remarks/>
    <XmlAttributeAttribute()>  _
    Public Property Importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set
            Me.importeField = value
        End Set
    End Property
End Class

'''<remarks>Raíz del CFDI 4.0 (cfdi:Comprobante).</remarks>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4"),
 XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/cfd/4", IsNullable:=False)>
Public Class Comprobante
    ''' <summary>
    ''' Written as xsi:schemaLocation on the root element and omitted while Nothing. On reading, it
    ''' captures whatever schema location the incoming document declared.
    ''' </summary>
    <XmlAttributeAttribute("schemaLocation", [Namespace]:="http://www.w3.org/2001/XMLSchema-instance")>
    Public Property SchemaLocalization As String

    ''' <summary>
    ''' A single optional element; leaving the property as Nothing writes no InformacionGlobal at
    ''' all.
    ''' </summary>
    <XmlElementAttribute("InformacionGlobal")>
    Public Property InformacionGlobal As ComprobanteInformacionGlobal
    ''' <summary>
    ''' Because XmlElement is applied to an array, each item becomes its own CfdiRelacionados
    ''' element directly under the root, with no wrapper. Each of those carries its own TipoRelacion
    ''' and its own list of related UUIDs.
    ''' </summary>
    <XmlElementAttribute("CfdiRelacionados")>
    Public Property CfdiRelacionados As ComprobanteCfdiRelacionados()
    ''' <summary>
    ''' With no explicit names, these elements take the property name and the namespace of the root.
    ''' With no Order set, XmlSerializer follows the declaration order of these properties, so
    ''' reordering them here reorders the child elements in the XML.
    ''' </summary>
    Public Property Emisor As ComprobanteEmisor
    Public Property Receptor As ComprobanteReceptor
    ''' <summary>
    ''' Unlike CfdiRelacionados, XmlArrayItem adds a wrapper: one Conceptos element holding a
    ''' Concepto child for each array item.
    ''' </summary>
    <XmlArrayItemAttribute("Concepto", IsNullable:=False)>
    Public Property Conceptos As ComprobanteConcepto()
    ''' <summary>
    ''' Document-level tax totals, kept separate from the per-concept taxes inside each
    ''' ComprobanteConcepto.
    ''' </summary>
    Public Property Impuestos As ComprobanteImpuestos
    ''' <summary>
    ''' Holds complement elements that are already built; they are written as they are, through
    ''' ComprobanteComplemento.
    ''' </summary>
    Public Property Complemento As ComprobanteComplemento

    ''' <summary>
    ''' The initializer runs at construction, so a new instance writes 4.0 unless the caller changes
    ''' it. Reading XML replaces it with the attribute's value when that attribute is present.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Version As String = "4.0"
    <XmlAttributeAttribute()> Public Property Serie As String
    <XmlAttributeAttribute()> Public Property Folio As String

    ''' <summary>
    ''' Fecha de expedición. El SAT la pide como aaaa-mm-ddThh:mm:ss, sin zona ni fracciones, así
    ''' que se escribe con ese formato fijo, sea cual sea la cultura del equipo.
    ''' </summary>
    <XmlIgnoreAttribute()> Public Property Fecha As Date
    ''' <summary>
    ''' Only this text property is serialized, because Fecha itself is ignored; both reading and
    ''' writing therefore pass through the fixed pattern below.
    ''' </summary>
    <XmlAttributeAttribute("Fecha")>
    Public Property FechaTexto As String
        Get
            ' A Date can never be Nothing, so an unset Fecha is written as Date.MinValue in this
            ' pattern. HH gives a 24-hour clock, and the Date's Kind leaves no trace in the text.
            Return Fecha.ToString("yyyy-MM-ddTHH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        End Get
        Set(value As String)
            ' ParseExact accepts only this exact shape, so incoming text with fractional seconds
            ' or a zone suffix throws FormatException and the whole deserialization fails. A
            ' missing Fecha attribute never calls this setter.
            Fecha = Date.ParseExact(value, "yyyy-MM-ddTHH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        End Set
    End Property

    <XmlAttributeAttribute()> Public Property Sello As String
    ''' <summary>
    ''' FormaPago is written only while FormaPagoSpecified is True. The flag starts False and
    ''' assigning FormaPago does not set it; Descuento, TipoCambio and MetodoPago below follow the
    ''' same rule with their own flags.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property FormaPago As String
    <XmlIgnoreAttribute()> Public Property FormaPagoSpecified As Boolean
    <XmlAttributeAttribute()> Public Property NoCertificado As String
    <XmlAttributeAttribute()> Public Property Certificado As String
    ''' <summary>
    ''' CondicionesDePago, Moneda, Total and the other attributes here that lack a flag are written
    ''' whenever they are not Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property CondicionesDePago As String
    ''' <summary>
    ''' SubTotal and Total are plain strings, so their text goes out exactly as given, and nothing
    ''' in these classes relates them to the amounts in the concepts or taxes.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property SubTotal As String
    <XmlAttributeAttribute()> Public Property Descuento As String
    <XmlIgnoreAttribute()> Public Property DescuentoSpecified As Boolean
    <XmlAttributeAttribute()> Public Property Moneda As String
    <XmlAttributeAttribute()> Public Property TipoCambio As String
    <XmlIgnoreAttribute()> Public Property TipoCambioSpecified As Boolean
    <XmlAttributeAttribute()> Public Property Total As String
    <XmlAttributeAttribute()> Public Property TipoDeComprobante As String
    <XmlAttributeAttribute()> Public Property Exportacion As String
    <XmlAttributeAttribute()> Public Property MetodoPago As String
    <XmlIgnoreAttribute()> Public Property MetodoPagoSpecified As Boolean
    <XmlAttributeAttribute()> Public Property LugarExpedicion As String
    <XmlAttributeAttribute()> Public Property Confirmacion As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteInformacionGlobal
    <XmlAttributeAttribute()> Public Property Periodicidad As String
    <XmlAttributeAttribute()> Public Property Meses As String
    ''' <summary>
    ''' The XML attribute name is taken from the property name as it stands, so the written
    ''' attribute is Año, with the ñ.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Año As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteCfdiRelacionados
    ''' <summary>
    ''' Each array item becomes a repeated CfdiRelacionado element inside this one group, and all of
    ''' them share the group's TipoRelacion.
    ''' </summary>
    <XmlElementAttribute("CfdiRelacionado")>
    Public Property CfdiRelacionado As ComprobanteCfdiRelacionadosCfdiRelacionado()
    <XmlAttributeAttribute()> Public Property TipoRelacion As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteCfdiRelacionadosCfdiRelacionado
    <XmlAttributeAttribute()> Public Property UUID As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteEmisor
    ''' <summary>
    ''' No Emisor attribute has a Specified flag, so each one is written when set and omitted when
    ''' Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Rfc As String
    <XmlAttributeAttribute()> Public Property Nombre As String
    <XmlAttributeAttribute()> Public Property RegimenFiscal As String
    <XmlAttributeAttribute()> Public Property FacAtrAdquirente As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteReceptor
    <XmlAttributeAttribute()> Public Property Rfc As String
    <XmlAttributeAttribute()> Public Property Nombre As String
    <XmlAttributeAttribute()> Public Property DomicilioFiscalReceptor As String
    <XmlAttributeAttribute()> Public Property ResidenciaFiscal As String
    ''' <summary>
    ''' Unlike the other Receptor attributes, ResidenciaFiscal is written only while this flag is
    ''' True; NumRegIdTrib below needs no flag.
    ''' </summary>
    <XmlIgnoreAttribute()> Public Property ResidenciaFiscalSpecified As Boolean
    <XmlAttributeAttribute()> Public Property NumRegIdTrib As String
    <XmlAttributeAttribute()> Public Property RegimenFiscalReceptor As String
    <XmlAttributeAttribute()> Public Property UsoCFDI As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteConcepto
    ''' <summary>
    ''' Child elements follow this declaration order: Impuestos, ACuentaTerceros, the repeated
    ''' InformacionAduanera and CuentaPredial items, ComplementoConcepto, and then the repeated
    ''' Parte items.
    ''' </summary>
    Public Property Impuestos As ComprobanteConceptoImpuestos
    Public Property ACuentaTerceros As ComprobanteConceptoACuentaTerceros
    ''' <summary>
    ''' InformacionAduanera, CuentaPredial and Parte repeat directly under Concepto, with no wrapper
    ''' element around them.
    ''' </summary>
    <XmlElementAttribute("InformacionAduanera")>
    Public Property InformacionAduanera As ComprobanteConceptoInformacionAduanera()
    <XmlElementAttribute("CuentaPredial")>
    Public Property CuentaPredial As ComprobanteConceptoCuentaPredial()
    Public Property ComplementoConcepto As ComprobanteConceptoComplementoConcepto
    <XmlElementAttribute("Parte")>
    Public Property Parte As ComprobanteConceptoParte()
    <XmlAttributeAttribute()> Public Property ClaveProdServ As String
    <XmlAttributeAttribute()> Public Property NoIdentificacion As String
    ''' <summary>
    ''' Concept amounts such as Cantidad, ValorUnitario, Importe and Descuento have no Specified
    ''' flag, so each is written whenever it is not Nothing. This differs from
    ''' ComprobanteConceptoParte, whose ValorUnitario and Importe also need their flags set.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Cantidad As String
    <XmlAttributeAttribute()> Public Property ClaveUnidad As String
    <XmlAttributeAttribute()> Public Property Unidad As String
    <XmlAttributeAttribute()> Public Property Descripcion As String
    <XmlAttributeAttribute()> Public Property ValorUnitario As String
    <XmlAttributeAttribute()> Public Property Importe As String
    <XmlAttributeAttribute()> Public Property Descuento As String
    <XmlAttributeAttribute()> Public Property ObjetoImp As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteConceptoImpuestos
    ''' <summary>
    ''' Both arrays are wrapped: a Traslados element holds Traslado children and a Retenciones
    ''' element holds Retencion children. Traslados is declared first here, the reverse of
    ''' ComprobanteImpuestos.
    ''' </summary>
    <XmlArrayItemAttribute("Traslado", IsNullable:=False)>
    Public Property Traslados As ComprobanteConceptoImpuestosTraslado()
    <XmlArrayItemAttribute("Retencion", IsNullable:=False)>
    Public Property Retenciones As ComprobanteConceptoImpuestosRetencion()
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteConceptoImpuestosTraslado
    <XmlAttributeAttribute()> Public Property Base As String
    <XmlAttributeAttribute()> Public Property Impuesto As String
    <XmlAttributeAttribute()> Public Property TipoFactor As String
    <XmlAttributeAttribute()> Public Property TasaOCuota As String
    ''' <summary>
    ''' For an item transfer, TasaOCuota and Importe are each written only when their flag is True,
    ''' while Base, Impuesto and TipoFactor are written whenever they are set.
    ''' </summary>
    <XmlIgnoreAttribute()> Public Property TasaOCuotaSpecified As Boolean
    <XmlAttributeAttribute()> Public Property Importe As String
    <XmlIgnoreAttribute()> Public Property ImporteSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteConceptoImpuestosRetencion
    ''' <summary>
    ''' All five retention attributes are plain strings with no flags, so each is written exactly as
    ''' given and omitted when Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Base As String
    <XmlAttributeAttribute()> Public Property Impuesto As String
    <XmlAttributeAttribute()> Public Property TipoFactor As String
    <XmlAttributeAttribute()> Public Property TasaOCuota As String
    <XmlAttributeAttribute()> Public Property Importe As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteConceptoACuentaTerceros
    <XmlAttributeAttribute()> Public Property RfcACuentaTerceros As String
    <XmlAttributeAttribute()> Public Property NombreACuentaTerceros As String
    <XmlAttributeAttribute()> Public Property RegimenFiscalACuentaTerceros As String
    <XmlAttributeAttribute()> Public Property DomicilioFiscalACuentaTerceros As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteConceptoInformacionAduanera
    <XmlAttributeAttribute()> Public Property NumeroPedimento As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteConceptoCuentaPredial
    <XmlAttributeAttribute()> Public Property Numero As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteConceptoComplementoConcepto
    ''' <summary>
    ''' Each XmlElement is written unchanged inside ComplementoConcepto, keeping its own name and
    ''' namespace. On reading, every child element of ComplementoConcepto is collected into this
    ''' array.
    ''' </summary>
    <XmlAnyElementAttribute()>
    Public Property Any As System.Xml.XmlElement()
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteConceptoParteInformacionAduanera
    ''' <summary>
    ''' Same shape as ComprobanteConceptoInformacionAduanera but a separate type, used only by
    ''' ComprobanteConceptoParte.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property NumeroPedimento As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteImpuestos
    ''' <summary>
    ''' Retenciones is declared before Traslados, so inside the document-level Impuestos element the
    ''' Retenciones wrapper comes first.
    ''' </summary>
    <XmlArrayItemAttribute("Retencion", IsNullable:=False)>
    Public Property Retenciones As ComprobanteImpuestosRetencion()
    ''' <summary>
    ''' Items use ComprobanteImpuestosTraslado, whose Importe is a Decimal and is therefore always
    ''' written.
    ''' </summary>
    <XmlArrayItemAttribute("Traslado", IsNullable:=False)>
    Public Property Traslados As ComprobanteImpuestosTraslado()
    ''' <summary>
    ''' Each total is written only while its own Specified flag is True; setting the string alone
    ''' leaves the attribute out.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TotalImpuestosRetenidos As String
    <XmlIgnoreAttribute()> Public Property TotalImpuestosRetenidosSpecified As Boolean
    <XmlAttributeAttribute()> Public Property TotalImpuestosTrasladados As String
    <XmlIgnoreAttribute()> Public Property TotalImpuestosTrasladadosSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteImpuestosRetencion
    <XmlAttributeAttribute()> Public Property Impuesto As String
    ''' <summary>
    ''' A Decimal with no flag, so it is always written; a retention whose Importe was never set
    ''' goes out as 0.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Importe As Decimal
End Class

'''<remarks>Los complementos van como elementos XML ya formados.</remarks>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/cfd/4")>
Public Class ComprobanteComplemento
    ''' <summary>
    ''' The elements are placed under Complemento exactly as given, so each one must already carry
    ''' its own namespace. When reading, every child element of Complemento is collected here,
    ''' whatever its name.
    ''' </summary>
    <XmlAnyElementAttribute()>
    Public Property Any As System.Xml.XmlElement()
End Class
