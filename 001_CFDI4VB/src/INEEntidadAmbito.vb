' Local or federal entity scope; XmlSerializer writes member names verbatim, and an unset value is
' Local.
Option Strict Off
Option Explicit On

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/ine"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute()>  _
Public Enum INEEntidadAmbito
    
    '''<remarks/>
    Local
    
    '''<remarks/>
    Federal
End Enum
