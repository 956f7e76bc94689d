Namespace Formularios.Inventarios
Partial Class Movimientos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Movimientos))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.btnDetalleMenosTodos = New DevComponents.DotNetBar.ButtonX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.pnlHeader = New ZenriTor.Core.Forms.Controles.ShadowPanel
        Me.ntxtDiasVencimiento = New DevComponents.Editors.DoubleInput
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX
        Me.ntxtTipoCambio = New DevComponents.Editors.DoubleInput
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX
        Me.txtObserrvaciones = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.stxtRFC = New ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX
        Me.ShadowTotal = New ZenriTor.Core.Forms.Controles.FlashLabelX
        Me.ctrEtiquetaTotal = New DevComponents.DotNetBar.LabelX
        Me.dtFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX
        Me.txtFactura = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.cmbTipoRelacionCFDI = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Me.btnNuevaPartida = New DevComponents.DotNetBar.LabelX
        Me.btnEliminarPartida = New DevComponents.DotNetBar.LabelX
        Me.grdMovimientos = New ZenriTor.Core.Forms.Controles.CaptureGrid
        Me.AdvTree1 = New DevComponents.AdvTree.NodeConnector
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle
        Me.stxtProveedor = New ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Me.ntxtCantidad = New DevComponents.Editors.DoubleInput
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.hiloObtenerProducto = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.cmdAyudaInventarios = New DevComponents.DotNetBar.ButtonItem
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        CType(Me.ntxtDiasVencimiento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtTipoCambio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovimientos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtCantidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolBar, System.ComponentModel.Component), "")
        Me.ctrToolBar.Size = New System.Drawing.Size(870, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolItemSeradorTítuloIzquierdo, System.ComponentModel.Component), Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolItemDescription, System.ComponentModel.Component), "")
        Me.ctrToolItemDescription.Text = ""
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolItemSave, System.ComponentModel.Component), "")
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolItemClose, System.ComponentModel.Component), "")
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolItemNew, System.ComponentModel.Component), "")
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolItemEdit, System.ComponentModel.Component), "")
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolItemDelete, System.ComponentModel.Component), "")
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolItemSearch, System.ComponentModel.Component), "")
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolItemPrint, System.ComponentModel.Component), "")
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolItemSeradorTítuloDerecho, System.ComponentModel.Component), Nothing)
        '
        'ctrToolItemEspeciales
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrToolItemEspeciales, System.ComponentModel.Component), "")
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrStatusBar, System.ComponentModel.Component), "")
        Me.ctrStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdAyudaInventarios})
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 437)
        Me.ctrStatusBar.Size = New System.Drawing.Size(870, 31)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrStatusBarMessage, System.ComponentModel.Component), "")
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrStatusBarCaracteresDisponibles, System.ComponentModel.Component), "")
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrStatusBarProgreso, System.ComponentModel.Component), "")
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrStatusBarRegistro, System.ComponentModel.Component), "")
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrStatusBarArea1, System.ComponentModel.Component), "")
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrStatusBarArea2, System.ComponentModel.Component), "")
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrStatusBarArea3, System.ComponentModel.Component), "")
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrStatusBarArea4, System.ComponentModel.Component), "")
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrStatusBarArea5, System.ComponentModel.Component), "")
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrInformationBar, System.ComponentModel.Component), "")
        Me.ctrInformationBar.Size = New System.Drawing.Size(870, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.pnlHeader)
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrPanelWorkArea, System.ComponentModel.Component), "")
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(870, 298)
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
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrAviso, System.ComponentModel.Component), Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrSuperTooltip, System.ComponentModel.Component), "")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrInformationItemTítulo, System.ComponentModel.Component), "")
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = ""
        Me.ctrInformationItemTítulo.Width = 300
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrInformationItemDescripción, System.ComponentModel.Component), "")
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.ENT_Home_24
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.LabelX12)
        Me.PanelEx1.Controls.Add(Me.ButtonX2)
        Me.PanelEx1.Controls.Add(Me.btnDetalleMenosTodos)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(CType(Me.PanelEx1, System.ComponentModel.Component), "")
        Me.PanelEx1.Location = New System.Drawing.Point(0, 394)
        Me.PanelEx1.Name = ""
        Me.PanelEx1.Size = New System.Drawing.Size(870, 43)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.Etched
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 1
        '
        'LabelX12
        '
        Me.LabelX12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.LabelX12, System.ComponentModel.Component), "")
        Me.LabelX12.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX12.Location = New System.Drawing.Point(10, 10)
        Me.LabelX12.Name = ""
        Me.LabelX12.Size = New System.Drawing.Size(366, 23)
        Me.LabelX12.Symbol = ""
        Me.LabelX12.SymbolSize = 13.0!
        Me.LabelX12.TabIndex = 5
        Me.LabelX12.Text = ""
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ButtonX2, System.ComponentModel.Component), "")
        Me.ButtonX2.Location = New System.Drawing.Point(773, 11)
        Me.ButtonX2.Name = ""
        Me.ButtonX2.Size = New System.Drawing.Size(85, 23)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.Symbol = ""
        Me.ButtonX2.SymbolSize = 10.0!
        Me.ButtonX2.TabIndex = 2
        Me.ButtonX2.Text = ""
        '
        'btnDetalleMenosTodos
        '
        Me.btnDetalleMenosTodos.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDetalleMenosTodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDetalleMenosTodos.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(CType(Me.btnDetalleMenosTodos, System.ComponentModel.Component), "")
        Me.btnDetalleMenosTodos.Location = New System.Drawing.Point(672, 11)
        Me.btnDetalleMenosTodos.Name = ""
        Me.btnDetalleMenosTodos.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.btnDetalleMenosTodos.Size = New System.Drawing.Size(95, 23)
        Me.btnDetalleMenosTodos.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnDetalleMenosTodos.Symbol = ""
        Me.btnDetalleMenosTodos.SymbolSize = 10.0!
        Me.btnDetalleMenosTodos.TabIndex = 1
        Me.btnDetalleMenosTodos.Text = ""
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.LabelX1, System.ComponentModel.Component), "")
        Me.LabelX1.Location = New System.Drawing.Point(124, 149)
        Me.LabelX1.Name = ""
        Me.LabelX1.Size = New System.Drawing.Size(50, 20)
        Me.LabelX1.TabIndex = 13
        Me.LabelX1.Text = ""
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.LabelX2, System.ComponentModel.Component), "")
        Me.LabelX2.Location = New System.Drawing.Point(43, 149)
        Me.LabelX2.Name = ""
        Me.LabelX2.Size = New System.Drawing.Size(57, 20)
        Me.LabelX2.TabIndex = 11
        Me.LabelX2.Text = ""
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.ntxtDiasVencimiento)
        Me.pnlHeader.Controls.Add(Me.LabelX16)
        Me.pnlHeader.Controls.Add(Me.ntxtTipoCambio)
        Me.pnlHeader.Controls.Add(Me.LabelX15)
        Me.pnlHeader.Controls.Add(Me.LabelX17)
        Me.pnlHeader.Controls.Add(Me.txtObserrvaciones)
        Me.pnlHeader.Controls.Add(Me.stxtRFC)
        Me.pnlHeader.Controls.Add(Me.ButtonX3)
        Me.pnlHeader.Controls.Add(Me.ShadowTotal)
        Me.pnlHeader.Controls.Add(Me.ctrEtiquetaTotal)
        Me.pnlHeader.Controls.Add(Me.dtFecha)
        Me.pnlHeader.Controls.Add(Me.LabelX7)
        Me.pnlHeader.Controls.Add(Me.LabelX14)
        Me.pnlHeader.Controls.Add(Me.txtFactura)
        Me.pnlHeader.Controls.Add(Me.cmbTipoRelacionCFDI)
        Me.pnlHeader.Controls.Add(Me.btnNuevaPartida)
        Me.pnlHeader.Controls.Add(Me.btnEliminarPartida)
        Me.pnlHeader.Controls.Add(Me.grdMovimientos)
        Me.pnlHeader.Controls.Add(Me.stxtProveedor)
        Me.pnlHeader.Controls.Add(Me.ntxtCantidad)
        Me.pnlHeader.Controls.Add(Me.LabelX1)
        Me.pnlHeader.Controls.Add(Me.LabelX8)
        Me.pnlHeader.Controls.Add(Me.LabelX2)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeader.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Principal
        Me.pnlHeader.EfectoBorderColor = System.Drawing.Color.Silver
        Me.pnlHeader.EfectoCentralColor = System.Drawing.Color.White
        Me.pnlHeader.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(CType(Me.pnlHeader, System.ComponentModel.Component), "")
        Me.pnlHeader.Location = New System.Drawing.Point(5, 5)
        Me.pnlHeader.Name = ""
        Me.pnlHeader.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlHeader.Size = New System.Drawing.Size(860, 288)
        Me.pnlHeader.TabIndex = 0
        '
        'ntxtDiasVencimiento
        '
        Me.ntxtDiasVencimiento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ntxtDiasVencimiento.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ntxtDiasVencimiento.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ntxtDiasVencimiento.ButtonCustom.Enabled = False
        Me.ntxtDiasVencimiento.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F10
        Me.ntxtDiasVencimiento.ButtonCustom.Visible = True
        '
        '
        '
        Me.ntxtDiasVencimiento.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ntxtDiasVencimiento.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ntxtDiasVencimiento.DisplayFormat = ""
        Me.ntxtDiasVencimiento.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ntxtDiasVencimiento, System.ComponentModel.Component), "")
        Me.ntxtDiasVencimiento.FocusHighlightEnabled = True
        Me.ntxtDiasVencimiento.Font = New System.Drawing.Font("", 9.75!)
        Me.ntxtDiasVencimiento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ntxtDiasVencimiento.Increment = 1.0R
        Me.ntxtDiasVencimiento.Location = New System.Drawing.Point(604, 175)
        Me.ntxtDiasVencimiento.MaxValue = 99999999.9999R
        Me.ntxtDiasVencimiento.MinValue = 0R
        Me.ntxtDiasVencimiento.Name = ""
        Me.ntxtDiasVencimiento.Size = New System.Drawing.Size(102, 25)
        Me.ntxtDiasVencimiento.TabIndex = 35
        Me.ntxtDiasVencimiento.Visible = False
        Me.ntxtDiasVencimiento.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'LabelX16
        '
        Me.LabelX16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.LabelX16, System.ComponentModel.Component), "")
        Me.LabelX16.Font = New System.Drawing.Font("", 9.75!)
        Me.LabelX16.Location = New System.Drawing.Point(604, 153)
        Me.LabelX16.Name = ""
        Me.LabelX16.Size = New System.Drawing.Size(73, 20)
        Me.LabelX16.TabIndex = 34
        Me.LabelX16.Text = ""
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX16.Visible = False
        '
        'ntxtTipoCambio
        '
        Me.ntxtTipoCambio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ntxtTipoCambio.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ntxtTipoCambio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ntxtTipoCambio.ButtonCustom.Enabled = False
        '
        '
        '
        Me.ntxtTipoCambio.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ntxtTipoCambio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ntxtTipoCambio.DisplayFormat = ""
        Me.ntxtTipoCambio.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ntxtTipoCambio, System.ComponentModel.Component), "")
        Me.ntxtTipoCambio.FocusHighlightEnabled = True
        Me.ntxtTipoCambio.Font = New System.Drawing.Font("", 9.75!)
        Me.ntxtTipoCambio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ntxtTipoCambio.Increment = 1.0R
        Me.ntxtTipoCambio.Location = New System.Drawing.Point(496, 175)
        Me.ntxtTipoCambio.MaxValue = 99999999.9999R
        Me.ntxtTipoCambio.MinValue = 0R
        Me.ntxtTipoCambio.Name = ""
        Me.ntxtTipoCambio.Size = New System.Drawing.Size(102, 25)
        Me.ntxtTipoCambio.TabIndex = 18
        Me.ntxtTipoCambio.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'LabelX15
        '
        Me.LabelX15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.LabelX15, System.ComponentModel.Component), "")
        Me.LabelX15.Font = New System.Drawing.Font("", 9.75!)
        Me.LabelX15.Location = New System.Drawing.Point(496, 153)
        Me.LabelX15.Name = ""
        Me.LabelX15.Size = New System.Drawing.Size(102, 18)
        Me.LabelX15.TabIndex = 17
        Me.LabelX15.Text = ""
        '
        'LabelX17
        '
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.LabelX17, System.ComponentModel.Component), "")
        Me.LabelX17.Font = New System.Drawing.Font("", 9.75!)
        Me.LabelX17.Location = New System.Drawing.Point(295, 151)
        Me.LabelX17.Name = ""
        Me.LabelX17.Size = New System.Drawing.Size(85, 18)
        Me.LabelX17.TabIndex = 15
        Me.LabelX17.Text = ""
        '
        'txtObserrvaciones
        '
        Me.txtObserrvaciones.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObserrvaciones.AutoSelectAll = True
        Me.txtObserrvaciones.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtObserrvaciones.Border.Class = "CustomBorder"
        Me.txtObserrvaciones.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtObserrvaciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObserrvaciones.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(CType(Me.txtObserrvaciones, System.ComponentModel.Component), "")
        Me.txtObserrvaciones.FocusHighlightEnabled = True
        Me.txtObserrvaciones.Font = New System.Drawing.Font("", 9.75!)
        Me.txtObserrvaciones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtObserrvaciones.Location = New System.Drawing.Point(295, 175)
        Me.txtObserrvaciones.MaxLength = 100
        Me.txtObserrvaciones.Name = ""
        Me.txtObserrvaciones.PreventEnterBeep = True
        Me.txtObserrvaciones.ReadOnly = True
        Me.txtObserrvaciones.Size = New System.Drawing.Size(195, 25)
        Me.txtObserrvaciones.TabIndex = 16
        Me.txtObserrvaciones.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObserrvaciones.WatermarkText = ""
        '
        'stxtRFC
        '
        Me.stxtRFC.Activo = True
        Me.stxtRFC.AutoSelectAll = True
        Me.stxtRFC.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.stxtRFC.Border.Class = "CustomBorder"
        Me.stxtRFC.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.stxtRFC.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.stxtRFC.ButtonCustom.Visible = True
        Me.stxtRFC.ButtonCustom2.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.stxtRFC.ButtonCustom2.Visible = True
        Me.stxtRFC.CanBeEmpty = False
        Me.stxtRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.stxtRFC.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(CType(Me.stxtRFC, System.ComponentModel.Component), "")
        Me.stxtRFC.FocusHighlightEnabled = True
        Me.stxtRFC.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stxtRFC.ForeColor = System.Drawing.Color.Black
        Me.stxtRFC.HelpId = ""
        Me.stxtRFC.Location = New System.Drawing.Point(91, 81)
        Me.stxtRFC.MaxLength = 10
        Me.stxtRFC.Name = ""
        Me.stxtRFC.PreventEnterBeep = True
        Me.stxtRFC.RegistroSeleccionado = Nothing
        Me.stxtRFC.Size = New System.Drawing.Size(130, 25)
        Me.stxtRFC.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.stxtRFC.SuperToolTipControl = Nothing
        Me.stxtRFC.SuperToolTipField = ""
        Me.stxtRFC.SuperToolTipHeader = ""
        Me.stxtRFC.TabIndex = 5
        Me.stxtRFC.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stxtRFC.WatermarkText = ""
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ButtonX3, System.ComponentModel.Component), "")
        Me.ButtonX3.Font = New System.Drawing.Font("", 9.75!)
        Me.ButtonX3.Location = New System.Drawing.Point(717, 177)
        Me.ButtonX3.Name = ""
        Me.ButtonX3.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.ButtonX3.Size = New System.Drawing.Size(112, 23)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.Symbol = ""
        Me.ButtonX3.SymbolSize = 10.0!
        Me.ButtonX3.TabIndex = 19
        Me.ButtonX3.Text = ""
        '
        'ShadowTotal
        '
        Me.ShadowTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShadowTotal.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ShadowTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ShadowTotal, System.ComponentModel.Component), "")
        Me.ShadowTotal.Font = New System.Drawing.Font("", 12.75!)
        Me.ShadowTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShadowTotal.Intervalo = 500
        Me.ShadowTotal.Location = New System.Drawing.Point(515, 19)
        Me.ShadowTotal.Name = ""
        Me.ShadowTotal.Size = New System.Drawing.Size(314, 25)
        Me.ShadowTotal.SymbolSize = 15.0!
        Me.ShadowTotal.TabIndex = 1
        Me.ShadowTotal.Tag = ""
        Me.ShadowTotal.Text = ""
        Me.ShadowTotal.TextAlignment = System.Drawing.StringAlignment.Far
        Me.ShadowTotal.Visible = False
        '
        'ctrEtiquetaTotal
        '
        Me.ctrEtiquetaTotal.BackColor = System.Drawing.Color.Transparent
        Me.ctrEtiquetaTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ctrEtiquetaTotal, System.ComponentModel.Component), "")
        Me.ctrEtiquetaTotal.Font = New System.Drawing.Font("", 9.75!)
        Me.ctrEtiquetaTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrEtiquetaTotal.Location = New System.Drawing.Point(25, 24)
        Me.ctrEtiquetaTotal.Name = ""
        Me.ctrEtiquetaTotal.Size = New System.Drawing.Size(238, 18)
        Me.ctrEtiquetaTotal.Symbol = ""
        Me.ctrEtiquetaTotal.SymbolSize = 15.0!
        Me.ctrEtiquetaTotal.TabIndex = 0
        Me.ctrEtiquetaTotal.Tag = ""
        Me.ctrEtiquetaTotal.Text = ""
        '
        'dtFecha
        '
        Me.dtFecha.AutoAdvance = True
        '
        '
        '
        Me.dtFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.dtFecha.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.dtFecha.ButtonDropDown.Visible = True
        Me.dtFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.dtFecha.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(CType(Me.dtFecha, System.ComponentModel.Component), "")
        Me.dtFecha.FocusHighlightEnabled = True
        Me.dtFecha.Font = New System.Drawing.Font("", 9.75!)
        Me.dtFecha.IsPopupCalendarOpen = False
        Me.dtFecha.Location = New System.Drawing.Point(417, 79)
        '
        '
        '
        Me.dtFecha.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtFecha.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtFecha.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtFecha.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtFecha.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtFecha.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtFecha.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtFecha.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtFecha.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtFecha.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtFecha.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtFecha.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtFecha.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtFecha.MonthCalendar.TodayButtonVisible = True
        Me.dtFecha.Name = ""
        Me.dtFecha.Size = New System.Drawing.Size(94, 25)
        Me.dtFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtFecha.TabIndex = 9
        Me.dtFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.dtFecha.WatermarkText = ""
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.LabelX7, System.ComponentModel.Component), "")
        Me.LabelX7.Font = New System.Drawing.Font("", 9.75!)
        Me.LabelX7.Location = New System.Drawing.Point(334, 81)
        Me.LabelX7.Name = ""
        Me.LabelX7.Size = New System.Drawing.Size(77, 18)
        Me.LabelX7.TabIndex = 8
        Me.LabelX7.Text = ""
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.LabelX14, System.ComponentModel.Component), "")
        Me.LabelX14.Font = New System.Drawing.Font("", 9.75!)
        Me.LabelX14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX14.Location = New System.Drawing.Point(334, 48)
        Me.LabelX14.Name = ""
        Me.LabelX14.Size = New System.Drawing.Size(77, 18)
        Me.LabelX14.TabIndex = 6
        Me.LabelX14.Text = ""
        '
        'txtFactura
        '
        Me.txtFactura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFactura.AutoSelectAll = True
        Me.txtFactura.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtFactura.Border.Class = "CustomBorder"
        Me.txtFactura.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtFactura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFactura.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(CType(Me.txtFactura, System.ComponentModel.Component), "")
        Me.txtFactura.FocusHighlightEnabled = True
        Me.txtFactura.Font = New System.Drawing.Font("", 9.75!)
        Me.txtFactura.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFactura.Location = New System.Drawing.Point(417, 48)
        Me.txtFactura.MaxLength = 100
        Me.txtFactura.Name = ""
        Me.txtFactura.PreventEnterBeep = True
        Me.txtFactura.Size = New System.Drawing.Size(412, 25)
        Me.txtFactura.TabIndex = 7
        Me.txtFactura.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactura.WatermarkText = ""
        '
        'cmbTipoRelacionCFDI
        '
        Me.cmbTipoRelacionCFDI.AutoExpandOnFocus = True
        Me.cmbTipoRelacionCFDI.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.cmbTipoRelacionCFDI.DisplayMember = ""
        Me.cmbTipoRelacionCFDI.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbTipoRelacionCFDI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(CType(Me.cmbTipoRelacionCFDI, System.ComponentModel.Component), "")
        Me.cmbTipoRelacionCFDI.Font = New System.Drawing.Font("", 9.75!)
        Me.cmbTipoRelacionCFDI.ForeColor = System.Drawing.Color.Black
        Me.cmbTipoRelacionCFDI.FormattingEnabled = True
        Me.cmbTipoRelacionCFDI.ItemHeight = 20
        Me.cmbTipoRelacionCFDI.Location = New System.Drawing.Point(91, 48)
        Me.cmbTipoRelacionCFDI.Name = ""
        Me.cmbTipoRelacionCFDI.Size = New System.Drawing.Size(223, 26)
        Me.cmbTipoRelacionCFDI.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbTipoRelacionCFDI.TabIndex = 3
        Me.cmbTipoRelacionCFDI.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
        Me.cmbTipoRelacionCFDI.WatermarkText = ""
        '
        'btnNuevaPartida
        '
        Me.btnNuevaPartida.BackColor = System.Drawing.Color.Transparent
        Me.btnNuevaPartida.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.btnNuevaPartida, System.ComponentModel.Component), "")
        Me.btnNuevaPartida.Font = New System.Drawing.Font("", 9.75!)
        Me.btnNuevaPartida.Location = New System.Drawing.Point(44, 80)
        Me.btnNuevaPartida.Name = ""
        Me.btnNuevaPartida.Size = New System.Drawing.Size(41, 18)
        Me.btnNuevaPartida.TabIndex = 4
        Me.btnNuevaPartida.Text = ""
        '
        'btnEliminarPartida
        '
        Me.btnEliminarPartida.BackColor = System.Drawing.Color.Transparent
        Me.btnEliminarPartida.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.btnEliminarPartida, System.ComponentModel.Component), "")
        Me.btnEliminarPartida.Font = New System.Drawing.Font("", 9.75!)
        Me.btnEliminarPartida.Location = New System.Drawing.Point(44, 48)
        Me.btnEliminarPartida.Name = ""
        Me.btnEliminarPartida.Size = New System.Drawing.Size(41, 18)
        Me.btnEliminarPartida.TabIndex = 2
        Me.btnEliminarPartida.Text = ""
        '
        'grdMovimientos
        '
        Me.grdMovimientos.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.grdMovimientos.AllowExternalDrop = False
        Me.grdMovimientos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovimientos.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.grdMovimientos.BackgroundStyle.Class = "TreeBorderKey"
        Me.grdMovimientos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grdMovimientos.CanDeleteWithSuprim = True
        Me.grdMovimientos.CarpetaRegEdit = ""
        Me.grdMovimientos.DoubleClickTogglesNode = False
        Me.grdMovimientos.DragDropEnabled = False
        Me.grdMovimientos.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(CType(Me.grdMovimientos, System.ComponentModel.Component), "")
        Me.grdMovimientos.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.grdMovimientos.ExpandWidth = 0
        Me.grdMovimientos.Font = New System.Drawing.Font("", 9.75!)
        Me.grdMovimientos.ForeColor = System.Drawing.Color.Black
        Me.grdMovimientos.GridColumnLineResizeEnabled = True
        Me.grdMovimientos.GridColumnLines = False
        Me.grdMovimientos.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.grdMovimientos.LicenseKey = ""
        Me.grdMovimientos.Location = New System.Drawing.Point(43, 207)
        Me.grdMovimientos.Name = ""
        Me.grdMovimientos.NodesConnector = Me.AdvTree1
        Me.grdMovimientos.NodeStyle = Me.ElementStyle1
        Me.grdMovimientos.PathSeparator = ""
        Me.grdMovimientos.PermitirDuplicados = True
        Me.grdMovimientos.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.None
        Me.grdMovimientos.Size = New System.Drawing.Size(786, 58)
        Me.grdMovimientos.Styles.Add(Me.ElementStyle1)
        Me.grdMovimientos.TabIndex = 20
        Me.grdMovimientos.Text = ""
        '
        'AdvTree1
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.AdvTree1, System.ComponentModel.Component), Nothing)
        Me.AdvTree1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle1
        '
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Name = ""
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        '
        'stxtProveedor
        '
        Me.stxtProveedor.Activo = True
        Me.stxtProveedor.AutoSelectAll = True
        Me.stxtProveedor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.stxtProveedor.Border.Class = "CustomBorder"
        Me.stxtProveedor.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.stxtProveedor.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.stxtProveedor.ButtonCustom.Visible = True
        Me.stxtProveedor.CanBeEmpty = False
        Me.stxtProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.stxtProveedor.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(CType(Me.stxtProveedor, System.ComponentModel.Component), "")
        Me.stxtProveedor.FocusHighlightEnabled = True
        Me.stxtProveedor.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stxtProveedor.ForeColor = System.Drawing.Color.Black
        Me.stxtProveedor.HelpId = ""
        Me.stxtProveedor.Location = New System.Drawing.Point(124, 175)
        Me.stxtProveedor.MaxLength = 20
        Me.stxtProveedor.Name = ""
        Me.stxtProveedor.PreventEnterBeep = True
        Me.stxtProveedor.RegistroSeleccionado = Nothing
        Me.stxtProveedor.Size = New System.Drawing.Size(165, 25)
        Me.stxtProveedor.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.stxtProveedor.SuperToolTipControl = Nothing
        Me.stxtProveedor.SuperToolTipField = ""
        Me.stxtProveedor.SuperToolTipHeader = ""
        Me.stxtProveedor.TabIndex = 14
        Me.stxtProveedor.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stxtProveedor.WatermarkText = ""
        '
        'ntxtCantidad
        '
        '
        '
        '
        Me.ntxtCantidad.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ntxtCantidad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ntxtCantidad.ButtonCustom.Enabled = False
        '
        '
        '
        Me.ntxtCantidad.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ntxtCantidad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ntxtCantidad.DisplayFormat = ""
        Me.ctrEstiloProvider.SetEstilo(CType(Me.ntxtCantidad, System.ComponentModel.Component), "")
        Me.ntxtCantidad.FocusHighlightEnabled = True
        Me.ntxtCantidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ntxtCantidad.Increment = 1.0R
        Me.ntxtCantidad.Location = New System.Drawing.Point(43, 175)
        Me.ntxtCantidad.MaxValue = 999999.999R
        Me.ntxtCantidad.MinValue = 0.001R
        Me.ntxtCantidad.Name = ""
        Me.ntxtCantidad.Size = New System.Drawing.Size(75, 25)
        Me.ntxtCantidad.TabIndex = 12
        Me.ntxtCantidad.Value = 1.0R
        Me.ntxtCantidad.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ntxtCantidad.WatermarkText = ""
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(CType(Me.LabelX8, System.ComponentModel.Component), "")
        Me.LabelX8.Font = New System.Drawing.Font("", 9.75!)
        Me.LabelX8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX8.Location = New System.Drawing.Point(25, 125)
        Me.LabelX8.Name = ""
        Me.LabelX8.Size = New System.Drawing.Size(205, 18)
        Me.LabelX8.Symbol = ""
        Me.LabelX8.SymbolSize = 15.0!
        Me.LabelX8.TabIndex = 10
        Me.LabelX8.Tag = ""
        Me.LabelX8.Text = ""
        '
        'cmsMovimientos_MenuOffice
        '
        Me.ctrEstiloProvider.SetEstilo(CType(Me.cmsMovimientos_MenuOffice, System.ComponentModel.Component), Nothing)
        Me.cmsMovimientos_MenuOffice.UsarMismoProceso = True
        '
        'cmdAyudaInventarios
        '
        Me.cmdAyudaInventarios.AutoExpandOnClick = True
        Me.cmdAyudaInventarios.BeginGroup = True
        Me.cmdAyudaInventarios.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdAyudaInventarios.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(CType(Me.cmdAyudaInventarios, System.ComponentModel.Component), "")
        Me.cmdAyudaInventarios.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.cmdAyudaInventarios.Name = ""
        Me.cmdAyudaInventarios.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.cmdAyudaInventarios.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
        Me.cmdAyudaInventarios.SplitButton = True
        Me.cmdAyudaInventarios.Symbol = ""
        Me.cmdAyudaInventarios.SymbolSize = 10.0!
        Me.cmdAyudaInventarios.Text = ""
        '
        'Movimientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(""), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(870, 468)
        Me.Controls.Add(Me.PanelEx1)
        Me.ctrEstiloProvider.SetEstilo(CType(Me, System.ComponentModel.Component), Nothing)
        Me.F10Botón = Me.btnDetalleMenosTodos
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject(""), System.Drawing.Icon)
        Me.Name = ""
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.PanelEx1, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.ntxtDiasVencimiento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtTipoCambio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFecha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMovimientos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtCantidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
