Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Controles

Namespace Formularios.PuntoDeVenta.Configuración
    ' Punto de venta: la pantalla la crea Parámetros.Pantalla.Designer.vb (InitializeComponent, nombres por
    ' posición: ctrTab1Lista2…); Parámetros.Designer.vb declara el mismo juego con sus nombres, y .Estados, .Proceso y Parametros.vb
    ' lo nombran otras tres veces. Cada nombre se une aquí al único control de su lugar (UneControles, tras InitializeComponent).
    Partial Public Class Parámetros

        ' Generales (pestaña 1, de arriba abajo): foliación diaria, impresora de tickets, de cortes, artículo de facturación,
        ' nombre de la caja, método de descuento, título y mensaje de la referencia, movimiento de crédito.
        Private chkIniciaFoliadoDiariamente, ctrSwitchButtonTicketIniciarFoliaciónDiariamente As SwitchButton
        ''' <summary>
        ''' ctrTab1Interruptor1 has four names here (with ctrIniciarFoliación,
        ''' chkIniciaFoliadoDiariamente and ctrSwitchButtonTicketIniciarFoliaciónDiariamente). It is
        ''' the switch that OnKeyPress sends focus back to when Enter leaves the last field of the
        ''' general tab.
        ''' </summary>
        Private ctlInicial As Control
        ''' <summary>
        ''' After UneControles, every name on one declaration line points to the same control. Here,
        ''' changing SelectedIndex through cmbEstaciónClientePuerto also changes what
        ''' ctrComboBoxTicketImpresoraSeleccionada and ctrImpresoraTickets read.
        ''' </summary>
        Private cmbEstaciónClientePuerto, cbxUsuarioNotificación, ctrComboBoxTicketImpresoraSeleccionada As SpecialComboBoxX
        Private cmbEstaciónClienteTipoSerie, cbxBackGroundNotificación, ctrComboBoxCorteImpresoraSeleccionada As SpecialComboBoxX
        Private txtArtículoFacturación, ctrTextBoxArtículoFacturación As TextBoxX
        ''' <summary>
        ''' All four names, plus ctrNombreCaja, are ctrTab1Texto5. In Consultar mode it is filled
        ''' through txtEstaciónClienteCalibración from the Windows registry, not from objRegistro.
        ''' </summary>
        Private txtEstaciónClienteCalibración, txtNotificaciónAppSize, ctrTextBoxCorteCaja, ctrTextBoxÚltimoDigitado As TextBoxX
        ''' <summary>
        ''' The swc prefix notwithstanding, all three names are the combo ctrTab1Lista6. Its
        ''' SelectedIndex is taken straight from a registry value, which defaults to 0.
        ''' </summary>
        Private swcEstaciónClienteIncluyeNombreMovimientoEntFecha, cbxNotificaciónAppDirección, ctrPuertoComunicaciones As SpecialComboBoxX
        Private txtEstaciónClientePosIniDescripción, txtCreditoVencido, ctrTextBoxConfiguracionNotificacionesHost As TextBoxX
        Private txtEstaciónClientePosFinDescripción, txtÚltimosTraspaos, ctrTextBoxConfiguracionNotificacionesControlRemoto As TextBoxX
        ''' <summary>
        ''' ctrTab1Lista9 is the last stop of the Enter cycle on the general tab only while it is
        ''' visible. Nuevo mode enables it only when visible.
        ''' </summary>
        Private cmbEstaciónClienteMovimientoCrédito, ctrComboBoxEntradaSalidaClaveMovimiento As SpecialComboBoxX
        ' Registradora (pestaña 2): uno por omisión, pago total por omisión.
        Private swcUnoDefault, ctrSwitchButtonTicketUnoDefault As SwitchButton
        ''' <summary>
        ''' ctrTab2Interruptor2 closes the Enter cycle of the register tab: Enter on it returns
        ''' focus to swcUnoDefault.
        ''' </summary>
        Private swcPagoTotalDefault, ctrSwitchButtonTicketPagoTotalDefault As SwitchButton
        ' Impresiones (pestaña 3: ticket, corte, pago, efectivo).
        Private ctrTabControlPuntoDeVenta As DevComponents.DotNetBar.TabControl
        ''' <summary>
        ''' These are the four sub-tabs of ctrTab3TabControl. A change of sub-tab is handled by
        ''' ctrTabControl_TabChanged, attached in UneControles.
        ''' </summary>
        Private tabPuntoDeVentaConfiguraciónTicket, tabPuntoDeVentaConfiguraciónCorte, tabPuntoDeVentaConfiguraciónPago, tabPuntoDeVentaConfiguraciónEntradaSalida As TabItem
        ''' <summary>
        ''' Each of these four sub-tab text boxes receives one of objRegistro's ConfiguraciónTicket,
        ''' Corte, Pago and Efectivo strings in Consultar mode.
        ''' </summary>
        Private txtConfiguraciónXMLTicket, ctrScriptTicket As TextBoxX
        Private txtConfiguraciónXMLCorte, ctrScriptCorte As TextBoxX
        Private txtConfiguraciónXMLPago, ctrScriptPago As TextBoxX
        Private txtConfiguraciónXMLEfectivo, ctrScriptEntradaSalida As TextBoxX
        ''' <summary>
        ''' Its second name says Corte, but both names are ctrSubTab1Interruptor on the ticket
        ''' sub-tab. Its value is whether ParámetrosEspeciales contains the ticket-report marker.
        ''' </summary>
        Private swcUsarFormatoReporteVentasAnteriorTickets, ctrSwitchButtonCorteUsarReportesPDVDeVentas As SwitchButton
        ''' <summary>
        ''' This is ctrSubTab3Interruptor on the payment sub-tab. Only sub-tabs 1 and 3 have a
        ''' switch.
        ''' </summary>
        Private swcUsarFormatoReporteVentasAnteriorPagos, ctrSwitchButtonPagoUsarReportesPDVDeVentas As SwitchButton
        ''' <summary>
        ''' ctrTab3Botón, whose Click goes to the same Controls_Click as save, cancel and the scale
        ''' test.
        ''' </summary>
        Private ctrBotónImprimeTicketPruebas As ButtonX
        ' Seguridad (pestaña 4).
        Private txtClavesDeSeguridad, ctrTextBoxClavesDeSeguridad As PasswordTextBoxX
        ' Báscula (pestaña 5).
        Private BásculaPuerto, txtPuertoB, ctrTextBoxPruebasPuerto As TextBoxX
        ''' <summary>
        ''' In Ninguna mode this numeric input is reset to 9600. In Consultar mode it is loaded from
        ''' the Báscula module's stored baud rate.
        ''' </summary>
        Private BásculaBaudeos, nupBaudiosB, ctrUpDnPruebasVelocidadBaudios As DevComponents.Editors.DoubleInput
        ''' <summary>
        ''' ctrTab5Lista3 carries five names here plus ctrParidad. Its SelectedIndex is the stored
        ''' parity position, so the item order must match that position.
        ''' </summary>
        Private BásculaParidad, cmxParidadB, ctrComboBoxPruebasParidad, ctrPuertoSerialParidad As SpecialComboBoxX
        Private BásculaBitsDeParada, cmxBitsParadaB, ctrComboBoxPruebasBitsParada, ctrPuertoSerialBitsParada As SpecialComboBoxX
        ''' <summary>
        ''' The data-bits input resets to 8 in Ninguna mode.
        ''' </summary>
        Private BásculaBitsDeDatos, nupBitsDatosB, ctrUpDnPruebasBitsDatos As DevComponents.Editors.DoubleInput
        ''' <summary>
        ''' Both the leading and trailing unused-character counts reset to 0 in Ninguna mode.
        ''' </summary>
        Private BásculaCaracteresIniciallesSinUso, nupCaracteresInicialesB, ctrUpDnPruebasCaracteresInicialesSinUso As DevComponents.Editors.DoubleInput
        Private BásculaCaracteresFinalesSinUso, nupCaracteresFinalB, ctrUpDnPruebasCaracteresFinalesSinUso As DevComponents.Editors.DoubleInput
        ''' <summary>
        ''' ctrTab5Texto8 holds the scale's character text, loaded from objBascula.Caracteres.
        ''' </summary>
        Private BásculaCaracteres, txtCaracteresB, ctrTextBoxPruebasMensaje As TextBoxX
        ''' <summary>
        ''' The scale test button ctrTab5Botón shares Controls_Click with the other three buttons.
        ''' </summary>
        Private ctrBotónProbarPuerto As ButtonX
        ''' <summary>
        ''' The test result is shown in a LabelX, so the user reads it but cannot edit it.
        ''' </summary>
        Private ctrTextBoxPruebasResultado As LabelX
        ' Varios (pestaña 6).
        Private swcCalcularImpuestosSobreNeto, ctrSwitchButtonVentasConsiderarISREnImporteNetoSobreFactura As SwitchButton
        ' Pestañas, botones, barras y proceso.
        Private tbcContenedor As DevComponents.DotNetBar.TabControl
        ''' <summary>
        ''' ctrTab1 is the tab that F2 selects in ProcessCmdKey. The next five declaration lines
        ''' hold ctrTab2 to ctrTab6, selected by F3 to F7 in that order.
        ''' </summary>
        Private tbpSistema, tabPuntoDeVenta, ctrTabItemGeneral As TabItem
        Private tbpCorresponsal, tabNotaEntrada, ctrTabItemRegistro As TabItem
        Private tbpEstaciónCliente, tabPuntoDeVentaConfiguración As TabItem
        Private tbpGPS, tabClavesDeSeguridad As TabItem
        Private tbpTickets, ctrTabItemPuertoSerial As TabItem
        Private tbpRetroactivo, tabOtros As TabItem
        ''' <summary>
        ''' ctrBotónGuardar, also reachable as ctrGuardar.
        ''' </summary>
        Private ctrBotónSalvar As ButtonX
        Private ctrPanelRegistro As PanelEx
        ''' <summary>
        ''' Both names, like ctrBackgroundWorker, are the one ctrProcesoSegundoPlano.
        ''' OnFormClosing's IsBusy check through ctrBgwMessage therefore sees whatever work any of
        ''' the three names started.
        ''' </summary>
        Private ctrWorker, ctrBgwMessage As SpecialBackgroundWorker
        ''' <summary>
        ''' ActivarControles enables these two bars. The toolbar stays enabled while any button is
        ''' requested; the status bar follows Close.
        ''' </summary>
        Private ctrBarBarraHerramientas, ctrBarBarraDeEstado As Bar

        ''' <summary>El puerto de la prueba de la báscula (Parametros.vb lo crea en cada prueba; .Formulario lo declara objPuertoSerial): su respuesta (DatosRecibidos) y su error (ErrorRecibido) van a los manejadores de Parametros.vb.</summary>
        Private Property PuertoSerial1 As Core.Funciones.PuertoSerial
            Get
                ' Reads the same field that the setter below keeps.
                Return objPuertoSerial
            End Get
            Set(value As Core.Funciones.PuertoSerial)
                ' The old port's handlers are removed before the field is replaced, so a discarded
                ' port stops reaching this form. Reassigning the same port leaves exactly one
                ' subscription instead of two.
                If objPuertoSerial IsNot Nothing Then
                    RemoveHandler objPuertoSerial.DatosRecibidos, AddressOf puertoSerial1_Impresión
                    RemoveHandler objPuertoSerial.ErrorRecibido, AddressOf puertoSerial1_OcurrióErrorImpresión
                End If
                objPuertoSerial = value
                ' Assigning Nothing only detaches the previous port and attaches nothing.
                If value IsNot Nothing Then
                    AddHandler value.DatosRecibidos, AddressOf puertoSerial1_Impresión
                    AddHandler value.ErrorRecibido, AddressOf puertoSerial1_OcurrióErrorImpresión
                End If
            End Set
        End Property

        ''' <summary>
        ''' Binds every alias to its control and attaches the event handlers. It must run after the
        ''' controls exist and before any alias is used, or those names are Nothing. Running it
        ''' twice would attach each handler twice, so every event would fire its handler twice.
        ''' </summary>
        Private Sub UneControles()
            ' Generales.
            ctrIniciarFoliación = ctrTab1Interruptor1 : chkIniciaFoliadoDiariamente = ctrTab1Interruptor1 : ctrSwitchButtonTicketIniciarFoliaciónDiariamente = ctrTab1Interruptor1 : ctlInicial = ctrTab1Interruptor1
            ctrImpresoraTickets = ctrTab1Lista2 : cmbEstaciónClientePuerto = ctrTab1Lista2 : cbxUsuarioNotificación = ctrTab1Lista2 : ctrComboBoxTicketImpresoraSeleccionada = ctrTab1Lista2
            ctrImpresoraCortes = ctrTab1Lista3 : cmbEstaciónClienteTipoSerie = ctrTab1Lista3 : cbxBackGroundNotificación = ctrTab1Lista3 : ctrComboBoxCorteImpresoraSeleccionada = ctrTab1Lista3
            ctrArtículoFacturación = ctrTab1Texto4 : txtArtículoFacturación = ctrTab1Texto4 : ctrTextBoxArtículoFacturación = ctrTab1Texto4
            ctrNombreCaja = ctrTab1Texto5 : txtEstaciónClienteCalibración = ctrTab1Texto5 : txtNotificaciónAppSize = ctrTab1Texto5 : ctrTextBoxCorteCaja = ctrTab1Texto5 : ctrTextBoxÚltimoDigitado = ctrTab1Texto5
            ctrMétodoDescuento = ctrTab1Lista6 : swcEstaciónClienteIncluyeNombreMovimientoEntFecha = ctrTab1Lista6 : cbxNotificaciónAppDirección = ctrTab1Lista6 : ctrPuertoComunicaciones = ctrTab1Lista6
            ctrTítuloReferencia = ctrTab1Texto7 : txtEstaciónClientePosIniDescripción = ctrTab1Texto7 : txtCreditoVencido = ctrTab1Texto7 : ctrTextBoxConfiguracionNotificacionesHost = ctrTab1Texto7
            ctrMensajeReferencia = ctrTab1Texto8 : txtEstaciónClientePosFinDescripción = ctrTab1Texto8 : txtÚltimosTraspaos = ctrTab1Texto8 : ctrTextBoxConfiguracionNotificacionesControlRemoto = ctrTab1Texto8
            ctrMovimientoOtorgamientoCréditos = ctrTab1Lista9 : cmbEstaciónClienteMovimientoCrédito = ctrTab1Lista9 : ctrComboBoxEntradaSalidaClaveMovimiento = ctrTab1Lista9
            ' Tab 1's labels are bound in screen order, which is not numeric: LabelX18 is the
            ' third label and LabelX2 the fourth.
            LabelX1 = ctrTab1Etiqueta1 : LabelX3 = ctrTab1Etiqueta2 : LabelX18 = ctrTab1Etiqueta3 : LabelX2 = ctrTab1Etiqueta4 : LabelX4 = ctrTab1Etiqueta5
            LabelX5 = ctrTab1Etiqueta6 : LabelX16 = ctrTab1Etiqueta7 : LabelX17 = ctrTab1Etiqueta8 : LabelX23 = ctrTab1Etiqueta9
            ' Registradora.
            ctrUnoDefault = ctrTab2Interruptor1 : swcUnoDefault = ctrTab2Interruptor1 : ctrSwitchButtonTicketUnoDefault = ctrTab2Interruptor1 : LabelX8 = ctrTab2Etiqueta1
            ctrPagoTotal = ctrTab2Interruptor2 : swcPagoTotalDefault = ctrTab2Interruptor2 : ctrSwitchButtonTicketPagoTotalDefault = ctrTab2Interruptor2 : LabelX9 = ctrTab2Etiqueta2
            ' Impresiones.
            ctrTabControlImpresiones = ctrTab3TabControl : ctrTabControlPuntoDeVenta = ctrTab3TabControl
            ' Each sub-tab item is paired with its own panel. The pattern repeats for sub-tabs 2
            ' to 4.
            ctrTabItemTicket = ctrSubTab1 : tabPuntoDeVentaConfiguraciónTicket = ctrSubTab1 : ctrTabControlPanelTicket = ctrPanelSubTab1
            ctrTabItemCorte = ctrSubTab2 : tabPuntoDeVentaConfiguraciónCorte = ctrSubTab2 : ctrTabControlPanelCorte = ctrPanelSubTab2
            ctrTabItemPago = ctrSubTab3 : tabPuntoDeVentaConfiguraciónPago = ctrSubTab3 : ctrTabControlPanelPago = ctrPanelSubTab3
            ctrTabItemEfectivo = ctrSubTab4 : tabPuntoDeVentaConfiguraciónEntradaSalida = ctrSubTab4 : ctrTabControlPanelEfectivo = ctrPanelSubTab4
            ctrConfiguraciónTicket = ctrSubTab1Texto : txtConfiguraciónXMLTicket = ctrSubTab1Texto : ctrScriptTicket = ctrSubTab1Texto
            ctrConfiguraciónCorte = ctrSubTab2Texto : txtConfiguraciónXMLCorte = ctrSubTab2Texto : ctrScriptCorte = ctrSubTab2Texto
            ctrConfiguraciónPago = ctrSubTab3Texto : txtConfiguraciónXMLPago = ctrSubTab3Texto : ctrScriptPago = ctrSubTab3Texto
            ctrConfiguraciónEfectivo = ctrSubTab4Texto : txtConfiguraciónXMLEfectivo = ctrSubTab4Texto : ctrScriptEntradaSalida = ctrSubTab4Texto
            ' Only sub-tabs 1 and 3 get a switch and a label. Sub-tabs 2 and 4 hold just their
            ' text box.
            ctrUsarReporteVentasEnTickets = ctrSubTab1Interruptor : swcUsarFormatoReporteVentasAnteriorTickets = ctrSubTab1Interruptor : ctrSwitchButtonCorteUsarReportesPDVDeVentas = ctrSubTab1Interruptor : LabelX19 = ctrSubTab1Etiqueta
            ctrUsarReporteVentasEnPagos = ctrSubTab3Interruptor : swcUsarFormatoReporteVentasAnteriorPagos = ctrSubTab3Interruptor : ctrSwitchButtonPagoUsarReportesPDVDeVentas = ctrSubTab3Interruptor : LabelX20 = ctrSubTab3Etiqueta
            ctrImprimirMuestra = ctrTab3Botón : ctrBotónImprimeTicketPruebas = ctrTab3Botón
            ' Seguridad.
            ctrClavesDeSeguridad = ctrTab4Texto : txtClavesDeSeguridad = ctrTab4Texto : ctrTextBoxClavesDeSeguridad = ctrTab4Texto
            ' Báscula.
            ctrPuerto = ctrTab5Texto1 : BásculaPuerto = ctrTab5Texto1 : txtPuertoB = ctrTab5Texto1 : ctrTextBoxPruebasPuerto = ctrTab5Texto1 : LabelX6 = ctrTab5Etiqueta1
            ctrBaudios = ctrTab5Número2 : BásculaBaudeos = ctrTab5Número2 : nupBaudiosB = ctrTab5Número2 : ctrUpDnPruebasVelocidadBaudios = ctrTab5Número2 : LabelX7 = ctrTab5Etiqueta2
            ctrParidad = ctrTab5Lista3 : BásculaParidad = ctrTab5Lista3 : cmxParidadB = ctrTab5Lista3 : ctrComboBoxPruebasParidad = ctrTab5Lista3 : ctrPuertoSerialParidad = ctrTab5Lista3 : LabelX10 = ctrTab5Etiqueta3
            ctrBitsParada = ctrTab5Lista4 : BásculaBitsDeParada = ctrTab5Lista4 : cmxBitsParadaB = ctrTab5Lista4 : ctrComboBoxPruebasBitsParada = ctrTab5Lista4 : ctrPuertoSerialBitsParada = ctrTab5Lista4 : LabelX11 = ctrTab5Etiqueta4
            ctrBitsDatos = ctrTab5Número5 : BásculaBitsDeDatos = ctrTab5Número5 : nupBitsDatosB = ctrTab5Número5 : ctrUpDnPruebasBitsDatos = ctrTab5Número5 : LabelX12 = ctrTab5Etiqueta5
            ctrCaracteresIniciales = ctrTab5Número6 : BásculaCaracteresIniciallesSinUso = ctrTab5Número6 : nupCaracteresInicialesB = ctrTab5Número6 : ctrUpDnPruebasCaracteresInicialesSinUso = ctrTab5Número6 : LabelX13 = ctrTab5Etiqueta6
            ctrCaracteresFinales = ctrTab5Número7 : BásculaCaracteresFinalesSinUso = ctrTab5Número7 : nupCaracteresFinalB = ctrTab5Número7 : ctrUpDnPruebasCaracteresFinalesSinUso = ctrTab5Número7 : LabelX14 = ctrTab5Etiqueta7
            ctrCaracteres = ctrTab5Texto8 : BásculaCaracteres = ctrTab5Texto8 : txtCaracteresB = ctrTab5Texto8 : ctrTextBoxPruebasMensaje = ctrTab5Texto8 : LabelX15 = ctrTab5Etiqueta8
            ctrProbarBáscula = ctrTab5Botón : ctrBotónProbarPuerto = ctrTab5Botón
            ' The test result label has two names, ctrValorBáscula and ctrTextBoxPruebasResultado.
            ctrValorBáscula = ctrTab5Etiqueta9 : ctrTextBoxPruebasResultado = ctrTab5Etiqueta9
            ' Varios.
            ctrCalcularImpuestosSobreNeto = ctrTab6Interruptor : swcCalcularImpuestosSobreNeto = ctrTab6Interruptor : ctrSwitchButtonVentasConsiderarISREnImporteNetoSobreFactura = ctrTab6Interruptor
            LabelX21 = ctrTab6Etiqueta : LabelX22 = ctrTab6Descripción
            ' Pestañas.
            tbcContenedor = ctrTabControl
            ' Each outer tab item is bound together with its panel. The same pairing follows for
            ' tabs 2 to 6.
            ctrTabItemGenerales = ctrTab1 : tbpSistema = ctrTab1 : tabPuntoDeVenta = ctrTab1 : ctrTabItemGeneral = ctrTab1 : ctrTabControlPanelGenerales = ctrPanelTab1
            ctrTabItemRegistradora = ctrTab2 : tbpCorresponsal = ctrTab2 : tabNotaEntrada = ctrTab2 : ctrTabItemRegistro = ctrTab2 : ctrTabControlPanelRegistradora = ctrPanelTab2
            ctrTabItemImpresiones = ctrTab3 : tbpEstaciónCliente = ctrTab3 : tabPuntoDeVentaConfiguración = ctrTab3 : ctrTabControlPanelImpresiones = ctrPanelTab3
            ctrTabItemSeguridad = ctrTab4 : tbpGPS = ctrTab4 : tabClavesDeSeguridad = ctrTab4 : ctrTabControlPanelSeguridad = ctrPanelTab4
            ctrTabItemBáscula = ctrTab5 : tbpTickets = ctrTab5 : ctrTabItemPuertoSerial = ctrTab5 : ctrTabControlPanelBáscula = ctrPanelTab5
            ctrTabItemVarios = ctrTab6 : tbpRetroactivo = ctrTab6 : tabOtros = ctrTab6 : ctrTabControlPanelVarios = ctrPanelTab6
            ' Botones, barras y proceso.
            ctrGuardar = ctrBotónGuardar : ctrBotónSalvar = ctrBotónGuardar
            ctrCancelar = ctrBotónCancelar
            ctrButtonsBar = ctrPanelBotones : ctrPanelRegistro = ctrPanelBotones
            ctrShadowPanel = ctrPanelSombra
            ' A single background worker stands behind three names.
            ctrBackgroundWorker = ctrProcesoSegundoPlano : ctrWorker = ctrProcesoSegundoPlano : ctrBgwMessage = ctrProcesoSegundoPlano
            ctrBarBarraHerramientas = ctrToolBar : ctrBarBarraDeEstado = ctrStatusBar

            ' Manejadores escritos sin Handles.
            AddHandler Me.FormClosing, AddressOf OnFormClosing
            ' Only the nested prints tab control reports tab changes here. The outer tab control
            ' gets no handler in this method.
            AddHandler ctrTab3TabControl.SelectedTabChanged, AddressOf ctrTabControl_TabChanged
            ' The four buttons share one handler, which has to tell them apart by its sender.
            For Each botón In {ctrBotónGuardar, ctrBotónCancelar, ctrTab3Botón, ctrTab5Botón}
                AddHandler botón.Click, AddressOf Controls_Click
            Next
            ' Every text box bound above gets TextChanged, Enter and Leave. These are tab 1 boxes
            ' 4, 5, 7 and 8, the four sub-tab boxes, the security box, and scale boxes 1 and 8.
            For Each texto As Control In {ctrTab1Texto4, ctrTab1Texto5, ctrTab1Texto7, ctrTab1Texto8, ctrSubTab1Texto, ctrSubTab2Texto, ctrSubTab3Texto, ctrSubTab4Texto, ctrTab4Texto, ctrTab5Texto1, ctrTab5Texto8}
                AddHandler texto.TextChanged, AddressOf Controls_TextChanged
                AddHandler texto.Enter, AddressOf ctrControl_Enter
                AddHandler texto.Leave, AddressOf ctrControl_Leave
            Next
            ' Switch, list and numeric changes all go to Controls_TextChanged, so every kind of
            ' edit follows the same path as typed text.
            For Each interruptor In {ctrTab1Interruptor1, ctrTab2Interruptor1, ctrTab2Interruptor2, ctrSubTab1Interruptor, ctrSubTab3Interruptor, ctrTab6Interruptor}
                AddHandler interruptor.ValueChanged, AddressOf Controls_TextChanged
            Next
            For Each lista In {ctrTab1Lista2, ctrTab1Lista3, ctrTab1Lista6, ctrTab1Lista9, ctrTab5Lista3, ctrTab5Lista4}
                AddHandler lista.SelectedIndexChanged, AddressOf Controls_TextChanged
            Next
            For Each número In {ctrTab5Número2, ctrTab5Número5, ctrTab5Número6, ctrTab5Número7}
                AddHandler número.ValueChanged, AddressOf Controls_TextChanged
            Next
            ' KeyPress reaches OnKeyPress for these 25 editable fields. The two sub-tab switches
            ' and the buttons are left out, so this code never routes Enter on them there.
            For Each control As Control In {ctrTab1Interruptor1, ctrTab1Lista2, ctrTab1Lista3, ctrTab1Texto4, ctrTab1Texto5, ctrTab1Lista6, ctrTab1Texto7, ctrTab1Texto8, ctrTab1Lista9,
                                            ctrTab2Interruptor1, ctrTab2Interruptor2, ctrSubTab1Texto, ctrSubTab2Texto, ctrSubTab3Texto, ctrSubTab4Texto, ctrTab4Texto, ctrTab6Interruptor,
                                            ctrTab5Texto1, ctrTab5Número2, ctrTab5Lista3, ctrTab5Lista4, ctrTab5Número5, ctrTab5Número6, ctrTab5Número7, ctrTab5Texto8}
                AddHandler control.KeyPress, AddressOf OnKeyPress
            Next
        End Sub

        ''' <summary>
        ''' .Formulario (ActualizaAcción) y .Proceso (fdb_CargandoInformación) piden aplicar el estado del formulario con sus nombres
        ''' (Ninguna, Mostrando, Modificando); .Estados AplicarFormularioAcción los atiende con los suyos: Mostrando es su Consultar
        ''' (los valores leídos, sin editar) y Modificando su Nuevo (los mismos campos, editables).
        ''' </summary>
        Private Sub fdb_CargandoInformación()
            ' AplicarFormularioAcción reads Me.FormularioAcción instead of taking a parameter, so
            ' the requested value is saved first and replaced with the name it handles. For
            ' example, Mostrando is applied as Consultar and Modificando as Nuevo. Any other
            ' value, including Ninguna, passes through unchanged.
            Dim acción As FormularioAcciónEnum = FormularioAcción
            Select Case acción
                Case FormularioAcciónEnum.Mostrando : FormularioAcción = FormularioAcciónEnum.Consultar
                Case FormularioAcciónEnum.Modificando : FormularioAcción = FormularioAcciónEnum.Nuevo
            End Select
            AplicarFormularioAcción()
            ' The caller's value is restored, so after the call FormularioAcción reads Mostrando
            ' again, not Consultar.
            FormularioAcción = acción
        End Sub

        Private Sub ActualizaAcción()
            ' A second entry point with the same effect as fdb_CargandoInformación.
            fdb_CargandoInformación()
        End Sub

        ''' <summary>Lo que depende del interruptor de foliación se recalcula como cualquier otro cambio de la pantalla.</summary>
        Private Sub chkIniciaFoliadoDiariamente_ValueChanged(sender As Object, e As EventArgs)
            ' The switch is passed on as the sender, so Controls_TextChanged receives it like any
            ' other changed control.
            Controls_TextChanged(sender, e)
        End Sub

    End Class
End Namespace
