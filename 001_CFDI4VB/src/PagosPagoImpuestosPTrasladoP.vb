''' <summary>
''' A payment-level TrasladoP line in the Pagos20 namespace, serialized by XmlSerializer as an
''' element with five string attributes. It uses the P suffix where the document-level classes use
''' DR, but its shape and behavior are the same. Nothing here sums these values or checks them
''' against the related documents.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"), _
 Global.System.SerializableAttribute(), _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/Pagos20")> _
Public Class PagosPagoImpuestosPTrasladoP

    ''' <summary>
    ''' Stored and returned unchanged. For example, BaseP = "2500.00" is written as BaseP="2500.00",
    ''' and Nothing drops the attribute.
    ''' </summary>
    Private basePField As String

    Private impuestoPField As String

    Private tipoFactorPField As String

    Private tasaOCuotaPField As String

    Private importePField As String

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property BaseP() As String
        Get
            Return Me.basePField
        End Get
        Set(ByVal value As String)
            Me.basePField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ImpuestoP() As String
        Get
            Return Me.impuestoPField
        End Get
        Set(ByVal value As String)
            Me.impuestoPField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoFactorP() As String
        Get
            Return Me.tipoFactorPField
        End Get
        Set(ByVal value As String)
            Me.tipoFactorPField = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TasaOCuotaP() As String
        Get
            Return Me.tasaOCuotaPField
        End Get
        Set(ByVal value As String)
            Me.tasaOCuotaPField = value
        End Set
    End Property

    ''' <summary>
    ''' ImporteP is not derived from BaseP or TasaOCuotaP; the caller sets each one.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ImporteP() As String
        Get
            Return Me.importePField
        End Get
        Set(ByVal value As String)
            Me.importePField = value
        End Set
    End Property
End Class
