Namespace Formularios.Cooperativas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pescadores
    Inherits Core.Forms.Templates.CatalogForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pescadores))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrProveedor = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrCliente = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrCódigo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        Me.ctrNombreCliente = New DevComponents.DotNetBar.LabelX()
        Me.ctrNombreProveedor = New DevComponents.DotNetBar.LabelX()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.ValorEstilo"))
        Me.ctrToolBar.Size = New System.Drawing.Size(694, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.ValorEstilo"))
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Estandar.Titulo
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, resources.GetString("ctrToolItemSave.ValorEstilo"))
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, resources.GetString("ctrToolItemClose.ValorEstilo"))
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, resources.GetString("ctrToolItemNew.ValorEstilo"))
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, resources.GetString("ctrToolItemEdit.ValorEstilo"))
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, resources.GetString("ctrToolItemDelete.ValorEstilo"))
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, resources.GetString("ctrToolItemSearch.ValorEstilo"))
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, resources.GetString("ctrToolItemPrint.ValorEstilo"))
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.ValorEstilo"))
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 369)
        Me.ctrStatusBar.Size = New System.Drawing.Size(694, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBarMessage.ValorEstilo"))
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBarCaracteresDisponibles.ValorEstilo"))
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBarProgreso.ValorEstilo"))
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBarRegistro.ValorEstilo"))
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBarArea1.ValorEstilo"))
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBarArea2.ValorEstilo"))
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBarArea3.ValorEstilo"))
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBarArea4.ValorEstilo"))
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBarArea5.ValorEstilo"))
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.ValorEstilo"))
        Me.ctrInformationBar.Size = New System.Drawing.Size(694, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.ValorEstilo"))
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(694, 230)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.ValorEstilo"))
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.ValorEstilo"))
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Símbolos.Catalogos
        Me.ctrInformationItemTítulo.SymbolSize = 21.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Estandar.NombreFormulario
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.ValorEstilo"))
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Iconos.Help
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.ValorEstilo"))
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 326)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(694, 43)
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
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.ValorEstilo"))
        Me.ctrCancelar.Location = New System.Drawing.Point(597, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Símbolos.Cancel
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "Cancelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.ValorEstilo"))
        Me.ctrGuardar.Location = New System.Drawing.Point(496, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ctrGuardar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Símbolos.Save
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "Guardar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombreProveedor)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombreCliente)
        Me.ctrShadowPanel.Controls.Add(Me.ctrProveedor)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCliente)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCódigo)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX5)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombre)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX7)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX14)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.JuntarExteriorInferiorDerecho
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.ValorEstilo"))
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(684, 220)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrProveedor
        '
        Me.ctrProveedor.Activo = True
        Me.ctrProveedor.AutoSelectAll = True
        Me.ctrProveedor.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrProveedor.Border.Class = "TextBoxBorder"
        Me.ctrProveedor.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrProveedor.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrProveedor.ButtonCustom.Visible = True
        Me.ctrProveedor.CanBeEmpty = False
        Me.ctrProveedor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrProveedor.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrProveedor, resources.GetString("ctrProveedor.ValorEstilo"))
        Me.ctrProveedor.FocusHighlightEnabled = True
        Me.ctrProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrProveedor.ForeColor = System.Drawing.Color.Black
        Me.ctrProveedor.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Estandar.SinDefinir
        Me.ctrProveedor.Location = New System.Drawing.Point(182, 161)
        Me.ctrProveedor.MaxLength = 10
        Me.ctrProveedor.Name = "ctrProveedor"
        Me.ctrProveedor.PreventEnterBeep = True
        Me.ctrProveedor.RegistroSeleccionado = Nothing
        Me.ctrProveedor.Size = New System.Drawing.Size(120, 25)
        Me.ctrProveedor.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrProveedor.SuperToolTipControl = Me.ctrSuperTooltip
        Me.ctrProveedor.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.Estandar.Codigo
        Me.ctrProveedor.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Estandar.CodigoUnico
        Me.ctrProveedor.TabIndex = 8
        Me.ctrProveedor.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrProveedor.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Estandar.Folio
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.ValorEstilo"))
        Me.LabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.LabelX1.Location = New System.Drawing.Point(40, 161)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(64, 20)
        Me.LabelX1.TabIndex = 7
        Me.LabelX1.Text = "Proveedor"
        '
        'ctrCliente
        '
        Me.ctrCliente.Activo = True
        Me.ctrCliente.AutoSelectAll = True
        Me.ctrCliente.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrCliente.Border.Class = "TextBoxBorder"
        Me.ctrCliente.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCliente.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrCliente.ButtonCustom.Visible = True
        Me.ctrCliente.CanBeEmpty = False
        Me.ctrCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCliente.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCliente, resources.GetString("ctrCliente.ValorEstilo"))
        Me.ctrCliente.FocusHighlightEnabled = True
        Me.ctrCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCliente.ForeColor = System.Drawing.Color.Black
        Me.ctrCliente.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Estandar.SinDefinir
        Me.ctrCliente.Location = New System.Drawing.Point(182, 130)
        Me.ctrCliente.MaxLength = 10
        Me.ctrCliente.Name = "ctrCliente"
        Me.ctrCliente.PreventEnterBeep = True
        Me.ctrCliente.RegistroSeleccionado = Nothing
        Me.ctrCliente.Size = New System.Drawing.Size(120, 25)
        Me.ctrCliente.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrCliente.SuperToolTipControl = Me.ctrSuperTooltip
        Me.ctrCliente.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.Estandar.Codigo
        Me.ctrCliente.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Estandar.CodigoUnico
        Me.ctrCliente.TabIndex = 6
        Me.ctrCliente.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCliente.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Estandar.Cliente
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.ValorEstilo"))
        Me.LabelX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.LabelX2.Location = New System.Drawing.Point(40, 130)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(45, 20)
        Me.LabelX2.TabIndex = 5
        Me.LabelX2.Text = "Cliente"
        '
        'ctrCódigo
        '
        Me.ctrCódigo.Activo = True
        Me.ctrCódigo.AutoSelectAll = True
        Me.ctrCódigo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrCódigo.Border.Class = "TextBoxBorder"
        Me.ctrCódigo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCódigo.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrCódigo.ButtonCustom.Visible = True
        Me.ctrCódigo.CanBeEmpty = False
        Me.ctrCódigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrCódigo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigo, resources.GetString("ctrCódigo.ValorEstilo"))
        Me.ctrCódigo.FocusHighlightEnabled = True
        Me.ctrCódigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCódigo.ForeColor = System.Drawing.Color.Black
        Me.ctrCódigo.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Estandar.SinDefinir
        Me.ctrCódigo.Location = New System.Drawing.Point(182, 45)
        Me.ctrCódigo.MaxLength = 10
        Me.ctrCódigo.Name = "ctrCódigo"
        Me.ctrCódigo.PreventEnterBeep = True
        Me.ctrCódigo.RegistroSeleccionado = Nothing
        Me.ctrCódigo.Size = New System.Drawing.Size(120, 25)
        Me.ctrCódigo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrCódigo.SuperToolTipControl = Nothing
        Me.ctrCódigo.SuperToolTipField = Global.ZenriTor.JALRINIX.My.Resources.Estandar.ClaveProveedor
        Me.ctrCódigo.SuperToolTipHeader = Global.ZenriTor.JALRINIX.My.Resources.Estandar.ProveedorCap
        Me.ctrCódigo.TabIndex = 1
        Me.ctrCódigo.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrCódigo.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Estandar.ProveedorCap
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.ValorEstilo"))
        Me.LabelX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(22, 21)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(163, 18)
        Me.LabelX3.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Símbolos.info
        Me.LabelX3.SymbolSize = 15.0!
        Me.LabelX3.TabIndex = 30
        Me.LabelX3.Tag = Global.ZenriTor.JALRINIX.My.Resources.Estandar.TituloDatosGenerales
        Me.LabelX3.Text = Global.ZenriTor.JALRINIX.My.Resources.Estandar.DatosGenerales
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, resources.GetString("LabelX5.ValorEstilo"))
        Me.LabelX5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.LabelX5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX5.Location = New System.Drawing.Point(22, 106)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(163, 18)
        Me.LabelX5.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Símbolos.proveedor
        Me.LabelX5.SymbolSize = 15.0!
        Me.LabelX5.TabIndex = 4
        Me.LabelX5.Tag = Global.ZenriTor.JALRINIX.My.Resources.Estandar.TituloDatosFiscales
        Me.LabelX5.Text = Global.ZenriTor.JALRINIX.My.Resources.Estandar.Proveedor
        '
        'ctrNombre
        '
        Me.ctrNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNombre.AutoSelectAll = True
        Me.ctrNombre.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrNombre.Border.Class = "TextBoxBorder"
        Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, resources.GetString("ctrNombre.ValorEstilo"))
        Me.ctrNombre.FocusHighlightEnabled = True
        Me.ctrNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrNombre.Location = New System.Drawing.Point(182, 76)
        Me.ctrNombre.MaxLength = 100
        Me.ctrNombre.Name = "ctrNombre"
        Me.ctrNombre.PreventEnterBeep = True
        Me.ctrNombre.Size = New System.Drawing.Size(480, 25)
        Me.ctrNombre.TabIndex = 3
        Me.ctrNombre.WatermarkFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.WatermarkText = Global.ZenriTor.JALRINIX.My.Resources.Estandar.NombrePescador
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX7, resources.GetString("LabelX7.ValorEstilo"))
        Me.LabelX7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.LabelX7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7.Location = New System.Drawing.Point(40, 76)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(130, 18)
        Me.LabelX7.TabIndex = 2
        Me.LabelX7.Text = "Nombre del Pescador"
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX14, resources.GetString("LabelX14.ValorEstilo"))
        Me.LabelX14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.LabelX14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX14.Location = New System.Drawing.Point(40, 45)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(130, 18)
        Me.LabelX14.TabIndex = 0
        Me.LabelX14.Text = "Código"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'ctrNombreCliente
        '
        Me.ctrNombreCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNombreCliente.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrNombreCliente.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreCliente, resources.GetString("ctrNombreCliente.ValorEstilo"))
        Me.ctrNombreCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrNombreCliente.Location = New System.Drawing.Point(308, 130)
        Me.ctrNombreCliente.Name = "ctrNombreCliente"
        Me.ctrNombreCliente.Size = New System.Drawing.Size(354, 20)
        Me.ctrNombreCliente.TabIndex = 31
        Me.ctrNombreCliente.Text = Global.ZenriTor.JALRINIX.My.Resources.Estandar.Cliente
        '
        'ctrNombreProveedor
        '
        Me.ctrNombreProveedor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNombreProveedor.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrNombreProveedor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombreProveedor, resources.GetString("ctrNombreProveedor.ValorEstilo"))
        Me.ctrNombreProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ctrNombreProveedor.Location = New System.Drawing.Point(308, 161)
        Me.ctrNombreProveedor.Name = "ctrNombreProveedor"
        Me.ctrNombreProveedor.Size = New System.Drawing.Size(354, 20)
        Me.ctrNombreProveedor.TabIndex = 32
        Me.ctrNombreProveedor.Text = "LabelX3"
        '
        'Pescadores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(694, 394)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = Global.ZenriTor.JALRINIX.My.Resources.Estandar.SinDefinir
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Pescadores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrButtonsBar, 0)
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrButtonsBar.ResumeLayout(False)
        Me.ctrShadowPanel.ResumeLayout(False)
        Me.ctrShadowPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCódigo As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCliente As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrProveedor As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombreProveedor As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombreCliente As DevComponents.DotNetBar.LabelX
End Class
End Namespace
