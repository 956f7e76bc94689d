' Lets the user pick a date and reprint a cash-register closing ("corte") for the working branch.
' On load, the form reads the user, operator and last closing folio from the Windows registry and
' applies the user's permissions. Pressing Aceptar starts a background worker that fills three
' collections: point-of-sale documents, collections and cash movements. The filters use that
' folio, the branch code and the chosen date. The completion handler passes those collections and
' the closing configuration from Referencias to ImpresiónDirecta.ImprimeCorte. Referencias must
' therefore be assigned before the report is requested.
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.PuntoDeVenta
Public Class ReimpresiónCorte
    Inherits Core.Forms.Templates.CatalogForm

#Region "Declaraciones"
    ''' <summary>
    ''' Registry-loaded values. The constructor seeds each with the primerastrestareas resource, and
    ''' that same resource serves as the registry default and the "not found" marker.
    ''' </summary>
    Private UsuarioCorte As String
    Private OperadorCorte As String
    Private LastFolioCorte As String

    ''' <summary>
    ''' Filled only by the background worker and read afterwards by the completion handler. Each
    ''' load replaces all three collections with new instances.
    ''' </summary>
    Private mDocumentos As Database.Módulos.PuntoDeVenta.Documentos.Colección
    Private mCobros As Database.Módulos.Ventas.Documentos.Colección
    Private mEfectivo As Database.Módulos.PuntoDeVenta.Efectivo.Colección

    ''' <summary>
    ''' Must be set by the caller before Aceptar. Its Objeto is cast to a point-of-sale parameters
    ''' record when the report is printed.
    ''' </summary>
    Private mReferencias As JALRINIX.Módulos.Aplicaciones.Referencias
#End Region

#Region "Propiedades"
    Public Property Referencias() As JALRINIX.Módulos.Aplicaciones.Referencias
        Get
            Return mReferencias
        End Get
        Set(ByVal Value As JALRINIX.Módulos.Aplicaciones.Referencias)
            mReferencias = Value
        End Set
    End Property
#End Region

#Region "Constructor"
    Public Sub New()
        Me.UsuarioCorte = My.Resources.ag.primerastrestareas
        Me.OperadorCorte = My.Resources.ag.primerastrestareas
        Me.LastFolioCorte = My.Resources.ag.primerastrestareas

        Me.mReferencias = Nothing

        Me.InitializeComponent()

        InicializaControles()
    End Sub
#End Region

#Region "Eventos"
    Private Sub ReimpresiónCorte_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor

        ' Each Can* flag is True only when the action parameters for this form's ClaveAutorizada
        ' do not contain the matching constant. With none of the three constants present, New,
        ' Edit and Delete all start enabled.
        Me.AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        Me.CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        Me.CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        Me.CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)

        Me.ctrToolItemNew.Enabled = Me.CanAddNew
        Me.ctrToolItemEdit.Enabled = Me.CanEdit
        Me.ctrToolItemDelete.Enabled = Me.CanDelete

        ' Registers the toolbar, work area and button bar in ControlesABloquear before any
        ' BloquearControles or DesbloquearControles call in this form runs.
        Me.ControlesABloquear.Add(Me.ctrToolBar)
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' All three values come from the same registry key: the application path plus the
        ' point-of-sale subdirectory plus the working directory. A missing value comes back as the
        ' primerastrestareas resource.
        Me.UsuarioCorte = CStr(Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & My.Resources.ag.directoriopdventa & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, My.Resources.ag.ltk, My.Resources.ag.primerastrestareas))
        Me.OperadorCorte = CStr(Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & My.Resources.ag.directoriopdventa & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, My.Resources.ag.Operador, My.Resources.ag.primerastrestareas))

        ' When no operator is stored, the closing is attributed to the user read just above.
        If Me.OperadorCorte = My.Resources.ag.primerastrestareas Then
            Me.OperadorCorte = Me.UsuarioCorte
        End If

        Me.LastFolioCorte = CStr(Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & My.Resources.ag.directoriopdventa & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, My.Resources.ag.lth, My.Resources.ag.primerastrestareas))

        ' Starts in Ninguna so the date picker stays disabled until Shown switches the form to
        ' Editando.
        Me.DatabaseAcción = DatabaseAcciónEnum.Leyendo
        Me.FormularioAcción = FormularioAcciónEnum.Ninguna

        ConfiguraControlesPorFormularioAcción()

        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Runs after Load, once the form is visible. It moves to Editando, which enables the date
    ''' picker, then defaults the date to the current moment.
    ''' </summary>
    Private Sub ReimpresiónCorte_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        Me.FormularioAcción = FormularioAcciónEnum.Editando

        ConfiguraControlesPorFormularioAcción()
        Me.Modificado = False

        ChangeProgresoControl(False, True)
        DesbloquearControles(True)
        ChangeNotificación(My.Resources.ag.primerastrestareas)
        Me.Cursor = Cursors.Default

        Me.ctrFechaInicial.Value = Now
        Me.ctrFechaInicial.Focus()
    End Sub

    ''' <summary>
    ''' Marks Enter as handled so the key press is not processed further by the form.
    ''' </summary>
    Private Sub ReimpresiónCorte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = System.Convert.ToChar(Keys.Return) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ReimpresiónCorte_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    ''' <summary>
    ''' Both states enable only Close (and, through it, Cancelar). They differ only in whether the
    ''' date picker can be changed.
    ''' </summary>
    Private Sub ConfiguraControlesPorFormularioAcción()
        Select Case Me.FormularioAcción
            Case FormularioAcciónEnum.Ninguna
                Me.HabilitaBotonesDeAcción(False, True, False, False, False, False, False)
                Me.ctrFechaInicial.Enabled = False
                Me.Modificado = False
            Case FormularioAcciónEnum.Editando
                Me.HabilitaBotonesDeAcción(False, True, False, False, False, False, False)
                Me.ctrFechaInicial.Enabled = True
                Me.Modificado = False
        End Select
    End Sub

    Private Sub ReimpresiónCorte_DatabaseActionChanged() Handles Me.DatabaseActionChanged
        Select Case Me.DatabaseAcción
            Case DatabaseAcciónEnum.Agregando
            Case DatabaseAcciónEnum.Editando
            Case DatabaseAcciónEnum.Eliminando
        End Select
    End Sub

    Private Sub ReimpresiónCorte_ToolBarItemActionChange(ByVal ItemName As String) Handles Me.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Hidden toolbar items are forced disabled whatever argument is passed. Cancelar always
    ''' mirrors the Close button's state.
    ''' </summary>
    Private Sub HabilitaBotonesDeAcción(Optional ByVal Save As Boolean = True, Optional ByVal Close As Boolean = True, Optional ByVal [New] As Boolean = True, Optional ByVal Edit As Boolean = True, Optional ByVal Delete As Boolean = True, Optional ByVal Search As Boolean = True, Optional ByVal Print As Boolean = True)
        Me.ctrToolItemSave.Enabled = Save
        Me.ctrToolItemClose.Enabled = Close
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible, [New], False)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible, Edit, False)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible, Delete, False)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible, Search, False)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible, Print, False)
    End Sub

    Private Sub ButtonBarItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click
        ' sender is typed as Object, so IsDisposed is resolved late-bound at run time.
        If Not sender.IsDisposed Then
            ' Select Case True dispatches on whichever reference comparison with sender is True
            ' first.
            Select Case True
                Case sender Is Me.ctrAceptar
                    ' Controls are locked and progress is shown before the worker starts. The
                    ' completion handler is what unlocks them again.
                    Me.BloquearControles(True)
                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(Constantes.MensajeGenerandoReporte)
                    Me.Refresh()

                    Dim Argumentos As Clases.BackgroundWorker.Argumentos = New Clases.BackgroundWorker.Argumentos
                    Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    ' A second Aceptar while a load is running does not start another worker.
                    If Not Me.ctrBackgroundWorker.IsBusy Then
                        Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
                    End If

                Case sender Is Me.ctrCancelar
                    ' Setting DialogResult closes the form when it is shown modally.
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End Select
        End If
    End Sub
#End Region

#Region "Métodos Bases de Datos"
    ''' <summary>
    ''' Runs on a worker thread and writes the three collection fields directly. The UI thread reads
    ''' them only after RunWorkerCompleted fires.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)
        Try
            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Me.mDocumentos = New Database.Módulos.PuntoDeVenta.Documentos.Colección
                    Me.mCobros = New Database.Módulos.Ventas.Documentos.Colección
                    Me.mEfectivo = New Database.Módulos.PuntoDeVenta.Efectivo.Colección

                    Dim Params = New Core.Database.Parámetros
                    ' The filter combines the working branch code, LastFolioCorte and the selected
                    ' date. The date is formatted twice with the same elf format.
                    Params.Where = My.Resources.ag.ept & Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & My.Resources.ag.wch_ & Me.LastFolioCorte & My.Resources.ag.tpa & Format(Me.ctrFechaInicial.Value, My.Resources.ag.elf) & My.Resources.ag.ihma & Format(Me.ctrFechaInicial.Value, My.Resources.ag.elf) & My.Resources.ag.cck
                    Params.OrderBy = My.Resources.ag.gjv
                    Me.mDocumentos.FillRecords(Params, True, True, True, True)

                    ' Collections use a dedicated loader that takes the branch code, date and
                    ' folio as separate arguments instead of a built filter.
                    Me.mCobros.FillRecordsForCobranzaCorte(Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código, Me.ctrFechaInicial.Value, Me.LastFolioCorte)

                    Me.mEfectivo.FillRecords(New Core.Database.Parámetros With
                                             {
                                             .Where = My.Resources.ag.vzm & Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & My.Resources.ag.qhgf & Me.LastFolioCorte & My.Resources.ag.piha & Format(Me.ctrFechaInicial.Value, My.Resources.ag.elf) & My.Resources.ag.oaim & Format(Me.ctrFechaInicial.Value, My.Resources.ag.elf) & My.Resources.ag.cck,
                                             .OrderBy = My.Resources.ag.nthl
                                             })
            End Select

            Argumentos.OperaciónCorrecta = True
            e.Result = Argumentos
        Catch ex As System.Exception
            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. On success it unlocks the form, prints the closing and stays open for
    ''' another date. On failure it restores the UI and shows the error.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
        If Argumentos.OperaciónCorrecta Then
            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Prints directly using the closing configuration taken from Referencias,
                    ' together with the operator, the selected date, the three loaded collections
                    ' and the folio. The final argument is False.
                    ImpresiónDirecta.ImprimeCorte(Me, CType(Referencias.Objeto, Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro).ConfiguraciónCorte, Me.OperadorCorte, Me.ctrFechaInicial.Value, Me.mDocumentos, Me.mCobros, Me.mEfectivo, Me.LastFolioCorte, False)

                    Me.FormularioAcción = FormularioAcciónEnum.Editando

                    ConfiguraControlesPorFormularioAcción()
                    ChangeNotificación(My.Resources.ag.primerastrestareas)
                    Me.Cursor = Cursors.Default

                    Me.ctrFechaInicial.Focus()
                    ' Leaving here skips the Close below. A successful reprint therefore keeps the
                    ' form open.
                    Exit Sub
            End Select
        Else
            If Argumentos.HasExcepción Then
                ' MySQL errors go to the MySqlException overload of ShowErrorMessage. Every other
                ' exception uses the general one.
                If TypeOf (Argumentos.Excepción) Is MySql.Data.MySqlClient.MySqlException Then
                    Me.ChangeNotificación(My.Resources.ag.primerastrestareas)
                    Me.ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    Módulos.Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                Else
                    Me.ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Me.ChangeNotificación(My.Resources.ag.primerastrestareas)
                    Me.Cursor = Cursors.Default

                    Módulos.Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                End If
            End If
        End If

        ' Reached only after a failed load, because success exits earlier. The form resets its
        ' database action and closes.
        If Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If
    End Sub

#End Region

End Class
End Namespace
