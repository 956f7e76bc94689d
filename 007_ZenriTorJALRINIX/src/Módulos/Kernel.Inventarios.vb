Namespace Kernel
    ''' <summary>
    ''' Inventarios formularios (Artículo/ListaDePrecios): título con que la pantalla encabeza sus avisos (Kernel.Constantes.TituloSistema).
    ''' </summary>
    Public NotInheritable Class Constantes
        Public Const TituloSistema As String = "JALRINIX"
    End Class
End Namespace
