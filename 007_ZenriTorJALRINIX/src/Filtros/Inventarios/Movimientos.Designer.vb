Namespace Filtros.Inventarios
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Movimientos))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrAño = New DevComponents.DotNetBar.ButtonX()
        Me.ctrMes = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSemana = New DevComponents.DotNetBar.ButtonX()
        Me.ctrDía = New DevComponents.DotNetBar.ButtonX()
        Me.ctrTipo = New DevComponents.DotNetBar.ButtonX()
        Me.ctrEstatus = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrAlFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrDelFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.a.ag.hrp())
        Me.ctrToolBar.Size = New System.Drawing.Size(684, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.a.ag.hrq())
        Me.ctrToolItemDescription.Text = Global.a.ag.hrr()
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.a.ag.hrs())
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.a.ag.hrs())
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.a.ag.hrs())
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.a.ag.hrs())
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.a.ag.hrs())
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.a.ag.hrs())
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.a.ag.hrs())
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.a.ag.hrt())
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrStatusBar.Size = New System.Drawing.Size(684, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.a.ag.hru())
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.a.ag.hru())
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.a.ag.hrv())
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.a.ag.hru())
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.a.ag.hru())
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.a.ag.hru())
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.a.ag.hru())
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.a.ag.hru())
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.a.ag.hru())
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.a.ag.hrw())
        Me.ctrInformationBar.Size = New System.Drawing.Size(684, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.a.ag.hrx())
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
        Me.ctrAviso.Size = New System.Drawing.Size(326, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.a.ag.hry())
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.a.ag.hrz())
        Me.ctrInformationItemTítulo.Symbol = Global.a.ag.hsa()
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.a.ag.hsb()
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.a.ag.hrq())
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources._32_Filtros
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.a.ag.hsc())
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 393)
        Me.ctrButtonsBar.Name = Global.a.ag.hsd()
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.a.ag.hse())
        Me.ctrCancelar.Location = New System.Drawing.Point(587, 11)
        Me.ctrCancelar.Name = Global.a.ag.hsf()
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrCancelar.Symbol = Global.a.ag.hek()
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = Global.a.ag.hsg()
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrAceptar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, Global.a.ag.hse())
        Me.ctrAceptar.Location = New System.Drawing.Point(486, 11)
        Me.ctrAceptar.Name = Global.a.ag.hsh()
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrAceptar.Symbol = Global.a.ag.hhc()
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 1
        Me.ctrAceptar.Text = Global.a.ag.hsi()
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrAño)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMes)
        Me.ctrShadowPanel.Controls.Add(Me.ctrSemana)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDía)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTipo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrEstatus)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX5)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAlFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDelFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Cóncavo
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.a.ag.hsm())
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = Global.a.ag.him()
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(674, 287)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrAño
        '
        Me.ctrAño.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAño.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAño.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAño, Global.a.ag.hsn())
        Me.ctrAño.Location = New System.Drawing.Point(533, 111)
        Me.ctrAño.Name = Global.a.ag.hso()
        Me.ctrAño.Size = New System.Drawing.Size(118, 23)
        Me.ctrAño.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrAño.Symbol = Global.a.ag.hsp()
        Me.ctrAño.SymbolSize = 10.0!
        Me.ctrAño.TabIndex = 9
        Me.ctrAño.Text = Global.a.ag.hsq()
        Me.ctrAño.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrMes
        '
        Me.ctrMes.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrMes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrMes.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMes, Global.a.ag.hsn())
        Me.ctrMes.Location = New System.Drawing.Point(533, 82)
        Me.ctrMes.Name = Global.a.ag.hsr()
        Me.ctrMes.Size = New System.Drawing.Size(118, 23)
        Me.ctrMes.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrMes.Symbol = Global.a.ag.hsp()
        Me.ctrMes.SymbolSize = 10.0!
        Me.ctrMes.TabIndex = 8
        Me.ctrMes.Text = Global.a.ag.hss()
        Me.ctrMes.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrSemana
        '
        Me.ctrSemana.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrSemana.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrSemana.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSemana, Global.a.ag.hsn())
        Me.ctrSemana.Location = New System.Drawing.Point(533, 53)
        Me.ctrSemana.Name = Global.a.ag.hst()
        Me.ctrSemana.Size = New System.Drawing.Size(118, 23)
        Me.ctrSemana.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrSemana.Symbol = Global.a.ag.hsp()
        Me.ctrSemana.SymbolSize = 10.0!
        Me.ctrSemana.TabIndex = 7
        Me.ctrSemana.Text = Global.a.ag.hsu()
        Me.ctrSemana.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrDía
        '
        Me.ctrDía.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrDía.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDía.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDía, Global.a.ag.hsn())
        Me.ctrDía.Location = New System.Drawing.Point(533, 24)
        Me.ctrDía.Name = Global.a.ag.hsv()
        Me.ctrDía.Size = New System.Drawing.Size(118, 23)
        Me.ctrDía.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrDía.Symbol = Global.a.ag.hsp()
        Me.ctrDía.SymbolSize = 10.0!
        Me.ctrDía.TabIndex = 6
        Me.ctrDía.Text = Global.a.ag.hsw()
        Me.ctrDía.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Right
        '
        'ctrTipo
        '
        Me.ctrTipo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrTipo.AutoExpandOnClick = True
        Me.ctrTipo.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTipo, Global.a.ag.hsn())
        Me.ctrTipo.Location = New System.Drawing.Point(122, 24)
        Me.ctrTipo.Name = Global.a.ag.hdz()
        Me.ctrTipo.Size = New System.Drawing.Size(316, 25)
        Me.ctrTipo.SplitButton = True
        Me.ctrTipo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrTipo.SubItemsExpandWidth = 20
        Me.ctrTipo.TabIndex = 1
        Me.ctrTipo.Text = Global.a.ag.hta()
        Me.ctrTipo.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrEstatus
        '
        Me.ctrEstatus.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrEstatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrEstatus.AutoExpandOnClick = True
        Me.ctrEstatus.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEstatus, Global.a.ag.hse())
        Me.ctrEstatus.Location = New System.Drawing.Point(521, 240)
        Me.ctrEstatus.Name = Global.a.ag.hsz()
        Me.ctrEstatus.Size = New System.Drawing.Size(130, 25)
        Me.ctrEstatus.SplitButton = True
        Me.ctrEstatus.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrEstatus.SubItemsExpandWidth = 20
        Me.ctrEstatus.TabIndex = 11
        Me.ctrEstatus.Text = Global.a.ag.hta()
        '
        'LabelX5
        '
        Me.LabelX5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, Global.a.ag.hsj())
        Me.LabelX5.Font = New System.Drawing.Font(Global.a.ag.hdu(), 9.75!)
        Me.LabelX5.Location = New System.Drawing.Point(469, 240)
        Me.LabelX5.Name = Global.a.ag.hvk()
        Me.LabelX5.Size = New System.Drawing.Size(46, 20)
        Me.LabelX5.TabIndex = 10
        Me.LabelX5.Text = Global.a.ag.htb()
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Global.a.ag.hsj())
        Me.LabelX1.Location = New System.Drawing.Point(24, 24)
        Me.LabelX1.Name = Global.a.ag.hij()
        Me.LabelX1.Size = New System.Drawing.Size(31, 20)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = Global.a.ag.hvh()
        '
        'ctrAlFecha
        '
        Me.ctrAlFecha.AutoAdvance = True
        '
        '
        '
        Me.ctrAlFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrAlFecha.BackgroundStyle.Class = Global.a.ag.hdr()
        Me.ctrAlFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrAlFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrAlFecha.ButtonDropDown.Visible = True
        Me.ctrAlFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAlFecha, Global.a.ag.htc())
        Me.ctrAlFecha.FocusHighlightEnabled = True
        Me.ctrAlFecha.Font = New System.Drawing.Font(Global.a.ag.hdu(), 9.75!)
        Me.ctrAlFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right
        Me.ctrAlFecha.IsPopupCalendarOpen = False
        Me.ctrAlFecha.Location = New System.Drawing.Point(122, 97)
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
        Me.ctrAlFecha.Name = Global.a.ag.htd()
        Me.ctrAlFecha.Size = New System.Drawing.Size(107, 25)
        Me.ctrAlFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrAlFecha.TabIndex = 5
        Me.ctrAlFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrAlFecha.WatermarkText = Global.a.ag.hte()
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, Global.a.ag.hsj())
        Me.LabelX4.Font = New System.Drawing.Font(Global.a.ag.hdu(), 9.75!)
        Me.LabelX4.Location = New System.Drawing.Point(24, 97)
        Me.LabelX4.Name = Global.a.ag.hho()
        Me.LabelX4.Size = New System.Drawing.Size(61, 20)
        Me.LabelX4.TabIndex = 4
        Me.LabelX4.Text = Global.a.ag.htf()
        '
        'ctrDelFecha
        '
        Me.ctrDelFecha.AutoAdvance = True
        '
        '
        '
        Me.ctrDelFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrDelFecha.BackgroundStyle.Class = Global.a.ag.hdr()
        Me.ctrDelFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDelFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrDelFecha.ButtonDropDown.Visible = True
        Me.ctrDelFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDelFecha, Global.a.ag.htc())
        Me.ctrDelFecha.FocusHighlightEnabled = True
        Me.ctrDelFecha.Font = New System.Drawing.Font(Global.a.ag.hdu(), 9.75!)
        Me.ctrDelFecha.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right
        Me.ctrDelFecha.IsPopupCalendarOpen = False
        Me.ctrDelFecha.Location = New System.Drawing.Point(122, 66)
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
        Me.ctrDelFecha.Name = Global.a.ag.htg()
        Me.ctrDelFecha.Size = New System.Drawing.Size(107, 25)
        Me.ctrDelFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrDelFecha.TabIndex = 3
        Me.ctrDelFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrDelFecha.WatermarkText = Global.a.ag.hte()
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, Global.a.ag.hsj())
        Me.LabelX3.Font = New System.Drawing.Font(Global.a.ag.hdu(), 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(24, 66)
        Me.LabelX3.Name = Global.a.ag.hhv()
        Me.LabelX3.Size = New System.Drawing.Size(77, 18)
        Me.LabelX3.TabIndex = 2
        Me.LabelX3.Text = Global.a.ag.hth()
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'Movimientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(Global.a.ag.htm()), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(684, 461)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = Global.a.ag.hen()
        Me.Icon = CType(resources.GetObject(Global.a.ag.htn()), System.Drawing.Icon)
        Me.Name = Global.a.ag.hwe()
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
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEstatus As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTipo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAño As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrMes As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSemana As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrDía As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
