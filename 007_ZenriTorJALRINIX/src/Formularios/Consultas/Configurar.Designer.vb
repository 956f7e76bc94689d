Namespace Formularios.Consultas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configurar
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
	Private Shadows Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Configurar))
		Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
		Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
		Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
		Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
		Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
		Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
		Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
		Me.ctrDescripción = New DevComponents.DotNetBar.Controls.TextBoxX()
		Me.ctrTipo = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
		Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
		Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
		Me.ctrUsarPaginación = New DevComponents.DotNetBar.Controls.SwitchButton()
		Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
		CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ctrPanelWorkArea.SuspendLayout()
		Me.ctrButtonsBar.SuspendLayout()
		Me.ctrShadowPanel.SuspendLayout()
		Me.SuspendLayout()
		'
		'ctrToolBar
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Config.ToolBar)
		Me.ctrToolBar.Size = New System.Drawing.Size(509, 56)
		'
		'ctrToolItemSeradorTítuloIzquierdo
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
		'
		'ctrToolItemDescription
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Config.Cadena)
		Me.ctrToolItemDescription.Text = Config.TítuloConfiguraciónDistribución
		'
		'ctrToolItemSave
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Config.Orientación)
		Me.ctrToolItemSave.Visible = False
		'
		'ctrToolItemClose
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Config.Orientación)
		Me.ctrToolItemClose.Visible = False
		'
		'ctrToolItemNew
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Config.Orientación)
		Me.ctrToolItemNew.Visible = False
		'
		'ctrToolItemEdit
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Config.Orientación)
		Me.ctrToolItemEdit.Visible = False
		'
		'ctrToolItemDelete
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Config.Orientación)
		Me.ctrToolItemDelete.Visible = False
		'
		'ctrToolItemSearch
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Config.Orientación)
		Me.ctrToolItemSearch.Visible = False
		'
		'ctrToolItemPrint
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Config.Orientación)
		Me.ctrToolItemPrint.Visible = False
		'
		'ctrToolItemSeradorTítuloDerecho
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
		'
		'ctrStatusBar
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Config.StatusBar)
		Me.ctrStatusBar.Location = New System.Drawing.Point(0, 391)
		Me.ctrStatusBar.Size = New System.Drawing.Size(509, 25)
		'
		'ctrStatusBarMessage
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Config.Cadena)
		Me.ctrStatusBarMessage.Image = Nothing
		'
		'ctrStatusBarCaracteresDisponibles
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Config.Cadena)
		'
		'ctrStatusBarProgreso
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Config.BarraProgreso)
		'
		'ctrStatusBarRegistro
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Config.Cadena)
		'
		'ctrStatusBarArea1
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Config.Cadena)
		'
		'ctrStatusBarArea2
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Config.Cadena)
		'
		'ctrStatusBarArea3
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Config.Cadena)
		'
		'ctrStatusBarArea4
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Config.Cadena)
		'
		'ctrStatusBarArea5
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Config.Cadena)
		'
		'ctrInformationBar
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Config.InformationBar)
		Me.ctrInformationBar.Size = New System.Drawing.Size(509, 40)
		'
		'ctrPanelWorkArea
		'
		Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
		Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Config.PanelPrincipal)
		Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
		Me.ctrPanelWorkArea.Size = New System.Drawing.Size(509, 252)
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
		Me.ctrAviso.Size = New System.Drawing.Size(69, 56)
		'
		'ctrSuperTooltip
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Config.SuperTooltip)
		'
		'ctrInformationItemTítulo
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Config.Orientación)
		Me.ctrInformationItemTítulo.Symbol = Config.SímboloConfigurarImportaciones
		Me.ctrInformationItemTítulo.SymbolSize = 23.0!
		Me.ctrInformationItemTítulo.Text = Config.ConfiguraciónDistribuciónDetalle
		'
		'ctrInformationItemDescripción
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Config.Cadena)
		Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.Info_32x32
		'
		'ctrButtonsBar
		'
		Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
		Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
		Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
		Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
		Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
		Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Config.BarraBotones)
		Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 348)
		Me.ctrButtonsBar.Name = "ctrButtonsBar"
		Me.ctrButtonsBar.Size = New System.Drawing.Size(509, 43)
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
		Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
		Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Config.BotónCancelar)
		Me.ctrCancelar.Location = New System.Drawing.Point(412, 11)
		Me.ctrCancelar.Name = "ctrCancelar"
		Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
		Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
		Me.ctrCancelar.Symbol = Config.SímboloCancelar
		Me.ctrCancelar.SymbolSize = 10.0!
		Me.ctrCancelar.TabIndex = 2
		Me.ctrCancelar.Text = Config.TítuloBotónCancelar
		'
		'ctrGuardar
		'
		Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
		Me.ctrGuardar.Enabled = False
		Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, Config.BotónCancelar)
		Me.ctrGuardar.Location = New System.Drawing.Point(299, 11)
		Me.ctrGuardar.Name = "ctrGuardar"
		Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
		Me.ctrGuardar.Size = New System.Drawing.Size(107, 23)
		Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
		Me.ctrGuardar.Symbol = Config.SímboloGuardarRegistro
		Me.ctrGuardar.SymbolSize = 10.0!
		Me.ctrGuardar.TabIndex = 1
		Me.ctrGuardar.Text = Config.TítuloGuardarRegistro
		'
		'ctrShadowPanel
		'
		Me.ctrShadowPanel.Controls.Add(Me.LabelX1)
		Me.ctrShadowPanel.Controls.Add(Me.ctrUsarPaginación)
		Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
		Me.ctrShadowPanel.Controls.Add(Me.ctrDescripción)
		Me.ctrShadowPanel.Controls.Add(Me.ctrTipo)
		Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
		Me.ctrShadowPanel.Controls.Add(Me.LabelX10)
		Me.ctrShadowPanel.Controls.Add(Me.ctrNombre)
		Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Shadow
		Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
		Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
		Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
		Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Config.Cadena)
		Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
		Me.ctrShadowPanel.Name = "ctrShadowPanel"
		Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
		Me.ctrShadowPanel.Size = New System.Drawing.Size(499, 242)
		Me.ctrShadowPanel.TabIndex = 0
		'
		'LabelX10
		'
		Me.LabelX10.AutoSize = True
		Me.LabelX10.BackColor = System.Drawing.Color.Transparent
		Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, Config.Etiqueta)
		Me.LabelX10.Location = New System.Drawing.Point(25, 24)
		Me.LabelX10.Name = "LabelX10"
		Me.LabelX10.Size = New System.Drawing.Size(50, 20)
		Me.LabelX10.TabIndex = 0
		Me.LabelX10.Text = "Nombre:"
		'
		'ctrNombre
		'
		Me.ctrNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrNombre.AutoSelectAll = True
		Me.ctrNombre.BackColor = System.Drawing.Color.White
		Me.ctrNombre.Border.Class = "TextBoxBorder"
		Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, Config.TextBox)
		Me.ctrNombre.FocusHighlightEnabled = True
		Me.ctrNombre.ForeColor = System.Drawing.Color.Black
		Me.ctrNombre.Location = New System.Drawing.Point(138, 24)
		Me.ctrNombre.MaxLength = 50
		Me.ctrNombre.Name = "ctrNombre"
		Me.ctrNombre.PreventEnterBeep = True
		Me.ctrNombre.Size = New System.Drawing.Size(333, 25)
		Me.ctrNombre.TabIndex = 1
		Me.ctrNombre.WatermarkFont = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Italic)
		Me.ctrNombre.WatermarkText = "Ingrese el Nombre "
		'
		'LabelX3
		'
		Me.LabelX3.AutoSize = True
		Me.LabelX3.BackColor = System.Drawing.Color.Transparent
		Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, Config.Etiqueta)
		Me.LabelX3.Location = New System.Drawing.Point(25, 117)
		Me.LabelX3.Name = "LabelX3"
		Me.LabelX3.Size = New System.Drawing.Size(69, 20)
		Me.LabelX3.TabIndex = 6
		Me.LabelX3.Text = "Descripción:"
		'
		'ctrDescripción
		'
		Me.ctrDescripción.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrDescripción.AutoSelectAll = True
		Me.ctrDescripción.BackColor = System.Drawing.Color.White
		Me.ctrDescripción.Border.Class = "TextBoxBorder"
		Me.ctrDescripción.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrDescripción.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.ctrEstiloProvider.SetEstilo(Me.ctrDescripción, Config.TextBox)
		Me.ctrDescripción.FocusHighlightEnabled = True
		Me.ctrDescripción.ForeColor = System.Drawing.Color.Black
		Me.ctrDescripción.Location = New System.Drawing.Point(138, 117)
		Me.ctrDescripción.MaxLength = 150
		Me.ctrDescripción.Multiline = True
		Me.ctrDescripción.Name = "ctrDescripción"
		Me.ctrDescripción.PreventEnterBeep = True
		Me.ctrDescripción.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.ctrDescripción.Size = New System.Drawing.Size(333, 98)
		Me.ctrDescripción.TabIndex = 7
		Me.ctrDescripción.WatermarkFont = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Italic)
		Me.ctrDescripción.WatermarkText = "Descripción:"
		'
		'ctrTipo
		'
		Me.ctrTipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ctrTipo.AutoExpandOnFocus = False
		Me.ctrTipo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
		Me.ctrTipo.DisplayMember = "Text"
		Me.ctrTipo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
		Me.ctrTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ctrEstiloProvider.SetEstilo(Me.ctrTipo, Config.ComboBox)
		Me.ctrTipo.FormattingEnabled = True
		Me.ctrTipo.ItemHeight = 20
		Me.ctrTipo.Location = New System.Drawing.Point(138, 55)
		Me.ctrTipo.Name = "ctrTipo"
		Me.ctrTipo.Size = New System.Drawing.Size(333, 26)
		Me.ctrTipo.Sorted = True
		Me.ctrTipo.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
		Me.ctrTipo.TabIndex = 3
		Me.ctrTipo.WatermarkFont = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Italic)
		Me.ctrTipo.WatermarkText = "Seleccione el tipo"
		'
		'LabelX2
		'
		Me.LabelX2.AutoSize = True
		Me.LabelX2.BackColor = System.Drawing.Color.Transparent
		Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, Config.Etiqueta)
		Me.LabelX2.Location = New System.Drawing.Point(25, 55)
		Me.LabelX2.Name = "LabelX2"
		Me.LabelX2.Size = New System.Drawing.Size(31, 20)
		Me.LabelX2.TabIndex = 2
		Me.LabelX2.Text = "Tipo:"
		'
		'LabelX1
		'
		Me.LabelX1.AutoSize = True
		Me.LabelX1.BackColor = System.Drawing.Color.Transparent
		Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.LabelX1, Config.Etiqueta)
		Me.LabelX1.Location = New System.Drawing.Point(25, 87)
		Me.LabelX1.Name = "LabelX1"
		Me.LabelX1.Size = New System.Drawing.Size(98, 20)
		Me.LabelX1.TabIndex = 4
		Me.LabelX1.Text = "Usar paginación:"
		'
		'ctrUsarPaginación
		'
		Me.ctrUsarPaginación.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.ctrEstiloProvider.SetEstilo(Me.ctrUsarPaginación, Config.SwitchButton)
		Me.ctrUsarPaginación.Location = New System.Drawing.Point(138, 87)
		Me.ctrUsarPaginación.Name = "ctrUsarPaginación"
		Me.ctrUsarPaginación.OffText = "NO"
		Me.ctrUsarPaginación.OnText = "SI"
		Me.ctrUsarPaginación.Size = New System.Drawing.Size(74, 22)
		Me.ctrUsarPaginación.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
		Me.ctrUsarPaginación.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ctrUsarPaginación.TabIndex = 5
		'
		'ctrBackgroundWorker
		'
		Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
		Me.ctrBackgroundWorker.UsarMismoProceso = True
		'
		'Configurar
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.ClientSize = New System.Drawing.Size(509, 416)
		Me.Controls.Add(Me.ctrButtonsBar)
		Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
		Me.F10Botón = Me.ctrGuardar
		Me.HelpButton = False
		Me.HelpId = ZenriTor.JALRINIX.Módulos.Constantes.MensajeValorInicial
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "Configurar"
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
	Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
	Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
	Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDescripción As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTipo As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrUsarPaginación As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
