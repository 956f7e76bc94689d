' Shows a point-of-sale cancellation dialog that lists one day's active remissions for the working
' branch and cancels the one the user picks. Pressing Enter on the date picker starts a background
' load. RunWorkerCompleted filters the results into the tree, with each node's Tag holding its
' record. Accepting a node copies that record into RegistroRemisión, which the worker reads to
' cancel a linked active invoice (when exactly one link exists) and then the remission itself.
' ControlesEstado switches between three screen states: everything disabled, date entry, and list
' browsing.
Imports ZenriTor.Core
Imports ZenriTor.Core.Aplicación
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.PuntoDeVenta
Imports ZenriTor.JALRINIX.Clases
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.PuntoDeVenta
Public Class Cancelación
    Inherits Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Value read from the registry on Shown, defaulting to an empty string, and later compared
    ''' with documentos.Nombre when loading documents.
    ''' </summary>
    Dim REGEDIT_ÚltimaSucursal As String = ""
    ''' <summary>
    ''' Set on the UI thread in ctrAceptar_Click just before the worker starts, then read by the
    ''' CancelandoDocumento branch of DoWork; it must be assigned before that operation runs.
    ''' </summary>
    Dim RegistroRemisión As Database.Módulos.PuntoDeVenta.Documentos.Registro
    Private m_Referencias As Módulos.Aplicaciones.Referencias = Nothing
    Property Referencias() As Módulos.Aplicaciones.Referencias
        Get
            Return m_Referencias
        End Get
        Set(ByVal value As Módulos.Aplicaciones.Referencias)
            m_Referencias = value
        End Set
    End Property

    Public Sub New()
        ' La llamada a InitializeComponent() es necesaria para el diseñador.
        InitializeComponent()
        Dim iHeight As Int32, iWidth As Int32
        'Dimensionamiento
        InicializaControles()
        iWidth = Width 'Width del form completo
        ' The height is 90% of the working area of the screen that shows Principal, so a
        ' 1000-pixel working area gives a 900-pixel form, while the designer width is kept.
        iHeight = CInt(Screen.FromControl(Principal).WorkingArea.Height * 0.9)
        Size = New Size(iWidth, iHeight)
        StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        ' Stretches the list to the bottom of the shadow panel, leaving a bottom gap equal to its
        ' left margin.
        ctrListado.Height = ctrShadowPanel.Height - ctrListado.Top - ctrListado.Left
    End Sub

    Private Sub Nueva_Inicio(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor 'Mostrar cursor de inicio
        'Establece las acciones especiales
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' Each toolbar permission is true only when the user's action parameters for
        ' ClaveAutorizada do not contain the matching constant.
        CanAddNew = (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar) = False)
        CanEdit = (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar) = False)
        CanDelete = (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar) = False)
        Me.ctrToolItemNew.Enabled = CanAddNew
        Me.ctrToolItemEdit.Enabled = CanEdit
        Me.ctrToolItemDelete.Enabled = CanDelete
        'Control de controles
        ControlesABloquear.Add(ctrToolBar)
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)
        ' Starts fully disabled; the Shown handler moves the form to date entry once the registry
        ' value is read.
        FormularioAcción = FormularioAcciónEnum.Null : ControlesEstado()
        'Mostrar formulario
        Me.Show() 'Mostrar formulario
        Me.Refresh() 'Obliga a mostrar todos los controles
    End Sub

    Private Sub Nueva_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh() 'Obliga a mostrar todos los controles
        ' The registry value name is the field's own name through NameOf, read under the
        ' point-of-sale subkey of the application path.
        REGEDIT_ÚltimaSucursal = CStr(Registro.Windows.Leer(RegistroWindows.Path & "Punto de Venta" & EstructuraGlobal.DirectorioRegEdit, NameOf(REGEDIT_ÚltimaSucursal), ""))
        ' Guardando enables only the date picker and clears the list, so the user must pick a date
        ' before anything can be cancelled.
        FormularioAcción = FormularioAcciónEnum.Guardando : ControlesEstado()
        Modificado = False
        ChangeProgresoControl(False, True)
        DesbloquearControles(True)
        ChangeNotificación(Constantes.EmptyText)
        Cursor = Cursors.Default 'Mostrar cursor de inicio
        ctrFechaFinal.Value = Now()
        ctrFechaFinal.Focus()
    End Sub

    Private Sub Nueva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter on the date picker reloads the list, and Enter on the list toggles the check mark
        ' of the selected node; other controls ignore it.
        If e.KeyChar = CChar(Chr(Keys.Enter)) Then
            e.Handled = True
            Select Case True
                Case ActiveControl Is ctrFechaFinal
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeCargandoInformación)
                    Refresh() 'Obliga a mostrar todos los controles
                    ' Nodes are cleared before the load so stale rows cannot be accepted while the
                    ' worker runs.
                    ctrListado.Nodes.Clear()
                    Dim Argumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(Argumentos)
                    End If
                Case ActiveControl Is ctrListado
                    If Not ctrListado.SelectedNode Is Nothing Then
                        ctrListado.SelectedNode.Checked = Not ctrListado.SelectedNode.Checked
                    End If
            End Select
        End If
    End Sub

    Private Sub Nueva_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is refused while the worker runs, so a load or a cancellation is never cut off
        ' midway.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Return
        End If
        If DatabaseAcción <> DatabaseAcciónEnum.Null Then
            ' While a database action is pending and the form is not at date entry, closing
            ' instead cycles through Cerrar back to Guardando. This clears the list, returns focus
            ' to the date, and keeps the form open; a second close from date entry goes through.
            If FormularioAcción <> FormularioAcciónEnum.Guardando Then
                'Previniendo errores
                FormularioAcción = FormularioAcciónEnum.Cerrar : ControlesEstado()
                'Regresar al estado original
                FormularioAcción = FormularioAcciónEnum.Guardando : ControlesEstado()
                ctrFechaFinal.Focus()
                e.Cancel = True
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the close button (and Cancelar, which mirrors it) is enabled in every state; Tablero is
    ''' the only state that leaves the loaded nodes in place.
    ''' </summary>
    Private Sub ControlesEstado()
        Select Case FormularioAcción
            Case FormularioAcciónEnum.Null
                ControlesEstadoToobar(False, True, False, False, False, False, False)
                ctrFechaFinal.Enabled = False
                ctrListado.Enabled = False
                ctrListado.Nodes.Clear()
                Modificado = False
            Case FormularioAcciónEnum.Guardando
                ControlesEstadoToobar(False, True, False, False, False, False, False)
                ctrFechaFinal.Enabled = True
                ctrListado.Enabled = False
                ctrListado.Nodes.Clear()
                Modificado = False
            Case FormularioAcciónEnum.Tablero
                ControlesEstadoToobar(False, True, False, False, False, False, False)
                ctrFechaFinal.Enabled = False
                ctrListado.Enabled = True
                Modificado = False
        End Select
    End Sub

    Private Sub Nueva_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Modificar
            Case DatabaseAcciónEnum.Agregar
            Case DatabaseAcciónEnum.Eliminar
        End Select
    End Sub

    'Controles

    Private Sub Nueva_ActionChange(ByVal Name As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Hidden toolbar items always end up disabled whatever argument is passed. For example, with
    ''' New hidden, passing True for New_Renamed still leaves it disabled.
    ''' </summary>
    Private Sub ControlesEstadoToobar(Optional ByVal save As Boolean = True, Optional ByVal close As Boolean = True, Optional ByVal New_Renamed As Boolean = True, Optional ByVal edit As Boolean = True, Optional ByVal delete As Boolean = True, Optional ByVal search As Boolean = True, Optional ByVal print As Boolean = True)
        ctrToolItemSave.Enabled = save
        ctrToolItemClose.Enabled = close : ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, New_Renamed)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, edit)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, delete)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, search)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, print)
    End Sub

    Private Sub ctrListado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged
        ' Aceptar is usable only while a node is selected, which protects the Tag read in
        ' ctrAceptar_Click.
        ctrAceptar.Enabled = If(ctrListado.SelectedNode Is Nothing, False, True)
    End Sub

    Private Sub ctrAceptar_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click
        ' The member is resolved late-bound on Object, so a button whose CausesValidation is False
        ' does nothing here.
        If Not sender.CausesValidation Then Exit Sub 'Botón especial, no validar
        Select Case True
            Case sender Is ctrAceptar
                ' Work starts only after the user answers Yes; any other answer leaves the form
                ' unchanged.
                If Mensajes.ShowCancelarRegistro(Me, 0).Resultado = Windows.Forms.DialogResult.Yes Then
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeEliminandoInformación)
                    Refresh() 'Obliga a mostrar todos los controles
                    'Iniciando la operacion
                    RegistroRemisión = DirectCast(ctrListado.SelectedNode.Tag, Database.Módulos.PuntoDeVenta.Documentos.Registro)
                    Dim Argumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CancelandoDocumento}
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(Argumentos)
                    End If
                End If
            Case sender Is ctrCancelar
                ' Setting DialogResult closes the form when it is shown modally, passing through
                ' Nueva_Closing.
                DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' Every outcome, including any exception, goes back through e.Result inside the argument
        ' object, so RunWorkerCompleted never has to read e.Error.
        Dim Argumento As BackgroundWorker.Argumentos = DirectCast(e.Argument, BackgroundWorker.Argumentos)
        Try
            Select Case Argumento.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    Dim Resultados As New Database.Módulos.PuntoDeVenta.Documentos.Colección
                    ' Text values are escaped with MySqlHelper.EscapeString, while numeric codes
                    ' are joined in directly. Both bounds come from the picked date: from its start
                    ' up to, but not including, the start of the next day.
                    ' The active and paid filters are applied later, in RunWorkerCompleted, not in
                    ' this query.
                    Resultados.FillRecords(New Core.Database.Parámetros With {.Where = "documentos.Sucursales_Código = " & EstructuraGlobal.SucursalDeTrabajo.Código & " AND documentos.Nombre = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(REGEDIT_ÚltimaSucursal) & "' AND documentos.Timestamp >= '" & Format(Me.ctrFechaFinal.Value, Constantes.FormatoFechaYMD) & "' AND documentos.Timestamp < '" & Format(Me.ctrFechaFinal.Value.Date.AddDays(1), Constantes.FormatoFechaYMD) & "'", .OrderBy = "documentos.Fecha_Hora DESC"}, True, False, True, True)
                    Argumento.Resultado = Resultados
                Case BackgroundWorker.OperacionesEnum.CancelandoDocumento
                    Dim CollecciónRemisiones As New Database.Módulos.Ventas.Aplicaciones.Colección
                    ' Looks for invoice-type links whose linked folio and customer match the
                    ' remission, restricted to documents with a null status in the query, for the
                    ' remission's own branch.
                    CollecciónRemisiones.FillRecords(New Core.Database.Parámetros With {.Where = "documentosligas.Sucursales_Código = " & RegistroRemisión.Sucursal.Código & " AND documentosligas.Ligas_Nombre = " & CInt(Database.Módulos.Ventas.Documentos.TiposEnum.Factura) & " AND documentosligas.LigasFolio = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(RegistroRemisión.Remisión.Folio) & "' AND documentosligas.Documentos_Clientes_Código = " & RegistroRemisión.Remisión.Cliente.Código & " AND documentos.Estatus IS NULL", .OrderBy = "documentos.Timestamp"})
                    ' The linked sales document is touched only when exactly one link matches;
                    ' with zero or several, only the remission is cancelled.
                    If CollecciónRemisiones.Count = 1 Then
                        Dim RegistroVD1 As New Database.Módulos.Ventas.Documentos.Registro
                        ' Loads the linked document by its type, folio and customer code as stored
                        ' on the link.
                        RegistroVD1.FillRecord(New Core.Database.Parámetros With {.Where = "documentos.Sucursales_Código = " & RegistroRemisión.Sucursal.Código & " AND documentos.Nombre = " & CInt(CollecciónRemisiones(0).Tipo) & " AND documentos.Folio = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CollecciónRemisiones(0).Folio) & "' AND documentos.Documentos_Clientes_Código = " & CollecciónRemisiones(0).ReferenciaCliente & " AND documentos.Estatus IS NULL"}, True, True, False)
                        ' The invoice is cancelled only if its loaded status is Activo; the
                        ' remission below is cancelled either way.
                        If RegistroVD1.Estatus = Database.Módulos.Ventas.VariablesGlobalesDB.EstatusEnum.Activo Then RegistroVD1.CancelRecord()
                    End If
                    RegistroRemisión.Remisión.CancelRecord()
            End Select
            ' Reached only if every database call above returned without throwing.
            Argumento.OperaciónCorrecta = True
            e.Result = Argumento
        Catch ErrException As Exception
            ' The exception is kept rather than rethrown, so the UI thread can choose a message
            ' based on its type.
            Argumento.Excepción = ErrException
            Argumento.HasExcepción = True
            Argumento.OperaciónCorrecta = False
            e.Result = Argumento
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Argumento As BackgroundWorker.Argumentos = DirectCast(e.Result, BackgroundWorker.Argumentos)
        ' On failure, the form stays in its current state and only notifications, progress and
        ' locking are reset, in the Else branch.
        If Argumento.OperaciónCorrecta Then
            Modificado = False
            'Ocultar notificaciones
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            'Manejo de operaciones
            Select Case Argumento.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' BeginUpdate and EndUpdate keep the tree from redrawing for each added node.
                    ctrListado.BeginUpdate()
                    Dim Colección As Database.Módulos.PuntoDeVenta.Documentos.Colección = DirectCast(Argumento.Resultado, Database.Módulos.PuntoDeVenta.Documentos.Colección)
                    If Not Colección Is Nothing Then
                        For Each Registro As Database.Módulos.PuntoDeVenta.Documentos.Registro In Colección
                            ' A remission is listed only when its status is active and it is
                            ' either fully covered by the four payment amounts or still owes its
                            ' whole total. For example, with a total of 500, cash 300 plus card
                            ' 200 reaches 500 and qualifies; no payments with a balance of 500
                            ' also qualifies; payments of 100 with a balance of 400 do not.
                            If Registro.Remisión.Estatus = Constantes.EstatusActivo Then
                                If (Registro.PagoEfectivo + Registro.PagoTarjeta + Registro.PagoTransferencia + Registro.PagoDébito >= Registro.Remisión.Total) OrElse Registro.Remisión.Saldo = Registro.Remisión.Total Then
                                    Dim Nodo As New DevComponents.AdvTree.Node(Registro.Folio, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda)
                                    Nodo.Cells.Add(New DevComponents.AdvTree.Cell(Registro.Remisión.Cliente.NombreFiscal, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda))
                                    Nodo.Cells.Add(New DevComponents.AdvTree.Cell(FormatNumber(Registro.Remisión.Total), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                                    Nodo.Tag = Registro 'Establece el valor
                                    Me.ctrListado.Nodes.Add(Nodo)
                                End If
                            End If
                        Next
                    End If
                    ctrListado.EndUpdate()
                    ' Selecting the first row enables Aceptar through SelectedIndexChanged.
                    If ctrListado.Nodes.Count > 0 Then ctrListado.SelectedNode = ctrListado.Nodes(0)
                    FormularioAcción = FormularioAcciónEnum.Tablero : ControlesEstado()
                    ChangeNotificación(Constantes.EmptyText)
                    Cursor = Cursors.Default 'Ocultar cursor de progreso
                    ' Focus goes to the list only when there is something to pick; an empty result
                    ' leaves Cancelar focused.
                    If ctrListado.Enabled AndAlso ctrListado.Nodes.Count > 0 Then
                        ctrListado.Focus()
                    Else
                        ctrCancelar.Focus()
                    End If
                Case BackgroundWorker.OperacionesEnum.CancelandoDocumento
                    ' Removes the row that was selected when Aceptar was pressed. The containers
                    ' stay locked during the work, so the selection cannot change in between.
                    ctrListado.Nodes.Remove(ctrListado.SelectedNode)
                    ChangeNotificación(Constantes.EmptyText)
                    Cursor = Cursors.Default 'Ocultar cursor de progreso
                    ctrListado.Focus()
            End Select
        Else
            If Argumento.HasExcepción Then
                ' Both branches restore the same UI state; the MySQL branch only passes the
                ' exception with its specific type to the message routine.
                If TypeOf Argumento.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ChangeNotificación(Constantes.EmptyText)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default 'Ocultar cursor de progreso
                    Mensajes.ShowErrorMessage(DirectCast(Argumento.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Nothing, True, Nothing, 0)
                Else
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ChangeNotificación(Constantes.EmptyText)
                    Cursor = Cursors.Default 'Ocultar cursor de progreso
                    Mensajes.ShowErrorMessage(Argumento.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Nothing, True, Nothing, 0)
                End If
            End If
        End If
        ' An operation of Null resets the database action so that Nueva_Closing lets the form
        ' close.
        If Argumento.Operación = BackgroundWorker.OperacionesEnum.Null Then
            DatabaseAcción = DatabaseAcciónEnum.Null
            Close()
        End If
    End Sub
End Class
End Namespace
