Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Complemento de leyendas fiscales 1.0 (leyendasFisc:LeyendasFiscales): una o más leyendas.
''' </summary>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/leyendasFiscales"),
 XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/leyendasFiscales", IsNullable:=False)>
Public Class LeyendasFiscales
    ''' <summary>
    ''' Each array entry becomes its own Leyenda element directly under LeyendasFiscales. Nothing or
    ''' an empty array writes no Leyenda elements.
    ''' </summary>
    <XmlElementAttribute("Leyenda")>
    Public Property Leyenda As LeyendasFiscalesLeyenda()
    <XmlAttributeAttribute()> Public Property version As String = "1.0"
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/leyendasFiscales")>
Public Class LeyendasFiscalesLeyenda
    ''' <summary>
    ''' All three values are unflagged strings, written only when they are not Nothing. Nothing here
    ''' requires textoLeyenda to be set.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property disposicionFiscal As String
    <XmlAttributeAttribute()> Public Property norma As String
    <XmlAttributeAttribute()> Public Property textoLeyenda As String
End Class
