Namespace Formularios.Bancos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Movimientos))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrConcepto = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrImporte = New DevComponents.Editors.DoubleInput()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.ctrCuenta = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.ctrFolio = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrEstatus = New ZenriTor.Core.Forms.Controles.FlashLabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.ctrFecha = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombreCuenta = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrTipo = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.ctrRubro = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrImporte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrFecha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(691, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.ctrToolItemDescription_Text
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
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.Estilo"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 501)
        Me.ctrStatusBar.Size = New System.Drawing.Size(691, 25)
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
        Me.ctrInformationBar.Size = New System.Drawing.Size(691, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(691, 362)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Resources.ctrInformationItemTítulo_Symbol
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Resources.ctrInformationItemTítulo_Text
        Me.ctrInformationItemTítulo.Width = 300
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.form16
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
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 458)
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
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.Estilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(594, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = "61453"
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cancelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.Estilo"))
        Me.ctrGuardar.Location = New System.Drawing.Point(493, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = "61639"
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "&Aceptar"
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
        Me.LabelX1.Location = New System.Drawing.Point(272, 167)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(40, 20)
        Me.LabelX1.TabIndex = 15
        Me.LabelX1.Text = "Rubro"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, resources.GetString("LabelX11.Estilo"))
        Me.LabelX11.Location = New System.Drawing.Point(43, 166)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(51, 20)
        Me.LabelX11.TabIndex = 13
        Me.LabelX11.Text = "Importe"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrConcepto)
        Me.ctrShadowPanel.Controls.Add(Me.ctrImporte)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX9)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCuenta)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX8)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFolio)
        Me.ctrShadowPanel.Controls.Add(Me.ctrEstatus)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
        Me.ctrShadowPanel.Controls.Add(Me.ctrFecha)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombreCuenta)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTipo)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX5)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
        Me.ctrShadowPanel.Controls.Add(Me.ctrRubro)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX11)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(681, 352)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrConcepto
        '
        Me.ctrConcepto.AcceptsReturn = True
        Me.ctrConcepto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrConcepto.AutoSelectAll = True
        Me.ctrConcepto.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrConcepto.Border.Class = "TextBoxBorder"
        Me.ctrConcepto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrConcepto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrConcepto.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConcepto, resources.GetString("ctrConcepto.Estilo"))
        Me.ctrConcepto.FocusHighlightEnabled = True
        Me.ctrConcepto.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ctrConcepto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrConcepto.Location = New System.Drawing.Point(124, 197)
        Me.ctrConcepto.MaxLength = 1000
        Me.ctrConcepto.Multiline = True
        Me.ctrConcepto.Name = "ctrConcepto"
        Me.ctrConcepto.PreventEnterBeep = True
        Me.ctrConcepto.Size = New System.Drawing.Size(526, 125)
        Me.ctrConcepto.TabIndex = 18
        Me.ctrConcepto.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrConcepto.WatermarkText = "Agregar"
        '
        'ctrImporte
        '
        '
        '
        '
        Me.ctrImporte.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrImporte.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrImporte.ButtonCustom.Enabled = False
        Me.ctrImporte.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrImporte.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrImporte.DisplayFormat = "0.00"
        Me.ctrImporte.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrImporte, resources.GetString("ctrImporte.Estilo"))
        Me.ctrImporte.FocusHighlightEnabled = True
        Me.ctrImporte.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ctrImporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrImporte.Increment = 1.0R
        Me.ctrImporte.Location = New System.Drawing.Point(124, 166)
        Me.ctrImporte.MaxValue = 99999999.99R
        Me.ctrImporte.MinValue = 0.0R
        Me.ctrImporte.Name = "ctrImporte"
        Me.ctrImporte.Size = New System.Drawing.Size(102, 25)
        Me.ctrImporte.TabIndex = 14
        Me.ctrImporte.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX9, resources.GetString("LabelX9.Estilo"))
        Me.LabelX9.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX9.Location = New System.Drawing.Point(43, 197)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(75, 18)
        Me.LabelX9.TabIndex = 17
        Me.LabelX9.Text = "Concepto"
        '
        'ctrCuenta
        '
        Me.ctrCuenta.Activo = True
        Me.ctrCuenta.AutoSelectAll = True
        Me.ctrCuenta.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrCuenta.Border.Class = "TextBoxBorder"
        Me.ctrCuenta.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCuenta.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrCuenta.ButtonCustom.Visible = True
        Me.ctrCuenta.CanBeEmpty = False
        Me.ctrCuenta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCuenta.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCuenta, resources.GetString("ctrCuenta.Estilo"))
        Me.ctrCuenta.FocusHighlightEnabled = True
        Me.ctrCuenta.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCuenta.ForeColor = System.Drawing.Color.Black
        Me.ctrCuenta.HelpId = ""
        Me.ctrCuenta.Location = New System.Drawing.Point(124, 111)
        Me.ctrCuenta.MaxLength = 10
        Me.ctrCuenta.Name = "ctrCuenta"
        Me.ctrCuenta.PreventEnterBeep = True
        Me.ctrCuenta.RegistroSeleccionado = Nothing
        Me.ctrCuenta.Size = New System.Drawing.Size(130, 25)
        Me.ctrCuenta.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrCuenta.SuperToolTipControl = Nothing
        Me.ctrCuenta.SuperToolTipField = ""
        Me.ctrCuenta.SuperToolTipHeader = ""
        Me.ctrCuenta.TabIndex = 7
        Me.ctrCuenta.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCuenta.WatermarkText = "<buscar>"
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX8, resources.GetString("LabelX8.Estilo"))
        Me.LabelX8.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX8.Location = New System.Drawing.Point(44, 112)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(74, 18)
        Me.LabelX8.TabIndex = 6
        Me.LabelX8.Text = "Número"
        '
        'ctrFolio
        '
        Me.ctrFolio.Activo = True
        Me.ctrFolio.AutoSelectAll = True
        Me.ctrFolio.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrFolio.Border.Class = "TextBoxBorder"
        Me.ctrFolio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFolio.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrFolio.ButtonCustom.Visible = True
        Me.ctrFolio.ButtonCustom2.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrFolio.ButtonCustom2.Visible = True
        Me.ctrFolio.CanBeEmpty = False
        Me.ctrFolio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrFolio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFolio, resources.GetString("ctrFolio.Estilo"))
        Me.ctrFolio.FocusHighlightEnabled = True
        Me.ctrFolio.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFolio.ForeColor = System.Drawing.Color.Black
        Me.ctrFolio.HelpId = ""
        Me.ctrFolio.Location = New System.Drawing.Point(124, 80)
        Me.ctrFolio.MaxLength = 10
        Me.ctrFolio.Name = "ctrFolio"
        Me.ctrFolio.PreventEnterBeep = True
        Me.ctrFolio.RegistroSeleccionado = Nothing
        Me.ctrFolio.Size = New System.Drawing.Size(130, 25)
        Me.ctrFolio.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrFolio.SuperToolTipControl = Nothing
        Me.ctrFolio.SuperToolTipField = ""
        Me.ctrFolio.SuperToolTipHeader = ""
        Me.ctrFolio.TabIndex = 5
        Me.ctrFolio.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrFolio.WatermarkText = "<automático>"
        '
        'ctrEstatus
        '
        Me.ctrEstatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrEstatus.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrEstatus.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEstatus, resources.GetString("ctrEstatus.Estilo"))
        Me.ctrEstatus.Font = New System.Drawing.Font("Tahoma", 12.75!)
        Me.ctrEstatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrEstatus.Intervalo = 500
        Me.ctrEstatus.Location = New System.Drawing.Point(336, 19)
        Me.ctrEstatus.Name = "ctrEstatus"
        Me.ctrEstatus.Size = New System.Drawing.Size(314, 25)
        Me.ctrEstatus.SymbolSize = 15.0!
        Me.ctrEstatus.TabIndex = 1
        Me.ctrEstatus.Tag = ""
        Me.ctrEstatus.Text = "Folio del movimiento"
        Me.ctrEstatus.TextAlignment = System.Drawing.StringAlignment.Far
        Me.ctrEstatus.Visible = False
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, resources.GetString("LabelX7.Estilo"))
        Me.LabelX7.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(25, 24)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(238, 18)
        Me.LabelX7.Symbol = "61911"
        Me.LabelX7.SymbolSize = 15.0!
        Me.LabelX7.TabIndex = 0
        Me.LabelX7.Tag = ""
        Me.LabelX7.Text = "Información del movimiento"
        '
        'ctrFecha
        '
        Me.ctrFecha.AutoAdvance = True
        '
        '
        '
        Me.ctrFecha.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrFecha.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrFecha.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrFecha.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ctrFecha.ButtonDropDown.Visible = True
        Me.ctrFecha.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrFecha.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFecha, resources.GetString("ctrFecha.Estilo"))
        Me.ctrFecha.FocusHighlightEnabled = True
        Me.ctrFecha.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ctrFecha.IsPopupCalendarOpen = False
        Me.ctrFecha.Location = New System.Drawing.Point(353, 80)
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
        Me.ctrFecha.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrFecha.TabIndex = 9
        Me.ctrFecha.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
        Me.ctrFecha.WatermarkText = "Fecha"
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.Estilo"))
        Me.LabelX2.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX2.Location = New System.Drawing.Point(270, 81)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(77, 18)
        Me.LabelX2.TabIndex = 8
        Me.LabelX2.Text = "Cuenta"
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, resources.GetString("LabelX4.Estilo"))
        Me.LabelX4.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Location = New System.Drawing.Point(270, 112)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(77, 18)
        Me.LabelX4.TabIndex = 10
        Me.LabelX4.Text = "Nombre cuenta"
        '
        'ctrNombreCuenta
        '
        Me.ctrNombreCuenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNombreCuenta.AutoSelectAll = True
        Me.ctrNombreCuenta.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrNombreCuenta.Border.Class = "TextBoxBorder"
        Me.ctrNombreCuenta.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombreCuenta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombreCuenta.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreCuenta, resources.GetString("ctrNombreCuenta.Estilo"))
        Me.ctrNombreCuenta.FocusHighlightEnabled = True
        Me.ctrNombreCuenta.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ctrNombreCuenta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombreCuenta.Location = New System.Drawing.Point(353, 111)
        Me.ctrNombreCuenta.MaxLength = 100
        Me.ctrNombreCuenta.Name = "ctrNombreCuenta"
        Me.ctrNombreCuenta.PreventEnterBeep = True
        Me.ctrNombreCuenta.ReadOnly = True
        Me.ctrNombreCuenta.Size = New System.Drawing.Size(297, 25)
        Me.ctrNombreCuenta.TabIndex = 11
        Me.ctrNombreCuenta.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombreCuenta.WatermarkText = "Agregar"
        '
        'ctrTipo
        '
        Me.ctrTipo.AutoExpandOnFocus = True
        '
        '
        '
        Me.ctrTipo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTipo.DisplayMember = "Nombre"
        Me.ctrTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTipo, resources.GetString("ctrTipo.Estilo"))
        Me.ctrTipo.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ctrTipo.ForeColor = System.Drawing.Color.Black
        Me.ctrTipo.FormattingEnabled = True
        Me.ctrTipo.ItemHeight = 20
        Me.ctrTipo.Location = New System.Drawing.Point(124, 48)
        Me.ctrTipo.Name = "ctrTipo"
        Me.ctrTipo.Size = New System.Drawing.Size(223, 26)
        Me.ctrTipo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTipo.TabIndex = 3
        Me.ctrTipo.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrTipo.WatermarkText = "<tipo>"
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, resources.GetString("LabelX5.Estilo"))
        Me.LabelX5.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX5.Location = New System.Drawing.Point(44, 81)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(74, 18)
        Me.LabelX5.TabIndex = 4
        Me.LabelX5.Text = "Fecha"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, resources.GetString("LabelX6.Estilo"))
        Me.LabelX6.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX6.Location = New System.Drawing.Point(44, 48)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(74, 18)
        Me.LabelX6.TabIndex = 2
        Me.LabelX6.Text = "Tipo"
        '
        'ctrRubro
        '
        Me.ctrRubro.Activo = True
        Me.ctrRubro.AutoSelectAll = True
        Me.ctrRubro.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrRubro.Border.Class = "TextBoxBorder"
        Me.ctrRubro.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrRubro.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrRubro.ButtonCustom.Visible = True
        Me.ctrRubro.CanBeEmpty = False
        Me.ctrRubro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrRubro.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRubro, resources.GetString("ctrRubro.Estilo"))
        Me.ctrRubro.FocusHighlightEnabled = True
        Me.ctrRubro.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRubro.ForeColor = System.Drawing.Color.Black
        Me.ctrRubro.HelpId = ""
        Me.ctrRubro.Location = New System.Drawing.Point(355, 167)
        Me.ctrRubro.MaxLength = 10
        Me.ctrRubro.Name = "ctrRubro"
        Me.ctrRubro.PreventEnterBeep = True
        Me.ctrRubro.RegistroSeleccionado = Nothing
        Me.ctrRubro.Size = New System.Drawing.Size(120, 25)
        Me.ctrRubro.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrRubro.SuperToolTipControl = Me.ctrSuperTooltip
        Me.ctrRubro.SuperToolTipField = ""
        Me.ctrRubro.SuperToolTipHeader = ""
        Me.ctrRubro.TabIndex = 16
        Me.ctrRubro.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRubro.WatermarkText = "<ninguno>"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.Estilo"))
        Me.LabelX3.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(25, 142)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(205, 18)
        Me.LabelX3.Symbol = "57426"
        Me.LabelX3.SymbolSize = 15.0!
        Me.LabelX3.TabIndex = 12
        Me.LabelX3.Tag = ""
        Me.LabelX3.Text = "MODIFICADO"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'Movimientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(691, 526)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, resources.GetString("$this.Estilo"))
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Movimientos"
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
        CType(Me.ctrImporte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrFecha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrRubro As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrEstatus As ZenriTor.Core.Forms.Controles.FlashLabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombreCuenta As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTipo As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFolio As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrCuenta As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImporte As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrConcepto As DevComponents.DotNetBar.Controls.TextBoxX
End Class
End Namespace
