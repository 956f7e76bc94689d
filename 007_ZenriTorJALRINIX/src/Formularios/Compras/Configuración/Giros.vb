Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal

Namespace Formularios.Compras.Configuración
''' <summary>
''' Clase Principal del Formulario
'''   Esta clase hereda de la Clase CatalogForm (ZenriTor.Core.Forms.Templates)
'''   Esta clase implementa todas las operaciones relacionadas con el Registro del Tabla
''' </summary>
Public Class Giros : Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Objeto que contiene la Clase del Registro Seleccionado
    ''' </summary>
    Public WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Registro

    ''' <summary>
    ''' Color del estilo aplicado a la imagen del botón de búsqueda
    ''' </summary>
    Private objColorBotón As Object = Nothing

    ''' <summary>
    ''' Texto del código capturado para la búsqueda en segundo plano
    ''' </summary>
    Private sCódigoBúsqueda As String = ""

    ''' <summary>
    ''' Inicializa una nueva instancia del Formulario
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        Me.InicializaControles()

        ' The search button starts with the add icon shrunk to 12 by 12 pixels. When the code
        ' field's style defines a ColorBotón attribute, the icon is recolored with it, and that
        ' color is kept in objColorBotón for the icon swaps in DatabaseAcciónCambiada.
        Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Agregar_24, 12, 12)
        Me.objColorBotón = Me.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrCódigo), "ColorBotón")
        If Me.objColorBotón IsNot Nothing Then
            Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.objColorBotón, Color), True)
        End If

    End Sub


    Private Sub Catálogo_Giros_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor

        ' Special action parameters for ClaveAutorizada are read first. The three permissions
        ' below use the opposite rule: an action is allowed when its parameter is absent from the
        ' user's action parameters, so a listed parameter blocks that action.
        AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        'Obtiene los permisos del Usuario para cada Acción
        CanAddNew = Not (UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar))
        CanEdit = Not (UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar))
        CanDelete = Not (UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar))

        'Desactiva la Botonera si no tiene permiso el Usuario
        Me.ctrToolItemNew.Enabled = CanAddNew
        Me.ctrToolItemEdit.Enabled = CanEdit
        Me.ctrToolItemDelete.Enabled = CanDelete

        ControlesABloquear.Add(ctrToolBar)
        ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        'Inicializa el Formulario
        Me.FormularioAcción = FormularioAcciónEnum.Predeterminada
        ' Predeterminada blanks and disables both fields and leaves only Cancel enabled until
        ' Shown picks an action.
        EstadoBotonera()

        ' Showing and refreshing inside Load paints the form before Shown sets the wait cursor and
        ' the loading notification.
        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Runs once the form is visible, after Load has set the permissions and the Predeterminada
    ''' state.
    ''' </summary>
    Private Sub Catálogo_Giros_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        Me.Cursor = Cursors.WaitCursor

        Me.ChangeNotificación(MensajeCargandoInformación)

        Me.Refresh()

        ' The requested action is narrowed to one the user may perform, and each case has its own
        ' fallback order. The default tries add, edit, delete; add resets and tries the same
        ' order; edit tries edit, delete, add; delete tries delete, add, edit. With no permission
        ' at all the action stays Predeterminada, and Ver is kept as given.
        Select Case Me.DatabaseAcción
            Case DatabaseAcciónEnum.Predeterminada
                If True = Me.CanAddNew Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Agregar
                ElseIf True = Me.CanEdit Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Editar
                ElseIf True = Me.CanDelete Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End If
            Case DatabaseAcciónEnum.Agregar
                ' The reset comes first so that an add request without add permission falls back
                ' to another action instead of remaining Agregar.
                Me.DatabaseAcción = DatabaseAcciónEnum.Predeterminada
                If True = Me.CanAddNew Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Agregar
                ElseIf True = Me.CanEdit Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Editar
                ElseIf True = Me.CanDelete Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End If
            Case DatabaseAcciónEnum.Editar
                Me.DatabaseAcción = DatabaseAcciónEnum.Predeterminada
                If True = Me.CanEdit Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Editar
                ElseIf True = Me.CanDelete Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                ElseIf True = Me.CanAddNew Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Agregar
                End If
            Case DatabaseAcciónEnum.Eliminar
                Me.DatabaseAcción = DatabaseAcciónEnum.Predeterminada
                If True = Me.CanDelete Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                ElseIf True = Me.CanAddNew Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Agregar
                ElseIf True = Me.CanEdit Then
                    Me.DatabaseAcción = DatabaseAcciónEnum.Editar
                End If
            Case DatabaseAcciónEnum.Ver
                'No hay nada que hacer aquí.
        End Select
        ' Any action other than Predeterminada, Ver included, gets its search icon and enters
        ' Retener, where a code can be typed. DatabaseAcciónCambiada is called directly here as
        ' well as being the DatabaseActionChanged handler.
        If DatabaseAcción <> DatabaseAcciónEnum.Predeterminada Then
            Call DatabaseAcciónCambiada()
            FormularioAcción = FormularioAcciónEnum.Retener
            Call EstadoBotonera()
        Else
            ' With no permitted action the code field stays disabled, so it gets no focus below.
            Me.ctrCódigo.Enabled = False
        End If

        Me.ChangeNotificación(MensajeListoParaComenzar)

        Me.Cursor = Cursors.Default

        If True = Me.ctrCódigo.Enabled Then
            Me.ctrCódigo.Focus()
        End If

    End Sub

    Private Sub Catálogo_Giros_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Enter is marked handled for the whole form, and neither the code branch nor the name
        ' branch takes a further step, so Enter neither moves focus nor starts a search.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            Select Case True
                Case Me.ActiveControl Is Me.ctrCódigo
                    'No hay nada que hacer aquí
                Case Me.ActiveControl Is Me.ctrNombre
                    'No hay Nada que Hacer Aquí
            End Select

        End If

    End Sub

    Private Sub Catálogo_Giros_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' A close while a background task runs is refused, so the completion handler never runs
        ' against a closed form.
        If Me.ctrBackgroundWorker.IsBusy Then

            e.Cancel = True

        Else

            ' With no action chosen the form closes at once.
            If Me.DatabaseAcción <> DatabaseAcciónEnum.Predeterminada Then

                If True = Me.Modificado Then

                    ' The unsaved-changes question is asked only outside Retener. Any answer but
                    ' Yes keeps the form open.
                    If FormularioAcciónEnum.Retener <> Me.FormularioAcción Then
                        If DialogResult.Yes <> ShowNotSaveMessage(Me, , True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, , True, Nothing, 0).Resultado Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If

                End If

                ' Outside Retener a close request does not close the form. Instead the form drops
                ' the current record, returns to waiting for a code and cancels the close. Only a
                ' close in Retener, or with no action, goes through, so leaving a half-entered
                ' record takes two close requests.
                If FormularioAcciónEnum.Retener <> Me.FormularioAcción Then
                    Me.FormularioAcción = FormularioAcciónEnum.Predeterminada
                    Call EstadoBotonera()
                    Me.FormularioAcción = FormularioAcciónEnum.Retener
                    Call EstadoBotonera()
                    Me.ctrCódigo.Focus()
                    e.Cancel = True
                End If

            End If

        End If

    End Sub

#Region " Acciones "

    Private Sub EstadoBotonera()

        ' Each state sets the buttons, which fields are enabled and the field texts. Every branch
        ' then replays the TextChanged handler and clears Modificado, so a change of state never
        ' counts as a user change.
        Select Case Me.FormularioAcción
            Case FormularioAcciónEnum.Predeterminada
                Call EstadoBotonera(False, True, False, False, False, False, False)
                ' Predeterminada drops the record, so the next save builds a new one from the
                ' typed code.
                Me.objRegistro = Nothing
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False
                Me.ctrCódigo.Text = MensajeCampoVacío
                Me.ctrNombre.Text = MensajeCampoVacío
                Call Me.ctrCódigo_TextChanged(Me.ctrCódigo, EventArgs.Empty)
                Me.Modificado = False
            Case FormularioAcciónEnum.Retener
                ' Retener enables New, Edit and Delete according to permission, and enables Search
                ' only when editing or deleting. Only the code field is open.
                Call EstadoBotonera(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete _
                                    , Me.CanSearch AndAlso (DatabaseAcción = DatabaseAcciónEnum.Editar OrElse DatabaseAcción = DatabaseAcciónEnum.Eliminar), False)
                Me.ctrCódigo.Enabled = True
                Me.ctrNombre.Enabled = False
                Call Me.ctrCódigo_TextChanged(Me.ctrCódigo, EventArgs.Empty)
                Me.Modificado = False
            Case FormularioAcciónEnum.Substituir
                ' Substituir allows saving only when CanSave is set and the name is not blank. The
                ' code is locked and the name is open.
                Call EstadoBotonera(Me.CanSave AndAlso Me.ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = True
                ' ctrNombre is passed as the sender, so the counter and CanSave are computed from
                ' the name field.
                Call Me.ctrCódigo_TextChanged(Me.ctrNombre, EventArgs.Empty)
                Me.Modificado = False
            Case FormularioAcciónEnum.Eliminar
                ' Eliminar shows the selected record read-only. objRegistro must be set before
                ' this state is entered, because its Código and Nombre fill the fields.
                Call EstadoBotonera(False, True, False, False, False, False, False)
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False
                With Me.objRegistro
                    Me.ctrCódigo.Text = .Código
                    Me.ctrNombre.Text = .Nombre
                End With
                Call Me.ctrCódigo_TextChanged(Me.ctrCódigo, EventArgs.Empty)
                Me.Modificado = False
        End Select

    End Sub

    ''' <summary>
    ''' Runs on DatabaseActionChanged and from Shown. The code button shows the add icon for Agregar
    ''' and the edit icon for both Editar and Eliminar, recolored with objColorBotón. Predeterminada
    ''' keeps the current image.
    ''' </summary>
    Private Sub DatabaseAcciónCambiada() Handles MyBase.DatabaseActionChanged
        Select Case Me.DatabaseAcción
            Case DatabaseAcciónEnum.Predeterminada

            Case DatabaseAcciónEnum.Agregar
                Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Agregar_24, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.objColorBotón, Color), True)
            Case DatabaseAcciónEnum.Editar
                Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Editar_24, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.objColorBotón, Color), True)
            Case DatabaseAcciónEnum.Eliminar
                Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Editar_24, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(Me.objColorBotón, Color), True)
        End Select
    End Sub

    Private Sub EstadoBotonera(ByVal psParámetro As String) Handles MyBase.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Controla el Estado de la Botonera de Acciones
    ''' </summary>
    Private Sub EstadoBotonera(Optional ByVal Guardar As Boolean = True _
                                , Optional ByVal Cancelar As Boolean = True _
                                , Optional ByVal Agregar As Boolean = True _
                                , Optional ByVal Editar As Boolean = True _
                                , Optional ByVal Eliminar As Boolean = True _
                                , Optional ByVal Buscar As Boolean = True _
                                , Optional ByVal Imprimir As Boolean = True)

        ' The Save and Cancel buttons mirror their toolbar items. A hidden toolbar item is always
        ' disabled, whatever its argument, so only visible items can be enabled.
        ctrToolItemSave.Enabled = Guardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cancelar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible, Agregar, False)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible, Editar, False)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible, Eliminar, False)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible, Buscar, False)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible, Imprimir, False)

    End Sub

    Private Sub ctrCódigo_EsperandoSelección(texto As Object) Handles ctrCódigo.EsperandoSelección

        Me.ChangeNotificación(MensajeEsperandoSelección)

    End Sub

    Private Sub ctrCódigo_RegistroChanged(objeto As Object, seleccion As Object) Handles ctrCódigo.RegistroChanged

        ' The selection from the search list becomes the working record. A cleared selection
        ' returns the notification to ready and refocuses the code field.
        Me.objRegistro = seleccion

        If Me.objRegistro Is Nothing Then
            Me.ChangeNotificación(MensajeListoParaComenzar)
            If True = Me.ctrCódigo.Enabled Then
                Me.ctrCódigo.Focus()
            End If
            Exit Sub
        End If

        Select Case Me.DatabaseAcción

            ' Editing passes through Eliminar only to copy the record's code and name into the
            ' fields. Substituir then opens the name for change. objRegistro is assigned the
            ' selection again before Substituir, and the save path updates this same object.
            Case DatabaseAcciónEnum.Editar
                Me.FormularioAcción = FormularioAcciónEnum.Eliminar
                Call EstadoBotonera()
                Me.objRegistro = seleccion
                Me.FormularioAcción = FormularioAcciónEnum.Substituir
                Call EstadoBotonera()
                Me.ctrNombre.Focus()

            Case DatabaseAcciónEnum.Eliminar
                ' Deleting shows the record read-only and asks for confirmation. Yes starts the
                ' delete in the background; any other answer clears the selection and goes back to
                ' waiting for a code.
                Me.FormularioAcción = FormularioAcciónEnum.Eliminar
                Call EstadoBotonera()
                Me.objRegistro = seleccion

                If DialogResult.Yes = ShowEliminarRegistro(Me.objRegistro, Me, 0).Resultado Then
                    Me.BloquearControles(True)
                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(MensajeEliminandoInformación)
                    Me.Refresh()
                    Dim objArgumentos As New BackgroundWorker.Argumentos
                    objArgumentos.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación
                    ' If the worker is already busy the request is dropped, and the controls
                    ' locked above are unlocked only when the running task completes.
                    If Me.ctrBackgroundWorker.IsBusy Then

                    Else
                        Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    End If
                Else
                    Me.ctrCódigo.RegistroSeleccionado = Nothing
                    Me.FormularioAcción = FormularioAcciónEnum.Predeterminada
                    Call EstadoBotonera()
                    Me.FormularioAcción = FormularioAcciónEnum.Retener
                    Call EstadoBotonera()
                    Me.ctrCódigo.Focus()
                End If

        End Select

    End Sub

    Private Sub ctrCódigo_IniciarBúsqueda(texto As Object) Handles ctrCódigo.IniciarBúsqueda

        ' Starting a search from inside the field runs the same path as clicking its button.
        Me.ctrCódigo.PerformButtonCustomClick()

    End Sub

    Private Sub ctrCódigo_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrCódigo.ButtonCustomClick

        If Me.ctrCódigo.ButtonCustom.Enabled Then
            ' Outside Agregar with an empty code, a modal search dialog lists the records, and a
            ' pick is handled like a selection. Otherwise the lookup runs in the background: in
            ' Agregar an empty code asks for the next folio, and any typed code goes to
            ' GetRegistro.
            If DatabaseAcciónEnum.Agregar <> Me.DatabaseAcción AndAlso 0 = Me.ctrCódigo.Text.Trim.Length Then
                Me.objRegistro = Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.COMCFGGIR, ModificadoresSqlEnum.Percent, "Giros", 0, "", False)
                If Not (Me.objRegistro Is Nothing) Then
                    Me.ctrCódigo.RegistroSeleccionado = Me.objRegistro
                    Call Me.ctrCódigo_RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                End If
            Else

                Me.BloquearControles(True)
                Me.ChangeProgresoControl(True, True)

                Me.ChangeNotificación(MensajeBuscandoInformación)
                Me.Refresh()

                If Me.DatabaseAcción = DatabaseAcciónEnum.Agregar AndAlso 0 = Me.ctrCódigo.Text.Length Then
                    Dim objArgumentos As New BackgroundWorker.Argumentos
                    objArgumentos.Operación = BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    If Me.ctrBackgroundWorker.IsBusy Then

                    Else
                        Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    End If

                Else
                    Dim objArgumentos As New BackgroundWorker.Argumentos
                    objArgumentos.Operación = BackgroundWorker.OperacionesEnum.GetRegistro
                    ' The typed code is copied to sCódigoBúsqueda so the worker thread reads a
                    ' string rather than the text box. WinForms controls should be used only from
                    ' the thread that owns them.
                    Me.sCódigoBúsqueda = Me.ctrCódigo.Text
                    If Me.ctrBackgroundWorker.IsBusy Then

                    Else
                        Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    End If

                End If

            End If
        End If

    End Sub

    Private Sub ctrCódigo_GotFocus(sender As Object, e As EventArgs) Handles ctrCódigo.GotFocus, ctrNombre.GotFocus

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX _
        OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
            ' The counter shows the typed length over MaxLength with no decimals, for example 3 /
            ' 40. The status bar recalculates its layout only when the counter's visibility
            ' changes.
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " / " & FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If

    End Sub

    Private Sub ctrCódigo_LostFocus(sender As Object, e As EventArgs) Handles ctrCódigo.LostFocus, ctrNombre.LostFocus

        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If

    End Sub

    Private Sub ctrCódigo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.TextChanged, ctrNombre.TextChanged

        ' The handler acts only when the sender's Modificado member, read late bound, is True. So
        ' the calls replayed from EstadoBotonera update nothing unless the field itself reports a
        ' change.
        If sender.Modificado = True Then

            Me.Modificado = True

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX _
            OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " / " & FormatNumber(sender.MaxLength, 0)
            End If

            Me.ChangeNotificación(MensajeListoParaComenzar)

            ' CanSave is recomputed on every counted edit: saving needs the Substituir state and a
            ' non-blank name. For example, reducing the name to spaces disables Guardar.
            Me.CanSave = (Me.FormularioAcción = FormularioAcciónEnum.Substituir)
            Me.CanSave = Me.CanSave AndAlso Me.ctrNombre.Text.Trim <> MensajeCampoVacío
            Me.ctrGuardar.Enabled = Me.CanSave

        End If

    End Sub

    Private Sub ctrGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click

        ' IsHandleCreated is read late bound on the clicked button. A click before the button's
        ' handle exists does nothing.
        If sender.IsHandleCreated Then

            Select Case True
                Case sender Is Me.ctrGuardar

                    Me.BloquearControles(True)
                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(MensajeGrabandoInformación)
                    Me.Refresh()

                    ' With no selected record, the save is an add, and a new record takes the
                    ' trimmed code. The name is copied untrimmed in both cases. The worker chooses
                    ' AddRecord or UpdateRecord by DatabaseAcción, not by this branch.
                    If Me.objRegistro Is Nothing Then
                        objRegistro = New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Registro
                        objRegistro.Código = Me.ctrCódigo.Text.Trim
                    End If

                    objRegistro.Nombre = Me.ctrNombre.Text

                    Dim objArgumentos As New BackgroundWorker.Argumentos
                    objArgumentos.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación
                    If Me.ctrBackgroundWorker.IsBusy Then

                    Else
                        Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    End If

                Case sender Is Me.ctrCancelar
                    ' Cancel sets DialogResult. On a form shown modally this starts a close, which
                    ' FormClosing may turn back into Retener.
                    Me.DialogResult = DialogResult.Cancel
            End Select

        End If

    End Sub

#End Region

#Region " SEGUNDO PLANO "

    ''' <summary>
    ''' Prepara un texto para incluirlo dentro de una cadena SQL
    ''' </summary>
    Private Function EscaparSql(ByVal psTexto As String) As String

        ' Backslashes are doubled, then single quotes, for the literals built in DoWork. For
        ' example, it's becomes it''s, and a\b becomes a\\b.
        Return psTexto.Replace("\", "\\").Replace("'", "''")

    End Function

    ''' <summary>
    ''' Runs on the worker thread and reads sCódigoBúsqueda, objRegistro and DatabaseAcción as the
    ''' UI thread left them. Each caller fills these before it calls RunWorkerAsync.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim objArgumentos As BackgroundWorker.Argumentos = e.Argument

        Try
            Select Case objArgumentos.Operación
                Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' The next code comes from the giros records. An empty result is turned into a
                    ' first code by the completion handler.
                    objArgumentos.Resultado = ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Registro.GetSiguienteCódigo()
                Case BackgroundWorker.OperacionesEnum.GetRegistro
                    ' Lookup by code. An empty search loads the whole table. In Agregar only an
                    ' exact code match is fetched, to detect a duplicate. Otherwise a record
                    ' matches by exact code or by a name containing the text, ordered by name.
                    If 0 = Me.sCódigoBúsqueda.Length Then
                        objArgumentos.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Colección
                        objArgumentos.Resultado.FillTable()
                    Else
                        If Me.DatabaseAcción = DatabaseAcciónEnum.Agregar Then
                            objArgumentos.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Colección
                            objArgumentos.Resultado.FillTable(New Core.Database.Parámetros With {.Where = "Código='" & EscaparSql(Me.sCódigoBúsqueda) & "'"})
                        Else
                            objArgumentos.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Colección
                            objArgumentos.Resultado.FillTable(New Core.Database.Parámetros With {.Where = "Código='" & EscaparSql(Me.sCódigoBúsqueda) & "' OR Nombre LIKE '%" & EscaparSql(Me.sCódigoBúsqueda) & "%'", .OrderBy = "Nombre"})
                        End If
                    End If
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Agregar adds objRegistro and Editar updates it. Any other action saves
                    ' nothing yet still reports success.
                    Select Case Me.DatabaseAcción
                        Case DatabaseAcciónEnum.Agregar
                            Me.objRegistro.AddRecord()
                        Case DatabaseAcciónEnum.Editar
                            Me.objRegistro.UpdateRecord()
                    End Select
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                    Me.objRegistro.DeleteRecord()
                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones

            End Select

            ' Success is flagged only when the branch ran without throwing. Both paths put the
            ' same Argumentos in e.Result, so the completion handler always receives one.
            objArgumentos.OperaciónCorrecta = True
            e.Result = objArgumentos

        Catch ex As Exception
            ' Any exception is stored in the arguments, with HasExcepción set and the success flag
            ' false, instead of reaching RunWorkerCompleted through e.Error.
            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos
        End Try

    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim objArgumentos As BackgroundWorker.Argumentos = e.Result

        If objArgumentos.OperaciónCorrecta Then
            ' Every success clears Modificado, stops the progress display and unlocks the controls
            ' before the steps for its own operation.
            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)
            Select Case objArgumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' After a save, passing through Predeterminada drops the record and blanks the
                    ' fields. Retener then reopens the code field for the next record.
                    Me.FormularioAcción = FormularioAcciónEnum.Predeterminada
                    Call EstadoBotonera()
                    Me.FormularioAcción = FormularioAcciónEnum.Retener
                    Call EstadoBotonera()
                    Me.ChangeNotificación(MensajeListoParaComenzar)
                    Me.Cursor = Cursors.Default
                    Me.ctrCódigo.Focus()
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                    ' A delete ends the same way as a save: the fields are cleared and the form
                    ' waits for a new code.
                    Me.FormularioAcción = FormularioAcciónEnum.Predeterminada
                    Call EstadoBotonera()
                    Me.FormularioAcción = FormularioAcciónEnum.Retener
                    Call EstadoBotonera()
                    Me.ChangeNotificación(MensajeListoParaComenzar)
                    Me.Cursor = Cursors.Default
                    Me.ctrCódigo.Focus()
                Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' An empty next code becomes the first code: MaxLength - 1 zeros followed by
                    ' 1. For example, a MaxLength of 4 gives 0001, and a MaxLength of 0 makes New
                    ' String throw. Either way the form enters Substituir with the name focused.
                    If objArgumentos.Resultado.ToString.Length > 0 Then
                        Me.ctrCódigo.Text = objArgumentos.Resultado.ToString
                        Me.ctrCódigo.Focus()
                        Me.FormularioAcción = FormularioAcciónEnum.Substituir
                        Call EstadoBotonera()
                        Me.ChangeNotificación(MensajeListoParaComenzar)
                        Me.Cursor = Cursors.Default
                        Me.ctrNombre.Focus()
                    Else
                        Me.ctrCódigo.Text = New String("0"c, Me.ctrCódigo.MaxLength - 1) & "1"
                        Me.ctrCódigo.Focus()
                        Me.FormularioAcción = FormularioAcciónEnum.Substituir
                        Call EstadoBotonera()
                        Me.ChangeNotificación(MensajeListoParaComenzar)
                        Me.Cursor = Cursors.Default
                        Me.ctrNombre.Focus()
                    End If
                ' GetRegistro is handled by DatabaseAcción. Any other action, such as Ver, takes
                ' no further step after the controls are unlocked.
                Case BackgroundWorker.OperacionesEnum.GetRegistro
                    Select Case Me.DatabaseAcción
                        Case DatabaseAcciónEnum.Agregar
                            ' In Agregar the result tells whether the code is free. No rows lets
                            ' the name be typed; any row shows the already-exists message and
                            ' resets the form to Retener.
                            If objArgumentos.Resultado Is Nothing _
                            OrElse objArgumentos.Resultado.Count = 0 Then
                                Me.FormularioAcción = FormularioAcciónEnum.Substituir
                                Call EstadoBotonera()
                                Me.ChangeNotificación(MensajeListoParaComenzar)
                                Me.Cursor = Cursors.Default
                                Me.ctrNombre.Focus()
                            Else
                                ZenriTor.JALRINIX.Módulos.Mensajes.ShowRegistroYaExiste("Código", Me, True, 0)
                                Me.FormularioAcción = FormularioAcciónEnum.Predeterminada
                                Call EstadoBotonera()
                                Me.FormularioAcción = FormularioAcciónEnum.Retener
                                Call EstadoBotonera()
                                Me.ChangeNotificación(MensajeListoParaComenzar)
                                Me.Cursor = Cursors.Default
                                Me.ctrCódigo.Focus()
                            End If
                        Case DatabaseAcciónEnum.Eliminar
                            ' With a typed code, no match reports that the record does not exist.
                            ' Exactly one match whose code equals the typed text is selected as if
                            ' it had been picked. Anything else, such as one code match plus one
                            ' name match, lists the rows in two columns of 100 and 300 pixels.
                            If Me.ctrCódigo.Text.Length > 0 Then

                                If objArgumentos.Resultado Is Nothing _
                                OrElse objArgumentos.Resultado.Count = 0 Then
                                    ZenriTor.JALRINIX.Módulos.Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                    Me.FormularioAcción = FormularioAcciónEnum.Predeterminada
                                    Call EstadoBotonera()
                                    Me.FormularioAcción = FormularioAcciónEnum.Retener
                                    Call EstadoBotonera()
                                    Me.ChangeNotificación(MensajeListoParaComenzar)
                                    Me.Cursor = Cursors.Default
                                    Me.ctrCódigo.Focus()
                                ElseIf Not (objArgumentos.Resultado Is Nothing) _
                                AndAlso objArgumentos.Resultado.Count = 1 _
                                AndAlso objArgumentos.Resultado(0).Código = Me.ctrCódigo.Text Then
                                    Me.ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                    Call Me.ctrCódigo_RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                Else
                                    Me.ctrCódigo.MostrarBúsqueda(objArgumentos.Resultado, New String() {"Código", "Nombre del Giro"}, New Integer() {100, 300})
                                End If

                            Else
                                ' An empty code shows whatever came back, which is the whole
                                ' table.
                                Me.ctrCódigo.MostrarBúsqueda(objArgumentos.Resultado, New String() {"Código", "Nombre del Giro"}, New Integer() {100, 300})
                            End If
                        Case DatabaseAcciónEnum.Editar
                            ' Editar follows the same rules as Eliminar for a typed code.
                            If Me.ctrCódigo.Text.Length > 0 Then

                                If objArgumentos.Resultado Is Nothing _
                                OrElse objArgumentos.Resultado.Count = 0 Then
                                    ZenriTor.JALRINIX.Módulos.Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                    Me.FormularioAcción = FormularioAcciónEnum.Predeterminada
                                    Call EstadoBotonera()
                                    Me.FormularioAcción = FormularioAcciónEnum.Retener
                                    Call EstadoBotonera()
                                    Me.ChangeNotificación(MensajeListoParaComenzar)
                                    Me.Cursor = Cursors.Default
                                    Me.ctrCódigo.Focus()
                                ElseIf Not (objArgumentos.Resultado Is Nothing) _
                                AndAlso objArgumentos.Resultado.Count = 1 _
                                AndAlso objArgumentos.Resultado(0).Código = Me.ctrCódigo.Text Then
                                    Me.ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                    Call Me.ctrCódigo_RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                Else
                                    Me.ctrCódigo.MostrarBúsqueda(objArgumentos.Resultado, New String() {"Código", "Nombre del Giro"}, New Integer() {100, 300})
                                End If

                            Else
                                ' With an empty code, a Nothing result shows no list.
                                If objArgumentos.Resultado Is Nothing Then

                                Else

                                    Me.ctrCódigo.MostrarBúsqueda(objArgumentos.Resultado, New String() {"Código", "Nombre del Giro"}, New Integer() {100, 300})
                                End If
                            End If
                    End Select
            End Select
        Else
            If objArgumentos.HasExcepción Then
                ' A database error goes through ShowErrorMessage with the MySqlException. Any
                ' other error is shown in a plain message box with its message and the form's
                ' title. Both branches restore the notification, cursor, progress display and
                ' controls.
                If TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    Me.ChangeNotificación(MensajeListoParaComenzar)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                Else
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.ChangeNotificación(MensajeListoParaComenzar)
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(Me, objArgumentos.Excepción.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

        ' When the operation's numeric value is 0, the form resets its action and closes, whether
        ' the task succeeded or failed. Other operations never close the form here.
        If 0 = objArgumentos.Operación Then
            Me.DatabaseAcción = DatabaseAcciónEnum.Predeterminada
            Me.Close()
        End If

    End Sub

#End Region

End Class
End Namespace
