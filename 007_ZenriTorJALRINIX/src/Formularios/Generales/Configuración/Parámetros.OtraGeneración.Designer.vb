Imports System.ComponentModel
Namespace Formularios.Generales.Configuración
Partial Class Parámetros : Inherits Core.Forms.Templates.CatalogForm

    <DebuggerStepThrough>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Parámetros))
        Me.ctrPanelConfiguración = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrRestaurar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrPanelGeneral = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrPestañasConfiguración = New DevComponents.DotNetBar.TabControl()
        Me.ctrPestañaGeneral = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrDirectorioImportacionLabel = New DevComponents.DotNetBar.ButtonX()
        Me.ctrDirectorioActualizaciones = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrActualizarVersión = New DevComponents.DotNetBar.LabelX()
        Me.ctrDirectorioActualizacionesLabel = New DevComponents.DotNetBar.LabelX()
        Me.ctrVersiónFormulario = New DevComponents.DotNetBar.ButtonX()
        Me.ctrDirectorioImportaciónCFDI = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrDirectorioImportación = New DevComponents.DotNetBar.LabelX()
        Me.ctrDirectorioImportaciónTexto = New DevComponents.DotNetBar.LabelX()
        Me.ctrPestañaGeneralTab = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrPestañaColumnasListado = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrImportarCertificados = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrDirectorioImportacionLabel1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTítuloPestañaGeneral = New DevComponents.DotNetBar.LabelX()
        Me.ctrOcultarBotónGeneriático = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrNumerarRegistros = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrNumerarRegistrosNegradoLabelX = New DevComponents.DotNetBar.LabelX()
        Me.ctrPestañaColumnasListadoTab = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrPestañaRepresentaciónImpresa = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrBuscarArchivoReporte = New DevComponents.DotNetBar.ButtonX()
        Me.ctrRutaArchivoRepresentaciónImpresaReporte = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrRutaArchivoRepresentaciónImpresaLabel = New DevComponents.DotNetBar.LabelX()
        Me.ctrNumerarRegistrosLabelX = New ZenriTor.Core.Forms.Controles.PasswordTextBoxX()
        Me.ctrOcultarBotónGeneriáticoSubLable = New DevComponents.DotNetBar.LabelX()
        Me.ctrFuenteRepresentaciónImpresaNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrFuenteRepresentaciónImpresaLabel = New DevComponents.DotNetBar.LabelX()
        Me.ctrVistaPreviaRepresentaciónImpresa = New DevComponents.DotNetBar.LabelX()
        Me.ctrEncabezadoRepresentaciónImpresa = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrEncabezadoRepresentaciónImpresaLabel = New DevComponents.DotNetBar.LabelX()
        Me.ctrNúmeroDecimalesFolio = New DevComponents.Editors.IntegerInput()
        Me.ctrTextoSecundarioRepresentaciónImpresa = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTextoSecundarioRepresentaciónImpresaLabel = New DevComponents.DotNetBar.LabelX()
        Me.ctrTextoPrincipalRepresentaciónImpresa = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTextoPrincipalRepresentaciónImpresaLabel = New DevComponents.DotNetBar.LabelX()
        Me.ctrTítuloPestañaRepresentaciónImpresa = New DevComponents.DotNetBar.LabelX()
        Me.ctrPestañaRepresentaciónImpresaTab = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrPestañaGeneración = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrContraseñaGeneración = New ZenriTor.Core.Forms.Controles.PasswordTextBoxX()
        Me.ctrContraseñaGeneraciónLabel = New DevComponents.DotNetBar.LabelX()
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcelLabel = New DevComponents.DotNetBar.LabelX()
        Me.ctrTipoGeneración = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrTítuloPestañaColumnasListado = New DevComponents.DotNetBar.LabelX()
        Me.ctrPestañaGeneraciónTab = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrUsarMismoProceso = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrPanelConfiguración.SuspendLayout()
        Me.ctrPanelGeneral.SuspendLayout()
        CType(Me.ctrPestañasConfiguración, ISupportInitialize).BeginInit()
        Me.ctrPestañasConfiguración.SuspendLayout()
        Me.ctrPestañaGeneral.SuspendLayout()
        Me.ctrPestañaColumnasListado.SuspendLayout()
        Me.ctrPestañaRepresentaciónImpresa.SuspendLayout()
        CType(Me.ctrNúmeroDecimalesFolio, ISupportInitialize).BeginInit()
        Me.ctrPestañaGeneración.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, My.Resources.Estilos.ControlSuperiorContainer)
        Me.ctrToolBar.Size = New System.Drawing.Size(561, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, My.Resources.Estilos.BotónSuperior)
        Me.ctrToolItemDescription.Text = My.Resources.Recursos.Almacén_Inventario_órdenes_S3
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, My.Resources.Estilos.BotónSuperiorTexto)
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, My.Resources.Estilos.BotónSuperiorTexto)
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, My.Resources.Estilos.BotónSuperiorTexto)
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, My.Resources.Estilos.BotónSuperiorTexto)
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, My.Resources.Estilos.BotónSuperiorTexto)
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, My.Resources.Estilos.BotónSuperiorTexto)
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, My.Resources.Estilos.BotónSuperiorTexto)
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrToolItemEspeciales
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, My.Resources.Estilos.BotónSuperiorTexto)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, My.Resources.Estilos.BarraEstado)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 532)
        Me.ctrStatusBar.Size = New System.Drawing.Size(561, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, My.Resources.Estilos.BarraEstadoElementoEstándar)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, My.Resources.Estilos.BarraEstadoElementoEstándar)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, My.Resources.Estilos.BarraEstadoElementoProgreso)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, My.Resources.Estilos.BarraEstadoElementoEstándar)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, My.Resources.Estilos.BarraEstadoElementoEstándar)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, My.Resources.Estilos.BarraEstadoElementoEstándar)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, My.Resources.Estilos.BarraEstadoElementoEstándar)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, My.Resources.Estilos.BarraEstadoElementoEstándar)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, My.Resources.Estilos.BarraEstadoElementoEstándar)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, My.Resources.Estilos.ControlInferiorContainer)
        Me.ctrInformationBar.Size = New System.Drawing.Size(561, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrPanelGeneral)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, My.Resources.Estilos.ControlAreaTrabajo)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(561, 393)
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
        Me.ctrAviso.Location = New System.Drawing.Point(221, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(484, 55)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, My.Resources.Estilos.SuperTooltip)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, My.Resources.Estilos.BotónInferiorTexto)
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Autoescalado
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = My.Resources.Recursos.Configuración_Formularios_Parámetros_S8
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, My.Resources.Estilos.BotónSuperior)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Recursos.serverConfig_icon_24
        '
        'ctrPanelConfiguración
        '
        Me.ctrPanelConfiguración.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelConfiguración.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelConfiguración.Controls.Add(Me.ctrCancelar)
        Me.ctrPanelConfiguración.Controls.Add(Me.ctrRestaurar)
        Me.ctrPanelConfiguración.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelConfiguración.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelConfiguración, My.Resources.Estilos.ControlPanelContainer)
        Me.ctrPanelConfiguración.Location = New System.Drawing.Point(0, 489)
        Me.ctrPanelConfiguración.Name = "ctrPanelConfiguración"
        Me.ctrPanelConfiguración.Size = New System.Drawing.Size(561, 43)
        Me.ctrPanelConfiguración.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelConfiguración.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelConfiguración.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrPanelConfiguración.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelConfiguración.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelConfiguración.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelConfiguración.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelConfiguración.Style.GradientAngle = 90
        Me.ctrPanelConfiguración.TabIndex = 1
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, My.Resources.Estilos.ControlPanelButton)
        Me.ctrCancelar.Location = New System.Drawing.Point(464, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Cerrar
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = My.Resources.Recursos.Cancelar
        '
        'ctrRestaurar
        '
        Me.ctrRestaurar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrRestaurar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrRestaurar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrRestaurar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRestaurar, My.Resources.Estilos.ControlPanelButton)
        Me.ctrRestaurar.Location = New System.Drawing.Point(363, 11)
        Me.ctrRestaurar.Name = "ctrRestaurar"
        Me.ctrRestaurar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrRestaurar.Size = New System.Drawing.Size(95, 23)
        Me.ctrRestaurar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrRestaurar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.PropiedadesEsquina
        Me.ctrRestaurar.SymbolSize = 10.0!
        Me.ctrRestaurar.TabIndex = 1
        Me.ctrRestaurar.Text = My.Resources.Recursos.Reiniciar
        '
        'ctrPanelGeneral
        '
        Me.ctrPanelGeneral.Controls.Add(Me.ctrPestañasConfiguración)
        Me.ctrPanelGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrPanelGeneral.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.TresDimensiones
        Me.ctrPanelGeneral.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrPanelGeneral.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrPanelGeneral.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelGeneral, My.Resources.Estilos.ControlContainer)
        Me.ctrPanelGeneral.Location = New System.Drawing.Point(5, 5)
        Me.ctrPanelGeneral.Name = "ctrPanelGeneral"
        Me.ctrPanelGeneral.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrPanelGeneral.Size = New System.Drawing.Size(551, 383)
        Me.ctrPanelGeneral.TabIndex = 1
        '
        'ctrPestañasConfiguración
        '
        Me.ctrPestañasConfiguración.BackColor = System.Drawing.Color.Transparent
        Me.ctrPestañasConfiguración.CanReorderTabs = False
        Me.ctrPestañasConfiguración.ColorScheme.TabBackground = System.Drawing.Color.White
        Me.ctrPestañasConfiguración.ColorScheme.TabBackground2 = System.Drawing.Color.White
        Me.ctrPestañasConfiguración.ColorScheme.TabBorder = System.Drawing.Color.WhiteSmoke
        Me.ctrPestañasConfiguración.ColorScheme.TabItemHotText = System.Drawing.Color.Empty
        Me.ctrPestañasConfiguración.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
        Me.ctrPestañasConfiguración.Controls.Add(Me.ctrPestañaGeneral)
        Me.ctrPestañasConfiguración.Controls.Add(Me.ctrPestañaColumnasListado)
        Me.ctrPestañasConfiguración.Controls.Add(Me.ctrPestañaRepresentaciónImpresa)
        Me.ctrPestañasConfiguración.Controls.Add(Me.ctrPestañaGeneración)
        Me.ctrPestañasConfiguración.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPestañasConfiguración, My.Resources.Estilos.PestañasExternas)
        Me.ctrPestañasConfiguración.Location = New System.Drawing.Point(15, 15)
        Me.ctrPestañasConfiguración.Name = "ctrPestañasConfiguración"
        Me.ctrPestañasConfiguración.SelectedTabFont = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrPestañasConfiguración.SelectedTabIndex = 0
        Me.ctrPestañasConfiguración.Size = New System.Drawing.Size(521, 353)
        Me.ctrPestañasConfiguración.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Dock
        Me.ctrPestañasConfiguración.TabIndex = 1
        Me.ctrPestañasConfiguración.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.ctrPestañasConfiguración.Tabs.Add(Me.ctrPestañaColumnasListadoTab)
        Me.ctrPestañasConfiguración.Tabs.Add(Me.ctrPestañaGeneralTab)
        Me.ctrPestañasConfiguración.Tabs.Add(Me.ctrPestañaRepresentaciónImpresaTab)
        Me.ctrPestañasConfiguración.Tabs.Add(Me.ctrPestañaGeneraciónTab)
        Me.ctrPestañasConfiguración.TabStop = False
        '
        'ctrPestañaGeneral
        '
        Me.ctrPestañaGeneral.Controls.Add(Me.ctrDirectorioImportacionLabel)
        Me.ctrPestañaGeneral.Controls.Add(Me.ctrDirectorioActualizaciones)
        Me.ctrPestañaGeneral.Controls.Add(Me.ctrActualizarVersión)
        Me.ctrPestañaGeneral.Controls.Add(Me.ctrDirectorioActualizacionesLabel)
        Me.ctrPestañaGeneral.Controls.Add(Me.ctrVersiónFormulario)
        Me.ctrPestañaGeneral.Controls.Add(Me.ctrDirectorioImportaciónCFDI)
        Me.ctrPestañaGeneral.Controls.Add(Me.ctrDirectorioImportación)
        Me.ctrPestañaGeneral.Controls.Add(Me.ctrDirectorioImportaciónTexto)
        Me.ctrPestañaGeneral.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPestañaGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPestañaGeneral, Nothing)
        Me.ctrPestañaGeneral.Location = New System.Drawing.Point(0, 29)
        Me.ctrPestañaGeneral.Name = "ctrPestañaGeneral"
        Me.ctrPestañaGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrPestañaGeneral.Size = New System.Drawing.Size(521, 324)
        Me.ctrPestañaGeneral.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrPestañaGeneral.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrPestañaGeneral.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPestañaGeneral.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrPestañaGeneral.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrPestañaGeneral.Style.GradientAngle = 90
        Me.ctrPestañaGeneral.TabIndex = 4
        Me.ctrPestañaGeneral.TabItem = Me.ctrPestañaGeneralTab
        '
        'ctrDirectorioImportacionLabel
        '
        Me.ctrDirectorioImportacionLabel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrDirectorioImportacionLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDirectorioImportacionLabel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDirectorioImportacionLabel, My.Resources.Estilos.ControlClickWebLabel)
        Me.ctrDirectorioImportacionLabel.Location = New System.Drawing.Point(367, 206)
        Me.ctrDirectorioImportacionLabel.Name = "ctrDirectorioImportacionLabel"
        Me.ctrDirectorioImportacionLabel.Size = New System.Drawing.Size(67, 23)
        Me.ctrDirectorioImportacionLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrDirectorioImportacionLabel.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.ExploradorArchivos
        Me.ctrDirectorioImportacionLabel.SymbolSize = 10.0!
        Me.ctrDirectorioImportacionLabel.TabIndex = 11
        Me.ctrDirectorioImportacionLabel.Text = My.Resources.Recursos.Examinar
        '
        'ctrDirectorioActualizaciones
        '
        Me.ctrDirectorioActualizaciones.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDirectorioActualizaciones.AutoExpandOnFocus = False
        Me.ctrDirectorioActualizaciones.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrDirectorioActualizaciones.DisplayMember = "Descripcion"
        Me.ctrDirectorioActualizaciones.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrDirectorioActualizaciones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDirectorioActualizaciones, My.Resources.Estilos.ControlSpecialComboBox)
        Me.ctrDirectorioActualizaciones.ForeColor = System.Drawing.Color.Black
        Me.ctrDirectorioActualizaciones.FormattingEnabled = True
        Me.ctrDirectorioActualizaciones.ItemHeight = 20
        Me.ctrDirectorioActualizaciones.Location = New System.Drawing.Point(114, 205)
        Me.ctrDirectorioActualizaciones.Name = "ctrDirectorioActualizaciones"
        Me.ctrDirectorioActualizaciones.Size = New System.Drawing.Size(247, 26)
        Me.ctrDirectorioActualizaciones.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrDirectorioActualizaciones.TabIndex = 10
        Me.ctrDirectorioActualizaciones.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrDirectorioActualizaciones.WatermarkText = "Seleccionar Opción"
        '
        'ctrActualizarVersión
        '
        Me.ctrActualizarVersión.AutoSize = True
        Me.ctrActualizarVersión.BackColor = System.Drawing.Color.Transparent
        Me.ctrActualizarVersión.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrActualizarVersión, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrActualizarVersión.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrActualizarVersión.Location = New System.Drawing.Point(58, 206)
        Me.ctrActualizarVersión.Name = "ctrActualizarVersión"
        Me.ctrActualizarVersión.Size = New System.Drawing.Size(50, 20)
        Me.ctrActualizarVersión.TabIndex = 9
        Me.ctrActualizarVersión.Text = "Y donde:"
        '
        'ctrDirectorioActualizacionesLabel
        '
        Me.ctrDirectorioActualizacionesLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDirectorioActualizacionesLabel.BackColor = System.Drawing.Color.Transparent
        Me.ctrDirectorioActualizacionesLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDirectorioActualizacionesLabel, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrDirectorioActualizacionesLabel.Location = New System.Drawing.Point(14, 130)
        Me.ctrDirectorioActualizacionesLabel.Name = "ctrDirectorioActualizacionesLabel"
        Me.ctrDirectorioActualizacionesLabel.Size = New System.Drawing.Size(486, 69)
        Me.ctrDirectorioActualizacionesLabel.TabIndex = 8
        Me.ctrDirectorioActualizacionesLabel.Text = "Se bajará la actualización de versiones de la página de Valleno y cópiara el instalad" &
    "or en el directorio donde:"
        Me.ctrDirectorioActualizacionesLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.ctrDirectorioActualizacionesLabel.WordWrap = True
        '
        'ctrVersiónFormulario
        '
        Me.ctrVersiónFormulario.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrVersiónFormulario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrVersiónFormulario.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrVersiónFormulario, My.Resources.Estilos.ControlClickWebLabel)
        Me.ctrVersiónFormulario.Location = New System.Drawing.Point(367, 86)
        Me.ctrVersiónFormulario.Name = "ctrVersiónFormulario"
        Me.ctrVersiónFormulario.Size = New System.Drawing.Size(67, 23)
        Me.ctrVersiónFormulario.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrVersiónFormulario.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.ExploradorArchivos
        Me.ctrVersiónFormulario.SymbolSize = 10.0!
        Me.ctrVersiónFormulario.TabIndex = 7
        Me.ctrVersiónFormulario.Text = My.Resources.Recursos.Examinar
        '
        'ctrDirectorioImportaciónCFDI
        '
        Me.ctrDirectorioImportaciónCFDI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDirectorioImportaciónCFDI.AutoExpandOnFocus = False
        Me.ctrDirectorioImportaciónCFDI.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrDirectorioImportaciónCFDI.DisplayMember = "Descripcion"
        Me.ctrDirectorioImportaciónCFDI.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrDirectorioImportaciónCFDI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDirectorioImportaciónCFDI, My.Resources.Estilos.ControlSpecialComboBox)
        Me.ctrDirectorioImportaciónCFDI.ForeColor = System.Drawing.Color.Black
        Me.ctrDirectorioImportaciónCFDI.FormattingEnabled = True
        Me.ctrDirectorioImportaciónCFDI.ItemHeight = 20
        Me.ctrDirectorioImportaciónCFDI.Location = New System.Drawing.Point(114, 85)
        Me.ctrDirectorioImportaciónCFDI.Name = "ctrDirectorioImportaciónCFDI"
        Me.ctrDirectorioImportaciónCFDI.Size = New System.Drawing.Size(247, 26)
        Me.ctrDirectorioImportaciónCFDI.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrDirectorioImportaciónCFDI.TabIndex = 6
        Me.ctrDirectorioImportaciónCFDI.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrDirectorioImportaciónCFDI.WatermarkText = "Seleccionar Opción"
        '
        'ctrDirectorioImportación
        '
        Me.ctrDirectorioImportación.AutoSize = True
        Me.ctrDirectorioImportación.BackColor = System.Drawing.Color.Transparent
        Me.ctrDirectorioImportación.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDirectorioImportación, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrDirectorioImportación.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrDirectorioImportación.Location = New System.Drawing.Point(58, 86)
        Me.ctrDirectorioImportación.Name = "ctrDirectorioImportación"
        Me.ctrDirectorioImportación.Size = New System.Drawing.Size(50, 20)
        Me.ctrDirectorioImportación.TabIndex = 5
        Me.ctrDirectorioImportación.Text = "Y donde:"
        '
        'ctrDirectorioImportaciónTexto
        '
        Me.ctrDirectorioImportaciónTexto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDirectorioImportaciónTexto.BackColor = System.Drawing.Color.Transparent
        Me.ctrDirectorioImportaciónTexto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDirectorioImportaciónTexto, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrDirectorioImportaciónTexto.Location = New System.Drawing.Point(14, 10)
        Me.ctrDirectorioImportaciónTexto.Name = "ctrDirectorioImportaciónTexto"
        Me.ctrDirectorioImportaciónTexto.Size = New System.Drawing.Size(486, 69)
        Me.ctrDirectorioImportaciónTexto.TabIndex = 1
        Me.ctrDirectorioImportaciónTexto.Text = resources.GetString("ctrDirectorioImportaciónTexto.Text")
        Me.ctrDirectorioImportaciónTexto.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.ctrDirectorioImportaciónTexto.WordWrap = True
        '
        'ctrPestañaGeneralTab
        '
        Me.ctrPestañaGeneralTab.AttachedControl = Me.ctrPestañaGeneral
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPestañaGeneralTab, Nothing)
        Me.ctrPestañaGeneralTab.Name = "ctrPestañaGeneralTab"
        Me.ctrPestañaGeneralTab.Text = "ctrPestañaGeneralTab"
        '
        'ctrPestañaColumnasListado
        '
        Me.ctrPestañaColumnasListado.Controls.Add(Me.ctrImportarCertificados)
        Me.ctrPestañaColumnasListado.Controls.Add(Me.ctrDirectorioImportacionLabel1)
        Me.ctrPestañaColumnasListado.Controls.Add(Me.ctrTítuloPestañaGeneral)
        Me.ctrPestañaColumnasListado.Controls.Add(Me.ctrOcultarBotónGeneriático)
        Me.ctrPestañaColumnasListado.Controls.Add(Me.ctrNumerarRegistros)
        Me.ctrPestañaColumnasListado.Controls.Add(Me.ctrNumerarRegistrosNegradoLabelX)
        Me.ctrPestañaColumnasListado.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPestañaColumnasListado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPestañaColumnasListado, Nothing)
        Me.ctrPestañaColumnasListado.Location = New System.Drawing.Point(0, 29)
        Me.ctrPestañaColumnasListado.Name = "ctrPestañaColumnasListado"
        Me.ctrPestañaColumnasListado.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrPestañaColumnasListado.Size = New System.Drawing.Size(521, 324)
        Me.ctrPestañaColumnasListado.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrPestañaColumnasListado.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrPestañaColumnasListado.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPestañaColumnasListado.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrPestañaColumnasListado.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrPestañaColumnasListado.Style.GradientAngle = 90
        Me.ctrPestañaColumnasListado.TabIndex = 0
        Me.ctrPestañaColumnasListado.TabItem = Me.ctrPestañaColumnasListadoTab
        '
        'ctrImportarCertificados
        '
        Me.ctrImportarCertificados.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrImportarCertificados.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrImportarCertificados, My.Resources.Estilos.ControlSwitchButton)
        Me.ctrImportarCertificados.Location = New System.Drawing.Point(428, 66)
        Me.ctrImportarCertificados.Name = "ctrImportarCertificados"
        Me.ctrImportarCertificados.OffText = "No"
        Me.ctrImportarCertificados.OnText = "Sí"
        Me.ctrImportarCertificados.Size = New System.Drawing.Size(74, 22)
        Me.ctrImportarCertificados.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrImportarCertificados.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrImportarCertificados.TabIndex = 5
        '
        'ctrDirectorioImportacionLabel1
        '
        Me.ctrDirectorioImportacionLabel1.AutoSize = True
        Me.ctrDirectorioImportacionLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ctrDirectorioImportacionLabel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDirectorioImportacionLabel1, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrDirectorioImportacionLabel1.Location = New System.Drawing.Point(14, 66)
        Me.ctrDirectorioImportacionLabel1.Name = "ctrDirectorioImportacionLabel1"
        Me.ctrDirectorioImportacionLabel1.Size = New System.Drawing.Size(91, 20)
        Me.ctrDirectorioImportacionLabel1.TabIndex = 4
        Me.ctrDirectorioImportacionLabel1.Text = "¿Importar Certificados?"
        Me.ctrDirectorioImportacionLabel1.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ctrTítuloPestañaGeneral
        '
        Me.ctrTítuloPestañaGeneral.AutoSize = True
        Me.ctrTítuloPestañaGeneral.BackColor = System.Drawing.Color.Transparent
        Me.ctrTítuloPestañaGeneral.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTítuloPestañaGeneral, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrTítuloPestañaGeneral.Location = New System.Drawing.Point(14, 10)
        Me.ctrTítuloPestañaGeneral.Name = "ctrTítuloPestañaGeneral"
        Me.ctrTítuloPestañaGeneral.Size = New System.Drawing.Size(365, 20)
        Me.ctrTítuloPestañaGeneral.TabIndex = 0
        Me.ctrTítuloPestañaGeneral.Text = "El certificado mostrado a continuación será usado para confirmar CFDI"
        '
        'ctrOcultarBotónGeneriático
        '
        Me.ctrOcultarBotónGeneriático.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrOcultarBotónGeneriático.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrOcultarBotónGeneriático, My.Resources.Estilos.ControlSwitchButton)
        Me.ctrOcultarBotónGeneriático.Location = New System.Drawing.Point(428, 38)
        Me.ctrOcultarBotónGeneriático.Name = "ctrOcultarBotónGeneriático"
        Me.ctrOcultarBotónGeneriático.OffText = "No"
        Me.ctrOcultarBotónGeneriático.OnText = "Sí"
        Me.ctrOcultarBotónGeneriático.Size = New System.Drawing.Size(74, 22)
        Me.ctrOcultarBotónGeneriático.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrOcultarBotónGeneriático.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrOcultarBotónGeneriático.TabIndex = 3
        '
        'ctrNumerarRegistros
        '
        Me.ctrNumerarRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNumerarRegistros.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNumerarRegistros, My.Resources.Estilos.ControlSwitchButton)
        Me.ctrNumerarRegistros.Location = New System.Drawing.Point(428, 10)
        Me.ctrNumerarRegistros.Name = "ctrNumerarRegistros"
        Me.ctrNumerarRegistros.OffText = "No"
        Me.ctrNumerarRegistros.OnText = "Sí"
        Me.ctrNumerarRegistros.Size = New System.Drawing.Size(74, 22)
        Me.ctrNumerarRegistros.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrNumerarRegistros.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrNumerarRegistros.TabIndex = 1
        '
        'ctrNumerarRegistrosNegradoLabelX
        '
        Me.ctrNumerarRegistrosNegradoLabelX.AutoSize = True
        Me.ctrNumerarRegistrosNegradoLabelX.BackColor = System.Drawing.Color.Transparent
        Me.ctrNumerarRegistrosNegradoLabelX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNumerarRegistrosNegradoLabelX, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrNumerarRegistrosNegradoLabelX.Location = New System.Drawing.Point(14, 38)
        Me.ctrNumerarRegistrosNegradoLabelX.Name = "ctrNumerarRegistrosNegradoLabelX"
        Me.ctrNumerarRegistrosNegradoLabelX.Size = New System.Drawing.Size(267, 20)
        Me.ctrNumerarRegistrosNegradoLabelX.TabIndex = 2
        Me.ctrNumerarRegistrosNegradoLabelX.Text = "¿Numerar Registros con Resultado Negrado?"
        '
        'ctrPestañaColumnasListadoTab
        '
        Me.ctrPestañaColumnasListadoTab.AttachedControl = Me.ctrPestañaColumnasListado
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPestañaColumnasListadoTab, Nothing)
        Me.ctrPestañaColumnasListadoTab.Name = "ctrPestañaColumnasListadoTab"
        Me.ctrPestañaColumnasListadoTab.Text = "ctrPestañaColumnasListadoTab"
        '
        'ctrPestañaRepresentaciónImpresa
        '
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrBuscarArchivoReporte)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrRutaArchivoRepresentaciónImpresaReporte)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrRutaArchivoRepresentaciónImpresaLabel)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrNumerarRegistrosLabelX)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrOcultarBotónGeneriáticoSubLable)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrFuenteRepresentaciónImpresaNombre)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrFuenteRepresentaciónImpresaLabel)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrVistaPreviaRepresentaciónImpresa)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrEncabezadoRepresentaciónImpresa)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrEncabezadoRepresentaciónImpresaLabel)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrNúmeroDecimalesFolio)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrTextoSecundarioRepresentaciónImpresa)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrTextoSecundarioRepresentaciónImpresaLabel)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrTextoPrincipalRepresentaciónImpresa)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrTextoPrincipalRepresentaciónImpresaLabel)
        Me.ctrPestañaRepresentaciónImpresa.Controls.Add(Me.ctrTítuloPestañaRepresentaciónImpresa)
        Me.ctrPestañaRepresentaciónImpresa.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPestañaRepresentaciónImpresa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPestañaRepresentaciónImpresa, Nothing)
        Me.ctrPestañaRepresentaciónImpresa.Location = New System.Drawing.Point(0, 29)
        Me.ctrPestañaRepresentaciónImpresa.Name = "ctrPestañaRepresentaciónImpresa"
        Me.ctrPestañaRepresentaciónImpresa.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrPestañaRepresentaciónImpresa.Size = New System.Drawing.Size(521, 324)
        Me.ctrPestañaRepresentaciónImpresa.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrPestañaRepresentaciónImpresa.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrPestañaRepresentaciónImpresa.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPestañaRepresentaciónImpresa.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrPestañaRepresentaciónImpresa.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrPestañaRepresentaciónImpresa.Style.GradientAngle = 90
        Me.ctrPestañaRepresentaciónImpresa.TabIndex = 8
        Me.ctrPestañaRepresentaciónImpresa.TabItem = Me.ctrPestañaRepresentaciónImpresaTab
        '
        'ctrBuscarArchivoReporte
        '
        Me.ctrBuscarArchivoReporte.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrBuscarArchivoReporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrBuscarArchivoReporte.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrBuscarArchivoReporte.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBuscarArchivoReporte, My.Resources.Estilos.ControlClickWebLabel)
        Me.ctrBuscarArchivoReporte.Location = New System.Drawing.Point(317, 282)
        Me.ctrBuscarArchivoReporte.Name = "ctrBuscarArchivoReporte"
        Me.ctrBuscarArchivoReporte.Size = New System.Drawing.Size(178, 30)
        Me.ctrBuscarArchivoReporte.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrBuscarArchivoReporte.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Recursos.BuscarEditor
        Me.ctrBuscarArchivoReporte.SymbolSize = 10.0!
        Me.ctrBuscarArchivoReporte.TabIndex = 15
        Me.ctrBuscarArchivoReporte.Text = "Buscar Reporte"
        '
        'ctrRutaArchivoRepresentaciónImpresaReporte
        '
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.AutoSelectAll = True
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.BackColor = System.Drawing.Color.White
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.Border.Class = "BaseTextBoxBorder"
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRutaArchivoRepresentaciónImpresaReporte, My.Resources.Estilos.ControlTextBoxX)
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.FocusHighlightEnabled = True
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.Location = New System.Drawing.Point(146, 258)
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.MaxLength = 100
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.Name = "ctrRutaArchivoRepresentaciónImpresaReporte"
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.PreventEnterBeep = True
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.Size = New System.Drawing.Size(349, 25)
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.TabIndex = 14
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRutaArchivoRepresentaciónImpresaReporte.WatermarkText = "Texto de ayuda para el usuario"
        '
        'ctrRutaArchivoRepresentaciónImpresaLabel
        '
        Me.ctrRutaArchivoRepresentaciónImpresaLabel.BackColor = System.Drawing.Color.Transparent
        Me.ctrRutaArchivoRepresentaciónImpresaLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRutaArchivoRepresentaciónImpresaLabel, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrRutaArchivoRepresentaciónImpresaLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrRutaArchivoRepresentaciónImpresaLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrRutaArchivoRepresentaciónImpresaLabel.Location = New System.Drawing.Point(23, 258)
        Me.ctrRutaArchivoRepresentaciónImpresaLabel.Name = "ctrRutaArchivoRepresentaciónImpresaLabel"
        Me.ctrRutaArchivoRepresentaciónImpresaLabel.Size = New System.Drawing.Size(117, 18)
        Me.ctrRutaArchivoRepresentaciónImpresaLabel.TabIndex = 13
        Me.ctrRutaArchivoRepresentaciónImpresaLabel.Text = "Ruta del Archivo:"
        '
        'ctrNumerarRegistrosLabelX
        '
        Me.ctrNumerarRegistrosLabelX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNumerarRegistrosLabelX.AutoSelectAll = True
        Me.ctrNumerarRegistrosLabelX.BackColor = System.Drawing.Color.White
        Me.ctrNumerarRegistrosLabelX.Border.Class = "BaseTextBoxBorder"
        Me.ctrNumerarRegistrosLabelX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNumerarRegistrosLabelX.ButtonCustom.Image = CType(resources.GetObject("ctrNumerarRegistrosLabelX.ButtonCustom.Image"), System.Drawing.Image)
        Me.ctrNumerarRegistrosLabelX.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.CtrlM
        Me.ctrNumerarRegistrosLabelX.CanShowPassword = False
        Me.ctrNumerarRegistrosLabelX.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNumerarRegistrosLabelX, My.Resources.Estilos.ControlTextBoxX)
        Me.ctrNumerarRegistrosLabelX.FocusHighlightEnabled = True
        Me.ctrNumerarRegistrosLabelX.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNumerarRegistrosLabelX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNumerarRegistrosLabelX.Location = New System.Drawing.Point(146, 227)
        Me.ctrNumerarRegistrosLabelX.MaxLength = 100
        Me.ctrNumerarRegistrosLabelX.Name = "ctrNumerarRegistrosLabelX"
        Me.ctrNumerarRegistrosLabelX.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.ctrNumerarRegistrosLabelX.PreventEnterBeep = True
        Me.ctrNumerarRegistrosLabelX.Size = New System.Drawing.Size(349, 25)
        Me.ctrNumerarRegistrosLabelX.TabIndex = 12
        Me.ctrNumerarRegistrosLabelX.TiempoEspera = 1000
        Me.ctrNumerarRegistrosLabelX.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNumerarRegistrosLabelX.WatermarkText = "Ingresar Nueva Contraseña"
        '
        'ctrOcultarBotónGeneriáticoSubLable
        '
        Me.ctrOcultarBotónGeneriáticoSubLable.BackColor = System.Drawing.Color.Transparent
        Me.ctrOcultarBotónGeneriáticoSubLable.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrOcultarBotónGeneriáticoSubLable, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrOcultarBotónGeneriáticoSubLable.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrOcultarBotónGeneriáticoSubLable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrOcultarBotónGeneriáticoSubLable.Location = New System.Drawing.Point(23, 227)
        Me.ctrOcultarBotónGeneriáticoSubLable.Name = "ctrOcultarBotónGeneriáticoSubLable"
        Me.ctrOcultarBotónGeneriáticoSubLable.Size = New System.Drawing.Size(117, 18)
        Me.ctrOcultarBotónGeneriáticoSubLable.TabIndex = 11
        Me.ctrOcultarBotónGeneriáticoSubLable.Text = "Contraseña:"
        '
        'ctrFuenteRepresentaciónImpresaNombre
        '
        Me.ctrFuenteRepresentaciónImpresaNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrFuenteRepresentaciónImpresaNombre.AutoSelectAll = True
        Me.ctrFuenteRepresentaciónImpresaNombre.BackColor = System.Drawing.Color.White
        Me.ctrFuenteRepresentaciónImpresaNombre.Border.Class = "BaseTextBoxBorder"
        Me.ctrFuenteRepresentaciónImpresaNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFuenteRepresentaciónImpresaNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctrFuenteRepresentaciónImpresaNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFuenteRepresentaciónImpresaNombre, My.Resources.Estilos.ControlTextBoxX)
        Me.ctrFuenteRepresentaciónImpresaNombre.FocusHighlightEnabled = True
        Me.ctrFuenteRepresentaciónImpresaNombre.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFuenteRepresentaciónImpresaNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrFuenteRepresentaciónImpresaNombre.Location = New System.Drawing.Point(146, 196)
        Me.ctrFuenteRepresentaciónImpresaNombre.MaxLength = 100
        Me.ctrFuenteRepresentaciónImpresaNombre.Name = "ctrFuenteRepresentaciónImpresaNombre"
        Me.ctrFuenteRepresentaciónImpresaNombre.PreventEnterBeep = True
        Me.ctrFuenteRepresentaciónImpresaNombre.Size = New System.Drawing.Size(349, 25)
        Me.ctrFuenteRepresentaciónImpresaNombre.TabIndex = 10
        Me.ctrFuenteRepresentaciónImpresaNombre.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFuenteRepresentaciónImpresaNombre.WatermarkText = "Ingresar el Nombre"
        '
        'ctrFuenteRepresentaciónImpresaLabel
        '
        Me.ctrFuenteRepresentaciónImpresaLabel.BackColor = System.Drawing.Color.Transparent
        Me.ctrFuenteRepresentaciónImpresaLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFuenteRepresentaciónImpresaLabel, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrFuenteRepresentaciónImpresaLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrFuenteRepresentaciónImpresaLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrFuenteRepresentaciónImpresaLabel.Location = New System.Drawing.Point(23, 196)
        Me.ctrFuenteRepresentaciónImpresaLabel.Name = "ctrFuenteRepresentaciónImpresaLabel"
        Me.ctrFuenteRepresentaciónImpresaLabel.Size = New System.Drawing.Size(117, 18)
        Me.ctrFuenteRepresentaciónImpresaLabel.TabIndex = 9
        Me.ctrFuenteRepresentaciónImpresaLabel.Text = "Fuente:"
        '
        'ctrVistaPreviaRepresentaciónImpresa
        '
        Me.ctrVistaPreviaRepresentaciónImpresa.AutoSize = True
        Me.ctrVistaPreviaRepresentaciónImpresa.BackColor = System.Drawing.Color.Transparent
        Me.ctrVistaPreviaRepresentaciónImpresa.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrVistaPreviaRepresentaciónImpresa, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrVistaPreviaRepresentaciónImpresa.Location = New System.Drawing.Point(23, 168)
        Me.ctrVistaPreviaRepresentaciónImpresa.Name = "ctrVistaPreviaRepresentaciónImpresa"
        Me.ctrVistaPreviaRepresentaciónImpresa.Size = New System.Drawing.Size(77, 20)
        Me.ctrVistaPreviaRepresentaciónImpresa.TabIndex = 7
        Me.ctrVistaPreviaRepresentaciónImpresa.Text = "Vista Previa:"
        '
        'ctrEncabezadoRepresentaciónImpresa
        '
        Me.ctrEncabezadoRepresentaciónImpresa.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEncabezadoRepresentaciónImpresa, My.Resources.Estilos.ControlSwitchButton)
        Me.ctrEncabezadoRepresentaciónImpresa.Location = New System.Drawing.Point(146, 168)
        Me.ctrEncabezadoRepresentaciónImpresa.Name = "ctrEncabezadoRepresentaciónImpresa"
        Me.ctrEncabezadoRepresentaciónImpresa.OffText = "No"
        Me.ctrEncabezadoRepresentaciónImpresa.OnText = "Sí"
        Me.ctrEncabezadoRepresentaciónImpresa.Size = New System.Drawing.Size(69, 22)
        Me.ctrEncabezadoRepresentaciónImpresa.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrEncabezadoRepresentaciónImpresa.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrEncabezadoRepresentaciónImpresa.TabIndex = 8
        '
        'ctrEncabezadoRepresentaciónImpresaLabel
        '
        Me.ctrEncabezadoRepresentaciónImpresaLabel.BackColor = System.Drawing.Color.Transparent
        Me.ctrEncabezadoRepresentaciónImpresaLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEncabezadoRepresentaciónImpresaLabel, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrEncabezadoRepresentaciónImpresaLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrEncabezadoRepresentaciónImpresaLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrEncabezadoRepresentaciónImpresaLabel.Location = New System.Drawing.Point(23, 137)
        Me.ctrEncabezadoRepresentaciónImpresaLabel.Name = "ctrEncabezadoRepresentaciónImpresaLabel"
        Me.ctrEncabezadoRepresentaciónImpresaLabel.Size = New System.Drawing.Size(117, 18)
        Me.ctrEncabezadoRepresentaciónImpresaLabel.TabIndex = 5
        Me.ctrEncabezadoRepresentaciónImpresaLabel.Text = "Encabezado:"
        '
        'ctrNúmeroDecimalesFolio
        '
        Me.ctrNúmeroDecimalesFolio.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrNúmeroDecimalesFolio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNúmeroDecimalesFolio.ButtonCustom.Enabled = False
        Me.ctrNúmeroDecimalesFolio.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrNúmeroDecimalesFolio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNúmeroDecimalesFolio, My.Resources.Estilos.ControlIntegerInput)
        Me.ctrNúmeroDecimalesFolio.FocusHighlightEnabled = True
        Me.ctrNúmeroDecimalesFolio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNúmeroDecimalesFolio.Location = New System.Drawing.Point(146, 137)
        Me.ctrNúmeroDecimalesFolio.MaxValue = 65535
        Me.ctrNúmeroDecimalesFolio.MinValue = 0
        Me.ctrNúmeroDecimalesFolio.Name = "ctrNúmeroDecimalesFolio"
        Me.ctrNúmeroDecimalesFolio.Size = New System.Drawing.Size(69, 25)
        Me.ctrNúmeroDecimalesFolio.TabIndex = 6
        Me.ctrNúmeroDecimalesFolio.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrNúmeroDecimalesFolio.WatermarkText = "Ejm. FAC"
        '
        'ctrTextoSecundarioRepresentaciónImpresa
        '
        Me.ctrTextoSecundarioRepresentaciónImpresa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTextoSecundarioRepresentaciónImpresa.AutoSelectAll = True
        Me.ctrTextoSecundarioRepresentaciónImpresa.BackColor = System.Drawing.Color.White
        Me.ctrTextoSecundarioRepresentaciónImpresa.Border.Class = "BaseTextBoxBorder"
        Me.ctrTextoSecundarioRepresentaciónImpresa.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTextoSecundarioRepresentaciónImpresa.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctrTextoSecundarioRepresentaciónImpresa.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextoSecundarioRepresentaciónImpresa, My.Resources.Estilos.ControlTextBoxX)
        Me.ctrTextoSecundarioRepresentaciónImpresa.FocusHighlightEnabled = True
        Me.ctrTextoSecundarioRepresentaciónImpresa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTextoSecundarioRepresentaciónImpresa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTextoSecundarioRepresentaciónImpresa.Location = New System.Drawing.Point(146, 106)
        Me.ctrTextoSecundarioRepresentaciónImpresa.MaxLength = 100
        Me.ctrTextoSecundarioRepresentaciónImpresa.Name = "ctrTextoSecundarioRepresentaciónImpresa"
        Me.ctrTextoSecundarioRepresentaciónImpresa.PreventEnterBeep = True
        Me.ctrTextoSecundarioRepresentaciónImpresa.Size = New System.Drawing.Size(349, 25)
        Me.ctrTextoSecundarioRepresentaciónImpresa.TabIndex = 4
        Me.ctrTextoSecundarioRepresentaciónImpresa.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTextoSecundarioRepresentaciónImpresa.WatermarkText = ""
        '
        'ctrTextoSecundarioRepresentaciónImpresaLabel
        '
        Me.ctrTextoSecundarioRepresentaciónImpresaLabel.BackColor = System.Drawing.Color.Transparent
        Me.ctrTextoSecundarioRepresentaciónImpresaLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextoSecundarioRepresentaciónImpresaLabel, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrTextoSecundarioRepresentaciónImpresaLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrTextoSecundarioRepresentaciónImpresaLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTextoSecundarioRepresentaciónImpresaLabel.Location = New System.Drawing.Point(23, 106)
        Me.ctrTextoSecundarioRepresentaciónImpresaLabel.Name = "ctrTextoSecundarioRepresentaciónImpresaLabel"
        Me.ctrTextoSecundarioRepresentaciónImpresaLabel.Size = New System.Drawing.Size(117, 18)
        Me.ctrTextoSecundarioRepresentaciónImpresaLabel.TabIndex = 3
        Me.ctrTextoSecundarioRepresentaciónImpresaLabel.Text = ""
        '
        'ctrTextoPrincipalRepresentaciónImpresa
        '
        Me.ctrTextoPrincipalRepresentaciónImpresa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTextoPrincipalRepresentaciónImpresa.AutoSelectAll = True
        Me.ctrTextoPrincipalRepresentaciónImpresa.BackColor = System.Drawing.Color.White
        Me.ctrTextoPrincipalRepresentaciónImpresa.Border.Class = "BaseTextBoxBorder"
        Me.ctrTextoPrincipalRepresentaciónImpresa.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTextoPrincipalRepresentaciónImpresa.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextoPrincipalRepresentaciónImpresa, My.Resources.Estilos.ControlTextBoxX)
        Me.ctrTextoPrincipalRepresentaciónImpresa.FocusHighlightEnabled = True
        Me.ctrTextoPrincipalRepresentaciónImpresa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTextoPrincipalRepresentaciónImpresa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTextoPrincipalRepresentaciónImpresa.Location = New System.Drawing.Point(146, 75)
        Me.ctrTextoPrincipalRepresentaciónImpresa.MaxLength = 100
        Me.ctrTextoPrincipalRepresentaciónImpresa.Name = "ctrTextoPrincipalRepresentaciónImpresa"
        Me.ctrTextoPrincipalRepresentaciónImpresa.PreventEnterBeep = True
        Me.ctrTextoPrincipalRepresentaciónImpresa.Size = New System.Drawing.Size(349, 25)
        Me.ctrTextoPrincipalRepresentaciónImpresa.TabIndex = 2
        Me.ctrTextoPrincipalRepresentaciónImpresa.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTextoPrincipalRepresentaciónImpresa.WatermarkText = ""
        '
        'ctrTextoPrincipalRepresentaciónImpresaLabel
        '
        Me.ctrTextoPrincipalRepresentaciónImpresaLabel.BackColor = System.Drawing.Color.Transparent
        Me.ctrTextoPrincipalRepresentaciónImpresaLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTextoPrincipalRepresentaciónImpresaLabel, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrTextoPrincipalRepresentaciónImpresaLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrTextoPrincipalRepresentaciónImpresaLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTextoPrincipalRepresentaciónImpresaLabel.Location = New System.Drawing.Point(23, 75)
        Me.ctrTextoPrincipalRepresentaciónImpresaLabel.Name = "ctrTextoPrincipalRepresentaciónImpresaLabel"
        Me.ctrTextoPrincipalRepresentaciónImpresaLabel.Size = New System.Drawing.Size(117, 18)
        Me.ctrTextoPrincipalRepresentaciónImpresaLabel.TabIndex = 1
        Me.ctrTextoPrincipalRepresentaciónImpresaLabel.Text = ""
        '
        'ctrTítuloPestañaRepresentaciónImpresa
        '
        Me.ctrTítuloPestañaRepresentaciónImpresa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTítuloPestañaRepresentaciónImpresa.BackColor = System.Drawing.Color.Transparent
        Me.ctrTítuloPestañaRepresentaciónImpresa.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTítuloPestañaRepresentaciónImpresa, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrTítuloPestañaRepresentaciónImpresa.Location = New System.Drawing.Point(14, 10)
        Me.ctrTítuloPestañaRepresentaciónImpresa.Name = "ctrTítuloPestañaRepresentaciónImpresa"
        Me.ctrTítuloPestañaRepresentaciónImpresa.Size = New System.Drawing.Size(486, 46)
        Me.ctrTítuloPestañaRepresentaciónImpresa.TabIndex = 0
        Me.ctrTítuloPestañaRepresentaciónImpresa.Text = ""
        Me.ctrTítuloPestañaRepresentaciónImpresa.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.ctrTítuloPestañaRepresentaciónImpresa.WordWrap = True
        '
        'ctrPestañaRepresentaciónImpresaTab
        '
        Me.ctrPestañaRepresentaciónImpresaTab.AttachedControl = Me.ctrPestañaRepresentaciónImpresa
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPestañaRepresentaciónImpresaTab, Nothing)
        Me.ctrPestañaRepresentaciónImpresaTab.Name = "ctrPestañaRepresentaciónImpresaTab"
        Me.ctrPestañaRepresentaciónImpresaTab.Text = "ctrPestañaRepresentaciónImpresaTab"
        '
        'ctrPestañaGeneración
        '
        Me.ctrPestañaGeneración.Controls.Add(Me.ctrContraseñaGeneración)
        Me.ctrPestañaGeneración.Controls.Add(Me.ctrContraseñaGeneraciónLabel)
        Me.ctrPestañaGeneración.Controls.Add(Me.ctrLongitudDocumentosElectrónicosExportaciónExcel)
        Me.ctrPestañaGeneración.Controls.Add(Me.ctrLongitudDocumentosElectrónicosExportaciónExcelLabel)
        Me.ctrPestañaGeneración.Controls.Add(Me.ctrTipoGeneración)
        Me.ctrPestañaGeneración.Controls.Add(Me.ctrTítuloPestañaColumnasListado)
        Me.ctrPestañaGeneración.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPestañaGeneración.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPestañaGeneración, Nothing)
        Me.ctrPestañaGeneración.Location = New System.Drawing.Point(0, 29)
        Me.ctrPestañaGeneración.Name = "ctrPestañaGeneración"
        Me.ctrPestañaGeneración.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrPestañaGeneración.Size = New System.Drawing.Size(521, 324)
        Me.ctrPestañaGeneración.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrPestañaGeneración.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrPestañaGeneración.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPestañaGeneración.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrPestañaGeneración.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrPestañaGeneración.Style.GradientAngle = 90
        Me.ctrPestañaGeneración.TabIndex = 18
        Me.ctrPestañaGeneración.TabItem = Me.ctrPestañaGeneraciónTab
        '
        'ctrContraseñaGeneración
        '
        Me.ctrContraseñaGeneración.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrContraseñaGeneración.AutoSelectAll = True
        Me.ctrContraseñaGeneración.BackColor = System.Drawing.Color.White
        Me.ctrContraseñaGeneración.Border.Class = "BaseTextBoxBorder"
        Me.ctrContraseñaGeneración.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrContraseñaGeneración.ButtonCustom.Image = CType(resources.GetObject("ctrContraseñaGeneración.ButtonCustom.Image"), System.Drawing.Image)
        Me.ctrContraseñaGeneración.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.CtrlM
        Me.ctrContraseñaGeneración.ButtonCustom.Visible = True
        Me.ctrContraseñaGeneración.CanShowPassword = True
        Me.ctrContraseñaGeneración.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrContraseñaGeneración, My.Resources.Estilos.ControlTextBoxX)
        Me.ctrContraseñaGeneración.FocusHighlightEnabled = True
        Me.ctrContraseñaGeneración.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrContraseñaGeneración.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrContraseñaGeneración.Location = New System.Drawing.Point(116, 74)
        Me.ctrContraseñaGeneración.MaxLength = 100
        Me.ctrContraseñaGeneración.Name = "ctrContraseñaGeneración"
        Me.ctrContraseñaGeneración.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.ctrContraseñaGeneración.PreventEnterBeep = True
        Me.ctrContraseñaGeneración.Size = New System.Drawing.Size(388, 25)
        Me.ctrContraseñaGeneración.TabIndex = 44
        Me.ctrContraseñaGeneración.TiempoEspera = 1000
        Me.ctrContraseñaGeneración.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrContraseñaGeneración.WatermarkText = "Ingresar Nueva Contraseña"
        '
        'ctrContraseñaGeneraciónLabel
        '
        Me.ctrContraseñaGeneraciónLabel.BackColor = System.Drawing.Color.Transparent
        Me.ctrContraseñaGeneraciónLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrContraseñaGeneraciónLabel, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrContraseñaGeneraciónLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrContraseñaGeneraciónLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrContraseñaGeneraciónLabel.Location = New System.Drawing.Point(14, 74)
        Me.ctrContraseñaGeneraciónLabel.Name = "ctrContraseñaGeneraciónLabel"
        Me.ctrContraseñaGeneraciónLabel.Size = New System.Drawing.Size(80, 18)
        Me.ctrContraseñaGeneraciónLabel.TabIndex = 43
        Me.ctrContraseñaGeneraciónLabel.Text = "Contraseña:"
        '
        'ctrLongitudDocumentosElectrónicosExportaciónExcel
        '
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.AutoExpandOnFocus = False
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.DisplayMember = "Descripcion"
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLongitudDocumentosElectrónicosExportaciónExcel, My.Resources.Estilos.ControlSpecialComboBox)
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.FormattingEnabled = True
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.ItemHeight = 20
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.Location = New System.Drawing.Point(116, 42)
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.Name = "ctrLongitudDocumentosElectrónicosExportaciónExcel"
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.Size = New System.Drawing.Size(388, 26)
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.TabIndex = 42
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcel.WatermarkText = "Seleccionar Opción"
        '
        'ctrLongitudDocumentosElectrónicosExportaciónExcelLabel
        '
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcelLabel.AutoSize = True
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcelLabel.BackColor = System.Drawing.Color.Transparent
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcelLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLongitudDocumentosElectrónicosExportaciónExcelLabel, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcelLabel.Location = New System.Drawing.Point(14, 42)
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcelLabel.Name = "ctrLongitudDocumentosElectrónicosExportaciónExcelLabel"
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcelLabel.Size = New System.Drawing.Size(83, 20)
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcelLabel.TabIndex = 41
        Me.ctrLongitudDocumentosElectrónicosExportaciónExcelLabel.Text = "Abrir Excel:"
        '
        'ctrTipoGeneración
        '
        Me.ctrTipoGeneración.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTipoGeneración.AutoExpandOnFocus = False
        Me.ctrTipoGeneración.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTipoGeneración.DisplayMember = "Descripcion"
        Me.ctrTipoGeneración.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrTipoGeneración.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTipoGeneración, My.Resources.Estilos.ControlSpecialComboBox)
        Me.ctrTipoGeneración.FormattingEnabled = True
        Me.ctrTipoGeneración.ItemHeight = 20
        Me.ctrTipoGeneración.Location = New System.Drawing.Point(116, 10)
        Me.ctrTipoGeneración.Name = "ctrTipoGeneración"
        Me.ctrTipoGeneración.Size = New System.Drawing.Size(388, 26)
        Me.ctrTipoGeneración.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTipoGeneración.TabIndex = 40
        Me.ctrTipoGeneración.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrTipoGeneración.WatermarkText = ""
        '
        'ctrTítuloPestañaColumnasListado
        '
        Me.ctrTítuloPestañaColumnasListado.AutoSize = True
        Me.ctrTítuloPestañaColumnasListado.BackColor = System.Drawing.Color.Transparent
        Me.ctrTítuloPestañaColumnasListado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTítuloPestañaColumnasListado, My.Resources.Estilos.GrupoEtiquetas)
        Me.ctrTítuloPestañaColumnasListado.Location = New System.Drawing.Point(14, 10)
        Me.ctrTítuloPestañaColumnasListado.Name = "ctrTítuloPestañaColumnasListado"
        Me.ctrTítuloPestañaColumnasListado.Size = New System.Drawing.Size(82, 20)
        Me.ctrTítuloPestañaColumnasListado.TabIndex = 39
        Me.ctrTítuloPestañaColumnasListado.Text = "Listado"
        '
        'ctrPestañaGeneraciónTab
        '
        Me.ctrPestañaGeneraciónTab.AttachedControl = Me.ctrPestañaGeneración
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPestañaGeneraciónTab, Nothing)
        Me.ctrPestañaGeneraciónTab.Name = "ctrPestañaGeneraciónTab"
        Me.ctrPestañaGeneraciónTab.Text = "ctrPestañaGeneraciónTab"
        '
        'ctrUsarMismoProceso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrUsarMismoProceso, Nothing)
        Me.ctrUsarMismoProceso.UsarMismoProceso = True
        '
        'Parámetros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(561, 557)
        Me.Controls.Add(Me.ctrPanelConfiguración)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrRestaurar
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Configuración_Parámetros_HLP
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = Global.ZenriTor.JALRINIX.My.Resources.Recursos.Configuración_Parámetros_FRM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelConfiguración, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrPanelConfiguración.ResumeLayout(False)
        Me.ctrPanelGeneral.ResumeLayout(False)
        CType(Me.ctrPestañasConfiguración, ISupportInitialize).EndInit()
        Me.ctrPestañasConfiguración.ResumeLayout(False)
        Me.ctrPestañaGeneral.ResumeLayout(False)
        Me.ctrPestañaGeneral.PerformLayout()
        Me.ctrPestañaColumnasListado.ResumeLayout(False)
        Me.ctrPestañaColumnasListado.PerformLayout()
        Me.ctrPestañaRepresentaciónImpresa.ResumeLayout(False)
        Me.ctrPestañaRepresentaciónImpresa.PerformLayout()
        CType(Me.ctrNúmeroDecimalesFolio, ISupportInitialize).EndInit()
        Me.ctrPestañaGeneración.ResumeLayout(False)
        Me.ctrPestañaGeneración.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrPanelConfiguración As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrRestaurar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrPanelGeneral As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrPestañasConfiguración As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrPestañaGeneral As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrDirectorioImportacionLabel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrDirectorioActualizaciones As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrActualizarVersión As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDirectorioActualizacionesLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrVersiónFormulario As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrDirectorioImportaciónCFDI As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrDirectorioImportación As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDirectorioImportaciónTexto As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPestañaGeneralTab As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrPestañaColumnasListado As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrImportarCertificados As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrDirectorioImportacionLabel1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTítuloPestañaGeneral As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrOcultarBotónGeneriático As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrNumerarRegistros As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrNumerarRegistrosNegradoLabelX As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPestañaColumnasListadoTab As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrPestañaRepresentaciónImpresa As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrBuscarArchivoReporte As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrRutaArchivoRepresentaciónImpresaReporte As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrRutaArchivoRepresentaciónImpresaLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNumerarRegistrosLabelX As ZenriTor.Core.Forms.Controles.PasswordTextBoxX
    Friend WithEvents ctrOcultarBotónGeneriáticoSubLable As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFuenteRepresentaciónImpresaNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrFuenteRepresentaciónImpresaLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrVistaPreviaRepresentaciónImpresa As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEncabezadoRepresentaciónImpresa As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrEncabezadoRepresentaciónImpresaLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNúmeroDecimalesFolio As DevComponents.Editors.IntegerInput
    Friend WithEvents ctrTextoSecundarioRepresentaciónImpresa As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextoSecundarioRepresentaciónImpresaLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTextoPrincipalRepresentaciónImpresa As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTextoPrincipalRepresentaciónImpresaLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTítuloPestañaRepresentaciónImpresa As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPestañaRepresentaciónImpresaTab As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrPestañaGeneración As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrContraseñaGeneración As ZenriTor.Core.Forms.Controles.PasswordTextBoxX
    Friend WithEvents ctrContraseñaGeneraciónLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrLongitudDocumentosElectrónicosExportaciónExcel As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrLongitudDocumentosElectrónicosExportaciónExcelLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTipoGeneración As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrTítuloPestañaColumnasListado As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPestañaGeneraciónTab As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrUsarMismoProceso As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker

End Class
End Namespace
