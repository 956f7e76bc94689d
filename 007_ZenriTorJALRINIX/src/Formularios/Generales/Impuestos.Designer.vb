Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Namespace Formularios.Generales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Impuestos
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
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Impuestos))
    Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
    Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
    Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
    Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
    Me.ctrImpuesto10 = New DevComponents.Editors.DoubleInput()
    Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
    Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
    Me.ctrImpuesto5 = New DevComponents.Editors.DoubleInput()
    Me.ctrImpuesto1 = New DevComponents.Editors.DoubleInput()
    Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
    Me.ctrImpuesto9 = New DevComponents.Editors.DoubleInput()
    Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
    Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
    Me.ctrImpuesto6 = New DevComponents.Editors.DoubleInput()
    Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
    Me.ctrImpuesto4 = New DevComponents.Editors.DoubleInput()
    Me.ctrImpuesto2 = New DevComponents.Editors.DoubleInput()
    Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
    Me.ctrImpuesto8 = New DevComponents.Editors.DoubleInput()
    Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
    Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
    Me.ctrImpuesto7 = New DevComponents.Editors.DoubleInput()
    Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
    Me.ctrImpuesto3 = New DevComponents.Editors.DoubleInput()
    Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
    CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ctrPanelWorkArea.SuspendLayout()
    Me.ctrButtonsBar.SuspendLayout()
    Me.ctrShadowPanel.SuspendLayout()
    CType(Me.ctrImpuesto10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrImpuesto5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrImpuesto1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrImpuesto9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrImpuesto6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrImpuesto4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrImpuesto2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrImpuesto8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrImpuesto7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrImpuesto3, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ctrToolBar
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "")
    Me.ctrToolBar.Size = New System.Drawing.Size(377, 56)
    '
    'ctrToolItemSeradorTítuloIzquierdo
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
    '
    'ctrToolItemDescription
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "")
    Me.ctrToolItemDescription.Text = ""
    '
    'ctrToolItemSave
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "")
    Me.ctrToolItemSave.Visible = False
    '
    'ctrToolItemClose
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "")
    Me.ctrToolItemClose.Visible = False
    '
    'ctrToolItemNew
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "")
    Me.ctrToolItemNew.Visible = False
    '
    'ctrToolItemEdit
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "")
    Me.ctrToolItemEdit.Visible = False
    '
    'ctrToolItemDelete
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "")
    Me.ctrToolItemDelete.Visible = False
    '
    'ctrToolItemSearch
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "")
    Me.ctrToolItemSearch.Visible = False
    '
    'ctrToolItemPrint
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "")
    Me.ctrToolItemPrint.Visible = False
    '
    'ctrToolItemSeradorTítuloDerecho
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
    '
    'ctrStatusBar
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "")
    Me.ctrStatusBar.Location = New System.Drawing.Point(0, 475)
    Me.ctrStatusBar.Size = New System.Drawing.Size(377, 25)
    '
    'ctrStatusBarMessage
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "")
    Me.ctrStatusBarMessage.Image = Nothing
    '
    'ctrStatusBarCaracteresDisponibles
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "")
    '
    'ctrStatusBarProgreso
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "")
    '
    'ctrInformationBar
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "")
    Me.ctrInformationBar.Size = New System.Drawing.Size(377, 40)
    '
    'ctrPanelWorkArea
    '
    Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
    Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "")
    Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
    Me.ctrPanelWorkArea.Size = New System.Drawing.Size(377, 336)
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
    Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "")
    '
    'ctrInformationItemTítulo
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "")
    Me.ctrInformationItemTítulo.Symbol = ""
    Me.ctrInformationItemTítulo.SymbolSize = 21.0!
    Me.ctrInformationItemTítulo.Text = ""
    '
    'ctrInformationItemDescripción
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "")
    Me.ctrInformationItemDescripción.Image = My.Resources.ImagenInformación
    '
    'ctrButtonsBar
    '
    Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
    Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
    Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
    Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
    Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, "")
    Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 432)
    Me.ctrButtonsBar.Name = "ctrButtonsBar"
    Me.ctrButtonsBar.Size = New System.Drawing.Size(377, 43)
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
    Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, "")
    Me.ctrCancelar.Location = New System.Drawing.Point(280, 11)
    Me.ctrCancelar.Name = "ctrCancelar"
    Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
    Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ctrCancelar.Symbol = ""
    Me.ctrCancelar.SymbolSize = 10.0!
    Me.ctrCancelar.TabIndex = 2
    Me.ctrCancelar.Text = ""
    '
    'ctrGuardar
    '
    Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
    Me.ctrGuardar.Enabled = False
    Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, "")
    Me.ctrGuardar.Location = New System.Drawing.Point(179, 11)
    Me.ctrGuardar.Name = "ctrGuardar"
    Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
    Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
    Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ctrGuardar.Symbol = ""
    Me.ctrGuardar.SymbolSize = 10.0!
    Me.ctrGuardar.TabIndex = 1
    Me.ctrGuardar.Text = ""
    '
    'ctrShadowPanel
    '
    Me.ctrShadowPanel.Controls.Add(Me.ctrImpuesto10)
    Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
    Me.ctrShadowPanel.Controls.Add(Me.LabelX11)
    Me.ctrShadowPanel.Controls.Add(Me.ctrImpuesto5)
    Me.ctrShadowPanel.Controls.Add(Me.ctrImpuesto1)
    Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
    Me.ctrShadowPanel.Controls.Add(Me.ctrImpuesto9)
    Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
    Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
    Me.ctrShadowPanel.Controls.Add(Me.ctrImpuesto6)
    Me.ctrShadowPanel.Controls.Add(Me.LabelX10)
    Me.ctrShadowPanel.Controls.Add(Me.ctrImpuesto4)
    Me.ctrShadowPanel.Controls.Add(Me.ctrImpuesto2)
    Me.ctrShadowPanel.Controls.Add(Me.LabelX8)
    Me.ctrShadowPanel.Controls.Add(Me.ctrImpuesto8)
    Me.ctrShadowPanel.Controls.Add(Me.LabelX5)
    Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
    Me.ctrShadowPanel.Controls.Add(Me.ctrImpuesto7)
    Me.ctrShadowPanel.Controls.Add(Me.LabelX9)
    Me.ctrShadowPanel.Controls.Add(Me.ctrImpuesto3)
    Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
    Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
    Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
    Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
    Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, "")
    Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
    Me.ctrShadowPanel.Name = "ctrShadowPanel"
    Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
    Me.ctrShadowPanel.Size = New System.Drawing.Size(367, 326)
    Me.ctrShadowPanel.TabIndex = 1
    '
    'ctrImpuesto10
    '
    Me.ctrImpuesto10.AllowEmptyState = False
    Me.ctrImpuesto10.BackgroundStyle.BackColor = System.Drawing.Color.White
    Me.ctrImpuesto10.BackgroundStyle.Class = ""
    Me.ctrImpuesto10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrImpuesto10.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrImpuesto10.DisplayFormat = ""
    Me.ctrEstiloProvider.SetEstilo(Me.ctrImpuesto10, "")
    Me.ctrImpuesto10.FocusHighlightEnabled = True
    Me.ctrImpuesto10.Increment = 1.0R
    Me.ctrImpuesto10.Location = New System.Drawing.Point(191, 278)
    Me.ctrImpuesto10.MaxValue = 100.0R
    Me.ctrImpuesto10.MinValue = 0R
    Me.ctrImpuesto10.Name = "ctrImpuesto10"
    Me.ctrImpuesto10.Size = New System.Drawing.Size(72, 25)
    Me.ctrImpuesto10.TabIndex = 39
    Me.ctrImpuesto10.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrImpuesto10.WatermarkText = ""
    '
    'LabelX1
    '
    Me.LabelX1.AutoSize = True
    Me.LabelX1.BackColor = System.Drawing.Color.Transparent
    Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, "")
    Me.LabelX1.Location = New System.Drawing.Point(96, 26)
    Me.LabelX1.Name = "LabelX1"
    Me.LabelX1.Size = New System.Drawing.Size(70, 20)
    Me.LabelX1.TabIndex = 20
    Me.LabelX1.Text = ""
    '
    'LabelX11
    '
    Me.LabelX11.AutoSize = True
    Me.LabelX11.BackColor = System.Drawing.Color.Transparent
    Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, "")
    Me.LabelX11.Location = New System.Drawing.Point(96, 278)
    Me.LabelX11.Name = "LabelX11"
    Me.LabelX11.Size = New System.Drawing.Size(77, 20)
    Me.LabelX11.TabIndex = 38
    Me.LabelX11.Text = ""
    '
    'ctrImpuesto5
    '
    Me.ctrImpuesto5.AllowEmptyState = False
    Me.ctrImpuesto5.BackgroundStyle.BackColor = System.Drawing.Color.White
    Me.ctrImpuesto5.BackgroundStyle.Class = ""
    Me.ctrImpuesto5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrImpuesto5.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrImpuesto5.DisplayFormat = ""
    Me.ctrEstiloProvider.SetEstilo(Me.ctrImpuesto5, "")
    Me.ctrImpuesto5.FocusHighlightEnabled = True
    Me.ctrImpuesto5.Increment = 1.0R
    Me.ctrImpuesto5.Location = New System.Drawing.Point(191, 138)
    Me.ctrImpuesto5.MaxValue = 100.0R
    Me.ctrImpuesto5.MinValue = 0R
    Me.ctrImpuesto5.Name = "ctrImpuesto5"
    Me.ctrImpuesto5.Size = New System.Drawing.Size(72, 25)
    Me.ctrImpuesto5.TabIndex = 29
    Me.ctrImpuesto5.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrImpuesto5.WatermarkText = ""
    '
    'ctrImpuesto1
    '
    Me.ctrImpuesto1.AllowEmptyState = False
    Me.ctrImpuesto1.BackgroundStyle.Class = ""
    Me.ctrImpuesto1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrImpuesto1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrImpuesto1.DisplayFormat = ""
    Me.ctrEstiloProvider.SetEstilo(Me.ctrImpuesto1, "")
    Me.ctrImpuesto1.FocusHighlightEnabled = True
    Me.ctrImpuesto1.Increment = 1.0R
    Me.ctrImpuesto1.Location = New System.Drawing.Point(191, 26)
    Me.ctrImpuesto1.MaxValue = 0R
    Me.ctrImpuesto1.MinValue = 0R
    Me.ctrImpuesto1.Name = "ctrImpuesto1"
    Me.ctrImpuesto1.Size = New System.Drawing.Size(72, 25)
    Me.ctrImpuesto1.TabIndex = 21
    Me.ctrImpuesto1.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrImpuesto1.WatermarkText = ""
    '
    'LabelX7
    '
    Me.LabelX7.AutoSize = True
    Me.LabelX7.BackColor = System.Drawing.Color.Transparent
    Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, "")
    Me.LabelX7.Location = New System.Drawing.Point(96, 166)
    Me.LabelX7.Name = "LabelX7"
    Me.LabelX7.Size = New System.Drawing.Size(70, 20)
    Me.LabelX7.TabIndex = 30
    Me.LabelX7.Text = ""
    '
    'ctrImpuesto9
    '
    Me.ctrImpuesto9.AllowEmptyState = False
    Me.ctrImpuesto9.BackgroundStyle.BackColor = System.Drawing.Color.White
    Me.ctrImpuesto9.BackgroundStyle.Class = ""
    Me.ctrImpuesto9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrImpuesto9.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrImpuesto9.DisplayFormat = ""
    Me.ctrEstiloProvider.SetEstilo(Me.ctrImpuesto9, "")
    Me.ctrImpuesto9.FocusHighlightEnabled = True
    Me.ctrImpuesto9.Increment = 1.0R
    Me.ctrImpuesto9.Location = New System.Drawing.Point(191, 250)
    Me.ctrImpuesto9.MaxValue = 100.0R
    Me.ctrImpuesto9.MinValue = 0R
    Me.ctrImpuesto9.Name = "ctrImpuesto9"
    Me.ctrImpuesto9.Size = New System.Drawing.Size(72, 25)
    Me.ctrImpuesto9.TabIndex = 37
    Me.ctrImpuesto9.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrImpuesto9.WatermarkText = ""
    '
    'LabelX6
    '
    Me.LabelX6.AutoSize = True
    Me.LabelX6.BackColor = System.Drawing.Color.Transparent
    Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, "")
    Me.LabelX6.Location = New System.Drawing.Point(96, 138)
    Me.LabelX6.Name = "LabelX6"
    Me.LabelX6.Size = New System.Drawing.Size(70, 20)
    Me.LabelX6.TabIndex = 28
    Me.LabelX6.Text = ""
    '
    'LabelX3
    '
    Me.LabelX3.AutoSize = True
    Me.LabelX3.BackColor = System.Drawing.Color.Transparent
    Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, "")
    Me.LabelX3.Location = New System.Drawing.Point(96, 54)
    Me.LabelX3.Name = "LabelX3"
    Me.LabelX3.Size = New System.Drawing.Size(70, 20)
    Me.LabelX3.TabIndex = 22
    Me.LabelX3.Text = ""
    '
    'ctrImpuesto6
    '
    Me.ctrImpuesto6.AllowEmptyState = False
    Me.ctrImpuesto6.BackgroundStyle.BackColor = System.Drawing.Color.White
    Me.ctrImpuesto6.BackgroundStyle.Class = ""
    Me.ctrImpuesto6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrImpuesto6.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrImpuesto6.DisplayFormat = ""
    Me.ctrEstiloProvider.SetEstilo(Me.ctrImpuesto6, "")
    Me.ctrImpuesto6.FocusHighlightEnabled = True
    Me.ctrImpuesto6.Increment = 1.0R
    Me.ctrImpuesto6.Location = New System.Drawing.Point(191, 166)
    Me.ctrImpuesto6.MaxValue = 100.0R
    Me.ctrImpuesto6.MinValue = 0R
    Me.ctrImpuesto6.Name = "ctrImpuesto6"
    Me.ctrImpuesto6.Size = New System.Drawing.Size(72, 25)
    Me.ctrImpuesto6.TabIndex = 31
    Me.ctrImpuesto6.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrImpuesto6.WatermarkText = ""
    '
    'LabelX10
    '
    Me.LabelX10.AutoSize = True
    Me.LabelX10.BackColor = System.Drawing.Color.Transparent
    Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, "")
    Me.LabelX10.Location = New System.Drawing.Point(96, 250)
    Me.LabelX10.Name = "LabelX10"
    Me.LabelX10.Size = New System.Drawing.Size(70, 20)
    Me.LabelX10.TabIndex = 36
    Me.LabelX10.Text = ""
    '
    'ctrImpuesto4
    '
    Me.ctrImpuesto4.AllowEmptyState = False
    Me.ctrImpuesto4.BackgroundStyle.BackColor = System.Drawing.Color.White
    Me.ctrImpuesto4.BackgroundStyle.Class = ""
    Me.ctrImpuesto4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrImpuesto4.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrImpuesto4.DisplayFormat = ""
    Me.ctrEstiloProvider.SetEstilo(Me.ctrImpuesto4, "")
    Me.ctrImpuesto4.FocusHighlightEnabled = True
    Me.ctrImpuesto4.Increment = 1.0R
    Me.ctrImpuesto4.Location = New System.Drawing.Point(191, 110)
    Me.ctrImpuesto4.MaxValue = 100.0R
    Me.ctrImpuesto4.MinValue = 0R
    Me.ctrImpuesto4.Name = "ctrImpuesto4"
    Me.ctrImpuesto4.Size = New System.Drawing.Size(72, 25)
    Me.ctrImpuesto4.TabIndex = 27
    Me.ctrImpuesto4.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrImpuesto4.WatermarkText = ""
    '
    'ctrImpuesto2
    '
    Me.ctrImpuesto2.AllowEmptyState = False
    Me.ctrImpuesto2.BackgroundStyle.BackColor = System.Drawing.Color.White
    Me.ctrImpuesto2.BackgroundStyle.Class = ""
    Me.ctrImpuesto2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrImpuesto2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrImpuesto2.DisplayFormat = ""
    Me.ctrEstiloProvider.SetEstilo(Me.ctrImpuesto2, "")
    Me.ctrImpuesto2.FocusHighlightEnabled = True
    Me.ctrImpuesto2.Increment = 1.0R
    Me.ctrImpuesto2.Location = New System.Drawing.Point(191, 54)
    Me.ctrImpuesto2.MaxValue = 100.0R
    Me.ctrImpuesto2.MinValue = 0R
    Me.ctrImpuesto2.Name = "ctrImpuesto2"
    Me.ctrImpuesto2.Size = New System.Drawing.Size(72, 25)
    Me.ctrImpuesto2.TabIndex = 23
    Me.ctrImpuesto2.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrImpuesto2.WatermarkText = ""
    '
    'LabelX8
    '
    Me.LabelX8.AutoSize = True
    Me.LabelX8.BackColor = System.Drawing.Color.Transparent
    Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.LabelX8, "")
    Me.LabelX8.Location = New System.Drawing.Point(96, 194)
    Me.LabelX8.Name = "LabelX8"
    Me.LabelX8.Size = New System.Drawing.Size(70, 20)
    Me.LabelX8.TabIndex = 32
    Me.LabelX8.Text = ""
    '
    'ctrImpuesto8
    '
    Me.ctrImpuesto8.AllowEmptyState = False
    Me.ctrImpuesto8.BackgroundStyle.BackColor = System.Drawing.Color.White
    Me.ctrImpuesto8.BackgroundStyle.Class = ""
    Me.ctrImpuesto8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrImpuesto8.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrImpuesto8.DisplayFormat = ""
    Me.ctrEstiloProvider.SetEstilo(Me.ctrImpuesto8, "")
    Me.ctrImpuesto8.FocusHighlightEnabled = True
    Me.ctrImpuesto8.Increment = 1.0R
    Me.ctrImpuesto8.Location = New System.Drawing.Point(191, 222)
    Me.ctrImpuesto8.MaxValue = 100.0R
    Me.ctrImpuesto8.MinValue = 0R
    Me.ctrImpuesto8.Name = "ctrImpuesto8"
    Me.ctrImpuesto8.Size = New System.Drawing.Size(72, 25)
    Me.ctrImpuesto8.TabIndex = 35
    Me.ctrImpuesto8.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrImpuesto8.WatermarkText = ""
    '
    'LabelX5
    '
    Me.LabelX5.AutoSize = True
    Me.LabelX5.BackColor = System.Drawing.Color.Transparent
    Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, "")
    Me.LabelX5.Location = New System.Drawing.Point(96, 110)
    Me.LabelX5.Name = "LabelX5"
    Me.LabelX5.Size = New System.Drawing.Size(70, 20)
    Me.LabelX5.TabIndex = 26
    Me.LabelX5.Text = ""
    '
    'LabelX4
    '
    Me.LabelX4.AutoSize = True
    Me.LabelX4.BackColor = System.Drawing.Color.Transparent
    Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, "")
    Me.LabelX4.Location = New System.Drawing.Point(96, 82)
    Me.LabelX4.Name = "LabelX4"
    Me.LabelX4.Size = New System.Drawing.Size(70, 20)
    Me.LabelX4.TabIndex = 24
    Me.LabelX4.Text = ""
    '
    'ctrImpuesto7
    '
    Me.ctrImpuesto7.AllowEmptyState = False
    Me.ctrImpuesto7.BackgroundStyle.BackColor = System.Drawing.Color.White
    Me.ctrImpuesto7.BackgroundStyle.Class = ""
    Me.ctrImpuesto7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrImpuesto7.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrImpuesto7.DisplayFormat = ""
    Me.ctrEstiloProvider.SetEstilo(Me.ctrImpuesto7, "")
    Me.ctrImpuesto7.FocusHighlightEnabled = True
    Me.ctrImpuesto7.Increment = 1.0R
    Me.ctrImpuesto7.Location = New System.Drawing.Point(191, 194)
    Me.ctrImpuesto7.MaxValue = 100.0R
    Me.ctrImpuesto7.MinValue = 0R
    Me.ctrImpuesto7.Name = "ctrImpuesto7"
    Me.ctrImpuesto7.Size = New System.Drawing.Size(72, 25)
    Me.ctrImpuesto7.TabIndex = 33
    Me.ctrImpuesto7.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrImpuesto7.WatermarkText = ""
    '
    'LabelX9
    '
    Me.LabelX9.AutoSize = True
    Me.LabelX9.BackColor = System.Drawing.Color.Transparent
    Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.LabelX9, "")
    Me.LabelX9.Location = New System.Drawing.Point(96, 222)
    Me.LabelX9.Name = "LabelX9"
    Me.LabelX9.Size = New System.Drawing.Size(70, 20)
    Me.LabelX9.TabIndex = 34
    Me.LabelX9.Text = ""
    '
    'ctrImpuesto3
    '
    Me.ctrImpuesto3.AllowEmptyState = False
    Me.ctrImpuesto3.BackgroundStyle.BackColor = System.Drawing.Color.White
    Me.ctrImpuesto3.BackgroundStyle.Class = ""
    Me.ctrImpuesto3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrImpuesto3.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrImpuesto3.DisplayFormat = ""
    Me.ctrEstiloProvider.SetEstilo(Me.ctrImpuesto3, "")
    Me.ctrImpuesto3.FocusHighlightEnabled = True
    Me.ctrImpuesto3.Increment = 1.0R
    Me.ctrImpuesto3.Location = New System.Drawing.Point(191, 82)
    Me.ctrImpuesto3.MaxValue = 100.0R
    Me.ctrImpuesto3.MinValue = 0R
    Me.ctrImpuesto3.Name = "ctrImpuesto3"
    Me.ctrImpuesto3.Size = New System.Drawing.Size(72, 25)
    Me.ctrImpuesto3.TabIndex = 25
    Me.ctrImpuesto3.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrImpuesto3.WatermarkText = ""
    '
    'ctrBackgroundWorker
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
    '
    'Impuestos
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
    Me.ClientSize = New System.Drawing.Size(377, 500)
    Me.Controls.Add(Me.ctrButtonsBar)
    Me.F10Botón = Me.ctrGuardar
    Me.HelpButton = False
    Me.HelpId = ""
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "Impuestos"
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
    Me.ctrShadowPanel.PerformLayout()
    CType(Me.ctrImpuesto10, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrImpuesto5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrImpuesto1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrImpuesto9, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrImpuesto6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrImpuesto4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrImpuesto2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrImpuesto8, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrImpuesto7, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrImpuesto3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
  Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
  Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
  Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
  Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
  Friend WithEvents ctrImpuesto10 As DevComponents.Editors.DoubleInput
  Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
  Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
  Friend WithEvents ctrImpuesto1 As DevComponents.Editors.DoubleInput
  Friend WithEvents ctrImpuesto9 As DevComponents.Editors.DoubleInput
  Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
  Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
  Friend WithEvents ctrImpuesto2 As DevComponents.Editors.DoubleInput
  Friend WithEvents ctrImpuesto8 As DevComponents.Editors.DoubleInput
  Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
  Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
  Friend WithEvents ctrImpuesto3 As DevComponents.Editors.DoubleInput
  Friend WithEvents ctrImpuesto7 As DevComponents.Editors.DoubleInput
  Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
  Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
  Friend WithEvents ctrImpuesto4 As DevComponents.Editors.DoubleInput
  Friend WithEvents ctrImpuesto6 As DevComponents.Editors.DoubleInput
  Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
  Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
  Friend WithEvents ctrImpuesto5 As DevComponents.Editors.DoubleInput

End Class
End Namespace
