Namespace Formularios.Compras
Partial Public Class Documentos

    ' Compras Documentos (007): Documentos.designer.vb crea estos controles sin declararlos; las
    ' piezas .Formulario, .Acciones, .Renglones, .Foco, .Botones y .Resultados usan otras generaciones de nombres, que UneControles (tras InitializeComponent)
    ' une al control del Designer que ocupa su lugar: una sola copia de cada control.

    ' Controles que crea Documentos.designer.vb sin declararlos.
    Friend WithEvents ShadowPanel1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrBtnCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrBtnGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ShadowPanel2 As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents TextBoxX4 As DevComponents.Editors.DoubleInput
    Friend WithEvents txtSubTotal As DevComponents.Editors.DoubleInput
    Friend WithEvents TextBoxX3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrBúsquedaRepresentative As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents TextBoxX6 As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX7 As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX5 As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrBúsquedaDocumento As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DateTimeInput1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents TextBoxX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SpecialComboBoxX1 As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ButtonX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrContenedorDetalleElementos As ZenriTor.Core.Forms.Controles.CaptureGrid
    Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrBúsquedaProductos As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents txtCostoOriginal As DevComponents.Editors.DoubleInput
    Friend WithEvents CancelationRequest As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents Ctrbtn_ReturnComprobante As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Ctrbtn_ReturnCotizacion As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Ctrbtn_ReturnTicket As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Btbtn_ReturnRemision As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Ctrbtn_ReturnFactura As DevComponents.DotNetBar.ButtonItem

    ' Nombres de las piezas (se unen en UneControles al control del Designer que ocupa su lugar).
    ' Tipo de documento.
    Friend WithEvents ctrComboTipo As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents cmbTipos As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrTipoComprobante As Core.Forms.Controles.SpecialComboBoxX
    ' Proveedor.
    Friend WithEvents ctrTextProveedor As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents cmbProveedor As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents txtProveedorBtn As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents txtProveedorCodigo As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrTextProveedoresNo As Core.Forms.Controles.SearchTextBoxX
    ' Nombre del proveedor.
    Friend WithEvents ctrTextBarName As DevComponents.DotNetBar.Controls.TextBoxX
    ' Folio.
    Friend WithEvents ctrTextFolio As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents txtFolio As Core.Forms.Controles.SearchTextBoxX
    ' Fecha.
    Friend WithEvents ctrDateFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrFechaDocumento As DevComponents.Editors.DateTimeAdv.DateTimeInput
    ' Estatus.
    ' Cantidad del renglón.
    Friend WithEvents ctrDoubleCantidad As DevComponents.Editors.DoubleInput
    Friend WithEvents txtCantidadNum As DevComponents.Editors.DoubleInput
    Friend WithEvents txtCantidad As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrNúmero As DevComponents.Editors.DoubleInput
    ' Artículo.
    Friend WithEvents ctrTextArtículo As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents cmbArtículo As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents txtArtículosBtn As Core.Forms.Controles.SearchTextBoxX
    ' Descripción.
    Friend WithEvents txtDescripciónBtn As DevComponents.DotNetBar.Controls.TextBoxX
    ' Costo.
    Friend WithEvents ctrDoubleCosto As DevComponents.Editors.DoubleInput
    Friend WithEvents txtCosto As DevComponents.Editors.DoubleInput
    Friend WithEvents txtCostoNum As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrPrecio As DevComponents.Editors.DoubleInput
    ' Precio de venta.
    Friend WithEvents txtPrecioNum As DevComponents.Editors.DoubleInput
    ' Botón agregar a la lista.
    ' Renglones.
    Friend WithEvents ctrRenglonesListado As Core.Forms.Controles.CaptureGrid
    Friend WithEvents ctrTreeRenglones As Core.Forms.Controles.CaptureGrid
    Friend WithEvents grdRenglones As Core.Forms.Controles.CaptureGrid
    Friend WithEvents tvwRegistros As Core.Forms.Controles.CaptureGrid
    Friend WithEvents trListaArtículos As Core.Forms.Controles.CaptureGrid
    Friend WithEvents ctrColumnasControl As Core.Forms.Controles.CaptureGrid
    ' Subtotal.
    Friend WithEvents ctrNumberSubtotal As DevComponents.Editors.DoubleInput
    ' Impuesto.
    Friend WithEvents ctrNumberImpuesto As DevComponents.Editors.DoubleInput
    ' Total.
    Friend WithEvents ctrNumberTotal As DevComponents.Editors.DoubleInput
    ' Guardar.
    Friend WithEvents ctrButtonGuardar As DevComponents.DotNetBar.ButtonX
    ' Cancelar.
    ' Barra de botones.
    ' Panel de captura.
    Friend WithEvents ctrPanelCaptura As Core.Forms.Controles.ShadowPanel
    ' Proceso en segundo plano.
    Friend WithEvents objBackGroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    ' Cargar de cotización.
    ' Cargar de pedido.
    ' Cargar de remisión.
    ' Cargar de factura.
    ' Sin lugar en esta pantalla.
    Friend WithEvents cmbSucursales As Core.Forms.Controles.SpecialComboBoxX ' Sucursal
    Friend WithEvents cmbAlmacén As Core.Forms.Controles.SpecialComboBoxX ' Almacén
    Friend WithEvents ctrTextReferencia As Core.Forms.Controles.SearchTextBoxX ' Referencia (folio del proveedor)
    Friend WithEvents txtReferenciaFolio As Core.Forms.Controles.SearchTextBoxX ' Referencia (folio del proveedor)
    Friend WithEvents txtFactura As Core.Forms.Controles.SearchTextBoxX ' Referencia (folio del proveedor)
    Friend WithEvents cbxFromBtn As Core.Forms.Controles.SearchTextBoxX ' Referencia (folio del proveedor)
    Friend WithEvents ctrTextObservaciones As DevComponents.DotNetBar.Controls.TextBoxX ' Observaciones
    Friend WithEvents ctrComentarios As DevComponents.DotNetBar.Controls.TextBoxX ' Observaciones
    Friend WithEvents ctrHora As DevComponents.Editors.DateTimeAdv.DateTimeInput ' Hora
    Friend WithEvents ctrFechasCapturaControl As DevComponents.Editors.DateTimeAdv.DateTimeInput ' Fechas de captura
    Friend WithEvents ctrCheckFiltrarFechasCaptura As DevComponents.DotNetBar.Controls.CheckBoxX ' Filtrar fechas de captura
    Friend WithEvents ctrDescuento As DevComponents.Editors.DoubleInput ' Descuento
    Friend WithEvents ctrControlesAlmacen As DevComponents.DotNetBar.PanelEx ' Panel de almacén
    Friend WithEvents ctrContenedorControles As DevComponents.DotNetBar.PanelEx ' Panel de almacén
    Friend WithEvents ctrProgresoControl As DevComponents.DotNetBar.Controls.CircularProgress ' Progreso
    Friend WithEvents ctrBarOpciones As DevComponents.DotNetBar.ExpandablePanel ' Opciones
    Friend WithEvents ctrArtículoQuitar As DevComponents.DotNetBar.ButtonX ' Quitar renglón
    Friend WithEvents btnDeleteRow As DevComponents.DotNetBar.ButtonX ' Quitar renglón
    Friend WithEvents btnItmMercancia As DevComponents.DotNetBar.ButtonItem ' Mercancía
    Friend WithEvents ctrContextItemClose As DevComponents.DotNetBar.ButtonItem ' Mercancía
    Friend WithEvents ctrContextItemSave As DevComponents.DotNetBar.ButtonItem ' Mercancía
    Friend WithEvents ctrToolItemComments As DevComponents.DotNetBar.ButtonItem ' Mercancía
    Friend WithEvents ctrToolItemExit As DevComponents.DotNetBar.ButtonItem ' Mercancía
    Friend WithEvents ctrToolItemPrintOrder As DevComponents.DotNetBar.ButtonItem ' Mercancía
    Friend WithEvents ctrToolItemPrintRfqbyProvider As DevComponents.DotNetBar.ButtonItem ' Mercancía
    Friend WithEvents ctrToolItemPrintRfqbyProviderBlankZone As DevComponents.DotNetBar.ButtonItem ' Mercancía
    Friend WithEvents ctrToolItemPrintRow As DevComponents.DotNetBar.ButtonItem ' Mercancía
    Friend WithEvents ctrToolItemColumnas As DevComponents.DotNetBar.ButtonItem ' Mercancía
    Friend WithEvents ckColumn1 As DevComponents.DotNetBar.Controls.CheckBoxX ' Columnas
    Friend WithEvents ckColumn2 As DevComponents.DotNetBar.Controls.CheckBoxX ' Columnas
    Friend WithEvents ckColumn3 As DevComponents.DotNetBar.Controls.CheckBoxX ' Columnas
    Friend WithEvents ckColumn4 As DevComponents.DotNetBar.Controls.CheckBoxX ' Columnas

    ' Une cada nombre de las piezas al control del Designer de su lugar; los que no tienen lugar en
    ' esta pantalla (otra generación) quedan como controles sueltos.
    Private Sub UneControles()
        ' Tipo de documento.
        ctrTipo = SpecialComboBoxX1
        ctrComboTipo = SpecialComboBoxX1
        cmbTipos = SpecialComboBoxX1
        ctrTipoComprobante = SpecialComboBoxX1
        ' Proveedor.
        ctrProveedor = ctrBúsquedaRepresentative
        ctrTextProveedor = ctrBúsquedaRepresentative
        cmbProveedor = ctrBúsquedaRepresentative
        txtProveedorBtn = ctrBúsquedaRepresentative
        txtProveedorCodigo = ctrBúsquedaRepresentative
        ctrTextProveedoresNo = ctrBúsquedaRepresentative
        ' Nombre del proveedor.
        ctrNombreProveedor = TextBoxX1
        ctrTextBarName = TextBoxX1
        ' Folio.
        ctrFolio = ctrBúsquedaDocumento
        ctrTextFolio = ctrBúsquedaDocumento
        txtFolio = ctrBúsquedaDocumento
        ' Fecha.
        ctrFecha = DateTimeInput1
        ctrDateFecha = DateTimeInput1
        ctrFechaDocumento = DateTimeInput1
        ' Estatus.
        ctrEstatus = LabelX4
        ' Cantidad del renglón.
        ctrCantidad = txtCostoOriginal
        ctrDoubleCantidad = txtCostoOriginal
        txtCantidadNum = txtCostoOriginal
        txtCantidad = txtCostoOriginal
        ctrNúmero = txtCostoOriginal
        ' Artículo.
        ctrArtículo = ctrBúsquedaProductos
        ctrTextArtículo = ctrBúsquedaProductos
        cmbArtículo = ctrBúsquedaProductos
        txtArtículosBtn = ctrBúsquedaProductos
        ' Descripción.
        ctrDescripción = TextBoxX3
        txtDescripciónBtn = TextBoxX3
        ' Costo.
        ctrCosto = txtSubTotal
        ctrDoubleCosto = txtSubTotal
        txtCosto = txtSubTotal
        txtCostoNum = txtSubTotal
        ctrPrecio = txtSubTotal
        ' Precio de venta.
        ctrPrecioDeVenta = TextBoxX4
        txtPrecioNum = TextBoxX4
        ' Botón agregar a la lista.
        ctrAgregarComentario = ButtonX1
        ' Renglones.
        ctrCaptureGrid = ctrContenedorDetalleElementos
        ctrRenglonesListado = ctrContenedorDetalleElementos
        ctrTreeRenglones = ctrContenedorDetalleElementos
        grdRenglones = ctrContenedorDetalleElementos
        tvwRegistros = ctrContenedorDetalleElementos
        trListaArtículos = ctrContenedorDetalleElementos
        ctrColumnasControl = ctrContenedorDetalleElementos
        ' Subtotal.
        ctrSubTotal = TextBoxX5
        ctrNumberSubtotal = TextBoxX5
        ' Impuesto.
        ctrImpuesto = TextBoxX7
        ctrNumberImpuesto = TextBoxX7
        ' Total.
        ctrTotal = TextBoxX6
        ctrNumberTotal = TextBoxX6
        ' Guardar.
        ctrGuardar = ctrBtnGuardar
        ctrButtonGuardar = ctrBtnGuardar
        ' Cancelar.
        ctrCancelar = ctrBtnCancelar
        ' Barra de botones.
        ctrButtonsBar = ShadowPanel1
        ' Panel de captura.
        ctrShadowPanel = ShadowPanel2
        ctrPanelCaptura = ShadowPanel2
        ' Proceso en segundo plano.
        ctrBackgroundWorker = CancelationRequest
        objBackGroundWorker = CancelationRequest
        ' Cargar de cotización.
        ctrCargarDocumentoCotización = Ctrbtn_ReturnComprobante
        ' Cargar de pedido.
        ctrCargarDocumentoPedido = Ctrbtn_ReturnCotizacion
        ' Cargar de remisión.
        ctrCargarDocumentoRemisión = Btbtn_ReturnRemision
        ' Cargar de factura.
        ctrCargarDocumentoFactura = Ctrbtn_ReturnFactura
        ' Sin lugar en esta pantalla.
        cmbSucursales = New Core.Forms.Controles.SpecialComboBoxX
        cmbAlmacén = New Core.Forms.Controles.SpecialComboBoxX
        ctrTextReferencia = New Core.Forms.Controles.SearchTextBoxX
        txtReferenciaFolio = ctrTextReferencia
        txtFactura = ctrTextReferencia
        cbxFromBtn = ctrTextReferencia
        ctrTextObservaciones = New DevComponents.DotNetBar.Controls.TextBoxX
        ctrComentarios = ctrTextObservaciones
        ctrHora = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        ctrFechasCapturaControl = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        ctrCheckFiltrarFechasCaptura = New DevComponents.DotNetBar.Controls.CheckBoxX
        ctrDescuento = New DevComponents.Editors.DoubleInput
        ctrControlesAlmacen = New DevComponents.DotNetBar.PanelEx
        ctrContenedorControles = ctrControlesAlmacen
        ctrProgresoControl = New DevComponents.DotNetBar.Controls.CircularProgress
        ctrBarOpciones = New DevComponents.DotNetBar.ExpandablePanel
        ctrArtículoQuitar = New DevComponents.DotNetBar.ButtonX
        btnDeleteRow = ctrArtículoQuitar
        btnItmMercancia = New DevComponents.DotNetBar.ButtonItem
        ctrContextItemClose = New DevComponents.DotNetBar.ButtonItem
        ctrContextItemSave = New DevComponents.DotNetBar.ButtonItem
        ctrToolItemComments = New DevComponents.DotNetBar.ButtonItem
        ctrToolItemExit = New DevComponents.DotNetBar.ButtonItem
        ctrToolItemPrintOrder = New DevComponents.DotNetBar.ButtonItem
        ctrToolItemPrintRfqbyProvider = New DevComponents.DotNetBar.ButtonItem
        ctrToolItemPrintRfqbyProviderBlankZone = New DevComponents.DotNetBar.ButtonItem
        ctrToolItemPrintRow = New DevComponents.DotNetBar.ButtonItem
        ctrToolItemColumnas = New DevComponents.DotNetBar.ButtonItem
        ckColumn1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        ckColumn2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        ckColumn3 = New DevComponents.DotNetBar.Controls.CheckBoxX
        ckColumn4 = New DevComponents.DotNetBar.Controls.CheckBoxX
        ' Manejadores escritos sin Handles: el trabajo de fondo (.Botones) y el botón Guardar de la barra,
        ' que .Botones atiende en su manejador de la barra (Select Case por el elemento).
        AddHandler ctrBackgroundWorker.DoWork, AddressOf BackgroundWorker_DoWork
        AddHandler ctrToolItemSave.Click, AddressOf ctrToolItemDelete_Click
    End Sub

End Class
End Namespace
