Namespace Formularios.Inventarios.Configuración

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Movimientos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Movimientos))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrReporte = New DevComponents.Editors.IntegerInput()
        Me.ctrCódigo = New DevComponents.DotNetBar.LabelX()
        Me.ctrListado = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ctrColCódigo = New System.Windows.Forms.ColumnHeader()
        Me.ctrColNombre = New System.Windows.Forms.ColumnHeader()
        Me.ctrColAbreviatura = New System.Windows.Forms.ColumnHeader()
        Me.ctrColTipo = New System.Windows.Forms.ColumnHeader()
        Me.ctrColFolio = New System.Windows.Forms.ColumnHeader()
        Me.ctrColReporte = New System.Windows.Forms.ColumnHeader()
        Me.ctrActualizar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrFolio = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrAbreviatura = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTipo = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrReporte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "Office2007")
        '
        'ctrToolBar
        '
        Me.ctrToolBar.Size = New System.Drawing.Size(784, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "Office2007StartButton")
        Me.ctrToolItemDescription.Text = My.Resources.Forms.Inventarios.Configuración.Movimientos.TextoDescription
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "Office2007")
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "Office2007")
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "Office2007")
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "Office2007")
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "Office2007")
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "Office2007")
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "Office2007")
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "Office2007")
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 461)
        Me.ctrStatusBar.Size = New System.Drawing.Size(784, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "Office2007StatusBar")
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "Office2007StatusBar")
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "Office2007StatusBarProgresoControl")
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "Office2007")
        Me.ctrInformationBar.Size = New System.Drawing.Size(784, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "Office2007ControlTable")
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(784, 322)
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
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "Office2007")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "Office2007DockSiteGroupTitleLabel")
        Me.ctrInformationItemTítulo.Symbol = "57527"
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = My.Resources.Forms.Inventarios.Configuración.Movimientos.TextoInformationItemTítulo
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "Office2007StartButton")
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.AlignLeft_16x16
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, "Office2007ControlTable")
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 418)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(784, 43)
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
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, "Office2007ControlButton")
        Me.ctrCancelar.Location = New System.Drawing.Point(687, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = "58641"
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = My.Resources.Forms.BtnSaveAs_CancelName
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, "Office2007ControlButton")
        Me.ctrGuardar.Location = New System.Drawing.Point(586, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = "58636"
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = My.Resources.Forms.BtnSave_SaveName
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrReporte)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCódigo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
        Me.ctrShadowPanel.Controls.Add(Me.ctrActualizar)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombre)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFolio)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAbreviatura)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTipo)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Raised
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, "Global")
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(774, 312)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrReporte
        '
        Me.ctrReporte.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrReporte.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrReporte.ButtonCustom.Enabled = False
        Me.ctrReporte.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrReporte.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrReporte.DisplayFormat = CStr(My.Resources.Entidades.Configuración.Movimientos.Propiedades.Reporte.Formato)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrReporte, "Office2007ControlIntegerInput")
        Me.ctrReporte.FocusHighlightEnabled = True
        Me.ctrReporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrReporte.Location = New System.Drawing.Point(648, 20)
        Me.ctrReporte.MaxValue = 999
        Me.ctrReporte.MinValue = 0
        Me.ctrReporte.Name = "ctrReporte"
        Me.ctrReporte.Size = New System.Drawing.Size(74, 25)
        Me.ctrReporte.TabIndex = 13
        Me.ctrReporte.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrReporte.WatermarkText = My.Resources.Entidades.Configuración.Movimientos.Propiedades.Reporte.Marca_de_agua
        '
        'ctrCódigo
        '
        Me.ctrCódigo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigo, "Office2007ControlLabel")
        Me.ctrCódigo.Location = New System.Drawing.Point(32, 24)
        Me.ctrCódigo.Name = "ctrCódigo"
        Me.ctrCódigo.Size = New System.Drawing.Size(25, 17)
        Me.ctrCódigo.TabIndex = 8
        Me.ctrCódigo.Text = My.Resources.Forms.Inventarios.Configuración.Movimientos.TextoDefaultCódigo
        '
        'ctrListado
        '
        Me.ctrListado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrListado.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrListado.Border.Class = "ListViewBorder"
        Me.ctrListado.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListado.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ctrColCódigo, Me.ctrColNombre, Me.ctrColAbreviatura, Me.ctrColTipo, Me.ctrColFolio, Me.ctrColReporte})
        Me.ctrListado.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, "Office2007ControlListView")
        Me.ctrListado.FullRowSelect = True
        Me.ctrListado.GridLines = True
        Me.ctrListado.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ctrListado.HideSelection = False
        Me.ctrListado.Location = New System.Drawing.Point(24, 53)
        Me.ctrListado.MultiSelect = False
        Me.ctrListado.Name = "ctrListado"
        Me.ctrListado.Size = New System.Drawing.Size(726, 237)
        Me.ctrListado.TabIndex = 15
        Me.ctrListado.UseCompatibleStateImageBehavior = False
        Me.ctrListado.View = System.Windows.Forms.View.Details
        '
        'ctrColCódigo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColCódigo, Nothing)
        Me.ctrColCódigo.Text = My.Resources.Forms.Inventarios.Configuración.Movimientos.HeaderCódigo
        Me.ctrColCódigo.Width = 41
        '
        'ctrColNombre
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColNombre, Nothing)
        Me.ctrColNombre.Text = My.Resources.Forms.Creativos.General.ColumnaNombre
        Me.ctrColNombre.Width = 177
        '
        'ctrColAbreviatura
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColAbreviatura, Nothing)
        Me.ctrColAbreviatura.Text = My.Resources.Forms.Inventarios.Configuración.Movimientos.HeaderAbreviatura
        Me.ctrColAbreviatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrColAbreviatura.Width = 52
        '
        'ctrColTipo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColTipo, Nothing)
        Me.ctrColTipo.Text = My.Resources.Forms.Generales.ColumnaTipo
        Me.ctrColTipo.Width = 253
        '
        'ctrColFolio
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColFolio, Nothing)
        Me.ctrColFolio.Text = My.Resources.Forms.Inventarios.Configuración.Movimientos.HeaderFolio
        Me.ctrColFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrColFolio.Width = 101
        '
        'ctrColReporte
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColReporte, Nothing)
        Me.ctrColReporte.Text = My.Resources.Forms.Inventarios.Configuración.Movimientos.HeaderReporte
        Me.ctrColReporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrColReporte.Width = 80
        '
        'ctrActualizar
        '
        Me.ctrActualizar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrActualizar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrActualizar, "Office2007ControlButton")
        Me.ctrActualizar.Location = New System.Drawing.Point(728, 21)
        Me.ctrActualizar.Name = "ctrActualizar"
        Me.ctrActualizar.Size = New System.Drawing.Size(22, 22)
        Me.ctrActualizar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrActualizar.Symbol = "61"
        Me.ctrActualizar.SymbolSize = 10.0!
        Me.ctrActualizar.TabIndex = 14
        Me.ctrActualizar.Visible = False
        '
        'ctrNombre
        '
        Me.ctrNombre.Border.Class = "TextBoxBorder"
        Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, "Office2007ControlTextBox")
        Me.ctrNombre.FocusHighlightEnabled = True
        Me.ctrNombre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.Location = New System.Drawing.Point(67, 21)
        Me.ctrNombre.MaxLength = 25
        Me.ctrNombre.Name = "ctrNombre"
        Me.ctrNombre.PreventEnterBeep = True
        Me.ctrNombre.Size = New System.Drawing.Size(171, 22)
        Me.ctrNombre.TabIndex = 9
        Me.ctrNombre.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.WatermarkText = My.Resources.Entidades.Configuración.Movimientos.Propiedades.Nombre.Marca_de_agua
        '
        'ctrFolio
        '
        Me.ctrFolio.Border.Class = "TextBoxBorder"
        Me.ctrFolio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFolio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrFolio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFolio, "Office2007ControlTextBox")
        Me.ctrFolio.FocusHighlightEnabled = True
        Me.ctrFolio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFolio.Location = New System.Drawing.Point(548, 21)
        Me.ctrFolio.MaxLength = 10
        Me.ctrFolio.Name = "ctrFolio"
        Me.ctrFolio.PreventEnterBeep = True
        Me.ctrFolio.Size = New System.Drawing.Size(94, 22)
        Me.ctrFolio.TabIndex = 12
        Me.ctrFolio.Visible = False
        Me.ctrFolio.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFolio.WatermarkText = My.Resources.Entidades.Configuración.Movimientos.Propiedades.Folio.Marca_de_agua
        '
        'ctrAbreviatura
        '
        Me.ctrAbreviatura.Border.Class = "TextBoxBorder"
        Me.ctrAbreviatura.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAbreviatura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrAbreviatura.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAbreviatura, "Office2007ControlTextBox")
        Me.ctrAbreviatura.FocusHighlightEnabled = True
        Me.ctrAbreviatura.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAbreviatura.Location = New System.Drawing.Point(244, 21)
        Me.ctrAbreviatura.MaxLength = 2
        Me.ctrAbreviatura.Name = "ctrAbreviatura"
        Me.ctrAbreviatura.PreventEnterBeep = True
        Me.ctrAbreviatura.Size = New System.Drawing.Size(46, 22)
        Me.ctrAbreviatura.TabIndex = 10
        Me.ctrAbreviatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrAbreviatura.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAbreviatura.WatermarkText = My.Resources.Entidades.Configuración.Movimientos.Propiedades.Abreviatura.Marca_de_agua
        '
        'ctrTipo
        '
        Me.ctrTipo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTipo.DisplayMember = "Text"
        Me.ctrTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTipo, "Office2007ControlComboBoxEx")
        Me.ctrTipo.FormattingEnabled = True
        Me.ctrTipo.ItemHeight = 20
        Me.ctrTipo.Location = New System.Drawing.Point(296, 21)
        Me.ctrTipo.Name = "ctrTipo"
        Me.ctrTipo.Size = New System.Drawing.Size(246, 26)
        Me.ctrTipo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTipo.TabIndex = 11
        Me.ctrTipo.Visible = False
        Me.ctrTipo.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrTipo.WatermarkText = My.Resources.Entidades.Configuración.Movimientos.Propiedades.Tipo.Marca_de_agua
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'Movimientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(784, 486)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = 33
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Movimientos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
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
        CType(Me.ctrReporte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrReporte As DevComponents.Editors.IntegerInput
    Friend WithEvents ctrCódigo As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrListado As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ctrColCódigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColNombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColAbreviatura As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColTipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColFolio As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColReporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrActualizar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrFolio As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrAbreviatura As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTipo As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
End Class

End Namespace
