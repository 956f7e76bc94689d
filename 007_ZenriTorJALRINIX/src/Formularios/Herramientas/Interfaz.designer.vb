Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.SuperGrid
Imports ZenriTor.Core.Utilerias

Namespace Formularios.Herramientas
    Partial Class Interfaz
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

        ' NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
        ' Se puede modificar usando el Diseñador de Windows Forms.  
        ' No lo modifique con el editor de código.
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Interfaz))
            Me.ctrPanelBotones = New DevComponents.DotNetBar.PanelEx()
            Me.ctrButtonPróximo = New DevComponents.DotNetBar.ButtonX()
            Me.ctrButtonAceptar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrButtonAnterior = New DevComponents.DotNetBar.ButtonX()
            Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
            Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
            Me.ctrTabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrLabelX1 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrTabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrLabelX3 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrTabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrLabelX4 = New DevComponents.DotNetBar.LabelX()
            Me.ctrLabelX2 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTabItemLlenado = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrProgressSteps = New DevComponents.DotNetBar.ProgressSteps()
            Me.ctrStepItemCargarClientes = New DevComponents.DotNetBar.StepItem()
            Me.ctrStepItemCargarTiposDocumentos = New DevComponents.DotNetBar.StepItem()
            Me.ctrStepItemCargarProveedores = New DevComponents.DotNetBar.StepItem()
            Me.ctrBackGroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
            Me.ctrStepItemCargarDocumentos = New DevComponents.DotNetBar.StepItem()
            Me.ctrTabItemProcesando = New DevComponents.DotNetBar.TabItem(Me.components)
            Me.ctrTabControlPanelProcesando = New DevComponents.DotNetBar.TabControlPanel()
            Me.ctrLabelX5 = New DevComponents.DotNetBar.LabelX()
            CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ctrPanelWorkArea.SuspendLayout()
            Me.ctrPanelBotones.SuspendLayout()
            Me.ctrShadowPanel.SuspendLayout()
            CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ctrTabControl.SuspendLayout()
            Me.ctrTabControlPanel1.SuspendLayout()
            Me.ctrTabControlPanel4.SuspendLayout()
            Me.ctrTabControlPanel2.SuspendLayout()
            Me.ctrTabControlPanelProcesando.SuspendLayout()
            Me.SuspendLayout()
            '
            'ctrToolBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Recursos.Cadenas.EstiloBarraHerramientas)
            '
            'ctrToolItemSeradorTítuloIzquierdo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
            '
            'ctrToolItemDescription
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Recursos.Cadenas.EstiloDescripcion)
            Me.ctrToolItemDescription.Text = Recursos.Cadenas.INDEFINIDA
            '
            'ctrToolItemSave
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Recursos.Cadenas.EstiloBotonBarra)
            Me.ctrToolItemSave.Visible = False
            '
            'ctrToolItemClose
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Recursos.Cadenas.EstiloBotonBarra)
            Me.ctrToolItemClose.Visible = False
            '
            'ctrToolItemNew
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Recursos.Cadenas.EstiloBotonBarra)
            Me.ctrToolItemNew.Visible = False
            '
            'ctrToolItemEdit
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Recursos.Cadenas.EstiloBotonBarra)
            Me.ctrToolItemEdit.Visible = False
            '
            'ctrToolItemDelete
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Recursos.Cadenas.EstiloBotonBarra)
            Me.ctrToolItemDelete.Visible = False
            '
            'ctrToolItemSearch
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Recursos.Cadenas.EstiloBotonBarra)
            Me.ctrToolItemSearch.Visible = False
            '
            'ctrToolItemPrint
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Recursos.Cadenas.EstiloBotonBarra)
            Me.ctrToolItemPrint.Visible = False
            '
            'ctrToolItemSeradorTítuloDerecho
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
            '
            'ctrToolItemEspeciales
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, Recursos.Cadenas.EstiloBotonBarra)
            '
            'ctrStatusBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Recursos.Cadenas.EstiloBarraEstado)
            Me.ctrStatusBar.Location = New System.Drawing.Point(0, 390)
            Me.ctrStatusBar.Size = New System.Drawing.Size(685, 25)
            '
            'ctrStatusBarMessage
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Recursos.Cadenas.EstiloElementoBarraEstado)
            Me.ctrStatusBarMessage.Image = Nothing
            '
            'ctrStatusBarCaracteresDisponibles
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Recursos.Cadenas.EstiloElementoBarraEstado)
            '
            'ctrStatusBarProgreso
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Recursos.Cadenas.EstiloProgresoBarraEstado)
            '
            'ctrStatusBarRegistro
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Recursos.Cadenas.EstiloElementoBarraEstado)
            '
            'ctrStatusBarArea1
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Recursos.Cadenas.EstiloElementoBarraEstado)
            '
            'ctrStatusBarArea2
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Recursos.Cadenas.EstiloElementoBarraEstado)
            '
            'ctrStatusBarArea3
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Recursos.Cadenas.EstiloElementoBarraEstado)
            '
            'ctrStatusBarArea4
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Recursos.Cadenas.EstiloElementoBarraEstado)
            '
            'ctrStatusBarArea5
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Recursos.Cadenas.EstiloElementoBarraEstado)
            '
            'ctrInformationBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Recursos.Cadenas.EstiloBarraInformacion)
            Me.ctrInformationBar.Size = New System.Drawing.Size(685, 40)
            '
            'ctrPanelWorkArea
            '
            Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Recursos.Cadenas.EstiloAreaTrabajo)
            Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
            Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
            Me.ctrPanelWorkArea.Size = New System.Drawing.Size(685, 307)
            Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
            Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
            Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
            Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
            Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
            Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
            Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
            Me.ctrPanelWorkArea.Style.GradientAngle = 90
            Me.ctrPanelWorkArea.TabIndex = 0
            '
            'ctrAviso
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
            Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
            Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
            '
            'ctrSuperTooltip
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Recursos.Cadenas.EstiloSuperTooltip)
            '
            'ctrInformationItemTítulo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Recursos.Cadenas.EstiloTitulo)
            Me.ctrInformationItemTítulo.Symbol = Recursos.Cadenas.SimboloTitulo
            Me.ctrInformationItemTítulo.SymbolSize = 23.0!
            Me.ctrInformationItemTítulo.Text = Recursos.Cadenas.TituloInterfaz
            '
            'ctrInformationItemDescripción
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Recursos.Cadenas.EstiloDescripcion)
            Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.eJALRINIX
            '
            'ctrPanelBotones
            '
            Me.ctrPanelBotones.CanvasColor = System.Drawing.SystemColors.Control
            Me.ctrPanelBotones.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
            Me.ctrPanelBotones.Controls.Add(Me.ctrButtonPróximo)
            Me.ctrPanelBotones.Controls.Add(Me.ctrButtonAceptar)
            Me.ctrPanelBotones.Controls.Add(Me.ctrButtonAnterior)
            Me.ctrPanelBotones.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelBotones.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelBotones, Recursos.Cadenas.EstiloPanelBotones)
            Me.ctrPanelBotones.Location = New System.Drawing.Point(0, 347)
            Me.ctrPanelBotones.Name = Recursos.Cadenas.NombrePanelBotones
            Me.ctrPanelBotones.Size = New System.Drawing.Size(685, 43)
            Me.ctrPanelBotones.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.ctrPanelBotones.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
            Me.ctrPanelBotones.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
            Me.ctrPanelBotones.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelBotones.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
            Me.ctrPanelBotones.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
            Me.ctrPanelBotones.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
            Me.ctrPanelBotones.Style.GradientAngle = 90
            Me.ctrPanelBotones.TabIndex = 1
            '
            'ctrButtonPróximo
            '
            Me.ctrButtonPróximo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrButtonPróximo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrButtonPróximo.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrButtonPróximo.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonPróximo, Recursos.Cadenas.EstiloBoton)
            Me.ctrButtonPróximo.Location = New System.Drawing.Point(366, 11)
            Me.ctrButtonPróximo.Name = Recursos.Cadenas.NombreBotonProximo
            Me.ctrButtonPróximo.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
            Me.ctrButtonPróximo.Size = New System.Drawing.Size(95, 23)
            Me.ctrButtonPróximo.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
            Me.ctrButtonPróximo.Symbol = Recursos.Cadenas.SimboloBotonProximo
            Me.ctrButtonPróximo.SymbolSize = 10.0!
            Me.ctrButtonPróximo.TabIndex = 0
            Me.ctrButtonPróximo.Text = Recursos.Cadenas.TextoBotonProximo
            '
            'ctrButtonAceptar
            '
            Me.ctrButtonAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrButtonAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrButtonAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrButtonAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonAceptar, Recursos.Cadenas.EstiloBoton)
            Me.ctrButtonAceptar.Location = New System.Drawing.Point(588, 11)
            Me.ctrButtonAceptar.Name = Recursos.Cadenas.NombreBotonAceptar
            Me.ctrButtonAceptar.Size = New System.Drawing.Size(85, 23)
            Me.ctrButtonAceptar.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
            Me.ctrButtonAceptar.Symbol = Recursos.Cadenas.SimboloBotonAceptar
            Me.ctrButtonAceptar.SymbolSize = 10.0!
            Me.ctrButtonAceptar.TabIndex = 2
            Me.ctrButtonAceptar.Text = Recursos.Cadenas.TextoBotonAceptar
            '
            'ctrButtonAnterior
            '
            Me.ctrButtonAnterior.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrButtonAnterior.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrButtonAnterior.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonAnterior, Recursos.Cadenas.EstiloBoton)
            Me.ctrButtonAnterior.Location = New System.Drawing.Point(467, 11)
            Me.ctrButtonAnterior.Name = Recursos.Cadenas.NombreBotonAnterior
            Me.ctrButtonAnterior.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
            Me.ctrButtonAnterior.Size = New System.Drawing.Size(115, 23)
            Me.ctrButtonAnterior.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
            Me.ctrButtonAnterior.Symbol = Recursos.Cadenas.SimboloBotonAnterior
            Me.ctrButtonAnterior.SymbolSize = 10.0!
            Me.ctrButtonAnterior.TabIndex = 1
            Me.ctrButtonAnterior.Text = Recursos.Cadenas.TextoBotonAnterior
            '
            'ctrShadowPanel
            '
            Me.ctrShadowPanel.Controls.Add(Me.ctrTabControl)
            Me.ctrShadowPanel.Controls.Add(Me.ctrProgressSteps)
            Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.tcShadows
            Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
            Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
            Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
            Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Recursos.Cadenas.EstiloShadowPanel)
            Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
            Me.ctrShadowPanel.Name = Recursos.Cadenas.NombreShadowPanel
            Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
            Me.ctrShadowPanel.Size = New System.Drawing.Size(675, 297)
            Me.ctrShadowPanel.TabIndex = 0
            '
            'ctrTabControl
            '
            Me.ctrTabControl.BackColor = System.Drawing.Color.Transparent
            Me.ctrTabControl.CanReorderTabs = False
            Me.ctrTabControl.ColorScheme.TabBackground = System.Drawing.Color.White
            Me.ctrTabControl.ColorScheme.TabBackground2 = System.Drawing.Color.White
            Me.ctrTabControl.ColorScheme.TabBorder = System.Drawing.Color.WhiteSmoke
            Me.ctrTabControl.ColorScheme.TabItemHotText = System.Drawing.Color.Empty
            Me.ctrTabControl.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
            Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProcesando)
            Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanel2)
            Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanel4)
            Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanel1)
            Me.ctrTabControl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControl, Recursos.Cadenas.EstiloTabControl)
            Me.ctrTabControl.Location = New System.Drawing.Point(15, 55)
            Me.ctrTabControl.Name = Recursos.Cadenas.NombreTabControl
            Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font(Recursos.Cadenas.FuentePestanaSeleccionada, 9.75!)
            Me.ctrTabControl.SelectedTabIndex = 0
            Me.ctrTabControl.Size = New System.Drawing.Size(645, 227)
            Me.ctrTabControl.Style = CType(11, DevComponents.DotNetBar.eTabStripStyle)
            Me.ctrTabControl.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Bottom
            Me.ctrTabControl.TabIndex = 2
            Me.ctrTabControl.TabLayoutType = CType(1, DevComponents.DotNetBar.eTabLayoutType)
            Me.ctrTabControl.Tabs.Add(Me.ctrTabItemLlenado)
            Me.ctrTabControl.Tabs.Add(Me.ctrTabItem1)
            Me.ctrTabControl.Tabs.Add(Me.ctrTabItem2)
            Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProcesando)
            Me.ctrTabControl.TabStop = False
            Me.ctrTabControl.TabsVisible = False
            '
            'ctrTabControlPanel1
            '
            Me.ctrTabControlPanel1.Controls.Add(Me.ctrLabelX1)
            Me.ctrTabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanel1, Nothing)
            Me.ctrTabControlPanel1.Location = New System.Drawing.Point(0, 0)
            Me.ctrTabControlPanel1.Name = Recursos.Cadenas.NombreTabControlPanel1
            Me.ctrTabControlPanel1.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrTabControlPanel1.Size = New System.Drawing.Size(645, 198)
            Me.ctrTabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrTabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrTabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrTabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrTabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
            Me.ctrTabControlPanel1.Style.GradientAngle = -90
            Me.ctrTabControlPanel1.TabIndex = 4
            Me.ctrTabControlPanel1.TabItem = Me.ctrTabItem1
            '
            'ctrLabelX1
            '
            Me.ctrLabelX1.BackColor = System.Drawing.Color.Transparent
            Me.ctrLabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrLabelX1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelX1, Recursos.Cadenas.EstiloEtiqueta)
            Me.ctrLabelX1.Font = New System.Drawing.Font(Recursos.Cadenas.FuenteEtiqueta, 9.75!)
            Me.ctrLabelX1.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrLabelX1.Location = New System.Drawing.Point(10, 10)
            Me.ctrLabelX1.Name = Recursos.Cadenas.NombreLabelX1
            Me.ctrLabelX1.Size = New System.Drawing.Size(625, 178)
            Me.ctrLabelX1.TabIndex = 2
            Me.ctrLabelX1.Text = resources.GetString(Recursos.Cadenas.ClaveTextoLabelX1)
            Me.ctrLabelX1.TextLineAlignment = System.Drawing.StringAlignment.[Near]
            '
            'ctrTabItem1
            '
            Me.ctrTabItem1.AttachedControl = Me.ctrTabControlPanel1
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItem1, Nothing)
            Me.ctrTabItem1.Name = Recursos.Cadenas.NombreTabItem1
            Me.ctrTabItem1.Text = Recursos.Cadenas.TextoTabItem1
            '
            'ctrTabControlPanel4
            '
            Me.ctrTabControlPanel4.Controls.Add(Me.ctrLabelX3)
            Me.ctrTabControlPanel4.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanel4, Nothing)
            Me.ctrTabControlPanel4.Location = New System.Drawing.Point(0, 0)
            Me.ctrTabControlPanel4.Name = Recursos.Cadenas.NombreTabControlPanel4
            Me.ctrTabControlPanel4.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrTabControlPanel4.Size = New System.Drawing.Size(645, 198)
            Me.ctrTabControlPanel4.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrTabControlPanel4.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrTabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrTabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrTabControlPanel4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
            Me.ctrTabControlPanel4.Style.GradientAngle = -90
            Me.ctrTabControlPanel4.TabIndex = 0
            Me.ctrTabControlPanel4.TabItem = Me.ctrTabItemLlenado
            '
            'ctrLabelX3
            '
            Me.ctrLabelX3.BackColor = System.Drawing.Color.Transparent
            Me.ctrLabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrLabelX3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelX3, Recursos.Cadenas.EstiloEtiqueta)
            Me.ctrLabelX3.Font = New System.Drawing.Font(Recursos.Cadenas.FuenteEtiqueta, 9.75!)
            Me.ctrLabelX3.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrLabelX3.Location = New System.Drawing.Point(10, 10)
            Me.ctrLabelX3.Name = Recursos.Cadenas.NombreLabelX3
            Me.ctrLabelX3.Size = New System.Drawing.Size(625, 178)
            Me.ctrLabelX3.TabIndex = 1
            Me.ctrLabelX3.Text = resources.GetString(Recursos.Cadenas.ClaveTextoLabelX3)
            Me.ctrLabelX3.TextLineAlignment = System.Drawing.StringAlignment.[Near]
            '
            'ctrTabItemLlenado
            '
            Me.ctrTabItemLlenado.AttachedControl = Me.ctrTabControlPanel4
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemLlenado, Nothing)
            Me.ctrTabItemLlenado.Name = Recursos.Cadenas.NombreTabItemLlenado
            Me.ctrTabItemLlenado.Text = Recursos.Cadenas.TextoTabItemLlenado
            '
            'ctrTabControlPanel2
            '
            Me.ctrTabControlPanel2.Controls.Add(Me.ctrLabelX4)
            Me.ctrTabControlPanel2.Controls.Add(Me.ctrLabelX2)
            Me.ctrTabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanel2, Nothing)
            Me.ctrTabControlPanel2.Location = New System.Drawing.Point(0, 0)
            Me.ctrTabControlPanel2.Name = Recursos.Cadenas.NombreTabControlPanel2
            Me.ctrTabControlPanel2.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrTabControlPanel2.Size = New System.Drawing.Size(645, 198)
            Me.ctrTabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrTabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrTabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrTabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrTabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
            Me.ctrTabControlPanel2.Style.GradientAngle = -90
            Me.ctrTabControlPanel2.TabIndex = 8
            Me.ctrTabControlPanel2.TabItem = Me.ctrTabItem2
            '
            'ctrLabelX4
            '
            Me.ctrLabelX4.BackColor = System.Drawing.Color.Transparent
            Me.ctrLabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrLabelX4.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelX4, Recursos.Cadenas.EstiloEtiqueta)
            Me.ctrLabelX4.Font = New System.Drawing.Font(Recursos.Cadenas.FuenteEtiqueta, 9.75!)
            Me.ctrLabelX4.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrLabelX4.Location = New System.Drawing.Point(10, 10)
            Me.ctrLabelX4.Name = Recursos.Cadenas.NombreLabelX4
            Me.ctrLabelX4.Size = New System.Drawing.Size(625, 160)
            Me.ctrLabelX4.TabIndex = 3
            Me.ctrLabelX4.Text = Recursos.Cadenas.TextoLabelX4
            Me.ctrLabelX4.TextLineAlignment = System.Drawing.StringAlignment.[Near]
            '
            'ctrLabelX2
            '
            Me.ctrLabelX2.BackColor = System.Drawing.Color.Transparent
            Me.ctrLabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrLabelX2.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelX2, Recursos.Cadenas.EstiloEtiqueta)
            Me.ctrLabelX2.Font = New System.Drawing.Font(Recursos.Cadenas.FuenteEtiqueta, 9.75!)
            Me.ctrLabelX2.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrLabelX2.Location = New System.Drawing.Point(10, 170)
            Me.ctrLabelX2.Name = Recursos.Cadenas.NombreLabelX2
            Me.ctrLabelX2.Size = New System.Drawing.Size(625, 18)
            Me.ctrLabelX2.TabIndex = 4
            Me.ctrLabelX2.Text = Recursos.Cadenas.TextoLabelX2
            '
            'ctrTabItem2
            '
            Me.ctrTabItem2.AttachedControl = Me.ctrTabControlPanel2
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItem2, Nothing)
            Me.ctrTabItem2.Name = Recursos.Cadenas.NombreTabItem2
            Me.ctrTabItem2.Text = Recursos.Cadenas.TextoTabItem2
            '
            'ctrProgressSteps
            '
            Me.ctrProgressSteps.AutoSize = True
            Me.ctrProgressSteps.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
            Me.ctrProgressSteps.BackgroundStyle.Class = Recursos.Cadenas.ClaseFondoProgressSteps
            Me.ctrProgressSteps.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrProgressSteps.ContainerControlProcessDialogKey = True
            Me.ctrProgressSteps.Dock = System.Windows.Forms.DockStyle.Top
            Me.ctrEstiloProvider.SetEstilo(Me.ctrProgressSteps, Recursos.Cadenas.EstiloProgressSteps)
            Me.ctrProgressSteps.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrStepItemCargarClientes, Me.ctrStepItemCargarTiposDocumentos, Me.ctrStepItemCargarProveedores, Me.ctrStepItemCargarDocumentos})
            Me.ctrProgressSteps.LicenseKey = Recursos.Cadenas.ClaveLicencia
            Me.ctrProgressSteps.Location = New System.Drawing.Point(15, 15)
            Me.ctrProgressSteps.Margin = New System.Windows.Forms.Padding(2)
            Me.ctrProgressSteps.Name = Recursos.Cadenas.NombreProgressSteps
            Me.ctrProgressSteps.Size = New System.Drawing.Size(645, 40)
            Me.ctrProgressSteps.TabIndex = 0
            Me.ctrProgressSteps.TabStop = False
            '
            'ctrStepItemCargarClientes
            '
            Me.ctrStepItemCargarClientes.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStepItemCargarClientes, Recursos.Cadenas.EstiloPaso)
            Me.ctrStepItemCargarClientes.Maximum = 1
            Me.ctrStepItemCargarClientes.MinimumSize = New System.Drawing.Size(0, 40)
            Me.ctrStepItemCargarClientes.Name = Recursos.Cadenas.NombrePasoCargarClientes
            Me.ctrStepItemCargarClientes.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
            Me.ctrStepItemCargarClientes.SymbolSize = 13.0!
            Me.ctrStepItemCargarClientes.Tag = Recursos.Cadenas.TagPasoCargarClientes
            Me.ctrStepItemCargarClientes.Text = Recursos.Cadenas.TextoPasoCargarClientes
            Me.ctrStepItemCargarClientes.TextColor = System.Drawing.Color.White
            Me.ctrStepItemCargarClientes.Value = 1
            '
            'ctrStepItemCargarTiposDocumentos
            '
            Me.ctrStepItemCargarTiposDocumentos.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStepItemCargarTiposDocumentos, Recursos.Cadenas.EstiloPaso)
            Me.ctrStepItemCargarTiposDocumentos.Maximum = 1
            Me.ctrStepItemCargarTiposDocumentos.MinimumSize = New System.Drawing.Size(0, 40)
            Me.ctrStepItemCargarTiposDocumentos.Name = Recursos.Cadenas.NombrePasoCargarTiposDocumentos
            Me.ctrStepItemCargarTiposDocumentos.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
            Me.ctrStepItemCargarTiposDocumentos.SymbolSize = 13.0!
            Me.ctrStepItemCargarTiposDocumentos.Tag = Recursos.Cadenas.TagPasoCargarTiposDocumentos
            Me.ctrStepItemCargarTiposDocumentos.Text = Recursos.Cadenas.TextoPasoCargarTiposDocumentos
            '
            'ctrStepItemCargarProveedores
            '
            Me.ctrStepItemCargarProveedores.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStepItemCargarProveedores, Recursos.Cadenas.EstiloPaso)
            Me.ctrStepItemCargarProveedores.Maximum = 1
            Me.ctrStepItemCargarProveedores.MinimumSize = New System.Drawing.Size(0, 40)
            Me.ctrStepItemCargarProveedores.Name = Recursos.Cadenas.NombrePasoCargarProveedores
            Me.ctrStepItemCargarProveedores.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
            Me.ctrStepItemCargarProveedores.SymbolSize = 13.0!
            Me.ctrStepItemCargarProveedores.Tag = Recursos.Cadenas.TagPasoCargarProveedores
            Me.ctrStepItemCargarProveedores.Text = Recursos.Cadenas.TextoPasoCargarProveedores
            '
            'ctrBackGroundWorker
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrBackGroundWorker, Nothing)
            Me.ctrBackGroundWorker.UsarMismoProceso = True
            '
            'ctrStepItemCargarDocumentos
            '
            Me.ctrStepItemCargarDocumentos.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStepItemCargarDocumentos, Recursos.Cadenas.EstiloPaso)
            Me.ctrStepItemCargarDocumentos.Maximum = 1
            Me.ctrStepItemCargarDocumentos.MinimumSize = New System.Drawing.Size(0, 40)
            Me.ctrStepItemCargarDocumentos.Name = Recursos.Cadenas.NombrePasoCargarDocumentos
            Me.ctrStepItemCargarDocumentos.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
            Me.ctrStepItemCargarDocumentos.SymbolSize = 13.0!
            Me.ctrStepItemCargarDocumentos.Tag = Recursos.Cadenas.TagPasoCargarDocumentos
            Me.ctrStepItemCargarDocumentos.Text = Recursos.Cadenas.TextoPasoCargarDocumentos
            '
            'ctrTabItemProcesando
            '
            Me.ctrTabItemProcesando.AttachedControl = Me.ctrTabControlPanelProcesando
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProcesando, Nothing)
            Me.ctrTabItemProcesando.Name = Recursos.Cadenas.NombreTabItemProcesando
            Me.ctrTabItemProcesando.Text = Recursos.Cadenas.TextoTabItemProcesando
            '
            'ctrTabControlPanelProcesando
            '
            Me.ctrTabControlPanelProcesando.Controls.Add(Me.ctrLabelX5)
            Me.ctrTabControlPanelProcesando.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrTabControlPanelProcesando.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProcesando, Nothing)
            Me.ctrTabControlPanelProcesando.Location = New System.Drawing.Point(0, 0)
            Me.ctrTabControlPanelProcesando.Name = Recursos.Cadenas.NombreTabControlPanelProcesando
            Me.ctrTabControlPanelProcesando.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrTabControlPanelProcesando.Size = New System.Drawing.Size(645, 198)
            Me.ctrTabControlPanelProcesando.Style.BackColor1.Color = System.Drawing.Color.White
            Me.ctrTabControlPanelProcesando.Style.BackColor2.Color = System.Drawing.Color.White
            Me.ctrTabControlPanelProcesando.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrTabControlPanelProcesando.Style.BorderColor.Color = System.Drawing.Color.Transparent
            Me.ctrTabControlPanelProcesando.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
            Me.ctrTabControlPanelProcesando.Style.GradientAngle = -90
            Me.ctrTabControlPanelProcesando.TabIndex = 14
            Me.ctrTabControlPanelProcesando.TabItem = Me.ctrTabItemProcesando
            '
            'ctrLabelX5
            '
            Me.ctrLabelX5.BackColor = System.Drawing.Color.Transparent
            Me.ctrLabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrLabelX5.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelX5, Recursos.Cadenas.EstiloEtiqueta)
            Me.ctrLabelX5.Font = New System.Drawing.Font(Recursos.Cadenas.FuenteEtiqueta, 9.75!)
            Me.ctrLabelX5.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrLabelX5.Location = New System.Drawing.Point(10, 10)
            Me.ctrLabelX5.Name = Recursos.Cadenas.NombreLabelX5
            Me.ctrLabelX5.Size = New System.Drawing.Size(625, 178)
            Me.ctrLabelX5.TabIndex = 2
            Me.ctrLabelX5.Text = Recursos.Cadenas.TextoLabelX5
            Me.ctrLabelX5.TextLineAlignment = System.Drawing.StringAlignment.[Near]
            '
            'Interfaz
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackgroundImage = CType(resources.GetObject(Recursos.Cadenas.ClaveImagenFondo), System.Drawing.Image)
            Me.ClientSize = New System.Drawing.Size(685, 415)
            Me.Controls.Add(Me.ctrPanelBotones)
            Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
            Me.F10Botón = Me.ctrButtonAnterior
            Me.HelpButton = False
            Me.HelpId = Recursos.Cadenas.HelpIdInterfaz
            Me.Icon = CType(resources.GetObject(Recursos.Cadenas.ClaveIcono), System.Drawing.Icon)
            Me.Name = Recursos.Cadenas.NombreInterfaz
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.ToolBarVisible = False
            Me.Controls.SetChildIndex(Me.ctrAviso, 0)
            Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
            Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
            Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
            Me.Controls.SetChildIndex(Me.ctrPanelBotones, 0)
            Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
            CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ctrPanelWorkArea.ResumeLayout(False)
            Me.ctrPanelBotones.ResumeLayout(False)
            Me.ctrShadowPanel.ResumeLayout(False)
            Me.ctrShadowPanel.PerformLayout()
            CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ctrTabControl.ResumeLayout(False)
            Me.ctrTabControlPanel1.ResumeLayout(False)
            Me.ctrTabControlPanel4.ResumeLayout(False)
            Me.ctrTabControlPanel2.ResumeLayout(False)
            Me.ctrTabControlPanelProcesando.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace
