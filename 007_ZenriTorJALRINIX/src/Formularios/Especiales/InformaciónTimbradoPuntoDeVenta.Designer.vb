Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InformaciónTimbradoPuntoDeVenta
    Inherits Core.Forms.Templates.CatalogForm

    'Se reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InformaciónTimbradoPuntoDeVenta))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New Core.Forms.Controles.ShadowPanel()
        Me.ctrUsoDelCFDINombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrUsoDelCFDI = New Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New Core.Forms.Controles.SpecialBackgroundWorker()
        Me.ctrPeriodicidad = New Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrMes = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrMes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(691, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.ControlFerretero
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, resources.GetString("ctrToolItemSave.Estilo"))
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, resources.GetString("ctrToolItemClose.Estilo"))
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, resources.GetString("ctrToolItemNew.Estilo"))
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, resources.GetString("ctrToolItemEdit.Estilo"))
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, resources.GetString("ctrToolItemDelete.Estilo"))
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, resources.GetString("ctrToolItemSearch.Estilo"))
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, resources.GetString("ctrToolItemPrint.Estilo"))
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.Estilo"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 291)
        Me.ctrStatusBar.Size = New System.Drawing.Size(691, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBarMessage.Estilo"))
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBarCaracteresDisponibles.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBarProgreso.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBarRegistro.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBarArea1.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBarArea2.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBarArea3.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBarArea4.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBarArea5.Estilo"))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.Estilo"))
        Me.ctrInformationBar.Size = New System.Drawing.Size(691, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(691, 152)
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
        Me.ctrAviso.Size = New System.Drawing.Size(251, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.OpenWithProgramsSymbol
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.FacturaGlobal
        Me.ctrInformationItemTítulo.Width = 500
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = CType(resources.GetObject("ctrInformationItemDescripción.Image"), System.Drawing.Image)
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
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 248)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(691, 43)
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
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.Estilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(594, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Cancel_red
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = Global.ZenriTor.JALRINIX.My.Resources.Cancelar
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.Estilo"))
        Me.ctrGuardar.Location = New System.Drawing.Point(493, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Apply_blue
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = Global.ZenriTor.JALRINIX.My.Resources.Aceptar
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrMes)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPeriodicidad)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX10)
        Me.ctrShadowPanel.Controls.Add(Me.ctrUsoDelCFDINombre)
        Me.ctrShadowPanel.Controls.Add(Me.ctrUsoDelCFDI)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Elevación
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(681, 142)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrUsoDelCFDINombre
        '
        Me.ctrUsoDelCFDINombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrUsoDelCFDINombre.AutoSelectAll = True
        Me.ctrUsoDelCFDINombre.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrUsoDelCFDINombre.Border.Class = "TextBoxBorder"
        Me.ctrUsoDelCFDINombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrUsoDelCFDINombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrUsoDelCFDINombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrUsoDelCFDINombre, resources.GetString("ctrUsoDelCFDINombre.Estilo"))
        Me.ctrUsoDelCFDINombre.FocusHighlightEnabled = True
        Me.ctrUsoDelCFDINombre.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrUsoDelCFDINombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrUsoDelCFDINombre.Location = New System.Drawing.Point(290, 51)
        Me.ctrUsoDelCFDINombre.MaxLength = 100
        Me.ctrUsoDelCFDINombre.Name = "ctrUsoDelCFDINombre"
        Me.ctrUsoDelCFDINombre.PreventEnterBeep = True
        Me.ctrUsoDelCFDINombre.ReadOnly = True
        Me.ctrUsoDelCFDINombre.Size = New System.Drawing.Size(335, 25)
        Me.ctrUsoDelCFDINombre.TabIndex = 2
        Me.ctrUsoDelCFDINombre.TabStop = False
        Me.ctrUsoDelCFDINombre.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrUsoDelCFDINombre.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.UsoDelCFDINombre
        '
        'ctrUsoDelCFDI
        '
        Me.ctrUsoDelCFDI.Activo = True
        Me.ctrUsoDelCFDI.AutoSelectAll = True
        Me.ctrUsoDelCFDI.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrUsoDelCFDI.Border.Class = "TextBoxBorder"
        Me.ctrUsoDelCFDI.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrUsoDelCFDI.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrUsoDelCFDI.ButtonCustom.Visible = True
        Me.ctrUsoDelCFDI.CanBeEmpty = False
        Me.ctrUsoDelCFDI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrUsoDelCFDI.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrUsoDelCFDI, resources.GetString("ctrUsoDelCFDI.Estilo"))
        Me.ctrUsoDelCFDI.FocusHighlightEnabled = True
        Me.ctrUsoDelCFDI.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrUsoDelCFDI.ForeColor = System.Drawing.Color.Black
        Me.ctrUsoDelCFDI.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Ninguna
        Me.ctrUsoDelCFDI.Location = New System.Drawing.Point(154, 51)
        Me.ctrUsoDelCFDI.MaxLength = 10
        Me.ctrUsoDelCFDI.Name = "ctrUsoDelCFDI"
        Me.ctrUsoDelCFDI.PreventEnterBeep = True
        Me.ctrUsoDelCFDI.RegistroSeleccionado = Nothing
        Me.ctrUsoDelCFDI.Size = New System.Drawing.Size(130, 25)
        Me.ctrUsoDelCFDI.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrUsoDelCFDI.SuperToolTipControl = Nothing
        Me.ctrUsoDelCFDI.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.Ninguna
        Me.ctrUsoDelCFDI.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Ninguna
        Me.ctrUsoDelCFDI.TabIndex = 1
        Me.ctrUsoDelCFDI.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrUsoDelCFDI.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.uso_cfdi
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.Estilo"))
        Me.LabelX2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX2.Location = New System.Drawing.Point(44, 51)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(104, 18)
        Me.LabelX2.TabIndex = 0
        Me.LabelX2.Text = Global.ZenriTor.JALRINIX.My.Resources.Uso_CFDI
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, resources.GetString("LabelX7.Estilo"))
        Me.LabelX7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(25, 24)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(238, 18)
        Me.LabelX7.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Information_blue
        Me.LabelX7.SymbolSize = 15.0!
        Me.LabelX7.TabIndex = 0
        Me.LabelX7.Tag = Global.ZenriTor.JALRINIX.My.Resources.Ninguna
        Me.LabelX7.Text = Global.ZenriTor.JALRINIX.My.Resources.SelecciónUsoCFDI
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'ctrPeriodicidad
        '
        Me.ctrPeriodicidad.AutoExpandOnFocus = True
        Me.ctrPeriodicidad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrPeriodicidad.DisplayMember = Global.ZenriTor.JALRINIX.My.Resources.Text
        Me.ctrPeriodicidad.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrPeriodicidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPeriodicidad, resources.GetString("ctrPeriodicidad.Estilo"))
        Me.ctrPeriodicidad.FormattingEnabled = True
        Me.ctrPeriodicidad.ItemHeight = 20
        Me.ctrPeriodicidad.Location = New System.Drawing.Point(154, 82)
        Me.ctrPeriodicidad.Name = "ctrPeriodicidad"
        Me.ctrPeriodicidad.Size = New System.Drawing.Size(130, 26)
        Me.ctrPeriodicidad.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPeriodicidad.TabIndex = 4
        Me.ctrPeriodicidad.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrPeriodicidad.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Periodicidad
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, resources.GetString("LabelX10.Estilo"))
        Me.LabelX10.Location = New System.Drawing.Point(44, 82)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(77, 20)
        Me.LabelX10.TabIndex = 3
        Me.LabelX10.Text = Global.ZenriTor.JALRINIX.My.Resources.Periodicidad
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.Estilo"))
        Me.LabelX1.Location = New System.Drawing.Point(290, 82)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(29, 20)
        Me.LabelX1.TabIndex = 5
        Me.LabelX1.Text = Global.ZenriTor.JALRINIX.My.Resources.Mes
        '
        'ctrMes
        '
        Me.ctrMes.AutoAdvance = True
        '
        '
        '
        Me.ctrMes.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrMes.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrMes.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ctrMes.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrMes.CustomFormat = "MMMM/yyyy"
        Me.ctrMes.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMes, resources.GetString("ctrMes.Estilo"))
        Me.ctrMes.FocusHighlightEnabled = True
        Me.ctrMes.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrMes.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.ctrMes.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right
        Me.ctrMes.IsPopupCalendarOpen = False
        Me.ctrMes.Location = New System.Drawing.Point(325, 83)
        '
        '
        '
        Me.ctrMes.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMes.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ctrMes.MonthCalendar.ClearButtonVisible = True
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ctrMes.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMes.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
        Me.ctrMes.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ctrMes.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ctrMes.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ctrMes.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrMes.MonthCalendar.TodayButtonVisible = True
        Me.ctrMes.MonthCalendar.Visible = False
        Me.ctrMes.Name = "ctrMes"
        Me.ctrMes.Size = New System.Drawing.Size(71, 25)
        Me.ctrMes.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMes.TabIndex = 6
        Me.ctrMes.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrMes.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Mes
        '
        'InformaciónTimbradoPuntoDeVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("InformaciónTimbradoPuntoDeVenta.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(691, 316)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Ninguna
        Me.Icon = CType(resources.GetObject("InformaciónTimbradoPuntoDeVenta.Icon"), System.Drawing.Icon)
        Me.Name = "InformaciónTimbradoPuntoDeVenta"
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
        CType(Me.ctrMes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrUsoDelCFDINombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrUsoDelCFDI As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPeriodicidad As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMes As DateTimeInput
End Class
End Namespace
