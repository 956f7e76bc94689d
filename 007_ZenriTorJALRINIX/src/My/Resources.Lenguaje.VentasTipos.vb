Namespace My.Resources
    ' Ventas Tipos (007): textos y piezas de filtro que lee Formularios/Ventas/Configuración/Tipos (VENCFGTIP).
    Partial Friend Class Lenguaje
        ''' <summary>Estado de la barra cuando el formulario espera al usuario.</summary>
        Friend Shared ReadOnly Property EstadoPreparado As String = "Listo"
        ''' <summary>Pregunta al cerrar con cambios; Sí cierra sin guardar.</summary>
        Friend Shared ReadOnly Property MensajeNotSave As String = "Hay cambios sin guardar. ¿Desea cerrar sin guardarlos?"
        Friend Shared ReadOnly Property MensajeTituloNotSaveForm As String = "Cambios sin guardar"
        ''' <summary>Campo limpio (también la comparación del nombre en blanco).</summary>
        Friend Shared ReadOnly Property Texto_Vacio As String = ""
        ''' <summary>Nombres de los campos: títulos de la lista de resultados y de los avisos (los alias de ListaCamposForFindRecord).</summary>
        Friend Shared ReadOnly Property TooltipClave As String = "Código"
        Friend Shared ReadOnly Property TooltipNombre As String = "Nombre"
        ''' <summary>Where por código (Nuevo: busca el duplicado) y, al editar o eliminar, código o nombre: FiltroNombreIgual &amp; c [&amp; OpcionBuscarRegistro &amp; c] &amp; FiltroNombreFin; el texto llega escapado.</summary>
        Friend Shared ReadOnly Property FiltroNombreIgual As String = "vct_cod='"
        Friend Shared ReadOnly Property OpcionBuscarRegistro As String = "' OR vct_nom='"
        Friend Shared ReadOnly Property FiltroNombreFin As String = "'"
        ''' <summary>Order by: prefijo de columnas de vencfgtip &amp; Tipos.Campo.Nombre &amp; FiltroOrdenarAscendente.</summary>
        Friend Shared ReadOnly Property PrefijoTabla_Tipos As String = "vct_"
        Friend Shared ReadOnly Property FiltroOrdenarAscendente As String = " ASC"
    End Class
End Namespace
