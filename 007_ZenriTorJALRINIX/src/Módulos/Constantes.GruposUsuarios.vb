Namespace Módulos
    ' Generales: GruposUsuarios (árbol de permisos armado con los menús de la ventana principal)
    Partial Public Module Constantes
        ''' <summary>Texto de un campo sin valor.</summary>
        Public Const ctCampoVacío As String = ""
        ''' <summary>Mensaje de la barra de estado cuando no hay operación en curso.</summary>
        Public Const ctMensajeInicio As String = NotificaciónCambios
        ''' <summary>Separa los caracteres escritos de los permitidos en la barra de estado: "6 de 100".</summary>
        Public Const ctDatosStatusBar As String = MensajeCaracteresDisponibles
        ''' <summary>Último dígito del primer código cuando la tabla no tiene ninguno: "0001".</summary>
        Public Const ctFolioInicial As String = "1"
        ''' <summary>Atributo del estilo del código con el color de sus iconos.</summary>
        Public Const ctEstiloidentificadorSiguienteFolio As String = "ColorImagen"
        ''' <summary>Encabezado del aviso al cerrar con cambios sin grabar.</summary>
        Public Const ctMensajeGuardarInformación As String = PreguntarGuardarCambios
        ''' <summary>Texto de la casilla del aviso (no se muestra en estos catálogos).</summary>
        Public Const FormatoCatálogoFormularioTítulo As String = "NO VOLVER A PREGUNTAR"
        ''' <summary>Campo llave del registro (mensajes de registro existente y título de su columna).</summary>
        Public Const MensajeRegistroExistente As String = "Código"
        ''' <summary>Título de la columna de la descripción en la selección de registros.</summary>
        Public Const MensajeDescripciónRegistroExistente As String = "Nombre"
        ''' <summary>Marca (antes del texto) de una opción del menú principal en el árbol de permisos.</summary>
        Public Const MenúConCheck As String = "+ "
        ''' <summary>Marca (antes del texto) de una opción del segundo menú en el árbol de permisos.</summary>
        Public Const MenúForaneoConCheck As String = "* "
        ''' <summary>Marca (después del texto) de una opción de primer nivel.</summary>
        Public Const ArrayNode As String = " >"
        ''' <summary>Sufijo del texto de las opciones que abren una ventana; se quita en el árbol.</summary>
        Public Const MenúEmergenteSufijo As String = "..."
        ''' <summary>Inicio de la etiqueta de las opciones de menú que no son aplicaciones (se omiten).</summary>
        Public Const MenúForaneoIdentificador As String = "*"
        ''' <summary>Marca de una opción de submenú (un carácter; la sangría la da el nivel).</summary>
        Public Const SufijoSubmenúIdent As String = "-"
        ''' <summary>Prefijos (tres caracteres) del título de una acción especial y el texto que los nombra.</summary>
        Public Const PrefijoMenú As String = "[M]"
        Public Const PrefijoMenúX As String = "menú"
        Public Const PrefijoAcciónEspecial As String = "[A]"
        Public Const PrefijoAcciónEspecialX As String = "proceso especial"
        Public Const PrefijoFormulario As String = "[F]"
        Public Const PrefijoFormularioX As String = "formulario"
    End Module
End Namespace
