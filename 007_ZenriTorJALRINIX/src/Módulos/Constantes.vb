' Gathers application-wide strings (module names, status values, progress and notification
' messages, permission and action names, symbols, folder paths, licensing keys, special-parameter
' keys and filter names) into public module fields that the rest of the program reads without
' qualification. Almost every value is copied from a member of Core.Aplicación when the module is
' initialized, which happens once, before any of its members is first used. The fields are plain
' Public fields rather than constants, so any code may reassign one, and the new value is then
' seen everywhere for the rest of the process.
Imports ZenriTor.Core

Namespace Módulos
    Partial Public Module Constantes

        ''' <summary>
        ''' Module identifiers, one field per application area, each read from
        ''' Core.Aplicación.Modulos.
        ''' </summary>
        Public MóduloCooperativas As String = Core.Aplicación.Modulos.Cooperativas
        Public MóduloBancos As String = Core.Aplicación.Modulos.Bancos
        Public MóduloCompras As String = Core.Aplicación.Modulos.Compras
        Public MóduloDashboards As String = Core.Aplicación.Modulos.Dashboards
        Public MóduloGenerales As String = Core.Aplicación.Modulos.Generales
        Public MóduloGerenciales As String = Core.Aplicación.Modulos.Gerenciales
        Public MóduloInventarios As String = Core.Aplicación.Modulos.Inventarios
        Public MóduloPuntoDeVenta As String = Core.Aplicación.Modulos.PuntoDeVenta
        Public MóduloRestaurantes As String = Core.Aplicación.Modulos.Restaurantes
        Public MóduloVentas As String = Core.Aplicación.Modulos.Ventas

        ''' <summary>
        ''' Document status values. They come from Core.Aplicación.ValoresComunes, the same source
        ''' as the license keys further down.
        ''' </summary>
        Public EstatusActivo As String = Core.Aplicación.ValoresComunes.Activo
        Public EstatusCancelado As String = Core.Aplicación.ValoresComunes.Cancelado
        Public EstatusPedido As String = Core.Aplicación.ValoresComunes.Pedido
        Public EstatusRemisionado As String = Core.Aplicación.ValoresComunes.Remisionado
        Public EstatusFacturado As String = Core.Aplicación.ValoresComunes.Facturado

        ''' <summary>
        ''' Progress texts shown while an operation runs, each taken from Core.Aplicación.Mensajes.
        ''' </summary>
        Public MensajeEstableciendoConexión As String = Core.Aplicación.Mensajes.EstableciendoConexión
        Public MensajeCargandoInformación As String = Core.Aplicación.Mensajes.CargandoInformación
        Public MensajeGrabandoInformación As String = Core.Aplicación.Mensajes.GrabandoInformación
        Public MensajeActualizandoInformación As String = Core.Aplicación.Mensajes.ActualizandoInformación
        ''' <summary>
        ''' The field name says "Información", but its value is read from
        ''' Mensajes.BuscandoCoincidencias.
        ''' </summary>
        Public MensajeBuscandoInformación As String = Core.Aplicación.Mensajes.BuscandoCoincidencias
        Public MensajeEliminandoInformación As String = Core.Aplicación.Mensajes.EliminandoInformación
        Public MensajeExportandoInformación As String = Core.Aplicación.Mensajes.ExportandoInformación
        Public MensajeImportandoInformación As String = Core.Aplicación.Mensajes.ImportandoInformación
        Public MensajeValidandoInformación As String = Core.Aplicación.Mensajes.ValidandoInformación
        Public MensajeEsperandoSelección As String = Core.Aplicación.Mensajes.EsperandoSelección
        Public MensajeGenerandoReporte As String = Core.Aplicación.Mensajes.GenerandoReporte
        Public MensajeCargandoReporte As String = Core.Aplicación.Mensajes.CargandoReporte
        Public MensajeEsperandoSelecciónEmpresa As String = Core.Aplicación.Mensajes.EsperandoSelecciónEmpresa
        Public MensajeEsperandoSelecciónColonia As String = Core.Aplicación.Mensajes.EsperandoSelecciónColonia
        Public MensajeEsperandoSelecciónTicket As String = Core.Aplicación.Mensajes.EsperandoSelecciónTicket
        Public MensajeEsperandoNombreReferencia As String = Core.Aplicación.Mensajes.EsperandoNombreReferencia
        Public MensajeEsperandoCredenciales As String = Core.Aplicación.Mensajes.EsperandoCredenciales
        Public MensajeErrorInesperado As String = Core.Aplicación.Mensajes.ErrorInesperado
        Public MensajeEsperando As String = Core.Aplicación.Mensajes.Esperando

        ''' <summary>
        ''' Messages for email and WhatsApp sending, one for in progress, one for success and one
        ''' for failure per channel.
        ''' </summary>
        Public MensajeEnviandoCorreoElectrónico As String = Core.Aplicación.Mensajes.EnviandoCorreoElectrónico
        Public MensajeEMailCorrecto As String = Core.Aplicación.Mensajes.EMailCorrecto
        Public MensajeEMailError As String = Core.Aplicación.Mensajes.EMailError
        ''' <summary>
        ''' The value is read from Mensajes.EnviandoMensajeWhatsApp, whose name differs from this
        ''' field's.
        ''' </summary>
        Public MensajeEnviandoWhatsApp As String = Core.Aplicación.Mensajes.EnviandoMensajeWhatsApp
        Public MensajeWhatsAppCorrecto As String = Core.Aplicación.Mensajes.WhatsAppCorrecto
        Public MensajeWhatsAppError As String = Core.Aplicación.Mensajes.WhatsAppError
        ''' <summary>
        ''' Permission names for the view, save, add, edit, delete and print operations.
        ''' </summary>
        Public ParámetroVer As String = Core.Aplicación.Parámetros.Ver
        Public ParámetroGrabar As String = Core.Aplicación.Parámetros.Grabar
        Public ParámetroAgregar As String = Core.Aplicación.Parámetros.Agregar
        Public ParámetroEditar As String = Core.Aplicación.Parámetros.Editar
        Public ParámetroEliminar As String = Core.Aplicación.Parámetros.Eliminar
        Public ParámetroImprimir As String = Core.Aplicación.Parámetros.Imprimir

        ''' <summary>
        ''' Action names are read from Core.Aplicación.Acciones, and the field names do not always
        ''' match the source names. For example, AcciónSucursalInicial reads
        ''' Acciones.SucursalInicio.
        ''' </summary>
        Public AcciónSucursalesDeAcceso As String = Core.Aplicación.Acciones.SucursalesAcceso
        Public AcciónSucursalInicial As String = Core.Aplicación.Acciones.SucursalInicio
        Public AcciónGrupoUsuarios As String = Core.Aplicación.Acciones.GruposUsuario

        ''' <summary>
        ''' Symbols for the accept, cancel and save commands.
        ''' </summary>
        Public SymbolAceptar As String = Core.Aplicación.Symbols.Aceptar
        Public SymbolCancelar As String = Core.Aplicación.Symbols.Cancelar
        Public SymbolGrabar As String = Core.Aplicación.Symbols.Grabar

        ''' <summary>
        ''' Names for an error's code and description, taken from Core.Aplicación.ErrorApp.
        ''' </summary>
        Public ErrorCódigo As String = Core.Aplicación.ErrorApp.Código
        Public ErrorDescripción As String = Core.Aplicación.ErrorApp.Descripción

        ''' <summary>
        ''' Folder paths from Core.Aplicación.Paths. Each is copied once at initialization and is
        ''' not rebuilt later.
        ''' </summary>
        Public PathEmitidas As String = Core.Aplicación.Paths.Emitidas
        Public PathEstilos As String = Core.Aplicación.Paths.Estilos
        Public PathSellosDigitales As String = Core.Aplicación.Paths.SellosDigitales
        Public PathXslt As String = Core.Aplicación.Paths.XSLT
        Public PathRecibidas As String = Core.Aplicación.Paths.Recibidas
        ''' <summary>
        ''' This field reads Paths.Temp, not a member named Temporales.
        ''' </summary>
        Public PathTemporales As String = Core.Aplicación.Paths.Temp
        Public PathInterfaces As String = Core.Aplicación.Paths.Interfaces
        Public PathActualizaciones As String = Core.Aplicación.Paths.Actualizaciones
        Public PathImagenes As String = Core.Aplicación.Paths.Imagenes
        Public PathImagenesPagos As String = Core.Aplicación.Paths.ImagenesPagos

        ''' <summary>
        ''' Built by concatenating five pieces in a fixed order: the email text, the web page, the
        ''' signature, the brand, and the closing text. Reordering the operands changes the text
        ''' that is produced.
        ''' </summary>
        Public PublicidadEMails As String = Core.Aplicación.Publicidad.EMail & Core.Aplicación.Contacto.PáginaWeb & Core.Aplicación.Publicidad.Firma & Core.Aplicación.Ensamblado.Marca & Core.Aplicación.Publicidad.Fin
        ''' <summary>
        ''' ToUpper without arguments follows the current culture's casing rules, so the brand's
        ''' casing in this text depends on the culture active when the module is initialized.
        ''' </summary>
        Public PublicidadReportesDemo As String = Core.Aplicación.Ensamblado.Marca.ToUpper & Core.Aplicación.Publicidad.ReporteDemo

        ''' <summary>
        ''' The demo serial number comes from Core. The demo company name and RFC on the next two
        ''' lines are literals written directly here.
        ''' </summary>
        Public NúmeroDeSerieDemostrativo As String = Core.Aplicación.NúmeroSerieDemo.NumeroSerie
        Public EmpresaDemostrativa As String = "EMPRESAS DE MUESTRA COMERCIAL SAS"
        Public RFCDemostrativo As String = "EMC990314AA1"

        ''' <summary>
        ''' Credentials and system type used with the license manager, both read from
        ''' Core.Aplicación.Comunicación.
        ''' </summary>
        Public LicenciasManagerUsuario As String = Core.Aplicación.Comunicación.Usuario
        Public LicenciasManagerContraseña As String = Core.Aplicación.Comunicación.Contraseña
        ''' <summary>
        ''' The system type is read from the module list, Modulos.JALRINIX, not from Comunicación
        ''' like the credentials above.
        ''' </summary>
        Public LicenciasManagerTipoSistema As String = Core.Aplicación.Modulos.JALRINIX
        ''' <summary>
        ''' Keys for specially licensed features, each read from ValoresComunes.
        ''' </summary>
        Public LicenciaEspeciales_Demo As String = Core.Aplicación.ValoresComunes.Demo
        Public LicenciaEspeciales_Dashboard As String = Core.Aplicación.ValoresComunes.Dashboard
        Public LicenciaEspeciales_Gerenciales As String = Core.Aplicación.ValoresComunes.Gerenciales
        Public LicenciaEspeciales_Cooperativas As String = Core.Aplicación.ValoresComunes.Cooperativas
        Public LicenciaEspeciales_Consignaciones As String = Core.Aplicación.ValoresComunes.Consignaciones
        Public LicenciaEspeciales_Restaurantes As String = Core.Aplicación.ValoresComunes.Restaurantes
        Public LicenciaEspeciales_Restaurantes_Servidor_Comandas As String = Core.Aplicación.ValoresComunes.RestaurantesServidorComandas
        Public LicenciaEspeciales_WhatsApp As String = Core.Aplicación.ValoresComunes.WhatsApp
        Public LicenciaEspeciales_NuovoPay As String = Core.Aplicación.ValoresComunes.NuovoPay
        ''' <summary>
        ''' NP_ALL is set to ValoresComunes.None.
        ''' </summary>
        Public NP_ALL As String = Core.Aplicación.ValoresComunes.None

        ''' <summary>
        ''' Special-parameter keys. The prefix after "ParámetrosEspeciales_" is copied from the
        ''' matching Core.Aplicación.ParámetrosEspeciales member name.
        ''' </summary>
        Public ParámetrosEspeciales_VENCLI_CambiarPrecios As String = Core.Aplicación.ParámetrosEspeciales.VENCLI_CambiarPrecios
        Public ParámetrosEspeciales_VENCLI_CréditoObligado As String = Core.Aplicación.ParámetrosEspeciales.VENCLI_CréditoObligado
        Public ParámetrosEspeciales_INVART_VenderPrecioCero As String = Core.Aplicación.ParámetrosEspeciales.INVART_VenderPrecioCero
        Public ParámetrosEspeciales_INVART_MostrarEnTienda As String = Core.Aplicación.ParámetrosEspeciales.INVART_MostrarEnTienda
        ''' <summary>
        ''' The source member is spelled INVART_Comision, without the accent used in this field's
        ''' name.
        ''' </summary>
        Public ParámetrosEspeciales_INVART_Comisión As String = Core.Aplicación.ParámetrosEspeciales.INVART_Comision
        Public ParámetrosEspeciales_PVTA_UsarReporteVentasEnTickets As String = Core.Aplicación.ParámetrosEspeciales.PVTA_UsarReporteVentasEnTickets
        Public ParámetrosEspeciales_PVTA_UsarReporteVentasEnPagos As String = Core.Aplicación.ParámetrosEspeciales.PVTA_UsarReporteVentasEnPagos
        Public ParámetrosEspeciales_PVTA_CalcularImpuestosSobreNeto As String = Core.Aplicación.ParámetrosEspeciales.PVTA_CalcularImpuestosSobreNeto
        Public ParámetrosEspeciales_PVTA_MovimientoOtorgamientoCrédito As String = Core.Aplicación.ParámetrosEspeciales.PVTA_MovimientoOtorgamientoCrédito
        Public ParámetrosEspeciales_PVTA_Pagaré As String = Core.Aplicación.ParámetrosEspeciales.PVTA_Pagaré
        Public ParámetrosEspeciales_VTA_CobrarDeOtrasSucursales As String = Core.Aplicación.ParámetrosEspeciales.VTA_CobrarDeOtrasSucursales

        ''' <summary>
        ''' Filter names for article, client, branch and seller, taken from Core.Aplicación.Filtro.
        ''' </summary>
        Public Filtro_Artículo As String = Core.Aplicación.Filtro.Artículo
        Public Filtro_Cliente As String = Core.Aplicación.Filtro.Cliente
        Public Filtro_Sucursal As String = Core.Aplicación.Filtro.Sucursal
        Public Filtro_Vendedor As String = Core.Aplicación.Filtro.Vendedor

        ''' <summary>
        ''' Key read from Core.Aplicación.OtrosValores.ImpresoraCortesIgualTickets.
        ''' </summary>
        Public ImpresoraCortesIgualTickets As String = Core.Aplicación.OtrosValores.ImpresoraCortesIgualTickets
    End Module
End Namespace
