Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InformaciónTimbradoPago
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InformaciónTimbradoPago))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.ctrFormaDePagoNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrFormaDePago = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F1)
        Me.ctrToolBar.Size = New System.Drawing.Size(691, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F1_1)
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.TítuloInformaciónTimbradoPago
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_Defaul_F1)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_Defaul_F1)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_Defaul_F1)
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_Defaul_F1)
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_Defaul_F1)
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_Defaul_F1)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_Defaul_F1)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F2)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 286)
        Me.ctrStatusBar.Size = New System.Drawing.Size(691, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F2_1)
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F2_1)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F2_2)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F2_1)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F2_1)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F2_1)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F2_1)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F2_1)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F2_1)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F3)
        Me.ctrInformationBar.Size = New System.Drawing.Size(691, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F6)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(691, 147)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F7)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F3_1)
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.FA_PayPal
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.TítuloInformaciónTimbradoPago
        Me.ctrInformationItemTítulo.Width = 500
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F1_1)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Iconos.InformaciónTimbradoPago
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F5)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 243)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(691, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 1
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_Defaul_F1)
        Me.ctrCancelar.Location = New System.Drawing.Point(594, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Símbolo_Cerrar
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cerrar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_Defaul_F1)
        Me.ctrGuardar.Location = New System.Drawing.Point(493, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrGuardar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Símbolo_Aceptar
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "&Aceptar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFormaDePagoNombre)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFormaDePago)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.DropShadow
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F6_1)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(681, 137)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrFecha
        '
        Me.ctrFecha.AutoAdvance = True
        Me.ctrFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrFecha.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrFecha.ButtonDropDown.Visible = True
        Me.ctrFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFecha, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F7_46)
        Me.ctrFecha.FocusHighlightEnabled = True
        Me.ctrFecha.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.TipoFuente, 9.75!)
        Me.ctrFecha.IsPopupCalendarOpen = False
        Me.ctrFecha.Location = New System.Drawing.Point(154, 79)
        '
        '
        '
        Me.ctrFecha.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFecha.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrFecha.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.ctrFecha.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrFecha.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFecha.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrFecha.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrFecha.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrFecha.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFecha.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ctrFecha.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrFecha.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrFecha.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrFecha.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFecha.MonthCalendar.TodayButtonVisible = True
        Me.ctrFecha.Name = "ctrFecha"
        Me.ctrFecha.Size = New System.Drawing.Size(94, 25)
        Me.ctrFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrFecha.TabIndex = 5
        Me.ctrFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrFecha.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Fecha
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F7_35)
        Me.LabelX7.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.TipoFuente, 9.75!)
        Me.LabelX7.Location = New System.Drawing.Point(44, 79)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(104, 18)
        Me.LabelX7.TabIndex = 4
        Me.LabelX7.Text = "Fecha:"
        '
        'ctrFormaDePagoNombre
        '
        Me.ctrFormaDePagoNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrFormaDePagoNombre.AutoSelectAll = True
        Me.ctrFormaDePagoNombre.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrFormaDePagoNombre.Border.Class = "TextBoxBorder"
        Me.ctrFormaDePagoNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFormaDePagoNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrFormaDePagoNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFormaDePagoNombre, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F7_1)
        Me.ctrFormaDePagoNombre.FocusHighlightEnabled = True
        Me.ctrFormaDePagoNombre.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.TipoFuente, 9.75!)
        Me.ctrFormaDePagoNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrFormaDePagoNombre.Location = New System.Drawing.Point(290, 48)
        Me.ctrFormaDePagoNombre.MaxLength = 100
        Me.ctrFormaDePagoNombre.Name = "ctrFormaDePagoNombre"
        Me.ctrFormaDePagoNombre.PreventEnterBeep = True
        Me.ctrFormaDePagoNombre.ReadOnly = True
        Me.ctrFormaDePagoNombre.Size = New System.Drawing.Size(335, 25)
        Me.ctrFormaDePagoNombre.TabIndex = 3
        Me.ctrFormaDePagoNombre.TabStop = False
        Me.ctrFormaDePagoNombre.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.TipoFuente, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFormaDePagoNombre.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.BuscarRegistro
        '
        'ctrFormaDePago
        '
        Me.ctrFormaDePago.Activo = True
        Me.ctrFormaDePago.AutoSelectAll = True
        Me.ctrFormaDePago.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrFormaDePago.Border.Class = "TextBoxBorder"
        Me.ctrFormaDePago.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFormaDePago.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrFormaDePago.ButtonCustom.Visible = True
        Me.ctrFormaDePago.CanBeEmpty = False
        Me.ctrFormaDePago.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrFormaDePago.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFormaDePago, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F7_46)
        Me.ctrFormaDePago.FocusHighlightEnabled = True
        Me.ctrFormaDePago.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.TipoFuente, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFormaDePago.ForeColor = System.Drawing.Color.Black
        Me.ctrFormaDePago.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Cadena_Vacía
        Me.ctrFormaDePago.Location = New System.Drawing.Point(154, 48)
        Me.ctrFormaDePago.MaxLength = 10
        Me.ctrFormaDePago.Name = "ctrFormaDePago"
        Me.ctrFormaDePago.PreventEnterBeep = True
        Me.ctrFormaDePago.RegistroSeleccionado = Nothing
        Me.ctrFormaDePago.Size = New System.Drawing.Size(130, 25)
        Me.ctrFormaDePago.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrFormaDePago.SuperToolTipControl = Nothing
        Me.ctrFormaDePago.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Cadena_Vacía
        Me.ctrFormaDePago.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Cadena_Vacía
        Me.ctrFormaDePago.TabIndex = 2
        Me.ctrFormaDePago.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.TipoFuente, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFormaDePago.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.BuscarRegistro
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F7_35)
        Me.LabelX2.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.TipoFuente, 9.75!)
        Me.LabelX2.Location = New System.Drawing.Point(44, 48)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(104, 18)
        Me.LabelX2.TabIndex = 1
        Me.LabelX2.Text = "Forma de pago:"
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Estilos_F7_29)
        Me.LabelX1.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.TipoFuente, 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Location = New System.Drawing.Point(25, 24)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(238, 18)
        Me.LabelX1.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.FA_Check
        Me.LabelX1.SymbolSize = 15.0!
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Tag = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Cadena_Vacía
        Me.LabelX1.Text = "Información para el timbrado del pago"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'InformaciónTimbradoPago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(691, 311)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Traducción.IdiomaActual.Cadena_Vacía
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "InformaciónTimbradoPago"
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
        CType(Me.ctrFecha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFormaDePagoNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrFormaDePago As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
End Class
End Namespace
