' Sets up and tears down a point-of-sale document capture window. Load reads the till name,
' printers, display alignment and scale settings from the Windows registry, applies the user's
' permissions to toolbar and menu items, and builds the capture grid columns. Shown then hands the
' initial data load to bgwProceso. Closing is guarded: it refuses while the worker runs, sends an
' open edit back to capture, asks before discarding unsaved lines, and may start a cash-cut report
' on the same worker. The fields below carry the registry-derived values that these handlers
' share.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms.Controles.CaptureGrid
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Win32Form
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.PuntoDeVenta
    Partial Public Class Documentos
        Inherits CatalogForm

        Private Sub Documentos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            Me.Cursor = Cursors.WaitCursor

            ' Runs the clear handler directly, so capture starts from the same state a
            ' user-triggered clear produces before any settings are applied.
            ctxLimpiar_Click(ctxLimpiar, EventArgs.Empty)

            ' The till name is required; when the registry has no value the default Nada comes
            ' back and the window closes at once. Closing later filters temporary tickets by this
            ' name.
            NombreDeCaja = Funciones.Registro.Windows.Leer(Aplicación.RegistroWindows.Path & RegistroEstatico & EstructuraGlobal.DirectorioRegEdit, RegistroUsuarios, Nada)
            If NombreDeCaja = Nada Then
                Mensajes.Show(TiendaNoAsignada, Me, NoSePuedeAbrirLaVentana, True)
                Me.Close()
                Exit Sub
            Else
                ' Read only when a till is assigned, falling back to the default port constant and
                ' stored uppercased.
                PuertoCorteCaja = Funciones.Registro.Windows.Leer(Aplicación.RegistroWindows.Path & RegistroEstatico & EstructuraGlobal.DirectorioRegEdit, PuertoDeCorteDeCaja, PuertoDeCorteDeCajaPorDefecto).ToString.ToUpper
            End If

            ' Permissions are inverted: an item listed for the user removes the capability. For
            ' example, CanAddNew is True only when ParámetroAgregar is absent from the action
            ' parameters for ClaveAutorizada.
            Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
            Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(ParámetroAgregar)
            Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(ParámetroEditar)
            Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(ParámetroEliminar)

            ' Fiscal-voucher deletion appears only when a PAC user is configured.
            ctxEliminarComprobanteFiscal.Visible = EstructuraGlobal.PAC.Usuario <> Nada

            'ToolBar Main
            ctrToolItemPreview.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaPrevio)
            ' The same inversion applies to special actions: each listed special action disables
            ' the matching item.
            ctrToolItemPreviewEnviarEmail.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaPrevioEnviarEmail)
            ctrToolItemPreviewEnviarWhatsapp.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaPrevioEnviarWhatsapp)
            ctrToolItemImprimir.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaImprimir)
            ctrToolItemLimpiar.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaLimpiar)
            btnEliminarComprobanteNoFiscal.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaEliminarComprobanteNoFiscal)
            ' Void is shown only when the user can delete; its visibility simply mirrors Enabled.
            ctrToolItemVoid.Enabled = Me.CanDelete
            ctrToolItemVoid.Visible = ctrToolItemVoid.Enabled
            ' The fiscal void item is hidden, not just disabled, when the special action is
            ' listed.
            ctrToolItemFiscalVoid.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaEliminarComprobanteFiscal)
            ctrToolItemFiscalVoid.Visible = ctrToolItemFiscalVoid.Enabled

            'Context Menu
            ctxEliminarComprobanteFiscal.Enabled = True
            ctxImprimirCorteDeDia.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_CorteDeCaja)
            ctxGenerarCorteDeCaja.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_GenerarCorteDeCaja)

            ctxMovimientos.Enabled = True
            ctxSaldoAFavor.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaMovimientoDeSdoAFavor)
            ' Uses the same special action as the balance-in-favour item, so one permission
            ' governs both.
            ctxEmitirDevolucion.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaMovimientoDeSdoAFavor)
            ctxPruebasDeCancelación.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaPruebasDeCancelación)
            ctxForzarCancelarComprobanteFiscal.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaEliminarComprobanteFiscal2)
            ' The force-close button is hidden rather than disabled.
            btnForzarCerrarProceso.Visible = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_ForzarCerrarProceso)

            'CapturaStatus
            ctxDesbloquearControles.Enabled = True
            ctxEditarUsuario.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_CapturaEditarUsuario)
            ctxCambiarLista.Enabled = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_CapturaCambiarLista)

            'Artículos
            ctxVentanaBuscar.Visible = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_ArticulosVentanaBuscar)
            btnEliminarComprobanteNoFiscal.Visible = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaEliminarComprobanteNoFiscal)

            Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
            Me.ControlesABloquear.Add(ctrPanelCaptura)

            ' Column settings are stored per ClaveAutorizada. This must be set before the header
            ' menu loop below, which reads each column's checked state from this folder.
            ctrTreeNodes.CarpetaRegEdit = CarpetaRegEditColumnas & Me.ClaveAutorizada

            ' The CheckBox editors below are set by position in ctrTreeNodes.Columns. In this
            ' list's order, indexes 4, 7, 9 and 10 are Existencia, Neto, Descuento and
            ' IvaPorcentaje. Reordering this list changes which columns get them. Sku and barcode
            ' are flagged for duplicate checking.
            Dim clmnCollection As New List(Of Columna) From {
                New Columna With {.Texto = Cantidad, .Alineación = Columna.AlineaciónColumnaEnum.Right, .Formato = CantidadFormat},
                New Columna With {.Texto = Artículo, .Alineación = Columna.AlineaciónColumnaEnum.Left, .Formato = Nada},
                New Columna With {.Texto = Sku, .Alineación = Columna.AlineaciónColumnaEnum.Left, .Formato = Nada, .ChecarDuplicados = True},
                New Columna With {.Texto = CódigoDeBarras, .Alineación = Columna.AlineaciónColumnaEnum.Left, .Formato = Nada, .ChecarDuplicados = True, .UseHostControl = True},
                New Columna With {.Texto = Existencia, .Alineación = Columna.AlineaciónColumnaEnum.Right, .Formato = NumberFormat},
                New Columna With {.Texto = Precio, .Alineación = Columna.AlineaciónColumnaEnum.Right, .Formato = NumberFormat},
                New Columna With {.Texto = Costo, .Alineación = Columna.AlineaciónColumnaEnum.Right, .Formato = NumberFormat},
                New Columna With {.Texto = Neto, .Alineación = Columna.AlineaciónColumnaEnum.Right, .Formato = NumberFormat},
                New Columna With {.Texto = DescuentoPorcentaje, .Alineación = Columna.AlineaciónColumnaEnum.Right, .Formato = NumberFormat},
                New Columna With {.Texto = Descuento, .Alineación = Columna.AlineaciónColumnaEnum.Right, .Formato = NumberFormat},
                New Columna With {.Texto = IvaPorcentaje, .Alineación = Columna.AlineaciónColumnaEnum.Right, .Formato = NumberFormat},
                New Columna With {.Texto = Iva, .Alineación = Columna.AlineaciónColumnaEnum.Right, .Formato = NumberFormat}
            }

            'Asignando columnas
            ctrTreeNodes.InicializaColumnas(clmnCollection)

            ' The Existencia and Neto checkboxes are editable unless restricted. Columns 9 and 10
            ' are editable for everyone.
            ctrTreeNodes.Columns(4).EditorType = eCellEditorType.CheckBox
            ctrTreeNodes.Columns(4).Editable = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_CapturaEditarCheckBoxExistencia)

            ctrTreeNodes.Columns(7).EditorType = eCellEditorType.CheckBox
            ctrTreeNodes.Columns(7).Editable = Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_CapturaEditarCheckBoxPrecioIvaIncluido)

            ctrTreeNodes.Columns(9).EditorType = eCellEditorType.CheckBox
            ctrTreeNodes.Columns(9).Editable = True

            ctrTreeNodes.Columns(10).EditorType = eCellEditorType.CheckBox
            ctrTreeNodes.Columns(10).Editable = True

            Dim nodeColumn As Columna
            Dim txt As String
            Dim tlbBtn As ButtonItem
            ' Adds one toggle item per grid-visible column. Its initial Checked state is read from
            ' the registry under the column text plus a suffix and defaults to True when nothing
            ' is stored, so a new column starts shown. Toggling goes to
            ' ctxEncabezadoColumna_Click.
            For Each nodeColumn In clmnCollection
                If nodeColumn.ShowInGrid Then
                    txt = nodeColumn.Texto
                    tlbBtn = New ButtonItem With {
                            .Text = txt,
                            .AutoCheckOnClick = True,
                            .ButtonStyle = eButtonStyle.ImageAndText,
                            .AutoCollapseOnClick = False,
                            .Checked = CBool(Funciones.Registro.Windows.Leer(Aplicación.RegistroWindows.Path & ctrTreeNodes.CarpetaRegEdit, nodeColumn.Texto & EncabezadoGridComoValeReg, True))}
                    AddHandler tlbBtn.CheckedChanged, AddressOf ctxEncabezadoColumna_Click
                    ctxEncabezadoColumna.SubItems.Add(tlbBtn)
                End If
            Next

            ' Reloading, refreshing, sales and alternate-price capture are switched off for this
            ' window.
            btnRecargar.Visible = False
            btnRefrescar.Visible = False
            spcVentas.Enabled = False
            spnCapturaPrecio.Enabled = False
            cmiePrecio2.Enabled = False
            cmiePrecio3.Enabled = False

            ' Clearing OptionGroup before unchecking takes New, Edit and Delete out of their
            ' exclusive group, so none of them stays checked.
            ctrToolItemNew.OptionGroup = Nada
            ctrToolItemEdit.OptionGroup = Nada
            ctrToolItemDelete.OptionGroup = Nada
            ctrToolItemNew.Checked = False
            ctrToolItemEdit.Checked = False
            ctrToolItemDelete.Checked = False

            ' Sizes the grid to end 15 pixels above the capture panel. For example, a panel top of
            ' 400 and a grid top of 50 give a height of 335.
            ctrTreeNodes.Height = ctrPanelCapturaLeft.Top - ctrTreeNodes.Top - 15

            ImpresoraDeTickets = Funciones.Registro.Windows.Leer(Aplicación.RegistroWindows.Path & RegistroEstatico & EstructuraGlobal.DirectorioRegEdit, CarpetaMetaDataPreferida, Nada)

            ImpresoraDeCortes = Funciones.Registro.Windows.Leer(Aplicación.RegistroWindows.Path & RegistroEstatico & EstructuraGlobal.DirectorioRegEdit, CarpetaCorteDeCaja, Nada)
            ' The cut printer falls back to the ticket printer, so the close-time cash-cut offer
            ' depends on a ticket printer being set if no cut printer is.
            If ImpresoraDeCortes = Nada Then ImpresoraDeCortes = ImpresoraDeTickets

            ' The cash-cut menu needs a ticket printer and no restricting special action.
            ctxCorteDeCaja.Visible = ImpresoraDeTickets <> Nada AndAlso Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_VentanaCorteDeCaja)

            ' A stored value of 0, 1 or 2 picks top, bottom or screen alignment, and a missing
            ' value gives 0 (top). Any other value leaves all three unchecked.
            Select Case Funciones.Registro.Windows.Leer(Aplicación.RegistroWindows.Path & RegistroEstatico & EstructuraGlobal.DirectorioRegEdit, PuertoDeAlturaDelDisplay, 0)
                Case 0
                    ctxAlineadoHaciaArriba.Checked = True
                Case 1
                    ctxAlineadoHaciaAbajo.Checked = True
                Case 2
                    ctxAlineadoPorPantalla.Checked = True
            End Select

            ConfiguraciónBáscula = Báscula.GetBáscula

            ' A serial port object is built only when both the port name and the request
            ' characters are non-blank after trimming. Otherwise PuertoBáscula is not assigned
            ' here.
            If ConfiguraciónBáscula.Puerto.Trim <> Nada AndAlso ConfiguraciónBáscula.Caracteres.Trim <> Nada Then
                PuertoBáscula = New PuertoSerial
                PuertoBáscula.Puerto = ConfiguraciónBáscula.Puerto
                PuertoBáscula.BaudRate = ConfiguraciónBáscula.Baudios
                PuertoBáscula.Paridad = ConfiguraciónBáscula.Paridad
                PuertoBáscula.BitsParada = ConfiguraciónBáscula.BitsDeParada
                PuertoBáscula.BitsDatos = ConfiguraciónBáscula.BitsDeDatos
                PuertoBáscula.CaracteresInicialesSinUso = ConfiguraciónBáscula.CaracteresInicialesSinUso
                PuertoBáscula.CaracteresFinalesSinUso = ConfiguraciónBáscula.CaracteresFinalesSinUso
            End If

            ' Starts with no action and applies that state through CambiaEstatus before the window
            ' is shown.
            Me.FormularioAcción = FormularioAcciónEnum.Ninguno
            CambiaEstatus()

            Me.Show()
            Me.Refresh()
        End Sub

        ''' <summary>
        ''' Ticket printer name, or Nada when unset; it decides whether the cash-cut menu appears.
        ''' </summary>
        Private ImpresoraDeTickets As String
        ''' <summary>
        ''' Cut printer name, defaulting to the ticket printer; a non-empty value lets closing offer
        ''' a cash cut.
        ''' </summary>
        Private ImpresoraDeCortes As String
        ''' <summary>
        ''' Till name, without which the window closes on load; it is concatenated into the
        ''' temporary-ticket filter on close.
        ''' </summary>
        Private NombreDeCaja As String
        Private PuertoCorteCaja As String
        ''' <summary>
        ''' Set True once closing enters the no-action/new path, and set back to False if the user
        ''' declines because tickets are still in memory.
        ''' </summary>
        Private CierreEnCurso As Boolean
        ''' <summary>
        ''' Scale settings read on load; its Caracteres are what F12 sends to the port.
        ''' </summary>
        Private ConfiguraciónBáscula As Báscula.BásculaStruc

        ''' <summary>
        ''' Locks the form and shows progress before starting the load. Because the worker is
        ''' started only when idle, a request made while another operation runs is dropped, not
        ''' queued.
        ''' </summary>
        Private Sub Documentos_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
            Me.BloquearControles(True)
            Me.ChangeProgresoControl(True, True)
            Me.ChangeNotificación(MensajeCargandoInformación)
            Me.Refresh()

            'Cargando recolección de datos usando BackgroundWorker
            Dim argumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}
            If Not bgwProceso.IsBusy Then
                bgwProceso.RunWorkerAsync(argumentos)
            End If
        End Sub

        ''' <summary>
        ''' Enter (character 13) is swallowed. On the quantity box it advances focus like Tab, and
        ''' on txtArtículo it is consumed with no further action.
        ''' </summary>
        Private Sub Documentos_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
            If e.KeyChar = Convert.ToChar(13) Then
                e.Handled = True
                Select Case True
                    Case Me.ActiveControl Is txtCantidad
                        Me.ProcessTabKey(True)
                    Case Me.ActiveControl Is txtArtículo
                End Select
            End If
        End Sub

        ''' <summary>
        ''' F6 in the article box fires its custom button. F12 in the quantity box opens the scale
        ''' port and sends the configured request characters only if the port reports open.
        ''' </summary>
        Private Sub Documentos_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            Select Case e.KeyCode
                Case Keys.F6
                    e.Handled = True
                    e.SuppressKeyPress = True
                    If Me.ActiveControl Is txtArtículo Then
                        txtArtículo.PerformButtonCustomClick()
                    End If
                Case Keys.F12
                    e.Handled = True
                    e.SuppressKeyPress = True
                    If Me.ActiveControl Is txtCantidad Then
                        PuertoBáscula.AbrirPuerto()
                        If PuertoBáscula.IsOpen() Then
                            PuertoBáscula.EnviarDatos(ConfiguraciónBáscula.Caracteres)
                        End If
                    End If
            End Select
        End Sub

        Private Sub Documentos_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            ' Closing is refused while the worker runs, so a load or report in progress is not cut
            ' off.
            If bgwProceso.IsBusy Then
                e.Cancel = True
                Exit Sub
            End If

            ' During an edit with focus away from quantity, the close attempt instead returns
            ' focus to the quantity box.
            If Me.FormularioAcción = FormularioAcciónEnum.Editar AndAlso Me.ActiveControl IsNot txtCantidad Then
                CambiaEstatus()
                txtCantidad.Focus()
                ControlCaptura_Enter(txtCantidad, EventArgs.Empty)
                e.Cancel = True
                Exit Sub
            End If

            ' Unsaved lines prompt a Yes/No question with No as the default; any answer other than
            ' Yes keeps the window open.
            If ctrTreeNodes.Nodes.Count > 0 Then
                If Mensajes.ShowNotSaveMessage(Me, MensajeVentaSinGuardar, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2).Resultado <> DialogResult.Yes Then
                    ControlCaptura_Enter(txtCantidad, EventArgs.Empty)
                    e.Cancel = True
                    Exit Sub
                End If
                ' Unless the user holds the close-without-saving action, the lines must first be
                ' kept as a temporary ticket; a False result cancels the close.
                If Not Me.AccionesEspeciales.Contains(AccionEsp_PuntoDeVenta_Documentos_CerrarSinGuardarTicket) AndAlso Not GuardaTicketTemporal() Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            Select Case Me.FormularioAcción
                Case FormularioAcciónEnum.Ninguno, FormularioAcciónEnum.Nuevo
                    ' The no-action and new states end capture, reset to no action and lock the
                    ' form before the optional cash cut.
                    CierreEnCurso = True
                    Me.FormularioAcción = FormularioAcciónEnum.Ninguno
                    CambiaEstatus()
                    Me.BloquearControles(True)
                    ' The cut is offered only when a cut printer is set, and it runs only if the
                    ' user accepts.
                    If ImpresoraDeCortes <> Nada AndAlso Mensajes.ShowGenerarCorteDeCaja(Me) Then
                        Dim temporales As New Global.ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Temporales.Colección
                        Dim argumentos As BackgroundWorker.Argumentos
                        Try
                            With temporales
                                Dim parámetros As New ZenriTor.Core.Database.Parámetros
                                ' The filter is built by placing the branch code and the till name
                                ' between constant fragments.
                                parámetros.Where = WhereTemporalesSucursal & EstructuraGlobal.SucursalDeTrabajo.Código & WhereTemporalesTienda & NombreDeCaja & WhereTemporalesFin
                                .FillRecords(parámetros)
                            End With
                        Catch ex As Exception
                            ' On a read error the message is shown and the handler returns without
                            ' cancelling. The close goes ahead, but the column and scale settings
                            ' at the end are not saved.
                            Me.Cursor = Cursors.Default
                            Mensajes.Show(ex.Message, Me, ErrorAlLeerTicketsEnMemoria, True)
                            Exit Sub
                        End Try

                        ' When temporary tickets exist and the user does not confirm, the close is
                        ' cancelled. The form returns to new-sale capture by cycling none then new
                        ' through CambiaEstatus, with focus on the barcode.
                        If temporales.Count > 0 AndAlso Not Mensajes.ShowTicketEnMemoria(Me) Then
                            Me.DesbloquearControles(True)
                            Me.ChangeProgresoControl(False, True)
                            Me.ChangeNotificación(Módulos.Constantes.MensajeListo)
                            CierreEnCurso = False
                            Me.FormularioAcción = FormularioAcciónEnum.Ninguno
                            CambiaEstatus()
                            Me.FormularioAcción = FormularioAcciónEnum.Nuevo
                            CambiaEstatus()
                            txtCódigoDeBarras.Focus()
                            ControlCaptura_Enter(txtCódigoDeBarras, EventArgs.Empty)
                            e.Cancel = True
                            Me.Refresh()
                            Exit Sub
                        End If

                        Me.BloquearControles(True)
                        Me.ChangeProgresoControl(True, True)
                        Me.ChangeNotificación(MensajeGenerandoReporte)
                        Me.Refresh()
                        ' The cash-cut report runs on the worker as OtrosUsos2 under the same idle
                        ' check as the initial load.
                        argumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.OtrosUsos2}
                        If Not bgwProceso.IsBusy Then
                            bgwProceso.RunWorkerAsync(argumentos)
                        End If
                    End If
                ' Reached only with focus on quantity, since the earlier check cancels otherwise.
                ' The open edit is dropped back to new capture and the close is cancelled.
                Case FormularioAcciónEnum.Editar
                    Me.FormularioAcción = FormularioAcciónEnum.Ninguno
                    CambiaEstatus()
                    Me.FormularioAcción = FormularioAcciónEnum.Nuevo
                    CambiaEstatus()
                    txtCódigoDeBarras.Focus()
                    ControlCaptura_Enter(txtCódigoDeBarras, EventArgs.Empty)
                    e.Cancel = True
                    Exit Sub
            End Select

            ' Persists the column layout and the window-scale slider value on each close that
            ' reaches this point.
            ctrTreeNodes.SaveColumnas()
            Funciones.Registro.Windows.Grabar(Aplicación.RegistroWindows.Path & RegistroEstatico & EstructuraGlobal.DirectorioRegEdit, EscalaDeVentanaReg, sldEscala.Value)
        End Sub

    End Class

End Namespace
