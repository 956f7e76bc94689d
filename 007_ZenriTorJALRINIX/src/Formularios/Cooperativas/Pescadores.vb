Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports DevComponents.Editors
Imports ZenriTor.Core.Forms.Controles
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.Core.Database
Imports ZenriTor.Core
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Cooperativas.Pescadores
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes


Namespace Formularios.Cooperativas
''' <summary>
''' The form has no saved-state fields of its own besides objRegistro and the style value, so every
''' handler reads and writes the shared mode properties (FormularioAcción, DatabaseAcción), the
''' permission flags (CanAddNew, CanEdit, CanDelete, CanSearch, CanSave) and Modificado. A handler
''' that changes one of them is expected to call ActualizaControles or the TextChanged handler, so
''' that the controls follow the new state.
''' </summary>
Public Class Pescadores
    Inherits CatalogForm

#Region "Propiedades"

    ''' <summary>
    ''' The record being worked on. Selecting a code sets it, the save click creates it when it is
    ''' Nothing, and Inicializando clears it. The worker reads it for AddRecord, UpdateRecord and
    ''' DeleteRecord, so it must be set before a save or delete starts.
    ''' </summary>
    Public WithEvents objRegistro As Registro

    '' <summary>
    '' La variable mantiene los valores de los estilos que se van a utilizar
    '' en éste formulario
    '' </summary>
    Dim EstiloColorSymbolEstandarStatic As Object = Nothing

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Prepares the three lookup buttons. The code button starts with the search icon, and the
    ''' client and provider buttons with the guardar icon, all 12 by 12. When the current style
    ''' defines a symbol color, all three are recolored with it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' The designer controls must exist before any of the lines below touch ctrCódigo,
        ' ctrCliente or ctrProveedor.
        Me.InitializeComponent()

        Me.InicializaControles()

        ''' Imágenes de los botones de búsqueda
        Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Iconos.Buscar, 12, 12)
        ' The client and provider buttons keep the guardar icon for the life of the form; only the
        ' code button is switched later, by Events_DatabaseActionChanged, according to
        ' DatabaseAcción.
        Me.ctrCliente.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Iconos.guardar, 12, 12)
        Me.ctrProveedor.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Iconos.guardar, 12, 12)

        ''' Recuperar los valores de los estilos
        EstiloColorSymbolEstandarStatic = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(ctrCódigo), Enumeraciones.AtributoEnum.ColorSymbolEstandar)

        ' When the style gives no value for the attribute, the three icons keep their original
        ' colors. The value stays in the field for later recoloring of the code button.
        If EstiloColorSymbolEstandarStatic IsNot Nothing Then

            ''' // Configurar color de los botones de búsqueda
            Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(EstiloColorSymbolEstandarStatic, Color), True)
            Me.ctrCliente.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrCliente.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(EstiloColorSymbolEstandarStatic, Color), True)
            Me.ctrProveedor.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrProveedor.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(EstiloColorSymbolEstandarStatic, Color), True)

        End If

    End Sub

#End Region

#Region "Métodos Privados"

    ''' <summary>
    ''' Carga del formulario
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Pescadores_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The wait cursor stays until one of the completion paths in RunWorkerCompleted sets
        ' Cursors.Default again.
        Me.Cursor = Cursors.WaitCursor

        ''' /// ************************************************************************************************ ''' 
        ''' /// Configurando título y atributos del formulario
        ''' /// ************************************************************************************************ ''' 
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        ''// Activar o desactivar botones para navegar datos
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        ' Each flag is the negation of a membership test, so the action-parameter list names the
        ' actions being withheld. A list that holds only ParámetroEditar gives CanAddNew True,
        ' CanEdit False and CanDelete True. An empty list allows all three.
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)

        ' These toolbar items show the raw permissions until the first ActualizaControles call.
        ' From then on, CambiarBotonesBarraHerramientas sets them per mode and also forces off any
        ' item that is hidden.
        Me.ctrToolItemNew.Enabled = Me.CanAddNew
        Me.ctrToolItemEdit.Enabled = Me.CanEdit
        Me.ctrToolItemDelete.Enabled = Me.CanDelete

        ''' /// ************************************************************************************************ ''' 
        ''' /// Agregando controles a bloquear
        ''' /// ************************************************************************************************ ''' 
        Me.ControlesABloquear.Add(Me.ctrToolBar)
        ' These three containers are registered for locking. Every handler that starts the worker
        ' calls BloquearControles first, and RunWorkerCompleted calls DesbloquearControles when
        ' the work ends, so the user cannot start a second operation meanwhile.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ''' /// ************************************************************************************************ ''' 
        ''' /// Configurando formulario
        ''' /// ************************************************************************************************ ''' 
        Me.FormularioAcción = FormularioAcciónEnum.Inicializando

        ' In Inicializando mode only Close is enabled and every field is empty and disabled. The
        ' form stays this way until the loading operation started in the Shown handler completes.
        ActualizaControles()

        ' The form is shown and repainted here so that it is visible and drawn before the Shown
        ' handler locks it and starts the loading work.
        Me.Show()

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Picks the database action from the permissions, then starts the CargandoInformación
    ''' operation in the worker. DatabaseAcción may already hold a value when the form is shown, and
    ''' each case keeps that value only when it is permitted. Otherwise it falls to the next
    ''' permitted action in a fixed order. If no action is permitted it ends as Ninguno, and the
    ''' completion handler then leaves the code field disabled.
    ''' </summary>
    Private Sub ctrButtonsBar_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Dim objArgumentos As BackgroundWorker.Argumentos

        Select Case Me.DatabaseAcción

            ' With no preset action, the order of preference is insert, then modify, then delete.
            ' If a user may edit and delete but not add, this yields Modificar.
            Case DatabaseAcciónEnum.Ninguno

                If Me.CanAddNew = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Insertar

                ElseIf Me.CanEdit = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Modificar
                ElseIf Me.CanDelete = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar

                End If

            ' The value is reset to Ninguno first, so when no branch matches the action does not
            ' stay on a value the user lacks permission for. For Insertar the fallback order is
            ' the same as for Ninguno.
            Case DatabaseAcciónEnum.Insertar

                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguno

                If Me.CanAddNew = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Insertar

                ElseIf Me.CanEdit = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Modificar
                ElseIf Me.CanDelete = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar

                End If

            ' A preset Modificar is kept when allowed. Otherwise the order is delete and then
            ' insert. If CanEdit is False and CanDelete is True, the form opens for deletion.
            Case DatabaseAcciónEnum.Modificar

                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguno

                If Me.CanEdit = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Modificar
                ElseIf Me.CanDelete = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                ElseIf Me.CanAddNew = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Insertar

                End If

            ' A preset Eliminar is kept when allowed. Otherwise the order is insert and then
            ' modify.
            Case DatabaseAcciónEnum.Eliminar

                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguno

                If Me.CanDelete = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                ElseIf Me.CanAddNew = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Insertar
                ElseIf Me.CanEdit = True Then

                    Me.DatabaseAcción = DatabaseAcciónEnum.Modificar

                End If

            ' The actualizando value is left untouched and the loading operation still starts.
            Case DatabaseAcciónEnum.actualizando

        End Select


        ' The controls are locked and progress is shown before the worker starts, so nothing can
        ' be typed while loading runs. Only RunWorkerCompleted unlocks them.
        Me.BloquearControles(True)

        Me.ChangeProgresoControl(True, True)

        Me.ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)

        ' The refresh paints the lock, the progress bar and the loading notice before the UI
        ' thread hands the work to the worker.
        Me.Refresh()

        ''// Generando parámetros
        objArgumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}

        ''// Invocando hilo en segundo plano
        If Not Me.ctrBackgroundWorker.IsBusy Then Call Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

    End Sub
    ''' <summary>
    ''' Enter moves the user through the fields in a loop: name, then client, then provider, then
    ''' back to name. On the code field Enter is swallowed without any action; lookups there start
    ''' through IniciarBúsqueda or the button.
    ''' </summary>
    Private Sub ctrForm_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Character 13 is the carriage return sent by Enter. Marking it handled stops the default
        ' processing, such as a beep or an accept button.
        If e.KeyChar = Convert.ToChar(13) Then

            e.Handled = True

            Select Case True

                Case Me.ActiveControl Is Me.ctrCódigo

                    ''' Nada por el momento
                Case Me.ActiveControl Is Me.ctrNombre
                    ' ProcessTabKey(True) moves focus forward to the next control in tab order.
                    Me.ProcessTabKey(True)

                Case Me.ActiveControl Is Me.ctrCliente
                    Me.ProcessTabKey(True)

                Case Me.ActiveControl Is Me.ctrProveedor
                    ' The provider is the last field, so Enter sends focus back to the name field
                    ' instead of tabbing away from the work area.
                    Me.ctrNombre.Focus()

            End Select

        End If


    End Sub
    ''' <summary>
    ''' F6 on the client or provider field acts as a click on that field's lookup button. The click
    ''' runs through ctrCódigo_ButtonCustomClick, which either opens a search dialog or starts a
    ''' background lookup.
    ''' </summary>
    Private Sub ctrForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.F6

                e.Handled = True
                ' SuppressKeyPress keeps F6 from reaching the KeyPress handler or the focused
                ' control.
                e.SuppressKeyPress = True

                Select Case True
                    Case Me.ActiveControl Is Me.ctrCliente
                        Me.ctrCliente.PerformButtonCustomClick()

                    Case Me.ActiveControl Is Me.ctrProveedor
                        Me.ctrProveedor.PerformButtonCustomClick()

                End Select

        End Select


    End Sub
    ''' <summary>
    ''' Closing is intercepted in three ways. It is refused while the worker runs. With unsaved
    ''' edits outside new-record mode, the user is asked to confirm. Closing from any mode other
    ''' than new-record entry only resets the form to an empty new-record entry. So from Editando
    ''' the first close resets the form and a second close really closes it.
    ''' </summary>
    Private Sub ctrForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Me.ctrBackgroundWorker.IsBusy Then

            ' Refusing the close while the worker is busy keeps the form open for its completion
            ' handler, which touches the controls.
            e.Cancel = True
            Exit Sub
        End If


        ' With DatabaseAcción Ninguno the form closes with no prompt and no reset. The completion
        ' handler sets Ninguno for this reason before it calls Close after a failed load.
        If Me.DatabaseAcción <> DatabaseAcciónEnum.Ninguno Then

            ' The question is asked only when a field was changed and the form is not already back
            ' in new-record entry, where there is nothing to lose.
            If Me.Modificado = True AndAlso Me.FormularioAcción <> FormularioAcciónEnum.AgregandoNuevoRegistro Then

                If Mensajes.ShowNotSaveMessage(Me, Constantes.MensajeCerrarFormulario, True, MessageBoxButtons.YesNo).Resultado <> DialogResult.Yes Then

                    e.Cancel = True
                    Exit Sub

                End If

            End If

            ' Rather than closing, the form goes through Inicializando, which clears the fields
            ' and objRegistro, and then AgregandoNuevoRegistro, which reopens only the code field.
            ' Cancelling the event keeps the form open.
            If Me.FormularioAcción <> FormularioAcciónEnum.AgregandoNuevoRegistro Then

                Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                ActualizaControles()
                Me.FormularioAcción = FormularioAcciónEnum.AgregandoNuevoRegistro
                ActualizaControles()
                Me.ctrCódigo.Focus()
                e.Cancel = True

            End If


        End If


    End Sub
#End Region

#Region "Métodos"
    ''' <summary>
    ''' Applies FormularioAcción to the toolbar, the field states and the field values. Each case
    ''' ends with Modificado False, so entering any mode counts as unchanged. Callers that want a
    ''' clean new entry call it twice, first with Inicializando and then with
    ''' AgregandoNuevoRegistro, because only Inicializando empties the values.
    ''' </summary>
    Private Sub ActualizaControles()

        Select Case Me.FormularioAcción

            Case FormularioAcciónEnum.Inicializando

                ' The arguments are, in order, Guardar, Cerrar, Nuevo, Editar, Eliminar, Buscar
                ' and Imprimir, so only Close stays usable.
                Me.CambiarBotonesBarraHerramientas(False, True, False, False, False, False, False)

                ''' ************************************************************************************************ '''
                ''' Vaciando valores
                ''' ************************************************************************************************ '''
                Me.objRegistro = Nothing

                ' The fields are disabled before their text is cleared. The shared TextChanged
                ' handler skips disabled senders, so clearing does not mark the form as modified
                ' or recompute CanSave.
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False
                Me.ctrCliente.Enabled = False
                Me.ctrProveedor.Enabled = False

                Me.ctrCódigo.Text = Constantes.ValorCeroNulo
                Me.ctrNombre.Text = Constantes.ValorCeroNulo
                Me.ctrCliente.Text = Constantes.ValorCeroNulo
                ' Clearing the selected records as well as the text makes the CanSave checks fail
                ' until a new client and provider are chosen.
                Me.ctrCliente.RegistroSeleccionado = Nothing
                Me.ctrNombreCliente.Text = Constantes.ValorCeroNulo
                Me.ctrProveedor.Text = Constantes.ValorCeroNulo
                Me.ctrProveedor.RegistroSeleccionado = Nothing
                Me.ctrNombreProveedor.Text = Constantes.ValorCeroNulo

                ' ctrCódigo was just disabled, so this call skips the guarded body of the
                ' TextChanged handler.
                Me.ctrCódigo_TextChanged(Me.ctrCódigo, System.EventArgs.Empty)

                Me.Modificado = False

            Case FormularioAcciónEnum.AgregandoNuevoRegistro

                ' New-record entry offers New, Edit and Delete as far as the permissions allow.
                ' Search is offered only when CanSearch is True and the action is Modificar or
                ' Eliminar; Save and Print stay off.
                Me.CambiarBotonesBarraHerramientas(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete, Me.CanSearch AndAlso (Me.DatabaseAcción = DatabaseAcciónEnum.Modificar OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar), False)

                ''' ************************************************************************************************ '''
                ''' Habilitando controles
                ''' ************************************************************************************************ '''
                Me.ctrCódigo.Enabled = True
                ' Only the code is editable here. Name, client and provider open once the code has
                ' been accepted as free (insert) or as an existing record (modify).
                Me.ctrNombre.Enabled = False
                Me.ctrCliente.Enabled = False
                Me.ctrProveedor.Enabled = False

                ' ctrCódigo is enabled now, so the call recomputes CanSave. The result is False
                ' because the mode is not Editando, which also disables ctrGuardar. The Modificado
                ' value it sets is reset on the next line.
                Me.ctrCódigo_TextChanged(Me.ctrCódigo, System.EventArgs.Empty)

                Me.Modificado = False

            Case FormularioAcciónEnum.Editando

                ' The toolbar Save uses CanSave as it stood before this mode was applied, plus a
                ' non-blank name. The recompute below then updates ctrGuardar but not the toolbar
                ' item.
                Me.CambiarBotonesBarraHerramientas(Me.CanSave AndAlso Me.ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)

                ''' ************************************************************************************************ '''
                ''' Habilitando controles
                ''' ************************************************************************************************ '''
                Me.ctrCódigo.Enabled = False
                ' The code is locked once accepted, so the record identity cannot change while its
                ' data is being edited.
                Me.ctrNombre.Enabled = True
                Me.ctrCliente.Enabled = True
                Me.ctrProveedor.Enabled = True

                ' ctrNombre is enabled at this point, so the recompute runs with FormularioAcción
                ' already Editando and sets ctrGuardar from the current name, client and provider.
                Me.ctrCódigo_TextChanged(Me.ctrNombre, System.EventArgs.Empty)

                ' Resetting Modificado means a record that was just loaded or just opened can be
                ' closed without the confirmation prompt.
                Me.Modificado = False

            Case FormularioAcciónEnum.CargandoObjetoRegistro

                ' This mode is only passed through while a selected record is copied into the
                ' fields. Callers switch to Editando right afterwards.
                Me.CambiarBotonesBarraHerramientas(False, True, False, False, False, False, False)

                ''' ************************************************************************************************ '''
                ''' Deshabilitando controles
                ''' ************************************************************************************************ '''
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False
                Me.ctrCliente.Enabled = False
                Me.ctrProveedor.Enabled = False

                ''' ************************************************************************************************ '''
                ''' Asignando valores
                ''' ************************************************************************************************ '''
                With Me.objRegistro

                    ' This block needs objRegistro and its Cliente and Proveedor to be set. The
                    ' fields were disabled first, so these assignments do not trigger the save
                    ' recompute.
                    Me.ctrCódigo.Text = .Código
                    Me.ctrNombre.Text = .Nombre
                    Me.ctrCliente.Text = .Cliente.Código
                    ' The client and provider records are also stored as RegistroSeleccionado,
                    ' because the CanSave checks and the save click read the selection, not the
                    ' text.
                    Me.ctrCliente.RegistroSeleccionado = .Cliente
                    Me.ctrNombreCliente.Text = .Cliente.NombreFiscal
                    Me.ctrProveedor.Text = .Proveedor.Código
                    Me.ctrProveedor.RegistroSeleccionado = .Proveedor
                    Me.ctrNombreProveedor.Text = .Proveedor.NombreFiscal

                End With

                Me.ctrCódigo_TextChanged(Me.ctrCódigo, System.EventArgs.Empty)

                Me.Modificado = False


        End Select

    End Sub
    ''' <summary>
    ''' Switches the code button icon with the action. Insertar shows the search icon, and Modificar
    ''' and Eliminar show the guardar icon, each recolored with the style's symbol color. Any other
    ''' action leaves the icon as it was. Each case starts from a freshly resized resource rather
    ''' than the current image. The handler runs on DatabaseActionChanged and is also called
    ''' directly when loading completes.
    ''' </summary>
    Private Sub Events_DatabaseActionChanged() Handles Me.DatabaseActionChanged

        ''' ************************************************************************************************ '''
        ''' Configurando el color del botón search para indicar el color del
        ''' estilo color
        ''' ************************************************************************************************ '''
        Select Case Me.DatabaseAcción

            ' In insert mode the code button asks the worker for the next free code when the field
            ' is empty, which is why it uses the search icon here.
            Case DatabaseAcciónEnum.Insertar

                ''' // Configurar color de control
                Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Iconos.Buscar, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(EstiloColorSymbolEstandarStatic, Color), True)

            ' In modify mode the code button looks up existing records to edit.
            Case DatabaseAcciónEnum.Modificar

                ''' // Configurar color de control
                Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Iconos.guardar, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(EstiloColorSymbolEstandarStatic, Color), True)

            ' In delete mode the code button looks up the record to remove, using the same icon as
            ' modify mode.
            Case DatabaseAcciónEnum.Eliminar

                ''' // Configurar color de control
                Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Iconos.guardar, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(EstiloColorSymbolEstandarStatic, Color), True)

        End Select

    End Sub

    ''' <summary>
    ''' Habilita o deshabilita los botones de la barra de herramientas y sus equivalentes
    ''' </summary>
    Private Sub CambiarBotonesBarraHerramientas(Optional Guardar As Boolean = True, Optional Cerrar As Boolean = True, Optional Nuevo As Boolean = True, Optional Editar As Boolean = True, Optional Eliminar As Boolean = True, Optional Buscar As Boolean = True, Optional Imprimir As Boolean = True)

        ' Save and Close are mirrored onto the work-area buttons ctrGuardar and ctrCancelar. The
        ' other five toolbar items are forced off when hidden. For example, Nuevo True with
        ' ctrToolItemNew hidden still gives Enabled False.
        Me.ctrToolItemSave.Enabled = Guardar
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = Cerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, Nuevo)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, Editar)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, Eliminar)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, Buscar)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, Imprimir)

    End Sub
#End Region

#Region "Toolbar Events"

    Private Sub Events_ToolBarItemActionChange(Acción As String) Handles Me.ToolBarItemActionChange

    End Sub

#End Region

#Region "Métodos Background Workers"

    ''' <summary>
    ''' Runs the operation named in the Argumentos and reports through the same object. Lookups put
    ''' a collection in Resultado, the next-code query puts a value there, and save and delete work
    ''' on objRegistro. The filters are built from the current text of the lookup fields. Every path
    ''' assigns e.Result, including the exception path, so the completion handler can always cast
    ''' it.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        ' The same Argumentos instance that the starting handler created comes back through
        ' e.Result, carrying the operation and its outcome.
        Dim Args As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)

        Try

            ''' ************************************************************************************************ '''
            ''' Sección de Selección de Operación que se realizará en el background worker
            ''' ************************************************************************************************ '''
            Select Case Args.Operación

                ' Looks up Pescadores records from the code field. The WHERE text depends on
                ' whether the field is empty and on DatabaseAcción.
                Case BackgroundWorker.OperacionesEnum.GetRegistro

                    ' With an empty code, AddRecord is called without a filter.
                    If Me.ctrCódigo.Text.Length = 0 Then

                        Args.Resultado = New Colección()

                        Args.Resultado.AddRecord()

                    Else

                        Select Case Me.DatabaseAcción

                            ' Insert mode only needs to know whether the typed code is already
                            ' taken, so it matches the code exactly. Any row returned makes the
                            ' completion handler report a duplicate.
                            Case DatabaseAcciónEnum.Insertar

                                Args.Resultado = New Colección()

                                Args.Resultado.AddRecord(New Parámetros With {.Where = "copes_cod = '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCódigo.Text) + "'"})


                            Case Else

                                Args.Resultado = New Colección()

                                ' Other modes search broadly: codes from the typed text onward, or
                                ' names that start with it, sorted by the first column. Typing
                                ' 0012 returns codes 0012, 0013 and so on, plus any name beginning
                                ' with 0012. The text is escaped with MySqlHelper.EscapeString
                                ' before it is placed between quotes.
                                Args.Resultado.AddRecord(New Parámetros With {.Where = "copes_cod >= '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCódigo.Text) + "' OR copes_nom LIKE '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCódigo.Text) + "%'", .OrderBy = "1 ASC"})

                        End Select

                    End If


                ' Client lookup from the client field. It matches codes from the typed text
                ' onward, a fiscal name equal to the text (the LIKE has no wildcard), or a
                ' vcli_cal value starting with the text, sorted by fiscal name.
                Case BackgroundWorker.OperacionesEnum.GetCliente

                    ''Cliente
                    Args.Resultado = New Database.Módulos.Ventas.Clientes.Colección

                    Args.Resultado.AddRecord(New Parámetros With {.Where = "vcli_cod >= '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCliente.Text) + "' OR vcli_nom_fis LIKE '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCliente.Text) + "' OR vcli_cal LIKE '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCliente.Text) + "%'", .OrderBy = "vcli_nom_fis"})


                ' Provider lookup built in the same way over the cpro_ columns, sorted by the
                ' provider's fiscal name.
                Case BackgroundWorker.OperacionesEnum.GetProveedor

                    Args.Resultado = New Database.Módulos.Compras.Proveedores.Colección

                    Args.Resultado.AddRecord(New Parámetros With {.Where = "cpro_cod >= '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrProveedor.Text) + "' OR cpro_nom_fis LIKE '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrProveedor.Text) + "' OR cpro_cal LIKE '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrProveedor.Text) + "%'", .OrderBy = "cpro_nom_fis"})


                ' Asks Registro for the next code. The completion handler uses the string form of
                ' the result, or builds a first code when that string is empty.
                Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio

                    Args.Resultado = Registro.GetSiguienteCódigo()


                ' Only Insertar and Modificar write anything. Any other action skips the write but
                ' is still reported as a success below.
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación

                    Select Case Me.DatabaseAcción

                        Case DatabaseAcciónEnum.Insertar

                            Call Me.objRegistro.AddRecord()

                        Case DatabaseAcciónEnum.Modificar

                            Call Me.objRegistro.UpdateRecord()

                    End Select

                ' Deletes the record chosen and confirmed in RegistroChanged. objRegistro was set
                ' there before this operation was started.
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación

                    Call Me.objRegistro.DeleteRecord()

            End Select


            ' This line is also reached by CargandoInformación, which has no case above. For that
            ' operation the worker does nothing but report success.
            Args.OperaciónCorrecta = True

            ''' ************************************************************************************************ '''
            ''' Devolviendo resultado
            ''' ************************************************************************************************ '''
            e.Result = Args

            Exit Sub

        Catch ex As Exception

            ' The exception is kept instead of rethrown, so the completion handler can show a
            ' message and unlock the form. It branches on the exception type.
            Args.Excepción = ex
            Args.HasExcepción = True
            Args.OperaciónCorrecta = False


            e.Result = Args

            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Applies the result of each operation on the UI thread. On success it clears Modificado,
    ''' hides progress, unlocks the controls and then moves the form to its next mode. On an
    ''' exception it unlocks the form and shows an error. A CargandoInformación that did not succeed
    ''' ends by closing the form.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        ' Every DoWork path assigns e.Result, so this cast has an Argumentos to work with.
        Dim Args As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)

        ''' ************************************************************************************************ '''
        ''' La operación terminó satisfactoriamente
        ''' ************************************************************************************************ '''
        If Args.OperaciónCorrecta = True Then


            ' Each successful operation leaves the form unmodified, so closing right after it does
            ' not prompt.
            Me.Modificado = False

            ''Necesitamos ocultar la información del control progreso
            Me.ChangeProgresoControl(False, True)

            ''' ************************************************************************************************ '''
            ''' Esconder el control de progreso y desbloquear barra de herramientas
            ''' ************************************************************************************************ '''
            Me.DesbloquearControles(True)

            ''' ************************************************************************************************ '''
            ''' Sección de Selección de Operación que se realizará en el background worker
            ''' ************************************************************************************************ '''
            Select Case Args.Operación

                ' What a code lookup means depends on the action. In insert mode it is a duplicate
                ' check; in modify and delete modes it finds the record to work on.
                Case BackgroundWorker.OperacionesEnum.GetRegistro

                    ''' ************************************************************************************************ '''
                    ''' Sección de Selección de Acciones que se deben efectuar
                    ''' ************************************************************************************************ '''
                    Select Case Me.DatabaseAcción

                        Case DatabaseAcciónEnum.Insertar

                            ' No rows means the typed code is free, so the form opens the name,
                            ' client and provider fields for the new record.
                            If Args.Resultado Is Nothing OrElse Args.Resultado.NumeroDeRegistrosLeidos = 0 Then

                                ''' // Cambiando a modo modificación
                                Me.FormularioAcción = FormularioAcciónEnum.Editando
                                Me.ActualizaControles()

                                ''// Actualizando notificación
                                Me.ChangeNotificación(Constantes.MensajeFormularioListo)

                                Me.Cursor = Cursors.Default

                                Me.ctrNombre.Focus()

                            Else

                                ''' ************************************************************************************************ '''
                                ''' Registro existía
                                ''' ************************************************************************************************ '''
                                Mensajes.ShowRegistroYaExiste("Código", Me, True, 0)

                                ''' // Cambiando a modo nuevo
                                Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                                ' A duplicate code clears the fields and reopens code entry, so
                                ' another code can be typed.
                                Me.ActualizaControles()
                                Me.FormularioAcción = FormularioAcciónEnum.AgregandoNuevoRegistro
                                Me.ActualizaControles()

                                ''// Actualizando notificación
                                Me.ChangeNotificación(Constantes.MensajeFormularioListo)
                                Me.Cursor = Cursors.Default

                                Me.ctrNombre.Focus()

                            End If

                        ' When the code field has text, an unknown code resets the form, and a
                        ' single exact match is loaded directly. Anything else opens the selection
                        ' list. Because the filter uses code greater than or equal, codes C001,
                        ' C002 and C003 with C003 typed return one row and it is loaded at once;
                        ' with C002 typed, two rows come back and the list is shown.
                        Case DatabaseAcciónEnum.Modificar

                            ''' ************************************************************************************************ '''
                            ''' Sección de Selección de Acciones que se deben efectuar
                            ''' ************************************************************************************************ '''
                            If Me.ctrCódigo.Text.Length > 0 Then

                                ' Nothing matched the code or the name prefix, so the user is told
                                ' and the form returns to an empty code entry.
                                If Args.Resultado Is Nothing OrElse Args.Resultado.NumeroDeRegistrosLeidos = 0 Then

                                    ''' ************************************************************************************************ '''
                                    ''' Registro no existía
                                    ''' ************************************************************************************************ '''
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)

                                    ''' // Cambiando a modo nuevo
                                    Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                                    Me.ActualizaControles()
                                    Me.FormularioAcción = FormularioAcciónEnum.AgregandoNuevoRegistro
                                    Me.ActualizaControles()

                                    ''// Actualizando notificación
                                    Me.ChangeNotificación(Constantes.MensajeFormularioListo)

                                    Me.Cursor = Cursors.Default

                                    Me.ctrCódigo.Focus()

                                ElseIf Args.Resultado IsNot Nothing AndAlso
                                       Args.Resultado.NumeroDeRegistrosLeidos = 1 AndAlso
                                       Args.Resultado(0).Código = Me.ctrCódigo.Text Then

                                    ' RegistroChanged is called directly, so a record matched here
                                    ' is loaded the same way as one picked from the list.
                                    Me.ctrCódigo.RegistroSeleccionado = Args.Resultado(0)

                                    ''Creación del Evento
                                    Me.ctrCódigo_RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)

                                Else

                                    ' The two integers pair with the two column names Código and
                                    ' Nombre shown in the selection list.
                                    Me.ctrCódigo.BuscarRegistro(Args.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})

                                End If

                            ElseIf Args.Resultado IsNot Nothing Then

                                ' When the code field is empty, the unfiltered result goes
                                ' straight to the selection list.
                                Me.ctrCódigo.BuscarRegistro(Args.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})

                            End If

                        ' Delete mode follows the same matching rules as modify mode.
                        ' RegistroChanged then asks for confirmation before anything is removed.
                        Case DatabaseAcciónEnum.Eliminar

                            ''' ************************************************************************************************ '''
                            ''' Sección de Selección de Acciones que se deben efectuar
                            ''' ************************************************************************************************ '''
                            If Me.ctrCódigo.Text.Length > 0 Then

                                If Args.Resultado Is Nothing OrElse Args.Resultado.NumeroDeRegistrosLeidos = 0 Then

                                    ''' ************************************************************************************************ '''
                                    ''' Registro no existía
                                    ''' ************************************************************************************************ '''
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)

                                    ''' // Cambiando a modo nuevo
                                    Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                                    Me.ActualizaControles()
                                    Me.FormularioAcción = FormularioAcciónEnum.AgregandoNuevoRegistro
                                    Me.ActualizaControles()

                                    ''// Actualizando notificación
                                    Me.ChangeNotificación(Constantes.MensajeFormularioListo)

                                    Me.Cursor = Cursors.Default

                                    Me.ctrCódigo.Focus()

                                ElseIf Args.Resultado IsNot Nothing AndAlso
                                       Args.Resultado.NumeroDeRegistrosLeidos = 1 AndAlso
                                       Args.Resultado(0).Código = Me.ctrCódigo.Text Then

                                    Me.ctrCódigo.RegistroSeleccionado = Args.Resultado(0)

                                    ''Creación del Evento
                                    Me.ctrCódigo_RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)

                                Else

                                    Me.ctrCódigo.BuscarRegistro(Args.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})

                                End If

                            Else

                                ' With an empty code field the full result goes to the selection
                                ' list, as in modify mode.
                                Me.ctrCódigo.BuscarRegistro(Args.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})

                            End If


                    End Select

                ' A single row whose code equals the typed text is selected at once. Anything else
                ' opens a list with code and fiscal name.
                Case BackgroundWorker.OperacionesEnum.GetCliente

                    ''// Efectuando asignación de cliente a objRegistro
                    If Me.ctrCliente.Text.Length > 0 Then

                        ' Because the filter also matches codes greater than the typed one, an
                        ' exact code is selected automatically only when no other row comes back.
                        If Args.Resultado IsNot Nothing AndAlso Args.Resultado.NumeroDeRegistrosLeidos = 1 AndAlso Args.Resultado(0).Código = Me.ctrCliente.Text Then

                            Me.ctrCliente.RegistroSeleccionado = Args.Resultado(0)

                            ''Creación del Evento
                            Me.ctrCódigo_RegistroChanged(Me.ctrCliente, Me.ctrCliente.RegistroSeleccionado)

                        Else

                            Me.ctrCliente.BuscarRegistro(Args.Resultado, New String() {"Código", "NombreFiscal"}, New Integer() {100, 300})

                        End If

                    ElseIf Args.Resultado IsNot Nothing Then

                        Me.ctrCliente.BuscarRegistro(Args.Resultado, New String() {"Código", "NombreFiscal"}, New Integer() {100, 300})

                    End If

                ' The provider lookup result is handled with the same rules as the client lookup.
                Case BackgroundWorker.OperacionesEnum.GetProveedor

                    ''// Efectuando asignación de proveedor a objRegistro
                    If Me.ctrProveedor.Text.Length > 0 Then

                        If Args.Resultado IsNot Nothing AndAlso Args.Resultado.NumeroDeRegistrosLeidos = 1 AndAlso Args.Resultado(0).Código = Me.ctrProveedor.Text Then

                            Me.ctrProveedor.RegistroSeleccionado = Args.Resultado(0)

                            ''Creación del Evento
                            Me.ctrCódigo_RegistroChanged(Me.ctrProveedor, Me.ctrProveedor.RegistroSeleccionado)

                        Else

                            Me.ctrProveedor.BuscarRegistro(Args.Resultado, New String() {"Código", "NombreFiscal"}, New Integer() {100, 300})

                        End If

                    ElseIf Args.Resultado IsNot Nothing Then

                        Me.ctrProveedor.BuscarRegistro(Args.Resultado, New String() {"Código", "NombreFiscal"}, New Integer() {100, 300})

                    End If



                ' Completes the initial load. With a permitted action, the form is cleared, the
                ' code button icon is set, and code entry opens. With DatabaseAcción Ninguno the
                ' code field stays disabled and only Close remains usable.
                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                    If Me.DatabaseAcción <> DatabaseAcciónEnum.Ninguno Then

                        Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                        Me.ActualizaControles()

                        ''// Cargando eventos
                        Me.Events_DatabaseActionChanged()

                        ''' // Cambiando a modo nuevo
                        Me.FormularioAcción = FormularioAcciónEnum.AgregandoNuevoRegistro
                        Me.ActualizaControles()

                    Else

                        ' No action is permitted, so no code can be entered.
                        Me.ctrCódigo.Enabled = False

                    End If

                    ''// Actualizando notificación
                    Me.ChangeNotificación(Constantes.MensajeFormularioListo)
                    Me.Cursor = Cursors.Default

                    ''// Definiendo el foco
                    If Me.ctrCódigo.Enabled Then

                        Me.ctrCódigo.Focus()

                    End If

                    ' Leaving here skips the closing step at the end of the handler, which runs
                    ' for this operation only when loading did not succeed.
                    Exit Sub


                Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio

                    ' A non-empty result becomes the code. When the result is empty, the code is
                    ' built from MaxLength minus one zeros followed by 1, so a MaxLength of 6
                    ' gives 000001. Either way the form moves to Editando with the code locked.
                    If Args.Resultado.ToString.Length > 0 Then

                        ' The code field is still enabled here, so this assignment raises
                        ' TextChanged. Switching to Editando below then locks the code and resets
                        ' Modificado.
                        Me.ctrCódigo.Text = Args.Resultado.ToString

                        ''// Definiendo el foco
                        Me.ctrCódigo.Focus()


                        ''' ************************************************************************************************ '''
                        ''' Cambiando de formulario
                        ''' ************************************************************************************************ '''
                        Me.FormularioAcción = FormularioAcciónEnum.Editando
                        Me.ActualizaControles()

                        ''// Actualizando notificación
                        Me.ChangeNotificación(Constantes.MensajeFormularioListo)
                        Me.Cursor = Cursors.Default

                        ''// Definiendo el foco
                        Me.ctrNombre.Focus()

                    Else

                        ''' ************************************************************************************************ '''
                        ''' Asignando el primer folio
                        ''' ************************************************************************************************ '''
                        Me.ctrCódigo.Text = New String("0"c, Me.ctrCódigo.MaxLength - 1) + "1"

                        ''// Definiendo el foco
                        Me.ctrCódigo.Focus()


                        ''' ************************************************************************************************ '''
                        ''' Cambiando de formulario
                        ''' ************************************************************************************************ '''
                        Me.FormularioAcción = FormularioAcciónEnum.Editando
                        Me.ActualizaControles()

                        ''// Actualizando notificación
                        Me.ChangeNotificación(Constantes.MensajeFormularioListo)
                        Me.Cursor = Cursors.Default

                        ''// Definiendo el foco
                        Me.ctrNombre.Focus()

                    End If

                ' After a deletion the form returns to an empty code entry, and objRegistro is
                ' cleared by the Inicializando step.
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación

                    ''' ************************************************************************************************ '''
                    ''' Cambiando de formulario
                    ''' ************************************************************************************************ '''
                    Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                    Me.ActualizaControles()

                    ''' ************************************************************************************************ '''
                    ''' Cambiando de formulario
                    ''' ************************************************************************************************ '''
                    Me.FormularioAcción = FormularioAcciónEnum.AgregandoNuevoRegistro
                    Me.ActualizaControles()

                    ''// Actualizando notificación
                    Me.ChangeNotificación(Constantes.MensajeFormularioListo)
                    Me.Cursor = Cursors.Default

                    ''// Definiendo el foco
                    Me.ctrCódigo.Focus()

                ' After a save, the Inicializando step clears objRegistro, so the next save in
                ' insert mode builds a fresh Registro from the code field.
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ''' ************************************************************************************************ '''
                    ''' Cambiando de formulario
                    ''' ************************************************************************************************ '''
                    Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                    Me.ActualizaControles()

                    ''' ************************************************************************************************ '''
                    ''' Cambiando de formulario
                    ''' ************************************************************************************************ '''
                    Me.FormularioAcción = FormularioAcciónEnum.AgregandoNuevoRegistro
                    Me.ActualizaControles()

                    ''// Actualizando notificación
                    Me.ChangeNotificación(Constantes.MensajeFormularioListo)
                    Me.Cursor = Cursors.Default

                    ''// Definiendo el foco
                    Me.ctrCódigo.Focus()


            End Select

        ElseIf Args.HasExcepción Then

            ' MySQL errors show the database error. Any other exception unblocks the form,
            ' restores the ready notice and shows its own message.
            If TypeOf Args.Excepción Is MySql.Data.MySqlClient.MySqlException Then


                Me.ChangeNotificación(Constantes.MensajeFormularioListo)

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ''' Esconder el control de progreso y desbloquear barra de herramientas
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Me.ChangeProgresoControl(False, True)

                Me.DesbloquearControles(True)

                Me.Cursor = Cursors.Default

                ''' ************************************************************************************************ '''
                ''' Mensaje de error al salvar registro
                ''' ************************************************************************************************ '''
                Mensajes.ShowErrorMessage(CType(Args.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True)

            Else

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ''' Esconder el control de progreso y desbloquear barra de herramientas
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Me.ChangeProgresoControl(False, True)

                Me.DesbloquearControles(True)


                Me.ChangeNotificación(Constantes.MensajeFormularioListo)
                Me.Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(Args.Excepción, Me, Constantes.MensajeErrorInesperado)

            End If

        End If


        ''' ************************************************************************************************ '''
        ''' Validamos si la operación fue a cargarInformación para cerrar nuevamente el formulario
        ''' ************************************************************************************************ '''
        If Args.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación Then

            ' This is reached only when CargandoInformación did not succeed, because its success
            ' path exits earlier. Setting Ninguno first lets FormClosing close the form without
            ' resetting it.
            Me.DatabaseAcción = DatabaseAcciónEnum.Ninguno

            Call Me.Close()

        End If

    End Sub

#End Region

#Region "ctrCódigo - Propiedades específicas de control"

    ''' <summary>
    ''' Shared by all three lookup controls. While one of them waits for a selection, the status
    ''' notice says so.
    ''' </summary>
    Private Sub ctrCódigo_GotFocus(sender As Object) Handles ctrCódigo.EsperandoSelección, ctrCliente.EsperandoSelección, ctrProveedor.EsperandoSelección

        Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)

    End Sub

    ''' <summary>
    ''' Receives a selection from any of the three lookup controls and branches on sender. A code
    ''' selection becomes objRegistro and is loaded for editing or offered for deletion. A client or
    ''' provider selection fills the fiscal name label and the code text, moves focus onward and
    ''' recomputes CanSave.
    ''' </summary>
    Private Sub ctrCódigo_RegistroChanged(sender As Object, objSeleccionado As Object) Handles ctrCódigo.RegistroChanged, ctrCliente.RegistroChanged, ctrProveedor.RegistroChanged

        If sender Is Me.ctrCódigo Then

            ' In insert mode nothing more happens with a code selection; only objRegistro is
            ' updated.
            Me.objRegistro = CType(objSeleccionado, Registro)

            ' A cleared selection leaves the fields as they are and only restores the ready notice
            ' and the focus.
            If Me.objRegistro Is Nothing Then

                Me.ChangeNotificación(Constantes.MensajeFormularioListo)

                If Me.ctrCódigo.Enabled Then

                    ''// Definiendo el foco
                    Me.ctrCódigo.Focus()

                End If

            Else

                Select Case Me.DatabaseAcción

                    Case DatabaseAcciónEnum.Modificar

                        ''// Limpiar los datos del objeto y dependencias
                        Me.FormularioAcción = FormularioAcciónEnum.CargandoObjetoRegistro
                        ' CargandoObjetoRegistro copies from objRegistro, which was set from the
                        ' selection above, so the fields show the chosen record before editing
                        ' opens.
                        Me.ActualizaControles()

                        ''// Actualizando objeto Registro
                        Me.objRegistro = CType(objSeleccionado, Registro)


                        ''// Promover el objeto Registro cargado a los controles
                        Me.FormularioAcción = FormularioAcciónEnum.Editando
                        ' Editando unlocks the name, client and provider fields, recomputes
                        ' CanSave and resets Modificado.
                        Me.ActualizaControles()

                        ''// Definiendo el foco
                        Me.ctrNombre.Focus()

                    ' The record is shown in the disabled fields while the user is asked to
                    ' confirm the deletion.
                    Case DatabaseAcciónEnum.Eliminar

                        ''// Limpiar los datos del objeto y dependencias
                        Me.FormularioAcción = FormularioAcciónEnum.CargandoObjetoRegistro
                        Me.ActualizaControles()


                        ''// Actualizando objeto Registro
                        Me.objRegistro = CType(objSeleccionado, Registro)


                        ' Only a Yes answer starts the delete in the worker. The completion
                        ' handler then returns the form to code entry.
                        If Mensajes.ShowEliminarRegistro(Me.objRegistro, Me, 0).Resultado = DialogResult.Yes Then

                            Me.BloquearControles(True)

                            Me.ChangeProgresoControl(True, True)

                            Me.ChangeNotificación(Constantes.MensajeEliminandoInformación)

                            Me.Refresh()

                            ''// Generando parámetros
                            Dim objArgumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación}

                            ''// Invocando hilo en segundo plano
                            If Not Me.ctrBackgroundWorker.IsBusy Then Call Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

                        Else

                            ' A refused deletion clears the selection and resets the form. The
                            ' record stays in the database.
                            Me.ctrCódigo.RegistroSeleccionado = Nothing

                            ''// Limpiar los datos del objeto y dependencias
                            Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                            Me.ActualizaControles()

                            ''' ************************************************************************************************ '''
                            ''' Cambiando a modo nuevo
                            ''' ************************************************************************************************ '''
                            Me.FormularioAcción = FormularioAcciónEnum.AgregandoNuevoRegistro
                            Me.ActualizaControles()

                            ''// Definiendo el foco
                            Me.ctrCódigo.Focus()

                        End If

                End Select

            End If


        ElseIf sender Is Me.ctrCliente Then

            ' Not CBool(Not x) reduces to x, so this runs only while the client field is enabled.
            ' A selection that arrives while the form is being cleared is ignored. The sender is
            ' used late-bound here.
            If Not CBool(Not sender.Enabled) Then

                ' A cleared client selection empties the fiscal name label and returns focus to
                ' the client field.
                If objSeleccionado Is Nothing Then

                    ''' // Si nuestro objeto es nothing.
                    Me.ctrNombreCliente.Text = Constantes.ValorCeroNulo

                    If Me.ctrCliente.Enabled Then

                        ''// Definiendo el foco
                        Me.ctrCliente.Focus()

                    End If

                Else

                    ''' // Promover la propiedad NombreFiscal al control e identificador
                    Me.ctrNombreCliente.Text = objSeleccionado.NombreFiscal
                    ' Setting the code text raises TextChanged for the client field. The explicit
                    ' call below repeats the recompute once the label and text are both in place.
                    Me.ctrCliente.Text = objSeleccionado.Código

                    ''' // Necesita definir el foco en el siguiente control.
                    Me.ctrProveedor.Focus()

                End If

                ''' ************************************************************************************************ '''
                ''' Esto es un evento @TextAfterChanged()
                ''' ************************************************************************************************ '''
                Me.ctrCódigo_TextChanged(sender, System.EventArgs.Empty)

                ''' ************************************************************************************************ '''
                ''' Notificando acción definida se realizó correctamente
                ''' ************************************************************************************************ '''
                Me.ChangeNotificación(Constantes.MensajeFormularioListo)

            End If


        ElseIf sender Is Me.ctrProveedor Then

            ' Same handling as the client, for the provider field. Focus then goes back to the
            ' name field, which matches the Enter cycle.
            If Not CBool(Not sender.Enabled) Then

                If objSeleccionado Is Nothing Then

                    ''' // Si nuestro objeto es nothing.
                    Me.ctrNombreProveedor.Text = Constantes.ValorCeroNulo

                    If Me.ctrProveedor.Enabled Then

                        ''// Definiendo el foco
                        Me.ctrProveedor.Focus()

                    End If

                Else

                    ''' // Promover la propiedad NombreFiscal al control e identificador
                    Me.ctrNombreProveedor.Text = objSeleccionado.NombreFiscal
                    Me.ctrProveedor.Text = objSeleccionado.Código

                    Me.ctrNombre.Focus()

                End If

                ''' ************************************************************************************************ '''
                ''' Esto es un evento @TextAfterChanged()
                ''' ************************************************************************************************ '''
                Me.ctrCódigo_TextChanged(sender, System.EventArgs.Empty)

                ''' ************************************************************************************************ '''
                ''' Notificando acción definida se realizó correctamente
                ''' ************************************************************************************************ '''
                Me.ChangeNotificación(Constantes.MensajeFormularioListo)

            End If


        End If

    End Sub

    ''' <summary>
    ''' A lookup request from any of the three controls is turned into a click on that control's own
    ''' button, so keyboard and mouse go through the same handler.
    ''' </summary>
    Private Sub ctrCódigo_IniciarBúsqueda(sender As Object) Handles ctrCódigo.IniciarBúsqueda, ctrCliente.IniciarBúsqueda, ctrProveedor.IniciarBúsqueda

        Select Case True

            Case sender Is Me.ctrCódigo
                Me.ctrCódigo.PerformButtonCustomClick()

            Case sender Is Me.ctrCliente
                Me.ctrCliente.PerformButtonCustomClick()

            Case sender Is Me.ctrProveedor
                Me.ctrProveedor.PerformButtonCustomClick()

        End Select

    End Sub

    ''' <summary>
    ''' Decides whether a click opens a search dialog or starts a background lookup. The first test
    ''' checks only the action and the code text, not the sender. Outside insert mode, with a blank
    ''' code, the click opens the record search dialog. A blank client or provider field opens its
    ''' own search dialog. Anything else locks the form and sends the typed text to the worker.
    ''' </summary>
    Private Sub ctrCódigo_ButtonCustomClick(sender As System.Object, e As System.EventArgs) Handles ctrCódigo.ButtonCustomClick, ctrCliente.ButtonCustomClick, ctrProveedor.ButtonCustomClick

        ' As elsewhere, the double negation reduces to sender.Enabled, so clicks on disabled
        ' fields are ignored.
        If Not CBool(Not sender.Enabled) Then

            ' The dialog result is cast to Registro and stored, then treated like a code
            ' selection. If the search returns Nothing, the form is left as it was.
            If Me.DatabaseAcción <> DatabaseAcciónEnum.Insertar AndAlso Me.ctrCódigo.Text.Trim.Length = 0 Then

                ''' *************************************************************************************** '''
                ''' Esperando el registro seleccionado 
                ''' *************************************************************************************** '''
                Me.objRegistro = CType(Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.COOPES, ModificadoresSqlEnum.Todos, Database.Tablas.Cooperativas.Pescadores.Columnas.Nombre.ToString, 0, Constantes.ValorCeroNulo, False), Registro)


                If Me.objRegistro IsNot Nothing Then

                    ''' *************************************************************************************** '''
                    ''' Definiendo el registro seleccionado
                    ''' *************************************************************************************** '''
                    Me.ctrCódigo.RegistroSeleccionado = Me.objRegistro

                    ''' *************************************************************************************** '''
                    ''' Simular un evento change del registro
                    ''' *************************************************************************************** '''
                    Me.ctrCódigo_RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)

                End If

            ElseIf sender Is Me.ctrCliente AndAlso Me.ctrCliente.Text.Trim.Length = 0 Then

                ''' *************************************************************************************** '''
                ''' Esperando el Cliente seleccionado 
                ''' *************************************************************************************** '''
                Dim objRegistroSeleccionado = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.VENCLI, ModificadoresSqlEnum.Todos, Database.Tablas.Ventas.Clientes.Columnas.Nombre.ToString, 0, Constantes.ValorCeroNulo, False)


                ' RegistroChanged runs before RegistroSeleccionado is assigned. The text it sets
                ' raises TextChanged while the old selection is still in place, so CanSave comes
                ' out False. Assigning the selection and calling the recompute again gives the
                ' correct value.
                If objRegistroSeleccionado IsNot Nothing Then

                    ''' *************************************************************************************** '''
                    ''' Definiendo el registro seleccionado
                    ''' *************************************************************************************** '''
                    Me.ctrCódigo_RegistroChanged(Me.ctrCliente, objRegistroSeleccionado)
                    Me.ctrCliente.RegistroSeleccionado = objRegistroSeleccionado

                    ''' *************************************************************************************** '''
                    ''' Simular un evento change del registro
                    ''' *************************************************************************************** '''
                    Me.ctrCódigo_TextChanged(sender, System.EventArgs.Empty)

                End If

            ElseIf sender Is Me.ctrProveedor AndAlso Me.ctrProveedor.Text.Trim.Length = 0 Then

                ''' *************************************************************************************** '''
                ''' Esperando el Proveedor seleccionado 
                ''' *************************************************************************************** '''
                Dim objRegistroSeleccionado = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.COMPRO, ModificadoresSqlEnum.Todos, Database.Tablas.Compras.Proveedores.Columnas.Nombre.ToString, 0, Constantes.ValorCeroNulo, False)


                ' The provider dialog result goes through the same order of steps as the client
                ' result above.
                If objRegistroSeleccionado IsNot Nothing Then

                    ''' *************************************************************************************** '''
                    ''' Definiendo el registro seleccionado
                    ''' *************************************************************************************** '''
                    Me.ctrCódigo_RegistroChanged(Me.ctrProveedor, objRegistroSeleccionado)
                    Me.ctrProveedor.RegistroSeleccionado = objRegistroSeleccionado

                    ''' *************************************************************************************** '''
                    ''' Simular un evento change del registro
                    ''' *************************************************************************************** '''
                    Me.ctrCódigo_TextChanged(sender, System.EventArgs.Empty)

                End If

            Else

                ''' *************************************************************************************** '''
                ''' Buscando un posible registro encontrado
                ''' *************************************************************************************** '''
                Me.BloquearControles(True)

                ' From here the worker does the lookup. The form stays locked until
                ' RunWorkerCompleted unlocks it.
                Me.ChangeProgresoControl(True, True)

                Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)

                Me.Refresh()

                Dim objArgumentos As BackgroundWorker.Argumentos = Nothing

                Select Case True

                    Case sender Is Me.ctrCódigo

                        ' An empty code in insert mode asks for the next free code. Any typed code
                        ' is checked instead: as a duplicate in insert mode, or as a search in the
                        ' other modes. The Length test does not trim, so a code of spaces counts
                        ' as typed here.
                        If Me.DatabaseAcción = DatabaseAcciónEnum.Insertar AndAlso Me.ctrCódigo.Text.Length = 0 Then

                            objArgumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetSiguienteFolio}

                        Else

                            objArgumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetRegistro}

                        End If

                    Case sender Is Me.ctrCliente

                        ' The client lookup filters on the text currently in the client field.
                        objArgumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetCliente}

                    Case sender Is Me.ctrProveedor

                        ' The provider lookup filters on the text currently in the provider field.
                        objArgumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetProveedor}

                End Select

                ''// Invocando hilo en segundo plano
                If objArgumentos IsNot Nothing AndAlso Not Me.ctrBackgroundWorker.IsBusy Then Call Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs when a text field gains focus, despite the handler's name. It shows the counter as
    ''' current length, separator, maximum length; 4 characters in a 40-character field show as 4,
    ''' the separator and 40.
    ''' </summary>
    Private Sub ctrCódigo_CharacterCountChanged(sender As System.Object, e As System.EventArgs) Handles ctrCódigo.GotFocus, ctrCliente.GotFocus, ctrProveedor.GotFocus, ctrNombre.GotFocus

        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then

            ' FormatNumber with 0 decimals prints whole numbers with the current culture's
            ' grouping.
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + Constantes.SeparadorMediciónCaracteresLongitud + FormatNumber(sender.MaxLength, 0)

            ' The layout is recalculated only when the counter first becomes visible, not on every
            ' focus change.
            If Me.ctrStatusBarCaracteresDisponibles.Visible = False Then

                ''// Mostrando el contador de caracteres en la barra de estatus
                Me.ctrStatusBarCaracteresDisponibles.Visible = True

                ''' ************************************************************************************************ '''
                ''' Refrescando interfaz de barra de estatus
                ''' ************************************************************************************************ '''
                Me.ctrStatusBar.RecalcLayout()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Hides the counter when any of the four fields loses focus. The next field to gain focus
    ''' shows it again.
    ''' </summary>
    Private Sub ctrCódigo_LostFocus(sender As System.Object, e As System.EventArgs) Handles ctrCódigo.LostFocus, ctrCliente.LostFocus, ctrProveedor.LostFocus, ctrNombre.LostFocus

        If Me.ctrStatusBarCaracteresDisponibles.Visible Then

            ''// Ocultando la barra de estatus para que el area de trabajo regrese sus píxeles
            Me.ctrStatusBarCaracteresDisponibles.Visible = False

            ''' ************************************************************************************************ '''
            ''' Refrescando interfaz de barra de estatus
            ''' ************************************************************************************************ '''
            Me.ctrStatusBar.RecalcLayout()

        End If

    End Sub

    ''' <summary>
    ''' The central recompute of Modificado, the character counter and CanSave. Real text changes
    ''' call it, and so do ActualizaControles and the lookup handlers, which pick an enabled or a
    ''' disabled sender to decide whether the body runs.
    ''' </summary>
    Private Sub ctrCódigo_TextChanged(sender As System.Object, e As System.EventArgs) Handles ctrCódigo.TextChanged, ctrCliente.TextChanged, ctrProveedor.TextChanged, ctrNombre.TextChanged

        ' Not CBool(Not x) reduces to x, so the body runs only while the sender is enabled
        ' (ready for input); a disabled sender (the form being cleared) is skipped.
        If Not CBool(Not sender.Enabled) Then

            Me.Modificado = True   ''Con esta propiedad me aseguro que se han hecho una modificación que puede presever la salida

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then

                ' The counter is refreshed on every keystroke, while the GotFocus handler only
                ' sets it on entry.
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + Constantes.SeparadorMediciónCaracteresLongitud + FormatNumber(sender.MaxLength, 0)

            End If

            ' Any edit replaces a waiting or searching notice with the ready notice.
            Me.ChangeNotificación(Constantes.MensajeFormularioListo)

            ' Saving requires Editando mode and the add permission for a new record, the edit
            ' permission for an existing one. It also needs a non-blank name, and a selected client
            ' and provider whose code text is not ValorCeroNulo.
            Me.CanSave = If(Me.DatabaseAcción = DatabaseAcciónEnum.Insertar, Me.CanAddNew, Me.CanEdit) AndAlso Me.FormularioAcción = FormularioAcciónEnum.Editando

            ''' **** Validando que los campos obligatorios tengan valor
            Me.CanSave = Me.CanSave AndAlso Me.ctrNombre.Text.Trim.Length > 0

            ' Example: in insert mode, with CanAddNew True, Editando, name Norte and client C001
            ' selected, but no provider selected, the provider check below leaves CanSave False.
            Me.CanSave = Me.CanSave AndAlso Me.ctrCliente.RegistroSeleccionado IsNot Nothing AndAlso Me.ctrCliente.Text <> Constantes.ValorCeroNulo

            Me.CanSave = Me.CanSave AndAlso Me.ctrProveedor.RegistroSeleccionado IsNot Nothing AndAlso Me.ctrProveedor.Text <> Constantes.ValorCeroNulo

            ' Only ctrGuardar follows the recompute here. The toolbar Save item changes only when
            ' ActualizaControles runs.
            Me.ctrGuardar.Enabled = Me.CanSave

        End If

    End Sub

    ''' <summary>
    ''' Handles both work-area buttons. Save copies the fields into objRegistro and writes it in the
    ''' worker; Cancel sets the form's DialogResult.
    ''' </summary>
    Private Sub ctrGuardar_Click(sender As System.Object, e As System.EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click

        ' The double negation reduces to sender.HasFocus, so a click acts only on a button that
        ' holds the focus.
        If Not CBool(Not sender.HasFocus) Then

            Select Case True

                Case sender Is Me.ctrGuardar

                    ''' ************************************************************************************************ '''
                    ''' Bloquear Controles de Formulario
                    ''' ************************************************************************************************ '''
                    Call BloquearControles(True)

                    ''' ************************************************************************************************ '''
                    ''' Activando control de progreso
                    ''' ************************************************************************************************ '''
                    Call ChangeProgresoControl(True, True)

                    ''' ************************************************************************************************ '''
                    ''' Aviso @Notificación para informar <<grabado de información>>
                    ''' ************************************************************************************************ '''
                    Call ChangeNotificación(Constantes.MensajeGrabandoInformación)

                    ''' ************************************************************************************************ '''
                    ''' Refrescando interfaz de usuario
                    ''' ************************************************************************************************ '''
                    Me.Refresh()

                    ''' ************************************************************************************************ '''
                    ''' Resolviento el objeto del registro
                    ''' ************************************************************************************************ '''
                    If Me.objRegistro Is Nothing Then

                        ' In insert mode no record exists yet, so one is built from the trimmed
                        ' code. In modify mode objRegistro already holds the record loaded from
                        ' the selection.
                        Me.objRegistro = New Registro With {.Código = Me.ctrCódigo.Text.Trim()}

                    End If

                    ''' ************************************************************************************************ '''
                    ''' Actualizar datos del objeto @Registro
                    ''' ************************************************************************************************ '''
                    With Me.objRegistro

                        ' The name is copied untrimmed, even though saving was enabled only for a
                        ' non-blank trimmed name.
                        .Nombre = Me.ctrNombre.Text
                        ' The client and provider come from the selected records, not from the
                        ' code text. The CanSave checks made sure both are set.
                        .Cliente = CType(Me.ctrCliente.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro)
                        .Proveedor = CType(Me.ctrProveedor.RegistroSeleccionado, Database.Módulos.Compras.Proveedores.Registro)

                    End With

                    ' The save runs in the worker, which calls AddRecord or UpdateRecord on
                    ' objRegistro according to DatabaseAcción.
                    Dim Args As BackgroundWorker.Argumentos = New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación}

                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    ''' Iniciando el proceso de forma asíncrona.
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    If Not Me.ctrBackgroundWorker.IsBusy Then Call Me.ctrBackgroundWorker.RunWorkerAsync(Args)

                Case sender Is Me.ctrCancelar

                    ' On a form shown with ShowDialog, setting DialogResult starts the close, so
                    ' the FormClosing rules apply: a confirmation if edits are pending, and a
                    ' reset instead of a close outside new-record entry.
                    Me.DialogResult = DialogResult.Cancel

            End Select


        End If


    End Sub

#End Region


End Class
End Namespace
