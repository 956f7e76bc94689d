Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Controles

' Movimientos de inventario (007): the screen InitializeComponent (Movimientos.Designer.vb) creates, declared here, and the
' other generations' names of the same controls (.Captura.Designer, .Formulario, .Estados, .Proceso, .Resultados, EventHandler) pointed at them by place, type and
' tab order (UneControles, called after InitializeComponent).
Namespace Formularios.Inventarios
    Partial Public Class Movimientos

        ''' <summary>
        ''' Controls actually placed on the screen. UneControles points each alias field further
        ''' down at one of these objects, so these names own the real instances and every alias only
        ''' shares a reference to them.
        ''' </summary>
        Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
        Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnDetalleMenosTodos As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' Also reached as ctrShadowPanel and ctrPanelDetalle once UneControles runs, so hiding or
        ''' resizing it under any of those names acts on this one panel.
        ''' </summary>
        Friend WithEvents pnlHeader As ZenriTor.Core.Forms.Controles.ShadowPanel
        Friend WithEvents ntxtDiasVencimiento As DevComponents.Editors.DoubleInput
        Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ntxtTipoCambio As DevComponents.Editors.DoubleInput
        Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
        Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' Receives the article description: UneControles points ctrDescripción and txtArtículo
        ''' here, so text written under either name shows in this box.
        ''' </summary>
        Friend WithEvents txtObserrvaciones As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents stxtRFC As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' Doubles as the status display (ctrEstatus and FlashEstatus point here), so a status
        ''' message and the total share one label, and whichever is written last decides what it
        ''' shows.
        ''' </summary>
        Friend WithEvents ShadowTotal As ZenriTor.Core.Forms.Controles.FlashLabelX
        Friend WithEvents ctrEtiquetaTotal As DevComponents.DotNetBar.LabelX
        Friend WithEvents dtFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
        Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
        Friend WithEvents txtFactura As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents cmbTipoRelacionCFDI As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents btnNuevaPartida As DevComponents.DotNetBar.LabelX
        Friend WithEvents btnEliminarPartida As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' The only grid on the screen: after UneControles, seven names (this one, ctrCaptureGrid,
        ''' ctrGrid, ctrGridDetalle, ctrGrd, ctrAdvTree and objDetalles) all refer to it, so rows
        ''' added or read under any of them are the same rows.
        ''' </summary>
        Friend WithEvents grdMovimientos As ZenriTor.Core.Forms.Controles.CaptureGrid
        Friend WithEvents AdvTree1 As DevComponents.AdvTree.NodeConnector
        Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
        Friend WithEvents stxtProveedor As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ntxtCantidad As DevComponents.Editors.DoubleInput
        Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' The single worker behind four names (ctrBackgroundWorker, ctrBackgrounWorker,
        ''' bkwJALRINIX, bgwProceso). Anything started, checked or cancelled through any of them
        ''' acts on this same object and raises its events once for all of them.
        ''' </summary>
        Friend WithEvents hiloObtenerProducto As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
        Friend WithEvents cmdAyudaInventarios As DevComponents.DotNetBar.ButtonItem

        ''' <summary>
        ''' Alias fields, declared without New: each is Nothing until UneControles assigns it, so
        ''' touching one earlier throws a NullReferenceException. Being WithEvents, any Handles
        ''' clause written against an alias only begins to fire once that alias is assigned.
        ''' </summary>
        Friend WithEvents ctrComboBoxTipoMovimiento As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents cmbTipoMovimiento As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrCboTipoMovimiento As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrComboBoxTipoDocumento As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents CtrCmbSucursal As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents txtFolio As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextBoxFolioDocumento As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextBoxFolio As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents CtrTxtFolio As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents CtrTxtFolioEntrada As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextBoxConcepto As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrDateTimeInput1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
        Friend WithEvents ctrDateTimeFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
        Friend WithEvents txtCantidad As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrTextBoxCantidad As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrDblCantidad As DevComponents.Editors.DoubleInput
        Friend WithEvents txtBuscarArtículo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextBoxArtículo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTxtCódigo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents btnBuscarExistencia As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextBoxFiltrarArtículo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents txtArtículo As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents txtCosto As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrDblCosto As DevComponents.Editors.DoubleInput
        Friend WithEvents txtPrecio As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrTxtPrecioSinIVA As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrDoubleInputImporte As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrButtonAgregar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrBtnAgregarRenglón As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnBuscarProveedor As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrBuscarProveedores As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrGrid As ZenriTor.Core.Forms.Controles.CaptureGrid
        Friend WithEvents ctrGridDetalle As ZenriTor.Core.Forms.Controles.CaptureGrid
        Friend WithEvents ctrGrd As ZenriTor.Core.Forms.Controles.CaptureGrid
        ''' <summary>
        ''' Typed as CaptureGrid despite its name, which is what lets UneControles assign
        ''' grdMovimientos to it.
        ''' </summary>
        Friend WithEvents ctrAdvTree As ZenriTor.Core.Forms.Controles.CaptureGrid
        Friend WithEvents objDetalles As ZenriTor.Core.Forms.Controles.CaptureGrid
        Friend WithEvents FlashEstatus As ZenriTor.Core.Forms.Controles.FlashLabelX
        Friend WithEvents ctrTextBoxError As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrLabelErrorDiscontinuo As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrButtonSave As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrButtonExit As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrBarAcciones As DevComponents.DotNetBar.PanelEx
        Friend WithEvents ctrPanelDetalle As ZenriTor.Core.Forms.Controles.ShadowPanel
        Friend WithEvents ctrBackgrounWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
        Friend WithEvents bkwJALRINIX As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
        Friend WithEvents bgwProceso As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
        ''' <summary>
        ''' Both menu-item aliases end up as cmdAyudaInventarios, the same item reached through
        ''' ctrStatusBarVisibilidad.
        ''' </summary>
        Friend WithEvents ctrItemColumnas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolItemTituloColumnas As DevComponents.DotNetBar.ButtonItem

        ' .Estados's quantity (the lines it adds take it): the quantity box.
        Friend WithEvents ctrDoubleInputFactor As DevComponents.Editors.DoubleInput
        ' The save button of the bottom bar, which the live save rule (EventHandler's ChangeValue) enables.
        Friend WithEvents ctrStatusBarCtl_Guardar As DevComponents.DotNetBar.ButtonX

        ' Named by the pieces, with no place on this screen: kept off the form (set, never shown). The bar code box is .Estados's
        ' second article box (it clears and disables it while the article box takes input).
        Friend WithEvents ctrTextBoxCódigoBarras As New ZenriTor.Core.Forms.Controles.SearchTextBoxX
        ''' <summary>
        ''' Created with New when the form is constructed, so unlike the aliases above these are
        ''' never Nothing, and UneControles does not reassign them, so each stays its own object,
        ''' separate from every displayed control.
        ''' </summary>
        Friend WithEvents ctrCboUnidad As New ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrFraGastosDeEnvío As New DevComponents.DotNetBar.PanelEx
        Friend WithEvents ctrPanelListadoDeSeries As New DevComponents.DotNetBar.PanelEx
        Friend WithEvents ctrTableLayoutPanelHeader_Costo As New DevComponents.DotNetBar.PanelEx
        Friend WithEvents ctrToolItemDocumentAction_Normal As New DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolItemDocumentAction_Cancelar As New DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolItemDocumentAction_Afectar As New DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolItemFind As New DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrCMS_objDetalles_ELIMINAR_RENGLONES As New DevComponents.DotNetBar.ButtonItem
        Friend WithEvents cmsMovimientos_MenuOffice As New DevComponents.DotNetBar.ButtonItem

        ''' <summary>
        ''' Each assignment copies a reference, not a control, so it must run after the right-hand
        ''' fields hold their controls, or the aliases would stay Nothing. Assigning a WithEvents
        ''' field moves that name's Handles-clause handlers onto the new object, so handlers written
        ''' for many different names end up listening to the same few controls, and one event on
        ''' such a control runs every handler bound under any of its names. Call it once per form
        ''' instance, because each call repeats the AddHandler lines at the end and adds another
        ''' subscription.
        ''' </summary>
        Private Sub UneControles()
            ' Type, movement type, document type and branch all resolve to this one combo, so a
            ' selection made for any of those roles is the value every other role reads.
            ctrTipo = cmbTipoRelacionCFDI
            ctrComboBoxTipoMovimiento = cmbTipoRelacionCFDI
            cmbTipoMovimiento = cmbTipoRelacionCFDI
            ctrCboTipoMovimiento = cmbTipoRelacionCFDI
            ctrComboBoxTipoDocumento = cmbTipoRelacionCFDI
            CtrCmbSucursal = cmbTipoRelacionCFDI
            ' The folio names (ctrFolio, txtFolio, ctrTextBoxFolioDocumento, ctrTextBoxFolio,
            ' CtrTxtFolio) all become stxtRFC, the box whose buttons get the lookup and next-folio
            ' handlers at the end.
            ctrFolio = stxtRFC
            txtFolio = stxtRFC
            ctrTextBoxFolioDocumento = stxtRFC
            ctrTextBoxFolio = stxtRFC
            CtrTxtFolio = stxtRFC
            ' The entry folio lands on stxtProveedor, the same box used below for the article
            ' names and for btnBuscarProveedor, so one search box carries all of these roles at
            ' once.
            CtrTxtFolioEntrada = stxtProveedor
            ctrConcepto = txtFactura
            ctrTextBoxConcepto = txtFactura
            ctrFecha = dtFecha
            ctrDateTimeInput1 = dtFecha
            ctrDateTimeFecha = dtFecha
            ' Five names end on ntxtCantidad, including ctrDoubleInputFactor, so a quantity and a
            ' factor read through different names can never differ.
            ctrCantidad = ntxtCantidad
            txtCantidad = ntxtCantidad
            ctrTextBoxCantidad = ntxtCantidad
            ctrDblCantidad = ntxtCantidad
            ctrDoubleInputFactor = ntxtCantidad
            ctrArtículo = stxtProveedor
            txtBuscarArtículo = stxtProveedor
            ctrTextBoxArtículo = stxtProveedor
            ctrTxtCódigo = stxtProveedor
            btnBuscarExistencia = stxtProveedor
            ctrTextBoxFiltrarArtículo = stxtProveedor
            ctrDescripción = txtObserrvaciones
            txtArtículo = txtObserrvaciones
            ' The cost names, ctrDoubleInputImporte and ctrTextBoxError all resolve to
            ' ntxtTipoCambio; setting any of them replaces the value the others read.
            ctrCosto = ntxtTipoCambio
            txtCosto = ntxtTipoCambio
            ctrDblCosto = ntxtTipoCambio
            ' The sale-price names go to ntxtDiasVencimiento, and its caption label is LabelX16
            ' through ctrLblPrecioDeVenta on the next line.
            ctrPrecioDeVenta = ntxtDiasVencimiento
            txtPrecio = ntxtDiasVencimiento
            ctrTxtPrecioSinIVA = ntxtDiasVencimiento
            ctrLblPrecioDeVenta = LabelX16
            ctrDoubleInputImporte = ntxtTipoCambio
            ' The add-comment, add, add-row and find-suppliers buttons are all ButtonX3, so a
            ' click on it runs every Click handler bound under any of those four names.
            ctrAgregarComentario = ButtonX3
            ctrButtonAgregar = ButtonX3
            ctrBtnAgregarRenglón = ButtonX3
            btnBuscarProveedor = stxtProveedor
            ctrBuscarProveedores = ButtonX3
            ctrCaptureGrid = grdMovimientos
            ctrGrid = grdMovimientos
            ctrGridDetalle = grdMovimientos
            ctrGrd = grdMovimientos
            ctrAdvTree = grdMovimientos
            objDetalles = grdMovimientos
            ctrEstatus = ShadowTotal
            FlashEstatus = ShadowTotal
            ' Help text is shown in LabelX12, and error text for discontinued items in LabelX15
            ' further down.
            ctrAyuda = LabelX12
            ctrTextBoxError = ntxtTipoCambio
            ctrLabelErrorDiscontinuo = LabelX15
            ' Three save names point at btnDetalleMenosTodos, which also gets Guardar_Click
            ' through AddHandler below; if a Handles clause on any of these names handles Click as
            ' well, both handlers run on one click.
            ctrGuardar = btnDetalleMenosTodos
            ctrButtonSave = btnDetalleMenosTodos
            ctrStatusBarCtl_Guardar = btnDetalleMenosTodos
            ctrCancelar = ButtonX2
            ctrButtonExit = ButtonX2
            ' The buttons bar and the actions bar are both PanelEx1, the panel that holds the save
            ' and cancel buttons.
            ctrButtonsBar = PanelEx1
            ctrBarAcciones = PanelEx1
            ctrShadowPanel = pnlHeader
            ctrPanelDetalle = pnlHeader
            ctrBackgroundWorker = hiloObtenerProducto
            ctrBackgrounWorker = hiloObtenerProducto
            bkwJALRINIX = hiloObtenerProducto
            bgwProceso = hiloObtenerProducto
            ctrStatusBarVisibilidad = cmdAyudaInventarios
            ctrItemColumnas = cmdAyudaInventarios
            ctrToolItemTituloColumnas = cmdAyudaInventarios
            ' NodeConnector1 and ElementStyle2 become the same objects as AdvTree1 and
            ' ElementStyle1, so a style change made through either name shows in both places.
            NodeConnector1 = AdvTree1
            ElementStyle2 = ElementStyle1
            ' The FormController handlers (EventHandler) no piece attaches: the folio box's lookup (F2) and next folio (F6),
            ' the article box's lookup (F6), and the save button (.Proceso's save, the "Normal" document action).
            AddHandler stxtRFC.ButtonCustomClick, AddressOf formController_LoadRegistro
            ' The second custom button of the folio box requests the next folio, while its first
            ' button (the line above) loads a record.
            AddHandler stxtRFC.ButtonCustom2Click, AddressOf formController_SiguienteFolio
            ' The same load handler serves both the folio box and the article box; only its sender
            ' argument tells which box raised the click.
            AddHandler stxtProveedor.ButtonCustomClick, AddressOf formController_LoadRegistro
            ' AddHandler adds this handler alongside any Handles clauses already bound to the
            ' button; it is never removed here, so it lives as long as the button.
            AddHandler btnDetalleMenosTodos.Click, AddressOf Guardar_Click
        End Sub

    End Class
End Namespace
