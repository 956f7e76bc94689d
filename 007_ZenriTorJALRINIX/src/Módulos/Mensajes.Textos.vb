Namespace Módulos
    ''' <summary>
    ''' Texts and help pages the message helpers name: values written from their names and from
    ''' the defaults and sentences around their uses. Help pages follow the HelpId form
    ''' "LINEA;;PÁGINA" that Show documents (0 = no page).
    ''' </summary>
    Partial Public Module Mensajes
        Private Const CRLF2 As String = vbCrLf & vbCrLf
        Private Const MSG_NO_VOLVER_A_PREGUNTAR As String = "NO VOLVER A PREGUNTAR"
        ' The Core message form shows date/time, machine, user and details only when given a text.
        Private Const NO_SHOW_FECHA_HORA As String = ""
        Private Const NO_SHOW_MÁQUINA As String = ""
        Private Const NO_SHOW_USUARIO As String = ""
        Private Const NO_SHOW_DETALLES As String = ""
        ' What MySqlConexión.GetErrorDescription and the key lookups answer when there is nothing.
        Private Const NO_EXISTE As String = ""
        Private Const ErrorGenérico1 As String = "Se ha detectado un error inesperado en la aplicación."
        Private Const ActualizacionesNoDisponibles1 As String = "No hay actualizaciones disponibles por el momento. Para más información escriba a "
        Private Const HerramientaNoFinalizada1 As String = "La herramienta para "
        Private Const HerramientaNoFinalizada2 As String = " aún no está terminada."
        Private Const PosiblePérdidaDeDatos1 As String = "Existen cambios sin guardar que se perderán."
        Private Const DESEA_CONTINUAR As String = "¿Desea continuar?"
        Private Const ErrorAlEliminarElRegistro As String = "Error al eliminar el registro"
        Private Const DEFINIR_CANCELACIÓN_TOTAL_DEL_REGISTRO As String = "Cancelación total del registro"
        Private Const Registro_Duplicado As String = "Registro duplicado"
        Private Const HELP_JALRINIX_REGISTROS As String = "0;;JALRINIX.Registros.htm"
        Private Const HELP_JALRINIX_ELIMINANDO_REGISTROS As String = "0;;JALRINIX.Registros.htm"
        Private Const HELP_JALRINIX_ARTÍCULOS_SERVICIOS As String = "0;;JALRINIX.Inventarios.htm"
        Private Const HELP_JALRINIX_ARTÍCULO_RENGLÓN As String = "0;;JALRINIX.Inventarios.htm"
        Private Const HELP_JALRINIX_BÚSQUEDA_MÚLTIPLE_DETENER As String = "0;;JALRINIX.Búsquedas.htm"
        Private Const HELP_JALRINIX_EDITAR_RENGLON As String = "0;;JALRINIX.Documentos.htm"
        Private Const HELP_JALRINIX_ERROR_APLICACION_DIVERSAS As String = "0;;JALRINIX.Aplicaciones.htm"
        Private Const HELP_JALRINIX_ERROR_EN_RENGLON As String = "0;;JALRINIX.Documentos.htm"
        Private Const HELP_JALRINIX_EXISTENCIA_INSUFICIENTE As String = "0;;JALRINIX.Inventarios.htm"
        Private Const HELP_JALRINIX_NOVEDADES As String = "0;;JALRINIX.Novedades.htm"
        Private Const HELP_JALRINIX_USUARIOS_DETALLES As String = "0;;JALRINIX.Usuarios.htm"
        Private Const HELP_JALRINIX_VENTAS_EXISTENCIA_INSUFICIENTE As String = "0;;JALRINIX.Ventas.htm"
        Private Const HELP_SUPERVISOR_REPORTES_ESPECIALES As String = "0;;JALRINIX.Reportes.htm"
        Private Const HELP_FORMATO_DE_CONTACTO As String = "0;;JALRINIX.Contacto.htm"
        Private Const HELP_CONTACTO_ACTUALIZAR_CÓDIGO_POSTAL As String = "0;;JALRINIX.Contacto.htm"
    End Module
End Namespace
