Imports Resources = ZenriTor.JALRINIX.My.Resources
Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SeleccionarEmpresa
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim recursos As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SeleccionarEmpresa))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrListado = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Resources.BarraDeHerramientas)
        Me.ctrToolBar.Size = New System.Drawing.Size(634, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Resources.ToolItemDescription)
        Me.ctrToolItemDescription.Text = Resources.SeleccionarEmpresaDescripción
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Resources.ToolItemStandar)
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Resources.ToolItemStandar)
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrToolItemNew.Enabled = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Resources.ToolItemStandar)
        Me.ctrToolItemNew.OptionGroup = Resources.OpciónDeMenúComando
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Resources.ToolItemStandar)
        Me.ctrToolItemEdit.OptionGroup = Resources.OpciónDeMenúComando
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Resources.ToolItemStandar)
        Me.ctrToolItemDelete.OptionGroup = Resources.OpciónDeMenúComando
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Resources.ToolItemStandar)
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Resources.ToolItemStandar)
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Resources.BarraDeEstado)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 436)
        Me.ctrStatusBar.Size = New System.Drawing.Size(634, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Resources.StatusBarItemNotificación)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Resources.StatusBarItemNotificación)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Resources.ProgressItem)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Resources.StatusBarItemNotificación)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Resources.StatusBarItemNotificación)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Resources.StatusBarItemNotificación)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Resources.StatusBarItemNotificación)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Resources.StatusBarItemNotificación)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Resources.StatusBarItemNotificación)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Resources.BarraDeInformación)
        Me.ctrInformationBar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrInformationBar.Size = New System.Drawing.Size(634, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Resources.PanelAreaDeTrabajo)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Resources.AvisoBalloonTip)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Resources.SuperToolTip)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Resources.InformationItemTítulo)
        Me.ctrInformationItemTítulo.Symbol = Resources.FuenteTecleoDirecto
        Me.ctrInformationItemTítulo.SymbolSize = 20.0!
        Me.ctrInformationItemTítulo.Text = Resources.SeleccionarEmpresaTitulo
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Resources.ToolItemDescription)
        Me.ctrInformationItemDescripción.Image = CType(recursos.GetObject(Resources.ImagenFormulario), System.Drawing.Image)
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Resources.Bar)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 393)
        Me.ctrButtonsBar.Name = Resources.PanelContole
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
        Me.ctrButtonsBar.Tag = Resources.OpciónDeMenúComando
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ctrAceptar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, Resources.ButtonCatalog)
        Me.ctrAceptar.Location = New System.Drawing.Point(436, 11)
        Me.ctrAceptar.Name = Resources.PanelControl
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptar.Symbol = Resources.FuenteProponenteUno
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 0
        Me.ctrAceptar.Text = Resources.BotónAceptarTexto
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Resources.ButtonCatalog)
        Me.ctrCancelar.Location = New System.Drawing.Point(537, 11)
        Me.ctrCancelar.Name = Resources.BotónCancelar
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Resources.FuenteSalir
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 1
        Me.ctrCancelar.Text = Resources.BotónCancelarTexto
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sombra
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Resources.Panel)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = Resources.PanelAyuda
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(20)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(624, 287)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrListado
        '
        Me.ctrListado.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrListado.AllowExternalDrop = False
        Me.ctrListado.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrListado.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.BackColor2 = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.BottomRight
        Me.ctrListado.BackgroundStyle.BorderColor = System.Drawing.Color.White
        Me.ctrListado.BackgroundStyle.Class = Resources.TextBoxBorder
        Me.ctrListado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrListado.DoubleClickTogglesNode = False
        Me.ctrListado.DragDropEnabled = False
        Me.ctrListado.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, Resources.Treeview)
        Me.ctrListado.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ctrListado.ExpandWidth = 0
        Me.ctrListado.ForeColor = System.Drawing.Color.Black
        Me.ctrListado.GridColumnLineResizeEnabled = True
        Me.ctrListado.GridColumnLines = False
        Me.ctrListado.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.ctrListado.HScrollBarVisible = False
        Me.ctrListado.LicenseKey = Resources.LicenciaDevComponents
        Me.ctrListado.Location = New System.Drawing.Point(20, 20)
        Me.ctrListado.Name = Resources.DirectorySelector
        Me.ctrListado.NodesConnector = Me.NodeConnector2
        Me.ctrListado.NodeStyle = Me.ElementStyle2
        Me.ctrListado.PathSeparator = Resources.DirectorySeparatorChar
        Me.ctrListado.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        Me.ctrListado.Size = New System.Drawing.Size(584, 247)
        Me.ctrListado.Styles.Add(Me.ElementStyle2)
        Me.ctrListado.TabIndex = 0
        '
        'NodeConnector2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.NodeConnector2, Nothing)
        Me.NodeConnector2.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle2
        '
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Name = Resources.Style
        Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'SeleccionarEmpresa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(recursos.GetObject(Resources.ImagenBarraDeEstado), System.Drawing.Image)
        Me.CancelButton = Me.ctrCancelar
        Me.ClaveAutorizada = Resources.ClaveAutorizadaFormulario
        Me.ClientSize = New System.Drawing.Size(634, 461)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = Resources.ClaveAutorizadaFormulario
        Me.Icon = CType(recursos.GetObject(Resources.ImagenIco), System.Drawing.Icon)
        Me.Name = Resources.SeleccionarEmpresaNombre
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
        CType(Me.ctrListado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Private WithEvents ctrListado As DevComponents.AdvTree.AdvTree
    Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
End Class
End Namespace
