Namespace Módulos
    ' Generales (Impuestos, TiposDeCambio, Empresa, Sucursales, Usuarios, GruposUsuarios, Parámetros)
    Partial Public Module Constantes
        ''' <summary>Formato de fecha de los avisos (texto de su casilla).</summary>
        Public Const FormatoFecha As String = "dd/MM/yyyy"
        ''' <summary>Va entre los caracteres escritos y los permitidos: "5 de 30".</summary>
        Public Const MensajeCaracteresDisponibles As String = " de "
        ''' <summary>Mensaje de la barra de estado cuando no hay operación en curso.</summary>
        Public Const NotificaciónCambios As String = "Listo..."
        ''' <summary>Formato de un código postal numérico: cinco cifras.</summary>
        Public Const FormatoCódigoPostal As String = "00000"
        ''' <summary>Encabezado del aviso al cerrar con cambios sin grabar.</summary>
        Public Const PreguntarGuardarCambios As String = "¿ Cerrar sin grabar los cambios ?"
        ''' <summary>Texto de un dato sin valor (colonia no elegida, empresa sin nombre o RFC).</summary>
        Public Const ValorNulo As String = ""
        ''' <summary>País de los domicilios que llena la búsqueda de códigos postales.</summary>
        Public Const ValorPaís As String = "MÉXICO"
        ''' <summary>Mensaje de la barra de estado al terminar una verificación.</summary>
        Public Const VerificaciónTerminada As String = "Verificación terminada."
    End Module
End Namespace
