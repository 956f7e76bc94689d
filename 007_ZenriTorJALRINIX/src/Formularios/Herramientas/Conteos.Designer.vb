Namespace Formularios.Herramientas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Conteos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Conteos))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrExportar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrPanelControles = New DevComponents.DotNetBar.PanelEx()
        Me.ctrFullReturn = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrFechaFinal = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ctrFechaInicial = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ctrTítuloFechas = New DevComponents.DotNetBar.LabelX()
        Me.ctrConsultasGrid = New ZenriTor.Core.Forms.Controles.ConsultasGrid()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.ctrPanelControles.SuspendLayout()
        CType(Me.ctrFechaFinal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrFechaInicial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.ag.hrp())
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.ag.hrq())
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.ag.ivx
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.ag.hrs())
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.ag.hrs())
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.ag.hrs())
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.ag.hrs())
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.ag.hrs())
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.ag.hrs())
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.ag.hrs())
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, Global.ZenriTor.JALRINIX.My.Resources.ag.hrs())
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.ag.hrt())
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 414)
        Me.ctrStatusBar.Size = New System.Drawing.Size(564, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.ag.hru())
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.ag.hru())
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.ag.hrv())
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.ag.hru())
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.ag.hru())
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.ag.hru())
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.ag.hru())
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.ag.hru())
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.ag.hru())
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.ag.hrw())
        Me.ctrInformationBar.Size = New System.Drawing.Size(564, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.ag.hrx())
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(564, 331)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.ZenriTor.JALRINIX.My.Resources.ag.hry())
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.ag.hrz())
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.imd
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.ag.kdt
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.ag.hrq())
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.b.j.mx()
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrExportar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.ZenriTor.JALRINIX.My.Resources.ag.hsc())
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 371)
        Me.ctrButtonsBar.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.hsd()
        Me.ctrButtonsBar.Size = New System.Drawing.Size(564, 43)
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
        'ctrExportar
        '
        Me.ctrExportar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrExportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrExportar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrExportar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrExportar, Global.ZenriTor.JALRINIX.My.Resources.ag.hse())
        Me.ctrExportar.Location = New System.Drawing.Point(12, 11)
        Me.ctrExportar.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.ivz
        Me.ctrExportar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
        Me.ctrExportar.Size = New System.Drawing.Size(95, 23)
        Me.ctrExportar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrExportar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.ijv
        Me.ctrExportar.SymbolSize = 10.0!
        Me.ctrExportar.TabIndex = 2
        Me.ctrExportar.Text = Global.ZenriTor.JALRINIX.My.Resources.ag.iwa
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.ZenriTor.JALRINIX.My.Resources.ag.hse())
        Me.ctrCancelar.Location = New System.Drawing.Point(467, 11)
        Me.ctrCancelar.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.hsf()
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.ag.hek
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 1
        Me.ctrCancelar.Text = Global.ZenriTor.JALRINIX.My.Resources.ag.hsg()
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrPanelControles)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Degradado
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.ZenriTor.JALRINIX.My.Resources.ag.hsm())
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.him()
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(554, 321)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrPanelControles
        '
        Me.ctrPanelControles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPanelControles.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelControles.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelControles.Controls.Add(Me.ctrFullReturn)
        Me.ctrPanelControles.Controls.Add(Me.ctrFechaFinal)
        Me.ctrPanelControles.Controls.Add(Me.ctrFechaInicial)
        Me.ctrPanelControles.Controls.Add(Me.ctrTítuloFechas)
        Me.ctrPanelControles.Controls.Add(Me.ctrConsultasGrid)
        Me.ctrPanelControles.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelControles, Nothing)
        Me.ctrPanelControles.Location = New System.Drawing.Point(17, 17)
        Me.ctrPanelControles.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.ixd
        Me.ctrPanelControles.Size = New System.Drawing.Size(520, 287)
        Me.ctrPanelControles.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelControles.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelControles.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelControles.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelControles.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelControles.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelControles.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelControles.Style.GradientAngle = 90
        Me.ctrPanelControles.TabIndex = 2
        '
        'ctrFullReturn
        '
        Me.ctrFullReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrFullReturn.AutoExpandOnFocus = False
        Me.ctrFullReturn.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrFullReturn.DisplayMember = Global.ZenriTor.JALRINIX.My.Resources.ag.hlh
        Me.ctrFullReturn.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrFullReturn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFullReturn, Global.ZenriTor.JALRINIX.My.Resources.ag.hvq())
        Me.ctrFullReturn.FormattingEnabled = True
        Me.ctrFullReturn.ItemHeight = 20
        Me.ctrFullReturn.Location = New System.Drawing.Point(342, 9)
        Me.ctrFullReturn.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.kdu
        Me.ctrFullReturn.Size = New System.Drawing.Size(170, 26)
        Me.ctrFullReturn.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrFullReturn.TabIndex = 39
        Me.ctrFullReturn.Visible = False
        Me.ctrFullReturn.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.ag.hdu, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrFullReturn.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.ag.kdv()
        '
        'ctrFechaFinal
        '
        Me.ctrFechaFinal.AutoAdvance = True
        '
        '
        '
        Me.ctrFechaFinal.BackgroundStyle.Class = Global.ZenriTor.JALRINIX.My.Resources.ag.hdr
        Me.ctrFechaFinal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrFechaFinal.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrFechaFinal.ButtonDropDown.Visible = True
        Me.ctrFechaFinal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaFinal, Global.ZenriTor.JALRINIX.My.Resources.ag.htc)
        Me.ctrFechaFinal.FocusHighlightEnabled = True
        Me.ctrFechaFinal.IsPopupCalendarOpen = False
        Me.ctrFechaFinal.Location = New System.Drawing.Point(214, 9)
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
        Me.ctrFechaFinal.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.jek
        Me.ctrFechaFinal.Size = New System.Drawing.Size(94, 25)
        Me.ctrFechaFinal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrFechaFinal.TabIndex = 5
        Me.ctrFechaFinal.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrFechaFinal.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.ag.hte
        '
        'ctrFechaInicial
        '
        Me.ctrFechaInicial.AutoAdvance = True
        '
        '
        '
        Me.ctrFechaInicial.BackgroundStyle.Class = Global.ZenriTor.JALRINIX.My.Resources.ag.hdr
        Me.ctrFechaInicial.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrFechaInicial.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrFechaInicial.ButtonDropDown.Visible = True
        Me.ctrFechaInicial.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaInicial, Global.ZenriTor.JALRINIX.My.Resources.ag.htc)
        Me.ctrFechaInicial.FocusHighlightEnabled = True
        Me.ctrFechaInicial.IsPopupCalendarOpen = False
        Me.ctrFechaInicial.Location = New System.Drawing.Point(114, 9)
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
        Me.ctrFechaInicial.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.jel
        Me.ctrFechaInicial.Size = New System.Drawing.Size(94, 25)
        Me.ctrFechaInicial.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrFechaInicial.TabIndex = 4
        Me.ctrFechaInicial.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrFechaInicial.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.ag.hte
        '
        'ctrTítuloFechas
        '
        Me.ctrTítuloFechas.AutoSize = True
        Me.ctrTítuloFechas.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrTítuloFechas.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTítuloFechas, Global.ZenriTor.JALRINIX.My.Resources.ag.hsj())
        Me.ctrTítuloFechas.Location = New System.Drawing.Point(8, 9)
        Me.ctrTítuloFechas.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.jei
        Me.ctrTítuloFechas.Size = New System.Drawing.Size(100, 20)
        Me.ctrTítuloFechas.TabIndex = 3
        Me.ctrTítuloFechas.Text = Global.ZenriTor.JALRINIX.My.Resources.ag.jej
        '
        'ctrConsultasGrid
        '
        Me.ctrConsultasGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrConsultasGrid.BackColor = System.Drawing.Color.Transparent
        Me.ctrConsultasGrid.DataSource = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConsultasGrid, Global.ZenriTor.JALRINIX.My.Resources.ag.ixi)
        Me.ctrConsultasGrid.Filtro = Global.ZenriTor.JALRINIX.My.Resources.ag.hen
        Me.ctrConsultasGrid.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.ag.hdu, 9.75!)
        Me.ctrConsultasGrid.FrozenColumns = 0
        Me.ctrConsultasGrid.FrozenRows = 0
        Me.ctrConsultasGrid.Location = New System.Drawing.Point(8, 41)
        Me.ctrConsultasGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrConsultasGrid.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.ixj
        Me.ctrConsultasGrid.ShowTotales = False
        Me.ctrConsultasGrid.Size = New System.Drawing.Size(504, 238)
        Me.ctrConsultasGrid.SortColumn = Global.ZenriTor.JALRINIX.My.Resources.ag.hen
        Me.ctrConsultasGrid.SortDirection = DevComponents.AdvTree.eSortDirection.Ascending
        Me.ctrConsultasGrid.TabIndex = 0
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'Conteos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(Global.ZenriTor.JALRINIX.My.Resources.ag.htm), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(564, 439)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.ag.hen
        Me.Icon = CType(resources.GetObject(Global.ZenriTor.JALRINIX.My.Resources.ag.htn), System.Drawing.Icon)
        Me.Name = Global.ZenriTor.JALRINIX.My.Resources.ag.kdw
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolBarVisible = False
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
        Me.ctrPanelControles.ResumeLayout(False)
        Me.ctrPanelControles.PerformLayout()
        CType(Me.ctrFechaFinal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrFechaInicial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrConsultasGrid As Core.Forms.Controles.ConsultasGrid
    Friend WithEvents ctrPanelControles As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrExportar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrFechaFinal As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrFechaInicial As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrTítuloFechas As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFullReturn As Core.Forms.Controles.SpecialComboBoxX
End Class
End Namespace
