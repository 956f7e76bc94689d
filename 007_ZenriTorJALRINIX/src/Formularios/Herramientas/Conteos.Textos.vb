Namespace Formularios.Herramientas
''' <summary>
''' Conteos y parámetros especiales: names Conteos.vb reads.
''' The counts live on the outside count service (JSON.ConteoPHPService on the host of the inventory parameters): the
''' request pieces are its POST fields and the answer fields those the inventory parameters' check already reads.
''' </summary>
Partial Public Class Conteos
    ' Columnas de la respuesta del servicio (una fila por conteo).
    Private Const Conteos_Codigo_campo As String = "Codigo"
    Private Const Conteos_FechaUltimoMovimiento_campo As String = "FechaUltimoMovimiento"
    Private Const Conteos_TipoAcción_campo As String = "TipoAccion"
    Private Const Conteos_DateAction_campo As String = "DateAction"
    ' Columnas de control que agrega la ventana y sus títulos.
    Private Const Conteos_Modificado_campo As String = "Modificado"
    Private Const Conteos_Unamedio_campo As String = "Unamedio"
    Private Const Conteos_FechaAquiModificado_campo As String = "Fecha"
    Private Const Conteos_Acción_campo As String = "Acción"
    Private Const Conteos_Codigo_título As String = "Código"
    ''' <summary>Título de la columna que pide eliminar el conteo (F3).</summary>
    Private Const Conteos_Modificado_título As String = "Eliminar"
    ''' <summary>Título de la columna que abre el detalle del conteo (F4).</summary>
    Private Const Conteos_Unamedio_título As String = "Detalle"
    ''' <summary>Texto de cada celda de la columna de detalle (un clic abre el detalle).</summary>
    Private Const Conteos_Nohayinternet As String = "Ver detalle"
    Private Const Conteos_AccionEliminar As String = "Eliminar"
    Private Const Conteos_AccionConsultar As String = "Consultar"
    Private Const Conteos_Total As String = " conteos"
    Private Const Conteos_Confirmar_eliminar As String = "el conteo "
    Private Const Conteos_Error_Config As String = "El servicio de conteos no está configurado: capture su host y UUID en los parámetros de inventarios."
    Private Const Conteos_Error_Config_titulo As String = "Conteos"
    ' Piezas de las peticiones (campos POST) y de la respuesta del servicio de conteos.
    Private Const SolicituData_InventarioConsultaNombre As String = JSON.PeticionPHP.PostData
    Private Const NoData_NombreCompletoUUID As String = JSON.PeticionPHP.ResultContainer
    Private Const NoData_MsgResult As String = JSON.PeticionPHP.ResultData
    Private Const NoData_MsgCode As String = JSON.PeticionPHP.ResultMessage
    ''' <summary>Código de una respuesta de error del servicio.</summary>
    Private Const TAG_MsgCode As String = "ERROR"
    Private Const NoData_MsgErrorDesconocido As String = "El servicio de conteos respondió con un error desconocido."
    Private Const SolicituData_InventarioConsulta As String = "consulta="
    Private Const SolicituData_InventarioConsultaEliminar As String = "eliminar="
    Private Const SolicituData_InventarioConsulta_Sucursal As String = "&sucursal="
    Private Const SolicituData_InventarioConsulta_Producto As String = "&producto="
    Private Const SolicituData_InventarioConsulta_ProductoFechaInicial As String = "&fechainicial="
    Private Const SolicituData_InventarioConsulta_ProductoFechaFinal As String = "&fechafinal="
    Private Const http_SlashEnding As String = "/"
    Private Const FormatoFechaBD As String = "yyyy-MM-dd"
    Private Const FormatoFechaSistema As String = "dd/MM/yyyy"
    Private Const MensajeListoInformación As String = "Listo"
End Class
End Namespace
