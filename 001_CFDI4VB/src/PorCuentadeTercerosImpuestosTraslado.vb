' Holds one transferred tax on a third-party concept as three XML attributes: the tax kind, its
' rate and its amount. Each property only reads or writes its backing field, so nothing here
' relates importe to tasa.
Option Strict Off
Option Explicit On

'''<remarks/>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/terceros")>  _
Partial Public Class PorCuentadeTercerosImpuestosTraslado
    
    ''' <summary>
    ''' Tax kind, written as the enum member's name in the impuesto attribute.
    ''' </summary>
    Private impuestoField As PorCuentadeTercerosImpuestosTrasladoImpuesto
    
    ''' <summary>
    ''' Rate held as Decimal, so an unset value is 0 rather than Nothing.
    ''' </summary>
    Private tasaField As Decimal
    
    ''' <summary>
    ''' Amount as Decimal, which keeps base-10 fractions such as 0.16 exact, unlike Double.
    ''' </summary>
    Private importeField As Decimal

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property impuesto() As PorCuentadeTercerosImpuestosTrasladoImpuesto
        Get
            Return Me.impuestoField
        End Get
        Set(value As PorCuentadeTercerosImpuestosTrasladoImpuesto)
            Me.impuestoField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property tasa() As Decimal
        Get
            Return Me.tasaField
        End Get
        Set(value As Decimal)
            Me.tasaField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property importe() As Decimal
        Get
            Return Me.importeField
        End Get
        Set(value As Decimal)
            Me.importeField = value
        End Set
    End Property
End Class
