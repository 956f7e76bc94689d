Namespace Formularios.Inventarios.Artículo

    Partial Public Class NúmerosDeSerie

        ' Números de serie (007): textos que la forma nombra sin calificar.
        Private Const ctrTextoVacío As String = ""
        Private Const ctrTextoPuntos As String = "..."
        ''' <summary>Título de la columna de la captura y columna que muestra la lista de resultados: el número de serie.</summary>
        Private Const ctrTextoCampoNúmero As String = "Número"
        Private Const ctrTextoNotificaciónError As String = "No se encontró el número de serie"
        ''' <summary>Orden de la búsqueda de números de serie: por número, ascendente.</summary>
        Private Const ctrOrdenarNombreAsc As String = "Número ASC"

    End Class

End Namespace
