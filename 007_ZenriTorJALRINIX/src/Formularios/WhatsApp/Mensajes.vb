Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.EventArgsCustomClasses
Imports ZenriTor.Core.Forms.Validaciones
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.WhatsApp
''' <summary>
''' Catalogue dialog: loads messages in the background, edits each record in memory through
''' Actualizar, and writes the whole collection at once on Guardar.
''' </summary>
Public Class Mensajes

#Region "Declaraciones"
    ''' <summary>
    ''' Replaced by a new collection on each load; the list items' Tags point into it.
    ''' </summary>
    Public WithEvents objColección As Database.Módulos.Comunes.Mensajes.Colección
#End Region

#Region "Constructores"
    Public Sub New()
        'Llamada necesaria para el diseñador
        InitializeComponent()
        'Se inicializan los controles de la plantilla
        MyBase.InicializaControles()
    End Sub
#End Region

#Region "Métodos"
    Private Sub Mensajes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor

        'Inicializaciones
        With Me

            'Se determinan las acciones que el usuario realizó
            AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
            'Se determinan los permisos del usuario para las siguentes acciones
            .CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
            ' An action is allowed when its parameter is absent from the user's action parameters
            ' for this key, so that list names what is withheld rather than what is granted.
            .CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
            .CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
            'Se agregan los controles a bloquear
            .ControlesABloquear.Add(ctrPanelWorkArea)
            .ControlesABloquear.Add(ctrButtonsBar)

            'Se notifica que se debe de cargar toda la información del catálogo
            .FormularioAcción = FormularioAcciónEnum.Inicializando

            'Se presenta el formulario
            ConfigForm()

            ' Shown and refreshed here so the empty, disabled form is visible before the Shown
            ' event starts the load.
            .Show()
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' The load starts here rather than in Load so the form is already painted and locked before
    ''' the worker runs; if the worker is busy the load is skipped.
    ''' </summary>
    Private Sub Mensajes_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim objArgumentos As Argumentos

        'Se bloquean los controles
        BloquearControles(True)
        'Se despliega el control de progreso
        ChangeProgresoControl(True, True)
        'Se notifica de la operación en curso
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        'Pendiente para que se desplieguen todos los controles
        Refresh()
        'Se comienza con la carga del catálogo
        objArgumentos = New Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}
        If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
        End If
    End Sub

    Private Sub Mensajes_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        Dim CambiarControl As Boolean

        ' Enter is marked handled whatever control has focus; from the list it moves to the name
        ' and from the name to the next control in tab order.
        If e.KeyChar = Convert.ToChar(13) Then
            CambiarControl = True
            'Se cancela el evento del control ya que se interpreta como el proceso lo hará
            e.Handled = CambiarControl

            If CambiarControl = (ActiveControl Is ctrListado) Then
                ctrNombre.Focus()
            ElseIf CambiarControl = (ActiveControl Is ctrNombre) Then
                ProcessTabKey(True)
            End If
        End If
    End Sub

    Private Sub Mensajes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs; with unsaved changes only a Yes answer lets
        ' the dialog close.
        If ctrBackgroundWorker.IsBusy Then
            'No se hace nada ya que se está realizando una operación
            e.Cancel = True
        ElseIf Modificado AndAlso Módulos.Mensajes.ShowNotSaveMessage(Me, MensajeVentanaGrabarCerrarModificado, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False).Resultado <> DialogResult.Yes Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Inicializando clears and disables everything, Mostrando fills the list, Modificando enables
    ''' editing.
    ''' </summary>
    Private Sub ConfigForm()
        'Se configura el formulario en base a las acciones
        Select Case FormularioAcción
            Case FormularioAcciónEnum.Inicializando  'Inicializando
                'Se configura la barra de herramientas
                ConfigToolBar(False, True, False, False, False, False, False)
                'Se desactivan los controles de captura y herramientas
                ctrNombre.Enabled = False
                ctrContenido.Enabled = False
                ctrEditar.Enabled = False
                ctrActualizar.Enabled = False
                ctrListado.Enabled = False
                'Se limpia el contenido de los controles de captura
                ctrNombre.Text = MensajeVacío
                ctrContenido.Text = MensajeVacío
                'Se limpia el listado
                ctrListado.Items.Clear()
                'Se desmacará que no hay cambios en el catálogo
                Modificado = False
            Case FormularioAcciónEnum.Modificando
                'Se configura la barra de herramientas
                ConfigToolBar(CanEdit, True, False, False, False, False, False)
                'Se activan los controles de captura y herramientas
                ctrNombre.Enabled = True
                ctrContenido.Enabled = True
                ctrEditar.Enabled = True
                ctrActualizar.Enabled = True
                ctrListado.Enabled = True
            Case FormularioAcciónEnum.Mostrando
                'Se configura la barra de herramientas
                ConfigToolBar(False, True, False, False, False, False, False)
                For Each objRegistro As Database.Módulos.Comunes.Mensajes.Registro In objColección
                    'Se agrega el objeto al listview
                    CrearListViewItem(objRegistro)
                Next

                If ctrListado.Items.Count > 0 Then
                    'Se coloca el enfoque dentro del listview
                    ctrListado.Items(0).Selected = True
                    'Se cargan los datos del objeto seleccionado
                    ctrListado_SelectedIndexChanged(ctrListado, EventArgs.Empty)
                    'Se hace visible el elemento seleccionado
                    ctrListado.SelectedItems(0).EnsureVisible()
                    'Se pone el enfoque dentro del listview
                    ctrListado.SelectedItems(0).Focused = True
                End If

                'Se desmarcará que no hay cambios en el catálogo
                Modificado = False
        End Select
    End Sub

    ''' <summary>
    ''' Only three values are given for six columns, so Contenido lands in the third column, which
    ''' has zero width and stays hidden; the Tag keeps the record that the selection and update
    ''' handlers read back.
    ''' </summary>
    Private Function CrearListViewItem(ByVal objRegistro As Database.Módulos.Comunes.Mensajes.Registro) As ListViewItem
        Dim viItem As ListViewItem = Nothing
        Dim arrSubItems() As String = Nothing

        'Se crean los sub items que se mostrarán
        arrSubItems = {objRegistro.Código, objRegistro.Nombre, objRegistro.Contenido}

        'Se crea el elemento a desplegar
        viItem = New ListViewItem(arrSubItems)
        'Se valorizan sus propiedades adicionales
        viItem.Tag = objRegistro

        'Se agrega el objeto al listview
        ctrListado.Items.Add(viItem)

        Return viItem
    End Function

    ''' <summary>
    ''' Works on the selected item, so a selection must exist.
    ''' </summary>
    Private Sub ActualizarListViewItem(ByVal objRegistro As Database.Módulos.Comunes.Mensajes.Registro)
        With ctrListado.SelectedItems(0)
            'Se valorizan sus propiedades
            .Tag = objRegistro
            'Se ponen los valores arreglados
            .Text = objRegistro.Código
            .SubItems.Item(1).Text = objRegistro.Nombre
        End With
    End Sub

    ''' <summary>
    ''' Column widths are locked so the zero-width columns set in the designer stay hidden and the
    ''' user cannot drag them open.
    ''' </summary>
    Private Sub ctrNombre_ListViewColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ctrListado.ColumnWidthChanging

        e.Cancel = True
        e.NewWidth = ctrListado.Columns(e.ColumnIndex).Width

    End Sub

    ''' <summary>
    ''' Loading a record into the fields raises TextChanged, which sets Modificado, so the flag is
    ''' saved here and put back at the end to keep a mere selection from counting as a change.
    ''' </summary>
    Private Sub ctrListado_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrListado.SelectedIndexChanged
        Dim blnModificado As Boolean

        'Se verifica quehay un item seleccionado
        blnModificado = Modificado
        If ctrListado.SelectedItems.Count = 0 Then
            'Se limpian los datos del registro seleccionado
            ctrCódigo.Text = MensajeSeleccione
            ctrNombre.Text = MensajeVacío
            ctrContenido.Text = MensajeVacío
            'Se desactivan los controles de captura y herramientas
            ctrNombre.Enabled = False
            ctrContenido.Enabled = False
            ctrEditar.Enabled = False
            ctrActualizar.Enabled = False
        Else
            With DirectCast(ctrListado.SelectedItems(0).Tag, Database.Módulos.Comunes.Mensajes.Registro)
                'Se valorizan las propiedades
                ctrCódigo.Text = .Código & MensajeSufijoParaCódigo
                ctrNombre.Text = .Nombre
                ctrContenido.Text = .Contenido
            End With

            'Se activan los controles de captura y herramientas
            ctrNombre.Enabled = True
            ctrContenido.Enabled = True
            ctrEditar.Enabled = True
            ctrActualizar.Enabled = True
        End If
        Modificado = blnModificado
    End Sub

    Private Sub Mensajes_DatabaseActionChanged() Handles Me.DatabaseActionChanged
        'No hay que hacer nada, compatibilidacon CatalogForm
    End Sub

    Private Sub ctrToolBar_ToolBarItemActionChange(ByVal Operación As String) Handles Me.ToolBarItemActionChange
        'No hay que hacer nada, compatibilidacon CatalogForm
    End Sub

    ''' <summary>
    ''' The footer buttons follow the toolbar Save and Close items; the other items are only enabled
    ''' when visible, and the designer hides them all, so they stay disabled.
    ''' </summary>
    Private Sub ConfigToolBar(Optional ByVal Guardar As Boolean = True, Optional ByVal Cerrar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True, _
                              Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)

        'Se configuran las herramientas
        ctrToolItemSave.Enabled = Guardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible, Nuevo, False)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible, Editar, False)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible, Eliminar, False)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible, Buscar, False)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible, Imprimir, False)

    End Sub

    ''' <summary>
    ''' Only TextBoxX and PasswordTextBoxX senders get the counter, e.g. 7 characters in ctrNombre
    ''' show "7", the message, then "25".
    ''' </summary>
    Private Sub ctrControlGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNombre.GotFocus, ctrContenido.GotFocus
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & MensajeSuperiorMaxLengthTextBoxEditBasic & FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub ctrControlLostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNombre.LostFocus, _
        ctrContenido.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ctrControlTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNombre.TextChanged, _
        ctrContenido.TextChanged
        If Not sender.Enabled Then
            Exit Sub
        End If

        'Se marcó que se capturá nueva información
        Modificado = True
        'Se valida si se inserta el conteo del texto capturado
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & MensajeSuperiorMaxLengthTextBoxEditBasic & FormatNumber(sender.MaxLength, 0)
        End If

        ChangeNotificación(MensajeCambiahechos)

        'Se verifica el estado del botón de guardar
        CanSave = (CanEdit AndAlso FormularioAcción = FormularioAcciónEnum.Modificando)
        ctrGuardar.Enabled = CanSave
    End Sub

    ''' <summary>
    ''' Copies the fields into the selected record, then moves to the next item, or back to the
    ''' first one when it was the last or the name is empty. A selection is required, which holds
    ''' because the button is disabled when none exists.
    ''' </summary>
    Private Sub ctrActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrActualizar.Click
        Dim objRegistro As Database.Módulos.Comunes.Mensajes.Registro

        objRegistro = CType(ctrListado.SelectedItems(0).Tag, Database.Módulos.Comunes.Mensajes.Registro)
        ' A change only to Contenido leaves Modificado as the text handlers set it.
        If objRegistro.Nombre <> ctrNombre.Text Then
            'Se marc´que hubo un cambio en el nombre
            'por lo que hay que volver a ordenar el
            'catalogo por nombre
            Modificado = True
        End If
        'Se actualizan los datos
        objRegistro.Nombre = ctrNombre.Text
        objRegistro.Contenido = ctrContenido.Text
        'Se actualiza el listview
        ActualizarListViewItem(objRegistro)


        'Se selecciona el siguente item
        If ctrListado.SelectedIndices(0) = ctrListado.Items.Count - 1 OrElse _
            objRegistro.Nombre = MensajeVacío Then
            'Es el último registro, por lo que se regresa al primero
            ctrListado.Items(0).Selected = True
        Else
            'Se salta al siguente registo
            ctrListado.Items(ctrListado.SelectedIndices(0) + 1).Selected = True
        End If

        'Se hace visible el elemento seleccionado
        ctrListado.SelectedItems(0).EnsureVisible()
        'Se pone el enfoque dentro del listview
        ctrListado.SelectedItems(0).Focused = True

        'Se pone el enfoque en el listado
        ctrListado.Focus()
    End Sub

    ''' <summary>
    ''' Handles Guardar, Cancelar and Editar; sender is compared by reference to choose the action.
    ''' </summary>
    Private Sub ctrControlButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click, _
        ctrEditar.Click
        Dim objArgumentos As Argumentos

        If Not sender.Enabled Then
            Exit Sub
        End If

        'Acciones del catálogo
        Select Case True
            ' The selected record is updated first so that edits still sitting in the fields go
            ' into the collection before it is written.
            Case sender Is ctrGuardar
                'Se actualiza el elemento del catálogo
                ctrActualizar.PerformClick()

                'Se bloquean todos los controles
                BloquearControles(True)
                'Se despliega el control de progreso
                ChangeProgresoControl(True, True)
                'Se notifica de la operación en curso
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                'Pendiente para que se desplieguen todos los controles
                Refresh()
                'Se comienza con la grabación del catálogo
                objArgumentos = New Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación}
                If Not ctrBackgroundWorker.IsBusy Then
                    ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                End If
            Case sender Is ctrCancelar
                ' Setting DialogResult closes the dialog, so FormClosing still asks about unsaved
                ' changes.
                DialogResult = Windows.Forms.DialogResult.Cancel
            Case sender Is ctrEditar
                Cursor = Cursors.WaitCursor
                ' The editor gets a template record with the current content; only a Yes result
                ' replaces ctrContenido, and that change raises TextChanged and marks the
                ' catalogue as modified.
                With New Formularios.Utilerías.WhatsAppTemplatesEditor
                    'Se le pasa el TipoEdición con Plantillas, esto 
                    'para activar la lógica de Activo y Nombre Plantilla
                    .TipoEdición = Formularios.Utilerías.WhatsAppTemplatesEditor.TipoEdiciónEnum.Mensajes

                    'Se asignan los valores de la lámina
                    .objRegistro = New Database.Módulos.Comunes.Plantillas.Registro With {
                        .Código = TipoPlantillasEnum.Template,
                        .Contenido = ctrContenido.Text
                    }
                    .Parámetros = Parámetros
                    .DatabaseAcción = DatabaseAcciónEnum.Modificando
                    .CódigoPlantilla = TipoPlantillasEnum.Template
                    .NombreReferencia = ctrNombre.Text

                    'Se visualiza la ventana
                    If .ShowDialog(Me) = DialogResult.Yes Then
                        'Se actualizan los valores seleccionados
                        ctrContenido.Text = .objRegistro.Contenido
                    End If

                    'Se libera el formulario
                    .Dispose()
                End With

                ' Focus goes to Actualizar so the new content can be applied to the selected
                ' record.
                ctrActualizar.Focus()

                Cursor = Cursors.Default

        End Select
    End Sub

    ''' <summary>
    ''' Any exception is caught and carried in the arguments because reading e.Result in
    ''' RunWorkerCompleted would throw if DoWork had let one escape.
    ''' </summary>
    Private Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Parámetros As Argumentos

        'Se inicializan los parámetros
        Parámetros = e.Argument
        Try
            Select Case Parámetros.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Cargando información del catálogo
                    objColección = New Database.Módulos.Comunes.Mensajes.Colección
                    objColección.FillRecords(Nothing)
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    'Grabando la información del catálogo
                    objColección.UpdateRecords()
            End Select
            'Si se llega a este punto es porque la operación se ha realizado con éxito
            Parámetros.OperaciónCorrecta = True
            e.Result = Parámetros
        Catch ex As Exception
            'Se manda el error para que se batee en el proceso principal
            Parámetros.Excepción = ex
            Parámetros.HasExcepción = True
            Parámetros.OperaciónCorrecta = False
            e.Result = Parámetros
        End Try
    End Sub

    Private Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Parámetros As Argumentos

        'Se recuperan los parámetros
        Parámetros = e.Result
        If Parámetros.OperaciónCorrecta Then
            'Se desmarca que haya cambios pendientes
            Modificado = False

            'Se esconde la barra de progreso
            ChangeProgresoControl(False, True)
            'Se desbloquean los controles
            DesbloquearControles(True)

            Select Case Parámetros.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Se configura el formulario y las acciones que está realizando
                    FormularioAcción = FormularioAcciónEnum.Mostrando
                    ConfigForm()

                    'Se verifica si no hay que pasarlo a modo de edición del catálogo
                    If CanEdit AndAlso DatabaseAcción = DatabaseAcciónEnum.Modificando Then
                        'Se cambia la acción a editar
                        FormularioAcción = FormularioAcciónEnum.Modificando
                        'Se configura el formulario y las acciones que está realizando
                        ConfigForm()
                        'Se deja el catálogo sin modificaciones
                        Modificado = False
                        'Se coloca el enfoque dentro del listview
                        ctrListado.Focus()
                    End If

                    'Se notifica que se cargó el catálogo
                    ChangeNotificación(MensajeCambiahechos)
                    Cursor = Cursors.Default
                    Exit Sub
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    'Se actualizó el elemento en el catálogo
                    DialogResult = Windows.Forms.DialogResult.Yes
                    Exit Sub
            End Select
        ElseIf Parámetros.HasExcepción Then
            ' MySqlException and other failures unlock the form and are reported to the user.
            If TypeOf Parámetros.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación(MensajeCambiahechos)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                'Se batea el error con el usuario
                Módulos.Mensajes.ShowErrorMessage(DirectCast(Parámetros.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
            Else
                ChangeNotificación(MensajeCambiahechos)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(Parámetros.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
            End If
        End If

        ' Both successful cases leave with Exit Sub, so this runs only after a failure: a failed
        ' load closes the dialog, while a failed save keeps it open with the edits still in
        ' memory.
        If Parámetros.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación Then
            'Se pide que la forma cierre todas las instancias momentáneas
            DatabaseAcción = DatabaseAcciónEnum.Cerrando
            Close()
        End If
    End Sub

#End Region
End Class
End Namespace
