Namespace Formularios.Especiales
Partial Public Class InformaciónCancelaciónFactura

    ' Ventas Movimientos (007): los nombres con que Formularios/Ventas/Movimientos lee el motivo de la
    ' cancelación, unidos a las casillas de esta forma por su número de motivo del SAT (01 con relación y
    ' su UUID sustituto, 03 no se llevó a cabo, 04 nominativa en una global; 02, el que queda).
    Friend ReadOnly Property rbtContpaqI As DevComponents.DotNetBar.Controls.CheckBoxX
        Get
            Return ctrMotivo01
        End Get
    End Property
    Friend ReadOnly Property rbtOtrosMotivos As DevComponents.DotNetBar.Controls.CheckBoxX
        Get
            Return ctrMotivo02
        End Get
    End Property
    Friend ReadOnly Property rbtSegúnOperación As DevComponents.DotNetBar.Controls.CheckBoxX
        Get
            Return ctrMotivo03
        End Get
    End Property
    Friend ReadOnly Property rbtVentaRelacionada As DevComponents.DotNetBar.Controls.CheckBoxX
        Get
            Return ctrMotivo04
        End Get
    End Property
    Friend ReadOnly Property txtUUID As DevComponents.DotNetBar.Controls.TextBoxX
        Get
            Return ctrUUIDDeSustitución
        End Get
    End Property

End Class
Partial Public Class InformaciónTimbradoPago

    ' Ventas Movimientos (007): los nombres con que Formularios/Ventas/Movimientos lee la forma de pago y la
    ' fecha del pago en parcialidades (PPD), unidos a los controles de esta forma.
    Friend ReadOnly Property MetodosDePagoPPD As Core.Forms.Controles.SearchTextBoxX
        Get
            Return ctrFormaDePago
        End Get
    End Property
    Friend ReadOnly Property dtmFechaDePago As DevComponents.Editors.DateTimeAdv.DateTimeInput
        Get
            Return ctrFecha
        End Get
    End Property

End Class
End Namespace
