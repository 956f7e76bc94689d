' Stand-in for DevComponents DotNetBar (commercial suite): members that 007's Inventarios/Movimientos window calls.
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonItem
        ''' <summary>Set by the Designer of Movimientos de inventario; nothing reads it.</summary>
        Public Property UsarMismoProceso As Boolean

        ''' <summary>Gives the focus to the control that holds the item.</summary>
        Public Function Focus() As Boolean
            Dim Contenedor As Control = TryCast(ContainerControl, Control)
            Return Contenedor IsNot Nothing AndAlso Contenedor.Focus()
        End Function
    End Class
End Namespace
