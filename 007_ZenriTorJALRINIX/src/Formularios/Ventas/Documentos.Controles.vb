Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports ZenriTor.Core.Forms.Controles

Namespace Formularios.Ventas
Partial Public Class Documentos

    ' Ventas Documentos (007): Documentos.designer.vb crea los controles (sus nombres, desordenados,
    ' no dicen el dato: se leen por su lugar en la pantalla y su tipo); Documentos.vb y
    ' Documentos.Declaraciones.designer.vb declaran otra generación de nombres y las piezas
    ' .Formulario, .Estados, .Detalle, .AccionesYPartidas, .EventosControles, .BarraDeHerramientas,
    ' .SegundoPlano y .Resultados usan siete más.
    ' Aquí se declaran los controles que crea el Designer y cada nombre de las piezas se une
    ' (UneControles, tras InitializeComponent) al control del Designer que ocupa su lugar: una sola
    ' copia de cada control.

    ' Controles que crea Documentos.designer.vb sin declararlos.
    Friend WithEvents ShadowPanel20 As ShadowPanel
    Friend WithEvents ShadowPanel2 As PanelEx
    Friend WithEvents btnInfo As LabelX
    Friend WithEvents btnClose As ButtonX
    Friend WithEvents btnEdit As ButtonX
    Friend WithEvents PageHeader As SpecialComboBoxX
    Friend WithEvents zzCliente As SearchTextBoxX
    Friend WithEvents ShadowPanel1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtPersonal As SearchTextBoxX
    Friend WithEvents dtpFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrFłashLabelX1 As FlashLabelX
    Friend WithEvents xxObservaciones As DoubleInput
    Friend WithEvents zzDeclaranteElectronico As SearchTextBoxX
    Friend WithEvents zzPersonal As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents yyTotalDescuento As DoubleInput
    Friend WithEvents btnFiltrarCliente As ButtonX
    Friend WithEvents btnOrdenar As ButtonX
    Friend WithEvents DetailDocuments As CaptureGrid
    Friend WithEvents ElementStyle1 As ElementStyle
    Friend WithEvents yySubTotal As DoubleInput
    Friend WithEvents yyTipoCambio As DoubleInput
    Friend WithEvents xxTipoCambio As DoubleInput
    Friend WithEvents yySuma1 As DoubleInput
    Friend WithEvents xxSuma1 As DoubleInput
    Friend WithEvents yyTotal As DoubleInput
    Friend WithEvents LabelX20 As LabelX
    Friend WithEvents LabelX21 As LabelX
    Friend WithEvents LabelX23 As LabelX
    Friend WithEvents LabelX24 As LabelX
    Friend WithEvents LabelX26 As LabelX
    Friend WithEvents LabelX29 As LabelX
    Friend WithEvents LabelX30 As LabelX
    Friend WithEvents LabelX31 As LabelX
    Friend WithEvents LabelX32 As LabelX
    Friend WithEvents LabelX33 As LabelX
    Friend WithEvents LabelX34 As LabelX
    Friend WithEvents LabelX228 As LabelX
    Friend WithEvents backgroundworkerSearch As SpecialBackgroundWorker
    Friend WithEvents popupItem2 As ButtonItem
    Friend WithEvents PopupItem3 As ButtonItem
    Friend WithEvents PopupItem1 As ButtonItem
    Friend WithEvents popupItem4 As ButtonItem
    Friend WithEvents buttonItem1 As ButtonItem

    ' Nombres de las piezas (se unen en UneControles).
    ' Tipo de documento.
    Friend WithEvents ctrComboBoxClient As SpecialComboBoxX
    Friend WithEvents cmbTipoDocumento As SpecialComboBoxX
    Friend WithEvents cmbTipoMovimientos As SpecialComboBoxX
    Friend WithEvents ctrComboBoxTipoDocumento As SpecialComboBoxX
    Friend WithEvents ddlDocumento As SpecialComboBoxX
    Friend WithEvents ctrComboBoxEx As SpecialComboBoxX
    ' Folio.
    Friend WithEvents ctrMovimiento As SearchTextBoxX
    Friend WithEvents ctrTextBoxFolio As SearchTextBoxX
    Friend WithEvents ctrConsecutivo As SearchTextBoxX
    Friend WithEvents txtFolio As SearchTextBoxX
    Friend WithEvents ctrTextBoxExClave As SearchTextBoxX
    ' Cliente y su nombre.
    Friend WithEvents ctrTextBoxClientes As SearchTextBoxX
    Friend WithEvents ctrTextBoxCliente As SearchTextBoxX
    Friend WithEvents ctrTextBoxClientCode As SearchTextBoxX
    Friend WithEvents cbClientes As SearchTextBoxX
    Friend WithEvents ctrSearchTextBoxXCliente As SearchTextBoxX
    Friend WithEvents txtCliente As SearchTextBoxX
    Friend WithEvents objCliente As SearchTextBoxX
    Friend WithEvents ctrTextBoxBusiness As DevComponents.DotNetBar.Controls.TextBoxX
    ' Fecha y estatus.
    Friend WithEvents ctrSpecialDateTimeFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents dtpFechaEmision As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents dtFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrSuperLabelStatusDocumento As FlashLabelX
    ' Renglón en captura: cantidad, artículo, descripción, precio.
    Friend WithEvents nudCantidad As DoubleInput
    Friend WithEvents txtCantidad As DoubleInput
    Friend WithEvents ctrVendedor As SearchTextBoxX
    Friend WithEvents ctrTextBoxArticulo As SearchTextBoxX
    Friend WithEvents ctrComboBoxExArticulos As SearchTextBoxX
    Friend WithEvents cbArtículos As SearchTextBoxX
    Friend WithEvents txtArtículo As SearchTextBoxX
    Friend WithEvents ctrSearchTextBoxXConcepto As SearchTextBoxX
    Friend WithEvents txtClave As SearchTextBoxX
    Friend WithEvents txtDescripción As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtArtículoClasificación As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents nudPrecio As DoubleInput
    Friend WithEvents txtPrecio As DoubleInput
    Friend WithEvents ctrTextBoxExPrecio As DoubleInput
    ' Botones del renglón: agregar/editar (ctrAgregarDescuento), quitar/importe/comentario (ctrAgregarComentario).
    Friend WithEvents ctrButtonAgregarRenglon As ButtonX
    Friend WithEvents btnEditarRenglón As ButtonX
    Friend WithEvents ctrButtonQuitarUnRenglon As ButtonX
    Friend WithEvents ctrSpeedButtonEliminarRenglones As ButtonX
    Friend WithEvents btnModificarImporte As ButtonX
    Friend WithEvents ctrToolItemCancel As ButtonX
    ' Renglones del documento.
    Friend WithEvents advátNodos As CaptureGrid
    Friend WithEvents ctrGrid As CaptureGrid
    Friend WithEvents tvPartidas As CaptureGrid
    Friend WithEvents ctrAdvTreeDetalleDocumento As CaptureGrid
    Friend WithEvents grdGrid As CaptureGrid
    Friend WithEvents grdTable As CaptureGrid
    Friend WithEvents ctrNodeColumnValue As CaptureGrid
    Friend WithEvents ctrListView As CaptureGrid
    ' Totales: subtotal | descuento | impuesto | ISR retenido | IVA retenido | total.
    Friend WithEvents nudSubTotal As DoubleInput
    Friend WithEvents dblSubTotal As DoubleInput
    Friend WithEvents ctrTextBoxSubTotalGeneral As DoubleInput
    Friend WithEvents ctrTextBoxSubtotal As DoubleInput
    Friend WithEvents nudDescuentoPorcentual As DoubleInput
    Friend WithEvents dblDescuento As DoubleInput
    Friend WithEvents ctrTextBoxDescuentoGeneral As DoubleInput
    Friend WithEvents ctrSpecialValueDescuentoDocumento As DoubleInput
    Friend WithEvents nudImpuestoTrasladado As DoubleInput
    Friend WithEvents lblImpuesto As DoubleInput
    Friend WithEvents ctrTextBoxImpuestoGeneral As DoubleInput
    Friend WithEvents nudImpuestoRetenidoISR As DoubleInput
    Friend WithEvents lblISRRetenido As DoubleInput
    Friend WithEvents ctrTextBoxRetIsrGeneral As DoubleInput
    Friend WithEvents nudImpuestoRetenidoIVA As DoubleInput
    Friend WithEvents lblIVARetenido As DoubleInput
    Friend WithEvents ctrTextBoxRetIvaGeneral As DoubleInput
    Friend WithEvents nudGranTotal As DoubleInput
    Friend WithEvents dblTotal As DoubleInput
    Friend WithEvents ctrTextBoxTotalGeneral As DoubleInput
    ''' <summary>Donde acaba la rejilla: la fila de los totales.</summary>
    Friend ctrPanelTotales As Control
    ' Barras, menús y trabajo de fondo.
    Friend WithEvents bgwSlave As SpecialBackgroundWorker
    Friend WithEvents ctrPanelRenglones As Control
    ''' <summary>Las opciones de grabar (Documentos.EventosControles la enciende cuando se puede grabar): el botón Grabar de la barra.</summary>
    Friend WithEvents ctrRibbonBarOpciones As ButtonItem
    Friend WithEvents ctrToolBarSpItemSave As ButtonX
    Friend WithEvents ctrToolBarSpItemClose As ButtonX
    Friend WithEvents mnuListaColumnas As ButtonItem
    Friend WithEvents ctrButtonItemColumnas As ButtonItem
    Friend WithEvents ctrComboImprimir As ButtonItem
    Friend WithEvents ctrSpeedButtonHistóricoFiscal As ButtonItem
    ' Cargar los renglones de otro documento: cotización (1), pedido (2), remisión (3), factura (4).
    Friend WithEvents ctrToolItemPresupuestos As ButtonItem
    Friend WithEvents ctrToolItemOrdenesDeVenta As ButtonItem
    Friend WithEvents ctrToolItemRemisiones As ButtonItem
    Friend WithEvents ctrToolItemFacturas As ButtonItem
    Friend WithEvents ddlDocumento1 As ButtonItem
    Friend WithEvents ddlDocumento2 As ButtonItem
    Friend WithEvents ddlDocumento3 As ButtonItem
    Friend WithEvents ddlDocumento4 As ButtonItem
    ''' <summary>Panel de opciones del renglón (editar, importe): no está en ninguna pantalla; un panel suelto recibe su visibilidad.</summary>
    Friend ctrPanelActions As Control
    Friend pnlOpcionesRenglón As Control
    ' Sin control en la pantalla (otra generación): lista de precios, categoría y descuento en por
    ' ciento reciben controles sueltos (UneControles); observaciones, referencias, orden de compra,
    ' modo de captura de series y clasificación quedan en Nothing (solo se comparan con el control activo
    ' o se leen con un artículo con series / en la búsqueda de artículos, texto oculto).
    Friend WithEvents ctrTextBoxListaPrecio As SearchTextBoxX
    Friend WithEvents ctrTextBoxCategoria As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrSpecialValueDescuentoPorcentual As DoubleInput
    Friend WithEvents ctrTextBoxObservaciones As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextBoxReferencias As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextBoxOrdenCompra As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cbModoCapturaSeries As SpecialComboBoxX
    Friend WithEvents ddlClasificación As SearchTextBoxX

    ''' <summary>Une cada nombre de las piezas al control del Designer que ocupa su lugar.</summary>
    Private Sub UneControles()
        ' Tipo de documento (arriba), cliente | su nombre, folio | fecha, estatus (arriba a la derecha).
        ctrTipo = PageHeader : ctrComboBoxClient = PageHeader : cmbTipoDocumento = PageHeader : cmbTipoMovimientos = PageHeader
        ctrComboBoxTipoDocumento = PageHeader : ddlDocumento = PageHeader : ctrComboBoxEx = PageHeader
        ctrCliente = zzCliente : ctrTextBoxClientes = zzCliente : ctrTextBoxCliente = zzCliente : ctrTextBoxClientCode = zzCliente
        cbClientes = zzCliente : ctrSearchTextBoxXCliente = zzCliente : txtCliente = zzCliente : objCliente = zzCliente
        ctrNombreCliente = ShadowPanel1 : ctrTextBoxBusiness = ShadowPanel1
        ctrFolio = txtPersonal : ctrMovimiento = txtPersonal : ctrTextBoxFolio = txtPersonal : ctrConsecutivo = txtPersonal
        txtFolio = txtPersonal : ctrTextBoxExClave = txtPersonal
        ctrFecha = dtpFecha : ctrSpecialDateTimeFecha = dtpFecha : dtpFechaEmision = dtpFecha : dtFecha = dtpFecha
        ctrEstatus = ctrFłashLabelX1 : ctrSuperLabelStatusDocumento = ctrFłashLabelX1
        ' Renglón en captura: cantidad | artículo | descripción | precio | dos botones.
        ctrCantidad = xxObservaciones : nudCantidad = xxObservaciones : txtCantidad = xxObservaciones
        ctrArtículo = zzDeclaranteElectronico : ctrTextBoxArticulo = zzDeclaranteElectronico : ctrComboBoxExArticulos = zzDeclaranteElectronico
        cbArtículos = zzDeclaranteElectronico : txtArtículo = zzDeclaranteElectronico : ctrSearchTextBoxXConcepto = zzDeclaranteElectronico
        txtClave = zzDeclaranteElectronico
        ' El vendedor se pide aparte (SolicitarRegistro) y se muestra en la barra de estado: su botón
        ' de búsqueda es el del artículo (la imagen que le pone Sub New no tiene otro control).
        ctrVendedor = zzDeclaranteElectronico
        ctrDescripción = zzPersonal : txtDescripción = zzPersonal : txtArtículoClasificación = zzPersonal
        ctrPrecio = yyTotalDescuento : nudPrecio = yyTotalDescuento : txtPrecio = yyTotalDescuento : ctrTextBoxExPrecio = yyTotalDescuento
        ctrAgregarDescuento = btnFiltrarCliente : ctrButtonAgregarRenglon = btnFiltrarCliente : btnEditarRenglón = btnFiltrarCliente
        ctrAgregarComentario = btnOrdenar : ctrButtonQuitarUnRenglon = btnOrdenar : ctrSpeedButtonEliminarRenglones = btnOrdenar
        btnModificarImporte = btnOrdenar : ctrToolItemCancel = btnOrdenar
        ' Renglones del documento.
        ctrCaptureGrid = DetailDocuments : advátNodos = DetailDocuments : ctrGrid = DetailDocuments : tvPartidas = DetailDocuments
        ctrAdvTreeDetalleDocumento = DetailDocuments : grdGrid = DetailDocuments : grdTable = DetailDocuments
        ctrNodeColumnValue = DetailDocuments : ctrListView = DetailDocuments
        ' Totales (abajo, de izquierda a derecha).
        ctrSubTotal = yySubTotal : nudSubTotal = yySubTotal : dblSubTotal = yySubTotal : ctrTextBoxSubTotalGeneral = yySubTotal : ctrTextBoxSubtotal = yySubTotal
        ctrDescuento = yyTipoCambio : nudDescuentoPorcentual = yyTipoCambio : dblDescuento = yyTipoCambio
        ctrTextBoxDescuentoGeneral = yyTipoCambio : ctrSpecialValueDescuentoDocumento = yyTipoCambio
        ctrImpuesto = xxTipoCambio : nudImpuestoTrasladado = xxTipoCambio : lblImpuesto = xxTipoCambio : ctrTextBoxImpuestoGeneral = xxTipoCambio
        ctrISRRetenido = yySuma1 : nudImpuestoRetenidoISR = yySuma1 : lblISRRetenido = yySuma1 : ctrTextBoxRetIsrGeneral = yySuma1
        ctrIVARetenido = xxSuma1 : nudImpuestoRetenidoIVA = xxSuma1 : lblIVARetenido = xxSuma1 : ctrTextBoxRetIvaGeneral = xxSuma1
        ctrTotal = yyTotal : nudGranTotal = yyTotal : dblTotal = yyTotal : ctrTextBoxTotalGeneral = yyTotal
        ctrPanelTotales = yySubTotal
        ' Paneles, botones de abajo, trabajo de fondo.
        ctrShadowPanel = ShadowPanel20 : ctrPanelRenglones = DetailDocuments
        ctrButtonsBar = ShadowPanel2
        ctrGuardar = btnEdit : ctrToolBarSpItemSave = btnEdit : ctrRibbonBarOpciones = ctrToolItemSave
        ctrCancelar = btnClose : ctrToolBarSpItemClose = btnClose
        ctrAyuda = btnInfo
        ctrBackgroundWorker = backgroundworkerSearch : bgwSlave = backgroundworkerSearch
        ctrPanelActions = New Panel With {.Visible = False} : pnlOpcionesRenglón = ctrPanelActions
        ' Las series capturadas por renglón: Documentos.Constructor crea la lista; .Detalle/.SegundoPlano la llaman SeriesDeRenglones, Documentos.vb mlstlistadoDeSeries.
        SeriesDeRenglones = lstListadoSeries : mlstlistadoDeSeries = lstListadoSeries
        ' Lista de precios, categoría y descuento en por ciento (Documentos.Estados los limpia en cada estado):
        ' ningún lugar de la pantalla los tiene; controles sueltos reciben lo que .Estados les pone.
        ctrTextBoxListaPrecio = New SearchTextBoxX : ctrTextBoxCategoria = New DevComponents.DotNetBar.Controls.TextBoxX
        ctrSpecialValueDescuentoPorcentual = New DoubleInput
        ' Barra de estado (columnas visibles) y menú de impresión (cargar otro documento).
        ctrStatusBarVisibilidad = popupItem2 : mnuListaColumnas = popupItem2 : ctrButtonItemColumnas = popupItem2
        ctrComboImprimir = ctrToolItemPrint : ctrSpeedButtonHistóricoFiscal = ctrToolItemEspeciales
        ctrCargarDocumentoCotización = PopupItem3 : ctrToolItemPresupuestos = PopupItem3 : ddlDocumento1 = PopupItem3
        ctrCargarDocumentoPedido = PopupItem1 : ctrToolItemOrdenesDeVenta = PopupItem1 : ddlDocumento2 = PopupItem1
        ctrCargarDocumentoRemisión = popupItem4 : ctrToolItemRemisiones = popupItem4 : ddlDocumento3 = popupItem4
        ctrCargarDocumentoFactura = buttonItem1 : ctrToolItemFacturas = buttonItem1 : ddlDocumento4 = buttonItem1
        ' Los manejadores de las piezas escritos sin Handles, unidos a los eventos que atienden.
        For Each Caja As SearchTextBoxX In {txtPersonal, zzCliente, zzDeclaranteElectronico}
            AddHandler Caja.RegistroChanged, AddressOf Búsqueda_EstatusChanged
            AddHandler Caja.EsperandoSelección, AddressOf Búsqueda_BuscandoRegistro
            AddHandler Caja.IniciarBúsqueda, AddressOf ctrTextBoxX_PerformButtonCustomClick
            AddHandler Caja.ButtonCustomClick, AddressOf ctrTextBoxX_ButtonCustomClick
            AddHandler Caja.Enter, AddressOf ctrTextBoxX_Enter
            AddHandler Caja.Leave, AddressOf ctrTextBoxX_Leave
            AddHandler Caja.TextChanged, AddressOf ctrTextBoxX_TextChanged
        Next
        AddHandler txtPersonal.ButtonCustom2Click, AddressOf ctrTextBoxX_ButtonCustom2Click
        AddHandler PageHeader.SelectedIndexChanged, AddressOf ctrComboBoxTipoDocumento_SelectedIndexChanged
        AddHandler popupItem2.Click, AddressOf ctrButtonItemColumnas_Click
        AddHandler DetailDocuments.CellEditEnding, AddressOf ctrNodeColumnValue_CellEditEndedEx
        AddHandler DetailDocuments.PrepareCellEditorControl, AddressOf ctrNodeColumnValue_PrepareCellEditor
        AddHandler DetailDocuments.EliminarNodosBegin, AddressOf tvPartidas_ConfirmarEliminación
        AddHandler DetailDocuments.RegistroDuplicado, AddressOf tvPartidas_RenglónDuplicado
        AddHandler DetailDocuments.ContenidoChanged, AddressOf tvPartidas_RenglonesEliminados
        AddHandler DetailDocuments.Enter, AddressOf tvPartidas_Enter
        AddHandler DetailDocuments.Leave, AddressOf tvPartidas_Leave
        AddHandler DetailDocuments.SelectionChanged, AddressOf tvPartidas_SelectionChanged
        AddHandler DetailDocuments.NodeDoubleClick, AddressOf tvPartidas_NodeDoubleClick
        ' Grabar y el comentario del renglón: Documentos.BarraDeHerramientas (por el botón de la barra que representan).
        AddHandler ctrToolItemSave.Click, AddressOf ctrToolItems_Click
        AddHandler btnOrdenar.Click, AddressOf ctrToolItems_Click
    End Sub

    ''' <summary>El botón Grabar de abajo (F10) es el Grabar de la barra, que la pantalla oculta.</summary>
    Private Sub ctrGuardar_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click
        ctrToolItems_Click(ctrToolItemSave, e)
    End Sub

End Class
End Namespace
