' Describes the pfic IntegranteCoordinado element, whose four public fields XmlSerializer writes
' as attributes for crearComplemento to embed in the invoice.
Imports System.Xml.Serialization

<Serializable> _
    <XmlRoot("IntegranteCoordinado", Namespace:="http://www.sat.gob.mx/pfic"), XmlType(TypeName:="IntegranteCoordinado")> _
Public Class PFintegranteCoordinado

    <XmlAttribute()> _
   Public version As String


    <XmlAttribute()> _
    Public ClaveVehicular As String


    <XmlAttribute()> _
    Public Placa As String


    <XmlAttribute()> _
    Public RFCPF As String

End Class
