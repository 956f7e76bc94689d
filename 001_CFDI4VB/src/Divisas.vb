Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Complemento de compra venta de divisas 1.0 (divisas:Divisas): la versión y si es compra o venta.
''' </summary>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/divisas"),
 XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/divisas", IsNullable:=False)>
Public Class Divisas
    <XmlAttributeAttribute()> Public Property version As String = "1.0"
    <XmlAttributeAttribute()> Public Property tipoOperacion As DivisasTipoOperacion
End Class
