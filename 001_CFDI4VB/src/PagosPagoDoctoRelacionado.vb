''' <summary>
''' Describes one document covered by a Pago: PagosPago holds an array of these and writes each one
''' as a DoctoRelacionado element. Identifying data and amounts go out as attributes, and an
''' optional ImpuestosDR child element carries the per-document taxes. All values are strings stored
''' as given, so the serialized text matches exactly what the caller set, and any attribute left as
''' Nothing is omitted.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"), _
 Global.System.SerializableAttribute(), _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/Pagos20")> _
Public Class PagosPagoDoctoRelacionado

    Private impuestosDRField As PagosPagoDoctoRelacionadoImpuestosDR

    Private idDocumentoField As String

    Private serieField As String

    Private folioField As String

    Private monedaDRField As String

    Private equivalenciaDRField As String

    Private numParcialidadField As String

    Private impSaldoAntField As String

    Private impPagadoField As String

    Private impSaldoInsolutoField As String

    Private objetoImpDRField As String

    ''' <summary>
    ''' Becomes a child element named ImpuestosDR. Leaving it Nothing writes the DoctoRelacionado
    ''' element with attributes only.
    ''' </summary>
    Public Property ImpuestosDR() As PagosPagoDoctoRelacionadoImpuestosDR
        Get
            Return Me.impuestosDRField
        End Get
        Set(ByVal value As PagosPagoDoctoRelacionadoImpuestosDR)
            Me.impuestosDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Written verbatim as the IdDocumento attribute. An empty string still produces an attribute
    ''' with no value, whereas Nothing omits the attribute.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property IdDocumento() As String
        Get
            Return Me.idDocumentoField
        End Get
        Set(ByVal value As String)
            Me.idDocumentoField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Serie() As String
        Get
            Return Me.serieField
        End Get
        Set(ByVal value As String)
            Me.serieField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Folio() As String
        Get
            Return Me.folioField
        End Get
        Set(ByVal value As String)
            Me.folioField = value
        End Set
    End Property

    ''' <summary>
    ''' MonedaDR and EquivalenciaDR are stored independently of the parent's MonedaP; no code here
    ''' compares them with it or derives one from the other.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property MonedaDR() As String
        Get
            Return Me.monedaDRField
        End Get
        Set(ByVal value As String)
            Me.monedaDRField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property EquivalenciaDR() As String
        Get
            Return Me.equivalenciaDRField
        End Get
        Set(ByVal value As String)
            Me.equivalenciaDRField = value
        End Set
    End Property

    ''' <summary>
    ''' Mapped to the XML integer type but stored as a string, so this class does no numeric
    ''' conversion and no .NET integer range applies. The value "3" is written as
    ''' NumParcialidad="3".
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")> _
    Public Property NumParcialidad() As String
        Get
            Return Me.numParcialidadField
        End Get
        Set(ByVal value As String)
            Me.numParcialidadField = value
        End Set
    End Property

    ''' <summary>
    ''' The three balance attributes are independent strings. Nothing here checks that ImpSaldoAnt
    ''' "1000.00" minus ImpPagado "400.00" gives ImpSaldoInsoluto "600.00", so any such consistency
    ''' must come from the caller.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ImpSaldoAnt() As String
        Get
            Return Me.impSaldoAntField
        End Get
        Set(ByVal value As String)
            Me.impSaldoAntField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ImpPagado() As String
        Get
            Return Me.impPagadoField
        End Get
        Set(ByVal value As String)
            Me.impPagadoField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ImpSaldoInsoluto() As String
        Get
            Return Me.impSaldoInsolutoField
        End Get
        Set(ByVal value As String)
            Me.impSaldoInsolutoField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ObjetoImpDR() As String
        Get
            Return Me.objetoImpDRField
        End Get
        Set(ByVal value As String)
            Me.objetoImpDRField = value
        End Set
    End Property
End Class
