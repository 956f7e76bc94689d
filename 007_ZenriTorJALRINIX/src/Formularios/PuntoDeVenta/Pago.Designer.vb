Namespace Formularios.PuntoDeVenta
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pago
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pago))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrDébito = New DevComponents.Editors.DoubleInput()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTransferencia = New DevComponents.Editors.DoubleInput()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrAyuda = New DevComponents.DotNetBar.LabelX()
        Me.ctrCambio = New DevComponents.Editors.DoubleInput()
        Me.ctrMensaje = New DevComponents.DotNetBar.LabelX()
        Me.ctrTarjeta = New DevComponents.Editors.DoubleInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrEfectivo = New DevComponents.Editors.DoubleInput()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrTotalVenta = New DevComponents.Editors.DoubleInput()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrDébito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrTransferencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrCambio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrTarjeta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrEfectivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrTotalVenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "1")
        Me.ctrToolBar.Size = New System.Drawing.Size(489, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "2")
        Me.ctrToolItemDescription.Text = "Pago"
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "3")
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "3")
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "3")
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "3")
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "3")
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "3")
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "3")
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "4")
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 488)
        Me.ctrStatusBar.Size = New System.Drawing.Size(489, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "5")
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "5")
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "6")
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "5")
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "5")
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "5")
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "5")
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "5")
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "5")
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "7")
        Me.ctrInformationBar.Size = New System.Drawing.Size(489, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "8")
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(489, 349)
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
        Me.ctrAviso.Size = New System.Drawing.Size(49, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "9")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "10")
        Me.ctrInformationItemTítulo.Symbol = Global.Microsoft.VisualBasic.ChrW(62197)
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Realizar pago"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "2")
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.utility_32
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, "11")
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 445)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(489, 43)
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
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, "12")
        Me.ctrCancelar.Location = New System.Drawing.Point(392, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 1
        Me.ctrCancelar.Text = "&Cancelar"
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrAceptar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, "12")
        Me.ctrAceptar.Location = New System.Drawing.Point(291, 11)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptar.Symbol = ""
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 0
        Me.ctrAceptar.Text = "Ace&ptar"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, "13")
        Me.LabelX11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.LabelX11.Location = New System.Drawing.Point(34, 24)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(108, 25)
        Me.LabelX11.TabIndex = 0
        Me.LabelX11.Text = "Total venta"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrDébito)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTransferencia)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.ctrAyuda)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCambio)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMensaje)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTarjeta)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrEfectivo)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.ctrTotalVenta)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX11)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, "14")
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(479, 339)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrDébito
        '
        Me.ctrDébito.AllowEmptyState = False
        Me.ctrDébito.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrDébito.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrDébito.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDébito.ButtonCustom.Enabled = False
        Me.ctrDébito.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrDébito.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrDébito.DisplayFormat = "Moneda"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDébito, "15")
        Me.ctrDébito.FocusHighlightEnabled = True
        Me.ctrDébito.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.ctrDébito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrDébito.Increment = 1.0R
        Me.ctrDébito.Location = New System.Drawing.Point(314, 152)
        Me.ctrDébito.MaxValue = 99999999.99R
        Me.ctrDébito.MinValue = 0R
        Me.ctrDébito.Name = "ctrDébito"
        Me.ctrDébito.Size = New System.Drawing.Size(125, 30)
        Me.ctrDébito.TabIndex = 7
        '
        '
        '
        Me.ctrDébito.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Italic)
        Me.ctrDébito.WatermarkText = "Monto"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, "13")
        Me.LabelX4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.LabelX4.Location = New System.Drawing.Point(34, 152)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(206, 25)
        Me.LabelX4.TabIndex = 6
        Me.LabelX4.Text = "Efectivo disponible"
        '
        'ctrTransferencia
        '
        Me.ctrTransferencia.AllowEmptyState = False
        Me.ctrTransferencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrTransferencia.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrTransferencia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTransferencia.ButtonCustom.Enabled = False
        Me.ctrTransferencia.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrTransferencia.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTransferencia.DisplayFormat = "Moneda"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTransferencia, "15")
        Me.ctrTransferencia.FocusHighlightEnabled = True
        Me.ctrTransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.ctrTransferencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTransferencia.Increment = 1.0R
        Me.ctrTransferencia.Location = New System.Drawing.Point(314, 188)
        Me.ctrTransferencia.MaxValue = 99999999.99R
        Me.ctrTransferencia.MinValue = 0R
        Me.ctrTransferencia.Name = "ctrTransferencia"
        Me.ctrTransferencia.Size = New System.Drawing.Size(125, 30)
        Me.ctrTransferencia.TabIndex = 9
        '
        '
        '
        Me.ctrTransferencia.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Italic)
        Me.ctrTransferencia.WatermarkText = "Monto"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, "13")
        Me.LabelX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.LabelX3.Location = New System.Drawing.Point(34, 188)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(177, 25)
        Me.LabelX3.TabIndex = 8
        Me.LabelX3.Text = "Saldo transferencia"
        '
        'ctrAyuda
        '
        Me.ctrAyuda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrAyuda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAyuda, "13")
        Me.ctrAyuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrAyuda.Location = New System.Drawing.Point(34, 288)
        Me.ctrAyuda.Name = "ctrAyuda"
        Me.ctrAyuda.Size = New System.Drawing.Size(394, 33)
        Me.ctrAyuda.Symbol = ""
        Me.ctrAyuda.SymbolSize = 13.0!
        Me.ctrAyuda.TabIndex = 12
        Me.ctrAyuda.Text = "Cambio"
        '
        'ctrCambio
        '
        Me.ctrCambio.AllowEmptyState = False
        Me.ctrCambio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrCambio.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrCambio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCambio.ButtonCustom.Enabled = False
        Me.ctrCambio.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrCambio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrCambio.DisplayFormat = "Moneda"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCambio, "15")
        Me.ctrCambio.FocusHighlightEnabled = True
        Me.ctrCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.ctrCambio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCambio.Increment = 1.0R
        Me.ctrCambio.IsInputReadOnly = True
        Me.ctrCambio.Location = New System.Drawing.Point(314, 249)
        Me.ctrCambio.MaxValue = 99999999.99R
        Me.ctrCambio.MinValue = 0R
        Me.ctrCambio.Name = "ctrCambio"
        Me.ctrCambio.Size = New System.Drawing.Size(125, 30)
        Me.ctrCambio.TabIndex = 11
        '
        '
        '
        Me.ctrCambio.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Italic)
        Me.ctrCambio.WatermarkText = "Monto"
        '
        'ctrMensaje
        '
        Me.ctrMensaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrMensaje.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrMensaje.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMensaje, "13")
        Me.ctrMensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.ctrMensaje.Location = New System.Drawing.Point(34, 249)
        Me.ctrMensaje.Name = "ctrMensaje"
        Me.ctrMensaje.Size = New System.Drawing.Size(179, 25)
        Me.ctrMensaje.TabIndex = 10
        Me.ctrMensaje.Text = "Importe débito"
        '
        'ctrTarjeta
        '
        Me.ctrTarjeta.AllowEmptyState = False
        Me.ctrTarjeta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrTarjeta.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrTarjeta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTarjeta.ButtonCustom.Enabled = False
        Me.ctrTarjeta.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrTarjeta.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTarjeta.DisplayFormat = "Moneda"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTarjeta, "15")
        Me.ctrTarjeta.FocusHighlightEnabled = True
        Me.ctrTarjeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.ctrTarjeta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTarjeta.Increment = 1.0R
        Me.ctrTarjeta.Location = New System.Drawing.Point(314, 116)
        Me.ctrTarjeta.MaxValue = 99999999.99R
        Me.ctrTarjeta.MinValue = 0R
        Me.ctrTarjeta.Name = "ctrTarjeta"
        Me.ctrTarjeta.Size = New System.Drawing.Size(125, 30)
        Me.ctrTarjeta.TabIndex = 5
        '
        '
        '
        Me.ctrTarjeta.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Italic)
        Me.ctrTarjeta.WatermarkText = "Monto"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, "13")
        Me.LabelX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.LabelX2.Location = New System.Drawing.Point(34, 116)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(210, 25)
        Me.LabelX2.TabIndex = 4
        Me.LabelX2.Text = "Cobro tarjeta débito"
        '
        'ctrEfectivo
        '
        Me.ctrEfectivo.AllowEmptyState = False
        Me.ctrEfectivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrEfectivo.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrEfectivo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEfectivo.ButtonCustom.Enabled = False
        Me.ctrEfectivo.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrEfectivo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEfectivo.DisplayFormat = "Moneda"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEfectivo, "15")
        Me.ctrEfectivo.FocusHighlightEnabled = True
        Me.ctrEfectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.ctrEfectivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrEfectivo.Increment = 1.0R
        Me.ctrEfectivo.Location = New System.Drawing.Point(314, 80)
        Me.ctrEfectivo.MaxValue = 99999999.99R
        Me.ctrEfectivo.MinValue = 0R
        Me.ctrEfectivo.Name = "ctrEfectivo"
        Me.ctrEfectivo.Size = New System.Drawing.Size(125, 30)
        Me.ctrEfectivo.TabIndex = 3
        '
        '
        '
        Me.ctrEfectivo.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Italic)
        Me.ctrEfectivo.WatermarkText = "Efectivo"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, "13")
        Me.LabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.LabelX1.Location = New System.Drawing.Point(34, 80)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(130, 25)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = "Pago efectivo"
        '
        'ctrTotalVenta
        '
        Me.ctrTotalVenta.AllowEmptyState = False
        Me.ctrTotalVenta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrTotalVenta.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ctrTotalVenta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrTotalVenta.ButtonCustom.Enabled = False
        Me.ctrTotalVenta.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrTotalVenta.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTotalVenta.DisplayFormat = "Moneda"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTotalVenta, "15")
        Me.ctrTotalVenta.FocusHighlightEnabled = True
        Me.ctrTotalVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!)
        Me.ctrTotalVenta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrTotalVenta.Increment = 1.0R
        Me.ctrTotalVenta.IsInputReadOnly = True
        Me.ctrTotalVenta.Location = New System.Drawing.Point(314, 24)
        Me.ctrTotalVenta.MaxValue = 99999999.99R
        Me.ctrTotalVenta.MinValue = 0R
        Me.ctrTotalVenta.Name = "ctrTotalVenta"
        Me.ctrTotalVenta.Size = New System.Drawing.Size(125, 30)
        Me.ctrTotalVenta.TabIndex = 1
        '
        '
        '
        Me.ctrTotalVenta.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Italic)
        Me.ctrTotalVenta.WatermarkText = "Monto"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'Pago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(489, 513)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = "77623"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Pago"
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
        CType(Me.ctrDébito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrTransferencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrCambio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrTarjeta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrEfectivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrTotalVenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrCambio As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrMensaje As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTarjeta As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEfectivo As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTotalVenta As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTransferencia As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDébito As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
