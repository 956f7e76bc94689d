Namespace Módulos
    ' Punto de venta: los nombres que sus formularios leen de Constantes.
    Partial Public Module Constantes
        ''' <summary>Une los caracteres escritos con el máximo en la barra de estado ("12 de 40").</summary>
        Public CaracteresDisponibles As String = " de "
        ''' <summary>Lo mismo que CaracteresDisponibles en los formularios que lo nombran así.</summary>
        Public GuionBajoConEspacio As String = " _ "
        ''' <summary>El texto vacío con que se limpian los campos y se reconoce el renglón vacío.</summary>
        Public ValorCadenaCero As String = ""
        ''' <summary>Cierra el valor de un parámetro especial (marca, valor, IdentificadorFinal).</summary>
        Public IdentificadorFinal As String = ";"
        Public MensajeLecturaHecha As String = "Información leída."
        Public MensajeRegistroModificado As String = "El registro fue modificado. ¿Desea salir sin guardar los cambios?"
        Public MensajeIngresarRegistroPrimero As String = "Seleccione primero un registro"
        Public MensajeRegistroSeleccionado As String = " (seleccionado)"
    End Module
End Namespace
Namespace Módulos
    ' Punto de venta formularios: más nombres que sus formularios leen sin calificar.
    Partial Public Module Constantes
        ''' <summary>El texto vacío (campos limpios, caja o impresora sin nombre).</summary>
        Public Nulo As String = ""
        ''' <summary>Lo que la barra de estado muestra mientras el formulario espera la captura.</summary>
        Public MensajePresentarTipoAcción As String = Core.Aplicación.Mensajes.Esperando
        Public ListoParaIniciar As String = "Listo para iniciar."
        Public MensajeSalirSinGuardar As String = "¿Desea salir sin guardar los cambios?"
        Public MensajeNoGuardadoPorqueFaltaInformación As String = "Sin guardar: capture la información que falta."
        ''' <summary>Encabezado del mensaje de error al leer los tickets en espera.</summary>
        Public SinInformaciToolStripMenuItem As String = "Sin información"
        ''' <summary>Texto de la casilla de esos mensajes (no se muestra).</summary>
        Public ConsultaTicket As String = "Consulta de ticket"
        ''' <summary>Llave (bajo RegistroWindows.Path) y valores con los nombres de la empresa y la sucursal de trabajo.</summary>
        Public RutaDeRegistroEmisoresYReceptores As String = "EmisoresYReceptores"
        Public ValorRegistroEmpresaNombre As String = "EmpresaNombre"
        Public ValorRegistroSucursalDeTrabajoNombre As String = "SucursalDeTrabajoNombre"
        ''' <summary>Texto vacío con que Cancelación limpia sus campos.</summary>
        Public EmptyText As String = ""
        ''' <summary>Formato de fecha de MySQL con que Cancelación acota el día buscado.</summary>
        Public FormatoFechaYMD As String = "yyyy-MM-dd"
    End Module
End Namespace
