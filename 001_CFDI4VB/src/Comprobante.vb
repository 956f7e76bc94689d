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
