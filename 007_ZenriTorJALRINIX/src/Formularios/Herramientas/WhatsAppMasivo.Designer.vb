Namespace Formularios.Herramientas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WhatsAppMasivo
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WhatsAppMasivo))
		Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
		Me.ctrAtrás = New DevComponents.DotNetBar.ButtonX()
		Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
		Me.ctrSiguiente = New DevComponents.DotNetBar.ButtonX()
		Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
		Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
		Me.ctrTabControlPanelProgreso3 = New DevComponents.DotNetBar.TabControlPanel()
		Me.ctrAlFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
		Me.ctrlblAl = New DevComponents.DotNetBar.LabelX()
		Me.ctrDelFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
		Me.ctrlblDel = New DevComponents.DotNetBar.LabelX()
		Me.ctrFiltro = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
		Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
		Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
		Me.ctrImportarMensaje = New DevComponents.DotNetBar.LabelX()
		Me.ctrTabItemProgreso3 = New DevComponents.DotNetBar.TabItem(Me.components)
		Me.ctrTabControlPanelProgreso1 = New DevComponents.DotNetBar.TabControlPanel()
		Me.ctrTabItemProgreso1 = New DevComponents.DotNetBar.TabItem(Me.components)
		Me.ctrTabControlPanelProgresoFinal = New DevComponents.DotNetBar.TabControlPanel()
		Me.ctrFinalizado = New DevComponents.DotNetBar.LabelX()
		Me.ctrTabItemProgresoFinal = New DevComponents.DotNetBar.TabItem(Me.components)
		Me.ctrTabControlPanelProgreso2 = New DevComponents.DotNetBar.TabControlPanel()
		Me.ctrGenerarCSV = New DevComponents.DotNetBar.LabelX()
		Me.ctrTabItemProgreso2 = New DevComponents.DotNetBar.TabItem(Me.components)
		Me.ctrProgreso = New DevComponents.DotNetBar.ProgressSteps()
		Me.ctrProgreso1 = New DevComponents.DotNetBar.StepItem()
		Me.ctrProgreso2 = New DevComponents.DotNetBar.StepItem()
		Me.ctrProgreso3 = New DevComponents.DotNetBar.StepItem()
		Me.ctrProgresoFinal = New DevComponents.DotNetBar.StepItem()
		Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
		Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
		Me.ctrMensajes = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
		Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
		CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrPanelWorkArea.SuspendLayout()
		Me.ctrButtonsBar.SuspendLayout()
		Me.ctrShadowPanel.SuspendLayout()
		CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrTabControl.SuspendLayout()
		Me.ctrTabControlPanelProgreso3.SuspendLayout()
		CType(Me.ctrAlFecha, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctrDelFecha, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrTabControlPanelProgreso1.SuspendLayout()
		Me.ctrTabControlPanelProgresoFinal.SuspendLayout()
		Me.ctrTabControlPanelProgreso2.SuspendLayout()
		Me.SuspendLayout()
		'
		'ctrToolBar
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBarEstilo)
		'
		'ctrToolItemSeradorTítuloIzquierdo
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
		'
		'ctrToolItemDescription
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_DescriptionItemEstilo)
		Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Recursos.FormularioPrincipal
		'
		'ctrToolItemSave
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_ItemsEstilo)
		Me.ctrToolItemSave.Visible = False
		'
		'ctrToolItemClose
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_ItemsEstilo)
		Me.ctrToolItemClose.Visible = False
		'
		'ctrToolItemNew
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_ItemsEstilo)
		Me.ctrToolItemNew.Visible = False
		'
		'ctrToolItemEdit
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_ItemsEstilo)
		Me.ctrToolItemEdit.Visible = False
		'
		'ctrToolItemDelete
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_ItemsEstilo)
		Me.ctrToolItemDelete.Visible = False
		'
		'ctrToolItemSearch
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_ItemsEstilo)
		Me.ctrToolItemSearch.Visible = False
		'
		'ctrToolItemPrint
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_ItemsEstilo)
		Me.ctrToolItemPrint.Visible = False
		'
		'ctrToolItemSeradorTítuloDerecho
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
		'
		'ctrToolItemEspeciales
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_ItemsEstilo)
		'
		'ctrStatusBar
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales)
		Me.ctrStatusBar.Location = New System.Drawing.Point(0, 442)
		Me.ctrStatusBar.Size = New System.Drawing.Size(685, 25)
		'
		'ctrStatusBarMessage
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_Item)
		Me.ctrStatusBarMessage.Image = Nothing
		'
		'ctrStatusBarCaracteresDisponibles
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_Item)
		'
		'ctrStatusBarProgreso
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_ProgressBarItem)
		'
		'ctrStatusBarRegistro
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_Item)
		'
		'ctrStatusBarArea1
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_Item)
		'
		'ctrStatusBarArea2
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_Item)
		'
		'ctrStatusBarArea3
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_Item)
		'
		'ctrStatusBarArea4
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_Item)
		'
		'ctrStatusBarArea5
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_BarraEstado_Generales_Item)
		'
		'ctrInformationBar
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_InformationBar)
		Me.ctrInformationBar.Size = New System.Drawing.Size(685, 40)
		'
		'ctrPanelWorkArea
		'
		Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
		Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_Formularios_Catalogo_AreaTrabajo_Panel)
		Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
		Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
		Me.ctrPanelWorkArea.Size = New System.Drawing.Size(685, 359)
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
		Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_Formularios_Catalogo_Controles_SuperTooltip)
		'
		'ctrInformationItemTítulo
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_InformationBar_TituloLabelItem)
		Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ImágenGeneral.EnviarWhatsAppSpecialColor
		Me.ctrInformationItemTítulo.SymbolSize = 23.0!
		Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Recursos.ICEnviarWhatsAppMasivoNombre
		'
		'ctrInformationItemDescripción
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Titulo_ToolBar_DescriptionItemEstilo)
		Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.ImágenGeneral.InformationBar_Information
		'
		'ctrButtonsBar
		'
		Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
		Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.ctrButtonsBar.Controls.Add(Me.ctrAtrás)
		Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
		Me.ctrButtonsBar.Controls.Add(Me.ctrSiguiente)
		Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_Formularios_Catalogo_AreaBotones)
		Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 399)
		Me.ctrButtonsBar.Name = "ctrButtonsBar"
		Me.ctrButtonsBar.Size = New System.Drawing.Size(685, 43)
		Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
		Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
		Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
		Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
		Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
		Me.ctrButtonsBar.Style.GradientAngle = 90
		Me.ctrButtonsBar.TabIndex = 1
		'
		'ctrAtrás
		'
		Me.ctrAtrás.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.ctrAtrás.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrAtrás.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
		Me.ctrAtrás.Enabled = False
		Me.ctrEstiloProvider.SetEstilo(Me.ctrAtrás, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Generales_ButtonsItems_BackStageButtonItem)
		Me.ctrAtrás.Location = New System.Drawing.Point(366, 11)
		Me.ctrAtrás.Name = "ctrAtrás"
		Me.ctrAtrás.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
		Me.ctrAtrás.Size = New System.Drawing.Size(95, 23)
		Me.ctrAtrás.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.ctrAtrás.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ImágenGeneral.AtrasSimbolo
		Me.ctrAtrás.SymbolSize = 10.0!
		Me.ctrAtrás.TabIndex = 0
		Me.ctrAtrás.Text = "&Atrás"
		'
		'ctrCancelar
		'
		Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
		Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Generales_ButtonsItems_BackStageButtonItem)
		Me.ctrCancelar.Location = New System.Drawing.Point(588, 11)
		Me.ctrCancelar.Name = "ctrCancelar"
		Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
		Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ImágenGeneral.NO_ACEPTARSimbolo
		Me.ctrCancelar.SymbolSize = 10.0!
		Me.ctrCancelar.TabIndex = 2
		Me.ctrCancelar.Text = "&Cancelar"
		'
		'ctrSiguiente
		'
		Me.ctrSiguiente.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.ctrSiguiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrSiguiente.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
		Me.ctrSiguiente.Enabled = False
		Me.ctrEstiloProvider.SetEstilo(Me.ctrSiguiente, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DotNetBar_Generales_ButtonsItems_BackStageButtonItem)
		Me.ctrSiguiente.Location = New System.Drawing.Point(467, 11)
		Me.ctrSiguiente.Name = "ctrSiguiente"
		Me.ctrSiguiente.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
		Me.ctrSiguiente.Size = New System.Drawing.Size(115, 23)
		Me.ctrSiguiente.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.ctrSiguiente.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ImágenGeneral.ACEPTARSimbolo
		Me.ctrSiguiente.SymbolSize = 10.0!
		Me.ctrSiguiente.TabIndex = 1
		Me.ctrSiguiente.Text = Global.ZenriTor.JALRINIX.My.Resources.Recursos.SiguienteBoton
		'
		'ctrShadowPanel
		'
		Me.ctrShadowPanel.Controls.Add(Me.ctrTabControl)
		Me.ctrShadowPanel.Controls.Add(Me.ctrProgreso)
		Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Estándar
		Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
		Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
		Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
		Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_ShadowPanel)
		Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
		Me.ctrShadowPanel.Name = "ctrShadowPanel"
		Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
		Me.ctrShadowPanel.Size = New System.Drawing.Size(675, 349)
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
		Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso1)
		Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso2)
		Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgreso3)
		Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelProgresoFinal)
		Me.ctrTabControl.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControl, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_Formularios_Catalogo_AreaTrabajo_Controles_TabControl)
		Me.ctrTabControl.Location = New System.Drawing.Point(15, 55)
		Me.ctrTabControl.Name = "ctrTabControl"
		Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.ctrTabControl.SelectedTabIndex = 0
		Me.ctrTabControl.Size = New System.Drawing.Size(645, 279)
		Me.ctrTabControl.Style = DevComponents.DotNetBar.eTabStripStyle.VS2010
		Me.ctrTabControl.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Right
		Me.ctrTabControl.TabIndex = 2
		Me.ctrTabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
		Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgreso1)
		Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgreso2)
		Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgreso3)
		Me.ctrTabControl.Tabs.Add(Me.ctrTabItemProgresoFinal)
		Me.ctrTabControl.TabStop = False
		Me.ctrTabControl.TabsVisible = False
		'
		'ctrTabControlPanelProgreso3
		'
		Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrAlFecha)
		Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrlblAl)
		Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrDelFecha)
		Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrlblDel)
		Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrFiltro)
		Me.ctrTabControlPanelProgreso3.Controls.Add(Me.LabelX1)
		Me.ctrTabControlPanelProgreso3.Controls.Add(Me.LabelX8)
		Me.ctrTabControlPanelProgreso3.Controls.Add(Me.ctrImportarMensaje)
		Me.ctrTabControlPanelProgreso3.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrTabControlPanelProgreso3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProgreso3, Nothing)
		Me.ctrTabControlPanelProgreso3.Location = New System.Drawing.Point(0, 0)
		Me.ctrTabControlPanelProgreso3.Name = "ctrTabControlPanelProgreso3"
		Me.ctrTabControlPanelProgreso3.Padding = New System.Windows.Forms.Padding(10)
		Me.ctrTabControlPanelProgreso3.Size = New System.Drawing.Size(645, 250)
		Me.ctrTabControlPanelProgreso3.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelProgreso3.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelProgreso3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrTabControlPanelProgreso3.Style.BorderColor.Color = System.Drawing.Color.Transparent
		Me.ctrTabControlPanelProgreso3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
					Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
		Me.ctrTabControlPanelProgreso3.Style.GradientAngle = -90
		Me.ctrTabControlPanelProgreso3.TabIndex = 8
		Me.ctrTabControlPanelProgreso3.TabItem = Me.ctrTabItemProgreso3
		'
		'ctrAlFecha
		'
		Me.ctrAlFecha.AutoAdvance = True
		Me.ctrAlFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
		Me.ctrAlFecha.BackgroundStyle.Class = "DateTimeInputBackground"
		Me.ctrAlFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrAlFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
		Me.ctrAlFecha.ButtonDropDown.Visible = True
		Me.ctrAlFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
		Me.ctrEstiloProvider.SetEstilo(Me.ctrAlFecha, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DateTimeInput)
		Me.ctrAlFecha.FocusHighlightEnabled = True
		Me.ctrAlFecha.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.ctrAlFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
		Me.ctrAlFecha.IsPopupCalendarOpen = False
		Me.ctrAlFecha.Location = New System.Drawing.Point(286, 131)
		'
		'
		'
		Me.ctrAlFecha.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrAlFecha.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
		Me.ctrAlFecha.MonthCalendar.ClearButtonVisible = True
		Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
		Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
		Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
		Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
		Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
		Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
		Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrAlFecha.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
		Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
		Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
		Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
		Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrAlFecha.MonthCalendar.TodayButtonVisible = True
		Me.ctrAlFecha.Name = "ctrAlFecha"
		Me.ctrAlFecha.Size = New System.Drawing.Size(107, 25)
		Me.ctrAlFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.ctrAlFecha.TabIndex = 29
		Me.ctrAlFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
		Me.ctrAlFecha.Visible = False
		Me.ctrAlFecha.WatermarkText = "Seleccione la fecha"
		'
		'ctrlblAl
		'
		Me.ctrlblAl.AutoSize = True
		Me.ctrlblAl.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.ctrlblAl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.ctrlblAl, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_LabelX)
		Me.ctrlblAl.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.ctrlblAl.Location = New System.Drawing.Point(219, 131)
		Me.ctrlblAl.Name = "ctrlblAl"
		Me.ctrlblAl.Size = New System.Drawing.Size(61, 20)
		Me.ctrlblAl.TabIndex = 28
		Me.ctrlblAl.Text = "de la hora:"
		Me.ctrlblAl.Visible = False
		'
		'ctrDelFecha
		'
		Me.ctrDelFecha.AutoAdvance = True
		Me.ctrDelFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
		Me.ctrDelFecha.BackgroundStyle.Class = "DateTimeInputBackground"
		Me.ctrDelFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrDelFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
		Me.ctrDelFecha.ButtonDropDown.Visible = True
		Me.ctrDelFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
		Me.ctrEstiloProvider.SetEstilo(Me.ctrDelFecha, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_DateTimeInput)
		Me.ctrDelFecha.FocusHighlightEnabled = True
		Me.ctrDelFecha.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.ctrDelFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
		Me.ctrDelFecha.IsPopupCalendarOpen = False
		Me.ctrDelFecha.Location = New System.Drawing.Point(106, 131)
		'
		'
		'
		Me.ctrDelFecha.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrDelFecha.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
		Me.ctrDelFecha.MonthCalendar.ClearButtonVisible = True
		Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
		Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
		Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
		Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
		Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
		Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
		Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrDelFecha.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
		Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
		Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
		Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
		Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrDelFecha.MonthCalendar.TodayButtonVisible = True
		Me.ctrDelFecha.Name = "ctrDelFecha"
		Me.ctrDelFecha.Size = New System.Drawing.Size(107, 25)
		Me.ctrDelFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.ctrDelFecha.TabIndex = 27
		Me.ctrDelFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
		Me.ctrDelFecha.Visible = False
		Me.ctrDelFecha.WatermarkText = "Seleccione la fecha"
		'
		'ctrlblDel
		'
		Me.ctrlblDel.AutoSize = True
		Me.ctrlblDel.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.ctrlblDel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.ctrlblDel, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_LabelX)
		Me.ctrlblDel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.ctrlblDel.Location = New System.Drawing.Point(31, 131)
		Me.ctrlblDel.Name = "ctrlblDel"
		Me.ctrlblDel.Size = New System.Drawing.Size(69, 20)
		Me.ctrlblDel.TabIndex = 26
		Me.ctrlblDel.Text = "de la fecha:"
		Me.ctrlblDel.Visible = False
		'
		'ctrFiltro
		'
		Me.ctrFiltro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrFiltro.AutoExpandOnFocus = False
		Me.ctrFiltro.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
		Me.ctrFiltro.DisplayMember = "Text"
		Me.ctrFiltro.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
		Me.ctrFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltro, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_ComboBoxEx_Común)
		Me.ctrFiltro.FormattingEnabled = True
		Me.ctrFiltro.ItemHeight = 20
		Me.ctrFiltro.Location = New System.Drawing.Point(31, 85)
		Me.ctrFiltro.Name = "ctrFiltro"
		Me.ctrFiltro.Size = New System.Drawing.Size(580, 26)
		Me.ctrFiltro.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.ctrFiltro.TabIndex = 25
		Me.ctrFiltro.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
		Me.ctrFiltro.WatermarkText = "Seleccione el criterio bajo el cual se van a aplicar las Cuentas por Pagar"
		'
		'LabelX1
		'
		Me.LabelX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.LabelX1.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_LabelX)
		Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelX1.Location = New System.Drawing.Point(31, 37)
		Me.LabelX1.Name = "LabelX1"
		Me.LabelX1.Size = New System.Drawing.Size(601, 42)
		Me.LabelX1.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ImágenGeneral.InfoSimbolo
		Me.LabelX1.SymbolSize = 21.0!
		Me.LabelX1.TabIndex = 24
		Me.LabelX1.Text = "Seleccione los Contactos destinatarios a filtrar de acuerdo a sus requerimientos." &
	""
		Me.LabelX1.WordWrap = True
		'
		'LabelX8
		'
		Me.LabelX8.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.LabelX8, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_TitulosStep_LabelX)
		Me.LabelX8.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.LabelX8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelX8.Location = New System.Drawing.Point(13, 13)
		Me.LabelX8.Name = "LabelX8"
		Me.LabelX8.Size = New System.Drawing.Size(163, 18)
		Me.LabelX8.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ImágenGeneral.AsteriscoSimbolo
		Me.LabelX8.SymbolSize = 15.0!
		Me.LabelX8.TabIndex = 23
		Me.LabelX8.Tag = "{x}"
		Me.LabelX8.Text = "Contacto Destinatario"
		'
		'ctrImportarMensaje
		'
		Me.ctrImportarMensaje.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.ctrImportarMensaje.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrImportarMensaje.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.ctrEstiloProvider.SetEstilo(Me.ctrImportarMensaje, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_LabelX)
		Me.ctrImportarMensaje.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.ctrImportarMensaje.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrImportarMensaje.Location = New System.Drawing.Point(10, 222)
		Me.ctrImportarMensaje.Name = "ctrImportarMensaje"
		Me.ctrImportarMensaje.Size = New System.Drawing.Size(625, 18)
		Me.ctrImportarMensaje.TabIndex = 4
		Me.ctrImportarMensaje.Text = "<i>* El uso de estos filtros excluye del previsión al resto de Registros</i>"
		'
		'ctrTabItemProgreso3
		'
		Me.ctrTabItemProgreso3.AttachedControl = Me.ctrTabControlPanelProgreso3
		Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProgreso3, Nothing)
		Me.ctrTabItemProgreso3.Name = "ctrTabItemProgreso3"
		Me.ctrTabItemProgreso3.Text = "ctrTabItemProgreso3"
		'
		'ctrTabControlPanelProgreso1
		'
		Me.ctrTabControlPanelProgreso1.Controls.Add(Me.ctrMensajes)
		Me.ctrTabControlPanelProgreso1.Controls.Add(Me.LabelX4)
		Me.ctrTabControlPanelProgreso1.Controls.Add(Me.LabelX2)
		Me.ctrTabControlPanelProgreso1.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrTabControlPanelProgreso1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProgreso1, Nothing)
		Me.ctrTabControlPanelProgreso1.Location = New System.Drawing.Point(0, 0)
		Me.ctrTabControlPanelProgreso1.Name = "ctrTabControlPanelProgreso1"
		Me.ctrTabControlPanelProgreso1.Padding = New System.Windows.Forms.Padding(10)
		Me.ctrTabControlPanelProgreso1.Size = New System.Drawing.Size(645, 250)
		Me.ctrTabControlPanelProgreso1.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelProgreso1.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelProgreso1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrTabControlPanelProgreso1.Style.BorderColor.Color = System.Drawing.Color.Transparent
		Me.ctrTabControlPanelProgreso1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
					Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
		Me.ctrTabControlPanelProgreso1.Style.GradientAngle = -90
		Me.ctrTabControlPanelProgreso1.TabIndex = 0
		Me.ctrTabControlPanelProgreso1.TabItem = Me.ctrTabItemProgreso1
		'
		'ctrTabItemProgreso1
		'
		Me.ctrTabItemProgreso1.AttachedControl = Me.ctrTabControlPanelProgreso1
		Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProgreso1, Nothing)
		Me.ctrTabItemProgreso1.Name = "ctrTabItemProgreso1"
		Me.ctrTabItemProgreso1.Text = "ctrTabItemProgreso1"
		'
		'ctrTabControlPanelProgresoFinal
		'
		Me.ctrTabControlPanelProgresoFinal.Controls.Add(Me.ctrFinalizado)
		Me.ctrTabControlPanelProgresoFinal.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrTabControlPanelProgresoFinal.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProgresoFinal, Nothing)
		Me.ctrTabControlPanelProgresoFinal.Location = New System.Drawing.Point(0, 0)
		Me.ctrTabControlPanelProgresoFinal.Name = "ctrTabControlPanelProgresoFinal"
		Me.ctrTabControlPanelProgresoFinal.Padding = New System.Windows.Forms.Padding(10)
		Me.ctrTabControlPanelProgresoFinal.Size = New System.Drawing.Size(645, 250)
		Me.ctrTabControlPanelProgresoFinal.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelProgresoFinal.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelProgresoFinal.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrTabControlPanelProgresoFinal.Style.BorderColor.Color = System.Drawing.Color.Transparent
		Me.ctrTabControlPanelProgresoFinal.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
					Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
		Me.ctrTabControlPanelProgresoFinal.Style.GradientAngle = -90
		Me.ctrTabControlPanelProgresoFinal.TabIndex = 14
		Me.ctrTabControlPanelProgresoFinal.TabItem = Me.ctrTabItemProgresoFinal
		'
		'ctrFinalizado
		'
		Me.ctrFinalizado.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.ctrFinalizado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrFinalizado.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrEstiloProvider.SetEstilo(Me.ctrFinalizado, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_LabelX)
		Me.ctrFinalizado.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.ctrFinalizado.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrFinalizado.Location = New System.Drawing.Point(10, 10)
		Me.ctrFinalizado.Name = "ctrFinalizado"
		Me.ctrFinalizado.Size = New System.Drawing.Size(625, 230)
		Me.ctrFinalizado.TabIndex = 2
		Me.ctrFinalizado.Text = "ctrFinalizado"
		Me.ctrFinalizado.TextLineAlignment = System.Drawing.StringAlignment.Near
		'
		'ctrTabItemProgresoFinal
		'
		Me.ctrTabItemProgresoFinal.AttachedControl = Me.ctrTabControlPanelProgresoFinal
		Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProgresoFinal, Nothing)
		Me.ctrTabItemProgresoFinal.Name = "ctrTabItemProgresoFinal"
		Me.ctrTabItemProgresoFinal.Text = "ctrTabItemProgresoFinal"
		'
		'ctrTabControlPanelProgreso2
		'
		Me.ctrTabControlPanelProgreso2.Controls.Add(Me.ctrGenerarCSV)
		Me.ctrTabControlPanelProgreso2.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrTabControlPanelProgreso2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelProgreso2, Nothing)
		Me.ctrTabControlPanelProgreso2.Location = New System.Drawing.Point(0, 0)
		Me.ctrTabControlPanelProgreso2.Name = "ctrTabControlPanelProgreso2"
		Me.ctrTabControlPanelProgreso2.Padding = New System.Windows.Forms.Padding(10)
		Me.ctrTabControlPanelProgreso2.Size = New System.Drawing.Size(645, 250)
		Me.ctrTabControlPanelProgreso2.Style.BackColor1.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelProgreso2.Style.BackColor2.Color = System.Drawing.Color.White
		Me.ctrTabControlPanelProgreso2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrTabControlPanelProgreso2.Style.BorderColor.Color = System.Drawing.Color.Transparent
		Me.ctrTabControlPanelProgreso2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
					Or DevComponents.DotNetBar.eBorderSide.Top), DevComponents.DotNetBar.eBorderSide)
		Me.ctrTabControlPanelProgreso2.Style.GradientAngle = -90
		Me.ctrTabControlPanelProgreso2.TabIndex = 4
		Me.ctrTabControlPanelProgreso2.TabItem = Me.ctrTabItemProgreso2
		'
		'ctrGenerarCSV
		'
		Me.ctrGenerarCSV.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.ctrGenerarCSV.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrGenerarCSV.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrEstiloProvider.SetEstilo(Me.ctrGenerarCSV, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_LabelX)
		Me.ctrGenerarCSV.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.ctrGenerarCSV.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrGenerarCSV.Location = New System.Drawing.Point(10, 10)
		Me.ctrGenerarCSV.Name = "ctrGenerarCSV"
		Me.ctrGenerarCSV.Size = New System.Drawing.Size(625, 230)
		Me.ctrGenerarCSV.TabIndex = 2
		Me.ctrGenerarCSV.Text = resources.GetString("ctrGenerarCSV.Text")
		Me.ctrGenerarCSV.TextLineAlignment = System.Drawing.StringAlignment.Near
		'
		'ctrTabItemProgreso2
		'
		Me.ctrTabItemProgreso2.AttachedControl = Me.ctrTabControlPanelProgreso2
		Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemProgreso2, Nothing)
		Me.ctrTabItemProgreso2.Name = "ctrTabItemProgreso2"
		Me.ctrTabItemProgreso2.Text = "ctrTabItemProgreso2"
		'
		'ctrProgreso
		'
		Me.ctrProgreso.AutoSize = True
		'
		'
		'
		Me.ctrProgreso.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
		Me.ctrProgreso.BackgroundStyle.Class = "ProgressSteps"
		Me.ctrProgreso.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrProgreso.ContainerControlProcessDialogKey = True
		Me.ctrProgreso.Dock = System.Windows.Forms.DockStyle.Top
		Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_ProgressSteps)
		Me.ctrProgreso.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrProgreso1, Me.ctrProgreso2, Me.ctrProgreso3, Me.ctrProgresoFinal})
		Me.ctrProgreso.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
		Me.ctrProgreso.Location = New System.Drawing.Point(15, 15)
		Me.ctrProgreso.Margin = New System.Windows.Forms.Padding(2)
		Me.ctrProgreso.Name = "ctrProgreso"
		Me.ctrProgreso.Size = New System.Drawing.Size(645, 40)
		Me.ctrProgreso.TabIndex = 0
		Me.ctrProgreso.TabStop = False
		'
		'ctrProgreso1
		'
		Me.ctrProgreso1.Enabled = False
		Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso1, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_ProgressSteps_StepItem)
		Me.ctrProgreso1.Maximum = 1
		Me.ctrProgreso1.MinimumSize = New System.Drawing.Size(0, 40)
		Me.ctrProgreso1.Name = "ctrProgreso1"
		Me.ctrProgreso1.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
		Me.ctrProgreso1.SymbolSize = 13.0!
		Me.ctrProgreso1.Tag = "1"
		Me.ctrProgreso1.Text = "Selección de Contactos a Enviar Mensaje"
		Me.ctrProgreso1.TextColor = System.Drawing.Color.White
		Me.ctrProgreso1.Value = 1
		'
		'ctrProgreso2
		'
		Me.ctrProgreso2.Enabled = False
		Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso2, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_ProgressSteps_StepItem)
		Me.ctrProgreso2.Maximum = 1
		Me.ctrProgreso2.MinimumSize = New System.Drawing.Size(0, 40)
		Me.ctrProgreso2.Name = "ctrProgreso2"
		Me.ctrProgreso2.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
		Me.ctrProgreso2.SymbolSize = 13.0!
		Me.ctrProgreso2.Tag = "2"
		Me.ctrProgreso2.Text = "Generar plantilla CSV"
		'
		'ctrProgreso3
		'
		Me.ctrProgreso3.Enabled = False
		Me.ctrEstiloProvider.SetEstilo(Me.ctrProgreso3, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_ProgressSteps_StepItem)
		Me.ctrProgreso3.Maximum = 1
		Me.ctrProgreso3.MinimumSize = New System.Drawing.Size(0, 40)
		Me.ctrProgreso3.Name = "ctrProgreso3"
		Me.ctrProgreso3.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
		Me.ctrProgreso3.SymbolSize = 13.0!
		Me.ctrProgreso3.Tag = "3"
		Me.ctrProgreso3.Text = "Mensaje a Enviar"
		'
		'ctrProgresoFinal
		'
		Me.ctrProgresoFinal.Enabled = False
		Me.ctrEstiloProvider.SetEstilo(Me.ctrProgresoFinal, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_ProgressSteps_StepItem)
		Me.ctrProgresoFinal.Maximum = 1
		Me.ctrProgresoFinal.MinimumSize = New System.Drawing.Size(0, 40)
		Me.ctrProgresoFinal.Name = "ctrProgresoFinal"
		Me.ctrProgresoFinal.ProgressColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))}
		Me.ctrProgresoFinal.SymbolSize = 13.0!
		Me.ctrProgresoFinal.Tag = "4"
		Me.ctrProgresoFinal.Text = "Enviando Mensajes"
		'
		'ctrBackgroundWorker
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
		Me.ctrBackgroundWorker.UsarMismoProceso = True
		'
		'LabelX2
		'
		Me.LabelX2.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.LabelX2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_LabelX)
		Me.LabelX2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.LabelX2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelX2.Location = New System.Drawing.Point(10, 10)
		Me.LabelX2.Name = "LabelX2"
		Me.LabelX2.Size = New System.Drawing.Size(625, 230)
		Me.LabelX2.TabIndex = 3
		Me.LabelX2.Text = "A partir de este momento la entrada de datos la llevará el usuario, considerar que" &
	" el proceso de integración de clientes depende exclusivamente del introducido el" &
	" cual se fundamentó en un layout definido que fue descargado en el apartado ante" &
	"rior."
		Me.LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Near
		'
		'ctrMensajes
		'
		Me.ctrMensajes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrMensajes.AutoExpandOnFocus = False
		Me.ctrMensajes.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
		Me.ctrMensajes.DisplayMember = "Text"
		Me.ctrMensajes.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
		Me.ctrMensajes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ctrEstiloProvider.SetEstilo(Me.ctrMensajes, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_ComboBoxEx_Común)
		Me.ctrMensajes.ForeColor = System.Drawing.Color.Black
		Me.ctrMensajes.FormattingEnabled = True
		Me.ctrMensajes.ItemHeight = 20
		Me.ctrMensajes.Location = New System.Drawing.Point(106, 53)
		Me.ctrMensajes.Name = "ctrMensajes"
		Me.ctrMensajes.Size = New System.Drawing.Size(473, 26)
		Me.ctrMensajes.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.ctrMensajes.TabIndex = 8
		Me.ctrMensajes.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
		Me.ctrMensajes.WatermarkText = "Seleccione el Mensaje que desea preparar para envío."
		'
		'LabelX4
		'
		Me.LabelX4.AutoSize = True
		Me.LabelX4.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_LabelX)
		Me.LabelX4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.LabelX4.Location = New System.Drawing.Point(50, 54)
		Me.LabelX4.Name = "LabelX4"
		Me.LabelX4.Size = New System.Drawing.Size(53, 20)
		Me.LabelX4.TabIndex = 7
		Me.LabelX4.Text = "Mensaje:"
		'
		'WhatsAppMasivo
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.ClientSize = New System.Drawing.Size(685, 467)
		Me.Controls.Add(Me.ctrButtonsBar)
		Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
		Me.F10Botón = Me.ctrSiguiente
		Me.HelpButton = False
		Me.HelpId = "{x}"
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "WhatsAppMasivo"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.ToolBarVisible = False
		Me.Controls.SetChildIndex(Me.ctrAviso, 0)
		Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
		Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
		Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
		Me.Controls.SetChildIndex(Me.ctrButtonsBar, 0)
		Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
		CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrPanelWorkArea.ResumeLayout(False)
		Me.ctrButtonsBar.ResumeLayout(False)
		Me.ctrShadowPanel.ResumeLayout(False)
		Me.ctrShadowPanel.PerformLayout()
		CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrTabControl.ResumeLayout(False)
		Me.ctrTabControlPanelProgreso3.ResumeLayout(False)
		Me.ctrTabControlPanelProgreso3.PerformLayout()
		CType(Me.ctrAlFecha, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctrDelFecha, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ctrTabControlPanelProgreso1.ResumeLayout(False)
		Me.ctrTabControlPanelProgreso1.PerformLayout()
		Me.ctrTabControlPanelProgresoFinal.ResumeLayout(False)
		Me.ctrTabControlPanelProgreso2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
	Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
	Friend WithEvents ctrSiguiente As DevComponents.DotNetBar.ButtonX
	Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
	Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
	Friend WithEvents ctrProgreso As DevComponents.DotNetBar.ProgressSteps
	Friend WithEvents ctrProgreso1 As DevComponents.DotNetBar.StepItem
	Friend WithEvents ctrProgreso2 As DevComponents.DotNetBar.StepItem
	Friend WithEvents ctrProgreso3 As DevComponents.DotNetBar.StepItem
	Friend WithEvents ctrAtrás As DevComponents.DotNetBar.ButtonX
	Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
	Friend WithEvents ctrTabControlPanelProgreso1 As DevComponents.DotNetBar.TabControlPanel
	Friend WithEvents ctrTabItemProgreso1 As DevComponents.DotNetBar.TabItem
	Friend WithEvents ctrTabControlPanelProgreso3 As DevComponents.DotNetBar.TabControlPanel
	Friend WithEvents ctrTabItemProgreso3 As DevComponents.DotNetBar.TabItem
	Friend WithEvents ctrTabControlPanelProgreso2 As DevComponents.DotNetBar.TabControlPanel
	Friend WithEvents ctrTabItemProgreso2 As DevComponents.DotNetBar.TabItem
	Friend WithEvents ctrGenerarCSV As DevComponents.DotNetBar.LabelX
	Friend WithEvents ctrImportarMensaje As DevComponents.DotNetBar.LabelX
	Friend WithEvents ctrProgresoFinal As DevComponents.DotNetBar.StepItem
	Friend WithEvents ctrTabControlPanelProgresoFinal As DevComponents.DotNetBar.TabControlPanel
	Friend WithEvents ctrFinalizado As DevComponents.DotNetBar.LabelX
	Friend WithEvents ctrTabItemProgresoFinal As DevComponents.DotNetBar.TabItem
	Friend WithEvents ctrAlFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
	Friend WithEvents ctrlblAl As DevComponents.DotNetBar.LabelX
	Friend WithEvents ctrDelFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
	Friend WithEvents ctrlblDel As DevComponents.DotNetBar.LabelX
	Friend WithEvents ctrFiltro As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
	Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
	Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
	Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
	Friend WithEvents ctrMensajes As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
	Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
