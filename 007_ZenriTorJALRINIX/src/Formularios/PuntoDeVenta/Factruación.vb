' Lists point-of-sale documents registered at the working branch within a chosen date range.
' Depending on DatabaseAcción, it either turns a selected, fully paid remission into an invoice
' (Alta) or cancels a selected point-of-sale global invoice through the SAT cancellation dialog
' (Cancelación). Load sets permissions and captions, Shown reads the export settings from the
' Windows registry and enables the date pickers, and Enter on the final date starts the background
' worker that loads configuration and the listing. Aceptar builds objRegistro on the UI thread,
' the worker saves it, and the completion handler prints, emails and removes the row.
' Configuration records filled by the loading pass are read later by Aceptar, so a listing must be
' loaded before anything can be billed.
#Region "Importaciones"
Imports System.ComponentModel
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports MóduloVenta = ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports MóduloPuntoDeVenta = ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta
Imports MóduloInventarios = ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Formularios.Especiales
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.My.Resources
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
#End Region

Namespace Formularios.PuntoDeVenta
''' <summary>
''' Handles the base form's DatabaseActionChanged and ToolBarItemActionChange events, but the real
''' work runs through Load, Shown, the Enter key, the Aceptar and Cancelar buttons and
''' ctrBackgroundWorker.
''' </summary>
Public Class Factruación
#Region "Variables Globales"
    Public Property Referencias As Referencias = Nothing
    Private WithEvents objConfiguraciónVentas As MóduloVenta.Configuración.Parámetros.Registro
    ''' <summary>
    ''' Each loading pass replaces this with a freshly filled record; its ArtículoFacturación code
    ''' decides whether objArtículoFacturación is looked up.
    ''' </summary>
    Private WithEvents objConfiguraciónPuntoDeVenta As MóduloPuntoDeVenta.Configuración.Parámetros.Registro
    ''' <summary>
    ''' Invoice movement type filled by the loading pass. Its Código becomes the Tipo of every
    ''' generated invoice line, and its Reporte decides whether a report is printed after saving.
    ''' </summary>
    Private WithEvents objTipoFactura As MóduloVenta.Configuración.Movimientos.Registro
    ''' <summary>
    ''' Article used to collapse remission lines into one invoice line per tax rate. When it is
    ''' Nothing or its Código is empty, lines are copied one for one instead.
    ''' </summary>
    Private WithEvents objArtículoFacturación As MóduloInventarios.Artículos.Registro
    ''' <summary>
    ''' Read from the registry in IniciarFormulario with True as the default argument; when set, the
    ''' generated PDF is opened after printing.
    ''' </summary>
    Private blnExportarAutomático As Boolean = False
    ''' <summary>
    ''' Read from the same registry key as blnExportarAutomático, with an empty string as the
    ''' default argument.
    ''' </summary>
    Private strExportarDirectorio As String = Constantes.CadenaVacía
    ''' <summary>
    ''' Invoice being created or cancelled, shared by three steps: Aceptar fills it, the worker
    ''' saves it, and ThreadCompleted builds the report query from its branch, type and folio. A new
    ''' save must therefore not start while the previous one is still being processed.
    ''' </summary>
    Dim objRegistro As MóduloVenta.Documentos.Registro
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Sizes and positions the form after the designer initialization and the base control setup.
    ''' </summary>
    Public Sub New()
        'Este código se requiere por el Diseñador de Windows Forms.
        InitializeComponent()
        'Agregue cualquier inicialización después de la llamada a InitializeComponent().
        MyBase.InicializaControles()

        'Preferencias de la ventana.
        Dim origenW As Integer = Me.Width
        ' Height is 90% of the working area of the screen holding My.Application.Aplicacion, while
        ' the width keeps the designer value. For example, a working area 1040 pixels high gives
        ' 936.
        Dim origenH As Integer = CInt(Screen.FromControl(My.Application.Aplicacion).WorkingArea.Height * 0.9)
        Me.Size = New Size(origenW, origenH)
        Me.StartPosition = FormStartPosition.CenterScreen

        ' Stretches the listing to the bottom of the shadow panel, leaving a bottom margin equal
        ' to its left offset. For example, a panel 600 high with the listing at top 80 and left 10
        ' gives 600 - 80 - 10 = 510.
        Me.ctrListado.Height = (Me.ctrShadowPanel.Height - Me.ctrListado.Top) - Me.ctrListado.Left
    End Sub
#End Region

#Region "Declaración de eventos."
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Evento para incializar las variables y cargar configuraciones.</summary>
    Private Sub InicializarVariables(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Inicializa las variables globales.
        Cursor = Cursors.WaitCursor
        ' Permissions come from the working user's parameters for ClaveAutorizada. Each flag is
        ' the negation of Contains, so having the add, edit or delete parameter in that list turns
        ' the matching capability off.
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        'Actualiza botones.
        ctrToolItemNew.Enabled = CanAddNew
        ' These initial states are overwritten by CambiaEstados, which disables New, Edit and
        ' Delete in every FormularioAcción handled in this class.
        ctrToolItemEdit.Enabled = CanEdit
        ctrToolItemDelete.Enabled = CanDelete

        'Establece los controles a bloquear.
        ControlesABloquear.Add(ctrToolBar)
        ' Registers the toolbar, work area and button bar in ControlesABloquear before any
        ' BloquearControles call made in Shown or in later handlers.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        'Actualiza componentes.
        If Me.DatabaseAcción = DatabaseAcciónEnum.Alta Then
            ' Constantes.TextoMarcadorInicioFin is stripped from the caption text before display.
            ' Alta and Cancelación get different titles and Aceptar captions; any other action
            ' keeps the designer text.
            ctrInformationItemTítulo.Text = Strings.Replace(Lenguaje.FacturaciónAcciónRegistro, Constantes.TextoMarcadorInicioFin, "")
            ctrToolItemDescription.Text = Strings.Replace(Lenguaje.FacturaciónAcciónRegistro, Constantes.TextoMarcadorInicioFin, "")
            ctrAceptar.Text = Lenguaje.FacturaciónAcciónBotónAceptar
        ElseIf Me.DatabaseAcción = DatabaseAcciónEnum.Cancelación Then
            ctrInformationItemTítulo.Text = Strings.Replace(Lenguaje.FacturaciónAcciónCancelar, Constantes.TextoMarcadorInicioFin, "")
            ctrToolItemDescription.Text = Strings.Replace(Lenguaje.FacturaciónAcciónCancelar, Constantes.TextoMarcadorInicioFin, "")
            ctrAceptar.Text = Lenguaje.ConstantesCancelar
        End If

        ' RecalcSize lets both items resize to the replaced text.
        ctrInformationItemTítulo.RecalcSize()
        ctrToolItemDescription.RecalcSize()

        'Actualiza el formulario.
        FormularioAcción = FormularioAcciónEnum.Cargando
        ' The Cargando state disables the date pickers and clears the listing until Shown has
        ' finished reading the settings.
        CambiaFormularioAcción()

        ' Puts the form on screen and repaints it in the Cargando state before Load ends.
        Me.Show()
        Me.Refresh()
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Evento para cargar la información grabada.</summary>
    Private Sub IniciarFormulario(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        'Bloquea formulario y muestra indicador de progreso.
        BloquearControles()
        ' Runs on the UI thread once the form first appears; controls stay locked, with the
        ' progress indicator showing, until the registry values are read.
        ChangeProgresoControl()
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        'Lee la configuración guardada en el registro de Windows.
        blnExportarAutomático = CBool(ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & "\" & EstructuraGlobal.DirectorioRegEdit, "PuntoDeVentaExportaXMLEnEscritura", True))
        strExportarDirectorio = CStr(ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & "\" & EstructuraGlobal.DirectorioRegEdit, "PuntoDeVentaExportaXMLEnDirectorio", Constantes.CadenaVacía))

        'Inicia los controles.
        Me.FormularioAcción = FormularioAcciónEnum.Inicializando
        ' Inicializando enables both date pickers and leaves the listing disabled and empty, so
        ' the user's first step is choosing a period.
        CambiaFormularioAcción()
        Me.Modificado = False

        'Desbloque formulario y oculta indicador de progreso.
        ChangeProgresoControl(False)
        DesbloquearControles()
        ChangeNotificación(Constantes.MensajeStatusBarPreparado)
        Cursor = Cursors.Default
        ' Both pickers start at Now, giving a one-day period by default.
        ctrFechaInicial.Value = Now
        ctrFechaFinal.Value = Now
        ctrFechaInicial.Focus()
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Evento para cargar el listado con la tecla Enter.</summary>
    Private Sub MostrarInformación(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Only Enter (character 13) is acted on, and what it does depends on which control has
        ' focus.
        Select Case e.KeyChar
            Case Convert.ToChar(13)
                'Cancela el sonido que provoca la tecla.
                e.Handled = True
                ' Select Case True takes the first branch whose condition holds, so at most one of
                ' the three controls is matched and Enter in any other control does nothing
                ' further.
                Select Case True
                    Case ActiveControl Is ctrFechaInicial
                        'Agrega comportamiento de teclaTabulador
                        ProcessTabKey(True)

                    ' Enter on the final date triggers a listing load. Nodes are cleared before
                    ' the worker starts, so rows from an earlier period never mix with the new
                    ' ones.
                    Case ActiveControl Is ctrFechaFinal
                        'Carga el listado de documentos del periodo seleccionado.
                        BloquearControles()
                        ChangeProgresoControl()
                        ChangeNotificación(Constantes.MensajeCargandoInformación)
                        Me.Refresh()
                        ctrListado.Nodes.Clear()

                        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
                        ' A busy worker means a load or save is already running; RunWorkerAsync is
                        ' only called when it is idle.
                        If Not ctrBackgroundWorker.IsBusy Then
                            ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                        End If

                    ' In the listing, Enter toggles Checked on the selected row and does nothing
                    ' when no row is selected.
                    Case ActiveControl Is ctrListado
                        'Marca o desmarca el registro seleccionado.
                        If ctrListado.SelectedNode IsNot Nothing Then
                            ctrListado.SelectedNode.Checked = Not ctrListado.SelectedNode.Checked
                        End If

                End Select
        End Select
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Evento para salir de la aplicación.</summary>
    Private Sub FinalizarFormulario(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Ignora petición del usuario.
        If ctrBackgroundWorker.IsBusy Then
            ' Closing is refused while the worker runs, so a load or save in progress is not cut
            ' off by the form closing.
            e.Cancel = True
            Exit Sub
        End If

        'Valida si existe un registro pendiente por actualizar.
        If Me.DatabaseAcción <> DatabaseAcciónEnum.Nada Then
            'Si el formulario esta en un estado diferente al de inicializacion.
            If Me.FormularioAcción <> FormularioAcciónEnum.Inicializando Then
                'Simula un evento de "Cancelación de proceso" del formulario de catálogo.
                Me.FormularioAcción = FormularioAcciónEnum.Cancelar
                ' For Alta or Cancelación, a close request outside Inicializando first sets
                ' Cancelar, which has no case in CambiaFormularioAcción. It then returns to
                ' Inicializando, which clears the listing and re-enables the dates. The close is
                ' cancelled, so leaving takes a second close from the initial state.
                CambiaFormularioAcción()
                'Restaura actual estado.
                Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                CambiaFormularioAcción()
                ctrFechaInicial.Focus()
                e.Cancel = True
            End If
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Evento para realizar acciones de "Guardar, Editar, Cancelar".</summary>
    Private Overloads Sub CambiaDatabaseAcción() Handles MyBase.DatabaseActionChanged
        'Ejecuta la acción de acuerdo al parámetro de "Acción".
        Select Case Me.DatabaseAcción
            'Guardar.
            Case DatabaseAcciónEnum.Alta

            'Cancelar.
            Case DatabaseAcciónEnum.Cancelación

            'Editar.
            Case DatabaseAcciónEnum.Editar

        End Select
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Declaración de método que muestra los cambios del formulario.</summary>
    Private Overloads Sub CambiaFormularioAcción()

        'Define el formato para cada acción.
        Select Case Me.FormularioAcción

            'Carga de inicio.
            Case FormularioAcciónEnum.Cargando
                'Define estados de los diversos controles.
                CambiaEstados(False, True, False, False, False, False, False)
                'Deshabilita controles variables.
                ctrFechaInicial.Enabled = False
                ' During Cargando the dates and the listing are all disabled; CambiaEstados leaves
                ' only Cerrar and Cancelar enabled.
                ctrFechaFinal.Enabled = False
                ctrListado.Enabled = False
                ctrListado.Nodes.Clear()

                Modificado = False

            'Inicializando.
            Case FormularioAcciónEnum.Inicializando
                'Define estados de los diversos controles.
                CambiaEstados(False, True, False, False, False, False, False)

                'Habilita los controles de fechas.
                ctrFechaInicial.Enabled = True
                ' In Inicializando only the date pickers accept input, and the listing is emptied
                ' so a new period starts with no stale rows.
                ctrFechaFinal.Enabled = True
                ctrListado.Enabled = False
                ctrListado.Nodes.Clear()

                Modificado = False
                'Si el formulario esta en "Modo Edición".
            Case FormularioAcciónEnum.Edición
                'Define estados de los diversos controles.
                CambiaEstados(False, True, False, False, False, False, False)

                'Deshabilita controles variables.
                ctrFechaInicial.Enabled = False
                ctrFechaFinal.Enabled = False
                ' Edición follows a successful load or cancellation: the dates lock and the
                ' listing becomes usable. Choosing another period therefore goes back through
                ' Inicializando via a close request.
                ctrListado.Enabled = True

                Modificado = False
        End Select
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Evento de las acciones de la barra de herramientas.</summary>
    Private Sub CambiaAcciónBarraDeHerramientas(ByVal strAcción As String) Handles MyBase.ToolBarItemActionChange

    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Declaración de método para permitir o denegar el acceso al módulo.</summary>
    Private Sub CambiaEstados(Optional ByVal blnGuardar As Boolean = True, Optional ByVal blnCerrar As Boolean = True, Optional ByVal blnAgregar As Boolean = True, Optional ByVal blnEditar As Boolean = True, Optional ByVal blnEliminar As Boolean = True, Optional ByVal blnBuscar As Boolean = True, Optional ByVal blnImprimir As Boolean = True)
        ' Cancelar's Enabled mirrors Cerrar's, so one flag controls both ways out of the form.
        ctrToolItemSave.Enabled = blnGuardar
        ctrToolItemClose.Enabled = blnCerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ' A hidden toolbar item is disabled whatever the argument says; only visible items take
        ' the passed flag.
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, blnAgregar)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, blnEditar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, blnEliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, blnBuscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, blnImprimir)
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Habilita el botón de aceptar según el registro seleccionado.</summary>
    Private Sub CambiaSeleccionado(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrListado.SelectedIndexChanged
        ' Aceptar is enabled only while a row is selected, which the Aceptar handler relies on
        ' when it reads SelectedNode.Tag.
        ctrAceptar.Enabled = ctrListado.SelectedNode IsNot Nothing
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Evento de los botones de aceptar y cancelar.</summary>
    Private Sub ClickBotónAceptar(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click
        'Si el control que disparó el evento ya fue liberado.
        If sender.IsDisposed Then Exit Sub

        'Simula el comportamiento del control que ejecuto.
        Select Case True

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' <summary>Identificador de Botón de Aceptar.</summary>
            Case sender Is ctrAceptar

                'Dependiendo del tipo de ejecución es la operación a realizar.
                Select Case DatabaseAcción
                    Case DatabaseAcciónEnum.Alta
                        ' In Alta the rows were built from point-of-sale documents, so the Tag
                        ' holds a MóduloPuntoDeVenta.Documentos.Registro. Its Remisión supplies
                        ' the customer, the amounts and the lines.
                        Dim reg As MóduloPuntoDeVenta.Documentos.Registro = CType(ctrListado.SelectedNode.Tag, MóduloPuntoDeVenta.Documentos.Registro)

                        'Pregunta la información fiscal.
                        Dim objUsoDeCFDI As Database.Módulos.Sat.Uso.Registro = Nothing
                        ' Initial values only: if the dialog is not accepted the flow exits before
                        ' they are used.
                        Dim strFacturaGlobalPeriodicidad As String = Constantes.FacturaGlobalPeriodicidadDiario
                        Dim dtmFacturaGlobalMes As Date = Now
                        ChangeNotificación(Constantes.MensajeEsperandoSelección)
                        Me.Refresh()

                        Dim Forma As New InformaciónTimbradoPuntoDeVenta
                        'Abre un objeto en forma modal.
                        With Forma
                            .Parámetros = Me.Parámetros
                            .HelpId = Lenguaje._frm_facturación_información_timbrado__pdv_
                            ' A customer whose Código is "9999" gets USO_DEL_CFDI_POR_DEFINIR and
                            ' _EsFacturaGlobal True. Every other customer gets
                            ' USO_DEL_CFDI_SIN_EFECTOS_FISCALES and _EsFacturaGlobal False.
                            If reg.Remisión.Cliente.Código = "9999" Then
                                ._UsoDelCFDIDefault = Registro.Clientes.USO_DEL_CFDI_POR_DEFINIR
                                ._EsFacturaGlobal = True
                            Else
                                ._UsoDelCFDIDefault = Registro.Clientes.USO_DEL_CFDI_SIN_EFECTOS_FISCALES
                                ._EsFacturaGlobal = False
                            End If

                            ' Only a Yes result hands objUsoDeCFDI to Clonar and reads the
                            ' periodicity and month. If objUsoDeCFDI is still Nothing afterwards,
                            ' the check below treats it as the user backing out.
                            If .ShowDialog(ParentForm) = DialogResult.Yes Then
                                .ctrUsoDelCFDI.RegistroSeleccionado.Clonar(objUsoDeCFDI)
                                ' The periodicity code is the first two characters of the selected
                                ' item's text, so each item must start with its two-character
                                ' code; an item shorter than two characters would throw here.
                                strFacturaGlobalPeriodicidad = CType(.ctrPeriodicidad, ComboBox).SelectedItem.ToString.Substring(0, 2)
                                dtmFacturaGlobalMes = .ctrMes.Value
                            End If
                            ' Dispose comes only after every value has been read from the dialog's
                            ' controls.
                            .Dispose()
                        End With
                        'Recupera respuesta de usuario.
                        If objUsoDeCFDI Is Nothing Then
                            ' Backing out restores the ready status without having locked
                            ' anything.
                            ChangeNotificación(Constantes.MensajeStatusBarPreparado)
                            Me.Refresh()
                            Exit Sub
                        End If

                        'Indica al usuario que proceso de facturación va a dar inicio.
                        BloquearControles()
                        ' The controls locked here are unlocked in ThreadCompleted, whether the
                        ' save succeeds or fails.
                        ChangeProgresoControl()
                        ChangeNotificación(Constantes.MensajeGrabandoInformación)
                        Me.Refresh()

                        ' A fresh record each time, so the worker saves exactly what was built
                        ' from this remission.
                        objRegistro = New MóduloVenta.Documentos.Registro
                        With objRegistro
                            ' The branch is cloned from the working branch. Folio starts empty,
                            ' and the report query in ThreadCompleted reads objRegistro.Folio as
                            ' it stands after AddRecord.
                            EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                            .Tipo = objTipoFactura
                            .Folio = Constantes.CadenaVacía
                            .Cliente = reg.Remisión.Cliente
                            .Fecha = Now
                            ' The due date adds the customer's credit days to the current moment:
                            ' 30 credit days puts it 30 days after billing, and zero makes it due
                            ' at once.
                            .FechaDeVencimiento = Now.AddDays(reg.Remisión.Cliente.DíasDeCrédito)
                            .Estatus = Constantes.EstatusActivo
                            .SubTotal = reg.Remisión.SubTotal
                            .Descuento = reg.Remisión.Descuento
                            .Impuesto = reg.Remisión.Impuesto
                            .ISRRetenido = reg.Remisión.ISRRetenido
                            .IVARetenido = reg.Remisión.IVARetenido
                            .Total = reg.Remisión.Total
                            ' All amounts, Saldo included, are copied unchanged from the
                            ' remission; the listing only offers remissions whose Saldo is zero.
                            .Saldo = reg.Remisión.Saldo
                            ' The payment method is set to PAGO_EN_UNA_EXHIBICIÓN for every
                            ' invoice created here.
                            .MétodoDePago = New Database.Módulos.Sat.MétodoDePago.Registro With {.Código = Database.Módulos.Sat.MétodoDePago.Registro.PAGO_EN_UNA_EXHIBICIÓN}

                            ' The form of payment follows whichever of card, debit or transfer is
                            ' positive and strictly larger than both others; ties and all-zero
                            ' amounts fall back to cash. For example, card 300 and debit 200 gives
                            ' TARJETA, while card 300, debit 300 and transfer 0 matches no branch
                            ' and gives EFECTIVO.
                            If reg.PagoTarjeta > Decimal.Zero AndAlso reg.PagoTarjeta > reg.PagoDébito AndAlso reg.PagoTarjeta > reg.PagoTransferencia Then
                                .FormaDePago = New Database.Módulos.Sat.FormaDePago.Registro With {.Código = Database.Módulos.Sat.FormaDePago.Registro.TARJETA}
                            ElseIf reg.PagoDébito > Decimal.Zero AndAlso reg.PagoDébito > reg.PagoTarjeta AndAlso reg.PagoDébito > reg.PagoTransferencia Then
                                .FormaDePago = New Database.Módulos.Sat.FormaDePago.Registro With {.Código = Database.Módulos.Sat.FormaDePago.Registro.DÉBITO}
                            ElseIf reg.PagoTransferencia > Decimal.Zero AndAlso reg.PagoTransferencia > reg.PagoTarjeta AndAlso reg.PagoTransferencia > reg.PagoDébito Then
                                .FormaDePago = New Database.Módulos.Sat.FormaDePago.Registro With {.Código = Database.Módulos.Sat.FormaDePago.Registro.TRANSFERENCIA_ELECTRONICA_DE_FONDOS}
                            Else
                                .FormaDePago = New Database.Módulos.Sat.FormaDePago.Registro With {.Código = Database.Módulos.Sat.FormaDePago.Registro.EFECTIVO}
                            End If
                            ' objUsoDeCFDI cannot be Nothing here, because the earlier check exits
                            ' in that case.
                            .UsoDelCFDI = objUsoDeCFDI
                            .FacturaGlobalPeriodicidad = strFacturaGlobalPeriodicidad
                            .FacturaGlobalMes = dtmFacturaGlobalMes
                            .Costo = reg.Remisión.Costo

                            ' With no billing article configured, each remission line is copied
                            ' one for one; otherwise the lines are collapsed by tax rate under
                            ' that article.
                            If Me.objArtículoFacturación Is Nothing OrElse Me.objArtículoFacturación.Código = Constantes.CadenaVacía Then
                                'Copia los renglones de la remisión.
                                With .Renglones
                                    ' Each copied line keeps its own Sucursal and Renglón from the
                                    ' remission, while Tipo, Folio and Cliente come from the
                                    ' invoice; Folio is still empty at this point.
                                    For Each r In reg.Remisión.Renglones
                                        .Add(New MóduloVenta.Documentos.Renglones.Registro With {.Sucursal = r.Sucursal,
                                                                                                .Tipo = CShort(objTipoFactura.Código),
                                                                                                .Folio = objRegistro.Folio,
                                                                                                .Cliente = objRegistro.Cliente.Código,
                                                                                                .Renglón = r.Renglón,
                                                                                                .Cantidad = r.Cantidad,
                                                                                                .Unidad = r.Unidad,
                                                                                                .Artículo = r.Artículo,
                                                                                                .Descripción = r.Descripción,
                                                                                                .SubTotalUnitario = r.SubTotalUnitario,
                                                                                                .ImpuestoUnitario = r.ImpuestoUnitario,
                                                                                                .SubTotalTotal = r.SubTotalTotal,
                                                                                                .Descuento = r.Descuento,
                                                                                                .ImpuestoTotal = r.ImpuestoTotal,
                                                                                                .ISRRetenido = r.ISRRetenido,
                                                                                                .IVARetenido = r.IVARetenido,
                                                                                                .Total = r.Total,
                                                                                                .CostoUnitario = r.CostoUnitario,
                                                                                                .CostoTotal = r.CostoTotal})
                                    Next
                                End With
                            Else
                                'Agrupación de Renglones por impuesto.
                                Dim dic As New Dictionary(Of Decimal, MóduloVenta.Documentos.Renglones.Registro)

                                ' Groups remission lines by their article's ImpuestoDeVenta, so
                                ' each distinct sale tax rate becomes exactly one invoice line.
                                For Each itm In reg.Remisión.Renglones
                                    If dic.ContainsKey(itm.Artículo.ImpuestoDeVenta) Then
                                        With dic(itm.Artículo.ImpuestoDeVenta)
                                            ' Unit values are computed from the total before it is
                                            ' incremented, so the order of these assignments
                                            ' matters. For example, two lines at one rate with
                                            ' SubTotalTotal 100 and 50 leave SubTotalUnitario =
                                            ' 100 + 50 = 150 and SubTotalTotal = 150. This
                                            ' matches, since the group is billed with Cantidad 1.
                                            .SubTotalUnitario = .SubTotalTotal + itm.SubTotalTotal
                                            .ImpuestoUnitario = .ImpuestoTotal + itm.ImpuestoTotal
                                            .SubTotalTotal += itm.SubTotalTotal
                                            .Descuento += itm.Descuento
                                            .ImpuestoTotal += itm.ImpuestoTotal
                                            .ISRRetenido += itm.ISRRetenido
                                            .IVARetenido += itm.IVARetenido
                                            .Total += itm.Total
                                            ' The unit cost equals the running total cost, like
                                            ' the unit subtotal and unit tax.
                                            .CostoUnitario = .CostoTotal + itm.CostoTotal
                                            .CostoTotal += itm.CostoTotal
                                        End With
                                    Else
                                        ' The first line met for a rate is stored itself as that
                                        ' rate's accumulator. Its fields are then reset from its
                                        ' own totals, so its unit values equal its totals before
                                        ' later lines add in.
                                        dic.Add(itm.Artículo.ImpuestoDeVenta, itm)
                                        With dic(itm.Artículo.ImpuestoDeVenta)
                                            .SubTotalUnitario = itm.SubTotalTotal
                                            .ImpuestoUnitario = itm.ImpuestoTotal
                                            .SubTotalTotal = itm.SubTotalTotal
                                            .Descuento = itm.Descuento
                                            .ImpuestoTotal = itm.ImpuestoTotal
                                            .ISRRetenido = itm.ISRRetenido
                                            .IVARetenido = itm.IVARetenido
                                            .Total = itm.Total
                                            .CostoUnitario = itm.CostoTotal
                                            .CostoTotal = itm.CostoTotal
                                        End With
                                    End If
                                Next

                                ' Contador numbers the grouped lines from 1, in dictionary
                                ' enumeration order.
                                With .Renglones
                                    Dim Contador As Integer = 0
                                    For Each itm In dic
                                        Contador += 1

                                        ' Each group becomes one line of the billing article with
                                        ' Cantidad 1, the article's sale unit and name, and the
                                        ' group's summed amounts. Sucursal comes from the invoice,
                                        ' not from a remission line.
                                        .Add(New MóduloVenta.Documentos.Renglones.Registro With {.Sucursal = objRegistro.Sucursal.Código,
                                                                                                 .Tipo = CShort(objTipoFactura.Código),
                                                                                                 .Folio = objRegistro.Folio,
                                                                                                 .Cliente = objRegistro.Cliente.Código,
                                                                                                 .Renglón = Contador,
                                                                                                 .Cantidad = Decimal.One,
                                                                                                 .Unidad = objArtículoFacturación.UnidadDeVenta,
                                                                                                 .Artículo = objArtículoFacturación,
                                                                                                 .Descripción = objArtículoFacturación.Nombre,
                                                                                                 .SubTotalUnitario = itm.Value.SubTotalUnitario,
                                                                                                 .ImpuestoUnitario = itm.Value.ImpuestoUnitario,
                                                                                                 .SubTotalTotal = itm.Value.SubTotalTotal,
                                                                                                 .Descuento = itm.Value.Descuento,
                                                                                                 .ImpuestoTotal = itm.Value.ImpuestoTotal,
                                                                                                 .ISRRetenido = itm.Value.ISRRetenido,
                                                                                                 .IVARetenido = itm.Value.IVARetenido,
                                                                                                 .Total = itm.Value.Total,
                                                                                                 .CostoUnitario = itm.Value.CostoUnitario,
                                                                                                 .CostoTotal = itm.Value.CostoTotal})
                                    Next
                                End With
                            End If

                            ' Links the invoice back to its remission through module, type and
                            ' folio.
                            .ReferenciaMódulo = Constantes.MóduloVentas
                            .ReferenciaTipo = CShort(reg.Remisión.Tipo.Código)
                            .ReferenciaFolio = reg.Remisión.Folio
                        End With

                        'Genera la factura.
                        Dim objArgumentos2 As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
                        ' The save starts only when the worker is idle; ThreadCompleted then
                        ' prints, emails and removes the row.
                        If Not ctrBackgroundWorker.IsBusy Then
                            ctrBackgroundWorker.RunWorkerAsync(objArgumentos2)
                        End If

                    ' Cancelación asks for confirmation first; declining skips straight to the
                    ' reset steps below.
                    Case DatabaseAcciónEnum.Cancelación
                        'Solicita confirmación del usuario.
                        If ShowCancelarRegistro(Me).Resultado = DialogResult.Yes Then

                            ' In this mode the rows were built from sales invoices, so the Tag
                            ' holds a MóduloVenta.Documentos.Registro, which becomes objRegistro.
                            objRegistro = CType(ctrListado.SelectedNode.Tag, MóduloVenta.Documentos.Registro)

                            'Pregunta la información fiscal.
                            Dim strMotivoDeCancelación As String = Constantes.CadenaVacía
                            Dim strUUIDDeSustitución As String = Constantes.CadenaVacía
                            ChangeNotificación(Constantes.MensajeEsperandoSelección)
                            Me.Refresh()

                            Dim Forma As New InformaciónCancelaciónFactura
                            'Abre un objeto en forma modal.
                            With Forma
                                .Parámetros = Me.Parámetros
                                .HelpId = Lenguaje._frm_facturación_información_cancelación__pdv_
                                ' Offers the invoice's current UUIDCancelación as the default
                                ' substitution UUID.
                                ._UUIDDeSustituciónDefault = objRegistro.UUIDCancelación

                                If .ShowDialog(ParentForm) = DialogResult.Yes Then
                                    Select Case True
                                        ' The first checked motive wins. Only motive 01 carries a
                                        ' substitution UUID, taken from the text box with
                                        ' surrounding spaces trimmed.
                                        Case .ctrMotivo01.Checked
                                            strMotivoDeCancelación = Constantes.FacturaCanceladaPorVoluntad
                                            strUUIDDeSustitución = CType(.ctrUUIDDeSustitución, TextBox).Text.Trim
                                        Case .ctrMotivo02.Checked
                                            strMotivoDeCancelación = Constantes.FacturaCanceladaEnCredito
                                        Case .ctrMotivo03.Checked
                                            strMotivoDeCancelación = Constantes.FacturaCanceladaPorTransferencia
                                        Case .ctrMotivo04.Checked
                                            strMotivoDeCancelación = Constantes.FacturaCanceladaPorTarjeta
                                    End Select
                                End If
                                .Dispose()
                            End With

                            'Recupera respuesta de usuario.
                            If strMotivoDeCancelación = Constantes.CadenaVacía Then
                                ' An empty motive means the dialog was not accepted or no motive
                                ' was checked; the handler returns without having locked anything.
                                ChangeNotificación(Constantes.MensajeStatusBarPreparado)
                                Me.Refresh()
                                Exit Sub
                            End If

                            Dim blnRespuesta = False
                            With New Especiales.CancelarDocumentosSAT
                                ' UUIDCancelación is overwritten before the record reaches the SAT
                                ' dialog, so every motive other than 01 sends an empty
                                ' substitution UUID.
                                objRegistro.UUIDCancelación = strUUIDDeSustitución
                                .objRegistro = objRegistro
                                ._MotivoDeCancelación = strMotivoDeCancelación
                                ' blnRespuesta is True only when the cancellation dialog returns
                                ' Yes.
                                blnRespuesta = (.ShowDialog(Me) = DialogResult.Yes)
                                .Close()
                            End With

                            If blnRespuesta Then
                                ' A confirmed cancellation removes its row and re-enters Edición,
                                ' which keeps the dates locked and the listing enabled.
                                ctrListado.Nodes.Remove(ctrListado.SelectedNode)
                                FormularioAcción = FormularioAcciónEnum.Edición
                                CambiaFormularioAcción()
                            End If
                        End If

                        'Configura la forma en estado de reposo.
                        DesbloquearControles()
                        ' These resets run whether or not the user confirmed and whether or not
                        ' the cancellation succeeded.
                        ChangeProgresoControl(False)
                        ChangeNotificación(Constantes.MensajeStatusBarPreparado)
                        Me.Refresh()
                        Cursor = Cursors.Default

                        'Selecciona el primer registro del listado.
                        If ctrListado.Enabled AndAlso ctrListado.Nodes.Count > 0 Then
                            ' Focus goes to the listing while it is enabled and has rows, and to
                            ' Cancelar otherwise.
                            ctrListado.Focus()
                        Else
                            ctrCancelar.Focus()
                        End If
                End Select
            Case sender Is ctrCancelar
                ' Setting DialogResult closes a modally shown form and passes through
                ' FinalizarFormulario, which can still cancel the close.
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Evento que ejecuta la operación en segundo plano.</summary>
    Private Sub ThreadProcessor(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        'Recupera los argumentos.
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

        ' Runs on the worker thread. Any exception is caught and returned in the arguments rather
        ' than through e.Error, so ThreadCompleted always finds an Argumentos object in e.Result.
        Try
            'Averigua la operación a realizar.
            Select Case objArgumentos.Operación

                '''''''''''''''''''''''''''''''''''''
                ' <summary>Carga de la información.</summary>
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Every load recreates and refills these records, so configuration changes
                    ' take effect at the next Enter on the final date.
                    objConfiguraciónVentas = New MóduloVenta.Configuración.Parámetros.Registro
                    objConfiguraciónPuntoDeVenta = New MóduloPuntoDeVenta.Configuración.Parámetros.Registro
                    objTipoFactura = New MóduloVenta.Configuración.Movimientos.Registro
                    objArtículoFacturación = New MóduloInventarios.Artículos.Registro
                    objConfiguraciónVentas.FillRecord(Nothing)
                    objConfiguraciónPuntoDeVenta.FillRecord(Nothing)
                    ' The invoice type is looked up by its Tipo field being equal to TipoFactura.
                    objTipoFactura.FillRecord(New Parámetros With {.Where = MóduloVenta.Configuración.Movimientos.Registro.FieldTipo & "=" & MóduloVenta.Configuración.Movimientos.Registro.TipoFactura})

                    If objConfiguraciónPuntoDeVenta.ArtículoFacturación <> Constantes.CadenaVacía Then
                        ' The article is fetched by code only when the point-of-sale configuration
                        ' names one; otherwise it stays the record created above, never filled.
                        objArtículoFacturación.FillRecord(New Parámetros With {.Where = MóduloInventarios.Artículos.Registro.FieldCódigo & "='" & objConfiguraciónPuntoDeVenta.ArtículoFacturación & "'"}, 1)
                    End If

                    Select Case Me.DatabaseAcción
                        Case DatabaseAcciónEnum.Alta
                            'Filtra la búsqueda del listado de Documentos de venta por cobrar.
                            Dim colección As New MóduloPuntoDeVenta.Documentos.Colección
                            With colección
                                ' Alta lists point-of-sale documents of the working branch whose
                                ' reference type is a remission. Their registration date,
                                ' formatted in the database with DateFormatDB, must lie between
                                ' the two picker values formatted with DateFormatAplicación, both
                                ' ends inclusive. Filtering for paid, active remissions happens
                                ' later, in ThreadCompleted.
                                .FillRecords(New Parámetros With {.Where = MóduloPuntoDeVenta.Documentos.Registro.FieldSucursal & "=" & EstructuraGlobal.SucursalDeTrabajo.Código & Constantes.OperadorAND &
                                                                           MóduloPuntoDeVenta.Documentos.Registro.FieldReferenciaTipo & "=" & CStr(MóduloVenta.Documentos.Constantes.TipoRemisión) & Constantes.OperadorAND &
                                                                           "DATE_FORMAT(" & MóduloPuntoDeVenta.Documentos.Registro.FieldFechaDeRegistro & ",'" & Constantes.DateFormatDB & "')>='" & Format(ctrFechaInicial.Value, Constantes.DateFormatAplicación) & "'" & Constantes.OperadorAND &
                                                                           "DATE_FORMAT(" & MóduloPuntoDeVenta.Documentos.Registro.FieldFechaDeRegistro & ",'" & Constantes.DateFormatDB & "')<='" & Format(ctrFechaFinal.Value, Constantes.DateFormatAplicación) & "'",
                                                                  .OrderBy = MóduloPuntoDeVenta.Documentos.Registro.FieldFecha}, True, False, True, True)
                            End With
                            ' The collection travels back to the UI thread in Resultado.
                            objArgumentos.Resultado = colección

                        Case DatabaseAcciónEnum.Cancelación
                            'Filtra la búsqueda del listado de Documentos de venta generados.
                            Dim cc As New MóduloVenta.Documentos.Colección
                            With cc
                                ' Cancelación lists active sales documents of the working branch
                                ' with type TipoFacturaPOS, registered within the inclusive range,
                                ' that reference the sales module with reference type
                                ' FacturaGlobalPuntoDeVenta.
                                .FillRecords(New Parámetros With {.Where = MóduloVenta.Documentos.Registro.FieldSucursal & "=" & EstructuraGlobal.SucursalDeTrabajo.Código & Constantes.OperadorAND &
                                                                  MóduloVenta.Documentos.Registro.FieldTipo & "=" & CStr(CShort(MóduloVenta.Configuración.Movimientos.Registro.TipoFacturaPOS)) & Constantes.OperadorAND &
                                                                  MóduloVenta.Documentos.Registro.FieldEstatus & "='" & Constantes.EstatusActivo & "'" & Constantes.OperadorAND &
                                                                  "DATE_FORMAT(" & MóduloVenta.Documentos.Registro.FieldFechaDeRegistro & ",'" & Constantes.DateFormatDB & "')>='" & Format(ctrFechaInicial.Value, Constantes.DateFormatAplicación) & "'" & Constantes.OperadorAND &
                                                                  "DATE_FORMAT(" & MóduloVenta.Documentos.Registro.FieldFechaDeRegistro & ",'" & Constantes.DateFormatDB & "')<='" & Format(ctrFechaFinal.Value, Constantes.DateFormatAplicación) & "'" & Constantes.OperadorAND &
                                                                  MóduloVenta.Documentos.Registro.FieldReferenciaMódulo & "='" & Constantes.MóduloVentas & "'" & Constantes.OperadorAND &
                                                                  MóduloVenta.Documentos.Registro.FieldReferenciaTipo & "=" & CStr(CShort(MóduloVenta.Documentos.Registros.ReferenciaTipoEnum.FacturaGlobalPuntoDeVenta)),
                                                 .OrderBy = MóduloVenta.Documentos.Registro.FieldFecha}, True, True, False)
                            End With
                            objArgumentos.Resultado = cc
                    End Select

                '''''''''''''''''''''''''''''''''
                ' <summary>Guarda la informacion.</summary>
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    'Graba la factura.
                    objArgumentos.Resultado = objRegistro.AddRecord(Constantes.CadenaVacía, Nothing)

            End Select

            'Marca la operación como válida.
            objArgumentos.OperaciónCorrecta = True
            'Regresa los argumentos a la ejecución en primer plano.
            e.Result = objArgumentos
        Catch ex As Exception
            'Marca la operación como inválida.
            objArgumentos.Excepción = ex
            ' OperaciónCorrecta False sends ThreadCompleted down the error path, and HasExcepción
            ' tells it an exception object is available.
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            'Regresa los argumentos a la ejecución en primer plano.
            e.Result = objArgumentos
        End Try
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>Evento que procesa el resultado de la operación en segundo plano.</summary>
    Private Sub ThreadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        'Recupera los argumentos.
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)

        'Verifica si el proceso termino correctamente.
        If objArgumentos.OperaciónCorrecta Then
            'Actualiza la barra de estado del formulario.
            Modificado = False
            ' On success the controls locked before the worker started are released first, for
            ' both loading and saving.
            ChangeProgresoControl(False)
            DesbloquearControles()

            'Averigua la operación a realizar.
            Select Case objArgumentos.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' BeginUpdate and EndUpdate suspend repainting while the rows are added.
                    ctrListado.BeginUpdate()
                    Select Case Me.DatabaseAcción
                        Case DatabaseAcciónEnum.Alta
                            Dim registros As MóduloPuntoDeVenta.Documentos.Colección = CType(objArgumentos.Resultado, MóduloPuntoDeVenta.Documentos.Colección)
                            If registros IsNot Nothing Then
                                For Each objDocumento As MóduloPuntoDeVenta.Documentos.Registro In registros
                                    ' Only active remissions with a zero balance and a positive
                                    ' total become rows. For example, total 500 with balance 0 is
                                    ' listed, while balance 120 or total 0 is skipped.
                                    If objDocumento.Remisión.Estatus = Constantes.EstatusActivo AndAlso objDocumento.Remisión.Saldo = Decimal.Zero AndAlso objDocumento.Remisión.Total > Decimal.Zero Then
                                        ' Each row shows folio, fiscal name and total;
                                        ' FormatNumber with -1 uses the regional default number of
                                        ' decimals.
                                        Dim Fila As New DevComponents.AdvTree.Node(objDocumento.Folio, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda)
                                        Fila.Cells.Add(New Cell(objDocumento.Remisión.Cliente.NombreFiscal, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda))
                                        Fila.Cells.Add(New Cell(FormatNumber(objDocumento.Remisión.Total, -1), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                                        ' The Tag keeps the whole point-of-sale document, which
                                        ' Aceptar reads back in Alta.
                                        Fila.Tag = objDocumento
                                        ctrListado.Nodes.Add(Fila)
                                    End If
                                Next
                            End If
                        Case DatabaseAcciónEnum.Cancelación
                            Dim registros As MóduloVenta.Documentos.Colección = CType(objArgumentos.Resultado, MóduloVenta.Documentos.Colección)
                            If registros IsNot Nothing Then
                                For Each objFactura As MóduloVenta.Documentos.Registro In registros
                                    Dim Fila As New DevComponents.AdvTree.Node(objFactura.Folio, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda)
                                    Fila.Cells.Add(New Cell(objFactura.Cliente.NombreFiscal, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda))
                                    Fila.Cells.Add(New Cell(FormatNumber(objFactura.Total, -1), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                                    ' The Tag holds the sales invoice that the cancellation flow
                                    ' reads back.
                                    Fila.Tag = objFactura
                                    ctrListado.Nodes.Add(Fila)
                                Next
                            End If
                    End Select
                    ctrListado.EndUpdate()

                    ' Preselects the first row whenever any exist, so SelectedNode is set without
                    ' a click.
                    If ctrListado.Nodes.Count > 0 Then ctrListado.SelectedNode = ctrListado.Nodes.Item(0)

                    'Personaliza la vista de acuerdo a los permisos.
                    FormularioAcción = FormularioAcciónEnum.Edición
                    ' Edición locks the dates and enables the listing, even when no rows were
                    ' found.
                    CambiaFormularioAcción()

                    ChangeNotificación(Constantes.MensajeStatusBarPreparado)
                    Cursor = Cursors.Default

                    'Selecciona el primer registro del listado.
                    If ctrListado.Enabled AndAlso ctrListado.Nodes.Count > 0 Then
                        ctrListado.Focus()
                    Else
                        ctrCancelar.Focus()
                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' A report is produced only when the invoice type has a nonzero Reporte;
                    ' otherwise the row is simply removed.
                    If objTipoFactura.Reporte <> 0 Then
                        ChangeNotificación(Constantes.MensajeGenerandoReporte)
                        ' The report query selects the saved invoice's lines by branch, type and
                        ' folio, grouped and ordered by article.
                        Dim strConsultaSQL = Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(New Parámetros With {.Where = Database.Módulos.Ventas.Documentos.Renglones.Registro.FieldSucursal & "=" & objRegistro.Sucursal.Código & Constantes.OperadorAND &
                                                                                                                                                 Database.Módulos.Ventas.Documentos.Renglones.Registro.FieldTipo & "=" & objRegistro.Tipo.Código & Constantes.OperadorAND &
                                                                                                                                                 Database.Módulos.Ventas.Documentos.Renglones.Registro.FieldFolio & "='" & objRegistro.Folio & "'",
                                                                                                           .OrderBy = Database.Módulos.Ventas.Documentos.Renglones.Registro.FieldArtículo,
                                                                                                           .GroupBy = Database.Módulos.Ventas.Documentos.Renglones.Registro.FieldArtículo})

                        ' The AddRecord result is read as the XML file name, and the PDF name is
                        ' derived from it by cutting the last three characters and appending
                        ' Constantes.PDFExt. For example, "A1.xml" becomes "A1." followed by
                        ' PDFExt.
                        Dim strArchivoXML As String = CStr(objArgumentos.Resultado)
                        Dim strArchivoPDF As String = strArchivoXML.Substring(0, strArchivoXML.Length - 3) & Constantes.PDFExt
                        'Imprime el documento.
                        If Módulos.Reportes.IniciaReporte(Int(objTipoFactura.Reporte), Constantes.CadenaVacía, Me, strConsultaSQL, True, strArchivoPDF, Nothing, Nothing, New FiltrosReturn With {.IncluirNúmerosDeSerie = True}) Then

                            'Envía el archivo por correo electrónico.
                            EnviarCorreoElectrónico(objRegistro, Me, {strArchivoPDF, strArchivoXML})

                            ' Reached only after IniciaReporte returned True and the files were
                            ' emailed. With automatic export on, the PDF is opened with its
                            ' associated program, and any failure to open it is ignored.
                            If blnExportarAutomático Then
                                Try
                                    System.Diagnostics.Process.Start(strArchivoPDF)
                                Catch ex As Exception

                                End Try
                            End If
                        End If
                    End If

                    ' The billed remission's row is removed so it cannot be billed again from this
                    ' listing; this also happens when no report is configured.
                    ctrListado.Nodes.Remove(ctrListado.SelectedNode)
                    ChangeNotificación(Constantes.MensajeStatusBarPreparado)
                    Cursor = Cursors.Default
                    ctrListado.Focus()
            End Select
        Else
            If objArgumentos.HasExcepción Then
                'Verifica si el error es del objeto MySqlException
                If TypeOf (objArgumentos.Excepción) Is MySql.Data.MySqlClient.MySqlException Then
                    'Muestra el mensaje de error al usuario.
                    ChangeNotificación(Constantes.MensajeStatusBarPreparado)
                    ' MySQL errors and other exceptions are handled alike: controls are unlocked
                    ' first, then the message is shown. The MySQL case passes the typed exception
                    ' to ShowErrorMessage.
                    ChangeProgresoControl(False)
                    DesbloquearControles()
                    Cursor = Cursors.Default
                    ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado)
                Else
                    'Muestra el mensaje de error al usuario.
                    ChangeProgresoControl(False)
                    DesbloquearControles()
                    ChangeNotificación(Constantes.MensajeStatusBarPreparado)
                    Cursor = Cursors.Default
                    ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado)
                End If
            End If
        End If

        ' The form closes itself only when the finished operation is Ninguna. DatabaseAcción is
        ' reset to Nada first so that FinalizarFormulario lets the close through.
        If objArgumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.Ninguna Then
            'Resetea el valor de DatabaseAcción.
            DatabaseAcción = DatabaseAcciónEnum.Nada
            Me.Close()
        End If
    End Sub

#End Region

End Class
End Namespace
