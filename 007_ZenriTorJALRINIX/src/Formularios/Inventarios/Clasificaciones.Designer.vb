Namespace Formularios.Inventarios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Clasificaciones
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Clasificaciones))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrToolMárgenes = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrDíasAGarantizar = New DevComponents.Editors.IntegerInput()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrCódigo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.ctrIncluirEnApp = New DevComponents.DotNetBar.Controls.SwitchButton()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrDíasAGarantizar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Textos.EstiloToolBar)
        Me.ctrToolBar.Size = New System.Drawing.Size(606, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Textos.EstiloDescripción)
        Me.ctrToolItemDescription.Text = Textos.DescripciónFormulario
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Textos.EstiloToolItem)
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Textos.EstiloToolItem)
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Textos.EstiloToolItem)
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Textos.EstiloToolItem)
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Textos.EstiloToolItem)
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Textos.EstiloToolItem)
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Textos.EstiloToolItem)
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Textos.EstiloStatusBar)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 373)
        Me.ctrStatusBar.Size = New System.Drawing.Size(606, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Textos.EstiloStatusBarItem)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Textos.EstiloStatusBarItem)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Textos.EstiloStatusBarProgreso)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Textos.EstiloStatusBarItem)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Textos.EstiloStatusBarItem)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Textos.EstiloStatusBarItem)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Textos.EstiloStatusBarItem)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Textos.EstiloStatusBarItem)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Textos.EstiloStatusBarItem)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Textos.EstiloInformationBar)
        Me.ctrInformationBar.Size = New System.Drawing.Size(606, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Textos.EstiloPanelWorkArea)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(606, 234)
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
        Me.ctrAviso.Size = New System.Drawing.Size(166, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Textos.EstiloSuperTooltip)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Textos.EstiloInformationItemTítulo)
        Me.ctrInformationItemTítulo.Symbol = Textos.SímboloTítulo
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = Textos.TítuloFormulario
        Me.ctrInformationItemTítulo.Width = 350
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Textos.EstiloDescripción)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.ICO24
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrToolMárgenes)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Textos.EstiloButtonsBar)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 330)
        Me.ctrButtonsBar.Name = Textos.NombreButtonsBar
        Me.ctrButtonsBar.Size = New System.Drawing.Size(606, 43)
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
        'ctrToolMárgenes
        '
        Me.ctrToolMárgenes.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrToolMárgenes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrToolMárgenes.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolMárgenes, Textos.EstiloBotón)
        Me.ctrToolMárgenes.Location = New System.Drawing.Point(13, 11)
        Me.ctrToolMárgenes.Name = Textos.NombreToolMárgenes
        Me.ctrToolMárgenes.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.ctrToolMárgenes.Size = New System.Drawing.Size(93, 23)
        Me.ctrToolMárgenes.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrToolMárgenes.Symbol = Textos.SímboloToolMárgenes
        Me.ctrToolMárgenes.SymbolSize = 10.0!
        Me.ctrToolMárgenes.TabIndex = 11
        Me.ctrToolMárgenes.Text = Textos.TextoToolMárgenes
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Textos.EstiloBotón)
        Me.ctrCancelar.Location = New System.Drawing.Point(509, 11)
        Me.ctrCancelar.Name = Textos.NombreCancelar
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Textos.SímboloCancelar
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = Textos.TextoCancelar
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, Textos.EstiloBotón)
        Me.ctrGuardar.Location = New System.Drawing.Point(408, 11)
        Me.ctrGuardar.Name = Textos.NombreGuardar
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = Textos.SímboloGuardar
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = Textos.TextoGuardar
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrIncluirEnApp)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX5)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
        Me.ctrShadowPanel.Controls.Add(Me.ctrDíasAGarantizar)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCódigo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombre)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.LadoDerecho
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Textos.EstiloShadowPanel)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = Textos.NombreShadowPanel
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(596, 224)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrDíasAGarantizar
        '
        Me.ctrDíasAGarantizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDíasAGarantizar.BackgroundStyle.Class = Textos.ClaseFondoEntrada
        Me.ctrDíasAGarantizar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDíasAGarantizar.ButtonCustom.Enabled = False
        Me.ctrDíasAGarantizar.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrDíasAGarantizar.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDíasAGarantizar, Textos.EstiloIntegerInput)
        Me.ctrDíasAGarantizar.FocusHighlightEnabled = True
        Me.ctrDíasAGarantizar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrDíasAGarantizar.Location = New System.Drawing.Point(150, 111)
        Me.ctrDíasAGarantizar.MaxValue = 255
        Me.ctrDíasAGarantizar.MinValue = 0
        Me.ctrDíasAGarantizar.Name = Textos.NombreDíasAGarantizar
        Me.ctrDíasAGarantizar.Size = New System.Drawing.Size(120, 25)
        Me.ctrDíasAGarantizar.TabIndex = 6
        Me.ctrDíasAGarantizar.WatermarkFont = New System.Drawing.Font(Textos.FamiliaFuente, 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrDíasAGarantizar.WatermarkText = Textos.WatermarkDíasAGarantizar
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Textos.EstiloEtiqueta)
        Me.LabelX1.Location = New System.Drawing.Point(43, 111)
        Me.LabelX1.Name = Textos.NombreLabelX1
        Me.LabelX1.Size = New System.Drawing.Size(101, 20)
        Me.LabelX1.TabIndex = 5
        Me.LabelX1.Text = Textos.TextoLabelX1
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, Textos.EstiloEtiquetaTítulo)
        Me.LabelX2.Font = New System.Drawing.Font(Textos.FamiliaFuenteTítulo, 9.75!)
        Me.LabelX2.Location = New System.Drawing.Point(24, 25)
        Me.LabelX2.Name = Textos.NombreLabelX2
        Me.LabelX2.Size = New System.Drawing.Size(163, 18)
        Me.LabelX2.Symbol = Textos.SímboloLabelX2
        Me.LabelX2.SymbolSize = 15.0!
        Me.LabelX2.TabIndex = 0
        Me.LabelX2.Tag = Textos.Vacío
        Me.LabelX2.Text = Textos.TextoLabelX2
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, Textos.EstiloEtiqueta)
        Me.LabelX3.Font = New System.Drawing.Font(Textos.FamiliaFuente, 9.75!)
        Me.LabelX3.Location = New System.Drawing.Point(43, 49)
        Me.LabelX3.Name = Textos.NombreLabelX3
        Me.LabelX3.Size = New System.Drawing.Size(47, 20)
        Me.LabelX3.TabIndex = 1
        Me.LabelX3.Text = Textos.TextoLabelX3
        '
        'ctrCódigo
        '
        Me.ctrCódigo.Activo = True
        Me.ctrCódigo.AutoSelectAll = True
        Me.ctrCódigo.BackColor = System.Drawing.Color.White
        Me.ctrCódigo.Border.Class = "TextBoxBorder"
        Me.ctrCódigo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCódigo.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrCódigo.ButtonCustom.Visible = True
        Me.ctrCódigo.CanBeEmpty = False
        Me.ctrCódigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCódigo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigo, Textos.EstiloTextBox)
        Me.ctrCódigo.FocusHighlightEnabled = True
        Me.ctrCódigo.Font = New System.Drawing.Font(Textos.FamiliaFuente, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCódigo.ForeColor = System.Drawing.Color.Black
        Me.ctrCódigo.HelpId = Textos.HelpIdCódigo
        Me.ctrCódigo.Location = New System.Drawing.Point(150, 49)
        Me.ctrCódigo.MaxLength = 10
        Me.ctrCódigo.Name = Textos.NombreCódigo
        Me.ctrCódigo.PreventEnterBeep = True
        Me.ctrCódigo.RegistroSeleccionado = Nothing
        Me.ctrCódigo.Size = New System.Drawing.Size(120, 25)
        Me.ctrCódigo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrCódigo.SuperToolTipControl = Nothing
        Me.ctrCódigo.SuperToolTipField = Textos.Vacío
        Me.ctrCódigo.SuperToolTipHeader = Textos.SuperToolTipHeaderCódigo
        Me.ctrCódigo.TabIndex = 2
        Me.ctrCódigo.WatermarkFont = New System.Drawing.Font(Textos.FamiliaFuente, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCódigo.WatermarkText = Textos.Código
        '
        'ctrNombre
        '
        Me.ctrNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNombre.AutoSelectAll = True
        Me.ctrNombre.BackColor = System.Drawing.Color.White
        Me.ctrNombre.Border.Class = "TextBoxBorder"
        Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, Textos.EstiloTextBox)
        Me.ctrNombre.FocusHighlightEnabled = True
        Me.ctrNombre.Font = New System.Drawing.Font(Textos.FamiliaFuente, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombre.Location = New System.Drawing.Point(150, 80)
        Me.ctrNombre.MaxLength = 50
        Me.ctrNombre.Name = Textos.NombreNombre
        Me.ctrNombre.PreventEnterBeep = True
        Me.ctrNombre.Size = New System.Drawing.Size(407, 25)
        Me.ctrNombre.TabIndex = 4
        Me.ctrNombre.WatermarkFont = New System.Drawing.Font(Textos.FamiliaFuente, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.WatermarkText = Textos.Título
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, Textos.EstiloEtiqueta)
        Me.LabelX4.Font = New System.Drawing.Font(Textos.FamiliaFuente, 9.75!)
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Location = New System.Drawing.Point(43, 80)
        Me.LabelX4.Name = Textos.NombreLabelX4
        Me.LabelX4.Size = New System.Drawing.Size(53, 20)
        Me.LabelX4.TabIndex = 3
        Me.LabelX4.Text = Textos.TextoLabelX4
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, Textos.EstiloEtiquetaTítulo)
        Me.LabelX5.Font = New System.Drawing.Font(Textos.FamiliaFuenteTítulo, 9.75!)
        Me.LabelX5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX5.Location = New System.Drawing.Point(24, 142)
        Me.LabelX5.Name = Textos.NombreLabelX5
        Me.LabelX5.Size = New System.Drawing.Size(307, 18)
        Me.LabelX5.Symbol = Textos.SímboloLabelX5
        Me.LabelX5.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.LabelX5.SymbolSize = 15.0!
        Me.LabelX5.TabIndex = 36
        Me.LabelX5.Tag = Textos.Vacío
        Me.LabelX5.Text = Textos.TextoLabelX5
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, Textos.EstiloEtiqueta)
        Me.LabelX6.Font = New System.Drawing.Font(Textos.FamiliaFuente, 9.75!)
        Me.LabelX6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6.Location = New System.Drawing.Point(42, 166)
        Me.LabelX6.Name = Textos.NombreLabelX6
        Me.LabelX6.Size = New System.Drawing.Size(102, 18)
        Me.LabelX6.TabIndex = 35
        Me.LabelX6.Text = Textos.TextoLabelX6
        '
        'ctrIncluirEnApp
        '
        Me.ctrIncluirEnApp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrIncluirEnApp.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrIncluirEnApp, Textos.EstiloSwitchButton)
        Me.ctrIncluirEnApp.Location = New System.Drawing.Point(150, 166)
        Me.ctrIncluirEnApp.Name = Textos.NombreIncluirEnApp
        Me.ctrIncluirEnApp.OffText = Textos.TextoApagado
        Me.ctrIncluirEnApp.OnText = Textos.TextoEncendido
        Me.ctrIncluirEnApp.Size = New System.Drawing.Size(74, 22)
        Me.ctrIncluirEnApp.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrIncluirEnApp.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrIncluirEnApp.TabIndex = 37
        '
        'Clasificaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(Textos.RecursoBackgroundImage), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(606, 398)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = Textos.Vacío
        Me.Icon = CType(resources.GetObject(Textos.RecursoIcon), System.Drawing.Icon)
        Me.Name = Textos.NombreFormulario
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
        CType(Me.ctrDíasAGarantizar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCódigo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrToolMárgenes As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrDíasAGarantizar As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrIncluirEnApp As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
