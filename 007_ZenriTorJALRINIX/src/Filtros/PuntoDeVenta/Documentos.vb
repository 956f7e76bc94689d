' Lets the user pick a date range for point-of-sale documents and packs it into objRetorno, a
' filter the caller reads once the dialog ends with DialogResult.Yes. Load sets the permission
' flags and defaults the range to the current year so far. Shown locks the form and starts the
' background worker, whose completion handler unlocks it or, on failure, reports the error and
' closes the form. The quick-range buttons and the two date pickers feed ctrDelFecha and
' ctrAlFecha, and ValChange keeps ctrAlFecha.MinDate at ctrDelFecha's value. Accept builds the
' WHERE, GROUP BY and ORDER BY parts and the report query from the working branch and the chosen
' dates.
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Módulos

Namespace Filtros.PuntoDeVenta
Public Class Documentos

    ''' <summary>
    ''' Result handed back to the caller; only the accept branch of ClickSImple fills it, so its
    ''' fields keep their defaults if the dialog is cancelled.
    ''' </summary>
    Public objRetorno As Módulos.Aplicaciones.FiltrosReturn = New Módulos.Aplicaciones.FiltrosReturn
    Private ColSucursales As Database.Módulos.Ventas.Configuración.Movimientos.Colección = New Database.Módulos.Ventas.Configuración.Movimientos.Colección

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.InicializaControles()

    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Me.AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' A permission is denied when the action parameter list for ClaveAutorizada contains its
        ' parameter, hence the Not: a list holding ParámetroAgregar turns CanAddNew off.
        Me.CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' Default range runs from the first day of the current year, at midnight, to the present
        ' moment.
        ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        ctrAlFecha.Value = Now

        Me.Show()
        Me.Refresh()

    End Sub

    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Controls stay locked until AlFinalizarWoker runs; if the worker is already busy no new
        ' run starts and nothing here unlocks them.
        Me.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        Dim arg As Clases.BackgroundWorker.Argumentos = New Clases.BackgroundWorker.Argumentos

        arg.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

        If Not Me.ctrBackgroundWorker.IsBusy Then
            Me.ctrBackgroundWorker.RunWorkerAsync(arg)
        End If

    End Sub

    Private Sub KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Enter is consumed so it doesn't reach the active control; from the start date it tabs
        ' forward, and from the end date it returns to the start date, looping between the two
        ' pickers.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then

            e.Handled = True

            Select Case True

                Case Me.ActiveControl Is ctrDelFecha
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrAlFecha
                    ctrDelFecha.Focus()

            End Select

        End If

    End Sub

    Private Sub Documentos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Else

        End Select

    End Sub

    Private Sub AntesDeCerrarForma(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub CambioEstadoDatabase() Handles Me.DatabaseActionChanged
    End Sub

    Private Sub CambiosEnToolBar(ByVal Item As String) Handles Me.ToolBarItemActionChange
    End Sub

    Private Sub CambiosEnStatusBar(Optional ByVal GuardarOn As Boolean = True, Optional ByVal CerrarOn As Boolean = True, Optional ByVal AgregarOn As Boolean = True, Optional ByVal EditarOn As Boolean = True, Optional ByVal EliminarOn As Boolean = True, Optional ByVal BuscarOn As Boolean = True, Optional ByVal ImprimirOn As Boolean = True)
        Me.ctrToolItemSave.Enabled = GuardarOn : ctrAceptar.Enabled = Me.ctrToolItemSave.Enabled : Me.ctrToolItemClose.Enabled = CerrarOn : ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        ' New, Edit, Delete, Search and Print are enabled only when the item is visible and its
        ' flag is True, so a hidden item never becomes enabled; Save and Close have no visibility
        ' check and are mirrored onto ctrAceptar and ctrCancelar.
        Me.ctrToolItemNew.Enabled = Me.ctrToolItemNew.Visible AndAlso AgregarOn : Me.ctrToolItemEdit.Enabled = Me.ctrToolItemEdit.Visible AndAlso EditarOn : Me.ctrToolItemDelete.Enabled = Me.ctrToolItemDelete.Visible AndAlso EliminarOn : Me.ctrToolItemSearch.Enabled = Me.ctrToolItemSearch.Visible AndAlso BuscarOn : Me.ctrToolItemPrint.Enabled = Me.ctrToolItemPrint.Visible AndAlso ImprimirOn

    End Sub

    Private Sub GetEntrando(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrDelFecha.GotFocus, ctrAlFecha.GotFocus
        ' The counter reads "length de MaxLength" and is shown only for text box senders; any
        ' other control leaves it as it was.
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True : Me.ctrStatusBar.RecalcLayout()
            End If

        End If
    End Sub

    Private Sub getsaliendo(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrDelFecha.LostFocus, ctrAlFecha.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then : Me.ctrStatusBarCaracteresDisponibles.Visible = False : Me.ctrStatusBar.RecalcLayout() : End If
    End Sub

    Private Sub ValChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrAlFecha.ValueChanged, ctrDelFecha.ValueChanged
        ' sender is late bound, so this relies on the control exposing IsMouseDown; changes made
        ' while the mouse button is held are ignored.
        If Not sender.IsMouseDown Then

            Me.Modificado = True

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            End If

            Me.ChangeNotificación(Constantes.MensajeCambiosSinGuardar)

            ' Raising ctrAlFecha.MinDate to the start date keeps the end date from being set
            ' earlier than the start date.
            If sender Is ctrDelFecha Then
                ctrAlFecha.MinDate = ctrDelFecha.Value
            End If

            ctrAceptar.Enabled = True

        End If

    End Sub

    Private Sub ClickSImple(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click, ctrDía.Click, ctrSemana.Click, ctrMes.Click, ctrAño.Click
        If Not sender.IsMouseDown Then

            If sender Is ctrAceptar Then
                Me.BloquearControles(True)
                Me.ChangeProgresoControl(True, True)
                Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()

                Me.Cursor = Cursors.WaitCursor

                ' param starts as the all-branches marker, so the first branch below is always
                ' taken and param becomes the date clause alone.
                Dim param As String = Constantes.ParámetroTodasLasSucursales
                objRetorno.FechaInicial = ctrDelFecha.Value.ToString(Constantes.FormatoFechaHora)
                objRetorno.FechaFinal = ctrAlFecha.Value.ToString(Constantes.FormatoFechaHora)

                If param = Constantes.ParámetroTodasLasSucursales Then
                    ' Each date is formatted with FormatoFechaHora_Normal and concatenated as is,
                    ' so any quoting the SQL needs has to come from that format string.
                    param = "DATE(fCreación) BETWEEN " & Format(ctrDelFecha.Value, Constantes.FormatoFechaHora_Normal) & " AND " & Format(ctrAlFecha.Value, Constantes.FormatoFechaHora_Normal) & ""
                Else
                    param = param & " AND DATE(fCreación) BETWEEN " & Format(ctrDelFecha.Value, Constantes.FormatoFechaHora_Normal) & " AND " & Format(ctrAlFecha.Value, Constantes.FormatoFechaHora_Normal) & ""
                End If

                ' The filter is always limited to the working branch; since param now holds the
                ' date clause, it is appended after AND, giving (cIdSucursal = code) AND
                ' DATE(fCreación) BETWEEN start AND end.
                objRetorno.Parámetros.Where = "(cIdSucursal = " & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & ")"
                If param <> Constantes.ParámetroTodasLasSucursales Then
                    objRetorno.Parámetros.Where = objRetorno.Parámetros.Where & " AND " & param & ""
                End If
                objRetorno.Parámetros.GroupBy = "cIdSucursal"
                objRetorno.Parámetros.OrderBy = "nIdDocumento, cReferencia ASC"

                ' The query text comes from the document registry with Nothing as its argument,
                ' while the filter, grouping and order travel separately in Parámetros.
                objRetorno.ConsultaSql = Database.Módulos.PuntoDeVenta.Documentos.Registro.GetSentenciaSelectForReports(Nothing)
                objRetorno.IncluirNúmerosDeSerie = ctrIncluirSeries.Value

                Me.Modificado = False
                Me.DesbloquearControles(True)
                Me.ChangeProgresoControl(False, True)
                Me.ChangeNotificación(Constantes.MensajeCambiosSinGuardar)

                Me.Cursor = Cursors.Default
                ' Setting DialogResult closes a modally shown form; Yes tells the caller that
                ' objRetorno is filled.
                Me.DialogResult = Windows.Forms.DialogResult.Yes

            ElseIf sender Is ctrCancelar Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel


            ElseIf sender Is ctrDía Then
                ' Start is set before end so ValChange can raise ctrAlFecha.MinDate before the end
                ' value is assigned.
                ctrDelFecha.Value = Now : ctrAlFecha.Value = Now

            ElseIf sender Is ctrSemana Then
                ' Walks back one day at a time until Monday: from Thursday that is three steps,
                ' from Sunday six, and on a Monday none; the time of day is kept.
                Dim Lunes As Date = Now : While Lunes.DayOfWeek <> DayOfWeek.Monday : Lunes = Lunes.AddDays(-1) : End While
                ctrDelFecha.Value = Lunes : ctrAlFecha.Value = Now
            ElseIf sender Is ctrMes Then
                ' First day of the current month at midnight through now.
                ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1) : ctrAlFecha.Value = Now
            ElseIf sender Is ctrAño Then
                ctrDelFecha.Value = DateSerial(Now.Year, 1, 1) : ctrAlFecha.Value = Now

            End If

        End If

    End Sub

    Private Sub DoWorkBk(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' No loading happens here; the operation is marked correct and Arg is returned as the
        ' result on both paths, so the completion handler always receives an Argumentos.
        Dim Arg As Clases.BackgroundWorker.Argumentos = e.Argument
        Try

            Dim Operación As Clases.BackgroundWorker.OperacionesEnum = Arg.Operación

            Arg.OperaciónCorrecta = True
            e.Result = Arg

        Catch ex As Exception
            Arg.Excepción = ex
            Arg.HasExcepción = True
            Arg.OperaciónCorrecta = False

            e.Result = Arg
        End Try
    End Sub

    Private Sub AlFinalizarWoker(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Arg As Clases.BackgroundWorker.Argumentos = e.Result
        ' The success path unlocks the form and hides the progress indicator before the
        ' per-operation handling below.
        If Arg.OperaciónCorrecta Then
            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)

            Select Case Arg.Operación


                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Me.ctrDelFecha.Focus()
                    Me.ChangeNotificación(Constantes.MensajeCambiosSinGuardar)
                    Me.Cursor = Cursors.Default
                    ' Exiting here skips the close at the end, so after a successful load the form
                    ' stays open for input.
                    Exit Sub

            End Select

        Else
            If Arg.HasExcepción Then

                ' MySQL errors go to the ShowErrorMessage overload that takes a MySqlException;
                ' both branches restore the UI first so the form isn't left locked behind the
                ' message.
                If TypeOf Arg.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    Me.ChangeNotificación(Constantes.MensajeCambiosSinGuardar)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(CType(Arg.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)

                Else
                    Me.ChangeNotificación(Constantes.MensajeCambiosSinGuardar)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(Arg.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)

                End If
            End If
        End If

        ' A load reaches this point only when it failed, since the success path exits above; the
        ' form then closes with DatabaseAcción set to Buscar.
        If Arg.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Buscar
            Me.Close()
        End If

    End Sub
End Class
End Namespace
