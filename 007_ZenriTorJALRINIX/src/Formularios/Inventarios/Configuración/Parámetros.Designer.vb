Imports DevComponents.Editors
Imports DevComponents.WinForms
Imports ZenriTor.Core.Forms.Controles


Namespace Formularios.Inventarios.Configuración
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Parámetros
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Parámetros))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrTabControl = New DevComponents.DotNetBar.TabControl()
        Me.ctrTabControlPanelGenerales = New DevComponents.DotNetBar.TabControlPanel()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.ctrModificarCostoEnEntradas = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrCalcularPrecios = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPrecioIncluyeImpuesto = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPermitirMultiselección = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrPermitirDuplicados = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrValidarExistencia = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemGenerales = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrTabControlPanelConteo = New DevComponents.DotNetBar.TabControlPanel()
        Me.ctrVerificarConteo = New DevComponents.DotNetBar.ButtonX()
        Me.ctrConteoUUID = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.ctrConteoHost = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTabItemConteo = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrTabControl.SuspendLayout()
        Me.ctrTabControlPanelGenerales.SuspendLayout()
        Me.ctrTabControlPanelConteo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(614, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
        Me.ctrToolItemDescription.Text = "Modificación masiva de productos del catálogo de productos."
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, resources.GetString("ctrToolItemSave.Estilo"))
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, resources.GetString("ctrToolItemClose.Estilo"))
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, resources.GetString("ctrToolItemNew.Estilo"))
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, resources.GetString("ctrToolItemEdit.Estilo"))
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, resources.GetString("ctrToolItemDelete.Estilo"))
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, resources.GetString("ctrToolItemSearch.Estilo"))
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, resources.GetString("ctrToolItemPrint.Estilo"))
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.Estilo"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 495)
        Me.ctrStatusBar.Size = New System.Drawing.Size(614, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBarMessage.Estilo"))
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBarCaracteresDisponibles.Estilo"))
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBarProgreso.Estilo"))
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBarRegistro.Estilo"))
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBarArea1.Estilo"))
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBarArea2.Estilo"))
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBarArea3.Estilo"))
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBarArea4.Estilo"))
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBarArea5.Estilo"))
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.Estilo"))
        Me.ctrInformationBar.Size = New System.Drawing.Size(614, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(614, 356)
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
        Me.ctrAviso.Size = New System.Drawing.Size(326, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = "58888"
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Parámetros"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Iconos_24x24.Configuración
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.Estilo"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 452)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(614, 43)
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
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.Estilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(517, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = "62171"
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "Cancelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.Estilo"))
        Me.ctrGuardar.Location = New System.Drawing.Point(416, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = "57912"
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "Guardar (F10)"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrTabControl)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Suave
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(604, 346)
        Me.ctrShadowPanel.TabIndex = 1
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
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelGenerales)
        Me.ctrTabControl.Controls.Add(Me.ctrTabControlPanelConteo)
        Me.ctrTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControl, resources.GetString("ctrTabControl.Estilo"))
        Me.ctrTabControl.Location = New System.Drawing.Point(15, 15)
        Me.ctrTabControl.Name = "ctrTabControl"
        Me.ctrTabControl.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrTabControl.SelectedTabIndex = 0
        Me.ctrTabControl.Size = New System.Drawing.Size(574, 316)
        Me.ctrTabControl.Style = DevComponents.DotNetBar.eTabStripStyle.SimulatedTheme
        Me.ctrTabControl.TabIndex = 1
        Me.ctrTabControl.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemGenerales)
        Me.ctrTabControl.Tabs.Add(Me.ctrTabItemConteo)
        Me.ctrTabControl.TabStop = False
        '
        'ctrTabControlPanelGenerales
        '
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.LabelX8)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrModificarCostoEnEntradas)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrCalcularPrecios)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.LabelX4)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrPrecioIncluyeImpuesto)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.LabelX3)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrPermitirMultiselección)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.LabelX16)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.LabelX2)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrPermitirDuplicados)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.ctrValidarExistencia)
        Me.ctrTabControlPanelGenerales.Controls.Add(Me.LabelX1)
        Me.ctrTabControlPanelGenerales.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelGenerales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelGenerales, Nothing)
        Me.ctrTabControlPanelGenerales.Location = New System.Drawing.Point(0, 29)
        Me.ctrTabControlPanelGenerales.Name = "ctrTabControlPanelGenerales"
        Me.ctrTabControlPanelGenerales.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrTabControlPanelGenerales.Size = New System.Drawing.Size(574, 287)
        Me.ctrTabControlPanelGenerales.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelGenerales.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelGenerales.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelGenerales.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelGenerales.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelGenerales.Style.GradientAngle = 90
        Me.ctrTabControlPanelGenerales.TabIndex = 0
        Me.ctrTabControlPanelGenerales.TabItem = Me.ctrTabItemGenerales
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX8, resources.GetString("LabelX8.Estilo"))
        Me.LabelX8.Location = New System.Drawing.Point(15, 158)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(330, 20)
        Me.LabelX8.TabIndex = 10
        Me.LabelX8.Text = "Modificar el costo de los productos, a partir de entradas de inventario."
        '
        'ctrModificarCostoEnEntradas
        '
        Me.ctrModificarCostoEnEntradas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrModificarCostoEnEntradas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrModificarCostoEnEntradas, resources.GetString("ctrModificarCostoEnEntradas.Estilo"))
        Me.ctrModificarCostoEnEntradas.Location = New System.Drawing.Point(482, 158)
        Me.ctrModificarCostoEnEntradas.Name = "ctrModificarCostoEnEntradas"
        Me.ctrModificarCostoEnEntradas.OffText = "No"
        Me.ctrModificarCostoEnEntradas.OnText = "Si"
        Me.ctrModificarCostoEnEntradas.Size = New System.Drawing.Size(74, 22)
        Me.ctrModificarCostoEnEntradas.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrModificarCostoEnEntradas.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrModificarCostoEnEntradas.TabIndex = 11
        '
        'ctrCalcularPrecios
        '
        Me.ctrCalcularPrecios.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCalcularPrecios.AutoExpandOnFocus = False
        Me.ctrCalcularPrecios.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrCalcularPrecios.DisplayMember = "Text"
        Me.ctrCalcularPrecios.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrCalcularPrecios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCalcularPrecios, resources.GetString("ctrCalcularPrecios.Estilo"))
        Me.ctrCalcularPrecios.FormattingEnabled = True
        Me.ctrCalcularPrecios.ItemHeight = 20
        Me.ctrCalcularPrecios.Location = New System.Drawing.Point(384, 126)
        Me.ctrCalcularPrecios.Name = "ctrCalcularPrecios"
        Me.ctrCalcularPrecios.Size = New System.Drawing.Size(172, 26)
        Me.ctrCalcularPrecios.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCalcularPrecios.TabIndex = 9
        Me.ctrCalcularPrecios.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrCalcularPrecios.WatermarkText = "Calcular los precios de:"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, resources.GetString("LabelX4.Estilo"))
        Me.LabelX4.Location = New System.Drawing.Point(15, 126)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(342, 20)
        Me.LabelX4.TabIndex = 8
        Me.LabelX4.Text = "Ajuste de precios por tipo de cambio:"
        '
        'ctrPrecioIncluyeImpuesto
        '
        Me.ctrPrecioIncluyeImpuesto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrPrecioIncluyeImpuesto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPrecioIncluyeImpuesto, resources.GetString("ctrPrecioIncluyeImpuesto.Estilo"))
        Me.ctrPrecioIncluyeImpuesto.Location = New System.Drawing.Point(481, 98)
        Me.ctrPrecioIncluyeImpuesto.Name = "ctrPrecioIncluyeImpuesto"
        Me.ctrPrecioIncluyeImpuesto.OffText = "No"
        Me.ctrPrecioIncluyeImpuesto.OnText = "Si"
        Me.ctrPrecioIncluyeImpuesto.Size = New System.Drawing.Size(74, 22)
        Me.ctrPrecioIncluyeImpuesto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPrecioIncluyeImpuesto.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrPrecioIncluyeImpuesto.TabIndex = 7
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.Estilo"))
        Me.LabelX3.Location = New System.Drawing.Point(14, 98)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(298, 20)
        Me.LabelX3.TabIndex = 6
        Me.LabelX3.Text = "El precio de venta incluye impuesto:"
        '
        'ctrPermitirMultiselección
        '
        Me.ctrPermitirMultiselección.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrPermitirMultiselección.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPermitirMultiselección, resources.GetString("ctrPermitirMultiselección.Estilo"))
        Me.ctrPermitirMultiselección.Location = New System.Drawing.Point(481, 70)
        Me.ctrPermitirMultiselección.Name = "ctrPermitirMultiselección"
        Me.ctrPermitirMultiselección.OffText = "No"
        Me.ctrPermitirMultiselección.OnText = "Si"
        Me.ctrPermitirMultiselección.Size = New System.Drawing.Size(74, 22)
        Me.ctrPermitirMultiselección.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPermitirMultiselección.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrPermitirMultiselección.TabIndex = 5
        '
        'LabelX16
        '
        Me.LabelX16.AutoSize = True
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX16, resources.GetString("LabelX16.Estilo"))
        Me.LabelX16.Location = New System.Drawing.Point(14, 70)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(297, 20)
        Me.LabelX16.TabIndex = 4
        Me.LabelX16.Text = "Permitir la inclusión de múltiples movimientos:"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.Estilo"))
        Me.LabelX2.Location = New System.Drawing.Point(14, 42)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(238, 20)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Permitir la inclusión de movimientos duplicados:"
        '
        'ctrPermitirDuplicados
        '
        Me.ctrPermitirDuplicados.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrPermitirDuplicados.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPermitirDuplicados, resources.GetString("ctrPermitirDuplicados.Estilo"))
        Me.ctrPermitirDuplicados.Location = New System.Drawing.Point(481, 42)
        Me.ctrPermitirDuplicados.Name = "ctrPermitirDuplicados"
        Me.ctrPermitirDuplicados.OffText = "No"
        Me.ctrPermitirDuplicados.OnText = "Si"
        Me.ctrPermitirDuplicados.Size = New System.Drawing.Size(74, 22)
        Me.ctrPermitirDuplicados.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPermitirDuplicados.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrPermitirDuplicados.TabIndex = 3
        '
        'ctrValidarExistencia
        '
        Me.ctrValidarExistencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrValidarExistencia.AutoExpandOnFocus = False
        Me.ctrValidarExistencia.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrValidarExistencia.DisplayMember = "Text"
        Me.ctrValidarExistencia.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrValidarExistencia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrValidarExistencia, resources.GetString("ctrValidarExistencia.Estilo"))
        Me.ctrValidarExistencia.FormattingEnabled = True
        Me.ctrValidarExistencia.ItemHeight = 20
        Me.ctrValidarExistencia.Location = New System.Drawing.Point(384, 10)
        Me.ctrValidarExistencia.Name = "ctrValidarExistencia"
        Me.ctrValidarExistencia.Size = New System.Drawing.Size(171, 26)
        Me.ctrValidarExistencia.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrValidarExistencia.TabIndex = 1
        Me.ctrValidarExistencia.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrValidarExistencia.WatermarkText = "Validar existencia:"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.Estilo"))
        Me.LabelX1.Location = New System.Drawing.Point(14, 10)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(272, 20)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "Validar el costo en las entradas de inventario"
        '
        'ctrTabItemGenerales
        '
        Me.ctrTabItemGenerales.AttachedControl = Me.ctrTabControlPanelGenerales
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemGenerales, Nothing)
        Me.ctrTabItemGenerales.Name = "ctrTabItemGenerales"
        Me.ctrTabItemGenerales.Text = "Generales"
        '
        'ctrTabControlPanelConteo
        '
        Me.ctrTabControlPanelConteo.Controls.Add(Me.ctrVerificarConteo)
        Me.ctrTabControlPanelConteo.Controls.Add(Me.ctrConteoUUID)
        Me.ctrTabControlPanelConteo.Controls.Add(Me.LabelX7)
        Me.ctrTabControlPanelConteo.Controls.Add(Me.ctrConteoHost)
        Me.ctrTabControlPanelConteo.Controls.Add(Me.LabelX6)
        Me.ctrTabControlPanelConteo.Controls.Add(Me.LabelX5)
        Me.ctrTabControlPanelConteo.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrTabControlPanelConteo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabControlPanelConteo, Nothing)
        Me.ctrTabControlPanelConteo.Location = New System.Drawing.Point(0, 29)
        Me.ctrTabControlPanelConteo.Name = "ctrTabControlPanelConteo"
        Me.ctrTabControlPanelConteo.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrTabControlPanelConteo.Size = New System.Drawing.Size(574, 287)
        Me.ctrTabControlPanelConteo.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelConteo.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrTabControlPanelConteo.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrTabControlPanelConteo.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.ctrTabControlPanelConteo.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.ctrTabControlPanelConteo.Style.GradientAngle = 90
        Me.ctrTabControlPanelConteo.TabIndex = 4
        Me.ctrTabControlPanelConteo.TabItem = Me.ctrTabItemConteo
        '
        'ctrVerificarConteo
        '
        Me.ctrVerificarConteo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrVerificarConteo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrVerificarConteo.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrVerificarConteo.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrVerificarConteo, resources.GetString("ctrVerificarConteo.Estilo"))
        Me.ctrVerificarConteo.Location = New System.Drawing.Point(416, 106)
        Me.ctrVerificarConteo.Name = "ctrVerificarConteo"
        Me.ctrVerificarConteo.Size = New System.Drawing.Size(135, 30)
        Me.ctrVerificarConteo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrVerificarConteo.Symbol = "58758"
        Me.ctrVerificarConteo.SymbolSize = 10.0!
        Me.ctrVerificarConteo.TabIndex = 5
        Me.ctrVerificarConteo.Text = "Verificar"
        '
        'ctrConteoUUID
        '
        Me.ctrConteoUUID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrConteoUUID.AutoSelectAll = True
        Me.ctrConteoUUID.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrConteoUUID.Border.Class = "TextBoxBorder"
        Me.ctrConteoUUID.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrConteoUUID.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConteoUUID, resources.GetString("ctrConteoUUID.Estilo"))
        Me.ctrConteoUUID.FocusHighlightEnabled = True
        Me.ctrConteoUUID.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrConteoUUID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrConteoUUID.Location = New System.Drawing.Point(149, 75)
        Me.ctrConteoUUID.MaxLength = 50
        Me.ctrConteoUUID.Name = "ctrConteoUUID"
        Me.ctrConteoUUID.PreventEnterBeep = True
        Me.ctrConteoUUID.Size = New System.Drawing.Size(402, 25)
        Me.ctrConteoUUID.TabIndex = 4
        Me.ctrConteoUUID.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrConteoUUID.WatermarkText = "ID del usuario:"
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, resources.GetString("LabelX7.Estilo"))
        Me.LabelX7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(26, 75)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(117, 18)
        Me.LabelX7.TabIndex = 3
        Me.LabelX7.Text = "ID del usuario:"
        '
        'ctrConteoHost
        '
        Me.ctrConteoHost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrConteoHost.AutoSelectAll = True
        Me.ctrConteoHost.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrConteoHost.Border.Class = "TextBoxBorder"
        Me.ctrConteoHost.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrConteoHost.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConteoHost, resources.GetString("ctrConteoHost.Estilo"))
        Me.ctrConteoHost.FocusHighlightEnabled = True
        Me.ctrConteoHost.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrConteoHost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrConteoHost.Location = New System.Drawing.Point(149, 44)
        Me.ctrConteoHost.MaxLength = 100
        Me.ctrConteoHost.Name = "ctrConteoHost"
        Me.ctrConteoHost.PreventEnterBeep = True
        Me.ctrConteoHost.Size = New System.Drawing.Size(402, 25)
        Me.ctrConteoHost.TabIndex = 2
        Me.ctrConteoHost.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrConteoHost.WatermarkText = "Página web del conteo:"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, resources.GetString("LabelX6.Estilo"))
        Me.LabelX6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6.Location = New System.Drawing.Point(26, 44)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(117, 18)
        Me.LabelX6.TabIndex = 1
        Me.LabelX6.Text = "Página web del conteo:"
        '
        'LabelX5
        '
        Me.LabelX5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, resources.GetString("LabelX5.Estilo"))
        Me.LabelX5.Location = New System.Drawing.Point(17, 10)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(539, 46)
        Me.LabelX5.TabIndex = 0
        Me.LabelX5.Text = "Los datos para que el conteo físico de inventario funcione correctamente de acuer" & _
    "do con las preferencias del cliente."
        Me.LabelX5.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX5.WordWrap = True
        '
        'ctrTabItemConteo
        '
        Me.ctrTabItemConteo.AttachedControl = Me.ctrTabControlPanelConteo
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTabItemConteo, Nothing)
        Me.ctrTabItemConteo.Name = "ctrTabItemConteo"
        Me.ctrTabItemConteo.Text = "Conteo"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'Parámetros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(614, 520)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Parámetros"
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
        CType(Me.ctrTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrTabControl.ResumeLayout(False)
        Me.ctrTabControlPanelGenerales.ResumeLayout(False)
        Me.ctrTabControlPanelGenerales.PerformLayout()
        Me.ctrTabControlPanelConteo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelGenerales As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemGenerales As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrValidarExistencia As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPermitirDuplicados As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrPermitirMultiselección As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabControlPanelConteo As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemConteo As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrVerificarConteo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrConteoUUID As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrConteoHost As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPrecioIncluyeImpuesto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCalcularPrecios As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrModificarCostoEnEntradas As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
