Namespace Módulos
    ' SAT (catálogos SAT y UtileríasPAC)
    Partial Public Module Constantes
        ''' <summary>Grupo de opciones de las acciones de la barra (Nuevo, Editar, Eliminar): una sola marcada.</summary>
        Public Const ClaveOptionGroupAcción As String = "Acción"
        ''' <summary>Antecede al error que devuelve el PAC.</summary>
        Public Const MensajeErrorAlRealizarLaOperación As String = "Error al realizar la operación: "
        ''' <summary>Mensaje de la barra de estado al terminar una operación.</summary>
        Public Const Listo As String = "Listo"
        ''' <summary>Mensaje de la barra de estado de Bancos cuando espera un código.</summary>
        Public Const MensajeInicio As String = "Listo"
        ''' <summary>Pregunta al cerrar Bancos con cambios sin grabar.</summary>
        Public Const MensajeDeseaSalirSinGuardar As String = "¿ Desea salir sin guardar los cambios ?"
        ''' <summary>Texto de un campo vacío de Bancos y código de referencia de su búsqueda: ninguno.</summary>
        Public Const ParámetroNINGUNO As String = ""
    End Module
End Namespace
