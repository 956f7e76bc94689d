Namespace Clases
''' <summary>
''' Holds the argument and result types shared by the background tasks.
''' </summary>
Public Class BackgroundWorker
    ''' <summary>
    ''' One instance travels with a task. Flags start False and references Nothing, so a task that
    ''' sets nothing reads as failed, with no exception and no result.
    ''' </summary>
    Public Class Argumentos
        ''' <summary>  
        ''' Operación.  
        ''' </summary>  
        Public Operación As BackgroundWorker.OperacionesEnum = BackgroundWorker.OperacionesEnum.CargandoInformación

        ''' <summary>  
        ''' Indica si hay excepción.  
        ''' </summary>  
        Public HasExcepción As Boolean = False

        ''' <summary>  
        ''' Indica si la operación fué correcta.  
        ''' </summary>  
        Public OperaciónCorrecta As Boolean = False

        ''' <summary>  
        ''' Excepción.  
        ''' </summary>  
        Public Excepción As System.Exception = Nothing

        ''' <summary>  
        ''' Resultado.  
        ''' </summary>  
        Public Resultado As Object = Nothing

        ''' <summary>  
        ''' Referencia adicional, si se necesita.  
        ''' </summary>  
        Public ReferenciaAdicional As Object = Nothing

    End Class
    ''' <summary>
    ''' Members take implicit values from 0 in order. Inserting or reordering one shifts every later
    ''' value, so add members at the end if values are stored or compared as integers.
    ''' </summary>
    Public Enum OperacionesEnum As Integer
        CargandoInformación
        CargandoNotificaciones
        GrabandoInformación
        EliminandoInformación
        CancelandoDocumento
        ValidandoDocumento
        RestaurandoContraseña
        EnviarCorreoElectrónico
        InicializandoBúsqueda
        IniciandoBúsqueda
        GetSiguienteFolio
        GetRegistro
        GetArtículo
        GetClasificación
        GetNúmeroDeSerie
        GetCliente
        GetCuenta
        GetRubro
        GetGiroCliente
        GetTipoCliente
        GetGiroProveedor
        GetTipoProveedor
        GetProveedor
        GetBancoSAT
        GetUnidadSAT
        GetProductoSAT
        GetMétodoDePagoSAT
        GetFormaDePagoSAT
        GetRégimenFiscalSAT
        GetUsoSAT
        GetSucursal
        GetLicenciasManagerToken
        ActivarSerial
        OtrosUsos1
        OtrosUsos2
        OtrosUsos3
        OtrosUsos4
        OtrosUsos5
        Ninguna = -1 ' Sin operación: las pantallas la comparan para cerrarse (Compras 007)
        NoDefinida = Ninguna : Eliminar = EliminandoInformación ' Bancos (007)
        ProcesandoRegistro = CargandoInformación : ActualizaciónHarvester = GrabandoInformación ' Inventarios (007)
        CheckIn = Ninguna ' Especiales SolicitarRegistro (007): sin operación
        Null = Ninguna : CargandoControlesBusquedaAvanzadaCampoTexto = InicializandoBúsqueda ' Punto de venta formularios (007)
        ValidaExistencia = 900 ' Comentarios: operación propia (ningún otro valor la comparte)
        CancelarOperación = Ninguna ' Bancos y Compras (007): Compras/Movimientos closes on it; no operation sets it
        Recoverable = 901 : EjecutandoAccionGenerada = 902 : GuardarCFecha = 903 : Guardar = 904 : DeletePago = 905 ' Cooperativas, WhatsApp y SAT (007): InformaciónTimbradoPuntoDeVenta / TemplatesEditor / WhatsAppMasivo / InformaciónTimbradoFactura / InformaciónTimbradoPago close on them; no operation sets them (own values)
        ObteniendoClave = GetSiguienteFolio : BuscandoClave = GetRegistro : BuscandoConcepto = GetArtículo : BuscandoCliente = GetCliente : Buscando = 906 ' Ventas Documentos (007): the completion of Formularios/Ventas/Documentos names the operations its DoWork runs; Buscando (close after a search) has its own value
        GetNombre = GetRubro : GetCuentaContable = GetTipoProveedor : GetMoneda = GetGiroProveedor ' Proveedores (007): the completion of Formularios/Compras/Proveedores names the three lookups its DoWork runs after the code (rubro, tipo, giro)
        TerminarFormulario = Ninguna ' Acreedores (007): the completion closes the form on it; no operation sets it
        Búsqueda = CargandoInformación : Leer = CargandoInformación ' Historial (007): Historial.Formulario starts the documents' load (CargandoInformación), Historial.AccionesYSegundoPlano's DoWork runs it as Búsqueda, Historial.Resultados' completion reads it as Leer
        DeleteData = EliminandoInformación ' Números de serie (007): NúmerosDeSerie's completion closes the form after a deletion; its DoWork runs none
        GetSiguienteClave = GetSiguienteFolio : GetClaveAlterna = GetClasificación ' Artículos (007): the completion (.Resultados) names the next code and the classification lookup its DoWork (.Proceso) runs
        ObteniendoFolio = GetSiguienteFolio : BuscandoInformación = GetRegistro : BuscandoInformaciónParaElGrid = GetArtículo : Desconectado = Ninguna ' Movimientos de inventario (007): the completion (.Resultados) names the next folio, the movement and the article lookups its DoWork (.Proceso) runs
        GetFolio = GetSiguienteFolio : GetFactura = 907 : CloseForm = Ninguna ' Compras Documentos (007): the completion (.Resultados) names the next folio its DoWork (.Botones) runs; the lookup by supplier invoice has its own value (no DoWork runs it); the form closes on CloseForm, which no operation sets
    End Enum
End Class
End Namespace
