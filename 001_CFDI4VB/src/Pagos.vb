Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Complemento para recepción de pagos 2.0 (pago20:Pagos): los totales y uno o más pagos.
''' </summary>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/Pagos20"),
 XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/Pagos20", IsNullable:=False)>
Public Class Pagos
    ''' <summary>
    ''' Totales is written before the Pago elements because that is the declaration order. Each
    ''' array entry becomes a separate Pago element directly under Pagos, with no wrapper.
    ''' </summary>
    Public Property Totales As PagosTotales
    <XmlElementAttribute("Pago")>
    Public Property Pago As PagosPago()
    ''' <summary>
    ''' Set at construction, so a new Pagos writes Version="2.0" unless changed. Reading a document
    ''' overwrites it with the document's value.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Version As String = "2.0"
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/Pagos20")>
Public Class PagosPagoImpuestosP
    ''' <summary>
    ''' Both arrays are wrapped: RetencionesP holds RetencionP items and TrasladosP holds TrasladoP
    ''' items. A Nothing array writes no wrapper at all.
    ''' </summary>
    <XmlArrayItemAttribute("RetencionP", IsNullable:=False)>
    Public Property RetencionesP As PagosPagoImpuestosPRetencionP()
    <XmlArrayItemAttribute("TrasladoP", IsNullable:=False)>
    Public Property TrasladosP As PagosPagoImpuestosPTrasladoP()
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/Pagos20")>
Public Class PagosPagoImpuestosPRetencionP
    <XmlAttributeAttribute()> Public Property ImpuestoP As String
    <XmlAttributeAttribute()> Public Property ImporteP As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/Pagos20")>
Public Class PagosPagoDoctoRelacionadoImpuestosDR
    ''' <summary>
    ''' Same wrapping rule at the related-document level: RetencionesDR contains RetencionDR items
    ''' and TrasladosDR contains TrasladoDR items.
    ''' </summary>
    <XmlArrayItemAttribute("RetencionDR", IsNullable:=False)>
    Public Property RetencionesDR As PagosPagoDoctoRelacionadoImpuestosDRRetencionDR()
    <XmlArrayItemAttribute("TrasladoDR", IsNullable:=False)>
    Public Property TrasladosDR As PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR()
End Class
