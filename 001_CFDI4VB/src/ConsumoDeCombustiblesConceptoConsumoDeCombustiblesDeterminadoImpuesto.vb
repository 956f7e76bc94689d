' Tax kinds, IVA or IEPS, for a fuel-consumption concept; XmlSerializer writes the member name
' verbatim, so renaming a member changes the XML.
Option Strict Off
Option Explicit On

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ConsumoDeCombustibles11"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
 System.SerializableAttribute()>  _
Public Enum ConsumoDeCombustiblesConceptoConsumoDeCombustiblesDeterminadoImpuesto
    
    '''<remarks/>
    IVA
    
    '''<remarks/>
    IEPS
End Enum
