Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

'''<remarks>Catálogo c_Impuesto del SAT: 001 ISR, 002 IVA, 003 IEPS.</remarks>
<XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/sitio_internet/cfd/catalogos"), System.SerializableAttribute()>
Public Enum c_Impuesto
    ''' <summary>
    ''' The XmlEnum text is what goes into the XML, so Item002 writes "002". As the first member,
    ''' Item001 is what an unset field of this type writes.
    ''' </summary>
    <XmlEnumAttribute("001")> Item001
    <XmlEnumAttribute("002")> Item002
    <XmlEnumAttribute("003")> Item003
End Enum

'''<remarks>Catálogo c_TipoFactor del SAT.</remarks>
<XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/sitio_internet/cfd/catalogos"), System.SerializableAttribute()>
Public Enum c_TipoFactor
    ''' <summary>
    ''' Without XmlEnum the member name itself is written, so Cuota goes out as "Cuota".
    ''' </summary>
    Tasa
    Cuota
    Exento
End Enum
