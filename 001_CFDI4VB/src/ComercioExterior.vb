Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Complemento de comercio exterior 1.1 (cce11:ComercioExterior): emisor, propietarios, receptor,
''' destinatarios y mercancías. Los enteros y decimales opcionales se escriben solo con su
''' xxxSpecified en True.
''' </summary>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11"),
 XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/ComercioExterior11", IsNullable:=False)>
Public Class ComercioExterior
    ''' <summary>
    ''' Child elements follow the attributes in declaration order: Emisor, the Propietario elements,
    ''' Receptor, the Destinatario elements, then the Mercancias wrapper. A Nothing value writes no
    ''' element.
    ''' </summary>
    Public Property Emisor As ComercioExteriorEmisor
    ''' <summary>
    ''' XmlElement flattens the array, so two owners give two sibling Propietario elements with no
    ''' wrapper, unlike Mercancias below.
    ''' </summary>
    <XmlElementAttribute("Propietario")>
    Public Property Propietario As ComercioExteriorPropietario()
    Public Property Receptor As ComercioExteriorReceptor
    <XmlElementAttribute("Destinatario")>
    Public Property Destinatario As ComercioExteriorDestinatario()
    ''' <summary>
    ''' Mercancias gets a wrapper element with one Mercancia child per entry. Nothing entries are
    ''' skipped, and an empty array still writes an empty Mercancias element.
    ''' </summary>
    <XmlArrayItemAttribute("Mercancia", IsNullable:=False)>
    Public Property Mercancias As ComercioExteriorMercancia()
    ''' <summary>
    ''' New objects start with this version; deserializing a document replaces it with the
    ''' document's own value.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Version As String = "1.1"
    <XmlAttributeAttribute()> Public Property MotivoTraslado As String
    <XmlAttributeAttribute()> Public Property TipoOperacion As String
    <XmlAttributeAttribute()> Public Property ClaveDePedimento As String
    ''' <summary>
    ''' CertificadoOrigen is an Integer, so its default of 0 never appears without the flag. With
    ''' CertificadoOrigenSpecified True and the value 1, it writes CertificadoOrigen="1".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property CertificadoOrigen As Integer
    <XmlIgnoreAttribute()> Public Property CertificadoOrigenSpecified As Boolean
    <XmlAttributeAttribute()> Public Property NumCertificadoOrigen As String
    <XmlAttributeAttribute()> Public Property NumeroExportadorConfiable As String
    <XmlAttributeAttribute()> Public Property Incoterm As String
    ''' <summary>
    ''' Subdivision is written only while SubdivisionSpecified is True. A caller that sets
    ''' Subdivision = 0 and wants it in the output must also set the flag.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Subdivision As Integer
    <XmlIgnoreAttribute()> Public Property SubdivisionSpecified As Boolean
    <XmlAttributeAttribute()> Public Property Observaciones As String
    ''' <summary>
    ''' TipoCambioUSD and TotalUSD are unflagged text. Nothing here computes TotalUSD from the
    ''' ValorDolares of the goods.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TipoCambioUSD As String
    <XmlAttributeAttribute()> Public Property TotalUSD As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>
Public Class ComercioExteriorEmisor
    ''' <summary>
    ''' Domicilio is written as a child element only when it is not Nothing; Curp is written as an
    ''' attribute when it is not Nothing.
    ''' </summary>
    Public Property Domicilio As ComercioExteriorEmisorDomicilio
    <XmlAttributeAttribute()> Public Property Curp As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>
Public Class ComercioExteriorEmisorDomicilio
    ''' <summary>
    ''' ReceptorDomicilio and DestinatarioDomicilio inherit these attributes, so a change here
    ''' changes all three address elements.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Calle As String
    <XmlAttributeAttribute()> Public Property NumeroExterior As String
    <XmlAttributeAttribute()> Public Property NumeroInterior As String
    <XmlAttributeAttribute()> Public Property Colonia As String
    <XmlAttributeAttribute()> Public Property Localidad As String
    <XmlAttributeAttribute()> Public Property Referencia As String
    <XmlAttributeAttribute()> Public Property Municipio As String
    <XmlAttributeAttribute()> Public Property Estado As String
    <XmlAttributeAttribute()> Public Property Pais As String
    <XmlAttributeAttribute()> Public Property CodigoPostal As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>
Public Class ComercioExteriorPropietario
    <XmlAttributeAttribute()> Public Property NumRegIdTrib As String
    <XmlAttributeAttribute()> Public Property ResidenciaFiscal As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>
Public Class ComercioExteriorReceptor
    Public Property Domicilio As ComercioExteriorReceptorDomicilio
    <XmlAttributeAttribute()> Public Property NumRegIdTrib As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>
Public Class ComercioExteriorReceptorDomicilio
    Inherits ComercioExteriorEmisorDomicilio
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>
Public Class ComercioExteriorDestinatario
    ''' <summary>
    ''' A Destinatario can carry several Domicilio elements, written as siblings directly inside it.
    ''' </summary>
    <XmlElementAttribute("Domicilio")>
    Public Property Domicilio As ComercioExteriorDestinatarioDomicilio()
    <XmlAttributeAttribute()> Public Property NumRegIdTrib As String
    <XmlAttributeAttribute()> Public Property Nombre As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>
Public Class ComercioExteriorDestinatarioDomicilio
    Inherits ComercioExteriorEmisorDomicilio
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>
Public Class ComercioExteriorMercancia
    <XmlElementAttribute("DescripcionesEspecificas")>
    Public Property DescripcionesEspecificas As ComercioExteriorMercanciaDescripcionesEspecificas()
    <XmlAttributeAttribute()> Public Property NoIdentificacion As String
    <XmlAttributeAttribute()> Public Property FraccionArancelaria As String
    ''' <summary>
    ''' The flagged Decimals are written in invariant format with their scale kept, so 12.50D writes
    ''' CantidadAduana="12.50" once CantidadAduanaSpecified is True.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property CantidadAduana As Decimal
    <XmlIgnoreAttribute()> Public Property CantidadAduanaSpecified As Boolean
    <XmlAttributeAttribute()> Public Property UnidadAduana As String
    <XmlAttributeAttribute()> Public Property ValorUnitarioAduana As Decimal
    <XmlIgnoreAttribute()> Public Property ValorUnitarioAduanaSpecified As Boolean
    ''' <summary>
    ''' ValorDolares has no flag, so it is always written; an unset value writes ValorDolares="0".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property ValorDolares As Decimal
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ComercioExterior11")>
Public Class ComercioExteriorMercanciaDescripcionesEspecificas
    ''' <summary>
    ''' These four attributes are unflagged, and each is written when it is not Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Marca As String
    <XmlAttributeAttribute()> Public Property Modelo As String
    <XmlAttributeAttribute()> Public Property SubModelo As String
    <XmlAttributeAttribute()> Public Property NumeroSerie As String
End Class
