Namespace Formularios.Cooperativas
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class Documentos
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Documentos))
            Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
            Me.ctrAyuda = New DevComponents.DotNetBar.LabelX()
            Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrShadowPanel = New Core.Forms.Controles.ShadowPanel()
            Me.ctrImpuesto = New DevComponents.Editors.DoubleInput()
            Me.ctrSubTotal = New DevComponents.Editors.DoubleInput()
            Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
            Me.ctrTotal = New DevComponents.Editors.DoubleInput()
            Me.ctrListado = New DevComponents.AdvTree.AdvTree()
            Me.ctrColumnaCódigo = New DevComponents.AdvTree.ColumnHeader()
            Me.ctrColumnaNombre = New DevComponents.AdvTree.ColumnHeader()
            Me.ctrColumnaUnitario = New DevComponents.AdvTree.ColumnHeader()
            Me.ctrColumnaCantidad = New DevComponents.AdvTree.ColumnHeader()
            Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
            Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
            Me.ctrBackgroundWorker = New Core.Forms.Controles.SpecialBackgroundWorker()
            CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ctrPanelWorkArea.SuspendLayout()
            Me.ctrButtonsBar.SuspendLayout()
            Me.ctrShadowPanel.SuspendLayout()
            CType(Me.ctrImpuesto, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrSubTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'ctrToolBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Recursos.Estilos.EstiloZenriTorAzul)
            '
            'ctrToolItemSeradorTítuloIzquierdo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
            '
            'ctrToolItemDescription
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Recursos.Estilos.EstiloToolBarBoton)
            Me.ctrToolItemDescription.Text = Recursos.Mensajes.TítuloVenta
            '
            'ctrToolItemSave
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Recursos.Estilos.EstiloToolBarBotonOculto)
            Me.ctrToolItemSave.Visible = False
            '
            'ctrToolItemClose
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Recursos.Estilos.EstiloToolBarBotonOculto)
            Me.ctrToolItemClose.Visible = False
            '
            'ctrToolItemNew
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Recursos.Estilos.EstiloToolBarBotonOculto)
            Me.ctrToolItemNew.Visible = False
            '
            'ctrToolItemEdit
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Recursos.Estilos.EstiloToolBarBotonOculto)
            Me.ctrToolItemEdit.Visible = False
            '
            'ctrToolItemDelete
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Recursos.Estilos.EstiloToolBarBotonOculto)
            Me.ctrToolItemDelete.Visible = False
            '
            'ctrToolItemSearch
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Recursos.Estilos.EstiloToolBarBotonOculto)
            Me.ctrToolItemSearch.Visible = False
            '
            'ctrToolItemPrint
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Recursos.Estilos.EstiloToolBarBotonOculto)
            Me.ctrToolItemPrint.Visible = False
            '
            'ctrToolItemSeradorTítuloDerecho
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
            '
            'ctrStatusBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Recursos.Estilos.EstiloStatusBar)
            Me.ctrStatusBar.Location = New System.Drawing.Point(0, 562)
            Me.ctrStatusBar.Size = New System.Drawing.Size(649, 25)
            '
            'ctrStatusBarMessage
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Recursos.Estilos.EstiloStatusBarLabel)
            Me.ctrStatusBarMessage.Image = Nothing
            '
            'ctrStatusBarCaracteresDisponibles
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Recursos.Estilos.EstiloStatusBarLabel)
            '
            'ctrStatusBarProgreso
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Recursos.Estilos.EstiloStatusBarProgressBarItem)
            '
            'ctrStatusBarRegistro
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Recursos.Estilos.EstiloStatusBarLabel)
            '
            'ctrStatusBarArea1
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Recursos.Estilos.EstiloStatusBarLabel)
            '
            'ctrStatusBarArea2
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Recursos.Estilos.EstiloStatusBarLabel)
            '
            'ctrStatusBarArea3
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Recursos.Estilos.EstiloStatusBarLabel)
            '
            'ctrStatusBarArea4
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Recursos.Estilos.EstiloStatusBarLabel)
            '
            'ctrStatusBarArea5
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Recursos.Estilos.EstiloStatusBarLabel)
            '
            'ctrInformationBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Recursos.Estilos.EstiloControlInformación)
            Me.ctrInformationBar.Size = New System.Drawing.Size(649, 40)
            '
            'ctrPanelWorkArea
            '
            Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Recursos.Estilos.EstiloÁreaTrabajoClaro)
            Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
            Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
            Me.ctrPanelWorkArea.Size = New System.Drawing.Size(649, 479)
            Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
            Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
            Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
            Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
            Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarItemBorder
            Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
            Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarItemText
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
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Recursos.Estilos.DiseñoToolTip)
            '
            'ctrInformationItemTítulo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Recursos.Estilos.EstiloControlInformaciónTítulo)
            Me.ctrInformationItemTítulo.Symbol = CChar(Global.Microsoft.VisualBasic.ChrW(61450))
            Me.ctrInformationItemTítulo.SymbolSize = 23.0!
            Me.ctrInformationItemTítulo.Text = "CLIENTES"
            '
            'ctrInformationItemDescripción
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Recursos.Estilos.EstiloToolBarBoton)
            Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Recursos.NewPage16
            '
            'ctrButtonsBar
            '
            Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
            Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
            Me.ctrButtonsBar.Controls.Add(Me.ctrAyuda)
            Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
            Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
            Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Recursos.Estilos.EstiloControlBotones)
            Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 519)
            Me.ctrButtonsBar.Name = "ctrButtonsBar"
            Me.ctrButtonsBar.Size = New System.Drawing.Size(649, 43)
            Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
            Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
            Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarItemBorder
            Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
            Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarItemText
            Me.ctrButtonsBar.Style.GradientAngle = 90
            Me.ctrButtonsBar.TabIndex = 1
            '
            'ctrAyuda
            '
            Me.ctrAyuda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            '
            '
            '
            Me.ctrAyuda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrAyuda, "EtiquetaAyuda")
            Me.ctrAyuda.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrAyuda.Location = New System.Drawing.Point(5, 4)
            Me.ctrAyuda.Name = "ctrAyuda"
            Me.ctrAyuda.Size = New System.Drawing.Size(258, 36)
            Me.ctrAyuda.Symbol = ""
            Me.ctrAyuda.SymbolSize = 13.0!
            Me.ctrAyuda.TabIndex = 6
            Me.ctrAyuda.Text = "Presione ENTER o F3 para capturar la cantidad"
            '
            'ctrCancelar
            '
            Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Recursos.Estilos.EstiloControlBoton)
            Me.ctrCancelar.Location = New System.Drawing.Point(552, 11)
            Me.ctrCancelar.Name = "ctrCancelar"
            Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
            Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
            Me.ctrCancelar.Symbol = ""
            Me.ctrCancelar.SymbolSize = 10.0!
            Me.ctrCancelar.TabIndex = 2
            Me.ctrCancelar.Text = "Cancelar"
            '
            'ctrGuardar
            '
            Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, Recursos.Estilos.EstiloControlBoton)
            Me.ctrGuardar.Location = New System.Drawing.Point(431, 11)
            Me.ctrGuardar.Name = "ctrGuardar"
            Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
            Me.ctrGuardar.Size = New System.Drawing.Size(115, 23)
            Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
            Me.ctrGuardar.Symbol = ""
            Me.ctrGuardar.SymbolSize = 10.0!
            Me.ctrGuardar.TabIndex = 1
            Me.ctrGuardar.Text = "Aceptar Venta (F10)"
            '
            'ctrShadowPanel
            '
            Me.ctrShadowPanel.Controls.Add(Me.ctrImpuesto)
            Me.ctrShadowPanel.Controls.Add(Me.ctrSubTotal)
            Me.ctrShadowPanel.Controls.Add(Me.LabelX14)
            Me.ctrShadowPanel.Controls.Add(Me.ctrTotal)
            Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
            Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrShadowPanel.Efecto = Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Efecto3D
            Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
            Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
            Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
            Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Recursos.Estilos.EstiloPanelDatos)
            Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
            Me.ctrShadowPanel.Name = "ctrShadowPanel"
            Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
            Me.ctrShadowPanel.Size = New System.Drawing.Size(639, 469)
            Me.ctrShadowPanel.TabIndex = 0
            '
            'ctrImpuesto
            '
            Me.ctrImpuesto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            '
            '
            '
            Me.ctrImpuesto.BackgroundStyle.Class = Recursos.Estilo.ClaseEntradaNumerica
            Me.ctrImpuesto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrImpuesto.ButtonCustom.Enabled = False
            Me.ctrImpuesto.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.ctrImpuesto.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrImpuesto.DisabledForeColor = System.Drawing.Color.Black
            Me.ctrImpuesto.DisplayFormat = "#,##0.00"
            Me.ctrImpuesto.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrImpuesto, Recursos.Estilos.CajaEntradaSoloLecturaEspecial)
            Me.ctrImpuesto.FocusHighlightEnabled = True
            Me.ctrImpuesto.Font = New System.Drawing.Font("Segoe UI", 12.75!)
            Me.ctrImpuesto.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrImpuesto.Increment = 1.0R
            Me.ctrImpuesto.Location = New System.Drawing.Point(156, 416)
            Me.ctrImpuesto.MaxValue = 99999999.9999R
            Me.ctrImpuesto.MinValue = 0.0R
            Me.ctrImpuesto.Name = "ctrImpuesto"
            Me.ctrImpuesto.Size = New System.Drawing.Size(132, 30)
            Me.ctrImpuesto.TabIndex = 19
            Me.ctrImpuesto.Visible = False
            Me.ctrImpuesto.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
            '
            'ctrSubTotal
            '
            Me.ctrSubTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            '
            '
            '
            Me.ctrSubTotal.BackgroundStyle.Class = Recursos.Estilo.ClaseEntradaNumerica
            Me.ctrSubTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrSubTotal.ButtonCustom.Enabled = False
            Me.ctrSubTotal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.ctrSubTotal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrSubTotal.DisabledForeColor = System.Drawing.Color.Black
            Me.ctrSubTotal.DisplayFormat = "#,##0.00"
            Me.ctrSubTotal.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSubTotal, Recursos.Estilos.CajaEntradaSoloLecturaEspecial)
            Me.ctrSubTotal.FocusHighlightEnabled = True
            Me.ctrSubTotal.Font = New System.Drawing.Font("Segoe UI", 12.75!)
            Me.ctrSubTotal.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrSubTotal.Increment = 1.0R
            Me.ctrSubTotal.Location = New System.Drawing.Point(18, 416)
            Me.ctrSubTotal.MaxValue = 99999999.9999R
            Me.ctrSubTotal.MinValue = 0.0R
            Me.ctrSubTotal.Name = "ctrSubTotal"
            Me.ctrSubTotal.Size = New System.Drawing.Size(132, 30)
            Me.ctrSubTotal.TabIndex = 18
            Me.ctrSubTotal.Visible = False
            Me.ctrSubTotal.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
            '
            'LabelX14
            '
            Me.LabelX14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.LabelX14.AutoSize = True
            Me.LabelX14.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.LabelX14, Recursos.Estilos.EtiquetaEspecial)
            Me.LabelX14.Font = New System.Drawing.Font("Segoe UI", 12.75!)
            Me.LabelX14.Location = New System.Drawing.Point(439, 416)
            Me.LabelX14.Name = "LabelX14"
            Me.LabelX14.Size = New System.Drawing.Size(44, 25)
            Me.LabelX14.TabIndex = 16
            Me.LabelX14.Text = "Total"
            Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
            '
            'ctrTotal
            '
            Me.ctrTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            '
            '
            '
            Me.ctrTotal.BackgroundStyle.Class = Recursos.Estilo.ClaseEntradaNumerica
            Me.ctrTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrTotal.ButtonCustom.Enabled = False
            Me.ctrTotal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.ctrTotal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrTotal.DisabledForeColor = System.Drawing.Color.Black
            Me.ctrTotal.DisplayFormat = "#,##0.00"
            Me.ctrTotal.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrTotal, Recursos.Estilos.CajaEntradaSoloLecturaEspecial)
            Me.ctrTotal.FocusHighlightEnabled = True
            Me.ctrTotal.Font = New System.Drawing.Font("Segoe UI", 12.75!)
            Me.ctrTotal.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrTotal.Increment = 1.0R
            Me.ctrTotal.Location = New System.Drawing.Point(489, 416)
            Me.ctrTotal.MaxValue = 99999999.9999R
            Me.ctrTotal.MinValue = 0.0R
            Me.ctrTotal.Name = "ctrTotal"
            Me.ctrTotal.Size = New System.Drawing.Size(132, 30)
            Me.ctrTotal.TabIndex = 17
            Me.ctrTotal.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
            '
            'ctrListado
            '
            Me.ctrListado.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
            Me.ctrListado.AllowDrop = False
            Me.ctrListado.AllowExternalDrop = False
            Me.ctrListado.AllowUserToResizeColumns = False
            Me.ctrListado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
            Me.ctrListado.BackColor = System.Drawing.SystemColors.Window
            '
            '
            '
            Me.ctrListado.BackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.ctrListado.BackgroundStyle.BackColor2 = System.Drawing.Color.White
            Me.ctrListado.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
            Me.ctrListado.BackgroundStyle.BorderBottomWidth = 1
            Me.ctrListado.BackgroundStyle.BorderColor = System.Drawing.Color.WhiteSmoke
            Me.ctrListado.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
            Me.ctrListado.BackgroundStyle.BorderLeftWidth = 1
            Me.ctrListado.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
            Me.ctrListado.BackgroundStyle.BorderRightWidth = 1
            Me.ctrListado.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
            Me.ctrListado.BackgroundStyle.BorderTopWidth = 1
            Me.ctrListado.BackgroundStyle.Class = Recursos.Estilo.ClaseLista
            Me.ctrListado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrListado.CellEdit = True
            Me.ctrListado.Columns.Add(Me.ctrColumnaCódigo)
            Me.ctrListado.Columns.Add(Me.ctrColumnaNombre)
            Me.ctrListado.Columns.Add(Me.ctrColumnaUnitario)
            Me.ctrListado.Columns.Add(Me.ctrColumnaCantidad)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, Recursos.Estilos.DiseñoListaTreeView)
            Me.ctrListado.ExpandWidth = 0
            Me.ctrListado.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
            Me.ctrListado.Location = New System.Drawing.Point(15, 15)
            Me.ctrListado.Name = "ctrListado"
            Me.ctrListado.NodesConnector = Me.NodeConnector1
            Me.ctrListado.NodeStyle = Me.ElementStyle1
            Me.ctrListado.PathSeparator = ";"
            Me.ctrListado.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.HighlightCells
            Me.ctrListado.Size = New System.Drawing.Size(609, 388)
            Me.ctrListado.Styles.Add(Me.ElementStyle1)
            Me.ctrListado.TabIndex = 3
            '
            'ctrColumnaCódigo
            '
            Me.ctrColumnaCódigo.Editable = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaCódigo, Nothing)
            Me.ctrColumnaCódigo.MaxInputLength = 20
            Me.ctrColumnaCódigo.Name = "ctrColumnaCódigo"
            Me.ctrColumnaCódigo.SortingEnabled = False
            Me.ctrColumnaCódigo.Text = "Código"
            Me.ctrColumnaCódigo.Width.Absolute = 150
            '
            'ctrColumnaNombre
            '
            Me.ctrColumnaNombre.Editable = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaNombre, Nothing)
            Me.ctrColumnaNombre.MaxInputLength = 100
            Me.ctrColumnaNombre.Name = "ctrColumnaNombre"
            Me.ctrColumnaNombre.SortingEnabled = False
            Me.ctrColumnaNombre.StretchToFill = True
            Me.ctrColumnaNombre.Text = "Nombre"
            Me.ctrColumnaNombre.Width.Absolute = 150
            '
            'ctrColumnaUnitario
            '
            Me.ctrColumnaUnitario.Editable = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaUnitario, Nothing)
            Me.ctrColumnaUnitario.Name = "ctrColumnaUnitario"
            Me.ctrColumnaUnitario.Text = "Unitario"
            Me.ctrColumnaUnitario.Width.Absolute = 120
            '
            'ctrColumnaCantidad
            '
            Me.ctrColumnaCantidad.EditorType = DevComponents.AdvTree.eCellEditorType.NumericEditor
            Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaCantidad, Nothing)
            Me.ctrColumnaCantidad.MaxInputLength = 10
            Me.ctrColumnaCantidad.Name = "ctrColumnaCantidad"
            Me.ctrColumnaCantidad.SortingEnabled = False
            Me.ctrColumnaCantidad.Text = "Cantidad"
            Me.ctrColumnaCantidad.Width.Absolute = 100
            '
            'NodeConnector1
            '
            Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector1, Nothing)
            Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
            '
            'ElementStyle1
            '
            Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ElementStyle1.Name = "ElementStyle1"
            Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
            '
            'ctrBackgroundWorker
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
            '
            'Documentos
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
            Me.ClientSize = New System.Drawing.Size(649, 587)
            Me.Controls.Add(Me.ctrButtonsBar)
            Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
            Me.F10Botón = Me.ctrGuardar
            Me.HelpButton = False
            Me.HelpId = Módulos.Constantes.cMotField
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "Documentos"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.ToolBarVisible = False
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
            CType(Me.ctrImpuesto, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrSubTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
        Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
        Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
        Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrListado As DevComponents.AdvTree.AdvTree
        Friend WithEvents ctrColumnaCódigo As DevComponents.AdvTree.ColumnHeader
        Friend WithEvents ctrColumnaNombre As DevComponents.AdvTree.ColumnHeader
        Friend WithEvents ctrColumnaCantidad As DevComponents.AdvTree.ColumnHeader
        Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
        Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
        Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTotal As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrImpuesto As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrSubTotal As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrColumnaUnitario As DevComponents.AdvTree.ColumnHeader
    End Class
End Namespace
