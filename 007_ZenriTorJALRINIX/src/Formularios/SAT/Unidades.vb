' Runs a Windows Forms screen for adding, editing or deleting unit records (Unidad.Registro)
' through a code field with a search button and a name field. Load works out which actions the
' user may perform, and Shown picks the active DatabaseAcción from those permissions. A search on
' the code either opens a catalog dialog or starts a background GetRegistro lookup.
' RunWorkerCompleted routes the result into RegistroChanged, which either loads the record for
' editing or asks to confirm its deletion. Saving and deleting also run on the background worker,
' which shares objRegistro with the UI. Every screen change sets FormularioAcción before calling
' CargarEstado, and a reset is always Desactivar followed by Inicializar.
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Funciones
Imports System.Threading
Imports System.ComponentModel
Imports ZenriTor.Core.Database

Imports Idiomas = ZenriTor.JALRINIX.Módulos.Idiomas
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports Aplicaciones = ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports Unidad = ZenriTor.JALRINIX.Database.Módulos.Sat.Unidad
Imports ProcesoFondo = ZenriTor.JALRINIX.Clases.BackgroundWorker

Namespace Formularios.SAT
''' <summary>
''' DatabaseAcción selects the database operation (add, edit, delete), while FormularioAcción
''' selects the screen stage that CargarEstado applies.
''' </summary>
Public Class Unidades

#Region "Propiedades"

    ''' <summary>
    ''' Current record, shared by the UI handlers and the background worker; Nothing means no record
    ''' is selected or loaded.
    ''' </summary>
    Public WithEvents objRegistro As Unidad.Registro
    ''' <summary>
    ''' Holds the ICONCOLOR style attribute of the code field, cast to Color when used, or Nothing
    ''' when the style has none; in that case icons keep their original colours.
    ''' </summary>
    Private objColorImagen As Object

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Builds the form and sets the initial search icon on the code field's button, tinted with the
    ''' style colour when one exists.
    ''' </summary>
    Public Sub New()
        objColorImagen = Nothing
        'Llamada necesaria para el diseñador.
        InitializeComponent()


        'Agregue cualquier inicialización después de la llamada a InitializeComponent().
        InicializaControles()

        'Aquí puede escribir el código para establecer los iconos y el color.
        ctrCódigo.ButtonCustom.Image = Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.SearchIcon, 12, 12)

        ' The colour is read once here and reused by CargarEstadoBúsqueda every time the icon is
        ' swapped.
        objColorImagen = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrCódigo), Idiomas.ICONCOLOR)
        If objColorImagen IsNot Nothing Then ctrCódigo.ButtonCustom.Image = Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objColorImagen, Color), True)


    End Sub

    ''' <summary>
    ''' Reads the user's action parameters for ClaveAutorizada, enables the toolbar accordingly and
    ''' leaves the screen in the cleared Desactivar stage until Shown picks an action.
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor

        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' A parameter's presence in the list removes the permission, so an empty list grants add,
        ' edit and delete.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ctrToolItemNew.Enabled = CanAddNew
        ctrToolItemEdit.Enabled = CanEdit
        ctrToolItemDelete.Enabled = CanDelete

        'Agregar los Controles a los cuales se les va a bloquear la entrada de datos
        ControlesABloquear.Add(ctrToolBar)
        ' These containers are the ones BloquearControles locks while the background worker runs.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ' Starts from Desactivar so the fields are empty and disabled before any action is chosen.
        FormularioAcción = FormularioAcciónEnum.Desactivar
        CargarEstado()

        Show()
        Refresh()
    End Sub

    ''' <summary>
    ''' Resolves which action the screen starts in, keeping the incoming action when it is permitted
    ''' and otherwise falling back in a fixed priority order.
    ''' </summary>
    Private Sub FormShown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        'Colocar aquí el código necesario para inicializar el dialogo
        Cursor = Cursors.WaitCursor
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()

        Select Case DatabaseAcción
            ' With no action yet, the order is add, then edit, then delete; if none is permitted
            ' the action stays Inactivo.
            Case DatabaseAcciónEnum.Inactivo

                Select Case True
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select

            ' Resetting to Inactivo first means the action ends up Inactivo when no case matches.
            Case DatabaseAcciónEnum.Agregar

                DatabaseAcción = DatabaseAcciónEnum.Inactivo
                Select Case True
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select

            ' Editing falls back to delete before add; for example Editar with CanEdit False and
            ' CanDelete True becomes Eliminar.
            Case DatabaseAcciónEnum.Editar

                DatabaseAcción = DatabaseAcciónEnum.Inactivo
                Select Case True
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregar
                End Select

            ' Delete falls back to add, then edit.
            Case DatabaseAcciónEnum.Eliminar

                DatabaseAcción = DatabaseAcciónEnum.Inactivo
                Select Case True
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                End Select

            ' Imprimir is left unchanged.
            Case DatabaseAcciónEnum.Imprimir

        End Select


        ' Only an active action prepares the search icon and opens the code field; otherwise the
        ' code field stays disabled and nothing can be searched.
        If DatabaseAcción <> DatabaseAcciónEnum.Inactivo Then


            CargarEstadoBúsqueda()

            FormularioAcción = FormularioAcciónEnum.Inicializar
            CargarEstado()
        Else
            ctrCódigo.Enabled = False
        End If

        ChangeNotificación(Idiomas.MENSAJEINICIOMODULO)
        Cursor = Cursors.Default

        If ctrCódigo.Enabled Then
            ctrCódigo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Swallows Enter so it does not produce a keystroke; both control branches are currently
    ''' empty.
    ''' </summary>
    Private Sub FormKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyBase.KeyPress
        Select Case e.KeyChar
            Case Convert.ToChar(Keys.Enter)
                e.Handled = True

                Select Case True
                    Case ActiveControl Is ctrCódigo

                    Case ActiveControl Is ctrNombre

                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Blocks closing while the worker runs, asks before discarding edits, and turns a close
    ''' request during an operation into a return to the blank search stage.
    ''' </summary>
    Private Sub FormCerrando(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        'Validar que el hilo no este ocupado para poder cerrar la pantalla
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        If DatabaseAcción <> DatabaseAcciónEnum.Inactivo Then
            ' The prompt appears only after work has started, because Inicializar is the blank
            ' stage where Modificado is reset to False.
            If Modificado AndAlso FormularioAcción <> FormularioAcciónEnum.Inicializar Then
                Select Case Mensajes.ShowNotSaveMessage(Me, Idiomas.ESCERRARVENTANA, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2).Resultado
                    Case DialogResult.Yes 'Click Si

                    Case Else 'Click No
                        e.Cancel = True
                        Exit Sub
                End Select
            End If


            ' Outside Inicializar, the close is cancelled and the form is reset, so the first
            ' close returns to the search stage and a second close from there really closes the
            ' form.
            If FormularioAcción <> FormularioAcciónEnum.Inicializar Then
                FormularioAcción = FormularioAcciónEnum.Desactivar
                CargarEstado()

                FormularioAcción = FormularioAcciónEnum.Inicializar
                CargarEstado()

                ctrCódigo.Focus()
                e.Cancel = True


                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Carga la información dependiendo de la acción actual
    ''' </summary>
    Private Sub CargarEstado()
        ' Desactivar clears everything, Inicializar enables only the code field, Consultar locks
        ' the code and opens the name for editing, and CargarInformación copies objRegistro into
        ' the locked fields.
        Select Case FormularioAcción
            Case FormularioAcciónEnum.Desactivar
                ' Button arguments are save, close, add, edit, delete, search and print, in that
                ' order; only close stays enabled.
                CargarEstadoBotones(False, True, False, False, False, False, False)
                objRegistro = Nothing
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False
                ctrCódigo.Text = Constantes.ValorVacío
                ctrNombre.Text = Constantes.ValorVacío
                ' _TextChanged is called by hand to refresh the character counter and CanSave
                ' after the programmatic text change.
                _TextChanged(ctrCódigo, EventArgs.Empty)
                ' Reset after _TextChanged, which can set Modificado to True.
                Modificado = False
            Case FormularioAcciónEnum.Inicializar
                Dim puedeBuscar As Boolean

                ' Searching from the toolbar makes sense only for edit or delete, which look up an
                ' existing record.
                puedeBuscar = Me.CanSearch AndAlso (DatabaseAcción = DatabaseAcciónEnum.Editar OrElse
                                              DatabaseAcción = DatabaseAcciónEnum.Eliminar)

                CargarEstadoBotones(False, True, CanAddNew, CanEdit, CanDelete, puedeBuscar, False)

                ctrCódigo.Enabled = True
                ctrNombre.Enabled = False
                _TextChanged(ctrCódigo, EventArgs.Empty)
                Modificado = False
            Case FormularioAcciónEnum.Consultar
                ' Save starts enabled only when saving is allowed and the name is not blank, e.g.
                ' a name of "  " disables it.
                CargarEstadoBotones(CanSave AndAlso ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)

                ctrCódigo.Enabled = False
                ctrNombre.Enabled = True
                _TextChanged(ctrNombre, EventArgs.Empty)
                Modificado = False
            Case FormularioAcciónEnum.CargarInformación
                CargarEstadoBotones(False, True, False, False, False, False, False)
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False

                ' Requires objRegistro to be set; RegistroChanged assigns it before selecting this
                ' stage.
                With objRegistro
                    ctrCódigo.Text = .Código
                    ctrNombre.Text = .Nombre
                End With

                _TextChanged(ctrCódigo, EventArgs.Empty)
                Modificado = False
        End Select
    End Sub

    ''' <summary>
    ''' Swaps the code field's button icon whenever the action changes: a plain search icon for add
    ''' and a delete-search icon for edit and delete; other actions keep the current icon.
    ''' </summary>
    Private Sub CargarEstadoBúsqueda() Handles MyBase.DatabaseActionChanged
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Agregar
                ctrCódigo.ButtonCustom.Image = Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.SearchIcon, 12, 12)
                ' The icon is first resized to 12 by 12 and then recoloured with the stored style
                ' colour.
                If objColorImagen IsNot Nothing Then ctrCódigo.ButtonCustom.Image = Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objColorImagen, Color), True)

            Case DatabaseAcciónEnum.Editar
                ctrCódigo.ButtonCustom.Image = Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.delete_search_icon, 12, 12)
                If objColorImagen IsNot Nothing Then ctrCódigo.ButtonCustom.Image = Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objColorImagen, Color), True)

            Case DatabaseAcciónEnum.Eliminar
                ctrCódigo.ButtonCustom.Image = Imágenes.Resize(Global.ZenriTor.JALRINIX.My.Resources.delete_search_icon, 12, 12)
                If objColorImagen IsNot Nothing Then ctrCódigo.ButtonCustom.Image = Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objColorImagen, Color), True)

        End Select
    End Sub

    Private Sub ToolBarActionChange(ByVal acción As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Enables the toolbar items and their matching bottom buttons; a hidden toolbar item always
    ''' stays disabled whatever argument is passed.
    ''' </summary>
    Private Sub CargarEstadoBotones(Optional ByVal save As Boolean = True, Optional ByVal close As Boolean = True, Optional ByVal addNew As Boolean = True, Optional ByVal edit As Boolean = True, Optional ByVal delete As Boolean = True, Optional ByVal serch As Boolean = True, Optional ByVal print As Boolean = True)
        'Nuevo Guardar Editar Eliminar Búsqueda Impresión Cerrar
        ctrToolItemSave.Enabled = save
        ' The Guardar button mirrors the toolbar Save item, and Cancelar mirrors Close.
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = close
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = ctrToolItemNew.Visible AndAlso addNew
        ctrToolItemEdit.Enabled = ctrToolItemEdit.Visible AndAlso edit
        ctrToolItemDelete.Enabled = ctrToolItemDelete.Visible AndAlso delete
        ctrToolItemSearch.Enabled = ctrToolItemSearch.Visible AndAlso serch
        ctrToolItemPrint.Enabled = ctrToolItemPrint.Visible AndAlso print
    End Sub

    Private Sub _ctrCódigo_EsperandoSelección(ByVal sender As Object) Handles ctrCódigo.EsperandoSelección
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Receives the record chosen in the code field, from the catalog dialog, a single exact match
    ''' or the multiple-results list, and applies it to the current action.
    ''' </summary>
    Private Sub _ctrCódigo_RegistroChanged(ByVal sender As Object, ByVal registro As Object) Handles ctrCódigo.RegistroChanged
        objRegistro = CType(registro, Unidad.Registro)

        ' A cleared selection only restores the idle message and focus.
        If objRegistro Is Nothing Then
            ChangeNotificación(Idiomas.MENSAJEINICIOMODULO)
            If ctrCódigo.Enabled Then
                ctrCódigo.Focus()
            End If
        Else
            'Determinar que acción estamos realizando

            Select Case DatabaseAcción
                ' Edit first shows the record read-only, then opens the name field so it can be
                ' changed while the code stays locked.
                Case DatabaseAcciónEnum.Editar
                    FormularioAcción = FormularioAcciónEnum.CargarInformación
                    CargarEstado()

                    ' objRegistro again holds the selected record before the next stage uses it.
                    objRegistro = CType(registro, Unidad.Registro)

                    FormularioAcción = FormularioAcciónEnum.Consultar
                    CargarEstado()
                    ctrNombre.Focus()
                ' Delete shows the record and asks for confirmation; Yes starts the background
                ' delete, and No clears the selection and resets to the search stage.
                Case DatabaseAcciónEnum.Eliminar
                    'Aqui tenemos que perguntar si esta seguro de eliminar el registro
                    FormularioAcción = FormularioAcciónEnum.CargarInformación
                    CargarEstado()

                    objRegistro = CType(registro, Unidad.Registro)

                    With Mensajes.ShowEliminarRegistro(objRegistro, Me)

                        If .Resultado = DialogResult.Yes Then
                            BloquearControles(True)

                            'Ponemos al programa como ocupado
                            ChangeProgresoControl(True)
                            ChangeNotificación(Constantes.MensajeEliminandoInformación)
                            Refresh()

                            Dim objArgumentos As ProcesoFondo.Argumentos

                            objArgumentos = New ProcesoFondo.Argumentos With {.Operación = ProcesoFondo.OperacionesEnum.EliminandoInformación}

                            'Validación extra para ver si el hilo está ocupado
                            If Not ctrBackgroundWorker.IsBusy Then
                                ' The worker's completion handler closes the form after any delete
                                ' attempt.
                                ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                            End If
                        Else
                            ctrCódigo.RegistroSeleccionado = Nothing
                            FormularioAcción = FormularioAcciónEnum.Desactivar
                            CargarEstado()

                            FormularioAcción = FormularioAcciónEnum.Inicializar
                            CargarEstado()

                            ctrCódigo.Focus()
                        End If
                    End With
            End Select

        End If
    End Sub

    ''' <summary>
    ''' A search started from the keyboard follows the same path as clicking the button.
    ''' </summary>
    Private Sub _ctrCódigo_IniciarBúsqueda(ByVal sender As Object) Handles ctrCódigo.IniciarBúsqueda
        ctrCódigo.PerformButtonCustomClick()
    End Sub

    ''' <summary>
    ''' Decides how to search from the action and the code text: blank code in edit or delete opens
    ''' the catalog dialog, and any other text runs a background GetRegistro lookup.
    ''' </summary>
    Private Sub _ctrCódigo_ButtonCustomClick(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.ButtonCustomClick
        Dim objArgumentos As ProcesoFondo.Argumentos

        If ctrCódigo.ButtonCustom.Enabled Then
            ' Add mode with a blank code does nothing, because a new record needs a code to check.
            If DatabaseAcción <> DatabaseAcciónEnum.Agregar OrElse ctrCódigo.Text.Trim.Length <> 0 Then
                If DatabaseAcción <> DatabaseAcciónEnum.Agregar AndAlso ctrCódigo.Text.Trim.Length = 0 Then
                    ' The catalog dialog runs synchronously, and a chosen record goes through the
                    ' same RegistroChanged path as a typed match.
                    objRegistro = CType(Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.SATUNI, ModificadoresSqlEnum.Todos, Idiomas.CATÁLOGOBUSCAR, 0, Constantes.ValorVacío), Unidad.Registro)

                    If objRegistro IsNot Nothing Then
                        ctrCódigo.RegistroSeleccionado = objRegistro
                        _ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                    End If
                Else
                    BloquearControles(True)

                    ChangeProgresoControl(True)
                    ChangeNotificación(Constantes.MensajeBuscandoInformación)
                    Refresh()

                    objArgumentos = New ProcesoFondo.Argumentos()

                    ' In this branch add mode only arrives with a non-blank code, so the lookup
                    ' operation is set.
                    If DatabaseAcción <> DatabaseAcciónEnum.Agregar OrElse ctrCódigo.Text.Length <> 0 Then
                        objArgumentos = New ProcesoFondo.Argumentos() With {.Operación = ProcesoFondo.OperacionesEnum.GetRegistro}
                    End If

                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a counter for the focused text box, e.g. 5 characters with MaxLength 10 reads "5
    ''' Caracteres / 10".
    ''' </summary>
    Private Sub GotFocusControl(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.GotFocus, ctrNombre.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " Caracteres / " & FormatNumber(sender.MaxLength, 0)

            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ' RecalcLayout reflows the status bar so the panel that has just been shown or
                ' hidden takes or frees its space.
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub LostFocusControl(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.LostFocus, ctrNombre.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the counter, the dirty flag and whether saving is allowed; it does all of this
    ''' only when the sender's CargandoInformación property is True.
    ''' </summary>
    Private Sub _TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCódigo.TextChanged, ctrNombre.TextChanged
        If sender.CargandoInformación Then
            Modificado = True

            'Contador de Caracters
            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " Caracteres / " & FormatNumber(sender.MaxLength, 0)

            'Mensaje de Modificado
            ChangeNotificación(Idiomas.MENSAJEINICIOMODULO)

            ' Saving is allowed only in the Consultar stage and only when the trimmed name is not
            ' empty.
            CanSave = FormularioAcción = FormularioAcciónEnum.Consultar
            CanSave = CanSave AndAlso ctrNombre.Text.Trim <> Constantes.ValorVacío

            ctrGuardar.Enabled = CanSave
        End If
    End Sub

    ''' <summary>
    ''' Handles the bottom buttons; Guardar fills objRegistro from the fields and saves it on the
    ''' worker, and Cancelar sets a Cancel dialog result.
    ''' </summary>
    Private Sub _ctrToolBar_ItemClick(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ctrCancelar.Click, ctrGuardar.Click

        If sender.Enabled Then
            Select Case True
                Case sender Is Me.ctrGuardar

                    BloquearControles(True)

                    'Ponemos al programa como ocupado
                    ChangeProgresoControl(True)
                    ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Refresh()

                    ' In add mode no record exists yet, so one is created with the trimmed code;
                    ' an edited record keeps its loaded code.
                    If objRegistro Is Nothing Then
                        objRegistro = New Unidad.Registro()
                        objRegistro.Código = ctrCódigo.Text.Trim
                    End If

                    ' The name is stored as typed, without trimming.
                    objRegistro.Nombre = ctrNombre.Text

                    Dim objArgumentos As ProcesoFondo.Argumentos

                    objArgumentos = New ProcesoFondo.Argumentos With {.Operación = ProcesoFondo.OperacionesEnum.GrabandoInformación}

                    'Validación extra para ver si el hilo está ocupado
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    End If

                Case sender Is Me.ctrCancelar
                    ' Setting DialogResult closes a modally shown form, which still passes through
                    ' FormCerrando.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End Select
        End If
    End Sub

#Region "Eventos Thread"

    ''' <summary>
    ''' Evento que realiza las acciones en base a temporales para mostrar la información proveniente de la base de datos.
    ''' Este método tiene que cachar las operaciones hacia la base de datos.
    ''' Grabar, Actualizar, Eliminar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' Runs on the worker thread and reports back only through the Argumentos object in
        ' e.Result, so exceptions are captured rather than thrown.
        Dim objArgumentos As ProcesoFondo.Argumentos

        objArgumentos = DirectCast(e.Argument, ProcesoFondo.Argumentos)

        Try
            Select Case objArgumentos.Operación 'Se sabe que operación se va a realizar
                Case ProcesoFondo.OperacionesEnum.GetRegistro
                    ' With an empty code the collection is loaded without filter parameters.
                    If ctrCódigo.Text.Length = 0 Then
                        objArgumentos.Resultado = New Unidad.Colección()
                        objArgumentos.Resultado.AddKnownType()
                    ElseIf DatabaseAcción = DatabaseAcciónEnum.Agregar Then
                        ' Add mode checks for an exact, parameterised match on the trimmed code to
                        ' detect a duplicate.
                        objArgumentos.Resultado = New Unidad.Colección()
                        objArgumentos.Resultado.AddKnownType(New Parámetros() With {.Where = Constantes.CampoCódigo & "=@Código", .Valores = New Dictionary(Of String, Object) From {{"@Código", ctrCódigo.Text.Trim}}})
                    Else
                        ' Edit and delete search for the text as a substring of either code or
                        ' name, escaped with MySqlHelper.EscapeString and ordered by name; typing
                        ' kg yields the pattern '%kg%' for both columns.
                        objArgumentos.Resultado = New Unidad.Colección()
                        objArgumentos.Resultado.AddKnownType(New Parámetros() With {.Where = (Constantes.CampoCódigo & "LIKE '%" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) & "%' OR " &
                                                                                              Constantes.CampoNombre & "LIKE '%" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) & "%'"), .OrderBy = Constantes.CampoNombre})
                    End If

                Case ProcesoFondo.OperacionesEnum.GrabandoInformación
                    ' Add inserts and Edit updates; any other action saves nothing but still
                    ' reports success.
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Agregar
                            objRegistro.AddRecord()
                        Case DatabaseAcciónEnum.Editar
                            objRegistro.UpdateRecord()

                    End Select
                Case ProcesoFondo.OperacionesEnum.EliminandoInformación
                    objRegistro.DeleteRecord()
            End Select
            ' Reached only when the selected operation finished without throwing.
            objArgumentos.OperaciónCorrecta = True
            e.Result = objArgumentos
        Catch ex As Exception
            ' The exception travels back in the arguments so the completion handler can choose
            ' which message to show.
            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos
        End Try
    End Sub

    ''' <summary>
    ''' Evento que captura la información proveniente del proceso en 2do plano
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Runs on the UI thread, unlocks the screen and routes the worker's result by operation
        ' and action, or shows an error message.
        Dim objArgumentos As ProcesoFondo.Argumentos

        objArgumentos = DirectCast(e.Result, ProcesoFondo.Argumentos)
        'Realizar la lógica de asignación de datos al formulario
        If objArgumentos.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False)

            DesbloquearControles()


            Select Case objArgumentos.Operación
                ' After a save the form resets to the blank search stage, ready for the next code.
                Case ProcesoFondo.OperacionesEnum.GrabandoInformación 'Se grabo el registro
                    FormularioAcción = FormularioAcciónEnum.Desactivar
                    CargarEstado()

                    FormularioAcción = FormularioAcciónEnum.Inicializar
                    CargarEstado()

                    ChangeNotificación(Idiomas.MENSAJEINICIOMODULO)
                    Cursor = Cursors.Default
                    ctrCódigo.Focus()
                Case ProcesoFondo.OperacionesEnum.EliminandoInformación  'Se elimino el registro 
                    FormularioAcción = FormularioAcciónEnum.Desactivar
                    CargarEstado()

                    FormularioAcción = FormularioAcciónEnum.Inicializar
                    CargarEstado()

                    ChangeNotificación(Idiomas.MENSAJEINICIOMODULO)
                    Cursor = Cursors.Default
                    ctrCódigo.Focus()
                Case ProcesoFondo.OperacionesEnum.GetRegistro

                    Select Case DatabaseAcción
                        ' Add mode proceeds only when no record has the code; any match shows the
                        ' already-exists message and resets.
                        Case DatabaseAcciónEnum.Agregar
                            If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Cuenta = 0 Then
                                ' Consultar locks the typed code and opens the name for entry.
                                FormularioAcción = FormularioAcciónEnum.Consultar
                                CargarEstado()

                                ChangeNotificación(Idiomas.MENSAJEINICIOMODULO)
                                Cursor = Cursors.Default
                                ctrNombre.Focus()
                            Else
                                'Mandamos la información del resultado 
                                Mensajes.ShowRegistroYaExiste(Constantes.Código, Me)


                                FormularioAcción = FormularioAcciónEnum.Desactivar
                                CargarEstado()

                                FormularioAcción = FormularioAcciónEnum.Inicializar
                                CargarEstado()

                                ChangeNotificación(Idiomas.MENSAJEINICIOMODULO)
                                Cursor = Cursors.Default
                                ctrCódigo.Focus()
                            End If

                        Case DatabaseAcciónEnum.Editar
                            ' A typed code that matches nothing reports the record as missing;
                            ' exactly one result whose code equals the typed text exactly is
                            ' selected directly; anything else opens the results list to choose
                            ' from.
                            If ctrCódigo.Text.Length > 0 Then
                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Cuenta = 0 Then
                                    'No se encontro información 
                                    Mensajes.ShowRegistroNoExiste(Constantes.Código, Me)


                                    FormularioAcción = FormularioAcciónEnum.Desactivar
                                    CargarEstado()

                                    FormularioAcción = FormularioAcciónEnum.Inicializar
                                    CargarEstado()

                                    ChangeNotificación(Idiomas.MENSAJEINICIOMODULO)
                                    Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                ElseIf Not objArgumentos.Resultado Is Nothing AndAlso objArgumentos.Resultado.Cuenta = 1 AndAlso objArgumentos.Resultado(0).Código = ctrCódigo.Text Then
                                    'Existe solo un registro con ese código
                                    ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                    _ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                Else
                                    'Existen más de un registro
                                    ctrCódigo.DesplegarMultiplesResultados(objArgumentos.Resultado, {Constantes.Código, Constantes.Nombre}, {100, 300})
                                End If
                            Else
                                'Aqui imprimimos el dataset 
                                If Not objArgumentos.Resultado Is Nothing Then
                                    'Y muestra los resultados, haya 0, 1, 2 o más de resultados
                                    ctrCódigo.DesplegarMultiplesResultados(objArgumentos.Resultado, {Constantes.Código, Constantes.Nombre}, {100, 300})
                                End If
                            End If
                        Case DatabaseAcciónEnum.Eliminar
                            ' Delete follows the same matching rules as edit, and the selection
                            ' leads to the confirmation in RegistroChanged.
                            If ctrCódigo.Text.Length > 0 Then
                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Cuenta = 0 Then
                                    'No se econtro información 
                                    Mensajes.ShowRegistroNoExiste(Constantes.Código, Me)


                                    FormularioAcción = FormularioAcciónEnum.Desactivar
                                    CargarEstado()

                                    FormularioAcción = FormularioAcciónEnum.Inicializar
                                    CargarEstado()

                                    ChangeNotificación(Idiomas.MENSAJEINICIOMODULO)
                                    Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                ElseIf Not objArgumentos.Resultado Is Nothing AndAlso objArgumentos.Resultado.Cuenta = 1 AndAlso objArgumentos.Resultado(0).Código = ctrCódigo.Text Then
                                    'Existe solo un registro con ese Codigo 
                                    ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                    _ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                Else
                                    'Existen más de un registro
                                    ctrCódigo.DesplegarMultiplesResultados(objArgumentos.Resultado, {Constantes.Código, Constantes.Nombre}, {100, 300})
                                End If
                            Else
                                ctrCódigo.DesplegarMultiplesResultados(objArgumentos.Resultado, {Constantes.Código, Constantes.Nombre}, {100, 300})
                            End If
                    End Select
            End Select
        ElseIf objArgumentos.HasExcepción Then
            '¿Qué tipo de Excepción fue generada?
            'Existen 3 casos de excepción:
            '1. Una excepción conocida (Reglas de Negocio de la Transacción)
            '2. Una excepción del Manejador de Base de Datos
            '3. Una excepción desconocida generada por alguna rutina fuera de nuestro control

            If TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                ChangeNotificación(Idiomas.MENSAJEINICIOMODULO)
                ChangeProgresoControl(False)
                DesbloquearControles()

                Me.Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
            Else
                ChangeProgresoControl(False)
                DesbloquearControles()

                ChangeNotificación(Idiomas.MENSAJEINICIOMODULO)
                Me.Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
            End If

        End If

        ' After any delete attempt, successful or failed, the action becomes Inactivo so
        ' FormCerrando lets the form close instead of resetting it.
        If objArgumentos.Operación = ProcesoFondo.OperacionesEnum.EliminandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.Inactivo

            Close()
        End If
    End Sub


#End Region

#End Region

End Class
End Namespace
