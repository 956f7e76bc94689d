Namespace Formularios.Inventarios.Artículo

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ListaDePrecios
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

        'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
        'Se puede modificar usando el Diseñador de Windows Forms.  
        'No lo modifique con el editor de código.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ListaDePrecios))
            Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
            Me.ctrToolPrecio = New DevComponents.DotNetBar.ButtonX()
            Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
            Me.ctrListado = New DevComponents.AdvTree.AdvTree()
            Me.ctrColumnaNombre = New DevComponents.AdvTree.ColumnHeader()
            Me.ctrColumnaPrecio = New DevComponents.AdvTree.ColumnHeader()
            Me.ctrColumnaUtilidadPorcentale = New DevComponents.AdvTree.ColumnHeader()
            Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
            Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
            Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
            Me.ctrColumnaUtilidad = New DevComponents.AdvTree.ColumnHeader()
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
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.Estilo"))
            Me.ctrToolBar.Size = New System.Drawing.Size(660, 56)
            '
            'ctrToolItemSeradorTítuloIzquierdo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
            '
            'ctrToolItemDescription
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.Estilo"))
            Me.ctrToolItemDescription.Text = My.Resources.Resources.DescripciónListaDePrecios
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
            'ctrStatusBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.Estilo"))
            Me.ctrStatusBar.Location = New System.Drawing.Point(0, 492)
            Me.ctrStatusBar.Size = New System.Drawing.Size(660, 25)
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
            Me.ctrInformationBar.Size = New System.Drawing.Size(660, 40)
            '
            'ctrPanelWorkArea
            '
            Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.Estilo"))
            Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
            Me.ctrPanelWorkArea.Size = New System.Drawing.Size(660, 353)
            Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
            Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
            Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
            Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
            Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
            Me.ctrPanelWorkArea.Style.BorderSide = CType(4, DevComponents.DotNetBar.eBorderSide)
            Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
            Me.ctrPanelWorkArea.Style.GradientAngle = 90
            Me.ctrPanelWorkArea.TabIndex = 0
            '
            'ctrAviso
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
            Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
            Me.ctrAviso.Size = New System.Drawing.Size(220, 56)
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
            Me.ctrInformationItemTítulo.Text = My.Resources.Resources.TítuloListaDePrecios
            '
            'ctrInformationItemDescripción
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.Estilo"))
            Me.ctrInformationItemDescripción.Image = My.Resources.Resources.Price_48
            '
            'ctrButtonsBar
            '
            Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
            Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
            Me.ctrButtonsBar.Controls.Add(Me.ctrToolPrecio)
            Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
            Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
            Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.Estilo"))
            Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 449)
            Me.ctrButtonsBar.Name = "ctrButtonsBar"
            Me.ctrButtonsBar.Size = New System.Drawing.Size(660, 43)
            Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
            Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
            Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.Etched
            Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
            Me.ctrButtonsBar.Style.BorderSide = CType(4, DevComponents.DotNetBar.eBorderSide)
            Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
            Me.ctrButtonsBar.Style.GradientAngle = 90
            Me.ctrButtonsBar.TabIndex = 1
            '
            'ctrToolPrecio
            '
            Me.ctrToolPrecio.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrToolPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.ctrToolPrecio.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010BlueWithBackground
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolPrecio, resources.GetString("ctrToolPrecio.Estilo"))
            Me.ctrToolPrecio.Location = New System.Drawing.Point(13, 11)
            Me.ctrToolPrecio.Name = "ctrToolPrecio"
            Me.ctrToolPrecio.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
            Me.ctrToolPrecio.Size = New System.Drawing.Size(93, 23)
            Me.ctrToolPrecio.Style = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
            Me.ctrToolPrecio.Symbol = ""
            Me.ctrToolPrecio.SymbolSize = 10.0!
            Me.ctrToolPrecio.TabIndex = 16
            Me.ctrToolPrecio.Text = "&Cambiar precio"
            '
            'ctrCancelar
            '
            Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010BlueWithBackground
            Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.Estilo"))
            Me.ctrCancelar.Location = New System.Drawing.Point(563, 11)
            Me.ctrCancelar.Name = "ctrCancelar"
            Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
            Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
            Me.ctrCancelar.Symbol = ""
            Me.ctrCancelar.SymbolSize = 10.0!
            Me.ctrCancelar.TabIndex = 2
            Me.ctrCancelar.Text = "&Cancelar"
            '
            'ctrGuardar
            '
            Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010BlueWithBackground
            Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.Estilo"))
            Me.ctrGuardar.Location = New System.Drawing.Point(462, 11)
            Me.ctrGuardar.Name = "ctrGuardar"
            Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
            Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
            Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
            Me.ctrGuardar.Symbol = ""
            Me.ctrGuardar.SymbolSize = 10.0!
            Me.ctrGuardar.TabIndex = 1
            Me.ctrGuardar.Text = "&Aplicar"
            '
            'ctrShadowPanel
            '
            Me.ctrShadowPanel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
            Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.ShadowCenter
            Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
            Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
            Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
            Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.Estilo"))
            Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
            Me.ctrShadowPanel.Name = "ctrShadowPanel"
            Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrShadowPanel.Size = New System.Drawing.Size(650, 343)
            Me.ctrShadowPanel.TabIndex = 0
            '
            'ctrListado
            '
            Me.ctrListado.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
            Me.ctrListado.AllowDrop = False
            Me.ctrListado.AllowExternalDrop = False
            Me.ctrListado.AllowUserToResizeColumns = False
            Me.ctrListado.BackColor = System.Drawing.SystemColors.Window
            Me.ctrListado.BackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.ctrListado.BackgroundStyle.BackColor2 = System.Drawing.Color.White
            Me.ctrListado.BackgroundStyle.BorderColor = System.Drawing.Color.White
            Me.ctrListado.BackgroundStyle.Class = "TreeBorderKey"
            Me.ctrListado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrListado.CellEdit = True
            Me.ctrListado.Columns.Add(Me.ctrColumnaNombre)
            Me.ctrListado.Columns.Add(Me.ctrColumnaPrecio)
            Me.ctrListado.Columns.Add(Me.ctrColumnaUtilidad)
            Me.ctrListado.Columns.Add(Me.ctrColumnaUtilidadPorcentale)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, resources.GetString("ctrListado.Estilo"))
            Me.ctrListado.ExpandWidth = 0
            Me.ctrListado.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
            Me.ctrListado.Location = New System.Drawing.Point(11, 12)
            Me.ctrListado.Name = "ctrListado"
            Me.ctrListado.NodesConnector = Me.NodeConnector1
            Me.ctrListado.NodeStyle = Me.ElementStyle1
            Me.ctrListado.PathSeparator = ";"
            Me.ctrListado.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
            Me.ctrListado.Size = New System.Drawing.Size(628, 320)
            Me.ctrListado.Styles.Add(Me.ElementStyle1)
            Me.ctrListado.TabIndex = 1
            '
            'ctrColumnaNombre
            '
            Me.ctrColumnaNombre.Editable = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaNombre, Nothing)
            Me.ctrColumnaNombre.MaxInputLength = 50
            Me.ctrColumnaNombre.Name = "ctrColumnaNombre"
            Me.ctrColumnaNombre.SortingEnabled = False
            Me.ctrColumnaNombre.StretchToFill = True
            Me.ctrColumnaNombre.Text = My.Resources.Resources.ConstanteProducto
            Me.ctrColumnaNombre.Width.Absolute = 150
            '
            'ctrColumnaPrecio
            '
            Me.ctrColumnaPrecio.EditorType = DevComponents.AdvTree.eCellEditorType.MaskedDoubleInput
            Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaPrecio, Nothing)
            Me.ctrColumnaPrecio.MaxInputLength = 12
            Me.ctrColumnaPrecio.Name = "ctrColumnaPrecio"
            Me.ctrColumnaPrecio.SortingEnabled = False
            Me.ctrColumnaPrecio.Text = "Precio"
            Me.ctrColumnaPrecio.Width.Absolute = 100
            '
            'ctrColumnaUtilidadPorcentale
            '
            Me.ctrColumnaUtilidadPorcentale.Editable = False
            Me.ctrColumnaUtilidadPorcentale.EditorType = DevComponents.AdvTree.eCellEditorType.MaskedDoubleInput
            Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaUtilidadPorcentale, Nothing)
            Me.ctrColumnaUtilidadPorcentale.MaxInputLength = 12
            Me.ctrColumnaUtilidadPorcentale.Name = "ctrColumnaUtilidadPorcentale"
            Me.ctrColumnaUtilidadPorcentale.SortingEnabled = False
            Me.ctrColumnaUtilidadPorcentale.Text = "UT %"
            Me.ctrColumnaUtilidadPorcentale.Width.Absolute = 100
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
            Me.ctrBackgroundWorker.UsarMismoProceso = True
            '
            'ctrColumnaUtilidad
            '
            Me.ctrColumnaUtilidad.Editable = False
            Me.ctrColumnaUtilidad.EditorType = DevComponents.AdvTree.eCellEditorType.MaskedDoubleInput
            Me.ctrEstiloProvider.SetEstilo(Me.ctrColumnaUtilidad, Nothing)
            Me.ctrColumnaUtilidad.MaxInputLength = 12
            Me.ctrColumnaUtilidad.Name = "ctrColumnaUtilidad"
            Me.ctrColumnaUtilidad.SortingEnabled = False
            Me.ctrColumnaUtilidad.Text = "UT $"
            Me.ctrColumnaUtilidad.Width.Absolute = 100
            '
            'ListaDePrecios
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
            Me.ClientSize = New System.Drawing.Size(660, 517)
            Me.Controls.Add(Me.ctrButtonsBar)
            Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
            Me.F10Botón = Me.ctrGuardar
            Me.HelpButton = False
            Me.HelpId = My.Resources.Resources.ConstantNulo
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "ListaDePrecios"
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
        Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
        Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
        Friend WithEvents ctrListado As DevComponents.AdvTree.AdvTree
        Friend WithEvents ctrColumnaNombre As DevComponents.AdvTree.ColumnHeader
        Friend WithEvents ctrColumnaPrecio As DevComponents.AdvTree.ColumnHeader
        Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
        Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
        Friend WithEvents ctrColumnaUtilidadPorcentale As DevComponents.AdvTree.ColumnHeader
        Friend WithEvents ctrToolPrecio As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrColumnaUtilidad As DevComponents.AdvTree.ColumnHeader
    End Class

End Namespace
