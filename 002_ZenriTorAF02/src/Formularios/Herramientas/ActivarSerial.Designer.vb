Namespace Formularios.Herramientas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivarSerial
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivarSerial))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrRFC = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrSerie = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ctrBackgroundWorker = New System.ComponentModel.BackgroundWorker()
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "BarraHerramientas")
        Me.ctrToolBar.Size = New System.Drawing.Size(405, 56)
        '
        'ctrToolItemSeradorTítuloIzquierdo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        '
        'ctrToolItemDescription
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "BarraInformaciónDescripción")
        Me.ctrToolItemDescription.Text = " <b>Información</b><br></br>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<font size=""9""> Introduce los datos que te hemos proporc" &
    "ioando <br></br>para la activación del serial.</font>"
        '
        'ctrToolItemSave
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "BarraHerramientasBotón")
        Me.ctrToolItemSave.Visible = False
        '
        'ctrToolItemClose
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "BarraHerramientasBotón")
        Me.ctrToolItemClose.Visible = False
        '
        'ctrToolItemNew
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "BarraHerramientasBotón")
        Me.ctrToolItemNew.Visible = False
        '
        'ctrToolItemEdit
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "BarraHerramientasBotón")
        Me.ctrToolItemEdit.Visible = False
        '
        'ctrToolItemDelete
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "BarraHerramientasBotón")
        Me.ctrToolItemDelete.Visible = False
        '
        'ctrToolItemSearch
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "BarraHerramientasBotón")
        Me.ctrToolItemSearch.Visible = False
        '
        'ctrToolItemPrint
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "BarraHerramientasBotón")
        Me.ctrToolItemPrint.Visible = False
        '
        'ctrToolItemSeradorTítuloDerecho
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "BarraEstado")
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 257)
        Me.ctrStatusBar.Size = New System.Drawing.Size(405, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "BarraEstadoMensaje")
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "BarraEstadoMensaje")
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "BarraEstadoProgreso")
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "BarraEstadoMensaje")
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "BarraEstadoMensaje")
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "BarraEstadoMensaje")
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "BarraEstadoMensaje")
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "BarraEstadoMensaje")
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "BarraEstadoMensaje")
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "BarraInformación")
        Me.ctrInformationBar.Size = New System.Drawing.Size(405, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "AreaDeTrabajo")
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(405, 118)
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
        Me.ctrAviso.Size = New System.Drawing.Size(326, 45)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "ToolTip")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "BarraInformaciónTítulo")
        Me.ctrInformationItemTítulo.Symbol = Global.Microsoft.VisualBasic.ChrW(61481)
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "<b>Activación de serial</b>"
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "BarraInformaciónDescripción")
        Me.ctrInformationItemDescripción.Image = My.Resources.Resources.ZenriTorAF02_32
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrAceptar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, "BarraBotones")
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 214)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(405, 43)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, "Botón")
        Me.ctrCancelar.Location = New System.Drawing.Point(308, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = Global.Microsoft.VisualBasic.ChrW(61453)
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "<b>Esc</b> Cerrar"
        '
        'ctrAceptar
        '
        Me.ctrAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrAceptar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAceptar, "Botón")
        Me.ctrAceptar.Location = New System.Drawing.Point(207, 11)
        Me.ctrAceptar.Name = "ctrAceptar"
        Me.ctrAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrAceptar.Symbol = Global.Microsoft.VisualBasic.ChrW(61452)
        Me.ctrAceptar.SymbolSize = 10.0!
        Me.ctrAceptar.TabIndex = 1
        Me.ctrAceptar.Text = "<b>F10</b> Activar"
        '
        'LabelX11
        '
        Me.LabelX11.AutoSize = True
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX11, "LabelNormal")
        Me.LabelX11.Location = New System.Drawing.Point(34, 55)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(36, 20)
        Me.LabelX11.TabIndex = 2
        Me.LabelX11.Text = "R.F.C.:"
        '
        'LabelX10
        '
        Me.LabelX10.AutoSize = True
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX10, "LabelNormal")
        Me.LabelX10.Location = New System.Drawing.Point(34, 24)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(101, 20)
        Me.LabelX10.TabIndex = 0
        Me.LabelX10.Text = "Número de serie:"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrRFC)
        Me.ctrShadowPanel.Controls.Add(Me.ctrSerie)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX10)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX11)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Brillo
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, "Panel")
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(395, 108)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrRFC
        '
        Me.ctrRFC.AutoSelectAll = True
        Me.ctrRFC.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrRFC.Border.Class = "TextBoxBorder"
        Me.ctrRFC.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrRFC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrRFC.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRFC, "TextBoxNormal")
        Me.ctrRFC.FocusHighlightEnabled = True
        Me.ctrRFC.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRFC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrRFC.Location = New System.Drawing.Point(169, 55)
        Me.ctrRFC.MaxLength = 13
        Me.ctrRFC.Name = "ctrRFC"
        Me.ctrRFC.PreventEnterBeep = True
        Me.ctrRFC.Size = New System.Drawing.Size(193, 25)
        Me.ctrRFC.TabIndex = 3
        Me.ctrRFC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '
        '
        Me.ctrRFC.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRFC.WatermarkText = "R.F.C."
        '
        'ctrSerie
        '
        Me.ctrSerie.AutoSelectAll = True
        Me.ctrSerie.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrSerie.Border.Class = "TextBoxBorder"
        Me.ctrSerie.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSerie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrSerie.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSerie, "TextBoxNormal")
        Me.ctrSerie.FocusHighlightEnabled = True
        Me.ctrSerie.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrSerie.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrSerie.Location = New System.Drawing.Point(169, 24)
        Me.ctrSerie.MaxLength = 10
        Me.ctrSerie.Name = "ctrSerie"
        Me.ctrSerie.PreventEnterBeep = True
        Me.ctrSerie.Size = New System.Drawing.Size(193, 25)
        Me.ctrSerie.TabIndex = 1
        Me.ctrSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '
        '
        Me.ctrSerie.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrSerie.WatermarkText = "Número de serie"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'ActivarSerial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(405, 282)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrAceptar
        Me.HelpButton = False
        Me.HelpId = "NPGETPASSWORD"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ActivarSerial"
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
    Friend WithEvents ctrAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ctrRFC As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrSerie As DevComponents.DotNetBar.Controls.TextBoxX

End Class
End Namespace
