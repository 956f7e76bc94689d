Namespace Formularios.PuntoDeVenta
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class NombreTicket
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NombreTicket))
Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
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
Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, ZenriTor.Core.Estilos.Barras.AccountBar)
Me.ctrToolBar.Size = New System.Drawing.Size(365, 56)
'
'ctrToolItemSeradorTítuloIzquierdo
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
'
'ctrToolItemDescription
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, ZenriTor.Core.Estilos.Captions.Title)
Me.ctrToolItemDescription.Text = "Ingresa el nuevo nombre"
'
'ctrToolItemSave
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, ZenriTor.Core.Estilos.Barras.Elementos)
Me.ctrToolItemSave.Visible = False
'
'ctrToolItemClose
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, ZenriTor.Core.Estilos.Barras.Elementos)
Me.ctrToolItemClose.Visible = False
'
'ctrToolItemNew
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, ZenriTor.Core.Estilos.Barras.Elementos)
Me.ctrToolItemNew.Visible = False
'
'ctrToolItemEdit
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, ZenriTor.Core.Estilos.Barras.Elementos)
Me.ctrToolItemEdit.Visible = False
'
'ctrToolItemDelete
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, ZenriTor.Core.Estilos.Barras.Elementos)
Me.ctrToolItemDelete.Visible = False
'
'ctrToolItemSearch
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, ZenriTor.Core.Estilos.Barras.Elementos)
Me.ctrToolItemSearch.Visible = False
'
'ctrToolItemPrint
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, ZenriTor.Core.Estilos.Barras.Elementos)
Me.ctrToolItemPrint.Visible = False
'
'ctrToolItemSeradorTítuloDerecho
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
'
'ctrStatusBar
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, ZenriTor.Core.Estilos.StatusBar.Global)
Me.ctrStatusBar.Location = New System.Drawing.Point(0, 222)
Me.ctrStatusBar.Size = New System.Drawing.Size(365, 25)
'
'ctrStatusBarMessage
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, ZenriTor.Core.Estilos.StatusBar.Item)
Me.ctrStatusBarMessage.Image = Nothing
'
'ctrStatusBarCaracteresDisponibles
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, ZenriTor.Core.Estilos.StatusBar.Item)
'
'ctrStatusBarProgreso
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, ZenriTor.Core.Estilos.StatusBar.Progreso)
'
'ctrStatusBarRegistro
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, ZenriTor.Core.Estilos.StatusBar.Item)
'
'ctrStatusBarArea1
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, ZenriTor.Core.Estilos.StatusBar.Item)
'
'ctrStatusBarArea2
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, ZenriTor.Core.Estilos.StatusBar.Item)
'
'ctrStatusBarArea3
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, ZenriTor.Core.Estilos.StatusBar.Item)
'
'ctrStatusBarArea4
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, ZenriTor.Core.Estilos.StatusBar.Item)
'
'ctrStatusBarArea5
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, ZenriTor.Core.Estilos.StatusBar.Item)
'
'ctrInformationBar
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, ZenriTor.Core.Estilos.InfoBox.Información)
Me.ctrInformationBar.Size = New System.Drawing.Size(365, 40)
'
'ctrPanelWorkArea
'
Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, ZenriTor.Core.Estilos.Paneles.AreaDeTrabajo)
Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
Me.ctrPanelWorkArea.Size = New System.Drawing.Size(365, 83)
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
Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, ZenriTor.Core.Estilos.Tooltips.Help)
'
'ctrInformationItemTítulo
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, ZenriTor.Core.Estilos.Captions.InfoTitle)
Me.ctrInformationItemTítulo.Symbol = ""
Me.ctrInformationItemTítulo.SymbolSize = 23.0!
Me.ctrInformationItemTítulo.Text = "Nombre del ticket de control"
'
'ctrInformationItemDescripción
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, ZenriTor.Core.Estilos.Captions.Title)
Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.important
'
'ctrButtonsBar
'
Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, ZenriTor.Core.Estilos.Barras.BotonesFlotantes)
Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 179)
Me.ctrButtonsBar.Name = "ctrButtonsBar"
Me.ctrButtonsBar.Size = New System.Drawing.Size(365, 43)
Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.RaisedOuter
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
Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, ZenriTor.Core.Estilos.Botones.FlatGreen)
Me.ctrCancelar.Location = New System.Drawing.Point(268, 11)
Me.ctrCancelar.Name = "ctrCancelar"
Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
Me.ctrCancelar.Symbol = ""
Me.ctrCancelar.SymbolSize = 10.0!
Me.ctrCancelar.TabIndex = 1
Me.ctrCancelar.Text = "<u>C</u>ancelar"
'
'ctrGuardar
'
Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
Me.ctrGuardar.Enabled = False
Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, ZenriTor.Core.Estilos.Botones.FlatGreen)
Me.ctrGuardar.Location = New System.Drawing.Point(167, 11)
Me.ctrGuardar.Name = "ctrGuardar"
Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
Me.ctrGuardar.Symbol = ""
Me.ctrGuardar.SymbolSize = 10.0!
Me.ctrGuardar.TabIndex = 0
Me.ctrGuardar.Text = "&Guardar"
'
'ctrNombre
'
Me.ctrNombre.AutoSelectAll = True
Me.ctrNombre.BackColor = System.Drawing.Color.White
Me.ctrNombre.Border.Class = ZenriTor.Core.FuncionesTa.NombreImágenesConTextBox
Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
Me.ctrNombre.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, ZenriTor.Core.Estilos.TextBox.TextBoxWithImages)
Me.ctrNombre.FocusHighlightEnabled = True
Me.ctrNombre.ForeColor = System.Drawing.Color.Black
Me.ctrNombre.Location = New System.Drawing.Point(108, 24)
Me.ctrNombre.MaxLength = 20
Me.ctrNombre.Name = "ctrNombre"
Me.ctrNombre.PreventEnterBeep = True
Me.ctrNombre.Size = New System.Drawing.Size(202, 25)
Me.ctrNombre.TabIndex = 1
Me.ctrNombre.WatermarkFont = New System.Drawing.Font(ZenriTor.Core.FuncionesTa.TipoDeLetraGeneral, 8.25!, System.Drawing.FontStyle.Italic)
'
'ctrShadowPanel
'
Me.ctrShadowPanel.Controls.Add(Me.LabelX11)
Me.ctrShadowPanel.Controls.Add(Me.ctrNombre)
Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.AbovePanelAgiganted
Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, ZenriTor.Core.Estilos.Paneles.General)
Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
Me.ctrShadowPanel.Name = "ctrShadowPanel"
Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
Me.ctrShadowPanel.Size = New System.Drawing.Size(355, 73)
Me.ctrShadowPanel.TabIndex = 1
'
'LabelX11
'
Me.LabelX11.AutoSize = True
Me.LabelX11.BackColor = System.Drawing.Color.Transparent
Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, ZenriTor.Core.Estilos.Etiquetas.EtiquetaFormulario)
Me.LabelX11.Location = New System.Drawing.Point(35, 24)
Me.LabelX11.Name = "LabelX11"
Me.LabelX11.Size = New System.Drawing.Size(53, 20)
Me.LabelX11.TabIndex = 0
Me.LabelX11.Text = "Nombre:"
'
'ctrBackgroundWorker
'
Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
Me.ctrBackgroundWorker.UsarMismoProceso = True
'
'NombreTicket
'
Me.AcceptButton = Me.ctrGuardar
Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
Me.ClientSize = New System.Drawing.Size(365, 247)
Me.ControlBox = False
Me.Controls.Add(Me.ctrButtonsBar)
Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
Me.F10Botón = Me.ctrGuardar
Me.HelpButton = False
Me.HelpId = "Sin descripción."
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Name = "NombreTicket"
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
Me.ResumeLayout(False)

End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
