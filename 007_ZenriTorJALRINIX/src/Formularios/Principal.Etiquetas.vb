Namespace Formularios
    Partial Public Class Principal

        ''' <summary>Textos, columnas y claves que usa la ventana principal.</summary>
        Private NotInheritable Class Etiquetas
            Public Const Vacía As String = ""
            ' Columnas de la tabla reportes (los dashboards son reportes del módulo DASHBOARDS).
            Public Const Código As String = "rep_cod"
            Public Const MÓDULO As String = "rep_mod"
            Public Const Nombre As String = "rep_nom"
            Public Const Dashboard As String = "Dashboard"
            ' Cambio de empresa: prefijo del Tag de los botones de empresa y valor del registro de Windows.
            Public Const EstablecerEmpresaDeTrabajo As String = "EstablecerEmpresaDeTrabajo="
            Public Const EmpresaAnterior As String = "EmpresaAnterior"
            ''' <summary>
            ''' This is a read-only property rather than a Const, because a resource value is read
            ''' at run time and cannot be a compile-time constant.
            ''' </summary>
            Public Shared ReadOnly Property ZenriTorJALRINIX As String
                Get
                    Return My.Resources.ZenritorRegistroDirectorio
                End Get
            End Property
            ''' <summary>
            ''' This is display text asking the user to pick a working branch, not a registry key,
            ''' even though it sits in the company-change group.
            ''' </summary>
            Public Const SucursalDeTrabajo As String = "Seleccione la sucursal de trabajo"
            ''' <summary>
            ''' This is the warning text, and the next constant is the instruction shown with it.
            ''' </summary>
            Public Const MensajeAdvertenciaUsuarioSinAcceso As String = "El usuario no tiene acceso a la sucursal seleccionada."
            Public Const MensajeAdvertenciaUsuarioSinAccesoInstrucciones As String = "Solicite al administrador del sistema el acceso a la sucursal."
            ''' <summary>
            ''' This is the confirmation text, paired with the instruction on the line after it.
            ''' </summary>
            Public Const MensajeConfirmacionCerrarApp As String = "La aplicación se reiniciará para trabajar con la empresa seleccionada."
            Public Const MensajeConfirmacionCerrarAppInstrucciones As String = "Guarde su trabajo antes de continuar."
            Public Const MensajeListo As String = "Listo..."
            Public Const MensajeCargandoReportes As String = "Cargando reportes..."
            Public Const MensajeSeleccioneDashboard As String = "Seleccione un dashboard."
            ''' <summary>
            ''' This is the text for a count of zero, and the next line covers a count of exactly
            ''' one.
            ''' </summary>
            Public Const NoTienesNotificacionesNuevas As String = "No tienes notificaciones nuevas"
            Public Const TienesUnaNotifiacionNueva As String = "Tienes una notificación nueva"
            ''' <summary>
            ''' It wraps a count above one together with the next constant, and their trailing and
            ''' leading spaces give, for 3, "Tienes 3 notificaciones nuevas".
            ''' </summary>
            Public Const TienesNotificaciones As String = "Tienes "
            Public Const NotificacionesNuevas As String = " notificaciones nuevas"
        End Class

        ''' <summary>Nombres de los estilos que InitializeComponent asigna con ctrEstiloProvider.</summary>
        Private NotInheritable Class Estilos
            Public Const BackStage As String = "BackStage"
            Public Const EstatusBarra As String = "EstatusBarra"
            Public Const EstatusBarraMensaje As String = "EstatusBarraMensaje"
            Public Const EstatusBarraMensajeProgreso As String = "EstatusBarraMensajeProgreso"
            Public Const Fondo As String = "Fondo"
            Public Const InformationBar As String = "InformationBar"
            Public Const ItemInformación As String = "ItemInformación"
            Public Const ItemTexto As String = "ItemTexto"
            Public Const Menú As String = "Menú"
            Public Const MenúBarra As String = "MenúBarra"
            Public Const MenúTabulador As String = "MenúTabulador"
            Public Const Opciones As String = "Opciones"
            Public Const SuperTooltip As String = "SuperTooltip"
        End Class

    End Class
End Namespace
