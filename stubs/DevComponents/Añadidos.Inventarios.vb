' Stand-in for DevComponents DotNetBar (commercial suite): members that 007's Inventarios windows call.
Namespace DevComponents.DotNetBar.Controls
    Partial Public Class SwitchButton
        ''' <summary>True cuando el control es el activo de su formulario (el cambio viene del usuario).</summary>
        Public ReadOnly Property IsActiveControl As Boolean
            Get
                Return EsControlActivo(Me)
            End Get
        End Property
    End Class
    Partial Public Class ComboBoxEx
        ''' <summary>True cuando el control es el activo de su formulario (ver SwitchButton).</summary>
        Public ReadOnly Property IsActiveControl As Boolean
            Get
                Return EsControlActivo(Me)
            End Get
        End Property
    End Class
    Partial Public Class TextBoxX
        ''' <summary>True cuando el control es el activo de su formulario (ver SwitchButton).</summary>
        Public ReadOnly Property IsActiveControl As Boolean
            Get
                Return EsControlActivo(Me)
            End Get
        End Property
    End Class

    Friend Module ControlActivo
        ''' <summary>El control tiene el foco o es el ActiveControl de su formulario.</summary>
        Friend Function EsControlActivo(Control As System.Windows.Forms.Control) As Boolean
            Dim Formulario = Control.FindForm()
            Return Control.Focused OrElse (Formulario IsNot Nothing AndAlso Formulario.ActiveControl Is Control)
        End Function
    End Module
End Namespace

Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>
        ''' Marca que Inventarios/Clasificaciones lee (en tiempo de ejecución) antes de atender el clic
        ''' del botón: True lo atiende, False lo ignora (como DesBloquearEvento).
        ''' </summary>
        Public Property HandleNotValidated As Boolean = True
        ''' <summary>
        ''' Lo lee Inventarios/Artículo/ListaDePrecios (en tiempo de ejecución) antes de atender el clic de sus botones:
        ''' el botón atiende el clic mientras está habilitado (ver Procesando).
        ''' </summary>
        Public ReadOnly Property IsPopupMenu As Boolean
            Get
                Return Enabled
            End Get
        End Property
        ''' <summary>
        ''' Lo lee Inventarios/Artículo/NúmerosDeSerieConsecutivos (en tiempo de ejecución) antes de atender el clic:
        ''' el botón atiende el clic mientras está habilitado (como el "If Not sender.Enabled" de las demás pantallas).
        ''' </summary>
        Public ReadOnly Property Procesando As Boolean
            Get
                Return Enabled
            End Get
        End Property
    End Class
End Namespace
