Namespace Formularios.Ventas
Partial Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(Documentos))
        Me.ShadowPanel2 = New DevComponents.DotNetBar.PanelEx()
        Me.btnInfo = New DevComponents.DotNetBar.LabelX()
        Me.btnClose = New DevComponents.DotNetBar.ButtonX()
        Me.btnEdit = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX34 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX33 = New DevComponents.DotNetBar.LabelX()
        Me.ShadowPanel20 = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.yySuma1 = New DevComponents.Editors.DoubleInput()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.xxSuma1 = New DevComponents.Editors.DoubleInput()
        Me.btnOrdenar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.yyTipoCambio = New DevComponents.Editors.DoubleInput()
        Me.yyTotalDescuento = New DevComponents.Editors.DoubleInput()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.zzPersonal = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtPersonal = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.yyTotal = New DevComponents.Editors.DoubleInput()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.xxTipoCambio = New DevComponents.Editors.DoubleInput()
        Me.LabelX32 = New DevComponents.DotNetBar.LabelX()
        Me.yySubTotal = New DevComponents.Editors.DoubleInput()
        Me.zzCliente = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.btnFiltrarCliente = New DevComponents.DotNetBar.ButtonX()
        Me.ctrFłashLabelX1 = New ZenriTor.Core.Forms.Controles.FlashLabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.dtpFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.ShadowPanel1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.PageHeader = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX228 = New DevComponents.DotNetBar.LabelX()
        Me.DetailDocuments = New ZenriTor.Core.Forms.Controles.CaptureGrid()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.zzDeclaranteElectronico = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.xxObservaciones = New DevComponents.Editors.DoubleInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.backgroundworkerSearch = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.popupItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.buttonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.PopupItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.popupItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.PopupItem3 = New DevComponents.DotNetBar.ButtonItem()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ShadowPanel2.SuspendLayout()
        Me.ShadowPanel20.SuspendLayout()
        CType(Me.yySuma1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xxSuma1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.yyTipoCambio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.yyTotalDescuento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.yyTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xxTipoCambio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.yySubTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xxObservaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'ctrToolBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "ToolBar")
        Me.ctrToolBar.Size = New System.Drawing.Size(940, 56)
        'ctrToolItemSeradorTítuloIzquierdo
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        'ctrToolItemDescription
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "Description")
        Me.ctrToolItemDescription.Text = My.Resources.Scripting.NOCONTROL_70
        'ctrToolItemSave
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "BarButton")
        Me.ctrToolItemSave.Visible = False
        'ctrToolItemClose
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "BarButton")
        Me.ctrToolItemClose.Visible = False
        'ctrToolItemNew
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "BarButton")
        Me.ctrToolItemNew.Visible = False
        'ctrToolItemEdit
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "BarButton")
        Me.ctrToolItemEdit.Visible = False
        'ctrToolItemDelete
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "BarButton")
        'ctrToolItemSearch
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "BarButton")
        Me.ctrToolItemSearch.Visible = False
        'ctrToolItemPrint
        Me.ctrToolItemPrint.AutoExpandOnClick = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "BarButton")
        Me.ctrToolItemPrint.SplitButton = True
        Me.ctrToolItemPrint.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.PopupItem3, Me.PopupItem1, Me.popupItem4, Me.buttonItem1})
        Me.ctrToolItemPrint.Symbol = My.Resources.Elektra24.Prt16
        Me.ctrToolItemPrint.Text = My.Resources.Scripting.NOCONTROL_69
        'ctrToolItemSeradorTítuloDerecho
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        'ctrStatusBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "StatusBar")
        Me.ctrStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.popupItem2})
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 495)
        Me.ctrStatusBar.Size = New System.Drawing.Size(940, 31)
        'ctrStatusBarMessage
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "StatusBarItem")
        Me.ctrStatusBarMessage.Image = Nothing
        'ctrStatusBarCaracteresDisponibles
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "StatusBarItem")
        'ctrStatusBarProgreso
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "StatusBarProgress")
        'ctrStatusBarRegistro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "StatusBarItem")
        'ctrStatusBarArea1
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "StatusBarItem")
        Me.ctrStatusBarArea1.Text = My.Resources.Scripting.NOCONTROL_00
        'ctrStatusBarArea2
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "StatusBarItem")
        'ctrStatusBarArea3
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "StatusBarItem")
        'ctrStatusBarArea4
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "StatusBarItem")
        'ctrStatusBarArea5
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "StatusBarItem")
        'ctrInformationBar
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "InformationBar")
        Me.ctrInformationBar.Size = New System.Drawing.Size(940, 40)
        'ctrPanelWorkArea
        Me.ctrPanelWorkArea.Controls.Add(Me.ShadowPanel20)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "WorkArea")
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(940, 356)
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
        'ctrAviso
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(326, 56)
        'ctrSuperTooltip
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "SuperTooltip")
        'ctrInformationItemTítulo
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "InformationTitle")
        Me.ctrInformationItemTítulo.Symbol = My.Resources.Elektra24.Comment24
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = My.Resources.Scripting.NOCONTROL_08
        Me.ctrInformationItemTítulo.Width = 300
        'ctrInformationItemDescripción
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "Description")
        Me.ctrInformationItemDescripción.Image = My.Resources.Cross
        'ShadowPanel2
        Me.ShadowPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.ShadowPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ShadowPanel2.Controls.Add(Me.btnInfo)
        Me.ShadowPanel2.Controls.Add(Me.btnClose)
        Me.ShadowPanel2.Controls.Add(Me.btnEdit)
        Me.ShadowPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.ShadowPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ShadowPanel2, "(ND)")
        Me.ShadowPanel2.Location = New System.Drawing.Point(0, 452)
        Me.ShadowPanel2.Name = "ShadowPanel2"
        Me.ShadowPanel2.Size = New System.Drawing.Size(940, 43)
        Me.ShadowPanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ShadowPanel2.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ShadowPanel2.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ShadowPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.Etched
        Me.ShadowPanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ShadowPanel2.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ShadowPanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ShadowPanel2.Style.GradientAngle = 90
        Me.ShadowPanel2.TabIndex = 1
        'btnInfo
        Me.btnInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.btnInfo, "InfoLabel")
        Me.btnInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInfo.Location = New System.Drawing.Point(10, 10)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(382, 23)
        Me.btnInfo.Symbol = "59999"
        Me.btnInfo.SymbolSize = 13.0!
        Me.btnInfo.TabIndex = 5
        Me.btnInfo.Text = My.Resources.Scripting.NOCONTROL_50
        'btnClose
        Me.btnClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.btnClose, "Button")
        Me.btnClose.Location = New System.Drawing.Point(843, 11)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 23)
        Me.btnClose.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnClose.Symbol = ""
        Me.btnClose.SymbolSize = 10.0!
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = My.Resources.Scripting.NOCONTROL_18
        'btnEdit
        Me.btnEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.btnEdit, "Button")
        Me.btnEdit.Location = New System.Drawing.Point(742, 11)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.btnEdit.Size = New System.Drawing.Size(95, 23)
        Me.btnEdit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnEdit.Symbol = ""
        Me.btnEdit.SymbolSize = 10.0!
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = My.Resources.Scripting.NOCONTROL_13
        'LabelX34
        Me.LabelX34.AutoSize = True
        Me.LabelX34.BackColor = System.Drawing.Color.Transparent
        Me.LabelX34.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX34, "HeightFixed")
        Me.LabelX34.Location = New System.Drawing.Point(124, 166)
        Me.LabelX34.Name = "LabelX34"
        Me.LabelX34.Size = New System.Drawing.Size(50, 20)
        Me.LabelX34.TabIndex = 15
        Me.LabelX34.Text = My.Resources.Scripting.NOCONTROL_79
        'LabelX33
        Me.LabelX33.AutoSize = True
        Me.LabelX33.BackColor = System.Drawing.Color.Transparent
        Me.LabelX33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX33, "HeightFixed")
        Me.LabelX33.Location = New System.Drawing.Point(43, 166)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.Size = New System.Drawing.Size(57, 20)
        Me.LabelX33.TabIndex = 13
        Me.LabelX33.Text = My.Resources.Scripting.NOCONTROL_43
        'ShadowPanel20
        Me.ShadowPanel20.Controls.Add(Me.LabelX23)
        Me.ShadowPanel20.Controls.Add(Me.yySuma1)
        Me.ShadowPanel20.Controls.Add(Me.LabelX24)
        Me.ShadowPanel20.Controls.Add(Me.xxSuma1)
        Me.ShadowPanel20.Controls.Add(Me.btnOrdenar)
        Me.ShadowPanel20.Controls.Add(Me.LabelX26)
        Me.ShadowPanel20.Controls.Add(Me.yyTipoCambio)
        Me.ShadowPanel20.Controls.Add(Me.yyTotalDescuento)
        Me.ShadowPanel20.Controls.Add(Me.LabelX6)
        Me.ShadowPanel20.Controls.Add(Me.LabelX7)
        Me.ShadowPanel20.Controls.Add(Me.zzPersonal)
        Me.ShadowPanel20.Controls.Add(Me.txtPersonal)
        Me.ShadowPanel20.Controls.Add(Me.LabelX29)
        Me.ShadowPanel20.Controls.Add(Me.LabelX30)
        Me.ShadowPanel20.Controls.Add(Me.yyTotal)
        Me.ShadowPanel20.Controls.Add(Me.LabelX31)
        Me.ShadowPanel20.Controls.Add(Me.xxTipoCambio)
        Me.ShadowPanel20.Controls.Add(Me.LabelX32)
        Me.ShadowPanel20.Controls.Add(Me.yySubTotal)
        Me.ShadowPanel20.Controls.Add(Me.zzCliente)
        Me.ShadowPanel20.Controls.Add(Me.btnFiltrarCliente)
        Me.ShadowPanel20.Controls.Add(Me.ctrFłashLabelX1)
        Me.ShadowPanel20.Controls.Add(Me.LabelX1)
        Me.ShadowPanel20.Controls.Add(Me.dtpFecha)
        Me.ShadowPanel20.Controls.Add(Me.LabelX21)
        Me.ShadowPanel20.Controls.Add(Me.LabelX20)
        Me.ShadowPanel20.Controls.Add(Me.ShadowPanel1)
        Me.ShadowPanel20.Controls.Add(Me.PageHeader)
        Me.ShadowPanel20.Controls.Add(Me.LabelX3)
        Me.ShadowPanel20.Controls.Add(Me.LabelX228)
        Me.ShadowPanel20.Controls.Add(Me.DetailDocuments)
        Me.ShadowPanel20.Controls.Add(Me.zzDeclaranteElectronico)
        Me.ShadowPanel20.Controls.Add(Me.xxObservaciones)
        Me.ShadowPanel20.Controls.Add(Me.LabelX34)
        Me.ShadowPanel20.Controls.Add(Me.LabelX4)
        Me.ShadowPanel20.Controls.Add(Me.LabelX33)
        Me.ShadowPanel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShadowPanel20.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Curvo
        Me.ShadowPanel20.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ShadowPanel20.EfectoCentralColor = System.Drawing.Color.White
        Me.ShadowPanel20.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ShadowPanel20, "ShadowPanel")
        Me.ShadowPanel20.Location = New System.Drawing.Point(5, 5)
        Me.ShadowPanel20.Name = "ShadowPanel20"
        Me.ShadowPanel20.Padding = New System.Windows.Forms.Padding(10)
        Me.ShadowPanel20.Size = New System.Drawing.Size(930, 346)
        Me.ShadowPanel20.TabIndex = 0
        'LabelX23
        Me.LabelX23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX23.AutoSize = True
        Me.LabelX23.BackColor = System.Drawing.Color.Transparent
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX23, "HeightFixed")
        Me.LabelX23.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX23.Location = New System.Drawing.Point(484, 302)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(46, 20)
        Me.LabelX23.TabIndex = 38
        Me.LabelX23.Text = My.Resources.Scripting.NOCONTROL_62
        Me.LabelX23.TextAlignment = System.Drawing.StringAlignment.Far
        'yySuma1
        Me.yySuma1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.yySuma1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.yySuma1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.yySuma1.ButtonCustom.Enabled = False
        Me.yySuma1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.yySuma1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.yySuma1.DisabledForeColor = System.Drawing.Color.Black
        Me.yySuma1.DisplayFormat = "$###,###,##0.00"
        Me.yySuma1.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.yySuma1, "DateTime")
        Me.yySuma1.FocusHighlightEnabled = True
        Me.yySuma1.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.yySuma1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.yySuma1.Increment = 1.0R
        Me.yySuma1.Location = New System.Drawing.Point(538, 302)
        Me.yySuma1.MaxValue = 99999999.9999R
        Me.yySuma1.MinValue = 0.0R
        Me.yySuma1.Name = "yySuma1"
        Me.yySuma1.Size = New System.Drawing.Size(85, 25)
        Me.yySuma1.TabIndex = 39
        Me.yySuma1.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        'LabelX24
        Me.LabelX24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX24.AutoSize = True
        Me.LabelX24.BackColor = System.Drawing.Color.Transparent
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX24, "HeightFixed")
        Me.LabelX24.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX24.Location = New System.Drawing.Point(629, 302)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(48, 20)
        Me.LabelX24.TabIndex = 36
        Me.LabelX24.Text = My.Resources.Scripting.NOCONTROL_63
        Me.LabelX24.TextAlignment = System.Drawing.StringAlignment.Far
        'xxSuma1
        Me.xxSuma1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xxSuma1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xxSuma1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xxSuma1.ButtonCustom.Enabled = False
        Me.xxSuma1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xxSuma1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.xxSuma1.DisabledForeColor = System.Drawing.Color.Black
        Me.xxSuma1.DisplayFormat = "$###,###,##0.00"
        Me.xxSuma1.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.xxSuma1, "DateTime")
        Me.xxSuma1.FocusHighlightEnabled = True
        Me.xxSuma1.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.xxSuma1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.xxSuma1.Increment = 1.0R
        Me.xxSuma1.Location = New System.Drawing.Point(683, 302)
        Me.xxSuma1.MaxValue = 99999999.9999R
        Me.xxSuma1.MinValue = 0.0R
        Me.xxSuma1.Name = "xxSuma1"
        Me.xxSuma1.Size = New System.Drawing.Size(85, 25)
        Me.xxSuma1.TabIndex = 37
        Me.xxSuma1.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        'btnOrdenar
        Me.btnOrdenar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOrdenar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrdenar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.btnOrdenar, "Button")
        Me.btnOrdenar.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.btnOrdenar.Location = New System.Drawing.Point(762, 192)
        Me.btnOrdenar.Name = "btnOrdenar"
        Me.btnOrdenar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlD)
        Me.btnOrdenar.Size = New System.Drawing.Size(137, 23)
        Me.btnOrdenar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnOrdenar.Symbol = ""
        Me.btnOrdenar.SymbolSize = 10.0!
        Me.btnOrdenar.TabIndex = 35
        Me.btnOrdenar.Text = My.Resources.Scripting.NOCONTROL_32
        'LabelX26
        Me.LabelX26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX26.AutoSize = True
        Me.LabelX26.BackColor = System.Drawing.Color.Transparent
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX26, "HeightFixed")
        Me.LabelX26.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX26.Location = New System.Drawing.Point(202, 302)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(66, 20)
        Me.LabelX26.TabIndex = 33
        Me.LabelX26.Text = My.Resources.Scripting.NOCONTROL_45
        Me.LabelX26.TextAlignment = System.Drawing.StringAlignment.Far
        'yyTipoCambio
        Me.yyTipoCambio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.yyTipoCambio.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.yyTipoCambio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.yyTipoCambio.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.yyTipoCambio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.yyTipoCambio.DisabledForeColor = System.Drawing.Color.Black
        Me.yyTipoCambio.DisplayFormat = "$###,###,##0.00"
        Me.yyTipoCambio.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.yyTipoCambio, "DateTime")
        Me.yyTipoCambio.FocusHighlightEnabled = True
        Me.yyTipoCambio.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.yyTipoCambio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.yyTipoCambio.Increment = 1.0R
        Me.yyTipoCambio.Location = New System.Drawing.Point(274, 302)
        Me.yyTipoCambio.MaxValue = 99999999.9999R
        Me.yyTipoCambio.MinValue = 0.0R
        Me.yyTipoCambio.Name = "yyTipoCambio"
        Me.yyTipoCambio.Size = New System.Drawing.Size(85, 25)
        Me.yyTipoCambio.TabIndex = 34
        Me.yyTipoCambio.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        'yyTotalDescuento
        Me.yyTotalDescuento.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.yyTotalDescuento.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.yyTotalDescuento.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.yyTotalDescuento.ButtonCustom.Enabled = False
        Me.yyTotalDescuento.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.yyTotalDescuento.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.yyTotalDescuento.DisplayFormat = My.Resources.Scripting.NOCONTROL_17
        Me.yyTotalDescuento.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.yyTotalDescuento, "DateTime")
        Me.yyTotalDescuento.FocusHighlightEnabled = True
        Me.yyTotalDescuento.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.yyTotalDescuento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.yyTotalDescuento.Increment = 1.0R
        Me.yyTotalDescuento.Location = New System.Drawing.Point(536, 192)
        Me.yyTotalDescuento.MaxValue = 99999999.9999R
        Me.yyTotalDescuento.MinValue = 0.0R
        Me.yyTotalDescuento.Name = "yyTotalDescuento"
        Me.yyTotalDescuento.Size = New System.Drawing.Size(102, 25)
        Me.yyTotalDescuento.TabIndex = 20
        Me.yyTotalDescuento.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        'LabelX6
        Me.LabelX6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, "HeightFixed")
        Me.LabelX6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX6.Location = New System.Drawing.Point(536, 170)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(102, 18)
        Me.LabelX6.TabIndex = 19
        Me.LabelX6.Text = My.Resources.Scripting.NOCONTROL_37
        'LabelX7
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, "HeightFixed")
        Me.LabelX7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX7.Location = New System.Drawing.Point(295, 168)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(85, 18)
        Me.LabelX7.TabIndex = 17
        Me.LabelX7.Text = My.Resources.Scripting.NOCONTROL_77
        'zzPersonal
        Me.zzPersonal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zzPersonal.AutoSelectAll = True
        Me.zzPersonal.BackColor = System.Drawing.Color.White
        Me.zzPersonal.Border.Class = "TextBoxBorder"
        Me.zzPersonal.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.zzPersonal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.zzPersonal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.zzPersonal, "TextBlockWithButtonSearch")
        Me.zzPersonal.FocusHighlightEnabled = True
        Me.zzPersonal.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.zzPersonal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zzPersonal.Location = New System.Drawing.Point(295, 192)
        Me.zzPersonal.MaxLength = 100
        Me.zzPersonal.Name = "zzPersonal"
        Me.zzPersonal.PreventEnterBeep = True
        Me.zzPersonal.ReadOnly = True
        Me.zzPersonal.Size = New System.Drawing.Size(235, 25)
        Me.zzPersonal.TabIndex = 18
        Me.zzPersonal.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zzPersonal.WatermarkText = My.Resources.Scripting.NOCONTROL_150
        'txtPersonal
        Me.txtPersonal.Activo = True
        Me.txtPersonal.AutoSelectAll = True
        Me.txtPersonal.BackColor = System.Drawing.Color.White
        Me.txtPersonal.Border.Class = "TextBoxBorder"
        Me.txtPersonal.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtPersonal.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.txtPersonal.ButtonCustom.Visible = True
        Me.txtPersonal.CanBeEmpty = False
        Me.txtPersonal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPersonal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.txtPersonal, "TextBlockWithButtonSearch")
        Me.txtPersonal.FocusHighlightEnabled = True
        Me.txtPersonal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPersonal.ForeColor = System.Drawing.Color.Black
        Me.txtPersonal.HelpId = My.Resources.Scripting.NOCONTROL_01
        Me.txtPersonal.Location = New System.Drawing.Point(124, 111)
        Me.txtPersonal.MaxLength = 10
        Me.txtPersonal.Name = "txtPersonal"
        Me.txtPersonal.PreventEnterBeep = True
        Me.txtPersonal.RegistroSeleccionado = Nothing
        Me.txtPersonal.Size = New System.Drawing.Size(130, 25)
        Me.txtPersonal.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.txtPersonal.SuperToolTipControl = Nothing
        Me.txtPersonal.SuperToolTipField = My.Resources.Scripting.NOCONTROL_01
        Me.txtPersonal.SuperToolTipHeader = My.Resources.Scripting.NOCONTROL_01
        Me.txtPersonal.TabIndex = 7
        Me.txtPersonal.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPersonal.WatermarkText = My.Resources.Scripting.NOCONTROL_19
        'LabelX29
        Me.LabelX29.BackColor = System.Drawing.Color.Transparent
        Me.LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX29, "HeightFixed")
        Me.LabelX29.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX29.Location = New System.Drawing.Point(44, 110)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(74, 18)
        Me.LabelX29.TabIndex = 6
        Me.LabelX29.Text = My.Resources.Scripting.NOCONTROL_48
        'LabelX30
        Me.LabelX30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX30.AutoSize = True
        Me.LabelX30.BackColor = System.Drawing.Color.Transparent
        Me.LabelX30.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX30, "HeightFixed")
        Me.LabelX30.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX30.Location = New System.Drawing.Point(774, 302)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(34, 20)
        Me.LabelX30.TabIndex = 30
        Me.LabelX30.Text = My.Resources.Scripting.NOCONTROL_67
        Me.LabelX30.TextAlignment = System.Drawing.StringAlignment.Far
        'yyTotal
        Me.yyTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.yyTotal.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.yyTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.yyTotal.ButtonCustom.Enabled = False
        Me.yyTotal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.yyTotal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.yyTotal.DisabledForeColor = System.Drawing.Color.Black
        Me.yyTotal.DisplayFormat = "$###,###,##0.00"
        Me.yyTotal.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.yyTotal, "DateTime")
        Me.yyTotal.FocusHighlightEnabled = True
        Me.yyTotal.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.yyTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.yyTotal.Increment = 1.0R
        Me.yyTotal.Location = New System.Drawing.Point(814, 302)
        Me.yyTotal.MaxValue = 99999999.9999R
        Me.yyTotal.MinValue = 0.0R
        Me.yyTotal.Name = "yyTotal"
        Me.yyTotal.Size = New System.Drawing.Size(85, 25)
        Me.yyTotal.TabIndex = 31
        Me.yyTotal.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        'LabelX31
        Me.LabelX31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX31.AutoSize = True
        Me.LabelX31.BackColor = System.Drawing.Color.Transparent
        Me.LabelX31.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX31, "HeightFixed")
        Me.LabelX31.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX31.Location = New System.Drawing.Point(365, 302)
        Me.LabelX31.Name = "LabelX31"
        Me.LabelX31.Size = New System.Drawing.Size(25, 20)
        Me.LabelX31.TabIndex = 28
        Me.LabelX31.Text = My.Resources.Scripting.NOCONTROL_65
        Me.LabelX31.TextAlignment = System.Drawing.StringAlignment.Far
        'xxTipoCambio
        Me.xxTipoCambio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xxTipoCambio.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xxTipoCambio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xxTipoCambio.ButtonCustom.Enabled = False
        Me.xxTipoCambio.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xxTipoCambio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.xxTipoCambio.DisabledForeColor = System.Drawing.Color.Black
        Me.xxTipoCambio.DisplayFormat = "$###,###,##0.00"
        Me.xxTipoCambio.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.xxTipoCambio, "DateTime")
        Me.xxTipoCambio.FocusHighlightEnabled = True
        Me.xxTipoCambio.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.xxTipoCambio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.xxTipoCambio.Increment = 1.0R
        Me.xxTipoCambio.Location = New System.Drawing.Point(396, 302)
        Me.xxTipoCambio.MaxValue = 99999999.9999R
        Me.xxTipoCambio.MinValue = 0.0R
        Me.xxTipoCambio.Name = "xxTipoCambio"
        Me.xxTipoCambio.Size = New System.Drawing.Size(85, 25)
        Me.xxTipoCambio.TabIndex = 29
        Me.xxTipoCambio.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        'LabelX32
        Me.LabelX32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX32.AutoSize = True
        Me.LabelX32.BackColor = System.Drawing.Color.Transparent
        Me.LabelX32.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX32, "HeightFixed")
        Me.LabelX32.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX32.Location = New System.Drawing.Point(49, 302)
        Me.LabelX32.Name = "LabelX32"
        Me.LabelX32.Size = New System.Drawing.Size(56, 20)
        Me.LabelX32.TabIndex = 23
        Me.LabelX32.Text = My.Resources.Scripting.NOCONTROL_57
        Me.LabelX32.TextAlignment = System.Drawing.StringAlignment.Far
        'yySubTotal
        Me.yySubTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.yySubTotal.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.yySubTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.yySubTotal.ButtonCustom.Enabled = False
        Me.yySubTotal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.yySubTotal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.yySubTotal.DisabledForeColor = System.Drawing.Color.Black
        Me.yySubTotal.DisplayFormat = "$###,###,##0.00"
        Me.yySubTotal.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.yySubTotal, "DateTime")
        Me.yySubTotal.FocusHighlightEnabled = True
        Me.yySubTotal.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.yySubTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.yySubTotal.Increment = 1.0R
        Me.yySubTotal.Location = New System.Drawing.Point(111, 302)
        Me.yySubTotal.MaxValue = 99999999.9999R
        Me.yySubTotal.MinValue = 0.0R
        Me.yySubTotal.Name = "yySubTotal"
        Me.yySubTotal.Size = New System.Drawing.Size(85, 25)
        Me.yySubTotal.TabIndex = 24
        Me.yySubTotal.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        'zzCliente
        Me.zzCliente.Activo = True
        Me.zzCliente.AutoSelectAll = True
        Me.zzCliente.BackColor = System.Drawing.Color.White
        Me.zzCliente.Border.Class = "TextBoxBorder"
        Me.zzCliente.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.zzCliente.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.zzCliente.ButtonCustom.Visible = True
        Me.zzCliente.ButtonCustom2.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.zzCliente.ButtonCustom2.Visible = True
        Me.zzCliente.CanBeEmpty = False
        Me.zzCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.zzCliente.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.zzCliente, "TextBlockWithButtonSearch")
        Me.zzCliente.FocusHighlightEnabled = True
        Me.zzCliente.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zzCliente.ForeColor = System.Drawing.Color.Black
        Me.zzCliente.HelpId = My.Resources.Scripting.NOCONTROL_01
        Me.zzCliente.Location = New System.Drawing.Point(124, 80)
        Me.zzCliente.MaxLength = 10
        Me.zzCliente.Name = "zzCliente"
        Me.zzCliente.PreventEnterBeep = True
        Me.zzCliente.RegistroSeleccionado = Nothing
        Me.zzCliente.Size = New System.Drawing.Size(130, 25)
        Me.zzCliente.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.zzCliente.SuperToolTipControl = Nothing
        Me.zzCliente.SuperToolTipField = My.Resources.Scripting.NOCONTROL_01
        Me.zzCliente.SuperToolTipHeader = My.Resources.Scripting.NOCONTROL_01
        Me.zzCliente.TabIndex = 5
        Me.zzCliente.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zzCliente.WatermarkText = My.Resources.Scripting.NOCONTROL_01
        'btnFiltrarCliente
        Me.btnFiltrarCliente.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnFiltrarCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFiltrarCliente.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.btnFiltrarCliente, "Button")
        Me.btnFiltrarCliente.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.btnFiltrarCliente.Location = New System.Drawing.Point(644, 192)
        Me.btnFiltrarCliente.Name = "btnFiltrarCliente"
        Me.btnFiltrarCliente.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.btnFiltrarCliente.Size = New System.Drawing.Size(112, 23)
        Me.btnFiltrarCliente.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnFiltrarCliente.Symbol = ""
        Me.btnFiltrarCliente.SymbolSize = 10.0!
        Me.btnFiltrarCliente.TabIndex = 21
        Me.btnFiltrarCliente.Text = My.Resources.Scripting.NOCONTROL_74
        'ctrFłashLabelX1
        Me.ctrFłashLabelX1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrFłashLabelX1.BackColor = System.Drawing.Color.Transparent
        Me.ctrFłashLabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFłashLabelX1, "Title")
        Me.ctrFłashLabelX1.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrFłashLabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrFłashLabelX1.Intervalo = 500
        Me.ctrFłashLabelX1.Location = New System.Drawing.Point(417, 19)
        Me.ctrFłashLabelX1.Name = "ctrFłashLabelX1"
        Me.ctrFłashLabelX1.Size = New System.Drawing.Size(482, 25)
        Me.ctrFłashLabelX1.SymbolSize = 15.0!
        Me.ctrFłashLabelX1.TabIndex = 1
        Me.ctrFłashLabelX1.Tag = My.Resources.Scripting.NOCONTROL_01
        Me.ctrFłashLabelX1.Text = My.Resources.Scripting.NOCONTROL_14
        Me.ctrFłashLabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        Me.ctrFłashLabelX1.Visible = False
        'LabelX1
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, "Title")
        Me.LabelX1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(25, 24)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(238, 18)
        Me.LabelX1.Symbol = "59563"
        Me.LabelX1.SymbolSize = 15.0!
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Tag = My.Resources.Scripting.NOCONTROL_01
        Me.LabelX1.Text = My.Resources.Scripting.NOCONTROL_23
        'dtpFecha
        Me.dtpFecha.AutoAdvance = True
        Me.dtpFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.dtpFecha.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpFecha.ButtonDropDown.Visible = True
        Me.dtpFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.dtpFecha.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.dtpFecha, "DateTimeWithMonth")
        Me.dtpFecha.FocusHighlightEnabled = True
        Me.dtpFecha.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.dtpFecha.IsPopupCalendarOpen = False
        Me.dtpFecha.Location = New System.Drawing.Point(417, 109)
        Me.dtpFecha.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpFecha.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpFecha.MonthCalendar.ClearButtonVisible = True
        Me.dtpFecha.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpFecha.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpFecha.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpFecha.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpFecha.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpFecha.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        Me.dtpFecha.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpFecha.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpFecha.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpFecha.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpFecha.MonthCalendar.TodayButtonVisible = True
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(94, 25)
        Me.dtpFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpFecha.TabIndex = 11
        Me.dtpFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.dtpFecha.WatermarkText = My.Resources.Scripting.NOCONTROL_105
        'LabelX21
        Me.LabelX21.BackColor = System.Drawing.Color.Transparent
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX21, "HeightFixed")
        Me.LabelX21.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX21.Location = New System.Drawing.Point(334, 111)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(77, 18)
        Me.LabelX21.TabIndex = 10
        Me.LabelX21.Text = My.Resources.Scripting.NOCONTROL_85
        'LabelX20
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX20, "HeightFixed")
        Me.LabelX20.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX20.Location = New System.Drawing.Point(334, 80)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(77, 18)
        Me.LabelX20.TabIndex = 8
        Me.LabelX20.Text = My.Resources.Scripting.NOCONTROL_81
        'ShadowPanel1
        Me.ShadowPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShadowPanel1.AutoSelectAll = True
        Me.ShadowPanel1.BackColor = System.Drawing.Color.White
        Me.ShadowPanel1.Border.Class = "TextBoxBorder"
        Me.ShadowPanel1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ShadowPanel1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ShadowPanel1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ShadowPanel1, "TextBlockWithButtonSearch")
        Me.ShadowPanel1.FocusHighlightEnabled = True
        Me.ShadowPanel1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ShadowPanel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShadowPanel1.Location = New System.Drawing.Point(417, 80)
        Me.ShadowPanel1.MaxLength = 100
        Me.ShadowPanel1.Name = "ShadowPanel1"
        Me.ShadowPanel1.PreventEnterBeep = True
        Me.ShadowPanel1.ReadOnly = True
        Me.ShadowPanel1.Size = New System.Drawing.Size(482, 25)
        Me.ShadowPanel1.TabIndex = 9
        Me.ShadowPanel1.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShadowPanel1.WatermarkText = My.Resources.Scripting.NOCONTROL_150
        'PageHeader
        Me.PageHeader.AutoExpandOnFocus = True
        Me.PageHeader.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.PageHeader.DisplayMember = My.Resources.Scripting.NOCONTROL_135
        Me.PageHeader.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.PageHeader.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.PageHeader, "SmoothCombo")
        Me.PageHeader.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.PageHeader.ForeColor = System.Drawing.Color.Black
        Me.PageHeader.FormattingEnabled = True
        Me.PageHeader.ItemHeight = 20
        Me.PageHeader.Location = New System.Drawing.Point(124, 48)
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.Size = New System.Drawing.Size(223, 26)
        Me.PageHeader.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PageHeader.TabIndex = 3
        Me.PageHeader.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.PageHeader.WatermarkText = My.Resources.Scripting.NOCONTROL_88
        'LabelX3
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, "HeightFixed")
        Me.LabelX3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(44, 79)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(74, 18)
        Me.LabelX3.TabIndex = 4
        Me.LabelX3.Text = My.Resources.Scripting.NOCONTROL_75
        'LabelX228
        Me.LabelX228.BackColor = System.Drawing.Color.Transparent
        Me.LabelX228.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX228, "HeightFixed")
        Me.LabelX228.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX228.Location = New System.Drawing.Point(44, 48)
        Me.LabelX228.Name = "LabelX228"
        Me.LabelX228.Size = New System.Drawing.Size(74, 18)
        Me.LabelX228.TabIndex = 2
        Me.LabelX228.Text = My.Resources.Scripting.NOCONTROL_66
        'DetailDocuments
        Me.DetailDocuments.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.DetailDocuments.AllowExternalDrop = False
        Me.DetailDocuments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailDocuments.BackColor = System.Drawing.SystemColors.Window
        Me.DetailDocuments.BackgroundStyle.Class = "TreeBorderKey"
        Me.DetailDocuments.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DetailDocuments.CanDeleteWithSuprim = True
        Me.DetailDocuments.CarpetaRegEdit = My.Resources.Scripting.NOCONTROL_12
        Me.DetailDocuments.DoubleClickTogglesNode = False
        Me.DetailDocuments.DragDropEnabled = False
        Me.DetailDocuments.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.DetailDocuments, "TreeCaptureGrid")
        Me.DetailDocuments.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.DetailDocuments.ExpandWidth = 0
        Me.DetailDocuments.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.DetailDocuments.ForeColor = System.Drawing.Color.Black
        Me.DetailDocuments.GridColumnLineResizeEnabled = True
        Me.DetailDocuments.GridColumnLines = False
        Me.DetailDocuments.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.DetailDocuments.LicenseKey = My.Resources.Scripting.NOCONTROL_07
        Me.DetailDocuments.Location = New System.Drawing.Point(43, 225)
        Me.DetailDocuments.Name = "DetailDocuments"
        Me.DetailDocuments.NodesConnector = Me.NodeConnector1
        Me.DetailDocuments.NodeStyle = Me.ElementStyle1
        Me.DetailDocuments.PathSeparator = My.Resources.Scripting.NOCONTROL_08
        Me.DetailDocuments.PermitirDuplicados = True
        Me.DetailDocuments.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        Me.DetailDocuments.Size = New System.Drawing.Size(856, 116)
        Me.DetailDocuments.Styles.Add(Me.ElementStyle1)
        Me.DetailDocuments.TabIndex = 22
        'NodeConnector1
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector1, Nothing)
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        'ElementStyle1
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        'zzDeclaranteElectronico
        Me.zzDeclaranteElectronico.Activo = True
        Me.zzDeclaranteElectronico.AutoSelectAll = True
        Me.zzDeclaranteElectronico.BackColor = System.Drawing.Color.White
        Me.zzDeclaranteElectronico.Border.Class = "TextBoxBorder"
        Me.zzDeclaranteElectronico.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.zzDeclaranteElectronico.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.zzDeclaranteElectronico.ButtonCustom.Visible = True
        Me.zzDeclaranteElectronico.CanBeEmpty = False
        Me.zzDeclaranteElectronico.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.zzDeclaranteElectronico.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.zzDeclaranteElectronico, "TextBlockWithButtonSearch")
        Me.zzDeclaranteElectronico.FocusHighlightEnabled = True
        Me.zzDeclaranteElectronico.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zzDeclaranteElectronico.ForeColor = System.Drawing.Color.Black
        Me.zzDeclaranteElectronico.HelpId = My.Resources.Scripting.NOCONTROL_01
        Me.zzDeclaranteElectronico.Location = New System.Drawing.Point(124, 192)
        Me.zzDeclaranteElectronico.MaxLength = 20
        Me.zzDeclaranteElectronico.Name = "zzDeclaranteElectronico"
        Me.zzDeclaranteElectronico.PreventEnterBeep = True
        Me.zzDeclaranteElectronico.RegistroSeleccionado = Nothing
        Me.zzDeclaranteElectronico.Size = New System.Drawing.Size(165, 25)
        Me.zzDeclaranteElectronico.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.zzDeclaranteElectronico.SuperToolTipControl = Nothing
        Me.zzDeclaranteElectronico.SuperToolTipField = My.Resources.Scripting.NOCONTROL_01
        Me.zzDeclaranteElectronico.SuperToolTipHeader = My.Resources.Scripting.NOCONTROL_01
        Me.zzDeclaranteElectronico.TabIndex = 16
        Me.zzDeclaranteElectronico.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zzDeclaranteElectronico.WatermarkText = My.Resources.Scripting.NOCONTROL_139
        'xxObservaciones
        Me.xxObservaciones.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.xxObservaciones.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.xxObservaciones.ButtonCustom.Enabled = False
        Me.xxObservaciones.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.xxObservaciones.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.xxObservaciones.DisplayFormat = "00"
        Me.ctrEstiloProvider.SetEstilo(Me.xxObservaciones, "DateTime")
        Me.xxObservaciones.FocusHighlightEnabled = True
        Me.xxObservaciones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.xxObservaciones.Increment = 1.0R
        Me.xxObservaciones.Location = New System.Drawing.Point(43, 192)
        Me.xxObservaciones.MaxValue = 999999.999R
        Me.xxObservaciones.MinValue = 0.001R
        Me.xxObservaciones.Name = "xxObservaciones"
        Me.xxObservaciones.Size = New System.Drawing.Size(75, 25)
        Me.xxObservaciones.TabIndex = 14
        Me.xxObservaciones.Value = 1.0R
        Me.xxObservaciones.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.xxObservaciones.WatermarkText = My.Resources.Scripting.NOCONTROL_31
        'LabelX4
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, "Title")
        Me.LabelX4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Location = New System.Drawing.Point(25, 142)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(205, 18)
        Me.LabelX4.Symbol = "59677"
        Me.LabelX4.SymbolSize = 15.0!
        Me.LabelX4.TabIndex = 12
        Me.LabelX4.Tag = My.Resources.Scripting.NOCONTROL_01
        Me.LabelX4.Text = My.Resources.Scripting.NOCONTROL_84
        'backgroundworkerSearch
        Me.ctrEstiloProvider.SetEstilo(Me.backgroundworkerSearch, Nothing)
        Me.backgroundworkerSearch.UsarMismoProceso = True
        'popupItem2
        Me.popupItem2.AutoExpandOnClick = True
        Me.popupItem2.BeginGroup = True
        Me.popupItem2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.popupItem2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.popupItem2, "StatusBarButton")
        Me.popupItem2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.popupItem2.Name = "popupItem2"
        Me.popupItem2.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.popupItem2.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
        Me.popupItem2.SplitButton = True
        Me.popupItem2.Symbol = "61729"
        Me.popupItem2.SymbolSize = 10.0!
        Me.popupItem2.Text = My.Resources.Scripting.NOCONTROL_103
        'buttonItem1
        Me.ctrEstiloProvider.SetEstilo(Me.buttonItem1, "BarButton")
        Me.buttonItem1.Name = "buttonItem1"
        Me.buttonItem1.Symbol = My.Resources.Elektra24.Prt16
        Me.buttonItem1.SymbolSize = 10.0!
        Me.buttonItem1.Tag = My.Resources.Scripting.NOCONTROL_102
        Me.buttonItem1.Text = My.Resources.Scripting.NOCONTROL_108
        'PopupItem1
        Me.ctrEstiloProvider.SetEstilo(Me.PopupItem1, "BarButton")
        Me.PopupItem1.Name = "PopupItem1"
        Me.PopupItem1.Symbol = My.Resources.Elektra24.Prt16
        Me.PopupItem1.SymbolSize = 10.0!
        Me.PopupItem1.Tag = My.Resources.Scripting.NOCONTROL_101
        Me.PopupItem1.Text = My.Resources.Scripting.NOCONTROL_03
        'popupItem4
        Me.ctrEstiloProvider.SetEstilo(Me.popupItem4, "BarButton")
        Me.popupItem4.Name = "popupItem4"
        Me.popupItem4.Symbol = My.Resources.Elektra24.Prt16
        Me.popupItem4.SymbolSize = 10.0!
        Me.popupItem4.Tag = My.Resources.Scripting.NOCONTROL_100
        Me.popupItem4.Text = My.Resources.Scripting.NOCONTROL_02
        'PopupItem3
        Me.ctrEstiloProvider.SetEstilo(Me.PopupItem3, "BarButton")
        Me.PopupItem3.Name = "PopupItem3"
        Me.PopupItem3.Symbol = My.Resources.Elektra24.Prt16
        Me.PopupItem3.SymbolSize = 10.0!
        Me.PopupItem3.Tag = My.Resources.Scripting.NOCONTROL_95
        Me.PopupItem3.Text = My.Resources.Scripting.NOCONTROL_11
        'Documentos
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(940, 526)
        Me.Controls.Add(Me.ShadowPanel2)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.btnEdit
        Me.HelpButton = False
        Me.HelpId = My.Resources.Scripting.NOCONTROL_01
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Documentos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ShadowPanel2, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ShadowPanel2.ResumeLayout(False)
        Me.ShadowPanel20.ResumeLayout(False)
        Me.ShadowPanel20.PerformLayout()
        CType(Me.yySuma1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xxSuma1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.yyTipoCambio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.yyTotalDescuento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.yyTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xxTipoCambio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.yySubTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpFecha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xxObservaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
