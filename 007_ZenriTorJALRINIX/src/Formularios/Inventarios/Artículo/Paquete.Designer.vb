Namespace Formularios.Inventarios.Artículo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Paquete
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Paquete))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrAyuda = New DevComponents.DotNetBar.LabelX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrCaptureGrid = New ZenriTor.Core.Forms.Controles.CaptureGrid()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrArtículo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrCantidad = New DevComponents.Editors.DoubleInput()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrCaptureGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrCantidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "ESTILO_BARRA_HERRAMIENTAS_FLOTANTE")
        Me.ctrToolBar.Size = New System.Drawing.Size(744, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "ESTILO_ETIQUETA_DESCRIPCIÓN_FORMULARIO")
        Me.ctrToolItemDescription.Text = "Catálogo de registros"
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "ESTILO_BOTÓN_BARRA_HERRAMIENTAS")
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "ESTILO_BOTÓN_BARRA_HERRAMIENTAS")
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "ESTILO_BOTÓN_BARRA_HERRAMIENTAS")
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "ESTILO_BOTÓN_BARRA_HERRAMIENTAS")
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "ESTILO_BOTÓN_BARRA_HERRAMIENTAS")
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "ESTILO_BOTÓN_BARRA_HERRAMIENTAS")
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "ESTILO_BOTÓN_BARRA_HERRAMIENTAS")
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "ESTILO_BARRA_ESTADOS")
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 495)
        Me.ctrStatusBar.Size = New System.Drawing.Size(744, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "ESTILO_ETIQUETA_BARRA_ESTADOS")
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "ESTILO_ETIQUETA_BARRA_ESTADOS")
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "ESTILO_PROGRESO_BARRA_ESTADOS")
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "ESTILO_ETIQUETA_BARRA_ESTADOS")
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "ESTILO_ETIQUETA_BARRA_ESTADOS")
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "ESTILO_ETIQUETA_BARRA_ESTADOS")
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "ESTILO_ETIQUETA_BARRA_ESTADOS")
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "ESTILO_ETIQUETA_BARRA_ESTADOS")
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "ESTILO_ETIQUETA_BARRA_ESTADOS")
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "ESTILO_BARRA_INFORMATIVA")
        Me.ctrInformationBar.Size = New System.Drawing.Size(744, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "ESTILO_PANEL_FORMULARIO")
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(744, 356)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "ESTILO_SUPERTOOLTIP")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "ESTILO_ETIQUETA_TÍTULO_BARRA_INFORMATIVA")
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Paquetes"
        Me.ctrInformationItemTítulo.Width = 300
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "ESTILO_ETIQUETA_DESCRIPCIÓN_FORMULARIO")
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.LOGO_NEGOCIACIÓN_PAPELES_H_PNG
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrAyuda)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, "ESTILO_PANEL_CONTENEDOR_BOTONES")
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 452)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(744, 43)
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
        'ctrAyuda
        '
        Me.ctrAyuda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrAyuda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAyuda, "ESTILO_ETIQUETA_LEYENDA_CAMPOS_OBLIGATORIOS")
        Me.ctrAyuda.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAyuda.Location = New System.Drawing.Point(10, 10)
        Me.ctrAyuda.Name = "ctrAyuda"
        Me.ctrAyuda.Size = New System.Drawing.Size(338, 23)
        Me.ctrAyuda.Symbol = ""
        Me.ctrAyuda.SymbolSize = 13.0!
        Me.ctrAyuda.TabIndex = 5
        Me.ctrAyuda.Text = "Los campos marcados con (*) son obligatorios."
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, "ESTILO_BOTÓN_ELEMENTO_POPUP")
        Me.ctrCancelar.Location = New System.Drawing.Point(647, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "Cancela"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, "ESTILO_BOTÓN_ELEMENTO_POPUP")
        Me.ctrGuardar.Location = New System.Drawing.Point(546, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = ""
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "&Guarda"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, "ESTILO_ETIQUETA_DESCRIPCIÓN_DETALLE")
        Me.LabelX1.Location = New System.Drawing.Point(124, 49)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(50, 20)
        Me.LabelX1.TabIndex = 37
        Me.LabelX1.Text = "Artículo"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, "ESTILO_ETIQUETA_DESCRIPCIÓN_DETALLE")
        Me.LabelX11.Location = New System.Drawing.Point(43, 49)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(57, 20)
        Me.LabelX11.TabIndex = 37
        Me.LabelX11.Text = "Cantidad"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrCaptureGrid)
        Me.ctrShadowPanel.Controls.Add(Me.ctrArtículo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCantidad)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX11)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Ninguno
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, "ESTILO_PANEL_GRUPO")
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(734, 346)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrCaptureGrid
        '
        Me.ctrCaptureGrid.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrCaptureGrid.AllowExternalDrop = False
        Me.ctrCaptureGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCaptureGrid.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ctrCaptureGrid.BackgroundStyle.Class = "DataGridViewBorder"
        Me.ctrCaptureGrid.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCaptureGrid.CanDeleteWithSuprim = True
        Me.ctrCaptureGrid.CarpetaRegEdit = "Paquetes"
        Me.ctrCaptureGrid.DoubleClickTogglesNode = False
        Me.ctrCaptureGrid.DragDropEnabled = False
        Me.ctrCaptureGrid.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCaptureGrid, "ESTILO_GRID_SENCILLO")
        Me.ctrCaptureGrid.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ctrCaptureGrid.ExpandWidth = 0
        Me.ctrCaptureGrid.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrCaptureGrid.ForeColor = System.Drawing.Color.Black
        Me.ctrCaptureGrid.GridColumnLineResizeEnabled = True
        Me.ctrCaptureGrid.GridColumnLines = False
        Me.ctrCaptureGrid.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.ctrCaptureGrid.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrCaptureGrid.Location = New System.Drawing.Point(43, 106)
        Me.ctrCaptureGrid.Name = "ctrCaptureGrid"
        Me.ctrCaptureGrid.NodesConnector = Me.NodeConnector1
        Me.ctrCaptureGrid.NodeStyle = Me.ElementStyle2
        Me.ctrCaptureGrid.PathSeparator = ";"
        Me.ctrCaptureGrid.PermitirDuplicados = True
        Me.ctrCaptureGrid.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        Me.ctrCaptureGrid.Size = New System.Drawing.Size(660, 214)
        Me.ctrCaptureGrid.Styles.Add(Me.ElementStyle2)
        Me.ctrCaptureGrid.TabIndex = 40
        Me.ctrCaptureGrid.Text = "ctrArtículo"
        '
        'NodeConnector1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector1, Nothing)
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle2
        '
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrArtículo
        '
        Me.ctrArtículo.Activo = True
        Me.ctrArtículo.AutoSelectAll = True
        Me.ctrArtículo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrArtículo.Border.Class = "TextBoxBorder"
        Me.ctrArtículo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrArtículo.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrArtículo.ButtonCustom.Visible = True
        Me.ctrArtículo.CanBeEmpty = False
        Me.ctrArtículo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrArtículo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrArtículo, "ESTILO_CAPTURA_TEXTO")
        Me.ctrArtículo.FocusHighlightEnabled = True
        Me.ctrArtículo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArtículo.ForeColor = System.Drawing.Color.Black
        Me.ctrArtículo.HelpId = "PaqueteArtículo"
        Me.ctrArtículo.Location = New System.Drawing.Point(124, 75)
        Me.ctrArtículo.MaxLength = 20
        Me.ctrArtículo.Name = "ctrArtículo"
        Me.ctrArtículo.PreventEnterBeep = True
        Me.ctrArtículo.RegistroSeleccionado = Nothing
        Me.ctrArtículo.Size = New System.Drawing.Size(165, 25)
        Me.ctrArtículo.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrArtículo.SuperToolTipControl = Nothing
        Me.ctrArtículo.SuperToolTipField = "None"
        Me.ctrArtículo.SuperToolTipHeader = "Artículo del paquete"
        Me.ctrArtículo.TabIndex = 39
        Me.ctrArtículo.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrArtículo.WatermarkText = "Código del artículo"
        '
        'ctrCantidad
        '
        '
        '
        '
        Me.ctrCantidad.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrCantidad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCantidad.ButtonCustom.Enabled = False
        Me.ctrCantidad.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrCantidad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrCantidad.DisplayFormat = "#,##0"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCantidad, "ESTILO_CAPTURA_IMPORTE")
        Me.ctrCantidad.FocusHighlightEnabled = True
        Me.ctrCantidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrCantidad.Increment = 1.0R
        Me.ctrCantidad.Location = New System.Drawing.Point(43, 75)
        Me.ctrCantidad.MaxValue = 999999.999R
        Me.ctrCantidad.MinValue = 0.001R
        Me.ctrCantidad.Name = "ctrCantidad"
        Me.ctrCantidad.Size = New System.Drawing.Size(75, 25)
        Me.ctrCantidad.TabIndex = 38
        Me.ctrCantidad.Value = 1.0R
        Me.ctrCantidad.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.ctrCantidad.WatermarkText = "Cantidad"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, "ESTILO_ETIQUETA_AYUDA")
        Me.LabelX3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(25, 25)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(205, 18)
        Me.LabelX3.Symbol = ""
        Me.LabelX3.SymbolSize = 15.0!
        Me.LabelX3.TabIndex = 36
        Me.LabelX3.Tag = "None"
        Me.LabelX3.Text = "Escriba un valor para cada uno de los campos."
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'Paquete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(744, 520)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = "None"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Paquete"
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
        CType(Me.ctrCaptureGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrCantidad, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCantidad As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrCaptureGrid As ZenriTor.Core.Forms.Controles.CaptureGrid
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrArtículo As ZenriTor.Core.Forms.Controles.SearchTextBoxX

End Class
End Namespace
