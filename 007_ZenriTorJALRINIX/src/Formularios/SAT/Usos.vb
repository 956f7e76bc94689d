' Drives a single-record maintenance screen for Uso records (a code plus a name) that adds, edits
' or deletes one record at a time, according to the user's permissions. Forma_Load reads the
' permissions, and Forma_Shown picks the starting DatabaseAcción. LimpiarInformación then sets the
' controls and toolbar for the current FormularioAcción state: Ninguna, Inicializar, Adicionando
' or MostrandoInformación. Entering a code starts ctrBackgroundWorker, whose DoWork looks records
' up, saves objRegistro or deletes it, and whose completion handler moves the form to its next
' state. Most resets run LimpiarInformación twice, first as Ninguna to clear the fields and then
' as Inicializar to reopen code entry.
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales


Namespace Formularios.SAT
Public Class Usos
#Region " Variables Privadas "

    ''' <summary>
    ''' Holds the link font colour read from the code box's style, or Nothing when the style has
    ''' none; the constructor and CambiaEstilo recolour the button icon only when it is set.
    ''' </summary>
    Private objColorLetra = Nothing 'Se utiliza para almacenar el color de la letra del textbox-button

#End Region
#Region " Propiedades Públicas "

    ''' <summary>
    ''' The one record the form currently works on. It is set by a selection in ctrCódigo, by the
    ''' search dialog, or by a save of a new code, and it is cleared in the Ninguna state.
    ''' AddRecord, UpdateRecord and DeleteRecord in the background worker all run on it.
    ''' </summary>
    Public WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Sat.Uso.Registro

#End Region
#Region " Constructor "

    ''' <summary>
    ''' Builds the controls and gives the code box its custom button icon; the icon starts as the
    ''' resized search image, and CambiaEstilo later swaps it according to DatabaseAcción.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        ' Inicializamos los controles del formulario
        InicializaControles()

        ' Obtenemos el estilo del botón personalizado
        ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        ' Looks up the link colour attribute of the style assigned to ctrCódigo; when one is found
        ' the icon is recoloured with it, otherwise the plain image stays.
        objColorLetra = Me.GetEstiloAtributo(ctrEstiloProvider.GetEstilo(Me.ctrCódigo), Constantes.cEstiloFontLinkColor)
        If (Not IsNothing(objColorLetra)) Then
            ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(&H0, &H0, &H0, &H0), Color.FromArgb(&HFF, &HFF, &HFF, &HFF), objColorLetra, True)
        End If

    End Sub

#End Region
#Region " Métodos Privados "
#Region " Métodos Accesso "

    ''' <summary>
    ''' Applies the user's permissions and leaves the form in the Ninguna state; choosing the actual
    ''' action is left to Forma_Shown, which also restores the cursor set to waiting here.
    ''' </summary>
    Private Sub Forma_Load(ByVal sender As [Object], ByVal e As EventArgs) Handles Me.Load

        Cursor = Cursors.WaitCursor

        ' Obtenemos el diccionario de accesos especiales
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        ' Inicializamos los accesos del formulario
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        ' A permission is granted when the action parameter list for ClaveAutorizada does not
        ' contain its flag: a list holding only ParámetroEditar makes CanEdit False while
        ' CanAddNew and CanDelete stay True.
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' The toolbar items mirror the flags for now; LimpiarInformación later re-enables them
        ' through EstadoToolBar, which also requires each item to be visible.
        Me.ctrToolItemNew.Enabled = Me.CanAddNew
        Me.ctrToolItemEdit.Enabled = Me.CanEdit
        Me.ctrToolItemDelete.Enabled = Me.CanDelete

        ' Inicializamos la lista de los controles a bloquear
        Me.ControlesABloquear.Add(Me.ctrToolBar)
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' Seteamos el estado inicial del formulario
        Me.FormularioAcción = FormularioAcciónEnum.Ninguna

        ' In the Ninguna state this clears objRegistro and both text boxes and leaves only Close
        ' enabled, so nothing is editable until Forma_Shown runs.
        LimpiarInformación()

        ' Display the form
        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Settles which database action the form opens in. A requested action is kept when it is
    ''' permitted; otherwise the next permitted one is taken. With no permission at all,
    ''' DatabaseAcción stays Ninguna and code entry stays disabled.
    ''' </summary>
    Private Sub Forma_Shown(ByVal sender As [Object], ByVal e As EventArgs) Handles Me.Shown

        Cursor = Cursors.WaitCursor

        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        ' Determinamos la acción inicial del formulario
        Select Case Me.DatabaseAcción

            Case DatabaseAcciónEnum.Ninguna

                ' Select Case True takes the first case whose expression is True, so with no
                ' preset action the preference order is add, then edit, then delete.
                Select Case True

                    ' Agregar
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Adicionar

                        ' Editar
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Editar

                        ' Eliminar
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar

                End Select

            Case DatabaseAcciónEnum.Adicionar

                ' Resetting to Ninguna first means that, if no case below matches, the form ends
                ' with no action instead of keeping one that is not permitted.
                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna

                ' Siguiente
                Select Case True

                    ' Agregar
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Adicionar

                        ' Editar
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Editar

                        ' Eliminar
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar

                End Select

            Case DatabaseAcciónEnum.Editar

                ' Edit keeps priority when allowed, then the code falls back to delete and finally
                ' to add; for example CanEdit False, CanDelete False and CanAddNew True ends in
                ' Adicionar.
                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna

                ' Siguiente
                Select Case True

                    ' Editar
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Editar

                        ' Eliminar
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar

                        ' Agregar
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Adicionar

                End Select

            Case DatabaseAcciónEnum.Eliminar

                ' Same pattern for delete, falling back to add and then to edit.
                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna

                ' Siguiente
                Select Case True

                    ' Eliminar
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar

                        ' Agregar
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Adicionar

                        ' Editar
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Editar

                End Select

            ' Buscar is left as it is. Since it is not Ninguna, the code below still runs
            ' CambiaEstilo and opens code entry, and CambiaEstilo has no case for it, so the icon
            ' stays unchanged.
            Case DatabaseAcciónEnum.Buscar

        End Select

        ' Any chosen action opens code entry in the Inicializar state; with none, ctrCódigo stays
        ' disabled and only Close is usable, as Forma_Load left it.
        If Me.DatabaseAcción <> DatabaseAcciónEnum.Ninguna Then

            ' Modificamos el estilo del botón personalizado
            CambiaEstilo()

            ' Inicializamos en modo nuevo
            Me.FormularioAcción = FormularioAcciónEnum.Inicializar
            LimpiarInformación()

        Else

            ' Bloqueamos los controles
            ctrCódigo.Enabled = False

        End If

        ChangeNotificación(Constantes.MensajeEsperándose)

        Cursor = Cursors.Default

        ' The box is enabled exactly when an action was chosen above, so focus is only given in
        ' that case.
        If ctrCódigo.Enabled Then
            ctrCódigo.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Swallows the Enter key (character 13) by marking it handled; the branches for ctrCódigo and
    ''' ctrNombre are empty, so Enter causes nothing else.
    ''' </summary>
    Private Sub Forma_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True

            Select Case True

                Case Me.ActiveControl Is ctrCódigo


                Case Me.ActiveControl Is ctrNombre

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Controls closing, and a close is refused while the worker is running. With an active action,
    ''' leaving an editing state asks for confirmation when there are changes, and then returns the
    ''' form to blank code entry instead of closing it. Only a close from the Inicializar state, or
    ''' with no action, goes through.
    ''' </summary>
    Private Sub Forma_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' Verificamos que el BackgrundWorker no esté ocupado
        If Me.ctrBackgroundWorker.IsBusy Then

            ' Cancelamos el cierre del formulario
            e.Cancel = True

            Exit Sub

        End If

        If (Me.DatabaseAcción <> DatabaseAcciónEnum.Ninguna) Then

            ' In Inicializar at most a code has been typed, so the question about unsaved
            ' information is asked only in the other states, and only after a change.
            If (Me.Modificado AndAlso Me.FormularioAcción <> FormularioAcciónEnum.Inicializar) Then

                Dim objRetVal As Core.Forms.Mensaje.MensajeResultStruct = Mensajes.ShowNotSaveMessage(Me, Constantes.cPreguntaGrabarInformación, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, Constantes.cMensajeString, True, Nothing, 0)
                ' Any answer other than Yes keeps the form open with its data intact.
                If (objRetVal.Resultado <> DialogResult.Yes) Then

                    ' Cancelamos el cierre del formulario
                    e.Cancel = True

                    Exit Sub

                End If

            End If

            ' Closing from an editing state acts as a reset: Ninguna clears the fields and the
            ' record, Inicializar reopens code entry, and the close is cancelled, so a second
            ' close is needed to actually leave.
            If (Me.FormularioAcción <> FormularioAcciónEnum.Inicializar) Then

                ' Inicializamos en modo nuevo
                Me.FormularioAcción = FormularioAcciónEnum.Ninguna
                LimpiarInformación()
                Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                LimpiarInformación()

                ctrCódigo.Focus()

                ' Cancelamos el cierre del formulario
                e.Cancel = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Applies the current FormularioAcción to the controls, the toolbar and Modificado; callers
    ''' set FormularioAcción first and then call this. Each case ends by running ctrNombreCambiado
    ''' and then forcing Modificado back to False. That handler, and the TextChanged events raised
    ''' by assigning text here, mark the form modified and recalculate CanSave and ctrGuardar.
    ''' </summary>
    Private Sub LimpiarInformación()

        Select Case Me.FormularioAcción

            ' Full reset: nothing is editable, only Close stays enabled and the current record is
            ' dropped; it is the first half of every reset pair.
            Case FormularioAcciónEnum.Ninguna

                ' Botonoes del ToolBar
                EstadoToolBar(False, True, False, False, False, False, False)

                ' Variables Miembro
                objRegistro = Nothing

                ' Controles heredados
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False

                ctrCódigo.Text = ""
                ctrNombre.Text = ""

                ' Controles
                ctrNombreCambiado(ctrCódigo, EventArgs.Empty)

                'Modificado
                Me.Modificado = False

            ' Waits for a code, but does not clear the text, which is why resets run Ninguna
            ' first. Search is offered only when CanSearch holds and the action is Editar or
            ' Eliminar.
            Case FormularioAcciónEnum.Inicializar

                ' Botonoes del ToolBar
                EstadoToolBar(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete, Me.CanSearch AndAlso (Me.DatabaseAcción = DatabaseAcciónEnum.Editar OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar), False)

                ' Controles heredados
                ctrCódigo.Enabled = True
                ctrNombre.Enabled = False

                ' Controles
                ctrNombreCambiado(ctrCódigo, EventArgs.Empty)

                ' Modificado
                Me.Modificado = False

            ' Serves both adding and editing a name: the code is locked and the name is open. Save
            ' starts enabled only with a non-blank name; a name of three spaces trims to length 0
            ' and leaves it disabled. ctrNombreCambiado recomputes CanSave on every later
            ' keystroke.
            Case FormularioAcciónEnum.Adicionando                          ' Agregar

                ' Botonoes del ToolBar
                EstadoToolBar(Me.CanSave AndAlso ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)

                ' Controles heredados
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = True

                ' Controles
                ctrNombreCambiado(ctrNombre, EventArgs.Empty)

                ' Modificado
                Me.Modificado = False

            ' Shows objRegistro read-only; objRegistro must be set before this state is applied,
            ' since its Código and Nombre are read directly.
            Case FormularioAcciónEnum.MostrandoInformación

                ' Botonoes del ToolBar
                EstadoToolBar(False, True, False, False, False, False, False)

                ' Controles heredados
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False

                ' Variables miembro
                With objRegistro
                    ctrCódigo.Text = .Código
                    ctrNombre.Text = .Nombre
                End With

                ' Controles
                ctrNombreCambiado(ctrCódigo, EventArgs.Empty)

                'Modificado
                Me.Modificado = False

        End Select

    End Sub

    ''' <summary>
    ''' Chooses the code box icon for the action: the search image when adding and the person image
    ''' when editing or deleting. Each is resized to 12 by 12 and recoloured with objColorLetra when
    ''' that is set. Runs on DatabaseActionChanged and is also called from Forma_Shown; any other
    ''' action leaves the icon as it is.
    ''' </summary>
    Private Sub CambiaEstilo() Handles Me.DatabaseActionChanged

        Select Case Me.DatabaseAcción

            Case DatabaseAcciónEnum.Adicionar                      ' Agregar

                'Imagen del boton personalizado
                ctrCódigo.ButtonCustom.Image = If(Me.objColorLetra Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12), Color.FromArgb(&H0, &H0, &H0, &H0), Color.FromArgb(&HFF, &HFF, &HFF, &HFF), Me.objColorLetra, True))

            Case DatabaseAcciónEnum.Editar                         ' Editar

                'Imagen del boton personalizado
                ctrCódigo.ButtonCustom.Image = If(Me.objColorLetra Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Person, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Person, 12, 12), Color.FromArgb(&H0, &H0, &H0, &H0), Color.FromArgb(&HFF, &HFF, &HFF, &HFF), Me.objColorLetra, True))

            Case DatabaseAcciónEnum.Eliminar                       ' Eliminar

                'Imagen del boton personalizado
                ctrCódigo.ButtonCustom.Image = If(Me.objColorLetra Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Person, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Person, 12, 12), Color.FromArgb(&H0, &H0, &H0, &H0), Color.FromArgb(&HFF, &HFF, &HFF, &HFF), Me.objColorLetra, True))

        End Select

    End Sub

    Private Sub ChangeFormProgresoControl(ByVal Message As String) Handles Me.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Enables toolbar items from the flags in the order save, close, new, edit, delete, search,
    ''' print. Save and close are mirrored to the ctrGuardar and ctrCancelar buttons. The other
    ''' items are enabled only when they are also visible, so a hidden item stays disabled whatever
    ''' flag is passed.
    ''' </summary>
    Private Sub EstadoToolBar(Optional ByVal Salvar As Boolean = True, Optional ByVal Cerrar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal EditarNombre As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)

        Me.ctrToolItemSave.Enabled = Salvar
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = Cerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        Me.ctrToolItemNew.Enabled = Me.ctrToolItemNew.Visible AndAlso Nuevo
        Me.ctrToolItemEdit.Enabled = Me.ctrToolItemEdit.Visible AndAlso EditarNombre
        Me.ctrToolItemDelete.Enabled = Me.ctrToolItemDelete.Visible AndAlso Eliminar
        Me.ctrToolItemSearch.Enabled = Me.ctrToolItemSearch.Visible AndAlso Buscar
        Me.ctrToolItemPrint.Enabled = Me.ctrToolItemPrint.Visible AndAlso Imprimir

    End Sub

    Private Sub ctrCódigoEsperndoSelección(ByVal sender As Object) Handles ctrCódigo.EsperandoSelección

        ChangeNotificación(Constantes.MensajeEsperandoSelección)

    End Sub

    ''' <summary>
    ''' Reacts to a record chosen in ctrCódigo, whether the control raised the event or the method
    ''' was called directly after a search; e is the record or Nothing. Nothing only resets the
    ''' status message. In delete mode the record is shown and the delete is confirmed; in edit mode
    ''' it is shown and its name is then opened. In add mode nothing happens beyond storing the
    ''' record.
    ''' </summary>
    Private Sub ctrCódigoRegistroCambiado(ByVal sender As Object, ByVal e As Object) Handles ctrCódigo.RegistroChanged

        Me.objRegistro = CType(e, ZenriTor.JALRINIX.Database.Módulos.Sat.Uso.Registro)

        If (Me.objRegistro Is Nothing) Then

            ChangeNotificación(Constantes.MensajeEsperándose)

            If ctrCódigo.Enabled Then
                ctrCódigo.Focus()
            End If

        Else

            Select Case Me.DatabaseAcción

                Case DatabaseAcciónEnum.Eliminar

                    'Pasamos a deshabilitar los controles
                    Me.FormularioAcción = FormularioAcciónEnum.MostrandoInformación
                    LimpiarInformación()

                    ' objRegistro is taken from e again after the display step, so the
                    ' confirmation and the background delete use the selected record.
                    Me.objRegistro = CType(e, ZenriTor.JALRINIX.Database.Módulos.Sat.Uso.Registro)

                    'Pedimos confirmación para eliminar el registro
                    Dim objRetVal As Core.Forms.Mensaje.MensajeResultStruct = Mensajes.ShowEliminarRegistro(Me.objRegistro, Me, 0)
                    ' On Yes the form is locked and the delete runs in the worker; its completion
                    ' handler then closes the form.
                    If (objRetVal.Resultado = DialogResult.Yes) Then

                        'Bloqueamos el formulario
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)
                        ChangeNotificación(Constantes.MensajeEliminandoInformación)
                        Me.Refresh()

                        'Inicializamos los parámetros del backgrounworker
                        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos
                        objArgumentos.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación

                        'Iniciamos el proceso del backgrounworker
                        If (Not ctrBackgroundWorker.IsBusy) Then
                            ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                        End If

                    Else

                        'Seteamos el Objeto del SearchTextBoxX a Nothing()
                        ctrCódigo.RegistroSeleccionado = Nothing

                        'Pasamos a deshabilitar los controles
                        Me.FormularioAcción = FormularioAcciónEnum.Ninguna
                        ' Declining clears the selection in ctrCódigo and resets to empty code
                        ' entry through the usual Ninguna-then-Inicializar pair.
                        LimpiarInformación()

                        'Pasamos a habilitar los controles
                        Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                        LimpiarInformación()

                        ctrCódigo.Focus()

                    End If

                Case DatabaseAcciónEnum.Editar

                    'Pasamos a deshabilitar los controles
                    Me.FormularioAcción = FormularioAcciónEnum.MostrandoInformación
                    LimpiarInformación()

                    ' After the record is shown, switching to Adicionando unlocks the name; the
                    ' later save sees DatabaseAcción Editar and calls UpdateRecord rather than
                    ' AddRecord.
                    Me.objRegistro = CType(e, ZenriTor.JALRINIX.Database.Módulos.Sat.Uso.Registro)

                    'Habilitamos los controles
                    Me.FormularioAcción = FormularioAcciónEnum.Adicionando
                    LimpiarInformación()

                    ctrNombre.Focus()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Routes the control's search request to the custom button handler, so typing and clicking
    ''' share one path.
    ''' </summary>
    Private Sub ctrCódigoIniciarBúsqueda(ByVal sender As Object) Handles ctrCódigo.IniciarBúsqueda

        ctrCódigo.PerformButtonCustomClick()

    End Sub

    ''' <summary>
    ''' Starts a lookup for the code box. In add mode an empty code does nothing. In edit or delete
    ''' mode an empty code opens the search dialog synchronously and, when a record is picked,
    ''' passes it straight to ctrCódigoRegistroCambiado. Any other case locks the form and runs
    ''' GetRegistro in the worker, whose result is handled in ctrThread_ProcessCompleted.
    ''' </summary>
    Private Sub ctrCódigoCustomClick(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.ButtonCustomClick
        If Not Me.ctrCódigo.ButtonCustom.Enabled Then
            Exit Sub
        End If

        If (Me.DatabaseAcción = DatabaseAcciónEnum.Adicionar AndAlso Me.ctrCódigo.Text.Trim.Length = 0) Then
            Exit Sub
        End If

        If (Me.DatabaseAcción <> DatabaseAcciónEnum.Adicionar AndAlso Me.ctrCódigo.Text.Trim.Length = 0) Then
            Me.objRegistro = CType(ZenriTor.JALRINIX.Módulos.Búsquedas.BuscarRegistro(Me, AplicacionesEnum.SATUSO, ModificadoresSqlEnum.None, Constantes.SQLComplementoBusquedaCódigoTExto, 0, "", False), ZenriTor.JALRINIX.Database.Módulos.Sat.Uso.Registro)

            If Me.objRegistro IsNot Nothing Then
                Me.ctrCódigo.RegistroSeleccionado = Me.objRegistro
                Me.ctrCódigoRegistroCambiado(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
            End If

            Exit Sub
        End If

        ' Bloqueamos el formulario
        Me.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeBuscandoInformación)
        Me.Refresh()

        ' Inicializamos los parámetros del backgrounworker
        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos
        If (Me.DatabaseAcción = DatabaseAcciónEnum.Adicionar AndAlso Me.ctrCódigo.Text.Length = 0) Then
            'No hace nada
        Else
            objArgumentos = New Clases.BackgroundWorker.Argumentos
            objArgumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro
        End If

        ' Iniciamos el proceso del backgrounworker
        If (Not Me.ctrBackgroundWorker.IsBusy) Then
            Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
        End If

    End Sub

    ''' <summary>
    ''' On focus, shows a character counter made of the current length and MaxLength joined by
    ''' cLimpiarDiskS; for example 3 characters in a box limited to 10 shows 3 and 10. The status
    ''' bar layout is recalculated only when the counter's visibility actually changes.
    ''' </summary>
    Private Sub ctrCódigoCambiado(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.GotFocus, ctrNombre.GotFocus

        If (TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX) Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.cLimpiarDiskS & FormatNumber(sender.MaxLength, 0)
            If (Not Me.ctrStatusBarCaracteresDisponibles.Visible) Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hides the counter when either box loses focus, again recalculating the layout only on a
    ''' change.
    ''' </summary>
    Private Sub ctrNombreEsperndoSelección(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.LostFocus, ctrNombre.LostFocus
        If (Me.ctrStatusBarCaracteresDisponibles.Visible) Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' TextChanged handler for both boxes, also called by LimpiarInformación, and read-only boxes
    ''' are ignored. Otherwise it marks the form modified and refreshes the counter. It enables Save
    ''' only in the Adicionando state with a non-blank name.
    ''' </summary>
    Private Sub ctrNombreCambiado(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.TextChanged, ctrNombre.TextChanged

        If (sender.ReadOnly) Then
            Exit Sub
        End If

        Me.Modificado = True

        If (TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX) Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.cLimpiarDiskS & FormatNumber(sender.MaxLength, 0)
        End If

        Me.ChangeNotificación(Constantes.MensajeEsperándose)

        Me.CanSave = (Me.FormularioAcción = FormularioAcciónEnum.Adicionando)
        Me.CanSave = Me.CanSave AndAlso ctrNombre.Text.Trim <> ""

        Me.ctrGuardar.Enabled = Me.CanSave

    End Sub

    ''' <summary>
    ''' Handles the bottom Save and Cancel buttons; a disabled sender is ignored.
    ''' </summary>
    Private Sub ctrBotonesClick(ByVal sender As Object, ByVal e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click

        If (Not sender.Enabled) Then
            Exit Sub
        End If

        Select Case True

            Case sender Is Me.ctrGuardar

                'Bloqueamos el formulario
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()

                ' A missing record means a new code is being added, so a record is built from the
                ' trimmed code. In edit mode the selected record keeps its code and only the name
                ' changes. The name is stored untrimmed.
                If (Me.objRegistro Is Nothing) Then
                    Me.objRegistro = New ZenriTor.JALRINIX.Database.Módulos.Sat.Uso.Registro
                    Me.objRegistro.Código = ctrCódigo.Text.Trim
                End If

                Me.objRegistro.Nombre = ctrNombre.Text

                'Inicializamos los parámetros del backgrounworker
                Dim objArgumentos As New Clases.BackgroundWorker.Argumentos
                objArgumentos.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación

                'Iniciamos el proceso del backgrounworker
                If (Not ctrBackgroundWorker.IsBusy) Then
                    ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                End If

            ' When setting DialogResult closes the form, the close still passes through
            ' Forma_Closing, which may turn it into a reset.
            Case sender Is Me.ctrCancelar 'Si es el botón de CANCELAR, cerramos el formulario
                Me.DialogResult = DialogResult.Cancel

        End Select

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and performs the operation named in the arguments. Both the
    ''' success path and the catch path pack the outcome, and any exception, into the same
    ''' Argumentos object and hand it back through e.Result. The completion handler therefore reads
    ''' its flags rather than e.Error.
    ''' </summary>
    Private Sub ctrThread_ProcessStart(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = e.Argument

        Try
            Select Case objArgumentos.Operación
                Case BackgroundWorker.OperacionesEnum.GetRegistro

                    'Se toman los registros que coinciden con el código capturado
                    If (Me.ctrCódigo.Text.Length = 0) Then

                        ' With an empty code, DataBind is called with no parameters, so no filter
                        ' is passed.
                        objArgumentos.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Sat.Uso.Colección
                        objArgumentos.Resultado.DataBind()

                    ElseIf (Me.DatabaseAcción = DatabaseAcciónEnum.Adicionar) Then

                        objArgumentos.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Sat.Uso.Colección
                        ' Add mode checks for a duplicate with a filter on the trimmed code.
                        ' Backslashes are doubled before single quotes are, so a\b becomes a\\b
                        ' and O'Neil becomes O''Neil inside the literal that cSQLComillaSimple
                        ' closes.
                        objArgumentos.Resultado.DataBind(New ZenriTor.Core.Database.Parámetros With {.Where = Constantes.SQLComplementoBusquedaCódigoTexto & Me.ctrCódigo.Text.Trim.Replace("\", "\\").Replace("'", "''") & Constantes.cSQLComillaSimple})

                    Else

                        objArgumentos.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Sat.Uso.Colección
                        ' Edit and delete modes build a filter from cSQLTOP0, cSQLOr, cSQLMayús
                        ' and cSQLMayúsIgual0 around the untrimmed, escaped code, which appears
                        ' twice, and order it by code ascending. The rows feed the exact-match or
                        ' picker logic in the completion handler.
                        objArgumentos.Resultado.DataBind(New ZenriTor.Core.Database.Parámetros With {.Where = Constantes.cSQLTOP0 & Me.ctrCódigo.Text.Replace("\", "\\").Replace("'", "''") & Constantes.cSQLOr & Constantes.cSQLMayús & Me.ctrCódigo.Text.Replace("\", "\\").Replace("'", "''") & Constantes.cSQLMayúsIgual0, .OrderBy = Constantes.cSQLKCódigoAsc})

                    End If

                Case BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ' The save follows DatabaseAcción: Adicionar inserts objRegistro and Editar
                    ' updates it; any other action does nothing yet still reports success.
                    Select Case Me.DatabaseAcción

                        Case DatabaseAcciónEnum.Adicionar

                            objRegistro.AddRecord()

                        Case DatabaseAcciónEnum.Editar

                            objRegistro.UpdateRecord()

                    End Select

                Case BackgroundWorker.OperacionesEnum.EliminandoInformación

                    objRegistro.DeleteRecord()

            End Select

            objArgumentos.OperaciónCorrecta = True

            e.Result = objArgumentos

        Catch ex As Exception

            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False

            e.Result = objArgumentos

        End Try

    End Sub

    ''' <summary>
    ''' Back on the UI thread, turns the worker's result into the next form state. A successful
    ''' operation unlocks the form and clears Modificado before branching on the operation. A
    ''' failure unlocks it and shows an error, and a MySqlException gets its own message call.
    ''' </summary>
    Private Sub ctrThread_ProcessCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = e.Result

        If (objArgumentos.OperaciónCorrecta) Then

            'Se realizo la operación sin ningún problema
            Me.Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case objArgumentos.Operación

                Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones
                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                ' After a save the form returns to empty code entry through the
                ' Ninguna-then-Inicializar pair, ready for the next code.
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación

                    'Pasamos a deshabilitar los controles
                    Me.FormularioAcción = FormularioAcciónEnum.Ninguna
                    LimpiarInformación()

                    'Pasamos a habilitar los controles
                    Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                    LimpiarInformación()

                    ChangeNotificación(Constantes.MensajeEsperándose)
                    Cursor = Cursors.Default

                    ctrCódigo.Focus()

                ' Same reset after a delete, although the check at the end of this method then
                ' closes the form.
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación

                    'Pasamos a deshabilitar los controles
                    Me.FormularioAcción = FormularioAcciónEnum.Ninguna
                    LimpiarInformación()

                    'Pasamos a habilitar los controles
                    Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                    LimpiarInformación()

                    ChangeNotificación(Constantes.MensajeEsperándose)
                    Cursor = Cursors.Default

                    ctrCódigo.Focus()

                Case BackgroundWorker.OperacionesEnum.GetRegistro

                    Select Case Me.DatabaseAcción

                        '------------------------------------------------------------------------------------
                        Case DatabaseAcciónEnum.Adicionar

                            ' In add mode, zero matching rows means the code is free, so the name
                            ' becomes editable; any match reports that the code already exists and
                            ' resets code entry.
                            If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.RegistrosEncontrados = 0 Then

                                'Pasamos a habilitar los controles
                                Me.FormularioAcción = FormularioAcciónEnum.Adicionando
                                LimpiarInformación()

                                'Reprogramamos el mensaje del contador
                                Me.ChangeNotificación(Constantes.MensajeEsperándose)
                                Cursor = Cursors.Default

                                ctrNombre.Focus()

                            Else

                                Mensajes.ShowRegistroYaExiste("Código", Me, True, 0)

                                'Pasamos a deshabilitar los controles
                                Me.FormularioAcción = FormularioAcciónEnum.Ninguna
                                LimpiarInformación()

                                'Pasamos a habilitar los controles
                                Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                                LimpiarInformación()

                                ChangeNotificación(Constantes.MensajeEsperándose)
                                Cursor = Cursors.Default

                                ctrCódigo.Focus()

                            End If

                            '------------------------------------------------------------------------------------
                        Case DatabaseAcciónEnum.Editar
                            If (Me.ctrCódigo.Text.Length > 0) Then
                                'Checamos el registro
                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.RegistrosEncontrados = 0 Then

                                    'Se mostró el mensaje de error y deshabilitamos todos los controles del formulario
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)

                                    'Pasamos a deshabilitar los controles
                                    Me.FormularioAcción = FormularioAcciónEnum.Ninguna
                                    LimpiarInformación()

                                    'Pasamos a habilitar los controles
                                    Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                                    LimpiarInformación()

                                    ChangeNotificación(Constantes.MensajeEsperándose)
                                    Cursor = Cursors.Default

                                    ctrCódigo.Focus()

                                Else

                                    ' A lookup is accepted directly only when exactly one row
                                    ' comes back and its Código equals the typed text. If two rows
                                    ' come back, the picker opens instead, with code and text
                                    ' columns 100 and 300 wide.
                                    If objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.RegistrosEncontrados = 1 AndAlso objArgumentos.Resultado(0).Código = Me.ctrCódigo.Text Then
                                        Me.ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                        Me.ctrCódigoRegistroCambiado(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                    Else
                                        Me.ctrCódigo.BuscarRegistro(objArgumentos.Resultado, {"Código", Constantes.cMensajeTexto}, {100, 300})
                                    End If
                                End If

                            Else
                                ' With no code typed, the picker opens only when a result
                                ' collection exists.
                                If Not objArgumentos.Resultado Is Nothing Then
                                    Me.ctrCódigo.BuscarRegistro(objArgumentos.Resultado, {"Código", Constantes.cMensajeTexto}, {100, 300})
                                End If
                            End If

                            '------------------------------------------------------------------------------------
                        Case DatabaseAcciónEnum.Eliminar

                            If (Me.ctrCódigo.Text.Length > 0) Then
                                'Checamos el registro
                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.RegistrosEncontrados = 0 Then

                                    'Se mostró el mensaje de error y deshabilitamos todos los controles del formulario
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)

                                    'Pasamos a deshabilitar los controles
                                    Me.FormularioAcción = FormularioAcciónEnum.Ninguna
                                    LimpiarInformación()

                                    'Pasamos a habilitar los controles
                                    Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                                    LimpiarInformación()

                                    ChangeNotificación(Constantes.MensajeEsperándose)
                                    Cursor = Cursors.Default

                                    ctrCódigo.Focus()

                                Else

                                    If objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.RegistrosEncontrados = 1 AndAlso objArgumentos.Resultado(0).Código = Me.ctrCódigo.Text Then
                                        Me.ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                        Me.ctrCódigoRegistroCambiado(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                    Else
                                        Me.ctrCódigo.BuscarRegistro(objArgumentos.Resultado, {"Código", Constantes.cMensajeTexto}, {100, 300})
                                    End If
                                End If
                            Else
                                Me.ctrCódigo.BuscarRegistro(objArgumentos.Resultado, {"Código", Constantes.cMensajeTexto}, {100, 300})
                            End If

                    End Select

            End Select

            '---------------------------------------------------------------------------------------------
        ElseIf objArgumentos.HasExcepción AndAlso TypeOf objArgumentos.Excepción Is MySqlException Then

            ' A database exception unlocks the form and hands the MySqlException to
            ' ShowErrorMessage.
            ChangeNotificación(Constantes.MensajeEsperándose)

            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Cursor = Cursors.Default

            'Mostramos el error de la base de datos
            Mensajes.ShowErrorMessage(CType(objArgumentos.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Constantes.cMensajeString, True, Nothing, 0)

        ElseIf objArgumentos.HasExcepción Then

            ' Exceptions other than MySqlException unlock the form and then show a message.
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            ChangeNotificación(Constantes.MensajeEsperándose)
            Cursor = Cursors.Default
            Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Constantes.cMensajeString, True, Nothing, 0)

        End If

        ' This runs after every branch above, so a finished delete attempt sets DatabaseAcción to
        ' Ninguna and closes the form, whether or not the delete succeeded. With no action set,
        ' Forma_Closing skips both its question and its reset.
        If objArgumentos.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación Then
            Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If

    End Sub

#End Region

#End Region

End Class
End Namespace
