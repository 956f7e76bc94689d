' Stand-in for DevComponents DotNetBar (commercial suite): the member 007's Cooperativas windows (Pescadores,
' CambioDePrecios) read late-bound on the clicked button before acting on it.
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>Si el botón tiene el foco (lo toma al pulsarlo con el ratón o al llegar con el teclado).</summary>
        Public ReadOnly Property HasFocus As Boolean
            Get
                Return Me.Focused
            End Get
        End Property
    End Class
End Namespace
