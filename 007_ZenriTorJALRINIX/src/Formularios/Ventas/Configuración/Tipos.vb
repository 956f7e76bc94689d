' Windows Forms maintenance screen for type records that hold a code and a name. It lets the user
' add, edit or delete one record at a time, limited by the current user's permissions. Two state
' values drive it: DatabaseAcción picks the operation, and FormularioAcción picks the screen state
' that EstableceFormularioEstado applies to buttons and fields. The code field's button either
' opens a modal search or starts a background lookup. ctrBackgroundWorker_DoWork runs the database
' call, and ctrBackgroundWorker_RunWorkerCompleted moves the screen to its next state. objRegistro
' carries the selected or edited record between the UI handlers and the worker; after a successful
' save the screen returns to empty code entry, and a finished delete closes the form.
Imports Lenguaje = ZenriTor.JALRINIX.My.Resources.Lenguaje
Imports Iconos = ZenriTor.JALRINIX.My.Resources.Iconos

Imports ZenriTor.Core
Imports Parámetros = ZenriTor.Core.Database.Parámetros
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports TiposDatos = ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Ventas.Configuración
    Public Class Tipos

#Region "Propiedades"
        ''' <summary>
        ''' Holds the record currently shown, selected or being saved. The UI handlers set it, and
        ''' the worker reads it for add, update and delete. The Inicializar screen state sets it to
        ''' Nothing, which is how a save tells a new record from an edited one.
        ''' </summary>
        Public WithEvents objRegistro As TiposDatos.Registro
        ''' <summary>
        ''' Read once in the constructor from the code field's style and reused by
        ''' ChangeDatabaseAción, so every search icon swap gets the same recoloring.
        ''' </summary>
        Private previousColor As Object = Nothing ' Color or Nothing
#End Region

#Region "Constructores"
        ''' <summary>
        ''' Builds the search button icon at 12×12 pixels from the Buscar16 resource. When the code
        ''' field's style provides a value for the animation property, that icon is recolored with
        ''' it, and the value is kept in previousColor for later icon swaps.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            InicializaControles()
            Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar16, 12, 12)
            previousColor = Me.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrCódigo), ctrEstiloPropiedadAnimación)
            If Me.previousColor IsNot Nothing Then
                Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.previousColor, True)
            End If
        End Sub
#End Region

#Region "Eventos del formularios"

        Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            Me.Cursor = Cursors.WaitCursor

            ' Permissions are derived before any screen state is applied, because
            ' EstableceFormularioEstado and Me_Shown read CanAddNew, CanEdit and CanDelete.
            Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
            ' Each of add, edit and delete is granted when the user's action parameters for
            ' ClaveAutorizada do not contain the matching constant. An empty parameter list
            ' therefore grants all three.
            Me.CanAddNew = (Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar))
            Me.CanEdit = (Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar))
            Me.CanDelete = (Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar))
            ' The toolbar items are enabled here directly; later Botones calls also require each
            ' item to be visible.
            Me.ctrToolItemNew.Enabled = Me.CanAddNew
            Me.ctrToolItemEdit.Enabled = Me.CanEdit
            Me.ctrToolItemDelete.Enabled = Me.CanDelete

            Me.ControlesABloquear.Add(Me.ctrToolBar)
            Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
            Me.ControlesABloquear.Add(Me.ctrButtonsBar)

            ' Inicializar clears and disables both fields, so the form opens empty until Me_Shown
            ' picks an operation.
            Me.FormularioAcción = FormularioAcciónEnum.Inicializar
            EstableceFormularioEstado()

            Me.Show()
            Me.Refresh()
        End Sub

        ''' <summary>
        ''' Chooses the operation for this session from the permissions. A requested DatabaseAcción
        ''' is kept when it is allowed; otherwise the action falls back in a fixed order that
        ''' depends on what was requested.
        ''' </summary>
        Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
            Me.Cursor = Cursors.WaitCursor
            ChangeNotificación(Constantes.MensajeCargandoInformación)
            Me.Refresh()

            ' Select Case True takes the first branch whose permission is True. Example: if Editar
            ' was requested, CanEdit is False and CanDelete is True, the action becomes Eliminar.
            ' If all three permissions are False, it stays Inicializar.
            Select Case DatabaseAcción
                Case DatabaseAcciónEnum.Inicializar
                    Select Case True
                        Case Me.CanAddNew
                            Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo
                        Case Me.CanEdit
                            Me.DatabaseAcción = DatabaseAcciónEnum.Editar
                        Case Me.CanDelete
                            Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    End Select
                Case DatabaseAcciónEnum.Nuevo
                    ' The action is reset first so that, when none of the permissions below holds,
                    ' it ends as Inicializar instead of keeping a denied operation. The same
                    ' applies to the Editar and Eliminar branches.
                    Me.DatabaseAcción = DatabaseAcciónEnum.Inicializar
                    Select Case True
                        Case Me.CanAddNew
                            Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo
                        Case Me.CanEdit
                            Me.DatabaseAcción = DatabaseAcciónEnum.Editar
                        Case Me.CanDelete
                            Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    End Select
                Case DatabaseAcciónEnum.Editar
                    Me.DatabaseAcción = DatabaseAcciónEnum.Inicializar
                    Select Case True
                        Case Me.CanEdit
                            Me.DatabaseAcción = DatabaseAcciónEnum.Editar
                        Case Me.CanDelete
                            Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                        Case Me.CanAddNew
                            Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo
                    End Select
                Case DatabaseAcciónEnum.Eliminar
                    Me.DatabaseAcción = DatabaseAcciónEnum.Inicializar
                    Select Case True
                        Case Me.CanDelete
                            Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                        Case Me.CanAddNew
                            Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo
                        Case Me.CanEdit
                            Me.DatabaseAcción = DatabaseAcciónEnum.Editar
                    End Select
            End Select
            ' With an operation chosen, its icon is applied and the screen goes to code entry.
            ' Otherwise the code field stays disabled, so nothing can be searched or entered.
            If Me.DatabaseAcción <> DatabaseAcciónEnum.Inicializar Then
                ChangeDatabaseAción()

                Me.FormularioAcción = FormularioAcciónEnum.Nuevo
                EstableceFormularioEstado()
            Else
                Me.ctrCódigo.Enabled = False
            End If

            ChangeNotificación(Lenguaje.EstadoPreparado)
            Me.Cursor = Cursors.Default

            If Me.ctrCódigo.Enabled Then Me.ctrCódigo.Focus()
        End Sub

        Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
            ' Enter is marked handled so the form does not process it further; the code and name
            ' branches add no action of their own.
            If e.KeyChar = Convert.ToChar(Keys.Return) Then
                e.Handled = True
                Select Case True
                    Case Me.ActiveControl Is Me.ctrCódigo

                    Case Me.ActiveControl Is Me.ctrNombre

                End Select
            End If
        End Sub

        ''' <summary>
        ''' Closing from a record view first returns the screen to empty code entry instead of
        ''' closing. Only a close request made in the code entry state, or with DatabaseAcción at
        ''' Inicializar, lets the form actually close.
        ''' </summary>
        Private Sub Me_Closing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
            ' A close is refused while a database call runs, because the completion handler still
            ' has to update this form.
            If Me.ctrBackgroundWorker.IsBusy Then
                e.Cancel = True
                Return
            End If
            ' Inicializar means no operation is active, either because no permission applied or
            ' because a delete just finished. In that case the form closes with no prompt.
            If DatabaseAcción = DatabaseAcciónEnum.Inicializar Then Return
            ' Unsaved changes prompt only outside the code entry state. Any answer but Yes keeps
            ' the form open with its data.
            If (Modificado) Then
                If (Not FormularioAcción = FormularioAcciónEnum.Nuevo) Then
                    Dim msgModificado = ShowNotSaveMessage(Me, Lenguaje.MensajeNotSave, True,
                                                       MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, Lenguaje.MensajeTituloNotSaveForm)
                    If msgModificado.Resultado <> DialogResult.Yes Then
                        e.Cancel = True
                        Return
                    End If
                End If
            End If
            ' Passing through Inicializar clears the record and fields before the Nuevo state
            ' re-enables code entry. The close is then cancelled, so a second close request is
            ' needed to leave the form.
            If FormularioAcción <> FormularioAcciónEnum.Nuevo Then
                FormularioAcción = FormularioAcciónEnum.Inicializar
                EstableceFormularioEstado()
                FormularioAcción = FormularioAcciónEnum.Nuevo
                EstableceFormularioEstado()
                Me.ctrCódigo.Focus()
                e.Cancel = True
            End If
        End Sub

#End Region

#Region "Métodos del formulario"

        ''' <summary>
        ''' Applies the FormularioAcción screen state: which buttons are enabled, which field is
        ''' editable and what the fields show. Each branch calls the TextChanged handler to refresh
        ''' the character counter and the save button, then resets Modificado. The reset is needed
        ''' because that handler, and any Text assignment that raises it, mark the form as modified.
        ''' </summary>
        Private Sub EstableceFormularioEstado()
            Select Case FormularioAcción
                Case FormularioAcciónEnum.Inicializar
                    ' Only close and Cancelar stay usable in this state.
                    Botones(False, True, False, False, False, False, False)
                    objRegistro = Nothing
                    Me.ctrCódigo.Enabled = False
                    Me.ctrNombre.Enabled = False
                    Me.ctrCódigo.Text = Lenguaje.Texto_Vacio
                    Me.ctrNombre.Text = Lenguaje.Texto_Vacio
                    Me.TextChanged_Caracteres_ColorBoton(Me.ctrCódigo, EventArgs.Empty)
                    Me.Modificado = False
                Case FormularioAcciónEnum.Nuevo
                    ' Search is offered only when editing or deleting, because a new record starts
                    ' from a code that must not exist yet.
                    Botones(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete, Me.CanSearch AndAlso (Me.DatabaseAcción = DatabaseAcciónEnum.Editar OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar), False)
                    Me.ctrCódigo.Enabled = True
                    Me.ctrNombre.Enabled = False
                    Me.TextChanged_Caracteres_ColorBoton(Me.ctrCódigo, EventArgs.Empty)
                    Me.Modificado = False
                Case FormularioAcciónEnum.ModificarRegistro
                    ' Save starts enabled only when CanSave holds and the name already has
                    ' non-blank text. The TextChanged call below then recomputes CanSave and
                    ' ctrGuardar for this state.
                    Botones(Me.CanSave AndAlso Me.ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)
                    Me.ctrCódigo.Enabled = False
                    Me.ctrNombre.Enabled = True
                    Me.TextChanged_Caracteres_ColorBoton(Me.ctrNombre, EventArgs.Empty)
                    Me.Modificado = False
                Case FormularioAcciónEnum.MostrarRegistro
                    Botones(False, True, False, False, False, False, False)
                    Me.ctrCódigo.Enabled = False
                    Me.ctrNombre.Enabled = False

                    ' Requires objRegistro to be set; ctrCódigo_RegistroSeleccionado, the only
                    ' caller that picks this state, does so only with a record.
                    With objRegistro
                        Me.ctrCódigo.Text = .Código
                        Me.ctrNombre.Text = .Nombre
                    End With
                    Me.TextChanged_Caracteres_ColorBoton(Me.ctrCódigo, EventArgs.Empty)
                    Me.Modificado = False
            End Select
        End Sub

        ''' <summary>
        ''' Swaps the code field's button icon to match the operation: Buscar16 for Nuevo, and
        ''' Buscar16Ide for Editar and Eliminar. Each is resized to 12×12 and recolored with
        ''' previousColor. It handles the base DatabaseActionChanged event and is also called
        ''' directly from Me_Shown; Inicializar leaves the icon unchanged.
        ''' </summary>
        Private Sub ChangeDatabaseAción() Handles MyBase.DatabaseActionChanged
            Select Case Me.DatabaseAcción
                Case DatabaseAcciónEnum.Nuevo
                    With Me.ctrCódigo.ButtonCustom
                        .Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Buscar16, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.previousColor, True)
                    End With
                Case DatabaseAcciónEnum.Editar
                    With Me.ctrCódigo.ButtonCustom
                        .Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Buscar16Ide, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.previousColor, True)
                    End With
                Case DatabaseAcciónEnum.Eliminar
                    With Me.ctrCódigo.ButtonCustom
                        .Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Buscar16Ide, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.previousColor, True)
                    End With
            End Select
        End Sub

#Region "Métodos de controles"

        Private Sub Me_ToolBarItemActionChange(Acción As String) Handles MyBase.ToolBarItemActionChange
        End Sub

        ''' <summary>
        ''' Enables toolbar items and buttons in argument order: save, close, new, edit, delete,
        ''' search, print. The Guardar and Cancelar buttons mirror the toolbar save and close items,
        ''' and a hidden toolbar item is never enabled whatever its argument. Example:
        ''' Botones(False, True, False, False, False, False, False) leaves only close and Cancelar
        ''' usable.
        ''' </summary>
        Private Sub Botones(Optional GuardarActivo As Boolean = True, Optional CerrarActivo As Boolean = True, Optional NuevoActivo As Boolean = True, Optional EditarActivo As Boolean = True, Optional EliminarActivo As Boolean = True, Optional BuscarActivo As Boolean = True, Optional ImprimirActivo As Boolean = True)
            Me.ctrToolItemSave.Enabled = GuardarActivo
            Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
            Me.ctrToolItemClose.Enabled = CerrarActivo
            Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
            Me.ctrToolItemNew.Enabled = Me.ctrToolItemNew.Visible AndAlso NuevoActivo
            Me.ctrToolItemEdit.Enabled = Me.ctrToolItemEdit.Visible AndAlso EditarActivo
            Me.ctrToolItemDelete.Enabled = Me.ctrToolItemDelete.Visible AndAlso EliminarActivo
            Me.ctrToolItemSearch.Enabled = Me.ctrToolItemSearch.Visible AndAlso BuscarActivo
            Me.ctrToolItemPrint.Enabled = Me.ctrToolItemPrint.Visible AndAlso ImprimirActivo
        End Sub

        Private Sub ctrCódigo_EsperandoSelección(sender As Object) Handles ctrCódigo.EsperandoSelección
            ChangeNotificación(Constantes.MensajeEsperandoSelección)
        End Sub

        ''' <summary>
        ''' Runs when the code field reports a selection, and also when a search or lookup result is
        ''' passed in directly. A Nothing record only resets the status text and refocuses the code
        ''' field. Editar shows the record and then opens the name for editing, and Eliminar shows
        ''' it and asks for confirmation. For Nuevo, only objRegistro changes.
        ''' </summary>
        Private Sub ctrCódigo_RegistroSeleccionado(sender As Object, registro As Object) Handles ctrCódigo.RegistroChanged
            objRegistro = registro

            If objRegistro Is Nothing Then
                ChangeNotificación(Lenguaje.EstadoPreparado)
                If Me.ctrCódigo.Enabled Then
                    Me.ctrCódigo.Focus()
                End If
                Return
            End If

            Select Case DatabaseAcción
                Case DatabaseAcciónEnum.Editar
                    ' MostrarRegistro fills both fields from the record before ModificarRegistro
                    ' enables the name, so the user starts from the stored name.
                    Me.FormularioAcción = FormularioAcciónEnum.MostrarRegistro
                    EstableceFormularioEstado()
                    objRegistro = registro
                    Me.FormularioAcción = FormularioAcciónEnum.ModificarRegistro
                    EstableceFormularioEstado()
                    Me.ctrNombre.Focus()
                Case DatabaseAcciónEnum.Eliminar
                    Me.FormularioAcción = FormularioAcciónEnum.MostrarRegistro
                    EstableceFormularioEstado()

                    objRegistro = registro
                    ' On Yes the delete runs on the worker with the controls locked, and the
                    ' completion handler then closes the form.
                    If ShowEliminarRegistro(objRegistro,
                                            Me, 0).Resultado = DialogResult.Yes Then
                        Me.BloquearControles()
                        ChangeProgresoControl(True)
                        ChangeNotificación(Constantes.MensajeEliminandoInformación)
                        Me.Refresh()
                        Dim args As New BackgroundWorker.Argumentos
                        args.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación
                        If (Not Me.ctrBackgroundWorker.IsBusy) Then Me.ctrBackgroundWorker.RunWorkerAsync(args)
                    Else
                        ' On any other answer the selection is dropped and the screen returns to
                        ' empty code entry.
                        Me.ctrCódigo.RegistroSeleccionado = Nothing
                        Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                        EstableceFormularioEstado()
                        Me.FormularioAcción = FormularioAcciónEnum.Nuevo
                        EstableceFormularioEstado()
                        Me.ctrCódigo.Focus()
                    End If
            End Select
        End Sub

        Private Sub ctrCódigo_IniciarBúsqueda(sender As Object) Handles ctrCódigo.IniciarBúsqueda
            Me.ctrCódigo.PerformButtonCustomClick()
        End Sub

        ''' <summary>
        ''' Handles the code field's button. Outside Nuevo with a blank code, it opens a modal
        ''' search and feeds the chosen record through ctrCódigo_RegistroSeleccionado. Otherwise it
        ''' locks the form and starts a background operation.
        ''' </summary>
        Private Sub ctrCódigo_ButtonCustomClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCódigo.ButtonCustomClick
            If (Me.ctrCódigo.ButtonCustom.Enabled) Then
                ' This check uses the trimmed code, so a code made only of spaces opens the search
                ' dialog when editing or deleting.
                If Me.DatabaseAcción <> DatabaseAcciónEnum.Nuevo AndAlso Me.ctrCódigo.Text.Trim.Length = 0 Then
                    objRegistro = CType(Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.VENCFGTIP, ModificadoresSqlEnum.Like,
                                                                            Lenguaje.TooltipNombre, 0, Lenguaje.TooltipClave, False), TiposDatos.Registro)
                    If objRegistro IsNot Nothing Then
                        ctrCódigo.RegistroSeleccionado = objRegistro
                        ctrCódigo_RegistroSeleccionado(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                    End If
                Else
                    BloquearControles()
                    ChangeProgresoControl(True)
                    ChangeNotificación(Constantes.MensajeBuscandoInformación)
                    Me.Refresh()

                    Dim args As BackgroundWorker.Argumentos
                    ' This check uses the untrimmed length: only a truly empty code in Nuevo asks
                    ' for the next code. Any other text, even spaces, is looked up as a record.
                    If Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo AndAlso Me.ctrCódigo.Text.Length = 0 Then
                        args = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
                    Else
                        args = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetRegistro}
                    End If
                    If (Not Me.ctrBackgroundWorker.IsBusy) Then Me.ctrBackgroundWorker.RunWorkerAsync(args)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Shows the character counter as length, separator, MaxLength. For example, 3 typed
        ''' characters with 10 allowed gives 3, then the separator, then 10. The status bar layout
        ''' is recalculated only when the counter was hidden.
        ''' </summary>
        Private Sub GotFocus_Caracteres_ColorBoton(sender As Object, e As EventArgs) Handles ctrCódigo.GotFocus, ctrNombre.GotFocus
            If (TypeOf (sender) Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf (sender) Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX) Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.SeparadorCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)
                If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                    Me.ctrStatusBarCaracteresDisponibles.Visible = True
                    Me.ctrStatusBar.RecalcLayout()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Hides the counter when either field loses focus; the next field's GotFocus shows it
        ''' again.
        ''' </summary>
        Private Sub LostFocus_Caracteres_ColorBoton(sender As Object, e As EventArgs) Handles ctrCódigo.LostFocus, ctrNombre.LostFocus
            If (Me.ctrStatusBarCaracteresDisponibles.Visible) Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = False
                Me.ctrStatusBar.RecalcLayout()
            End If
        End Sub

        ''' <summary>
        ''' A change to a field that is not read-only marks the form modified and recomputes
        ''' CanSave. Saving is allowed only in the ModificarRegistro state and only when the trimmed
        ''' name differs from Lenguaje.Texto_Vacio. sender is used late-bound, so it must expose
        ''' ReadOnly, Text and MaxLength; the type check guards only the counter update.
        ''' </summary>
        Private Sub TextChanged_Caracteres_ColorBoton(sender As Object, e As EventArgs) Handles ctrCódigo.TextChanged, ctrNombre.TextChanged
            If (Not sender.ReadOnly) Then
                Me.Modificado = True
                If (TypeOf (sender) Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf (sender) Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX) Then Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.SeparadorCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)
                ChangeNotificación(Lenguaje.EstadoPreparado)

                Me.CanSave = (FormularioAcción = FormularioAcciónEnum.ModificarRegistro)
                Me.CanSave = Me.CanSave AndAlso Me.ctrNombre.Text.Trim <> Lenguaje.Texto_Vacio
                Me.ctrGuardar.Enabled = Me.CanSave
            End If
        End Sub

        ''' <summary>
        ''' Guardar copies the fields into objRegistro and runs the save on the worker. Cancelar
        ''' sets DialogResult, which closes a form shown with ShowDialog and so passes through
        ''' Me_Closing.
        ''' </summary>
        Private Sub ctrCmdAceptar_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
            If (sender.Enabled) Then
                Select Case True
                    Case sender Is ctrGuardar
                        BloquearControles()
                        ChangeProgresoControl(True)
                        ChangeNotificación(Constantes.MensajeGrabandoInformación)
                        Me.Refresh()
                        ' A missing record means a new one, built with the trimmed code. An edited
                        ' record keeps its loaded code, and in both cases the name is stored as
                        ' typed, without trimming.
                        If (Me.objRegistro Is Nothing) Then
                            Me.objRegistro = New TiposDatos.Registro
                            Me.objRegistro.Código = Me.ctrCódigo.Text.Trim
                        End If
                        Me.objRegistro.Nombre = Me.ctrNombre.Text
                        Dim args As New BackgroundWorker.Argumentos
                        args.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación
                        If (Not Me.ctrBackgroundWorker.IsBusy) Then Me.ctrBackgroundWorker.RunWorkerAsync(args)
                    Case sender Is ctrCancelar
                        Me.DialogResult = DialogResult.Cancel
                        Return
                End Select
            End If
        End Sub

        ''' <summary>
        ''' Runs on the worker thread and performs the one database call chosen by args.Operación,
        ''' storing its outcome in args.Resultado. Every exception is caught and recorded in args,
        ''' so e.Result is always set and the completion handler reads it without checking e.Error.
        ''' </summary>
        Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
            Dim args As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)
            Try
                Select Case args.Operación
                    Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                        args.Resultado = TiposDatos.Registro.GetSiguienteCódigo()
                    Case BackgroundWorker.OperacionesEnum.GetRegistro
                        ' With an empty code the lookup loads every record, which the completion
                        ' handler lists for selection.
                        If Me.ctrCódigo.Text.Length = 0 Then
                            args.Resultado = New TiposDatos.Colección()
                            args.Resultado.GetRecords()
                        Else
                            ' The code is escaped before it is concatenated into the where clause
                            ' built from the Lenguaje filter fragments.
                            Dim códigoFiltro As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCódigo.Text)
                            ' For Nuevo, only the exact-code filter is used, to test whether the
                            ' code is taken. Edit and delete use a wider filter that embeds the
                            ' code twice and sorts by name ascending.
                            If Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo Then
                                args.Resultado = New TiposDatos.Colección()
                                args.Resultado.GetRecords(New Parámetros With {.Where = Lenguaje.FiltroNombreIgual & códigoFiltro & Lenguaje.FiltroNombreFin})
                            Else
                                args.Resultado = New TiposDatos.Colección()
                                args.Resultado.GetRecords(New Parámetros With {.Where = Lenguaje.FiltroNombreIgual & códigoFiltro & Lenguaje.OpcionBuscarRegistro & códigoFiltro & Lenguaje.FiltroNombreFin, .OrderBy = Lenguaje.PrefijoTabla_Tipos & TiposDatos.Campo.Nombre.ToString & Lenguaje.FiltroOrdenarAscendente})
                            End If
                        End If
                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' Only Nuevo adds and only Editar updates. For any other action nothing is
                        ' written, and the operation still reports success.
                        Select Case Me.DatabaseAcción
                            Case DatabaseAcciónEnum.Nuevo
                                Me.objRegistro.AddRecord()
                            Case DatabaseAcciónEnum.Editar
                                Me.objRegistro.UpdateRecord()
                        End Select
                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                        Me.objRegistro.DeleteRecord()
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación

                    Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                End Select
                args.OperaciónCorrecta = True
                e.Result = args
            Catch ex As Exception
                args.Excepción = ex
                args.HasExcepción = True
                args.OperaciónCorrecta = False
                e.Result = args
            End Try
        End Sub

        ''' <summary>
        ''' Applies the worker's result on the UI thread. A successful operation clears Modificado,
        ''' unlocks the form and then moves the screen state; a failure keeps the current state.
        ''' </summary>
        Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
            ' Procesamos los resultados devuelto por el BackgroundWorker
            Dim args As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)

            If (args.OperaciónCorrecta) Then
                Me.Modificado = False
                ChangeProgresoControl(False)
                DesbloquearControles()
                Select Case args.Operación
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación

                    Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' Inicializar clears objRegistro and both fields, then Nuevo reopens the
                        ' code field, so the next save starts from a new record.
                        Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                        EstableceFormularioEstado()
                        Me.FormularioAcción = FormularioAcciónEnum.Nuevo
                        EstableceFormularioEstado()

                        ChangeNotificación(Lenguaje.EstadoPreparado)
                        Me.Cursor = Cursors.Default

                        Me.ctrCódigo.Focus()
                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                        Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                        EstableceFormularioEstado()
                        Me.FormularioAcción = FormularioAcciónEnum.Nuevo
                        EstableceFormularioEstado()

                        ChangeNotificación(Lenguaje.EstadoPreparado)
                        Me.Cursor = Cursors.Default

                        Me.ctrCódigo.Focus()
                    Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                        ' A non-empty next code is placed in the field, and the name becomes
                        ' editable.
                        If args.Resultado.ToString.Length > 0 Then

                            Me.ctrCódigo.Text = args.Resultado.ToString
                            Me.ctrCódigo.Focus()

                            Me.FormularioAcción = FormularioAcciónEnum.ModificarRegistro
                            EstableceFormularioEstado()

                            ChangeNotificación(Lenguaje.EstadoPreparado)
                            Me.Cursor = Cursors.Default

                            Me.ctrNombre.Focus()
                        Else
                            ' With no next code, a first code is built from MaxLength − 1 zeros
                            ' followed by the Número1 resource; for example, MaxLength 6 gives
                            ' five zeros before it. MaxLength must be at least 1, because a count
                            ' of −1 makes the String constructor throw.
                            Me.ctrCódigo.Text = New String("0"c, Me.ctrCódigo.MaxLength - 1) & My.Resources.Número1
                            Me.ctrCódigo.Focus()

                            Me.FormularioAcción = FormularioAcciónEnum.ModificarRegistro
                            EstableceFormularioEstado()

                            ChangeNotificación(Lenguaje.EstadoPreparado)
                            Me.Cursor = Cursors.Default

                            Me.ctrNombre.Focus()
                        End If
                    Case BackgroundWorker.OperacionesEnum.GetRegistro
                        Select Case Me.DatabaseAcción
                            Case DatabaseAcciónEnum.Nuevo
                                ' For Nuevo, a lookup with no rows means the typed code is free,
                                ' so the name is opened for entry. Any row means the code exists,
                                ' and the screen resets to code entry.
                                If args.Resultado Is Nothing OrElse args.Resultado.Count = 0 Then
                                    Me.FormularioAcción = FormularioAcciónEnum.ModificarRegistro
                                    EstableceFormularioEstado()

                                    ChangeNotificación(Lenguaje.EstadoPreparado)
                                    Me.Cursor = Cursors.Default

                                    Me.ctrNombre.Focus()
                                Else
                                    ShowRegistroYaExiste(Lenguaje.TooltipClave, Me, True)
                                    Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                                    EstableceFormularioEstado()
                                    Me.FormularioAcción = FormularioAcciónEnum.Nuevo
                                    EstableceFormularioEstado()

                                    ChangeNotificación(Lenguaje.EstadoPreparado)
                                    Me.Cursor = Cursors.Default

                                    Me.ctrCódigo.Focus()
                                End If
                            Case DatabaseAcciónEnum.Eliminar
                                If Me.ctrCódigo.Text.Length > 0 Then
                                    If args.Resultado Is Nothing OrElse args.Resultado.Count = 0 Then
                                        ShowRegistroNoExiste(Lenguaje.TooltipClave, Me, True)
                                        Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                                        EstableceFormularioEstado()
                                        Me.FormularioAcción = FormularioAcciónEnum.Nuevo
                                        EstableceFormularioEstado()

                                        ChangeNotificación(Lenguaje.EstadoPreparado)
                                        Me.Cursor = Cursors.Default

                                        Me.ctrCódigo.Focus()
                                    Else
                                        ' Exactly one row whose code equals the typed text is
                                        ' selected directly. Several rows, or a single row with a
                                        ' different code, go to the code field's result list with
                                        ' key and name columns 100 and 300 wide.
                                        If args.Resultado IsNot Nothing AndAlso args.Resultado.Count = 1 AndAlso args.Resultado(0).Código = Me.ctrCódigo.Text Then
                                            Me.ctrCódigo.RegistroSeleccionado = args.Resultado(0)
                                            ctrCódigo_RegistroSeleccionado(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                        Else
                                            Me.ctrCódigo.MostrarResultados(args.Resultado, New String() {Lenguaje.TooltipClave, Lenguaje.TooltipNombre}, New Integer() {100, 300})
                                        End If
                                    End If
                                Else
                                    ' With an empty code all records were loaded, and they are
                                    ' listed for selection.
                                    Me.ctrCódigo.MostrarResultados(args.Resultado, New String() {Lenguaje.TooltipClave, Lenguaje.TooltipNombre}, New Integer() {100, 300})
                                End If
                            Case DatabaseAcciónEnum.Editar
                                If Me.ctrCódigo.Text.Length > 0 Then
                                    If args.Resultado Is Nothing OrElse args.Resultado.Count = 0 Then
                                        ShowRegistroNoExiste(Lenguaje.TooltipClave, Me, True)
                                        Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                                        EstableceFormularioEstado()
                                        Me.FormularioAcción = FormularioAcciónEnum.Nuevo
                                        EstableceFormularioEstado()

                                        ChangeNotificación(Lenguaje.EstadoPreparado)
                                        Me.Cursor = Cursors.Default

                                        Me.ctrCódigo.Focus()
                                    Else
                                        ' Same rule as for deleting: one exact match is selected
                                        ' directly and opened for editing, and any other result is
                                        ' listed.
                                        If args.Resultado IsNot Nothing AndAlso args.Resultado.Count = 1 AndAlso args.Resultado(0).Código = Me.ctrCódigo.Text Then
                                            Me.ctrCódigo.RegistroSeleccionado = args.Resultado(0)
                                            ctrCódigo_RegistroSeleccionado(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                        Else
                                            Me.ctrCódigo.MostrarResultados(args.Resultado, New String() {Lenguaje.TooltipClave, Lenguaje.TooltipNombre}, New Integer() {100, 300})
                                        End If
                                    End If
                                Else
                                    If args.Resultado IsNot Nothing Then
                                        Me.ctrCódigo.MostrarResultados(args.Resultado, New String() {Lenguaje.TooltipClave, Lenguaje.TooltipNombre}, New Integer() {100, 300})
                                    End If
                                End If
                        End Select
                End Select
            Else
                ' MySQL errors are shown with their details; other exceptions unlock the form and
                ' are shown with their message. Form state and Modificado are left as they were.
                If args.HasExcepción Then
                    ' MySQL exceptions go to the ShowErrorMessage overload that takes a
                    ' MySqlException; any other exception goes to the general one.
                    If TypeOf args.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                        ChangeNotificación(Lenguaje.EstadoPreparado)
                        ChangeProgresoControl(False)
                        DesbloquearControles()
                        Me.Cursor = Cursors.Default
                        ShowErrorMessage(CType(args.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True)
                    Else
                        ChangeNotificación(Lenguaje.EstadoPreparado)
                        ChangeProgresoControl(False)
                        DesbloquearControles()
                        Me.Cursor = Cursors.Default
                        ShowErrorMessage(args.Excepción, Me, Constantes.MensajeErrorInesperado, True)
                    End If
                End If
            End If
            ' Runs whether the delete succeeded or failed. Resetting DatabaseAcción to Inicializar
            ' makes Me_Closing return at once, so the form closes without the unsaved-changes
            ' prompt or the reset to code entry.
            If args.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación Then
                Me.DatabaseAcción = DatabaseAcciónEnum.Inicializar
                Me.Close()
            End If
        End Sub

#End Region

#End Region

    End Class
End Namespace
