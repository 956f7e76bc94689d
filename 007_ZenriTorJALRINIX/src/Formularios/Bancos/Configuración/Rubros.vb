' Drives a single-record maintenance form for the records of
' Database.Módulos.Bancos.Configuración.Rubros, each a code (Código) and a name (Nombre). The mode
' the form opened in (DatabaseAcción), narrowed by the user's permissions, decides whether the
' code box adds, edits or deletes. A second state, FormularioAcción, is applied by
' CambiaFormularioAcción and decides which fields and buttons are live. Database work runs on
' ctrBackgroundWorker: a Clases.BackgroundWorker.Argumentos object carries the operation into
' DoWork and its result or exception back to RunWorkerCompleted, which sets the next state.
' objRegistro is shared by all of these steps: the record that is shown, saved or deleted.
Namespace Formularios.Bancos.Configuración
''' <summary>
''' Catalogue form for one record at a time: the code field either looks a record up or proposes a
''' new code, and the name field is the only value that is saved.
''' </summary>
Public Class Rubros
    Inherits Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' The record being shown, edited or deleted. It is Nothing after the Inicio reset, and a save
    ''' with it still Nothing builds a new record from the code field.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Bancos.Configuración.Rubros.Registro
    ''' <summary>
    ''' Colour read from the code control's style and used to recolour the code button's icon. It
    ''' stays Nothing when the style gives no value, and the constructor then leaves the icon as it
    ''' is.
    ''' </summary>
    Private objOriginalColorGrisImage As Object = Nothing

    ''' <summary>
    ''' Scales the FindWindow icon to 12x12 for the code box's custom button and recolours it with
    ''' the style colour when one exists, before the form is first shown.
    ''' </summary>
    Sub New()
        InitializeComponent()

        InicializaControles()

        ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.FindWindow, 12, 12)
        objOriginalColorGrisImage = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(ctrCódigo), ObjetoModificadoImageForeColor)
        If objOriginalColorGrisImage IsNot Nothing Then ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objOriginalColorGrisImage, Color), True)
    End Sub

    ''' <summary>
    ''' Reads the user's permissions for this form's ClaveAutorizada, enables the toolbar to match,
    ''' lists the panels that BloquearControles locks during background work, and applies the empty
    ''' Inicio state.
    ''' </summary>
    Private Sub Catálogo_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor

        AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' A right is granted unless the user's action parameters contain its constant. For
        ' example, a list holding ParámetroEditar gives CanEdit = False while add and delete stay
        ' allowed.
        CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)

        ctrToolItemNew.Enabled = CanAddNew
        ctrToolItemEdit.Enabled = CanEdit
        ctrToolItemDelete.Enabled = CanDelete

        ' These three containers are what gets locked while the background worker runs, so the
        ' user can't start a second operation.
        ControlesABloquear.Add(ctrToolBar)
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        FormularioAcción = FormularioAcciónEnum.Inicio

        CambiaFormularioAcción()

        ' Shows and repaints the form in its Inicio state before the Shown handler does its mode
        ' selection.
        Show()

        Refresh()
    End Sub

    ''' <summary>
    ''' Settles the working mode against the permissions, then either opens the code field for input
    ''' or leaves the form read-only when no right is granted.
    ''' </summary>
    Private Sub Catalogo_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Cursor = Cursors.WaitCursor

        ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)
        Refresh()

        ' Keeps the requested mode when it is allowed and otherwise falls back in a fixed order.
        ' For example, Editando with CanEdit False and CanDelete True becomes Eliminando. When all
        ' three rights are missing, every branch leaves Paginando.
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Paginando
                ' Select Case True runs only the first case whose flag is True, so this order sets
                ' the priority: add, then edit, then delete.
                Select Case True
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregando
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editando
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminando
                End Select

            Case DatabaseAcciónEnum.Agregando
                ' Resets to Paginando first, so that with no right at all the mode ends as
                ' Paginando and the code field is disabled below.
                DatabaseAcción = DatabaseAcciónEnum.Paginando
                Select Case True
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregando
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editando
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminando
                End Select

            Case DatabaseAcciónEnum.Editando
                DatabaseAcción = DatabaseAcciónEnum.Paginando
                Select Case True
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editando
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminando
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregando
                End Select

            Case DatabaseAcciónEnum.Eliminando
                DatabaseAcción = DatabaseAcciónEnum.Paginando
                Select Case True
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminando
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agregando
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editando
                End Select

            ' Buscando is left as requested, with no permission check.
            Case DatabaseAcciónEnum.Buscando
                'Nada

        End Select

        ' Any real working mode gets its button icon and the sinRegistro state, where only the
        ' code field accepts input.
        If DatabaseAcción <> DatabaseAcciónEnum.Paginando Then
            CambiaEstiloBoton()
            FormularioAcción = FormularioAcciónEnum.sinRegistro
            CambiaFormularioAcción()
        Else
            ctrCódigo.Enabled = False
        End If

        ChangeNotificación(Translate.Traduccion.Listo)
        Cursor = Cursors.Default
        If ctrCódigo.Enabled Then ctrCódigo.Focus()
    End Sub

    ''' <summary>
    ''' Enter is marked handled so it triggers no default action. The branches for the two capture
    ''' controls do nothing more, so Enter has no effect in them.
    ''' </summary>
    Private Sub Catalogo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            Select Case True
                Case ActiveControl Is ctrCódigo
                Case ActiveControl Is ctrNombre
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Refuses to close while the worker is busy. In a working mode the first close attempt with a
    ''' record open only resets the form to sinRegistro, so the user must close a second time from
    ''' the empty state.
    ''' </summary>
    Private Sub Catálogo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        If DatabaseAcción <> DatabaseAcciónEnum.Paginando Then
            ' The prompt appears only when something was typed and a record is open. Any answer
            ' other than Yes keeps the form open with its data intact.
            If Modificado AndAlso FormularioAcción <> FormularioAcciónEnum.sinRegistro AndAlso Módulos.Mensajes.ShowNotSaveMessage(Me, , True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, , True, Nothing, 0).Resultado <> Windows.Forms.DialogResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If

            ' Resets through Inicio and then sinRegistro and cancels the close, so closing from an
            ' open record first returns to code entry.
            If FormularioAcción <> FormularioAcciónEnum.sinRegistro Then
                FormularioAcción = FormularioAcciónEnum.Inicio
                CambiaFormularioAcción()
                FormularioAcción = FormularioAcciónEnum.sinRegistro
                CambiaFormularioAcción()
                ctrCódigo.Focus()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the FormularioAcción state to the fields and buttons. Each branch calls
    ''' ctrCódigo_TextChanged and then forces Modificado back to False, because that handler sets
    ''' Modificado whenever its sender is enabled.
    ''' </summary>
    Private Sub CambiaFormularioAcción()
        Select Case FormularioAcción
            ' Full reset: clears objRegistro and both texts and disables both fields. Because the
            ' fields are disabled first, the TextChanged handler returns at once for these text
            ' changes.
            Case FormularioAcciónEnum.Inicio
                Me.ActivarBotonesDetalles(False, True, False, False, False, False, False)
                objRegistro = Nothing

                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False

                Me.ctrCódigo.Text = DefaultControlText
                Me.ctrNombre.Text = DefaultControlText
                ctrCódigo_TextChanged(ctrCódigo, EventArgs.Empty)

                Modificado = False

            Case FormularioAcciónEnum.sinRegistro
                ' Waiting for a code. New, Edit and Delete follow the permissions, and Search is
                ' offered only while editing or deleting and only if CanSearch allows it.
                Me.ActivarBotonesDetalles(False, True, CanAddNew, CanEdit, CanDelete, CanSearch AndAlso (DatabaseAcción = DatabaseAcciónEnum.Editando OrElse DatabaseAcción = DatabaseAcciónEnum.Eliminando), False)

                Me.ctrCódigo.Enabled = True
                Me.ctrNombre.Enabled = False

                ctrCódigo_TextChanged(ctrCódigo, EventArgs.Empty)

                Modificado = False

            ' Capture state: the code is fixed and the name is editable. Save is enabled only when
            ' CanSave is set and the name is not blank. Calling the handler with ctrNombre, which
            ' is enabled, recomputes CanSave and ctrGuardar.
            Case FormularioAcciónEnum.Buscando
                Me.ActivarBotonesDetalles(CanSave AndAlso ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)

                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = True

                ctrCódigo_TextChanged(ctrNombre, EventArgs.Empty)

                Modificado = False

            ' Read-only display of objRegistro, which must be non-Nothing here because its fields
            ' are read without a check.
            Case FormularioAcciónEnum.Mostrando
                Me.ActivarBotonesDetalles(False, True, False, False, False, False, False)

                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False

                With objRegistro
                    Me.ctrCódigo.Text = .Código
                    Me.ctrNombre.Text = .Nombre
                End With

                ctrCódigo_TextChanged(ctrCódigo, EventArgs.Empty)

                Modificado = False
        End Select
    End Sub

    ''' <summary>
    ''' Runs when the base form raises DatabaseActionChanged and is also called directly from the
    ''' Shown handler. Adding gets the FindWindow icon; editing and deleting get ClearFilters. Other
    ''' modes keep the current icon.
    ''' </summary>
    Private Sub CambiaEstiloBoton() Handles Me.DatabaseActionChanged
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Agregando
                ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.FindWindow, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objOriginalColorGrisImage, Color), True)

            Case DatabaseAcciónEnum.Editando
                ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.ClearFilters, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objOriginalColorGrisImage, Color), True)

            Case DatabaseAcciónEnum.Eliminando
                ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.ClearFilters, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objOriginalColorGrisImage, Color), True)

        End Select
    End Sub

    ''' <summary>
    ''' Toolbar action changes raised by the base form are received here and ignored.
    ''' </summary>
    Private Sub Catálogo_ToolBarItemActionChange(ByVal Acción As String) Handles Me.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Sets which commands are available. Save and Cancel each drive a toolbar item and its
    ''' matching button together. The other toolbar items stay disabled while hidden, whatever
    ''' argument is passed.
    ''' </summary>
    Private Sub ActivarBotonesDetalles(Optional ByVal Guardar As Boolean = True, Optional ByVal Cancelar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)
        Me.ctrToolItemSave.Enabled = Guardar
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = Cancelar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible = False, False, Nuevo)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible = False, False, Editar)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible = False, False, Eliminar)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible = False, False, Buscar)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible = False, False, Imprimir)
    End Sub

#Region "Clases Personalizadas"
    ''' <summary>
    ''' Shows the waiting-for-selection notice while the code control's picker is open.
    ''' </summary>
    Private Sub ctrCódigo_EsperandoSelección(sender As Object) Handles ctrCódigo.EsperandoSelección
        ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Entry point once a record is chosen, whether from the picker, the search dialog or an exact
    ''' lookup match. In edit mode it shows the record and opens the name for editing; in delete
    ''' mode it asks for confirmation and starts the delete.
    ''' </summary>
    Private Sub ctrCódigo_RegistroChanged(sender As Object, objRegistroSeleccionado As Object) Handles ctrCódigo.RegistroChanged
        objRegistro = objRegistroSeleccionado

        ' No selection: the form only returns to Ready and keeps its state.
        If objRegistro Is Nothing Then
            ChangeNotificación(Translate.Traduccion.Listo)
            If ctrCódigo.Enabled Then ctrCódigo.Focus()
            Exit Sub
        End If

        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Editando
                ' Passing through Mostrando loads the code and name into the disabled fields.
                ' Buscando then enables only the name, and objRegistro is kept, so Save updates
                ' this record instead of creating one.
                FormularioAcción = FormularioAcciónEnum.Mostrando
                CambiaFormularioAcción()

                ' objRegistro is set again to the chosen record after the state change, so the
                ' following save or delete works on it.
                objRegistro = objRegistroSeleccionado

                FormularioAcción = FormularioAcciónEnum.Buscando
                CambiaFormularioAcción()

                ctrNombre.Focus()

            Case DatabaseAcciónEnum.Eliminando
                FormularioAcción = FormularioAcciónEnum.Mostrando
                CambiaFormularioAcción()

                objRegistro = objRegistroSeleccionado

                ' On Yes, the controls are locked and the delete runs on the worker. Any other
                ' answer clears the selection and returns to code entry.
                If Módulos.Mensajes.ShowEliminarRegistro(objRegistro, Me, 0).Resultado = Windows.Forms.DialogResult.Yes Then
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Módulos.Constantes.MensajeEliminandoInformación)
                    Refresh()

                    Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {
                        .Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    }

                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    End If
                Else
                    ctrCódigo.RegistroSeleccionado = Nothing

                    FormularioAcción = FormularioAcciónEnum.Inicio
                    CambiaFormularioAcción()
                    FormularioAcción = FormularioAcciónEnum.sinRegistro
                    CambiaFormularioAcción()

                    ctrCódigo.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Starting a search from the code control behaves like clicking its custom button.
    ''' </summary>
    Private Sub ctrCódigo_IniciarBúsqueda(sender As Object) Handles ctrCódigo.IniciarBúsqueda
        ctrCódigo.PerformButtonCustomClick()
    End Sub
#End Region

#Region "Controles de Captura"
    ''' <summary>
    ''' Routes the code button click. An empty code outside add mode opens the search dialog.
    ''' Otherwise the worker either fetches the next free code (adding with an empty box) or looks
    ''' up the typed code.
    ''' </summary>
    Private Sub ctrCódigo_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrCódigo.ButtonCustomClick
        If ctrCódigo.ButtonCustom.Enabled Then
            If DatabaseAcción <> DatabaseAcciónEnum.Agregando AndAlso ctrCódigo.Text.Trim.Length = 0 Then
                ' A record chosen in the dialog goes through RegistroChanged like any other
                ' selection. If the dialog returns nothing, the click has no effect.
                objRegistro = Módulos.Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.BANCFGRUB, Core.Database.Enumeraciones.ModificadoresSqlEnum.SinModificador, "2", 0, , False)
                If objRegistro IsNot Nothing Then
                    ctrCódigo.RegistroSeleccionado = objRegistro
                    ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                    Exit Sub
                End If
            Else
                ' Locks the UI and shows progress before the asynchronous call. RunWorkerCompleted
                ' undoes this in every outcome.
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Módulos.Constantes.MensajeBuscandoInformación)
                Refresh()

                Dim objArgumentos As Clases.BackgroundWorker.Argumentos
                ' This test uses the untrimmed text, so a code of only spaces while adding is
                ' looked up rather than given a generated code.
                If DatabaseAcción = DatabaseAcciónEnum.Agregando AndAlso ctrCódigo.Text.Length = 0 Then
                    objArgumentos = New Clases.BackgroundWorker.Argumentos With {
                                .Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                            }
                Else
                    objArgumentos = New Clases.BackgroundWorker.Argumentos With {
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
    ''' Shows a used/maximum character counter for text boxes. For example, 3 characters in a box
    ''' with MaxLength 10 shows "3/10". The status bar is laid out again only when the counter's
    ''' visibility actually changes.
    ''' </summary>
    Private Sub ctrCaptura_Enter(sender As Object, e As EventArgs) Handles ctrCódigo.GotFocus, ctrNombre.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & "/" & FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the character counter when either field loses focus.
    ''' </summary>
    Private Sub ctrCaptura_Leave(sender As Object, e As EventArgs) Handles ctrCódigo.LostFocus, ctrNombre.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Handles typing in both fields and is also called directly by CambiaFormularioAcción. A
    ''' disabled sender is ignored, so resets made by code don't count as changes or alter CanSave.
    ''' </summary>
    Private Sub ctrCódigo_TextChanged(sender As Object, e As EventArgs) Handles ctrCódigo.TextChanged, ctrNombre.TextChanged
        If Not sender.Enabled Then Exit Sub

        Modificado = True

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & "/" & FormatNumber(sender.MaxLength, 0)
        End If

        ChangeNotificación(Translate.Traduccion.Listo)

        ' Saving is possible only in the capture state and only with a name that, once trimmed,
        ' differs from DefaultControlText.
        CanSave = (FormularioAcción = FormularioAcciónEnum.Buscando)
        CanSave = CanSave AndAlso ctrNombre.Text.Trim <> DefaultControlText
        ctrGuardar.Enabled = CanSave
    End Sub

    ''' <summary>
    ''' Handles Save and Cancel. Select Case on a True value runs the first Case whose comparison is
    ''' True, which is the one matching the clicked button.
    ''' </summary>
    Private Sub ctrBotones_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        If Not sender.RequiresProgressBar Then Exit Sub

        Dim Object_Side As Boolean = True

        Select Case Object_Side
            Case sender Is ctrGuardar
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)
                Refresh()

                ' With no loaded record this is an add: a new record is built with the trimmed
                ' code. In both cases only the name is copied from the form.
                If objRegistro Is Nothing Then
                    objRegistro = New Database.Módulos.Bancos.Configuración.Rubros.Registro
                    objRegistro.Código = ctrCódigo.Text.Trim
                End If

                objRegistro.Nombre = ctrNombre.Text

                Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {
                    .Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                }

                If Not ctrBackgroundWorker.IsBusy Then
                    ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                End If

            ' Setting DialogResult closes the form when it is shown modally, and that close passes
            ' through the FormClosing checks.
            Case sender Is ctrCancelar
                DialogResult = Windows.Forms.DialogResult.Cancel

        End Select
    End Sub
#End Region

#Region "BackgroundWorker"
    ''' <summary>
    ''' Runs on the worker thread. It performs the operation named in the arguments and always
    ''' returns the same Argumentos object, with OperaciónCorrecta True on success, or with the
    ''' exception stored and OperaciónCorrecta False.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try
            Select Case objArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    objArgumentos.Resultado = Database.Módulos.Bancos.Configuración.Rubros.Registro.GetSiguienteCódigo

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    ' An empty code loads the paged list of all records for the picker.
                    If ctrCódigo.Text.Length = 0 Then
                        objArgumentos.Resultado = New Database.Módulos.Bancos.Configuración.Rubros.Colección
                        objArgumentos.Resultado.GetRegistrosPaginados()
                    Else
                        ' When adding, the typed code is matched only against the Rubro column, to
                        ' detect a duplicate before capture. The text is escaped with
                        ' MySqlHelper.EscapeString because it is placed inside quotes in the WHERE
                        ' clause.
                        If DatabaseAcción = DatabaseAcciónEnum.Agregando Then
                            objArgumentos.Resultado = New Database.Módulos.Bancos.Configuración.Rubros.Colección
                            objArgumentos.Resultado.GetRegistrosPaginados(New Core.Database.Parámetros With {
                                                                  .Where = Database.Tablas.Bancos.Configuración.Rubros.Columnas.Rubro.NombreFísico & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCódigo.Text) & "'"
                                                              })
                        Else
                            objArgumentos.Resultado = New Database.Módulos.Bancos.Configuración.Rubros.Colección
                            ' When editing or deleting, the text may match either the Id or the
                            ' Rubro column. Results are ordered by Rubro and limited to one record
                            ' per page.
                            objArgumentos.Resultado.GetRegistrosPaginados(New Core.Database.Parámetros With {
                                                                  .Where = Database.Tablas.Bancos.Configuración.Rubros.Columnas.Id.NombreFísico & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCódigo.Text) & "' OR " & Database.Tablas.Bancos.Configuración.Rubros.Columnas.Rubro.NombreFísico & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCódigo.Text) & "'",
                                                                  .OrderBy = Database.Tablas.Bancos.Configuración.Rubros.Columnas.Rubro.NombreFísico, .NúmeroRegistros = 1
                                                              })
                        End If
                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Chooses insert or update from the working mode. In any other mode the save
                    ' does nothing but still reports success.
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Agregando
                            objRegistro.AddRecord()

                        Case DatabaseAcciónEnum.Editando
                            objRegistro.UpdateRecord()
                    End Select

                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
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
    ''' Runs back on the UI thread. On success it unlocks the form and moves to the state that
    ''' follows the operation; on failure it unlocks and reports the error. After any delete attempt
    ''' the form closes.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
        With objArgumentos
            If .OperaciónCorrecta Then
                Modificado = False
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Select Case objArgumentos.Operación
                    Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        FormularioAcción = FormularioAcciónEnum.Inicio
                        CambiaFormularioAcción()

                        FormularioAcción = FormularioAcciónEnum.sinRegistro
                        CambiaFormularioAcción()

                        ChangeNotificación(Translate.Traduccion.Listo)
                        Me.Cursor = Cursors.Default

                        ctrCódigo.Focus()

                    Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                        FormularioAcción = FormularioAcciónEnum.Inicio
                        CambiaFormularioAcción()

                        FormularioAcción = FormularioAcciónEnum.sinRegistro
                        CambiaFormularioAcción()

                        ChangeNotificación(Translate.Traduccion.Listo)
                        Me.Cursor = Cursors.Default

                        ctrCódigo.Focus()

                    Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                        ' A non-empty next code is placed in the code field, and the form moves to
                        ' name capture.
                        If objArgumentos.Resultado.ToString.Length > 0 Then
                            ctrCódigo.Text = objArgumentos.Resultado.ToString
                            ctrCódigo.Focus()

                            FormularioAcción = FormularioAcciónEnum.Buscando
                            CambiaFormularioAcción()

                            ChangeNotificación(Translate.Traduccion.Listo)
                            Me.Cursor = Cursors.Default

                            ctrNombre.Focus()
                        Else
                            ' With no next code returned, the field gets a first code padded to
                            ' its MaxLength. For example, MaxLength 4 gives "0001".
                            ctrCódigo.Text = New String("0", ctrCódigo.MaxLength - 1) & "1"
                            ctrCódigo.Focus()

                            FormularioAcción = FormularioAcciónEnum.Buscando
                            CambiaFormularioAcción()

                            ChangeNotificación(Translate.Traduccion.Listo)
                            Me.Cursor = Cursors.Default

                            ctrNombre.Focus()
                        End If

                    Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                        Select Case DatabaseAcción
                            Case DatabaseAcciónEnum.Agregando
                                ' Adding: no match means the code is free and capture continues. A
                                ' match shows the already-exists message and resets to code entry.
                                If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Registros = 0 Then
                                    FormularioAcción = FormularioAcciónEnum.Buscando
                                    CambiaFormularioAcción()
                                    ChangeNotificación(Translate.Traduccion.Listo)
                                    Me.Cursor = Cursors.Default
                                    ctrNombre.Focus()
                                Else
                                    Módulos.Mensajes.ShowRegistroYaExiste(Database.Tablas.Bancos.Configuración.Rubros.Columnas.Rubro.NombreFísico, Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.Inicio
                                    CambiaFormularioAcción()
                                    FormularioAcción = FormularioAcciónEnum.sinRegistro
                                    CambiaFormularioAcción()
                                    ChangeNotificación(Translate.Traduccion.Listo)
                                    Me.Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                End If

                            Case DatabaseAcciónEnum.Editando
                                ' A typed code with no match gives the not-exists message. Exactly
                                ' one record whose Código equals the text exactly is selected
                                ' directly. Any other result goes to the picker, showing the Rubro
                                ' and Nombre columns at widths 100 and 300.
                                If ctrCódigo.Text.Length > 0 Then
                                    If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Registros = 0 Then
                                        Módulos.Mensajes.ShowRegistroNoExiste(Database.Tablas.Bancos.Configuración.Rubros.Columnas.Rubro.NombreFísico, Me, True, 0)
                                        FormularioAcción = FormularioAcciónEnum.Inicio
                                        CambiaFormularioAcción()
                                        FormularioAcción = FormularioAcciónEnum.sinRegistro
                                        CambiaFormularioAcción()
                                        ChangeNotificación(Translate.Traduccion.Listo)
                                        Me.Cursor = Cursors.Default
                                        ctrCódigo.Focus()
                                    ElseIf objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.Registros = 1 AndAlso objArgumentos.Resultado.Item(0).Código = ctrCódigo.Text Then
                                        ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado.Item(0)
                                        ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                    Else
                                        Me.ctrCódigo.BuscarRegistros(objArgumentos.Resultado, New String() {Database.Tablas.Bancos.Configuración.Rubros.Columnas.Rubro.NombreFísico, Database.Tablas.Bancos.Configuración.Rubros.Columnas.Nombre.NombreFísico}, New Integer() {100, 300})
                                    End If
                                ElseIf objArgumentos.Resultado IsNot Nothing Then
                                    Me.ctrCódigo.BuscarRegistros(objArgumentos.Resultado, New String() {Database.Tablas.Bancos.Configuración.Rubros.Columnas.Rubro.NombreFísico, Database.Tablas.Bancos.Configuración.Rubros.Columnas.Nombre.NombreFísico}, New Integer() {100, 300})
                                End If

                            Case DatabaseAcciónEnum.Eliminando
                                ' Delete mode follows the same lookup rules as edit mode. The only
                                ' difference is that an empty code goes to the picker without
                                ' checking the result for Nothing.
                                If ctrCódigo.Text.Length > 0 Then
                                    If objArgumentos.Resultado Is Nothing OrElse objArgumentos.Resultado.Registros = 0 Then
                                        Módulos.Mensajes.ShowRegistroNoExiste(Database.Tablas.Bancos.Configuración.Rubros.Columnas.Rubro.NombreFísico, Me, True, 0)
                                        FormularioAcción = FormularioAcciónEnum.Inicio
                                        CambiaFormularioAcción()
                                        FormularioAcción = FormularioAcciónEnum.sinRegistro
                                        CambiaFormularioAcción()
                                        ChangeNotificación(Translate.Traduccion.Listo)
                                        Me.Cursor = Cursors.Default
                                        ctrCódigo.Focus()
                                    ElseIf objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.Registros = 1 AndAlso objArgumentos.Resultado.Item(0).Código = ctrCódigo.Text Then
                                        ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado.Item(0)
                                        ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                    Else
                                        Me.ctrCódigo.BuscarRegistros(objArgumentos.Resultado, New String() {Database.Tablas.Bancos.Configuración.Rubros.Columnas.Rubro.NombreFísico, Database.Tablas.Bancos.Configuración.Rubros.Columnas.Nombre.NombreFísico}, New Integer() {100, 300})
                                    End If
                                Else
                                    Me.ctrCódigo.BuscarRegistros(objArgumentos.Resultado, New String() {Database.Tablas.Bancos.Configuración.Rubros.Columnas.Rubro.NombreFísico, Database.Tablas.Bancos.Configuración.Rubros.Columnas.Nombre.NombreFísico}, New Integer() {100, 300})
                                End If

                        End Select

                End Select

            ElseIf objArgumentos.HasExcepción AndAlso TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación(Translate.Traduccion.Listo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Me.Cursor = Cursors.Default

                Módulos.Mensajes.ShowErrorMessage(CType(.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
            ElseIf objArgumentos.HasExcepción Then
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                ChangeNotificación(Translate.Traduccion.Listo)
                Me.Cursor = Cursors.Default

                MessageBox.Show(Me, .Excepción.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

            ' After a delete, whether it succeeded or not, the mode is set to Paginando before
            ' closing. FormClosing then skips its unsaved-changes prompt and its reset, so the
            ' form really closes.
            If objArgumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación Then
                DatabaseAcción = DatabaseAcciónEnum.Paginando
                Me.Close()
            End If
        End With
    End Sub
#End Region

End Class
End Namespace
