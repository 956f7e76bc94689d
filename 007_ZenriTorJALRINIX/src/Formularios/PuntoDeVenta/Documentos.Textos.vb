Imports DevComponents.AdvTree
Imports Clientes = ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes

Namespace Formularios.PuntoDeVenta
Partial Public Class Documentos
    ' Ticket window: names its pieces call or read that no file wrote, written from their names and uses, and the
    ' routines joined to the piece that does the job.

#Region "Lo cargado (Documentos.11.vb, DoWork CargandoInformación) y sus otros nombres"
    Private Impuestos As Database.Módulos.Generales.Impuestos.Colección
    Private ConfiguraciónInventarios As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
    Private ConfiguraciónVentas As Database.Módulos.Ventas.Configuración.Parámetros.Registro
    Private ConfiguraciónPuntoDeVenta As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
    Private Movimientos As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Colección
    Private ClienteMostrador As Clientes.Registro
    Private Cliente As Clientes.Registro
    Private ListasDePrecios As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
    Private TiposDeCambio As Database.Módulos.Generales.TiposDeCambio.Colección
    Private MovimientoVenta As Database.Módulos.Ventas.Configuración.Movimientos.Registro
    Private MovimientoVentaEmpresa As Database.Módulos.Ventas.Configuración.Movimientos.Registro
    Private ConfiguraciónParámetrosRestaurante As Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
    ''' <summary>El siguiente folio de ticket de la caja (lo calcula la carga).</summary>
    Private FolioRemisión As String
    ''' <summary>El siguiente folio de la nota (tipo 3) que guarda el ticket; vacío hasta que la carga lo pide.</summary>
    Private FolioFactura As String = Módulos.Constantes.Nulos.Código
    ''' <summary>El nombre del ticket (NombreTicket), vacío mientras nadie lo nombra.</summary>
    Private Referencia As String = ""
    ''' <summary>Cuándo empezó el ticket: el día al que se graba.</summary>
    Private FechaHora As Date = Now

    Private ReadOnly Property Actual As Clientes.Registro
        Get
            Return Cliente
        End Get
    End Property
    Private ReadOnly Property ClienteInformación As Clientes.Registro
        Get
            Return Cliente
        End Get
    End Property
    Private ReadOnly Property ÚltimoCliente As Clientes.Registro
        Get
            Return objCliente
        End Get
    End Property
    Private ReadOnly Property TicketsClienteGeneral As Clientes.Registro
        Get
            Return ClienteMostrador
        End Get
    End Property
    Private ReadOnly Property ClientePredeterminado As Clientes.Registro
        Get
            Return ClienteMostrador
        End Get
    End Property
    Private ReadOnly Property ConfiguraciónActual As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónPuntoDeVenta
        End Get
    End Property
    Private ReadOnly Property ConfiguraciónCaja As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónPuntoDeVenta
        End Get
    End Property
    Private ReadOnly Property ConfiguraciónEmpresarial As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónPuntoDeVenta
        End Get
    End Property
    Private ReadOnly Property ConfiguraciónCaptura As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónPuntoDeVenta
        End Get
    End Property
    Private ReadOnly Property objCaja As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónPuntoDeVenta
        End Get
    End Property
    Private ReadOnly Property __TipoDeDocumento As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónPuntoDeVenta
        End Get
    End Property
    Private ReadOnly Property __ConfiguraciónPuntoDeVenta As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónInventarios
        End Get
    End Property
    Private ReadOnly Property ConfiguraciónDetalle As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónInventarios
        End Get
    End Property
    Private ReadOnly Property objConfiguración As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónInventarios
        End Get
    End Property
    Private ReadOnly Property ConfiguraciónLocal As Database.Módulos.Ventas.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónVentas
        End Get
    End Property
    Private ReadOnly Property RegistroAplicación As Database.Módulos.Ventas.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónVentas
        End Get
    End Property
    ''' <summary>El tipo de la nota que guarda el ticket (ventas, tipo 3, cargado como MovimientoVenta).</summary>
    Private ReadOnly Property Tipo As Database.Módulos.Ventas.Configuración.Movimientos.Registro
        Get
            Return MovimientoVenta
        End Get
    End Property
    Private ReadOnly Property TipoDeDocumento As Database.Módulos.Ventas.Configuración.Movimientos.Registro
        Get
            Return MovimientoVenta
        End Get
    End Property
    Private ReadOnly Property objTipoVenta As Database.Módulos.Ventas.Configuración.Movimientos.Registro
        Get
            Return MovimientoVenta
        End Get
    End Property
    Private ReadOnly Property ConfiguraciónFactura As Database.Módulos.Ventas.Configuración.Movimientos.Registro
        Get
            Return MovimientoVenta
        End Get
    End Property
    Private ReadOnly Property ConfiguraciónPago As Database.Módulos.Ventas.Configuración.Movimientos.Registro
        Get
            Return MovimientoVentaEmpresa
        End Get
    End Property
    ''' <summary>El movimiento de punto de venta escogido en la lista de tipos.</summary>
    Private ReadOnly Property MovimientoSeleccionado As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro
        Get
            Return CType(ctrComboFacturarA.SelectedItem, Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro)
        End Get
    End Property
    Private ReadOnly Property TipoDeMovimiento As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro
        Get
            Return MovimientoSeleccionado
        End Get
    End Property
    Private ReadOnly Property objCargoAdicional As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro
        Get
            Return MovimientoSeleccionado
        End Get
    End Property
    Private ReadOnly Property colImpuestos As Database.Módulos.Generales.Impuestos.Colección
        Get
            Return Impuestos
        End Get
    End Property
    Private ReadOnly Property ListaDeImpuestos As Database.Módulos.Generales.Impuestos.Colección
        Get
            Return Impuestos
        End Get
    End Property
    Private ReadOnly Property ImpuestosInformación As Database.Módulos.Generales.Impuestos.Colección
        Get
            Return Impuestos
        End Get
    End Property
    Private ReadOnly Property __ObtenerImpuestosDeVenta As Database.Módulos.Generales.Impuestos.Colección
        Get
            Return Impuestos
        End Get
    End Property
    Private ReadOnly Property colTiposDocumento As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Colección
        Get
            Return Movimientos
        End Get
    End Property
    Private ReadOnly Property ArtículoAdicional As Database.Módulos.Inventarios.Artículos.Registro
        Get
            Return objArtículoAdicional
        End Get
    End Property
    Private ReadOnly Property ArtículoSeleccionado As Object
        Get
            Return txtArtículo.RegistroSeleccionado
        End Get
    End Property
    Private ReadOnly Property VendedorInformación As Database.Módulos.Ventas.Vendedores.Registro
        Get
            Return objVendedor
        End Get
    End Property
    Private ReadOnly Property VendedorSeleccionado As Database.Módulos.Ventas.Vendedores.Registro
        Get
            Return objVendedor
        End Get
    End Property
    ''' <summary>La caja de trabajo: el nombre que Load lee del registro de Windows (fha).</summary>
    Private ReadOnly Property Caja As String
        Get
            Return fha
        End Get
    End Property
    ''' <summary>El folio del ticket que se graba: el siguiente de la caja.</summary>
    Private ReadOnly Property ReferenciaUnica As String
        Get
            Return FolioRemisión
        End Get
    End Property
#End Region

#Region "Textos"
    ''' <summary>Formas de pago SAT que toma el cobro cuando no fue en efectivo.</summary>
    Private Const modTarjeta As String = "04"
    Private Const modTransferencia As String = "03"
    Private Const modPagoMenorAImporteClienteGeneral As String = "Pago menor al importe"
    Private Const modDocumentoYaExiste As String = "Documento existente"
    Private Const modDocumentoYaExisteCódigo As String = "No volver a mostrar este mensaje"
    Private Const modNuevoTicket As String = "Ticket"
    Private Const NombreFormularioParaMensajes As String = "Punto de venta"
    Private Const TiendaNoAsignada As String = "Esta computadora no tiene una caja asignada."
    Private Const NoSePuedeAbrirLaVentana As String = "No se puede abrir la ventana"
    Private Const MensajeVentaSinGuardar As String = "La venta no se ha guardado. ¿Desea salir?"
    Private Const ErrorAlLeerTicketsEnMemoria As String = "Error al leer los tickets en memoria"
    ''' <summary>Carpeta del registro de Windows (bajo Aplicación.RegistroWindows.Path) del punto de venta.</summary>
    Private Const RegistroEstatico As String = "\Punto de Venta"
    Private Const DirectorioRestaurantes As String = "\Restaurantes"
    ''' <summary>Valores del registro de Windows de la máquina: la caja, los puertos, las carpetas.</summary>
    Private Const RegistroUsuarios As String = "Caja"
    Private Const PuertoDeCorteDeCaja As String = "PuertoCorteDeCaja"
    Private Const PuertoDeCorteDeCajaPorDefecto As String = "LPT1"
    Private Const PuertoDeAlturaDelDisplay As String = "AlturaDisplay"
    Private Const CarpetaMetaDataPreferida As String = "ImpresoraTickets"
    Private Const CarpetaCorteDeCaja As String = "ImpresoraCortes"
    Private Const EscalaDeVentanaReg As String = "EscalaVentana"
    Private Const EncabezadoGridComoValeReg As String = "_Visible"
    Private Const CarpetaRegEditColumnas As String = "\Columnas\"
    ''' <summary>La impresora de tickets: la carpeta que Load lee (fgy).</summary>
    Private ReadOnly Property ImpresoraTickets As String
        Get
            Return fgy
        End Get
    End Property
    Private Const constComillas As String = "'"
    Private Const constOr As String = "' OR "
    Private Const constMayorQueCero As String = ">0"
    Private Const NumberFormat As String = "N2"
    Private Const CantidadFormat As String = "N3"
    Private Const FormatoFloat As String = "N2"
    ''' <summary>Encabezados de la lista de renglones, en el orden en que AgregarNodo los llena (AddNewRow).</summary>
    Private Const Cantidad As String = ColumnasNota.Cantidad
    Private Const Artículo As String = ColumnasNota.Unidad
    Private Const Sku As String = ColumnasNota.Artículo
    Private Const CódigoDeBarras As String = ColumnasNota.Descripción
    Private Const Existencia As String = ColumnasNota.SubTotalUnitario
    Private Const Precio As String = ColumnasNota.IvaUnitario
    Private Const Costo As String = ColumnasNota.SubTotalTotal
    Private Const Neto As String = ColumnasNota.Descuento
    Private Const DescuentoPorcentaje As String = ColumnasNota.ImpuestoTotal
    Private Const Descuento As String = ColumnasNota.ISRRetenido
    Private Const IvaPorcentaje As String = ColumnasNota.IVARetenido
    Private Const Iva As String = ColumnasNota.Total
    Private Const ColumnaCantidad As String = ColumnasNota.Cantidad
    Private Const ColumnaPrecio As String = ColumnasNota.SubTotalUnitario
    Private Const ColumnaPrecioLista As String = ColumnasNota.SubTotalUnitario
    Private Const ColumnaDescuento As String = ColumnasNota.Descuento
    ''' <summary>No hay columna de porcentaje de descuento en la lista: no coincide con ninguna.</summary>
    Private Const ColumnaDescuentoPorcentaje As String = "% Descuento"

    ''' <summary>Los encabezados por lo que guarda cada columna (Documentos.10.vb los lee como Ventas.*).</summary>
    Friend Class ColumnasNota
        Public Const Cantidad As String = "Cantidad"
        Public Const Unidad As String = "Unidad"
        Public Const Artículo As String = "Artículo"
        Public Const Descripción As String = "Descripción"
        Public Const SubTotalUnitario As String = "Precio"
        Public Const IvaUnitario As String = "Impuesto unitario"
        Public Const SubTotalTotal As String = "Importe"
        Public Const Descuento As String = "Descuento"
        Public Const ImpuestoTotal As String = "Impuesto"
        Public Const ISRRetenido As String = "ISR retenido"
        Public Const IVARetenido As String = "IVA retenido"
        Public Const Total As String = "Total"
    End Class

    ''' <summary>Los mismos encabezados con los nombres de Documentos.6.vb.</summary>
    Private Class SysNameColumnasOp
        Public Const Ingresos As String = ColumnasNota.Cantidad
        Public Const IdArtículo As String = ColumnasNota.Artículo
        Public Const Pub As String = ColumnasNota.SubTotalUnitario
        Public Const ImporteIVAUnitario As String = ColumnasNota.IvaUnitario
        Public Const ImporteIVATrasladado As String = ColumnasNota.SubTotalTotal
        Public Const ImporteDescuento As String = ColumnasNota.Descuento
        Public Const TrasladadoIVA_Importe As String = ColumnasNota.ImpuestoTotal
        Public Const EleIsr_Importe As String = ColumnasNota.ISRRetenido
        Public Const EleIva_Importe As String = ColumnasNota.IVARetenido
        Public Const ImporteTotal As String = ColumnasNota.Total
    End Class

    Private Class SysNameCommandKeys
        Public Const F3 As String = "{F3}"
    End Class

    Private Class Nulos
        Public Const [String] As String = ""
        Public Const Código As String = ""
    End Class

    Private Class ValoresPredeterminados
        Public Const TituloMensajeError As String = "Error"
    End Class

    ''' <summary>Textos de Documentos.5.vb: nombres de acciones especiales, piezas del WHERE de descuentos (invdesc).</summary>
    Private Class S
        Public Const Predeterminado_VarónSingular_ As String = ""
        Public Const Todas_VaronIneutro_ As String = "*"
        Public Const AccionNuevo As String = "Nuevo"
        Public Const AccionCancelar As String = "Cancelar"
        Public Const AccionRenglones As String = "Renglones"
        Public Const AccionModificarLista As String = "ModificarLista"
        Public Const AccionReimprimir As String = "Reimprimir"
        Public Const AccionBorrarEntrada As String = "BorrarEntrada"
        Public Const AccionExportarExcel As String = "ExportarExcel"
        Public Const AccionVerPóliza As String = "VerPóliza"
        Public Const AccionVerVenta As String = "VerVenta"
        Public Const AccionDesbloquearSeries As String = "DesbloquearSeries"
        Public Const AccionRecalcularVenta As String = "RecalcularVenta"
        Public Const AccionFacturar As String = "Facturar"
        Public Const AccionPermitirCambioDeCliente As String = "PermitirCambioDeCliente"
        Public Shared ReadOnly DatosCliente() As String = {"Cliente: ", " - ", " RFC: ", ""}
        Public Const ListaDePrecios As String = "Lista de precios: "
        Public Const ParaLlamarExtraerValuacion As String = ""
        Public Const NotasDeDocumento As String = "Ticket "
        Public Const NombreDeTerminal As String = " caja"
        Public Const ListoParaRegistrar As String = "Listo para registrar"
        Public Const PresionePFParaSeriesExtra As String = "Presione F para capturar más series"
        Public Const ClaveNúmerosDeSerie As String = "INVARTSER"
        Public Const PropiedadCódigo As String = "Código"
        Public Const PropiedadNombre As String = "Nombre"
        Public Const CódigoDeClientedEnEfectivo As String = ""
        Public Const ArticuloCodigo As String = "pes_cat="
        Public Const Código As String = "pes_cod"
        Public Const FormatoFechaBD As String = "yyyy-MM-dd HH:mm:ss"
        Public Const DescuentosSucursal As String = "(IFNULL(idsc_suc,'') IN ('','"
        Public Const DescuentosClasificación As String = "')) AND (IFNULL(idsc_clf,'') IN ('','"
        Public Const DescuentosArtículo As String = "')) AND (IFNULL(idsc_art,'') IN ('','"
        Public Const DescuentosTipoCliente As String = "')) AND (IFNULL(idsc_tip,'') IN ('','"
        Public Const DescuentosGiro As String = "')) AND (IFNULL(idsc_gir,'') IN ('','"
        Public Const DescuentosCliente As String = "')) AND ('"
        Public Const DescuentosFechaInicial As String = "' IS NOT NULL) AND (IFNULL(idsc_fch_ini,'1000-01-01') <= '"
        Public Const DescuentosFechaFinal As String = "') AND (IFNULL(idsc_fch_fin,'9999-12-31') >= '"
        Public Const DescuentosCierre As String = "')"
        Public Const DescuentosOrden As String = "idsc_ord"
    End Class
#End Region

End Class
End Namespace
