Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles
Imports System.ComponentModel
Imports ZenriTor.Core.Forms.Estilos
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Forms.Extensiones
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.Core.Database

Namespace Formularios.Inventarios.Artículo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParámetrosEspeciales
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ParámetrosEspeciales))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel
        Me.ctrTipoComisión = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Me.ComboItem1 = New DevComponents.Editors.ComboItem
        Me.ComboItem2 = New DevComponents.Editors.ComboItem
        Me.ctrImporteComisión = New DevComponents.Editors.DoubleInput
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.ctrPagarComisión = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.ctrMostrarEnTienda = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.ctrPrecioCero = New DevComponents.DotNetBar.Controls.SwitchButton
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrImporteComisión, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, EstiloVenatanasEnum.Catalogo)
        Me.ctrToolBar.Size = New System.Drawing.Size(561, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, EstiloVenatanasEnum.Catalogo)
        Me.ctrToolItemDescription.Text = ParámetrosEspecialesDescripción
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, EstiloVenatanasEnum.Comun)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, EstiloVenatanasEnum.Comun)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, EstiloVenatanasEnum.Comun)
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, EstiloVenatanasEnum.Comun)
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, EstiloVenatanasEnum.Comun)
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, EstiloVenatanasEnum.Comun)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, EstiloVenatanasEnum.Comun)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, EstiloVenatanasEnum.Comun)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, EstiloVenatanasEnum.PieFormulario)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 495)
        Me.ctrStatusBar.Size = New System.Drawing.Size(561, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, EstiloVenatanasEnum.PieFormulario)
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, EstiloVenatanasEnum.PieFormulario)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, EstiloVenatanasEnum.PieFormulario)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, EstiloVenatanasEnum.PieFormulario)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, EstiloVenatanasEnum.PieFormulario)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, EstiloVenatanasEnum.PieFormulario)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, EstiloVenatanasEnum.PieFormulario)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, EstiloVenatanasEnum.PieFormulario)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, EstiloVenatanasEnum.PieFormulario)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, EstiloVenatanasEnum.Grupos)
        Me.ctrInformationBar.Size = New System.Drawing.Size(561, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, EstiloVenatanasEnum.AreaTrabajo)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(561, 356)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, EstiloVenatanasEnum.Comun)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, EstiloVenatanasEnum.Catalogo)
        Me.ctrInformationItemTítulo.Symbol = IconoCatalogo
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Módulos.Constantes.ParámetrosEspeciales
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, EstiloVenatanasEnum.Catalogo)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.Alertas_24X24
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, EstiloVenatanasEnum.Botonera)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 452)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(561, 43)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, EstiloVenatanasEnum.CancelarCerrar)
        Me.ctrCancelar.Location = New System.Drawing.Point(464, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Aplicar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, EstiloVenatanasEnum.CancelarCerrar)
        Me.ctrGuardar.Location = New System.Drawing.Point(363, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = ""
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "&Aceptar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrTipoComisión)
        Me.ctrShadowPanel.Controls.Add(Me.ctrImporteComisión)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX5)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPagarComisión)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX6)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.ctrMostrarEnTienda)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
        Me.ctrShadowPanel.Controls.Add(Me.ctrPrecioCero)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Circular
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, EstiloVenatanasEnum.SombreadoPanelNoShadowSencillo)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(551, 346)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrTipoComisión
        '
        Me.ctrTipoComisión.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrTipoComisión.AutoExpandOnFocus = False
        Me.ctrTipoComisión.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrTipoComisión.DisplayMember = "Text"
        Me.ctrTipoComisión.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrTipoComisión.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTipoComisión, EstiloVenatanasEnum.Control)
        Me.ctrTipoComisión.FormattingEnabled = True
        Me.ctrTipoComisión.ItemHeight = 20
        Me.ctrTipoComisión.Items.AddRange(New Object() {Me.ComboItem1, Me.ComboItem2})
        Me.ctrTipoComisión.Location = New System.Drawing.Point(444, 184)
        Me.ctrTipoComisión.Name = "ctrTipoComisión"
        Me.ctrTipoComisión.Size = New System.Drawing.Size(75, 26)
        Me.ctrTipoComisión.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrTipoComisión.TabIndex = 9
        Me.ctrTipoComisión.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrTipoComisión.WatermarkText = "Selecciona una opción"
        '
        'ComboItem1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ComboItem1, Nothing)
        Me.ComboItem1.Text = "$"
        Me.ComboItem1.Value = "$"
        '
        'ComboItem2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ComboItem2, Nothing)
        Me.ComboItem2.Text = "%"
        Me.ComboItem2.Value = "%"
        '
        'ctrImporteComisión
        '
        Me.ctrImporteComisión.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrImporteComisión.BackgroundStyle.Class = "NumericInputBorder"
        Me.ctrImporteComisión.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrImporteComisión.ButtonCustom.Enabled = False
        Me.ctrImporteComisión.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrImporteComisión.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrImporteComisión.DisplayFormat = "### ### ###.##"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrImporteComisión, EstiloVenatanasEnum.Decimal)
        Me.ctrImporteComisión.FocusHighlightEnabled = True
        Me.ctrImporteComisión.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrImporteComisión.Increment = 1.0R
        Me.ctrImporteComisión.Location = New System.Drawing.Point(444, 217)
        Me.ctrImporteComisión.MaxValue = 99999999.99
        Me.ctrImporteComisión.MinValue = 0.0R
        Me.ctrImporteComisión.Name = "ctrImporteComisión"
        Me.ctrImporteComisión.Size = New System.Drawing.Size(75, 25)
        Me.ctrImporteComisión.TabIndex = 10
        Me.ctrImporteComisión.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrImporteComisión.WatermarkText = "00.00"
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX5, EstiloVenatanasEnum.EtiquetaItalicNormal)
        Me.LabelX5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX5.Location = New System.Drawing.Point(39, 178)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(400, 33)
        Me.LabelX5.TabIndex = 8
        Me.LabelX5.Text = "Cuando se pague la comisión de venta de un artículo al vendedor:"
        Me.LabelX5.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX5.WordWrap = True
        '
        'ctrPagarComisión
        '
        Me.ctrPagarComisión.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPagarComisión.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPagarComisión, EstiloVenatanasEnum.ControlOnOffSencillo)
        Me.ctrPagarComisión.Location = New System.Drawing.Point(445, 156)
        Me.ctrPagarComisión.Name = "ctrPagarComisión"
        Me.ctrPagarComisión.OffText = "No"
        Me.ctrPagarComisión.OnText = "Si"
        Me.ctrPagarComisión.Size = New System.Drawing.Size(74, 22)
        Me.ctrPagarComisión.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPagarComisión.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrPagarComisión.TabIndex = 7
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX6, EstiloVenatanasEnum.EtiquetaItalicNormal)
        Me.LabelX6.Location = New System.Drawing.Point(26, 152)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(124, 20)
        Me.LabelX6.TabIndex = 6
        Me.LabelX6.Text = "Vender precio cero:"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, EstiloVenatanasEnum.EtiquetaItalicNormal)
        Me.LabelX3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX3.Location = New System.Drawing.Point(39, 113)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(400, 33)
        Me.LabelX3.TabIndex = 5
        Me.LabelX3.Text = "Cuando se dé de alta un nuevo artículo es visible en la tienda:"
        Me.LabelX3.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX3.WordWrap = True
        '
        'ctrMostrarEnTienda
        '
        Me.ctrMostrarEnTienda.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrMostrarEnTienda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrMostrarEnTienda, EstiloVenatanasEnum.ControlOnOffSencillo)
        Me.ctrMostrarEnTienda.Location = New System.Drawing.Point(445, 91)
        Me.ctrMostrarEnTienda.Name = "ctrMostrarEnTienda"
        Me.ctrMostrarEnTienda.OffText = "No"
        Me.ctrMostrarEnTienda.OnText = "Si"
        Me.ctrMostrarEnTienda.Size = New System.Drawing.Size(74, 22)
        Me.ctrMostrarEnTienda.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrMostrarEnTienda.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrMostrarEnTienda.TabIndex = 4
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, EstiloVenatanasEnum.EtiquetaItalicNormal)
        Me.LabelX4.Location = New System.Drawing.Point(26, 87)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(113, 20)
        Me.LabelX4.TabIndex = 3
        Me.LabelX4.Text = "Mostrar en tienda:"
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, EstiloVenatanasEnum.EtiquetaItalicNormal)
        Me.LabelX2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(39, 48)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(400, 33)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Cuando se dé de alta un nuevo artículo se consideran los precios con IVA del 16%:" & _
    ""
        Me.LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX2.WordWrap = True
        '
        'ctrPrecioCero
        '
        Me.ctrPrecioCero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrPrecioCero.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPrecioCero, EstiloVenatanasEnum.ControlOnOffSencillo)
        Me.ctrPrecioCero.Location = New System.Drawing.Point(445, 26)
        Me.ctrPrecioCero.Name = "ctrPrecioCero"
        Me.ctrPrecioCero.OffText = "No"
        Me.ctrPrecioCero.OnText = "Si"
        Me.ctrPrecioCero.Size = New System.Drawing.Size(74, 22)
        Me.ctrPrecioCero.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPrecioCero.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrPrecioCero.TabIndex = 1
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, EstiloVenatanasEnum.EtiquetaItalicNormal)
        Me.LabelX1.Location = New System.Drawing.Point(26, 22)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(169, 20)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "Pagar comisión de venta:"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'ParámetrosEspeciales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(561, 520)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ParámetrosEspeciales"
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
        CType(Me.ctrImporteComisión, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrPrecioCero As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMostrarEnTienda As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPagarComisión As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTipoComisión As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrImporteComisión As DevComponents.Editors.DoubleInput
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem

End Class
End Namespace
