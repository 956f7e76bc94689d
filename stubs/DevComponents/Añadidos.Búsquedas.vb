' Stand-in for DevComponents DotNetBar (commercial suite): another generation's name of the flags that 007's shared
' search dialog (Formularios/Especiales/Búsquedas) reads late-bound before handling a change of its filter box or a
' click of Aceptar/Cancelar: IsLoading ("handle it when True"), as Formas de pago reads Modificado / CancelClick.
Namespace DevComponents.DotNetBar.Controls
    Partial Public Class TextBoxX
        ''' <summary>Modificado (el texto lo cambió el usuario), como lo lee la búsqueda común.</summary>
        Public ReadOnly Property IsLoading As Boolean
            Get
                Return Modificado
            End Get
        End Property
    End Class
End Namespace

Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>CancelClick (el clic se atiende), como lo lee la búsqueda común.</summary>
        Public ReadOnly Property IsLoading As Boolean
            Get
                Return CancelClick
            End Get
        End Property
    End Class
End Namespace
