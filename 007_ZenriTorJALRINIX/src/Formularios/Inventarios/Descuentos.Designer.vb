Namespace Formularios.Inventarios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Descuentos
    Inherits Global.ZenriTor.Core.Forms.Templates.CatalogForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Descuentos))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrRegistrados = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrFechaFinal = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ctrFechaInicio = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ctrPorcentaje = New DevComponents.Editors.DoubleInput()
        Me.ctrGiro = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTipo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrArtículo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrPrioridad = New DevComponents.Editors.IntegerInput()
        Me.ctrCódigo = New DevComponents.DotNetBar.LabelX()
        Me.ctrListado = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ctrColCódigo = New System.Windows.Forms.ColumnHeader()
        Me.ctrColSucursal = New System.Windows.Forms.ColumnHeader()
        Me.ctrColPrioridad = New System.Windows.Forms.ColumnHeader()
        Me.ctrColClasificación = New System.Windows.Forms.ColumnHeader()
        Me.ctrColArtículo = New System.Windows.Forms.ColumnHeader()
        Me.ctrColTipoCliente = New System.Windows.Forms.ColumnHeader()
        Me.ctrColGiroCliente = New System.Windows.Forms.ColumnHeader()
        Me.ctrColRegistrados = New System.Windows.Forms.ColumnHeader()
        Me.ctrColPorcentaje = New System.Windows.Forms.ColumnHeader()
        Me.ctrColFechaInicio = New System.Windows.Forms.ColumnHeader()
        Me.ctrColFechaFinal = New System.Windows.Forms.ColumnHeader()
        Me.ctrActualizar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSucursal = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrClasificación = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrFechaFinal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrFechaInicio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrPorcentaje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrPrioridad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolBar, resources.GetString("ctrToolBar.ctrToolBar.Estilo"))
        ctrToolBar.Size = New System.Drawing.Size(946, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolItemDescription, resources.GetString("ctrToolBar.ctrToolItemDescription.Estilo"))
        ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Descuentos_Accíon
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolItemSave, resources.GetString("ctrToolBar.ctrToolItemSave.Estilo"))
        ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolItemClose, resources.GetString("ctrToolBar.ctrToolItemClose.Estilo"))
        ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolItemNew, resources.GetString("ctrToolBar.ctrToolItemNew.Estilo"))
        ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolItemEdit, resources.GetString("ctrToolBar.ctrToolItemEdit.Estilo"))
        ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolItemDelete, resources.GetString("ctrToolBar.ctrToolItemDelete.Estilo"))
        ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolItemSearch, resources.GetString("ctrToolBar.ctrToolItemSearch.Estilo"))
        ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolItemPrint, resources.GetString("ctrToolBar.ctrToolItemPrint.Estilo"))
        ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrToolItemEspeciales
        '
        Me.ctrEstiloProvider.SetEstilo(ctrToolItemEspeciales, resources.GetString("ctrToolBar.ctrToolItemEspeciales.Estilo"))
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.ctrStatusBar.Estilo"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 461)
        Me.ctrStatusBar.Size = New System.Drawing.Size(946, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBar.ctrStatusBarMessage.Estilo"))
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBar.ctrStatusBarCaracteresDisponibles.Estilo"))
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBar.ctrStatusBarProgreso.Estilo"))
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBar.ctrStatusBarRegistro.Estilo"))
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBar.ctrStatusBarArea1.Estilo"))
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBar.ctrStatusBarArea2.Estilo"))
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBar.ctrStatusBarArea3.Estilo"))
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBar.ctrStatusBarArea4.Estilo"))
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBar.ctrStatusBarArea5.Estilo"))
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.ctrInformationBar.Estilo"))
        Me.ctrInformationBar.Size = New System.Drawing.Size(946, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(946, 322)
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
        Me.ctrAviso.Size = New System.Drawing.Size(506, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Descuentos_Titulo
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.Descuentos_Titulo_Ventana
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Glifos.LibroDirecciones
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
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 418)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(946, 43)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.Estilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(849, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = "58999"
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 1
        Me.ctrCancelar.Text = "Cerrar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.Estilo"))
        Me.ctrGuardar.Location = New System.Drawing.Point(748, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = "58961"
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 0
        Me.ctrGuardar.Text = "Guardar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrRegistrados)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFechaFinal)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFechaInicio)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPorcentaje)
        Me.ctrShadowPanel.Controls.Add(Me.ctrGiro)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTipo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrArtículo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPrioridad)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCódigo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
        Me.ctrShadowPanel.Controls.Add(Me.ctrActualizar)
        Me.ctrShadowPanel.Controls.Add(Me.ctrSucursal)
        Me.ctrShadowPanel.Controls.Add(Me.ctrClasificación)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.ShadowVertical
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(936, 312)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrRegistrados
        '
        '
        '
        '
        Me.ctrRegistrados.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRegistrados, resources.GetString("ctrRegistrados.Estilo"))
        Me.ctrRegistrados.Location = New System.Drawing.Point(595, 21)
        Me.ctrRegistrados.Name = "ctrRegistrados"
        Me.ctrRegistrados.OffText = "No"
        Me.ctrRegistrados.OnText = "Sí"
        Me.ctrRegistrados.Size = New System.Drawing.Size(57, 22)
        Me.ctrRegistrados.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrRegistrados.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrRegistrados.TabIndex = 7
        '
        'ctrFechaFinal
        '
        Me.ctrFechaFinal.AutoAdvance = True
        '
        '
        '
        Me.ctrFechaFinal.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrFechaFinal.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrFechaFinal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaFinal.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrFechaFinal.CustomFormat = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.FormatoFecha
        Me.ctrFechaFinal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrFechaFinal.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaFinal, resources.GetString("ctrFechaFinal.Estilo"))
        Me.ctrFechaFinal.FocusHighlightEnabled = True
        Me.ctrFechaFinal.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ctrFechaFinal.IsPopupCalendarOpen = False
        Me.ctrFechaFinal.Location = New System.Drawing.Point(804, 21)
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
        Me.ctrFechaFinal.Size = New System.Drawing.Size(79, 25)
        Me.ctrFechaFinal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrFechaFinal.TabIndex = 10
        Me.ctrFechaFinal.WatermarkText = "Fecha Final"
        '
        'ctrFechaInicio
        '
        Me.ctrFechaInicio.AutoAdvance = True
        '
        '
        '
        Me.ctrFechaInicio.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrFechaInicio.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrFechaInicio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicio.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrFechaInicio.CustomFormat = Global.ZenriTor.JALRINIX.My.Resources.Cadenas.FormatoFecha
        Me.ctrFechaInicio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrFechaInicio.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaInicio, resources.GetString("ctrFechaInicio.Estilo"))
        Me.ctrFechaInicio.FocusHighlightEnabled = True
        Me.ctrFechaInicio.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ctrFechaInicio.IsPopupCalendarOpen = False
        Me.ctrFechaInicio.Location = New System.Drawing.Point(719, 21)
        '
        '
        '
        Me.ctrFechaInicio.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicio.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrFechaInicio.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.ctrFechaInicio.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrFechaInicio.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaInicio.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrFechaInicio.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrFechaInicio.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrFechaInicio.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrFechaInicio.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicio.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ctrFechaInicio.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrFechaInicio.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFechaInicio.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrFechaInicio.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFechaInicio.MonthCalendar.TodayButtonVisible = True
        Me.ctrFechaInicio.Name = "ctrFechaInicio"
        Me.ctrFechaInicio.Size = New System.Drawing.Size(79, 25)
        Me.ctrFechaInicio.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrFechaInicio.TabIndex = 9
        Me.ctrFechaInicio.WatermarkText = "Fecha Inicio"
        '
        'ctrPorcentaje
        '
        Me.ctrPorcentaje.AllowEmptyState = False
        '
        '
        '
        Me.ctrPorcentaje.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrPorcentaje.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPorcentaje.ButtonCustom.Enabled = False
        Me.ctrPorcentaje.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrPorcentaje.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrPorcentaje.DisplayFormat = "0.00 \%"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPorcentaje, resources.GetString("ctrPorcentaje.Estilo"))
        Me.ctrPorcentaje.FocusHighlightEnabled = True
        Me.ctrPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrPorcentaje.Increment = 1.0R
        Me.ctrPorcentaje.Location = New System.Drawing.Point(658, 21)
        Me.ctrPorcentaje.MaxValue = 100.0R
        Me.ctrPorcentaje.MinValue = 0.0R
        Me.ctrPorcentaje.Name = "ctrPorcentaje"
        Me.ctrPorcentaje.Size = New System.Drawing.Size(56, 25)
        Me.ctrPorcentaje.TabIndex = 8
        Me.ctrPorcentaje.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrPorcentaje.WatermarkText = "Porcentaje"
        '
        'ctrGiro
        '
        '
        '
        '
        Me.ctrGiro.Border.Class = "TextBoxBorder"
        Me.ctrGiro.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrGiro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrGiro.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGiro, resources.GetString("ctrGiro.Estilo"))
        Me.ctrGiro.FocusHighlightEnabled = True
        Me.ctrGiro.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrGiro.Location = New System.Drawing.Point(517, 21)
        Me.ctrGiro.MaxLength = 10
        Me.ctrGiro.Name = "ctrGiro"
        Me.ctrGiro.PreventEnterBeep = True
        Me.ctrGiro.Size = New System.Drawing.Size(72, 22)
        Me.ctrGiro.TabIndex = 6
        Me.ctrGiro.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrGiro.WatermarkText = "Giro Cliente"
        '
        'ctrTipo
        '
        '
        '
        '
        Me.ctrTipo.Border.Class = "TextBoxBorder"
        Me.ctrTipo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTipo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrTipo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTipo, resources.GetString("ctrTipo.Estilo"))
        Me.ctrTipo.FocusHighlightEnabled = True
        Me.ctrTipo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTipo.Location = New System.Drawing.Point(435, 21)
        Me.ctrTipo.MaxLength = 10
        Me.ctrTipo.Name = "ctrTipo"
        Me.ctrTipo.PreventEnterBeep = True
        Me.ctrTipo.Size = New System.Drawing.Size(76, 22)
        Me.ctrTipo.TabIndex = 5
        Me.ctrTipo.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrTipo.WatermarkText = "Tipo Cliente"
        '
        'ctrArtículo
        '
        '
        '
        '
        Me.ctrArtículo.Border.Class = "TextBoxBorder"
        Me.ctrArtículo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrArtículo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrArtículo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrArtículo, resources.GetString("ctrArtículo.Estilo"))
        Me.ctrArtículo.FocusHighlightEnabled = True
        Me.ctrArtículo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArtículo.Location = New System.Drawing.Point(289, 21)
        Me.ctrArtículo.MaxLength = 20
        Me.ctrArtículo.Name = "ctrArtículo"
        Me.ctrArtículo.PreventEnterBeep = True
        Me.ctrArtículo.Size = New System.Drawing.Size(140, 22)
        Me.ctrArtículo.TabIndex = 4
        Me.ctrArtículo.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArtículo.WatermarkText = "Artículo"
        '
        'ctrPrioridad
        '
        '
        '
        '
        Me.ctrPrioridad.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrPrioridad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrPrioridad.ButtonCustom.Enabled = False
        Me.ctrPrioridad.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrPrioridad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPrioridad, resources.GetString("ctrPrioridad.Estilo"))
        Me.ctrPrioridad.FocusHighlightEnabled = True
        Me.ctrPrioridad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrPrioridad.Location = New System.Drawing.Point(149, 21)
        Me.ctrPrioridad.MaxValue = 999
        Me.ctrPrioridad.MinValue = 1
        Me.ctrPrioridad.Name = "ctrPrioridad"
        Me.ctrPrioridad.Size = New System.Drawing.Size(34, 25)
        Me.ctrPrioridad.TabIndex = 2
        Me.ctrPrioridad.Value = 1
        Me.ctrPrioridad.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrPrioridad.WatermarkText = "Prioridad"
        '
        'ctrCódigo
        '
        '
        '
        '
        Me.ctrCódigo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigo, resources.GetString("ctrCódigo.Estilo"))
        Me.ctrCódigo.Location = New System.Drawing.Point(32, 24)
        Me.ctrCódigo.Name = "ctrCódigo"
        Me.ctrCódigo.Size = New System.Drawing.Size(25, 17)
        Me.ctrCódigo.TabIndex = 0
        Me.ctrCódigo.Text = "Código"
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
        Me.ctrListado.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ctrColCódigo, Me.ctrColSucursal, Me.ctrColPrioridad, Me.ctrColClasificación, Me.ctrColArtículo, Me.ctrColTipoCliente, Me.ctrColGiroCliente, Me.ctrColRegistrados, Me.ctrColPorcentaje, Me.ctrColFechaInicio, Me.ctrColFechaFinal})
        Me.ctrListado.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, resources.GetString("ctrListado.Estilo"))
        Me.ctrListado.FullRowSelect = True
        Me.ctrListado.GridLines = True
        Me.ctrListado.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ctrListado.HideSelection = False
        Me.ctrListado.Location = New System.Drawing.Point(24, 53)
        Me.ctrListado.MultiSelect = False
        Me.ctrListado.Name = "ctrListado"
        Me.ctrListado.Size = New System.Drawing.Size(888, 237)
        Me.ctrListado.TabIndex = 12
        Me.ctrListado.UseCompatibleStateImageBehavior = False
        Me.ctrListado.View = System.Windows.Forms.View.Details
        '
        'ctrColCódigo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColCódigo, Nothing)
        Me.ctrColCódigo.Text = "Código"
        Me.ctrColCódigo.Width = 41
        '
        'ctrColSucursal
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColSucursal, Nothing)
        Me.ctrColSucursal.Text = "Sucursal"
        Me.ctrColSucursal.Width = 80
        '
        'ctrColPrioridad
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColPrioridad, Nothing)
        Me.ctrColPrioridad.Text = "P"
        Me.ctrColPrioridad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrColPrioridad.Width = 41
        '
        'ctrColClasificación
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColClasificación, Nothing)
        Me.ctrColClasificación.Text = "Clasificación"
        Me.ctrColClasificación.Width = 100
        '
        'ctrColArtículo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColArtículo, Nothing)
        Me.ctrColArtículo.Text = "Artículo"
        Me.ctrColArtículo.Width = 150
        '
        'ctrColTipoCliente
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColTipoCliente, Nothing)
        Me.ctrColTipoCliente.Text = "Tipo"
        Me.ctrColTipoCliente.Width = 80
        '
        'ctrColGiroCliente
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColGiroCliente, Nothing)
        Me.ctrColGiroCliente.Text = "Giro"
        Me.ctrColGiroCliente.Width = 80
        '
        'ctrColRegistrados
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColRegistrados, Nothing)
        Me.ctrColRegistrados.Text = "Registrados"
        Me.ctrColRegistrados.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ctrColPorcentaje
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColPorcentaje, Nothing)
        Me.ctrColPorcentaje.Text = "Porcentaje"
        Me.ctrColPorcentaje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ctrColFechaInicio
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColFechaInicio, Nothing)
        Me.ctrColFechaInicio.Text = "Inicio"
        Me.ctrColFechaInicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrColFechaInicio.Width = 86
        '
        'ctrColFechaFinal
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColFechaFinal, Nothing)
        Me.ctrColFechaFinal.Text = "Final"
        Me.ctrColFechaFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrColFechaFinal.Width = 82
        '
        'ctrActualizar
        '
        Me.ctrActualizar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrActualizar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrActualizar, resources.GetString("ctrActualizar.Estilo"))
        Me.ctrActualizar.Location = New System.Drawing.Point(889, 24)
        Me.ctrActualizar.Name = "ctrActualizar"
        Me.ctrActualizar.Size = New System.Drawing.Size(22, 22)
        Me.ctrActualizar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrActualizar.Symbol = "59222"
        Me.ctrActualizar.SymbolSize = 10.0!
        Me.ctrActualizar.TabIndex = 11
        Me.ctrActualizar.Visible = False
        '
        'ctrSucursal
        '
        '
        '
        '
        Me.ctrSucursal.Border.Class = "TextBoxBorder"
        Me.ctrSucursal.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSucursal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrSucursal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSucursal, resources.GetString("ctrSucursal.Estilo"))
        Me.ctrSucursal.FocusHighlightEnabled = True
        Me.ctrSucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrSucursal.Location = New System.Drawing.Point(67, 21)
        Me.ctrSucursal.MaxLength = 10
        Me.ctrSucursal.Name = "ctrSucursal"
        Me.ctrSucursal.PreventEnterBeep = True
        Me.ctrSucursal.Size = New System.Drawing.Size(76, 22)
        Me.ctrSucursal.TabIndex = 1
        Me.ctrSucursal.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrSucursal.WatermarkText = "Sucursal"
        '
        'ctrClasificación
        '
        '
        '
        '
        Me.ctrClasificación.Border.Class = "TextBoxBorder"
        Me.ctrClasificación.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrClasificación.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrClasificación.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrClasificación, resources.GetString("ctrClasificación.Estilo"))
        Me.ctrClasificación.FocusHighlightEnabled = True
        Me.ctrClasificación.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrClasificación.Location = New System.Drawing.Point(189, 21)
        Me.ctrClasificación.MaxLength = 10
        Me.ctrClasificación.Name = "ctrClasificación"
        Me.ctrClasificación.PreventEnterBeep = True
        Me.ctrClasificación.Size = New System.Drawing.Size(94, 22)
        Me.ctrClasificación.TabIndex = 3
        Me.ctrClasificación.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrClasificación.WatermarkText = "Clasificación"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'Descuentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(946, 486)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Descuentos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrButtonsBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrButtonsBar.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        CType(Me.ctrFechaFinal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrFechaInicio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrPorcentaje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrPrioridad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrCódigo As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrListado As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ctrColCódigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColSucursal As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColPrioridad As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColClasificación As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColArtículo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColTipoCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrActualizar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSucursal As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrClasificación As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrColGiroCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColPorcentaje As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColFechaInicio As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColFechaFinal As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrPrioridad As DevComponents.Editors.IntegerInput
    Friend WithEvents ctrGiro As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTipo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrArtículo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrPorcentaje As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrFechaFinal As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrFechaInicio As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrColRegistrados As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrRegistrados As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
