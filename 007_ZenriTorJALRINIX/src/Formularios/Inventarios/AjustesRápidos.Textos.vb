Namespace Formularios.Inventarios

''' <summary>
''' Textos y piezas SQL que nombra la pantalla de ajustes rápidos de existencias (columnas
''' del esquema: invcfgmov icm_*, invart iart_*, invexi iexi_*).
''' </summary>
Partial Public Class AjustesRápidos
    Private Const dbInicializaString As String = ""
    Private Const MensajeListoParaAcciones As String = "Listo"
    Private Const ÍconoTecnologíaExistencia As String = "ForeColor"
    Private Const ModuloCampoÚnico As String = "iart_cod"
    Private Const dbFolioAutoincrementable As String = "0"
    Private Const dbConCódigo As String = "icm_cod="
    ' Cierra una comparación de columna y abre el literal de la siguiente.
    Private Const dbFinSqlColumnaIgual As String = "' AND '"
    Private Const dbConElemento As String = "iart_cod='"
    Private Const dbConcatenaAntes As String = "'=iart_cod"
    Private Const SucursalCampoCódigo As String = "iexi_suc='"
    Private Const AccionDeSqlAntes As String = "'<>iexi_art AND iexi_art='"
    Private Const AccionDeSqlDespués As String = "'"
End Class

End Namespace
