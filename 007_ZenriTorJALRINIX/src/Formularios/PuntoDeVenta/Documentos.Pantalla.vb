Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles

Namespace Formularios.PuntoDeVenta
Partial Public Class Documentos
    Inherits Templates.CatalogForm

#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Docked to the bottom of the form at 43 px high and added straight to the form, not to the
    ''' work area; with both labels docked Left, Descripción lands first at x 10 (after the 10 px
    ''' left padding) and Título follows at x 427.
    ''' </summary>
    Friend WithEvents ctrPanelBotones As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrLabelTítulo As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrLabelDescripción As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Carries DialogResult.Cancel and is anchored bottom-right at x 1173, just right of Aceptar at
    ''' x 1072.
    ''' </summary>
    Friend WithEvents ctrButtonCancelar As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Bound to F10 and also set as the form's F10Botón.
    ''' </summary>
    Friend WithEvents ctrButtonAceptar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrLabelMonedaFacturar As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' The ampersand in "&amp;Facturar" gives this label the Alt+F mnemonic; the Moneda label
    ''' beside it at x 111 shows the same word without one.
    ''' </summary>
    Friend WithEvents ctrLabelFacturar As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Fills the work area and holds two children: the Left-docked menu panel and the Fill-docked
    ''' capture panel.
    ''' </summary>
    Friend WithEvents ctrFormDesign As ZenriTor.Core.Forms.Controles.ShadowPanel
    ''' <summary>
    ''' Fills what the 245 px menu panel leaves, so it starts at x 256, which is the 11 px padding
    ''' plus 245.
    ''' </summary>
    Friend WithEvents ctrFormDesignPanel As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrLabelPrecioConImpuesto As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Shows "Activado" or "Desactivado" next to the "Precio impuestos incluidos" label.
    ''' </summary>
    Friend WithEvents ctrSwitchPrecioConImpuesto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrButtonNuevaPersona As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Starts disabled and answers Ctrl+F4, unlike the plain new-person button, which answers F4.
    ''' </summary>
    Friend WithEvents ctrButtonNuevaPersonaRapido As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Starts hidden with a single space as text; the product label above it at y 142 starts
    ''' visible.
    ''' </summary>
    Friend WithEvents ctrLabelCliente As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrLabelProducto As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrLabelPrecio As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' All currency boxes here accept 0 to 99999999.9999, use the "c" format and start disabled.
    ''' </summary>
    Friend WithEvents ctrInputPrecio As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrLabelPagara As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrInputPagara As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrButtonVentaRapidaNormal As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrLabelCaptura As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrInputCaptura As DevComponents.Editors.DoubleInput
    ''' <summary>
    ''' Ctrl+D opens its subitems in this order: the "Precios" label, Precio 1, Precio 2, then an
    ''' "Otros" label that begins a new group, then Precio 3.
    ''' </summary>
    Friend WithEvents ctrButtonTipoPrecio As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrLabelItemPrecios As DevComponents.DotNetBar.LabelItem
    ''' <summary>
    ''' The price items share the "Precios" option group, so checking one unchecks the others; this
    ''' one starts checked.
    ''' </summary>
    Friend WithEvents ctrItemPrecioOpcion1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrItemPrecioOpcion2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrLabelItemPrecios2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ctrItemPrecioOpcion3 As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' A drop-down list only, so items must expose a Matchcode property for display.
    ''' </summary>
    Friend WithEvents ctrComboFacturarA As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents ctrLabelFacturarA As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrLabelTituloCliente As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' A flashing label whose Intervalo is 500, anchored top-right at x 776.
    ''' </summary>
    Friend WithEvents ctrLabelRestanteAPagar As ZenriTor.Core.Forms.Controles.FlashLabelX
    ''' <summary>
    ''' Docked Top at 100 px high, with its background image pinned to the top-right corner.
    ''' </summary>
    Friend WithEvents ctrPanelEncabezado As DevComponents.DotNetBar.PanelEx
    ''' <summary>
    ''' Quantity input: ranges from 0.001 to 999999.999, starts at 1, and shows up to three
    ''' decimals, so 2.5 displays as "2.5".
    ''' </summary>
    Friend WithEvents ctrInputProducto As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrLabelTotal As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Upper-cases input, caps it at 20 characters, may not be left empty, and its search button
    ''' answers F6.
    ''' </summary>
    Friend WithEvents ctrInputCliente As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    ''' <summary>
    ''' At 90 px it is 5 px wider than the other currency boxes on the bottom row, the same width as
    ''' Utilidad.
    ''' </summary>
    Friend WithEvents ctrInputTotal As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrLabelNota As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrInputNota As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrLabelUtilidad As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrInputUtilidad As DevComponents.Editors.DoubleInput
    ''' <summary>
    ''' Duplicate rows are allowed, and the Delete key removes rows.
    ''' </summary>
    Friend WithEvents ctrDgvDetalles As ZenriTor.Core.Forms.Controles.CaptureGrid
    Friend WithEvents ctrNodeConnector3 As DevComponents.AdvTree.NodeConnector
    ''' <summary>
    ''' Named "NodeEstado" and also added to the grid's Styles, since the grid uses it as its
    ''' NodeStyle.
    ''' </summary>
    Friend WithEvents ctrElementStyle4 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrLabelIdentificadorGasto As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Collapsing this panel hides its menu buttons. Because they dock Top, the one added last sits
    ''' highest, so the order of Controls.Add sets the menu order.
    ''' </summary>
    Friend WithEvents ctrExpandablePanelGasto As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ctrPanelWorkAreaCostos As DevComponents.DotNetBar.PanelEx
    ''' <summary>
    ''' Added first to the Top-docked stack, so it sits lowest, at y 505; its two subitems, Punto de
    ''' Venta and Otro, pop out to the right.
    ''' </summary>
    Friend WithEvents ctrButtonPuntoDeVenta As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrItemFacturarPuntoDeVenta As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrItemFacturarOtro As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' A 1 px DimGray label docked Top that separates groups of menu buttons; each 33 px button
    ''' plus one separator sets the stack offsets.
    ''' </summary>
    Friend WithEvents ctrSeparadorMenu1 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Ctrl+E expands a Material-symbol submenu with two options.
    ''' </summary>
    Friend WithEvents ctrButtonMenuCtrlE As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrItemMenuCtrlE1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrItemMenuCtrlE2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrButtonMenuCtrlS As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSeparadorMenu2 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' F8 expands a submenu with two options.
    ''' </summary>
    Friend WithEvents ctrButtonMenuF8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrItemMenuF8A As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrItemMenuF8B As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' F3 expands a submenu with four options that pops out to the right.
    ''' </summary>
    Friend WithEvents ctrButtonVentaRapidaIncidencia As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrItemIncidencia1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrItemIncidencia2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrItemIncidencia3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrItemIncidencia4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrButtonMenuCtrlS2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSeparadorMenu3 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' Starts disabled and answers Ctrl+M.
    ''' </summary>
    Friend WithEvents ctrButtonMenuCtrlM As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Starts disabled, as do the F5, Ctrl+M and keep-in-capture buttons.
    ''' </summary>
    Friend WithEvents ctrButtonCobrar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrButtonMenuF5 As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Answers F4 and starts enabled, unlike the F5 and F9 buttons stacked just below it.
    ''' </summary>
    Friend WithEvents ctrButtonProcesar As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Answers F2 and starts disabled.
    ''' </summary>
    Friend WithEvents ctrButtonNotaMantenerEnCaptura As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSeparadorMenu4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrButtonMenuCtrlH As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrButtonMenuCtrlB As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrButtonMenuCtrlA As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSeparadorMenu5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrButtonMenuCtrlF As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Added last, so it docks topmost at y 5, just inside the 5 px padding; Ctrl+F follows at y 38
    ''' and the separator at y 71.
    ''' </summary>
    Friend WithEvents ctrButtonMenuCtrlR As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Its UsarMismoProceso is set to True, and it is created with the form's components container.
    ''' </summary>
    Friend WithEvents ctrBackgroundWorkerReportes As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    ''' <summary>
    ''' Sits on the status bar as a split button whose popup opens upward; it is bound to F7.
    ''' </summary>
    Friend WithEvents ctrToolbarEscape As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' Enabled with a 1000 ms interval, so it starts ticking as soon as the form's Load runs
    ''' InitializeComponent, before any user action.
    ''' </summary>
    Friend WithEvents ctrTimerBuscadorProducto As System.Windows.Forms.Timer

#End Region

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Documentos))
        Me.ctrPanelBotones = New DevComponents.DotNetBar.PanelEx()
        Me.ctrLabelTítulo = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabelDescripción = New DevComponents.DotNetBar.LabelX()
        Me.ctrButtonCancelar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonAceptar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrLabelMonedaFacturar = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabelFacturar = New DevComponents.DotNetBar.LabelX()
        Me.ctrFormDesign = New ZenriTor.Core.Forms.Controles.ShadowPanel()
        Me.ctrFormDesignPanel = New DevComponents.DotNetBar.PanelEx()
        Me.ctrLabelPrecioConImpuesto = New DevComponents.DotNetBar.LabelX()
        Me.ctrSwitchPrecioConImpuesto = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ctrButtonNuevaPersona = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonNuevaPersonaRapido = New DevComponents.DotNetBar.ButtonX()
        Me.ctrLabelCliente = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabelProducto = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabelPrecio = New DevComponents.DotNetBar.LabelX()
        Me.ctrInputPrecio = New DevComponents.Editors.DoubleInput()
        Me.ctrLabelPagara = New DevComponents.DotNetBar.LabelX()
        Me.ctrInputPagara = New DevComponents.Editors.DoubleInput()
        Me.ctrButtonVentaRapidaNormal = New DevComponents.DotNetBar.ButtonX()
        Me.ctrLabelCaptura = New DevComponents.DotNetBar.LabelX()
        Me.ctrInputCaptura = New DevComponents.Editors.DoubleInput()
        Me.ctrButtonTipoPrecio = New DevComponents.DotNetBar.ButtonX()
        Me.ctrLabelItemPrecios = New DevComponents.DotNetBar.LabelItem()
        Me.ctrItemPrecioOpcion1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrItemPrecioOpcion2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrLabelItemPrecios2 = New DevComponents.DotNetBar.LabelItem()
        Me.ctrItemPrecioOpcion3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrComboFacturarA = New ZenriTor.Core.Forms.Controles.SpecialComboBoxX()
        Me.ctrLabelFacturarA = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabelTituloCliente = New DevComponents.DotNetBar.LabelX()
        Me.ctrLabelRestanteAPagar = New ZenriTor.Core.Forms.Controles.FlashLabelX()
        Me.ctrPanelEncabezado = New DevComponents.DotNetBar.PanelEx()
        Me.ctrInputProducto = New DevComponents.Editors.DoubleInput()
        Me.ctrLabelTotal = New DevComponents.DotNetBar.LabelX()
        Me.ctrInputCliente = New ZenriTor.Core.Forms.Controles.SearchTextBoxX()
        Me.ctrInputTotal = New DevComponents.Editors.DoubleInput()
        Me.ctrLabelNota = New DevComponents.DotNetBar.LabelX()
        Me.ctrInputNota = New DevComponents.Editors.DoubleInput()
        Me.ctrLabelUtilidad = New DevComponents.DotNetBar.LabelX()
        Me.ctrInputUtilidad = New DevComponents.Editors.DoubleInput()
        Me.ctrDgvDetalles = New ZenriTor.Core.Forms.Controles.CaptureGrid()
        Me.ctrNodeConnector3 = New DevComponents.AdvTree.NodeConnector()
        Me.ctrElementStyle4 = New DevComponents.DotNetBar.ElementStyle()
        Me.ctrLabelIdentificadorGasto = New DevComponents.DotNetBar.LabelX()
        Me.ctrExpandablePanelGasto = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ctrPanelWorkAreaCostos = New DevComponents.DotNetBar.PanelEx()
        Me.ctrButtonPuntoDeVenta = New DevComponents.DotNetBar.ButtonX()
        Me.ctrItemFacturarPuntoDeVenta = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrItemFacturarOtro = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrSeparadorMenu1 = New DevComponents.DotNetBar.LabelX()
        Me.ctrButtonMenuCtrlE = New DevComponents.DotNetBar.ButtonX()
        Me.ctrItemMenuCtrlE1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrItemMenuCtrlE2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrButtonMenuCtrlS = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSeparadorMenu2 = New DevComponents.DotNetBar.LabelX()
        Me.ctrButtonMenuF8 = New DevComponents.DotNetBar.ButtonX()
        Me.ctrItemMenuF8A = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrItemMenuF8B = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrButtonVentaRapidaIncidencia = New DevComponents.DotNetBar.ButtonX()
        Me.ctrItemIncidencia1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrItemIncidencia2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrItemIncidencia3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrItemIncidencia4 = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrButtonMenuCtrlS2 = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSeparadorMenu3 = New DevComponents.DotNetBar.LabelX()
        Me.ctrButtonMenuCtrlM = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonCobrar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonMenuF5 = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonProcesar = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonNotaMantenerEnCaptura = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSeparadorMenu4 = New DevComponents.DotNetBar.LabelX()
        Me.ctrButtonMenuCtrlH = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonMenuCtrlB = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonMenuCtrlA = New DevComponents.DotNetBar.ButtonX()
        Me.ctrSeparadorMenu5 = New DevComponents.DotNetBar.LabelX()
        Me.ctrButtonMenuCtrlF = New DevComponents.DotNetBar.ButtonX()
        Me.ctrButtonMenuCtrlR = New DevComponents.DotNetBar.ButtonX()
        Me.ctrBackgroundWorkerReportes = New ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.ctrToolbarEscape = New DevComponents.DotNetBar.ButtonItem()
        Me.ctrTimerBuscadorProducto = New System.Windows.Forms.Timer(Me.components)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrPanelWorkArea.SuspendLayout()
        Me.ctrPanelBotones.SuspendLayout()
        Me.ctrFormDesign.SuspendLayout()
        Me.ctrFormDesignPanel.SuspendLayout()
        CType(Me.ctrInputPrecio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInputPagara, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInputCaptura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInputProducto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInputTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInputNota, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrInputUtilidad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctrDgvDetalles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctrExpandablePanelGasto.SuspendLayout()
        Me.ctrPanelWorkAreaCostos.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrToolBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolBar, "client")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloIzquierdo, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDescription, "Title")
        Me.ctrToolItemDescription.Text = "Ventas Punto de Venta"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSave, "Button")
        Me.ctrToolItemSave.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemClose, "Button")
        Me.ctrToolItemClose.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemNew, "Button")
        Me.ctrToolItemNew.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEdit, "Button")
        Me.ctrToolItemEdit.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemDelete, "Button")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSearch, "Button")
        Me.ctrToolItemSearch.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemPrint, "Button")
        Me.ctrToolItemPrint.Visible = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemSeradorTítuloDerecho, Nothing)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolItemEspeciales, "Button")
        '
        'ctrStatusBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBar, "client")
        Me.ctrStatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrToolbarEscape})
        Me.ctrStatusBar.Location = New System.Drawing.Point(0, 707)
        Me.ctrStatusBar.Size = New System.Drawing.Size(1270, 31)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarMessage, "LabelNormal")
        Me.ctrStatusBarMessage.Image = Nothing
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarCaracteresDisponibles, "LabelNormal")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarProgreso, "ProgressBarX")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarRegistro, "LabelNormal")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea1, "LabelNormal")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea2, "LabelNormal")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea3, "LabelNormal")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea4, "LabelNormal")
        Me.ctrEstiloProvider.SetEstilo(Me.ctrStatusBarArea5, "LabelNormal")
        '
        'ctrInformationBar
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationBar, "client")
        Me.ctrInformationBar.Size = New System.Drawing.Size(1270, 40)
        '
        'ctrPanelWorkArea
        '
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrFormDesign)
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkArea, "client")
        Me.ctrPanelWorkArea.Location = New System.Drawing.Point(0, 40)
        Me.ctrPanelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkArea.Size = New System.Drawing.Size(1270, 624)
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
        Me.ctrAviso.Size = New System.Drawing.Size(486, 56)
        '
        'ctrSuperTooltip
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSuperTooltip, "SuperTooltip")
        '
        'ctrInformationItemTítulo
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemTítulo, "InformationTitle")
        Me.ctrInformationItemTítulo.Symbol = "57680"
        Me.ctrInformationItemTítulo.SymbolSize = 23.0!
        Me.ctrInformationItemTítulo.Text = "Punto de Venta"
        Me.ctrInformationItemTítulo.Width = 300
        '
        'ctrInformationItemDescripción
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInformationItemDescripción, "Title")
        Me.ctrInformationItemDescripción.Image = Global.ZenriTor.JALRINIX.My.Resources.Resource.Circle_Information
        '
        'ctrPanelBotones
        '
        Me.ctrPanelBotones.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelBotones.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelBotones.Controls.Add(Me.ctrLabelTítulo)
        Me.ctrPanelBotones.Controls.Add(Me.ctrLabelDescripción)
        Me.ctrPanelBotones.Controls.Add(Me.ctrButtonCancelar)
        Me.ctrPanelBotones.Controls.Add(Me.ctrButtonAceptar)
        Me.ctrPanelBotones.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelBotones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelBotones, "PanelButtons")
        Me.ctrPanelBotones.Location = New System.Drawing.Point(0, 664)
        Me.ctrPanelBotones.Name = "ctrPanelBotones"
        Me.ctrPanelBotones.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ctrPanelBotones.Size = New System.Drawing.Size(1270, 43)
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
        'ctrLabelTítulo
        '
        '
        '
        '
        Me.ctrLabelTítulo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrLabelTítulo.Dock = System.Windows.Forms.DockStyle.Left
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelTítulo, "LabelInfo")
        Me.ctrLabelTítulo.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrLabelTítulo.Location = New System.Drawing.Point(427, 0)
        Me.ctrLabelTítulo.Name = "ctrLabelTítulo"
        Me.ctrLabelTítulo.Size = New System.Drawing.Size(393, 43)
        Me.ctrLabelTítulo.Symbol = ""
        Me.ctrLabelTítulo.SymbolSize = 13.0!
        Me.ctrLabelTítulo.TabIndex = 6
        Me.ctrLabelTítulo.Text = "Documento"
        '
        'ctrLabelDescripción
        '
        '
        '
        '
        Me.ctrLabelDescripción.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrLabelDescripción.Dock = System.Windows.Forms.DockStyle.Left
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelDescripción, "LabelInfo")
        Me.ctrLabelDescripción.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrLabelDescripción.Location = New System.Drawing.Point(10, 0)
        Me.ctrLabelDescripción.Name = "ctrLabelDescripción"
        Me.ctrLabelDescripción.Size = New System.Drawing.Size(417, 43)
        Me.ctrLabelDescripción.Symbol = ""
        Me.ctrLabelDescripción.SymbolSize = 13.0!
        Me.ctrLabelDescripción.TabIndex = 5
        Me.ctrLabelDescripción.Text = "Descripción"
        '
        'ctrButtonCancelar
        '
        Me.ctrButtonCancelar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonCancelar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonCancelar, "Button")
        Me.ctrButtonCancelar.Location = New System.Drawing.Point(1173, 11)
        Me.ctrButtonCancelar.Name = "ctrButtonCancelar"
        Me.ctrButtonCancelar.Size = New System.Drawing.Size(85, 23)
        Me.ctrButtonCancelar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonCancelar.Symbol = ""
        Me.ctrButtonCancelar.SymbolSize = 10.0!
        Me.ctrButtonCancelar.TabIndex = 2
        Me.ctrButtonCancelar.Text = "&Cancelar"
        '
        'ctrButtonAceptar
        '
        Me.ctrButtonAceptar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonAceptar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonAceptar, "Button")
        Me.ctrButtonAceptar.Location = New System.Drawing.Point(1072, 11)
        Me.ctrButtonAceptar.Name = "ctrButtonAceptar"
        Me.ctrButtonAceptar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.ctrButtonAceptar.Size = New System.Drawing.Size(95, 23)
        Me.ctrButtonAceptar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonAceptar.Symbol = ""
        Me.ctrButtonAceptar.SymbolSize = 10.0!
        Me.ctrButtonAceptar.TabIndex = 1
        Me.ctrButtonAceptar.Text = "&Aceptar"
        '
        'ctrLabelMonedaFacturar
        '
        Me.ctrLabelMonedaFacturar.AutoSize = True
        Me.ctrLabelMonedaFacturar.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelMonedaFacturar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelMonedaFacturar, "Label")
        Me.ctrLabelMonedaFacturar.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelMonedaFacturar.Location = New System.Drawing.Point(111, 208)
        Me.ctrLabelMonedaFacturar.Name = "ctrLabelMonedaFacturar"
        Me.ctrLabelMonedaFacturar.Size = New System.Drawing.Size(67, 25)
        Me.ctrLabelMonedaFacturar.TabIndex = 6
        Me.ctrLabelMonedaFacturar.Text = "Facturar"
        '
        'ctrLabelFacturar
        '
        Me.ctrLabelFacturar.AutoSize = True
        Me.ctrLabelFacturar.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelFacturar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelFacturar, "Label")
        Me.ctrLabelFacturar.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelFacturar.Location = New System.Drawing.Point(20, 208)
        Me.ctrLabelFacturar.Name = "ctrLabelFacturar"
        Me.ctrLabelFacturar.Size = New System.Drawing.Size(76, 25)
        Me.ctrLabelFacturar.TabIndex = 5
        Me.ctrLabelFacturar.Text = "&Facturar"
        '
        'ctrFormDesign
        '
        Me.ctrFormDesign.Controls.Add(Me.ctrFormDesignPanel)
        Me.ctrFormDesign.Controls.Add(Me.ctrExpandablePanelGasto)
        Me.ctrFormDesign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrFormDesign.Efecto = ZenriTor.Core.Forms.Controles.ShadowPanel.TipoEfectosEnum.NormalGroup
        Me.ctrFormDesign.EfectoBorderColor = System.Drawing.Color.Silver
        Me.ctrFormDesign.EfectoCentralColor = System.Drawing.Color.White
        Me.ctrFormDesign.EfectoColor = System.Drawing.Color.Gainsboro
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFormDesign, "client")
        Me.ctrFormDesign.Location = New System.Drawing.Point(5, 5)
        Me.ctrFormDesign.Name = "ctrFormDesign"
        Me.ctrFormDesign.Padding = New System.Windows.Forms.Padding(11, 11, 10, 11)
        Me.ctrFormDesign.Size = New System.Drawing.Size(1260, 614)
        Me.ctrFormDesign.TabIndex = 0
        '
        'ctrFormDesignPanel
        '
        Me.ctrFormDesignPanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrFormDesignPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelPrecioConImpuesto)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrSwitchPrecioConImpuesto)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrButtonNuevaPersona)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrButtonNuevaPersonaRapido)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelCliente)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelProducto)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelPrecio)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrInputPrecio)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelPagara)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrInputPagara)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrButtonVentaRapidaNormal)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelCaptura)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrInputCaptura)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrButtonTipoPrecio)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrComboFacturarA)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelFacturarA)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelTituloCliente)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelRestanteAPagar)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrPanelEncabezado)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelFacturar)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelMonedaFacturar)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrInputProducto)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelTotal)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrInputCliente)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrInputTotal)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelNota)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrInputNota)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelUtilidad)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrInputUtilidad)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrDgvDetalles)
        Me.ctrFormDesignPanel.Controls.Add(Me.ctrLabelIdentificadorGasto)
        Me.ctrFormDesignPanel.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrFormDesignPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrFormDesignPanel, "client")
        Me.ctrFormDesignPanel.Location = New System.Drawing.Point(256, 11)
        Me.ctrFormDesignPanel.Name = "ctrFormDesignPanel"
        Me.ctrFormDesignPanel.Padding = New System.Windows.Forms.Padding(3, 5, 5, 0)
        Me.ctrFormDesignPanel.Size = New System.Drawing.Size(994, 592)
        Me.ctrFormDesignPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrFormDesignPanel.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ctrFormDesignPanel.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ctrFormDesignPanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrFormDesignPanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrFormDesignPanel.Style.GradientAngle = 90
        Me.ctrFormDesignPanel.TabIndex = 43
        '
        'ctrLabelPrecioConImpuesto
        '
        Me.ctrLabelPrecioConImpuesto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLabelPrecioConImpuesto.AutoSize = True
        Me.ctrLabelPrecioConImpuesto.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelPrecioConImpuesto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelPrecioConImpuesto, "Label")
        Me.ctrLabelPrecioConImpuesto.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelPrecioConImpuesto.Location = New System.Drawing.Point(692, 201)
        Me.ctrLabelPrecioConImpuesto.Name = "ctrLabelPrecioConImpuesto"
        Me.ctrLabelPrecioConImpuesto.Size = New System.Drawing.Size(178, 25)
        Me.ctrLabelPrecioConImpuesto.Symbol = ""
        Me.ctrLabelPrecioConImpuesto.SymbolSize = 12.0!
        Me.ctrLabelPrecioConImpuesto.TabIndex = 76
        Me.ctrLabelPrecioConImpuesto.Text = " Precio impuestos incluidos"
        Me.ctrLabelPrecioConImpuesto.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ctrSwitchPrecioConImpuesto
        '
        Me.ctrSwitchPrecioConImpuesto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrSwitchPrecioConImpuesto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSwitchPrecioConImpuesto, "ButtonSwitch")
        Me.ctrSwitchPrecioConImpuesto.Location = New System.Drawing.Point(876, 204)
        Me.ctrSwitchPrecioConImpuesto.Name = "ctrSwitchPrecioConImpuesto"
        Me.ctrSwitchPrecioConImpuesto.OffText = "Desactivado"
        Me.ctrSwitchPrecioConImpuesto.OnText = "Activado"
        Me.ctrSwitchPrecioConImpuesto.Size = New System.Drawing.Size(93, 22)
        Me.ctrSwitchPrecioConImpuesto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSwitchPrecioConImpuesto.SwitchBorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ctrSwitchPrecioConImpuesto.TabIndex = 75
        '
        'ctrButtonNuevaPersona
        '
        Me.ctrButtonNuevaPersona.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonNuevaPersona.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonNuevaPersona.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonNuevaPersona, "Button")
        Me.ctrButtonNuevaPersona.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrButtonNuevaPersona.Location = New System.Drawing.Point(590, 234)
        Me.ctrButtonNuevaPersona.Name = "ctrButtonNuevaPersona"
        Me.ctrButtonNuevaPersona.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.ctrButtonNuevaPersona.Size = New System.Drawing.Size(112, 23)
        Me.ctrButtonNuevaPersona.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonNuevaPersona.Symbol = ""
        Me.ctrButtonNuevaPersona.SymbolSize = 10.0!
        Me.ctrButtonNuevaPersona.TabIndex = 70
        Me.ctrButtonNuevaPersona.Text = "&Nueva persona"
        '
        'ctrButtonNuevaPersonaRapido
        '
        Me.ctrButtonNuevaPersonaRapido.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonNuevaPersonaRapido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonNuevaPersonaRapido.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonNuevaPersonaRapido.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonNuevaPersonaRapido, "Button")
        Me.ctrButtonNuevaPersonaRapido.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrButtonNuevaPersonaRapido.Location = New System.Drawing.Point(360, 234)
        Me.ctrButtonNuevaPersonaRapido.Name = "ctrButtonNuevaPersonaRapido"
        Me.ctrButtonNuevaPersonaRapido.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlF4)
        Me.ctrButtonNuevaPersonaRapido.Size = New System.Drawing.Size(225, 23)
        Me.ctrButtonNuevaPersonaRapido.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonNuevaPersonaRapido.Symbol = ""
        Me.ctrButtonNuevaPersonaRapido.SymbolSize = 10.0!
        Me.ctrButtonNuevaPersonaRapido.TabIndex = 66
        Me.ctrButtonNuevaPersonaRapido.Text = "Nueva persona rápida y F7"
        '
        'ctrLabelCliente
        '
        Me.ctrLabelCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLabelCliente.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelCliente.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelCliente, "Label")
        Me.ctrLabelCliente.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrLabelCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabelCliente.Location = New System.Drawing.Point(655, 173)
        Me.ctrLabelCliente.Name = "ctrLabelCliente"
        Me.ctrLabelCliente.Size = New System.Drawing.Size(314, 25)
        Me.ctrLabelCliente.SymbolSize = 15.0!
        Me.ctrLabelCliente.TabIndex = 62
        Me.ctrLabelCliente.Tag = ""
        Me.ctrLabelCliente.Text = " "
        Me.ctrLabelCliente.TextAlignment = System.Drawing.StringAlignment.Far
        Me.ctrLabelCliente.Visible = False
        '
        'ctrLabelProducto
        '
        Me.ctrLabelProducto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLabelProducto.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelProducto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelProducto, "Label")
        Me.ctrLabelProducto.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrLabelProducto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabelProducto.Location = New System.Drawing.Point(655, 142)
        Me.ctrLabelProducto.Name = "ctrLabelProducto"
        Me.ctrLabelProducto.Size = New System.Drawing.Size(314, 25)
        Me.ctrLabelProducto.SymbolSize = 15.0!
        Me.ctrLabelProducto.TabIndex = 58
        Me.ctrLabelProducto.Tag = ""
        Me.ctrLabelProducto.Text = " "
        Me.ctrLabelProducto.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ctrLabelPrecio
        '
        Me.ctrLabelPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLabelPrecio.AutoSize = True
        Me.ctrLabelPrecio.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelPrecio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelPrecio, "Label")
        Me.ctrLabelPrecio.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelPrecio.Location = New System.Drawing.Point(511, 546)
        Me.ctrLabelPrecio.Name = "ctrLabelPrecio"
        Me.ctrLabelPrecio.Size = New System.Drawing.Size(59, 25)
        Me.ctrLabelPrecio.TabIndex = 53
        Me.ctrLabelPrecio.Text = "Precio:"
        Me.ctrLabelPrecio.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ctrInputPrecio
        '
        Me.ctrInputPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrInputPrecio.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrInputPrecio.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrInputPrecio.ButtonCustom.Enabled = False
        Me.ctrInputPrecio.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrInputPrecio.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrInputPrecio.DisabledForeColor = System.Drawing.Color.Black
        Me.ctrInputPrecio.DisplayFormat = "c"
        Me.ctrInputPrecio.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInputPrecio, "InputDouble")
        Me.ctrInputPrecio.FocusHighlightEnabled = True
        Me.ctrInputPrecio.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrInputPrecio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrInputPrecio.Increment = 1.0R
        Me.ctrInputPrecio.Location = New System.Drawing.Point(579, 546)
        Me.ctrInputPrecio.MaxValue = 99999999.9999R
        Me.ctrInputPrecio.MinValue = 0R
        Me.ctrInputPrecio.Name = "ctrInputPrecio"
        Me.ctrInputPrecio.Size = New System.Drawing.Size(85, 30)
        Me.ctrInputPrecio.TabIndex = 54
        Me.ctrInputPrecio.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrLabelPagara
        '
        Me.ctrLabelPagara.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLabelPagara.AutoSize = True
        Me.ctrLabelPagara.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelPagara.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelPagara, "Label")
        Me.ctrLabelPagara.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelPagara.Location = New System.Drawing.Point(670, 546)
        Me.ctrLabelPagara.Name = "ctrLabelPagara"
        Me.ctrLabelPagara.Size = New System.Drawing.Size(62, 25)
        Me.ctrLabelPagara.TabIndex = 51
        Me.ctrLabelPagara.Text = "Pagará:"
        Me.ctrLabelPagara.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ctrInputPagara
        '
        Me.ctrInputPagara.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrInputPagara.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrInputPagara.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrInputPagara.ButtonCustom.Enabled = False
        Me.ctrInputPagara.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrInputPagara.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrInputPagara.DisabledForeColor = System.Drawing.Color.Black
        Me.ctrInputPagara.DisplayFormat = "c"
        Me.ctrInputPagara.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInputPagara, "InputDouble")
        Me.ctrInputPagara.FocusHighlightEnabled = True
        Me.ctrInputPagara.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrInputPagara.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrInputPagara.Increment = 1.0R
        Me.ctrInputPagara.Location = New System.Drawing.Point(738, 546)
        Me.ctrInputPagara.MaxValue = 99999999.9999R
        Me.ctrInputPagara.MinValue = 0R
        Me.ctrInputPagara.Name = "ctrInputPagara"
        Me.ctrInputPagara.Size = New System.Drawing.Size(85, 30)
        Me.ctrInputPagara.TabIndex = 52
        Me.ctrInputPagara.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrButtonVentaRapidaNormal
        '
        Me.ctrButtonVentaRapidaNormal.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonVentaRapidaNormal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonVentaRapidaNormal.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonVentaRapidaNormal, "Button")
        Me.ctrButtonVentaRapidaNormal.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrButtonVentaRapidaNormal.Location = New System.Drawing.Point(708, 234)
        Me.ctrButtonVentaRapidaNormal.Name = "ctrButtonVentaRapidaNormal"
        Me.ctrButtonVentaRapidaNormal.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlP)
        Me.ctrButtonVentaRapidaNormal.Size = New System.Drawing.Size(111, 23)
        Me.ctrButtonVentaRapidaNormal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonVentaRapidaNormal.Symbol = ""
        Me.ctrButtonVentaRapidaNormal.SymbolSize = 10.0!
        Me.ctrButtonVentaRapidaNormal.TabIndex = 47
        Me.ctrButtonVentaRapidaNormal.Text = "Venta &Nor&mal"
        '
        'ctrLabelCaptura
        '
        Me.ctrLabelCaptura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLabelCaptura.AutoSize = True
        Me.ctrLabelCaptura.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelCaptura.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelCaptura, "Label")
        Me.ctrLabelCaptura.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelCaptura.Location = New System.Drawing.Point(199, 546)
        Me.ctrLabelCaptura.Name = "ctrLabelCaptura"
        Me.ctrLabelCaptura.Size = New System.Drawing.Size(86, 25)
        Me.ctrLabelCaptura.TabIndex = 42
        Me.ctrLabelCaptura.Text = "Pago recibido:"
        Me.ctrLabelCaptura.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ctrInputCaptura
        '
        Me.ctrInputCaptura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrInputCaptura.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrInputCaptura.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrInputCaptura.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrInputCaptura.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrInputCaptura.DisabledForeColor = System.Drawing.Color.Black
        Me.ctrInputCaptura.DisplayFormat = "c"
        Me.ctrInputCaptura.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInputCaptura, "InputDouble")
        Me.ctrInputCaptura.FocusHighlightEnabled = True
        Me.ctrInputCaptura.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrInputCaptura.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrInputCaptura.Increment = 1.0R
        Me.ctrInputCaptura.Location = New System.Drawing.Point(291, 546)
        Me.ctrInputCaptura.MaxValue = 99999999.9999R
        Me.ctrInputCaptura.MinValue = 0R
        Me.ctrInputCaptura.Name = "ctrInputCaptura"
        Me.ctrInputCaptura.Size = New System.Drawing.Size(85, 30)
        Me.ctrInputCaptura.TabIndex = 43
        Me.ctrInputCaptura.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrButtonTipoPrecio
        '
        Me.ctrButtonTipoPrecio.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonTipoPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrButtonTipoPrecio.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonTipoPrecio, "Button")
        Me.ctrButtonTipoPrecio.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrButtonTipoPrecio.Location = New System.Drawing.Point(825, 234)
        Me.ctrButtonTipoPrecio.Name = "ctrButtonTipoPrecio"
        Me.ctrButtonTipoPrecio.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlD)
        Me.ctrButtonTipoPrecio.Size = New System.Drawing.Size(144, 23)
        Me.ctrButtonTipoPrecio.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonTipoPrecio.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrLabelItemPrecios, Me.ctrItemPrecioOpcion1, Me.ctrItemPrecioOpcion2, Me.ctrLabelItemPrecios2, Me.ctrItemPrecioOpcion3})
        Me.ctrButtonTipoPrecio.SubItemsExpandWidth = 20
        Me.ctrButtonTipoPrecio.Symbol = ""
        Me.ctrButtonTipoPrecio.SymbolSize = 10.0!
        Me.ctrButtonTipoPrecio.TabIndex = 38
        Me.ctrButtonTipoPrecio.Text = "Precios (Ctrl+D)"
        '
        'ctrLabelItemPrecios
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelItemPrecios, "Label")
        Me.ctrLabelItemPrecios.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrLabelItemPrecios.GlobalItem = False
        Me.ctrLabelItemPrecios.Name = "ctrLabelItemPrecios"
        Me.ctrLabelItemPrecios.Text = "Precios"
        '
        'ctrItemPrecioOpcion1
        '
        Me.ctrItemPrecioOpcion1.Checked = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemPrecioOpcion1, "Button")
        Me.ctrItemPrecioOpcion1.GlobalItem = False
        Me.ctrItemPrecioOpcion1.Name = "ctrItemPrecioOpcion1"
        Me.ctrItemPrecioOpcion1.OptionGroup = "Precios"
        Me.ctrItemPrecioOpcion1.Text = "Precio 1"
        '
        'ctrItemPrecioOpcion2
        '
        Me.ctrItemPrecioOpcion2.AutoCheckOnClick = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemPrecioOpcion2, "Button")
        Me.ctrItemPrecioOpcion2.GlobalItem = False
        Me.ctrItemPrecioOpcion2.Name = "ctrItemPrecioOpcion2"
        Me.ctrItemPrecioOpcion2.OptionGroup = "Precios"
        Me.ctrItemPrecioOpcion2.Text = "Precio 2"
        '
        'ctrLabelItemPrecios2
        '
        Me.ctrLabelItemPrecios2.BeginGroup = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelItemPrecios2, "Label")
        Me.ctrLabelItemPrecios2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrLabelItemPrecios2.GlobalItem = False
        Me.ctrLabelItemPrecios2.Name = "ctrLabelItemPrecios2"
        Me.ctrLabelItemPrecios2.Text = "Otros"
        '
        'ctrItemPrecioOpcion3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemPrecioOpcion3, "Button")
        Me.ctrItemPrecioOpcion3.GlobalItem = False
        Me.ctrItemPrecioOpcion3.Name = "ctrItemPrecioOpcion3"
        Me.ctrItemPrecioOpcion3.OptionGroup = "Precios"
        Me.ctrItemPrecioOpcion3.Text = "Precio 3"
        '
        'ctrComboFacturarA
        '
        Me.ctrComboFacturarA.AutoExpandOnFocus = True
        Me.ctrComboFacturarA.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrComboFacturarA.DisplayMember = "Matchcode"
        Me.ctrComboFacturarA.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ctrComboFacturarA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrEstiloProvider.SetEstilo(Me.ctrComboFacturarA, "InputCombo")
        Me.ctrComboFacturarA.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.ctrComboFacturarA.ForeColor = System.Drawing.Color.Black
        Me.ctrComboFacturarA.FormattingEnabled = True
        Me.ctrComboFacturarA.ItemHeight = 22
        Me.ctrComboFacturarA.Location = New System.Drawing.Point(146, 115)
        Me.ctrComboFacturarA.Name = "ctrComboFacturarA"
        Me.ctrComboFacturarA.Size = New System.Drawing.Size(295, 28)
        Me.ctrComboFacturarA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrComboFacturarA.TabIndex = 1
        Me.ctrComboFacturarA.WatermarkFont = New System.Drawing.Font("Segoe UI", 10.75!, System.Drawing.FontStyle.Italic)
        Me.ctrComboFacturarA.WatermarkText = "Buscar por: Razón(es) social(es) o alias"
        '
        'ctrLabelFacturarA
        '
        Me.ctrLabelFacturarA.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelFacturarA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelFacturarA, "Label")
        Me.ctrLabelFacturarA.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelFacturarA.Location = New System.Drawing.Point(22, 115)
        Me.ctrLabelFacturarA.Name = "ctrLabelFacturarA"
        Me.ctrLabelFacturarA.Size = New System.Drawing.Size(74, 18)
        Me.ctrLabelFacturarA.Symbol = "57680"
        Me.ctrLabelFacturarA.SymbolSize = 15.0!
        Me.ctrLabelFacturarA.TabIndex = 0
        Me.ctrLabelFacturarA.Text = "Facturar a:"
        '
        'ctrLabelTituloCliente
        '
        Me.ctrLabelTituloCliente.AutoSize = True
        Me.ctrLabelTituloCliente.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelTituloCliente.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelTituloCliente, "Label")
        Me.ctrLabelTituloCliente.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelTituloCliente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabelTituloCliente.Location = New System.Drawing.Point(20, 177)
        Me.ctrLabelTituloCliente.Name = "ctrLabelTituloCliente"
        Me.ctrLabelTituloCliente.Size = New System.Drawing.Size(91, 25)
        Me.ctrLabelTituloCliente.Symbol = ""
        Me.ctrLabelTituloCliente.SymbolSize = 15.0!
        Me.ctrLabelTituloCliente.TabIndex = 4
        Me.ctrLabelTituloCliente.Tag = ""
        Me.ctrLabelTituloCliente.Text = "Cliente"
        '
        'ctrLabelRestanteAPagar
        '
        Me.ctrLabelRestanteAPagar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLabelRestanteAPagar.AutoSize = True
        Me.ctrLabelRestanteAPagar.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelRestanteAPagar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelRestanteAPagar, "Label")
        Me.ctrLabelRestanteAPagar.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelRestanteAPagar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabelRestanteAPagar.Intervalo = 500
        Me.ctrLabelRestanteAPagar.Location = New System.Drawing.Point(776, 111)
        Me.ctrLabelRestanteAPagar.Name = "ctrLabelRestanteAPagar"
        Me.ctrLabelRestanteAPagar.Size = New System.Drawing.Size(193, 25)
        Me.ctrLabelRestanteAPagar.Symbol = ""
        Me.ctrLabelRestanteAPagar.SymbolSize = 15.0!
        Me.ctrLabelRestanteAPagar.TabIndex = 2
        Me.ctrLabelRestanteAPagar.Tag = ""
        Me.ctrLabelRestanteAPagar.Text = "Restante a pagar"
        '
        'ctrPanelEncabezado
        '
        Me.ctrPanelEncabezado.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelEncabezado.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelEncabezado.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelEncabezado.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelEncabezado, Nothing)
        Me.ctrPanelEncabezado.Location = New System.Drawing.Point(3, 5)
        Me.ctrPanelEncabezado.Name = "ctrPanelEncabezado"
        Me.ctrPanelEncabezado.Size = New System.Drawing.Size(986, 100)
        Me.ctrPanelEncabezado.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelEncabezado.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelEncabezado.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelEncabezado.Style.BackgroundImage = Global.ZenriTor.JALRINIX.My.Resources.Resource.Encabezado_PuntoDeVenta
        Me.ctrPanelEncabezado.Style.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.TopRight
        Me.ctrPanelEncabezado.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelEncabezado.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelEncabezado.Style.GradientAngle = 90
        Me.ctrPanelEncabezado.TabIndex = 34
        '
        'ctrInputProducto
        '
        '
        '
        '
        Me.ctrInputProducto.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrInputProducto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrInputProducto.ButtonCustom.Enabled = False
        Me.ctrInputProducto.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrInputProducto.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrInputProducto.DisplayFormat = "0.###"
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInputProducto, "InputDouble")
        Me.ctrInputProducto.FocusHighlightEnabled = True
        Me.ctrInputProducto.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrInputProducto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrInputProducto.Increment = 1.0R
        Me.ctrInputProducto.Location = New System.Drawing.Point(20, 234)
        Me.ctrInputProducto.MaxValue = 999999.999R
        Me.ctrInputProducto.MinValue = 0.001R
        Me.ctrInputProducto.Name = "ctrInputProducto"
        Me.ctrInputProducto.Size = New System.Drawing.Size(85, 30)
        Me.ctrInputProducto.TabIndex = 7
        Me.ctrInputProducto.Value = 1.0R
        Me.ctrInputProducto.WatermarkFont = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Italic)
        Me.ctrInputProducto.WatermarkText = "Cant."
        '
        'ctrLabelTotal
        '
        Me.ctrLabelTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLabelTotal.AutoSize = True
        Me.ctrLabelTotal.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelTotal, "Label")
        Me.ctrLabelTotal.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelTotal.Location = New System.Drawing.Point(829, 546)
        Me.ctrLabelTotal.Name = "ctrLabelTotal"
        Me.ctrLabelTotal.Size = New System.Drawing.Size(44, 25)
        Me.ctrLabelTotal.TabIndex = 14
        Me.ctrLabelTotal.Text = "Total:"
        Me.ctrLabelTotal.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ctrInputCliente
        '
        Me.ctrInputCliente.Activo = True
        Me.ctrInputCliente.AutoSelectAll = True
        Me.ctrInputCliente.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ctrInputCliente.Border.Class = "TextBoxBorder"
        Me.ctrInputCliente.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrInputCliente.ButtonCustom.Shortcut = DevComponents.DotNetBar.eShortcut.F6
        Me.ctrInputCliente.ButtonCustom.Visible = True
        Me.ctrInputCliente.CanBeEmpty = False
        Me.ctrInputCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctrInputCliente.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInputCliente, "InputSearch")
        Me.ctrInputCliente.FocusHighlightEnabled = True
        Me.ctrInputCliente.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrInputCliente.ForeColor = System.Drawing.Color.Black
        Me.ctrInputCliente.HelpId = "ManualPuntoDeVenta"
        Me.ctrInputCliente.Location = New System.Drawing.Point(111, 234)
        Me.ctrInputCliente.MaxLength = 20
        Me.ctrInputCliente.Name = "ctrInputCliente"
        Me.ctrInputCliente.PreventEnterBeep = True
        Me.ctrInputCliente.RegistroSeleccionado = Nothing
        Me.ctrInputCliente.Size = New System.Drawing.Size(205, 30)
        Me.ctrInputCliente.StartShortCut = System.Windows.Forms.Shortcut.None
        Me.ctrInputCliente.SuperToolTipControl = Nothing
        Me.ctrInputCliente.SuperToolTipField = ""
        Me.ctrInputCliente.SuperToolTipHeader = ""
        Me.ctrInputCliente.TabIndex = 8
        Me.ctrInputCliente.WatermarkFont = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Italic)
        Me.ctrInputCliente.WatermarkText = "Buscar por: Nombres o apellidos"
        '
        'ctrInputTotal
        '
        Me.ctrInputTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrInputTotal.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrInputTotal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrInputTotal.ButtonCustom.Enabled = False
        Me.ctrInputTotal.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrInputTotal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrInputTotal.DisabledForeColor = System.Drawing.Color.Black
        Me.ctrInputTotal.DisplayFormat = "c"
        Me.ctrInputTotal.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInputTotal, "InputDouble")
        Me.ctrInputTotal.FocusHighlightEnabled = True
        Me.ctrInputTotal.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrInputTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrInputTotal.Increment = 1.0R
        Me.ctrInputTotal.Location = New System.Drawing.Point(879, 546)
        Me.ctrInputTotal.MaxValue = 99999999.9999R
        Me.ctrInputTotal.MinValue = 0R
        Me.ctrInputTotal.Name = "ctrInputTotal"
        Me.ctrInputTotal.Size = New System.Drawing.Size(90, 30)
        Me.ctrInputTotal.TabIndex = 15
        Me.ctrInputTotal.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrLabelNota
        '
        Me.ctrLabelNota.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLabelNota.AutoSize = True
        Me.ctrLabelNota.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelNota.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelNota, "Label")
        Me.ctrLabelNota.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelNota.Location = New System.Drawing.Point(382, 546)
        Me.ctrLabelNota.Name = "ctrLabelNota"
        Me.ctrLabelNota.Size = New System.Drawing.Size(32, 25)
        Me.ctrLabelNota.TabIndex = 12
        Me.ctrLabelNota.Text = "Nota:"
        Me.ctrLabelNota.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ctrInputNota
        '
        Me.ctrInputNota.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrInputNota.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrInputNota.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrInputNota.ButtonCustom.Enabled = False
        Me.ctrInputNota.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrInputNota.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrInputNota.DisabledForeColor = System.Drawing.Color.Black
        Me.ctrInputNota.DisplayFormat = "c"
        Me.ctrInputNota.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInputNota, "InputDouble")
        Me.ctrInputNota.FocusHighlightEnabled = True
        Me.ctrInputNota.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrInputNota.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrInputNota.Increment = 1.0R
        Me.ctrInputNota.Location = New System.Drawing.Point(420, 546)
        Me.ctrInputNota.MaxValue = 99999999.9999R
        Me.ctrInputNota.MinValue = 0R
        Me.ctrInputNota.Name = "ctrInputNota"
        Me.ctrInputNota.Size = New System.Drawing.Size(85, 30)
        Me.ctrInputNota.TabIndex = 13
        Me.ctrInputNota.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrLabelUtilidad
        '
        Me.ctrLabelUtilidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrLabelUtilidad.AutoSize = True
        Me.ctrLabelUtilidad.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelUtilidad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelUtilidad, "Label")
        Me.ctrLabelUtilidad.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelUtilidad.Location = New System.Drawing.Point(25, 546)
        Me.ctrLabelUtilidad.Name = "ctrLabelUtilidad"
        Me.ctrLabelUtilidad.Size = New System.Drawing.Size(72, 25)
        Me.ctrLabelUtilidad.TabIndex = 10
        Me.ctrLabelUtilidad.Text = "Utilidad:"
        Me.ctrLabelUtilidad.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ctrInputUtilidad
        '
        Me.ctrInputUtilidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.ctrInputUtilidad.BackgroundStyle.Class = "TextBoxBorder"
        Me.ctrInputUtilidad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrInputUtilidad.ButtonCustom.Enabled = False
        Me.ctrInputUtilidad.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.ctrInputUtilidad.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.ctrInputUtilidad.DisabledForeColor = System.Drawing.Color.Black
        Me.ctrInputUtilidad.DisplayFormat = "c"
        Me.ctrInputUtilidad.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrInputUtilidad, "InputDouble")
        Me.ctrInputUtilidad.FocusHighlightEnabled = True
        Me.ctrInputUtilidad.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrInputUtilidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrInputUtilidad.Increment = 1.0R
        Me.ctrInputUtilidad.Location = New System.Drawing.Point(103, 546)
        Me.ctrInputUtilidad.MaxValue = 99999999.9999R
        Me.ctrInputUtilidad.MinValue = 0R
        Me.ctrInputUtilidad.Name = "ctrInputUtilidad"
        Me.ctrInputUtilidad.Size = New System.Drawing.Size(90, 30)
        Me.ctrInputUtilidad.TabIndex = 11
        Me.ctrInputUtilidad.WatermarkFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        '
        'ctrDgvDetalles
        '
        Me.ctrDgvDetalles.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.ctrDgvDetalles.AllowExternalDrop = False
        Me.ctrDgvDetalles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrDgvDetalles.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.ctrDgvDetalles.BackgroundStyle.Class = "DataGridViewBorder"
        Me.ctrDgvDetalles.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrDgvDetalles.CanDeleteWithSuprim = True
        Me.ctrDgvDetalles.CarpetaRegEdit = "PuntoDeVenta"
        Me.ctrDgvDetalles.DoubleClickTogglesNode = False
        Me.ctrDgvDetalles.DragDropEnabled = False
        Me.ctrDgvDetalles.DragDropNodeCopyEnabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrDgvDetalles, "DataGridViewX")
        Me.ctrDgvDetalles.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.ctrDgvDetalles.ExpandWidth = 0
        Me.ctrDgvDetalles.Font = New System.Drawing.Font("Segoe UI", 10.75!)
        Me.ctrDgvDetalles.ForeColor = System.Drawing.Color.Black
        Me.ctrDgvDetalles.GridColumnLineResizeEnabled = True
        Me.ctrDgvDetalles.GridColumnLines = False
        Me.ctrDgvDetalles.GridLinesColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.ctrDgvDetalles.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ctrDgvDetalles.Location = New System.Drawing.Point(20, 270)
        Me.ctrDgvDetalles.MultiSelect = True
        Me.ctrDgvDetalles.Name = "ctrDgvDetalles"
        Me.ctrDgvDetalles.NodesConnector = Me.ctrNodeConnector3
        Me.ctrDgvDetalles.NodeStyle = Me.ctrElementStyle4
        Me.ctrDgvDetalles.PathSeparator = ";"
        Me.ctrDgvDetalles.PermitirDuplicados = True
        Me.ctrDgvDetalles.SelectionBoxStyle = DevComponents.AdvTree.eSelectionStyle.FullRowSelect
        Me.ctrDgvDetalles.Size = New System.Drawing.Size(949, 384)
        Me.ctrDgvDetalles.Styles.Add(Me.ctrElementStyle4)
        Me.ctrDgvDetalles.TabIndex = 9
        '
        'ctrNodeConnector3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrNodeConnector3, Nothing)
        Me.ctrNodeConnector3.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ctrElementStyle4
        '
        Me.ctrElementStyle4.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrElementStyle4.Name = "NodeEstado"
        Me.ctrElementStyle4.TextColor = System.Drawing.SystemColors.ControlText
        '
        'ctrLabelIdentificadorGasto
        '
        Me.ctrLabelIdentificadorGasto.AutoSize = True
        Me.ctrLabelIdentificadorGasto.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ctrLabelIdentificadorGasto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrEstiloProvider.SetEstilo(Me.ctrLabelIdentificadorGasto, "Label")
        Me.ctrLabelIdentificadorGasto.Font = New System.Drawing.Font("Segoe UI", 12.75!)
        Me.ctrLabelIdentificadorGasto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ctrLabelIdentificadorGasto.Location = New System.Drawing.Point(20, 146)
        Me.ctrLabelIdentificadorGasto.Name = "ctrLabelIdentificadorGasto"
        Me.ctrLabelIdentificadorGasto.Size = New System.Drawing.Size(101, 25)
        Me.ctrLabelIdentificadorGasto.Symbol = ""
        Me.ctrLabelIdentificadorGasto.SymbolSize = 15.0!
        Me.ctrLabelIdentificadorGasto.TabIndex = 3
        Me.ctrLabelIdentificadorGasto.Tag = ""
        Me.ctrLabelIdentificadorGasto.Text = "C.R.U.O.S."
        '
        'ctrExpandablePanelGasto
        '
        Me.ctrExpandablePanelGasto.AutoScroll = True
        Me.ctrExpandablePanelGasto.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrExpandablePanelGasto.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ctrExpandablePanelGasto.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrExpandablePanelGasto.Controls.Add(Me.ctrPanelWorkAreaCostos)
        Me.ctrExpandablePanelGasto.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrExpandablePanelGasto.Dock = System.Windows.Forms.DockStyle.Left
        Me.ctrEstiloProvider.SetEstilo(Me.ctrExpandablePanelGasto, "ExpandablePanel")
        Me.ctrExpandablePanelGasto.Font = New System.Drawing.Font("Segoe UI", 10.5!)
        Me.ctrExpandablePanelGasto.HideControlsWhenCollapsed = True
        Me.ctrExpandablePanelGasto.Location = New System.Drawing.Point(11, 11)
        Me.ctrExpandablePanelGasto.Name = "ctrExpandablePanelGasto"
        Me.ctrExpandablePanelGasto.Padding = New System.Windows.Forms.Padding(1)
        Me.ctrExpandablePanelGasto.Size = New System.Drawing.Size(245, 592)
        Me.ctrExpandablePanelGasto.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrExpandablePanelGasto.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ctrExpandablePanelGasto.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ctrExpandablePanelGasto.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrExpandablePanelGasto.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ctrExpandablePanelGasto.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Right
        Me.ctrExpandablePanelGasto.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ctrExpandablePanelGasto.Style.GradientAngle = 90
        Me.ctrExpandablePanelGasto.TabIndex = 46
        Me.ctrExpandablePanelGasto.TitleHeight = 32
        Me.ctrExpandablePanelGasto.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrExpandablePanelGasto.TitleStyle.BackColor1.Color = System.Drawing.Color.Gainsboro
        Me.ctrExpandablePanelGasto.TitleStyle.BackColor2.Color = System.Drawing.Color.Gainsboro
        Me.ctrExpandablePanelGasto.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ctrExpandablePanelGasto.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrExpandablePanelGasto.TitleStyle.BorderSide = DevComponents.DotNetBar.eBorderSide.Right
        Me.ctrExpandablePanelGasto.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrExpandablePanelGasto.TitleStyle.GradientAngle = 90
        Me.ctrExpandablePanelGasto.TitleText = "Menú"
        '
        'ctrPanelWorkAreaCostos
        '
        Me.ctrPanelWorkAreaCostos.AutoScroll = True
        Me.ctrPanelWorkAreaCostos.CanvasColor = System.Drawing.SystemColors.Control
        Me.ctrPanelWorkAreaCostos.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonPuntoDeVenta)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrSeparadorMenu1)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonMenuCtrlE)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonMenuCtrlS)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrSeparadorMenu2)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonMenuF8)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonVentaRapidaIncidencia)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonMenuCtrlS2)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrSeparadorMenu3)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonMenuCtrlM)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonCobrar)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonMenuF5)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonProcesar)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonNotaMantenerEnCaptura)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrSeparadorMenu4)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonMenuCtrlH)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonMenuCtrlB)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonMenuCtrlA)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrSeparadorMenu5)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonMenuCtrlF)
        Me.ctrPanelWorkAreaCostos.Controls.Add(Me.ctrButtonMenuCtrlR)
        Me.ctrPanelWorkAreaCostos.DisabledBackColor = System.Drawing.Color.Empty
        Me.ctrPanelWorkAreaCostos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrEstiloProvider.SetEstilo(Me.ctrPanelWorkAreaCostos, Nothing)
        Me.ctrPanelWorkAreaCostos.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrPanelWorkAreaCostos.Location = New System.Drawing.Point(1, 33)
        Me.ctrPanelWorkAreaCostos.Name = "ctrPanelWorkAreaCostos"
        Me.ctrPanelWorkAreaCostos.Padding = New System.Windows.Forms.Padding(5)
        Me.ctrPanelWorkAreaCostos.ScrollBarAppearance = DevComponents.DotNetBar.eScrollBarAppearance.ApplicationScroll
        Me.ctrPanelWorkAreaCostos.Size = New System.Drawing.Size(243, 558)
        Me.ctrPanelWorkAreaCostos.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ctrPanelWorkAreaCostos.Style.BackColor1.Alpha = CType(0, Byte)
        Me.ctrPanelWorkAreaCostos.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkAreaCostos.Style.BackColor2.Alpha = CType(0, Byte)
        Me.ctrPanelWorkAreaCostos.Style.BackColor2.Color = System.Drawing.Color.Transparent
        Me.ctrPanelWorkAreaCostos.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ctrPanelWorkAreaCostos.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ctrPanelWorkAreaCostos.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Top
        Me.ctrPanelWorkAreaCostos.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ctrPanelWorkAreaCostos.Style.GradientAngle = 90
        Me.ctrPanelWorkAreaCostos.TabIndex = 47
        '
        'ctrButtonPuntoDeVenta
        '
        Me.ctrButtonPuntoDeVenta.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonPuntoDeVenta.AutoExpandOnClick = True
        Me.ctrButtonPuntoDeVenta.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonPuntoDeVenta.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonPuntoDeVenta.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonPuntoDeVenta, "ButtonItem")
        Me.ctrButtonPuntoDeVenta.ImageTextSpacing = 10
        Me.ctrButtonPuntoDeVenta.Location = New System.Drawing.Point(5, 505)
        Me.ctrButtonPuntoDeVenta.Name = "ctrButtonPuntoDeVenta"
        Me.ctrButtonPuntoDeVenta.PopupSide = DevComponents.DotNetBar.ePopupSide.Right
        Me.ctrButtonPuntoDeVenta.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonPuntoDeVenta.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonPuntoDeVenta.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrItemFacturarPuntoDeVenta, Me.ctrItemFacturarOtro})
        Me.ctrButtonPuntoDeVenta.SubItemsExpandWidth = 20
        Me.ctrButtonPuntoDeVenta.Symbol = ""
        Me.ctrButtonPuntoDeVenta.SymbolSize = 14.0!
        Me.ctrButtonPuntoDeVenta.TabIndex = 27
        Me.ctrButtonPuntoDeVenta.Text = "Facturar en:"
        Me.ctrButtonPuntoDeVenta.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrItemFacturarPuntoDeVenta
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemFacturarPuntoDeVenta, "ButtonItem")
        Me.ctrItemFacturarPuntoDeVenta.Name = "ctrItemFacturarPuntoDeVenta"
        Me.ctrItemFacturarPuntoDeVenta.Symbol = ""
        Me.ctrItemFacturarPuntoDeVenta.SymbolSize = 11.0!
        Me.ctrItemFacturarPuntoDeVenta.Text = "Punto de Venta"
        '
        'ctrItemFacturarOtro
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemFacturarOtro, "ButtonItem")
        Me.ctrItemFacturarOtro.Name = "ctrItemFacturarOtro"
        Me.ctrItemFacturarOtro.Symbol = ""
        Me.ctrItemFacturarOtro.SymbolSize = 11.0!
        Me.ctrItemFacturarOtro.Text = "Otro"
        '
        'ctrSeparadorMenu1
        '
        Me.ctrSeparadorMenu1.BackColor = System.Drawing.Color.DimGray
        '
        '
        '
        Me.ctrSeparadorMenu1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSeparadorMenu1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSeparadorMenu1, "Separator")
        Me.ctrSeparadorMenu1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrSeparadorMenu1.Location = New System.Drawing.Point(5, 504)
        Me.ctrSeparadorMenu1.Name = "ctrSeparadorMenu1"
        Me.ctrSeparadorMenu1.Size = New System.Drawing.Size(233, 1)
        Me.ctrSeparadorMenu1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSeparadorMenu1.TabIndex = 26
        Me.ctrSeparadorMenu1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ctrButtonMenuCtrlE
        '
        Me.ctrButtonMenuCtrlE.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonMenuCtrlE.AutoExpandOnClick = True
        Me.ctrButtonMenuCtrlE.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonMenuCtrlE.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonMenuCtrlE.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonMenuCtrlE, "ButtonItem")
        Me.ctrButtonMenuCtrlE.ImageTextSpacing = 10
        Me.ctrButtonMenuCtrlE.Location = New System.Drawing.Point(5, 471)
        Me.ctrButtonMenuCtrlE.Name = "ctrButtonMenuCtrlE"
        Me.ctrButtonMenuCtrlE.PopupSide = DevComponents.DotNetBar.ePopupSide.Right
        Me.ctrButtonMenuCtrlE.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlE)
        Me.ctrButtonMenuCtrlE.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonMenuCtrlE.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonMenuCtrlE.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrItemMenuCtrlE1, Me.ctrItemMenuCtrlE2})
        Me.ctrButtonMenuCtrlE.SubItemsExpandWidth = 20
        Me.ctrButtonMenuCtrlE.Symbol = ""
        Me.ctrButtonMenuCtrlE.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.ctrButtonMenuCtrlE.SymbolSize = 14.0!
        Me.ctrButtonMenuCtrlE.TabIndex = 23
        Me.ctrButtonMenuCtrlE.Text = "Ctrl+E"
        Me.ctrButtonMenuCtrlE.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrItemMenuCtrlE1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemMenuCtrlE1, "ButtonItem")
        Me.ctrItemMenuCtrlE1.Name = "ctrItemMenuCtrlE1"
        Me.ctrItemMenuCtrlE1.Symbol = ""
        Me.ctrItemMenuCtrlE1.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.ctrItemMenuCtrlE1.SymbolSize = 11.0!
        Me.ctrItemMenuCtrlE1.Text = "Opción 1"
        '
        'ctrItemMenuCtrlE2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemMenuCtrlE2, "ButtonItem")
        Me.ctrItemMenuCtrlE2.Name = "ctrItemMenuCtrlE2"
        Me.ctrItemMenuCtrlE2.Symbol = ""
        Me.ctrItemMenuCtrlE2.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.ctrItemMenuCtrlE2.SymbolSize = 11.0!
        Me.ctrItemMenuCtrlE2.Text = "Opción 2"
        '
        'ctrButtonMenuCtrlS
        '
        Me.ctrButtonMenuCtrlS.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonMenuCtrlS.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonMenuCtrlS.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonMenuCtrlS.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonMenuCtrlS, "ButtonItem")
        Me.ctrButtonMenuCtrlS.ImageTextSpacing = 10
        Me.ctrButtonMenuCtrlS.Location = New System.Drawing.Point(5, 438)
        Me.ctrButtonMenuCtrlS.Name = "ctrButtonMenuCtrlS"
        Me.ctrButtonMenuCtrlS.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlS)
        Me.ctrButtonMenuCtrlS.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonMenuCtrlS.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonMenuCtrlS.Symbol = "57680"
        Me.ctrButtonMenuCtrlS.SymbolSize = 14.0!
        Me.ctrButtonMenuCtrlS.TabIndex = 19
        Me.ctrButtonMenuCtrlS.Text = "Ctrl+S"
        Me.ctrButtonMenuCtrlS.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrSeparadorMenu2
        '
        Me.ctrSeparadorMenu2.BackColor = System.Drawing.Color.DimGray
        '
        '
        '
        Me.ctrSeparadorMenu2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSeparadorMenu2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSeparadorMenu2, "Separator")
        Me.ctrSeparadorMenu2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrSeparadorMenu2.Location = New System.Drawing.Point(5, 437)
        Me.ctrSeparadorMenu2.Name = "ctrSeparadorMenu2"
        Me.ctrSeparadorMenu2.Size = New System.Drawing.Size(233, 1)
        Me.ctrSeparadorMenu2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSeparadorMenu2.TabIndex = 18
        Me.ctrSeparadorMenu2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ctrButtonMenuF8
        '
        Me.ctrButtonMenuF8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonMenuF8.AutoExpandOnClick = True
        Me.ctrButtonMenuF8.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonMenuF8.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonMenuF8.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonMenuF8, "ButtonItem")
        Me.ctrButtonMenuF8.ImageTextSpacing = 10
        Me.ctrButtonMenuF8.Location = New System.Drawing.Point(5, 404)
        Me.ctrButtonMenuF8.Name = "ctrButtonMenuF8"
        Me.ctrButtonMenuF8.PopupSide = DevComponents.DotNetBar.ePopupSide.Right
        Me.ctrButtonMenuF8.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F8)
        Me.ctrButtonMenuF8.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonMenuF8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonMenuF8.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrItemMenuF8A, Me.ctrItemMenuF8B})
        Me.ctrButtonMenuF8.SubItemsExpandWidth = 20
        Me.ctrButtonMenuF8.Symbol = ""
        Me.ctrButtonMenuF8.SymbolSize = 14.0!
        Me.ctrButtonMenuF8.TabIndex = 15
        Me.ctrButtonMenuF8.Text = "F8"
        Me.ctrButtonMenuF8.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrItemMenuF8A
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemMenuF8A, "ButtonItem")
        Me.ctrItemMenuF8A.Name = "ctrItemMenuF8A"
        Me.ctrItemMenuF8A.Symbol = ""
        Me.ctrItemMenuF8A.SymbolSize = 11.0!
        Me.ctrItemMenuF8A.Text = "Opción 1"
        '
        'ctrItemMenuF8B
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemMenuF8B, "ButtonItem")
        Me.ctrItemMenuF8B.Name = "ctrItemMenuF8B"
        Me.ctrItemMenuF8B.Symbol = ""
        Me.ctrItemMenuF8B.SymbolSize = 11.0!
        Me.ctrItemMenuF8B.Text = "Opción 2"
        '
        'ctrButtonVentaRapidaIncidencia
        '
        Me.ctrButtonVentaRapidaIncidencia.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonVentaRapidaIncidencia.AutoExpandOnClick = True
        Me.ctrButtonVentaRapidaIncidencia.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonVentaRapidaIncidencia.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonVentaRapidaIncidencia.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonVentaRapidaIncidencia, "ButtonItem")
        Me.ctrButtonVentaRapidaIncidencia.ImageTextSpacing = 10
        Me.ctrButtonVentaRapidaIncidencia.Location = New System.Drawing.Point(5, 371)
        Me.ctrButtonVentaRapidaIncidencia.Name = "ctrButtonVentaRapidaIncidencia"
        Me.ctrButtonVentaRapidaIncidencia.PopupSide = DevComponents.DotNetBar.ePopupSide.Right
        Me.ctrButtonVentaRapidaIncidencia.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.ctrButtonVentaRapidaIncidencia.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonVentaRapidaIncidencia.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonVentaRapidaIncidencia.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ctrItemIncidencia1, Me.ctrItemIncidencia2, Me.ctrItemIncidencia3, Me.ctrItemIncidencia4})
        Me.ctrButtonVentaRapidaIncidencia.SubItemsExpandWidth = 20
        Me.ctrButtonVentaRapidaIncidencia.Symbol = ""
        Me.ctrButtonVentaRapidaIncidencia.SymbolSize = 14.0!
        Me.ctrButtonVentaRapidaIncidencia.TabIndex = 16
        Me.ctrButtonVentaRapidaIncidencia.Text = "Venta Rápida Incidencia Facturación (F3)"
        Me.ctrButtonVentaRapidaIncidencia.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrItemIncidencia1
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemIncidencia1, "ButtonItem")
        Me.ctrItemIncidencia1.Name = "ctrItemIncidencia1"
        Me.ctrItemIncidencia1.Symbol = ""
        Me.ctrItemIncidencia1.SymbolSize = 11.0!
        Me.ctrItemIncidencia1.Text = "Opción 1"
        '
        'ctrItemIncidencia2
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemIncidencia2, "ButtonItem")
        Me.ctrItemIncidencia2.Name = "ctrItemIncidencia2"
        Me.ctrItemIncidencia2.Symbol = ""
        Me.ctrItemIncidencia2.SymbolSize = 11.0!
        Me.ctrItemIncidencia2.Text = "Opción 2"
        '
        'ctrItemIncidencia3
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemIncidencia3, "ButtonItem")
        Me.ctrItemIncidencia3.Name = "ctrItemIncidencia3"
        Me.ctrItemIncidencia3.Symbol = ""
        Me.ctrItemIncidencia3.SymbolSize = 11.0!
        Me.ctrItemIncidencia3.Text = "Opción 3"
        '
        'ctrItemIncidencia4
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrItemIncidencia4, "ButtonItem")
        Me.ctrItemIncidencia4.Name = "ctrItemIncidencia4"
        Me.ctrItemIncidencia4.Symbol = ""
        Me.ctrItemIncidencia4.SymbolSize = 11.0!
        Me.ctrItemIncidencia4.Text = "Opción 4"
        '
        'ctrButtonMenuCtrlS2
        '
        Me.ctrButtonMenuCtrlS2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonMenuCtrlS2.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonMenuCtrlS2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonMenuCtrlS2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonMenuCtrlS2, "ButtonItem")
        Me.ctrButtonMenuCtrlS2.ImageTextSpacing = 10
        Me.ctrButtonMenuCtrlS2.Location = New System.Drawing.Point(5, 338)
        Me.ctrButtonMenuCtrlS2.Name = "ctrButtonMenuCtrlS2"
        Me.ctrButtonMenuCtrlS2.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlS)
        Me.ctrButtonMenuCtrlS2.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonMenuCtrlS2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonMenuCtrlS2.Symbol = ""
        Me.ctrButtonMenuCtrlS2.SymbolSize = 14.0!
        Me.ctrButtonMenuCtrlS2.TabIndex = 22
        Me.ctrButtonMenuCtrlS2.Text = "Ctrl+S"
        Me.ctrButtonMenuCtrlS2.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrSeparadorMenu3
        '
        Me.ctrSeparadorMenu3.BackColor = System.Drawing.Color.DimGray
        '
        '
        '
        Me.ctrSeparadorMenu3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSeparadorMenu3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSeparadorMenu3, "Separator")
        Me.ctrSeparadorMenu3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrSeparadorMenu3.Location = New System.Drawing.Point(5, 337)
        Me.ctrSeparadorMenu3.Name = "ctrSeparadorMenu3"
        Me.ctrSeparadorMenu3.Size = New System.Drawing.Size(233, 1)
        Me.ctrSeparadorMenu3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSeparadorMenu3.TabIndex = 14
        Me.ctrSeparadorMenu3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ctrButtonMenuCtrlM
        '
        Me.ctrButtonMenuCtrlM.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonMenuCtrlM.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonMenuCtrlM.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonMenuCtrlM.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrButtonMenuCtrlM.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonMenuCtrlM, "ButtonItem")
        Me.ctrButtonMenuCtrlM.ImageTextSpacing = 10
        Me.ctrButtonMenuCtrlM.Location = New System.Drawing.Point(5, 304)
        Me.ctrButtonMenuCtrlM.Name = "ctrButtonMenuCtrlM"
        Me.ctrButtonMenuCtrlM.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlM)
        Me.ctrButtonMenuCtrlM.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonMenuCtrlM.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonMenuCtrlM.Symbol = ""
        Me.ctrButtonMenuCtrlM.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.ctrButtonMenuCtrlM.SymbolSize = 14.0!
        Me.ctrButtonMenuCtrlM.TabIndex = 25
        Me.ctrButtonMenuCtrlM.Text = "Ctrl+M"
        Me.ctrButtonMenuCtrlM.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrButtonCobrar
        '
        Me.ctrButtonCobrar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonCobrar.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonCobrar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonCobrar.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrButtonCobrar.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonCobrar, "ButtonItem")
        Me.ctrButtonCobrar.ImageTextSpacing = 10
        Me.ctrButtonCobrar.Location = New System.Drawing.Point(5, 271)
        Me.ctrButtonCobrar.Name = "ctrButtonCobrar"
        Me.ctrButtonCobrar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F9)
        Me.ctrButtonCobrar.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonCobrar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonCobrar.Symbol = ""
        Me.ctrButtonCobrar.SymbolSize = 14.0!
        Me.ctrButtonCobrar.TabIndex = 28
        Me.ctrButtonCobrar.Text = "Registrar pago o abono (F9)"
        Me.ctrButtonCobrar.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrButtonMenuF5
        '
        Me.ctrButtonMenuF5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonMenuF5.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonMenuF5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonMenuF5.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrButtonMenuF5.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonMenuF5, "ButtonItem")
        Me.ctrButtonMenuF5.ImageTextSpacing = 10
        Me.ctrButtonMenuF5.Location = New System.Drawing.Point(5, 238)
        Me.ctrButtonMenuF5.Name = "ctrButtonMenuF5"
        Me.ctrButtonMenuF5.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F5)
        Me.ctrButtonMenuF5.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonMenuF5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonMenuF5.Symbol = ""
        Me.ctrButtonMenuF5.SymbolSize = 14.0!
        Me.ctrButtonMenuF5.TabIndex = 12
        Me.ctrButtonMenuF5.Text = "F5"
        Me.ctrButtonMenuF5.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrButtonProcesar
        '
        Me.ctrButtonProcesar.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonProcesar.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonProcesar.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonProcesar.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonProcesar, "ButtonItem")
        Me.ctrButtonProcesar.ImageTextSpacing = 10
        Me.ctrButtonProcesar.Location = New System.Drawing.Point(5, 205)
        Me.ctrButtonProcesar.Name = "ctrButtonProcesar"
        Me.ctrButtonProcesar.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.ctrButtonProcesar.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonProcesar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonProcesar.Symbol = ""
        Me.ctrButtonProcesar.SymbolSize = 14.0!
        Me.ctrButtonProcesar.TabIndex = 10
        Me.ctrButtonProcesar.Text = "Registrar venta (F4)"
        Me.ctrButtonProcesar.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrButtonNotaMantenerEnCaptura
        '
        Me.ctrButtonNotaMantenerEnCaptura.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonNotaMantenerEnCaptura.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonNotaMantenerEnCaptura.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonNotaMantenerEnCaptura.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrButtonNotaMantenerEnCaptura.Enabled = False
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonNotaMantenerEnCaptura, "ButtonItem")
        Me.ctrButtonNotaMantenerEnCaptura.ImageTextSpacing = 10
        Me.ctrButtonNotaMantenerEnCaptura.Location = New System.Drawing.Point(5, 172)
        Me.ctrButtonNotaMantenerEnCaptura.Name = "ctrButtonNotaMantenerEnCaptura"
        Me.ctrButtonNotaMantenerEnCaptura.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.ctrButtonNotaMantenerEnCaptura.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonNotaMantenerEnCaptura.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonNotaMantenerEnCaptura.Symbol = ""
        Me.ctrButtonNotaMantenerEnCaptura.SymbolSize = 14.0!
        Me.ctrButtonNotaMantenerEnCaptura.TabIndex = 9
        Me.ctrButtonNotaMantenerEnCaptura.Text = "Mantener en captura y F2"
        Me.ctrButtonNotaMantenerEnCaptura.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrSeparadorMenu4
        '
        Me.ctrSeparadorMenu4.BackColor = System.Drawing.Color.DimGray
        '
        '
        '
        Me.ctrSeparadorMenu4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSeparadorMenu4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSeparadorMenu4, "Separator")
        Me.ctrSeparadorMenu4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrSeparadorMenu4.Location = New System.Drawing.Point(5, 171)
        Me.ctrSeparadorMenu4.Name = "ctrSeparadorMenu4"
        Me.ctrSeparadorMenu4.Size = New System.Drawing.Size(233, 1)
        Me.ctrSeparadorMenu4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSeparadorMenu4.TabIndex = 8
        Me.ctrSeparadorMenu4.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ctrButtonMenuCtrlH
        '
        Me.ctrButtonMenuCtrlH.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonMenuCtrlH.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonMenuCtrlH.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonMenuCtrlH.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonMenuCtrlH, "ButtonItem")
        Me.ctrButtonMenuCtrlH.ImageTextSpacing = 10
        Me.ctrButtonMenuCtrlH.Location = New System.Drawing.Point(5, 138)
        Me.ctrButtonMenuCtrlH.Name = "ctrButtonMenuCtrlH"
        Me.ctrButtonMenuCtrlH.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlH)
        Me.ctrButtonMenuCtrlH.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonMenuCtrlH.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonMenuCtrlH.Symbol = ""
        Me.ctrButtonMenuCtrlH.SymbolSize = 14.0!
        Me.ctrButtonMenuCtrlH.TabIndex = 6
        Me.ctrButtonMenuCtrlH.Text = "Ctrl+H"
        Me.ctrButtonMenuCtrlH.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrButtonMenuCtrlB
        '
        Me.ctrButtonMenuCtrlB.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonMenuCtrlB.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonMenuCtrlB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonMenuCtrlB.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonMenuCtrlB, "ButtonItem")
        Me.ctrButtonMenuCtrlB.ImageTextSpacing = 10
        Me.ctrButtonMenuCtrlB.Location = New System.Drawing.Point(5, 105)
        Me.ctrButtonMenuCtrlB.Name = "ctrButtonMenuCtrlB"
        Me.ctrButtonMenuCtrlB.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlB)
        Me.ctrButtonMenuCtrlB.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonMenuCtrlB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonMenuCtrlB.Symbol = ""
        Me.ctrButtonMenuCtrlB.SymbolSize = 14.0!
        Me.ctrButtonMenuCtrlB.TabIndex = 4
        Me.ctrButtonMenuCtrlB.Text = "Ctrl+B"
        Me.ctrButtonMenuCtrlB.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrButtonMenuCtrlA
        '
        Me.ctrButtonMenuCtrlA.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonMenuCtrlA.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonMenuCtrlA.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonMenuCtrlA.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonMenuCtrlA, "ButtonItem")
        Me.ctrButtonMenuCtrlA.ImageTextSpacing = 10
        Me.ctrButtonMenuCtrlA.Location = New System.Drawing.Point(5, 72)
        Me.ctrButtonMenuCtrlA.Name = "ctrButtonMenuCtrlA"
        Me.ctrButtonMenuCtrlA.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.ctrButtonMenuCtrlA.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonMenuCtrlA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonMenuCtrlA.Symbol = ""
        Me.ctrButtonMenuCtrlA.SymbolSize = 14.0!
        Me.ctrButtonMenuCtrlA.TabIndex = 3
        Me.ctrButtonMenuCtrlA.Text = "Ctrl+A"
        Me.ctrButtonMenuCtrlA.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrSeparadorMenu5
        '
        Me.ctrSeparadorMenu5.BackColor = System.Drawing.Color.DimGray
        '
        '
        '
        Me.ctrSeparadorMenu5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ctrSeparadorMenu5.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrSeparadorMenu5, "Separator")
        Me.ctrSeparadorMenu5.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctrSeparadorMenu5.Location = New System.Drawing.Point(5, 71)
        Me.ctrSeparadorMenu5.Name = "ctrSeparadorMenu5"
        Me.ctrSeparadorMenu5.Size = New System.Drawing.Size(233, 1)
        Me.ctrSeparadorMenu5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrSeparadorMenu5.TabIndex = 21
        Me.ctrSeparadorMenu5.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ctrButtonMenuCtrlF
        '
        Me.ctrButtonMenuCtrlF.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonMenuCtrlF.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonMenuCtrlF.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonMenuCtrlF.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonMenuCtrlF, "ButtonItem")
        Me.ctrButtonMenuCtrlF.ImageTextSpacing = 10
        Me.ctrButtonMenuCtrlF.Location = New System.Drawing.Point(5, 38)
        Me.ctrButtonMenuCtrlF.Name = "ctrButtonMenuCtrlF"
        Me.ctrButtonMenuCtrlF.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlF)
        Me.ctrButtonMenuCtrlF.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonMenuCtrlF.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonMenuCtrlF.Symbol = ""
        Me.ctrButtonMenuCtrlF.SymbolSize = 14.0!
        Me.ctrButtonMenuCtrlF.TabIndex = 24
        Me.ctrButtonMenuCtrlF.Text = "Ctrl+F"
        Me.ctrButtonMenuCtrlF.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrButtonMenuCtrlR
        '
        Me.ctrButtonMenuCtrlR.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ctrButtonMenuCtrlR.BackColor = System.Drawing.Color.Transparent
        Me.ctrButtonMenuCtrlR.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrButtonMenuCtrlR.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrEstiloProvider.SetEstilo(Me.ctrButtonMenuCtrlR, "ButtonItem")
        Me.ctrButtonMenuCtrlR.ImageTextSpacing = 10
        Me.ctrButtonMenuCtrlR.Location = New System.Drawing.Point(5, 5)
        Me.ctrButtonMenuCtrlR.Name = "ctrButtonMenuCtrlR"
        Me.ctrButtonMenuCtrlR.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlR)
        Me.ctrButtonMenuCtrlR.Size = New System.Drawing.Size(233, 33)
        Me.ctrButtonMenuCtrlR.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ctrButtonMenuCtrlR.Symbol = ""
        Me.ctrButtonMenuCtrlR.SymbolSize = 14.0!
        Me.ctrButtonMenuCtrlR.TabIndex = 20
        Me.ctrButtonMenuCtrlR.Text = "Ctrl+R"
        Me.ctrButtonMenuCtrlR.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ctrBackgroundWorkerReportes
        '
        Me.ctrEstiloProvider.SetEstilo(Me.ctrBackgroundWorkerReportes, Nothing)
        Me.ctrBackgroundWorkerReportes.UsarMismoProceso = True
        '
        'ctrToolbarEscape
        '
        Me.ctrToolbarEscape.AutoExpandOnClick = True
        Me.ctrToolbarEscape.BeginGroup = True
        Me.ctrToolbarEscape.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ctrToolbarEscape.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ctrEstiloProvider.SetEstilo(Me.ctrToolbarEscape, "ButtonItemTitle")
        Me.ctrToolbarEscape.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.ctrToolbarEscape.Name = "ctrToolbarEscape"
        Me.ctrToolbarEscape.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.ctrToolbarEscape.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
        Me.ctrToolbarEscape.SplitButton = True
        Me.ctrToolbarEscape.Symbol = ""
        Me.ctrToolbarEscape.SymbolSize = 10.0!
        Me.ctrToolbarEscape.Text = "F6: Búsqueda rápida de producto"
        '
        'ctrTimerBuscadorProducto
        '
        Me.ctrTimerBuscadorProducto.Enabled = True
        Me.ctrEstiloProvider.SetEstilo(Me.ctrTimerBuscadorProducto, Nothing)
        Me.ctrTimerBuscadorProducto.Interval = 1000
        '
        'Documentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1270, 738)
        Me.Controls.Add(Me.ctrPanelBotones)
        Me.ctrEstiloProvider.SetEstilo(Me, Nothing)
        Me.F10Botón = Me.ctrButtonAceptar
        Me.HelpButton = False
        Me.HelpId = ""
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Documentos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolBarVisible = False
        Me.Controls.SetChildIndex(Me.ctrAviso, 0)
        Me.Controls.SetChildIndex(Me.ctrInformationBar, 0)
        Me.Controls.SetChildIndex(Me.ctrToolBar, 0)
        Me.Controls.SetChildIndex(Me.ctrStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelBotones, 0)
        Me.Controls.SetChildIndex(Me.ctrPanelWorkArea, 0)
        CType(Me.ctrToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrStatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInformationBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrPanelWorkArea.ResumeLayout(False)
        Me.ctrPanelBotones.ResumeLayout(False)
        Me.ctrFormDesign.ResumeLayout(False)
        Me.ctrFormDesignPanel.ResumeLayout(False)
        Me.ctrFormDesignPanel.PerformLayout()
        CType(Me.ctrInputPrecio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInputPagara, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInputCaptura, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInputProducto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInputTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInputNota, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrInputUtilidad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctrDgvDetalles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctrExpandablePanelGasto.ResumeLayout(False)
        Me.ctrPanelWorkAreaCostos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
