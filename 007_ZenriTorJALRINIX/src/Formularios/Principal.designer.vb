Namespace Formularios
Partial Class Principal
    Inherits ZenriTor.Core.Forms.Templates.ApplicationForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principal))
        Me.manager = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.ctrDockSiteBottom = New DevComponents.DotNetBar.DockSite()
        Me.ctrDockSiteLeft = New DevComponents.DotNetBar.DockSite()
        Me.ctrDockSiteRight = New DevComponents.DotNetBar.DockSite()
        Me.ctrBarraRestParam = New DevComponents.DotNetBar.Bar()
        Me.ctrPanelRestParam = New DevComponents.DotNetBar.PanelDockContainer()
        Me.ctrRestauranteServidor = New ZenriTor.JALRINIX.Controles.RestauranteServidor()
        Me.ctrTabRestParam = New DevComponents.DotNetBar.PanelDockContainer()
        Me.DockContainerItem3 = New DevComponents.DotNetBar.DockContainerItem()
        Me.DockContainerItem1 = New DevComponents.DotNetBar.DockContainerItem()
        Me.ctrDockSiteAlertas = New DevComponents.DotNetBar.DockSite()
        Me.ctrDockSiteEstatus = New DevComponents.DotNetBar.DockSite()
        Me.ctrDockSiteAyudas = New DevComponents.DotNetBar.DockSite()
        Me.ctrDockSiteSugerencias = New DevComponents.DotNetBar.DockSite()
        Me.ctrDockSiteTop = New DevComponents.DotNetBar.DockSite()
        Me.ctrTabSistema = New DevComponents.DotNetBar.Bar()
        Me.btnRestaurarConfiguración = New DevComponents.DotNetBar.ButtonItem()
        Me.btnGuardarTema = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanas = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCascada = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHorizontal = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVertical = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMosaico = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMinimizarVentanas = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMaximizarVentanas = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPlantillas = New DevComponents.DotNetBar.ButtonItem()
        Me.btnNuevaPlantilla = New DevComponents.DotNetBar.ButtonItem()
        Me.btnConfiguraciónDocumentos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnNuevoDocumento = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPresentaciones = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPresentacionesVentanas = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPresentacionesLista = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPresentacionesCerrar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistema = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistemaAccesos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistemaUsuarios = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistemaClientes = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistemaPerfiles = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistemaPermisos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistemaSucursales = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistemaEmpresas = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistemaBitácora = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistemaRespaldos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSistemaActualizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSesión = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCerrarSesión = New DevComponents.DotNetBar.ButtonItem()
        Me.btnFinalizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúSistema = New DevComponents.DotNetBar.ButtonItem()
        Me.btnConfiguraciónCatálogos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPreferencias = New DevComponents.DotNetBar.ButtonItem()
        Me.btnConfiguración = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrBarraMenú = New DevComponents.DotNetBar.Bar()
        Me.btnMenúArchivo = New DevComponents.DotNetBar.ButtonItem()
        Me.btnArchivoCatálogos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnArchivoConsultar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnArchivoNuevo = New DevComponents.DotNetBar.ButtonItem()
        Me.btnArchivoAbrir = New DevComponents.DotNetBar.ButtonItem()
        Me.btnArchivoGuardar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnArchivoBuscar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnArchivoSalir = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúClientes = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClientesCatálogos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClientesConsultar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClientesCatálogosMaximizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClientesEstados = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClientesNuevo = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClientesBuscar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClientesExportar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClientesMaximizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClientesImprimir = New DevComponents.DotNetBar.ButtonItem()
        Me.btnClientesCerrar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúVentanas = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanasCatálogos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanasConsultar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanasCatálogosMaximizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanasCatálogosMinimizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanasNueva = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanasDividir = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanasOrganizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanasMaximizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanasExportar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanasImprimir = New DevComponents.DotNetBar.ButtonItem()
        Me.btnVentanasCerrar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúPlantillas = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPlantillasCatálogos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPlantillasConsultar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPlantillasCatálogosMaximizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPlantillasHistorial = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPlantillasVersiones = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPlantillasNueva = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPlantillasExportar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPlantillasMaximizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPlantillasImprimir = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPlantillasCerrar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúDocumentos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDocumentosCatálogos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDocumentosConsultar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDocumentosCatálogosMaximizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDocumentosHistorial = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDocumentosVersiones = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDocumentosAbrir = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDocumentosCrear = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDocumentosExportar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDocumentosMaximizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDocumentosImprimir = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDocumentosCerrar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúReportes = New DevComponents.DotNetBar.ButtonItem()
        Me.btnReportesCatálogos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnReportesConsultar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnReportesCatálogosMaximizar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnReportesGenerar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnReportesImprimir = New DevComponents.DotNetBar.ButtonItem()
        Me.btnReportesCerrar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúHerramientas = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHerramientasCatálogos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHerramientasConsultar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHerramientasNueva = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHerramientasCorreos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHerramientasImprimir = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHerramientasCerrar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúServicios = New DevComponents.DotNetBar.ButtonItem()
        Me.btnServiciosCatálogos = New DevComponents.DotNetBar.ButtonItem()
        Me.btnServiciosConsultar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnServiciosCerrar = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúAyuda = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúOpciones = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúAcerca = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrMenúContextual = New DevComponents.DotNetBar.ContextMenuBar()
        Me.btnMenúContextual = New DevComponents.DotNetBar.ButtonItem()
        Me.svcTrabajos = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.ctrInformationItemSucursal = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMenúHoy = New DevComponents.DotNetBar.ButtonItem()
        Me.baseDatos = New ZenriTor.Core.Forms.Controles.Dashboard()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrDockSiteRight.SuspendLayout()
        CType(Me.ctrBarraRestParam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrBarraRestParam.SuspendLayout()
        Me.ctrPanelRestParam.SuspendLayout()
        CType(Me.ctrTabSistema, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrBarraMenú, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrMenúContextual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Estilos.EstatusBarra)
        Me.ctrStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnMenúHoy})
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 548)
        Me.ctrStatusBar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.ctrStatusBar.Size = New System.Drawing.Size(1161, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Estilos.EstatusBarraMensaje)
        Me.ctrStatusBarMessage.Symbol = ""
        Me.ctrStatusBarMessage.SymbolSize = 13.0!
        Me.ctrStatusBarMessage.Text = "Espere un momento, por favor..."
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Estilos.EstatusBarraMensaje)
        Me.ctrStatusBarCaracteresDisponibles.Visible = False
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Estilos.EstatusBarraMensajeProgreso)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Estilos.EstatusBarraMensaje)
        Me.ctrStatusBarRegistro.Visible = False
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Estilos.EstatusBarraMensaje)
        Me.ctrStatusBarArea1.Symbol = ""
        Me.ctrStatusBarArea1.Text = "Conectado"
        Me.ctrStatusBarArea1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Estilos.EstatusBarraMensaje)
        Me.ctrStatusBarArea2.Symbol = ""
        Me.ctrStatusBarArea2.Text = "Modificado:"
        Me.ctrStatusBarArea2.TextAlignment = System.Drawing.StringAlignment.Center
        Me.ctrStatusBarArea2.Visible = False
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Estilos.EstatusBarraMensaje)
        Me.ctrStatusBarArea3.Symbol = ""
        Me.ctrStatusBarArea3.Text = "Impresora"
        Me.ctrStatusBarArea3.TextAlignment = System.Drawing.StringAlignment.Center
        Me.ctrStatusBarArea3.Visible = False
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Estilos.EstatusBarraMensaje)
        Me.ctrStatusBarArea4.Visible = False
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Estilos.EstatusBarraMensaje)
        Me.ctrStatusBarArea5.Visible = False
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Estilos.InformationBar)
        Me.ctrInformationBar.Font = New System.Drawing.Font(My.Resources.Tipografía.Principal, 14.25!)
        Me.ctrInformationBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrInformationItemSucursal})
        Me.ctrInformationBar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrInformationBar.Size = New System.Drawing.Size(1161, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrMenúContextual)
        Me.ctrPanelWorkArea.Controls.Add(Me.baseDatos)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Estilos.Fondo)
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 125)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(895, 423)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackgroundImage = Global.ZenriTor.JALRINIX.My.Resources.Imágenes.Logo
        Me.ctrPanelWorkArea.Style.BackgroundImageAlpha = CType(100, Byte)
        Me.ctrPanelWorkArea.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.BottomRight
        Me.ctrPanelWorkArea.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(126, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(327, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Estilos.SuperTooltip)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Estilos.ItemTexto)
        Me.ctrInformationItemTítulo.ForeColor = System.Drawing.Color.Empty
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 25.0!
        Me.ctrInformationItemTítulo.Text = "ZenriTor JALRINIX"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Estilos.ItemInformación)
        Me.ctrInformationItemDescripción.ForeColor = System.Drawing.Color.Black
        Me.ctrInformationItemDescripción.Image = CType(resources.GetObject("ctrInformationItemDescripción.Image"), System.Drawing.Image)
        Me.ctrInformationItemDescripción.SymbolSize = 22.0!
        Me.ctrInformationItemDescripción.Visible = False
        '
        'manager
        '
        Me.manager.AllowUserBarCustomize = False
        Me.manager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.manager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.manager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.manager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.manager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.manager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.manager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlY)
        Me.manager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.manager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.manager.BottomDockSite = Me.ctrDockSiteBottom
        Me.manager.EnableFullSizeDock = False
        Me.ctrEstiloProvider.SetEstilo(Me.manager, Nothing)
        Me.manager.LeftDockSite = Me.ctrDockSiteLeft
        Me.manager.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.manager.ParentForm = Me
        Me.manager.RightDockSite = Me.ctrDockSiteRight
        Me.manager.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.manager.ToolbarBottomDockSite = Me.ctrDockSiteAlertas
        Me.manager.ToolbarLeftDockSite = Me.ctrDockSiteEstatus
        Me.manager.ToolbarRightDockSite = Me.ctrDockSiteAyudas
        Me.manager.ToolbarTopDockSite = Me.ctrDockSiteSugerencias
        Me.manager.TopDockSite = Me.ctrDockSiteTop
        Me.manager.UseHook = True
        '
        'ctrDockSiteBottom
        '
        Me.ctrDockSiteBottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.ctrDockSiteBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrDockSiteBottom.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDockSiteBottom, Nothing)
        Me.ctrDockSiteBottom.Location = New System.Drawing.Point(0, 573)
        Me.ctrDockSiteBottom.Name = "ctrDockSiteBottom"
        Me.ctrDockSiteBottom.Size = New System.Drawing.Size(1161, 0)
        Me.ctrDockSiteBottom.TabIndex = 30
        Me.ctrDockSiteBottom.TabStop = False
        '
        'ctrDockSiteLeft
        '
        Me.ctrDockSiteLeft.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.ctrDockSiteLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.ctrDockSiteLeft.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDockSiteLeft, Nothing)
        Me.ctrDockSiteLeft.Location = New System.Drawing.Point(0, 40)
        Me.ctrDockSiteLeft.Name = "ctrDockSiteLeft"
        Me.ctrDockSiteLeft.Size = New System.Drawing.Size(0, 533)
        Me.ctrDockSiteLeft.TabIndex = 27
        Me.ctrDockSiteLeft.TabStop = False
        '
        'ctrDockSiteRight
        '
        Me.ctrDockSiteRight.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.ctrDockSiteRight.Controls.Add(Me.ctrBarraRestParam)
        Me.ctrDockSiteRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.ctrDockSiteRight.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer(New DevComponents.DotNetBar.DocumentBaseContainer() {New DevComponents.DotNetBar.DocumentBarContainer(Me.ctrBarraRestParam, 263, 423)}, DevComponents.DotNetBar.eOrientation.Horizontal)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDockSiteRight, Nothing)
        Me.ctrDockSiteRight.Font = New System.Drawing.Font(My.Resources.Tipografía.Principal, 9.75!)
        Me.ctrDockSiteRight.ForeColor = System.Drawing.Color.DimGray
        Me.ctrDockSiteRight.Location = New System.Drawing.Point(895, 125)
        Me.ctrDockSiteRight.Name = "ctrDockSiteRight"
        Me.ctrDockSiteRight.Size = New System.Drawing.Size(266, 423)
        Me.ctrDockSiteRight.TabIndex = 28
        Me.ctrDockSiteRight.TabStop = False
        '
        'ctrBarraRestParam
        '
        Me.ctrBarraRestParam.AccessibleDescription = "DotNetBar Bar (Barra Tareas)"
        Me.ctrBarraRestParam.AccessibleName = "Barra Tareas"
        Me.ctrBarraRestParam.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.ctrBarraRestParam.AutoHide = True
        Me.ctrBarraRestParam.AutoSyncBarCaption = True
        Me.ctrBarraRestParam.BackColor = System.Drawing.Color.Transparent
        Me.ctrBarraRestParam.CanCustomize = False
        Me.ctrBarraRestParam.CanDockBottom = False
        Me.ctrBarraRestParam.CanDockTab = False
        Me.ctrBarraRestParam.CanDockTop = False
        Me.ctrBarraRestParam.CanReorderTabs = False
        Me.ctrBarraRestParam.CanUndock = False
        Me.ctrBarraRestParam.CloseSingleTab = True
        Me.ctrBarraRestParam.Controls.Add(Me.ctrPanelRestParam)
        Me.ctrBarraRestParam.Controls.Add(Me.ctrTabRestParam)
        Me.ctrBarraRestParam.DockTabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBarraRestParam, Nothing)
        Me.ctrBarraRestParam.Font = New System.Drawing.Font(My.Resources.Tipografía.Principal, 9.75!)
        Me.ctrBarraRestParam.GrabHandleStyle = DevComponents.DotNetBar.eGrabHandleStyle.Caption
        Me.ctrBarraRestParam.IsMaximized = False
        Me.ctrBarraRestParam.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.DockContainerItem3, Me.DockContainerItem1})
        Me.ctrBarraRestParam.LayoutType = DevComponents.DotNetBar.eLayoutType.DockContainer
        Me.ctrBarraRestParam.Location = New System.Drawing.Point(3, 0)
        Me.ctrBarraRestParam.Name = "ctrBarraRestParam"
        Me.ctrBarraRestParam.SelectedDockTab = 1
        Me.ctrBarraRestParam.Size = New System.Drawing.Size(263, 423)
        Me.ctrBarraRestParam.Stretch = True
        Me.ctrBarraRestParam.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrBarraRestParam.TabIndex = 0
        Me.ctrBarraRestParam.TabStop = False
        Me.ctrBarraRestParam.Text = "Parámetros"
        '
        'ctrPanelRestParam
        '
        Me.ctrPanelRestParam.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelRestParam.Controls.Add(Me.ctrRestauranteServidor)
        Me.ctrPanelRestParam.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelRestParam, Nothing)
        Me.ctrPanelRestParam.Font = New System.Drawing.Font(My.Resources.Tipografía.Principal, 8.0!)
        Me.ctrPanelRestParam.Location = New System.Drawing.Point(3, 23)
        Me.ctrPanelRestParam.Name = "ctrPanelRestParam"
        Me.ctrPanelRestParam.Padding = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.ctrPanelRestParam.Size = New System.Drawing.Size(232, 397)
        Me.ctrPanelRestParam.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelRestParam.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrPanelRestParam.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrPanelRestParam.Style.ForeColor.Color = System.Drawing.Color.DimGray
        Me.ctrPanelRestParam.Style.GradientAngle = 90
        Me.ctrPanelRestParam.TabIndex = 5
        Me.ctrPanelRestParam.Text = "Restaurante"
        '
        'ctrRestauranteServidor
        '
        Me.ctrRestauranteServidor.BackColor = System.Drawing.Color.White
        Me.ctrRestauranteServidor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRestauranteServidor, Nothing)
        Me.ctrRestauranteServidor.Location = New System.Drawing.Point(3, 3)
        Me.ctrRestauranteServidor.Margin = New System.Windows.Forms.Padding(4)
        Me.ctrRestauranteServidor.Name = "ctrRestauranteServidor"
        Me.ctrRestauranteServidor.Servidor = Nothing
        Me.ctrRestauranteServidor.Size = New System.Drawing.Size(226, 394)
        Me.ctrRestauranteServidor.TabIndex = 0
        '
        'ctrTabRestParam
        '
        Me.ctrTabRestParam.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTabRestParam.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabRestParam, Nothing)
        Me.ctrTabRestParam.Font = New System.Drawing.Font(My.Resources.Tipografía.Principal, 8.0!)
        Me.ctrTabRestParam.Location = New System.Drawing.Point(3, 23)
        Me.ctrTabRestParam.Name = "ctrTabRestParam"
        Me.ctrTabRestParam.Size = New System.Drawing.Size(232, 397)
        Me.ctrTabRestParam.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrTabRestParam.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrTabRestParam.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrTabRestParam.Style.ForeColor.Color = System.Drawing.Color.DimGray
        Me.ctrTabRestParam.Style.GradientAngle = 90
        Me.ctrTabRestParam.TabIndex = 0
        Me.ctrTabRestParam.Text = "Restaurante"
        '
        'DockContainerItem3
        '
        Me.DockContainerItem3.Control = Me.ctrTabRestParam
        Me.ctrEstiloProvider.SetEstilo(Me.DockContainerItem3, Nothing)
        Me.DockContainerItem3.Name = "DockContainerItem3"
        Me.DockContainerItem3.Text = "Restaurante"
        '
        'DockContainerItem1
        '
        Me.DockContainerItem1.Control = Me.ctrPanelRestParam
        Me.ctrEstiloProvider.SetEstilo(Me.DockContainerItem1, Nothing)
        Me.DockContainerItem1.Name = "DockContainerItem1"
        Me.DockContainerItem1.Text = "Parámetros"
        '
        'ctrDockSiteAlertas
        '
        Me.ctrDockSiteAlertas.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.ctrDockSiteAlertas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDockSiteAlertas, Nothing)
        Me.ctrDockSiteAlertas.Location = New System.Drawing.Point(0, 573)
        Me.ctrDockSiteAlertas.Name = "ctrDockSiteAlertas"
        Me.ctrDockSiteAlertas.Size = New System.Drawing.Size(1161, 0)
        Me.ctrDockSiteAlertas.TabIndex = 34
        Me.ctrDockSiteAlertas.TabStop = False
        '
        'ctrDockSiteEstatus
        '
        Me.ctrDockSiteEstatus.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.ctrDockSiteEstatus.Dock = System.Windows.Forms.DockStyle.Left
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDockSiteEstatus, Nothing)
        Me.ctrDockSiteEstatus.Location = New System.Drawing.Point(0, 40)
        Me.ctrDockSiteEstatus.Name = "ctrDockSiteEstatus"
        Me.ctrDockSiteEstatus.Size = New System.Drawing.Size(0, 533)
        Me.ctrDockSiteEstatus.TabIndex = 31
        Me.ctrDockSiteEstatus.TabStop = False
        '
        'ctrDockSiteAyudas
        '
        Me.ctrDockSiteAyudas.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.ctrDockSiteAyudas.Dock = System.Windows.Forms.DockStyle.Right
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDockSiteAyudas, Nothing)
        Me.ctrDockSiteAyudas.Location = New System.Drawing.Point(1161, 40)
        Me.ctrDockSiteAyudas.Name = "ctrDockSiteAyudas"
        Me.ctrDockSiteAyudas.Size = New System.Drawing.Size(0, 533)
        Me.ctrDockSiteAyudas.TabIndex = 32
        Me.ctrDockSiteAyudas.TabStop = False
        '
        'ctrDockSiteSugerencias
        '
        Me.ctrDockSiteSugerencias.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.ctrDockSiteSugerencias.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDockSiteSugerencias, Nothing)
        Me.ctrDockSiteSugerencias.Location = New System.Drawing.Point(0, 40)
        Me.ctrDockSiteSugerencias.Name = "ctrDockSiteSugerencias"
        Me.ctrDockSiteSugerencias.Size = New System.Drawing.Size(1161, 0)
        Me.ctrDockSiteSugerencias.TabIndex = 33
        Me.ctrDockSiteSugerencias.TabStop = False
        '
        'ctrDockSiteTop
        '
        Me.ctrDockSiteTop.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.ctrDockSiteTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrDockSiteTop.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDockSiteTop, Nothing)
        Me.ctrDockSiteTop.Location = New System.Drawing.Point(0, 40)
        Me.ctrDockSiteTop.Name = "ctrDockSiteTop"
        Me.ctrDockSiteTop.Size = New System.Drawing.Size(1161, 0)
        Me.ctrDockSiteTop.TabIndex = 29
        Me.ctrDockSiteTop.TabStop = False
        '
        'ctrTabSistema
        '
        Me.ctrTabSistema.AccessibleDescription = "DotNetBar Bar (ctrTabSistema)"
        Me.ctrTabSistema.AccessibleName = "Menú"
        Me.ctrTabSistema.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.ctrTabSistema.BackColor = System.Drawing.Color.Transparent
        Me.ctrTabSistema.CanAutoHide = False
        Me.ctrTabSistema.CanCustomize = False
        Me.ctrTabSistema.CanDockBottom = False
        Me.ctrTabSistema.CanDockLeft = False
        Me.ctrTabSistema.CanDockRight = False
        Me.ctrTabSistema.CanDockTab = False
        Me.ctrTabSistema.CanMaximizeFloating = False
        Me.ctrTabSistema.CanMove = False
        Me.ctrTabSistema.CanReorderTabs = False
        Me.ctrTabSistema.CanUndock = False
        Me.ctrTabSistema.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrTabSistema.EqualButtonSize = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabSistema, Estilos.Opciones)
        Me.ctrTabSistema.Font = New System.Drawing.Font(My.Resources.Tipografía.Principal, 9.0!)
        Me.ctrTabSistema.IsMaximized = False
        Me.ctrTabSistema.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnRestaurarConfiguración, Me.btnGuardarTema, Me.btnPresentaciones, Me.btnSistema, Me.btnSesión, Me.btnFinalizar, Me.btnMenúSistema})
        Me.ctrTabSistema.Location = New System.Drawing.Point(0, 69)
        Me.ctrTabSistema.Name = "ctrTabSistema"
        Me.ctrTabSistema.PaddingLeft = 5
        Me.ctrTabSistema.PaddingRight = 10
        Me.ctrTabSistema.RoundCorners = False
        Me.ctrTabSistema.Size = New System.Drawing.Size(1161, 56)
        Me.ctrTabSistema.Stretch = True
        Me.ctrTabSistema.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTabSistema.TabIndex = 26
        Me.ctrTabSistema.TabNavigation = True
        Me.ctrTabSistema.TabStop = False
        Me.ctrTabSistema.Tag = ""
        Me.ctrTabSistema.Text = "Menú"
        Me.ctrTabSistema.Visible = False
        '
        'btnRestaurarConfiguración
        '
        Me.btnRestaurarConfiguración.BeginGroup = True
        Me.btnRestaurarConfiguración.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnRestaurarConfiguración, Estilos.MenúTabulador)
        Me.btnRestaurarConfiguración.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnRestaurarConfiguración.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btnRestaurarConfiguración.Name = "btnRestaurarConfiguración"
        Me.btnRestaurarConfiguración.Symbol = ""
        Me.btnRestaurarConfiguración.SymbolSize = 23.0!
        Me.btnRestaurarConfiguración.Tag = "BotónRestablecerConfImportante"
        Me.btnRestaurarConfiguración.Text = "Restaurar Configuración"
        '
        'btnGuardarTema
        '
        Me.btnGuardarTema.AutoExpandOnClick = True
        Me.btnGuardarTema.BeginGroup = True
        Me.btnGuardarTema.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnGuardarTema, Estilos.MenúTabulador)
        Me.btnGuardarTema.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnGuardarTema.Name = "btnGuardarTema"
        Me.btnGuardarTema.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnVentanas, Me.btnPlantillas, Me.btnConfiguraciónDocumentos})
        Me.btnGuardarTema.Symbol = ""
        Me.btnGuardarTema.SymbolSize = 23.0!
        Me.btnGuardarTema.Tag = "BotónInformaciónDeSistema"
        Me.btnGuardarTema.Text = "Ventanas y &Plantillas"
        '
        'btnVentanas
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanas, Estilos.MenúTabulador)
        Me.btnVentanas.Name = "btnVentanas"
        Me.btnVentanas.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnCascada, Me.btnHorizontal, Me.btnVertical, Me.btnMosaico, Me.btnMinimizarVentanas, Me.btnMaximizarVentanas})
        Me.btnVentanas.Symbol = ""
        Me.btnVentanas.SymbolSize = 12.0!
        Me.btnVentanas.Tag = "BotónInformaciónDeSistema"
        Me.btnVentanas.Text = "Ventanas"
        '
        'btnCascada
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnCascada, Estilos.MenúTabulador)
        Me.btnCascada.Name = "btnCascada"
        Me.btnCascada.Symbol = ""
        Me.btnCascada.SymbolSize = 12.0!
        Me.btnCascada.Tag = "BotónInformaciónDeSistema"
        Me.btnCascada.Text = "Cascada"
        '
        'btnHorizontal
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnHorizontal, Estilos.MenúTabulador)
        Me.btnHorizontal.Name = "btnHorizontal"
        Me.btnHorizontal.Symbol = ""
        Me.btnHorizontal.SymbolSize = 12.0!
        Me.btnHorizontal.Tag = "BotónInformaciónDeSistema"
        Me.btnHorizontal.Text = "Horizontal"
        '
        'btnVertical
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnVertical, Estilos.MenúTabulador)
        Me.btnVertical.Name = "btnVertical"
        Me.btnVertical.Symbol = ""
        Me.btnVertical.SymbolSize = 12.0!
        Me.btnVertical.Tag = "BotónInformaciónDeSistema"
        Me.btnVertical.Text = "Vertical"
        '
        'btnMosaico
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnMosaico, Estilos.MenúTabulador)
        Me.btnMosaico.Name = "btnMosaico"
        Me.btnMosaico.Symbol = ""
        Me.btnMosaico.SymbolSize = 12.0!
        Me.btnMosaico.Tag = "BotónInformaciónDeSistema"
        Me.btnMosaico.Text = "Mosaico"
        '
        'btnMinimizarVentanas
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnMinimizarVentanas, Estilos.MenúTabulador)
        Me.btnMinimizarVentanas.Name = "btnMinimizarVentanas"
        Me.btnMinimizarVentanas.Symbol = ""
        Me.btnMinimizarVentanas.SymbolSize = 12.0!
        Me.btnMinimizarVentanas.Tag = "BotónInformaciónDeSistema"
        Me.btnMinimizarVentanas.Text = "Minimizar todas"
        '
        'btnMaximizarVentanas
        '
        Me.btnMaximizarVentanas.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnMaximizarVentanas, Estilos.MenúTabulador)
        Me.btnMaximizarVentanas.Name = "btnMaximizarVentanas"
        Me.btnMaximizarVentanas.Symbol = ""
        Me.btnMaximizarVentanas.SymbolSize = 12.0!
        Me.btnMaximizarVentanas.Tag = "BotónInformaciónDeSistema"
        Me.btnMaximizarVentanas.Text = "Maximizar todas"
        '
        'btnPlantillas
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnPlantillas, Estilos.MenúTabulador)
        Me.btnPlantillas.Name = "btnPlantillas"
        Me.btnPlantillas.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnNuevaPlantilla})
        Me.btnPlantillas.Symbol = ""
        Me.btnPlantillas.SymbolSize = 12.0!
        Me.btnPlantillas.Tag = "BotónPlantillas"
        Me.btnPlantillas.Text = "Plantillas"
        '
        'btnNuevaPlantilla
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnNuevaPlantilla, Estilos.MenúTabulador)
        Me.btnNuevaPlantilla.Name = "btnNuevaPlantilla"
        Me.btnNuevaPlantilla.Symbol = ""
        Me.btnNuevaPlantilla.SymbolSize = 12.0!
        Me.btnNuevaPlantilla.Tag = "BotónNuevaPlantilla"
        Me.btnNuevaPlantilla.Text = "Nueva plantilla"
        '
        'btnConfiguraciónDocumentos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnConfiguraciónDocumentos, Estilos.MenúTabulador)
        Me.btnConfiguraciónDocumentos.Name = "btnConfiguraciónDocumentos"
        Me.btnConfiguraciónDocumentos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnNuevoDocumento})
        Me.btnConfiguraciónDocumentos.Symbol = ""
        Me.btnConfiguraciónDocumentos.SymbolSize = 12.0!
        Me.btnConfiguraciónDocumentos.Tag = "BotónConfiguraciónDocumentos"
        Me.btnConfiguraciónDocumentos.Text = "Documentos"
        '
        'btnNuevoDocumento
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnNuevoDocumento, Estilos.MenúTabulador)
        Me.btnNuevoDocumento.Name = "btnNuevoDocumento"
        Me.btnNuevoDocumento.Symbol = ""
        Me.btnNuevoDocumento.SymbolSize = 12.0!
        Me.btnNuevoDocumento.Tag = "BotónNuevoDocumento"
        Me.btnNuevoDocumento.Text = "Nuevo documento"
        '
        'btnPresentaciones
        '
        Me.btnPresentaciones.AutoExpandOnClick = True
        Me.btnPresentaciones.BeginGroup = True
        Me.btnPresentaciones.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnPresentaciones, Estilos.MenúTabulador)
        Me.btnPresentaciones.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnPresentaciones.Name = "btnPresentaciones"
        Me.btnPresentaciones.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnPresentacionesVentanas})
        Me.btnPresentaciones.Symbol = ""
        Me.btnPresentaciones.SymbolSize = 23.0!
        Me.btnPresentaciones.Tag = "BotónInformaciónDeSistema"
        Me.btnPresentaciones.Text = "Presentaciones"
        '
        'btnPresentacionesVentanas
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnPresentacionesVentanas, Estilos.MenúTabulador)
        Me.btnPresentacionesVentanas.Name = "btnPresentacionesVentanas"
        Me.btnPresentacionesVentanas.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnPresentacionesLista, Me.btnPresentacionesCerrar})
        Me.btnPresentacionesVentanas.Symbol = ""
        Me.btnPresentacionesVentanas.SymbolSize = 12.0!
        Me.btnPresentacionesVentanas.Tag = "BotónPresentacionesVentanas"
        Me.btnPresentacionesVentanas.Text = "Ventanas"
        '
        'btnPresentacionesLista
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnPresentacionesLista, Estilos.MenúTabulador)
        Me.btnPresentacionesLista.Name = "btnPresentacionesLista"
        Me.btnPresentacionesLista.Symbol = ""
        Me.btnPresentacionesLista.SymbolSize = 12.0!
        Me.btnPresentacionesLista.Tag = "BotónPresentacionesLista"
        Me.btnPresentacionesLista.Text = "Lista de presentaciones"
        '
        'btnPresentacionesCerrar
        '
        Me.btnPresentacionesCerrar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnPresentacionesCerrar, Estilos.MenúTabulador)
        Me.btnPresentacionesCerrar.Name = "btnPresentacionesCerrar"
        Me.btnPresentacionesCerrar.Symbol = ""
        Me.btnPresentacionesCerrar.SymbolSize = 12.0!
        Me.btnPresentacionesCerrar.Tag = "BotónPresentacionesCerrar"
        Me.btnPresentacionesCerrar.Text = "Cerrar presentaciones"
        '
        'btnSistema
        '
        Me.btnSistema.AutoExpandOnClick = True
        Me.btnSistema.BeginGroup = True
        Me.btnSistema.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistema, Estilos.MenúTabulador)
        Me.btnSistema.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnSistema.Name = "btnSistema"
        Me.btnSistema.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnSistemaAccesos, Me.btnSistemaActualizar})
        Me.btnSistema.Symbol = ""
        Me.btnSistema.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.btnSistema.SymbolSize = 23.0!
        Me.btnSistema.Tag = "BotónSistema"
        Me.btnSistema.Text = "Sistema"
        '
        'btnSistemaAccesos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistemaAccesos, Estilos.MenúTabulador)
        Me.btnSistemaAccesos.Name = "btnSistemaAccesos"
        Me.btnSistemaAccesos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnSistemaUsuarios, Me.btnSistemaClientes, Me.btnSistemaPerfiles, Me.btnSistemaPermisos, Me.btnSistemaSucursales, Me.btnSistemaEmpresas, Me.btnSistemaBitácora, Me.btnSistemaRespaldos})
        Me.btnSistemaAccesos.Symbol = ""
        Me.btnSistemaAccesos.SymbolSize = 12.0!
        Me.btnSistemaAccesos.Tag = "BotónSistemaAccesos"
        Me.btnSistemaAccesos.Text = "Accesos"
        '
        'btnSistemaUsuarios
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistemaUsuarios, Estilos.MenúTabulador)
        Me.btnSistemaUsuarios.Name = "btnSistemaUsuarios"
        Me.btnSistemaUsuarios.Symbol = ""
        Me.btnSistemaUsuarios.SymbolSize = 12.0!
        Me.btnSistemaUsuarios.Tag = "BotónSistemaUsuarios"
        Me.btnSistemaUsuarios.Text = "Usuarios"
        '
        'btnSistemaClientes
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistemaClientes, Estilos.MenúTabulador)
        Me.btnSistemaClientes.Name = "btnSistemaClientes"
        Me.btnSistemaClientes.Symbol = ""
        Me.btnSistemaClientes.SymbolSize = 12.0!
        Me.btnSistemaClientes.Tag = "BotónSistemaClientes"
        Me.btnSistemaClientes.Text = "Clientes"
        '
        'btnSistemaPerfiles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistemaPerfiles, Estilos.MenúTabulador)
        Me.btnSistemaPerfiles.Name = "btnSistemaPerfiles"
        Me.btnSistemaPerfiles.Symbol = ""
        Me.btnSistemaPerfiles.SymbolSize = 12.0!
        Me.btnSistemaPerfiles.Tag = "BotónSistemaPerfiles"
        Me.btnSistemaPerfiles.Text = "Perfiles"
        '
        'btnSistemaPermisos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistemaPermisos, Estilos.MenúTabulador)
        Me.btnSistemaPermisos.Name = "btnSistemaPermisos"
        Me.btnSistemaPermisos.Symbol = ""
        Me.btnSistemaPermisos.SymbolSize = 12.0!
        Me.btnSistemaPermisos.Tag = "BotónSistemaPermisos"
        Me.btnSistemaPermisos.Text = "Permisos"
        '
        'btnSistemaSucursales
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistemaSucursales, Estilos.MenúTabulador)
        Me.btnSistemaSucursales.Name = "btnSistemaSucursales"
        Me.btnSistemaSucursales.Symbol = ""
        Me.btnSistemaSucursales.SymbolSize = 12.0!
        Me.btnSistemaSucursales.Tag = "BotónSistemaSucursales"
        Me.btnSistemaSucursales.Text = "Sucursales"
        '
        'btnSistemaEmpresas
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistemaEmpresas, Estilos.MenúTabulador)
        Me.btnSistemaEmpresas.Name = "btnSistemaEmpresas"
        Me.btnSistemaEmpresas.Symbol = ""
        Me.btnSistemaEmpresas.SymbolSize = 12.0!
        Me.btnSistemaEmpresas.Tag = "BotónSistemaEmpresas"
        Me.btnSistemaEmpresas.Text = "Empresas"
        '
        'btnSistemaBitácora
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistemaBitácora, Estilos.MenúTabulador)
        Me.btnSistemaBitácora.Name = "btnSistemaBitácora"
        Me.btnSistemaBitácora.Symbol = ""
        Me.btnSistemaBitácora.SymbolSize = 12.0!
        Me.btnSistemaBitácora.Tag = "BotónSistemaBitácora"
        Me.btnSistemaBitácora.Text = "Bitácora"
        '
        'btnSistemaRespaldos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistemaRespaldos, Estilos.MenúTabulador)
        Me.btnSistemaRespaldos.Name = "btnSistemaRespaldos"
        Me.btnSistemaRespaldos.Symbol = ""
        Me.btnSistemaRespaldos.SymbolSize = 12.0!
        Me.btnSistemaRespaldos.Tag = "BotónSistemaRespaldos"
        Me.btnSistemaRespaldos.Text = "Respaldos"
        '
        'btnSistemaActualizar
        '
        Me.btnSistemaActualizar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnSistemaActualizar, Estilos.MenúTabulador)
        Me.btnSistemaActualizar.Name = "btnSistemaActualizar"
        Me.btnSistemaActualizar.Symbol = ""
        Me.btnSistemaActualizar.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.btnSistemaActualizar.SymbolSize = 12.0!
        Me.btnSistemaActualizar.Tag = "BotónSistemaActualizar"
        Me.btnSistemaActualizar.Text = "Actualizar sistema"
        '
        'btnSesión
        '
        Me.btnSesión.AutoExpandOnClick = True
        Me.btnSesión.BeginGroup = True
        Me.btnSesión.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnSesión, Estilos.MenúTabulador)
        Me.btnSesión.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnSesión.Name = "btnSesión"
        Me.btnSesión.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnCerrarSesión})
        Me.btnSesión.Symbol = ""
        Me.btnSesión.SymbolSize = 23.0!
        Me.btnSesión.Tag = "BotónSesión"
        Me.btnSesión.Text = "Sesión"
        '
        'btnCerrarSesión
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnCerrarSesión, Estilos.MenúTabulador)
        Me.btnCerrarSesión.Name = "btnCerrarSesión"
        Me.btnCerrarSesión.Symbol = ""
        Me.btnCerrarSesión.SymbolSize = 12.0!
        Me.btnCerrarSesión.Tag = "BotónCerrarSesión"
        Me.btnCerrarSesión.Text = "Cerrar"
        '
        'btnFinalizar
        '
        Me.btnFinalizar.BeginGroup = True
        Me.btnFinalizar.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnFinalizar, Estilos.MenúTabulador)
        Me.btnFinalizar.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnFinalizar.Name = "btnFinalizar"
        Me.btnFinalizar.Symbol = ""
        Me.btnFinalizar.SymbolSize = 23.0!
        Me.btnFinalizar.Tag = "BotónFinalizar"
        Me.btnFinalizar.Text = "Finalizar"
        '
        'btnMenúSistema
        '
        Me.btnMenúSistema.AutoExpandOnClick = True
        Me.btnMenúSistema.BeginGroup = True
        Me.btnMenúSistema.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúSistema, Estilos.MenúTabulador)
        Me.btnMenúSistema.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btnMenúSistema.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btnMenúSistema.Name = "btnMenúSistema"
        Me.btnMenúSistema.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnConfiguraciónCatálogos, Me.btnPreferencias, Me.btnConfiguración})
        Me.btnMenúSistema.Symbol = ""
        Me.btnMenúSistema.SymbolSize = 23.0!
        Me.btnMenúSistema.Tag = "BotónMenúSistema"
        Me.btnMenúSistema.Text = "Configuración"
        '
        'btnConfiguraciónCatálogos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnConfiguraciónCatálogos, Estilos.MenúTabulador)
        Me.btnConfiguraciónCatálogos.Name = "btnConfiguraciónCatálogos"
        Me.btnConfiguraciónCatálogos.Symbol = ""
        Me.btnConfiguraciónCatálogos.SymbolSize = 12.0!
        Me.btnConfiguraciónCatálogos.Tag = "BotónConfiguraciónCatálogos"
        Me.btnConfiguraciónCatálogos.Text = "Catálogos"
        '
        'btnPreferencias
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnPreferencias, Estilos.MenúTabulador)
        Me.btnPreferencias.Name = "btnPreferencias"
        Me.btnPreferencias.Symbol = ""
        Me.btnPreferencias.SymbolSize = 12.0!
        Me.btnPreferencias.Tag = "BotónPreferencias"
        Me.btnPreferencias.Text = "Preferencias"
        '
        'btnConfiguración
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnConfiguración, Estilos.MenúTabulador)
        Me.btnConfiguración.Name = "btnConfiguración"
        Me.btnConfiguración.Symbol = ""
        Me.btnConfiguración.SymbolSize = 12.0!
        Me.btnConfiguración.Tag = "BotónConfiguración"
        Me.btnConfiguración.Text = "Configuración general"
        '
        'ctrBarraMenú
        '
        Me.ctrBarraMenú.AccessibleDescription = "DotNetBar Bar (ctrBarraMenú)"
        Me.ctrBarraMenú.AccessibleName = "Barra Tareas"
        Me.ctrBarraMenú.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.ctrBarraMenú.BackColor = System.Drawing.Color.Transparent
        Me.ctrBarraMenú.BarType = DevComponents.DotNetBar.eBarType.MenuBar
        Me.ctrBarraMenú.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrBarraMenú.DockLine = 1
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBarraMenú, Estilos.MenúBarra)
        Me.ctrBarraMenú.Font = New System.Drawing.Font(My.Resources.Tipografía.Principal, 9.0!)
        Me.ctrBarraMenú.IsMaximized = False
        Me.ctrBarraMenú.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnMenúArchivo, Me.btnMenúClientes, Me.btnMenúVentanas, Me.btnMenúPlantillas, Me.btnMenúDocumentos, Me.btnMenúReportes, Me.btnMenúHerramientas, Me.btnMenúServicios, Me.btnMenúAyuda, Me.btnMenúOpciones, Me.btnMenúAcerca})
        Me.ctrBarraMenú.Location = New System.Drawing.Point(0, 40)
        Me.ctrBarraMenú.MenuBar = True
        Me.ctrBarraMenú.Name = "ctrBarraMenú"
        Me.ctrBarraMenú.PaddingBottom = 3
        Me.ctrBarraMenú.PaddingLeft = 5
        Me.ctrBarraMenú.PaddingRight = 5
        Me.ctrBarraMenú.PaddingTop = 3
        Me.ctrBarraMenú.Size = New System.Drawing.Size(1161, 29)
        Me.ctrBarraMenú.Stretch = True
        Me.ctrBarraMenú.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrBarraMenú.TabIndex = 25
        Me.ctrBarraMenú.TabStop = False
        Me.ctrBarraMenú.Tag = ""
        Me.ctrBarraMenú.Text = "Barra de menú"
        '
        'btnMenúArchivo
        '
        Me.btnMenúArchivo.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúArchivo, Estilos.Menú)
        Me.btnMenúArchivo.Name = "btnMenúArchivo"
        Me.btnMenúArchivo.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnArchivoCatálogos, Me.btnArchivoNuevo, Me.btnArchivoAbrir, Me.btnArchivoGuardar, Me.btnArchivoBuscar, Me.btnArchivoSalir})
        Me.btnMenúArchivo.Symbol = ""
        Me.btnMenúArchivo.SymbolSize = 12.0!
        Me.btnMenúArchivo.Tag = "BotónMenúArchivo"
        Me.btnMenúArchivo.Text = "Archivo"
        '
        'btnArchivoCatálogos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnArchivoCatálogos, Estilos.Menú)
        Me.btnArchivoCatálogos.Name = "btnArchivoCatálogos"
        Me.btnArchivoCatálogos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnArchivoConsultar})
        Me.btnArchivoCatálogos.Symbol = ""
        Me.btnArchivoCatálogos.SymbolSize = 12.0!
        Me.btnArchivoCatálogos.Tag = "BotónArchivoCatálogos"
        Me.btnArchivoCatálogos.Text = "Catálogos"
        '
        'btnArchivoConsultar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnArchivoConsultar, Estilos.Menú)
        Me.btnArchivoConsultar.Name = "btnArchivoConsultar"
        Me.btnArchivoConsultar.Symbol = ""
        Me.btnArchivoConsultar.SymbolSize = 12.0!
        Me.btnArchivoConsultar.Tag = "BotónArchivoConsultar"
        Me.btnArchivoConsultar.Text = "Consultar"
        '
        'btnArchivoNuevo
        '
        Me.btnArchivoNuevo.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnArchivoNuevo, Estilos.Menú)
        Me.btnArchivoNuevo.Name = "btnArchivoNuevo"
        Me.btnArchivoNuevo.Symbol = ""
        Me.btnArchivoNuevo.SymbolSize = 12.0!
        Me.btnArchivoNuevo.Tag = "BotónArchivoNuevo"
        Me.btnArchivoNuevo.Text = "Nuevo"
        '
        'btnArchivoAbrir
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnArchivoAbrir, Estilos.Menú)
        Me.btnArchivoAbrir.Name = "btnArchivoAbrir"
        Me.btnArchivoAbrir.Symbol = ""
        Me.btnArchivoAbrir.SymbolSize = 12.0!
        Me.btnArchivoAbrir.Tag = "BotónArchivoAbrir"
        Me.btnArchivoAbrir.Text = "Abrir"
        '
        'btnArchivoGuardar
        '
        Me.btnArchivoGuardar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnArchivoGuardar, Estilos.Menú)
        Me.btnArchivoGuardar.Name = "btnArchivoGuardar"
        Me.btnArchivoGuardar.Symbol = ""
        Me.btnArchivoGuardar.SymbolSize = 12.0!
        Me.btnArchivoGuardar.Tag = "BotónArchivoGuardar"
        Me.btnArchivoGuardar.Text = "Guardar"
        '
        'btnArchivoBuscar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnArchivoBuscar, Estilos.Menú)
        Me.btnArchivoBuscar.Name = "btnArchivoBuscar"
        Me.btnArchivoBuscar.Symbol = ""
        Me.btnArchivoBuscar.SymbolSize = 12.0!
        Me.btnArchivoBuscar.Tag = "BotónArchivoBuscar"
        Me.btnArchivoBuscar.Text = "Buscar"
        '
        'btnArchivoSalir
        '
        Me.btnArchivoSalir.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnArchivoSalir, Estilos.Menú)
        Me.btnArchivoSalir.Name = "btnArchivoSalir"
        Me.btnArchivoSalir.Symbol = ""
        Me.btnArchivoSalir.SymbolSize = 12.0!
        Me.btnArchivoSalir.Tag = "BotónArchivoSalir"
        Me.btnArchivoSalir.Text = "Salir"
        '
        'btnMenúClientes
        '
        Me.btnMenúClientes.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúClientes, Estilos.Menú)
        Me.btnMenúClientes.Name = "btnMenúClientes"
        Me.btnMenúClientes.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnClientesCatálogos, Me.btnClientesNuevo, Me.btnClientesBuscar, Me.btnClientesExportar, Me.btnClientesMaximizar, Me.btnClientesImprimir, Me.btnClientesCerrar})
        Me.btnMenúClientes.Symbol = ""
        Me.btnMenúClientes.SymbolSize = 12.0!
        Me.btnMenúClientes.Tag = "BotónMenúClientes"
        Me.btnMenúClientes.Text = "Clientes"
        '
        'btnClientesCatálogos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnClientesCatálogos, Estilos.Menú)
        Me.btnClientesCatálogos.Name = "btnClientesCatálogos"
        Me.btnClientesCatálogos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnClientesConsultar, Me.btnClientesCatálogosMaximizar, Me.btnClientesEstados})
        Me.btnClientesCatálogos.Symbol = ""
        Me.btnClientesCatálogos.SymbolSize = 12.0!
        Me.btnClientesCatálogos.Tag = "BotónClientesCatálogos"
        Me.btnClientesCatálogos.Text = "Catálogos"
        '
        'btnClientesConsultar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnClientesConsultar, Estilos.Menú)
        Me.btnClientesConsultar.Name = "btnClientesConsultar"
        Me.btnClientesConsultar.Symbol = ""
        Me.btnClientesConsultar.SymbolSize = 12.0!
        Me.btnClientesConsultar.Tag = "BotónClientesConsultar"
        Me.btnClientesConsultar.Text = "Consultar"
        '
        'btnClientesCatálogosMaximizar
        '
        Me.btnClientesCatálogosMaximizar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnClientesCatálogosMaximizar, Estilos.Menú)
        Me.btnClientesCatálogosMaximizar.Name = "btnClientesCatálogosMaximizar"
        Me.btnClientesCatálogosMaximizar.Symbol = ""
        Me.btnClientesCatálogosMaximizar.SymbolSize = 12.0!
        Me.btnClientesCatálogosMaximizar.Tag = "BotónClientesCatálogosMaximizar"
        Me.btnClientesCatálogosMaximizar.Text = "Maximizar todas"
        '
        'btnClientesEstados
        '
        Me.btnClientesEstados.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnClientesEstados, Estilos.Menú)
        Me.btnClientesEstados.Name = "btnClientesEstados"
        Me.btnClientesEstados.Symbol = ""
        Me.btnClientesEstados.SymbolSize = 12.0!
        Me.btnClientesEstados.Tag = "BotónClientesEstados"
        Me.btnClientesEstados.Text = "Estados de cuenta"
        '
        'btnClientesNuevo
        '
        Me.btnClientesNuevo.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnClientesNuevo, Estilos.Menú)
        Me.btnClientesNuevo.Name = "btnClientesNuevo"
        Me.btnClientesNuevo.Symbol = ""
        Me.btnClientesNuevo.SymbolSize = 12.0!
        Me.btnClientesNuevo.Tag = "BotónClientesNuevo"
        Me.btnClientesNuevo.Text = "Nuevo cliente"
        '
        'btnClientesBuscar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnClientesBuscar, Estilos.Menú)
        Me.btnClientesBuscar.Name = "btnClientesBuscar"
        Me.btnClientesBuscar.Symbol = ""
        Me.btnClientesBuscar.SymbolSize = 12.0!
        Me.btnClientesBuscar.Tag = "BotónClientesBuscar"
        Me.btnClientesBuscar.Text = "Buscar cliente"
        '
        'btnClientesExportar
        '
        Me.btnClientesExportar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnClientesExportar, Estilos.Menú)
        Me.btnClientesExportar.Name = "btnClientesExportar"
        Me.btnClientesExportar.Symbol = ""
        Me.btnClientesExportar.SymbolSize = 12.0!
        Me.btnClientesExportar.Tag = "BotónClientesExportar"
        Me.btnClientesExportar.Text = "Exportar clientes"
        '
        'btnClientesMaximizar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnClientesMaximizar, Estilos.Menú)
        Me.btnClientesMaximizar.Name = "btnClientesMaximizar"
        Me.btnClientesMaximizar.Symbol = ""
        Me.btnClientesMaximizar.SymbolSize = 12.0!
        Me.btnClientesMaximizar.Tag = "BotónClientesMaximizar"
        Me.btnClientesMaximizar.Text = "Maximizar todas"
        '
        'btnClientesImprimir
        '
        Me.btnClientesImprimir.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnClientesImprimir, Estilos.Menú)
        Me.btnClientesImprimir.Name = "btnClientesImprimir"
        Me.btnClientesImprimir.Symbol = ""
        Me.btnClientesImprimir.SymbolSize = 12.0!
        Me.btnClientesImprimir.Tag = "BotónClientesImprimir"
        Me.btnClientesImprimir.Text = "Imprimir"
        '
        'btnClientesCerrar
        '
        Me.btnClientesCerrar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnClientesCerrar, Estilos.Menú)
        Me.btnClientesCerrar.Name = "btnClientesCerrar"
        Me.btnClientesCerrar.Symbol = ""
        Me.btnClientesCerrar.SymbolSize = 12.0!
        Me.btnClientesCerrar.Tag = "BotónClientesCerrar"
        Me.btnClientesCerrar.Text = "Cerrar"
        '
        'btnMenúVentanas
        '
        Me.btnMenúVentanas.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúVentanas, Estilos.Menú)
        Me.btnMenúVentanas.Name = "btnMenúVentanas"
        Me.btnMenúVentanas.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnVentanasCatálogos, Me.btnVentanasNueva, Me.btnVentanasDividir, Me.btnVentanasOrganizar, Me.btnVentanasMaximizar, Me.btnVentanasExportar, Me.btnVentanasImprimir, Me.btnVentanasCerrar})
        Me.btnMenúVentanas.Symbol = ""
        Me.btnMenúVentanas.SymbolSize = 12.0!
        Me.btnMenúVentanas.Tag = "BotónMenúVentanas"
        Me.btnMenúVentanas.Text = "Ventanas"
        '
        'btnVentanasCatálogos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanasCatálogos, Estilos.Menú)
        Me.btnVentanasCatálogos.Name = "btnVentanasCatálogos"
        Me.btnVentanasCatálogos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnVentanasConsultar, Me.btnVentanasCatálogosMaximizar, Me.btnVentanasCatálogosMinimizar})
        Me.btnVentanasCatálogos.Symbol = ""
        Me.btnVentanasCatálogos.SymbolSize = 12.0!
        Me.btnVentanasCatálogos.Tag = "BotónVentanasCatálogos"
        Me.btnVentanasCatálogos.Text = "Catálogos"
        '
        'btnVentanasConsultar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanasConsultar, Estilos.Menú)
        Me.btnVentanasConsultar.Name = "btnVentanasConsultar"
        Me.btnVentanasConsultar.Symbol = ""
        Me.btnVentanasConsultar.SymbolSize = 12.0!
        Me.btnVentanasConsultar.Tag = "BotónVentanasConsultar"
        Me.btnVentanasConsultar.Text = "Consultar"
        '
        'btnVentanasCatálogosMaximizar
        '
        Me.btnVentanasCatálogosMaximizar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanasCatálogosMaximizar, Estilos.Menú)
        Me.btnVentanasCatálogosMaximizar.Name = "btnVentanasCatálogosMaximizar"
        Me.btnVentanasCatálogosMaximizar.Symbol = ""
        Me.btnVentanasCatálogosMaximizar.SymbolSize = 12.0!
        Me.btnVentanasCatálogosMaximizar.Tag = "BotónVentanasCatálogosMaximizar"
        Me.btnVentanasCatálogosMaximizar.Text = "Maximizar todas"
        '
        'btnVentanasCatálogosMinimizar
        '
        Me.btnVentanasCatálogosMinimizar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanasCatálogosMinimizar, Estilos.Menú)
        Me.btnVentanasCatálogosMinimizar.Name = "btnVentanasCatálogosMinimizar"
        Me.btnVentanasCatálogosMinimizar.Symbol = ""
        Me.btnVentanasCatálogosMinimizar.SymbolSize = 12.0!
        Me.btnVentanasCatálogosMinimizar.Tag = "BotónVentanasCatálogosMinimizar"
        Me.btnVentanasCatálogosMinimizar.Text = "Minimizar todas"
        '
        'btnVentanasNueva
        '
        Me.btnVentanasNueva.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanasNueva, Estilos.Menú)
        Me.btnVentanasNueva.Name = "btnVentanasNueva"
        Me.btnVentanasNueva.Symbol = ""
        Me.btnVentanasNueva.SymbolSize = 12.0!
        Me.btnVentanasNueva.Tag = "BotónVentanasNueva"
        Me.btnVentanasNueva.Text = "Nueva ventana"
        '
        'btnVentanasDividir
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanasDividir, Estilos.Menú)
        Me.btnVentanasDividir.Name = "btnVentanasDividir"
        Me.btnVentanasDividir.Symbol = ""
        Me.btnVentanasDividir.SymbolSize = 12.0!
        Me.btnVentanasDividir.Tag = "BotónVentanasDividir"
        Me.btnVentanasDividir.Text = "Dividir"
        '
        'btnVentanasOrganizar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanasOrganizar, Estilos.Menú)
        Me.btnVentanasOrganizar.Name = "btnVentanasOrganizar"
        Me.btnVentanasOrganizar.Symbol = ""
        Me.btnVentanasOrganizar.SymbolSize = 12.0!
        Me.btnVentanasOrganizar.Tag = "BotónVentanasOrganizar"
        Me.btnVentanasOrganizar.Text = "Organizar"
        '
        'btnVentanasMaximizar
        '
        Me.btnVentanasMaximizar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanasMaximizar, Estilos.Menú)
        Me.btnVentanasMaximizar.Name = "btnVentanasMaximizar"
        Me.btnVentanasMaximizar.Symbol = ""
        Me.btnVentanasMaximizar.SymbolSize = 12.0!
        Me.btnVentanasMaximizar.Tag = "BotónVentanasMaximizar"
        Me.btnVentanasMaximizar.Text = "Maximizar todas"
        '
        'btnVentanasExportar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanasExportar, Estilos.Menú)
        Me.btnVentanasExportar.Name = "btnVentanasExportar"
        Me.btnVentanasExportar.Symbol = ""
        Me.btnVentanasExportar.SymbolSize = 12.0!
        Me.btnVentanasExportar.Tag = "BotónVentanasExportar"
        Me.btnVentanasExportar.Text = "Exportar vista"
        '
        'btnVentanasImprimir
        '
        Me.btnVentanasImprimir.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanasImprimir, Estilos.Menú)
        Me.btnVentanasImprimir.Name = "btnVentanasImprimir"
        Me.btnVentanasImprimir.Symbol = ""
        Me.btnVentanasImprimir.SymbolSize = 12.0!
        Me.btnVentanasImprimir.Tag = "BotónVentanasImprimir"
        Me.btnVentanasImprimir.Text = "Imprimir"
        '
        'btnVentanasCerrar
        '
        Me.btnVentanasCerrar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnVentanasCerrar, Estilos.Menú)
        Me.btnVentanasCerrar.Name = "btnVentanasCerrar"
        Me.btnVentanasCerrar.Symbol = ""
        Me.btnVentanasCerrar.SymbolSize = 12.0!
        Me.btnVentanasCerrar.Tag = "BotónVentanasCerrar"
        Me.btnVentanasCerrar.Text = "Cerrar"
        '
        'btnMenúPlantillas
        '
        Me.btnMenúPlantillas.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúPlantillas, Estilos.Menú)
        Me.btnMenúPlantillas.Name = "btnMenúPlantillas"
        Me.btnMenúPlantillas.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnPlantillasCatálogos, Me.btnPlantillasNueva, Me.btnPlantillasExportar, Me.btnPlantillasMaximizar, Me.btnPlantillasImprimir, Me.btnPlantillasCerrar})
        Me.btnMenúPlantillas.Symbol = ""
        Me.btnMenúPlantillas.SymbolSize = 12.0!
        Me.btnMenúPlantillas.Tag = "BotónMenúPlantillas"
        Me.btnMenúPlantillas.Text = "Plantillas"
        '
        'btnPlantillasCatálogos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnPlantillasCatálogos, Estilos.Menú)
        Me.btnPlantillasCatálogos.Name = "btnPlantillasCatálogos"
        Me.btnPlantillasCatálogos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnPlantillasConsultar, Me.btnPlantillasCatálogosMaximizar, Me.btnPlantillasHistorial, Me.btnPlantillasVersiones})
        Me.btnPlantillasCatálogos.Symbol = ""
        Me.btnPlantillasCatálogos.SymbolSize = 12.0!
        Me.btnPlantillasCatálogos.Tag = "BotónPlantillasCatálogos"
        Me.btnPlantillasCatálogos.Text = "Catálogos"
        '
        'btnPlantillasConsultar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnPlantillasConsultar, Estilos.Menú)
        Me.btnPlantillasConsultar.Name = "btnPlantillasConsultar"
        Me.btnPlantillasConsultar.Symbol = ""
        Me.btnPlantillasConsultar.SymbolSize = 12.0!
        Me.btnPlantillasConsultar.Tag = "BotónPlantillasConsultar"
        Me.btnPlantillasConsultar.Text = "Consultar"
        '
        'btnPlantillasCatálogosMaximizar
        '
        Me.btnPlantillasCatálogosMaximizar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnPlantillasCatálogosMaximizar, Estilos.Menú)
        Me.btnPlantillasCatálogosMaximizar.Name = "btnPlantillasCatálogosMaximizar"
        Me.btnPlantillasCatálogosMaximizar.Symbol = ""
        Me.btnPlantillasCatálogosMaximizar.SymbolSize = 12.0!
        Me.btnPlantillasCatálogosMaximizar.Tag = "BotónPlantillasCatálogosMaximizar"
        Me.btnPlantillasCatálogosMaximizar.Text = "Maximizar todas"
        '
        'btnPlantillasHistorial
        '
        Me.btnPlantillasHistorial.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnPlantillasHistorial, Estilos.Menú)
        Me.btnPlantillasHistorial.Name = "btnPlantillasHistorial"
        Me.btnPlantillasHistorial.Symbol = ""
        Me.btnPlantillasHistorial.SymbolSize = 12.0!
        Me.btnPlantillasHistorial.Tag = "BotónPlantillasHistorial"
        Me.btnPlantillasHistorial.Text = "Historial"
        '
        'btnPlantillasVersiones
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnPlantillasVersiones, Estilos.Menú)
        Me.btnPlantillasVersiones.Name = "btnPlantillasVersiones"
        Me.btnPlantillasVersiones.Symbol = ""
        Me.btnPlantillasVersiones.SymbolSize = 12.0!
        Me.btnPlantillasVersiones.Tag = "BotónPlantillasVersiones"
        Me.btnPlantillasVersiones.Text = "Versiones"
        '
        'btnPlantillasNueva
        '
        Me.btnPlantillasNueva.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnPlantillasNueva, Estilos.Menú)
        Me.btnPlantillasNueva.Name = "btnPlantillasNueva"
        Me.btnPlantillasNueva.Symbol = ""
        Me.btnPlantillasNueva.SymbolSize = 12.0!
        Me.btnPlantillasNueva.Tag = "BotónPlantillasNueva"
        Me.btnPlantillasNueva.Text = "Nueva"
        '
        'btnPlantillasExportar
        '
        Me.btnPlantillasExportar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnPlantillasExportar, Estilos.Menú)
        Me.btnPlantillasExportar.Name = "btnPlantillasExportar"
        Me.btnPlantillasExportar.Symbol = ""
        Me.btnPlantillasExportar.SymbolSize = 12.0!
        Me.btnPlantillasExportar.Tag = "BotónPlantillasExportar"
        Me.btnPlantillasExportar.Text = "Exportar"
        '
        'btnPlantillasMaximizar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnPlantillasMaximizar, Estilos.Menú)
        Me.btnPlantillasMaximizar.Name = "btnPlantillasMaximizar"
        Me.btnPlantillasMaximizar.Symbol = ""
        Me.btnPlantillasMaximizar.SymbolSize = 12.0!
        Me.btnPlantillasMaximizar.Tag = "BotónPlantillasMaximizar"
        Me.btnPlantillasMaximizar.Text = "Maximizar todas"
        '
        'btnPlantillasImprimir
        '
        Me.btnPlantillasImprimir.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnPlantillasImprimir, Estilos.Menú)
        Me.btnPlantillasImprimir.Name = "btnPlantillasImprimir"
        Me.btnPlantillasImprimir.Symbol = ""
        Me.btnPlantillasImprimir.SymbolSize = 12.0!
        Me.btnPlantillasImprimir.Tag = "BotónPlantillasImprimir"
        Me.btnPlantillasImprimir.Text = "Imprimir"
        '
        'btnPlantillasCerrar
        '
        Me.btnPlantillasCerrar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnPlantillasCerrar, Estilos.Menú)
        Me.btnPlantillasCerrar.Name = "btnPlantillasCerrar"
        Me.btnPlantillasCerrar.Symbol = ""
        Me.btnPlantillasCerrar.SymbolSize = 12.0!
        Me.btnPlantillasCerrar.Tag = "BotónPlantillasCerrar"
        Me.btnPlantillasCerrar.Text = "Cerrar"
        '
        'btnMenúDocumentos
        '
        Me.btnMenúDocumentos.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúDocumentos, Estilos.Menú)
        Me.btnMenúDocumentos.Name = "btnMenúDocumentos"
        Me.btnMenúDocumentos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnDocumentosCatálogos, Me.btnDocumentosAbrir, Me.btnDocumentosCrear, Me.btnDocumentosExportar, Me.btnDocumentosMaximizar, Me.btnDocumentosImprimir, Me.btnDocumentosCerrar})
        Me.btnMenúDocumentos.Symbol = ""
        Me.btnMenúDocumentos.SymbolSize = 12.0!
        Me.btnMenúDocumentos.Tag = "BotónMenúDocumentos"
        Me.btnMenúDocumentos.Text = "Documentos"
        '
        'btnDocumentosCatálogos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnDocumentosCatálogos, Estilos.Menú)
        Me.btnDocumentosCatálogos.Name = "btnDocumentosCatálogos"
        Me.btnDocumentosCatálogos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnDocumentosConsultar, Me.btnDocumentosCatálogosMaximizar, Me.btnDocumentosHistorial, Me.btnDocumentosVersiones})
        Me.btnDocumentosCatálogos.Symbol = ""
        Me.btnDocumentosCatálogos.SymbolSize = 12.0!
        Me.btnDocumentosCatálogos.Tag = "BotónDocumentosCatálogos"
        Me.btnDocumentosCatálogos.Text = "Catálogos"
        '
        'btnDocumentosConsultar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnDocumentosConsultar, Estilos.Menú)
        Me.btnDocumentosConsultar.Name = "btnDocumentosConsultar"
        Me.btnDocumentosConsultar.Symbol = ""
        Me.btnDocumentosConsultar.SymbolSize = 12.0!
        Me.btnDocumentosConsultar.Tag = "BotónDocumentosConsultar"
        Me.btnDocumentosConsultar.Text = "Consultar"
        '
        'btnDocumentosCatálogosMaximizar
        '
        Me.btnDocumentosCatálogosMaximizar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnDocumentosCatálogosMaximizar, Estilos.Menú)
        Me.btnDocumentosCatálogosMaximizar.Name = "btnDocumentosCatálogosMaximizar"
        Me.btnDocumentosCatálogosMaximizar.Symbol = ""
        Me.btnDocumentosCatálogosMaximizar.SymbolSize = 12.0!
        Me.btnDocumentosCatálogosMaximizar.Tag = "BotónDocumentosCatálogosMaximizar"
        Me.btnDocumentosCatálogosMaximizar.Text = "Maximizar todas"
        '
        'btnDocumentosHistorial
        '
        Me.btnDocumentosHistorial.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnDocumentosHistorial, Estilos.Menú)
        Me.btnDocumentosHistorial.Name = "btnDocumentosHistorial"
        Me.btnDocumentosHistorial.Symbol = ""
        Me.btnDocumentosHistorial.SymbolSize = 12.0!
        Me.btnDocumentosHistorial.Tag = "BotónDocumentosHistorial"
        Me.btnDocumentosHistorial.Text = "Historial de documentos"
        '
        'btnDocumentosVersiones
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnDocumentosVersiones, Estilos.Menú)
        Me.btnDocumentosVersiones.Name = "btnDocumentosVersiones"
        Me.btnDocumentosVersiones.Symbol = ""
        Me.btnDocumentosVersiones.SymbolSize = 12.0!
        Me.btnDocumentosVersiones.Tag = "BotónDocumentosVersiones"
        Me.btnDocumentosVersiones.Text = "Versiones de documentos"
        '
        'btnDocumentosAbrir
        '
        Me.btnDocumentosAbrir.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnDocumentosAbrir, Estilos.Menú)
        Me.btnDocumentosAbrir.Name = "btnDocumentosAbrir"
        Me.btnDocumentosAbrir.Symbol = ""
        Me.btnDocumentosAbrir.SymbolSize = 12.0!
        Me.btnDocumentosAbrir.Tag = "BotónDocumentosAbrir"
        Me.btnDocumentosAbrir.Text = "Abrir documento"
        '
        'btnDocumentosCrear
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnDocumentosCrear, Estilos.Menú)
        Me.btnDocumentosCrear.Name = "btnDocumentosCrear"
        Me.btnDocumentosCrear.Symbol = ""
        Me.btnDocumentosCrear.SymbolSize = 12.0!
        Me.btnDocumentosCrear.Tag = "BotónDocumentosCrear"
        Me.btnDocumentosCrear.Text = "Crear documento"
        '
        'btnDocumentosExportar
        '
        Me.btnDocumentosExportar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnDocumentosExportar, Estilos.Menú)
        Me.btnDocumentosExportar.Name = "btnDocumentosExportar"
        Me.btnDocumentosExportar.Symbol = ""
        Me.btnDocumentosExportar.SymbolSize = 12.0!
        Me.btnDocumentosExportar.Tag = "BotónDocumentosExportar"
        Me.btnDocumentosExportar.Text = "Exportar"
        '
        'btnDocumentosMaximizar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnDocumentosMaximizar, Estilos.Menú)
        Me.btnDocumentosMaximizar.Name = "btnDocumentosMaximizar"
        Me.btnDocumentosMaximizar.Symbol = ""
        Me.btnDocumentosMaximizar.SymbolSize = 12.0!
        Me.btnDocumentosMaximizar.Tag = "BotónDocumentosMaximizar"
        Me.btnDocumentosMaximizar.Text = "Maximizar todas"
        '
        'btnDocumentosImprimir
        '
        Me.btnDocumentosImprimir.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnDocumentosImprimir, Estilos.Menú)
        Me.btnDocumentosImprimir.Name = "btnDocumentosImprimir"
        Me.btnDocumentosImprimir.Symbol = ""
        Me.btnDocumentosImprimir.SymbolSize = 12.0!
        Me.btnDocumentosImprimir.Tag = "BotónDocumentosImprimir"
        Me.btnDocumentosImprimir.Text = "Imprimir"
        '
        'btnDocumentosCerrar
        '
        Me.btnDocumentosCerrar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnDocumentosCerrar, Estilos.Menú)
        Me.btnDocumentosCerrar.Name = "btnDocumentosCerrar"
        Me.btnDocumentosCerrar.Symbol = ""
        Me.btnDocumentosCerrar.SymbolSize = 12.0!
        Me.btnDocumentosCerrar.Tag = "BotónDocumentosCerrar"
        Me.btnDocumentosCerrar.Text = "Cerrar"
        '
        'btnMenúReportes
        '
        Me.btnMenúReportes.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúReportes, Estilos.Menú)
        Me.btnMenúReportes.Name = "btnMenúReportes"
        Me.btnMenúReportes.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnReportesCatálogos, Me.btnReportesGenerar, Me.btnReportesImprimir, Me.btnReportesCerrar})
        Me.btnMenúReportes.Symbol = ""
        Me.btnMenúReportes.SymbolSize = 12.0!
        Me.btnMenúReportes.Tag = "BotónMenúReportes"
        Me.btnMenúReportes.Text = "Reportes"
        '
        'btnReportesCatálogos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnReportesCatálogos, Estilos.Menú)
        Me.btnReportesCatálogos.Name = "btnReportesCatálogos"
        Me.btnReportesCatálogos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnReportesConsultar, Me.btnReportesCatálogosMaximizar})
        Me.btnReportesCatálogos.Symbol = ""
        Me.btnReportesCatálogos.SymbolSize = 12.0!
        Me.btnReportesCatálogos.Tag = "BotónReportesCatálogos"
        Me.btnReportesCatálogos.Text = "Catálogos"
        '
        'btnReportesConsultar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnReportesConsultar, Estilos.Menú)
        Me.btnReportesConsultar.Name = "btnReportesConsultar"
        Me.btnReportesConsultar.Symbol = ""
        Me.btnReportesConsultar.SymbolSize = 12.0!
        Me.btnReportesConsultar.Tag = "BotónReportesConsultar"
        Me.btnReportesConsultar.Text = "Consultar"
        '
        'btnReportesCatálogosMaximizar
        '
        Me.btnReportesCatálogosMaximizar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnReportesCatálogosMaximizar, Estilos.Menú)
        Me.btnReportesCatálogosMaximizar.Name = "btnReportesCatálogosMaximizar"
        Me.btnReportesCatálogosMaximizar.Symbol = ""
        Me.btnReportesCatálogosMaximizar.SymbolSize = 12.0!
        Me.btnReportesCatálogosMaximizar.Tag = "BotónReportesCatálogosMaximizar"
        Me.btnReportesCatálogosMaximizar.Text = "Maximizar todas"
        '
        'btnReportesGenerar
        '
        Me.btnReportesGenerar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnReportesGenerar, Estilos.Menú)
        Me.btnReportesGenerar.Name = "btnReportesGenerar"
        Me.btnReportesGenerar.Symbol = ""
        Me.btnReportesGenerar.SymbolSize = 12.0!
        Me.btnReportesGenerar.Tag = "BotónReportesGenerar"
        Me.btnReportesGenerar.Text = "Reportes"
        '
        'btnReportesImprimir
        '
        Me.btnReportesImprimir.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnReportesImprimir, Estilos.Menú)
        Me.btnReportesImprimir.Name = "btnReportesImprimir"
        Me.btnReportesImprimir.Symbol = ""
        Me.btnReportesImprimir.SymbolSize = 12.0!
        Me.btnReportesImprimir.Tag = "BotónReportesImprimir"
        Me.btnReportesImprimir.Text = "Imprimir"
        '
        'btnReportesCerrar
        '
        Me.btnReportesCerrar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnReportesCerrar, Estilos.Menú)
        Me.btnReportesCerrar.Name = "btnReportesCerrar"
        Me.btnReportesCerrar.Symbol = ""
        Me.btnReportesCerrar.SymbolSize = 12.0!
        Me.btnReportesCerrar.Tag = "BotónReportesCerrar"
        Me.btnReportesCerrar.Text = "Cerrar"
        '
        'btnMenúHerramientas
        '
        Me.btnMenúHerramientas.BeginGroup = True
        Me.btnMenúHerramientas.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúHerramientas, Estilos.Menú)
        Me.btnMenúHerramientas.Name = "btnMenúHerramientas"
        Me.btnMenúHerramientas.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnHerramientasCatálogos, Me.btnHerramientasNueva, Me.btnHerramientasCorreos, Me.btnHerramientasImprimir, Me.btnHerramientasCerrar})
        Me.btnMenúHerramientas.Symbol = ""
        Me.btnMenúHerramientas.SymbolSize = 12.0!
        Me.btnMenúHerramientas.Tag = "BotónMenúHerramientas"
        Me.btnMenúHerramientas.Text = "Herramientas"
        '
        'btnHerramientasCatálogos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnHerramientasCatálogos, Estilos.Menú)
        Me.btnHerramientasCatálogos.Name = "btnHerramientasCatálogos"
        Me.btnHerramientasCatálogos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnHerramientasConsultar})
        Me.btnHerramientasCatálogos.Symbol = ""
        Me.btnHerramientasCatálogos.SymbolSize = 12.0!
        Me.btnHerramientasCatálogos.Tag = "BotónHerramientasCatálogos"
        Me.btnHerramientasCatálogos.Text = "Catálogos"
        '
        'btnHerramientasConsultar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnHerramientasConsultar, Estilos.Menú)
        Me.btnHerramientasConsultar.Name = "btnHerramientasConsultar"
        Me.btnHerramientasConsultar.Symbol = ""
        Me.btnHerramientasConsultar.SymbolSize = 12.0!
        Me.btnHerramientasConsultar.Tag = "BotónHerramientasConsultar"
        Me.btnHerramientasConsultar.Text = "Consultar"
        '
        'btnHerramientasNueva
        '
        Me.btnHerramientasNueva.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnHerramientasNueva, Estilos.Menú)
        Me.btnHerramientasNueva.Name = "btnHerramientasNueva"
        Me.btnHerramientasNueva.Symbol = ""
        Me.btnHerramientasNueva.SymbolSize = 12.0!
        Me.btnHerramientasNueva.Tag = "BotónHerramientasNueva"
        Me.btnHerramientasNueva.Text = "Nueva herramienta"
        '
        'btnHerramientasCorreos
        '
        Me.btnHerramientasCorreos.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnHerramientasCorreos, Estilos.Menú)
        Me.btnHerramientasCorreos.Name = "btnHerramientasCorreos"
        Me.btnHerramientasCorreos.Symbol = ""
        Me.btnHerramientasCorreos.SymbolSize = 12.0!
        Me.btnHerramientasCorreos.Tag = "BotónHerramientasCorreos"
        Me.btnHerramientasCorreos.Text = "Correos"
        '
        'btnHerramientasImprimir
        '
        Me.btnHerramientasImprimir.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnHerramientasImprimir, Estilos.Menú)
        Me.btnHerramientasImprimir.Name = "btnHerramientasImprimir"
        Me.btnHerramientasImprimir.Symbol = ""
        Me.btnHerramientasImprimir.SymbolSize = 12.0!
        Me.btnHerramientasImprimir.Tag = "BotónHerramientasImprimir"
        Me.btnHerramientasImprimir.Text = "Imprimir"
        '
        'btnHerramientasCerrar
        '
        Me.btnHerramientasCerrar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnHerramientasCerrar, Estilos.Menú)
        Me.btnHerramientasCerrar.Name = "btnHerramientasCerrar"
        Me.btnHerramientasCerrar.Symbol = ""
        Me.btnHerramientasCerrar.SymbolSize = 12.0!
        Me.btnHerramientasCerrar.Tag = "BotónHerramientasCerrar"
        Me.btnHerramientasCerrar.Text = "Cerrar"
        '
        'btnMenúServicios
        '
        Me.btnMenúServicios.BeginGroup = True
        Me.btnMenúServicios.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúServicios, Estilos.Menú)
        Me.btnMenúServicios.Name = "btnMenúServicios"
        Me.btnMenúServicios.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnServiciosCatálogos, Me.btnServiciosCerrar})
        Me.btnMenúServicios.Symbol = ""
        Me.btnMenúServicios.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.btnMenúServicios.SymbolSize = 12.0!
        Me.btnMenúServicios.Tag = "BotónMenúServicios"
        Me.btnMenúServicios.Text = "Servicios"
        '
        'btnServiciosCatálogos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnServiciosCatálogos, Estilos.Menú)
        Me.btnServiciosCatálogos.Name = "btnServiciosCatálogos"
        Me.btnServiciosCatálogos.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnServiciosConsultar})
        Me.btnServiciosCatálogos.Symbol = ""
        Me.btnServiciosCatálogos.SymbolSize = 12.0!
        Me.btnServiciosCatálogos.Tag = "BotónServiciosCatálogos"
        Me.btnServiciosCatálogos.Text = "Catálogos"
        '
        'btnServiciosConsultar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.btnServiciosConsultar, Estilos.Menú)
        Me.btnServiciosConsultar.Name = "btnServiciosConsultar"
        Me.btnServiciosConsultar.Symbol = ""
        Me.btnServiciosConsultar.SymbolSize = 12.0!
        Me.btnServiciosConsultar.Tag = "BotónServiciosConsultar"
        Me.btnServiciosConsultar.Text = "Consultar"
        '
        'btnServiciosCerrar
        '
        Me.btnServiciosCerrar.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnServiciosCerrar, Estilos.Menú)
        Me.btnServiciosCerrar.Name = "btnServiciosCerrar"
        Me.btnServiciosCerrar.Symbol = ""
        Me.btnServiciosCerrar.SymbolSize = 12.0!
        Me.btnServiciosCerrar.Tag = "BotónServiciosCerrar"
        Me.btnServiciosCerrar.Text = "Cerrar"
        '
        'btnMenúAyuda
        '
        Me.btnMenúAyuda.BeginGroup = True
        Me.btnMenúAyuda.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúAyuda, Estilos.Menú)
        Me.btnMenúAyuda.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btnMenúAyuda.Name = "btnMenúAyuda"
        Me.btnMenúAyuda.ShowSubItems = False
        Me.btnMenúAyuda.Symbol = ""
        Me.btnMenúAyuda.SymbolSize = 13.0!
        Me.btnMenúAyuda.Tag = "BotónMenúAyuda"
        Me.btnMenúAyuda.Text = "Ayuda"
        '
        'btnMenúOpciones
        '
        Me.btnMenúOpciones.AutoExpandOnClick = True
        Me.btnMenúOpciones.BeginGroup = True
        Me.btnMenúOpciones.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúOpciones, Estilos.Menú)
        Me.btnMenúOpciones.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btnMenúOpciones.Name = "btnMenúOpciones"
        Me.btnMenúOpciones.Symbol = ""
        Me.btnMenúOpciones.SymbolSize = 13.0!
        Me.btnMenúOpciones.Tag = "BotónMenúOpciones"
        Me.btnMenúOpciones.Text = "Opciones"
        '
        'btnMenúAcerca
        '
        Me.btnMenúAcerca.BeginGroup = True
        Me.btnMenúAcerca.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúAcerca, Estilos.Menú)
        Me.btnMenúAcerca.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btnMenúAcerca.Name = "btnMenúAcerca"
        Me.btnMenúAcerca.ShowSubItems = False
        Me.btnMenúAcerca.Symbol = ""
        Me.btnMenúAcerca.SymbolSize = 13.0!
        Me.btnMenúAcerca.Tag = "BotónMenúAcerca"
        Me.btnMenúAcerca.Text = "Acerca de"
        '
        'ctrMenúContextual
        '
        Me.ctrMenúContextual.AntiAlias = True
        Me.ctrMenúContextual.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMenúContextual, Estilos.MenúBarra)
        Me.ctrMenúContextual.Font = New System.Drawing.Font(My.Resources.Tipografía.Principal, 9.0!)
        Me.ctrMenúContextual.IsMaximized = False
        Me.ctrMenúContextual.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnMenúContextual})
        Me.ctrMenúContextual.Location = New System.Drawing.Point(8, 8)
        Me.ctrMenúContextual.Name = "ctrMenúContextual"
        Me.ctrMenúContextual.Size = New System.Drawing.Size(616, 25)
        Me.ctrMenúContextual.Stretch = True
        Me.ctrMenúContextual.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMenúContextual.TabIndex = 0
        Me.ctrMenúContextual.TabStop = False
        Me.ctrMenúContextual.Text = "Menú contextual"
        '
        'btnMenúContextual
        '
        Me.btnMenúContextual.AutoExpandOnClick = True
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúContextual, Estilos.Menú)
        Me.btnMenúContextual.Name = "btnMenúContextual"
        Me.btnMenúContextual.Text = "Contextual"
        '
        'svcTrabajos
        '
        Me.ctrEstiloProvider.SetEstilo(Me.svcTrabajos, Nothing)
        Me.svcTrabajos.UsarMismoProceso = True
        '
        'ctrInformationItemSucursal
        '
        Me.ctrInformationItemSucursal.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemSucursal, Estilos.Menú)
        Me.ctrInformationItemSucursal.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.ctrInformationItemSucursal.Name = "ctrInformationItemSucursal"
        Me.ctrInformationItemSucursal.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.ctrInformationItemSucursal.ShowSubItems = False
        Me.ctrInformationItemSucursal.Symbol = ""
        Me.ctrInformationItemSucursal.SymbolSize = 22.0!
        Me.ctrInformationItemSucursal.Text = "Información de acceso"
        '
        'btnMenúHoy
        '
        Me.btnMenúHoy.BeginGroup = True
        Me.btnMenúHoy.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.btnMenúHoy, Estilos.EstatusBarraMensaje)
        Me.btnMenúHoy.ImagePaddingHorizontal = 12
        Me.btnMenúHoy.ImagePaddingVertical = 0
        Me.btnMenúHoy.Name = "btnMenúHoy"
        Me.btnMenúHoy.ShowSubItems = False
        Me.btnMenúHoy.Symbol = ""
        Me.btnMenúHoy.SymbolSize = 11.0!
        Me.btnMenúHoy.Text = "Menú Principal"
        Me.btnMenúHoy.Visible = False
        '
        'baseDatos
        '
        Me.baseDatos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrEstiloProvider.SetEstilo(Me.baseDatos, Estilos.BackStage)
        Me.baseDatos.Expanded = True
        Me.baseDatos.Font = New System.Drawing.Font(My.Resources.Tipografía.Principal, 9.75!)
        Me.baseDatos.Imagen = CType(resources.GetObject("baseDatos.Imagen"), System.Drawing.Image)
        Me.baseDatos.ItemsForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.baseDatos.Location = New System.Drawing.Point(0, 0)
        Me.baseDatos.Mensaje = ""
        Me.baseDatos.MensajeForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.baseDatos.MenuBackColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.baseDatos.MenuSymbolColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.baseDatos.MenuWidth = 260
        Me.baseDatos.Name = "baseDatos"
        Me.baseDatos.Seleccionado = Nothing
        Me.baseDatos.SelectedBackColor1 = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(97, Byte), Integer))
        Me.baseDatos.SelectedBackColor2 = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.baseDatos.Size = New System.Drawing.Size(895, 423)
        Me.baseDatos.TabIndex = 1
        Me.baseDatos.Visible = False
        '
        'Principal
        '
        Me.AutoHelpButton = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1161, 573)
        Me.Controls.Add(Me.ctrDockSiteRight)
        Me.Controls.Add(Me.ctrTabSistema)
        Me.Controls.Add(Me.ctrBarraMenú)
        Me.Controls.Add(Me.ctrDockSiteTop)
        Me.Controls.Add(Me.ctrDockSiteBottom)
        Me.Controls.Add(Me.ctrDockSiteLeft)
        Me.Controls.Add(Me.ctrDockSiteEstatus)
        Me.Controls.Add(Me.ctrDockSiteAyudas)
        Me.Controls.Add(Me.ctrDockSiteSugerencias)
        Me.Controls.Add(Me.ctrDockSiteAlertas)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.InformationBarMovible = False
        Me.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Name = "Principal"
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrDockSiteAlertas, 0)
        Me.Controls.SetChildIndex(Me.ctrDockSiteSugerencias, 0)
        Me.Controls.SetChildIndex(Me.ctrDockSiteAyudas, 0)
        Me.Controls.SetChildIndex(Me.ctrDockSiteEstatus, 0)
        Me.Controls.SetChildIndex(Me.ctrDockSiteLeft, 0)
        Me.Controls.SetChildIndex(Me.ctrDockSiteBottom, 0)
        Me.Controls.SetChildIndex(Me.ctrDockSiteTop, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrBarraMenú, 0)
        Me.Controls.SetChildIndex(Me.ctrTabSistema, 0)
        Me.Controls.SetChildIndex(Me.ctrDockSiteRight, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrDockSiteRight.ResumeLayout(False)
        CType(Me.ctrBarraRestParam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrBarraRestParam.ResumeLayout(False)
        Me.ctrPanelRestParam.ResumeLayout(False)
        CType(Me.ctrTabSistema, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrBarraMenú, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrMenúContextual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
