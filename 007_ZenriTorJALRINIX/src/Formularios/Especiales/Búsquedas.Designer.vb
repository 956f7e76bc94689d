Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Búsquedas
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Búsquedas))
    Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
    Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
    Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
    Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
    Me.ctrTítuloFechas = New DevComponents.DotNetBar.LabelX()
    Me.ctrFiltroBúsqueda = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
    Me.ctrListado = New DevComponents.AdvTree.AdvTree()
    Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
    Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
    Me.ctrInstrucciones = New DevComponents.DotNetBar.LabelX()
    Me.ctrFechaFinal = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
    Me.ctrFechaInicial = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
    Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
    Me.ctrPaginationControl = New ZenriTor.Core.Forms.Controles.PaginationControl()
    Me.ctrStatusBarVisibilidad = New DevComponents.DotNetBar.ButtonItem()
    CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ctrPanelWorkArea.SuspendLayout()
    Me.ctrButtonsBar.SuspendLayout()
    Me.ctrShadowPanel.SuspendLayout()
    CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrFechaFinal, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrFechaInicial, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ctrToolBar
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "")
    Me.ctrToolBar.Size = New System.Drawing.Size(886, 56)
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
    Me.ctrStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrStatusBarVisibilidad})
    Me.ctrStatusBar.Location = New System.Drawing.Point(0, 360)
    Me.ctrStatusBar.Size = New System.Drawing.Size(886, 31)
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
    'ctrStatusBarRegistro
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "")
    '
    'ctrStatusBarArea1
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "")
    '
    'ctrStatusBarArea2
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "")
    '
    'ctrStatusBarArea3
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "")
    '
    'ctrStatusBarArea4
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "")
    '
    'ctrStatusBarArea5
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "")
    '
    'ctrInformationBar
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "")
    Me.ctrInformationBar.Size = New System.Drawing.Size(886, 40)
    '
    'ctrPanelWorkArea
    '
    Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
    Me.ctrPanelWorkArea.Controls.Add(Me.ctrPaginationControl)
    Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "")
    Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
    Me.ctrPanelWorkArea.Size = New System.Drawing.Size(886, 221)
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
    Me.ctrInformationItemTítulo.SymbolSize = 23.0!
    Me.ctrInformationItemTítulo.Text = ""
    '
    'ctrInformationItemDescripción
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "")
    Me.ctrInformationItemDescripción.Image = My.Resources.Recursos.Buscar_32
    '
    'ctrButtonsBar
    '
    Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
    Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
    Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
    Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
    Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, "")
    Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 317)
    Me.ctrButtonsBar.Name = "ctrButtonsBar"
    Me.ctrButtonsBar.Size = New System.Drawing.Size(886, 43)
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
    Me.ctrCancelar.Location = New System.Drawing.Point(789, 11)
    Me.ctrCancelar.Name = "ctrCancelar"
    Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
    Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ctrCancelar.Symbol = ""
    Me.ctrCancelar.SymbolSize = 10.0!
    Me.ctrCancelar.TabIndex = 2
    Me.ctrCancelar.Text = ""
    '
    'ctrAceptar
    '
    Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
    Me.ctrAceptar.Enabled = False
    Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, "")
    Me.ctrAceptar.Location = New System.Drawing.Point(656, 11)
    Me.ctrAceptar.Name = "ctrAceptar"
    Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
    Me.ctrAceptar.Size = New System.Drawing.Size(127, 23)
    Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ctrAceptar.Symbol = ""
    Me.ctrAceptar.SymbolSize = 10.0!
    Me.ctrAceptar.TabIndex = 1
    Me.ctrAceptar.Text = ""
    '
    'LabelX1
    '
    Me.LabelX1.AutoSize = True
    Me.LabelX1.BackColor = System.Drawing.Color.Transparent
    '
    '
    '
    Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, "")
    Me.LabelX1.Location = New System.Drawing.Point(24, 22)
    Me.LabelX1.Name = "LabelX1"
    Me.LabelX1.Size = New System.Drawing.Size(90, 20)
    Me.LabelX1.TabIndex = 0
    Me.LabelX1.Text = ""
    '
    'ctrTítuloFechas
    '
    Me.ctrTítuloFechas.AutoSize = True
    Me.ctrTítuloFechas.BackColor = System.Drawing.Color.Transparent
    '
    '
    '
    Me.ctrTítuloFechas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrTítuloFechas, "")
    Me.ctrTítuloFechas.Location = New System.Drawing.Point(496, 22)
    Me.ctrTítuloFechas.Name = "ctrTítuloFechas"
    Me.ctrTítuloFechas.Size = New System.Drawing.Size(100, 20)
    Me.ctrTítuloFechas.TabIndex = 2
    Me.ctrTítuloFechas.Text = ""
    Me.ctrTítuloFechas.Visible = False
    '
    'ctrFiltroBúsqueda
    '
    Me.ctrFiltroBúsqueda.AutoSelectAll = True
    Me.ctrFiltroBúsqueda.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrFiltroBúsqueda.Border.Class = "TextBoxBorder"
    Me.ctrFiltroBúsqueda.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrFiltroBúsqueda.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrEstiloProvider.SetEstilo(Me.ctrFiltroBúsqueda, "")
    Me.ctrFiltroBúsqueda.FocusHighlightEnabled = True
    Me.ctrFiltroBúsqueda.ForeColor = System.Drawing.Color.Black
    Me.ctrFiltroBúsqueda.Location = New System.Drawing.Point(120, 22)
    Me.ctrFiltroBúsqueda.MaxLength = 50
    Me.ctrFiltroBúsqueda.Name = "ctrFiltroBúsqueda"
    Me.ctrFiltroBúsqueda.PreventEnterBeep = True
    Me.ctrFiltroBúsqueda.Size = New System.Drawing.Size(370, 25)
    Me.ctrFiltroBúsqueda.TabIndex = 1
    Me.ctrFiltroBúsqueda.WatermarkFont = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Italic)
    '
    'ctrShadowPanel
    '
    Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
    Me.ctrShadowPanel.Controls.Add(Me.ctrInstrucciones)
    Me.ctrShadowPanel.Controls.Add(Me.ctrFechaFinal)
    Me.ctrShadowPanel.Controls.Add(Me.ctrFechaInicial)
    Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
    Me.ctrShadowPanel.Controls.Add(Me.ctrFiltroBúsqueda)
    Me.ctrShadowPanel.Controls.Add(Me.ctrTítuloFechas)
    Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
    Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
    Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
    Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
    Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, "")
    Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
    Me.ctrShadowPanel.Name = "ctrShadowPanel"
    Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
    Me.ctrShadowPanel.Size = New System.Drawing.Size(876, 182)
    Me.ctrShadowPanel.TabIndex = 0
    '
    'ctrListado
    '
    Me.ctrListado.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
    Me.ctrListado.AllowExternalDrop = False
    Me.ctrListado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrListado.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrListado.BackgroundStyle.BackColor = System.Drawing.Color.White
    Me.ctrListado.BackgroundStyle.BackColor2 = System.Drawing.Color.White
    Me.ctrListado.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.TopCenter
    Me.ctrListado.BackgroundStyle.Class = "TreeBorderKey"
    Me.ctrListado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrListado.DoubleClickTogglesNode = False
    Me.ctrListado.DragDropEnabled = False
    Me.ctrListado.DragDropNodeCopyEnabled = False
    Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, "")
    Me.ctrListado.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
    Me.ctrListado.ExpandWidth = 0
    Me.ctrListado.ForeColor = System.Drawing.Color.Black
    Me.ctrListado.GridColumnLineResizeEnabled = True
    Me.ctrListado.GridColumnLines = False
    Me.ctrListado.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
    Me.ctrListado.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
    Me.ctrListado.Location = New System.Drawing.Point(24, 76)
    Me.ctrListado.Name = "ctrListado"
    Me.ctrListado.NodesConnector = Me.NodeConnector2
    Me.ctrListado.NodeStyle = Me.ElementStyle2
    Me.ctrListado.PathSeparator = ";"
    Me.ctrListado.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
    Me.ctrListado.Size = New System.Drawing.Size(826, 84)
    Me.ctrListado.Styles.Add(Me.ElementStyle2)
    Me.ctrListado.TabIndex = 6
    '
    'NodeConnector2
    '
    Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector2, Nothing)
    Me.NodeConnector2.LineColor = System.Drawing.SystemColors.ControlText
    '
    'ElementStyle2
    '
    Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ElementStyle2.Name = "ElementStyle2"
    Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
    '
    'ctrInstrucciones
    '
    Me.ctrInstrucciones.AutoSize = True
    Me.ctrInstrucciones.BackColor = System.Drawing.Color.Transparent
    '
    '
    '
    Me.ctrInstrucciones.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrInstrucciones, "")
    Me.ctrInstrucciones.Font = New System.Drawing.Font("", 8.25!)
    Me.ctrInstrucciones.Location = New System.Drawing.Point(120, 53)
    Me.ctrInstrucciones.Name = "ctrInstrucciones"
    Me.ctrInstrucciones.Size = New System.Drawing.Size(132, 17)
    Me.ctrInstrucciones.TabIndex = 5
    Me.ctrInstrucciones.Text = ""
    '
    'ctrFechaFinal
    '
    Me.ctrFechaFinal.AutoAdvance = True
    '
    '
    '
    Me.ctrFechaFinal.BackgroundStyle.Class = "DateTimeInputBackground"
    Me.ctrFechaFinal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrFechaFinal.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
    Me.ctrFechaFinal.ButtonDropDown.Visible = True
    Me.ctrFechaFinal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaFinal, "")
    Me.ctrFechaFinal.FocusHighlightEnabled = True
    Me.ctrFechaFinal.IsPopupCalendarOpen = False
    Me.ctrFechaFinal.Location = New System.Drawing.Point(702, 22)
    '
    '
    '
    Me.ctrFechaFinal.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrFechaFinal.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
    Me.ctrFechaFinal.MonthCalendar.ClearButtonVisible = True
    '
    '
    '
    Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
    Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
    Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
    Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
    Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
    Me.ctrFechaFinal.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrFechaFinal.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
    '
    '
    '
    Me.ctrFechaFinal.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.ctrFechaFinal.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
    Me.ctrFechaFinal.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.ctrFechaFinal.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrFechaFinal.MonthCalendar.TodayButtonVisible = True
    Me.ctrFechaFinal.Name = "ctrFechaFinal"
    Me.ctrFechaFinal.Size = New System.Drawing.Size(94, 25)
    Me.ctrFechaFinal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ctrFechaFinal.TabIndex = 4
    Me.ctrFechaFinal.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
    Me.ctrFechaFinal.Visible = False
    Me.ctrFechaFinal.WatermarkText = ""
    '
    'ctrFechaInicial
    '
    Me.ctrFechaInicial.AutoAdvance = True
    '
    '
    '
    Me.ctrFechaInicial.BackgroundStyle.Class = "DateTimeInputBackground"
    Me.ctrFechaInicial.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrFechaInicial.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
    Me.ctrFechaInicial.ButtonDropDown.Visible = True
    Me.ctrFechaInicial.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaInicial, "")
    Me.ctrFechaInicial.FocusHighlightEnabled = True
    Me.ctrFechaInicial.IsPopupCalendarOpen = False
    Me.ctrFechaInicial.Location = New System.Drawing.Point(602, 22)
    '
    '
    '
    Me.ctrFechaInicial.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrFechaInicial.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
    Me.ctrFechaInicial.MonthCalendar.ClearButtonVisible = True
    '
    '
    '
    Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
    Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
    Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
    Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
    Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
    Me.ctrFechaInicial.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrFechaInicial.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
    '
    '
    '
    Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
    Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.ctrFechaInicial.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrFechaInicial.MonthCalendar.TodayButtonVisible = True
    Me.ctrFechaInicial.Name = "ctrFechaInicial"
    Me.ctrFechaInicial.Size = New System.Drawing.Size(94, 25)
    Me.ctrFechaInicial.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ctrFechaInicial.TabIndex = 3
    Me.ctrFechaInicial.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
    Me.ctrFechaInicial.Visible = False
    Me.ctrFechaInicial.WatermarkText = ""
    '
    'ctrBackgroundWorker
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
    '
    'ctrPaginationControl
    '
    Me.ctrPaginationControl.BackColor = System.Drawing.Color.Transparent
    Me.ctrPaginationControl.ButtonsSymbolColor = System.Drawing.Color.Black
    Me.ctrPaginationControl.ComboBackColor = System.Drawing.SystemColors.Control
    Me.ctrPaginationControl.ComboDisabledBackColor = System.Drawing.Color.Empty
    Me.ctrPaginationControl.ComboFocusHighlightColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(136, Byte), Integer))
    Me.ctrPaginationControl.ComboForeColor = System.Drawing.SystemColors.WindowText
    Me.ctrPaginationControl.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.ctrEstiloProvider.SetEstilo(Me.ctrPaginationControl, "")
    Me.ctrPaginationControl.FireEvents = True
    Me.ctrPaginationControl.Font = New System.Drawing.Font("", 9.75!)
    Me.ctrPaginationControl.LabelsForeColor = System.Drawing.Color.Black
    Me.ctrPaginationControl.Location = New System.Drawing.Point(5, 187)
    Me.ctrPaginationControl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.ctrPaginationControl.Name = "ctrPaginationControl"
    Me.ctrPaginationControl.Padding = New System.Windows.Forms.Padding(8, 0, 10, 0)
    Me.ctrPaginationControl.PaginationVisible = True
    Me.ctrPaginationControl.RangoRegistros = "10,25,50,100"
    Me.ctrPaginationControl.Size = New System.Drawing.Size(876, 29)
    Me.ctrPaginationControl.TabIndex = 1
    Me.ctrPaginationControl.TotalRegistros = 0
    '
    'ctrStatusBarVisibilidad
    '
    Me.ctrStatusBarVisibilidad.AutoExpandOnClick = True
    Me.ctrStatusBarVisibilidad.BeginGroup = True
    Me.ctrStatusBarVisibilidad.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
    Me.ctrStatusBarVisibilidad.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
    Me.ctrStatusBarVisibilidad.Enabled = False
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarVisibilidad, "")
    Me.ctrStatusBarVisibilidad.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
    Me.ctrStatusBarVisibilidad.Name = "ctrStatusBarVisibilidad"
    Me.ctrStatusBarVisibilidad.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
    Me.ctrStatusBarVisibilidad.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
    Me.ctrStatusBarVisibilidad.SplitButton = True
    Me.ctrStatusBarVisibilidad.Symbol = ""
    Me.ctrStatusBarVisibilidad.SymbolSize = 10.0!
    Me.ctrStatusBarVisibilidad.Text = ""
    '
    'Búsquedas
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
    Me.ClientSize = New System.Drawing.Size(886, 391)
    Me.Controls.Add(Me.ctrButtonsBar)
    Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
    Me.F10Botón = Me.ctrAceptar
    Me.HelpButton = False
    Me.HelpId = ""
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "Búsquedas"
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
    CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrFechaFinal, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrFechaInicial, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
  Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
  Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
  Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
  Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
  Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
  Friend WithEvents ctrTítuloFechas As DevComponents.DotNetBar.LabelX
  Friend WithEvents ctrFiltroBúsqueda As DevComponents.DotNetBar.Controls.TextBoxX
  Friend WithEvents ctrFechaFinal As DevComponents.Editors.DateTimeAdv.DateTimeInput
  Friend WithEvents ctrFechaInicial As DevComponents.Editors.DateTimeAdv.DateTimeInput
  Friend WithEvents ctrPaginationControl As ZenriTor.Core.Forms.Controles.PaginationControl
  Friend WithEvents ctrInstrucciones As DevComponents.DotNetBar.LabelX
  Private WithEvents ctrListado As DevComponents.AdvTree.AdvTree
  Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
  Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
  Friend WithEvents ctrStatusBarVisibilidad As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
