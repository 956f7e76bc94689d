Namespace Formularios.Especiales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SolicitarRegistro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SolicitarRegistro))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrRegistro = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrEtiqueta = New DevComponents.DotNetBar.LabelX()
        Me.ctrInformación = New DevComponents.DotNetBar.LabelX()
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "ctrToolBar.Gdc")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "ctrToolItemDescription.Gdc")
        Me.ctrToolItemDescription.Text = "Registro de Información"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "ctrToolItemSave.Gdc")
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "ctrToolItemSave.Gdc")
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "ctrToolItemSave.Gdc")
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "ctrToolItemSave.Gdc")
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "ctrToolItemSave.Gdc")
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "ctrToolItemSave.Gdc")
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "ctrToolItemSave.Gdc")
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "ctrStatusBar.Gdc")
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 160)
        Me.ctrStatusBar.Size = New System.Drawing.Size(339, 25)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "ctrStatusBarMessage.Gdc")
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "ctrStatusBarMessage.Gdc")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "ctrStatusBarProgreso.Gdc")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "ctrStatusBarMessage.Gdc")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "ctrStatusBarMessage.Gdc")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "ctrStatusBarMessage.Gdc")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "ctrStatusBarMessage.Gdc")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "ctrStatusBarMessage.Gdc")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "ctrStatusBarMessage.Gdc")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "ctrInformationBar.Gdc")
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "ctrPanelWorkArea.Gdc")
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 0)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(339, 117)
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
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "ctrSuperTooltip.Gdc")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "ctrInformationItemTítulo.Gdc")
        Me.ctrInformationItemTítulo.Symbol = ""
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Registro"
        Me.ctrInformationItemTítulo.Width = 300
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "ctrToolItemDescription.Gdc")
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Imágenes.información
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, "ctrButtonsBar.Gdc")
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 117)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(339, 43)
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, "ctrCancelar.Gdc")
        Me.ctrCancelar.Location = New System.Drawing.Point(242, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = ""
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "Cancelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, "ctrCancelar.Gdc")
        Me.ctrGuardar.Location = New System.Drawing.Point(141, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = ""
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "Solicitar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrRegistro)
        Me.ctrShadowPanel.Controls.Add(Me.ctrEtiqueta)
        Me.ctrShadowPanel.Controls.Add(Me.ctrInformación)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.EfectoFlotante
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, "ctrShadowPanel.Gdc")
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(329, 107)
        Me.ctrShadowPanel.TabIndex = 0
        '
        'ctrRegistro
        '
        Me.ctrRegistro.Activo = True
        Me.ctrRegistro.AutoSelectAll = True
        Me.ctrRegistro.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrRegistro.Border.Class = "TextBoxBorder"
        Me.ctrRegistro.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrRegistro.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrRegistro.ButtonCustom.Visible = True
        Me.ctrRegistro.CanBeEmpty = False
        Me.ctrRegistro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrRegistro.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrRegistro, "ctrRegistro.Gdc")
        Me.ctrRegistro.FocusHighlightEnabled = True
        Me.ctrRegistro.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRegistro.ForeColor = System.Drawing.Color.Black
        Me.ctrRegistro.HelpId = ""
        Me.ctrRegistro.Location = New System.Drawing.Point(154, 51)
        Me.ctrRegistro.MaxLength = 10
        Me.ctrRegistro.Name = "ctrRegistro"
        Me.ctrRegistro.PreventEnterBeep = True
        Me.ctrRegistro.RegistroSeleccionado = Nothing
        Me.ctrRegistro.Size = New System.Drawing.Size(132, 25)
        Me.ctrRegistro.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrRegistro.SuperToolTipControl = Nothing
        Me.ctrRegistro.SuperToolTipField = ""
        Me.ctrRegistro.SuperToolTipHeader = ""
        Me.ctrRegistro.TabIndex = 1
        '
        '
        '
        Me.ctrRegistro.WatermarkFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrRegistro.WatermarkText = "Número"
        '
        'ctrEtiqueta
        '
        Me.ctrEtiqueta.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrEtiqueta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEtiqueta, "ctrEtiqueta.Gdc")
        Me.ctrEtiqueta.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ctrEtiqueta.Location = New System.Drawing.Point(44, 51)
        Me.ctrEtiqueta.Name = "ctrEtiqueta"
        Me.ctrEtiqueta.Size = New System.Drawing.Size(104, 18)
        Me.ctrEtiqueta.TabIndex = 0
        Me.ctrEtiqueta.Text = "Número de cliente:"
        '
        'ctrInformación
        '
        Me.ctrInformación.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrInformación.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformación, "ctrInformación.Gdc")
        Me.ctrInformación.Font = New System.Drawing.Font("Interstate Light Condensed", 9.75!)
        Me.ctrInformación.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrInformación.Location = New System.Drawing.Point(25, 24)
        Me.ctrInformación.Name = "ctrInformación"
        Me.ctrInformación.Size = New System.Drawing.Size(270, 18)
        Me.ctrInformación.Symbol = ""
        Me.ctrInformación.SymbolSize = 15.0!
        Me.ctrInformación.TabIndex = 0
        Me.ctrInformación.Tag = ""
        Me.ctrInformación.Text = "Proporcione la información para continuar:"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        '
        'SolicitarRegistro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(339, 185)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.InformationBarVisible = False
        Me.Name = "SolicitarRegistro"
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
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrInformación As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrRegistro As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrEtiqueta As DevComponents.DotNetBar.LabelX
End Class
End Namespace
