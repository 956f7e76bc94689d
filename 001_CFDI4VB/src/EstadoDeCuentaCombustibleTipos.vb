Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

'''<remarks>Catálogo de tipos de combustible del estado de cuenta de combustibles 1.2: se escribe la clave.</remarks>
<XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/EstadoDeCuentaCombustible12"), System.SerializableAttribute()>
Public Enum c_ClaveTipoCombustible
    ''' <summary>
    ''' Each member writes its XmlEnum text, so Item7 goes out as "7" and reading "7" gives Item7. A
    ''' value not in the list, such as "18", makes deserialization fail. An unset field writes "1".
    ''' </summary>
    <XmlEnumAttribute("1")> Item1
    <XmlEnumAttribute("2")> Item2
    <XmlEnumAttribute("3")> Item3
    <XmlEnumAttribute("4")> Item4
    <XmlEnumAttribute("5")> Item5
    <XmlEnumAttribute("6")> Item6
    <XmlEnumAttribute("7")> Item7
    <XmlEnumAttribute("8")> Item8
    <XmlEnumAttribute("9")> Item9
    <XmlEnumAttribute("10")> Item10
    <XmlEnumAttribute("11")> Item11
    <XmlEnumAttribute("12")> Item12
    <XmlEnumAttribute("13")> Item13
    <XmlEnumAttribute("14")> Item14
    <XmlEnumAttribute("15")> Item15
    <XmlEnumAttribute("16")> Item16
    <XmlEnumAttribute("17")> Item17
End Enum
