Namespace Formularios.WhatsApp
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mensajes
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Mensajes))
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx()
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrShadowPanel = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrEditar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrContenido = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrCódigo = New DevComponents.DotNetBar.LabelX()
        Me.ctrListado = New DevComponents.DotNetBar.Controls.ListViewEx()
        Me.ctrColCódigo = New System.Windows.Forms.ColumnHeader()
        Me.ctrColNombre = New System.Windows.Forms.ColumnHeader()
        Me.ctrColAdicionalImporte = New System.Windows.Forms.ColumnHeader()
        Me.ctrColAdicionalArtículo = New System.Windows.Forms.ColumnHeader()
        Me.ctrColSolicitarNombre = New System.Windows.Forms.ColumnHeader()
        Me.ctrColSolicitarCliente = New System.Windows.Forms.ColumnHeader()
        Me.ctrActualizar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrNombre = New DevComponents.DotNetBar.Controls.TextBoxX()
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
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "Office2007")
        Me.ctrToolBar.Size = New System.Drawing.Size(710, 56)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "textoValorInformation")
        Me.ctrToolItemDescription.Text = "tools_20x20.ico"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "botónHerramientaPiePágina")
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "botónHerramientaPiePágina")
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "botónHerramientaPiePágina")
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "botónHerramientaPiePágina")
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "botónHerramientaPiePágina")
        Me.ctrToolItemDelete.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "botónHerramientaPiePágina")
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "botónHerramientaPiePágina")
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, "botónHerramientaPiePágina")
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "2007")
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 461)
        Me.ctrStatusBar.Size = New System.Drawing.Size(710, 25)
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "ADMLinkLabel")
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "ADMLinkLabel")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "ADMProgressBarItem")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "ADMLinkLabel")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "ADMLinkLabel")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "ADMLinkLabel")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "ADMLinkLabel")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "ADMLinkLabel")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "ADMLinkLabel")
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "tituloVentanaDialogo")
        Me.ctrInformationBar.Size = New System.Drawing.Size(710, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "areaTrabajoVentanaDialogo")
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(710, 322)
        Me.ctrPanelWorkArea.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkArea.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkArea.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkArea.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrPanelWorkArea.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelWorkArea.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ctrPanelWorkArea.Style.GradientAngle = 90
        Me.ctrPanelWorkArea.TabIndex = 0
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrAviso, Nothing)
        Me.ctrAviso.Location = New System.Drawing.Point(220, 9)
        Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "SuperTooltip")
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "textoTituloInformation")
        Me.ctrInformationItemTítulo.Symbol = "58928"
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Mensajes"
        '
        'ctrEstiloProvider
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "textoValorInformation")
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.Information_16x16
        '
        'ctrButtonsBar
        '
        Me.ctrButtonsBar.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrButtonsBar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonsBar.Controls.Add(Me.ctrCancelar)
        Me.ctrButtonsBar.Controls.Add(Me.ctrGuardar)
        Me.ctrButtonsBar.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrButtonsBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonsBar, "pnlBotones")
        Me.ctrButtonsBar.Location = New System.Drawing.Point(0, 418)
        Me.ctrButtonsBar.Name = "ctrButtonsBar"
        Me.ctrButtonsBar.Size = New System.Drawing.Size(710, 43)
        Me.ctrButtonsBar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrButtonsBar.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrButtonsBar.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrButtonsBar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrButtonsBar.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrButtonsBar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ctrButtonsBar.Style.GradientAngle = 90
        Me.ctrButtonsBar.TabIndex = 1
        '
        'ctrCancelar
        '
        Me.ctrCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCancelar, "ADMButtonX")
        Me.ctrCancelar.Location = New System.Drawing.Point(613, 11)
        Me.ctrCancelar.Name = "ctrCancelar"
        Me.ctrCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrCancelar.Symbol = "58751"
        Me.ctrCancelar.SymbolSize = 10.0!
        Me.ctrCancelar.TabIndex = 2
        Me.ctrCancelar.Text = "&Cancelar"
        '
        'ctrGuardar
        '
        Me.ctrGuardar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrGuardar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrGuardar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrGuardar, "ADMButtonX")
        Me.ctrGuardar.Location = New System.Drawing.Point(512, 11)
        Me.ctrGuardar.Name = "ctrGuardar"
        Me.ctrGuardar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrGuardar.Size = New System.Drawing.Size(95, 23)
        Me.ctrGuardar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrGuardar.Symbol = "58511"
        Me.ctrGuardar.SymbolSize = 10.0!
        Me.ctrGuardar.TabIndex = 1
        Me.ctrGuardar.Text = "[F10] &Guardar"
        '
        'ctrShadowPanel
        '
        Me.ctrShadowPanel.Controls.Add(Me.ctrEditar)
        Me.ctrShadowPanel.Controls.Add(Me.ctrContenido)
        Me.ctrShadowPanel.Controls.Add(Me.LabelX4)
        Me.ctrShadowPanel.Controls.Add(Me.ctrCódigo)
        Me.ctrShadowPanel.Controls.Add(Me.ctrListado)
        Me.ctrShadowPanel.Controls.Add(Me.ctrActualizar)
        Me.ctrShadowPanel.Controls.Add(Me.ctrNombre)
        Me.ctrShadowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrShadowPanel.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.ShadowTones
        Me.ctrShadowPanel.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrShadowPanel.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrShadowPanel.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrShadowPanel, "pnlDatosTitulosIzquierdaSinAutoSize")
        Me.ctrShadowPanel.Location = New System.Drawing.Point(5, 5)
        Me.ctrShadowPanel.Name = "ctrShadowPanel"
        Me.ctrShadowPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.ctrShadowPanel.Size = New System.Drawing.Size(700, 312)
        Me.ctrShadowPanel.TabIndex = 1
        '
        'ctrEditar
        '
        Me.ctrEditar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrEditar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrEditar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrEditar, "ADMButtonBarNavegacion")
        Me.ctrEditar.Location = New System.Drawing.Point(311, 270)
        Me.ctrEditar.Name = "ctrEditar"
        Me.ctrEditar.Size = New System.Drawing.Size(65, 22)
        Me.ctrEditar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrEditar.Symbol = "59564"
        Me.ctrEditar.SymbolSize = 10.0!
        Me.ctrEditar.TabIndex = 6
        Me.ctrEditar.Text = "Editar"
        '
        'ctrContenido
        '
        Me.ctrContenido.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrContenido.BackgroundStyle.Class = "ADMTextBoxBorder"
        Me.ctrContenido.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrContenido, Nothing)
        Me.ctrContenido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrContenido.Location = New System.Drawing.Point(311, 77)
        Me.ctrContenido.MaxLength = 1000
        Me.ctrContenido.Name = "ctrContenido"
        Me.ctrContenido.ReadOnly = True
        Me.ctrContenido.Rtf = "{\rtf1\ansi\deff0\pard\par}"
        Me.ctrContenido.Size = New System.Drawing.Size(362, 185)
        Me.ctrContenido.TabIndex = 4
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.LabelX4, "ADMLabelTitulo")
        Me.LabelX4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Location = New System.Drawing.Point(310, 22)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(230, 18)
        Me.LabelX4.Symbol = "57348"
        Me.LabelX4.SymbolSize = 15.0!
        Me.LabelX4.TabIndex = 1
        Me.LabelX4.Tag = ""
        Me.LabelX4.Text = "Contenido"
        '
        'ctrCódigo
        '
        Me.ctrCódigo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigo, "ADMLabelMensaje")
        Me.ctrCódigo.Location = New System.Drawing.Point(311, 52)
        Me.ctrCódigo.Name = "ctrCódigo"
        Me.ctrCódigo.Size = New System.Drawing.Size(25, 17)
        Me.ctrCódigo.TabIndex = 2
        Me.ctrCódigo.Text = "[ ]"
        '
        'ctrListado
        '
        Me.ctrListado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctrListado.BackColor = System.Drawing.Color.White
        Me.ctrListado.Border.Class = "ADMNavegadorListadoBorder"
        Me.ctrListado.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrListado.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ctrColCódigo, Me.ctrColNombre, Me.ctrColAdicionalImporte, Me.ctrColAdicionalArtículo, Me.ctrColSolicitarNombre, Me.ctrColSolicitarCliente})
        Me.ctrListado.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrEstiloProvider.SetEstilo(Me.ctrListado, "ADMListViewEx")
        Me.ctrListado.FullRowSelect = True
        Me.ctrListado.GridLines = True
        Me.ctrListado.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ctrListado.HideSelection = False
        Me.ctrListado.Location = New System.Drawing.Point(24, 22)
        Me.ctrListado.MultiSelect = False
        Me.ctrListado.Name = "ctrListado"
        Me.ctrListado.Size = New System.Drawing.Size(272, 270)
        Me.ctrListado.TabIndex = 0
        Me.ctrListado.UseCompatibleStateImageBehavior = False
        Me.ctrListado.View = System.Windows.Forms.View.Details
        '
        'ctrColCódigo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColCódigo, Nothing)
        Me.ctrColCódigo.Text = "CM"
        Me.ctrColCódigo.Width = 41
        '
        'ctrColNombre
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColNombre, Nothing)
        Me.ctrColNombre.Text = "Nombre"
        Me.ctrColNombre.Width = 205
        '
        'ctrColAdicionalImporte
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColAdicionalImporte, Nothing)
        Me.ctrColAdicionalImporte.Text = ""
        Me.ctrColAdicionalImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ctrColAdicionalImporte.Width = 0
        '
        'ctrColAdicionalArtículo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColAdicionalArtículo, Nothing)
        Me.ctrColAdicionalArtículo.Text = ""
        Me.ctrColAdicionalArtículo.Width = 0
        '
        'ctrColSolicitarNombre
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColSolicitarNombre, Nothing)
        Me.ctrColSolicitarNombre.Text = ""
        Me.ctrColSolicitarNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrColSolicitarNombre.Width = 0
        '
        'ctrColSolicitarCliente
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrColSolicitarCliente, Nothing)
        Me.ctrColSolicitarCliente.Text = ""
        Me.ctrColSolicitarCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ctrColSolicitarCliente.Width = 0
        '
        'ctrActualizar
        '
        Me.ctrActualizar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrActualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrActualizar.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrActualizar, "ADMButtonBarNavegacion")
        Me.ctrActualizar.Location = New System.Drawing.Point(582, 270)
        Me.ctrActualizar.Name = "ctrActualizar"
        Me.ctrActualizar.Size = New System.Drawing.Size(91, 22)
        Me.ctrActualizar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrActualizar.Symbol = "61473"
        Me.ctrActualizar.SymbolSize = 10.0!
        Me.ctrActualizar.TabIndex = 5
        Me.ctrActualizar.Text = "Actualizar"
        '
        'ctrNombre
        '
        Me.ctrNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrNombre.Border.Class = "ADMTextBoxLimitadoBorder"
        Me.ctrNombre.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrNombre.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNombre, "ADMTextBoxLimitado")
        Me.ctrNombre.FocusHighlightEnabled = True
        Me.ctrNombre.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.Location = New System.Drawing.Point(346, 49)
        Me.ctrNombre.MaxLength = 25
        Me.ctrNombre.Name = "ctrNombre"
        Me.ctrNombre.PreventEnterBeep = True
        Me.ctrNombre.Size = New System.Drawing.Size(327, 22)
        Me.ctrNombre.TabIndex = 3
        Me.ctrNombre.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrNombre.WatermarkText = "Nombre"
        '
        'ctrBackgroundWorker
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
        Me.ctrBackgroundWorker.UsarMismoProceso = True
        '
        'Mensajes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(710, 486)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrGuardar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Mensajes"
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
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrCódigo As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrListado As DevComponents.DotNetBar.Controls.ListViewEx
    Friend WithEvents ctrColCódigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColNombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColAdicionalImporte As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColAdicionalArtículo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColSolicitarNombre As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrColSolicitarCliente As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctrActualizar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrContenido As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents ctrEditar As DevComponents.DotNetBar.ButtonX

End Class
End Namespace
