''' <summary>
''' One TrasladoDR line of a related document in the Pagos20 namespace. XmlSerializer writes it as
''' an element that carries its five string properties as attributes. Apart from its name, it
''' mirrors the RetencionDR class member for member, so code that fills either one can use the same
''' property names. Setters store values as given and never validate them.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"), _
 Global.System.SerializableAttribute(), _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/Pagos20")> _
Public Class PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR

    Private baseDRField As String

    Private impuestoDRField As String

    Private tipoFactorDRField As String

    Private tasaOCuotaDRField As String

    Private importeDRField As String

    ''' <summary>
    ''' An attribute is absent only when its property is Nothing. Setting BaseDR to "" instead
    ''' writes BaseDR="" into the XML.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property BaseDR() As String
        Get
            Return Me.baseDRField
        End Get
        Set(ByVal value As String)
            Me.baseDRField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ImpuestoDR() As String
        Get
            Return Me.impuestoDRField
        End Get
        Set(ByVal value As String)
            Me.impuestoDRField = value
        End Set
    End Property

    ''' <summary>
    ''' TipoFactorDR accepts any string; this class enforces no allowed set of values.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoFactorDR() As String
        Get
            Return Me.tipoFactorDRField
        End Get
        Set(ByVal value As String)
            Me.tipoFactorDRField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TasaOCuotaDR() As String
        Get
            Return Me.tasaOCuotaDRField
        End Get
        Set(ByVal value As String)
            Me.tasaOCuotaDRField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ImporteDR() As String
        Get
            Return Me.importeDRField
        End Get
        Set(ByVal value As String)
            Me.importeDRField = value
        End Set
    End Property
End Class
