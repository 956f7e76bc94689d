' Stand-in for DevComponents DotNetBar (commercial suite): what 007's Herramientas/Interfaz reads on its buttons: ReadOnly
' (its click handler attends a button only while it is not read-only; False by default).
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>True mientras el botón es de sólo lectura: su clic no se atiende.</summary>
        Public Property [ReadOnly] As Boolean
    End Class
End Namespace
