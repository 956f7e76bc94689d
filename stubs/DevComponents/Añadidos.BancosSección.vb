' Stand-in for DevComponents DotNetBar (commercial suite): the flag 007's Bancos window Configuración/Parámetros
' reads late-bound on a button before running its action.
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>Si el botón está oculto (no visible).</summary>
        Public ReadOnly Property Hidden As Boolean
            Get
                Return Not Visible
            End Get
        End Property
    End Class
End Namespace
