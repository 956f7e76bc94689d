Imports ZenriTor.Core

Namespace Módulos
    ''' <summary>
    ''' Every field here is initialized together the first time any member of this module is used.
    ''' If one initializer throws, the whole module fails with a TypeInitializationException.
    ''' </summary>
    Public Module Constantes

        ''' <summary>
        ''' These are public fields, not Const, so any code can reassign them at run time. They also
        ''' cannot be used where a constant expression is required, such as attribute arguments.
        ''' </summary>
        Public MóduloCooperativas As String = Aplicación.Modulos.Cooperativas
        Public MóduloBancos As String = Aplicación.Modulos.Bancos
        Public MóduloCompras As String = Aplicación.Modulos.Compras
        Public MóduloDashboards As String = Aplicación.Modulos.Dashboards
        Public MóduloGenerales As String = Aplicación.Modulos.Generales
        Public MóduloGerenciales As String = Aplicación.Modulos.Gerenciales
        Public MóduloInventarios As String = Aplicación.Modulos.Inventarios
        Public MóduloPuntoDeVenta As String = Aplicación.Modulos.PuntoDeVenta
        Public MóduloRestaurantes As String = Aplicación.Modulos.Restaurantes
        Public MóduloVentas As String = Aplicación.Modulos.Ventas

        Public EstatusActivo As String = Aplicación.ValoresComunes.Activo
        Public EstatusCancelado As String = Aplicación.ValoresComunes.Cancelado
        Public EstatusPedido As String = Aplicación.ValoresComunes.Pedido
        Public EstatusRemisionado As String = Aplicación.ValoresComunes.Remisionado
        Public EstatusFacturado As String = Aplicación.ValoresComunes.Facturado

        Public MensajeEstableciendoConexión As String = Aplicación.Mensajes.EstableciendoConexión
        Public MensajeCargandoInformación As String = Aplicación.Mensajes.CargandoInformación
        Public MensajeGrabandoInformación As String = Aplicación.Mensajes.GrabandoInformación
        Public MensajeActualizandoInformación As String = Aplicación.Mensajes.ActualizandoInformación
        ''' <summary>
        ''' The field name differs from its source: this reads
        ''' Aplicación.Mensajes.BuscandoCoincidencias.
        ''' </summary>
        Public MensajeBuscandoInformación As String = Aplicación.Mensajes.BuscandoCoincidencias
        Public MensajeEliminandoInformación As String = Aplicación.Mensajes.EliminandoInformación
        Public MensajeExportandoInformación As String = Aplicación.Mensajes.ExportandoInformación
        Public MensajeImportandoInformación As String = Aplicación.Mensajes.ImportandoInformación
        Public MensajeValidandoInformación As String = Aplicación.Mensajes.ValidandoInformación
        Public MensajeEsperandoSelección As String = Aplicación.Mensajes.EsperandoSelección
        Public MensajeGenerandoReporte As String = Aplicación.Mensajes.GenerandoReporte
        Public MensajeCargandoReporte As String = Aplicación.Mensajes.CargandoReporte
        Public MensajeEsperandoSelecciónEmpresa As String = Aplicación.Mensajes.EsperandoSelecciónEmpresa
        Public MensajeEsperandoSelecciónColonia As String = Aplicación.Mensajes.EsperandoSelecciónColonia
        Public MensajeEsperandoSelecciónTicket As String = Aplicación.Mensajes.EsperandoSelecciónTicket
        Public MensajeEsperandoNombreReferencia As String = Aplicación.Mensajes.EsperandoNombreReferencia
        Public MensajeEsperandoCredenciales As String = Aplicación.Mensajes.EsperandoCredenciales
        Public MensajeErrorInesperado As String = Aplicación.Mensajes.ErrorInesperado
        Public MensajeEsperando As String = Aplicación.Mensajes.Esperando

        Public MensajeEnviandoCorreoElectrónico As String = Aplicación.Mensajes.EnviandoCorreoElectrónico
        Public MensajeEMailCorrecto As String = Aplicación.Mensajes.EMailCorrecto
        Public MensajeEMailError As String = Aplicación.Mensajes.EMailError
        ''' <summary>
        ''' This reads Aplicación.Mensajes.EnviandoMensajeWhatsApp, not a member named after this
        ''' field.
        ''' </summary>
        Public MensajeEnviandoWhatsApp As String = Aplicación.Mensajes.EnviandoMensajeWhatsApp
        Public MensajeWhatsAppCorrecto As String = Aplicación.Mensajes.WhatsAppCorrecto
        Public MensajeWhatsAppError As String = Aplicación.Mensajes.WhatsAppError
        Public ParámetroVer As String = Aplicación.Parámetros.Ver
        Public ParámetroGrabar As String = Aplicación.Parámetros.Grabar
        Public ParámetroAgregar As String = Aplicación.Parámetros.Agregar
        Public ParámetroEditar As String = Aplicación.Parámetros.Editar
        Public ParámetroEliminar As String = Aplicación.Parámetros.Eliminar
        Public ParámetroImprimir As String = Aplicación.Parámetros.Imprimir

        ''' <summary>
        ''' The source member names differ from these field names (SucursalesAcceso, SucursalInicio,
        ''' GruposUsuario).
        ''' </summary>
        Public AcciónSucursalesDeAcceso As String = Aplicación.Acciones.SucursalesAcceso
        Public AcciónSucursalInicial As String = Aplicación.Acciones.SucursalInicio
        Public AcciónGrupoUsuarios As String = Aplicación.Acciones.GruposUsuario

        Public SymbolAceptar As String = Aplicación.Symbols.Aceptar
        Public SymbolCancelar As String = Aplicación.Symbols.Cancelar
        Public SymbolGrabar As String = Aplicación.Symbols.Grabar

        Public ErrorCódigo As String = Aplicación.ErrorApp.Código
        Public ErrorDescripción As String = Aplicación.ErrorApp.Descripción

        Public PathEmitidas As String = Aplicación.Paths.Emitidas
        Public PathEstilos As String = Aplicación.Paths.Estilos
        Public PathSellosDigitales As String = Aplicación.Paths.SellosDigitales
        Public PathXslt As String = Aplicación.Paths.XSLT
        Public PathRecibidas As String = Aplicación.Paths.Recibidas
        ''' <summary>
        ''' This maps to Aplicación.Paths.Temp.
        ''' </summary>
        Public PathTemporales As String = Aplicación.Paths.Temp
        Public PathInterfaces As String = Aplicación.Paths.Interfaces
        Public PathActualizaciones As String = Aplicación.Paths.Actualizaciones
        Public PathImagenes As String = Aplicación.Paths.Imagenes
        Public PathImagenesPagos As String = Aplicación.Paths.ImagenesPagos

        ''' <summary>
        ''' The five pieces are joined in this exact order with no separators added. Any spacing or
        ''' line breaks must already be inside the pieces. If one piece is Nothing, it adds nothing
        ''' to the result.
        ''' </summary>
        Public PublicidadEMails As String = Aplicación.Publicidad.EMail & Aplicación.Contacto.PáginaWeb & Aplicación.Publicidad.Firma & Aplicación.Ensamblado.Marca & Aplicación.Publicidad.Fin
        ''' <summary>
        ''' ToUpper uses the current culture. If Aplicación.Ensamblado.Marca is Nothing, this throws
        ''' during module initialization, and every member of the module becomes unusable.
        ''' </summary>
        Public PublicidadReportesDemo As String = Aplicación.Ensamblado.Marca.ToUpper & Aplicación.Publicidad.ReporteDemo

        Public NúmeroDeSerieDemostrativo As String = Aplicación.NúmeroSerieDemo.NumeroSerie
        ''' <summary>
        ''' Unlike the other fields, the demo company name and RFC are literals set here rather than
        ''' read from Aplicación.
        ''' </summary>
        Public EmpresaDemostrativa As String = "EMPRESAS DE MUESTRA COMERCIAL SAS"
        Public RFCDemostrativo As String = "EMC990314AA1"

        Public LicenciasManagerUsuario As String = Aplicación.Comunicación.Usuario
        Public LicenciasManagerContraseña As String = Aplicación.Comunicación.Contraseña
        ''' <summary>
        ''' The system type comes from Aplicación.Modulos, not from Aplicación.ValoresComunes like
        ''' the feature keys below.
        ''' </summary>
        Public LicenciasManagerTipoSistema As String = Aplicación.Modulos.JALRINIX
        Public LicenciaEspeciales_Demo As String = Aplicación.ValoresComunes.Demo
        Public LicenciaEspeciales_Dashboard As String = Aplicación.ValoresComunes.Dashboard
        Public LicenciaEspeciales_Gerenciales As String = Aplicación.ValoresComunes.Gerenciales
        Public LicenciaEspeciales_Cooperativas As String = Aplicación.ValoresComunes.Cooperativas
        Public LicenciaEspeciales_Consignaciones As String = Aplicación.ValoresComunes.Consignaciones
        Public LicenciaEspeciales_Restaurantes As String = Aplicación.ValoresComunes.Restaurantes
        Public LicenciaEspeciales_Restaurantes_Servidor_Comandas As String = Aplicación.ValoresComunes.RestaurantesServidorComandas
        Public LicenciaEspeciales_WhatsApp As String = Aplicación.ValoresComunes.WhatsApp
        Public LicenciaEspeciales_NuovoPay As String = Aplicación.ValoresComunes.NuovoPay
        ''' <summary>
        ''' This reads Aplicación.ValoresComunes.None.
        ''' </summary>
        Public NP_ALL As String = Aplicación.ValoresComunes.None

        ''' <summary>
        ''' Each special parameter keeps its source member name after the ParámetrosEspeciales_
        ''' prefix. The only difference is INVART_Comisión, which reads INVART_Comision without the
        ''' accent.
        ''' </summary>
        Public ParámetrosEspeciales_VENCLI_CambiarPrecios As String = Aplicación.ParámetrosEspeciales.VENCLI_CambiarPrecios
        Public ParámetrosEspeciales_VENCLI_CréditoObligado As String = Aplicación.ParámetrosEspeciales.VENCLI_CréditoObligado
        Public ParámetrosEspeciales_INVART_VenderPrecioCero As String = Aplicación.ParámetrosEspeciales.INVART_VenderPrecioCero
        Public ParámetrosEspeciales_INVART_MostrarEnTienda As String = Aplicación.ParámetrosEspeciales.INVART_MostrarEnTienda
        Public ParámetrosEspeciales_INVART_Comisión As String = Aplicación.ParámetrosEspeciales.INVART_Comision
        Public ParámetrosEspeciales_PVTA_UsarReporteVentasEnTickets As String = Aplicación.ParámetrosEspeciales.PVTA_UsarReporteVentasEnTickets
        Public ParámetrosEspeciales_PVTA_UsarReporteVentasEnPagos As String = Aplicación.ParámetrosEspeciales.PVTA_UsarReporteVentasEnPagos
        Public ParámetrosEspeciales_PVTA_CalcularImpuestosSobreNeto As String = Aplicación.ParámetrosEspeciales.PVTA_CalcularImpuestosSobreNeto
        Public ParámetrosEspeciales_PVTA_MovimientoOtorgamientoCrédito As String = Aplicación.ParámetrosEspeciales.PVTA_MovimientoOtorgamientoCrédito
        Public ParámetrosEspeciales_PVTA_Pagaré As String = Aplicación.ParámetrosEspeciales.PVTA_Pagaré
        Public ParámetrosEspeciales_VTA_CobrarDeOtrasSucursales As String = Aplicación.ParámetrosEspeciales.VTA_CobrarDeOtrasSucursales

        Public Filtro_Artículo As String = Aplicación.Filtro.Artículo
        Public Filtro_Cliente As String = Aplicación.Filtro.Cliente
        Public Filtro_Sucursal As String = Aplicación.Filtro.Sucursal
        Public Filtro_Vendedor As String = Aplicación.Filtro.Vendedor

        Public ImpresoraCortesIgualTickets As String = Aplicación.OtrosValores.ImpresoraCortesIgualTickets
    End Module
End Namespace
