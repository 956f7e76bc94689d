Namespace Filtros.Gerenciales.Inventarios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Auxiliar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Auxiliar))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrAño = New DevComponents.DotNetBar.ButtonX()
        Me.ctrMes = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSemana = New DevComponents.DotNetBar.ButtonX()
        Me.ctrDía = New DevComponents.DotNetBar.ButtonX()
        Me.ctrNombreDelRegistro = New DevComponents.DotNetBar.LabelX()
        Me.ctrEstatus = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrAlFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDelFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDelRegistro = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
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
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, My.Resources.Cadenas.cAparienciaTextos_ToolBar_Titulo)
        Me.ctrToolBar.Size = New System.Drawing.Size(684, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, My.Resources.Cadenas.cAparienciaTextos_ToolBar_Descripcion)
        Me.ctrToolItemDescription.Text = My.Resources.Cadenas.cAparienciaTextos_ToolBar_Descripcion_Default
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, My.Resources.Cadenas.cAparienciaTextos_ToolBar_BotonComun)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, My.Resources.Cadenas.cAparienciaTextos_ToolBar_BotonComun)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, My.Resources.Cadenas.cAparienciaTextos_ToolBar_BotonComun)
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, My.Resources.Cadenas.cAparienciaTextos_ToolBar_BotonComun)
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, My.Resources.Cadenas.cAparienciaTextos_ToolBar_BotonComun)
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, My.Resources.Cadenas.cAparienciaTextos_ToolBar_BotonComun)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, My.Resources.Cadenas.cAparienciaTextos_ToolBar_BotonComun)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, My.Resources.Cadenas.cAparienciaTextos_ToolBar_BotonComun)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, My.Resources.Cadenas.cAparienciaTextos_StatusBar)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrStatusBar.Size = New System.Drawing.Size(684, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, My.Resources.Cadenas.cAparienciaTextos_StatusBar_Elemento)
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, My.Resources.Cadenas.cAparienciaTextos_StatusBar_Elemento)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, My.Resources.Cadenas.cAparienciaTextos_StatusBar_Progreso)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, My.Resources.Cadenas.cAparienciaTextos_StatusBar_Elemento)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, My.Resources.Cadenas.cAparienciaTextos_StatusBar_Elemento)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, My.Resources.Cadenas.cAparienciaTextos_StatusBar_Elemento)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, My.Resources.Cadenas.cAparienciaTextos_StatusBar_Elemento)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, My.Resources.Cadenas.cAparienciaTextos_StatusBar_Elemento)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, My.Resources.Cadenas.cAparienciaTextos_StatusBar_Elemento)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, My.Resources.Cadenas.cAparienciaTextos_InformationBar)
        Me.ctrInformationBar.Size = New System.Drawing.Size(684, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, My.Resources.Cadenas.cAparienciaTextos_WorkArea)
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
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, My.Resources.Cadenas.cAparienciaTextos_SuperToolTips)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, My.Resources.Cadenas.cAparienciaTextos_InformationBar_Titulo)
        Me.ctrInformationItemTítulo.Symbol = My.Resources.Cadenas.cIcono_Filtros
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Precios de Artículo"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, My.Resources.Cadenas.cAparienciaTextos_ToolBar_Descripcion)
        Me.ctrInformationItemDescripción.Image = My.Resources.Recursos.Cerrar
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, My.Resources.Cadenas.cAparienciaTextos_BarraDeBotones)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 393)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(684, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.Etched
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, My.Resources.Cadenas.cAparienciaTextos_BotonComun)
        Me.ctrCancelar.Location = New System.Drawing.Point(587, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, My.Resources.Cadenas.cAparienciaTextos_BotonComun)
        Me.ctrAceptar.Location = New System.Drawing.Point(486, 11)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrAceptar.Symbol = ""
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 1
        Me.ctrAceptar.Text = "&Aceptar       "
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, My.Resources.Cadenas.cAparienciaTextos_Etiqueta)
        Me.LabelX10.Location = New System.Drawing.Point(25, 24)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(71, 20)
        Me.LabelX10.TabIndex = 0
        Me.LabelX10.Text = "Del Registro"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrIncluirSeries)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAño)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMes)
        Me.ctrShadowPanel.Controls.Add(Me.ctrSemana)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDía)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombreDelRegistro)
        Me.ctrShadowPanel.Controls.Add(Me.ctrEstatus)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAlFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDelFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDelRegistro)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX10)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Línea
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, My.Resources.Cadenas.cAparienciaTextos_Panel)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAño, My.Resources.Cadenas.cAparienciaTextos_ToolBar_SplitButton)
        Me.ctrAño.Location = New System.Drawing.Point(533, 111)
        Me.ctrAño.Name = "ctrAño"
        Me.ctrAño.Size = New System.Drawing.Size(118, 23)
        Me.ctrAño.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrAño.Symbol = ""
        Me.ctrAño.SymbolSize = 10.0!
        Me.ctrAño.TabIndex = 10
        Me.ctrAño.Text = "&Año Actual"
        Me.ctrAño.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrMes
        '
        Me.ctrMes.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrMes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrMes.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMes, My.Resources.Cadenas.cAparienciaTextos_ToolBar_SplitButton)
        Me.ctrMes.Location = New System.Drawing.Point(533, 82)
        Me.ctrMes.Name = "ctrMes"
        Me.ctrMes.Size = New System.Drawing.Size(118, 23)
        Me.ctrMes.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrMes.Symbol = ""
        Me.ctrMes.SymbolSize = 10.0!
        Me.ctrMes.TabIndex = 9
        Me.ctrMes.Text = "&Mes Actual"
        Me.ctrMes.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrSemana
        '
        Me.ctrSemana.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrSemana.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSemana.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSemana, My.Resources.Cadenas.cAparienciaTextos_ToolBar_SplitButton)
        Me.ctrSemana.Location = New System.Drawing.Point(533, 53)
        Me.ctrSemana.Name = "ctrSemana"
        Me.ctrSemana.Size = New System.Drawing.Size(118, 23)
        Me.ctrSemana.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrSemana.Symbol = ""
        Me.ctrSemana.SymbolSize = 10.0!
        Me.ctrSemana.TabIndex = 8
        Me.ctrSemana.Text = "&Semana Actual"
        Me.ctrSemana.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrDía
        '
        Me.ctrDía.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrDía.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDía.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDía, My.Resources.Cadenas.cAparienciaTextos_ToolBar_SplitButton)
        Me.ctrDía.Location = New System.Drawing.Point(533, 24)
        Me.ctrDía.Name = "ctrDía"
        Me.ctrDía.Size = New System.Drawing.Size(118, 23)
        Me.ctrDía.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrDía.Symbol = ""
        Me.ctrDía.SymbolSize = 10.0!
        Me.ctrDía.TabIndex = 7
        Me.ctrDía.Text = "&Día Actual"
        Me.ctrDía.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrNombreDelRegistro
        '
        Me.ctrNombreDelRegistro.BackColor = System.Drawing.Color.Transparent
        Me.ctrNombreDelRegistro.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreDelRegistro, My.Resources.Cadenas.cAparienciaTextos_Etiqueta)
        Me.ctrNombreDelRegistro.Location = New System.Drawing.Point(320, 24)
        Me.ctrNombreDelRegistro.Name = "ctrNombreDelRegistro"
        Me.ctrNombreDelRegistro.Size = New System.Drawing.Size(207, 20)
        Me.ctrNombreDelRegistro.TabIndex = 2
        Me.ctrNombreDelRegistro.Text = "Lee aquí el nombre del Registro"
        '
        'ctrEstatus
        '
        Me.ctrEstatus.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrEstatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrEstatus.AutoExpandOnClick = True
        Me.ctrEstatus.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEstatus, My.Resources.Cadenas.cAparienciaTextos_BotonComun)
        Me.ctrEstatus.Location = New System.Drawing.Point(521, 240)
        Me.ctrEstatus.Name = "ctrEstatus"
        Me.ctrEstatus.Size = New System.Drawing.Size(130, 25)
        Me.ctrEstatus.SplitButton = True
        Me.ctrEstatus.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrEstatus.SubItemsExpandWidth = 20
        Me.ctrEstatus.TabIndex = 12
        Me.ctrEstatus.Text = "&En Semana"
        '
        'LabelX1
        '
        Me.LabelX1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, My.Resources.Cadenas.cAparienciaTextos_Etiqueta)
        Me.LabelX1.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.LabelX1.Location = New System.Drawing.Point(469, 240)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(46, 20)
        Me.LabelX1.TabIndex = 11
        Me.LabelX1.Text = "Del Registro"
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAlFecha, My.Resources.Cadenas.cAparienciaTextos_Fecha)
        Me.ctrAlFecha.FocusHighlightEnabled = True
        Me.ctrAlFecha.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.ctrAlFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.ctrAlFecha.IsPopupCalendarOpen = False
        Me.ctrAlFecha.Location = New System.Drawing.Point(125, 96)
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
        Me.ctrAlFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrAlFecha.TabIndex = 6
        Me.ctrAlFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrAlFecha.WatermarkText = "-"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, My.Resources.Cadenas.cAparienciaTextos_Etiqueta)
        Me.LabelX4.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.LabelX4.Location = New System.Drawing.Point(25, 96)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(61, 20)
        Me.LabelX4.TabIndex = 5
        Me.LabelX4.Text = "Del Fecha"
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelFecha, My.Resources.Cadenas.cAparienciaTextos_Fecha)
        Me.ctrDelFecha.FocusHighlightEnabled = True
        Me.ctrDelFecha.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.ctrDelFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.ctrDelFecha.IsPopupCalendarOpen = False
        Me.ctrDelFecha.Location = New System.Drawing.Point(125, 65)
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
        Me.ctrDelFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrDelFecha.TabIndex = 4
        Me.ctrDelFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrDelFecha.WatermarkText = "-"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, My.Resources.Cadenas.cAparienciaTextos_Etiqueta)
        Me.LabelX3.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(25, 65)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(77, 18)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = "Del Registro"
        '
        'ctrDelRegistro
        '
        Me.ctrDelRegistro.Activo = False
        Me.ctrDelRegistro.AutoSelectAll = True
        Me.ctrDelRegistro.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrDelRegistro.Border.Class = "TextBoxBorder"
        Me.ctrDelRegistro.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrDelRegistro.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrDelRegistro.ButtonCustom.Visible = True
        Me.ctrDelRegistro.CanBeEmpty = True
        Me.ctrDelRegistro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrDelRegistro.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelRegistro, My.Resources.Cadenas.cAparienciaTextos_TextBox)
        Me.ctrDelRegistro.FocusHighlightEnabled = True
        Me.ctrDelRegistro.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelRegistro.ForeColor = System.Drawing.Color.Black
        Me.ctrDelRegistro.HelpId = ""
        Me.ctrDelRegistro.Location = New System.Drawing.Point(125, 24)
        Me.ctrDelRegistro.MaxLength = 20
        Me.ctrDelRegistro.Name = "ctrDelRegistro"
        Me.ctrDelRegistro.PreventEnterBeep = True
        Me.ctrDelRegistro.RegistroSeleccionado = Nothing
        Me.ctrDelRegistro.Size = New System.Drawing.Size(189, 25)
        Me.ctrDelRegistro.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrDelRegistro.SuperToolTipControl = Nothing
        Me.ctrDelRegistro.SuperToolTipField = ""
        Me.ctrDelRegistro.SuperToolTipHeader = ""
        Me.ctrDelRegistro.TabIndex = 1
        Me.ctrDelRegistro.WatermarkFont = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrDelRegistro.WatermarkText = "Clave"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'ctrIncluirSeries
        '
        Me.ctrIncluirSeries.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIncluirSeries, My.Resources.Cadenas.cAparienciaTextos_SwitchButton)
        Me.ctrIncluirSeries.Location = New System.Drawing.Point(187, 243)
        Me.ctrIncluirSeries.Name = "ctrIncluirSeries"
        Me.ctrIncluirSeries.OffText = "No"
        Me.ctrIncluirSeries.OnText = "Yes"
        Me.ctrIncluirSeries.Size = New System.Drawing.Size(74, 22)
        Me.ctrIncluirSeries.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrIncluirSeries.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrIncluirSeries.TabIndex = 22
        Me.ctrIncluirSeries.Value = True
        Me.ctrIncluirSeries.ValueObject = "Y"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, My.Resources.Cadenas.cAparienciaTextos_Etiqueta)
        Me.LabelX6.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.LabelX6.Location = New System.Drawing.Point(25, 242)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(156, 18)
        Me.LabelX6.TabIndex = 21
        Me.LabelX6.Text = "Incluir Números de Serie"
        '
        'Auxiliar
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
        Me.Name = "Auxiliar"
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
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDelRegistro As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrAlFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDelFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEstatus As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombreDelRegistro As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAño As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrMes As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSemana As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrDía As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrIncluirSeries As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
