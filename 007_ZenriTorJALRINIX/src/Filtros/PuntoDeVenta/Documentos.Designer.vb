Namespace Filtros.PuntoDeVenta
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Documentos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Documentos))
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
        Me.ctrIncluirSeries = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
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
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloToolBar)
        Me.ctrToolBar.Size = New System.Drawing.Size(684, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloDescripción)
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoDescripción
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloToolItem)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloToolItem)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloToolItem)
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloToolItem)
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloToolItem)
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloToolItem)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloToolItem)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloToolItem)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloStatusBar)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrStatusBar.Size = New System.Drawing.Size(684, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloStatusBarItem)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloStatusBarItem)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloStatusBarProgreso)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloStatusBarItem)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloStatusBarItem)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloStatusBarItem)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloStatusBarItem)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloStatusBarItem)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloStatusBarItem)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloInformationBar)
        Me.ctrInformationBar.Size = New System.Drawing.Size(684, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloPanelWorkArea)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloSuperTooltip)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloInformationItemTítulo)
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Resources.SímboloTítulo
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoTítulo
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloDescripción)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.ImagenDescripción
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloButtonsBar)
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
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloBotón)
        Me.ctrCancelar.Location = New System.Drawing.Point(587, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Resources.SímboloCancelar
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoCancelar
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloBotón)
        Me.ctrAceptar.Location = New System.Drawing.Point(486, 11)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Resources.SímboloAceptar
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 1
        Me.ctrAceptar.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoAceptar
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrIncluirSeries)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAño)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMes)
        Me.ctrShadowPanel.Controls.Add(Me.ctrSemana)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDía)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAlFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDelFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.NNegative
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloShadowPanel)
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
        Me.ctrAño.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAño, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloBotónFecha)
        Me.ctrAño.Location = New System.Drawing.Point(530, 111)
        Me.ctrAño.Name = "ctrAño"
        Me.ctrAño.Size = New System.Drawing.Size(118, 23)
        Me.ctrAño.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAño.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Resources.SímboloFecha
        Me.ctrAño.SymbolSize = 10.0!
        Me.ctrAño.TabIndex = 7
        Me.ctrAño.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoAño
        Me.ctrAño.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrMes
        '
        Me.ctrMes.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrMes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrMes.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMes, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloBotónFecha)
        Me.ctrMes.Location = New System.Drawing.Point(530, 82)
        Me.ctrMes.Name = "ctrMes"
        Me.ctrMes.Size = New System.Drawing.Size(118, 23)
        Me.ctrMes.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMes.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Resources.SímboloFecha
        Me.ctrMes.SymbolSize = 10.0!
        Me.ctrMes.TabIndex = 6
        Me.ctrMes.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoMes
        Me.ctrMes.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrSemana
        '
        Me.ctrSemana.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrSemana.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSemana.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSemana, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloBotónFecha)
        Me.ctrSemana.Location = New System.Drawing.Point(530, 53)
        Me.ctrSemana.Name = "ctrSemana"
        Me.ctrSemana.Size = New System.Drawing.Size(118, 23)
        Me.ctrSemana.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSemana.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Resources.SímboloFecha
        Me.ctrSemana.SymbolSize = 10.0!
        Me.ctrSemana.TabIndex = 5
        Me.ctrSemana.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoSemana
        Me.ctrSemana.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrDía
        '
        Me.ctrDía.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrDía.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDía.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDía, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloBotónFecha)
        Me.ctrDía.Location = New System.Drawing.Point(530, 24)
        Me.ctrDía.Name = "ctrDía"
        Me.ctrDía.Size = New System.Drawing.Size(118, 23)
        Me.ctrDía.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrDía.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Resources.SímboloFecha
        Me.ctrDía.SymbolSize = 10.0!
        Me.ctrDía.TabIndex = 4
        Me.ctrDía.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoDía
        Me.ctrDía.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrAlFecha
        '
        Me.ctrAlFecha.AutoAdvance = True
        '
        '
        '
        Me.ctrAlFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrAlFecha.BackgroundStyle.Class = Global.ZenriTor.JALRINIX.My.Resources.Resources.ClaseDateTimeInput
        Me.ctrAlFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrAlFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrAlFecha.ButtonDropDown.Visible = True
        Me.ctrAlFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAlFecha, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloFecha)
        Me.ctrAlFecha.FocusHighlightEnabled = True
        Me.ctrAlFecha.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Resources.NombreFuente, 9.75!)
        Me.ctrAlFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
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
        Me.ctrAlFecha.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoMarcaDeAgua
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloEtiqueta)
        Me.LabelX4.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Resources.NombreFuente, 9.75!)
        Me.LabelX4.Location = New System.Drawing.Point(24, 55)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(77, 18)
        Me.LabelX4.TabIndex = 2
        Me.LabelX4.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoAlFecha
        '
        'ctrDelFecha
        '
        Me.ctrDelFecha.AutoAdvance = True
        '
        '
        '
        Me.ctrDelFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrDelFecha.BackgroundStyle.Class = Global.ZenriTor.JALRINIX.My.Resources.Resources.ClaseDateTimeInput
        Me.ctrDelFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrDelFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrDelFecha.ButtonDropDown.Visible = True
        Me.ctrDelFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelFecha, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloFecha)
        Me.ctrDelFecha.FocusHighlightEnabled = True
        Me.ctrDelFecha.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Resources.NombreFuente, 9.75!)
        Me.ctrDelFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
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
        Me.ctrDelFecha.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoMarcaDeAgua
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloEtiqueta)
        Me.LabelX3.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Resources.NombreFuente, 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(24, 24)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(77, 18)
        Me.LabelX3.TabIndex = 0
        Me.LabelX3.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoDelFecha
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'ctrIncluirSeries
        '
        '
        '
        '
        Me.ctrIncluirSeries.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIncluirSeries, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloSwitch)
        Me.ctrIncluirSeries.Location = New System.Drawing.Point(186, 239)
        Me.ctrIncluirSeries.Name = "ctrIncluirSeries"
        Me.ctrIncluirSeries.OffText = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoApagado
        Me.ctrIncluirSeries.OnText = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoEncendido
        Me.ctrIncluirSeries.Size = New System.Drawing.Size(74, 22)
        Me.ctrIncluirSeries.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrIncluirSeries.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrIncluirSeries.TabIndex = 22
        Me.ctrIncluirSeries.Value = True
        Me.ctrIncluirSeries.ValueObject = Global.ZenriTor.JALRINIX.My.Resources.Resources.ValorSwitch
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, Global.ZenriTor.JALRINIX.My.Resources.Resources.EstiloEtiqueta)
        Me.LabelX6.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Resources.NombreFuente, 9.75!)
        Me.LabelX6.Location = New System.Drawing.Point(24, 238)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(156, 18)
        Me.LabelX6.TabIndex = 21
        Me.LabelX6.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.TextoIncluirSeries
        '
        'Documentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(684, 461)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Resources.HelpIdForma
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = Global.ZenriTor.JALRINIX.My.Resources.Resources.NombreForma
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
    Friend WithEvents ctrIncluirSeries As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
