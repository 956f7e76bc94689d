Namespace Módulos
    Partial Public Module Constantes
        ' Comentarios: la condición con que los avisos de un catálogo se buscan en la tabla
        ' avisos. Comentarios la arma como Tabla_Campo_Igual_Condición & catálogo & Catalogos_Condición_Desarrollo
        ' & código [& Catalogos_Condición_Desarrollo & condición] & Caracter_Comillas: la clave compuesta de sus tres
        ' columnas, separadas por "|".
        Public Tabla_Campo_Igual_Condición As String = "CONCAT_WS('|',avi_cat,avi_cod,avi_con) = '"
        Public Catalogos_Condición_Desarrollo As String = "|"
        Public Caracter_Comillas As String = "'"
    End Module

    ''' <summary>Separador de las direcciones de correo de un aviso (Comentarios las separa y valida con ";").</summary>
    Public NotInheritable Class Constantes_Smtp
        Public Const Delimitador_Usuarios As String = ";"
    End Class

    Partial Public Module Mensajes
        ' Comentarios: encabezado del aviso de cambios sin guardar al cerrar.
        Public MessageNotSaveBeforeLeaveForm As String = "Posible pérdida de datos..."
    End Module
End Namespace

Namespace Módulos
    Partial Public Module Constantes
        ' ParaCopiar: textos de la plantilla de parámetros.
        Public PalabraNo As String = "No"
        Public PalabraDe As String = " de "
        Public MensajeModificandoInformación As String = "Modificando información..."
        Public MensajeCerrarSinAceptarDevolucionesCancelacionesEnCuentasPorPagar As String = "Se perderán los cambios sin aceptar..."
    End Module
End Namespace
