' Maps the INE complement root for XmlSerializer: repeated Entidad child elements plus attributes
' for version, process type, committee type and accounting id. Optional value attributes are
' paired with XmlIgnore Specified flags, which XmlSerializer links to them by naming convention.
' An attribute is written only while its flag is True. After deserialization, the flag tells
' whether the attribute was present in the input.
Option Strict On
Option Explicit On


<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/ine"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/ine", IsNullable:=false)>  _
Public Class INE

    ''' <summary>
    ''' XmlElement without a wrapper, so each entry becomes a sibling Entidad element directly under
    ''' the root. Nothing writes no Entidad at all.
    ''' </summary>
    Private entidadField() As INEEntidad

    ''' <summary>
    ''' Written as 1.1 for new instances, and kept when an input document omits the attribute,
    ''' because the initializer runs before XmlSerializer applies attributes.
    ''' </summary>
    Private versionField As String = "1.1"

    ''' <summary>
    ''' Unlike TipoComite and IdContabilidad, this attribute has no Specified partner, so it is
    ''' written whether or not it was ever assigned.
    ''' </summary>
    Private tipoProcesoField As INETipoProceso

    Private tipoComiteField As INETipoComite

    ''' <summary>
    ''' Must be set True alongside TipoComite. Assigning TipoComite alone leaves the attribute out
    ''' of the XML.
    ''' </summary>
    Private tipoComiteFieldSpecified As Boolean

    Private idContabilidadField As Integer

    ''' <summary>
    ''' Same rule for IdContabilidad. With the flag False, an id of 0 and an id of 123 are alike
    ''' omitted; with it True, even 0 is written.
    ''' </summary>
    Private idContabilidadFieldSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("Entidad")>
    Public Property Entidad() As INEEntidad()
        Get
            Return Me.entidadField
        End Get
        Set(ByVal value As INEEntidad())
            Me.entidadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Version() As String
        Get
            Return Me.versionField
        End Get
        Set(value As String)
            Me.versionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoProceso() As INETipoProceso
        Get
            Return Me.tipoProcesoField
        End Get
        Set(value As INETipoProceso)
            Me.tipoProcesoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoComite() As INETipoComite
        Get
            Return Me.tipoComiteField
        End Get
        Set(value As INETipoComite)
            Me.tipoComiteField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TipoComiteSpecified() As Boolean
        Get
            Return Me.tipoComiteFieldSpecified
        End Get
        Set(value As Boolean)
            Me.tipoComiteFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property IdContabilidad() As Integer
        Get
            Return Me.idContabilidadField
        End Get
        Set(value As Integer)
            Me.idContabilidadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property IdContabilidadSpecified() As Boolean
        Get
            Return Me.idContabilidadFieldSpecified
        End Get
        Set(value As Boolean)
            Me.idContabilidadFieldSpecified = value
        End Set
    End Property
End Class
