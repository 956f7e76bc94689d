Namespace Formularios
Partial Class Principal
    Inherits ZenriTor.Core.Forms.Templates.ApplicationForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principal))
        Me.ctrDotNetBarManager = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.DockSite4 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite1 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite2 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite8 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite5 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite6 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite7 = New DevComponents.DotNetBar.DockSite()
        Me.DockSite3 = New DevComponents.DotNetBar.DockSite()
        Me.ctrToolBar = New DevComponents.DotNetBar.Bar()
        Me.ctrToolBarAcercaDe = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrToolBarSerial = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.ctrStatusBarAvisos = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrRFC = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrCUC = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPeriodiocidad = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPeriodo = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTipo = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPresentación = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ctrComplementaria = New DevComponents.Editors.DoubleInput()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.ctrFolioAnterior = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.ctrFechaAnterior = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.ctrCaptureGrid = New ZenriTor.Core.Forms.Controles.CaptureGrid()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrExaminar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGenerar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.ctrEmpleados = New DevComponents.Editors.DoubleInput()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPercepciones = New DevComponents.Editors.DoubleInput()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.ctrExentas = New DevComponents.Editors.DoubleInput()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.ctrGravadas = New DevComponents.Editors.DoubleInput()
        Me.ctrFolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.ctrGravadasPS = New DevComponents.Editors.DoubleInput()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.ctrExentasPS = New DevComponents.Editors.DoubleInput()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPercepcionesPS = New DevComponents.Editors.DoubleInput()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.ctrGravadasPropios = New DevComponents.Editors.DoubleInput()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.ctrExentasPropios = New DevComponents.Editors.DoubleInput()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPercepcionesPropios = New DevComponents.Editors.DoubleInput()
        Me.ctrEtiquetaError = New DevComponents.DotNetBar.LabelX()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrPresentación, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrComplementaria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrFechaAnterior, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrCaptureGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrEmpleados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrPercepciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrExentas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrGravadas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrGravadasPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrExentasPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrPercepcionesPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrGravadasPropios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrExentasPropios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrPercepcionesPropios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "BarraEstado")
        Me.ctrStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrStatusBarAvisos})
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 529)
        Me.ctrStatusBar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.ctrStatusBar.Size = New System.Drawing.Size(949, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "BarraEstadoMensaje")
        Me.ctrStatusBarMessage.Symbol = ChrW(&HF06A)
        Me.ctrStatusBarMessage.SymbolSize = 13.0!
        Me.ctrStatusBarMessage.Text = " Listo..."
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "BarraEstadoMensaje")
        Me.ctrStatusBarCaracteresDisponibles.Visible = False
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "BarraEstadoProgreso")
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "BarraEstadoMensaje")
        Me.ctrStatusBarRegistro.Visible = False
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "BarraEstadoMensaje")
        Me.ctrStatusBarArea1.Symbol = ChrW(&HF142)
        Me.ctrStatusBarArea1.Text = " No. de serie: [NUMERO DE SERIE]"
        Me.ctrStatusBarArea1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "BarraEstadoMensaje")
        Me.ctrStatusBarArea2.TextAlignment = System.Drawing.StringAlignment.Center
        Me.ctrStatusBarArea2.Visible = False
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "BarraEstadoMensaje")
        Me.ctrStatusBarArea3.Visible = False
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "BarraEstadoMensaje")
        Me.ctrStatusBarArea4.Visible = False
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "BarraEstadoMensaje")
        Me.ctrStatusBarArea5.Visible = False
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "BarraInformación")
        Me.ctrInformationBar.Font = New System.Drawing.Font("Segoe UI", 14.25!)
        Me.ctrInformationBar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrInformationBar.Size = New System.Drawing.Size(949, 40)
        Me.ctrInformationBar.Visible = True
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrEtiquetaError)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX23)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX24)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrGravadasPropios)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX25)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrExentasPropios)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX26)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrPercepcionesPropios)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX22)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX19)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrGravadasPS)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX20)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrExentasPS)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX21)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrPercepcionesPS)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX18)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrGravadas)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX17)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrExentas)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX16)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrPercepciones)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX14)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX15)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrEmpleados)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrGenerar)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrExaminar)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrCaptureGrid)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX13)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX12)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrFechaAnterior)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrFolioAnterior)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX11)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX10)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrComplementaria)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX9)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrPresentación)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX8)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrTipo)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX7)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrPeriodo)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX6)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrPeriodiocidad)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX5)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrCUC)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrNombre)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX4)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX1)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrRFC)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX2)
        Me.ctrPanelWorkArea.Controls.Add(Me.LabelX3)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "AreaDeTrabajoPrincipal")
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 96)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5, 5, 240, 5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(949, 433)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackgroundImage = My.Resources.Resources.ZenriTorAF02FullWithMargen_128
        Me.ctrPanelWorkArea.Style.BackgroundImageAlpha = CType(100, Byte)
        Me.ctrPanelWorkArea.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.TopRight
        Me.ctrPanelWorkArea.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        Me.ctrPanelWorkArea.TabIndex = 0
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(126, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(327, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "ToolTip")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "BarraInformaciónTítulo")
        Me.ctrInformationItemTítulo.Symbol = ChrW(&HF015)
        Me.ctrInformationItemTítulo.SymbolSize = 25.0!
        Me.ctrInformationItemTítulo.Text = "Empresa: [NO CONECTADA]"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "BarraInformaciónDescripción")
        Me.ctrInformationItemDescripción.ForeColor = System.Drawing.Color.Black
        Me.ctrInformationItemDescripción.Image = My.Resources.Resources.ZenriTorAF02_32
        Me.ctrInformationItemDescripción.SymbolSize = 22.0!
        Me.ctrInformationItemDescripción.Visible = False
        '
        'ctrDotNetBarManager
        '
        Me.ctrDotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.ctrDotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.ctrDotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.ctrDotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.ctrDotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.ctrDotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.ctrDotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlY)
        Me.ctrDotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.ctrDotNetBarManager.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.ctrDotNetBarManager.BottomDockSite = Me.DockSite4
        Me.ctrDotNetBarManager.EnableFullSizeDock = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDotNetBarManager, Nothing)
        Me.ctrDotNetBarManager.LeftDockSite = Me.DockSite1
        Me.ctrDotNetBarManager.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrDotNetBarManager.ParentForm = Me
        Me.ctrDotNetBarManager.RightDockSite = Me.DockSite2
        Me.ctrDotNetBarManager.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ctrDotNetBarManager.ToolbarBottomDockSite = Me.DockSite8
        Me.ctrDotNetBarManager.ToolbarLeftDockSite = Me.DockSite5
        Me.ctrDotNetBarManager.ToolbarRightDockSite = Me.DockSite6
        Me.ctrDotNetBarManager.ToolbarTopDockSite = Me.DockSite7
        Me.ctrDotNetBarManager.TopDockSite = Me.DockSite3
        Me.ctrDotNetBarManager.UseHook = True
        '
        'DockSite4
        '
        Me.DockSite4.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DockSite4.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.ctrEstiloProvider.SetEstilo(Me.DockSite4, Nothing)
        Me.DockSite4.Location = New System.Drawing.Point(0, 554)
        Me.DockSite4.Name = "DockSite4"
        Me.DockSite4.Size = New System.Drawing.Size(949, 0)
        Me.DockSite4.TabIndex = 30
        Me.DockSite4.TabStop = False
        '
        'DockSite1
        '
        Me.DockSite1.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DockSite1.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.ctrEstiloProvider.SetEstilo(Me.DockSite1, Nothing)
        Me.DockSite1.Location = New System.Drawing.Point(0, 40)
        Me.DockSite1.Name = "DockSite1"
        Me.DockSite1.Size = New System.Drawing.Size(0, 514)
        Me.DockSite1.TabIndex = 27
        Me.DockSite1.TabStop = False
        '
        'DockSite2
        '
        Me.DockSite2.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite2.Dock = System.Windows.Forms.DockStyle.Right
        Me.DockSite2.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.ctrEstiloProvider.SetEstilo(Me.DockSite2, Nothing)
        Me.DockSite2.Location = New System.Drawing.Point(949, 96)
        Me.DockSite2.Name = "DockSite2"
        Me.DockSite2.Size = New System.Drawing.Size(0, 433)
        Me.DockSite2.TabIndex = 28
        Me.DockSite2.TabStop = False
        '
        'DockSite8
        '
        Me.DockSite8.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.DockSite8, Nothing)
        Me.DockSite8.Location = New System.Drawing.Point(0, 554)
        Me.DockSite8.Name = "DockSite8"
        Me.DockSite8.Size = New System.Drawing.Size(949, 0)
        Me.DockSite8.TabIndex = 34
        Me.DockSite8.TabStop = False
        '
        'DockSite5
        '
        Me.DockSite5.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite5.Dock = System.Windows.Forms.DockStyle.Left
        Me.ctrEstiloProvider.SetEstilo(Me.DockSite5, Nothing)
        Me.DockSite5.Location = New System.Drawing.Point(0, 40)
        Me.DockSite5.Name = "DockSite5"
        Me.DockSite5.Size = New System.Drawing.Size(0, 514)
        Me.DockSite5.TabIndex = 31
        Me.DockSite5.TabStop = False
        '
        'DockSite6
        '
        Me.DockSite6.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite6.Dock = System.Windows.Forms.DockStyle.Right
        Me.ctrEstiloProvider.SetEstilo(Me.DockSite6, Nothing)
        Me.DockSite6.Location = New System.Drawing.Point(949, 40)
        Me.DockSite6.Name = "DockSite6"
        Me.DockSite6.Size = New System.Drawing.Size(0, 514)
        Me.DockSite6.TabIndex = 32
        Me.DockSite6.TabStop = False
        '
        'DockSite7
        '
        Me.DockSite7.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite7.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.DockSite7, Nothing)
        Me.DockSite7.Location = New System.Drawing.Point(0, 40)
        Me.DockSite7.Name = "DockSite7"
        Me.DockSite7.Size = New System.Drawing.Size(949, 0)
        Me.DockSite7.TabIndex = 33
        Me.DockSite7.TabStop = False
        '
        'DockSite3
        '
        Me.DockSite3.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.DockSite3.Dock = System.Windows.Forms.DockStyle.Top
        Me.DockSite3.DocumentDockContainer = New DevComponents.DotNetBar.DocumentDockContainer()
        Me.ctrEstiloProvider.SetEstilo(Me.DockSite3, Nothing)
        Me.DockSite3.Location = New System.Drawing.Point(0, 40)
        Me.DockSite3.Name = "DockSite3"
        Me.DockSite3.Size = New System.Drawing.Size(949, 0)
        Me.DockSite3.TabIndex = 29
        Me.DockSite3.TabStop = False
        '
        'ctrToolBar
        '
        Me.ctrToolBar.AccessibleDescription = "Bar1 (ctrToolBar)"
        Me.ctrToolBar.AccessibleName = "Bar1"
        Me.ctrToolBar.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.ctrToolBar.BackColor = System.Drawing.Color.Transparent
        Me.ctrToolBar.CanAutoHide = False
        Me.ctrToolBar.CanCustomize = False
        Me.ctrToolBar.CanDockBottom = False
        Me.ctrToolBar.CanDockLeft = False
        Me.ctrToolBar.CanDockRight = False
        Me.ctrToolBar.CanDockTab = False
        Me.ctrToolBar.CanMaximizeFloating = False
        Me.ctrToolBar.CanMove = False
        Me.ctrToolBar.CanReorderTabs = False
        Me.ctrToolBar.CanUndock = False
        Me.ctrToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "BarraHerramientas")
        Me.ctrToolBar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ctrToolBar.IsMaximized = False
        Me.ctrToolBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrToolBarAcercaDe, Me.ctrToolBarSerial})
        Me.ctrToolBar.Location = New System.Drawing.Point(0, 40)
        Me.ctrToolBar.Name = "ctrToolBar"
        Me.ctrToolBar.PaddingLeft = 10
        Me.ctrToolBar.PaddingRight = 10
        Me.ctrToolBar.RoundCorners = False
        Me.ctrToolBar.Size = New System.Drawing.Size(949, 56)
        Me.ctrToolBar.Stretch = True
        Me.ctrToolBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ctrToolBar.TabIndex = 26
        Me.ctrToolBar.TabStop = False
        Me.ctrToolBar.Tag = ""
        Me.ctrToolBar.Text = "Herramientas"
        '
        'ctrToolBarAcercaDe
        '
        Me.ctrToolBarAcercaDe.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBarAcercaDe, "BarraHerramientasBotón")
        Me.ctrToolBarAcercaDe.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ctrToolBarAcercaDe.Name = "ctrToolBarAcercaDe"
        Me.ctrToolBarAcercaDe.Symbol = ChrW(&HF06A)
        Me.ctrToolBarAcercaDe.SymbolSize = 23.0!
        Me.ctrToolBarAcercaDe.Tag = "TOOLABOUT"
        Me.ctrToolBarAcercaDe.Text = "Acerca de..."
        '
        'ctrToolBarSerial
        '
        Me.ctrToolBarSerial.BeginGroup = True
        Me.ctrToolBarSerial.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBarSerial, "BarraHerramientasBotón")
        Me.ctrToolBarSerial.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ctrToolBarSerial.Name = "ctrToolBarSerial"
        Me.ctrToolBarSerial.Symbol = ChrW(&HF029)
        Me.ctrToolBarSerial.SymbolSize = 23.0!
        Me.ctrToolBarSerial.Tag = "TOOLSERIAL"
        Me.ctrToolBarSerial.Text = "Activar serial"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'ctrStatusBarAvisos
        '
        Me.ctrStatusBarAvisos.BeginGroup = True
        Me.ctrStatusBarAvisos.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarAvisos, "BarraEstadoMensaje")
        Me.ctrStatusBarAvisos.ImagePaddingHorizontal = 12
        Me.ctrStatusBarAvisos.ImagePaddingVertical = 0
        Me.ctrStatusBarAvisos.Name = "ctrStatusBarAvisos"
        Me.ctrStatusBarAvisos.ShowSubItems = False
        Me.ctrStatusBarAvisos.Symbol = ChrW(&HF003)
        Me.ctrStatusBarAvisos.SymbolSize = 11.0!
        Me.ctrStatusBarAvisos.Text = "Tienes <b>0</b> avisos"
        Me.ctrStatusBarAvisos.Visible = False
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, "LabelGroup")
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.LabelX1.Location = New System.Drawing.Point(17, 18)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(316, 18)
        Me.LabelX1.Symbol = ChrW(&HF015)
        Me.LabelX1.SymbolSize = 15.0!
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Tag = ""
        Me.LabelX1.Text = " Información general de la empresa:"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, "LabelNormal")
        Me.LabelX2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2.Location = New System.Drawing.Point(27, 43)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(141, 20)
        Me.LabelX2.TabIndex = 1
        Me.LabelX2.Text = "Clave del contribuyente:"
        '
        'ctrRFC
        '
        Me.ctrRFC.AutoSelectAll = True
        Me.ctrRFC.BackColor = System.Drawing.Color.White
        Me.ctrRFC.Border.Class = "TextBoxBorder"
        Me.ctrRFC.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrRFC.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRFC, "TextBoxNormal")
        Me.ctrRFC.FocusHighlightEnabled = True
        Me.ctrRFC.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRFC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrRFC.Location = New System.Drawing.Point(323, 42)
        Me.ctrRFC.MaxLength = 10
        Me.ctrRFC.Name = "ctrRFC"
        Me.ctrRFC.PreventEnterBeep = True
        Me.ctrRFC.ReadOnly = True
        Me.ctrRFC.Size = New System.Drawing.Size(110, 25)
        Me.ctrRFC.TabIndex = 4
        Me.ctrRFC.TabStop = False
        Me.ctrRFC.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRFC.WatermarkText = "R.F.C."
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, "LabelNormal")
        Me.LabelX3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(290, 42)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(27, 20)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = "RFC:"
        '
        'ctrNombre
        '
        Me.ctrNombre.AutoSelectAll = True
        Me.ctrNombre.BackColor = System.Drawing.Color.White
        Me.ctrNombre.Border.Class = "TextBoxBorder"
        Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, "TextBoxNormal")
        Me.ctrNombre.FocusHighlightEnabled = True
        Me.ctrNombre.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombre.Location = New System.Drawing.Point(498, 42)
        Me.ctrNombre.MaxLength = 10
        Me.ctrNombre.Name = "ctrNombre"
        Me.ctrNombre.PreventEnterBeep = True
        Me.ctrNombre.ReadOnly = True
        Me.ctrNombre.Size = New System.Drawing.Size(360, 25)
        Me.ctrNombre.TabIndex = 6
        Me.ctrNombre.TabStop = False
        Me.ctrNombre.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.WatermarkText = "Nombre"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, "LabelNormal")
        Me.LabelX4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Location = New System.Drawing.Point(439, 42)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(53, 20)
        Me.LabelX4.TabIndex = 5
        Me.LabelX4.Text = "Nombre:"
        '
        'ctrCUC
        '
        Me.ctrCUC.AutoSelectAll = True
        Me.ctrCUC.BackColor = System.Drawing.Color.White
        Me.ctrCUC.Border.Class = "TextBoxBorder"
        Me.ctrCUC.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCUC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCUC.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCUC, "TextBoxNormal")
        Me.ctrCUC.FocusHighlightEnabled = True
        Me.ctrCUC.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCUC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCUC.Location = New System.Drawing.Point(174, 42)
        Me.ctrCUC.MaxLength = 10
        Me.ctrCUC.Name = "ctrCUC"
        Me.ctrCUC.PreventEnterBeep = True
        Me.ctrCUC.Size = New System.Drawing.Size(110, 25)
        Me.ctrCUC.TabIndex = 2
        Me.ctrCUC.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCUC.WatermarkText = "C.U.C."
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, "LabelGroup")
        Me.LabelX5.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.LabelX5.Location = New System.Drawing.Point(17, 73)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(316, 18)
        Me.LabelX5.Symbol = ChrW(&HF009)
        Me.LabelX5.SymbolSize = 13.0!
        Me.LabelX5.TabIndex = 7
        Me.LabelX5.Tag = ""
        Me.LabelX5.Text = " Información de la declaración actual:"
        '
        'ctrPeriodiocidad
        '
        Me.ctrPeriodiocidad.AutoExpandOnFocus = False
        Me.ctrPeriodiocidad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrPeriodiocidad.DisplayMember = "Text"
        Me.ctrPeriodiocidad.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrPeriodiocidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPeriodiocidad, "ComboBox")
        Me.ctrPeriodiocidad.FormattingEnabled = True
        Me.ctrPeriodiocidad.ItemHeight = 20
        Me.ctrPeriodiocidad.Location = New System.Drawing.Point(174, 97)
        Me.ctrPeriodiocidad.Name = "ctrPeriodiocidad"
        Me.ctrPeriodiocidad.Size = New System.Drawing.Size(159, 26)
        Me.ctrPeriodiocidad.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ctrPeriodiocidad.TabIndex = 9
        Me.ctrPeriodiocidad.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrPeriodiocidad.WatermarkText = "Periodiocidad"
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, "LabelNormal")
        Me.LabelX6.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6.Location = New System.Drawing.Point(27, 99)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(84, 20)
        Me.LabelX6.TabIndex = 8
        Me.LabelX6.Text = "Periodiocidad:"
        '
        'ctrPeriodo
        '
        Me.ctrPeriodo.AutoAdvance = True
        Me.ctrPeriodo.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrPeriodo.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrPeriodo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPeriodo.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrPeriodo.ButtonDropDown.Visible = True
        Me.ctrPeriodo.CustomFormat = "MM/yyyy"
        Me.ctrPeriodo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPeriodo, "DateTime")
        Me.ctrPeriodo.FocusHighlightEnabled = True
        Me.ctrPeriodo.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrPeriodo.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.ctrPeriodo.IsPopupCalendarOpen = False
        Me.ctrPeriodo.Location = New System.Drawing.Point(395, 98)
        '
        '
        '
        Me.ctrPeriodo.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPeriodo.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrPeriodo.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.ctrPeriodo.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrPeriodo.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrPeriodo.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrPeriodo.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrPeriodo.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrPeriodo.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrPeriodo.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrPeriodo.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ctrPeriodo.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrPeriodo.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrPeriodo.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrPeriodo.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPeriodo.MonthCalendar.TodayButtonVisible = True
        Me.ctrPeriodo.Name = "ctrPeriodo"
        Me.ctrPeriodo.Size = New System.Drawing.Size(74, 25)
        Me.ctrPeriodo.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ctrPeriodo.TabIndex = 11
        Me.ctrPeriodo.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrPeriodo.WatermarkText = "Fecha"
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, "LabelNormal")
        Me.LabelX7.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(339, 98)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(50, 20)
        Me.LabelX7.TabIndex = 10
        Me.LabelX7.Text = "Periodo:"
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX8, "LabelNormal")
        Me.LabelX8.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX8.Location = New System.Drawing.Point(475, 98)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(31, 20)
        Me.LabelX8.TabIndex = 12
        Me.LabelX8.Text = "Tipo:"
        '
        'ctrTipo
        '
        Me.ctrTipo.AutoExpandOnFocus = False
        Me.ctrTipo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTipo.DisplayMember = "Text"
        Me.ctrTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTipo, "ComboBox")
        Me.ctrTipo.FormattingEnabled = True
        Me.ctrTipo.ItemHeight = 20
        Me.ctrTipo.Location = New System.Drawing.Point(512, 97)
        Me.ctrTipo.Name = "ctrTipo"
        Me.ctrTipo.Size = New System.Drawing.Size(159, 26)
        Me.ctrTipo.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ctrTipo.TabIndex = 13
        Me.ctrTipo.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrTipo.WatermarkText = "Tipo"
        '
        'LabelX9
        '
        Me.LabelX9.AutoSize = True
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX9, "LabelNormal")
        Me.LabelX9.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX9.Location = New System.Drawing.Point(677, 98)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(79, 20)
        Me.LabelX9.TabIndex = 14
        Me.LabelX9.Text = "Presentación:"
        '
        'ctrPresentación
        '
        Me.ctrPresentación.AutoAdvance = True
        Me.ctrPresentación.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrPresentación.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrPresentación.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPresentación.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrPresentación.ButtonDropDown.Visible = True
        Me.ctrPresentación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPresentación, "DateTime")
        Me.ctrPresentación.FocusHighlightEnabled = True
        Me.ctrPresentación.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrPresentación.IsPopupCalendarOpen = False
        Me.ctrPresentación.Location = New System.Drawing.Point(762, 97)
        '
        '
        '
        Me.ctrPresentación.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPresentación.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrPresentación.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.ctrPresentación.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrPresentación.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrPresentación.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrPresentación.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrPresentación.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrPresentación.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrPresentación.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrPresentación.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ctrPresentación.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrPresentación.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrPresentación.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrPresentación.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPresentación.MonthCalendar.TodayButtonVisible = True
        Me.ctrPresentación.Name = "ctrPresentación"
        Me.ctrPresentación.Size = New System.Drawing.Size(96, 25)
        Me.ctrPresentación.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ctrPresentación.TabIndex = 15
        Me.ctrPresentación.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrPresentación.WatermarkText = "Fecha"
        '
        'ctrComplementaria
        '
        Me.ctrComplementaria.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrComplementaria.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrComplementaria.ButtonCustom.Enabled = False
        Me.ctrComplementaria.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrComplementaria.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrComplementaria.DisplayFormat = "N0"
        Me.ctrComplementaria.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrComplementaria, "NumericTextBox")
        Me.ctrComplementaria.FocusHighlightEnabled = True
        Me.ctrComplementaria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrComplementaria.Increment = 1.0R
        Me.ctrComplementaria.Location = New System.Drawing.Point(174, 153)
        Me.ctrComplementaria.MaxValue = 999.0R
        Me.ctrComplementaria.MinValue = 0R
        Me.ctrComplementaria.Name = "ctrComplementaria"
        Me.ctrComplementaria.Size = New System.Drawing.Size(40, 25)
        Me.ctrComplementaria.TabIndex = 18
        Me.ctrComplementaria.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrComplementaria.WatermarkText = "Cantidad"
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, "LabelNormal")
        Me.LabelX10.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX10.Location = New System.Drawing.Point(27, 155)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(133, 20)
        Me.LabelX10.TabIndex = 17
        Me.LabelX10.Text = "Núm. complementaria:"
        '
        'ctrFolioAnterior
        '
        Me.ctrFolioAnterior.AutoSelectAll = True
        Me.ctrFolioAnterior.BackColor = System.Drawing.Color.White
        Me.ctrFolioAnterior.Border.Class = "TextBoxBorder"
        Me.ctrFolioAnterior.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFolioAnterior.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrFolioAnterior.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrFolioAnterior.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFolioAnterior, "TextBoxNormal")
        Me.ctrFolioAnterior.FocusHighlightEnabled = True
        Me.ctrFolioAnterior.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFolioAnterior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrFolioAnterior.Location = New System.Drawing.Point(259, 150)
        Me.ctrFolioAnterior.MaxLength = 10
        Me.ctrFolioAnterior.Name = "ctrFolioAnterior"
        Me.ctrFolioAnterior.PreventEnterBeep = True
        Me.ctrFolioAnterior.Size = New System.Drawing.Size(110, 25)
        Me.ctrFolioAnterior.TabIndex = 20
        Me.ctrFolioAnterior.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFolioAnterior.WatermarkText = "Folio anterior"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, "LabelNormal")
        Me.LabelX11.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX11.Location = New System.Drawing.Point(220, 153)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(33, 20)
        Me.LabelX11.TabIndex = 19
        Me.LabelX11.Text = "Folio:"
        '
        'LabelX12
        '
        Me.LabelX12.AutoSize = True
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX12, "LabelNormal")
        Me.LabelX12.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX12.Location = New System.Drawing.Point(375, 151)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(38, 20)
        Me.LabelX12.TabIndex = 21
        Me.LabelX12.Text = "Fecha:"
        '
        'ctrFechaAnterior
        '
        Me.ctrFechaAnterior.AutoAdvance = True
        Me.ctrFechaAnterior.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrFechaAnterior.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrFechaAnterior.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaAnterior.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrFechaAnterior.ButtonDropDown.Visible = True
        Me.ctrFechaAnterior.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrFechaAnterior.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaAnterior, "DateTime")
        Me.ctrFechaAnterior.FocusHighlightEnabled = True
        Me.ctrFechaAnterior.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrFechaAnterior.IsPopupCalendarOpen = False
        Me.ctrFechaAnterior.Location = New System.Drawing.Point(419, 150)
        '
        '
        '
        Me.ctrFechaAnterior.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaAnterior.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrFechaAnterior.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.ctrFechaAnterior.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrFechaAnterior.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaAnterior.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrFechaAnterior.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrFechaAnterior.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrFechaAnterior.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrFechaAnterior.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrFechaAnterior.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ctrFechaAnterior.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrFechaAnterior.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaAnterior.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrFechaAnterior.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaAnterior.MonthCalendar.TodayButtonVisible = True
        Me.ctrFechaAnterior.Name = "ctrFechaAnterior"
        Me.ctrFechaAnterior.Size = New System.Drawing.Size(96, 25)
        Me.ctrFechaAnterior.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ctrFechaAnterior.TabIndex = 22
        Me.ctrFechaAnterior.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrFechaAnterior.WatermarkText = "Fecha"
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX13, "LabelGroup")
        Me.LabelX13.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.LabelX13.Location = New System.Drawing.Point(17, 129)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(316, 18)
        Me.LabelX13.Symbol = ChrW(&HF00A)
        Me.LabelX13.SymbolSize = 13.0!
        Me.LabelX13.TabIndex = 16
        Me.LabelX13.Tag = ""
        Me.LabelX13.Text = " Información de la declaración anterior:"
        '
        'ctrCaptureGrid
        '
        Me.ctrCaptureGrid.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrCaptureGrid.AllowExternalDrop = False
        Me.ctrCaptureGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ctrCaptureGrid.BackColor = System.Drawing.SystemColors.Window
        Me.ctrCaptureGrid.BackgroundStyle.BackgroundImageAlpha = CType(100, Byte)
        Me.ctrCaptureGrid.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.BottomRight
        Me.ctrCaptureGrid.BackgroundStyle.Class = "TreeBorderKey"
        Me.ctrCaptureGrid.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCaptureGrid.CanDeleteWithSuprim = False
        Me.ctrCaptureGrid.CarpetaRegEdit = "\Captura"
        Me.ctrCaptureGrid.DoubleClickTogglesNode = False
        Me.ctrCaptureGrid.DragDropEnabled = False
        Me.ctrCaptureGrid.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCaptureGrid, "Listado")
        Me.ctrCaptureGrid.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ctrCaptureGrid.ExpandWidth = 0
        Me.ctrCaptureGrid.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrCaptureGrid.ForeColor = System.Drawing.Color.Black
        Me.ctrCaptureGrid.GridColumnLineResizeEnabled = True
        Me.ctrCaptureGrid.GridColumnLines = False
        Me.ctrCaptureGrid.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.ctrCaptureGrid.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrCaptureGrid.Location = New System.Drawing.Point(17, 190)
        Me.ctrCaptureGrid.Name = "ctrCaptureGrid"
        Me.ctrCaptureGrid.NodesConnector = Me.NodeConnector1
        Me.ctrCaptureGrid.NodeStyle = Me.ElementStyle2
        Me.ctrCaptureGrid.PathSeparator = ";"
        Me.ctrCaptureGrid.PermitirDuplicados = True
        Me.ctrCaptureGrid.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.HighlightCells
        Me.ctrCaptureGrid.Size = New System.Drawing.Size(908, 135)
        Me.ctrCaptureGrid.Styles.Add(Me.ElementStyle2)
        Me.ctrCaptureGrid.TabIndex = 24
        '
        'NodeConnector1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector1, Nothing)
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle2
        '
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrExaminar
        '
        Me.ctrExaminar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrExaminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrExaminar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrExaminar, "Botón")
        Me.ctrExaminar.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrExaminar.Location = New System.Drawing.Point(813, 150)
        Me.ctrExaminar.Name = "ctrExaminar"
        Me.ctrExaminar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F6)
        Me.ctrExaminar.Size = New System.Drawing.Size(112, 23)
        Me.ctrExaminar.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ctrExaminar.Symbol = ChrW(&HF002)
        Me.ctrExaminar.SymbolSize = 10.0!
        Me.ctrExaminar.TabIndex = 23
        Me.ctrExaminar.Text = "<b>F6</b> Examinar"
        '
        'ctrGenerar
        '
        Me.ctrGenerar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGenerar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGenerar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrGenerar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGenerar, "Botón")
        Me.ctrGenerar.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrGenerar.Location = New System.Drawing.Point(813, 396)
        Me.ctrGenerar.Name = "ctrGenerar"
        Me.ctrGenerar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGenerar.Size = New System.Drawing.Size(112, 23)
        Me.ctrGenerar.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ctrGenerar.Symbol = ChrW(&HF061)
        Me.ctrGenerar.SymbolSize = 10.0!
        Me.ctrGenerar.TabIndex = 34
        Me.ctrGenerar.Text = "<b>F10</b> Generar"
        '
        'LabelX15
        '
        Me.LabelX15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX15.AutoSize = True
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX15, "LabelNormal")
        Me.LabelX15.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX15.Location = New System.Drawing.Point(98, 332)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(68, 20)
        Me.LabelX15.TabIndex = 26
        Me.LabelX15.Text = "Empleados:"
        '
        'ctrEmpleados
        '
        Me.ctrEmpleados.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrEmpleados.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrEmpleados.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEmpleados.ButtonCustom.Enabled = False
        Me.ctrEmpleados.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrEmpleados.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEmpleados.DisplayFormat = "N0"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEmpleados, "NumericTextBox")
        Me.ctrEmpleados.FocusHighlightEnabled = True
        Me.ctrEmpleados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrEmpleados.Increment = 1.0R
        Me.ctrEmpleados.IsInputReadOnly = True
        Me.ctrEmpleados.Location = New System.Drawing.Point(172, 332)
        Me.ctrEmpleados.MinValue = 0R
        Me.ctrEmpleados.Name = "ctrEmpleados"
        Me.ctrEmpleados.Size = New System.Drawing.Size(44, 25)
        Me.ctrEmpleados.TabIndex = 27
        Me.ctrEmpleados.TabStop = False
        Me.ctrEmpleados.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrEmpleados.WatermarkText = "Cantidad"
        '
        'LabelX16
        '
        Me.LabelX16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX16.AutoSize = True
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX16, "LabelNormal")
        Me.LabelX16.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX16.Location = New System.Drawing.Point(222, 332)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(81, 20)
        Me.LabelX16.TabIndex = 28
        Me.LabelX16.Text = "Percepciones:"
        '
        'ctrPercepciones
        '
        Me.ctrPercepciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrPercepciones.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrPercepciones.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPercepciones.ButtonCustom.Enabled = False
        Me.ctrPercepciones.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrPercepciones.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrPercepciones.DisplayFormat = "N2"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPercepciones, "NumericTextBox")
        Me.ctrPercepciones.FocusHighlightEnabled = True
        Me.ctrPercepciones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrPercepciones.Increment = 1.0R
        Me.ctrPercepciones.IsInputReadOnly = True
        Me.ctrPercepciones.Location = New System.Drawing.Point(309, 332)
        Me.ctrPercepciones.MinValue = 0R
        Me.ctrPercepciones.Name = "ctrPercepciones"
        Me.ctrPercepciones.Size = New System.Drawing.Size(86, 25)
        Me.ctrPercepciones.TabIndex = 29
        Me.ctrPercepciones.TabStop = False
        Me.ctrPercepciones.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrPercepciones.WatermarkText = "Cantidad"
        '
        'LabelX17
        '
        Me.LabelX17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX17.AutoSize = True
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX17, "LabelNormal")
        Me.LabelX17.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX17.Location = New System.Drawing.Point(401, 332)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(49, 20)
        Me.LabelX17.TabIndex = 30
        Me.LabelX17.Text = "Exentas:"
        '
        'ctrExentas
        '
        Me.ctrExentas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrExentas.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrExentas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrExentas.ButtonCustom.Enabled = False
        Me.ctrExentas.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrExentas.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrExentas.DisplayFormat = "N2"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrExentas, "NumericTextBox")
        Me.ctrExentas.FocusHighlightEnabled = True
        Me.ctrExentas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrExentas.Increment = 1.0R
        Me.ctrExentas.IsInputReadOnly = True
        Me.ctrExentas.Location = New System.Drawing.Point(457, 332)
        Me.ctrExentas.MinValue = 0R
        Me.ctrExentas.Name = "ctrExentas"
        Me.ctrExentas.Size = New System.Drawing.Size(86, 25)
        Me.ctrExentas.TabIndex = 31
        Me.ctrExentas.TabStop = False
        Me.ctrExentas.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrExentas.WatermarkText = "Cantidad"
        '
        'LabelX18
        '
        Me.LabelX18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX18.AutoSize = True
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX18, "LabelNormal")
        Me.LabelX18.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX18.Location = New System.Drawing.Point(549, 332)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(55, 20)
        Me.LabelX18.TabIndex = 32
        Me.LabelX18.Text = "Gravadas"
        '
        'ctrGravadas
        '
        Me.ctrGravadas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrGravadas.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrGravadas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrGravadas.ButtonCustom.Enabled = False
        Me.ctrGravadas.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrGravadas.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrGravadas.DisplayFormat = "N2"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGravadas, "NumericTextBox")
        Me.ctrGravadas.FocusHighlightEnabled = True
        Me.ctrGravadas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrGravadas.Increment = 1.0R
        Me.ctrGravadas.IsInputReadOnly = True
        Me.ctrGravadas.Location = New System.Drawing.Point(610, 332)
        Me.ctrGravadas.MinValue = 0R
        Me.ctrGravadas.Name = "ctrGravadas"
        Me.ctrGravadas.Size = New System.Drawing.Size(86, 25)
        Me.ctrGravadas.TabIndex = 33
        Me.ctrGravadas.TabStop = False
        Me.ctrGravadas.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrGravadas.WatermarkText = "Cantidad"
        '
        'ctrFolderBrowserDialog
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFolderBrowserDialog, Nothing)
        '
        'LabelX14
        '
        Me.LabelX14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX14, "LabelGroup")
        Me.LabelX14.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.LabelX14.Location = New System.Drawing.Point(17, 332)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(75, 18)
        Me.LabelX14.Symbol = ChrW(&HF02A)
        Me.LabelX14.SymbolSize = 13.0!
        Me.LabelX14.TabIndex = 25
        Me.LabelX14.Tag = ""
        Me.LabelX14.Text = " Totales:"
        '
        'LabelX19
        '
        Me.LabelX19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX19.AutoSize = True
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX19, "LabelNormal")
        Me.LabelX19.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX19.Location = New System.Drawing.Point(549, 394)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(55, 20)
        Me.LabelX19.TabIndex = 46
        Me.LabelX19.Text = "Gravadas"
        '
        'ctrGravadasPS
        '
        Me.ctrGravadasPS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrGravadasPS.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrGravadasPS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrGravadasPS.ButtonCustom.Enabled = False
        Me.ctrGravadasPS.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrGravadasPS.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrGravadasPS.DisplayFormat = "N2"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGravadasPS, "NumericTextBox")
        Me.ctrGravadasPS.FocusHighlightEnabled = True
        Me.ctrGravadasPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrGravadasPS.Increment = 1.0R
        Me.ctrGravadasPS.IsInputReadOnly = True
        Me.ctrGravadasPS.Location = New System.Drawing.Point(610, 394)
        Me.ctrGravadasPS.MinValue = 0R
        Me.ctrGravadasPS.Name = "ctrGravadasPS"
        Me.ctrGravadasPS.Size = New System.Drawing.Size(86, 25)
        Me.ctrGravadasPS.TabIndex = 47
        Me.ctrGravadasPS.TabStop = False
        Me.ctrGravadasPS.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrGravadasPS.WatermarkText = "Cantidad"
        '
        'LabelX20
        '
        Me.LabelX20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX20.AutoSize = True
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX20, "LabelNormal")
        Me.LabelX20.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX20.Location = New System.Drawing.Point(401, 394)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(49, 20)
        Me.LabelX20.TabIndex = 44
        Me.LabelX20.Text = "Exentas:"
        '
        'ctrExentasPS
        '
        Me.ctrExentasPS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrExentasPS.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrExentasPS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrExentasPS.ButtonCustom.Enabled = False
        Me.ctrExentasPS.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrExentasPS.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrExentasPS.DisplayFormat = "N2"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrExentasPS, "NumericTextBox")
        Me.ctrExentasPS.FocusHighlightEnabled = True
        Me.ctrExentasPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrExentasPS.Increment = 1.0R
        Me.ctrExentasPS.IsInputReadOnly = True
        Me.ctrExentasPS.Location = New System.Drawing.Point(457, 394)
        Me.ctrExentasPS.MinValue = 0R
        Me.ctrExentasPS.Name = "ctrExentasPS"
        Me.ctrExentasPS.Size = New System.Drawing.Size(86, 25)
        Me.ctrExentasPS.TabIndex = 45
        Me.ctrExentasPS.TabStop = False
        Me.ctrExentasPS.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrExentasPS.WatermarkText = "Cantidad"
        '
        'LabelX21
        '
        Me.LabelX21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX21.AutoSize = True
        Me.LabelX21.BackColor = System.Drawing.Color.Transparent
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX21, "LabelNormal")
        Me.LabelX21.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX21.Location = New System.Drawing.Point(222, 394)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(81, 20)
        Me.LabelX21.TabIndex = 42
        Me.LabelX21.Text = "Percepciones:"
        '
        'ctrPercepcionesPS
        '
        Me.ctrPercepcionesPS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrPercepcionesPS.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrPercepcionesPS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPercepcionesPS.ButtonCustom.Enabled = False
        Me.ctrPercepcionesPS.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrPercepcionesPS.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrPercepcionesPS.DisplayFormat = "N2"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPercepcionesPS, "NumericTextBox")
        Me.ctrPercepcionesPS.FocusHighlightEnabled = True
        Me.ctrPercepcionesPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrPercepcionesPS.Increment = 1.0R
        Me.ctrPercepcionesPS.IsInputReadOnly = True
        Me.ctrPercepcionesPS.Location = New System.Drawing.Point(309, 394)
        Me.ctrPercepcionesPS.MinValue = 0R
        Me.ctrPercepcionesPS.Name = "ctrPercepcionesPS"
        Me.ctrPercepcionesPS.Size = New System.Drawing.Size(86, 25)
        Me.ctrPercepcionesPS.TabIndex = 43
        Me.ctrPercepcionesPS.TabStop = False
        Me.ctrPercepcionesPS.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrPercepcionesPS.WatermarkText = "Cantidad"
        '
        'LabelX22
        '
        Me.LabelX22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX22.BackColor = System.Drawing.Color.Transparent
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX22, "LabelNormal")
        Me.LabelX22.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX22.Location = New System.Drawing.Point(40, 394)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(161, 20)
        Me.LabelX22.TabIndex = 41
        Me.LabelX22.Text = "Prestadores de servicios:"
        Me.LabelX22.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX23
        '
        Me.LabelX23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX23.BackColor = System.Drawing.Color.Transparent
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX23, "LabelNormal")
        Me.LabelX23.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX23.Location = New System.Drawing.Point(40, 363)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(161, 20)
        Me.LabelX23.TabIndex = 34
        Me.LabelX23.Text = "Propios:"
        Me.LabelX23.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX24
        '
        Me.LabelX24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX24.AutoSize = True
        Me.LabelX24.BackColor = System.Drawing.Color.Transparent
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX24, "LabelNormal")
        Me.LabelX24.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX24.Location = New System.Drawing.Point(549, 363)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(55, 20)
        Me.LabelX24.TabIndex = 39
        Me.LabelX24.Text = "Gravadas"
        '
        'ctrGravadasPropios
        '
        Me.ctrGravadasPropios.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrGravadasPropios.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrGravadasPropios.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrGravadasPropios.ButtonCustom.Enabled = False
        Me.ctrGravadasPropios.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrGravadasPropios.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrGravadasPropios.DisplayFormat = "N2"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGravadasPropios, "NumericTextBox")
        Me.ctrGravadasPropios.FocusHighlightEnabled = True
        Me.ctrGravadasPropios.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrGravadasPropios.Increment = 1.0R
        Me.ctrGravadasPropios.IsInputReadOnly = True
        Me.ctrGravadasPropios.Location = New System.Drawing.Point(610, 363)
        Me.ctrGravadasPropios.MinValue = 0R
        Me.ctrGravadasPropios.Name = "ctrGravadasPropios"
        Me.ctrGravadasPropios.Size = New System.Drawing.Size(86, 25)
        Me.ctrGravadasPropios.TabIndex = 40
        Me.ctrGravadasPropios.TabStop = False
        Me.ctrGravadasPropios.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrGravadasPropios.WatermarkText = "Cantidad"
        '
        'LabelX25
        '
        Me.LabelX25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX25.AutoSize = True
        Me.LabelX25.BackColor = System.Drawing.Color.Transparent
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX25, "LabelNormal")
        Me.LabelX25.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX25.Location = New System.Drawing.Point(401, 363)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(49, 20)
        Me.LabelX25.TabIndex = 37
        Me.LabelX25.Text = "Exentas:"
        '
        'ctrExentasPropios
        '
        Me.ctrExentasPropios.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrExentasPropios.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrExentasPropios.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrExentasPropios.ButtonCustom.Enabled = False
        Me.ctrExentasPropios.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrExentasPropios.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrExentasPropios.DisplayFormat = "N2"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrExentasPropios, "NumericTextBox")
        Me.ctrExentasPropios.FocusHighlightEnabled = True
        Me.ctrExentasPropios.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrExentasPropios.Increment = 1.0R
        Me.ctrExentasPropios.IsInputReadOnly = True
        Me.ctrExentasPropios.Location = New System.Drawing.Point(457, 363)
        Me.ctrExentasPropios.MinValue = 0R
        Me.ctrExentasPropios.Name = "ctrExentasPropios"
        Me.ctrExentasPropios.Size = New System.Drawing.Size(86, 25)
        Me.ctrExentasPropios.TabIndex = 38
        Me.ctrExentasPropios.TabStop = False
        Me.ctrExentasPropios.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrExentasPropios.WatermarkText = "Cantidad"
        '
        'LabelX26
        '
        Me.LabelX26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX26.AutoSize = True
        Me.LabelX26.BackColor = System.Drawing.Color.Transparent
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX26, "LabelNormal")
        Me.LabelX26.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX26.Location = New System.Drawing.Point(222, 363)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(81, 20)
        Me.LabelX26.TabIndex = 35
        Me.LabelX26.Text = "Percepciones:"
        '
        'ctrPercepcionesPropios
        '
        Me.ctrPercepcionesPropios.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrPercepcionesPropios.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrPercepcionesPropios.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPercepcionesPropios.ButtonCustom.Enabled = False
        Me.ctrPercepcionesPropios.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrPercepcionesPropios.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrPercepcionesPropios.DisplayFormat = "N2"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPercepcionesPropios, "NumericTextBox")
        Me.ctrPercepcionesPropios.FocusHighlightEnabled = True
        Me.ctrPercepcionesPropios.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrPercepcionesPropios.Increment = 1.0R
        Me.ctrPercepcionesPropios.IsInputReadOnly = True
        Me.ctrPercepcionesPropios.Location = New System.Drawing.Point(309, 363)
        Me.ctrPercepcionesPropios.MinValue = 0R
        Me.ctrPercepcionesPropios.Name = "ctrPercepcionesPropios"
        Me.ctrPercepcionesPropios.Size = New System.Drawing.Size(86, 25)
        Me.ctrPercepcionesPropios.TabIndex = 36
        Me.ctrPercepcionesPropios.TabStop = False
        Me.ctrPercepcionesPropios.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrPercepcionesPropios.WatermarkText = "Cantidad"
        '
        'ctrEtiquetaError
        '
        Me.ctrEtiquetaError.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrEtiquetaError.BackColor = System.Drawing.Color.Transparent
        Me.ctrEtiquetaError.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEtiquetaError, Nothing)
        Me.ctrEtiquetaError.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrEtiquetaError.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ctrEtiquetaError.Location = New System.Drawing.Point(748, 331)
        Me.ctrEtiquetaError.Name = "ctrEtiquetaError"
        Me.ctrEtiquetaError.Size = New System.Drawing.Size(177, 20)
        Me.ctrEtiquetaError.Symbol = ChrW(&HF00D)
        Me.ctrEtiquetaError.SymbolSize = 10.0!
        Me.ctrEtiquetaError.TabIndex = 48
        Me.ctrEtiquetaError.Text = "Existen errores en los datos."
        Me.ctrEtiquetaError.TextAlignment = System.Drawing.StringAlignment.Far
        Me.ctrEtiquetaError.Visible = False
        '
        'Principal
        '
        Me.AutoHelpButton = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(949, 554)
        Me.Controls.Add(Me.DockSite2)
        Me.Controls.Add(Me.ctrToolBar)
        Me.Controls.Add(Me.DockSite3)
        Me.Controls.Add(Me.DockSite4)
        Me.Controls.Add(Me.DockSite1)
        Me.Controls.Add(Me.DockSite5)
        Me.Controls.Add(Me.DockSite6)
        Me.Controls.Add(Me.DockSite7)
        Me.Controls.Add(Me.DockSite8)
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
        Me.Controls.SetChildIndex(Me.DockSite8, 0)
        Me.Controls.SetChildIndex(Me.DockSite7, 0)
        Me.Controls.SetChildIndex(Me.DockSite6, 0)
        Me.Controls.SetChildIndex(Me.DockSite5, 0)
        Me.Controls.SetChildIndex(Me.DockSite1, 0)
        Me.Controls.SetChildIndex(Me.DockSite4, 0)
        Me.Controls.SetChildIndex(Me.DockSite3, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.DockSite2, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrPanelWorkArea.PerformLayout()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrPresentación, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrComplementaria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrFechaAnterior, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrCaptureGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrEmpleados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrPercepciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrExentas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrGravadas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrGravadasPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrExentasPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrPercepcionesPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrGravadasPropios, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrExentasPropios, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrPercepcionesPropios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
