Namespace Filtros.Inventarios
    ' Filtros (007): piezas que el filtro de documentos de inventarios lee por nombre; valores según su nombre y su uso.
    Partial Public Class Documentos
        Private Const NotificaciónDeListo As String = "Listo."
        ''' <summary>Fecha ISO 8601 (la que entiende MariaDB dentro de una sentencia).</summary>
        Private Const ISO8601Date As String = "yyyy-MM-dd"
    End Class
End Namespace

Namespace Database.Módulos
    ''' <summary>Estatus de un registro como número (Filtros/Inventarios/Documentos lo compara en su condición).</summary>
    Public Enum EstatusEnum
        Cancelado = 0
        Activo = 1
    End Enum
End Namespace
