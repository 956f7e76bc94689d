' Stand-in for DevComponents DotNetBar (commercial suite): the member 007's Inventarios VerificadorDePrecios reads
' late-bound on its Salir button before closing.
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>Si el clic del botón se descarta. Ningún diseñador lo enciende.</summary>
        Public Property Cancel As Boolean = False
    End Class
End Namespace
