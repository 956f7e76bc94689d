Imports ZenriTor.Core.Forms.Templates

Namespace ZenriTor.JALRINIX.Empresas.Formularios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Seleccionar
    Inherits CatalogForm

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Seleccionar))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrVersión = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrListado = New DevComponents.AdvTree.AdvTree()
        Me.ctrColNombre = New DevComponents.AdvTree.ColumnHeader()
        Me.ctrColVersión = New DevComponents.AdvTree.ColumnHeader()
        Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrButtonsBar.SuspendLayout()
        Me.ctrShadowPanel.SuspendLayout()
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, UiResources.ESTILO_TOOLBAR())
        Me.ctrToolBar.Size = New System.Drawing.Size(634, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, UiResources.ESTILO_DESCRIPCION())
        Me.ctrToolItemDescription.Text = UiResources.STR_TOOLBAR_DESCRIPCION()
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, UiResources.ESTILO_TOOLBAR_ITEM())
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, UiResources.ESTILO_TOOLBAR_ITEM())
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrToolItemNew.Enabled = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, UiResources.ESTILO_TOOLBAR_ITEM())
        Me.ctrToolItemNew.OptionGroup = UiResources.STR_VACIO()
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, UiResources.ESTILO_TOOLBAR_ITEM())
        Me.ctrToolItemEdit.OptionGroup = UiResources.STR_VACIO()
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, UiResources.ESTILO_TOOLBAR_ITEM())
        Me.ctrToolItemDelete.OptionGroup = UiResources.STR_VACIO()
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, UiResources.ESTILO_TOOLBAR_ITEM())
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, UiResources.ESTILO_TOOLBAR_ITEM())
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, UiResources.ESTILO_STATUSBAR())
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrStatusBar.Size = New System.Drawing.Size(634, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, UiResources.ESTILO_STATUSBAR_ITEM())
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, UiResources.ESTILO_STATUSBAR_ITEM())
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, UiResources.ESTILO_STATUSBAR_PROGRESO())
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, UiResources.ESTILO_STATUSBAR_ITEM())
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, UiResources.ESTILO_STATUSBAR_ITEM())
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, UiResources.ESTILO_STATUSBAR_ITEM())
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, UiResources.ESTILO_STATUSBAR_ITEM())
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, UiResources.ESTILO_STATUSBAR_ITEM())
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, UiResources.ESTILO_STATUSBAR_ITEM())
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, UiResources.ESTILO_INFORMATIONBAR())
        Me.ctrInformationBar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrInformationBar.Size = New System.Drawing.Size(634, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, UiResources.ESTILO_PANEL_WORKAREA())
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(0)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(634, 297)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        '
        'ctrAviso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, UiResources.ESTILO_AVISO())
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(326, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, UiResources.ESTILO_SUPERTOOLTIP())
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, UiResources.ESTILO_INFORMATION_TITULO())
        Me.ctrInformationItemTítulo.Symbol = UiResources.SYMBOL_TITULO()
        Me.ctrInformationItemTítulo.SymbolSize = 20.0!
        Me.ctrInformationItemTítulo.Text = UiResources.STR_TITULO()
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, UiResources.ESTILO_DESCRIPCION())
        Me.ctrInformationItemDescripción.Image = CType(resources.GetObject(UiResources.RES_INFORMATION_DESCRIPCION_IMAGE()), System.Drawing.Image)
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrVersión)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, UiResources.ESTILO_BUTTONSBAR())
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 393)
        Me.ctrButtonsBar.Name = UiResources.NAME_BUTTONSBAR()
        Me.ctrButtonsBar.Size = New System.Drawing.Size(634, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrButtonsBar.Style.BorderColor.Color = System.Drawing.Color.Black
        Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 0
        Me.ctrButtonsBar.Tag = UiResources.STR_VACIO()
        '
        'ctrVersión
        '
        Me.ctrVersión.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrVersión.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrVersión.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrVersión.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrVersión, UiResources.ESTILO_BUTTON())
        Me.ctrVersión.Location = New System.Drawing.Point(12, 11)
        Me.ctrVersión.Name = UiResources.NAME_VERSION()
        Me.ctrVersión.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F6)
        Me.ctrVersión.Size = New System.Drawing.Size(141, 23)
        Me.ctrVersión.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrVersión.Symbol = UiResources.SYMBOL_VERSION()
        Me.ctrVersión.SymbolSize = 10.0!
        Me.ctrVersión.TabIndex = 1
        Me.ctrVersión.Text = UiResources.STR_VERSION()
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, UiResources.ESTILO_BUTTON())
        Me.ctrCancelar.Location = New System.Drawing.Point(537, 11)
        Me.ctrCancelar.Name = UiResources.NAME_CANCELAR()
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = UiResources.SYMBOL_CANCELAR()
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 0
        Me.ctrCancelar.Text = UiResources.STR_CANCELAR()
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Nothing)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(0, 0)
        Me.ctrShadowPanel.Name = UiResources.NAME_SHADOWPANEL()
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(634, 297)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrListado
        '
        Me.ctrListado.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrListado.AllowExternalDrop = False
        Me.ctrListado.BackColor = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.BackColor2 = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.BottomRight
        Me.ctrListado.BackgroundStyle.BorderColor = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.Class = UiResources.STYLE_CLASS_TREE_BORDER()
        Me.ctrListado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListado.Columns.Add(Me.ctrColNombre)
        Me.ctrListado.Columns.Add(Me.ctrColVersión)
        Me.ctrListado.ColumnsVisible = False
        Me.ctrListado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrListado.DoubleClickTogglesNode = False
        Me.ctrListado.DragDropEnabled = False
        Me.ctrListado.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, Nothing)
        Me.ctrListado.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ctrListado.ExpandWidth = 0
        Me.ctrListado.ForeColor = System.Drawing.Color.Black
        Me.ctrListado.GridColumnLineResizeEnabled = True
        Me.ctrListado.GridColumnLines = False
        Me.ctrListado.GridLinesColor = System.Drawing.Color.FromArgb(226, 226, 226)
        Me.ctrListado.HScrollBarVisible = False
        Me.ctrListado.LicenseKey = UiResources.LICENSE_KEY_ADVTREE()
        Me.ctrListado.Location = New System.Drawing.Point(15, 15)
        Me.ctrListado.Name = UiResources.NAME_LISTADO()
        Me.ctrListado.NodesConnector = Me.NodeConnector2
        Me.ctrListado.NodeStyle = Me.ElementStyle2
        Me.ctrListado.PathSeparator = UiResources.PATH_SEPARATOR()
        Me.ctrListado.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.HighlightCells
        Me.ctrListado.Size = New System.Drawing.Size(604, 267)
        Me.ctrListado.Styles.Add(Me.ElementStyle2)
        Me.ctrListado.TabIndex = 0
        '
        'ctrColNombre
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColNombre, Nothing)
        Me.ctrColNombre.Name = UiResources.NAME_COL_NOMBRE()
        Me.ctrColNombre.StretchToFill = True
        Me.ctrColNombre.Text = UiResources.STR_COL_NOMBRE()
        Me.ctrColNombre.Width.Absolute = 150
        '
        'ctrColVersión
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColVersión, Nothing)
        Me.ctrColVersión.Name = UiResources.NAME_COL_VERSION()
        Me.ctrColVersión.Text = UiResources.STR_COL_VERSION()
        Me.ctrColVersión.Width.Absolute = 80
        '
        'NodeConnector2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector2, Nothing)
        Me.NodeConnector2.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle2
        '
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Name = UiResources.NAME_ELEMENT_STYLE()
        Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'Seleccionar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject(UiResources.RES_BACKGROUND_IMAGE()), System.Drawing.Image)
        Me.CancelButton = Me.ctrCancelar
        Me.ClaveAutorizada = UiResources.CLAVE_SELECCIONAR()
        Me.ClientSize = New System.Drawing.Size(634, 461)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = False
        Me.HelpId = UiResources.CLAVE_SELECCIONAR()
        Me.Icon = CType(resources.GetObject(UiResources.RES_ICON()), System.Drawing.Icon)
        Me.Name = UiResources.NAME_FORM()
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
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
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Private WithEvents ctrListado As DevComponents.AdvTree.AdvTree
    Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrColNombre As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColVersión As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrVersión As DevComponents.DotNetBar.ButtonX

End Class
End Namespace
