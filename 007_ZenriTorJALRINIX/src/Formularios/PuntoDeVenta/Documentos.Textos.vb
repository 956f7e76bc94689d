Imports DevComponents.AdvTree
Imports Clientes = ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes

Namespace Formularios.PuntoDeVenta
Partial Public Class Documentos
    ' Ticket window: names its pieces call or read, and the
    ' routines joined to the piece that does the job.

#Region "Lo cargado (Documentos.Proceso.vb, DoWork CargandoInformación) y sus otros nombres"
    ''' <summary>
    ''' The fields from here down hold what the load fills in, and most of the read-only properties
    ''' below simply return one of them under another name. Assigning a field therefore changes what
    ''' every alias of it returns. Nothing is copied, so a reader of any alias sees the current
    ''' field.
    ''' </summary>
    Private Impuestos As Database.Módulos.Generales.Impuestos.Colección
    Private ConfiguraciónInventarios As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
    Private ConfiguraciónVentas As Database.Módulos.Ventas.Configuración.Parámetros.Registro
    Private ConfiguraciónPuntoDeVenta As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
    Private Movimientos As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Colección
    ''' <summary>
    ''' ClientePredeterminado, TicketsClienteGeneral and Empresa all return this field. The
    ''' load-completed handler checks ClientePredeterminado for Nothing before calling Clonar on it
    ''' with Cliente, so a load that leaves this unset skips that step.
    ''' </summary>
    Private ClienteMostrador As Clientes.Registro
    ''' <summary>
    ''' Actual, ClienteInformación and __DatosEmpresa return this same object. After a save, its
    ''' Teléfono1 decides whether the WhatsApp template is sent: an empty first phone sends nothing.
    ''' </summary>
    Private Cliente As Clientes.Registro
    Private ListasDePrecios As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
    ''' <summary>
    ''' This is written only through AsignarTiposDeCambio in this class, which also refreshes the
    ''' exchange-rate button. ImporteCambio hands this same collection to ImprimeTicket.
    ''' </summary>
    Private TiposDeCambio As Database.Módulos.Generales.TiposDeCambio.Colección
    ''' <summary>
    ''' Tipo, TipoDeDocumento, objTipoVenta and ConfiguraciónFactura all return this record. After a
    ''' save, its Reporte picks the sales report and its Código picks the folio series for the next
    ''' remission.
    ''' </summary>
    Private MovimientoVenta As Database.Módulos.Ventas.Configuración.Movimientos.Registro
    ''' <summary>
    ''' ConfiguraciónPago is the only alias of this field. It is a separate record from
    ''' MovimientoVenta, so changing one does not touch the other.
    ''' </summary>
    Private MovimientoVentaEmpresa As Database.Módulos.Ventas.Configuración.Movimientos.Registro
    Private ConfiguraciónParámetrosRestaurante As Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
    ''' <summary>El siguiente folio de ticket de la caja (lo calcula la carga).</summary>
    Private FolioRemisión As String
    ''' <summary>El siguiente folio de la nota (tipo 3) que guarda el ticket; vacío hasta que la carga lo pide.</summary>
    Private FolioFactura As String = ""
    ''' <summary>El nombre del ticket (NombreTicket), vacío mientras nadie lo nombra.</summary>
    Private Referencia As String = ""
    ''' <summary>Cuándo empezó el ticket: el día al que se graba (la fecha de trabajo que vigila el reloj de Documentos.Importes.vb).</summary>
    Private Property FechaHora As Date
        Get
            ' FechaHora has no storage of its own. Both reading and writing go to _FechaDeTrabajo,
            ' so ctxLimpiar_Click's FechaHora = Now moves the working date that the rest of the
            ' form reads.
            Return _FechaDeTrabajo
        End Get
        Set(value As Date)
            _FechaDeTrabajo = value
        End Set
    End Property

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
    ''' <summary>
    ''' Unlike Actual and ClienteInformación, this returns objCliente, not Cliente. The two fields
    ''' can hold different customers.
    ''' </summary>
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
    ''' <summary>
    ''' This has the same target as TicketsClienteGeneral. The Nothing check in the load handler
    ''' guards this property, so it is the one that may be unset after a load.
    ''' </summary>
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
    ''' <summary>La impresión de preparación (restaurantes) lee su reporte de los parámetros de restaurantes.</summary>
    Private ReadOnly Property ConfiguraciónCaja As Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónParámetrosRestaurante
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
    ''' <summary>
    ''' objCaja is the alias the save and cut steps read. Its ParámetrosEspeciales chooses between
    ''' the direct ticket and the sales report, and its ConfiguraciónTicket and ConfiguraciónCorte
    ''' are passed to the printers. Its IniciarFoliaciónDiariamente goes to GetSiguienteCódigo for
    ''' the next ticket code.
    ''' </summary>
    Private ReadOnly Property objCaja As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónPuntoDeVenta
        End Get
    End Property
    ''' <summary>
    ''' This returns the point-of-sale parameters record, the same object as objCaja and
    ''' ConfiguraciónActual.
    ''' </summary>
    Private ReadOnly Property __TipoDeDocumento As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
        Get
            Return ConfiguraciónPuntoDeVenta
        End Get
    End Property
    ''' <summary>
    ''' This returns the inventory parameters record, the same object as objConfiguración and
    ''' ConfiguraciónDetalle.
    ''' </summary>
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
    ''' <summary>
    ''' On load, its PermitirDuplicados and PermitirMultiselección are copied once onto the row
    ''' list. A later change to this record does not reach the list until the next load.
    ''' </summary>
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
    ''' <summary>
    ''' After a save, objTipoVenta.Reporte is the report printed when the register uses the sales
    ''' report for tickets. objTipoVenta.Código is the series passed to Ventas GetSiguienteCódigo.
    ''' </summary>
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
            ' The combo is read on every access, so the result follows the current selection
            ' rather than a stored value. With nothing selected, CType of Nothing gives Nothing.
            ' An item of any other type makes the cast throw.
            Return CType(ctrComboFacturarA.SelectedItem, Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro)
        End Get
    End Property
    Private ReadOnly Property TipoDeMovimiento As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro
        Get
            Return MovimientoSeleccionado
        End Get
    End Property
    ''' <summary>
    ''' The surcharge line reads ImporteAdicional from here, so the surcharge follows whichever
    ''' movement is selected in ctrComboFacturarA when the OtrosUsos1 result arrives.
    ''' </summary>
    Private ReadOnly Property objCargoAdicional As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro
        Get
            Return MovimientoSeleccionado
        End Get
    End Property
    ''' <summary>
    ''' The surcharge step indexes this collection with the article's ImpuestoDeVenta minus 1.
    ''' ImpuestoDeVenta 1 therefore reads the first tax, and 0 or a value above Count throws.
    ''' </summary>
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
    ''' <summary>
    ''' On load, a Count of 0 closes the form. Otherwise this collection becomes cboTipo's
    ''' DataSource.
    ''' </summary>
    Private ReadOnly Property colTiposDocumento As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Colección
        Get
            Return Movimientos
        End Get
    End Property
    ''' <summary>
    ''' SetArtículoAdicional writes objArtículoAdicional and the OtrosUsos1 step reads it back
    ''' through here right away. A Nothing result or an empty Código adds no line.
    ''' </summary>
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
    ''' <summary>
    ''' VendedorInformación and VendedorSeleccionado both return objVendedor, which
    ''' EstablecerVendedor sets.
    ''' </summary>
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
    ''' <summary>La caja de trabajo: el nombre que Load lee del registro de Windows (NombreDeCaja).</summary>
    Private ReadOnly Property Caja As String
        Get
            ' GuardaTicketTemporal stores this as the held ticket's Caja, so held tickets are kept
            ' per register name.
            Return NombreDeCaja
        End Get
    End Property
    ''' <summary>El folio del ticket que se graba: el siguiente de la caja.</summary>
    Private ReadOnly Property ReferenciaUnica As String
        Get
            ' ReferenciaUnica and ObtenerSiguienteFolio return the same field without any query.
            ' SetCódigo is what writes FolioRemisión, while SetFolioRemisión writes FolioFactura.
            Return FolioRemisión
        End Get
    End Property
#End Region

#Region "Textos"
    ''' <summary>Formas de pago SAT que toma el cobro cuando no fue en efectivo.</summary>
    Private Const modTarjeta As String = "04"
    Private Const modTransferencia As String = "03"
    ''' <summary>
    ''' The texts below are shown to the user. NombreFormularioParaMensajes is the caption of the
    ''' warning that MostrarAdvertenciaInversa shows.
    ''' </summary>
    Private Const modPagoMenorAImporteClienteGeneral As String = "Pago menor al importe"
    Private Const modDocumentoYaExiste As String = "Documento existente"
    Private Const modDocumentoYaExisteCódigo As String = "No volver a mostrar este mensaje"
    Private Const modNuevoTicket As String = "Ticket"
    Private Const NombreFormularioParaMensajes As String = "Punto de venta"
    Private Const TiendaNoAsignada As String = "Esta computadora no tiene una caja asignada."
    Private Const NoSePuedeAbrirLaVentana As String = "No se puede abrir la ventana"
    Private Const MensajeVentaSinGuardar As String = "La venta no se ha guardado. ¿Desea salir?"
    ''' <summary>
    ''' GuardaTicketTemporal uses this as the title of its error message whenever saving a held
    ''' ticket throws.
    ''' </summary>
    Private Const ErrorAlLeerTicketsEnMemoria As String = "Error al leer los tickets en memoria"
    ''' <summary>Carpeta del registro de Windows (bajo Aplicación.RegistroWindows.Path) del punto de venta, la que escriben Parámetros y Cancelación.</summary>
    Private Const RegistroEstatico As String = "Punto de Venta"
    Private Const DirectorioRestaurantes As String = "Restaurantes"
    ''' <summary>Valores del registro de Windows de la máquina: la caja, los puertos, las impresoras (los nombres que graba PVTACFGPAR).</summary>
    Private Const RegistroUsuarios As String = "NombreCaja"
    Private Const PuertoDeCorteDeCaja As String = "PuertoCorteDeCaja"
    ''' <summary>
    ''' This is the only value here that is a port name rather than a registry value name.
    ''' </summary>
    Private Const PuertoDeCorteDeCajaPorDefecto As String = "LPT1"
    Private Const PuertoDeAlturaDelDisplay As String = "AlturaDisplay"
    Private Const CarpetaMetaDataPreferida As String = "ImpresoraTickets"
    Private Const CarpetaCorteDeCaja As String = "ImpresoraCortes"
    Private Const EscalaDeVentanaReg As String = "EscalaVentana"
    Private Const EncabezadoGridComoValeReg As String = "_Visible"
    ''' <summary>
    ''' Both backslashes are part of the value, so it goes between two registry path parts with no
    ''' separator added on either side.
    ''' </summary>
    Private Const CarpetaRegEditColumnas As String = "\Columnas\"
    ''' <summary>La impresora de tickets: la carpeta que Load lee (ImpresoraDeTickets).</summary>
    Private ReadOnly Property ImpresoraTickets As String
        Get
            ' The save handler prints a direct ticket only when ImpresoraDeTickets is not empty,
            ' so an empty value turns direct ticket printing off.
            Return ImpresoraDeTickets
        End Get
    End Property
    Private Const constComillas As String = "'"
    ''' <summary>
    ''' constOr closes the quoted value before OR. The next piece must therefore start with a column
    ''' and its own opening quote, for example "a='1" &amp; constOr &amp; "b='2" &amp; constComillas
    ''' giving a='1' OR b='2'.
    ''' </summary>
    Private Const constOr As String = "' OR "
    Private Const constMayorQueCero As String = ">0"
    ''' <summary>
    ''' N2 and N3 are .NET numeric formats with two and three decimals and the current culture's
    ''' group separator. For example, 2.5 gives 2.50 with N2 and 2.500 with N3.
    ''' </summary>
    Private Const NumberFormat As String = "N2"
    Private Const CantidadFormat As String = "N3"
    Private Const FormatoFloat As String = "N2"
    ''' <summary>Encabezados de la lista de renglones, en el orden en que AgregarNodo los llena (AddNewRow).</summary>
    Private Const Cantidad As String = Ventas.Cantidad
    Private Const Artículo As String = Ventas.Unidad
    Private Const Sku As String = Ventas.Artículo
    Private Const CódigoDeBarras As String = Ventas.Descripción
    Private Const Existencia As String = Ventas.SubTotalUnitario
    Private Const Precio As String = Ventas.IvaUnitario
    Private Const Costo As String = Ventas.SubTotalTotal
    Private Const Neto As String = Ventas.Descuento
    Private Const DescuentoPorcentaje As String = Ventas.ImpuestoTotal
    Private Const Descuento As String = Ventas.ISRRetenido
    Private Const IvaPorcentaje As String = Ventas.IVARetenido
    Private Const Iva As String = Ventas.Total
    ''' <summary>
    ''' ColumnaPrecio and ColumnaPrecioLista hold the same text, "Precio", so both name the same
    ''' column.
    ''' </summary>
    Private Const ColumnaCantidad As String = Ventas.Cantidad
    Private Const ColumnaPrecio As String = Ventas.SubTotalUnitario
    Private Const ColumnaPrecioLista As String = Ventas.SubTotalUnitario
    Private Const ColumnaDescuento As String = Ventas.Descuento
    ''' <summary>No hay columna de porcentaje de descuento en la lista: no coincide con ninguna.</summary>
    Private Const ColumnaDescuentoPorcentaje As String = "% Descuento"

    ''' <summary>Los encabezados por lo que guarda cada columna (Documentos.Notas.vb los lee como Ventas.*).</summary>
    Friend Class Ventas
        ''' <summary>
        ''' Every header alias above, SysNameColumnasOp and ConstantesArchivo take their values from
        ''' these constants. Changing one text here changes all of them together, including the XML
        ''' names in ConstantesArchivo.Nombres.
        ''' </summary>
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

    ''' <summary>Los mismos encabezados con los nombres de Documentos.Importes.vb.</summary>
    Private Class SysNameColumnasOp
        ''' <summary>
        ''' Each constant here is one of the Ventas headers under another name. No new header text
        ''' is introduced.
        ''' </summary>
        Public Const Ingresos As String = Ventas.Cantidad
        Public Const IdArtículo As String = Ventas.Artículo
        Public Const Pub As String = Ventas.SubTotalUnitario
        Public Const ImporteIVAUnitario As String = Ventas.IvaUnitario
        Public Const ImporteIVATrasladado As String = Ventas.SubTotalTotal
        Public Const ImporteDescuento As String = Ventas.Descuento
        Public Const TrasladadoIVA_Importe As String = Ventas.ImpuestoTotal
        Public Const EleIsr_Importe As String = Ventas.ISRRetenido
        Public Const EleIva_Importe As String = Ventas.IVARetenido
        Public Const ImporteTotal As String = Ventas.Total
    End Class

    Private Class SysNameCommandKeys
        Public Const F3 As String = "{F3}"
    End Class

    Private Class ValoresPredeterminados
        Public Const TituloMensajeError As String = "Error"
    End Class

    ''' <summary>Textos de Documentos.Estados.vb: nombres de acciones especiales, piezas del WHERE de descuentos (invdesc).</summary>
    Private Class S
        ''' <summary>
        ''' Predeterminado_VarónSingular_ is empty and Todas_VaronIneutro_ is "*", so the two differ
        ''' only in that one character.
        ''' </summary>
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
        ''' <summary>
        ''' As a Shared ReadOnly array, the reference cannot be replaced, but its four elements can
        ''' still be reassigned at run time, unlike the Const strings around it.
        ''' </summary>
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
        ''' <summary>
        ''' The year comes first and the clock runs to 24 hours, so two values formatted this way
        ''' sort as text in the same order as in time.
        ''' </summary>
        Public Const FormatoFechaBD As String = "yyyy-MM-dd HH:mm:ss"
        ''' <summary>
        ''' The discount pieces are joined in declaration order with a value between each pair, and
        ''' each piece closes the quote and parentheses the previous one opened. For example, branch
        ''' 01 and class A give (IFNULL(idsc_suc,'') IN ('','01')) AND (IFNULL(idsc_clf,'') IN
        ''' ('','A')). A discount row whose column is NULL or empty therefore matches any value.
        ''' </summary>
        Public Const DescuentosSucursal As String = "(IFNULL(idsc_suc,'') IN ('','"
        Public Const DescuentosClasificación As String = "')) AND (IFNULL(idsc_clf,'') IN ('','"
        Public Const DescuentosArtículo As String = "')) AND (IFNULL(idsc_art,'') IN ('','"
        Public Const DescuentosTipoCliente As String = "')) AND (IFNULL(idsc_tip,'') IN ('','"
        Public Const DescuentosGiro As String = "')) AND (IFNULL(idsc_gir,'') IN ('','"
        Public Const DescuentosCliente As String = "')) AND ('"
        ''' <summary>
        ''' A missing start date reads as 1000-01-01 and a missing end date as 9999-12-31. A
        ''' discount with no dates thus matches any date, and one with only a start date stays
        ''' open-ended.
        ''' </summary>
        Public Const DescuentosFechaInicial As String = "' IS NOT NULL) AND (IFNULL(idsc_fch_ini,'1000-01-01') <= '"
        Public Const DescuentosFechaFinal As String = "') AND (IFNULL(idsc_fch_fin,'9999-12-31') >= '"
        Public Const DescuentosCierre As String = "')"
        ''' <summary>
        ''' This is the bare column name to sort the matching discounts by. It carries no ORDER BY
        ''' keyword.
        ''' </summary>
        Public Const DescuentosOrden As String = "idsc_ord"
    End Class
#End Region

#Region "Piezas de SQL, nombres del archivo de ticket y del CFDI de la nota de crédito"
    ''' <summary>El puerto de la báscula que Load arma (Documentos.Formulario.vb); el módulo Báscula guarda sólo su nombre.</summary>
    Private PuertoBáscula As ZenriTor.Core.Funciones.PuertoSerial

    ''' <summary>
    ''' Both constants are empty strings.
    ''' </summary>
    Private Class Nulos
        Public Const [String] As String = ""
        Public Const Código As String = ""
    End Class

    ''' <summary>Comienzos de WHERE (columna y operador) de las consultas de Documentos.Proceso.vb, con los nombres reales del esquema.</summary>
    Private Class Tablas
        Public Class Clientes
            ''' <summary>
            ''' CampoCódigo ends with the opening quote, while CampoNombreFiscal ends at the equals
            ''' sign. The caller must add both quotes for the fiscal name but only the closing one
            ''' for the code.
            ''' </summary>
            Public Const CampoCódigo As String = "vcli_cod='"
            Public Const CampoNombreFiscal As String = "vcli_nom_fis="
        End Class
        Public Class Artículos
            ''' <summary>El código del artículo es el que se escanea (invart no tiene otra columna de barras).</summary>
            Public Const CampoCódigoBarras As String = "iart_cod="
            Public Const CampoCódigo As String = "iart_cod="
        End Class
        Public Class ArtículosProveedor
            Public Const CampoCodigoBarras As String = "iart_cod="
        End Class
        Public Class ListaDePrecios
            Public Const CampoNombreDefault As String = "iart_nom"
        End Class
        Public Class TiposDeCambio
            ''' <summary>
            ''' These are bare column names with no operator, unlike the Clientes and Artículos
            ''' pieces.
            ''' </summary>
            Public Const CampoSoloPuntoDeVenta As String = "gtc_pvta"
            Public Const CampoCódigo As String = "gtc_cod"
        End Class
        Public Class Configuración
            Public Const CampoCódigo As String = "vcm_cod="
        End Class
        Public Class Documentos
            ''' <summary>
            ''' These are bare column names, so the caller appends the comparison, for example one
            ''' of the ConstantesArchivo comparators.
            ''' </summary>
            Public Const CampoFecha As String = "pvdoc_fch"
            Public Const CampoCaja As String = "pvdoc_caj"
            Public Const CampoCódigo As String = "pvdoc_suc"
        End Class
        Public Class Pagos
            Public Const CampoFecha As String = "pvefe_fch"
            Public Const CampoCorte As String = "pvefe_caj"
            Public Const CampoCódigo As String = "pvefe_suc"
        End Class
    End Class

    ''' <summary>Lo que Documentos.Proceso.vb lee de Constantes (su alias apunta aquí): comparadores, nombres del archivo de ticket.</summary>
    Friend Class ConstantesArchivo
        Public Const Comillas As String = "'"
        Public Const CampoCódigo As String = "iart_cod='"
        ''' <summary>
        ''' Each comparator ends with an opening quote. The caller appends the value and then
        ''' Comillas, for example "pvdoc_fch" &amp; GreatherEqualThan &amp; text &amp; Comillas.
        ''' </summary>
        Public Const EqualsThan As String = "='"
        Public Const GreatherEqualThan As String = ">='"
        Public Const GreatherThan As String = ">'"
        Public Const LessEqualThan As String = "<='"
        ''' <summary>
        ''' This is the same pattern as S.FormatoFechaBD, so dates built from either constant
        ''' compare alike.
        ''' </summary>
        Public Const FormatoDeFechaParaMySql As String = "yyyy-MM-dd HH:mm:ss"
        ''' <summary>El nombre fiscal del cliente de mostrador.</summary>
        Public Const NombreDefaultClientes As String = "PUBLICO EN GENERAL"
        ''' <summary>
        ''' Both nested Nulos constants and ValoresDefault.Código are empty strings.
        ''' </summary>
        Public Class Nulos
            Public Const Código As String = ""
            Public Const [String] As String = ""
        End Class
        Public Class ValoresDefault
            Public Const Código As String = ""
        End Class
        Public Class NombresRegistroWindows
            Public Const Restaurante As String = "Restaurante"
        End Class
        ''' <summary>Encabezados de la lista de renglones que lee la importación.</summary>
        Public Class Columnas
            Public Const Artículo As String = Ventas.Artículo
            Public Const Cantidad As String = Ventas.Cantidad
            Public Const Nombre As String = Ventas.Descripción
        End Class
        ''' <summary>Nombres de nodos y atributos del archivo: los que escribe ObtenerDatosXML (Documentos.Notas.vb).</summary>
        Public Class Nombres
            ''' <summary>
            ''' Cantidad, Artículo, Nombre, Descuento, Total and Precio take Ventas header texts.
            ''' Renaming a header therefore also renames the attributes that ObtenerDatosXML writes
            ''' and the import reads.
            ''' </summary>
            Public Const Parámetros As String = "Parámetros"
            Public Const CódigoMovimiento As String = "Movimiento"
            Public Const Cliente As String = "Clientes"
            Public Const CódigoCliente As String = "Código"
            Public Const NombreFiscal As String = "NombreFiscal"
            Public Const Detalle As String = "Artículos"
            Public Const Cantidad As String = Ventas.Cantidad
            Public Const CodigoAlmacen As String = "Almacén"
            Public Const Artículo As String = Ventas.Artículo
            Public Const Nombre As String = Ventas.Descripción
            Public Const Tipo As String = "Tipo"
            Public Const Descuento As String = Ventas.Descuento
            Public Const CostoPromedio As String = "CostoPromedio"
            Public Const Fecha As String = "Fecha"
            Public Const Total As String = Ventas.Total
            Public Const PrecioCompraFinal As String = "PrecioCompraFinal"
            Public Const Serie As String = "Serie"
            Public Const Precio As String = Ventas.SubTotalUnitario
        End Class
    End Class

    Private Class NombreAtributos
        ''' <summary>
        ''' This has the same text as ConstantesArchivo.Nombres.Tipo.
        ''' </summary>
        Public Const Tipo As String = "Tipo"
    End Class

    ''' <summary>Claves SAT de la nota de crédito por diferencia (Documentos.Notas.vb).</summary>
    Private Class CFDIPorDefinir
        Public Class MétodoDePago
            Public Const Diferencias As String = "PPD"
        End Class
        Public Class FormaDePago
            Public Const CréditoMercantil As String = "99"
        End Class
        Public Const UsoPorDefinir As String = "P01"
        Public Class Unidad
            Public Const PorDefinir As String = "ACT"
        End Class
        Public Class Artículo
            Public Const PorDefinir As String = ""
        End Class
    End Class
#End Region


#Region "Otros nombres de lo cargado"
    ''' <summary>El cliente que es la empresa misma: el de mostrador.</summary>
    Private ReadOnly Property Empresa As Clientes.Registro
        Get
            Return ClienteMostrador
        End Get
    End Property

    ''' <summary>La columna de pvtatem de un campo (sin campo: la sucursal), como la piden las consultas de tickets en espera.</summary>
    Private Function Campos(Of T)(Optional Campo As Database.Módulos.PuntoDeVenta.Temporales.Registro.CamposEnum = Database.Módulos.PuntoDeVenta.Temporales.Registro.CamposEnum.Sucursal) As String
        ' The result comes from Temporales.Registro.Columna for the given field. Called with no
        ' argument, the field is Sucursal.
        Return Database.Módulos.PuntoDeVenta.Temporales.Registro.Columna(Campo)
    End Function

    ''' <summary>Lo que Documentos.TipoDeMovimiento.vb lee de Constantes (su alias apunta aquí).</summary>
    Friend Class ConstantesCaptura
        ''' <summary>
        ''' These are Shared ReadOnly because their values come from Módulos.Constantes members.
        ''' ClienteAlMenudeo can be a Const only because a Const initializer must itself be a
        ''' constant expression.
        ''' </summary>
        Public Shared ReadOnly MensajeCargandoInformación As String = Módulos.Constantes.MensajeCargandoInformación
        Public Shared ReadOnly MensajeEsperandoNombreReferencia As String = Módulos.Constantes.MensajeEsperandoNombreReferencia
        Public Shared ReadOnly MensajeEsperandoSelección As String = Módulos.Constantes.MensajeEsperandoSelección
        Public Shared ReadOnly ParámetrosEspeciales_INVART_VenderPrecioCero As String = Módulos.Constantes.ParámetrosEspeciales_INVART_VenderPrecioCero
        Public Const Vacío As String = ""
        Public Const ClienteAlMenudeo As String = Módulos.Constantes.ClienteAlMenudeo
        Public Class PuntoDeVenta
            ''' <summary>Acciones especiales de la captura del ticket (la lista del usuario nombra las negadas).</summary>
            Public Class EspecialesDocumentos
                ''' <summary>
                ''' These are the names the user's special-action list uses for denied capture
                ''' actions.
                ''' </summary>
                Public Const BloquearAsignar As String = "BloquearAsignar"
                Public Const BloquearCliente As String = "BloquearCliente"
                Public Const BloquearDescuento As String = "BloquearDescuento"
                Public Const BloquearRecuperar As String = "BloquearRecuperar"
                Public Const ClienteAlMenudeo As String = "ClienteAlMenudeo"
                Public Const EliminarSinAutorización As String = "EliminarSinAutorización"
                Public Const PermitirFracciones As String = "PermitirFracciones"
                Public Const VenderPrecioCero As String = "VenderPrecioCero"
            End Class
        End Class
    End Class
#End Region

#Region "Rutinas llamadas y nunca escritas, unidas a la pieza que hace el trabajo"
    ''' <summary>
    ''' This is written only by ÚltimoRegistro in this class.
    ''' </summary>
    Private objÚltimoRegistro As Database.Módulos.PuntoDeVenta.Documentos.Registro

    ''' <summary>Las listas de precios por número (el cliente guarda el suyo, empezando en 1).</summary>
    Private ReadOnly Property ListaDePrecios As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
        Get
            Return ListasDePrecios
        End Get
    End Property
    Private ReadOnly Property Sesion As Database.Módulos.Generales.Usuarios.Registro
        Get
            ' This reads the global working user on every access, not a copy kept by the form.
            ' PermitirTomarTemporal compares against the same global's Código.
            Return Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo
        End Get
    End Property
    ''' <summary>Las retenciones de Documentos.Importes.vb se toman del cliente del ticket (lo único que las tiene).</summary>
    Private ReadOnly Property __DatosEmpresa As Clientes.Registro
        Get
            ' This is the same object as Cliente, so retentions follow whichever customer the
            ' ticket currently has.
            Return Cliente
        End Get
    End Property
    Private ReadOnly Property _SerialPort As ZenriTor.Core.Funciones.PuertoSerial
        Get
            ' This returns objPuertoSerial, a field separate from PuertoBáscula.
            Return objPuertoSerial
        End Get
    End Property
    Private ReadOnly Property abjRenglonesPreparación As List(Of Módulos.Restaurantes.RenglonesPreparación)
        Get
            ' This returns the list object itself, so a caller that adds to it changes
            ' renglonesPreparación.
            Return renglonesPreparación
        End Get
    End Property
    ''' <summary>Los tipos de cambio con que se imprime el ticket (último argumento de ImprimeTicket).</summary>
    Private ReadOnly Property ImporteCambio As Database.Módulos.Generales.TiposDeCambio.Colección
        Get
            Return TiposDeCambio
        End Get
    End Property
    ''' <summary>El tipo de la nota de crédito por diferencia (ventas).</summary>
    Private ReadOnly Property TipoNotaDeCréditoPorDiferencia As Database.Módulos.Ventas.Configuración.Movimientos.Registro
        Get
            ' Each access builds a new record with only Código set and every other member at its
            ' default. Changes made to one read are not seen by the next.
            Return New Database.Módulos.Ventas.Configuración.Movimientos.Registro With {.Código = Database.Módulos.Ventas.Documentos.Constantes.TipoNotaDeCrédito}
        End Get
    End Property

    ''' <summary>
    ''' Pregunta si sigue a pesar de la advertencia (pago menor al importe, etc.): True sólo si el usuario dice Sí.
    ''' </summary>
    Private ReadOnly Property MostrarAdvertenciaInversa As Boolean
        Get
            ' Every read shows the dialog again, so reading the property twice asks twice. The
            ' default button is the second one (No), so pressing Enter returns False.
            Return MessageBox.Show(Me, Módulos.Constantes.PagoMenorAImporteCliente, NombreFormularioParaMensajes, MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes
        End Get
    End Property

    ''' <summary>El estado de la pantalla según FormularioAcción (Documentos.Estados.vb).</summary>
    Private Sub CambiaEstatus()
        CambiarEstado()
    End Sub
    ''' <summary>
    ''' The load and save handlers set FormularioAcción to Limpiar and then to Nuevo, calling this
    ''' after each. CambiarEstado thus runs twice, in that order.
    ''' </summary>
    Private Sub ActualizarFormulario()
        CambiarEstado()
    End Sub
    Private Sub CargarMostrar()
        CambiarEstado()
    End Sub
    Private Sub CargarDetalles()
        CambiarEstado()
    End Sub

    ''' <summary>Termina la edición de una celda de la lista de renglones (las opciones no cambian nada más).</summary>
    Private Sub CancelarEdición(ParamArray Opciones() As Boolean)
        ctrDgvDetalles.SelectedNode = ctrDgvDetalles.SelectedNode
    End Sub

    Private Sub ÚltimoRegistro(Registro As Database.Módulos.PuntoDeVenta.Documentos.Registro)
        objÚltimoRegistro = Registro
    End Sub

    Private Function ObtenerSiguienteFolio() As String
        ' No query is made: this returns what SetCódigo last stored, or Nothing before anything
        ' has been stored.
        Return FolioRemisión
    End Function

    ''' <summary>Los tipos de cambio del punto de venta: su botón sirve sólo si hay alguno.</summary>
    Private Sub CambiarEstadoMonedas()
        ' AndAlso skips Count when the collection is Nothing, so an unset collection disables the
        ' button instead of throwing. An empty one disables it too.
        ButtonPVTiposDeCambio.Enabled = TiposDeCambio IsNot Nothing AndAlso TiposDeCambio.Count > 0
    End Sub

    Private Sub AsignarTiposDeCambio(Colección As Database.Módulos.Generales.TiposDeCambio.Colección)
        ' The field is assigned before the button is refreshed, because CambiarEstadoMonedas reads
        ' the field rather than the argument.
        TiposDeCambio = Colección
        CambiarEstadoMonedas()
    End Sub

    ''' <summary>Recalcula los importes del renglón (o de todos con -1) y los totales (Documentos.Importes.vb).</summary>
    Private Sub CalcularTotales(Renglón As Integer)
        Documentos_CargarImpuestoDeVenta(Renglón)
    End Sub
    Private Sub tvwDetalles_AfterNodeInsertOrDeleteOrExpandCollapse(Renglón As Integer)
        CalcularTotales(Renglón)
    End Sub
    Private Sub ActualizarResumen()
        __ResumenMovimientos()
    End Sub

    Private Sub tvwDetalles_SelectedIndexChanged(sender As Object, e As EventArgs)
        dtgDetalle_SelectionChanged(sender, e)
    End Sub

    ''' <summary>Lleva el foco a la caja de captura y selecciona su contenido.</summary>
    Private Sub ControlCaptura_Enter(sender As Object, e As EventArgs)
        Dim Control = TryCast(sender, Control)
        ' A sender that is not a Control yields Nothing from TryCast, and a control that cannot
        ' take focus is left alone.
        If Control Is Nothing OrElse Not Control.CanFocus Then Exit Sub
        Control.Focus()
        ' Only text boxes get their contents selected; any other control just receives focus.
        If TypeOf Control Is TextBoxBase Then CType(Control, TextBoxBase).SelectAll()
    End Sub
    Private Sub Control_Enter(sender As Object, e As EventArgs)
        ControlCaptura_Enter(sender, e)
    End Sub
    Private Sub txtCantidad_GotFocus(sender As Object, e As EventArgs)
        ControlCaptura_Enter(sender, e)
    End Sub

    ''' <summary>Deja seleccionado el renglón actual (el último si no hay ninguno).</summary>
    Private Sub BuscarNodoActual()
        ' Nothing changes when a row is already selected or the list is empty. With three rows and
        ' no selection, Nodes(2), the last one, is selected.
        If ctrDgvDetalles.SelectedNode Is Nothing AndAlso ctrDgvDetalles.Nodes.Count > 0 Then
            ctrDgvDetalles.SelectedNode = ctrDgvDetalles.Nodes(ctrDgvDetalles.Nodes.Count - 1)
        End If
    End Sub

    ''' <summary>El artículo escogido en la caja de búsqueda entra como renglón con la cantidad capturada (Documentos.Estados.vb).</summary>
    Private Sub txtArtículo_RegistroSeleccionado(sender As Object, Registro As Object)
        ' Only inventory article records go on. The record itself is not passed: the GetArtículo
        ' step stores it in txtArtículo.RegistroSeleccionado before calling here.
        If Registro Is Nothing OrElse Not TypeOf Registro Is Database.Módulos.Inventarios.Artículos.Registro Then Exit Sub
        AgregarArtículo()
    End Sub
    Private Sub objBuscarPorCódigo_RegistroSeleccionado(sender As Object, Registro As Object)
        txtArtículo_RegistroSeleccionado(sender, Registro)
    End Sub

    Private Function AgregarRenglón(Cantidad As Double, UnidadDeVenta As String, Código As String, Nombre As String, Precio As Double,
                                    Impuestos As Double, Importe As Double, Descuento As Double, IVARetenido As Double, ISRRetenido As Double,
                                    Neto As Double, Total As Double, objArtículo As Database.Módulos.Inventarios.Artículos.Registro,
                                    Optional GetImportes As Boolean = False) As DevComponents.AdvTree.Node
        ' AgregarRenglón and AgregarRegistro forward their arguments unchanged and in the same
        ' order. Positional callers must keep Descuento, IVARetenido, ISRRetenido and Neto in this
        ' order.
        Return AgregarNodo(Cantidad, UnidadDeVenta, Código, Nombre, Precio, Impuestos, Importe, Descuento, IVARetenido, ISRRetenido, Neto, Total, objArtículo, GetImportes)
    End Function
    Private Function AgregarRegistro(Cantidad As Double, UnidadDeVenta As String, Código As String, Nombre As String, Precio As Double,
                                     Impuestos As Double, Importe As Double, Descuento As Double, IVARetenido As Double, ISRRetenido As Double,
                                     Neto As Double, Total As Double, objArtículo As Database.Módulos.Inventarios.Artículos.Registro,
                                     Optional GetImportes As Boolean = False) As DevComponents.AdvTree.Node
        Return AgregarNodo(Cantidad, UnidadDeVenta, Código, Nombre, Precio, Impuestos, Importe, Descuento, IVARetenido, ISRRetenido, Neto, Total, objArtículo, GetImportes)
    End Function

    Private Function ValidarExistencias(Artículo As Database.Módulos.Inventarios.Artículos.Registro, Cantidad As Double, Descripción As String) As Boolean
        ' Both checks call the same __ValidarExistencia, so they always agree.
        Return __ValidarExistencia(Artículo, Cantidad, Descripción)
    End Function
    Private Function VerificarExistencia(Artículo As Database.Módulos.Inventarios.Artículos.Registro, Cantidad As Double, Descripción As String) As Boolean
        Return __ValidarExistencia(Artículo, Cantidad, Descripción)
    End Function
    Private Function SolicitarAutorización() As Boolean
        Return __ValidarClavesDeSeguridad()
    End Function
    Private Function PermitirTomarTemporal(Usuario As String) As Boolean
        ' This returns True only when Usuario equals the current working user's code.
        Return Usuario = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Código
    End Function

    ''' <summary>Limpia el ticket: sin renglones, cantidad 1, caja del artículo vacía, nueva hora del ticket.</summary>
    Private Sub ctxLimpiar_Click(sender As Object, e As EventArgs)
        ' The rows are removed before __ResumenMovimientos runs, so the summary is recalculated
        ' over an empty list.
        ctrDgvDetalles.Nodes.Clear()
        txtCantidad.Value = 1
        txtArtículo.Text = ""
        ' Clearing the stored selection keeps the previous article from being reused by the next
        ' selection handler.
        txtArtículo.RegistroSeleccionado = Nothing
        ' With Referencia empty, GuardaTicketTemporal names the next held ticket after
        ' FolioRemisión.
        Referencia = ""
        FechaHora = Now
        __ResumenMovimientos()
    End Sub
    Private Sub ctxEncabezadoColumna_Click(sender As Object, e As EventArgs)
        CambiarVisibilidad(sender, e)
    End Sub
    Private Sub btnCliente_Click(sender As Object, e As EventArgs)
        ' Both handlers ignore sender and always pass ButtonBuscarCliente, so the result is the
        ' same whichever control raised the click. On load, btnCliente_Click is called directly
        ' unless AccionesEspeciales contains the checked entry.
        ToolStripButtonAcciones_Click(ButtonBuscarCliente, e)
    End Sub
    Private Sub BotónBuscarCliente_Click(sender As Object, e As EventArgs)
        ToolStripButtonAcciones_Click(ButtonBuscarCliente, e)
    End Sub

    Private Function XMLNuevo() As ZenriTor.Core.Funciones.XML
        Return ObtenerDatosXML()
    End Function
    Private Function XMLNoVacía(Información As String) As Boolean
        ' Whitespace counts as empty, so "   " returns False just as Nothing does.
        Return Not String.IsNullOrWhiteSpace(Información)
    End Function
    Private Sub PonerReferencia()
        TextBoxEditarNombre.Text = Referencia
    End Sub
    ''' <summary>La nota del ticket a la fecha (Documentos.Notas.vb).</summary>
    Private Function GenerarCódigoParaControlDeFolios(Fecha As Date) As Database.Módulos.Ventas.Documentos.Registro
        Return DetalleMovimiento(Fecha)
    End Function

    Private Sub SetCódigo(Folio As String)
        ' FolioRemisión starts as Nothing. VB's = treats Nothing and "" as equal, so the save
        ' handler's FolioRemisión = "" test holds until a folio is stored here.
        FolioRemisión = Folio
    End Sub
    Private Sub SetFolioRemisión(Folio As String)
        ' This writes FolioFactura, not FolioRemisión.
        FolioFactura = Folio
    End Sub
    Private Sub SetArtículoAdicional(Artículo As Database.Módulos.Inventarios.Artículos.Registro)
        objArtículoAdicional = Artículo
    End Sub
    Private Sub EstablecerVendedor(Vendedor As Database.Módulos.Ventas.Vendedores.Registro)
        objVendedor = Vendedor
    End Sub
    Private Sub EstablecerTipoDeMovimiento(Movimiento As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro)
        objTipoDocumento = Movimiento
    End Sub
#End Region

    ''' <summary>WHERE de los tickets en espera de la sucursal y la caja (pvtatem).</summary>
    Private Const WhereTemporalesSucursal As String = "pvtem_suc='"
    ''' <summary>
    ''' The three pieces join around the branch and register values. For example, branch 01 and
    ''' register CAJA1 give pvtem_suc='01' AND pvtem_caj='CAJA1'.
    ''' </summary>
    Private Const WhereTemporalesTienda As String = "' AND pvtem_caj='"
    Private Const WhereTemporalesFin As String = "'"

    ''' <summary>
    ''' Guarda el ticket en captura como ticket en espera (pvtatem: sucursal, caja, nombre y los renglones en XML, como
    ''' los escribe ObtenerDatosXML). False si no se pudo (el cierre se cancela).
    ''' </summary>
    Private Function GuardaTicketTemporal() As Boolean
        Try
            Dim Temporal As New Database.Módulos.PuntoDeVenta.Temporales.Registro
            ' The branch comes from the global working branch and the register from Caja.
            Temporal.Sucursal = Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código
            Temporal.Caja = Caja
            ' With no name set, the held ticket takes the current folio. Referencia empty and
            ' FolioRemisión 120 gives the name 120, and any non-empty Referencia wins over the
            ' folio.
            Temporal.Nombre = If(Referencia = "", FolioRemisión, Referencia)
            ' The rows go in as the text form of the XML built by ObtenerDatosXML.
            Temporal.Información = ObtenerDatosXML().ToString
            Temporal.AddRecord()
            Return True
        Catch ex As Exception
            Módulos.Mensajes.Show(ex.Message, Me, ErrorAlLeerTicketsEnMemoria, True)
            Return False
        End Try
    End Function

    ''' <summary>El reporte del ticket: su impresión (Documentos.Proceso.vb).</summary>
    Private Sub GenerarReporteTickets()
        ' This prints the ticket; no report is built in this method itself.
        ImprimirTicket()
    End Sub

#Region "Acciones especiales (las que el usuario tiene negadas)"
    ''' <summary>
    ''' These values are plain names with no prefix. Some differ only by a suffix, such as
    ''' VentanaPrevio and VentanaPrevioEnviarEmail.
    ''' </summary>
    Private Const AccionEsp_PuntoDeVenta_Documentos_VentanaPrevio As String = "VentanaPrevio"
    Private Const AccionEsp_PuntoDeVenta_Documentos_VentanaPrevioEnviarEmail As String = "VentanaPrevioEnviarEmail"
    Private Const AccionEsp_PuntoDeVenta_Documentos_VentanaPrevioEnviarWhatsapp As String = "VentanaPrevioEnviarWhatsapp"
    Private Const AccionEsp_PuntoDeVenta_Documentos_VentanaImprimir As String = "VentanaImprimir"
    Private Const AccionEsp_PuntoDeVenta_Documentos_VentanaLimpiar As String = "VentanaLimpiar"
    Private Const AccionEsp_PuntoDeVenta_Documentos_VentanaEliminarComprobanteNoFiscal As String = "VentanaEliminarComprobanteNoFiscal"
    Private Const AccionEsp_PuntoDeVenta_Documentos_VentanaEliminarComprobanteFiscal As String = "VentanaEliminarComprobanteFiscal"
    Private Const AccionEsp_PuntoDeVenta_Documentos_VentanaEliminarComprobanteFiscal2 As String = "VentanaEliminarComprobanteFiscal2"
    Private Const AccionEsp_PuntoDeVenta_Documentos_CorteDeCaja As String = "CorteDeCaja"
    Private Const AccionEsp_PuntoDeVenta_Documentos_GenerarCorteDeCaja As String = "GenerarCorteDeCaja"
    Private Const AccionEsp_PuntoDeVenta_Documentos_VentanaCorteDeCaja As String = "VentanaCorteDeCaja"
    Private Const AccionEsp_PuntoDeVenta_Documentos_VentanaMovimientoDeSdoAFavor As String = "VentanaMovimientoDeSdoAFavor"
    Private Const AccionEsp_PuntoDeVenta_Documentos_VentanaPruebasDeCancelación As String = "VentanaPruebasDeCancelación"
    Private Const AccionEsp_PuntoDeVenta_Documentos_ForzarCerrarProceso As String = "ForzarCerrarProceso"
    Private Const AccionEsp_PuntoDeVenta_Documentos_CapturaEditarUsuario As String = "CapturaEditarUsuario"
    Private Const AccionEsp_PuntoDeVenta_Documentos_CapturaCambiarLista As String = "CapturaCambiarLista"
    Private Const AccionEsp_PuntoDeVenta_Documentos_ArticulosVentanaBuscar As String = "ArticulosVentanaBuscar"
    Private Const AccionEsp_PuntoDeVenta_Documentos_CapturaEditarCheckBoxExistencia As String = "CapturaEditarCheckBoxExistencia"
    Private Const AccionEsp_PuntoDeVenta_Documentos_CapturaEditarCheckBoxPrecioIvaIncluido As String = "CapturaEditarCheckBoxPrecioIvaIncluido"
    Private Const AccionEsp_PuntoDeVenta_Documentos_CerrarSinGuardarTicket As String = "CerrarSinGuardarTicket"
#End Region

End Class
End Namespace

Namespace Formularios.PuntoDeVenta
    ''' <summary>El folio escrito en una caja de texto como número (Documentos.Notas.vb: TextBox3.Text.Entero).</summary>
    Friend Module DocumentosExtensiones
        <System.Runtime.CompilerServices.Extension>
        Friend Function Entero(Texto As String) As Integer
            Dim Valor As Integer
            ' When parsing fails, TryParse leaves Valor at 0. Empty text, Nothing, "12a" and a
            ' number too large for Integer all give 0, so 0 cannot be told apart from a failed
            ' parse. Surrounding spaces are allowed, so " 42 " gives 42.
            Integer.TryParse(Texto, Valor)
            Return Valor
        End Function
    End Module
End Namespace
