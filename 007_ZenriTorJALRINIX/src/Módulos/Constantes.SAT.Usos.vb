Namespace Módulos
    ' SAT (Usos)
    Partial Public Module Constantes
        ''' <summary>Atributo del estilo del código con el color de la letra del botón (ícono).</summary>
        Public Const cEstiloFontLinkColor As String = "FontLinkColor"
        ''' <summary>Mensaje de la barra de estado mientras el formulario espera la siguiente acción.</summary>
        Public MensajeEsperándose As String = Core.Aplicación.Mensajes.Esperando
        ''' <summary>Encabezado de la pregunta al cerrar con cambios sin grabar (Sí cierra sin grabar).</summary>
        Public Const cPreguntaGrabarInformación As String = "¿ Salir sin grabar la información ?"
        ''' <summary>Nombre que no dice nada (texto de la casilla, que Usos no muestra): su propio nombre.</summary>
        Public Const cMensajeString As String = "cMensajeString"
        ''' <summary>Nombre que no dice nada (separa los caracteres capturados del máximo): su propio nombre.</summary>
        Public Const cLimpiarDiskS As String = "cLimpiarDiskS"
        ''' <summary>Segunda columna (propiedad del registro) de la lista de usos hallados.</summary>
        Public Const cMensajeTexto As String = "Nombre"
        ''' <summary>WHERE de satuso por código exacto; lo cierra cSQLComillaSimple.</summary>
        Public Const SQLComplementoBusquedaCódigoTexto As String = "suso_cod='"
        Public Const cSQLComillaSimple As String = "'"
        ''' <summary>WHERE de satuso: código que empieza con el texto (cSQLTOP0 … cSQLOr) o nombre que lo contiene
        ''' sin distinguir mayúsculas (cSQLMayús … cSQLMayúsIgual0).</summary>
        Public Const cSQLTOP0 As String = "suso_cod LIKE '"
        Public Const cSQLOr As String = "%' OR "
        Public Const cSQLMayús As String = "UPPER(suso_nom) LIKE UPPER('%"
        Public Const cSQLMayúsIgual0 As String = "%')"
        ''' <summary>Orden de los usos hallados.</summary>
        Public Const cSQLKCódigoAsc As String = "suso_cod ASC"
    End Module
End Namespace
