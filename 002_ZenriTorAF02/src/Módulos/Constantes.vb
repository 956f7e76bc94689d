' Collects the application's fixed text: progress and status messages, dialog and toolbar symbol
' codes, markup labels for error display, demonstration license data and the license manager's
' account. Every entry is a Public Const in a module, so callers use the names without naming the
' module. The compiler copies each value into the code that uses it, so assemblies that reference
' these constants must be rebuilt after a value changes.
Namespace Módulos
Public Module Constantes
    'MENSAJES DE PROGRESO
    Public Const MensajeEstableciendoConexión As String = "Estableciendo conexión con el servidor de información..."
    ''' <summary>
    ''' Every message in this group ends with an ellipsis, including the e-mail success and failure
    ''' ones, which gives the status text one uniform style.
    ''' </summary>
    Public Const MensajeCargandoInformación As String = "Cargando información..."
    Public Const MensajeGrabandoInformación As String = "Guardando información..."
    Public Const MensajeActualizandoInformación As String = "Actualizando información..."
    Public Const MensajeBuscandoInformación As String = "Buscando información..."
    Public Const MensajeEliminandoInformación As String = "Eliminando información..."
    Public Const MensajeExportandoInformación As String = "Exportando información..."
    Public Const MensajeImportandoInformación As String = "Importando información..."
    Public Const MensajeValidandoInformación As String = "Validando información..."
    Public Const MensajeEsperandoSelección As String = "Esperando tu selección..."
    Public Const MensajeGenerandoReporte As String = "Generando tu reporte..."
    Public Const MensajeCargandoReporte As String = "Cargando tu reporte..."
    Public Const MensajeEsperandoSelecciónEmpresa As String = "Esperando selección de la empresa de trabajo..."
    Public Const MensajeEsperandoSelecciónColonia As String = "Esperando selección de la colonia..."
    Public Const MensajeEsperandoSelecciónTicket As String = "Esperando selección del ticket..."
    Public Const MensajeEsperandoNombreReferencia As String = "Esperando el nombre de referencia..."
    Public Const MensajeEsperandoCredenciales As String = "Esperando credenciales de seguridad..."
    Public Const MensajeErrorInesperado As String = "Se ha producido un error inesperado..."
    Public Const MensajeEsperando As String = "Esperando que termines la operación seleccionada..."
    Public Const MensajeEnviandoCorreoElectrónico As String = "Enviando correo electrónico..."
    Public Const MensajeEMailCorrecto As String = "Correo electrónico enviado exitósamente..."
    Public Const MensajeEMailError As String = "No se ha podido enviar el correo electrónico..."

    'FUENTES DE LETRAS PARA BOTONES DE DIÁLOGO
    Public Const SymbolAceptar As String = "&Hf00c"
    ''' <summary>
    ''' The symbol values are strings that spell a hexadecimal literal with an &amp;H prefix, not
    ''' the characters themselves, so anything that displays them works from this text form.
    ''' </summary>
    Public Const SymbolCancelar As String = "&Hf00d"

    'FUENTES DE LETRAS PARA BARRAS DE HERRAMIENTAS
    Public Const SymbolGrabar As String = "&Hf0c7"

    'ERRORES
    Public Const ErrorCódigo As String = "<b>Código del error:</b> "
    ''' <summary>
    ''' Both error labels hold bold tags and a trailing space, so the code or description can be
    ''' appended straight after the label, and the result only renders as intended in a control that
    ''' interprets this markup.
    ''' </summary>
    Public Const ErrorDescripción As String = "<b>Descripción:</b> "

    'NÚMERO DE SERIE DEMOSTRATIVO
    Public Const NúmeroDeSerieDemostrativo As String = "AF2ABCACAB"

    'EMPRESA DEMOSTRATIVO
    Public Const EmpresaDemostrativa As String = "EMPRESA DEMOSTRATIVA"

    'RFC DEMOSTRATIVO
    Public Const RFCDemostrativo As String = "IVD920810GU2"

    'GENERALES DEL MANAGER
    Public Const LicenciasManagerUsuario As String = "AdministradorLicencias"
    ''' <summary>
    ''' This is paired with LicenciasManagerUsuario as the license manager's sign-in pair, and both
    ''' are compile-time constants.
    ''' </summary>
    Public Const LicenciasManagerContraseña As String = "<CONTRASEÑA_MANAGER>"

End Module
End Namespace
