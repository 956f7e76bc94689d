Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

'''<remarks>Tipo de proceso electoral del complemento INE 1.1.</remarks>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ine"), System.SerializableAttribute()>
Public Enum INETipoProceso
    ''' <summary>
    ''' Ordinario has no XmlEnum, so its name is written as is. Being the first member, it is also
    ''' what an unset field writes.
    ''' </summary>
    Ordinario
    ''' <summary>
    ''' The XmlEnum text keeps the ñ, so the XML value matches the member name character for
    ''' character.
    ''' </summary>
    <XmlEnumAttribute("Precampaña")> Precampaña
    <XmlEnumAttribute("Campaña")> Campaña
End Enum

'''<remarks>Tipo de comité del complemento INE 1.1.</remarks>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ine"), System.SerializableAttribute()>
Public Enum INETipoComite
    ''' <summary>
    ''' XmlEnum maps each member to text with a space, so EjecutivoEstatal writes "Ejecutivo
    ''' Estatal". Reading "EjecutivoEstatal" without the space fails.
    ''' </summary>
    <XmlEnumAttribute("Ejecutivo Nacional")> EjecutivoNacional
    <XmlEnumAttribute("Ejecutivo Estatal")> EjecutivoEstatal
    <XmlEnumAttribute("Directivo Estatal")> DirectivoEstatal
End Enum

'''<remarks>Clave de la entidad federativa (catálogo del complemento INE).</remarks>
<XmlTypeAttribute([Namespace]:="http://www.sat.gob.mx/ine"), System.SerializableAttribute()>
Public Enum t_ClaveEntidad
    ''' <summary>
    ''' These members have no XmlEnum, so each is written by name: JAL writes "JAL".
    ''' </summary>
    AGU
    BCN
    BCS
    CAM
    CHP
    CHH
    COA
    COL
    CMX
    DIF
    DUR
    GUA
    GRO
    HID
    JAL
    MEX
    MIC
    MOR
    NAY
    NLE
    OAX
    PUE
    QUE
    ROO
    SLP
    SIN
    SON
    TAB
    TAM
    TLA
    VER
    YUC
    ZAC
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/ine"), System.SerializableAttribute()>
Public Class INEEntidadContabilidad
    ''' <summary>
    ''' IdContabilidad is an Integer with no flag, so it is always written, as 0 when unset.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property IdContabilidad As Integer
End Class
