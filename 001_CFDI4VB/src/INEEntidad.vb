' Describes one Entidad element of the INE complement. It carries an entity key and an optional
' scope as attributes, plus any number of Contabilidad child elements. Ambito follows the
' XmlSerializer Specified convention, while ClaveEntidad has no flag and is always written.
Option Strict On
Option Explicit On


<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ine")>  _
Public Class INEEntidad

    ''' <summary>
    ''' Entries become sibling Contabilidad elements directly inside Entidad, with no wrapper.
    ''' Nothing produces none.
    ''' </summary>
    Private contabilidadField() As INEEntidadContabilidad

    Private claveEntidadField As t_ClaveEntidad

    Private ambitoField As INEEntidadAmbito

    ''' <summary>
    ''' Ambito is written only while this is True. On reading, XmlSerializer sets it True when the
    ''' attribute was present, so a False value means the input lacked it.
    ''' </summary>
    Private ambitoFieldSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("Contabilidad")> _
    Public Property Contabilidad() As INEEntidadContabilidad()
        Get
            Return Me.contabilidadField
        End Get
        Set(value As INEEntidadContabilidad())
            Me.contabilidadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ClaveEntidad() As t_ClaveEntidad
        Get
            Return Me.claveEntidadField
        End Get
        Set(value As t_ClaveEntidad)
            Me.claveEntidadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Ambito() As INEEntidadAmbito
        Get
            Return Me.ambitoField
        End Get
        Set(value As INEEntidadAmbito)
            Me.ambitoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AmbitoSpecified() As Boolean
        Get
            Return Me.ambitoFieldSpecified
        End Get
        Set(value As Boolean)
            Me.ambitoFieldSpecified = value
        End Set
    End Property
End Class
