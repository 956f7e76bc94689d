' Stand-in for DevComponents DotNetBar (commercial suite): the flag 007's Bancos/Acreedores window reads
' late-bound on a button before running its action.
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>Si el clic del botón se bloquea (Acreedores sale sin hacer nada). Ningún diseñador lo enciende.</summary>
        Public Property BlockEvent As Boolean = False
    End Class
End Namespace
