Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Complemento concepto de instituciones educativas privadas 1.0 (iedu:instEducativas).
''' </summary>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/iedu"),
 XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/iedu", IsNullable:=False)>
Public Class instEducativas
    ''' <summary>
    ''' The initializer makes a new instance serialize version="1.0" unless the value is changed.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property version As String = "1.0"
    ''' <summary>
    ''' A string property left as Nothing is left out of the XML as an attribute.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property nombreAlumno As String
    <XmlAttributeAttribute()> Public Property CURP As String
    ''' <summary>
    ''' The enum is a value type, so this attribute is always written; an unset instance gives
    ''' Preescolar, the member with value 0.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property nivelEducativo As instEducativasNivelEducativo
    <XmlAttributeAttribute()> Public Property autRVOE As String
    <XmlAttributeAttribute()> Public Property rfcPago As String
End Class

'''<remarks>Nivel educativo; el valor XML es el texto del SAT.</remarks>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/iedu"), System.SerializableAttribute()>
Public Enum instEducativasNivelEducativo
    ''' <summary>
    ''' Members without XmlEnumAttribute are written and read by their own name.
    ''' </summary>
    Preescolar
    Primaria
    Secundaria
    ''' <summary>
    ''' XmlEnum maps this member to the text with the space and accent, in both directions.
    ''' </summary>
    <XmlEnumAttribute("Profesional técnico")> Profesionaltécnico
    <XmlEnumAttribute("Bachillerato o su equivalente")> Bachilleratoosuequivalente
End Enum
