Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

'''<remarks>Domicilio fiscal del tercero (terceros:InformacionFiscalTercero), de tipo t_UbicacionFiscal.</remarks>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/terceros")>
Public Class PorCuentadeTercerosInformacionFiscalTercero
    Inherits t_UbicacionFiscal
End Class

'''<remarks>Pedimento del concepto (terceros:InformacionAduanera), de tipo t_InformacionAduanera.</remarks>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/terceros")>
Public Class PorCuentadeTercerosInformacionAduanera
    Inherits t_InformacionAduanera
End Class

'''<remarks>Cuenta predial (terceros:CuentaPredial).</remarks>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/terceros")>
Public Class PorCuentadeTercerosCuentaPredial
    ''' <summary>
    ''' The attribute name comes from the property as written, so it is the lowercase numero. A
    ''' Nothing value leaves the CuentaPredial element without the attribute.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property numero As String
End Class

'''<remarks>Impuesto trasladado por cuenta del tercero.</remarks>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/terceros"), System.SerializableAttribute()>
Public Enum PorCuentadeTercerosImpuestosTrasladoImpuesto
    ''' <summary>
    ''' Members are written by name, so the attribute text is "IVA" or "IEPS". This enum is a
    ''' separate type from the retention one even though both contain IVA, so values cannot be
    ''' assigned across them without conversion.
    ''' </summary>
    IVA
    IEPS
End Enum

'''<remarks>Impuesto retenido por cuenta del tercero.</remarks>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/terceros"), System.SerializableAttribute()>
Public Enum PorCuentadeTercerosImpuestosRetencionImpuesto
    ''' <summary>
    ''' Retention accepts only ISR or IVA. Reading any other text, IEPS included, fails
    ''' deserialization.
    ''' </summary>
    ISR
    IVA
End Enum
