Namespace Formularios.Consultas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Diseñador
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
        Dim TabColorScheme1 As DevComponents.DotNetBar.TabColorScheme = New DevComponents.DotNetBar.TabColorScheme()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Diseñador))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrExportar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrImportar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrConsultasGridEditor = New ZenriTor.Core.Forms.Controles.ConsultasGridEditor()
        Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.ToolStipFlotante)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.EtiquetaTituloFlotante)
        Me.ctrToolItemDescription.Text = Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.DiseñadorConsultas
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.BotonEstandarFlotante)
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.BotonEstandarFlotante)
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.BotonEstandarFlotante)
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.BotonEstandarFlotante)
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.BotonEstandarFlotante)
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.BotonEstandarFlotante)
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.BotonEstandarFlotante)
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.StatusBar)
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 367)
        Me.ctrStatusBar.Size = New System.Drawing.Size(625, 25)
        '
        'ctrStatusBarMessage
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.CeldaStatusBar)
        Me.ctrStatusBarMessage.Image = Nothing
        '
        'ctrStatusBarCaracteresDisponibles
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.CeldaStatusBar)
        '
        'ctrStatusBarProgreso
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.CeldaStatusBar)
        '
        'ctrStatusBarRegistro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.CeldaStatusBar)
        '
        'ctrStatusBarArea1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.CeldaStatusBar)
        '
        'ctrStatusBarArea2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.CeldaStatusBar)
        '
        'ctrStatusBarArea3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.CeldaStatusBar)
        '
        'ctrStatusBarArea4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.CeldaStatusBar)
        '
        'ctrStatusBarArea5
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.CeldaStatusBar)
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.HeadBar)
        Me.ctrInformationBar.Size = New System.Drawing.Size(625, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.PanelPrincipalTransparenteSinBorde)
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(625, 284)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelWorkArea.Style.BorderSide = CType((((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Nothing)
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.EtiquetaInformativaTituloDestacado)
        Me.ctrInformationItemTítulo.Symbol = Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.IconoEngranes
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.DiseñadorConsultas
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.EtiquetaTituloFlotante)
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Iconos16.VentanaConfiguraciónDarck
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrButtonsBar.Controls.Add(Me.ctrExportar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrImportar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.Rectángulo_Sin_Fondo_Top_y_Bottom_Con_Borde)
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 324)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(625, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrButtonsBar.Style.BorderSide = CType((((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.BotonEstandarFlotante)
        Me.ctrCancelar.Location = New System.Drawing.Point(528, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrCancelar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.IconoRechazar
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 3
        Me.ctrCancelar.Text = "Cancelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.BotonEstandarFlotante)
        Me.ctrGuardar.Location = New System.Drawing.Point(427, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlS)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrGuardar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.IconoAceptar
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 2
        Me.ctrGuardar.Text = "&Guardar"
        '
        'ctrExportar
        '
        Me.ctrExportar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrExportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrExportar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrExportar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrExportar, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.BotonEstandarFlotante)
        Me.ctrExportar.Location = New System.Drawing.Point(113, 13)
        Me.ctrExportar.Name = "ctrExportar"
        Me.ctrExportar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrExportar.Size = New System.Drawing.Size(95, 23)
        Me.ctrExportar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrExportar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.IconoExportar
        Me.ctrExportar.SymbolSize = 10.0!
        Me.ctrExportar.TabIndex = 1
        Me.ctrExportar.Text = "&Exportar"
        '
        'ctrImportar
        '
        Me.ctrImportar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrImportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrImportar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrImportar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrImportar, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.BotonEstandarFlotante)
        Me.ctrImportar.Location = New System.Drawing.Point(12, 11)
        Me.ctrImportar.Name = "ctrImportar"
        Me.ctrImportar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.ctrImportar.Size = New System.Drawing.Size(95, 23)
        Me.ctrImportar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ctrImportar.Symbol = Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.IconoImportar
        Me.ctrImportar.SymbolSize = 10.0!
        Me.ctrImportar.TabIndex = 0
        Me.ctrImportar.Text = "&Importar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrConsultasGridEditor)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Efecto3D
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.TransparenteSinBorde)
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(615, 274)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrConsultasGridEditor
        '
        Me.ctrConsultasGridEditor.BackColor = System.Drawing.Color.Transparent
        Me.ctrConsultasGridEditor.ConsultaXML = Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.ProveeAcreedores
        Me.ctrConsultasGridEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrConsultasGridEditor, Global.ZenriTor.JALRINIX.My.Resources.EstiloFormas.PanelPrincipalTransparenteSinBorde)
        Me.ctrConsultasGridEditor.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrConsultasGridEditor.ItemsBackColor = System.Drawing.Color.White
        Me.ctrConsultasGridEditor.ItemsForeColor = System.Drawing.Color.Black
        Me.ctrConsultasGridEditor.LabelsBackColor = System.Drawing.Color.Transparent
        Me.ctrConsultasGridEditor.LabelsForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrConsultasGridEditor.LabelsGroupBackColor = System.Drawing.Color.Transparent
        Me.ctrConsultasGridEditor.LabelsGroupForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrConsultasGridEditor.Location = New System.Drawing.Point(15, 15)
        Me.ctrConsultasGridEditor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrConsultasGridEditor.Name = "ctrConsultasGridEditor"
        Me.ctrConsultasGridEditor.PanelesBackColor = System.Drawing.Color.White
        Me.ctrConsultasGridEditor.Size = New System.Drawing.Size(585, 244)
        Me.ctrConsultasGridEditor.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.ctrConsultasGridEditor.SymbolsColor = System.Drawing.Color.Empty
        Me.ctrConsultasGridEditor.TabIndex = 0
        TabColorScheme1.TabBackground = System.Drawing.Color.White
        TabColorScheme1.TabBackground2 = System.Drawing.Color.White
        TabColorScheme1.TabBorder = System.Drawing.Color.Gainsboro
        TabColorScheme1.TabItemSelectedBorder = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        TabColorScheme1.TabPanelBorder = System.Drawing.Color.Transparent
        Me.ctrConsultasGridEditor.TabuladorColorScheme = TabColorScheme1
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'Diseñador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(625, 392)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.HelpButton = False
        Me.HelpId = "Marco.asp"
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Diseñador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolBarVisible = False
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
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrConsultasGridEditor As Core.Forms.Controles.ConsultasGridEditor
    Friend WithEvents ctrExportar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrImportar As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
