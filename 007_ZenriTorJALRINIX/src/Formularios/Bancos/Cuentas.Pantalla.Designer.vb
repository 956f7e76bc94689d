Namespace Formularios.Bancos
Partial Class Cuentas
  Inherits Core.Forms.Templates.CatalogForm

  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cuentas))
    Me.ctrPanelBotones = New DevComponents.DotNetBar.PanelEx()
    Me.ctrBotónAceptar = New DevComponents.DotNetBar.ButtonX()
    Me.ctrBotónCancelar = New DevComponents.DotNetBar.ButtonX()
    Me.ctrContenedorSombreado = New Core.Forms.Controles.ShadowPanel()
    Me.ctrEtiquetaTituloCliente = New DevComponents.DotNetBar.LabelX()
    Me.ctrCódigoBanco = New DevComponents.Editors.IntegerInput()
    Me.ctrCódigoSAT = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ctrPaísText = New DevComponents.DotNetBar.LabelX()
    Me.ctrTipoEtiqueta = New DevComponents.DotNetBar.LabelX()
    Me.ctrNumeroCliente = New Core.Forms.Controles.SearchTextBoxX()
    Me.ctrNumeroClienteEtiqueta = New DevComponents.DotNetBar.LabelX()
    Me.ctrMoneda = New Core.Forms.Controles.SearchTextBoxX()
    Me.ctrCuentaBancaria = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ctrReferencias = New DevComponents.DotNetBar.LabelX()
    Me.ctrCalleNumero = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ctrColonia = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ctrMunicipioDelegacion = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ctrCiudad = New DevComponents.DotNetBar.LabelX()
    Me.ctrEstado = New DevComponents.DotNetBar.LabelX()
    Me.ctrTelefonos = New Core.Forms.Controles.PhoneControl()
    Me.ctrEstadoText = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ctrPaís = New Core.Forms.Controles.PhoneControl()
    Me.ctrDireccíon = New DevComponents.DotNetBar.LabelX()
    Me.ctrCiudadText = New DevComponents.DotNetBar.LabelX()
    Me.ctrReferencíasText = New DevComponents.DotNetBar.LabelX()
    Me.ctrMonedaEtiqueta = New DevComponents.DotNetBar.LabelX()
    Me.ctrMunicipio = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ctrCalleNumeroSugerencia = New DevComponents.DotNetBar.LabelX()
    Me.ctrCódigoPostalText = New DevComponents.DotNetBar.LabelX()
    Me.ctrCódigoPostalControl = New Core.Forms.Controles.CódigoPostalControl()
    Me.ctrColoniaText = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ctrReferenciasText = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ctrCalleNumeroText = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ctrMunicipioDelegacionText = New DevComponents.DotNetBar.LabelX()
    Me.ctrTarea = New Core.Forms.Controles.SpecialBackgroundWorker()
    CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ctrPanelWorkArea.SuspendLayout()
    Me.ctrPanelBotones.SuspendLayout()
    Me.ctrContenedorSombreado.SuspendLayout()
    CType(Me.ctrCódigoBanco, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctrCódigoPostalControl, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'ctrToolBar
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Ag.con(2597))
    Me.ctrToolBar.Size = New System.Drawing.Size(694, 56)
    '
    'ctrToolItemSeradorTítuloIzquierdo
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
    '
    'ctrToolItemDescription
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Ag.con(949))
    Me.ctrToolItemDescription.Text = Ag.con(2598)
    '
    'ctrToolItemSave
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Ag.con(183))
    CType(Me.ctrToolItemSave, DevComponents.DotNetBar.BaseItem).Visible = False
    '
    'ctrToolItemClose
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Ag.con(183))
    CType(Me.ctrToolItemClose, DevComponents.DotNetBar.BaseItem).Visible = False
    '
    'ctrToolItemNew
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Ag.con(183))
    '
    'ctrToolItemEdit
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Ag.con(183))
    '
    'ctrToolItemDelete
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Ag.con(183))
    '
    'ctrToolItemSearch
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Ag.con(183))
    CType(Me.ctrToolItemSearch, DevComponents.DotNetBar.BaseItem).Visible = False
    '
    'ctrToolItemPrint
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Ag.con(183))
    CType(Me.ctrToolItemPrint, DevComponents.DotNetBar.BaseItem).Visible = False
    '
    'ctrToolItemSeradorTítuloDerecho
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
    '
    'ctrStatusBar
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Ag.con(2599))
    Me.ctrStatusBar.Location = New System.Drawing.Point(0, 541)
    Me.ctrStatusBar.Size = New System.Drawing.Size(694, 25)
    '
    'ctrStatusBarMessage
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Ag.con(2600))
    Me.ctrStatusBarMessage.Image = Nothing
    '
    'ctrStatusBarCaracteresDisponibles
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Ag.con(2600))
    '
    'ctrStatusBarProgreso
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Ag.con(2601))
    '
    'ctrStatusBarRegistro
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Ag.con(2600))
    '
    'ctrStatusBarArea1
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Ag.con(2600))
    '
    'ctrStatusBarArea2
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Ag.con(2600))
    '
    'ctrStatusBarArea3
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Ag.con(2600))
    '
    'ctrStatusBarArea4
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Ag.con(2600))
    '
    'ctrStatusBarArea5
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Ag.con(2600))
    '
    'ctrInformationBar
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Ag.con(2602))
    Me.ctrInformationBar.Size = New System.Drawing.Size(694, 40)
    '
    'ctrPanelWorkArea
    '
    Me.ctrPanelWorkArea.Controls.Add(Me.ctrContenedorSombreado)
    Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Ag.con(1069))
    Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
    Me.ctrPanelWorkArea.Size = New System.Drawing.Size(694, 402)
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
    Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Ag.con(2605))
    '
    'ctrInformationItemTítulo
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Ag.con(189))
    Me.ctrInformationItemTítulo.Symbol = Ag.con(2603)
    Me.ctrInformationItemTítulo.SymbolSize = 21.0!
    Me.ctrInformationItemTítulo.Text = Ag.con(2604)
    '
    'ctrInformationItemDescripción
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Ag.con(949))
    Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.accountIcon32
    '
    'ctrPanelBotones
    '
    Me.ctrPanelBotones.CanvasColor = System.Drawing.SystemColors.Control
    Me.ctrPanelBotones.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.ctrPanelBotones.Controls.Add(Me.ctrBotónAceptar)
    Me.ctrPanelBotones.Controls.Add(Me.ctrBotónCancelar)
    Me.ctrPanelBotones.DisabledBackColor = System.Drawing.Color.Empty
    Me.ctrPanelBotones.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelBotones, Ag.con(274))
    Me.ctrPanelBotones.Location = New System.Drawing.Point(0, 498)
    Me.ctrPanelBotones.Name = Ag.con(2649)
    Me.ctrPanelBotones.Size = New System.Drawing.Size(694, 43)
    Me.ctrPanelBotones.Style.Alignment = System.Drawing.StringAlignment.Center
    Me.ctrPanelBotones.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
    Me.ctrPanelBotones.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
    Me.ctrPanelBotones.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.ctrPanelBotones.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.ctrPanelBotones.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
    Me.ctrPanelBotones.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.ctrPanelBotones.Style.GradientAngle = 90
    Me.ctrPanelBotones.TabIndex = 1
    '
    'ctrBotónAceptar
    '
    Me.ctrBotónAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ctrBotónAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrBotónAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
    Me.ctrBotónAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ctrEstiloProvider.SetEstilo(Me.ctrBotónAceptar, Ag.con(2650))
    Me.ctrBotónAceptar.Location = New System.Drawing.Point(597, 11)
    Me.ctrBotónAceptar.Name = Ag.con(2606)
    Me.ctrBotónAceptar.Size = New System.Drawing.Size(85, 23)
    Me.ctrBotónAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.ctrBotónAceptar.Symbol = Ag.con(140)
    Me.ctrBotónAceptar.SymbolSize = 10.0!
    Me.ctrBotónAceptar.TabIndex = 2
    Me.ctrBotónAceptar.Text = Ag.con(2607)
    '
    'ctrBotónCancelar
    '
    Me.ctrBotónCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ctrBotónCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrBotónCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
    Me.ctrBotónCancelar.Enabled = False
    Me.ctrEstiloProvider.SetEstilo(Me.ctrBotónCancelar, Ag.con(2650))
    Me.ctrBotónCancelar.Location = New System.Drawing.Point(496, 11)
    Me.ctrBotónCancelar.Name = Ag.con(2651)
    Me.ctrBotónCancelar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
    Me.ctrBotónCancelar.Size = New System.Drawing.Size(95, 23)
    Me.ctrBotónCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.ctrBotónCancelar.Symbol = Ag.con(2608)
    Me.ctrBotónCancelar.SymbolSize = 10.0!
    Me.ctrBotónCancelar.TabIndex = 1
    Me.ctrBotónCancelar.Text = Ag.con(2609)
    '
    'ctrContenedorSombreado
    '
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrEtiquetaTituloCliente)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrCódigoBanco)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrCódigoSAT)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrPaísText)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrTipoEtiqueta)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrNumeroCliente)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrNumeroClienteEtiqueta)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrMoneda)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrCuentaBancaria)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrReferencias)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrCalleNumero)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrColonia)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrMunicipioDelegacion)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrCiudad)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrEstado)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrTelefonos)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrEstadoText)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrPaís)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrDireccíon)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrCiudadText)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrReferencíasText)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrMonedaEtiqueta)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrMunicipio)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrCalleNumeroSugerencia)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrCódigoPostalText)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrCódigoPostalControl)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrColoniaText)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrReferenciasText)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrCalleNumeroText)
    Me.ctrContenedorSombreado.Controls.Add(Me.ctrMunicipioDelegacionText)
    Me.ctrContenedorSombreado.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ctrContenedorSombreado.Efecto = Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.Borde
    Me.ctrContenedorSombreado.EfectoBorderColor = System.Drawing.Color.Silver
    Me.ctrContenedorSombreado.EfectoCentralColor = System.Drawing.Color.White
    Me.ctrContenedorSombreado.EfectoColor = System.Drawing.Color.Gainsboro
    Me.ctrEstiloProvider.SetEstilo(Me.ctrContenedorSombreado, Ag.con(2589))
    Me.ctrContenedorSombreado.Location = New System.Drawing.Point(5, 5)
    Me.ctrContenedorSombreado.Name = Ag.con(2653)
    Me.ctrContenedorSombreado.Padding = New System.Windows.Forms.Padding(10)
    Me.ctrContenedorSombreado.Size = New System.Drawing.Size(684, 392)
    Me.ctrContenedorSombreado.TabIndex = 0
    '
    'ctrEtiquetaTituloCliente
    '
    Me.ctrEtiquetaTituloCliente.BackColor = System.Drawing.Color.Transparent
    Me.ctrEtiquetaTituloCliente.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrEtiquetaTituloCliente, Ag.con(2654))
    Me.ctrEtiquetaTituloCliente.Font = New System.Drawing.Font(Ag.con(2198), 9.75!)
    Me.ctrEtiquetaTituloCliente.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrEtiquetaTituloCliente.Location = New System.Drawing.Point(288, 332)
    Me.ctrEtiquetaTituloCliente.Name = Ag.con(2655)
    Me.ctrEtiquetaTituloCliente.Size = New System.Drawing.Size(147, 18)
    Me.ctrEtiquetaTituloCliente.TabIndex = 27
    Me.ctrEtiquetaTituloCliente.Text = Ag.con(2656)
    Me.ctrEtiquetaTituloCliente.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'ctrCódigoBanco
    '
    '
    '
    '
    Me.ctrCódigoBanco.BackgroundStyle.Class = Ag.con(2143)
    Me.ctrCódigoBanco.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrCódigoBanco.ButtonCustom.Enabled = False
    Me.ctrCódigoBanco.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrCódigoBanco.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigoBanco, Ag.con(2239))
    Me.ctrCódigoBanco.FocusHighlightEnabled = True
    Me.ctrCódigoBanco.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrCódigoBanco.Location = New System.Drawing.Point(441, 332)
    Me.ctrCódigoBanco.MaxValue = 99999
    Me.ctrCódigoBanco.MinValue = 0
    Me.ctrCódigoBanco.Name = Ag.con(2657)
    Me.ctrCódigoBanco.Size = New System.Drawing.Size(51, 25)
    Me.ctrCódigoBanco.TabIndex = 28
    Me.ctrCódigoBanco.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrCódigoBanco.WatermarkText = Ag.con(2658)
    '
    'ctrCódigoSAT
    '
    Me.ctrCódigoSAT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrCódigoSAT.AutoSelectAll = True
    Me.ctrCódigoSAT.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrCódigoSAT.Border.Class = Ag.con(268)
    Me.ctrCódigoSAT.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrCódigoSAT.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrCódigoSAT.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigoSAT, Ag.con(2484))
    Me.ctrCódigoSAT.FocusHighlightEnabled = True
    Me.ctrCódigoSAT.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrCódigoSAT.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrCódigoSAT.Location = New System.Drawing.Point(182, 332)
    Me.ctrCódigoSAT.MaxLength = 10
    Me.ctrCódigoSAT.Name = Ag.con(2659)
    Me.ctrCódigoSAT.PreventEnterBeep = True
    Me.ctrCódigoSAT.Size = New System.Drawing.Size(100, 25)
    Me.ctrCódigoSAT.TabIndex = 26
    Me.ctrCódigoSAT.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrCódigoSAT.WatermarkText = Ag.con(2660)
    '
    'ctrPaísText
    '
    Me.ctrPaísText.BackColor = System.Drawing.Color.Transparent
    Me.ctrPaísText.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrPaísText, Ag.con(2654))
    Me.ctrPaísText.Font = New System.Drawing.Font(Ag.con(2198), 9.75!)
    Me.ctrPaísText.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrPaísText.Location = New System.Drawing.Point(40, 332)
    Me.ctrPaísText.Name = Ag.con(2698)
    Me.ctrPaísText.Size = New System.Drawing.Size(130, 18)
    Me.ctrPaísText.TabIndex = 25
    Me.ctrPaísText.Text = Ag.con(2716)
    '
    'ctrTipoEtiqueta
    '
    Me.ctrTipoEtiqueta.BackColor = System.Drawing.Color.Transparent
    Me.ctrTipoEtiqueta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrTipoEtiqueta, Ag.con(2714))
    Me.ctrTipoEtiqueta.Font = New System.Drawing.Font(Ag.con(2715), 9.75!)
    Me.ctrTipoEtiqueta.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrTipoEtiqueta.Location = New System.Drawing.Point(22, 308)
    Me.ctrTipoEtiqueta.Name = Ag.con(2661)
    Me.ctrTipoEtiqueta.Size = New System.Drawing.Size(163, 18)
    Me.ctrTipoEtiqueta.Symbol = Ag.con(192)
    Me.ctrTipoEtiqueta.SymbolSize = 15.0!
    Me.ctrTipoEtiqueta.TabIndex = 24
    Me.ctrTipoEtiqueta.Tag = Ag.con(2552)
    Me.ctrTipoEtiqueta.Text = Ag.con(2662)
    '
    'ctrNumeroCliente
    '
    Me.ctrNumeroCliente.Activo = True
    Me.ctrNumeroCliente.AutoSelectAll = True
    Me.ctrNumeroCliente.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrNumeroCliente.Border.Class = Ag.con(268)
    Me.ctrNumeroCliente.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrNumeroCliente.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
    Me.ctrNumeroCliente.ButtonCustom.Visible = True
    Me.ctrNumeroCliente.CanBeEmpty = False
    Me.ctrNumeroCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrNumeroCliente.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrNumeroCliente, Ag.con(2484))
    Me.ctrNumeroCliente.FocusHighlightEnabled = True
    Me.ctrNumeroCliente.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrNumeroCliente.ForeColor = System.Drawing.Color.Black
    Me.ctrNumeroCliente.HelpId = Ag.con(2685)
    Me.ctrNumeroCliente.Location = New System.Drawing.Point(370, 45)
    Me.ctrNumeroCliente.MaxLength = 10
    Me.ctrNumeroCliente.Name = Ag.con(2665)
    Me.ctrNumeroCliente.PreventEnterBeep = True
    Me.ctrNumeroCliente.RegistroSeleccionado = Nothing
    Me.ctrNumeroCliente.Size = New System.Drawing.Size(120, 25)
    Me.ctrNumeroCliente.StartShortCut = System.Windows.Forms.Shortcut.None
    Me.ctrNumeroCliente.SuperToolTipControl = Me.ctrSuperTooltip
    Me.ctrNumeroCliente.SuperToolTipField = Ag.con(2686)
    Me.ctrNumeroCliente.SuperToolTipHeader = Ag.con(2687)
    Me.ctrNumeroCliente.TabIndex = 3
    Me.ctrNumeroCliente.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrNumeroCliente.WatermarkText = Ag.con(2666)
    '
    'ctrNumeroClienteEtiqueta
    '
    Me.ctrNumeroClienteEtiqueta.AutoSize = True
    Me.ctrNumeroClienteEtiqueta.BackColor = System.Drawing.Color.Transparent
    Me.ctrNumeroClienteEtiqueta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrNumeroClienteEtiqueta, Ag.con(2654))
    Me.ctrNumeroClienteEtiqueta.Font = New System.Drawing.Font(Ag.con(2198), 9.75!)
    Me.ctrNumeroClienteEtiqueta.Location = New System.Drawing.Point(324, 45)
    Me.ctrNumeroClienteEtiqueta.Name = Ag.con(2663)
    Me.ctrNumeroClienteEtiqueta.Size = New System.Drawing.Size(40, 20)
    Me.ctrNumeroClienteEtiqueta.TabIndex = 2
    Me.ctrNumeroClienteEtiqueta.Text = Ag.con(2664)
    '
    'ctrMoneda
    '
    Me.ctrMoneda.Activo = True
    Me.ctrMoneda.AutoSelectAll = True
    Me.ctrMoneda.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrMoneda.Border.Class = Ag.con(268)
    Me.ctrMoneda.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrMoneda.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
    Me.ctrMoneda.ButtonCustom.Visible = True
    Me.ctrMoneda.CanBeEmpty = False
    Me.ctrMoneda.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrMoneda.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrMoneda, Ag.con(2484))
    Me.ctrMoneda.FocusHighlightEnabled = True
    Me.ctrMoneda.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrMoneda.ForeColor = System.Drawing.Color.Black
    Me.ctrMoneda.HelpId = Ag.con(2685)
    Me.ctrMoneda.Location = New System.Drawing.Point(182, 45)
    Me.ctrMoneda.MaxLength = 10
    Me.ctrMoneda.Name = Ag.con(2669)
    Me.ctrMoneda.PreventEnterBeep = True
    Me.ctrMoneda.RegistroSeleccionado = Nothing
    Me.ctrMoneda.Size = New System.Drawing.Size(120, 25)
    Me.ctrMoneda.StartShortCut = System.Windows.Forms.Shortcut.None
    Me.ctrMoneda.SuperToolTipControl = Nothing
    Me.ctrMoneda.SuperToolTipField = Ag.con(2552)
    Me.ctrMoneda.SuperToolTipHeader = Ag.con(2688)
    Me.ctrMoneda.TabIndex = 1
    Me.ctrMoneda.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrMoneda.WatermarkText = Ag.con(2670)
    '
    'ctrCuentaBancaria
    '
    Me.ctrCuentaBancaria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrCuentaBancaria.AutoSelectAll = True
    Me.ctrCuentaBancaria.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrCuentaBancaria.Border.Class = Ag.con(268)
    Me.ctrCuentaBancaria.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrCuentaBancaria.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrCuentaBancaria.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrCuentaBancaria, Ag.con(2484))
    Me.ctrCuentaBancaria.FocusHighlightEnabled = True
    Me.ctrCuentaBancaria.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrCuentaBancaria.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrCuentaBancaria.Location = New System.Drawing.Point(460, 224)
    Me.ctrCuentaBancaria.MaxLength = 50
    Me.ctrCuentaBancaria.Name = Ag.con(2717)
    Me.ctrCuentaBancaria.PreventEnterBeep = True
    Me.ctrCuentaBancaria.Size = New System.Drawing.Size(185, 25)
    Me.ctrCuentaBancaria.TabIndex = 19
    Me.ctrCuentaBancaria.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrCuentaBancaria.WatermarkText = Ag.con(2718)
    '
    'ctrReferencias
    '
    Me.ctrReferencias.BackColor = System.Drawing.Color.Transparent
    Me.ctrReferencias.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrReferencias, Ag.con(2714))
    Me.ctrReferencias.Font = New System.Drawing.Font(Ag.con(2715), 9.75!)
    Me.ctrReferencias.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrReferencias.Location = New System.Drawing.Point(22, 21)
    Me.ctrReferencias.Name = Ag.con(2671)
    Me.ctrReferencias.Size = New System.Drawing.Size(163, 18)
    Me.ctrReferencias.Symbol = Ag.con(169)
    Me.ctrReferencias.SymbolSize = 15.0!
    Me.ctrReferencias.TabIndex = 30
    Me.ctrReferencias.Tag = Ag.con(2552)
    Me.ctrReferencias.Text = Ag.con(2672)
    '
    'ctrCalleNumero
    '
    Me.ctrCalleNumero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrCalleNumero.AutoSelectAll = True
    Me.ctrCalleNumero.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrCalleNumero.Border.Class = Ag.con(268)
    Me.ctrCalleNumero.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrCalleNumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrCalleNumero.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrCalleNumero, Ag.con(2484))
    Me.ctrCalleNumero.FocusHighlightEnabled = True
    Me.ctrCalleNumero.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrCalleNumero.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrCalleNumero.Location = New System.Drawing.Point(553, 130)
    Me.ctrCalleNumero.MaxLength = 10
    Me.ctrCalleNumero.Name = Ag.con(2673)
    Me.ctrCalleNumero.PreventEnterBeep = True
    Me.ctrCalleNumero.Size = New System.Drawing.Size(92, 25)
    Me.ctrCalleNumero.TabIndex = 10
    Me.ctrCalleNumero.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrCalleNumero.WatermarkText = Ag.con(2674)
    '
    'ctrColonia
    '
    Me.ctrColonia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrColonia.AutoSelectAll = True
    Me.ctrColonia.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrColonia.Border.Class = Ag.con(268)
    Me.ctrColonia.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrColonia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrColonia.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrColonia, Ag.con(2484))
    Me.ctrColonia.FocusHighlightEnabled = True
    Me.ctrColonia.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrColonia.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrColonia.Location = New System.Drawing.Point(460, 130)
    Me.ctrColonia.MaxLength = 10
    Me.ctrColonia.Name = Ag.con(2675)
    Me.ctrColonia.PreventEnterBeep = True
    Me.ctrColonia.Size = New System.Drawing.Size(87, 25)
    Me.ctrColonia.TabIndex = 9
    Me.ctrColonia.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrColonia.WatermarkText = Ag.con(2676)
    '
    'ctrMunicipioDelegacion
    '
    Me.ctrMunicipioDelegacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrMunicipioDelegacion.AutoSelectAll = True
    Me.ctrMunicipioDelegacion.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrMunicipioDelegacion.Border.Class = Ag.con(268)
    Me.ctrMunicipioDelegacion.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrMunicipioDelegacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrMunicipioDelegacion.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrMunicipioDelegacion, Ag.con(2484))
    Me.ctrMunicipioDelegacion.FocusHighlightEnabled = True
    Me.ctrMunicipioDelegacion.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrMunicipioDelegacion.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrMunicipioDelegacion.Location = New System.Drawing.Point(182, 130)
    Me.ctrMunicipioDelegacion.MaxLength = 100
    Me.ctrMunicipioDelegacion.Name = Ag.con(2677)
    Me.ctrMunicipioDelegacion.PreventEnterBeep = True
    Me.ctrMunicipioDelegacion.Size = New System.Drawing.Size(272, 25)
    Me.ctrMunicipioDelegacion.TabIndex = 8
    Me.ctrMunicipioDelegacion.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrMunicipioDelegacion.WatermarkText = Ag.con(2678)
    '
    'ctrCiudad
    '
    Me.ctrCiudad.BackColor = System.Drawing.Color.Transparent
    Me.ctrCiudad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrCiudad, Ag.con(2654))
    Me.ctrCiudad.Font = New System.Drawing.Font(Ag.con(2198), 9.75!)
    Me.ctrCiudad.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrCiudad.Location = New System.Drawing.Point(40, 130)
    Me.ctrCiudad.Name = Ag.con(2679)
    Me.ctrCiudad.Size = New System.Drawing.Size(130, 18)
    Me.ctrCiudad.TabIndex = 7
    Me.ctrCiudad.Text = Ag.con(2680)
    '
    'ctrEstado
    '
    Me.ctrEstado.BackColor = System.Drawing.Color.Transparent
    Me.ctrEstado.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrEstado, Ag.con(2714))
    Me.ctrEstado.Font = New System.Drawing.Font(Ag.con(2715), 9.75!)
    Me.ctrEstado.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrEstado.Location = New System.Drawing.Point(22, 106)
    Me.ctrEstado.Name = Ag.con(2681)
    Me.ctrEstado.Size = New System.Drawing.Size(163, 18)
    Me.ctrEstado.Symbol = Ag.con(181)
    Me.ctrEstado.SymbolSize = 15.0!
    Me.ctrEstado.TabIndex = 6
    Me.ctrEstado.Tag = Ag.con(2552)
    Me.ctrEstado.Text = Ag.con(2682)
    '
    'ctrTelefonos
    '
    Me.ctrTelefonos.AutoValidar = True
    '
    '
    '
    Me.ctrTelefonos.BackgroundStyle.Class = Ag.con(268)
    Me.ctrTelefonos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrTelefonos.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrTelefonos, Ag.con(2484))
    Me.ctrTelefonos.FocusHighlightEnabled = True
    Me.ctrTelefonos.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrTelefonos.Location = New System.Drawing.Point(288, 278)
    Me.ctrTelefonos.Mask = Ag.con(2683)
    Me.ctrTelefonos.Name = Ag.con(2684)
    Me.ctrTelefonos.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
    Me.ctrTelefonos.Size = New System.Drawing.Size(100, 24)
    Me.ctrTelefonos.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.ctrTelefonos.TabIndex = 23
    Me.ctrTelefonos.Tag = Ag.con(2552)
    Me.ctrTelefonos.Text = Ag.con(2552)
    Me.ctrTelefonos.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.ctrTelefonos.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic)
    '
    'ctrEstadoText
    '
    Me.ctrEstadoText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrEstadoText.AutoSelectAll = True
    Me.ctrEstadoText.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrEstadoText.Border.Class = Ag.con(268)
    Me.ctrEstadoText.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstadoText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrEstadoText.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrEstadoText, Ag.con(2484))
    Me.ctrEstadoText.FocusHighlightEnabled = True
    Me.ctrEstadoText.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrEstadoText.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrEstadoText.Location = New System.Drawing.Point(182, 76)
    Me.ctrEstadoText.MaxLength = 100
    Me.ctrEstadoText.Name = Ag.con(2689)
    Me.ctrEstadoText.PreventEnterBeep = True
    Me.ctrEstadoText.Size = New System.Drawing.Size(463, 25)
    Me.ctrEstadoText.TabIndex = 5
    Me.ctrEstadoText.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrEstadoText.WatermarkText = Ag.con(2686)
    '
    'ctrPaís
    '
    Me.ctrPaís.AutoValidar = True
    '
    '
    '
    Me.ctrPaís.BackgroundStyle.Class = Ag.con(268)
    Me.ctrPaís.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrPaís.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrPaís, Ag.con(2484))
    Me.ctrPaís.FocusHighlightEnabled = True
    Me.ctrPaís.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrPaís.Location = New System.Drawing.Point(182, 278)
    Me.ctrPaís.Mask = Ag.con(2683)
    Me.ctrPaís.Name = Ag.con(2690)
    Me.ctrPaís.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
    Me.ctrPaís.Size = New System.Drawing.Size(100, 24)
    Me.ctrPaís.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.ctrPaís.TabIndex = 22
    Me.ctrPaís.Tag = Ag.con(2552)
    Me.ctrPaís.Text = Ag.con(2552)
    Me.ctrPaís.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.ctrPaís.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic)
    '
    'ctrDireccíon
    '
    Me.ctrDireccíon.BackColor = System.Drawing.Color.Transparent
    Me.ctrDireccíon.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrDireccíon, Ag.con(2654))
    Me.ctrDireccíon.Font = New System.Drawing.Font(Ag.con(2198), 9.75!)
    Me.ctrDireccíon.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrDireccíon.Location = New System.Drawing.Point(40, 76)
    Me.ctrDireccíon.Name = Ag.con(2691)
    Me.ctrDireccíon.Size = New System.Drawing.Size(130, 18)
    Me.ctrDireccíon.TabIndex = 4
    Me.ctrDireccíon.Text = Ag.con(2692)
    '
    'ctrCiudadText
    '
    Me.ctrCiudadText.BackColor = System.Drawing.Color.Transparent
    Me.ctrCiudadText.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrCiudadText, Ag.con(2654))
    Me.ctrCiudadText.Font = New System.Drawing.Font(Ag.con(2198), 9.75!)
    Me.ctrCiudadText.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrCiudadText.Location = New System.Drawing.Point(40, 278)
    Me.ctrCiudadText.Name = Ag.con(2693)
    Me.ctrCiudadText.Size = New System.Drawing.Size(130, 18)
    Me.ctrCiudadText.TabIndex = 21
    Me.ctrCiudadText.Text = Ag.con(2694)
    '
    'ctrReferencíasText
    '
    Me.ctrReferencíasText.BackColor = System.Drawing.Color.Transparent
    Me.ctrReferencíasText.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrReferencíasText, Ag.con(2714))
    Me.ctrReferencíasText.Font = New System.Drawing.Font(Ag.con(2715), 9.75!)
    Me.ctrReferencíasText.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrReferencíasText.Location = New System.Drawing.Point(22, 254)
    Me.ctrReferencíasText.Name = Ag.con(2695)
    Me.ctrReferencíasText.Size = New System.Drawing.Size(163, 18)
    Me.ctrReferencíasText.Symbol = Ag.con(2696)
    Me.ctrReferencíasText.SymbolSize = 15.0!
    Me.ctrReferencíasText.TabIndex = 20
    Me.ctrReferencíasText.Tag = Ag.con(2552)
    Me.ctrReferencíasText.Text = Ag.con(2697)
    '
    'ctrMonedaEtiqueta
    '
    Me.ctrMonedaEtiqueta.BackColor = System.Drawing.Color.Transparent
    Me.ctrMonedaEtiqueta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrMonedaEtiqueta, Ag.con(2654))
    Me.ctrMonedaEtiqueta.Font = New System.Drawing.Font(Ag.con(2198), 9.75!)
    Me.ctrMonedaEtiqueta.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrMonedaEtiqueta.Location = New System.Drawing.Point(40, 45)
    Me.ctrMonedaEtiqueta.Name = Ag.con(2667)
    Me.ctrMonedaEtiqueta.Size = New System.Drawing.Size(130, 18)
    Me.ctrMonedaEtiqueta.TabIndex = 0
    Me.ctrMonedaEtiqueta.Text = Ag.con(2668)
    '
    'ctrMunicipio
    '
    Me.ctrMunicipio.AutoSelectAll = True
    Me.ctrMunicipio.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrMunicipio.Border.Class = Ag.con(268)
    Me.ctrMunicipio.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrMunicipio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrMunicipio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrMunicipio, Ag.con(2484))
    Me.ctrMunicipio.FocusHighlightEnabled = True
    Me.ctrMunicipio.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrMunicipio.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrMunicipio.Location = New System.Drawing.Point(182, 224)
    Me.ctrMunicipio.MaxLength = 50
    Me.ctrMunicipio.Name = Ag.con(2699)
    Me.ctrMunicipio.PreventEnterBeep = True
    Me.ctrMunicipio.Size = New System.Drawing.Size(272, 25)
    Me.ctrMunicipio.TabIndex = 18
    Me.ctrMunicipio.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrMunicipio.WatermarkText = Ag.con(2700)
    '
    'ctrCalleNumeroSugerencia
    '
    Me.ctrCalleNumeroSugerencia.BackColor = System.Drawing.Color.Transparent
    Me.ctrCalleNumeroSugerencia.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrCalleNumeroSugerencia, Ag.con(2654))
    Me.ctrCalleNumeroSugerencia.Font = New System.Drawing.Font(Ag.con(2198), 9.75!)
    Me.ctrCalleNumeroSugerencia.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrCalleNumeroSugerencia.Location = New System.Drawing.Point(40, 162)
    Me.ctrCalleNumeroSugerencia.Name = Ag.con(2701)
    Me.ctrCalleNumeroSugerencia.Size = New System.Drawing.Size(130, 18)
    Me.ctrCalleNumeroSugerencia.TabIndex = 11
    Me.ctrCalleNumeroSugerencia.Text = Ag.con(2719)
    '
    'ctrCódigoPostalText
    '
    Me.ctrCódigoPostalText.BackColor = System.Drawing.Color.Transparent
    Me.ctrCódigoPostalText.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigoPostalText, Ag.con(2654))
    Me.ctrCódigoPostalText.Font = New System.Drawing.Font(Ag.con(2198), 9.75!)
    Me.ctrCódigoPostalText.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrCódigoPostalText.Location = New System.Drawing.Point(40, 224)
    Me.ctrCódigoPostalText.Name = Ag.con(2720)
    Me.ctrCódigoPostalText.Size = New System.Drawing.Size(130, 18)
    Me.ctrCódigoPostalText.TabIndex = 17
    Me.ctrCódigoPostalText.Text = Ag.con(2721)
    '
    'ctrCódigoPostalControl
    '
    '
    '
    '
    Me.ctrCódigoPostalControl.BackgroundStyle.Class = Ag.con(2143)
    Me.ctrCódigoPostalControl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrCódigoPostalControl.ButtonCustom.Enabled = False
    Me.ctrCódigoPostalControl.ButtonCustom.Visible = True
    Me.ctrCódigoPostalControl.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
    Me.ctrCódigoPostalControl.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrCódigoPostalControl.DisplayFormat = Ag.con(2702)
    Me.ctrEstiloProvider.SetEstilo(Me.ctrCódigoPostalControl, Ag.con(2239))
    Me.ctrCódigoPostalControl.FocusHighlightEnabled = True
    Me.ctrCódigoPostalControl.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrCódigoPostalControl.Location = New System.Drawing.Point(182, 162)
    Me.ctrCódigoPostalControl.MaxValue = 99999
    Me.ctrCódigoPostalControl.MinValue = 0
    Me.ctrCódigoPostalControl.Name = Ag.con(2703)
    Me.ctrCódigoPostalControl.País = Ag.con(2704)
    Me.ctrCódigoPostalControl.Size = New System.Drawing.Size(75, 25)
    Me.ctrCódigoPostalControl.TabIndex = 12
    Me.ctrCódigoPostalControl.Usuario = Nothing
    Me.ctrCódigoPostalControl.Verificado = False
    Me.ctrCódigoPostalControl.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic)
    Me.ctrCódigoPostalControl.WatermarkText = Ag.con(2705)
    '
    'ctrColoniaText
    '
    Me.ctrColoniaText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrColoniaText.AutoSelectAll = True
    Me.ctrColoniaText.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrColoniaText.Border.Class = Ag.con(268)
    Me.ctrColoniaText.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrColoniaText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrColoniaText.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrColoniaText, Ag.con(2484))
    Me.ctrColoniaText.FocusHighlightEnabled = True
    Me.ctrColoniaText.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrColoniaText.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrColoniaText.Location = New System.Drawing.Point(460, 193)
    Me.ctrColoniaText.MaxLength = 50
    Me.ctrColoniaText.Name = Ag.con(2710)
    Me.ctrColoniaText.PreventEnterBeep = True
    Me.ctrColoniaText.Size = New System.Drawing.Size(185, 25)
    Me.ctrColoniaText.TabIndex = 16
    Me.ctrColoniaText.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrColoniaText.WatermarkText = Ag.con(2711)
    '
    'ctrReferenciasText
    '
    Me.ctrReferenciasText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ctrReferenciasText.AutoSelectAll = True
    Me.ctrReferenciasText.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrReferenciasText.Border.Class = Ag.con(268)
    Me.ctrReferenciasText.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrReferenciasText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrReferenciasText.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrReferenciasText, Ag.con(2484))
    Me.ctrReferenciasText.FocusHighlightEnabled = True
    Me.ctrReferenciasText.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrReferenciasText.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrReferenciasText.Location = New System.Drawing.Point(263, 162)
    Me.ctrReferenciasText.MaxLength = 50
    Me.ctrReferenciasText.Name = Ag.con(2706)
    Me.ctrReferenciasText.PreventEnterBeep = True
    Me.ctrReferenciasText.Size = New System.Drawing.Size(382, 25)
    Me.ctrReferenciasText.TabIndex = 13
    Me.ctrReferenciasText.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrReferenciasText.WatermarkText = Ag.con(2707)
    '
    'ctrCalleNumeroText
    '
    Me.ctrCalleNumeroText.AutoSelectAll = True
    Me.ctrCalleNumeroText.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.ctrCalleNumeroText.Border.Class = Ag.con(268)
    Me.ctrCalleNumeroText.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrCalleNumeroText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctrCalleNumeroText.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
    Me.ctrEstiloProvider.SetEstilo(Me.ctrCalleNumeroText, Ag.con(2484))
    Me.ctrCalleNumeroText.FocusHighlightEnabled = True
    Me.ctrCalleNumeroText.Font = New System.Drawing.Font(Ag.con(2198), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrCalleNumeroText.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrCalleNumeroText.Location = New System.Drawing.Point(182, 193)
    Me.ctrCalleNumeroText.MaxLength = 50
    Me.ctrCalleNumeroText.Name = Ag.con(2708)
    Me.ctrCalleNumeroText.PreventEnterBeep = True
    Me.ctrCalleNumeroText.Size = New System.Drawing.Size(272, 25)
    Me.ctrCalleNumeroText.TabIndex = 15
    Me.ctrCalleNumeroText.WatermarkFont = New System.Drawing.Font(Ag.con(2198), 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctrCalleNumeroText.WatermarkText = Ag.con(2709)
    '
    'ctrMunicipioDelegacionText
    '
    Me.ctrMunicipioDelegacionText.BackColor = System.Drawing.Color.Transparent
    Me.ctrMunicipioDelegacionText.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ctrEstiloProvider.SetEstilo(Me.ctrMunicipioDelegacionText, Ag.con(2654))
    Me.ctrMunicipioDelegacionText.Font = New System.Drawing.Font(Ag.con(2198), 9.75!)
    Me.ctrMunicipioDelegacionText.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ctrMunicipioDelegacionText.Location = New System.Drawing.Point(40, 193)
    Me.ctrMunicipioDelegacionText.Name = Ag.con(2712)
    Me.ctrMunicipioDelegacionText.Size = New System.Drawing.Size(130, 18)
    Me.ctrMunicipioDelegacionText.TabIndex = 14
    Me.ctrMunicipioDelegacionText.Text = Ag.con(2713)
    '
    'ctrTarea
    '
    Me.ctrEstiloProvider.SetEstilo(Me.ctrTarea, Nothing)
    '
    'Cuentas
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackgroundImage = CType(resources.GetObject(Ag.con(2126)), System.Drawing.Image)
    Me.ClientSize = New System.Drawing.Size(694, 566)
    Me.Controls.Add(Me.ctrPanelBotones)
    Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
    Me.F10Botón = Me.ctrBotónCancelar
    Me.HelpButton = False
    Me.HelpId = Ag.con(2552)
    Me.Icon = CType(resources.GetObject(Ag.con(2722)), System.Drawing.Icon)
    Me.Name = Ag.con(2595)
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
    Me.Controls.SetChildIndex(Me.ctrPanelBotones, 0)
    Me.Controls.SetChildIndex(Me.ctrAviso, 0)
    Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
    Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
    Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
    CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ctrPanelWorkArea.ResumeLayout(False)
    Me.ctrPanelBotones.ResumeLayout(False)
    Me.ctrContenedorSombreado.ResumeLayout(False)
    Me.ctrContenedorSombreado.PerformLayout()
    CType(Me.ctrCódigoBanco, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctrCódigoPostalControl, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
End Namespace
