' Stand-in for DevComponents DotNetBar (commercial suite): members that 007's Compras/Proveedores window calls.
' IsBuscando answers False always: no search runs inside these boxes (Proveedores runs its look-ups on its own background
' worker), and none of the program's own controls keeps a searching state of its own.
Namespace DevComponents.DotNetBar.Controls
    ' Proveedores: sus manejadores leen sender.IsBuscando (late-bound) y no atienden un control que está
    ' buscando; ninguna búsqueda corre dentro de la caja (la hace el trabajo de fondo del formulario): nunca.
    Partial Public Class TextBoxX
        Public ReadOnly Property IsBuscando As Boolean
            Get
                Return False
            End Get
        End Property
        ' Proveedores: la barra de estado lee sender.TextBox.MaxLength: la caja misma.
        Public ReadOnly Property TextBox As TextBoxX
            Get
                Return Me
            End Get
        End Property
    End Class
    Partial Public Class MaskedTextBoxAdv
        Public ReadOnly Property IsBuscando As Boolean
            Get
                Return False
            End Get
        End Property
    End Class
End Namespace
Namespace DevComponents.Editors
    Partial Public Class IntegerInput
        Public ReadOnly Property IsBuscando As Boolean
            Get
                Return False
            End Get
        End Property
    End Class
End Namespace
