Imports ZenriTor.Core.Forms.Controles
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Namespace Formularios.PuntoDeVenta.Configuración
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
		Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
		Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
		Me.ctrReportePagaré = New DevComponents.Editors.DoubleInput()
		Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
		Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
		Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
		Me.ctrSolicitarCliente = New DevComponents.DotNetBar.Controls.SwitchButton()
		Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
		Me.ctrSolicitarNombre = New DevComponents.DotNetBar.Controls.SwitchButton()
		Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
		Me.ctrImporteAdicional = New DevComponents.Editors.DoubleInput()
		Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
		Me.ctrCódigo = New DevComponents.DotNetBar.LabelX()
		Me.ctrListado = New DevComponents.DotNetBar.Controls.ListViewEx()
		Me.ctrColCódigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.ctrColNombre = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.ctrColAdicionalImporte = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.ctrColAdicionalArtículo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.ctrColSolicitarNombre = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.ctrColSolicitarCliente = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.ctrColParámetrosEspeciales = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.ctrActualizar = New DevComponents.DotNetBar.ButtonX()
		Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
		Me.ctrArtículoAdicional = New DevComponents.DotNetBar.Controls.TextBoxX()
		Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
		CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrPanelWorkArea.SuspendLayout()
		Me.ctrButtonsBar.SuspendLayout()
		Me.ctrShadowPanel.SuspendLayout()
		CType(Me.ctrReportePagaré, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctrImporteAdicional, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ctrToolBar
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
		Me.ctrToolBar.Size = New System.Drawing.Size(710, 56)
		'
		'ctrToolItemSeradorTítuloIzquierdo
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
		'
		'ctrToolItemDescription
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
		Me.ctrToolItemDescription.Text = resources.GetString("ctrToolItemDescription.Text")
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
		Me.ctrToolItemDelete.Visible = False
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
		'ctrToolItemEspeciales
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, resources.GetString("ctrToolItemEspeciales.Estilo"))
		'
		'ctrStatusBar
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.Estilo"))
		Me.ctrStatusBar.Location = New System.Drawing.Point(0, 461)
		Me.ctrStatusBar.Size = New System.Drawing.Size(710, 25)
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
		Me.ctrInformationBar.Size = New System.Drawing.Size(710, 40)
		'
		'ctrPanelWorkArea
		'
		Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
		Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
		Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
		Me.ctrPanelWorkArea.Size = New System.Drawing.Size(710, 322)
		Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
		Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
		Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
		Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
		Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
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
		Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.Estilo"))
		'
		'ctrInformationItemTítulo
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.Estilo"))
		Me.ctrInformationItemTítulo.Symbol = ""
		Me.ctrInformationItemTítulo.SymbolSize = 23.0!
		Me.ctrInformationItemTítulo.Text = resources.GetString("ctrInformationItemTítulo.Text")
		'
		'ctrInformationItemDescripción
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
		Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Recursos.movimientos
		'
		'ctrButtonsBar
		'
		Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
		Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
		Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
		Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.Estilo"))
		Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 418)
		Me.ctrButtonsBar.Name = "ctrButtonsBar"
		Me.ctrButtonsBar.Size = New System.Drawing.Size(710, 43)
		Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
		Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
		Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
		Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
		Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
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
		Me.ctrCancelar.Location = New System.Drawing.Point(613, 11)
		Me.ctrCancelar.Name = "ctrCancelar"
		Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
		Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.ctrCancelar.Symbol = ""
		Me.ctrCancelar.SymbolSize = 10.0!
		Me.ctrCancelar.TabIndex = 2
		Me.ctrCancelar.Text = "&Cancelar"
		'
		'ctrGuardar
		'
		Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
		Me.ctrGuardar.Enabled = False
		Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.Estilo"))
		Me.ctrGuardar.Location = New System.Drawing.Point(512, 11)
		Me.ctrGuardar.Name = "ctrGuardar"
		Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
		Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
		Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.ctrGuardar.Symbol = ""
		Me.ctrGuardar.SymbolSize = 10.0!
		Me.ctrGuardar.TabIndex = 1
		Me.ctrGuardar.Text = "Guardar &Cambios"
		'
		'ctrShadowPanel
		'
		Me.ctrShadowPanel.Controls.Add(Me.ctrReportePagaré)
		Me.ctrShadowPanel.Controls.Add(Me.LabelX5)
		Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
		Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
		Me.ctrShadowPanel.Controls.Add(Me.ctrSolicitarCliente)
		Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
		Me.ctrShadowPanel.Controls.Add(Me.ctrSolicitarNombre)
		Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
		Me.ctrShadowPanel.Controls.Add(Me.ctrImporteAdicional)
		Me.ctrShadowPanel.Controls.Add(Me.LabelX9)
		Me.ctrShadowPanel.Controls.Add(Me.ctrCódigo)
		Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
		Me.ctrShadowPanel.Controls.Add(Me.ctrActualizar)
		Me.ctrShadowPanel.Controls.Add(Me.ctrNombre)
		Me.ctrShadowPanel.Controls.Add(Me.ctrArtículoAdicional)
		Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
		Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
		Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
		Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
		Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
		Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
		Me.ctrShadowPanel.Name = "ctrShadowPanel"
		Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
		Me.ctrShadowPanel.Size = New System.Drawing.Size(700, 312)
		Me.ctrShadowPanel.TabIndex = 1
		'
		'ctrReportePagaré
		'
		Me.ctrReportePagaré.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrReportePagaré.BackgroundStyle.Class = "DateTimeInputBackground"
		Me.ctrReportePagaré.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrReportePagaré.ButtonCustom.Enabled = False
		Me.ctrReportePagaré.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
		Me.ctrReportePagaré.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
		Me.ctrReportePagaré.DisplayFormat = "{0} Copia(s)"
		Me.ctrEstiloProvider.SetEstilo(Me.ctrReportePagaré, resources.GetString("ctrReportePagaré.Estilo"))
		Me.ctrReportePagaré.FocusHighlightEnabled = True
		Me.ctrReportePagaré.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrReportePagaré.Increment = 1.0R
		Me.ctrReportePagaré.Location = New System.Drawing.Point(599, 192)
		Me.ctrReportePagaré.MaxValue = 99999999.9999R
		Me.ctrReportePagaré.MinValue = 0.0R
		Me.ctrReportePagaré.Name = "ctrReportePagaré"
		Me.ctrReportePagaré.Size = New System.Drawing.Size(74, 25)
		Me.ctrReportePagaré.TabIndex = 13
		Me.ctrReportePagaré.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
		Me.ctrReportePagaré.WatermarkText = "Requerido"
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
		Me.LabelX5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelX5.Location = New System.Drawing.Point(310, 192)
		Me.LabelX5.Name = "LabelX5"
		Me.LabelX5.Size = New System.Drawing.Size(283, 18)
		Me.LabelX5.TabIndex = 12
		Me.LabelX5.Text = "Reporte de Pagaré"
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
		Me.LabelX4.Location = New System.Drawing.Point(310, 22)
		Me.LabelX4.Name = "LabelX4"
		Me.LabelX4.Size = New System.Drawing.Size(230, 18)
		Me.LabelX4.Symbol = ""
		Me.LabelX4.SymbolSize = 15.0!
		Me.LabelX4.TabIndex = 1
		Me.LabelX4.Tag = "0"
		Me.LabelX4.Text = "Información General"
		'
		'LabelX3
		'
		Me.LabelX3.AutoSize = True
		Me.LabelX3.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.Estilo"))
		Me.LabelX3.Location = New System.Drawing.Point(311, 164)
		Me.LabelX3.Name = "LabelX3"
		Me.LabelX3.Size = New System.Drawing.Size(143, 20)
		Me.LabelX3.TabIndex = 10
		Me.LabelX3.Text = "Solicitar Cliente"
		'
		'ctrSolicitarCliente
		'
		Me.ctrSolicitarCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		'
		'
		'
		Me.ctrSolicitarCliente.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.ctrSolicitarCliente, resources.GetString("ctrSolicitarCliente.Estilo"))
		Me.ctrSolicitarCliente.Location = New System.Drawing.Point(599, 164)
		Me.ctrSolicitarCliente.Name = "ctrSolicitarCliente"
		Me.ctrSolicitarCliente.OffText = " No "
		Me.ctrSolicitarCliente.OnText = " Sí "
		Me.ctrSolicitarCliente.Size = New System.Drawing.Size(74, 22)
		Me.ctrSolicitarCliente.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.ctrSolicitarCliente.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ctrSolicitarCliente.TabIndex = 11
		'
		'LabelX2
		'
		Me.LabelX2.AutoSize = True
		Me.LabelX2.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.Estilo"))
		Me.LabelX2.Location = New System.Drawing.Point(311, 136)
		Me.LabelX2.Name = "LabelX2"
		Me.LabelX2.Size = New System.Drawing.Size(218, 20)
		Me.LabelX2.TabIndex = 8
		Me.LabelX2.Text = "Solicitar Nombre de Productos"
		'
		'ctrSolicitarNombre
		'
		Me.ctrSolicitarNombre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		'
		'
		'
		Me.ctrSolicitarNombre.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.ctrSolicitarNombre, resources.GetString("ctrSolicitarNombre.Estilo"))
		Me.ctrSolicitarNombre.Location = New System.Drawing.Point(599, 136)
		Me.ctrSolicitarNombre.Name = "ctrSolicitarNombre"
		Me.ctrSolicitarNombre.OffText = " No "
		Me.ctrSolicitarNombre.OnText = " Sí "
		Me.ctrSolicitarNombre.Size = New System.Drawing.Size(74, 22)
		Me.ctrSolicitarNombre.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.ctrSolicitarNombre.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ctrSolicitarNombre.TabIndex = 9
		'
		'LabelX1
		'
		Me.LabelX1.BackColor = System.Drawing.Color.Transparent
		'
		'
		'
		Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, resources.GetString("LabelX1.Estilo"))
		Me.LabelX1.Font = New System.Drawing.Font("Tahoma", 9.75!)
		Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelX1.Location = New System.Drawing.Point(311, 108)
		Me.LabelX1.Name = "LabelX1"
		Me.LabelX1.Size = New System.Drawing.Size(190, 18)
		Me.LabelX1.TabIndex = 6
		Me.LabelX1.Text = "Artículo Adicional :"
		'
		'ctrImporteAdicional
		'
		Me.ctrImporteAdicional.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrImporteAdicional.BackgroundStyle.Class = "DateTimeInputBackground"
		Me.ctrImporteAdicional.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrImporteAdicional.ButtonCustom.Enabled = False
		Me.ctrImporteAdicional.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
		Me.ctrImporteAdicional.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
		Me.ctrImporteAdicional.DisplayFormat = "$ ###,###,##0.00"
		Me.ctrEstiloProvider.SetEstilo(Me.ctrImporteAdicional, resources.GetString("ctrImporteAdicional.Estilo"))
		Me.ctrImporteAdicional.FocusHighlightEnabled = True
		Me.ctrImporteAdicional.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ctrImporteAdicional.Increment = 1.0R
		Me.ctrImporteAdicional.Location = New System.Drawing.Point(567, 77)
		Me.ctrImporteAdicional.MaxValue = 99999999.9999R
		Me.ctrImporteAdicional.MinValue = 0.0R
		Me.ctrImporteAdicional.Name = "ctrImporteAdicional"
		Me.ctrImporteAdicional.Size = New System.Drawing.Size(106, 25)
		Me.ctrImporteAdicional.TabIndex = 5
		Me.ctrImporteAdicional.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic)
		Me.ctrImporteAdicional.WatermarkText = "Requerido"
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
		Me.LabelX9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelX9.Location = New System.Drawing.Point(310, 77)
		Me.LabelX9.Name = "LabelX9"
		Me.LabelX9.Size = New System.Drawing.Size(130, 18)
		Me.LabelX9.TabIndex = 4
		Me.LabelX9.Text = "Importe Adicional :"
		'
		'ctrCódigo
		'
		'
		'
		'
		Me.ctrCódigo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigo, resources.GetString("ctrCódigo.Estilo"))
		Me.ctrCódigo.Location = New System.Drawing.Point(311, 52)
		Me.ctrCódigo.Name = "ctrCódigo"
		Me.ctrCódigo.Size = New System.Drawing.Size(25, 17)
		Me.ctrCódigo.TabIndex = 2
		Me.ctrCódigo.Text = "LabelX6"
		'
		'ctrListado
		'
		Me.ctrListado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.ctrListado.BackColor = System.Drawing.Color.White
		'
		'
		'
		Me.ctrListado.Border.Class = "ListViewBorder"
		Me.ctrListado.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrListado.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ctrColCódigo, Me.ctrColNombre, Me.ctrColAdicionalImporte, Me.ctrColAdicionalArtículo, Me.ctrColSolicitarNombre, Me.ctrColSolicitarCliente, Me.ctrColParámetrosEspeciales})
		Me.ctrListado.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, resources.GetString("ctrListado.Estilo"))
		Me.ctrListado.FullRowSelect = True
		Me.ctrListado.GridLines = True
		Me.ctrListado.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.ctrListado.HideSelection = False
		Me.ctrListado.Location = New System.Drawing.Point(24, 22)
		Me.ctrListado.MultiSelect = False
		Me.ctrListado.Name = "ctrListado"
		Me.ctrListado.Size = New System.Drawing.Size(272, 270)
		Me.ctrListado.TabIndex = 0
		Me.ctrListado.UseCompatibleStateImageBehavior = False
		Me.ctrListado.View = System.Windows.Forms.View.Details
		'
		'ctrColCódigo
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrColCódigo, Nothing)
		Me.ctrColCódigo.Text = "Cód"
		Me.ctrColCódigo.Width = 41
		'
		'ctrColNombre
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrColNombre, Nothing)
		Me.ctrColNombre.Text = "Nombre Movimiento"
		Me.ctrColNombre.Width = 205
		'
		'ctrColAdicionalImporte
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrColAdicionalImporte, Nothing)
		Me.ctrColAdicionalImporte.Text = "0"
		Me.ctrColAdicionalImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ctrColAdicionalImporte.Width = 0
		'
		'ctrColAdicionalArtículo
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrColAdicionalArtículo, Nothing)
		Me.ctrColAdicionalArtículo.Text = "0"
		Me.ctrColAdicionalArtículo.Width = 0
		'
		'ctrColSolicitarNombre
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrColSolicitarNombre, Nothing)
		Me.ctrColSolicitarNombre.Text = "0"
		Me.ctrColSolicitarNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ctrColSolicitarNombre.Width = 0
		'
		'ctrColSolicitarCliente
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrColSolicitarCliente, Nothing)
		Me.ctrColSolicitarCliente.Text = "0"
		Me.ctrColSolicitarCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ctrColSolicitarCliente.Width = 0
		'
		'ctrColParámetrosEspeciales
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrColParámetrosEspeciales, Nothing)
		Me.ctrColParámetrosEspeciales.Text = "0"
		Me.ctrColParámetrosEspeciales.Width = 0
		'
		'ctrActualizar
		'
		Me.ctrActualizar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.ctrActualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrActualizar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
		Me.ctrEstiloProvider.SetEstilo(Me.ctrActualizar, resources.GetString("ctrActualizar.Estilo"))
		Me.ctrActualizar.Location = New System.Drawing.Point(651, 268)
		Me.ctrActualizar.Name = "ctrActualizar"
		Me.ctrActualizar.Size = New System.Drawing.Size(22, 22)
		Me.ctrActualizar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.ctrActualizar.Symbol = ""
		Me.ctrActualizar.SymbolSize = 10.0!
		Me.ctrActualizar.TabIndex = 14
		Me.ctrActualizar.Visible = False
		'
		'ctrNombre
		'
		Me.ctrNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		'
		'
		'
		Me.ctrNombre.Border.Class = "TextBoxBorder"
		Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctrNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
		Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, resources.GetString("ctrNombre.Estilo"))
		Me.ctrNombre.FocusHighlightEnabled = True
		Me.ctrNombre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctrNombre.Location = New System.Drawing.Point(346, 49)
		Me.ctrNombre.MaxLength = 25
		Me.ctrNombre.Name = "ctrNombre"
		Me.ctrNombre.PreventEnterBeep = True
		Me.ctrNombre.Size = New System.Drawing.Size(327, 22)
		Me.ctrNombre.TabIndex = 3
		Me.ctrNombre.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctrNombre.WatermarkText = "Requerido"
		'
		'ctrArtículoAdicional
		'
		Me.ctrArtículoAdicional.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		'
		'
		'
		Me.ctrArtículoAdicional.Border.Class = "TextBoxBorder"
		Me.ctrArtículoAdicional.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrArtículoAdicional.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctrArtículoAdicional.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
		Me.ctrEstiloProvider.SetEstilo(Me.ctrArtículoAdicional, resources.GetString("ctrArtículoAdicional.Estilo"))
		Me.ctrArtículoAdicional.FocusHighlightEnabled = True
		Me.ctrArtículoAdicional.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctrArtículoAdicional.Location = New System.Drawing.Point(507, 108)
		Me.ctrArtículoAdicional.MaxLength = 20
		Me.ctrArtículoAdicional.Name = "ctrArtículoAdicional"
		Me.ctrArtículoAdicional.PreventEnterBeep = True
		Me.ctrArtículoAdicional.Size = New System.Drawing.Size(166, 22)
		Me.ctrArtículoAdicional.TabIndex = 7
		Me.ctrArtículoAdicional.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctrArtículoAdicional.WatermarkText = "Opcional"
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
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.ClientSize = New System.Drawing.Size(710, 486)
		Me.Controls.Add(Me.ctrButtonsBar)
		Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
		Me.F10Botón = Me.ctrGuardar
		Me.HelpButton = False
		Me.HelpId = "0"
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
		CType(Me.ctrReportePagaré, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ctrImporteAdicional, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ShadowPanel
    Friend WithEvents ctrBackgroundWorker As SpecialBackgroundWorker
    Friend WithEvents ctrCódigo As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrListado As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ctrColCódigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColNombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColAdicionalImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColAdicionalArtículo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColSolicitarNombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColSolicitarCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrActualizar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrArtículoAdicional As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrImporteAdicional As DoubleInput
    Friend WithEvents LabelX9 As LabelX
    Friend WithEvents LabelX1 As LabelX
    Friend WithEvents LabelX3 As LabelX
    Friend WithEvents ctrSolicitarCliente As SwitchButton
    Friend WithEvents LabelX2 As LabelX
    Friend WithEvents ctrSolicitarNombre As SwitchButton
    Friend WithEvents LabelX4 As LabelX
    Friend WithEvents ctrReportePagaré As DoubleInput
    Friend WithEvents LabelX5 As LabelX
    Friend WithEvents ctrColParámetrosEspeciales As ColumnHeader
End Class
End Namespace
