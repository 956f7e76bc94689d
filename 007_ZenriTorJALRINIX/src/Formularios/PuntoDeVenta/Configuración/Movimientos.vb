' Maintains the point-of-sale movement configuration records: it loads every record on a
' background worker, lists them, edits the selected one in the side fields, and saves the whole
' collection. Load sets the permission flags and the empty Ninguna mode. Shown starts the load,
' and RunWorkerCompleted then switches to ListarTodos and, when editing is allowed, to Editar.
' Actualizar copies the fields into the record held in the selected row's Tag, and Guardar runs
' Actualizar before starting UpdateRecords on the worker. The shared Modificado flag decides
' whether closing asks about unsaved changes, so every path that reloads fields saves and restores
' it.
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Configuración.Movimientos
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.Core.Funciones
Imports MySql.Data.MySqlClient

Namespace Formularios.PuntoDeVenta.Configuración
Public Class Movimientos
    Inherits Core.Forms.Templates.CatalogForm

#Region "Declaraciones"
    ''' <summary>
    ''' The collection is replaced by a new instance on each load in DoWork, read row by row in
    ''' ListarTodos mode, and saved as a whole by UpdateRecords, so a save needs a completed load
    ''' first.
    ''' </summary>
    Public WithEvents objColección As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Colección
#End Region

#Region "Constructor"
    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Inicializar todos los controles en el formulario
        InicializaControles()

    End Sub
#End Region

#Region "Métodos de Formulario"
    Private Sub _Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The wait cursor stays on until RunWorkerCompleted restores it on both the success and
        ' the error paths.
        Me.Cursor = Cursors.WaitCursor

        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' Each permission flag is True when the user's action parameters for ClaveAutorizada do
        ' not contain the matching constant; CanEdit later decides both the Editar mode switch and
        ' CanSave.
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)             'Verificamos si el usuario tiene permiso para Agregar
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)               'Verificamos si el usuario tiene permiso para Editar
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)           'Verificamos si el usuario tiene permiso para Borrar

        ' Both containers are registered here, before Shown makes its first BloquearControles
        ' call.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna            'Colocamos al formulario en Modo Ninguna para poder inicializar los controles y luego éste código
        EstableceModoFormulario()

        ' Showing and refreshing here paints the form in its disabled Ninguna state before Shown
        ' starts the background load.
        Me.Show()
        Me.Refresh()

    End Sub
    Private Sub _Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        'Los bloqueamos para que el Usuario no pueda realizar ninguna acción mientras cargamos todo
        Me.BloquearControles(True)  'Bloqueamos Controles
        Me.ChangeProgresoControl(True, True)    'Mostramos el Progreso

        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        Dim argumentos As New Clases.BackgroundWorker.Argumentos
        argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

        ' The IsBusy check keeps a second RunWorkerAsync from being issued while an operation
        ' runs, which BackgroundWorker would reject with an exception.
        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(argumentos)

    End Sub
    Private Sub Control_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is consumed and acts as a field-advance key: from the list it jumps to the name,
        ' and from most fields it tabs forward.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is ctrListado
                    ctrNombre.Focus()
                Case Me.ActiveControl Is ctrNombre
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrImporteAdicional
                    ' Leaving the amount re-evaluates the additional article field, e.g. 0
                    ' disables it and 12.5 enables it.
                    ctrArtículoAdicional.Enabled = ctrImporteAdicional.Value > 0
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrArtículoAdicional
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrSolicitarNombre
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrSolicitarCliente
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrReportePagaré
                    ' Enter on the last field applies the edits to the selected row, as pressing
                    ' Actualizar would.
                    ctrActualizar.PerformClick()
            End Select
        End If
    End Sub
    Private Sub _FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        'Verificamos si el programa está ocupado , si lo está evitamos que se cierre el Formulario
        If Me.ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        'Si el registro fué modificado y el Usuario quiere cerrar el formulario , preguntamos si quiere guardar cambios
        If Me.Modificado AndAlso Mensajes.ShowNotSaveMessage(Me, Constantes.MensajeRegistroModificado, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2).Resultado <> Windows.Forms.DialogResult.Yes Then
            e.Cancel = True
            Exit Sub
        End If

    End Sub
#End Region

#Region "Métodos del Proceso"
    ''' <summary>
    ''' Applies FormularioAcción to the toolbar and fields. Ninguna clears and disables everything,
    ''' Editar enables the fields, and ListarTodos fills the list and selects the first row.
    ''' </summary>
    Private Sub EstableceModoFormulario()

        'Establecemos la acción que debe realizar este formulario
        Select Case Me.FormularioAcción
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna
                ' The flags follow the order Guardar, Salir, Agregar, Editar, Borrar, Buscar,
                ' Imprimir, so only Salir stays enabled here.
                PreparaControlesBarraHerramientas(False, True, False, False, False, False, False)    'Inicializamos la Barra de Herramientas

                ctrNombre.Enabled = False
                ctrImporteAdicional.Enabled = False
                ctrArtículoAdicional.Enabled = False
                ctrSolicitarNombre.Enabled = False
                ctrSolicitarCliente.Enabled = False
                ctrReportePagaré.Enabled = False
                ctrActualizar.Enabled = False
                ctrListado.Enabled = False

                ctrNombre.Text = Constantes.ValorCadenaCero
                ctrImporteAdicional.Value = 0.0
                ctrArtículoAdicional.Text = Constantes.ValorCadenaCero
                ctrSolicitarNombre.Value = False
                ctrSolicitarCliente.Value = False
                ctrReportePagaré.Value = 0.0
                ctrListado.Items.Clear()

                ' Modificado is reset after the values above because assigning them can raise the
                ' change handlers that set it.
                Me.Modificado = False

            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Editar
                PreparaControlesBarraHerramientas(Me.CanEdit, True, False, False, False, False, False)    'Inicializamos la Barra de Herramientas

                ctrNombre.Enabled = True
                ctrImporteAdicional.Enabled = True
                ' The additional article is only editable when the amount is above 0, which
                ' matches the rule in the Enter handling and the selection handler.
                ctrArtículoAdicional.Enabled = ctrImporteAdicional.Value > 0
                ctrSolicitarNombre.Enabled = True
                ctrSolicitarCliente.Enabled = True
                ctrReportePagaré.Enabled = True
                ctrActualizar.Enabled = True
                ctrListado.Enabled = True

            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.ListarTodos
                PreparaControlesBarraHerramientas(False, True, False, False, False, False, False)    'Inicializamos la Barra de Herramientas

                ' One row is added per record in collection order, and each row keeps its record
                ' in the Tag.
                For Each Registro As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro In Me.objColección
                    ListaViewItem(Registro)
                Next

                ' The first row is selected and the selection handler is called directly so the
                ' fields show that record at once. The next lines scroll to the row and give it
                ' focus.
                Me.ctrListado.Items(0).Selected = True
                ctrListado_SelectedIndexChanged(Me.ctrListado, EventArgs.Empty)

                Me.ctrListado.SelectedItems(0).EnsureVisible()
                Me.ctrListado.SelectedItems(0).Focused = True

                Me.Modificado = False

        End Select

    End Sub
    ''' <summary>
    ''' Builds a seven-column row (code, name, amount, article, the two request flags, special
    ''' parameters) from one record, appends it to the list and returns it.
    ''' </summary>
    Private Function ListaViewItem(ByVal pRegistro As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro) As ListViewItem
        Dim ListView As ListViewItem = Nothing
        Dim strSubitems As String() = Nothing

        'Cargamos el Registro en el ListView
        strSubitems = New String() {pRegistro.Código, _
                                    pRegistro.Nombre, _
                                    pRegistro.ImporteAdicional, _
                                    pRegistro.ArtículoAdicional, _
                                    pRegistro.SolicitarNombre, _
                                    pRegistro.SolicitarCliente, _
                                    pRegistro.ParámetrosEspeciales.Parámetros}
        ListView = New ListViewItem(strSubitems)
        ' The Tag keeps the record so that selection and Actualizar can read it back from the row.
        ListView.Tag = pRegistro

        Me.ctrListado.Items.Add(ListView)

        Return ListView

    End Function
    Private Sub ActualizaListaViewItem(ByVal pRegistro As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro)

        ' Rewrites the currently selected row, so it must run before the selection moves, as
        ' btnActualizar_Click does.
        Dim Linea As ListViewItem = Me.ctrListado.SelectedItems(0)

        'Actualizamos la Fila del Grid
        Linea.Tag = pRegistro
        Linea.Text = pRegistro.Código
        Linea.SubItems(1).Text = pRegistro.Nombre
        ' The subitem indexes follow the column order of the array built in ListaViewItem, with
        ' index 0 being the row text.
        Linea.SubItems(2).Text = pRegistro.ImporteAdicional
        Linea.SubItems(3).Text = pRegistro.ArtículoAdicional
        Linea.SubItems(4).Text = pRegistro.SolicitarNombre
        Linea.SubItems(5).Text = pRegistro.SolicitarCliente
        Linea.SubItems(6).Text = pRegistro.ParámetrosEspeciales.Parámetros

    End Sub
    Private Sub ctrListado_ColumnWidthChanging(sender As Object, e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ctrListado.ColumnWidthChanging
        ' The resize is cancelled and the width pinned to its current value, so users cannot
        ' change the column layout.
        e.Cancel = True
        e.NewWidth = Me.ctrListado.Columns(e.ColumnIndex).Width
    End Sub
    ''' <summary>
    ''' Shows the selected record in the edit fields, or clears and disables them when nothing is
    ''' selected. Modificado is saved first and restored at the end because filling the fields
    ''' raises change handlers.
    ''' </summary>
    Private Sub ctrListado_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ctrListado.SelectedIndexChanged

        'Guardamos el Estado
        Dim Estado = Me.Modificado

        ' An empty selection shows the message asking for a record first instead of a code.
        If Me.ctrListado.SelectedItems.Count = 0 Then                      'No hay registros , por tanto no hay nada seleccionado

            'Mostramos los Datos del Nuevo Registro
            ctrCódigo.Text = Constantes.MensajeIngresarRegistroPrimero

            'Inicializamos los controles
            ctrNombre.Text = Constantes.ValorCadenaCero
            ctrImporteAdicional.Value = 0.0
            ctrArtículoAdicional.Text = Constantes.ValorCadenaCero
            ctrSolicitarNombre.Value = False
            ctrSolicitarCliente.Value = False
            ctrReportePagaré.Value = 0.0

            'Inhabilitamos los Controles
            ctrNombre.Enabled = False
            ctrImporteAdicional.Enabled = False
            ctrArtículoAdicional.Enabled = False
            ctrSolicitarNombre.Enabled = False
            ctrSolicitarCliente.Enabled = False
            ctrReportePagaré.Enabled = False
            ctrActualizar.Enabled = False

        Else

            Dim reg As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro = Me.ctrListado.SelectedItems(0).Tag

            ctrCódigo.Text = reg.Código & Constantes.MensajeRegistroSeleccionado

            ctrNombre.Text = reg.Nombre
            ctrImporteAdicional.Value = reg.ImporteAdicional
            ctrArtículoAdicional.Text = reg.ArtículoAdicional
            ctrSolicitarNombre.Value = reg.SolicitarNombre
            ctrSolicitarCliente.Value = reg.SolicitarCliente

            Dim ncpias As Integer = 0

            ' The promissory-note copy count is the text between the Pagaré marker and the final
            ' identifier. For example, marker & "3" & identifier yields 3.
            If reg.ParámetrosEspeciales.Parámetros.Contains(Constantes.ParámetrosEspeciales_PVTA_Pagaré) Then
                Dim ExtrayéndoParamétro As String = Textos.GetSubCadena(reg.ParámetrosEspeciales.Parámetros, Constantes.ParámetrosEspeciales_PVTA_Pagaré, Constantes.IdentificadorFinal)
                If IsNumeric(ExtrayéndoParamétro) Then ncpias = CInt(ExtrayéndoParamétro)
            End If

            ' ncpias stays 0 when the marker is absent or the extracted text is not numeric.
            ctrReportePagaré.Value = ncpias
            ctrNombre.Enabled = True
            ctrImporteAdicional.Enabled = True
            ctrArtículoAdicional.Enabled = ctrImporteAdicional.Value > 0
            ctrSolicitarNombre.Enabled = True
            ctrSolicitarCliente.Enabled = True
            ctrReportePagaré.Enabled = True
            ctrActualizar.Enabled = True

        End If

        'Establecemos el estado original por si éste cambio
        Me.Modificado = Estado

    End Sub
    Private Sub Control_DatabaseAcciónCambia() Handles MyBase.DatabaseActionChanged
    End Sub
    Private Sub Control_SeleccionadoCambia(ByVal pAcción As String) Handles MyBase.ToolBarItemActionChange
    End Sub
    ''' <summary>
    ''' Every flag defaults to True, so callers pass all seven when they need a specific mix.
    ''' </summary>
    Private Sub PreparaControlesBarraHerramientas(Optional ByVal Guardar As Boolean = True,
                                                  Optional ByVal Salir As Boolean = True,
                                                  Optional ByVal Agregar As Boolean = True,
                                                  Optional ByVal Editar As Boolean = True,
                                                  Optional ByVal Borrar As Boolean = True,
                                                  Optional ByVal Buscar As Boolean = True,
                                                  Optional ByVal Imprimir As Boolean = True)

        ctrToolItemSave.Enabled = Guardar
        ' The form's save and cancel buttons follow the enabled state of the matching toolbar
        ' items.
        Me.ctrGuardar.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = Salir
        Me.ctrCancelar.Enabled = ctrToolItemClose.Enabled

        'Controles del Lado Izquierdo
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Agregar)
        ' Each left-hand item is enabled only when it is visible and its flag is True; a hidden
        ' item always stays disabled.
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Borrar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)

    End Sub
    ''' <summary>
    ''' Despite its name, this runs on GotFocus of the two text fields and shows their character
    ''' counter in the status bar.
    ''' </summary>
    Private Sub Control_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNombre.GotFocus, ctrArtículoAdicional.GotFocus

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ' The counter is the current length, a separator, then MaxLength; 12 characters in a
            ' field capped at 50 reads as "12", separator, "50".
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.GuionBajoConEspacio & FormatNumber(sender.MaxLength, 0)

            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                ' The status bar layout is only recalculated when visibility actually changes.
                Me.ctrStatusBar.RecalcLayout()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Runs on LostFocus and hides the counter shown on focus.
    ''' </summary>
    Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNombre.LostFocus, ctrArtículoAdicional.LostFocus

        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If

    End Sub
    ''' <summary>
    ''' One handler serves every editable field. It marks the form modified, refreshes the counter
    ''' for text boxes and recomputes whether saving is allowed.
    ''' </summary>
    Private Sub ctrTextBoxTextChanged(sender As Object, e As System.EventArgs) Handles ctrNombre.TextChanged, ctrArtículoAdicional.TextChanged, ctrImporteAdicional.ValueChanged, ctrSolicitarCliente.ValueChanged, ctrSolicitarNombre.ValueChanged, ctrReportePagaré.ValueChanged

        ' The handler only continues while the sender reports IsLoadingText as True.
        If Not sender.IsLoadingText Then Exit Sub

        'Se Cambió Algo en el Formulario
        Me.Modificado = True

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.GuionBajoConEspacio & FormatNumber(sender.MaxLength, 0)
        End If

        ChangeNotificación(Constantes.MensajeLecturaHecha)

        ' Saving is only allowed when the user may edit and the form is in Editar mode, so changes
        ' made in other modes never enable Guardar.
        Me.CanSave = Me.CanEdit AndAlso Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Editar

        ctrGuardar.Enabled = Me.CanSave

    End Sub

    ''' <summary>
    ''' Copies the edit fields into the selected row's record, refreshes that row and moves the
    ''' selection on to the next row.
    ''' </summary>
    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles ctrActualizar.Click

        Dim Linea As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro = Me.ctrListado.SelectedItems(0).Tag
        With Linea
            ' Modificado becomes True if any field differs from the record. The special parameters
            ' are compared with the marker, the copy count and the final identifier joined
            ' together, e.g. a count of 2 gives marker & "2" & identifier.
            If .Nombre <> ctrNombre.Text OrElse _
               .ImporteAdicional <> ctrImporteAdicional.Value OrElse _
               .ArtículoAdicional <> ctrArtículoAdicional.Text OrElse _
               .SolicitarNombre <> ctrSolicitarNombre.Value OrElse _
               .SolicitarCliente <> ctrSolicitarCliente.Value OrElse _
               .ParámetrosEspeciales.Parámetros <> Constantes.ParámetrosEspeciales_PVTA_Pagaré & ctrReportePagaré.Value & Constantes.IdentificadorFinal Then Me.Modificado = True
        End With

        With Linea
            .Nombre = ctrNombre.Text
            .ImporteAdicional = ctrImporteAdicional.Value
            .ArtículoAdicional = ctrArtículoAdicional.Text
            .SolicitarNombre = ctrSolicitarNombre.Value
            .SolicitarCliente = ctrSolicitarCliente.Value
            ' A count of 0 leaves ParámetrosEspeciales as it was, so an existing value is kept.
            If ctrReportePagaré.Value > 0 Then
                .ParámetrosEspeciales.Parámetros = Constantes.ParámetrosEspeciales_PVTA_Pagaré & ctrReportePagaré.Value & Constantes.IdentificadorFinal
            End If
        End With

        'Modificamos el Registro
        Me.ActualizaListaViewItem(Linea)

        ' Hay más filas del Registro a Modificar
        If Me.ctrListado.SelectedIndices(0) + 1 >= Me.ctrListado.Items.Count OrElse Linea.Nombre = Constantes.ValorCadenaCero Then
            ' The selection wraps to the first row after the last row or when the name equals
            ' ValorCadenaCero. With 5 rows, applying row 4 returns to row 0, and applying row 2
            ' moves to row 3.
            Me.ctrListado.Items(0).Selected = True
        Else
            Me.ctrListado.Items(Me.ctrListado.SelectedIndices(0) + 1).Selected = True
        End If

        Me.ctrListado.SelectedItems(0).EnsureVisible()
        Me.ctrListado.SelectedItems(0).Focused = True
        Me.ctrListado.Focus()

    End Sub
#End Region

    ''' <summary>
    ''' Handles the form's Guardar and Cancelar buttons.
    ''' </summary>
    Private Sub _Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click

        ' Ignored while the sender is disabled, which keeps the enabled state set by
        ' PreparaControlesBarraHerramientas and CanSave in force.
        If Not sender.Enabled Then Exit Sub

        Select Case True

            Case sender Is Me.ctrGuardar

                ' Pending edits in the fields are first applied to the selected record, so they
                ' are part of the collection that UpdateRecords saves.
                Me.ctrActualizar.PerformClick()

                Me.BloquearControles(True)  'Bloqueamos Controles
                Me.ChangeProgresoControl(True, True)    'Mostramos el Progreso

                Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()

                Dim Argumentos As New Clases.BackgroundWorker.Argumentos
                Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación

                'Grabamos los Cambios
                If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)

            Case sender Is Me.ctrCancelar

                ' Setting DialogResult closes the catalog; FormClosing still asks first if
                ' Modificado is True.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel        'Salimos del Catálogo

        End Select

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and performs the load or the save selected by Operación. Every
    ''' exception is caught into Argumentos so that e.Result is always set for RunWorkerCompleted,
    ''' which reads it without checking e.Error.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim Argumentos As Clases.BackgroundWorker.Argumentos = e.Argument

        Try
            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Each load starts from a new collection and fills it with
                    ' FillRecords(Nothing).
                    Me.objColección = New Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Colección
                    Me.objColección.FillRecords(Nothing)
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Saves the collection built by the last load, including the edits Actualizar
                    ' wrote into its records.
                    Me.objColección.UpdateRecords()
            End Select

            Argumentos.OperaciónCorrecta = True
            e.Result = Argumentos

        Catch ex As Exception       'Ocurrió un error durante la ejecución del proceso
            ' The exception is kept for RunWorkerCompleted, which shows it on the UI thread.
            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread after DoWork. On success it unlocks the form and either lists the
    ''' records or closes after a save; on failure it unlocks, reports the error and closes only if
    ''' the load failed.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim Argumentos As Clases.BackgroundWorker.Argumentos = e.Result

        If Argumentos.OperaciónCorrecta Then    'El proceso se realizó de forma Satisfactoria

            ' Modificado is cleared first, so neither the new list nor a closing after a save
            ' triggers the unsaved-changes prompt.
            Me.Modificado = False

            Me.ChangeProgresoControl(False, True)   'Quitamos el control de Progreso
            Me.DesbloquearControles(True)

            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.ListarTodos
                    EstableceModoFormulario()                           'Primero Inhabilito los Controles
                    ' The list is always filled first. Editar mode then enables the fields only
                    ' when the user may edit and the database action requested is Editar;
                    ' otherwise the list stays read-only.
                    If Me.CanEdit AndAlso Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar Then
                        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Editar
                        EstableceModoFormulario()                           'Estableco Datos (Luego Inhabilito los Controles)
                        Me.Modificado = False
                        Me.ctrListado.Focus()
                    End If

                    Me.ChangeNotificación(Constantes.MensajeLecturaHecha)   'Notificamos al Usuario que hemos Terminado de Leer los Datos
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Returning Yes closes the catalog after a successful save.
                    Me.DialogResult = Windows.Forms.DialogResult.Yes   'Salimos del Catálogo
                    Exit Sub
            End Select

        Else                        'Ocurrió un error durante la ejecución del proceso

            If Argumentos.HasExcepción Then

                ' A MySqlException shows its details and any other exception its message; a
                ' failed load then closes the form.
                If TypeOf Argumentos.Excepción Is MySqlException Then
                    Me.ChangeNotificación(Constantes.MensajeLecturaHecha)
                    Me.ChangeProgresoControl(False, True)   'Quitamos el control de Progreso
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado)
                Else
                    Me.ChangeNotificación(Constantes.MensajeLecturaHecha)
                    Me.ChangeProgresoControl(False, True)   'Quitamos el control de Progreso
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, Constantes.MensajeErrorInesperado)
                End If

            End If

        End If

        ' Only reached when no success branch exited. A failed load resets DatabaseAcción and
        ' closes the form, while a failed save leaves it open so the user can try again.
        If Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If

    End Sub

End Class
End Namespace
