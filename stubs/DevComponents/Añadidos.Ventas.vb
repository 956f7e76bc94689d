' Stand-in for DevComponents DotNetBar (commercial suite): the flag 007's Ventas and Compras windows read
' late-bound on a text box before handling a change of its text.
Namespace DevComponents.DotNetBar.Controls
    Partial Public Class TextBoxX
        ''' <summary>
        ''' Si el texto se cambió desde que el programa lo puso (TextBoxBase.Modified): los formularios
        ''' de Ventas y Compras (Configuración: Giros) lo leen antes de atender un cambio de texto.
        ''' </summary>
        Public Property Modificado As Boolean
            Get
                Return Modified
            End Get
            Set(value As Boolean)
                Modified = value
            End Set
        End Property
    End Class
End Namespace
