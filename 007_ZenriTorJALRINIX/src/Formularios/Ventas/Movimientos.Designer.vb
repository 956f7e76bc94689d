Imports System.ComponentModel
Imports ZenriTor.Core.Forms.Templates
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports ZenriTor.Core.Forms.Controles

Namespace Formularios.Ventas
    Partial Class Movimientos
        Inherits CatalogForm

#Region "Declaraciones"
        Friend WithEvents ctrPanelTítulo As PanelEx
#End Region

#Region "Controles"
        Friend WithEvents ctrBotónAceptar As ButtonX
        Friend WithEvents ctrBotónCancelar As ButtonX
        Friend WithEvents ctrEtiquetaTítulo As LabelX
        Friend WithEvents ctrPanelEntrada As ShadowPanel
        Friend WithEvents ctrCantidad As DoubleInput
        Friend WithEvents ctrAlmacén As SearchTextBoxX
        Friend WithEvents ctrEtiquetaAgente As LabelX
        Private WithEvents ctrCliente As SearchTextBoxX
        Friend WithEvents ctrEstatusImpresión As FlashLabelX
        Friend WithEvents ctrEtiquetaOrganización As LabelX
        Friend WithEvents ctrFechaDocumento As DateTimeAdv.DateTimeInput
        Friend WithEvents ctrEtiquetaÚltimaReimpresión As LabelX
        Private WithEvents ctrEtiquetaIGVPorcentaje As LabelX
        Friend WithEvents ctrIGVPorcentaje As TextBoxX
        Friend WithEvents ctrSerie As SpecialComboBoxX
        Friend WithEvents ctrEtiquetaComisión As LabelX
        Friend WithEvents ctrEtiquetaMoneda As LabelX
        Friend WithEvents ctrBtnBuscarLibre As LabelX
        Friend WithEvents ctrBackgroundWorker As SpecialBackgroundWorker
#End Region
#Region "Declaraciones de SubRutinas"
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Movimientos))
            Me.ctrPanelTítulo = New DevComponents.DotNetBar.PanelEx()
            Me.ctrBotónAceptar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrBotónCancelar = New DevComponents.DotNetBar.ButtonX()
            Me.ctrEtiquetaTítulo = New DevComponents.DotNetBar.LabelX()
            Me.ctrPanelEntrada = New ZenriTor.Core.Forms.Controles.ShadowPanel()
            Me.ctrCantidad = New DevComponents.Editors.DoubleInput()
            Me.ctrAlmacén = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
            Me.ctrEtiquetaAgente = New DevComponents.DotNetBar.LabelX()
            Me.ctrCliente = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
            Me.ctrEstatusImpresión = New ZenriTor.Core.Forms.Controles.FlashLabelX()
            Me.ctrEtiquetaOrganización = New DevComponents.DotNetBar.LabelX()
            Me.ctrFechaDocumento = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
            Me.ctrEtiquetaÚltimaReimpresión = New DevComponents.DotNetBar.LabelX()
            Me.ctrEtiquetaIGVPorcentaje = New DevComponents.DotNetBar.LabelX()
            Me.ctrIGVPorcentaje = New DevComponents.DotNetBar.Controls.TextBoxX()
            Me.ctrSerie = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
            Me.ctrEtiquetaComisión = New DevComponents.DotNetBar.LabelX()
            Me.ctrEtiquetaMoneda = New DevComponents.DotNetBar.LabelX()
            Me.ctrBtnBuscarLibre = New DevComponents.DotNetBar.LabelX()
            Me.ctrBackgroundWorker = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker()
            CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ctrPanelWorkArea.SuspendLayout()
            Me.ctrPanelTítulo.SuspendLayout()
            Me.ctrPanelEntrada.SuspendLayout()
            CType(Me.ctrCantidad, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ctrFechaDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'ctrToolBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, Estilos.Instancia.Título)
            Me.ctrToolBar.Size = New System.Drawing.Size(691, 56)
            '
            'ctrToolItemSeradorTítuloIzquierdo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
            '
            'ctrToolItemDescription
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, Estilos.Instancia.ImagenTítulo)
            Me.ctrToolItemDescription.Text = ""
            '
            'ctrToolItemSave
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, Estilos.Instancia.BarraBotón)
            Me.ctrToolItemSave.Visible = False
            '
            'ctrToolItemClose
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, Estilos.Instancia.BarraBotón)
            Me.ctrToolItemClose.Visible = False
            '
            'ctrToolItemNew
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, Estilos.Instancia.BarraBotón)
            Me.ctrToolItemNew.Visible = False
            '
            'ctrToolItemEdit
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, Estilos.Instancia.BarraBotón)
            Me.ctrToolItemEdit.Visible = False
            '
            'ctrToolItemDelete
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, Estilos.Instancia.BarraBotón)
            '
            'ctrToolItemSearch
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, Estilos.Instancia.BarraBotón)
            '
            'ctrToolItemPrint
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, Estilos.Instancia.BarraBotón)
            Me.ctrToolItemPrint.Visible = False
            '
            'ctrToolItemSeradorTítuloDerecho
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
            '
            'ctrStatusBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, Estilos.Instancia.BarraEstado)
            Me.ctrStatusBar.Location = New System.Drawing.Point(0, 377)
            Me.ctrStatusBar.Size = New System.Drawing.Size(691, 25)
            '
            'ctrStatusBarMessage
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, Estilos.Instancia.BarraEstadoElemento)
            Me.ctrStatusBarMessage.Image = Nothing
            '
            'ctrStatusBarCaracteresDisponibles
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, Estilos.Instancia.BarraEstadoElemento)
            '
            'ctrStatusBarProgreso
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, Estilos.Instancia.BarraEstadoProgreso)
            '
            'ctrStatusBarRegistro
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, Estilos.Instancia.BarraEstadoElemento)
            '
            'ctrStatusBarArea1
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, Estilos.Instancia.BarraEstadoElemento)
            '
            'ctrStatusBarArea2
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, Estilos.Instancia.BarraEstadoElemento)
            '
            'ctrStatusBarArea3
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, Estilos.Instancia.BarraEstadoElemento)
            '
            'ctrStatusBarArea4
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, Estilos.Instancia.BarraEstadoElemento)
            '
            'ctrStatusBarArea5
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, Estilos.Instancia.BarraEstadoElemento)
            '
            'ctrInformationBar
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, Estilos.Instancia.BarraInformación)
            Me.ctrInformationBar.Size = New System.Drawing.Size(691, 40)
            '
            'ctrPanelWorkArea
            '
            Me.ctrPanelWorkArea.Controls.Add(Me.ctrPanelEntrada)
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, Estilos.Instancia.PanelÁreaDeTrabajo)
            Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
            Me.ctrPanelWorkArea.Size = New System.Drawing.Size(691, 238)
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
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, Estilos.Instancia.ControlSuperToolTip)
            '
            'ctrInformationItemTítulo
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, Estilos.Instancia.BarraInformaciónTítulo)
            Me.ctrInformationItemTítulo.Symbol = "57630"
            Me.ctrInformationItemTítulo.SymbolSize = 23.0!
            Me.ctrInformationItemTítulo.Text = "Comprobante electrónico"
            Me.ctrInformationItemTítulo.Width = 300
            '
            'ctrInformationItemDescripción
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, Estilos.Instancia.ImagenTítulo)
            Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resources.Cfdi_icon_32_g
            '
            'ctrPanelTítulo
            '
            Me.ctrPanelTítulo.CanvasColor = System.Drawing.SystemColors.Control
            Me.ctrPanelTítulo.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrPanelTítulo.Controls.Add(Me.ctrBotónAceptar)
            Me.ctrPanelTítulo.Controls.Add(Me.ctrBotónCancelar)
            Me.ctrPanelTítulo.DisabledBackColor = System.Drawing.Color.Empty
            Me.ctrPanelTítulo.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelTítulo, Estilos.Instancia.PanelBotón)
            Me.ctrPanelTítulo.Location = New System.Drawing.Point(0, 334)
            Me.ctrPanelTítulo.Name = "ctrPanelTítulo"
            Me.ctrPanelTítulo.Size = New System.Drawing.Size(691, 43)
            Me.ctrPanelTítulo.Style.Alignment = System.Drawing.StringAlignment.Center
            Me.ctrPanelTítulo.Style.BackColor1.Color = System.Drawing.Color.Gainsboro
            Me.ctrPanelTítulo.Style.BackColor2.Color = System.Drawing.Color.Gainsboro
            Me.ctrPanelTítulo.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
            Me.ctrPanelTítulo.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
            Me.ctrPanelTítulo.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
            Me.ctrPanelTítulo.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
            Me.ctrPanelTítulo.Style.GradientAngle = 90
            Me.ctrPanelTítulo.TabIndex = 1
            '
            'ctrBotónAceptar
            '
            Me.ctrBotónAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrBotónAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrBotónAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
            Me.ctrBotónAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.ctrEstiloProvider.SetEstilo(Me.ctrBotónAceptar, Estilos.Instancia.Botón)
            Me.ctrBotónAceptar.Location = New System.Drawing.Point(594, 11)
            Me.ctrBotónAceptar.Name = "ctrBotónAceptar"
            Me.ctrBotónAceptar.Size = New System.Drawing.Size(85, 23)
            Me.ctrBotónAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrBotónAceptar.Symbol = "61445"
            Me.ctrBotónAceptar.SymbolSize = 10.0!
            Me.ctrBotónAceptar.TabIndex = 2
            Me.ctrBotónAceptar.Text = "Ace&ptar"
            '
            'ctrBotónCancelar
            '
            Me.ctrBotónCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
            Me.ctrBotónCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrBotónCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
            Me.ctrEstiloProvider.SetEstilo(Me.ctrBotónCancelar, Estilos.Instancia.Botón)
            Me.ctrBotónCancelar.Location = New System.Drawing.Point(493, 11)
            Me.ctrBotónCancelar.Name = "ctrBotónCancelar"
            Me.ctrBotónCancelar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
            Me.ctrBotónCancelar.Size = New System.Drawing.Size(95, 23)
            Me.ctrBotónCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrBotónCancelar.Symbol = "61453"
            Me.ctrBotónCancelar.SymbolSize = 10.0!
            Me.ctrBotónCancelar.TabIndex = 1
            Me.ctrBotónCancelar.Text = "Cance&lar"
            '
            'ctrEtiquetaAgente
            '
            Me.ctrEtiquetaAgente.AutoSize = True
            Me.ctrEtiquetaAgente.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrEtiquetaAgente.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEtiquetaAgente, Estilos.Instancia.Etiqueta)
            Me.ctrEtiquetaAgente.Location = New System.Drawing.Point(43, 166)
            Me.ctrEtiquetaAgente.Name = "ctrEtiquetaAgente"
            Me.ctrEtiquetaAgente.Size = New System.Drawing.Size(51, 20)
            Me.ctrEtiquetaAgente.TabIndex = 13
            Me.ctrEtiquetaAgente.Text = "Agente"
            '
            'ctrPanelEntrada
            '
            Me.ctrPanelEntrada.Controls.Add(Me.ctrCantidad)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrAlmacén)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrEtiquetaTítulo)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrCliente)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrEstatusImpresión)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrEtiquetaOrganización)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrFechaDocumento)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrEtiquetaÚltimaReimpresión)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrEtiquetaIGVPorcentaje)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrIGVPorcentaje)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrSerie)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrEtiquetaComisión)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrEtiquetaMoneda)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrBtnBuscarLibre)
            Me.ctrPanelEntrada.Controls.Add(Me.ctrEtiquetaAgente)
            Me.ctrPanelEntrada.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ctrPanelEntrada.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.ShadowLine
            Me.ctrPanelEntrada.EfectoBorderColor = System.Drawing.Color.Silver
            Me.ctrPanelEntrada.EfectoCentralColor = System.Drawing.Color.White
            Me.ctrPanelEntrada.EfectoColor = System.Drawing.Color.Gainsboro
            Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelEntrada, Estilos.Instancia.Panel)
            Me.ctrPanelEntrada.Location = New System.Drawing.Point(5, 5)
            Me.ctrPanelEntrada.Name = "ctrPanelEntrada"
            Me.ctrPanelEntrada.Padding = New System.Windows.Forms.Padding(10)
            Me.ctrPanelEntrada.Size = New System.Drawing.Size(681, 228)
            Me.ctrPanelEntrada.TabIndex = 0
            '
            'ctrCantidad
            '
            '
            '
            '
            Me.ctrCantidad.BackgroundStyle.Class = "DateTimeInputBackground"
            Me.ctrCantidad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrCantidad.ButtonCustom.Enabled = False
            Me.ctrCantidad.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.ctrCantidad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrCantidad.DisplayFormat = "#,##0.00"
            Me.ctrCantidad.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrCantidad, Estilos.Instancia.Entrada + Estilos.Instancia.NúmeroPorcentaje)
            Me.ctrCantidad.FocusHighlightEnabled = True
            Me.ctrCantidad.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
            Me.ctrCantidad.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrCantidad.Increment = 1.0R
            Me.ctrCantidad.Location = New System.Drawing.Point(124, 166)
            Me.ctrCantidad.MaxValue = 99999999.99R
            Me.ctrCantidad.MinValue = 0.0R
            Me.ctrCantidad.Name = "ctrCantidad"
            Me.ctrCantidad.Size = New System.Drawing.Size(102, 25)
            Me.ctrCantidad.TabIndex = 14
            Me.ctrCantidad.WatermarkFont = New System.Drawing.Font("Segoe UI Semilight", 8.25!, System.Drawing.FontStyle.Italic)
            '
            'ctrAlmacén
            '
            Me.ctrAlmacén.Activo = True
            Me.ctrAlmacén.AutoSelectAll = True
            Me.ctrAlmacén.BackColor = System.Drawing.Color.White
            '
            '
            '
            Me.ctrAlmacén.Border.Class = "TextBoxBorder"
            Me.ctrAlmacén.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrAlmacén.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
            Me.ctrAlmacén.ButtonCustom.Visible = True
            Me.ctrAlmacén.CanBeEmpty = False
            Me.ctrAlmacén.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrAlmacén.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrAlmacén, Estilos.Instancia.EntradaTexto)
            Me.ctrAlmacén.FocusHighlightEnabled = True
            Me.ctrAlmacén.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrAlmacén.ForeColor = System.Drawing.Color.Black
            Me.ctrAlmacén.HelpId = ""
            Me.ctrAlmacén.Location = New System.Drawing.Point(124, 111)
            Me.ctrAlmacén.MaxLength = 10
            Me.ctrAlmacén.Name = "ctrAlmacén"
            Me.ctrAlmacén.PreventEnterBeep = True
            Me.ctrAlmacén.RegistroSeleccionado = Nothing
            Me.ctrAlmacén.Size = New System.Drawing.Size(130, 25)
            Me.ctrAlmacén.StartShortCut = System.Windows.Forms.Shortcut.None
            Me.ctrAlmacén.SuperToolTipControl = Nothing
            Me.ctrAlmacén.SuperToolTipField = ""
            Me.ctrAlmacén.SuperToolTipHeader = ""
            Me.ctrAlmacén.TabIndex = 7
            Me.ctrAlmacén.WatermarkFont = New System.Drawing.Font("Segoe UI Semilight", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrAlmacén.WatermarkText = "Ctrl + Alt + A"
            '
            'ctrEtiquetaTítulo
            '
            Me.ctrEtiquetaTítulo.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrEtiquetaTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEtiquetaTítulo, Estilos.Instancia.Etiqueta)
            Me.ctrEtiquetaTítulo.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
            Me.ctrEtiquetaTítulo.Location = New System.Drawing.Point(44, 112)
            Me.ctrEtiquetaTítulo.Name = "ctrEtiquetaTítulo"
            Me.ctrEtiquetaTítulo.Size = New System.Drawing.Size(74, 18)
            Me.ctrEtiquetaTítulo.TabIndex = 6
            Me.ctrEtiquetaTítulo.Text = "Almacén"
            '
            'ctrCliente
            '
            Me.ctrCliente.Activo = True
            Me.ctrCliente.AutoSelectAll = True
            Me.ctrCliente.BackColor = System.Drawing.Color.White
            '
            '
            '
            Me.ctrCliente.Border.Class = "TextBoxBorder"
            Me.ctrCliente.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrCliente.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F2
            Me.ctrCliente.ButtonCustom.Visible = True
            Me.ctrCliente.ButtonCustom2.Shortcut = DevComponents.DotNetBar.eShortcut.F6
            Me.ctrCliente.ButtonCustom2.Visible = True
            Me.ctrCliente.CanBeEmpty = False
            Me.ctrCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrCliente.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrCliente, Estilos.Instancia.EntradaTexto)
            Me.ctrCliente.FocusHighlightEnabled = True
            Me.ctrCliente.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrCliente.ForeColor = System.Drawing.Color.Black
            Me.ctrCliente.HelpId = ""
            Me.ctrCliente.Location = New System.Drawing.Point(124, 80)
            Me.ctrCliente.MaxLength = 10
            Me.ctrCliente.Name = "ctrCliente"
            Me.ctrCliente.PreventEnterBeep = True
            Me.ctrCliente.RegistroSeleccionado = Nothing
            Me.ctrCliente.Size = New System.Drawing.Size(130, 25)
            Me.ctrCliente.StartShortCut = System.Windows.Forms.Shortcut.None
            Me.ctrCliente.SuperToolTipControl = Nothing
            Me.ctrCliente.SuperToolTipField = ""
            Me.ctrCliente.SuperToolTipHeader = ""
            Me.ctrCliente.TabIndex = 5
            Me.ctrCliente.WatermarkFont = New System.Drawing.Font("Segoe UI Semilight", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrCliente.WatermarkText = "Código de cliente"
            '
            'ctrEstatusImpresión
            '
            Me.ctrEstatusImpresión.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrEstatusImpresión.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrEstatusImpresión.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEstatusImpresión, Estilos.Instancia.EtiquetaEstatus)
            Me.ctrEstatusImpresión.Font = New System.Drawing.Font("Segoe UI", 12.75!)
            Me.ctrEstatusImpresión.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrEstatusImpresión.Intervalo = 500
            Me.ctrEstatusImpresión.Location = New System.Drawing.Point(336, 19)
            Me.ctrEstatusImpresión.Name = "ctrEstatusImpresión"
            Me.ctrEstatusImpresión.Size = New System.Drawing.Size(314, 25)
            Me.ctrEstatusImpresión.SymbolSize = 15.0!
            Me.ctrEstatusImpresión.TabIndex = 1
            Me.ctrEstatusImpresión.Tag = ""
            Me.ctrEstatusImpresión.Text = "Impreso"
            Me.ctrEstatusImpresión.TextAlignment = System.Drawing.StringAlignment.Far
            Me.ctrEstatusImpresión.Visible = False
            '
            'ctrEtiquetaOrganización
            '
            Me.ctrEtiquetaOrganización.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrEtiquetaOrganización.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEtiquetaOrganización, Estilos.Instancia.EtiquetaSímbolo)
            Me.ctrEtiquetaOrganización.Font = New System.Drawing.Font("Segoe UI", 9.75!)
            Me.ctrEtiquetaOrganización.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrEtiquetaOrganización.Location = New System.Drawing.Point(25, 24)
            Me.ctrEtiquetaOrganización.Name = "ctrEtiquetaOrganización"
            Me.ctrEtiquetaOrganización.Size = New System.Drawing.Size(238, 18)
            Me.ctrEtiquetaOrganización.Symbol = ""
            Me.ctrEtiquetaOrganización.SymbolSize = 15.0!
            Me.ctrEtiquetaOrganización.TabIndex = 0
            Me.ctrEtiquetaOrganización.Tag = ""
            Me.ctrEtiquetaOrganización.Text = "Datos del movimiento"
            '
            'ctrFechaDocumento
            '
            Me.ctrFechaDocumento.AutoAdvance = True
            '
            '
            '
            Me.ctrFechaDocumento.BackgroundStyle.BackColor = System.Drawing.Color.White
            Me.ctrFechaDocumento.BackgroundStyle.Class = "DateTimeInputBackground"
            Me.ctrFechaDocumento.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrFechaDocumento.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
            Me.ctrFechaDocumento.ButtonDropDown.Visible = True
            Me.ctrFechaDocumento.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrFechaDocumento.Enabled = False
            Me.ctrEstiloProvider.SetEstilo(Me.ctrFechaDocumento, Estilos.Instancia.EntradaFecha)
            Me.ctrFechaDocumento.FocusHighlightEnabled = True
            Me.ctrFechaDocumento.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
            Me.ctrFechaDocumento.IsPopupCalendarOpen = False
            Me.ctrFechaDocumento.Location = New System.Drawing.Point(353, 80)
            '
            '
            '
            '
            '
            '
            Me.ctrFechaDocumento.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrFechaDocumento.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
            Me.ctrFechaDocumento.MonthCalendar.ClearButtonVisible = True
            '
            '
            '
            Me.ctrFechaDocumento.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
            Me.ctrFechaDocumento.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
            Me.ctrFechaDocumento.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
            Me.ctrFechaDocumento.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
            Me.ctrFechaDocumento.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
            Me.ctrFechaDocumento.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
            Me.ctrFechaDocumento.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrFechaDocumento.MonthCalendar.DisplayMonth = New Date(2014, 9, 1, 0, 0, 0, 0)
            '
            '
            '
            Me.ctrFechaDocumento.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
            Me.ctrFechaDocumento.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
            Me.ctrFechaDocumento.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
            Me.ctrFechaDocumento.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrFechaDocumento.MonthCalendar.TodayButtonVisible = True
            Me.ctrFechaDocumento.Name = "ctrFechaDocumento"
            Me.ctrFechaDocumento.Size = New System.Drawing.Size(94, 25)
            Me.ctrFechaDocumento.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrFechaDocumento.TabIndex = 9
            Me.ctrFechaDocumento.Value = New Date(2020, 1, 1, 0, 0, 0, 0)
            Me.ctrFechaDocumento.WatermarkText = "Fecha"
            '
            'ctrEtiquetaÚltimaReimpresión
            '
            Me.ctrEtiquetaÚltimaReimpresión.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrEtiquetaÚltimaReimpresión.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEtiquetaÚltimaReimpresión, Estilos.Instancia.Etiqueta)
            Me.ctrEtiquetaÚltimaReimpresión.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
            Me.ctrEtiquetaÚltimaReimpresión.Location = New System.Drawing.Point(270, 81)
            Me.ctrEtiquetaÚltimaReimpresión.Name = "ctrEtiquetaÚltimaReimpresión"
            Me.ctrEtiquetaÚltimaReimpresión.Size = New System.Drawing.Size(77, 18)
            Me.ctrEtiquetaÚltimaReimpresión.TabIndex = 8
            Me.ctrEtiquetaÚltimaReimpresión.Text = "Fecha"
            '
            'ctrEtiquetaIGVPorcentaje
            '
            Me.ctrEtiquetaIGVPorcentaje.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrEtiquetaIGVPorcentaje.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEtiquetaIGVPorcentaje, Estilos.Instancia.Etiqueta)
            Me.ctrEtiquetaIGVPorcentaje.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
            Me.ctrEtiquetaIGVPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrEtiquetaIGVPorcentaje.Location = New System.Drawing.Point(270, 112)
            Me.ctrEtiquetaIGVPorcentaje.Name = "ctrEtiquetaIGVPorcentaje"
            Me.ctrEtiquetaIGVPorcentaje.Size = New System.Drawing.Size(77, 18)
            Me.ctrEtiquetaIGVPorcentaje.TabIndex = 10
            Me.ctrEtiquetaIGVPorcentaje.Text = "Nombre"
            '
            'ctrIGVPorcentaje
            '
            Me.ctrIGVPorcentaje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ctrIGVPorcentaje.AutoSelectAll = True
            Me.ctrIGVPorcentaje.BackColor = System.Drawing.Color.White
            '
            '
            '
            Me.ctrIGVPorcentaje.Border.Class = "TextBoxBorder"
            Me.ctrIGVPorcentaje.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrIGVPorcentaje.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ctrIGVPorcentaje.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrEstiloProvider.SetEstilo(Me.ctrIGVPorcentaje, Estilos.Instancia.EntradaTexto)
            Me.ctrIGVPorcentaje.FocusHighlightEnabled = True
            Me.ctrIGVPorcentaje.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
            Me.ctrIGVPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrIGVPorcentaje.Location = New System.Drawing.Point(353, 111)
            Me.ctrIGVPorcentaje.MaxLength = 100
            Me.ctrIGVPorcentaje.Name = "ctrIGVPorcentaje"
            Me.ctrIGVPorcentaje.PreventEnterBeep = True
            Me.ctrIGVPorcentaje.ReadOnly = True
            Me.ctrIGVPorcentaje.Size = New System.Drawing.Size(297, 25)
            Me.ctrIGVPorcentaje.TabIndex = 11
            Me.ctrIGVPorcentaje.WatermarkFont = New System.Drawing.Font("Segoe UI Semilight", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.ctrIGVPorcentaje.WatermarkText = "Descripción"
            '
            'ctrSerie
            '
            Me.ctrSerie.AutoExpandOnFocus = True
            Me.ctrSerie.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
            Me.ctrSerie.DisplayMember = "Descripción"
            Me.ctrSerie.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
            Me.ctrSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.ctrEstiloProvider.SetEstilo(Me.ctrSerie, Estilos.Instancia.EntradaCombo)
            Me.ctrSerie.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
            Me.ctrSerie.ForeColor = System.Drawing.Color.Black
            Me.ctrSerie.FormattingEnabled = True
            Me.ctrSerie.ItemHeight = 20
            Me.ctrSerie.Location = New System.Drawing.Point(124, 48)
            Me.ctrSerie.Name = "ctrSerie"
            Me.ctrSerie.Size = New System.Drawing.Size(223, 26)
            Me.ctrSerie.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
            Me.ctrSerie.TabIndex = 3
            Me.ctrSerie.WatermarkFont = New System.Drawing.Font("Segoe UI Semilight", 8.25!, System.Drawing.FontStyle.Italic)
            Me.ctrSerie.WatermarkText = "Seleccione la serie"
            '
            'ctrEtiquetaComisión
            '
            Me.ctrEtiquetaComisión.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrEtiquetaComisión.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEtiquetaComisión, Estilos.Instancia.Etiqueta)
            Me.ctrEtiquetaComisión.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
            Me.ctrEtiquetaComisión.Location = New System.Drawing.Point(44, 81)
            Me.ctrEtiquetaComisión.Name = "ctrEtiquetaComisión"
            Me.ctrEtiquetaComisión.Size = New System.Drawing.Size(74, 18)
            Me.ctrEtiquetaComisión.TabIndex = 4
            Me.ctrEtiquetaComisión.Text = "Cliente"
            '
            'ctrEtiquetaMoneda
            '
            Me.ctrEtiquetaMoneda.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrEtiquetaMoneda.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrEtiquetaMoneda, Estilos.Instancia.Etiqueta)
            Me.ctrEtiquetaMoneda.Font = New System.Drawing.Font("Segoe UI Semilight", 9.75!)
            Me.ctrEtiquetaMoneda.Location = New System.Drawing.Point(44, 48)
            Me.ctrEtiquetaMoneda.Name = "ctrEtiquetaMoneda"
            Me.ctrEtiquetaMoneda.Size = New System.Drawing.Size(74, 18)
            Me.ctrEtiquetaMoneda.TabIndex = 2
            Me.ctrEtiquetaMoneda.Text = "Serie"
            '
            'ctrBtnBuscarLibre
            '
            Me.ctrBtnBuscarLibre.BackColor = System.Drawing.Color.Transparent
            '
            '
            '
            Me.ctrBtnBuscarLibre.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
            Me.ctrEstiloProvider.SetEstilo(Me.ctrBtnBuscarLibre, Estilos.Instancia.EtiquetaSímbolo)
            Me.ctrBtnBuscarLibre.Font = New System.Drawing.Font("Segoe UI", 9.75!)
            Me.ctrBtnBuscarLibre.ForeColor = System.Drawing.SystemColors.ControlText
            Me.ctrBtnBuscarLibre.Location = New System.Drawing.Point(25, 142)
            Me.ctrBtnBuscarLibre.Name = "ctrBtnBuscarLibre"
            Me.ctrBtnBuscarLibre.Size = New System.Drawing.Size(205, 18)
            Me.ctrBtnBuscarLibre.Symbol = ""
            Me.ctrBtnBuscarLibre.SymbolSize = 15.0!
            Me.ctrBtnBuscarLibre.TabIndex = 12
            Me.ctrBtnBuscarLibre.Tag = ""
            Me.ctrBtnBuscarLibre.Text = "Búsqueda libre"
            '
            'ctrBackgroundWorker
            '
            Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorker, Nothing)
            '
            'Movimientos
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
            Me.ClientSize = New System.Drawing.Size(691, 402)
            Me.Controls.Add(Me.ctrPanelTítulo)
            Me.ctrEstiloProvider.SetEstilo(Me, Estilos.Instancia.BarraEstado)
            Me.F10Botón = Me.ctrBotónCancelar
            Me.HelpButton = False
            Me.HelpId = ""
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "Movimientos"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Controls.SetChildIndex(Me.ctrAviso, 0)
            Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
            Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
            Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
            Me.Controls.SetChildIndex(Me.ctrPanelTítulo, 0)
            Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
            CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ctrPanelWorkArea.ResumeLayout(False)
            Me.ctrPanelTítulo.ResumeLayout(False)
            Me.ctrPanelEntrada.ResumeLayout(False)
            Me.ctrPanelEntrada.PerformLayout()
            CType(Me.ctrCantidad, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ctrFechaDocumento, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

#End Region

    End Class
End Namespace
