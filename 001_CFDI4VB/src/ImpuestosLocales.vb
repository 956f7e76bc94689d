Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Complemento de impuestos locales 1.0 (implocal:ImpuestosLocales): los totales y cada retención
''' y traslado local.
''' </summary>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/implocal"),
 XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/implocal", IsNullable:=False)>
Public Class ImpuestosLocales
    ''' <summary>
    ''' Retentions are written before transfers, each entry as a sibling element directly under
    ''' ImpuestosLocales with no wrapper. Nothing writes no elements.
    ''' </summary>
    <XmlElementAttribute("RetencionesLocales")>
    Public Property RetencionesLocales As ImpuestosLocalesRetencionesLocales()
    <XmlElementAttribute("TrasladosLocales")>
    Public Property TrasladosLocales As ImpuestosLocalesTrasladosLocales()
    ''' <summary>
    ''' The lowercase version attribute starts at this value; deserializing a document replaces it.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property version As String = "1.0"
    ''' <summary>
    ''' The totals are text set by the caller. Nothing here adds up the Importe values of the
    ''' entries.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TotaldeRetenciones As String
    <XmlAttributeAttribute()> Public Property TotaldeTraslados As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/implocal")>
Public Class ImpuestosLocalesRetencionesLocales
    <XmlAttributeAttribute()> Public Property ImpLocRetenido As String
    ''' <summary>
    ''' These Decimals have no flag, so they are always written in invariant format with their scale
    ''' kept. For example, 2.50D writes "2.50", and an unset value writes "0".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TasadeRetencion As Decimal
    <XmlAttributeAttribute()> Public Property Importe As Decimal
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/implocal")>
Public Class ImpuestosLocalesTrasladosLocales
    <XmlAttributeAttribute()> Public Property ImpLocTrasladado As String
    ''' <summary>
    ''' The same rules apply to transfers: always written, invariant format, and 0 when unset.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TasadeTraslado As Decimal
    <XmlAttributeAttribute()> Public Property Importe As Decimal
End Class
