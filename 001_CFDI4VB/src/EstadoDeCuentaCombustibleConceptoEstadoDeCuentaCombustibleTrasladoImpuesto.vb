' Transferred-tax kinds, IVA or IEPS, for a fuel account-statement concept; members serialize by
' name, and the default value 0 is IVA.
Option Strict Off
Option Explicit On

<System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/EstadoDeCuentaCombustible12"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.SerializableAttribute()>  _
Public Enum EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustibleTrasladoImpuesto
    
    '''<remarks/>
    IVA
    
    '''<remarks/>
    IEPS
End Enum
