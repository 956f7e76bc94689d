Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports ZenriTor.Core.Forms.Controles

Namespace Formularios.PuntoDeVenta
Partial Public Class Documentos
    ' Ticket window (PVTADOC): the only screen is the one Documentos.Pantalla.vb's InitializeComponent builds, under shuffled
    ' names. Read by place and type: quantity box ctrInputProducto (20,234; 1 by default, three decimals), article
    ' search box ctrInputCliente (111,234; upper case, F6), lines grid ctrDgvDetalles (CaptureGrid, 20,270), total
    ' ctrInputTotal (879,546), received payment ctrInputCaptura, type combo ctrComboFacturarA, customer label
    ' ctrLabelCliente and price-list label ctrLabelProducto above it, the menu's "Registrar pago o abono (F9)" button
    ' ctrButtonCobrar, Aceptar/Cancelar ctrButtonAceptar/ctrButtonCancelar, worker ctrBackgroundWorkerReportes.
    ' Every other generation's name (Documentos.Designer/.Herramientas.Designer and the pieces .Formulario, .Estados, .Importes, .TipoDeMovimiento, .Renglones, .Acciones, .Notas, .Proceso, .Resultados) points at that one control;
    ' what no generation placed on the screen is a loose control (created, never shown).

#Region "Controles sin lugar en la pantalla"
    ''' <summary>
    ''' These five DoubleInput fields hold the subtotal, discount, transferred tax and the two
    ''' withholdings. Each is ReadOnly with a New initializer, so it exists from construction,
    ''' before InitializeComponent runs. For that reason the aliases over them never return Nothing,
    ''' and code may read or write their Value at any time. Nothing in this code adds them to a form
    ''' or panel, so these amounts live only in memory and a user can neither see nor type them.
    ''' </summary>
    Private ReadOnly ctrSueltoSubTotal As New DoubleInput
    Private ReadOnly ctrSueltoDescuento As New DoubleInput
    Private ReadOnly ctrSueltoImpuesto As New DoubleInput
    ''' <summary>
    ''' The name ctrSueltoIVA holds retained IVA, read through EtiquetaIVAR and __nfRetenciónIVA.
    ''' Transferred IVA, read through EtiquetaIVA and __nfIVATrasladado, lives in ctrSueltoImpuesto.
    ''' So the two fields with IVA-like names do not line up with the two IVA amounts by name.
    ''' </summary>
    Private ReadOnly ctrSueltoISR As New DoubleInput
    Private ReadOnly ctrSueltoIVA As New DoubleInput
    ''' <summary>
    ''' __lblFechaHora reads this label. Text written to it is kept but not displayed. The clock
    ''' label field that UneControles sets points at ctrLabelRestanteAPagar, not at this one.
    ''' </summary>
    Private ReadOnly ctrSueltoFechaHora As New FlashLabelX
    Private ReadOnly ctrSueltoNotas As New DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' txtId, TextBox3 and txtFolioInterno all reach this one textbox. A value written as the
    ''' internal folio therefore replaces the id that txtId reads back, and the reverse also holds.
    ''' </summary>
    Private ReadOnly ctrSueltoFolio As New DevComponents.DotNetBar.Controls.TextBoxX
    Private ReadOnly ctrSueltoFecha As New DevComponents.DotNetBar.Controls.TextBoxX
    Private ReadOnly ctrSueltoNombreTicket As New DevComponents.DotNetBar.Controls.TextBoxX
    Private ReadOnly ctrSueltoPanel As New PanelEx
    Private ReadOnly ctrSueltoSwitch As New DevComponents.DotNetBar.Controls.SwitchButton
    Private ReadOnly ctrSueltoSlider As New TrackBar
    ''' <summary>
    ''' One CheckBoxX stands behind objDescuentos, objMonedero and objPorcentaje, so the three share
    ''' a single Checked state.
    ''' </summary>
    Private ReadOnly ctrSueltoCheck As New DevComponents.DotNetBar.Controls.CheckBoxX
    ''' <summary>
    ''' These caches are keyed by name and use the default ordinal, case-sensitive comparer, so
    ''' "btnNuevo" and "BtnNuevo" would give two different objects. No code here removes entries.
    ''' Each distinct name therefore maps to one object for the life of the form.
    ''' </summary>
    Private ReadOnly dicBotonesSueltos As New Dictionary(Of String, ButtonX)
    Private ReadOnly dicItemsSueltos As New Dictionary(Of String, ButtonItem)

    ''' <summary>Un botón sin lugar en la pantalla (uno por nombre): su clic no llega nunca del usuario.</summary>
    Private Function BotónSuelto(Nombre As String) As ButtonX
        ' ContainsKey is checked before creating, so only the first request for a name builds a
        ' ButtonX, and later requests reuse it. For example, btnNuevo and BotónNuevo both ask for
        ' "btnNuevo": the first call creates the button and the second finds it. A handler
        ' attached through either name then fires for the other, and Enabled set through one is
        ' seen through the other. A Nothing name makes ContainsKey throw ArgumentNullException.
        If Not dicBotonesSueltos.ContainsKey(Nombre) Then dicBotonesSueltos(Nombre) = New ButtonX With {.Name = Nombre}
        ' The button is read back from the dictionary rather than from a local variable, so the
        ' first caller and every later caller get the same instance.
        Return dicBotonesSueltos(Nombre)
    End Function

    ''' <summary>Un elemento de menú sin lugar en la pantalla (uno por nombre).</summary>
    Private Function ItemSuelto(Nombre As String) As ButtonItem
        ' The same create-once pattern is used here, with a dictionary separate from the buttons.
        ' A ButtonX and a ButtonItem asked for under the same name are therefore two distinct
        ' objects. The key goes to the ButtonItem constructor.
        If Not dicItemsSueltos.ContainsKey(Nombre) Then dicItemsSueltos(Nombre) = New ButtonItem(Nombre)
        Return dicItemsSueltos(Nombre)
    End Function
#End Region

#Region "Caja del artículo, cantidad, renglones, totales"
    ''' <summary>
    ''' The four search-box names are properties, not fields. Each call reads ctrInputCliente anew,
    ''' so before InitializeComponent they return Nothing, and if ctrInputCliente is ever replaced
    ''' all four follow it. They are one box: text set through txtCódigoDeBarras is exactly the text
    ''' read through txtArtículo.
    ''' </summary>
    Private ReadOnly Property txtArtículo As SearchTextBoxX
        Get
            Return ctrInputCliente
        End Get
    End Property
    Private ReadOnly Property ctrBuscarArtículo As SearchTextBoxX
        Get
            Return ctrInputCliente
        End Get
    End Property
    Private ReadOnly Property objBuscarPorCódigo As SearchTextBoxX
        Get
            Return ctrInputCliente
        End Get
    End Property
    Private ReadOnly Property txtCódigoDeBarras As SearchTextBoxX
        Get
            Return ctrInputCliente
        End Get
    End Property
    ''' <summary>
    ''' The five quantity names, txtExistencia included, return the same DoubleInput. A Value
    ''' written through txtExistencia replaces the quantity in the box, and txtCantidad or
    ''' dtbCantidad then reads that value back.
    ''' </summary>
    Private ReadOnly Property txtCantidad As DoubleInput
        Get
            Return ctrInputProducto
        End Get
    End Property
    Private ReadOnly Property dtbCantidad As DoubleInput
        Get
            Return ctrInputProducto
        End Get
    End Property
    Private ReadOnly Property objCantidad As DoubleInput
        Get
            Return ctrInputProducto
        End Get
    End Property
    Private ReadOnly Property __nfGetCantidad As DoubleInput
        Get
            Return ctrInputProducto
        End Get
    End Property
    Private ReadOnly Property txtExistencia As DoubleInput
        Get
            Return ctrInputProducto
        End Get
    End Property
    ''' <summary>
    ''' These nine names all resolve to ctrDgvDetalles. The grid events that UneControles binds fire
    ''' no matter which alias other code uses to change cells or selection.
    ''' </summary>
    Private ReadOnly Property ctrLista As CaptureGrid
        Get
            Return ctrDgvDetalles
        End Get
    End Property
    Private ReadOnly Property Lista As CaptureGrid
        Get
            Return ctrDgvDetalles
        End Get
    End Property
    Private ReadOnly Property tvwDetalles As CaptureGrid
        Get
            Return ctrDgvDetalles
        End Get
    End Property
    Private ReadOnly Property ctrTreeNodes As CaptureGrid
        Get
            Return ctrDgvDetalles
        End Get
    End Property
    Private ReadOnly Property dtgDetalle As CaptureGrid
        Get
            Return ctrDgvDetalles
        End Get
    End Property
    Private ReadOnly Property advD1 As CaptureGrid
        Get
            Return ctrDgvDetalles
        End Get
    End Property
    Private ReadOnly Property EstructuraArtículos As CaptureGrid
        Get
            Return ctrDgvDetalles
        End Get
    End Property
    Private ReadOnly Property __CtrDetalleItems As CaptureGrid
        Get
            Return ctrDgvDetalles
        End Get
    End Property
    Private ReadOnly Property tvRenglones As CaptureGrid
        Get
            Return ctrDgvDetalles
        End Get
    End Property
    ''' <summary>
    ''' Unlike the subtotal, discount and tax aliases that follow, these three total names reach a
    ''' control placed on the screen. A value set through any of them is what the user sees as the
    ''' total.
    ''' </summary>
    Private ReadOnly Property EtiquetaTotal As DoubleInput
        Get
            Return ctrInputTotal
        End Get
    End Property
    Private ReadOnly Property __nfTotal As DoubleInput
        Get
            Return ctrInputTotal
        End Get
    End Property
    Private ReadOnly Property ImporteTextBox As DoubleInput
        Get
            Return ctrInputTotal
        End Get
    End Property
    ''' <summary>
    ''' EtiquetaSubTotal and __nfSubtotal share ctrSueltoSubTotal. UneControles also points
    ''' ctrSubTotal at it, so three names write one in-memory amount.
    ''' </summary>
    Private ReadOnly Property EtiquetaSubTotal As DoubleInput
        Get
            Return ctrSueltoSubTotal
        End Get
    End Property
    Private ReadOnly Property __nfSubtotal As DoubleInput
        Get
            Return ctrSueltoSubTotal
        End Get
    End Property
    ''' <summary>
    ''' The discount pair shares ctrSueltoDescuento, which UneControles also assigns to
    ''' ctrDescuento.
    ''' </summary>
    Private ReadOnly Property EtiquetaDescuento As DoubleInput
        Get
            Return ctrSueltoDescuento
        End Get
    End Property
    Private ReadOnly Property __nfDescuento As DoubleInput
        Get
            Return ctrSueltoDescuento
        End Get
    End Property
    ''' <summary>
    ''' EtiquetaIVA and __nfIVATrasladado read ctrSueltoImpuesto, the same object UneControles gives
    ''' to ctrImpuesto, and not ctrSueltoIVA.
    ''' </summary>
    Private ReadOnly Property EtiquetaIVA As DoubleInput
        Get
            Return ctrSueltoImpuesto
        End Get
    End Property
    Private ReadOnly Property __nfIVATrasladado As DoubleInput
        Get
            Return ctrSueltoImpuesto
        End Get
    End Property
    ''' <summary>
    ''' The ISR withholding pair shares ctrSueltoISR, which is also assigned to ctrISRRetenido.
    ''' </summary>
    Private ReadOnly Property EtiquetaISR As DoubleInput
        Get
            Return ctrSueltoISR
        End Get
    End Property
    Private ReadOnly Property __nfRetenciónISR As DoubleInput
        Get
            Return ctrSueltoISR
        End Get
    End Property
    ''' <summary>
    ''' The IVA withholding pair shares ctrSueltoIVA, which is also assigned to ctrIVARetenido.
    ''' </summary>
    Private ReadOnly Property EtiquetaIVAR As DoubleInput
        Get
            Return ctrSueltoIVA
        End Get
    End Property
    Private ReadOnly Property __nfRetenciónIVA As DoubleInput
        Get
            Return ctrSueltoIVA
        End Get
    End Property
#End Region

#Region "Tipo, cliente, botones, trabajador"
    ''' <summary>
    ''' The four type names are one combo. A selection change made through any of them raises the
    ''' single SelectedIndexChanged that UneControles binds to
    ''' CmbTiposDeMovimiento_SelectedIndexChanged.
    ''' </summary>
    Private ReadOnly Property cmbCaja As SpecialComboBoxX
        Get
            Return ctrComboFacturarA
        End Get
    End Property
    Private ReadOnly Property cboTipo As SpecialComboBoxX
        Get
            Return ctrComboFacturarA
        End Get
    End Property
    Private ReadOnly Property cbMovimientos As SpecialComboBoxX
        Get
            Return ctrComboFacturarA
        End Get
    End Property
    Private ReadOnly Property ComboBoxMovimiento As SpecialComboBoxX
        Get
            Return ctrComboFacturarA
        End Get
    End Property
    ''' <summary>
    ''' pnlCliente and txtCliente both return the customer label, so setting Text through either one
    ''' rewrites the same on-screen text.
    ''' </summary>
    Private ReadOnly Property pnlCliente As LabelX
        Get
            Return ctrLabelCliente
        End Get
    End Property
    Private ReadOnly Property txtCliente As LabelX
        Get
            Return ctrLabelCliente
        End Get
    End Property
    ''' <summary>
    ''' cmbListaPrecios returns a LabelX, not a combo, so only label members such as Text are
    ''' available through it.
    ''' </summary>
    Private ReadOnly Property cmbListaPrecios As LabelX
        Get
            Return ctrLabelProducto
        End Get
    End Property
    ''' <summary>
    ''' ButtonCobrar's Click is bound in UneControles to ToolStripButtonAcciones_Click, the same
    ''' handler used by Aceptar and Cancelar.
    ''' </summary>
    Private ReadOnly Property ButtonCobrar As ButtonX
        Get
            Return ctrButtonCobrar
        End Get
    End Property
    ''' <summary>
    ''' btnGuardar and __btnGuardar are the same ButtonX, so comparing a sender against either one
    ''' matches the same click.
    ''' </summary>
    Private ReadOnly Property btnGuardar As ButtonX
        Get
            Return ctrButtonAceptar
        End Get
    End Property
    Private ReadOnly Property __btnGuardar As ButtonX
        Get
            Return ctrButtonAceptar
        End Get
    End Property
    ''' <summary>
    ''' btnCancelar, ButtonCancelar and __btnCerrar all return ctrButtonCancelar. Cancelling and
    ''' closing share one Click route.
    ''' </summary>
    Private ReadOnly Property btnCancelar As ButtonX
        Get
            Return ctrButtonCancelar
        End Get
    End Property
    Private ReadOnly Property ButtonCancelar As ButtonX
        Get
            Return ctrButtonCancelar
        End Get
    End Property
    ''' <summary>
    ''' The four worker names return one SpecialBackgroundWorker. UneControles binds DoWork and
    ''' RunWorkerCompleted once, so starting work through any alias runs the same pair of handlers.
    ''' </summary>
    Private ReadOnly Property bgwProceso As SpecialBackgroundWorker
        Get
            Return ctrBackgroundWorkerReportes
        End Get
    End Property
    Private ReadOnly Property Segundo_Plano As SpecialBackgroundWorker
        Get
            Return ctrBackgroundWorkerReportes
        End Get
    End Property
    Private ReadOnly Property EnlazaBackGroundWorker As SpecialBackgroundWorker
        Get
            Return ctrBackgroundWorkerReportes
        End Get
    End Property
    Private ReadOnly Property ControlDeHilos1 As SpecialBackgroundWorker
        Get
            Return ctrBackgroundWorkerReportes
        End Get
    End Property
    Private ReadOnly Property pnlEncabezado As PanelEx
        Get
            Return ctrPanelEncabezado
        End Get
    End Property
    ''' <summary>
    ''' ctrPanelCaptura and ctrPanelDocumento both resolve to ctrFormDesignPanel. A size or position
    ''' change through one is seen through the other.
    ''' </summary>
    Private ReadOnly Property ctrPanelCaptura As PanelEx
        Get
            Return ctrFormDesignPanel
        End Get
    End Property
    Private ReadOnly Property ctrPanelDocumento As PanelEx
        Get
            Return ctrFormDesignPanel
        End Get
    End Property
    ''' <summary>El renglón de captura bajo la lista (Utilidad, Pago recibido, Nota, Precio, Pagará, Total, y=546): la lista llega hasta él.</summary>
    Private ReadOnly Property ctrPanelCapturaLeft As LabelX
        Get
            ' Callers get the label itself, so any bounds or text they read come from
            ' ctrLabelUtilidad.
            Return ctrLabelUtilidad
        End Get
    End Property
    ''' <summary>
    ''' This alias returns the loose FlashLabelX, so anything shown through it stays off screen.
    ''' </summary>
    Private ReadOnly Property __lblFechaHora As FlashLabelX
        Get
            Return ctrSueltoFechaHora
        End Get
    End Property
    Private ReadOnly Property txtNotas As DevComponents.DotNetBar.Controls.TextBoxX
        Get
            Return ctrSueltoNotas
        End Get
    End Property
    ''' <summary>
    ''' txtId, TextBox3 and txtFolioInterno are one loose textbox, which is why id and folio cannot
    ''' hold different values at the same time.
    ''' </summary>
    Private ReadOnly Property txtId As DevComponents.DotNetBar.Controls.TextBoxX
        Get
            Return ctrSueltoFolio
        End Get
    End Property
    Private ReadOnly Property TextBox3 As DevComponents.DotNetBar.Controls.TextBoxX
        Get
            Return ctrSueltoFolio
        End Get
    End Property
    Private ReadOnly Property txtFolioInterno As DevComponents.DotNetBar.Controls.TextBoxX
        Get
            Return ctrSueltoFolio
        End Get
    End Property
    ''' <summary>
    ''' txtFecha reaches a loose textbox. Its Text holds whatever code writes there, and no user
    ''' input changes it.
    ''' </summary>
    Private ReadOnly Property txtFecha As DevComponents.DotNetBar.Controls.TextBoxX
        Get
            Return ctrSueltoFecha
        End Get
    End Property
    ''' <summary>
    ''' The ticket-name editor is loose, so its text changes only through code.
    ''' </summary>
    Private ReadOnly Property TextBoxEditarNombre As DevComponents.DotNetBar.Controls.TextBoxX
        Get
            Return ctrSueltoNombreTicket
        End Get
    End Property
    ''' <summary>
    ''' pnlIndicadores is a loose panel. Controls added to it sit inside a panel that no form holds.
    ''' </summary>
    Private ReadOnly Property pnlIndicadores As PanelEx
        Get
            Return ctrSueltoPanel
        End Get
    End Property
    ''' <summary>
    ''' This loose switch keeps its default value until code changes it, because no user can toggle
    ''' it.
    ''' </summary>
    Private ReadOnly Property chkDejarListaDePrecios As DevComponents.DotNetBar.Controls.SwitchButton
        Get
            Return ctrSueltoSwitch
        End Get
    End Property
    ''' <summary>
    ''' ctrBúsquedaExacta is filled by UneControles with a new SwitchButton when InitializeComponent
    ''' left it Nothing. Read before UneControles runs, this alias can still return Nothing.
    ''' </summary>
    Private ReadOnly Property chkBúsquedaExacta As DevComponents.DotNetBar.Controls.SwitchButton
        Get
            Return ctrBúsquedaExacta
        End Get
    End Property
    ''' <summary>
    ''' sldEscala is a loose TrackBar. Its Value moves only when code sets it.
    ''' </summary>
    Private ReadOnly Property sldEscala As TrackBar
        Get
            Return ctrSueltoSlider
        End Get
    End Property
    ''' <summary>
    ''' objDescuentos, objMonedero and objPorcentaje are one check box. For example,
    ''' objMonedero.Checked = True makes objDescuentos.Checked and objPorcentaje.Checked both read
    ''' True.
    ''' </summary>
    Private ReadOnly Property objDescuentos As DevComponents.DotNetBar.Controls.CheckBoxX
        Get
            Return ctrSueltoCheck
        End Get
    End Property
    Private ReadOnly Property objMonedero As DevComponents.DotNetBar.Controls.CheckBoxX
        Get
            Return ctrSueltoCheck
        End Get
    End Property
    Private ReadOnly Property objPorcentaje As DevComponents.DotNetBar.Controls.CheckBoxX
        Get
            Return ctrSueltoCheck
        End Get
    End Property
    ''' <summary>
    ''' objCaracteresDisponibles returns the help label ctrAyuda, so text written through it as a
    ''' character count replaces the help text.
    ''' </summary>
    Private ReadOnly Property objCaracteresDisponibles As LabelX
        Get
            Return ctrAyuda
        End Get
    End Property
#End Region

#Region "Botones y elementos de menú que ninguna generación puso en la pantalla"
    ''' <summary>
    ''' btnNuevo and BotónNuevo both use the key "btnNuevo", so they are one button whose Name is
    ''' "btnNuevo".
    ''' </summary>
    Private ReadOnly Property btnNuevo As ButtonX
        Get
            Return BotónSuelto("btnNuevo")
        End Get
    End Property
    Private ReadOnly Property BotónNuevo As ButtonX
        Get
            Return BotónSuelto("btnNuevo")
        End Get
    End Property
    ''' <summary>
    ''' From here on, each loose button's key equals its property name, so the ButtonX.Name matches
    ''' the property. BotónNuevo is the exception, because it shares "btnNuevo". Handlers attached
    ''' to these buttons get no user clicks, and Enabled or Visible changes have no visible effect.
    ''' </summary>
    Private ReadOnly Property BotónBorrar As ButtonX
        Get
            Return BotónSuelto("BotónBorrar")
        End Get
    End Property
    Private ReadOnly Property btnEditar As ButtonX
        Get
            Return BotónSuelto("btnEditar")
        End Get
    End Property
    Private ReadOnly Property btnAgregar As ButtonX
        Get
            Return BotónSuelto("btnAgregar")
        End Get
    End Property
    Private ReadOnly Property btnQuitar As ButtonX
        Get
            Return BotónSuelto("btnQuitar")
        End Get
    End Property
    Private ReadOnly Property btnQuitarTodos As ButtonX
        Get
            Return BotónSuelto("btnQuitarTodos")
        End Get
    End Property
    Private ReadOnly Property btnDivTodos As ButtonX
        Get
            Return BotónSuelto("btnDivTodos")
        End Get
    End Property
    Private ReadOnly Property btnDocRel As ButtonX
        Get
            Return BotónSuelto("btnDocRel")
        End Get
    End Property
    Private ReadOnly Property btnMás As ButtonX
        Get
            Return BotónSuelto("btnMás")
        End Get
    End Property
    Private ReadOnly Property btnFuncionesEspeciales As ButtonX
        Get
            Return BotónSuelto("btnFuncionesEspeciales")
        End Get
    End Property
    Private ReadOnly Property btnRefrescar As ButtonX
        Get
            Return BotónSuelto("btnRefrescar")
        End Get
    End Property
    Private ReadOnly Property btnRecargar As ButtonX
        Get
            Return BotónSuelto("btnRecargar")
        End Get
    End Property
    Private ReadOnly Property btnForzarCerrarProceso As ButtonX
        Get
            Return BotónSuelto("btnForzarCerrarProceso")
        End Get
    End Property
    Private ReadOnly Property btnEliminarComprobanteNoFiscal As ButtonX
        Get
            Return BotónSuelto("btnEliminarComprobanteNoFiscal")
        End Get
    End Property
    Private ReadOnly Property btnOpcionesRápida As ButtonX
        Get
            Return BotónSuelto("btnOpcionesRápida")
        End Get
    End Property
    ''' <summary>
    ''' btnCliente is one of the few names in this region that reaches a screen control,
    ''' ctrButtonNuevaPersona.
    ''' </summary>
    Private ReadOnly Property btnCliente As ButtonX
        Get
            Return ctrButtonNuevaPersona
        End Get
    End Property
    ''' <summary>
    ''' Each of these names returns a ButtonX from BotónSuelto, whatever its prefix, so only ButtonX
    ''' members are reachable through them.
    ''' </summary>
    Private ReadOnly Property spcVentas As ButtonX
        Get
            Return BotónSuelto("spcVentas")
        End Get
    End Property
    Private ReadOnly Property spnCapturaPrecio As ButtonX
        Get
            Return BotónSuelto("spnCapturaPrecio")
        End Get
    End Property
    Private ReadOnly Property dgbPrecio As ButtonX
        Get
            Return BotónSuelto("dgbPrecio")
        End Get
    End Property
    Private ReadOnly Property dgbDescuento As ButtonX
        Get
            Return BotónSuelto("dgbDescuento")
        End Get
    End Property
    Private ReadOnly Property dgbCantidad As ButtonX
        Get
            Return BotónSuelto("dgbCantidad")
        End Get
    End Property
    Private ReadOnly Property dgbNota As ButtonX
        Get
            Return BotónSuelto("dgbNota")
        End Get
    End Property
    Private ReadOnly Property ButtonImprimirTicket As ButtonX
        Get
            Return BotónSuelto("ButtonImprimirTicket")
        End Get
    End Property
    Private ReadOnly Property ButtonGuardarCotización As ButtonX
        Get
            Return BotónSuelto("ButtonGuardarCotización")
        End Get
    End Property
    Private ReadOnly Property ButtonMostrarTicket As ButtonX
        Get
            Return BotónSuelto("ButtonMostrarTicket")
        End Get
    End Property
    Private ReadOnly Property ButtonPassword As ButtonX
        Get
            Return BotónSuelto("ButtonPassword")
        End Get
    End Property
    ''' <summary>
    ''' ButtonComentarios returns ctrAgregarComentario. If InitializeComponent did not create it,
    ''' UneControles creates a bare ButtonX that no container in this code holds.
    ''' </summary>
    Private ReadOnly Property ButtonComentarios As ButtonX
        Get
            Return ctrAgregarComentario
        End Get
    End Property
    ''' <summary>
    ''' ButtonVerPrecios reaches the on-screen ctrButtonTipoPrecio.
    ''' </summary>
    Private ReadOnly Property ButtonVerPrecios As ButtonX
        Get
            Return ctrButtonTipoPrecio
        End Get
    End Property
    Private ReadOnly Property ButtonPVInventarios As ButtonX
        Get
            Return BotónSuelto("ButtonPVInventarios")
        End Get
    End Property
    ''' <summary>
    ''' ButtonBuscarCliente reaches the on-screen ctrButtonNuevaPersonaRapido, which is a different
    ''' button from btnCliente's ctrButtonNuevaPersona.
    ''' </summary>
    Private ReadOnly Property ButtonBuscarCliente As ButtonX
        Get
            Return ctrButtonNuevaPersonaRapido
        End Get
    End Property
    Private ReadOnly Property ButtonSeleccionarCliente As ButtonX
        Get
            Return BotónSuelto("ButtonSeleccionarCliente")
        End Get
    End Property
    Private ReadOnly Property ButtonSeleccionarTicket As ButtonX
        Get
            Return BotónSuelto("ButtonSeleccionarTicket")
        End Get
    End Property
    Private ReadOnly Property ButtonPVVerCliente As ButtonX
        Get
            Return BotónSuelto("ButtonPVVerCliente")
        End Get
    End Property
    Private ReadOnly Property ButtonNombreTicket As ButtonX
        Get
            Return BotónSuelto("ButtonNombreTicket")
        End Get
    End Property
    Private ReadOnly Property ButtonGenerarReporteTickets As ButtonX
        Get
            Return BotónSuelto("ButtonGenerarReporteTickets")
        End Get
    End Property
    Private ReadOnly Property ButtonPVHistorialVentasCliente As ButtonX
        Get
            Return BotónSuelto("ButtonPVHistorialVentasCliente")
        End Get
    End Property
    Private ReadOnly Property ButtonPVReimpresionTicket As ButtonX
        Get
            Return BotónSuelto("ButtonPVReimpresionTicket")
        End Get
    End Property
    Private ReadOnly Property ButtonCancelarTimbre As ButtonX
        Get
            Return BotónSuelto("ButtonCancelarTimbre")
        End Get
    End Property
    Private ReadOnly Property ButtonPVCancelarFactura As ButtonX
        Get
            Return BotónSuelto("ButtonPVCancelarFactura")
        End Get
    End Property
    Private ReadOnly Property ButtonPVFacturar As ButtonX
        Get
            Return BotónSuelto("ButtonPVFacturar")
        End Get
    End Property
    Private ReadOnly Property ButtonPVFacturaci As ButtonX
        Get
            Return BotónSuelto("ButtonPVFacturaci")
        End Get
    End Property
    Private ReadOnly Property ButtonPVFacturasCer As ButtonX
        Get
            Return BotónSuelto("ButtonPVFacturasCer")
        End Get
    End Property
    Private ReadOnly Property ButtonPVReimpresionCorte As ButtonX
        Get
            Return BotónSuelto("ButtonPVReimpresionCorte")
        End Get
    End Property
    Private ReadOnly Property ButtonPVReimpresionPago As ButtonX
        Get
            Return BotónSuelto("ButtonPVReimpresionPago")
        End Get
    End Property
    Private ReadOnly Property ButtonPVEntradasEFAT As ButtonX
        Get
            Return BotónSuelto("ButtonPVEntradasEFAT")
        End Get
    End Property
    Private ReadOnly Property ButtonPVCancelarTicket As ButtonX
        Get
            Return BotónSuelto("ButtonPVCancelarTicket")
        End Get
    End Property
    Private ReadOnly Property ButtonPVMovimientos As ButtonX
        Get
            Return BotónSuelto("ButtonPVMovimientos")
        End Get
    End Property
    Private ReadOnly Property ButtonPVRetiroEfectivo As ButtonX
        Get
            Return BotónSuelto("ButtonPVRetiroEfectivo")
        End Get
    End Property
    Private ReadOnly Property ButtonExistenciaGlobal As ButtonX
        Get
            Return BotónSuelto("ButtonExistenciaGlobal")
        End Get
    End Property
    Private ReadOnly Property ButtonPVTiposDeCambio As ButtonX
        Get
            Return BotónSuelto("ButtonPVTiposDeCambio")
        End Get
    End Property
    Private ReadOnly Property ButtonPVDescuentoEF As ButtonX
        Get
            Return BotónSuelto("ButtonPVDescuentoEF")
        End Get
    End Property
    ''' <summary>
    ''' The menu names from here on come from ItemSuelto unless another control is returned. Each
    ''' key equals the property name.
    ''' </summary>
    Private ReadOnly Property mnuPersonalizar As ButtonItem
        Get
            Return ItemSuelto("mnuPersonalizar")
        End Get
    End Property
    Private ReadOnly Property itmVerVenta As ButtonItem
        Get
            Return ItemSuelto("itmVerVenta")
        End Get
    End Property
    Private ReadOnly Property itmVerPoliza As ButtonItem
        Get
            Return ItemSuelto("itmVerPoliza")
        End Get
    End Property
    Private ReadOnly Property itmReimprimir As ButtonItem
        Get
            Return ItemSuelto("itmReimprimir")
        End Get
    End Property
    Private ReadOnly Property itmRecalcular As ButtonItem
        Get
            Return ItemSuelto("itmRecalcular")
        End Get
    End Property
    Private ReadOnly Property itmExportaroTexto As ButtonItem
        Get
            Return ItemSuelto("itmExportaroTexto")
        End Get
    End Property
    Private ReadOnly Property itmExportaroExcel As ButtonItem
        Get
            Return ItemSuelto("itmExportaroExcel")
        End Get
    End Property
    Private ReadOnly Property itmDesbloquearSeries As ButtonItem
        Get
            Return ItemSuelto("itmDesbloquearSeries")
        End Get
    End Property
    Private ReadOnly Property itmBorrarEntrada As ButtonItem
        Get
            Return ItemSuelto("itmBorrarEntrada")
        End Get
    End Property
    ''' <summary>
    ''' cmiePrecio2 and cmiePrecio3 reach screen items, ctrItemPrecioOpcion2 and
    ''' ctrItemPrecioOpcion3, not loose ones.
    ''' </summary>
    Private ReadOnly Property cmiePrecio2 As ButtonItem
        Get
            Return ctrItemPrecioOpcion2
        End Get
    End Property
    Private ReadOnly Property cmiePrecio3 As ButtonItem
        Get
            Return ctrItemPrecioOpcion3
        End Get
    End Property
    Private ReadOnly Property ctxVentanaBuscar As ButtonItem
        Get
            Return ItemSuelto("ctxVentanaBuscar")
        End Get
    End Property
    Private ReadOnly Property ctxSaldoAFavor As ButtonItem
        Get
            Return ItemSuelto("ctxSaldoAFavor")
        End Get
    End Property
    Private ReadOnly Property ctxPruebasDeCancelación As ButtonItem
        Get
            Return ItemSuelto("ctxPruebasDeCancelación")
        End Get
    End Property
    Private ReadOnly Property ctxMovimientos As ButtonItem
        Get
            Return ItemSuelto("ctxMovimientos")
        End Get
    End Property
    ''' <summary>
    ''' ctxLimpiar returns the screen item ctrToolbarEscape, while ctrToolItemLimpiar below is a
    ''' loose item. The two clear-related names reach different objects.
    ''' </summary>
    Private ReadOnly Property ctxLimpiar As ButtonItem
        Get
            Return ctrToolbarEscape
        End Get
    End Property
    Private ReadOnly Property ctxImprimirCorteDeDia As ButtonItem
        Get
            Return ItemSuelto("ctxImprimirCorteDeDia")
        End Get
    End Property
    Private ReadOnly Property ctxGenerarCorteDeCaja As ButtonItem
        Get
            Return ItemSuelto("ctxGenerarCorteDeCaja")
        End Get
    End Property
    Private ReadOnly Property ctxForzarCancelarComprobanteFiscal As ButtonItem
        Get
            Return ItemSuelto("ctxForzarCancelarComprobanteFiscal")
        End Get
    End Property
    Private ReadOnly Property ctxEncabezadoColumna As ButtonItem
        Get
            Return ItemSuelto("ctxEncabezadoColumna")
        End Get
    End Property
    Private ReadOnly Property ctxEmitirDevolucion As ButtonItem
        Get
            Return ItemSuelto("ctxEmitirDevolucion")
        End Get
    End Property
    Private ReadOnly Property ctxEditarUsuario As ButtonItem
        Get
            Return ItemSuelto("ctxEditarUsuario")
        End Get
    End Property
    Private ReadOnly Property ctxDesbloquearControles As ButtonItem
        Get
            Return ItemSuelto("ctxDesbloquearControles")
        End Get
    End Property
    Private ReadOnly Property ctxCorteDeCaja As ButtonItem
        Get
            Return ItemSuelto("ctxCorteDeCaja")
        End Get
    End Property
    Private ReadOnly Property ctxCambiarLista As ButtonItem
        Get
            Return ItemSuelto("ctxCambiarLista")
        End Get
    End Property
    Private ReadOnly Property ctxEliminarComprobanteFiscal As ButtonItem
        Get
            Return ItemSuelto("ctxEliminarComprobanteFiscal")
        End Get
    End Property
    Private ReadOnly Property ctrToolItemPreview As ButtonItem
        Get
            Return ItemSuelto("ctrToolItemPreview")
        End Get
    End Property
    Private ReadOnly Property ctrToolItemPreviewEnviarEmail As ButtonItem
        Get
            Return ItemSuelto("ctrToolItemPreviewEnviarEmail")
        End Get
    End Property
    Private ReadOnly Property ctrToolItemPreviewEnviarWhatsapp As ButtonItem
        Get
            Return ItemSuelto("ctrToolItemPreviewEnviarWhatsapp")
        End Get
    End Property
    Private ReadOnly Property ctrToolItemImprimir As ButtonItem
        Get
            Return ItemSuelto("ctrToolItemImprimir")
        End Get
    End Property
    ''' <summary>
    ''' ctrToolItemLimpiar is loose, so its Click is never raised by a user. Unlike ctxLimpiar, it
    ''' does not reach ctrToolbarEscape.
    ''' </summary>
    Private ReadOnly Property ctrToolItemLimpiar As ButtonItem
        Get
            Return ItemSuelto("ctrToolItemLimpiar")
        End Get
    End Property
    Private ReadOnly Property ctrToolItemVoid As ButtonItem
        Get
            Return ItemSuelto("ctrToolItemVoid")
        End Get
    End Property
    Private ReadOnly Property ctrToolItemFiscalVoid As ButtonItem
        Get
            Return ItemSuelto("ctrToolItemFiscalVoid")
        End Get
    End Property
    Private ReadOnly Property tlbItem_Temporal As ButtonItem
        Get
            Return ItemSuelto("tlbItem_Temporal")
        End Get
    End Property
    Private ReadOnly Property tlbMostrar_Detalle As ButtonItem
        Get
            Return ItemSuelto("tlbMostrar_Detalle")
        End Get
    End Property
    Private ReadOnly Property tlbItem_Recuperar As ButtonItem
        Get
            Return ItemSuelto("tlbItem_Recuperar")
        End Get
    End Property
    Private ReadOnly Property tlbItem_Información As ButtonItem
        Get
            Return ItemSuelto("tlbItem_Información")
        End Get
    End Property
    Private ReadOnly Property tlbItem_Eliminar As ButtonItem
        Get
            Return ItemSuelto("tlbItem_Eliminar")
        End Get
    End Property
    Private ReadOnly Property tlbItem_Descuento As ButtonItem
        Get
            Return ItemSuelto("tlbItem_Descuento")
        End Get
    End Property
    Private ReadOnly Property tlbItem_Asignar As ButtonItem
        Get
            Return ItemSuelto("tlbItem_Asignar")
        End Get
    End Property
    Private ReadOnly Property tlbCliente As ButtonItem
        Get
            Return ItemSuelto("tlbCliente")
        End Get
    End Property
    Private ReadOnly Property ctxAlineadoPorPantalla As ButtonItem
        Get
            Return ItemSuelto("ctxAlineadoPorPantalla")
        End Get
    End Property
    Private ReadOnly Property ctxAlineadoHaciaArriba As ButtonItem
        Get
            Return ItemSuelto("ctxAlineadoHaciaArriba")
        End Get
    End Property
    Private ReadOnly Property ctxAlineadoHaciaAbajo As ButtonItem
        Get
            Return ItemSuelto("ctxAlineadoHaciaAbajo")
        End Get
    End Property
    ''' <summary>
    ''' __btnCerrar returns ctrButtonCancelar, so its Click runs ToolStripButtonAcciones_Click as
    ''' bound in UneControles.
    ''' </summary>
    Private ReadOnly Property __btnCerrar As ButtonX
        Get
            Return ctrButtonCancelar
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Llamada tras InitializeComponent (Documentos.Declaraciones.vb, Sub New): los nombres que Documentos.Designer.vb y
    ''' Documentos.Herramientas.Designer.vb declaran sin crearlos apuntan al control de la pantalla que hace su trabajo, y los
    ''' manejadores escritos sin Handles se unen a sus eventos.
    ''' </summary>
    Private Sub UneControles()
        ' The right-hand controls are set by InitializeComponent. If this Sub ran earlier, these
        ' fields would receive Nothing and the AddHandler calls below would throw
        ' NullReferenceException.
        ctrArtículo = ctrInputCliente
        ctrCantidad = ctrInputProducto
        ctrCaptureGrid = ctrDgvDetalles
        ctrTotal = ctrInputTotal
        ' Code that writes through ctrSubTotal and the other amount fields lands in the loose
        ' DoubleInputs. The Etiqueta and __nf aliases read back the same values.
        ctrSubTotal = ctrSueltoSubTotal
        ctrImpuesto = ctrSueltoImpuesto
        ctrDescuento = ctrSueltoDescuento
        ctrISRRetenido = ctrSueltoISR
        ctrIVARetenido = ctrSueltoIVA
        ' ctrGuardar and ctrCancelar become the Aceptar and Cancelar buttons, the same objects the
        ' btn aliases return.
        ctrGuardar = ctrButtonAceptar
        ctrCancelar = ctrButtonCancelar
        ctrBackgroundWorker = ctrBackgroundWorkerReportes
        ctrTipo = ctrComboFacturarA
        ctrEtiquetaCliente = ctrLabelCliente
        ctrEtiquetaListaPrecios = ctrLabelProducto
        ' ctrEtiquetaFechaHora points at ctrLabelRestanteAPagar, so text written through the
        ' date-time field appears in that label.
        ctrEtiquetaFechaHora = ctrLabelRestanteAPagar
        ' ctrTimer becomes ctrTimerBuscadorProducto, whose Tick is bound below to
        ' _tmrFechaHora_Tick. Starting or stopping ctrTimer therefore governs that handler.
        ctrTimer = ctrTimerBuscadorProducto
        ' These guards keep the four fields non-null, so later code can set properties without its
        ' own null checks. A control created here belongs to no container in this code. One
        ' already made by InitializeComponent is kept unchanged.
        If ctrBúsquedaExacta Is Nothing Then ctrBúsquedaExacta = New DevComponents.DotNetBar.Controls.SwitchButton
        If ctrComentarioPreparación Is Nothing Then ctrComentarioPreparación = New ButtonX
        If ctrHerramientaCambiarMesa Is Nothing Then ctrHerramientaCambiarMesa = New ButtonX
        If ctrAgregarComentario Is Nothing Then ctrAgregarComentario = New ButtonX

        ' None of these AddHandler calls checks for an earlier binding. Calling UneControles twice
        ' would attach every handler twice, and each event would then run its handler twice.
        AddHandler ctrBackgroundWorkerReportes.DoWork, AddressOf DoWork
        AddHandler ctrBackgroundWorkerReportes.RunWorkerCompleted, AddressOf bgwWorker_RunWorkerCompleted
        ' Choosing a record in the search box runs txtArtículo_RegistroSeleccionado.
        AddHandler ctrInputCliente.RegistroChanged, AddressOf txtArtículo_RegistroSeleccionado
        ' Enter con un código (o F6 con la caja vacía) busca el artículo: Documentos.Renglones.vb.
        AddHandler ctrInputCliente.IniciarBúsqueda, Sub(Caja) objBuscarPorCódigo_TextChanged(Caja, EventArgs.Empty)
        ' The box's custom button runs the same search handler as IniciarBúsqueda. The lambda
        ' above passes EventArgs.Empty instead of the event's own arguments, and because the
        ' lambda has no name, a later RemoveHandler cannot detach it.
        AddHandler ctrInputCliente.ButtonCustomClick, AddressOf objBuscarPorCódigo_TextChanged
        ' The focus handlers are bound to GotFocus and LostFocus of the same box that runs the
        ' search.
        AddHandler ctrInputCliente.GotFocus, AddressOf objBuscarPorCódigo_GotFocus
        AddHandler ctrInputCliente.LostFocus, AddressOf objBuscarPorCódigo_LostFocus
        ' Cobrar, Aceptar and Cancelar share ToolStripButtonAcciones_Click, which receives the
        ' clicked button as sender. Because every alias returns the same instance, a reference
        ' comparison with btnGuardar or ctrButtonAceptar matches the same button.
        AddHandler ctrButtonCobrar.Click, AddressOf ToolStripButtonAcciones_Click
        AddHandler ctrButtonAceptar.Click, AddressOf ToolStripButtonAcciones_Click
        AddHandler ctrButtonCancelar.Click, AddressOf ToolStripButtonAcciones_Click
        ' Changing the type in the combo runs CmbTiposDeMovimiento_SelectedIndexChanged, whichever
        ' alias caused the change.
        AddHandler ctrComboFacturarA.SelectedIndexChanged, AddressOf CmbTiposDeMovimiento_SelectedIndexChanged
        ' Four grid editing events go to four separate handlers, one per event.
        AddHandler ctrDgvDetalles.AfterCellEdit, AddressOf ctrLista_CellEdited
        AddHandler ctrDgvDetalles.NodeMouseDown, AddressOf ctrLista_NodeMouseDown
        AddHandler ctrDgvDetalles.CellEditEnding, AddressOf ctrLista_CellEditEnded
        AddHandler ctrDgvDetalles.PrepareCellEditorControl, AddressOf ctrLista_PrepareCellEditor
        ' SelectionChanged and Leave on the lines grid reach the dtgDetalle handlers, so
        ' dtgDetalle and ctrDgvDetalles name the same grid.
        AddHandler ctrDgvDetalles.SelectionChanged, AddressOf dtgDetalle_SelectionChanged
        AddHandler ctrDgvDetalles.Leave, AddressOf dtgDetalle_Leave
        ' The product-search timer's Tick drives _tmrFechaHora_Tick. That handler runs only while
        ' the timer is enabled.
        AddHandler ctrTimerBuscadorProducto.Tick, AddressOf _tmrFechaHora_Tick
    End Sub

End Class
End Namespace
