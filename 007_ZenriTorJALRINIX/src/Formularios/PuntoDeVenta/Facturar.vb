' Lists the counter tickets of the working branch and scale number for a date range and lets the
' user reprint them, show their sales report, or print a cut report. The user enters dates and
' presses Enter, which starts a background load; DoWork queries the documents and
' RunWorkerCompleted fills a checkable tree whose cells later feed totals, reprints and the cut.
' SeleccionEvaluandoPath moves the form between a loading state, a date-entry state (Estado00Café)
' and a list state (Estado04ShowPanel). Closing from the list returns to date entry instead of
' closing. A hidden reprint panel, opened by a key combination, renumbers checked tickets from a
' typed folio when printing.
Imports System.ComponentModel
Imports DevComponents.AdvTree
Imports ZenriTor.Core.Aplicación
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports MySql.Data.MySqlClient
Imports Recursos = ZenriTor.JALRINIX.My.Resources.ag

Namespace Formularios.PuntoDeVenta
Public Class ReimpresiónTickets
    Inherits Core.Forms.Templates.CatalogForm

#Region "Declaraciones"
#Region "Variables"
    ''' <summary>
    ''' Filled from the Windows registry in Load; Recursos.hen is the default read back when no
    ''' printer is configured, and Aceptar skips direct printing while the name still equals it.
    ''' </summary>
    Private NombreImpresoraTickets As String = Recursos.hen
    ''' <summary>
    ''' Falls back to the ticket printer in Load when the registry returns the Recursos.hen default.
    ''' </summary>
    Private NombreImpresoraCorte As String = Recursos.hen
    ''' <summary>
    ''' Read from the registry in Load and used to filter the loaded documents, the collections and
    ''' the cash records of the cut.
    ''' </summary>
    Private NúmeroBasculaTickets As String = Recursos.hen
    ''' <summary>
    ''' Set from the checkbox of the uncheck confirmation in ctrListado_BeforeCheck; once true,
    ''' later unchecks skip the question until ctrDesmarcar resets it.
    ''' </summary>
    Private mOmitirMensajesAlDesmarcar As Boolean = False
    ''' <summary>
    ''' Records whether the last uncheck confirmation was answered Yes; ctrDesmarcar reads it with
    ''' the omit flag to decide whether to stop unchecking.
    ''' </summary>
    Private mDesmarcarConfirmado As Boolean = False
#End Region
#Region "Propiedades"
    ''' <summary>
    ''' Objeto must hold a point-of-sale configuration Registro, because the print paths cast it to
    ''' read ticket and cut settings and special parameters. The report path casts ObjetoAdicional
    ''' to an Integer.
    ''' </summary>
    Public Property Referencias As Módulos.Aplicaciones.Referencias = Nothing
#End Region
#End Region

#Region "Métodos Públicos"
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Runs after InitializeComponent because it works on the designer-created controls.
        InicializaControles()

        ' Inicializa información requerida para la clase.
        Dim Ancho As Integer = Me.Width
        ' Height is 90% of the working area of the screen showing the main form; for example a
        ' 1040 px working area gives 936 px, while the width keeps its designer value.
        Dim Alto As Integer = CInt(Screen.FromControl(My.Forms.Principal).WorkingArea.Height * 0.9)
        Me.Size = New Drawing.Size(Ancho, Alto)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' Stretches the list down to 10 px above the mark button, so it fills the extra height
        ' gained from resizing.
        ctrListado.Height = ctrMarcar.Top - ctrListado.Top - 10
    End Sub
#End Region

#Region "Métodos Privados"
    Private Sub Facturar_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor

        ''Acciones especiales de la opción.
        If Me.DatabaseAcción = DatabaseAcciónEnum.Actualizar Then
            Me.ctrInformationItemTítulo.Text = Recursos.mns
        End If
        ' Special-action parameters are read for the authorization key of this form.
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        ''Ajusta la propiedad de Modificación
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ''Ajusta la opción de Modificación
        ctrToolItemNew.Enabled = Me.CanAddNew
        ctrToolItemEdit.Enabled = Me.CanEdit
        ctrToolItemDelete.Enabled = Me.CanDelete

        ''Asigna los controles que deben ser bloqueados al iniciar alguna gestión de BD
        Me.ControlesABloquear.Add(ctrToolBar)
        Me.ControlesABloquear.Add(ctrPanelWorkArea)
        Me.ControlesABloquear.Add(ctrButtonsBar)

        ''Lee información del registro de Windows
        Me.NombreImpresoraTickets = CType(Registro.Windows.Leer(RegistroWindows.Path & Recursos.hgb & EstructuraGlobal.DirectorioRegEdit, Recursos.jcf, Recursos.hen), String)
        Me.NombreImpresoraCorte = CType(Registro.Windows.Leer(RegistroWindows.Path & Recursos.hgb & EstructuraGlobal.DirectorioRegEdit, Recursos.lyj, Recursos.hen), String)
        If Me.NombreImpresoraCorte = Recursos.hen Then
            Me.NombreImpresoraCorte = Me.NombreImpresoraTickets
        End If
        Me.NúmeroBasculaTickets = CType(Registro.Windows.Leer(RegistroWindows.Path & Recursos.hgb & EstructuraGlobal.DirectorioRegEdit, Recursos.ltl, Recursos.hen), String)

        ''Indica que la opción está siendo cargada
        Me.FormularioAcción = FormularioAcciónEnum.Cargando
        ' The Cargando state disables the dates, list and buttons and clears the list while Load
        ' finishes; Shown then moves the form to date entry.
        SeleccionEvaluandoPath(Me.FormularioAcción)

        Me.Show()
        Me.Refresh()
    End Sub
    Private Sub Facturar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        ' Estado00Café enables only the date pickers and clears the list, so this is the state the
        ' user starts from.
        Me.FormularioAcción = FormularioAcciónEnum.Estado00Café
        SeleccionEvaluandoPath(Me.FormularioAcción)
        ''Se indica que se ha cargado la información
        Me.Modificado = False

        ChangeProgresoControl(False, True)
        DesbloquearControles(True)
        ChangeNotificación(Recursos.hts)
        Me.Cursor = Cursors.Default
        ' Both dates start at the current moment, so pressing Enter twice loads today's documents.
        ctrFechaInicial.Value = Now
        ctrFechaFinal.Value = Now
        ctrFechaInicial.Focus()
    End Sub
    Private Sub Facturar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter acts as navigation: the start date moves focus to the end date, the end date
        ' starts the load, and the list toggles the selected node's check.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
#Region "Último control antes de Cancelar/Aceptar"
            Select Case True
                Case Me.ActiveControl Is ctrFechaInicial
                    Me.ProcessTabKey(True)
                    Exit Sub
                Case Me.ActiveControl Is ctrFechaFinal
                    ' The controls stay locked and the progress indicator stays on until
                    ' ctrBackgroundWorker_RunWorkerCompleted undoes them.
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeCargandoInformación)
                    Me.Refresh()
                    ' DoEvents lets the form repaint the lock and the notification before the list
                    ' is cleared and the worker starts.
                    Application.DoEvents()
                    ctrListado.Nodes.Clear()

                    Dim Parámetros As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
                    ' A load already running is not restarted; the extra Enter is ignored.
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(Parámetros)
                    End If
                    Exit Sub
                Case Me.ActiveControl Is ctrListado
                    If ctrListado.SelectedNode IsNot Nothing Then
                        ' Toggling raises BeforeCheck and AfterCheck, so the confirmation and
                        ' totals apply here as for mouse clicks.
                        ctrListado.SelectedNode.Checked = Not ctrListado.SelectedNode.Checked
                    End If
            End Select
#End Region
            Exit Sub
        End If
    End Sub
    Private Sub Pantalla_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Me.DatabaseAcción = DatabaseAcciónEnum.Consultar Then
            ' Only in query mode with the list shown does Ctrl+Alt+Shift+F4 toggle the reprint
            ' panel, and only when both date pickers hold the same value.
            If Me.FormularioAcción = FormularioAcciónEnum.Estado04ShowPanel Then
                If e.KeyCode = Keys.F4 Then
                    If e.Control Then
                        If e.Alt Then
                            If e.Shift Then
                                If ctrFechaInicial.Value = ctrFechaFinal.Value Then
                                    If Not ctrPanelReimpresión.Visible Then
                                        ''Verifica los que deben ser marcados
                                        ctrDesmarcar.PerformClick()
                                        For Each Nodo As Node In ctrListado.Nodes
                                            ' Cells(1) holds the payment marker written by
                                            ' RunWorkerCompleted; tickets marked for card, debit
                                            ' or transfer are pre-checked for reprinting.
                                            If Nodo.Cells(1).Text = Recursos.mnt OrElse Nodo.Cells(1).Text = Recursos.mnu OrElse Nodo.Cells(1).Text = Recursos.mnv Then
                                                Nodo.Checked = True
                                            End If
                                        Next
                                    End If
                                    ctrPanelReimpresión.Visible = Not ctrPanelReimpresión.Visible
                                    If ctrPanelReimpresión.Visible Then
                                        ctrFolio.Text = Recursos.hna
                                        ctrFolio.Focus()
                                    End If
                                    ' Refreshes the totals text after the automatic checks.
                                    TicketsMarcados()
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Pantalla_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs, because its completion handler still uses the
        ' form's controls.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
        Else
            ''Verificar si no está en proceso
            If Not Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna AndAlso Not Me.FormularioAcción = FormularioAcciónEnum.Estado00Café Then
                Me.FormularioAcción = FormularioAcciónEnum.VerificandoCierreForm
                SeleccionEvaluandoPath(Me.FormularioAcción)

                Me.FormularioAcción = FormularioAcciónEnum.Estado00Café
                SeleccionEvaluandoPath(Me.FormularioAcción)
                TicketsMarcados()
                ctrFechaInicial.Focus()
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub SeleccionEvaluandoPath(Operación As FormularioAcciónEnum)
        Select Case Operación
            Case FormularioAcciónEnum.Cargando
                ''No se pueden habilitar, borrar o modificar los controles en el momento de la carga.
                SeleccionOperacionEspecialPath(False, True, False, False, False, False, False)

                ctrFechaInicial.Enabled = False
                ctrFechaFinal.Enabled = False
                ctrListado.Enabled = False
                ctrMarcar.Enabled = False
                ctrDesmarcar.Enabled = False
                ctrPanelReimpresión.Visible = False
                ctrListado.Nodes.Clear()

                ''Se indica que se ha cargado la información
                Me.Modificado = False
            Case FormularioAcciónEnum.Estado00Café
                ''No se pueden habilitar, borrar o modificar los controles en el momento de la carga.
                SeleccionOperacionEspecialPath(False, True, False, False, False, False, False)

                ctrFechaInicial.Enabled = True
                ctrFechaFinal.Enabled = True
                ' The list is cleared and disabled here; it is re-enabled only by
                ' Estado04ShowPanel after a successful load.
                ctrListado.Enabled = False
                ctrMarcar.Enabled = False
                ctrDesmarcar.Enabled = False
                ctrPanelReimpresión.Visible = False

                ctrListado.Nodes.Clear()

                ''Se indica que se ha cargado la información
                Me.Modificado = False
            ' Marcar and Desmarcar are left as they are here; the completion handler enables them
            ' afterwards depending on whether rows were loaded.
            Case FormularioAcciónEnum.Estado04ShowPanel
                ''No se pueden habilitar, borrar o modificar los controles en el momento de la carga.
                SeleccionOperacionEspecialPath(False, True, False, False, False, False, False)

                ctrFechaInicial.Enabled = False
                ctrFechaFinal.Enabled = False
                ctrListado.Enabled = True

                ''Se indica que se ha cargado la información
                Me.Modificado = False
        End Select
    End Sub
    ''' <summary>
    ''' Sums the total column, Cells(3), of every row and of the checked rows, and writes both sums
    ''' to ctrAyuda. For example, rows of 100, 50.50 and 20 with the first and last checked give a
    ''' total of 170.50 and a selection of 2 tickets for 120.00.
    ''' </summary>
    Private Sub TicketsMarcados()
        Dim ImporteTotal As Double = 0
        Dim ImporteSeleccionado As Double = 0
        Dim NúmeroImportesSeleccionados As Double = 0
        For Each Nodo As Node In ctrListado.Nodes
            ' The cell holds text formatted with FormatNumber, so CDbl parses it back under the
            ' current culture.
            ImporteTotal += CDbl(Nodo.Cells(3).Text)
            If Nodo.Checked Then
                NúmeroImportesSeleccionados += 1
                ImporteSeleccionado += CDbl(Nodo.Cells(3).Text)
            End If
        Next
        ' No selection leaves the selection part as Recursos.hen; one ticket and several tickets
        ' use different message fragments, and only the several-tickets form includes the count.
        Dim TotalSeleccionado As String = Recursos.hen
        If NúmeroImportesSeleccionados = 1 Then
            TotalSeleccionado = Recursos.mnw & FormatNumber(ImporteSeleccionado, 2) & Recursos.hfq
        ElseIf NúmeroImportesSeleccionados > 1 Then
            TotalSeleccionado = Recursos.mnx & NúmeroImportesSeleccionados & Recursos.mny & FormatNumber(ImporteSeleccionado, 2) & Recursos.hfq
        End If
        ctrAyuda.Text = Recursos.mnz & FormatNumber(ImporteTotal, 2) & Recursos.moa & TotalSeleccionado
    End Sub
    Private Sub Pantalla_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
        Select Case Me.DatabaseAcción
            Case DatabaseAcciónEnum.Consultar
            Case DatabaseAcciónEnum.Actualizar
            Case DatabaseAcciónEnum.Agregar
        End Select
    End Sub
    Private Sub Pantalla_ToolBarItemActionChange(Acción As String) Handles MyBase.ToolBarItemActionChange
    End Sub
    ''' <summary>
    ''' Each tool item is enabled only when it is also visible; a hidden item stays disabled
    ''' whatever flag is passed.
    ''' </summary>
    Private Sub SeleccionOperacionEspecialPath(Optional Guardar As Boolean = True, Optional Cerrar As Boolean = True, Optional Nuevo As Boolean = True, Optional Editar As Boolean = True,
                                               Optional Eliminar As Boolean = True, Optional Buscar As Boolean = True, Optional Imprimir As Boolean = True)
        ctrToolItemSave.Enabled = Guardar
        ctrToolItemClose.Enabled = Cerrar
        ' The form's Cancel button follows the Close tool item.
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)
    End Sub
#Region "Cambios en la BD"
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' The worker returns its Argumentos through e.Result in both the success and the failure
        ' path, so the completion handler can always cast it.
        Dim Parameters As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)
        Try
            Select Case Parameters.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Dim Documentos As New Database.Módulos.PuntoDeVenta.Documentos.Colección
                    ' The filter is built from resource fragments with the working branch code,
                    ' the scale number and both dates formatted with Recursos.huj, and
                    ' Recursos.ltq gives the order.
                    Documentos.FillRecords(New Core.Database.Parámetros With {.Where = Recursos.ift & EstructuraGlobal.SucursalDeTrabajo.Código &
                                                    Recursos.mhp & NúmeroBasculaTickets & Recursos.lto & Format(ctrFechaInicial.Value, Recursos.huj) &
                                                    Recursos.ltp & Format(ctrFechaFinal.Value, Recursos.huj) & Recursos.hul,
                                                                          .OrderBy = Recursos.ltq}, True, True, True, False)
                    Parameters.Resultado = Documentos
            End Select
            ''Indica que el proceso ha terminado correctamente
            Parameters.OperaciónCorrecta = True
            e.Result = Parameters
        Catch ex As Exception
            ' Exceptions are stored instead of rethrown, so RunWorkerCompleted reports them
            ' through HasExcepción rather than e.Error.
            Parameters.Excepción = ex
            Parameters.HasExcepción = True
            Parameters.OperaciónCorrecta = False
            e.Result = Parameters
        End Try
    End Sub
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Parameters As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
        If Parameters.OperaciónCorrecta Then
            ''Se indica que se ha cargado la información
            Me.Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case Parameters.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Dim Documentos As Database.Módulos.PuntoDeVenta.Documentos.Colección = CType(Parameters.Resultado, Database.Módulos.PuntoDeVenta.Documentos.Colección)
                    If Documentos IsNot Nothing Then
                        ctrListado.BeginUpdate()
                        For Each Registro As Database.Módulos.PuntoDeVenta.Documentos.Registro In Documentos
                            ' Query mode lists active remissions; update mode lists cancelled
                            ' ones, matching the title change in Load.
                            If (Registro.Remisión.Estatus = Constantes.EstatusActivo And Me.DatabaseAcción = DatabaseAcciónEnum.Consultar) OrElse (Registro.Remisión.Estatus = Constantes.EstatusCancelado And Me.DatabaseAcción = DatabaseAcciónEnum.Actualizar) Then
                                ''Verifica si incluye pagos con tarjeta o con débito
                                Dim IncluyeTarjeta As Boolean = False
                                Dim IncluyeDébito As Boolean = False
                                Dim IncluyeTransferencia As Boolean = False

                                For Each Pago As Database.Módulos.Ventas.Documentos.Registro In Registro.Remisión.Pagos
                                    ' Only payments whose date, formatted with Recursos.hpk,
                                    ' matches the remission's date count toward the payment
                                    ' marker.
                                    If Pago.Fecha.ToString(Recursos.hpk) = Registro.Remisión.Fecha.ToString(Recursos.hpk) Then
                                        If Pago.PagoTarjeta > 0 Then
                                            IncluyeTarjeta = True
                                        End If
                                        If Pago.PagoDébito > 0 Then
                                            IncluyeDébito = True
                                        End If
                                        If Pago.PagoTransferencia > 0 Then
                                            IncluyeTransferencia = True
                                        End If
                                    End If
                                Next

                                Dim Nodo As New Node(Registro.Folio, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda)

                                ''Se agregan las columnas almacenando la información
                                If Registro.PagoTarjeta > 0 OrElse IncluyeTarjeta Then
                                    Nodo.Cells.Add(New Cell(Recursos.mnt, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalCentro))
                                ElseIf Registro.PagoDébito > 0 OrElse IncluyeDébito Then
                                    Nodo.Cells.Add(New Cell(Recursos.mnu, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalCentro))
                                ElseIf Registro.PagoTransferencia > 0 OrElse IncluyeTransferencia Then
                                    Nodo.Cells.Add(New Cell(Recursos.mnv, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalCentro))
                                Else
                                    Nodo.Cells.Add(New Cell(Recursos.hen, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalCentro))
                                End If
                                ' Cell order is relied on elsewhere: Cells(1) marker, Cells(2)
                                ' client, Cells(3) total read by TicketsMarcados, and Cells(4)
                                ' balance.
                                Nodo.Cells.Add(New Cell(Registro.Remisión.Cliente.NombreFiscal, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda))
                                Nodo.Cells.Add(New Cell(FormatNumber(Registro.Remisión.Total, -1), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                                Nodo.Cells.Add(New Cell(FormatNumber(Registro.Remisión.Saldo, -1), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))

                                ''Otras columnas de ayuda
                                Nodo.CheckBoxVisible = True

                                ''Se agrega la información para las demás operaciones posteriores
                                Nodo.Tag = Registro

                                ''Se agrega el nodo al árbol
                                ctrListado.Nodes.Add(Nodo)
                            End If
                        Next
                        ctrListado.EndUpdate()
                        If ctrListado.Nodes.Count > 0 Then
                            ctrListado.SelectedNode = ctrListado.Nodes(0)
                        End If
                    End If

                    ' Runs even when nothing was loaded, so the help text shows zero totals for an
                    ' empty list.
                    TicketsMarcados()

                    ''Se cambia el estado del Form en caso de ser todo correcto
                    Me.FormularioAcción = FormularioAcciónEnum.Estado04ShowPanel
                    SeleccionEvaluandoPath(Me.FormularioAcción)
                    ' Marcar and Desmarcar index Nodes(0), so they are enabled only when at least
                    ' one row exists.
                    ctrMarcar.Enabled = ctrListado.Nodes.Count > 0
                    ctrDesmarcar.Enabled = ctrListado.Nodes.Count > 0
                    ChangeNotificación(Recursos.hts)
                    Me.Cursor = Cursors.Default
                    If ctrListado.Enabled AndAlso ctrListado.Nodes.Count > 0 Then
                        ctrListado.Focus()
                    Else
                        ctrCancelar.Focus()
                    End If
                    ' A successful load leaves here, so only failures reach the closing block at
                    ' the end of the method.
                    Exit Sub
            End Select
        Else
            If Parameters.HasExcepción Then
                ' Both branches restore the form and show the error; a MySqlException is passed
                ' with its own type to ShowErrorMessage.
                If TypeOf (Parameters.Excepción) Is MySqlException Then
                    ''Maneja la notificación para el error.
                    ChangeNotificación(Recursos.hts)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(CType(Parameters.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Recursos.het, True, Nothing, 0)
                Else
                    ''Debe mostrarse la información de la excepción
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ChangeNotificación(Recursos.hts)
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(Parameters.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Recursos.het, True, Nothing, 0)
                End If
            End If
        End If

        '''Verifica la operación que se está realizando para habilitar los controles en caso de ser necesario
        Select Case Parameters.Operación
            Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                ' Setting Ninguna first makes Pantalla_FormClosing skip its reset-and-cancel
                ' branch, so a failed load closes the form.
                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
                Me.Close()
        End Select
    End Sub
#End Region
#End Region

#Region "Botones del Form: Aceptar | Cancelar"
#Region "Aceptar"
    ''' <summary>
    ''' One handler serves all six buttons, dispatching on sender.
    ''' </summary>
    Private Sub ctrAceptarCancelar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrDesmarcar.Click, ctrMarcar.Click, ctrAceptar.Click, ctrImprimirCorte.Click, ctrImprimirTickets.Click
        ' HelpId is read late-bound from the sender, and the click is ignored unless it evaluates
        ' true.
        If Not sender.HelpId Then Exit Sub
        If sender Is ctrAceptar Then
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeGenerandoReporte)
            Me.Refresh()

            For Each Nodo As Node In ctrListado.Nodes
                If Nodo.Checked Then
                    ' Selecting, scrolling and DoEvents show the user which ticket is being
                    ' processed in the loop.
                    ctrListado.SelectedNode = Nodo
                    Nodo.EnsureVisible()
                    Application.DoEvents()

                    Dim DocumentoMostrador As Database.Módulos.PuntoDeVenta.Documentos.Registro = CType(Nodo.Tag, Database.Módulos.PuntoDeVenta.Documentos.Registro)
                    ' Aceptar keeps each ticket's own folio from the node text, unlike the reprint
                    ' path, which renumbers.
                    DocumentoMostrador.Folio = Nodo.Text
                    Try
                        ' Without the special parameter each ticket goes straight to the ticket
                        ' printer, and only when a printer name is configured. With it, a sales
                        ' report is opened per ticket, filtered by branch, remission type and
                        ' folio.
                        If Not CType(Me.Referencias.Objeto, Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro).ParámetrosEspeciales.Contains(Constantes.ParámetrosEspeciales_PVTA_UsarReporteVentasEnTickets) Then
                            If Not NombreImpresoraTickets = Recursos.hen Then
                                Módulos.ImpresiónDirecta.ImprimeTicket(Me, CType(Referencias.Objeto, Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro).ConfiguraciónTicket, NombreImpresoraTickets, DocumentoMostrador, Recursos.hen, Nothing)
                            End If
                        Else
                            ''Muestra el reporte de ventas
                            Dim Parámetros As New Core.Database.Parámetros With {.Where = Recursos.hrb & DocumentoMostrador.Sucursal.Código & Recursos.hrc & DocumentoMostrador.Remisión.Tipo.Código &
                                                                                 Recursos.hrd & DocumentoMostrador.Remisión.Folio & Recursos.hmp}
                            With Parámetros
                                .GroupBy = Recursos.mhw
                                .OrderBy = Recursos.mhw
                            End With

                            Dim Sentencia As String = Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)
                            ' The report identifier comes from Referencias.ObjetoAdicional, and
                            ' serial numbers are included through FiltrosReturn.
                            Módulos.Reportes.IniciaReporte(CType(Referencias.ObjetoAdicional, Integer), Recursos.hen, Me, Sentencia, False, Recursos.hen, Nothing, Nothing, New Módulos.Aplicaciones.FiltrosReturn With {.IncluirNúmerosDeSerie = True})
                        End If
                    Catch ex As Exception
                        Me.Cursor = Cursors.Default
                        Módulos.Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Recursos.het, True, Nothing, 0)
                    End Try
                    DocumentoMostrador = Nothing
                End If
            Next
            DesbloquearControles(True)
            ChangeNotificación(Recursos.hts)
            ChangeProgresoControl(False, True)
            Me.Refresh()
        ElseIf sender Is ctrCancelar Then
            Me.DialogResult = DialogResult.Cancel
        ElseIf sender Is ctrMarcar Then
            For Each Nodo As Node In ctrListado.Nodes
                Nodo.Checked = True
            Next
            ctrListado.SelectedNode = ctrListado.Nodes(0)
            ctrListado.SelectedNode.EnsureVisible()
            If ctrListado.Enabled Then
                ctrListado.Focus()
            End If
        ElseIf sender Is ctrDesmarcar Then
            ' Both flags are cleared so the first uncheck of this pass asks again.
            mOmitirMensajesAlDesmarcar = False
            mDesmarcarConfirmado = False
            For Each Nodo As Node In ctrListado.Nodes
                Nodo.Checked = False
                ' After a No with "omit" checked, BeforeCheck stops asking, and unchecking stops
                ' here, leaving the remaining rows checked. A Yes with omit checked unchecks the
                ' rest silently; a plain No keeps only that row checked and asks again for the
                ' next one.
                If mOmitirMensajesAlDesmarcar AndAlso Not mDesmarcarConfirmado Then
                    Exit Sub
                End If
            Next
            mOmitirMensajesAlDesmarcar = False
            mDesmarcarConfirmado = False
            ctrListado.SelectedNode = ctrListado.Nodes(0)
            ctrListado.SelectedNode.EnsureVisible()
            If ctrListado.Enabled Then
                ctrListado.Focus()
            End If
        ElseIf sender Is ctrImprimirTickets Then
            ''Muestra el Ticket Registrado.
            ''Inicia el camino normal
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeGenerandoReporte)
            Me.Refresh()

            ' The first checked ticket prints with the typed folio, and each later checked ticket
            ' with the folio that GetSiguienteFolio derives from the previous one; unchecked rows
            ' do not consume a folio.
            Dim Folio As String = ctrFolio.Text
            For Each Nodo As Node In ctrListado.Nodes
                If Nodo.Checked Then
                    ctrListado.SelectedNode = Nodo
                    Nodo.EnsureVisible()
                    Application.DoEvents()

                    Dim DocumentoMostrador As Database.Módulos.PuntoDeVenta.Documentos.Registro = CType(Nodo.Tag, Database.Módulos.PuntoDeVenta.Documentos.Registro)
                    ' Overwrites the folio on the Registro held in the node's Tag before printing.
                    DocumentoMostrador.Folio = Folio

                    Try
                        Módulos.ImpresiónDirecta.ImprimeTicket(Me, CType(Referencias.Objeto, Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro).ConfiguraciónTicket, NombreImpresoraTickets, DocumentoMostrador, Recursos.hen, Nothing)
                    Catch ex As Exception
                        Me.Cursor = Cursors.Default
                        Módulos.Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Recursos.het, True, Nothing, 0)
                    End Try

                    DocumentoMostrador = Nothing
                    ' The folio advances after a failed print too, so numbering stays aligned with
                    ' the checked rows.
                    Folio = Folios.GetSiguienteFolio(Folio, True)
                End If
            Next
            DesbloquearControles(True)
            ChangeProgresoControl(False, True)
            ChangeNotificación(Recursos.hts)
            Me.Refresh()
            If ctrListado.Enabled Then
                ctrListado.Focus()
            End If
        ElseIf sender Is ctrImprimirCorte Then
            ''Imprime el corte de tickets
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeCargandoReporte)
            Me.Refresh()

            Dim Documentos As New Database.Módulos.PuntoDeVenta.Documentos.Colección
            ' The cut uses the same renumbering rule as the reprint path, starting at the typed
            ' folio.
            Dim Folio As String = ctrFolio.Text
            For Each Nodo As Node In ctrListado.Nodes
                If Nodo.Checked Then
                    Dim DocumentoMostrador As Database.Módulos.PuntoDeVenta.Documentos.Registro = CType(Nodo.Tag, Database.Módulos.PuntoDeVenta.Documentos.Registro)
                    DocumentoMostrador.Folio = Folio

                    ''Obtiene los Pagos
                    Dim PagosEfectivo As Double = 0
                    Dim PagosTarjeta As Double = 0
                    Dim PagosDébito As Double = 0
                    Dim PagosTransferencia As Double = 0

                    For Each Pago As Database.Módulos.Ventas.Documentos.Registro In DocumentoMostrador.Remisión.Pagos
                        ' Only payments on the remission's own date, compared as Recursos.hpk
                        ' strings, are added up.
                        If Pago.Fecha.ToString(Recursos.hpk) = DocumentoMostrador.Remisión.Fecha.ToString(Recursos.hpk) Then
                            PagosEfectivo += CDbl(Pago.PagoEfectivo)
                            PagosTarjeta += CDbl(Pago.PagoTarjeta)
                            PagosDébito += CDbl(Pago.PagoDébito)
                            PagosTransferencia += CDbl(Pago.PagoTransferencia)
                        End If
                    Next

                    ''Establece las sumatorias para los tipos de pagos.
                    DocumentoMostrador.PagoEfectivo = CDec(PagosEfectivo)
                    DocumentoMostrador.PagoTarjeta = CDec(PagosTarjeta)
                    DocumentoMostrador.PagoDébito = CDec(PagosDébito)
                    DocumentoMostrador.PagoTransferencia = CDec(PagosTransferencia)
                    Documentos.Add(DocumentoMostrador)

                    Folio = Folios.GetSiguienteFolio(Folio, True)
                End If
            Next

            ''Obtiene las Cobranzas Realizadas
            Dim Cobranzas As New Database.Módulos.Ventas.Documentos.Colección
            Dim CobranzasIncluidas As New Database.Módulos.Ventas.Documentos.Colección
            ' When collections are included, they are loaded for the branch, the start date and
            ' the scale number, then adjusted before printing.
            If ctrIncluirCobranza.Value Then
                Cobranzas.FillRecordsForCobranzaCorte(EstructuraGlobal.SucursalDeTrabajo.Código, ctrFechaInicial.Value, NúmeroBasculaTickets)
                ''Establece el Saldo acumulado del Documento y el Abono anterior.
                ''Se Obtiene un Saldo Actualizado.
                For Each RegistroCV As Database.Módulos.Ventas.Documentos.Registro In Cobranzas
                    ''Verifica si la Cobranza Pertenece a la Fecha del Corte.
                    If RegistroCV.Fecha.ToString(Recursos.hpk) >= ctrFechaInicial.Value.ToString(Recursos.hpk) Then
                        ''Recorre las Aplicaciones para ponerles sus montos reales en el valor del Estado de Cuenta.
                        For Each Registro As Database.Módulos.Ventas.Aplicaciones.Registro In RegistroCV.Aplicaciones
                            Registro.DocumentoRelacionado = New Database.Módulos.Ventas.Documentos.Registro
                            ' Each application's related document is reloaded by branch, reference
                            ' type and reference folio to learn its date.
                            Registro.DocumentoRelacionado.FillRecord(New Core.Database.Parámetros With {.Where = Recursos.hph & Registro.Sucursal &
                                                                                                      Recursos.hpi & CInt(Registro.ReferenciaTipo) &
                                                                                                      Recursos.hpj & Registro.ReferenciaFolio & Recursos.hmp}, True, True, False)
                            If Registro.DocumentoRelacionado IsNot Nothing Then
                                ' An amount applied to a document dated on the cut date is taken
                                ' off the collection's total and zeroed. For example, a 500
                                ' collection with 300 applied to a same-day ticket and 200 to an
                                ' older one ends at 200.
                                If Registro.DocumentoRelacionado.Fecha.ToString(Recursos.hpk) = ctrFechaInicial.Value.ToString(Recursos.hpk) Then
                                    ''Establece el abono.
                                    RegistroCV.Total = RegistroCV.Total - Registro.Importe
                                    Registro.Importe = 0
                                End If
                            End If
                        Next
                    End If
                Next

                For Each RegistroCV As Database.Módulos.Ventas.Documentos.Registro In Cobranzas
                    ' Collections whose adjusted total is zero or less are left out, so one fully
                    ' applied to same-day documents does not appear in the cut.
                    If RegistroCV.Total > 0 Then
                        CobranzasIncluidas.Add(RegistroCV)
                    End If
                Next
            End If

            Dim Efectivo As New Database.Módulos.PuntoDeVenta.Efectivo.Colección
            If ctrIncluirEfectivo.Value Then
                ' Cash records are filtered by branch, scale and the start date used as both ends
                ' of the range, so the cut covers a single day.
                Efectivo.FillRecords(New Core.Database.Parámetros With {.Where = Recursos.mhq & EstructuraGlobal.SucursalDeTrabajo.Código &
                                             Recursos.mhr & NúmeroBasculaTickets & Recursos.mhs & Format(ctrFechaInicial.Value, Recursos.huj) &
                                             Recursos.mht & Format(ctrFechaInicial.Value, Recursos.huj) & Recursos.hul,
                                                          .OrderBy = Recursos.mhu})
            End If

            ChangeNotificación(Constantes.MensajeGenerandoReporte)
            Me.Refresh()
            Try
                ' The cut goes to NombreImpresoraCorte, which Load set to the ticket printer when
                ' no cut printer is configured.
                Módulos.ImpresiónDirecta.ImprimeCorte(Me, CType(Referencias.Objeto, Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro).ConfiguraciónCorte, NombreImpresoraCorte, ctrFechaInicial.Value, Documentos, CobranzasIncluidas, Efectivo, NúmeroBasculaTickets, False)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Recursos.het, True, Nothing, 0)
            End Try

            ' The collections are released before the form is unlocked.
            Documentos = Nothing
            CobranzasIncluidas = Nothing
            Cobranzas = Nothing
            Efectivo = Nothing
            DesbloquearControles(True)
            ChangeProgresoControl(False, True)
            ChangeNotificación(Recursos.hts)
            Me.Refresh()
            If ctrListado.Enabled Then
                ctrListado.Focus()
            End If
        End If
    End Sub

#Region "Al Desmarcar"
    Private Sub ctrListado_BeforeCheck(sender As Object, e As AdvTreeCellBeforeCheckEventArgs) Handles ctrListado.BeforeCheck
        ' Each alternative requires the reprint panel to be visible, so the confirmation applies
        ' only to card, debit and transfer rows while that panel is open.
        If ctrPanelReimpresión.Visible AndAlso e.Cell.Parent.Cells(1).Text = Recursos.mnt OrElse (ctrPanelReimpresión.Visible AndAlso e.Cell.Parent.Cells(1).Text = Recursos.mnu OrElse (ctrPanelReimpresión.Visible AndAlso e.Cell.Parent.Cells(1).Text = Recursos.mnv)) Then
            If e.NewCheckState = CheckState.Unchecked Then
                ' Checking never asks; only unchecking such a row asks, and only while the omit
                ' flag is off.
                If Not mOmitirMensajesAlDesmarcar Then
                    Dim Resultado As Core.Forms.Mensaje.MensajeResultStruct = Módulos.Mensajes.Show(Recursos.mob & e.Cell.Parent.Cells(0).Text & Recursos.moc, Me, Recursos.mod, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, True, Recursos.moe, True, Nothing, 0)
                    ' The message's checkbox sets the omit flag, and ctrDesmarcar reads it to
                    ' decide whether to keep unchecking.
                    mOmitirMensajesAlDesmarcar = Resultado.CheckBoxChecked
                    If Resultado.Resultado = DialogResult.Yes Then
                        mDesmarcarConfirmado = True
                    Else
                        mDesmarcarConfirmado = False
                        ' Cancelling keeps the row checked, and AfterCheck does not run for it.
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub ctrListado_AfterCheck(sender As Object, e As AdvTreeCellEventArgs) Handles ctrListado.AfterCheck
        ' Aceptar and reprint are enabled only while at least one row is checked; the loop stops
        ' at the first checked row found.
        Dim HayItem As Boolean = False
        For Each Nodo As Node In ctrListado.Nodes
            If Nodo.Checked Then
                HayItem = True
                Exit For
            End If
        Next
        ctrAceptar.Enabled = HayItem
        ctrImprimirTickets.Enabled = HayItem
        ' The totals are recomputed after every check change, including those made by Marcar,
        ' Desmarcar and the key combination.
        TicketsMarcados()
    End Sub
#End Region
#End Region

#End Region

End Class
End Namespace
