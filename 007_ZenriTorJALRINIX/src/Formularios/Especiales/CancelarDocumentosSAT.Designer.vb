Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CancelarDocumentosSAT
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CancelarDocumentosSAT))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrListado = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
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
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, My.Resources.NoAttributeCode)
        Me.ctrToolBar.Size = New System.Drawing.Size(523, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, My.Resources.NoAttributeCode)
        Me.ctrToolItemDescription.Text = My.Resources.NoAttributeLocalizedTextCode
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, My.Resources.NoAttributeCode)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, My.Resources.NoAttributeCode)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, My.Resources.NoAttributeCode)
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, My.Resources.NoAttributeCode)
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, My.Resources.NoAttributeCode)
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, My.Resources.NoAttributeCode)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, My.Resources.NoAttributeCode)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, My.Resources.NoAttributeCode)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 427)
        Me.ctrStatusBar.Size = New System.Drawing.Size(523, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, My.Resources.NoAttributeCode)
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, My.Resources.NoAttributeCode)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, My.Resources.NoAttributeCode)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, My.Resources.NoAttributeCode)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, My.Resources.NoAttributeCode)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, My.Resources.NoAttributeCode)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, My.Resources.NoAttributeCode)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, My.Resources.NoAttributeCode)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, My.Resources.NoAttributeCode)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, My.Resources.NoAttributeCode)
        Me.ctrInformationBar.Size = New System.Drawing.Size(523, 40)
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, My.Resources.NoAttributeCode)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(523, 288)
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
        Me.ctrAviso.Size = New System.Drawing.Size(83, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, My.Resources.NoAttributeCode)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, My.Resources.NoAttributeCode)
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = My.Resources.NoAttributeLocalizedTextCode
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, My.Resources.NoAttributeCode)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.Mensaje
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, My.Resources.NoAttributeCode)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 384)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(523, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 1
        Me.ctrButtonsBar.Visible = False
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, My.Resources.NoAttributeCode)
        Me.ctrCancelar.Location = New System.Drawing.Point(426, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = My.Resources.NoAttributeLocalizedTextCode
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.ctrAceptar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, My.Resources.NoAttributeCode)
        Me.ctrAceptar.Location = New System.Drawing.Point(325, 11)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrAceptar.Symbol = ""
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 1
        Me.ctrAceptar.Text = My.Resources.NoAttributeLocalizedTextCode
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Ninguno
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, My.Resources.NoAttributeCode)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(513, 278)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrListado
        '
        Me.ctrListado.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrListado.AllowDrop = False
        Me.ctrListado.AllowExternalDrop = False
        Me.ctrListado.AllowUserToResizeColumns = False
        Me.ctrListado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrListado.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ctrListado.BackgroundStyle.BorderColor = System.Drawing.Color.Transparent
        Me.ctrListado.BackgroundStyle.Class = ""
        Me.ctrListado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.[Square]
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, My.Resources.NoAttributeCode)
        Me.ctrListado.ExpandWidth = 0
        Me.ctrListado.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrListado.Location = New System.Drawing.Point(24, 22)
        Me.ctrListado.Name = "ctrListado"
        Me.ctrListado.NodesConnector = Me.NodeConnector1
        Me.ctrListado.NodeStyle = Me.ElementStyle1
        Me.ctrListado.PathSeparator = ";"
        Me.ctrListado.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        Me.ctrListado.Size = New System.Drawing.Size(463, 232)
        Me.ctrListado.Styles.Add(Me.ElementStyle1)
        Me.ctrListado.TabIndex = 6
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
        'CancelarDocumentosSAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(523, 452)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = "1"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CancelarDocumentosSAT"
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
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrListado As DevComponents.AdvTree.AdvTree
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
End Class
End Namespace
