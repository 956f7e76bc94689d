''' <summary>
''' One RetencionDR line of a related document in the Pagos20 namespace. XmlSerializer writes it as
''' an element whose five string properties become attributes. It has the same shape as the
''' TrasladoDR class but is a separate type, so the two are not interchangeable in code. No value is
''' checked or computed here.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"), _
 Global.System.SerializableAttribute(), _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/Pagos20")> _
Public Class PagosPagoDoctoRelacionadoImpuestosDRRetencionDR

    ''' <summary>
    ''' BaseDR and ImporteDR are separate strings; any arithmetic between base, rate and amount
    ''' happens outside this class.
    ''' </summary>
    Private baseDRField As String

    Private impuestoDRField As String

    Private tipoFactorDRField As String

    Private tasaOCuotaDRField As String

    Private importeDRField As String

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

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoFactorDR() As String
        Get
            Return Me.tipoFactorDRField
        End Get
        Set(ByVal value As String)
            Me.tipoFactorDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the value as text, for example "0.100000". Trailing digits are kept as typed because
    ''' nothing parses the value.
    ''' </summary>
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
