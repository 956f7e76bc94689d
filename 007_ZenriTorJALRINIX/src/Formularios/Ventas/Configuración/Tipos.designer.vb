Imports Lenguaje = ZenriTor.JALRINIX.My.Resources.Lenguaje

Namespace Formularios.Ventas.Configuración
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class Tipos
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tipos))
            Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
            Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
            Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
            Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
            Me.ctrCódigo = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
            Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
            Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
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
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, resources.GetString("ctrToolBar.estilo"))
            Me.ctrToolBar.Size = New System.Drawing.Size(606, 56)
            '
            'ctrToolItemSeradorTítuloIzquierdo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
            '
            'ctrToolItemDescription
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, resources.GetString("ctrToolItemDescription.estilo"))
            Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.Aviso_TiposCobroVenta
            '
            'ctrToolItemSave
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, resources.GetString("ctrToolItemSave.estilo"))
            Me.ctrToolItemSave.Visible = False
            '
            'ctrToolItemClose
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, resources.GetString("ctrToolItemClose.estilo"))
            Me.ctrToolItemClose.Visible = False
            '
            'ctrToolItemNew
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, resources.GetString("ctrToolItemNew.estilo"))
            '
            'ctrToolItemEdit
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, resources.GetString("ctrToolItemEdit.estilo"))
            '
            'ctrToolItemDelete
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, resources.GetString("ctrToolItemDelete.estilo"))
            '
            'ctrToolItemSearch
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, resources.GetString("ctrToolItemSearch.estilo"))
            Me.ctrToolItemSearch.Visible = False
            '
            'ctrToolItemPrint
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, resources.GetString("ctrToolItemPrint.estilo"))
            Me.ctrToolItemPrint.Visible = False
            '
            'ctrToolItemSeradorTítuloDerecho
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
            '
            'ctrStatusBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, resources.GetString("ctrStatusBar.estilo"))
            Me.ctrStatusBar.Location = New System.Drawing.Point(0, 280)
            Me.ctrStatusBar.Size = New System.Drawing.Size(606, 25)
            '
            'ctrStatusBarMessage
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, resources.GetString("ctrStatusBarMessage.estilo"))
            Me.ctrStatusBarMessage.Image = Nothing
            '
            'ctrStatusBarCaracteresDisponibles
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, resources.GetString("ctrStatusBarCaracteresDisponibles.estilo"))
            '
            'ctrStatusBarProgreso
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, resources.GetString("ctrStatusBarProgreso.estilo"))
            '
            'ctrStatusBarRegistro
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, resources.GetString("ctrStatusBarRegistro.estilo"))
            '
            'ctrStatusBarArea1
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, resources.GetString("ctrStatusBarArea1.estilo"))
            '
            'ctrStatusBarArea2
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, resources.GetString("ctrStatusBarArea2.estilo"))
            '
            'ctrStatusBarArea3
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, resources.GetString("ctrStatusBarArea3.estilo"))
            '
            'ctrStatusBarArea4
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, resources.GetString("ctrStatusBarArea4.estilo"))
            '
            'ctrStatusBarArea5
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, resources.GetString("ctrStatusBarArea5.estilo"))
            '
            'ctrInformationBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, resources.GetString("ctrInformationBar.estilo"))
            Me.ctrInformationBar.Size = New System.Drawing.Size(606, 40)
            '
            'ctrPanelWorkArea
            '
            Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, resources.GetString("ctrPanelWorkArea.estilo"))
            Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
            Me.ctrPanelWorkArea.Size = New System.Drawing.Size(606, 141)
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
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, resources.GetString("ctrSuperTooltip.estilo"))
            '
            'ctrInformationItemTítulo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, resources.GetString("ctrInformationItemTítulo.estilo"))
            Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.Iconos.financial
            Me.ctrInformationItemTítulo.SymbolSize = 21.0!
            Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.Título_TiposCobroVenta
            '
            'ctrInformationItemDescripción
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, resources.GetString("ctrInformationItemDescripción.estilo"))
            Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Iconos._16x16.add_symbol
            '
            'ctrButtonsBar
            '
            Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
            Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Vista
            Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
            Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
            Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, resources.GetString("ctrButtonsBar.estilo"))
            Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 237)
            Me.ctrButtonsBar.Name = "ctrButtonsBar"
            Me.ctrButtonsBar.Size = New System.Drawing.Size(606, 43)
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
            Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, resources.GetString("ctrCancelar.estilo"))
            Me.ctrCancelar.Location = New System.Drawing.Point(509, 11)
            Me.ctrCancelar.Name = "ctrCancelar"
            Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
            Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Vista
            Me.ctrCancelar.Symbol = "61527"
            Me.ctrCancelar.SymbolSize = 10.0!
            Me.ctrCancelar.TabIndex = 2
            Me.ctrCancelar.Text = "Cerrar [Esc]"
            '
            'ctrGuardar
            '
            Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            Me.ctrGuardar.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, resources.GetString("ctrGuardar.estilo"))
            Me.ctrGuardar.Location = New System.Drawing.Point(408, 11)
            Me.ctrGuardar.Name = "ctrGuardar"
            Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
            Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
            Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Vista
            Me.ctrGuardar.Symbol = "61171"
            Me.ctrGuardar.SymbolSize = 10.0!
            Me.ctrGuardar.TabIndex = 1
            Me.ctrGuardar.Text = "Guardar [+ G]"
            '
            'ctrShadowPanel
            '
            Me.ctrShadowPanel.Controls.Add(Me.LabelX2)
            Me.ctrShadowPanel.Controls.Add(Me.LabelX3)
            Me.ctrShadowPanel.Controls.Add(Me.ctrCódigo)
            Me.ctrShadowPanel.Controls.Add(Me.ctrNombre)
            Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
            Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Sólido
            Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
            Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
            Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
            Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, resources.GetString("ctrShadowPanel.estilo"))
            Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
            Me.ctrShadowPanel.Name = "ctrShadowPanel"
            Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrShadowPanel.Size = New System.Drawing.Size(596, 131)
            Me.ctrShadowPanel.TabIndex = 1
            '
            'LabelX2
            '
            Me.LabelX2.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.LabelX2, resources.GetString("LabelX2.estilo"))
            Me.LabelX2.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.PredeterminadaNegritas, 9.75!)
            Me.LabelX2.Location = New System.Drawing.Point(24, 25)
            Me.LabelX2.Name = "LabelX2"
            Me.LabelX2.Size = New System.Drawing.Size(163, 18)
            Me.LabelX2.Symbol = "61445"
            Me.LabelX2.SymbolSize = 15.0!
            Me.LabelX2.TabIndex = 51
            Me.LabelX2.Tag = Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.General_Información
            Me.LabelX2.Text = "Información general:"
            '
            'LabelX3
            '
            Me.LabelX3.AutoSize = True
            Me.LabelX3.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.LabelX3, resources.GetString("LabelX3.estilo"))
            Me.LabelX3.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.Predeterminada, 9.75!)
            Me.LabelX3.Location = New System.Drawing.Point(43, 49)
            Me.LabelX3.Name = "LabelX3"
            Me.LabelX3.Size = New System.Drawing.Size(47, 20)
            Me.LabelX3.TabIndex = 52
            Me.LabelX3.Text = "&Código:"
            '
            'ctrCódigo
            '
            Me.ctrCódigo.Activo = True
            Me.ctrCódigo.AutoSelectAll = True
            Me.ctrCódigo.BackColor = System.Drawing.Color.White
            '
            '
            '
            Me.ctrCódigo.Border.Class = Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.PredeterminadaObjeto
            Me.ctrCódigo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrCódigo.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
            Me.ctrCódigo.ButtonCustom.Visible = True
            Me.ctrCódigo.CanBeEmpty = False
            Me.ctrCódigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            '
            '
            '
            Me.ctrCódigo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigo, resources.GetString("ctrCódigo.estilo"))
            Me.ctrCódigo.FocusHighlightEnabled = True
            Me.ctrCódigo.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.Predeterminada, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrCódigo.ForeColor = System.Drawing.Color.Black
            Me.ctrCódigo.HelpId = "2"
            Me.ctrCódigo.Location = New System.Drawing.Point(102, 49)
            Me.ctrCódigo.MaxLength = 10
            Me.ctrCódigo.Name = "ctrCódigo"
            Me.ctrCódigo.PreventEnterBeep = True
            Me.ctrCódigo.RegistroSeleccionado = Nothing
            Me.ctrCódigo.Size = New System.Drawing.Size(130, 25)
            Me.ctrCódigo.StartShortCut = System.Windows.Forms.Shortcut.None
            Me.ctrCódigo.SuperToolTipControl = Nothing
            Me.ctrCódigo.SuperToolTipField = "Aviso_TiposCobroVenta"
            Me.ctrCódigo.SuperToolTipHeader = "Panel_InformaciónGeneral"
            Me.ctrCódigo.TabIndex = 53
            Me.ctrCódigo.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.Predeterminada, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrCódigo.WatermarkText = "Clave..."
            '
            'ctrNombre
            '
            Me.ctrNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrNombre.AutoSelectAll = True
            Me.ctrNombre.BackColor = System.Drawing.Color.White
            '
            '
            '
            Me.ctrNombre.Border.Class = Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.PredeterminadaObjeto
            Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            '
            '
            '
            Me.ctrNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, resources.GetString("ctrNombre.estilo"))
            Me.ctrNombre.FocusHighlightEnabled = True
            Me.ctrNombre.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.Predeterminada, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrNombre.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrNombre.Location = New System.Drawing.Point(102, 80)
            Me.ctrNombre.MaxLength = 50
            Me.ctrNombre.Name = "ctrNombre"
            Me.ctrNombre.PreventEnterBeep = True
            Me.ctrNombre.Size = New System.Drawing.Size(455, 25)
            Me.ctrNombre.TabIndex = 55
            Me.ctrNombre.WatermarkFont = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.Predeterminada, 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrNombre.WatermarkText = "Descripción..."
            '
            'LabelX4
            '
            Me.LabelX4.AutoSize = True
            Me.LabelX4.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, resources.GetString("LabelX4.estilo"))
            Me.LabelX4.Font = New System.Drawing.Font(Global.ZenriTor.JALRINIX.My.Resources.Lenguaje.Predeterminada, 9.75!)
            Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
            Me.LabelX4.Location = New System.Drawing.Point(43, 80)
            Me.LabelX4.Name = "LabelX4"
            Me.LabelX4.Size = New System.Drawing.Size(53, 20)
            Me.LabelX4.TabIndex = 54
            Me.LabelX4.Text = "&Nombre:"
            '
            'ctrBackgroundWorker
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
            '
            'Tipos
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
            Me.ClientSize = New System.Drawing.Size(606, 305)
            Me.Controls.Add(Me.ctrButtonsBar)
            Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
            Me.F10Botón = Me.ctrGuardar
            Me.HelpButton = False
            Me.HelpId = "15"
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "Tipos"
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

        Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel

        Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker

        Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
        Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX

        Friend WithEvents ctrCódigo As Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    End Class
End Namespace
