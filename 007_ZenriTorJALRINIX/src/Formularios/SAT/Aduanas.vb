' Runs a one-record-at-a-time maintenance screen for the Sat.Aduana catalogue, where each record
' has a code and a name and can be added, updated or deleted. Permissions read at Load decide
' which database action the form starts in, and FormularioAcción then walks through the states
' Nada, Nuevo, Nombre and VisualizaInformación, with ControlBotones applying each state to the
' fields and buttons. The user types or searches for a code in ctrCódigo, and its button click
' runs a background lookup. The completion handler then opens the name for a new code, selects an
' existing record for edit or delete, or shows a pick list. Saving and deleting also run on
' ctrBackgroundWorker against the shared objRegistro, and a successful save closes the form.
#Region "Option"
Option Explicit On
Option Infer Off
#End Region

#Region "Imports"
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Templates

Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Clases
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
#End Region

Namespace Formularios.SAT
''' <summary>
''' Formulario para la administración de catálogos y Registros Contables Electrónicos
''' </summary>
''' <remarks></remarks>
Public Class Aduanas
    Inherits CatalogForm

#Region "Declaraciones"

    ''' <summary>
    ''' Record being worked on. It is set by the search dialog, by a lookup selection or by the save
    ''' button, and ControlBotones clears it to Nothing in the Nada state. The worker's save and
    ''' delete operations read it, so it must be set before either is started.
    ''' </summary>
    Public WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Sat.Aduana.Registro
    ''' <summary>
    ''' Lock colour taken from the code field's style, kept as Object so that Nothing can mean the
    ''' style has no such attribute; it is cast to Color only after that check, both here and in
    ''' AlCambiarDatabaseAcción.
    ''' </summary>
    Private colorCerradoCandadoOriginal As Object = Nothing
#End Region

#Region "Constructores"
    ''' <summary>
    ''' Constructor inicial del formulario.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Llamada necesaria para _inicializar componentes personalizados. Se coloca después de la llamada a InitializeComponent().
        InicializaControles()

        ' Starts the code field's button with the 12x12 add icon; AlCambiarDatabaseAcción swaps it
        ' later when the action changes.
        ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.property_add, 12, 12)
        ' Reads the lock colour attribute from the style assigned to ctrCódigo, returning Nothing
        ' when there is none.
        colorCerradoCandadoOriginal = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrCódigo), My.Resources.Comun_Color_Candado)
        If (Not colorCerradoCandadoOriginal Is Nothing) Then
            ' Tints the icon with the style colour only when one was found, so a field without
            ' that style attribute keeps the plain resized icon.
            ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorCerradoCandadoOriginal, Color), True)
        End If
    End Sub
#End Region

#Region "Aviso"
    ''' <summary>
    ''' Aviso para el usuario.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AlShow(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The wait cursor set here stays on until AlShown puts the default cursor back once the
        ' starting action has been chosen.
        Cursor = Cursors.WaitCursor

        ' Each permission flag is the negation of a Contains test, so an action is allowed when
        ' the user's parameter list for ClaveAutorizada does not include the matching constant.
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' The toolbar items mirror the three permissions right away; HabilitarBotones later
        ' re-applies them according to the form state.
        ctrToolItemNew.Enabled = CanAddNew
        ctrToolItemEdit.Enabled = CanEdit
        ctrToolItemDelete.Enabled = CanDelete

        ' These containers are put in ControlesABloquear before any BloquearControles call in this
        ' form can run, which happens only after a user action starts the worker.
        ControlesABloquear.Add(ctrToolBar)
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ' With FormularioAcción at Nada, ControlBotones blanks both fields, disables them and
        ' drops any record before the form is first drawn.
        FormularioAcción = FormularioAcciónEnum.Nada

        ControlBotones()

        ' Showing and refreshing here paints the blank form before the Shown handler starts
        ' choosing the database action.
        Show()
        Refresh()

    End Sub
#End Region

#Region "Eventos Formulario"

    ''' <summary>
    ''' Chooses the starting database action from the permissions and the action already set, then
    ''' enables code entry. If no action is permitted, the code field stays disabled.
    ''' </summary>
    Private Sub AlShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Cursor = Cursors.WaitCursor
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()

        ' Each branch tries the permitted actions in a fixed order. From Nada or Add the order is
        ' Add, Update, Delete; from Update it is Update, Delete, Add; from Delete it is Delete,
        ' Add, Update. For example, a form opened with Update where CanEdit is False but CanDelete
        ' is True starts in Delete. Each branch after the first resets to Nada first, so with no
        ' permission the result is Nada.
        Select Case DatabaseAcción
            Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nada
                ' Select Case True takes the first case whose flag is True, which gives the
                ' priority order.
                Select Case True
                    Case CanAddNew : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add
                    Case CanEdit : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update
                    Case CanDelete : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Delete
                End Select
            Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add
                DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nada
                Select Case True
                    Case CanAddNew : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add
                    Case CanEdit : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update
                    Case CanDelete : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Delete
                End Select
            Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update
                DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nada
                Select Case True
                    Case CanEdit : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update
                    Case CanDelete : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Delete
                    Case CanAddNew : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add
                End Select
            Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Delete
                DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nada
                Select Case True
                    Case CanDelete : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Delete
                    Case CanAddNew : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add
                    Case CanEdit : DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update
                End Select
        End Select

        ' AlCambiarDatabaseAcción is called directly here so the code field's icon matches the
        ' chosen action before the Nuevo state enables code entry.
        If DatabaseAcción <> ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nada Then
            AlCambiarDatabaseAcción()
            FormularioAcción = FormularioAcciónEnum.Nuevo
            ControlBotones()
        Else
            ' With no permitted action, the code field stays disabled, and the Enabled test below
            ' then skips the focus.
            ctrCódigo.Enabled = False
        End If

        ChangeNotificación(My.Resources.Comun_MensajeListo)
        Cursor = Cursors.Default

        If ctrCódigo.Enabled Then
            ctrCódigo.Focus()
        End If

    End Sub

    Private Sub AlKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Enter is marked handled here, so the key press is consumed whichever control is active.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            Select Case True
                Case ActiveControl Is ctrCódigo ' ENTER REGISTER CODE
                Case ActiveControl Is ctrNombre ' ENTER NOMBRE REGISTRO

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Habilita los permisos para cerrar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AlClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Si el formulario tiene trabajos en background no se podrá cerrar hasta que estos finalicen
        If ctrBackgroundWorker.IsBusy Then
            ' A close while the worker is busy is refused, so the completion handler never runs
            ' against a closed form.
            e.Cancel = True
        Else
            ' The checks below run only while an action is active. After a successful save,
            ' DatabaseAcción is set to Nada before Close, so that close skips them and goes
            ' through.
            If DatabaseAcción <> ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nada Then

                ' Pide confirmación si existe registros sin guardar
                If Modificado Then
                    ' The unsaved-changes prompt appears only away from the Nuevo state. Any
                    ' answer other than Yes cancels the close and leaves the edit in place.
                    If FormularioAcción <> FormularioAcciónEnum.Nuevo Then
                        If (Mensajes.ShowNotSaveMessage(Me, My.Resources.Comun_MensajeSaveInformation, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False).Resultado <> DialogResult.Yes) Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                End If

                ' Closing from any state other than Nuevo does not close the form. It clears the
                ' record through Nada, returns to code entry through Nuevo and cancels the close,
                ' so only a close from Nuevo reaches the end.
                If FormularioAcción <> FormularioAcciónEnum.Nuevo Then
                    ' Regreso a inicio
                    FormularioAcción = FormularioAcciónEnum.Nada
                    ControlBotones()
                    FormularioAcción = FormularioAcciónEnum.Nuevo
                    ControlBotones()
                    ctrCódigo.Focus()

                    e.Cancel = True
                End If

            End If
        End If
    End Sub

#End Region

#Region "Botones"
    ''' <summary>
    ''' Borra los campos del formulario
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlBotones()
        ' Applies FormularioAcción to the buttons and fields. Each branch ends by calling
        ' cambiarTexto and then setting Modificado to False, because cambiarTexto marks the form
        ' modified; the reset must come after it.
        Select Case FormularioAcción

            ' Nada clears everything, including objRegistro. Callers follow it with Nuevo to get
            ' back to a clean code-entry state.
            Case FormularioAcciónEnum.Nada
                HabilitarBotones(False, True, False, False, False, False, False)
                objRegistro = Nothing

                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False
                ' Both fields are reset to the Comun_VA resource text, which cambiarTexto also
                ' compares against to decide whether a name can be saved.
                ctrCódigo.Text = My.Resources.Comun_VA
                ctrNombre.Text = My.Resources.Comun_VA

                cambiarTexto(ctrCódigo, EventArgs.Empty)
                Modificado = False

            Case FormularioAcciónEnum.Nuevo
                ' Search is offered only when CanSearch is set and the action looks up existing
                ' records (Update or Delete); in Add mode the code must be new, so there is
                ' nothing to search.
                HabilitarBotones(False, True, CanAddNew, CanEdit, CanDelete, CanSearch AndAlso (DatabaseAcción = DatabaseAcciónEnum.Update OrElse DatabaseAcción = DatabaseAcciónEnum.Delete), False)
                ctrCódigo.Enabled = True
                ctrNombre.Enabled = False

                cambiarTexto(ctrCódigo, EventArgs.Empty)
                Modificado = False

            Case FormularioAcciónEnum.Nombre
                ' Save starts enabled only if CanSave is set and the name has non-blank text, and
                ' only Close stays available while the name is being edited.
                HabilitarBotones((CanSave AndAlso ctrNombre.Text.Trim.Length > 0), True, False, False, False, False, False)
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = True

                cambiarTexto(ctrNombre, EventArgs.Empty)
                Modificado = False

            ' Showing a record requires objRegistro to be set, because its code and name are
            ' copied straight into the fields.
            Case FormularioAcciónEnum.VisualizaInformación
                ' Sub proceso de visualización de registros
                HabilitarBotones(False, True, False, False, False, False, False)
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False

                With objRegistro
                    ctrCódigo.Text = .Código
                    ctrNombre.Text = .Nombre
                End With
                cambiarTexto(ctrCódigo, EventArgs.Empty)
                Modificado = False
        End Select

    End Sub

    ''' <summary>
    ''' Switchea el botón de acuerdo a la acción de base de datos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AlCambiarDatabaseAcción() Handles MyBase.DatabaseActionChanged
        ' Swaps the code field's icon to match the action: the add icon for Add and the edit icon
        ' for Update and Delete. Each icon gets the same lock-colour tint as in the constructor
        ' when that colour exists. The base class's DatabaseActionChanged event fires this
        ' handler, and AlShown also calls it directly.
        Select Case DatabaseAcción
            Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add
                ctrCódigo.ButtonCustom.Image = If(colorCerradoCandadoOriginal Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.property_add, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.property_add, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorCerradoCandadoOriginal, Color), True))
            Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update
                ctrCódigo.ButtonCustom.Image = If(colorCerradoCandadoOriginal Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.property_edit, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.property_edit, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorCerradoCandadoOriginal, Color), True))
            Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Delete
                ctrCódigo.ButtonCustom.Image = If(colorCerradoCandadoOriginal Is Nothing, ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.property_edit, 12, 12), ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.property_edit, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorCerradoCandadoOriginal, Color), True))
        End Select

    End Sub

    ''' <summary>
    ''' Título formulario
    ''' </summary>
    ''' <param name="Message"></param>
    ''' <remarks></remarks>
    Private Sub AlCambiarTítulo(ByVal Message As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Habilita o deshabilita los botones
    ''' </summary>
    ''' <param name="guardar"></param>
    ''' <param name="cerrar"></param>
    ''' <param name="nuevo"></param>
    ''' <param name="editar"></param>
    ''' <param name="eliminar"></param>
    ''' <param name="buscar"></param>
    ''' <param name="imprimir"></param>
    ''' <remarks></remarks>
    Private Sub HabilitarBotones(Optional ByVal guardar As Boolean = True, Optional ByVal cerrar As Boolean = True,
                                 Optional ByVal nuevo As Boolean = True, Optional ByVal editar As Boolean = True,
                                 Optional ByVal eliminar As Boolean = True, Optional ByVal buscar As Boolean = True,
                                 Optional ByVal imprimir As Boolean = True)
        ' The form's save and cancel buttons follow the toolbar's save and close items, so both
        ' sets always agree.
        ctrToolItemSave.Enabled = guardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ' A hidden toolbar item is always disabled, whatever the argument, so hiding an item also
        ' turns off that action.
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible, nuevo, False)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible, editar, False)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible, eliminar, False)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible, buscar, False)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible, imprimir, False)
    End Sub

#End Region

#Region "Búsqueda"

    ''' <summary>
    ''' Shows a waiting message while the code control's pick list is open.
    ''' </summary>
    Private Sub OnEsperandoSelección(ByVal sender As Object) Handles ctrCódigo.EsperandoSelección
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub
    ''' <summary>
    ''' Runs when ctrCódigo reports a selected record, from its pick list or from the AlClick and
    ''' lookup paths that set RegistroSeleccionado and call this handler directly. It only acts in
    ''' Update and Delete; a Nothing record just returns to the ready message.
    ''' </summary>
    Private Sub alCambiarRegistro(ByVal sender As Object, ByVal registro As Object) Handles ctrCódigo.RegistroChanged

        objRegistro = CType(registro, ZenriTor.JALRINIX.Database.Módulos.Sat.Aduana.Registro)

        If objRegistro Is Nothing Then
            ChangeNotificación(My.Resources.Comun_MensajeListo)
            If ctrCódigo.Enabled Then
                ctrCódigo.Focus()
            End If
        Else
            Select Case DatabaseAcción
                ' For Update, the VisualizaInformación pass loads the record's code and name into
                ' the fields. The Nombre pass then unlocks the name alone for editing, while
                ' objRegistro stays as the record that UpdateRecord will save.
                Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update
                    FormularioAcción = FormularioAcciónEnum.VisualizaInformación
                    ControlBotones()
                    objRegistro = CType(registro, ZenriTor.JALRINIX.Database.Módulos.Sat.Aduana.Registro)
                    FormularioAcción = FormularioAcciónEnum.Nombre
                    ControlBotones()
                    ctrNombre.Focus()

                ' For Delete, the record is shown first so the user sees what the confirmation
                ' refers to.
                Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Delete
                    FormularioAcción = FormularioAcciónEnum.VisualizaInformación
                    ControlBotones()
                    objRegistro = CType(registro, ZenriTor.JALRINIX.Database.Módulos.Sat.Aduana.Registro)
                    ' On Yes, the controls are locked and the delete runs on the worker;
                    ' completion then resets the form to code entry.
                    If Mensajes.ShowEliminarRegistro(objRegistro, Me, 0).Resultado = DialogResult.Yes Then
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)
                        ChangeNotificación(Constantes.MensajeEliminandoInformación)
                        Refresh()
                        Dim args As New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación}
                        If Not ctrBackgroundWorker.IsBusy Then
                            ctrBackgroundWorker.RunWorkerAsync(args)
                        End If
                    Else
                        ' On No, the selection is cleared and the form goes back to an empty code
                        ' field through Nada and then Nuevo.
                        ctrCódigo.RegistroSeleccionado = Nothing
                        FormularioAcción = FormularioAcciónEnum.Nada
                        ControlBotones()
                        FormularioAcción = FormularioAcciónEnum.Nuevo
                        ControlBotones()
                        ctrCódigo.Focus()
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' The code control's own search request is routed through the same custom-button click, so
    ''' typing and clicking take one path.
    ''' </summary>
    Private Sub IniciarBúsqueda(ByVal sender As Object) Handles ctrCódigo.IniciarBúsqueda
        ctrCódigo.PerformButtonCustomClick()
    End Sub

#End Region

#Region "Eventos Controles"
    ''' <summary>
    ''' Eventos para lanzar las configuraciones de los registros.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AlClick(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.ButtonCustomClick
        ' The lookup runs only while the code field's custom button is enabled.
        If ctrCódigo.ButtonCustom.Enabled = True Then

            ' In Add mode a blank code does nothing, because a new record needs a code to check
            ' for duplicates.
            If DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add AndAlso ctrCódigo.Text.Trim.Length = 0 Then
                Exit Sub
            End If

            ' In Update or Delete a blank code opens the search dialog with a Like match instead
            ' of the background lookup. A chosen record is pushed into the control and handled
            ' exactly as a pick-list selection.
            If DatabaseAcción <> ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add AndAlso ctrCódigo.Text.Trim.Length = 0 Then
                objRegistro = CType(Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.SATADU, ModificadoresSqlEnum.[Like], My.Resources.Sat_Aduana_Titulo_W, 0, My.Resources.Comun_VA, False), ZenriTor.JALRINIX.Database.Módulos.Sat.Aduana.Registro)
                If Not objRegistro Is Nothing Then
                    ctrCódigo.RegistroSeleccionado = objRegistro
                    alCambiarRegistro(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                End If
            Else
                ' A typed code starts the background lookup. Controls are locked and the progress
                ' indicator shown first, and the completion handler releases them again.
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeBuscandoInformación)
                Refresh()
                Dim args As New BackgroundWorker.Argumentos()
                If DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add AndAlso ctrCódigo.Text.Length = 0 Then
                Else
                    ' The worker receives the GetRegistro operation, which runs the exact-code
                    ' query in Add mode and the pattern query otherwise.
                    args = New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.GetRegistro}
                End If

                ' The lookup starts only if the worker is idle.
                If Not ctrBackgroundWorker.IsBusy Then
                    ctrBackgroundWorker.RunWorkerAsync(args)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When a code or name text box gets focus, the status bar shows its maximum length and current
    ''' length with the separator resource between them. MaxLength and TextLength are reached
    ''' through late binding on Object, so the type test guards which controls get this.
    ''' </summary>
    Private Sub AlEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ctrNombre.GotFocus, ctrCódigo.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(CType(sender, Object).MaxLength.ToString(), 0) + My.Resources.Comun_CaracteresDisponiblesSeparador + FormatNumber(CType(sender, Object).TextLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the character counter when focus leaves either field, and redoes the status bar layout
    ''' only when its visibility actually changes.
    ''' </summary>
    Private Sub AlSalir(ByVal sender As Object, ByVal e As EventArgs) Handles ctrNombre.LostFocus, ctrCódigo.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub
    ''' <summary>
    ''' Any text change in an editable field marks the form modified and refreshes the character
    ''' counter. The field's ReadOnly is read through late binding, and ControlBotones also calls
    ''' this directly after setting text programmatically.
    ''' </summary>
    Private Sub cambiarTexto(ByVal sender As Object, ByVal e As EventArgs) Handles ctrNombre.TextChanged, ctrCódigo.TextChanged
        If Not CType(sender, Object).ReadOnly Then
            Modificado = True

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(CType(sender, Object).MaxLength.ToString(), 0) & My.Resources.Comun_CaracteresDisponiblesSeparador & FormatNumber(CType(sender, Object).TextLength, 0)
            End If
            ChangeNotificación(My.Resources.Comun_MensajeListo)

            ' Saving is possible only in the Nombre state, and only once the name differs from the
            ' Comun_VA placeholder text.
            CanSave = FormularioAcción = FormularioAcciónEnum.Nombre
            CanSave = CanSave AndAlso ctrNombre.Text.Trim <> My.Resources.Comun_VA
            ctrGuardar.Enabled = CanSave
        End If
    End Sub

    Private Sub AlPresionarBoton(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
        ' Guardar and Cancelar share this handler, which tells them apart by which button sent the
        ' click.
        If Not CType(sender, Object).ReadOnly Then

            Select Case True
                Case sender Is ctrGuardar

                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Refresh()

                    ' In Add mode no record exists yet, so one is created from the trimmed code.
                    ' In Update, objRegistro already holds the selected record and only its name
                    ' changes.
                    If objRegistro Is Nothing Then
                        objRegistro = New ZenriTor.JALRINIX.Database.Módulos.Sat.Aduana.Registro()
                        objRegistro.Código = ctrCódigo.Text.Trim
                    End If

                    ' The name is stored as typed, without trimming, unlike the code.
                    objRegistro.Nombre = ctrNombre.Text

                    Dim args As New BackgroundWorker.Argumentos() With
                        {
                            .Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación
                        }

                    ' The save runs on the worker, which calls AddRecord or UpdateRecord according
                    ' to DatabaseAcción.
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(args)
                    End If


                ' Setting DialogResult to Cancel closes a form shown with ShowDialog, which then
                ' goes through AlClosing.
                Case sender Is ctrCancelar
                    DialogResult = DialogResult.Cancel

            End Select

        End If
    End Sub


#End Region

#Region "Backgound Worker"

    ''' <summary>
    ''' Runs the database work for the requested operation. Results and any exception travel back in
    ''' the same Argumentos object through e.Result, because the completion handler reads only that.
    ''' </summary>
    Private Sub bwBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim args As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)

        Try

            Select Case args.Operación

                ' GetRegistro fills args.Resultado with a Colección whose Cargar call depends on
                ' the code and the action.
                Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    ' Búsqueda de información en la base de datos (Esperando por un codigo exacto).

                    If ctrCódigo.Text.Length = 0 Then
                        ' A blank code loads the collection with no filter, which in the Delete
                        ' and Update paths feeds the full pick list.
                        args.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Sat.Aduana.Colección()
                        args.Resultado.Cargar()
                    Else

                        ' In Add mode the trimmed code is matched exactly to detect duplicates. In
                        ' the other actions the untrimmed code is used in both the equality and
                        ' the Like fragments, ordered by code. MySqlHelper.EscapeString escapes
                        ' quotes and backslashes in the typed code before it is spliced between
                        ' the resource fragments.
                        If DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add Then
                            args.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Sat.Aduana.Colección()
                            args.Resultado.Cargar(New Parámetros() With {.Where = My.Resources.Comun_DB_WhereCódigos & MySqlHelper.EscapeString(ctrCódigo.Text.Trim) & My.Resources.Comun_DB_Igual})
                        Else
                            args.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Sat.Aduana.Colección()
                            args.Resultado.Cargar(New Parámetros() With {.Where = My.Resources.Comun_DB_WhereCódigos & MySqlHelper.EscapeString(ctrCódigo.Text) & My.Resources.Comun_DB_Like & MySqlHelper.EscapeString(ctrCódigo.Text) & My.Resources.Comun_DB_LikeCorchete, .OrderBy = My.Resources.Comun_DB_CampoCódigoFixed})
                        End If

                    End If

                ' Save calls AddRecord or UpdateRecord on objRegistro. Under any other action
                ' nothing is written, yet the operation is still reported as correct.
                Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación

                    Select Case DatabaseAcción
                        Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add
                            objRegistro.AddRecord()

                        Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update
                            objRegistro.UpdateRecord()
                    End Select

                ' DeleteRecord acts on the record confirmed in alCambiarRegistro.
                Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    objRegistro.DeleteRecord()

            End Select
            ' OperaciónCorrecta is set only after the whole Select finishes without throwing; any
            ' exception skips it and goes to the Catch.
            args.OperaciónCorrecta = True
            e.Result = args

        Catch Ex As Exception
            ' Every exception, database or not, is returned in args with HasExcepción set, so the
            ' completion handler can pick the right error message.
            args.Excepción = Ex
            args.HasExcepción = True
            args.OperaciónCorrecta = False
            e.Result = args
        End Try

    End Sub

    ''' <summary>
    ''' Handles the worker's result on the UI thread. On success it unlocks the controls and moves
    ''' the form state according to the operation and action. On failure it unlocks them and shows
    ''' an error message.
    ''' </summary>
    Private Sub bwBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim args As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)

        ' Si se realizó la operación correctamente
        If args.OperaciónCorrecta Then

            ' The form is marked unmodified before the state changes below, so the close after a
            ' save does not ask about unsaved changes.
            Modificado = False

            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case args.Operación
                Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' After a save or delete, the Nada and then Nuevo sequence clears the record
                    ' and fields and re-enables code entry.
                    FormularioAcción = FormularioAcciónEnum.Nada
                    ControlBotones()
                    FormularioAcción = FormularioAcciónEnum.Nuevo
                    ControlBotones()
                    ChangeNotificación(My.Resources.Comun_MensajeListo)
                    Cursor = Cursors.Default
                    ctrCódigo.Focus()

                Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    FormularioAcción = FormularioAcciónEnum.Nada
                    ControlBotones()
                    FormularioAcción = FormularioAcciónEnum.Nuevo
                    ControlBotones()
                    ChangeNotificación(My.Resources.Comun_MensajeListo)
                    Cursor = Cursors.Default
                    ctrCódigo.Focus()

                Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    Select Case DatabaseAcción
                        Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add
                            ' In Add mode, no match means the code is free, so the form moves to
                            ' Nombre for the name to be typed.
                            If args.Resultado Is Nothing OrElse args.Resultado.NumeroRegistros = 0 Then
                                FormularioAcción = FormularioAcciónEnum.Nombre
                                ControlBotones()
                                ChangeNotificación(My.Resources.Comun_MensajeListo)
                                Cursor = Cursors.Default
                                ctrNombre.Focus()
                            Else
                                ' A match means the code is taken; the user is told and the form
                                ' resets to an empty code.
                                Mensajes.ShowRegistroYaExiste(My.Resources.Sat_Aduana_Codigo, Me, True, 0)
                                FormularioAcción = FormularioAcciónEnum.Nada
                                ControlBotones()
                                FormularioAcción = FormularioAcciónEnum.Nuevo
                                ControlBotones()
                                ChangeNotificación(My.Resources.Comun_MensajeListo)
                                Cursor = Cursors.Default
                                ctrCódigo.Focus()
                            End If
                        Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update
                            ' In Update, a typed code that matches nothing is reported and the
                            ' form resets. Exactly one result whose code equals the typed text is
                            ' selected directly. Otherwise a pick list appears with code and name
                            ' columns 100 and 300 wide. For example, typing 12 when both 12 and
                            ' 120 are returned gives two records, so the pick list is shown.
                            If ctrCódigo.Text.Length > 0 Then
                                If args.Resultado Is Nothing OrElse args.Resultado.NumeroRegistros = 0 Then
                                    Mensajes.ShowRegistroNoExiste(My.Resources.Sat_Aduana_Codigo, Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.Nada
                                    ControlBotones()
                                    FormularioAcción = FormularioAcciónEnum.Nuevo
                                    ControlBotones()
                                    ChangeNotificación(My.Resources.Comun_MensajeListo)
                                    Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                ElseIf (Not args.Resultado Is Nothing) AndAlso
                                       (args.Resultado.NumeroRegistros = 1) AndAlso
                                       args.Resultado(0).Código = ctrCódigo.Text Then
                                    ' Setting RegistroSeleccionado and then calling
                                    ' alCambiarRegistro loads the record into the form and unlocks
                                    ' its name.
                                    ctrCódigo.RegistroSeleccionado = args.Resultado(0)
                                    alCambiarRegistro(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                Else
                                    ctrCódigo.Facet(args.Resultado, New String() {My.Resources.Sat_Aduana_Codigo, My.Resources.Sat_Aduana_Nombre_W}, New Integer() {100, 300})
                                End If
                            Else
                                ' A blank code in Update shows every record loaded by the
                                ' unfiltered query in the pick list.
                                ctrCódigo.Facet(args.Resultado, New String() {My.Resources.Sat_Aduana_Codigo, My.Resources.Sat_Aduana_Nombre_W}, New Integer() {100, 300})
                            End If
                        Case ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Delete
                            ' Delete uses the same three outcomes as Update. On a direct match,
                            ' alCambiarRegistro asks for confirmation before deleting.
                            If ctrCódigo.Text.Length > 0 Then
                                If args.Resultado Is Nothing OrElse args.Resultado.NumeroRegistros = 0 Then
                                    Mensajes.ShowRegistroNoExiste(My.Resources.Sat_Aduana_Codigo, Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.Nada
                                    ControlBotones()
                                    FormularioAcción = FormularioAcciónEnum.Nuevo
                                    ControlBotones()
                                    ChangeNotificación(My.Resources.Comun_MensajeListo)
                                    Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                ElseIf (Not args.Resultado Is Nothing) AndAlso
                                       (args.Resultado.NumeroRegistros = 1) AndAlso
                                       args.Resultado(0).Código = ctrCódigo.Text Then
                                    ctrCódigo.RegistroSeleccionado = args.Resultado(0)
                                    alCambiarRegistro(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                Else
                                    ctrCódigo.Facet(args.Resultado, New String() {My.Resources.Sat_Aduana_Codigo, My.Resources.Sat_Aduana_Nombre_W}, New Integer() {100, 300})
                                End If
                            Else
                                ' With a blank code, the pick list is shown only when a result
                                ' collection exists.
                                If Not args.Resultado Is Nothing Then
                                    ctrCódigo.Facet(args.Resultado, New String() {My.Resources.Sat_Aduana_Codigo, My.Resources.Sat_Aduana_Nombre_W}, New Integer() {100, 300})
                                End If
                            End If
                    End Select

            End Select

        ElseIf args.HasExcepción Then
            ' Si existe error
            If TypeOf (args.Excepción) Is MySqlException Then
                ' Error de base de datos
                ChangeNotificación(My.Resources.Comun_MensajeListo)
                ' Database errors and all other errors get the same cleanup. They differ only in
                ' that a MySqlException is passed to its own ShowErrorMessage overload.
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(CType(args.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
            Else
                ' Cualquier otro error (Error inesperado)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                ChangeNotificación(My.Resources.Comun_MensajeListo)
                Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(args.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
            End If
        End If

        ' Se va si es guardar información
        If args.OperaciónCorrecta AndAlso args.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación Then
            ' Clearing DatabaseAcción before Close makes AlClosing skip its confirmation and reset
            ' logic, so a successful save ends the form.
            DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nada
            Close()
        End If

    End Sub

#End Region

End Class
End Namespace
