Namespace Módulos
    ' Ticket window (Formularios/PuntoDeVenta/Documentos): texts and special-action names its pieces read from Constantes.
    Partial Public Module Constantes
        ' Acciones especiales (la lista del usuario nombra las que tiene negadas).
        Public Const AccionesEspecialesPuntoDeVenta_Cobrar_PagoMenorAImporte As String = "Cobrar_PagoMenorAImporte"
        Public Const AccionesEspecialesPuntoDeVenta_Cobrar_PagoMenorAImporteClienteGeneral As String = "Cobrar_PagoMenorAImporteClienteGeneral"
        Public Const AccionesEspecialesPuntoDeVenta_Cobrar_SoloPagoTotalDeCliente As String = "Cobrar_SoloPagoTotalDeCliente"
        Public Const AccionesEspecialesPuntoDeVenta_PermitirEditarCantidadProdPrecio As String = "PermitirEditarCantidadProdPrecio"
        Public Const AccionesEspecialesPuntoDeVenta_PermitirEditarCantidadProdExistencia As String = "PermitirEditarCantidadProdExistencia"
        Public Const AccionesEspecialesPuntoDeVenta_VerDetallesDeCliente As String = "VerDetallesDeCliente"
        Public Const AccionesEspecialesPuntoDeVenta_ButtonCancelarTimbre As String = "ButtonCancelarTimbre"
        Public Const AccionesEspecialesPuntoDeVenta_CancelarFactura As String = "CancelarFactura"
        Public Const AccionesEspecialesPuntoDeVenta_ButtonGenerarFacturaElectrónica As String = "ButtonGenerarFacturaElectrónica"
        Public Const AccionesEspecialesPuntoDeVenta_ReimpresionCorte As String = "ReimpresionCorte"
        Public Const AccionesEspecialesPuntoDeVenta_ReimpresionPago As String = "ReimpresionPago"
        Public Const AccionesEspecialesPuntoDeVenta_ButtonEntradasEFAT As String = "ButtonEntradasEFAT"
        Public Const AccionesEspecialesPuntoDeVenta_RetiroEfectivo As String = "RetiroEfectivo"
        Public Const AccionesEspecialesPuntoDeVenta_TiposDeCambio As String = "TiposDeCambio"
        Public Const AccionesEspecialesPuntoDeVenta_AplicarDescuentoEF As String = "AplicarDescuentoEF"
        Public Const AccionesDocumentosReporteRapido As String = "ReporteRapido"
        Public Const AccionesEspecialesVentas_ModificarPrecio As String = "ModificarPrecio"
        Public Const AccionesEspecialesVentas_ModificarDescuentoPorcentaje As String = "ModificarDescuentoPorcentaje"
        Public Const AccionesEspecialesVentas_ModificarParDescuentoPorcentaje As String = "ModificarParDescuentoPorcentaje"
        Public Const AccionesEspecialesVentas_BloquearDescuentoPorcentaje As String = "BloquearDescuentoPorcentaje"
        Public Const AccionesEspecialesVentas_BloquearPrecioLista As String = "BloquearPrecioLista"
        Public Const AccionesEspecialesVentas_PrecioAceptaCero As String = "PrecioAceptaCero"
        ''' <summary>La acción con que se abre la ventana de comentarios de un renglón del ticket.</summary>
        Public Const AccionComentarios As String = "Comentarios"
        Public Const AccionComentariosRenglón As String = "ComentariosRenglón"
        ' Textos.
        Public Const PagoMenorAImporteCliente As String = "El pago es menor al importe de la venta."
        Public Const PagoMenorAImporteClienteGeneral As String = "El pago es menor al importe de la venta: al público en general se le cobra el total."
        Public Const DocumentoYaExiste As String = "Duplicate entry"
        Public Const DocumentoYaExisteLabel As String = "Ya existe un ticket con el nombre "
        Public Const MensajeYaExisteReferencia As String = "Ya existe un ticket con ese nombre."
        Public Const MensajeYaExisteReferenciaTitulo As String = "Nombre del ticket"
        Public Const MensajeNormal As String = "Mensaje..."
        ''' <summary>La ayuda del mensaje (argumento HelpId de Mensajes.Show): ninguna.</summary>
        Public Const MensajeBoxInformation As Integer = 0
        Public Const MensajeNoSePuedeCambiarPrecioACero As String = "No se puede cambiar el precio a cero."
        Public Const MensajeNoSePuedeCambiarPrecioACostoIgualOMenor As String = "No se puede cambiar el precio a uno igual o menor al costo."
        Public Const MensajeNoSePuedeCambiarPrecioACostoIgualOMenorAlActual As String = "No se puede cambiar el precio a uno igual o menor al actual."
        Public Const MensajeDescuentoPorcentaje As String = "Descuento"
        Public Const MensajeDescuentoPorcentajeInvalido As String = "El porcentaje de descuento debe estar entre 0 y 100."
        Public Const MensajeDescuentoInvalido As String = "El descuento no puede ser mayor al importe."
        Public Const SeparadorCaracteres As String = " de "
        ''' <summary>La columna de la lista de renglones donde va el comentario (el nombre del artículo).</summary>
        Public Const ColumnaReferencia As String = "Descripción"
        ''' <summary>Filtro de la búsqueda de clientes del punto de venta: ninguno.</summary>
        Public Const FiltroBúsquedaClientes As String = ""
        ''' <summary>Cierra el WHERE de los tickets guardados en espera (ya filtrado por sucursal y caja).</summary>
        Public Const SqlCondicionesListadoTemporales As String = ""
        ''' <summary>El código del cliente de mostrador.</summary>
        Public Const ClienteAlMenudeo As String = "PUBLICO"
    End Module
End Namespace
