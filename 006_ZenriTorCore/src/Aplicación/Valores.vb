Namespace Aplicación

    ''' <summary>Claves de los módulos de los programas (se guardan en las columnas de módulo de la base de datos).</summary>
    Public NotInheritable Class Modulos
        Public Shared Property Bancos As String = "BANCOS"
        Public Shared Property Compras As String = "COMPRAS"
        Public Shared Property Cooperativas As String = "COOPERATIVAS"
        Public Shared Property Dashboards As String = "DASHBOARDS"
        Public Shared Property Generales As String = "GENERALES"
        Public Shared Property Gerenciales As String = "GERENCIALES"
        Public Shared Property Inventarios As String = "INVENTARIOS"
        Public Shared Property PuntoDeVenta As String = "PUNTODEVENTA"
        Public Shared Property Restaurantes As String = "RESTAURANTES"
        Public Shared Property Ventas As String = "VENTAS"
        ''' <summary>Tipo de sistema con el que el programa se presenta al administrador de licencias.</summary>
        Public Shared Property JALRINIX As String = "JALRINIX"
    End Class

    ''' <summary>Valores comunes: estatus de los registros y claves de los permisos especiales de la licencia.</summary>
    Public NotInheritable Class ValoresComunes
        Public Shared Property Activo As String = "A"
        Public Shared Property Cancelado As String = "C"
        Public Shared Property Pedido As String = "P"
        Public Shared Property Remisionado As String = "R"
        Public Shared Property Facturado As String = "F"
        Public Shared Property Demo As String = "DEMO"
        Public Shared Property Dashboard As String = "DASHBOARD"
        Public Shared Property Gerenciales As String = "GERENCIALES"
        Public Shared Property Cooperativas As String = "COOPERATIVAS"
        Public Shared Property Consignaciones As String = "CONSIGNACIONES"
        Public Shared Property Restaurantes As String = "RESTAURANTES"
        Public Shared Property RestaurantesServidorComandas As String = "RESTAURANTES_SERVIDOR_COMANDAS"
        Public Shared Property WhatsApp As String = "WHATSAPP"
        Public Shared Property NuovoPay As String = "NUOVOPAY"
        ''' <summary>Valor de una lista de acceso que abarca todos los elementos (p. ej. todas las sucursales).</summary>
        Public Shared Property None As String = "NP_ALL"
    End Class

    ''' <summary>Textos de la barra de notificación mientras el programa trabaja.</summary>
    Public NotInheritable Class Mensajes
        Public Shared Property EstableciendoConexión As String = "Estableciendo conexión..."
        Public Shared Property CargandoInformación As String = "Cargando información..."
        Public Shared Property GrabandoInformación As String = "Grabando información..."
        Public Shared Property ActualizandoInformación As String = "Actualizando información..."
        Public Shared Property BuscandoCoincidencias As String = "Buscando coincidencias..."
        Public Shared Property EliminandoInformación As String = "Eliminando información..."
        Public Shared Property ExportandoInformación As String = "Exportando información..."
        Public Shared Property ImportandoInformación As String = "Importando información..."
        Public Shared Property ValidandoInformación As String = "Validando información..."
        Public Shared Property EsperandoSelección As String = "Esperando selección..."
        Public Shared Property GenerandoReporte As String = "Generando reporte..."
        Public Shared Property CargandoReporte As String = "Cargando reporte..."
        Public Shared Property EsperandoSelecciónEmpresa As String = "Esperando la selección de la empresa..."
        Public Shared Property EsperandoSelecciónColonia As String = "Esperando la selección de la colonia..."
        Public Shared Property EsperandoSelecciónTicket As String = "Esperando la selección del ticket..."
        Public Shared Property EsperandoNombreReferencia As String = "Esperando el nombre de la referencia..."
        Public Shared Property EsperandoCredenciales As String = "Esperando credenciales..."
        Public Shared Property ErrorInesperado As String = "Ocurrió un error inesperado."
        Public Shared Property Esperando As String = "Esperando..."
        Public Shared Property EnviandoCorreoElectrónico As String = "Enviando correo electrónico..."
        Public Shared Property EMailCorrecto As String = "El correo electrónico se envió correctamente."
        Public Shared Property EMailError As String = "No se pudo enviar el correo electrónico."
        Public Shared Property EnviandoMensajeWhatsApp As String = "Enviando mensaje de WhatsApp..."
        Public Shared Property WhatsAppCorrecto As String = "El mensaje de WhatsApp se envió correctamente."
        Public Shared Property WhatsAppError As String = "No se pudo enviar el mensaje de WhatsApp."
    End Class

    ''' <summary>
    ''' Derechos dentro del bloque de una aplicación en los parámetros de usuarios y grupos; se
    ''' guardan los derechos negados, en mayúsculas. Usuarios los une quitando el último carácter del
    ''' texto antes de añadir el siguiente, así que cada uno va entre el mismo separador.
    ''' </summary>
    Public NotInheritable Class Parámetros
        Public Shared Property Ver As String = "|R|"
        Public Shared Property Grabar As String = "|G|"
        Public Shared Property Agregar As String = "|C|"
        Public Shared Property Editar As String = "|U|"
        Public Shared Property Eliminar As String = "|D|"
        Public Shared Property Imprimir As String = "|P|"
    End Class

    ''' <summary>Nombres de las acciones de los parámetros del usuario (NOMBRE=valor).</summary>
    Public NotInheritable Class Acciones
        Public Shared Property SucursalesAcceso As String = "SUCURSALESACCESO"
        Public Shared Property SucursalInicio As String = "SUCURSALINICIO"
        Public Shared Property GruposUsuario As String = "GRUPOSUSUARIO"
    End Class

    ''' <summary>Símbolos (fuente de símbolos de los controles) de los botones comunes.</summary>
    Public NotInheritable Class Symbols
        Public Shared Property Aceptar As String = ChrW(&HF00C)
        Public Shared Property Cancelar As String = ChrW(&HF00D)
        Public Shared Property Grabar As String = ChrW(&HF0C7)
    End Class

    ''' <summary>Rótulos del texto de un error de base de datos.</summary>
    Public NotInheritable Class ErrorApp
        Public Shared Property Código As String = "Código de error: "
        Public Shared Property Descripción As String = "Descripción: "
    End Class

    ''' <summary>Carpetas de trabajo de los programas, relativas a la carpeta de trabajo.</summary>
    Public NotInheritable Class Paths
        Public Shared Property Emitidas As String = "Emitidas"
        Public Shared Property Estilos As String = "Estilos"
        Public Shared Property SellosDigitales As String = "SellosDigitales"
        Public Shared Property XSLT As String = "XSLT"
        Public Shared Property Recibidas As String = "Recibidas"
        Public Shared Property Temp As String = "Temp"
        Public Shared Property Interfaces As String = "Interfaces"
        Public Shared Property Actualizaciones As String = "Actualizaciones"
        Public Shared Property Imagenes As String = "Imagenes"
        Public Shared Property ImagenesPagos As String = "ImagenesPagos"
    End Class

    ''' <summary>Número de serie de las licencias demostrativas.</summary>
    Public NotInheritable Class NúmeroSerieDemo
        Public Shared Property NumeroSerie As String = "DEMO-0000-0000-0000"
    End Class

    ''' <summary>Credenciales con que los programas se presentan al administrador de licencias.</summary>
    Public NotInheritable Class Comunicación
        Public Shared Property Usuario As String = "JALRINIX"
        Public Shared Property Contraseña As String = "JALRINIX"
    End Class

    ''' <summary>Marcas de los parámetros especiales de clientes, artículos y punto de venta.</summary>
    Public NotInheritable Class ParámetrosEspeciales
        Public Shared Property VENCLI_CambiarPrecios As String = "[VENCLI_CAMBIARPRECIOS]"
        Public Shared Property VENCLI_CréditoObligado As String = "[VENCLI_CREDITOOBLIGADO]"
        Public Shared Property INVART_VenderPrecioCero As String = "[INVART_VENDERPRECIOCERO]"
        Public Shared Property INVART_MostrarEnTienda As String = "[INVART_MOSTRARENTIENDA]"
        ''' <summary>Inicio de la marca de comisión; le siguen tipo, separador, importe y sello de cierre.</summary>
        Public Shared Property INVART_Comision As String = "[INVART_COMISION="
        Public Shared Property PVTA_UsarReporteVentasEnTickets As String = "[PVTA_USARREPORTEVENTASENTICKETS]"
        Public Shared Property PVTA_UsarReporteVentasEnPagos As String = "[PVTA_USARREPORTEVENTASENPAGOS]"
        Public Shared Property PVTA_CalcularImpuestosSobreNeto As String = "[PVTA_CALCULARIMPUESTOSSOBRENETO]"
        Public Shared Property PVTA_MovimientoOtorgamientoCrédito As String = "[PVTA_MOVIMIENTOOTORGAMIENTOCREDITO]"
        Public Shared Property PVTA_Pagaré As String = "[PVTA_PAGARE]"
        Public Shared Property VTA_CobrarDeOtrasSucursales As String = "[VTA_COBRARDEOTRASSUCURSALES]"
    End Class

    ''' <summary>Marcas de filtro que las consultas personalizadas llevan en su texto SQL.</summary>
    Public NotInheritable Class Filtro
        Public Shared Property Artículo As String = "{FILTRO_ARTICULO}"
        Public Shared Property Cliente As String = "{FILTRO_CLIENTE}"
        Public Shared Property Sucursal As String = "{FILTRO_SUCURSAL}"
        Public Shared Property Vendedor As String = "{FILTRO_VENDEDOR}"
    End Class

    Public NotInheritable Class OtrosValores
        ''' <summary>Opción de la impresora de cortes que usa la misma impresora que los tickets.</summary>
        Public Shared Property ImpresoraCortesIgualTickets As String = "(La misma de los tickets)"
    End Class

End Namespace
