Namespace Formularios.Inventarios.Artículo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NúmerosDeSerie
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NúmerosDeSerie))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrAyuda = New DevComponents.DotNetBar.LabelX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrAgregarConsecutivos = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCaptureGrid = New ZenriTor.Core.Forms.Controles.CaptureGrid()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrNúmeroDeSerie = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrCaptureGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, My.Resources.Resources.ToolBar)
        Me.ctrToolBar.Size = New System.Drawing.Size(502, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, My.Resources.Resources.ToolItemDescription)
        Me.ctrToolItemDescription.Text = My.Resources.Resources.ComprandoServiciosYAdquisiciones
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, My.Resources.Resources.ToolItemStandard)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, My.Resources.Resources.ToolItemStandard)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, My.Resources.Resources.ToolItemStandard)
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, My.Resources.Resources.ToolItemStandard)
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, My.Resources.Resources.ToolItemStandard)
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, My.Resources.Resources.ToolItemStandard)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, My.Resources.Resources.ToolItemStandard)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, My.Resources.Resources.ToolItemStandard)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, My.Resources.Resources.StatusBar)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 513)
        Me.ctrStatusBar.Size = New System.Drawing.Size(502, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, My.Resources.Resources.StatusBarMessage)
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, My.Resources.Resources.StatusBarMessage)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, My.Resources.Resources.StatusBarProgreso)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, My.Resources.Resources.StatusBarMessage)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, My.Resources.Resources.StatusBarMessage)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, My.Resources.Resources.StatusBarMessage)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, My.Resources.Resources.StatusBarMessage)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, My.Resources.Resources.StatusBarMessage)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, My.Resources.Resources.StatusBarMessage)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, My.Resources.Resources.InformationBar)
        Me.ctrInformationBar.Size = New System.Drawing.Size(502, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, My.Resources.Resources.PanelWorkArea)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(502, 374)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, My.Resources.Resources.SuperTooltip)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, My.Resources.Resources.InformationItemTitulo)
        Me.ctrInformationItemTítulo.Symbol = My.Resources.Resources.VariableX
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = My.Resources.Resources.NúmerosDeSerie
        Me.ctrInformationItemTítulo.Width = 300
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, My.Resources.Resources.ToolItemDescription)
        Me.ctrInformationItemDescripción.Image = My.Resources.Resources.BasketClutter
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, My.Resources.Resources.PanelButtonsBar)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 470)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(502, 43)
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
        Me.ctrAyuda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAyuda, My.Resources.Resources.ctrAyudaForm)
        Me.ctrAyuda.Font = New System.Drawing.Font(My.Resources.Recursos.FuenteGeneral, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrAyuda.Location = New System.Drawing.Point(10, 10)
        Me.ctrAyuda.Name = "ctrAyuda"
        Me.ctrAyuda.Size = New System.Drawing.Size(275, 23)
        Me.ctrAyuda.Symbol = My.Resources.Resources.Help
        Me.ctrAyuda.SymbolSize = 13.0!
        Me.ctrAyuda.TabIndex = 5
        Me.ctrAyuda.Text = "Ayuda"
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, My.Resources.Resources.PopupItem)
        Me.ctrCancelar.Location = New System.Drawing.Point(405, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = My.Resources.Resources.Exit
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "Cancelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, My.Resources.Resources.PopupItem)
        Me.ctrGuardar.Location = New System.Drawing.Point(304, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = My.Resources.Resources.Selection
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "Seleccionar"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, My.Resources.Resources.LabelX)
        Me.LabelX1.Location = New System.Drawing.Point(43, 49)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(101, 20)
        Me.LabelX1.TabIndex = 37
        Me.LabelX1.Text = "Número de Serie:"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrAgregarConsecutivos)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCaptureGrid)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNúmeroDeSerie)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.ConRayos
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, My.Resources.Resources.ShadowPanel)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(492, 364)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrAgregarConsecutivos
        '
        Me.ctrAgregarConsecutivos.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAgregarConsecutivos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAgregarConsecutivos.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAgregarConsecutivos, My.Resources.Resources.ctrAceptarForm)
        Me.ctrAgregarConsecutivos.Location = New System.Drawing.Point(299, 77)
        Me.ctrAgregarConsecutivos.Name = "ctrAgregarConsecutivos"
        Me.ctrAgregarConsecutivos.Size = New System.Drawing.Size(162, 23)
        Me.ctrAgregarConsecutivos.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAgregarConsecutivos.Symbol = My.Resources.Resources.Add
        Me.ctrAgregarConsecutivos.SymbolSize = 10.0!
        Me.ctrAgregarConsecutivos.TabIndex = 41
        Me.ctrAgregarConsecutivos.Text = "Agregar Consecutivos"
        '
        'ctrCaptureGrid
        '
        Me.ctrCaptureGrid.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrCaptureGrid.AllowExternalDrop = False
        Me.ctrCaptureGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCaptureGrid.BackColor = System.Drawing.SystemColors.Window
        Me.ctrCaptureGrid.BackgroundStyle.Class = "TreeBorderKey"
        Me.ctrCaptureGrid.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrCaptureGrid.CanDeleteWithSuprim = True
        Me.ctrCaptureGrid.CarpetaRegEdit = "Grids"
        Me.ctrCaptureGrid.DoubleClickTogglesNode = False
        Me.ctrCaptureGrid.DragDropEnabled = False
        Me.ctrCaptureGrid.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCaptureGrid, My.Resources.Resources.CaptureGrid)
        Me.ctrCaptureGrid.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ctrCaptureGrid.ExpandWidth = 0
        Me.ctrCaptureGrid.Font = New System.Drawing.Font(My.Resources.Recursos.FuenteGeneral, 9.75!)
        Me.ctrCaptureGrid.ForeColor = System.Drawing.Color.Black
        Me.ctrCaptureGrid.GridColumnLineResizeEnabled = True
        Me.ctrCaptureGrid.GridColumnLines = False
        Me.ctrCaptureGrid.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.ctrCaptureGrid.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrCaptureGrid.Location = New System.Drawing.Point(43, 106)
        Me.ctrCaptureGrid.MultiSelect = True
        Me.ctrCaptureGrid.Name = "ctrCaptureGrid"
        Me.ctrCaptureGrid.NodesConnector = Me.NodeConnector1
        Me.ctrCaptureGrid.NodeStyle = Me.ElementStyle2
        Me.ctrCaptureGrid.PathSeparator = ";"
        Me.ctrCaptureGrid.PermitirDuplicados = False
        Me.ctrCaptureGrid.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        Me.ctrCaptureGrid.Size = New System.Drawing.Size(418, 232)
        Me.ctrCaptureGrid.Styles.Add(Me.ElementStyle2)
        Me.ctrCaptureGrid.TabIndex = 40
        Me.ctrCaptureGrid.Text = "AdvTree1"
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
        'ctrNúmeroDeSerie
        '
        Me.ctrNúmeroDeSerie.Activo = True
        Me.ctrNúmeroDeSerie.AutoSelectAll = True
        Me.ctrNúmeroDeSerie.BackColor = System.Drawing.Color.White
        Me.ctrNúmeroDeSerie.Border.Class = "TextBoxBorder"
        Me.ctrNúmeroDeSerie.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNúmeroDeSerie.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrNúmeroDeSerie.ButtonCustom.Visible = True
        Me.ctrNúmeroDeSerie.CanBeEmpty = False
        Me.ctrNúmeroDeSerie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNúmeroDeSerie.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNúmeroDeSerie, My.Resources.Resources.SearchTextBoxX)
        Me.ctrNúmeroDeSerie.FocusHighlightEnabled = True
        Me.ctrNúmeroDeSerie.Font = New System.Drawing.Font(My.Resources.Recursos.FuenteGeneral, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNúmeroDeSerie.ForeColor = System.Drawing.Color.Black
        Me.ctrNúmeroDeSerie.HelpId = "NoHayHelpAsignado"
        Me.ctrNúmeroDeSerie.Location = New System.Drawing.Point(43, 75)
        Me.ctrNúmeroDeSerie.MaxLength = 30
        Me.ctrNúmeroDeSerie.Name = "ctrNúmeroDeSerie"
        Me.ctrNúmeroDeSerie.PreventEnterBeep = True
        Me.ctrNúmeroDeSerie.RegistroSeleccionado = Nothing
        Me.ctrNúmeroDeSerie.Size = New System.Drawing.Size(237, 25)
        Me.ctrNúmeroDeSerie.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrNúmeroDeSerie.SuperToolTipControl = Nothing
        Me.ctrNúmeroDeSerie.SuperToolTipField = ""
        Me.ctrNúmeroDeSerie.SuperToolTipHeader = ""
        Me.ctrNúmeroDeSerie.TabIndex = 39
        Me.ctrNúmeroDeSerie.WatermarkFont = New System.Drawing.Font(My.Resources.Recursos.FuenteGeneral, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNúmeroDeSerie.WatermarkText = "Número serie"
        '
        'LabelX3
        '
        Me.LabelX3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, My.Resources.Resources.LabelXTipoTab)
        Me.LabelX3.Font = New System.Drawing.Font(My.Resources.Recursos.FuenteSemibold, 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Location = New System.Drawing.Point(25, 25)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(436, 18)
        Me.LabelX3.Symbol = My.Resources.Resources.Clipboard
        Me.LabelX3.SymbolSize = 15.0!
        Me.LabelX3.TabIndex = 36
        Me.LabelX3.Tag = ""
        Me.LabelX3.Text = "Listado de Números de Serie de Salida"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'NúmerosDeSerie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(502, 538)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "NúmerosDeSerie"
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
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCaptureGrid As Core.Forms.Controles.CaptureGrid
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrNúmeroDeSerie As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrAgregarConsecutivos As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
