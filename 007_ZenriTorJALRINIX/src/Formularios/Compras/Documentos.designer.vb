Namespace Formularios.Compras
Partial Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Documentos))
        Me.ShadowPanel1 = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBtnCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrBtnGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.ShadowPanel2 = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.TextBoxX4 = New DevComponents.Editors.DoubleInput()
        Me.txtSubTotal = New DevComponents.Editors.DoubleInput()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxX3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrBúsquedaRepresentative = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxX6 = New DevComponents.Editors.DoubleInput()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxX7 = New DevComponents.Editors.DoubleInput()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxX5 = New DevComponents.Editors.DoubleInput()
        Me.ctrBúsquedaDocumento = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX4 = New ZenriTor.Core.Forms.Controles.FlashLabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.DateTimeInput1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SpecialComboBoxX1 = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ButtonX19 = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX12 = New DevComponents.DotNetBar.LabelX()
        Me.ctrContenedorDetalleElementos = New ZenriTor.Core.Forms.Controles.CaptureGrid()
        Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrBúsquedaProductos = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.txtCostoOriginal = New DevComponents.Editors.DoubleInput()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.CancelationRequest = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.Ctrbtn_ReturnComprobante = New DevComponents.DotNetBar.ButtonItem()
        Me.Ctrbtn_ReturnCotizacion = New DevComponents.DotNetBar.ButtonItem()
        Me.Ctrbtn_ReturnTicket = New DevComponents.DotNetBar.ButtonItem()
        Me.Btbtn_ReturnRemision = New DevComponents.DotNetBar.ButtonItem()
        Me.Ctrbtn_ReturnFactura = New DevComponents.DotNetBar.ButtonItem()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ShadowPanel1.SuspendLayout()
        Me.ShadowPanel2.SuspendLayout()
        CType(Me.TextBoxX4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxX6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxX7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxX5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeInput1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrContenedorDetalleElementos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCostoOriginal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Configuracion.EstiloToolbar)
        Me.ctrToolBar.Size = New System.Drawing.Size(961, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Configuracion.EstiloToolbarTítulo)
        Me.ctrToolItemDescription.Text = Configuracion.ObtenerConfiguracionGeneral
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Configuracion.EstiloToolbarBotones)
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Configuracion.EstiloToolbarBotones)
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Configuracion.EstiloToolbarBotones)
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Configuracion.EstiloToolbarBotones)
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Configuracion.EstiloToolbarBotones)
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Configuracion.EstiloToolbarBotones)
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrToolItemPrint.AutoExpandOnClick = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Configuracion.EstiloToolbarBotones)
        Me.ctrToolItemPrint.SplitButton = True
        Me.ctrToolItemPrint.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Ctrbtn_ReturnCotizacion, Me.Ctrbtn_ReturnTicket, Me.Btbtn_ReturnRemision, Me.Ctrbtn_ReturnFactura})
        Me.ctrToolItemPrint.Symbol = ""
        Me.ctrToolItemPrint.Text = Configuracion.ObtenerEtiqueta("reportes")
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrToolItemEspeciales
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, Configuracion.EstiloToolbarBotones)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Configuracion.EstiloStatusBar)
        Me.ctrStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Ctrbtn_ReturnComprobante})
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 550)
        Me.ctrStatusBar.Size = New System.Drawing.Size(961, 31)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Configuracion.EstiloStatusBarBotónesTexto)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Configuracion.EstiloStatusBarBotónesTexto)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Configuracion.EstiloStatusBarProgreso)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Configuracion.EstiloStatusBarBotónesTexto)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Configuracion.EstiloStatusBarBotónesTexto)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Configuracion.EstiloStatusBarBotónesTexto)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Configuracion.EstiloStatusBarBotónesTexto)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Configuracion.EstiloStatusBarBotónesTexto)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Configuracion.EstiloStatusBarBotónesTexto)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Configuracion.EstiloPanelInformacion)
        Me.ctrInformationBar.Size = New System.Drawing.Size(961, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ShadowPanel2)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Configuracion.EstiloPanelControles)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(961, 411)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Configuracion.EstiloSuperToolTipControl)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Configuracion.EstiloPanelInformacionTítulo)
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Configuracion.ObtenerEtiqueta("cotizaciones")
        Me.ctrInformationItemTítulo.Width = 300
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Configuracion.EstiloPanelInformacionDescripción)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.JadeRosa_sombra_24x24
        '
        'ShadowPanel1
        '
        Me.ShadowPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ShadowPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ShadowPanel1.Controls.Add(Me.LabelX2)
        Me.ShadowPanel1.Controls.Add(Me.ctrBtnCancelar)
        Me.ShadowPanel1.Controls.Add(Me.ctrBtnGuardar)
        Me.ShadowPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ShadowPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ShadowPanel1, Nothing)
        Me.ShadowPanel1.Location = New System.Drawing.Point(0, 507)
        Me.ShadowPanel1.Name = "pnlBottomPanel"
        Me.ShadowPanel1.Size = New System.Drawing.Size(961, 43)
        Me.ShadowPanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ShadowPanel1.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ShadowPanel1.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ShadowPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ShadowPanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ShadowPanel1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ShadowPanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ShadowPanel1.Style.GradientAngle = 90
        Me.ShadowPanel1.TabIndex = 1
        '
        'LabelX2
        '
        Me.LabelX2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, Configuracion.EstiloLabelControl)
        Me.LabelX2.Font = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(10, 10)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(375, 23)
        Me.LabelX2.Symbol = ""
        Me.LabelX2.SymbolSize = 13.0!
        Me.LabelX2.TabIndex = 5
        Me.LabelX2.Text = "Presione la tecla <i>F10</i> para guardar los datos"
        '
        'ctrBtnCancelar
        '
        Me.ctrBtnCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrBtnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrBtnCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrBtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBtnCancelar, Configuracion.EstiloBotones)
        Me.ctrBtnCancelar.Location = New System.Drawing.Point(864, 11)
        Me.ctrBtnCancelar.Name = "ctrBtnCancelar"
        Me.ctrBtnCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrBtnCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrBtnCancelar.Symbol = ""
        Me.ctrBtnCancelar.SymbolSize = 10.0!
        Me.ctrBtnCancelar.TabIndex = 2
        Me.ctrBtnCancelar.Text = "&Cancelar"
        '
        'ctrBtnGuardar
        '
        Me.ctrBtnGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrBtnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrBtnGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBtnGuardar, Configuracion.EstiloBotones)
        Me.ctrBtnGuardar.Location = New System.Drawing.Point(763, 11)
        Me.ctrBtnGuardar.Name = "ctrBtnGuardar"
        Me.ctrBtnGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrBtnGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrBtnGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrBtnGuardar.Symbol = ""
        Me.ctrBtnGuardar.SymbolSize = 10.0!
        Me.ctrBtnGuardar.TabIndex = 1
        Me.ctrBtnGuardar.Text = "&Guardar"
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, Configuracion.EtiquetaFormulario)
        Me.LabelX7.Location = New System.Drawing.Point(124, 166)
        Me.LabelX7.Name = "LabelX2"
        Me.LabelX7.Size = New System.Drawing.Size(50, 20)
        Me.LabelX7.TabIndex = 15
        Me.LabelX7.Text = "Entrada:"
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX13, Configuracion.EtiquetaFormulario)
        Me.LabelX13.Location = New System.Drawing.Point(43, 166)
        Me.LabelX13.Name = "LabelX2"
        Me.LabelX13.Size = New System.Drawing.Size(57, 20)
        Me.LabelX13.TabIndex = 13
        Me.LabelX13.Text = "Cantidad:"
        '
        'ShadowPanel2
        '
        Me.ShadowPanel2.Controls.Add(Me.TextBoxX4)
        Me.ShadowPanel2.Controls.Add(Me.txtSubTotal)
        Me.ShadowPanel2.Controls.Add(Me.LabelX12)
        Me.ShadowPanel2.Controls.Add(Me.LabelX11)
        Me.ShadowPanel2.Controls.Add(Me.TextBoxX3)
        Me.ShadowPanel2.Controls.Add(Me.ctrBúsquedaRepresentative)
        Me.ShadowPanel2.Controls.Add(Me.LabelX9)
        Me.ShadowPanel2.Controls.Add(Me.LabelX14)
        Me.ShadowPanel2.Controls.Add(Me.TextBoxX6)
        Me.ShadowPanel2.Controls.Add(Me.LabelX15)
        Me.ShadowPanel2.Controls.Add(Me.TextBoxX7)
        Me.ShadowPanel2.Controls.Add(Me.LabelX16)
        Me.ShadowPanel2.Controls.Add(Me.TextBoxX5)
        Me.ShadowPanel2.Controls.Add(Me.ctrBúsquedaDocumento)
        Me.ShadowPanel2.Controls.Add(Me.ButtonX1)
        Me.ShadowPanel2.Controls.Add(Me.LabelX4)
        Me.ShadowPanel2.Controls.Add(Me.LabelX6)
        Me.ShadowPanel2.Controls.Add(Me.DateTimeInput1)
        Me.ShadowPanel2.Controls.Add(Me.LabelX8)
        Me.ShadowPanel2.Controls.Add(Me.LabelX3)
        Me.ShadowPanel2.Controls.Add(Me.TextBoxX1)
        Me.ShadowPanel2.Controls.Add(Me.SpecialComboBoxX1)
        Me.ShadowPanel2.Controls.Add(Me.ButtonX19)
        Me.ShadowPanel2.Controls.Add(Me.ButtonX12)
        Me.ShadowPanel2.Controls.Add(Me.ctrContenedorDetalleElementos)
        Me.ShadowPanel2.Controls.Add(Me.ctrBúsquedaProductos)
        Me.ShadowPanel2.Controls.Add(Me.txtCostoOriginal)
        Me.ShadowPanel2.Controls.Add(Me.LabelX7)
        Me.ShadowPanel2.Controls.Add(Me.LabelX1)
        Me.ShadowPanel2.Controls.Add(Me.LabelX13)
        Me.ShadowPanel2.Controls.Add(Me.LabelX5)
        Me.ShadowPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShadowPanel2.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Simple
        Me.ShadowPanel2.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ShadowPanel2.EfectoCentralColor = System.Drawing.Color.White
        Me.ShadowPanel2.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ShadowPanel2, Configuracion.EstiloShadowPanel)
        Me.ShadowPanel2.Location = New System.Drawing.Point(5, 5)
        Me.ShadowPanel2.Name = "pnlMainPanel"
        Me.ShadowPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ShadowPanel2.Size = New System.Drawing.Size(951, 401)
        Me.ShadowPanel2.TabIndex = 0
        '
        'TextBoxX4
        '
        Me.TextBoxX4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.TextBoxX4.BackgroundStyle.Class = "TextBoxBorder"
        Me.TextBoxX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX4.ButtonCustom.Enabled = False
        Me.TextBoxX4.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F10
        Me.TextBoxX4.ButtonCustom.Visible = True
        Me.TextBoxX4.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.TextBoxX4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TextBoxX4.DisplayFormat = "C4"
        Me.TextBoxX4.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX4, Configuracion.EstiloTextBoxMonetario)
        Me.TextBoxX4.FocusHighlightEnabled = True
        Me.TextBoxX4.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.TextBoxX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX4.Increment = 1.0R
        Me.TextBoxX4.Location = New System.Drawing.Point(690, 192)
        Me.TextBoxX4.MaxValue = 99999999.9999R
        Me.TextBoxX4.MinValue = 0R
        Me.TextBoxX4.Name = "txtTotalElementos"
        Me.TextBoxX4.Size = New System.Drawing.Size(102, 25)
        Me.TextBoxX4.TabIndex = 33
        Me.TextBoxX4.Visible = False
        Me.TextBoxX4.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic)
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtSubTotal.BackgroundStyle.Class = "TextBoxBorder"
        Me.txtSubTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSubTotal.ButtonCustom.Enabled = False
        Me.txtSubTotal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.txtSubTotal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txtSubTotal.DisplayFormat = "C4"
        Me.txtSubTotal.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.txtSubTotal, Configuracion.EstiloTextBoxMonetario)
        Me.txtSubTotal.FocusHighlightEnabled = True
        Me.txtSubTotal.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.txtSubTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSubTotal.Increment = 1.0R
        Me.txtSubTotal.Location = New System.Drawing.Point(582, 192)
        Me.txtSubTotal.MaxValue = 99999999.9999R
        Me.txtSubTotal.MinValue = 0R
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.Size = New System.Drawing.Size(102, 25)
        Me.txtSubTotal.TabIndex = 20
        Me.txtSubTotal.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic)
        '
        'LabelX12
        '
        Me.LabelX12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX12, Configuracion.EtiquetaFormulario)
        Me.LabelX12.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.LabelX12.Location = New System.Drawing.Point(582, 170)
        Me.LabelX12.Name = "LabelX9"
        Me.LabelX12.Size = New System.Drawing.Size(102, 18)
        Me.LabelX12.TabIndex = 19
        Me.LabelX12.Text = "Importe:"
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, Configuracion.EtiquetaFormulario)
        Me.LabelX11.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.LabelX11.Location = New System.Drawing.Point(295, 168)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(85, 18)
        Me.LabelX11.TabIndex = 17
        Me.LabelX11.Text = "Producto:"
        '
        'TextBoxX3
        '
        Me.TextBoxX3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxX3.AutoSelectAll = True
        Me.TextBoxX3.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxX3.Border.Class = "TextBoxBorder"
        Me.TextBoxX3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxX3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX3, Configuracion.EstiloTextBox)
        Me.TextBoxX3.FocusHighlightEnabled = True
        Me.TextBoxX3.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.TextBoxX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX3.Location = New System.Drawing.Point(295, 192)
        Me.TextBoxX3.MaxLength = 100
        Me.TextBoxX3.Name = "txtElementos"
        Me.TextBoxX3.PreventEnterBeep = True
        Me.TextBoxX3.ReadOnly = True
        Me.TextBoxX3.Size = New System.Drawing.Size(281, 25)
        Me.TextBoxX3.TabIndex = 18
        Me.TextBoxX3.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX3.WatermarkText = "Producto"
        '
        'ctrBúsquedaRepresentative
        '
        Me.ctrBúsquedaRepresentative.Activo = True
        Me.ctrBúsquedaRepresentative.AutoSelectAll = True
        Me.ctrBúsquedaRepresentative.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrBúsquedaRepresentative.Border.Class = "TextBoxBorder"
        Me.ctrBúsquedaRepresentative.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrBúsquedaRepresentative.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrBúsquedaRepresentative.ButtonCustom.Visible = True
        Me.ctrBúsquedaRepresentative.CanBeEmpty = False
        Me.ctrBúsquedaRepresentative.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrBúsquedaRepresentative.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBúsquedaRepresentative, Configuracion.EstiloTextBox)
        Me.ctrBúsquedaRepresentative.FocusHighlightEnabled = True
        Me.ctrBúsquedaRepresentative.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrBúsquedaRepresentative.ForeColor = System.Drawing.Color.Black
        Me.ctrBúsquedaRepresentative.HelpId = ""
        Me.ctrBúsquedaRepresentative.Location = New System.Drawing.Point(124, 80)
        Me.ctrBúsquedaRepresentative.MaxLength = 10
        Me.ctrBúsquedaRepresentative.Name = "txtCodigoEjecutivo"
        Me.ctrBúsquedaRepresentative.PreventEnterBeep = True
        Me.ctrBúsquedaRepresentative.RegistroSeleccionado = Nothing
        Me.ctrBúsquedaRepresentative.Size = New System.Drawing.Size(130, 25)
        Me.ctrBúsquedaRepresentative.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrBúsquedaRepresentative.SuperToolTipControl = Nothing
        Me.ctrBúsquedaRepresentative.SuperToolTipField = ""
        Me.ctrBúsquedaRepresentative.SuperToolTipHeader = ""
        Me.ctrBúsquedaRepresentative.TabIndex = 5
        Me.ctrBúsquedaRepresentative.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrBúsquedaRepresentative.WatermarkText = "Código Importador"
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX9, Configuracion.EtiquetaFormulario)
        Me.LabelX9.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.LabelX9.Location = New System.Drawing.Point(44, 79)
        Me.LabelX9.Name = ""
        Me.LabelX9.Size = New System.Drawing.Size(74, 18)
        Me.LabelX9.TabIndex = 4
        Me.LabelX9.Text = ""
        '
        'LabelX14
        '
        Me.LabelX14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX14.AutoSize = True
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX14, Configuracion.EtiquetaFormulario)
        Me.LabelX14.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.LabelX14.Location = New System.Drawing.Point(795, 359)
        Me.LabelX14.Name = ""
        Me.LabelX14.Size = New System.Drawing.Size(34, 20)
        Me.LabelX14.TabIndex = 30
        Me.LabelX14.Text = ""
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TextBoxX6
        '
        Me.TextBoxX6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.TextBoxX6.BackgroundStyle.Class = "TextBoxBorder"
        Me.TextBoxX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX6.ButtonCustom.Enabled = False
        Me.TextBoxX6.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.TextBoxX6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TextBoxX6.DisabledForeColor = System.Drawing.Color.Black
        Me.TextBoxX6.DisplayFormat = ""
        Me.TextBoxX6.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX6, Configuracion.EstiloTextBoxMonetario)
        Me.TextBoxX6.FocusHighlightEnabled = True
        Me.TextBoxX6.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.TextBoxX6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX6.Increment = 1.0R
        Me.TextBoxX6.Location = New System.Drawing.Point(835, 357)
        Me.TextBoxX6.MaxValue = 99999999.9999R
        Me.TextBoxX6.MinValue = 0R
        Me.TextBoxX6.Name = ""
        Me.TextBoxX6.Size = New System.Drawing.Size(85, 25)
        Me.TextBoxX6.TabIndex = 31
        Me.TextBoxX6.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic)
        '
        'LabelX15
        '
        Me.LabelX15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX15.AutoSize = True
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX15, Configuracion.EtiquetaFormulario)
        Me.LabelX15.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.LabelX15.Location = New System.Drawing.Point(673, 359)
        Me.LabelX15.Name = ""
        Me.LabelX15.Size = New System.Drawing.Size(25, 20)
        Me.LabelX15.TabIndex = 28
        Me.LabelX15.Text = ""
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TextBoxX7
        '
        Me.TextBoxX7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.TextBoxX7.BackgroundStyle.Class = "TextBoxBorder"
        Me.TextBoxX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX7.ButtonCustom.Enabled = False
        Me.TextBoxX7.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.TextBoxX7.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TextBoxX7.DisabledForeColor = System.Drawing.Color.Black
        Me.TextBoxX7.DisplayFormat = ""
        Me.TextBoxX7.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX7, Configuracion.EstiloTextBoxMonetario)
        Me.TextBoxX7.FocusHighlightEnabled = True
        Me.TextBoxX7.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.TextBoxX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX7.Increment = 1.0R
        Me.TextBoxX7.Location = New System.Drawing.Point(704, 357)
        Me.TextBoxX7.MaxValue = 99999999.9999R
        Me.TextBoxX7.MinValue = 0R
        Me.TextBoxX7.Name = ""
        Me.TextBoxX7.Size = New System.Drawing.Size(85, 25)
        Me.TextBoxX7.TabIndex = 29
        Me.TextBoxX7.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic)
        '
        'LabelX16
        '
        Me.LabelX16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX16.AutoSize = True
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX16, Configuracion.EtiquetaFormulario)
        Me.LabelX16.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.LabelX16.Location = New System.Drawing.Point(520, 359)
        Me.LabelX16.Name = ""
        Me.LabelX16.Size = New System.Drawing.Size(56, 20)
        Me.LabelX16.TabIndex = 23
        Me.LabelX16.Text = ""
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TextBoxX5
        '
        Me.TextBoxX5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.TextBoxX5.BackgroundStyle.Class = "TextBoxBorder"
        Me.TextBoxX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX5.ButtonCustom.Enabled = False
        Me.TextBoxX5.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.TextBoxX5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.TextBoxX5.DisabledForeColor = System.Drawing.Color.Black
        Me.TextBoxX5.DisplayFormat = ""
        Me.TextBoxX5.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX5, Configuracion.EstiloTextBoxMonetario)
        Me.TextBoxX5.FocusHighlightEnabled = True
        Me.TextBoxX5.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.TextBoxX5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX5.Increment = 1.0R
        Me.TextBoxX5.Location = New System.Drawing.Point(582, 357)
        Me.TextBoxX5.MaxValue = 99999999.9999R
        Me.TextBoxX5.MinValue = 0R
        Me.TextBoxX5.Name = ""
        Me.TextBoxX5.Size = New System.Drawing.Size(85, 25)
        Me.TextBoxX5.TabIndex = 24
        Me.TextBoxX5.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrBúsquedaDocumento
        '
        Me.ctrBúsquedaDocumento.Activo = True
        Me.ctrBúsquedaDocumento.AutoSelectAll = True
        Me.ctrBúsquedaDocumento.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrBúsquedaDocumento.Border.Class = "TextBoxBorder"
        Me.ctrBúsquedaDocumento.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrBúsquedaDocumento.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrBúsquedaDocumento.ButtonCustom.Visible = True
        Me.ctrBúsquedaDocumento.ButtonCustom2.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrBúsquedaDocumento.ButtonCustom2.Visible = True
        Me.ctrBúsquedaDocumento.CanBeEmpty = False
        Me.ctrBúsquedaDocumento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrBúsquedaDocumento.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBúsquedaDocumento, Configuracion.EstiloTextBox)
        Me.ctrBúsquedaDocumento.FocusHighlightEnabled = True
        Me.ctrBúsquedaDocumento.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrBúsquedaDocumento.ForeColor = System.Drawing.Color.Black
        Me.ctrBúsquedaDocumento.HelpId = ""
        Me.ctrBúsquedaDocumento.Location = New System.Drawing.Point(124, 111)
        Me.ctrBúsquedaDocumento.MaxLength = 10
        Me.ctrBúsquedaDocumento.Name = ""
        Me.ctrBúsquedaDocumento.PreventEnterBeep = True
        Me.ctrBúsquedaDocumento.RegistroSeleccionado = Nothing
        Me.ctrBúsquedaDocumento.Size = New System.Drawing.Size(130, 25)
        Me.ctrBúsquedaDocumento.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrBúsquedaDocumento.SuperToolTipControl = Nothing
        Me.ctrBúsquedaDocumento.SuperToolTipField = ""
        Me.ctrBúsquedaDocumento.SuperToolTipHeader = ""
        Me.ctrBúsquedaDocumento.TabIndex = 9
        Me.ctrBúsquedaDocumento.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrBúsquedaDocumento.WatermarkText = ""
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ButtonX1, Configuracion.EstiloBotones)
        Me.ButtonX1.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.ButtonX1.Location = New System.Drawing.Point(808, 196)
        Me.ButtonX1.Name = "ctrBotonAgregar"
        Me.ButtonX1.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.ButtonX1.Size = New System.Drawing.Size(112, 23)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.Symbol = ""
        Me.ButtonX1.SymbolSize = 10.0!
        Me.ButtonX1.TabIndex = 21
        Me.ButtonX1.Text = "&Agregar a la lista"
        '
        'LabelX4
        '
        Me.LabelX4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, Configuracion.EtiquetaTotalFormulario)
        Me.LabelX4.Font = New System.Drawing.Font(Configuracion.Fuente, 12.75!)
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Intervalo = 500
        Me.LabelX4.Location = New System.Drawing.Point(606, 19)
        Me.LabelX4.Name = "ctrEtiquetaTotal"
        Me.LabelX4.Size = New System.Drawing.Size(314, 25)
        Me.LabelX4.SymbolSize = 15.0!
        Me.LabelX4.TabIndex = 1
        Me.LabelX4.Tag = ""
        Me.LabelX4.Text = "TOTAL:"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX4.Visible = False
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, Configuracion.EtiquetaEncabezadoFormulario)
        Me.LabelX6.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.LabelX6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6.Location = New System.Drawing.Point(25, 24)
        Me.LabelX6.Name = "LabelX4"
        Me.LabelX6.Size = New System.Drawing.Size(238, 18)
        Me.LabelX6.Symbol = ""
        Me.LabelX6.SymbolSize = 15.0!
        Me.LabelX6.TabIndex = 0
        Me.LabelX6.Tag = ""
        Me.LabelX6.Text = "ENCABEZADO"
        '
        'DateTimeInput1
        '
        Me.DateTimeInput1.AutoAdvance = True
        '
        '
        '
        Me.DateTimeInput1.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.DateTimeInput1.BackgroundStyle.Class = "DateTimeInputContainer"
        Me.DateTimeInput1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeInput1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTimeInput1.ButtonDropDown.Visible = True
        Me.DateTimeInput1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.DateTimeInput1.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.DateTimeInput1, Configuracion.EstiloTextBoxDesactivado)
        Me.DateTimeInput1.FocusHighlightEnabled = True
        Me.DateTimeInput1.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.DateTimeInput1.IsPopupCalendarOpen = False
        Me.DateTimeInput1.Location = New System.Drawing.Point(417, 109)
        '
        '
        '
        Me.DateTimeInput1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeInput1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeInput1.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimeInput1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeInput1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeInput1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeInput1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeInput1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeInput1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeInput1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeInput1.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.DateTimeInput1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeInput1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeInput1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeInput1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeInput1.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeInput1.Name = "DateTimeInput1"
        Me.DateTimeInput1.Size = New System.Drawing.Size(94, 25)
        Me.DateTimeInput1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTimeInput1.TabIndex = 11
        Me.DateTimeInput1.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.DateTimeInput1.WatermarkText = "Fecha"
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX8, Configuracion.EtiquetaFormulario)
        Me.LabelX8.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.LabelX8.Location = New System.Drawing.Point(334, 111)
        Me.LabelX8.Name = "LabelX5"
        Me.LabelX8.Size = New System.Drawing.Size(77, 18)
        Me.LabelX8.TabIndex = 10
        Me.LabelX8.Text = "Fecha: *"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, Configuracion.EtiquetaFormulario)
        Me.LabelX3.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(334, 80)
        Me.LabelX3.Name = "LabelX1"
        Me.LabelX3.Size = New System.Drawing.Size(77, 18)
        Me.LabelX3.TabIndex = 6
        Me.LabelX3.Text = "Ejecutivo: *"
        '
        'TextBoxX1
        '
        Me.TextBoxX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxX1.AutoSelectAll = True
        Me.TextBoxX1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxX1.Border.Class = "TextBoxBorder"
        Me.TextBoxX1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxX1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.TextBoxX1, Configuracion.EstiloTextBox)
        Me.TextBoxX1.FocusHighlightEnabled = True
        Me.TextBoxX1.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.TextBoxX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxX1.Location = New System.Drawing.Point(417, 80)
        Me.TextBoxX1.MaxLength = 100
        Me.TextBoxX1.Name = "txtEjecutivo"
        Me.TextBoxX1.PreventEnterBeep = True
        Me.TextBoxX1.ReadOnly = True
        Me.TextBoxX1.Size = New System.Drawing.Size(503, 25)
        Me.TextBoxX1.TabIndex = 7
        Me.TextBoxX1.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxX1.WatermarkText = "Ejecutivo"
        '
        'SpecialComboBoxX1
        '
        Me.SpecialComboBoxX1.AutoExpandOnFocus = True
        Me.SpecialComboBoxX1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.SpecialComboBoxX1.DisplayMember = "Nombre"
        Me.SpecialComboBoxX1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.SpecialComboBoxX1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.SpecialComboBoxX1, Configuracion.EstiloComboBoxDesactivadoVisible)
        Me.SpecialComboBoxX1.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.SpecialComboBoxX1.ForeColor = System.Drawing.Color.Black
        Me.SpecialComboBoxX1.FormattingEnabled = True
        Me.SpecialComboBoxX1.ItemHeight = 20
        Me.SpecialComboBoxX1.Location = New System.Drawing.Point(124, 48)
        Me.SpecialComboBoxX1.Name = "cbxListaPrecios"
        Me.SpecialComboBoxX1.Size = New System.Drawing.Size(223, 26)
        Me.SpecialComboBoxX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SpecialComboBoxX1.TabIndex = 3
        Me.SpecialComboBoxX1.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic)
        Me.SpecialComboBoxX1.WatermarkText = "Importador"
        '
        'ButtonX19
        '
        Me.ButtonX19.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ButtonX19, Configuracion.EtiquetaFormulario)
        Me.ButtonX19.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.ButtonX19.Location = New System.Drawing.Point(44, 110)
        Me.ButtonX19.Name = "ButtonX19"
        Me.ButtonX19.Size = New System.Drawing.Size(74, 18)
        Me.ButtonX19.TabIndex = 8
        Me.ButtonX19.Text = "Documento:"
        '
        'ButtonX12
        '
        Me.ButtonX12.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ButtonX12, Configuracion.EtiquetaFormulario)
        Me.ButtonX12.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.ButtonX12.Location = New System.Drawing.Point(44, 48)
        Me.ButtonX12.Name = "LabelX10"
        Me.ButtonX12.Size = New System.Drawing.Size(74, 18)
        Me.ButtonX12.TabIndex = 2
        Me.ButtonX12.Text = "Importador: *"
        '
        'ctrContenedorDetalleElementos
        '
        Me.ctrContenedorDetalleElementos.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrContenedorDetalleElementos.AllowExternalDrop = False
        Me.ctrContenedorDetalleElementos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrContenedorDetalleElementos.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ctrContenedorDetalleElementos.BackgroundStyle.Class = "TreeBorderKey"
        Me.ctrContenedorDetalleElementos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrContenedorDetalleElementos.CanDeleteWithSuprim = True
        Me.ctrContenedorDetalleElementos.CarpetaRegEdit = ""
        Me.ctrContenedorDetalleElementos.DoubleClickTogglesNode = False
        Me.ctrContenedorDetalleElementos.DragDropEnabled = False
        Me.ctrContenedorDetalleElementos.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrContenedorDetalleElementos, Configuracion.EstiloArbolProductosConImágen)
        Me.ctrContenedorDetalleElementos.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ctrContenedorDetalleElementos.ExpandWidth = 0
        Me.ctrContenedorDetalleElementos.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.ctrContenedorDetalleElementos.ForeColor = System.Drawing.Color.Black
        Me.ctrContenedorDetalleElementos.GridColumnLineResizeEnabled = True
        Me.ctrContenedorDetalleElementos.GridColumnLines = False
        Me.ctrContenedorDetalleElementos.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.ctrContenedorDetalleElementos.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrContenedorDetalleElementos.Location = New System.Drawing.Point(43, 225)
        Me.ctrContenedorDetalleElementos.Name = "ctrContenedorDetalleElementos"
        Me.ctrContenedorDetalleElementos.NodesConnector = Me.NodeConnector2
        Me.ctrContenedorDetalleElementos.NodeStyle = Me.ElementStyle1
        Me.ctrContenedorDetalleElementos.PathSeparator = ";"
        Me.ctrContenedorDetalleElementos.PermitirDuplicados = True
        Me.ctrContenedorDetalleElementos.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.HighlightCells
        Me.ctrContenedorDetalleElementos.Size = New System.Drawing.Size(877, 171)
        Me.ctrContenedorDetalleElementos.Styles.Add(Me.ElementStyle1)
        Me.ctrContenedorDetalleElementos.TabIndex = 22
        '
        'NodeConnector2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector2, Nothing)
        Me.NodeConnector2.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle1
        '
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrBúsquedaProductos
        '
        Me.ctrBúsquedaProductos.Activo = True
        Me.ctrBúsquedaProductos.AutoSelectAll = True
        Me.ctrBúsquedaProductos.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrBúsquedaProductos.Border.Class = "TextBoxBorder"
        Me.ctrBúsquedaProductos.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrBúsquedaProductos.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrBúsquedaProductos.ButtonCustom.Visible = True
        Me.ctrBúsquedaProductos.CanBeEmpty = False
        Me.ctrBúsquedaProductos.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrBúsquedaProductos.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBúsquedaProductos, Configuracion.EstiloTextBox)
        Me.ctrBúsquedaProductos.FocusHighlightEnabled = True
        Me.ctrBúsquedaProductos.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrBúsquedaProductos.ForeColor = System.Drawing.Color.Black
        Me.ctrBúsquedaProductos.HelpId = ""
        Me.ctrBúsquedaProductos.Location = New System.Drawing.Point(124, 192)
        Me.ctrBúsquedaProductos.MaxLength = 20
        Me.ctrBúsquedaProductos.Name = ""
        Me.ctrBúsquedaProductos.PreventEnterBeep = True
        Me.ctrBúsquedaProductos.RegistroSeleccionado = Nothing
        Me.ctrBúsquedaProductos.Size = New System.Drawing.Size(165, 25)
        Me.ctrBúsquedaProductos.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrBúsquedaProductos.SuperToolTipControl = Nothing
        Me.ctrBúsquedaProductos.SuperToolTipField = ""
        Me.ctrBúsquedaProductos.SuperToolTipHeader = ""
        Me.ctrBúsquedaProductos.TabIndex = 16
        Me.ctrBúsquedaProductos.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrBúsquedaProductos.WatermarkText = ""
        '
        'txtCostoOriginal
        '
        '
        '
        '
        Me.txtCostoOriginal.BackgroundStyle.Class = "TextBoxBorder"
        Me.txtCostoOriginal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCostoOriginal.ButtonCustom.Enabled = False
        Me.txtCostoOriginal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.txtCostoOriginal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txtCostoOriginal.DisplayFormat = "N0"
        Me.ctrEstiloProvider.SetEstilo(Me.txtCostoOriginal, Configuracion.EstiloTextBoxMonetario)
        Me.txtCostoOriginal.FocusHighlightEnabled = True
        Me.txtCostoOriginal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCostoOriginal.Increment = 1.0R
        Me.txtCostoOriginal.Location = New System.Drawing.Point(43, 192)
        Me.txtCostoOriginal.MaxValue = 999999.999R
        Me.txtCostoOriginal.MinValue = 0.001R
        Me.txtCostoOriginal.Name = "txtCostoOriginal"
        Me.txtCostoOriginal.Size = New System.Drawing.Size(75, 25)
        Me.txtCostoOriginal.TabIndex = 14
        Me.txtCostoOriginal.Value = 1.0R
        Me.txtCostoOriginal.WatermarkFont = New System.Drawing.Font(Configuracion.Fuente, 8.25!, System.Drawing.FontStyle.Italic)
        Me.txtCostoOriginal.WatermarkText = "Costo"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Configuracion.EtiquetaEncabezadoFormulario)
        Me.LabelX1.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(25, 142)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(205, 18)
        Me.LabelX1.Symbol = ""
        Me.LabelX1.SymbolSize = 15.0!
        Me.LabelX1.TabIndex = 12
        Me.LabelX1.Tag = ""
        Me.LabelX1.Text = "AGREGAR PRODUCTO"
        '
        'LabelX5
        '
        Me.LabelX5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, Configuracion.EtiquetaFormulario)
        Me.LabelX5.Font = New System.Drawing.Font(Configuracion.Fuente, 9.75!)
        Me.LabelX5.Location = New System.Drawing.Point(690, 170)
        Me.LabelX5.Name = "LabelX2"
        Me.LabelX5.Size = New System.Drawing.Size(73, 20)
        Me.LabelX5.TabIndex = 32
        Me.LabelX5.Text = "Devolución:"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX5.Visible = False
        '
        'CancelationRequest
        '
        Me.ctrEstiloProvider.SetEstilo(Me.CancelationRequest, Nothing)
        Me.CancelationRequest.UsarMismoProceso = True
        '
        'Ctrbtn_ReturnComprobante
        '
        Me.Ctrbtn_ReturnComprobante.AutoExpandOnClick = True
        Me.Ctrbtn_ReturnComprobante.BeginGroup = True
        Me.Ctrbtn_ReturnComprobante.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.Ctrbtn_ReturnComprobante.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.Ctrbtn_ReturnComprobante, Configuracion.EstiloToolbarBotones)
        Me.Ctrbtn_ReturnComprobante.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.Ctrbtn_ReturnComprobante.Name = "Ctrbtn_ReturnComprobante"
        Me.Ctrbtn_ReturnComprobante.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.Ctrbtn_ReturnComprobante.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
        Me.Ctrbtn_ReturnComprobante.SplitButton = True
        Me.Ctrbtn_ReturnComprobante.Symbol = ""
        Me.Ctrbtn_ReturnComprobante.SymbolSize = 10.0!
        Me.Ctrbtn_ReturnComprobante.Text = "&Cotizaciones"
        '
        'Ctrbtn_ReturnCotizacion
        '
        Me.ctrEstiloProvider.SetEstilo(Me.Ctrbtn_ReturnCotizacion, Configuracion.EstiloToolbarBotones)
        Me.Ctrbtn_ReturnCotizacion.Name = "Ctrbtn_ReturnCotizacion"
        Me.Ctrbtn_ReturnCotizacion.Symbol = ""
        Me.Ctrbtn_ReturnCotizacion.SymbolSize = 10.0!
        Me.Ctrbtn_ReturnCotizacion.Tag = "ctrToolItemCotizaciones"
        Me.Ctrbtn_ReturnCotizacion.Text = "&Remisiones"
        '
        'Ctrbtn_ReturnTicket
        '
        Me.ctrEstiloProvider.SetEstilo(Me.Ctrbtn_ReturnTicket, Configuracion.EstiloToolbarBotones)
        Me.Ctrbtn_ReturnTicket.Name = "Ctrbtn_ReturnTicket"
        Me.Ctrbtn_ReturnTicket.Symbol = ""
        Me.Ctrbtn_ReturnTicket.SymbolSize = 10.0!
        Me.Ctrbtn_ReturnTicket.Tag = "ctrToolItemTickets"
        Me.Ctrbtn_ReturnTicket.Text = "&Devoluciones"
        '
        'Btbtn_ReturnRemision
        '
        Me.ctrEstiloProvider.SetEstilo(Me.Btbtn_ReturnRemision, Configuracion.EstiloToolbarBotones)
        Me.Btbtn_ReturnRemision.Name = "Btbtn_ReturnRemision"
        Me.Btbtn_ReturnRemision.Symbol = ""
        Me.Btbtn_ReturnRemision.SymbolSize = 10.0!
        Me.Btbtn_ReturnRemision.Tag = ""
        Me.Btbtn_ReturnRemision.Text = "Remision"
        '
        'Ctrbtn_ReturnFactura
        '
        Me.ctrEstiloProvider.SetEstilo(Me.Ctrbtn_ReturnFactura, Configuracion.EstiloToolbarBotones)
        Me.Ctrbtn_ReturnFactura.Name = "Ctrbtn_ReturnFactura"
        Me.Ctrbtn_ReturnFactura.Symbol = ""
        Me.Ctrbtn_ReturnFactura.SymbolSize = 10.0!
        Me.Ctrbtn_ReturnFactura.Tag = "ctrToolItemFacturas"
        Me.Ctrbtn_ReturnFactura.Text = "&Facturas"
        '
        'Documentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(961, 581)
        Me.Controls.Add(Me.ShadowPanel1)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrBtnGuardar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImpoters"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ShadowPanel1, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ShadowPanel1.ResumeLayout(False)
        Me.ShadowPanel2.ResumeLayout(False)
        Me.ShadowPanel2.PerformLayout()
        CType(Me.TextBoxX4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxX6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxX7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxX5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeInput1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrContenedorDetalleElementos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCostoOriginal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
