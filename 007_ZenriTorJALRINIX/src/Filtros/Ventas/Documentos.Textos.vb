' Filtros (007): texts the sales documents filter names.
' The DevComponents stand-in draws item texts as plain text, so the two image markers are empty.
Namespace Filtros.Ventas
    Partial Public Class Documentos
        Private Const ImágenStatusActivoItemSmall As String = ""
        Private Const ImágenStatusItemSmall As String = ""
        Private Const EtiquetaControlesActivos As String = " - Activos"
        Private Const EtiquetaControlesCancelados As String = " - Cancelados"
        ' Tag = status & "|" & label: ctrEstatus_Click splits the Tag on "|".
        Private Const PrefijoUsarMismoProceso As String = "|"
        ' Joins the checked statuses; Accept splits ctrEstatus.Tag on "," and trims each one.
        Private Const EtiquetaSeparadorElementosHTML As String = ", "
        Private Const EtiquetaValorTodos As String = "Todos"
        Private Const ElipsisHTML As String = "..."
        Private Const TerminoDisponibles As String = " / "
        Private Const NumeroCeroText As String = "0"
        Private Const MensajeListoParaIniciarOperacion As String = "Listo para iniciar la operación."
    End Class
End Namespace
