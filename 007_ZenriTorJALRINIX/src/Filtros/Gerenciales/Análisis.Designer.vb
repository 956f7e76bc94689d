Namespace Filtros.Gerenciales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Análisis
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType([Análisis]))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrAño = New DevComponents.DotNetBar.ButtonX()
        Me.ctrMes = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSemana = New DevComponents.DotNetBar.ButtonX()
        Me.ctrDía = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAlFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDelFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.ctrSucursal = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrAlFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrDelFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(684, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
        Me.ctrToolItemDescription.Text = "Establece los filtros iniciales a utilizar."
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
        'ctrToolItemEspeciales
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, resources.GetString("ctrToolItemEspeciales.Estilo"))
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.Estilo"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrStatusBar.Size = New System.Drawing.Size(684, 25)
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
        Me.ctrInformationBar.Size = New System.Drawing.Size(684, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(684, 297)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = "59647"
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Análisis Gerencial"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.FiltrosIngresosGerenciales
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.Estilo"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 393)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(684, 43)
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
        Me.ctrCancelar.Location = New System.Drawing.Point(587, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cancelar"
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, resources.GetString("ctrAceptar.Estilo"))
        Me.ctrAceptar.Location = New System.Drawing.Point(486, 11)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptar.Symbol = "EA68"
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 1
        Me.ctrAceptar.Text = "&Aceptar [F10]"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrSucursal)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAño)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMes)
        Me.ctrShadowPanel.Controls.Add(Me.ctrSemana)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDía)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAlFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDelFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(674, 287)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrAño
        '
        Me.ctrAño.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAño.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAño.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAño, resources.GetString("ctrAño.Estilo"))
        Me.ctrAño.Location = New System.Drawing.Point(530, 111)
        Me.ctrAño.Name = "ctrAño"
        Me.ctrAño.Size = New System.Drawing.Size(118, 23)
        Me.ctrAño.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAño.Symbol = "E606"
        Me.ctrAño.SymbolSize = 10.0!
        Me.ctrAño.TabIndex = 9
        Me.ctrAño.Text = "Dia"
        Me.ctrAño.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Center
        '
        'ctrMes
        '
        Me.ctrMes.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrMes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrMes.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMes, resources.GetString("ctrMes.Estilo"))
        Me.ctrMes.Location = New System.Drawing.Point(530, 82)
        Me.ctrMes.Name = "ctrMes"
        Me.ctrMes.Size = New System.Drawing.Size(118, 23)
        Me.ctrMes.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMes.Symbol = "E606"
        Me.ctrMes.SymbolSize = 10.0!
        Me.ctrMes.TabIndex = 8
        Me.ctrMes.Text = "Mes"
        Me.ctrMes.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Center
        '
        'ctrSemana
        '
        Me.ctrSemana.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrSemana.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSemana.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSemana, resources.GetString("ctrSemana.Estilo"))
        Me.ctrSemana.Location = New System.Drawing.Point(530, 53)
        Me.ctrSemana.Name = "ctrSemana"
        Me.ctrSemana.Size = New System.Drawing.Size(118, 23)
        Me.ctrSemana.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSemana.Symbol = "E606"
        Me.ctrSemana.SymbolSize = 10.0!
        Me.ctrSemana.TabIndex = 7
        Me.ctrSemana.Text = "Semana"
        Me.ctrSemana.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Center
        '
        'ctrDía
        '
        Me.ctrDía.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrDía.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDía.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDía, resources.GetString("ctrDía.Estilo"))
        Me.ctrDía.Location = New System.Drawing.Point(530, 24)
        Me.ctrDía.Name = "ctrDía"
        Me.ctrDía.Size = New System.Drawing.Size(118, 23)
        Me.ctrDía.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrDía.Symbol = "E606"
        Me.ctrDía.SymbolSize = 10.0!
        Me.ctrDía.TabIndex = 6
        Me.ctrDía.Text = "Hoy"
        Me.ctrDía.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Center
        '
        'ctrAlFecha
        '
        Me.ctrAlFecha.AutoAdvance = True
        '
        '
        '
        Me.ctrAlFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrAlFecha.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrAlFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAlFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrAlFecha.ButtonDropDown.Visible = True
        Me.ctrAlFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAlFecha, resources.GetString("ctrAlFecha.Estilo"))
        Me.ctrAlFecha.FocusHighlightEnabled = True
        Me.ctrAlFecha.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrAlFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.ctrAlFecha.IsPopupCalendarOpen = False
        Me.ctrAlFecha.Location = New System.Drawing.Point(122, 55)
        '
        '
        '
        Me.ctrAlFecha.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAlFecha.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrAlFecha.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrAlFecha.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAlFecha.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrAlFecha.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAlFecha.MonthCalendar.TodayButtonVisible = True
        Me.ctrAlFecha.Name = "ctrAlFecha"
        Me.ctrAlFecha.Size = New System.Drawing.Size(107, 25)
        Me.ctrAlFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAlFecha.TabIndex = 3
        Me.ctrAlFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrAlFecha.WatermarkText = "dd/mm/aaaa"
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, resources.GetString("LabelX4.Estilo"))
        Me.LabelX4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX4.Location = New System.Drawing.Point(24, 55)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(77, 18)
        Me.LabelX4.TabIndex = 2
        Me.LabelX4.Text = "Al:"
        '
        'ctrDelFecha
        '
        Me.ctrDelFecha.AutoAdvance = True
        '
        '
        '
        Me.ctrDelFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrDelFecha.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrDelFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrDelFecha.ButtonDropDown.Visible = True
        Me.ctrDelFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelFecha, resources.GetString("ctrDelFecha.Estilo"))
        Me.ctrDelFecha.FocusHighlightEnabled = True
        Me.ctrDelFecha.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrDelFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.ctrDelFecha.IsPopupCalendarOpen = False
        Me.ctrDelFecha.Location = New System.Drawing.Point(122, 24)
        '
        '
        '
        Me.ctrDelFecha.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelFecha.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrDelFecha.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrDelFecha.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelFecha.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrDelFecha.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelFecha.MonthCalendar.TodayButtonVisible = True
        Me.ctrDelFecha.Name = "ctrDelFecha"
        Me.ctrDelFecha.Size = New System.Drawing.Size(107, 25)
        Me.ctrDelFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrDelFecha.TabIndex = 1
        Me.ctrDelFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrDelFecha.WatermarkText = "dd/mm/aaaa"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.Estilo"))
        Me.LabelX3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(24, 24)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(77, 18)
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Text = "Del:"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'ctrSucursal
        '
        Me.ctrSucursal.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrSucursal.AutoExpandOnClick = True
        Me.ctrSucursal.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSucursal, resources.GetString("ctrSucursal.Estilo"))
        Me.ctrSucursal.Location = New System.Drawing.Point(122, 86)
        Me.ctrSucursal.Name = "ctrSucursal"
        Me.ctrSucursal.Size = New System.Drawing.Size(316, 25)
        Me.ctrSucursal.SplitButton = True
        Me.ctrSucursal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSucursal.SubItemsExpandWidth = 20
        Me.ctrSucursal.TabIndex = 5
        Me.ctrSucursal.Text = "Todas las Sucursales"
        Me.ctrSucursal.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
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
        Me.LabelX1.Location = New System.Drawing.Point(24, 86)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(53, 20)
        Me.LabelX1.TabIndex = 4
        Me.LabelX1.Text = "Todas:"
        '
        'Análisis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(684, 461)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Análisis"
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
        CType(Me.ctrAlFecha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrDelFecha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrAlFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDelFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMes As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSemana As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrDía As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAño As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSucursal As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
