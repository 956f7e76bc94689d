' Buy or sell type of a currency operation; XmlSerializer writes the lowercase member names
' verbatim, and an unset value is compra.
Option Strict Off
Option Explicit On

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/divisas"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
 System.SerializableAttribute()>  _
Public Enum DivisasTipoOperacion
    
    '''<remarks/>
    compra
    
    '''<remarks/>
    venta
End Enum
