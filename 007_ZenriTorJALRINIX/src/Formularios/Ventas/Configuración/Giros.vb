' Runs a catalogue form for records that carry a code and a name, letting the user add, edit or
' delete one record at a time under per-user permissions. Load reads the permissions, and Shown
' picks the database action (add, edit or delete). A search or next-code request starts from the
' code field's custom button. All database work runs on a BackgroundWorker, and RunWorkerCompleted
' moves the form between the Inicio, Buscar, ObjetoDeTrabajo and EliminarObjetoDeTrabajo states.
' The handlers share objRegistro, DatabaseAcción, FormularioAcción, Modificado and CanSave, and
' every reset runs Inicio before Buscar so that fields are cleared before the code field is
' reopened.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Módulos
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Templates
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports Templates = ZenriTor.Core.Forms.Templates
Namespace Formularios.Ventas.Configuración
Public Class Giros
    ''' <summary>
    ''' Record being added, edited or deleted. It is Nothing after an Inicio reset, is created by
    ''' the save button when still Nothing (add), and is set from the search results or the lookup
    ''' dialog otherwise.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Ventas.Configuración.Giros.Registro

#Region "Formulario"

    ''' <summary>
    ''' Colour read from the code control's style, reused whenever the custom-button icon is
    ''' redrawn. It stays Nothing when the style does not define that attribute.
    ''' </summary>
    Private objColorEstilo As Object = Nothing

    ''' <summary>
    ''' Builds the controls, then gives the code field's custom button a 12x12 add icon, recoloured
    ''' with the style colour only when the style supplies one.
    ''' </summary>
    Sub New()
        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        InicializaControles()

        'Personalizamos el formulario.
        ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Imágenes16x16.Add, 12, 12)
        objColorEstilo = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrCódigo), My.Resources.Constantes.ctrButtonCustomImageColorTo)
        If objColorEstilo IsNot Nothing Then
            ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColorEstilo, True)
        End If
    End Sub

    ''' <summary>
    ''' Sets the permissions before anything else depends on them, registers the main areas in
    ''' ControlesABloquear, and puts the form in Inicio so the fields start empty and disabled.
    ''' </summary>
    Private Sub frmFormulario_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' A permission is granted when the user's parameter list for ClaveAutorizada does not
        ' contain the matching constant, so a listed parameter denies the action.
        CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
        ctrToolItemNew.Enabled = CanAddNew
        ctrToolItemEdit.Enabled = CanEdit
        ctrToolItemDelete.Enabled = CanDelete
        ControlesABloquear.Add(ctrToolBar)
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)
        FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Inicio
        FormularioAcciónActualizaControles()
        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Turns the requested DatabaseAcción into one the user may actually perform and then opens the
    ''' code field for searching. If no permitted action is left, the code field stays disabled and
    ''' the form is inert.
    ''' </summary>
    Private Sub frmFormulario_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        Cursor = Cursors.WaitCursor
        ChangeNotificación(Constantes.MensajeCargandoInformación)

        'Refrescamos la pantalla para que se muestren los cambios
        Me.Refresh()

        ' Each requested action is kept if permitted; otherwise the other actions are tried in a
        ' fixed order. For example, a request for Editar with CanEdit false and CanDelete true
        ' becomes Borrar, and a request for Borrar with only CanEdit becomes Editar. Buscar is
        ' left unchanged.
        Select Case DatabaseAcción
            Case Templates.CatalogForm.DatabaseAcciónEnum.SinAcción
                Select Case True
                    Case CanAddNew
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Agregar
                    Case CanEdit
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Borrar
                End Select

            Case Templates.CatalogForm.DatabaseAcciónEnum.Agregar
                DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.SinAcción
                Select Case True
                    Case CanAddNew
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Agregar
                    Case CanEdit
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Borrar
                End Select

            Case Templates.CatalogForm.DatabaseAcciónEnum.Editar
                DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.SinAcción
                Select Case True
                    Case CanEdit
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Borrar
                    Case CanAddNew
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Agregar
                End Select

            Case Templates.CatalogForm.DatabaseAcciónEnum.Borrar
                DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.SinAcción
                Select Case True
                    Case CanDelete
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Borrar
                    Case CanAddNew
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Agregar
                    Case CanEdit
                        DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Editar
                End Select

            Case Templates.CatalogForm.DatabaseAcciónEnum.Buscar
                'Nada, no cambia la accion
        End Select

        ' DatabaseAcciónCambia is called directly here to set the matching button icon before the
        ' code field becomes searchable.
        If DatabaseAcción <> Templates.CatalogForm.DatabaseAcciónEnum.SinAcción Then
            DatabaseAcciónCambia()
            FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Buscar
            FormularioAcciónActualizaControles()
        Else
            ctrCódigo.Enabled = False
        End If

        ChangeNotificación(Constantes.MensajeListo)
        Cursor = Cursors.Default

        If ctrCódigo.Enabled = True Then
            ctrCódigo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Swallows Enter so it does not reach the form as a key press.
    ''' </summary>
    Private Sub frmFormulario_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case ActiveControl Is ctrCódigo

                Case ActiveControl Is ctrNombre

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Closing is refused while the worker runs, because the completion handler still needs the
    ''' form's controls.
    ''' </summary>
    Private Sub frmFormulario_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        ' In Buscar state, or with no action, the close proceeds. In any other state, unsaved
        ' changes must first be confirmed with Yes. Even after confirmation, the form is reset to
        ' search and the close is cancelled, so leaving an edit returns to the code field instead
        ' of closing the window.
        If DatabaseAcción <> Templates.CatalogForm.DatabaseAcciónEnum.SinAcción Then
            If Modificado AndAlso FormularioAcción <> Templates.CatalogForm.FormularioAcciónEnum.Buscar AndAlso Mensajes.ShowNotSaveMessage(Me, My.Resources.Constantes.MensajeSalirNoGuardarInformacion, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, My.Resources.Constantes.Sistema, True, Nothing, 0).Resultado <> System.Windows.Forms.DialogResult.Yes Then
                e.Cancel = True
            Else
                If FormularioAcción <> Templates.CatalogForm.FormularioAcciónEnum.Buscar Then
                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Inicio
                    FormularioAcciónActualizaControles()
                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Buscar
                    FormularioAcciónActualizaControles()
                    ctrCódigo.Focus()
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the state in FormularioAcción to the toolbar, buttons and fields. The shared
    ''' text-change handler is called so that the save button and character counter follow the new
    ''' state, and Modificado is cleared afterwards because that handler can set it.
    ''' </summary>
    Private Sub FormularioAcciónActualizaControles()
        Select Case FormularioAcción
            Case Templates.CatalogForm.FormularioAcciónEnum.Inicio
                ' Inicio also drops objRegistro and clears both fields, making it the reset step
                ' that comes before Buscar.
                CambiaEstadoControles(False, True, False, False, False, False, False)
                objRegistro = Nothing
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False
                ctrCódigo.Text = ""
                ctrNombre.Text = ""
                ctrCódigo_TextChanged(ctrCódigo, EventArgs.Empty)
                Modificado = False

            Case Templates.CatalogForm.FormularioAcciónEnum.Buscar
                ' Search stays enabled only for Editar or Borrar, the actions that pick an
                ' existing record. Adding works from a typed or generated code instead.
                CambiaEstadoControles(False, True, CanAddNew, CanEdit, CanDelete, CanSearch AndAlso (DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Editar OrElse DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Borrar), False)
                ctrCódigo.Enabled = True
                ctrNombre.Enabled = False
                ctrCódigo_TextChanged(ctrCódigo, EventArgs.Empty)
                Modificado = False

            Case Templates.CatalogForm.FormularioAcciónEnum.ObjetoDeTrabajo
                ' Save starts enabled only when saving is allowed and the name field already holds
                ' non-blank text.
                CambiaEstadoControles(CanSave AndAlso ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = True
                ctrCódigo_TextChanged(ctrNombre, EventArgs.Empty)
                Modificado = False

            ' Requires objRegistro to be set, because it copies the record's code and name into
            ' the fields. The edit path also uses this state to fill the fields before switching
            ' to ObjetoDeTrabajo.
            Case Templates.CatalogForm.FormularioAcciónEnum.EliminarObjetoDeTrabajo
                CambiaEstadoControles(False, True, False, False, False, False, False)
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False

                With objRegistro
                    ctrCódigo.Text = .Código
                    ctrNombre.Text = .Nombre

                End With

                ctrCódigo_TextChanged(ctrCódigo, EventArgs.Empty)
                Modificado = False

        End Select
    End Sub

    ''' <summary>
    ''' Runs when the base form reports a changed database action, and also directly from Shown. It
    ''' swaps the code button icon to match the action, resized to 12x12 and recoloured with
    ''' objColorEstilo.
    ''' </summary>
    Private Sub DatabaseAcciónCambia() Handles MyBase.DatabaseActionChanged
        Select Case DatabaseAcción
            Case Templates.CatalogForm.DatabaseAcciónEnum.Agregar
                ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Imágenes16x16.Add, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColorEstilo, True)

            Case Templates.CatalogForm.DatabaseAcciónEnum.Editar
                ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Imágenes16x16.Edit, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColorEstilo, True)

            Case Templates.CatalogForm.DatabaseAcciónEnum.Borrar
                ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.Imágenes16x16.Edit, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColorEstilo, True)
        End Select
    End Sub

    Private Sub frmFormulario_ToolBarItemActionChange(acción As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Save and close drive both the toolbar items and the ctrGuardar/ctrCancelar buttons. The
    ''' other toolbar items are enabled only when visible, so a hidden item stays disabled whatever
    ''' argument is passed. The arguments are positional, in the order guardar, cerrar, nuevo,
    ''' editar, eliminar, buscar, imprimir.
    ''' </summary>
    Private Sub CambiaEstadoControles(Optional guardar As Boolean = True, Optional cerrar As Boolean = True, Optional nuevo As Boolean = True, Optional editar As Boolean = True, Optional eliminar As Boolean = True, Optional buscar As Boolean = True, Optional imprimir As Boolean = True)
        ctrToolItemSave.Enabled = guardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, imprimir)
    End Sub

#End Region

#Region "Controles"

    ''' <summary>
    ''' Shared handler for the save and cancel buttons. The sender is late-bound, and a hidden
    ''' button is ignored.
    ''' </summary>
    Private Sub ctrCancelar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
        If Not sender.Visible Then
            Exit Sub
        End If
        Select Case True
            Case sender Is ctrGuardar
                ' Locks the controls and shows progress before the asynchronous save.
                ' RunWorkerCompleted undoes this on both success and error.
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()
                ' A record exists only when editing. For an add, a new record takes the trimmed
                ' code, while the name is stored as typed in both cases.
                If objRegistro Is Nothing Then
                    objRegistro = New Database.Módulos.Ventas.Configuración.Giros.Registro
                    objRegistro.Código = ctrCódigo.Text.Trim
                End If
                objRegistro.Nombre = ctrNombre.Text
                Dim objArgumentos As New JALRINIX.Clases.BackgroundWorker.Argumentos With {
                .Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
            }
                If Not ctrBackgroundWorker.IsBusy Then
                    ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                End If

            ' Setting DialogResult to Cancel ends the form through FormClosing, which in a working
            ' state returns to search instead of closing.
            Case sender Is ctrCancelar
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Runs one database operation chosen by objArgumentos.Operación. Results and any exception
    ''' travel back in the same Argumentos object through e.Result, so the completion handler always
    ''' receives it, with OperaciónCorrecta showing success.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim objArgumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = e.Argument
        Try
            Select Case objArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    objArgumentos.Resultado = Database.Módulos.Ventas.Configuración.Giros.Registro.GetSiguienteCódigo()
                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    ' An empty code asks for every record, feeding the picker list for an edit or
                    ' delete started with no code.
                    If ctrCódigo.Text.Length = 0 Then
                        'Solicito todos los registros
                        objArgumentos.Resultado = New Database.Módulos.Ventas.Configuración.Giros.Colección
                        objArgumentos.Resultado.GetRecords()
                    Else
                        ' When adding, the query checks whether the typed code already exists.
                        ' Otherwise the typed text is escaped and inserted twice into the search
                        ' clause, and the results are ordered by OrderBuscar.
                        If DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Agregar Then
                            objArgumentos.Resultado = New Database.Módulos.Ventas.Configuración.Giros.Colección
                            objArgumentos.Resultado.GetRecords(New ZenriTor.Core.Database.Parámetros With {.Where = Constantes.WhereFolio1 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) & Constantes.WhereFolio2})
                        Else
                            objArgumentos.Resultado = New Database.Módulos.Ventas.Configuración.Giros.Colección
                            objArgumentos.Resultado.GetRecords(New ZenriTor.Core.Database.Parámetros With {.Where = Constantes.WhereBuscar1 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) & Constantes.WhereBuscar2 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) & Constantes.WhereBuscar3, .OrderBy = Constantes.OrderBuscar})
                        End If
                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Saving inserts when adding and updates when editing. In any other action the
                    ' save does nothing but still reports success.
                    Select Case DatabaseAcción
                        Case Templates.CatalogForm.DatabaseAcciónEnum.Agregar
                            objRegistro.AddRecord()

                        Case Templates.CatalogForm.DatabaseAcciónEnum.Editar
                            objRegistro.UpdateRecord()
                    End Select

                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    objRegistro.DeleteRecord()

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones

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
    ''' Finishes a worker operation on the UI thread. On success it unlocks the controls and
    ''' advances the form state for the operation that ran. On failure it restores the status,
    ''' progress, controls and cursor and shows the error.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim objArgumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = e.Result
        If objArgumentos.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            Select Case objArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                ' After a save, the fields are cleared (Inicio) and the code field reopens
                ' (Buscar), ready for the next record.
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Inicio
                    FormularioAcciónActualizaControles()
                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Buscar
                    FormularioAcciónActualizaControles()
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                    ctrCódigo.Focus()

                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Inicio
                    FormularioAcciónActualizaControles()
                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Buscar
                    FormularioAcciónActualizaControles()
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                    ctrCódigo.Focus()

                ' A non-empty next code fills the code field and moves straight to name entry. An
                ' empty one falls back to a zero-padded code. For example, with MaxLength 5 the
                ' code is "0000" followed by Constantes.Número1.
                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    If objArgumentos.Resultado.ToString.Length > 0 Then
                        ctrCódigo.Text = objArgumentos.Resultado.ToString
                        ctrCódigo.Focus()
                        FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.ObjetoDeTrabajo
                        FormularioAcciónActualizaControles()
                        ChangeNotificación(Constantes.MensajeListo)
                        Cursor = Cursors.Default
                        ctrNombre.Focus()
                    Else
                        ctrCódigo.Text = New String("0"c, ctrCódigo.MaxLength - 1) + Constantes.Número1
                        ctrCódigo.Focus()
                        FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.ObjetoDeTrabajo
                        FormularioAcciónActualizaControles()
                        ChangeNotificación(Constantes.MensajeListo)
                        Cursor = Cursors.Default
                        ctrNombre.Focus()
                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    Select Case DatabaseAcción
                        ' For an add, no matching record means the code is free and name entry
                        ' begins. Any match shows "already exists" and resets to search.
                        Case Templates.CatalogForm.DatabaseAcciónEnum.Agregar
                            If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Registros = 0 Then
                                FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.ObjetoDeTrabajo
                                FormularioAcciónActualizaControles()
                                ChangeNotificación(Constantes.MensajeListo)
                                Cursor = Cursors.Default
                                ctrNombre.Focus()
                            Else
                                Mensajes.ShowRegistroYaExiste("Código", Me, True, 0)
                                FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Inicio
                                FormularioAcciónActualizaControles()
                                FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Buscar
                                FormularioAcciónActualizaControles()
                                ChangeNotificación(Constantes.MensajeListo)
                                Cursor = Cursors.Default
                                ctrCódigo.Focus()
                            End If

                        ' For an edit, a typed code with no match resets the form. Exactly one
                        ' result whose code equals the typed text is selected directly. Several or
                        ' partial matches open the picker with code and name columns, 100 and 300
                        ' wide. An empty code opens the picker over all records.
                        Case Templates.CatalogForm.DatabaseAcciónEnum.Editar
                            If ctrCódigo.Text.Length > 0 Then
                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Registros = 0 Then
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Inicio
                                    FormularioAcciónActualizaControles()
                                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Buscar
                                    FormularioAcciónActualizaControles()
                                    ChangeNotificación(Constantes.MensajeListo)
                                    Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                Else
                                    If objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.Registros = 1 AndAlso objArgumentos.Resultado(0).Código = ctrCódigo.Text Then
                                        'CONVIERTO EL CONTROL A SEARCH
                                        ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                        ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                    Else
                                        ctrCódigo.Buscar(objArgumentos.Resultado,
                                                         {"Código", "Nombre del género"},
                                                         {100, 300}
                                                         )
                                    End If
                                End If
                            ElseIf objArgumentos.Resultado IsNot Nothing Then
                                ctrCódigo.Buscar(objArgumentos.Resultado,
                                                 {"Código", "Nombre del género"},
                                                 {100, 300}
                                                 )
                            End If

                        ' Delete follows the same rules as edit. Selecting a record here leads to
                        ' the delete confirmation in RegistroChanged.
                        Case Templates.CatalogForm.DatabaseAcciónEnum.Borrar
                            If ctrCódigo.Text.Length > 0 Then
                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Registros = 0 Then
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Inicio
                                    FormularioAcciónActualizaControles()
                                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Buscar
                                    FormularioAcciónActualizaControles()
                                    ChangeNotificación(Constantes.MensajeListo)
                                    Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                Else
                                    If objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.Registros = 1 AndAlso objArgumentos.Resultado(0).Código = ctrCódigo.Text Then
                                        'CONVIERTO EL CONTROL A SEARCH
                                        ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                        ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                    Else
                                        ctrCódigo.Buscar(objArgumentos.Resultado,
                                                         {"Código", "Nombre del género"},
                                                         {100, 300}
                                                         )
                                    End If
                                End If
                            Else
                                ctrCódigo.Buscar(objArgumentos.Resultado,
                                                 {"Código", "Nombre del género"},
                                                 {100, 300}
                                                )
                            End If

                    End Select
            End Select
        Else
            ' MySQL errors are shown with their details. Any other exception restores the status,
            ' progress bar, controls and cursor and is shown with its message.
            If objArgumentos.HasExcepción Then
                If TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ChangeNotificación(Constantes.MensajeListo)
                    'Cambiamos el indicador de progreso a vacio.
                    ChangeProgresoControl(False, True)
                    'Desbloqueamos controles.
                    DesbloquearControles(True)
                    'Cursor Normal.
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Constantes.Sistema, True, Nothing, 0)
                Else
                    ChangeNotificación(Constantes.MensajeListo)
                    'Cambiamos el indicador de progreso a vacio.
                    ChangeProgresoControl(False, True)
                    'Desbloqueamos controles.
                    DesbloquearControles(True)
                    'Cursor normal.
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Constantes.Sistema, True, Nothing, 0)
                End If
            End If
        End If
        ' After a delete attempt, successful or not, the form closes. DatabaseAcción is set to
        ' SinAcción first so that FormClosing lets the close through.
        Select Case objArgumentos.Operación
            Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.SinAcción
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Shows the waiting status while the code control's picker is open.
    ''' </summary>
    Private Sub ctrCódigo_EsperandoSelección(sender As Object) Handles ctrCódigo.EsperandoSelección
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Central point where a chosen record enters the form, from the picker, an exact match or the
    ''' lookup dialog. A Nothing record only resets the status and focus.
    ''' </summary>
    Private Sub ctrCódigo_RegistroChanged(sender As Object, registro As Object) Handles ctrCódigo.RegistroChanged
        objRegistro = registro

        If objRegistro Is Nothing Then
            ChangeNotificación(Constantes.MensajeListo)
            If ctrCódigo.Enabled Then ctrCódigo.Focus()
        Else
            Select Case DatabaseAcción
                ' For a delete, the record is shown read-only and confirmed. Yes locks the form
                ' and deletes on the worker. No clears the selection and returns to search.
                Case Templates.CatalogForm.DatabaseAcciónEnum.Borrar
                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.EliminarObjetoDeTrabajo
                    FormularioAcciónActualizaControles()
                    objRegistro = registro
                    If Mensajes.ShowEliminarRegistro(objRegistro, Me, 0).Resultado = System.Windows.Forms.DialogResult.Yes Then
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)
                        ChangeNotificación(Constantes.MensajeEliminandoInformación)
                        Me.Refresh()
                        Dim objArgumentos As New JALRINIX.Clases.BackgroundWorker.Argumentos With {
                        .Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    }
                        If Not ctrBackgroundWorker.IsBusy Then
                            ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                        End If
                    Else
                        ctrCódigo.RegistroSeleccionado = Nothing
                        FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Inicio
                        FormularioAcciónActualizaControles()
                        FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Buscar
                        FormularioAcciónActualizaControles()
                        ctrCódigo.Focus()
                    End If

                ' For an edit, EliminarObjetoDeTrabajo copies the record's code and name into the
                ' fields, and ObjetoDeTrabajo then unlocks only the name for editing.
                Case Templates.CatalogForm.DatabaseAcciónEnum.Editar
                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.EliminarObjetoDeTrabajo
                    FormularioAcciónActualizaControles()
                    objRegistro = registro
                    FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.ObjetoDeTrabajo
                    FormularioAcciónActualizaControles()
                    ctrNombre.Focus()

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Typing-initiated searches reuse the custom button's logic.
    ''' </summary>
    Private Sub ctrCódigo_IniciarBúsqueda(sender As Object) Handles ctrCódigo.IniciarBúsqueda
        ctrCódigo.PerformButtonCustomClick()
    End Sub

    ''' <summary>
    ''' Does nothing while the button is disabled. Outside add mode, a blank code opens the modal
    ''' lookup dialog and handles the selection synchronously. Otherwise the worker either fetches
    ''' the next code (add with an empty field) or queries by the typed code.
    ''' </summary>
    Private Sub ctrCódigo_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrCódigo.ButtonCustomClick
        If ctrCódigo.ButtonCustom.Enabled Then
            If DatabaseAcción <> Templates.CatalogForm.DatabaseAcciónEnum.Agregar AndAlso ctrCódigo.Text.Trim.Length = 0 Then
                'Entonces no se escribió nada y se pasó un enter.
                objRegistro = Búsquedas.BuscarRegistro(Me,
                                              Módulos.Aplicaciones.AplicacionesEnum.VENCFGGIR,
                                              Core.Database.Enumeraciones.ModificadoresSqlEnum.NoInicializar,
                                              My.Resources.Constantes.CatalogoGirosCliente,
                                              0,
                                              "",
                                              False)
                If objRegistro IsNot Nothing Then
                    ctrCódigo.RegistroSeleccionado = objRegistro
                    ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                End If
            Else
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeBuscandoInformación)
                Me.Refresh()
                Dim objArgumentos As JALRINIX.Clases.BackgroundWorker.Argumentos
                ' The add test uses the untrimmed length, so a code of only spaces in add mode
                ' runs a query instead of fetching the next code.
                If DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Agregar AndAlso ctrCódigo.Text.Length = 0 Then
                    objArgumentos = New JALRINIX.Clases.BackgroundWorker.Argumentos With {
                        .Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    }
                Else
                    objArgumentos = New JALRINIX.Clases.BackgroundWorker.Argumentos With {
                        .Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    }
                End If
                If Not ctrBackgroundWorker.IsBusy Then
                    ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a length counter for text boxes, built from the current length, DivisorStatusBar and
    ''' MaxLength; for example, 3 characters in a 10-character field give "3", the divisor, then
    ''' "10". The status bar is re-laid out only when visibility changes.
    ''' </summary>
    Private Sub ctrCódigoTextNombre_GotFocus(sender As Object, e As EventArgs) Handles ctrCódigo.GotFocus, ctrNombre.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + Constantes.DivisorStatusBar + FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the counter when either field loses focus, re-laying out the status bar so the freed
    ''' space is reused.
    ''' </summary>
    Private Sub ctrCódigoTextNombre_LostFocus(sender As Object, e As EventArgs) Handles ctrCódigo.LostFocus, ctrNombre.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Returns early unless the sender reports itself modified, which also covers the direct calls
    ''' from FormularioAcciónActualizaControles. Only name entry (ObjetoDeTrabajo) with a non-blank
    ''' name enables ctrGuardar. The toolbar save item is not touched here.
    ''' </summary>
    Private Sub ctrCódigo_TextChanged(sender As Object, e As EventArgs) Handles ctrCódigo.TextChanged, ctrNombre.TextChanged
        If Not sender.Modificado Then
            Exit Sub
        End If
        Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + Constantes.DivisorStatusBar + FormatNumber(sender.MaxLength, 0)
        End If
        ChangeNotificación(Constantes.MensajeListo)
        CanSave = FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.ObjetoDeTrabajo
        CanSave = CanSave AndAlso ctrNombre.Text.Trim <> ""
        ctrGuardar.Enabled = CanSave
    End Sub

#End Region

End Class
End Namespace
