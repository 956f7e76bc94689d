' Runs a catalog form for adding, editing and deleting MétodoDePago records, each holding a code
' and a name (columns smpa_cod and smpa_nom). Load reads the working user's permissions, and Shown
' picks the starting DatabaseAcción. The user then types or searches a code in ctrCódigo. Lookups,
' saves and deletes run on ctrBackgroundWorker, and RunWorkerCompleted moves the form through
' FormularioAcción stages that EstadoFormulario applies: Cero clears everything, Uno awaits a
' code, Once shows a loaded record read-only, and Dos unlocks the name for editing. The handlers
' share objRegistro, DatabaseAcción, FormularioAcción, Modificado and CanSave, so each stage
' change must come before the call that depends on it.
Imports DevComponents.DotNetBar.Controls
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.Sat
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.Aviso
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.SAT

    Public Class MétodosDePago
        Inherits CatalogForm

        ''' <summary>
        ''' Holds the record that is being edited or deleted. It is Nothing while adding until
        ''' Guardar builds a new one, and FormularioCero resets it, so a stale record never carries
        ''' into the next operation.
        ''' </summary>
        Public WithEvents objRegistro As MétodoDePago.Registro

        ''' <summary>
        ''' Declared as Object so that Nothing can mean "no style colour". It is cast to Color only
        ''' after a null check, here and in CambiarImagenBotónBúsqueda.
        ''' </summary>
        Private estilo As Object = Nothing

        Public Sub New()

            ' This call is required by the designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            Me.InicializaControles()

            ' Starts the search button with a 12x12 search icon, which is the Agregar look, before
            ' any action is known.
            Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.search, 12, 12)
            ' When no style colour comes back, estilo stays Nothing and every search icon keeps
            ' its resource colours.
            estilo = Me.GetEstiloAtributo(ctrEstiloProvider.GetEstilo(Me.ctrCódigo), "")
            If Not estilo Is Nothing Then
                Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(Me.ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(estilo, Color), True)
            End If

        End Sub

        Private Sub CatalogForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

            ' Shown resets this wait cursor once the initial action has been chosen.
            Cursor = Cursors.WaitCursor

            'Mandamos a traer las acciones que puede ejecutar el usuario de trabajo
            AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

            'Verificamos si el usuario de trabajo tiene acceso a los diferentes botones de la barra de herramientas
            CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
            ' A permission counts as granted only when the returned parameter list does not
            ' contain its constant. For example, a list that holds ParámetroEditar leaves CanEdit
            ' False.
            CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
            CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

            'Ponemos los botones de la barra de herramientas de acuerdo a los permisos
            ctrToolItemNew.Enabled = CanAddNew
            ctrToolItemEdit.Enabled = CanEdit
            ctrToolItemDelete.Enabled = CanDelete

            'Agregamos los controles a bloquear
            ControlesABloquear.Add(ctrToolBar)
            ' These containers are what BloquearControles locks while a background operation runs.
            ControlesABloquear.Add(ctrPanelWorkArea)
            ControlesABloquear.Add(ctrButtonsBar)

            'Ponemos el formulario en cero, pero sin bloquear los controles
            FormularioAcción = FormularioAcciónEnum.FormularioCero


            ' FormularioCero clears the record and both text fields and disables them, so nothing
            ' can be typed before Shown has chosen an action.
            EstadoFormulario()

            ' Showing and repainting here makes the form visible before Shown starts its work.
            Me.Show()
            Me.Refresh()
        End Sub

        Private Sub CatalogForm_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown

            ' Shows the loading notice and repaints so the user sees it while the action is
            ' chosen.
            Cursor = Cursors.WaitCursor
            ChangeNotificación(Constantes.MensajeCargandoInformación)
            Me.Refresh()

            'Determinamos la acción inicial de acuerdo a los permisos del usuario
            Select Case DatabaseAcción
                ' With no preset action, the first allowed action wins in the order add, edit,
                ' delete. For example, CanAddNew False and CanEdit True gives Editar.
                Case DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Agregar
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Editar
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    End Select
                ' A preset action is kept only if the user may perform it. Otherwise the remaining
                ' permissions are tried in a rotating order starting after it; for example, a
                ' preset Editar with CanEdit False and CanDelete True becomes Eliminar.
                Case DatabaseAcciónEnum.Agregar
                    DatabaseAcción = DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Agregar
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Editar
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    End Select
                Case DatabaseAcciónEnum.Editar
                    DatabaseAcción = DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Editar
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Agregar
                    End Select
                Case DatabaseAcciónEnum.Eliminar
                    DatabaseAcción = DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Agregar
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Editar
                    End Select
                ' Consultar is left as it is and, being different from Ninguna, still moves the
                ' form to FormularioUno.
                Case DatabaseAcciónEnum.Consultar
            End Select

            ' Ninguna here means the user has none of the three permissions, so the code field
            ' stays disabled and the form is effectively read-only.
            If DatabaseAcción <> DatabaseAcciónEnum.Ninguna Then
                ' Called directly because the icon has to match the chosen action before the user
                ' first clicks the search button.
                CambiarImagenBotónBúsqueda()
                FormularioAcción = FormularioAcciónEnum.FormularioUno
                EstadoFormulario()
            Else
                ctrCódigo.Enabled = False
            End If

            ChangeNotificación("")
            Cursor = Cursors.Default
            If ctrCódigo.Enabled Then
                ctrCódigo.Focus()
            End If
        End Sub

        Private Sub CatalogForm_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
            ' Character 13 is the Enter key. Marking it handled stops its default key handling at
            ' form level.
            If e.KeyChar = Convert.ToChar(13) Then
                e.Handled = True
            End If
        End Sub

        Private Sub CatalogForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
            ' Closing is refused while a background operation runs, because its completion handler
            ' still updates this form.
            If ctrBackgroundWorker.IsBusy Then
                e.Cancel = True
                Exit Sub
            End If

            If DatabaseAcción <> DatabaseAcciónEnum.Ninguna Then
                ' When the user has typed into a stage past Uno, closing needs a Yes to discard
                ' the changes. Any other answer keeps the form open.
                If Modificado AndAlso FormularioAcción <> FormularioAcciónEnum.FormularioUno AndAlso Mensajes.ShowNotSaveMessage(Me, "", True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "", True, Nothing, 0).Resultado <> DialogResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If

                ' Closing from Once or Dos does not close the form. It resets to Cero, then Uno,
                ' so the user goes back to code entry. A second close at Uno, or with
                ' DatabaseAcción at Ninguna, actually closes the form.
                If FormularioAcción <> FormularioAcciónEnum.FormularioUno Then
                    FormularioAcción = FormularioAcciónEnum.FormularioCero
                    EstadoFormulario()
                    FormularioAcción = FormularioAcciónEnum.FormularioUno
                    EstadoFormulario()
                    ctrCódigo.Focus()
                    e.Cancel = True
                End If
            End If
        End Sub

        ''' <summary>
        ''' Applies the stage in FormularioAcción to the buttons and fields and always clears
        ''' Modificado. Callers set FormularioAcción first and often chain Cero then Uno, so that
        ''' fields and objRegistro are wiped before code entry is re-enabled.
        ''' </summary>
        Private Sub EstadoFormulario()
            Select Case FormularioAcción
                Case FormularioAcciónEnum.FormularioCero
                    EstadoBotones(False, True, False, False, False, False, False)
                    objRegistro = Nothing
                    ctrCódigo.Enabled = False
                    ctrNombre.Enabled = False
                    ctrCódigo.Text = ""
                    ctrNombre.Text = ""
                    ' Controles_TextChanged exits unless its sender has focus, so this call only
                    ' refreshes the counter and save state when the code field is focused.
                    Controles_TextChanged(ctrCódigo, EventArgs.Empty)
                    Modificado = False
                Case FormularioAcciónEnum.FormularioUno
                    ' Search is offered only when CanSearch is set and the action is Editar or
                    ' Eliminar. Agregar needs a new code, not an existing one.
                    EstadoBotones(False, True, CanAddNew, CanEdit, CanDelete, CanSearch AndAlso (DatabaseAcción = DatabaseAcciónEnum.Editar OrElse DatabaseAcción = DatabaseAcciónEnum.Eliminar), False)
                    ctrCódigo.Enabled = True
                    ctrNombre.Enabled = False
                    Controles_TextChanged(ctrCódigo, EventArgs.Empty)
                    Modificado = False
                Case FormularioAcciónEnum.FormularioDos
                    ' Save starts enabled only if CanSave is already set and the name is not
                    ' blank. Later typing updates it through Controles_TextChanged.
                    EstadoBotones(CanSave AndAlso ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)
                    ctrCódigo.Enabled = False
                    ctrNombre.Enabled = True
                    Controles_TextChanged(ctrNombre, EventArgs.Empty)
                    Modificado = False
                Case FormularioAcciónEnum.FormularioOnce
                    EstadoBotones(False, True, False, False, False, False, False)
                    ctrCódigo.Enabled = False
                    ctrNombre.Enabled = False
                    ' Requires objRegistro to be set. Every caller assigns it before switching to
                    ' Once.
                    With objRegistro
                        ctrCódigo.Text = .Código
                        ctrNombre.Text = .Nombre
                    End With
                    Controles_TextChanged(ctrCódigo, EventArgs.Empty)
                    Modificado = False
            End Select
        End Sub

        ''' <summary>
        ''' Also runs whenever the base class raises DatabaseActionChanged. Agregar gets the plain
        ''' search icon, and Editar or Eliminar the list icon, recoloured with estilo when it exists.
        ''' Any other action keeps the current image.
        ''' </summary>
        Private Sub CambiarImagenBotónBúsqueda() Handles MyBase.DatabaseActionChanged
            Select Case DatabaseAcción
                Case DatabaseAcciónEnum.Agregar
                    ctrCódigo.ButtonCustom.Image = If(estilo Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.search, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.search, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(estilo, Color), True))
                Case DatabaseAcciónEnum.Editar
                    ctrCódigo.ButtonCustom.Image = If(estilo Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.searchList, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.searchList, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(estilo, Color), True))
                Case DatabaseAcciónEnum.Eliminar
                    ctrCódigo.ButtonCustom.Image = If(estilo Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.searchList, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.searchList, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(estilo, Color), True))
            End Select
        End Sub

        Private Sub CatalogForm_ToolBarItemActionChange(Acción As String) Handles MyBase.ToolBarItemActionChange
        End Sub

        ''' <summary>
        ''' Each tool item takes its argument only while visible; a hidden item is always disabled.
        ''' ctrGuardar and ctrCancelar follow the Save and Close tool items.
        ''' </summary>
        Private Sub EstadoBotones(Optional Guardar As Boolean = True, Optional Cerrar As Boolean = True, Optional Nuevo As Boolean = True, Optional Editar As Boolean = True, Optional Eliminar As Boolean = True, Optional Buscar As Boolean = True, Optional Imprimir As Boolean = True)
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

        Private Sub ctrCódigo_EsperandoSelección(sender As Object) Handles ctrCódigo.EsperandoSelección
            ChangeNotificación(Constantes.MensajeEsperandoSelección)
        End Sub

        Private Sub ctrCódigo_RegistroChanged(sender As Object, Registro As Object) Handles ctrCódigo.RegistroChanged
            ' The selector reports Nothing when the selection is cleared. In that case only the
            ' notice is reset and focus goes back to the code field.
            objRegistro = CType(Registro, MétodoDePago.Registro)
            If objRegistro Is Nothing Then
                ChangeNotificación("")
                If ctrCódigo.Enabled Then
                    ctrCódigo.Focus()
                End If
            Else
                Select Case DatabaseAcción
                    Case DatabaseAcciónEnum.Editar
                        ' Once fills both fields from the record, and Dos then unlocks only the
                        ' name. The code therefore cannot change during an edit.
                        FormularioAcción = FormularioAcciónEnum.FormularioOnce
                        EstadoFormulario()
                        objRegistro = CType(Registro, MétodoDePago.Registro)
                        FormularioAcción = FormularioAcciónEnum.FormularioDos
                        EstadoFormulario()
                        ctrNombre.Focus()
                    Case DatabaseAcciónEnum.Eliminar
                        ' Shows the record read-only before asking whether to delete it, so the
                        ' user confirms the exact code and name.
                        FormularioAcción = FormularioAcciónEnum.FormularioOnce
                        EstadoFormulario()
                        objRegistro = CType(Registro, MétodoDePago.Registro)
                        If Mensajes.ShowEliminarRegistro(objRegistro, Me, 0).Resultado = DialogResult.Yes Then
                            BloquearControles(True)
                            ChangeProgresoControl(True, True)
                            ChangeNotificación(Constantes.MensajeEliminandoInformación)
                            Me.Refresh()
                            ' The delete runs on the worker thread, and its completion handler
                            ' resets the form.
                            Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}
                            If Not ctrBackgroundWorker.IsBusy Then
                                ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                            End If
                        Else
                            ' Declining clears the selection and returns to an empty code field
                            ' with the same action.
                            ctrCódigo.RegistroSeleccionado = Nothing
                            FormularioAcción = FormularioAcciónEnum.FormularioCero
                            EstadoFormulario()
                            FormularioAcción = FormularioAcciónEnum.FormularioUno
                            EstadoFormulario()
                            ctrCódigo.Focus()
                        End If
                End Select
            End If
        End Sub

        Private Sub ctrCódigo_IniciarBúsqueda(sender As Object) Handles ctrCódigo.IniciarBúsqueda
            ' Routes the selector's search request through the same path as clicking its button.
            ctrCódigo.PerformButtonCustomClick()
        End Sub

        Private Sub ctrCódigo_ButtonCustomClick(sender As Object, e As System.EventArgs) Handles ctrCódigo.ButtonCustomClick
            If ctrCódigo.ButtonCustom.Enabled Then
                ' With Agregar and a blank code nothing happens. With Editar or Eliminar and a
                ' blank code, a search dialog opens directly. Any non-blank code starts a
                ' background lookup. For example, Editar with "  " trims to length 0 and opens the
                ' dialog.
                If DatabaseAcción <> DatabaseAcciónEnum.Agregar OrElse ctrCódigo.Text.Trim.Length <> 0 Then
                    If DatabaseAcción <> DatabaseAcciónEnum.Agregar AndAlso ctrCódigo.Text.Trim.Length = 0 Then
                        objRegistro = CType(Búsquedas.BuscarRegistro(Me, AplicacionesEnum.SATMETPAG, ModificadoresSqlEnum.Ninguno, "", 0, "", False), MétodoDePago.Registro)
                        If objRegistro IsNot Nothing Then
                            ctrCódigo.RegistroSeleccionado = objRegistro
                            ' Setting RegistroSeleccionado and then calling the handler directly
                            ' makes a dialog pick go down the same path as a selection made in the
                            ' control.
                            ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                        End If
                    Else
                        ' Controls are locked and a progress indicator is shown until
                        ' RunWorkerCompleted unlocks them.
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)
                        ChangeNotificación(Constantes.MensajeBuscandoInformación)
                        Me.Refresh()
                        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos
                        ' At this point either the action is not Agregar or the code is non-blank,
                        ' so the request is always GetRegistro.
                        If DatabaseAcción <> DatabaseAcciónEnum.Agregar OrElse ctrCódigo.Text.Length <> 0 Then
                            objArgumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}
                        End If
                        If Not ctrBackgroundWorker.IsBusy Then
                            ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                        End If
                    End If
                End If
            End If
        End Sub

        Private Sub Controles_GotFocus(sender As Object, e As System.EventArgs) Handles ctrCódigo.GotFocus, ctrNombre.GotFocus
            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
                ' Shows the current text length alongside the field's MaxLength, formatted with no
                ' decimals.
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & "" & FormatNumber(sender.MaxLength, 0)
                If Not ctrStatusBarCaracteresDisponibles.Visible Then
                    ctrStatusBarCaracteresDisponibles.Visible = True
                    ' RecalcLayout reflows the status bar after the counter appears or disappears.
                    ctrStatusBar.RecalcLayout()
                End If
            End If
        End Sub

        Private Sub Controles_LostFocus(sender As Object, e As System.EventArgs) Handles ctrCódigo.LostFocus, ctrNombre.LostFocus
            If ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = False
                ctrStatusBar.RecalcLayout()
            End If
        End Sub

        Private Sub Controles_TextChanged(sender As Object, e As System.EventArgs) Handles ctrCódigo.TextChanged, ctrNombre.TextChanged
            ' Programmatic text changes, such as EstadoFormulario clearing the fields, hit
            ' unfocused controls and so do not mark the form modified.
            If Not sender.Focused Then Exit Sub

            Modificado = True
            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & "" & FormatNumber(sender.MaxLength, 0)
            End If
            ChangeNotificación("")
            ' Saving is possible only in stage Dos with a non-blank name. This updates ctrGuardar
            ' directly.
            CanSave = FormularioAcción = FormularioAcciónEnum.FormularioDos
            CanSave = CanSave AndAlso ctrNombre.Text.Trim <> ""
            ctrGuardar.Enabled = CanSave
        End Sub

        Private Sub Botones_Click(sender As Object, e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
            ' The sender is late-bound, so Enabled is read from whichever button raised the click.
            If Not sender.Enabled Then Exit Sub

            Select Case True
                Case sender Is ctrGuardar
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Me.Refresh()
                    ' A null record means Agregar. The new record takes the trimmed code, while an
                    ' edited record keeps its loaded code.
                    If objRegistro Is Nothing Then
                        objRegistro = New MétodoDePago.Registro
                        objRegistro.Código = ctrCódigo.Text.Trim
                    End If
                    ' The name is stored as typed, without trimming.
                    objRegistro.Nombre = ctrNombre.Text
                    Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    End If
                Case sender Is ctrCancelar
                    ' Setting DialogResult ends a form shown with ShowDialog, which then goes
                    ' through FormClosing.
                    Me.DialogResult = DialogResult.Cancel
            End Select
        End Sub

        ''' <summary>
        ''' Runs off the UI thread. Its outcome, including any exception, is returned inside the
        ''' Argumentos object.
        ''' </summary>
        Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
            Dim objArgumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)
            Try
                Select Case objArgumentos.Operación
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones
                    Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' Only Agregar and Editar write. A save under any other action finishes as
                        ' a success without touching the database.
                        Select Case DatabaseAcción
                            Case DatabaseAcciónEnum.Agregar
                                objRegistro.AddRecord()
                            Case DatabaseAcciónEnum.Editar
                                objRegistro.UpdateRecord()
                        End Select
                    Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                        objRegistro.DeleteRecord()
                    Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                        ' An empty code loads every record. Agregar looks for an exact match on
                        ' the trimmed code to detect duplicates. Editar and Eliminar search for
                        ' the untrimmed text anywhere in code or name, ordered by code. For
                        ' example, "EF" matches any code or name containing "EF".
                        If ctrCódigo.Text.Length = 0 Then
                            objArgumentos.Resultado = New MétodoDePago.Colección
                            objArgumentos.Resultado.LoadRecords()
                        ElseIf DatabaseAcción = DatabaseAcciónEnum.Agregar Then
                            objArgumentos.Resultado = New MétodoDePago.Colección
                            objArgumentos.Resultado.LoadRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "smpa_cod=@Código", .Valores = New Dictionary(Of String, Object) From {{"@Código", ctrCódigo.Text.Trim}}})
                        Else
                            objArgumentos.Resultado = New MétodoDePago.Colección
                            objArgumentos.Resultado.LoadRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "smpa_cod LIKE CONCAT('%',@Código,'%') OR smpa_nom LIKE CONCAT('%',@Código,'%')", .Valores = New Dictionary(Of String, Object) From {{"@Código", ctrCódigo.Text}}, .OrderBy = "smpa_cod"})
                        End If
                End Select
                ' The exception is caught rather than rethrown, so e.Result is always set, and
                ' RunWorkerCompleted reads success or failure from these flags instead of e.Error.
                objArgumentos.OperaciónCorrecta = True
                e.Result = objArgumentos
            Catch ex As Exception
                objArgumentos.Excepción = ex
                objArgumentos.HasExcepción = True
                objArgumentos.OperaciónCorrecta = False
                e.Result = objArgumentos
            End Try
        End Sub

        Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
            Dim objArgumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
            ' On success the form is unlocked first, and then each operation decides the next
            ' stage.
            If objArgumentos.OperaciónCorrecta Then
                Modificado = False
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Select Case objArgumentos.Operación
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones
                    Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' After a save, Cero drops the record and clears the fields, and Uno
                        ' re-enables code entry for the next record under the same action.
                        FormularioAcción = FormularioAcciónEnum.FormularioCero
                        EstadoFormulario()
                        FormularioAcción = FormularioAcciónEnum.FormularioUno
                        EstadoFormulario()
                        ChangeNotificación("")
                        Cursor = Cursors.Default
                        ctrCódigo.Focus()
                    Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                        FormularioAcción = FormularioAcciónEnum.FormularioCero
                        EstadoFormulario()
                        FormularioAcción = FormularioAcciónEnum.FormularioUno
                        EstadoFormulario()
                        ChangeNotificación("")
                        Cursor = Cursors.Default
                        ctrCódigo.Focus()
                    Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                        Select Case DatabaseAcción
                            Case DatabaseAcciónEnum.Agregar
                                ' A code with no existing record moves to Dos so the user can
                                ' enter the name. A code that already exists is rejected and the
                                ' form resets.
                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Count = 0 Then
                                    FormularioAcción = FormularioAcciónEnum.FormularioDos
                                    EstadoFormulario()
                                    ChangeNotificación("")
                                    Cursor = Cursors.Default
                                    ctrNombre.Focus()
                                Else
                                    Mensajes.ShowRegistroYaExiste("Código", Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.FormularioCero
                                    EstadoFormulario()
                                    FormularioAcción = FormularioAcciónEnum.FormularioUno
                                    EstadoFormulario()
                                    ChangeNotificación("")
                                    Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                End If
                            Case DatabaseAcciónEnum.Eliminar
                                ' One result whose code equals the typed text exactly is selected
                                ' straight away. Anything else is shown as a pick list with Código
                                ' and Nombre columns 100 and 300 wide. For example, "03" returning
                                ' {"03"} is selected, while {"03","103"} is listed.
                                If ctrCódigo.Text.Length > 0 Then
                                    If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Count = 0 Then
                                        Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                        FormularioAcción = FormularioAcciónEnum.FormularioCero
                                        EstadoFormulario()
                                        FormularioAcción = FormularioAcciónEnum.FormularioUno
                                        EstadoFormulario()
                                        ChangeNotificación("")
                                        Cursor = Cursors.Default
                                        ctrCódigo.Focus()
                                    ElseIf objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.Count = 1 AndAlso objArgumentos.Resultado(0).Código = ctrCódigo.Text Then
                                        ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                        ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                    Else
                                        ctrCódigo.MostrarResultados(objArgumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                                    End If
                                Else
                                    ' An empty code loaded every record, so the whole catalog is
                                    ' offered as a list.
                                    ctrCódigo.MostrarResultados(objArgumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                                End If
                            Case DatabaseAcciónEnum.Editar
                                If ctrCódigo.Text.Length > 0 Then
                                    If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Count = 0 Then
                                        Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                        FormularioAcción = FormularioAcciónEnum.FormularioCero
                                        EstadoFormulario()
                                        FormularioAcción = FormularioAcciónEnum.FormularioUno
                                        EstadoFormulario()
                                        ChangeNotificación("")
                                        Cursor = Cursors.Default
                                        ctrCódigo.Focus()
                                    ElseIf objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.Count = 1 AndAlso objArgumentos.Resultado(0).Código = ctrCódigo.Text Then
                                        ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                        ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                    Else
                                        ctrCódigo.MostrarResultados(objArgumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                                    End If
                                ElseIf objArgumentos.Resultado IsNot Nothing Then
                                    ctrCódigo.MostrarResultados(objArgumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                                End If
                        End Select
                End Select
            ElseIf objArgumentos.HasExcepción Then
                ' A MySqlException or any other exception unlocks the form, clears the notice and
                ' is reported to the user.
                If TypeOf objArgumentos.Excepción Is MySqlException Then
                    ChangeNotificación("")
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(CType(objArgumentos.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
                Else
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ChangeNotificación("")
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
                End If
            End If

            ' An Argumentos whose Operación is the enum's zero value clears DatabaseAcción before
            ' closing. FormClosing only intercepts when an action is active, so the close then
            ' goes through.
            If objArgumentos.Operación = 0 Then
                DatabaseAcción = DatabaseAcciónEnum.Ninguna
                Me.Close()
            End If
        End Sub
    End Class
End Namespace
