Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

'''<remarks>Impuesto determinado de un concepto de consumo de combustibles 1.1 (consumodecombustibles11:Determinado).</remarks>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ConsumoDeCombustibles11")>
Public Class ConsumoDeCombustiblesConceptoConsumoDeCombustiblesDeterminado
    ''' <summary>
    ''' tasaOCuota and importe have no Specified flag, so both are always written in invariant
    ''' decimal format. For example, 0.160000D writes "0.160000", and an unset importe writes "0".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property impuesto As ConsumoDeCombustiblesConceptoConsumoDeCombustiblesDeterminadoImpuesto
    <XmlAttributeAttribute()> Public Property tasaOCuota As Decimal
    <XmlAttributeAttribute()> Public Property importe As Decimal
End Class
