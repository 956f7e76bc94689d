' Maintains the bank catalog in one Windows form that adds, edits or deletes Banco records. It
' picks the mode from the signed-in user's permissions when the form is shown. FormularioAcción
' sets which controls HabilitarControles enables, while DatabaseAcción holds the mode and sets the
' icon on the code box's custom button. Pressing that button either opens a modal catalog search
' or starts ctrBackgroundWorker. DoWork queries, saves or deletes through objRegistro, and
' RunWorkerCompleted moves the form to its next state on the UI thread. After a successful save
' the form closes itself; after a delete or a lookup it goes back to code entry.
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Base
Imports ZenriTor.JALRINIX.Módulos.Búsquedas
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.SAT
Public Class Bancos
#Region "Declaraciones"
#Region "Propiedades"
    ''' <summary>
    ''' Record being shown or saved. It comes from a code-box selection or the catalog search, or is
    ''' created by the save handler when adding. The worker thread reads it for AddRecord,
    ''' UpdateRecord and DeleteRecord, and the Inicio state sets it back to Nothing.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Sat.Banco.Registro

    ''' <summary>
    ''' Read once in the constructor. When it is Nothing, the button images are only resized and
    ''' never recolored, both here and in CambiarAccionDeDatabase.
    ''' </summary>
    Private EstiloButtonBuscarActivo As Object = Nothing
#End Region
#End Region

#Region "Metodos"
    Public Sub New()
        InitializeComponent()
        MyBase.InicializaControles()
        ' The default icon is the insert image shrunk to 12 by 12 pixels. It is looked up after
        ' InitializeComponent and InicializaControles so that ctrCódigo exists, and
        ' CambiarAccionDeDatabase later swaps it to match the chosen mode.
        ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.KP_Insertar, 12, 12)
        EstiloButtonBuscarActivo = MyBase.GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrCódigo), "ButtonBuscarActivo")
        If EstiloButtonBuscarActivo IsNot Nothing Then
            ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), EstiloButtonBuscarActivo, True)
        End If
    End Sub

    ''' <summary>
    ''' Reads permissions and puts the form in Inicio; the working mode itself is chosen later, in
    ''' Bancos_Shown.
    ''' </summary>
    Private Sub Cargar(sender As Object, e As EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor

        'Accesos
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' A permission is granted when the user's action parameter list for ClaveAutorizada does
        ' not contain the matching parameter, so a listed parameter withholds it. Example: a list
        ' holding only ParámetroEliminar gives CanAddNew True, CanEdit True and CanDelete False.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
        ctrToolItemNew.Enabled = CanAddNew
        ctrToolItemEdit.Enabled = CanEdit
        ctrToolItemDelete.Enabled = CanDelete

        ControlesABloquear.Add(ctrToolBar)
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ' Inicio empties both text boxes and drops objRegistro, so the form starts blank with only
        ' Close enabled.
        FormularioAcción = FormularioAcciónEnum.Inicio
        HabilitarControles()
        ' Show and Refresh paint the cleared form before the Shown handler posts its loading
        ' notice.
        Show()
        Refresh()
    End Sub

    ''' <summary>
    ''' Chooses the working mode. The value DatabaseAcción holds on entry is kept when the user has
    ''' that permission. Otherwise the first permitted mode in a fixed fallback order is taken, or
    ''' Ninguno when no permission is granted.
    ''' </summary>
    Private Sub Bancos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Cursor = Cursors.WaitCursor
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()
        'Procede de acuerdo a los permisos.
        Select Case DatabaseAcción
            ' From Ninguno, and from Agrgar below, the order is add, then edit, then delete.
            ' Example: with CanAddNew False and CanEdit True the result is Editar.
            Case DatabaseAcciónEnum.Ninguno
                Select Case True
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agrgar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select
            Case DatabaseAcciónEnum.Agrgar
                ' Resetting to Ninguno first means the mode stays Ninguno when none of the cases
                ' below matches.
                DatabaseAcción = DatabaseAcciónEnum.Ninguno
                Select Case True
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agrgar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select
            ' Editar falls back to delete and then add; Eliminar, below, falls back to add and
            ' then edit. Example: entering with Editar while CanEdit is False and CanDelete is
            ' True gives Eliminar.
            Case DatabaseAcciónEnum.Editar
                DatabaseAcción = DatabaseAcciónEnum.Ninguno
                Select Case True
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agrgar
                End Select
            Case DatabaseAcciónEnum.Eliminar
                DatabaseAcción = DatabaseAcciónEnum.Ninguno
                Select Case True
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Agrgar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                End Select
        End Select

        ' When a mode was chosen, the button icon is set for it and the form moves to
        ' Operaciones_Directas, where only the code box takes input. When no mode was chosen, the
        ' code box stays disabled and nothing can be entered.
        If DatabaseAcción <> DatabaseAcciónEnum.Ninguno Then
            CambiarAccionDeDatabase()
            FormularioAcción = FormularioAcciónEnum.Operaciones_Directas
            HabilitarControles()
        Else
            ctrCódigo.Enabled = False
        End If
        ChangeNotificación(Constantes.MensajeInicio)

        Cursor = Cursors.Default

        ' The code box is enabled here only when a mode was chosen above, so focus is moved only
        ' in that case.
        If ctrCódigo.Enabled = True Then
            ctrCódigo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Marks Enter as handled. The per-field cases contain no action, so Enter does nothing further
    ''' in either text box.
    ''' </summary>
    Private Sub TeclaPrecionadoEnter(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        'Teclas especiles y funciones.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            'Determinar el campo en el que estoy.
            Select Case True
                Case ActiveControl Is ctrCódigo
                Case ActiveControl Is ctrNombre
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Closing is refused while the worker is busy. With a mode active and the form outside
    ''' Operaciones_Directas, typed changes trigger a confirmation. The form then resets to code
    ''' entry and cancels the close, so only a second close, made from Operaciones_Directas or with
    ''' mode Ninguno, really closes it.
    ''' </summary>
    Private Sub TerminarRecursos(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Verifica si hay hilos trabajando. De ser así, cancela la operación.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        Else
            'Cerrar el formulario.
            If DatabaseAcción <> DatabaseAcciónEnum.Ninguno Then
                'Verificar los cambios en la E/S de datos.
                If Modificado Then
                    ' The unsaved-changes prompt appears only outside Operaciones_Directas, so
                    ' text typed in the code box alone never triggers it.
                    If FormularioAcción <> FormularioAcciónEnum.Operaciones_Directas Then
                        If Mensajes.ShowNotSaveMessage(Me, Constantes.MensajeDeseaSalirSinGuardar, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, , True, Nothing, 0).Resultado <> DialogResult.Yes Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                End If

                'Cancelar la Inserción de Datos.
                If FormularioAcción <> FormularioAcciónEnum.Operaciones_Directas Then
                    ' Passing through Inicio empties the boxes and objRegistro before
                    ' Operaciones_Directas enables the code box again; e.Cancel keeps the form
                    ' open in that state.
                    FormularioAcción = FormularioAcciónEnum.Inicio
                    HabilitarControles()

                    FormularioAcción = FormularioAcciónEnum.Operaciones_Directas
                    HabilitarControles()
                    ctrCódigo.Focus()
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies one of four UI states taken from FormularioAcción. Each branch calls
    ''' IniciarCambiosEnControl to refresh the character counter, the notification and CanSave. It
    ''' then sets Modificado back to False, because that call always marks the form as modified.
    ''' </summary>
    Private Sub HabilitarControles()
        'Control para saber si los controles son accesibles.

        Select Case FormularioAcción
            ' Inicio enables only Close, disables and empties both boxes, and drops the current
            ' record.
            Case FormularioAcciónEnum.Inicio
                'Cargar componentes para iniciar.
                HabilitarToolItems(False, True, False, False, False, False, False)
                objRegistro = Nothing
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False

                ctrCódigo.Text = String.Empty
                ctrNombre.Text = String.Empty
                IniciarCambiosEnControl(ctrCódigo, EventArgs.Empty)

                Modificado = False

            ' The search tool item is enabled only when CanSearch holds and the mode is Editar or
            ' Eliminar; add, edit and delete follow the permissions read in Cargar.
            Case FormularioAcciónEnum.Operaciones_Directas
                'Habilita los controles para operaciones directas.
                HabilitarToolItems(False, True, CanAddNew, CanEdit, CanDelete, CanSearch AndAlso (DatabaseAcción = DatabaseAcciónEnum.Editar OrElse DatabaseAcción = DatabaseAcciónEnum.Eliminar), False)
                'Habilita únicamente el control de código.
                ctrCódigo.Enabled = True
                ctrNombre.Enabled = False
                IniciarCambiosEnControl(ctrCódigo, EventArgs.Empty)
                Modificado = False

            ' Serves both a new code and a found record being edited: the code is frozen and only
            ' the name can change. The Save tool item uses CanSave as it stood before this call,
            ' and the IniciarCambiosEnControl call below recomputes ctrGuardar.
            Case FormularioAcciónEnum.Agregar_Registro
                'Deshabilita el control de código y habilita el control del nombre.
                HabilitarToolItems(CanSave AndAlso ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = True
                IniciarCambiosEnControl(ctrNombre, EventArgs.Empty)
                Modificado = False

            ' Shows objRegistro with every input disabled. objRegistro must not be Nothing here;
            ' RegistroCanged enters this state only after checking that.
            Case FormularioAcciónEnum.Prooceso_Hilo_en_Segundo_plano
                HabilitarToolItems(False, True, False, False, False, False, False)
                ctrCódigo.Enabled = False
                ctrNombre.Enabled = False
                With objRegistro
                    ctrCódigo.Text = .Código
                    ctrNombre.Text = .Nombre
                End With
                IniciarCambiosEnControl(ctrCódigo, EventArgs.Empty)
                Modificado = False

        End Select
    End Sub

    ''' <summary>
    ''' Sets the code-box button image for the mode. Agrgar gets the insert image, while Editar and
    ''' Eliminar both get the edit image. Ninguno leaves the current image, and the recolor step
    ''' runs only when the style attribute was found.
    ''' </summary>
    Private Sub CambiarAccionDeDatabase() Handles Me.DatabaseActionChanged
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Ninguno

            Case DatabaseAcciónEnum.Agrgar
                With DirectCast(ctrCódigo.ButtonCustom, DevComponents.Editors.InputButtonSettings)
                    .Image = If(EstiloButtonBuscarActivo Is Nothing, Core.Funciones.Imágenes.Resize(My.Resources.KP_Insertar, 12, 12), Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.KP_Insertar, 12, 12), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), EstiloButtonBuscarActivo, True))
                End With
            Case DatabaseAcciónEnum.Editar
                With DirectCast(ctrCódigo.ButtonCustom, DevComponents.Editors.InputButtonSettings)
                    .Image = If(EstiloButtonBuscarActivo Is Nothing, Core.Funciones.Imágenes.Resize(My.Resources.KP_Editar, 12, 12), Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.KP_Editar, 12, 12), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), EstiloButtonBuscarActivo, True))
                End With
            Case DatabaseAcciónEnum.Eliminar
                With DirectCast(ctrCódigo.ButtonCustom, DevComponents.Editors.InputButtonSettings)
                    .Image = If(EstiloButtonBuscarActivo Is Nothing, Core.Funciones.Imágenes.Resize(My.Resources.KP_Editar, 12, 12), Core.Funciones.Imágenes.ChangeColor(Core.Funciones.Imágenes.Resize(My.Resources.KP_Editar, 12, 12), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), EstiloButtonBuscarActivo, True))
                End With
        End Select
    End Sub

    Private Sub CambioDeAcciónEnToolBar(ByVal Acción As String) Handles Me.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Every parameter defaults to True. A tool item that is not visible is always disabled
    ''' whatever its argument, and Save and Close are mirrored onto ctrGuardar and ctrCancelar.
    ''' Example: (False, True, False, False, False, False, False) leaves only Close and ctrCancelar
    ''' enabled.
    ''' </summary>
    Private Sub HabilitarToolItems(Optional ByVal Guardar As Boolean = True, Optional ByVal Cancelar As Boolean = True, Optional ByVal Agregar As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)
        'Habilita o deshabilita, incluyendo botone en las paletas de acciones en la ventana.
        'Guardar
        ctrToolItemSave.Enabled = Guardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        'Cancelar
        ctrToolItemClose.Enabled = Cancelar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        'Agregar
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Agregar)
        'Editar
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        'Eliminar
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        'Buscar
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        'Imprimir
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)
    End Sub

    Private Sub EsperandoSelección(ByVal sender As Object) Handles ctrCódigo.EsperandoSelección
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Handles a record chosen in the code box; it is also called directly after a catalog search
    ''' or a single exact match. Nothing returns to the start message. In Eliminar the record is
    ''' displayed read-only and a confirmation decides whether the delete starts. In Editar the
    ''' record is displayed and then the name box opens for editing. Agrgar has no case here.
    ''' </summary>
    Private Sub RegistroCanged(ByVal sender As Object, ByVal Registro As Object) Handles ctrCódigo.RegistroChanged
        'Registro de toolbar.
        objRegistro = DirectCast(Registro, Database.Módulos.Sat.Banco.Registro)
        'Verificaciones.
        If (objRegistro Is Nothing) Then
            'No existe.
            ChangeNotificación(Constantes.MensajeInicio)
            If ctrCódigo.Enabled Then
                ctrCódigo.Focus()
            End If
            Exit Sub
        End If

        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Eliminar
                ' Entering the background state first fills both text boxes, so the delete
                ' confirmation appears alongside the record's data.
                FormularioAcción = FormularioAcciónEnum.Prooceso_Hilo_en_Segundo_plano
                HabilitarControles()

                objRegistro = DirectCast(Registro, Database.Módulos.Sat.Banco.Registro)

                'Eliminar Registro seleccionado.
                If Mensajes.ShowEliminarRegistro(objRegistro, Me, 0).Resultado = DialogResult.Yes Then
                    ' Locks the form and shows progress; RunWorkerCompleted undoes both once
                    ' DeleteRecord returns or throws.
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeEliminandoInformación)
                    Refresh()
                    Dim ArgumentosProcesoEnSegundoPlano As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(ArgumentosProcesoEnSegundoPlano)
                    End If
                Else
                    'Cancelar
                    ctrCódigo.RegistroSeleccionado = Nothing
                    ' Declining clears the selection and runs Inicio and then
                    ' Operaciones_Directas, which empties the boxes so a new code can be typed.
                    FormularioAcción = FormularioAcciónEnum.Inicio
                    HabilitarControles()
                    FormularioAcción = FormularioAcciónEnum.Operaciones_Directas
                    HabilitarControles()
                    ctrCódigo.Focus()
                End If
            ' The background state copies Código and Nombre into the boxes, and Agregar_Registro
            ' then enables only the name. A later save calls UpdateRecord because DatabaseAcción
            ' is still Editar.
            Case DatabaseAcciónEnum.Editar
                'Mostrar Datos.
                FormularioAcción = FormularioAcciónEnum.Prooceso_Hilo_en_Segundo_plano
                HabilitarControles()

                objRegistro = DirectCast(Registro, Database.Módulos.Sat.Banco.Registro)
                FormularioAcción = FormularioAcciónEnum.Agregar_Registro
                HabilitarControles()
                ctrNombre.Focus()

                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' A search request from the code box follows the same path as a click on its custom button.
    ''' </summary>
    Private Sub AbrirCatálogo(ByVal sender As Object) Handles ctrCódigo.IniciarBúsqueda
        ctrCódigo.PerformButtonCustomClick()
    End Sub

    ''' <summary>
    ''' Nothing happens while the button is disabled. In Agrgar a blank code does nothing; in other
    ''' modes a blank code opens a modal catalog search. Any other code starts a GetRegistro lookup
    ''' on the worker. Blank means empty after trimming, so a code made only of spaces counts as
    ''' blank.
    ''' </summary>
    Private Sub ClickDeCódigo_CustomButton(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.ButtonCustomClick
        'Realiza una búsqueda.
        If ctrCódigo.ButtonCustom.Enabled Then
            If DatabaseAcción = DatabaseAcciónEnum.Agrgar AndAlso ctrCódigo.Text.Trim.Length = 0 Then

            Else
                'Determinar si existe registro seleccionado, si no, hacer una búsqueda.
                If DatabaseAcción <> DatabaseAcciónEnum.Agrgar AndAlso ctrCódigo.Text.Trim.Length = 0 Then
                    'Búsqueda.
                    objRegistro = CType(BuscarRegistro(Me, AplicacionesEnum.SATBAN, Core.Database.Enumeraciones.ModificadoresSqlEnum._NADA, "Catálogo de Bancos", 0, Constantes.ParámetroNINGUNO, False), Database.Módulos.Sat.Banco.Registro)
                    ' A cancelled search returns Nothing and leaves the form unchanged; a found
                    ' record is handled exactly like a selection in the code box.
                    If objRegistro IsNot Nothing Then
                        ctrCódigo.RegistroSeleccionado = objRegistro
                        RegistroCanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                    End If
                Else
                    ' The lock, progress bar and message set here are undone in
                    ' RunWorkerCompleted.
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeBuscandoInformación)
                    Refresh()
                    Dim ArgumentosProcesoEnSegundoPlano As New Clases.BackgroundWorker.Argumentos
                    'Búsqueda directa.
                    If DatabaseAcción <> DatabaseAcciónEnum.Agrgar OrElse ctrCódigo.Text.Length <> 0 Then
                        ' The code is not blank on this path, so this condition always holds and
                        ' the operation is GetRegistro.
                        ArgumentosProcesoEnSegundoPlano = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}
                    End If
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(ArgumentosProcesoEnSegundoPlano)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' While a text box has focus, the status bar shows its current length and MaxLength; 4 typed
    ''' characters with a MaxLength of 50 show "4 de 50". Text and MaxLength are read late bound
    ''' from sender.
    ''' </summary>
    Private Sub ctrNombre_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrNombre.GotFocus, ctrCódigo.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            If ctrStatusBarCaracteresDisponibles.Visible = False Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the counter again; RecalcLayout runs only when the visibility actually changes.
    ''' </summary>
    Private Sub ctrNombre_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrNombre.LostFocus, ctrCódigo.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every text change in either box and whenever HabilitarControles calls it.
    ''' sender.SuppressKeyPress is read late bound, so every sender must expose that member.
    ''' CanSave, and with it ctrGuardar, is True only in Agregar_Registro with a trimmed name
    ''' different from Constantes.ParámetroNINGUNO.
    ''' </summary>
    Private Sub IniciarCambiosEnControl(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.TextChanged, ctrNombre.TextChanged
        If Not sender.SuppressKeyPress Then
            Modificado = True

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            End If
            ChangeNotificación(Constantes.MensajeInicio)
            'Cambio de color de ActualizarDatos.
            CanSave = FormularioAcción = FormularioAcciónEnum.Agregar_Registro
            CanSave = CanSave AndAlso ctrNombre.Text.Trim <> Constantes.ParámetroNINGUNO
            ctrGuardar.Enabled = CanSave
        End If
    End Sub

    ''' <summary>
    ''' Handles both bottom buttons: ctrGuardar starts a save on the worker and ctrCancelar sets
    ''' DialogResult.
    ''' </summary>
    Private Sub ctrToolItemSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        If Not sender.SuppressKeyPress Then
            'Boton Guardar
            Select Case True
                Case sender Is ctrGuardar
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Refresh()
                    'Realiza el proceso posteriormente.
                    If objRegistro Is Nothing Then
                        ' objRegistro is Nothing only when no record was selected, as when adding.
                        ' A new record takes the trimmed code, while an edited record keeps its
                        ' own code; the name is copied as typed, without trimming.
                        objRegistro = New Database.Módulos.Sat.Banco.Registro
                        objRegistro.Código = ctrCódigo.Text.Trim

                    End If
                    objRegistro.Nombre = ctrNombre.Text
                    Dim ArgumentosProcesoEnSegundoPlano As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(ArgumentosProcesoEnSegundoPlano)
                    End If
                Case sender Is ctrCancelar
                    ' Setting DialogResult ends a form shown with ShowDialog, and TerminarRecursos
                    ' runs before it closes.
                    DialogResult = DialogResult.Cancel
            End Select
        End If
    End Sub

#Region "BackgroundWorker"
    ''' <summary>
    ''' Runs on the worker thread and performs the data work named by Argumentos.Operación. It reads
    ''' DatabaseAcción, objRegistro and ctrCódigo.Text from the form, not from the arguments, so
    ''' these must stay unchanged while it runs. The form is locked before each RunWorkerAsync call.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        'Lo escrito aqui se realiza en otro hílo fuera de éste.
        'Recuperar los argumentos pasados.
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, Clases.BackgroundWorker.Argumentos)
        Try
            'Determinar la acción especiñfica a realizar.
            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Cargando la información
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                ' A save inserts in Agrgar and updates in Editar. Eliminar and Ninguno do nothing
                ' here, because deletion runs as its own operation.
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    'Grabar
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Agrgar
                            'Insertar el registro.
                            objRegistro.AddRecord()
                        Case DatabaseAcciónEnum.Eliminar

                        Case DatabaseAcciónEnum.Editar
                            'Actualizar el registro.
                            objRegistro.UpdateRecord()
                        Case DatabaseAcciónEnum.Ninguno

                    End Select
                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    objRegistro.DeleteRecord()
                    'Eliminación de la información.
                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    'REcupera un registro
                    If ctrCódigo.Text.Length() = 0 Then
                        ' An empty code loads the whole collection with no filter.
                        Argumentos.Resultado = New Database.Módulos.Sat.Banco.Colección
                        Argumentos.Resultado.CargarDatos()
                    Else
                        If DatabaseAcción = DatabaseAcciónEnum.Agrgar Then
                            'buscar por where exactamente igual.
                            Argumentos.Resultado = New Database.Módulos.Sat.Banco.Colección
                            ' Adding needs an exact match on the trimmed code to find a duplicate.
                            ' EscapeString keeps quotes typed in the code inside the SQL string
                            ' literal; example: BA gives "<code column> = 'BA'".
                            Argumentos.Resultado.CargarDatos(New Core.Database.Parámetros With {.Where = Database.Módulos.Sat.Banco.Propiedades.Codigo & " = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text.Trim) & "'"})
                        Else
                            'Buscar incluyendo el texto en el código.
                            Argumentos.Resultado = New Database.Módulos.Sat.Banco.Colección
                            ' Editing or deleting matches the untrimmed text anywhere in the code
                            ' or the name and orders the rows by code. Example: BA gives "<code
                            ' column> LIKE '%BA%' OR <name column> LIKE '%BA%'", with both column
                            ' names taken from Propiedades.
                            Argumentos.Resultado.CargarDatos(New Core.Database.Parámetros With {.Where = Database.Módulos.Sat.Banco.Propiedades.Codigo & " LIKE '%" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) & "%' OR " & Database.Módulos.Sat.Banco.Propiedades.Nombre & " LIKE '%" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrCódigo.Text) & "%'", .OrderBy = Database.Módulos.Sat.Banco.Propiedades.Codigo})

                        End If
                    End If
            End Select
            ' Every exception inside the Try is caught and stored in Argumentos, so
            ' RunWorkerCompleted reads the outcome from e.Result and not from e.Error.
            Argumentos.OperaciónCorrecta = True
            e.Result = Argumentos
        Catch ex As Exception
            'TERRIBLEMENTE MAL.
            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. On success it unlocks the form and moves to the next
    ''' state for the operation. On failure it unlocks, resets the message and shows the error, but
    ''' keeps the current state and the typed data.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        'Esta tarea se realiza al termina, ya sea de manera correcta o con error.
        'Recuperar los argumentos pasados.
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, Clases.BackgroundWorker.Argumentos)
        If Argumentos.OperaciónCorrecta Then
            'Se modificaron las propiedades, por lo tanto se obtuvo como resultado un refresh al resultset del base de datos 
            'se tiene que quitar la barra de progreso.
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            'Si llego aqui es por que el proceso a terminado la operación, 
            'Determinar el proceso especifico a avisar.
            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                ' After a save or a delete the form passes through Inicio to empty the boxes and
                ' objRegistro, then returns to code entry; after a save the end of this method
                ' also closes the form.
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    'Grabar
                    FormularioAcción = FormularioAcciónEnum.Inicio
                    HabilitarControles()

                    FormularioAcción = FormularioAcciónEnum.Operaciones_Directas
                    HabilitarControles()
                    ChangeNotificación(Constantes.MensajeInicio)
                    Cursor = Cursors.Default
                    ctrCódigo.Focus()
                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    'Eliminar la Información.
                    FormularioAcción = FormularioAcciónEnum.Inicio
                    HabilitarControles()

                    FormularioAcción = FormularioAcciónEnum.Operaciones_Directas
                    HabilitarControles()
                    ChangeNotificación(Constantes.MensajeInicio)
                    Cursor = Cursors.Default
                    ctrCódigo.Focus()
                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Ninguno

                        ' When no record has the code, the code is free and the name box opens.
                        ' Any match shows the already-exists message and resets to code entry.
                        Case DatabaseAcciónEnum.Agrgar
                            If (Argumentos.Resultado Is Nothing) OrElse Argumentos.Resultado.Count = 0 Then
                                'No hay nada.
                                FormularioAcción = FormularioAcciónEnum.Agregar_Registro
                                HabilitarControles()
                                ChangeNotificación(Constantes.MensajeInicio)
                                Cursor = Cursors.Default
                                ctrNombre.Focus()
                            Else
                                'No existe o advertencia de que existe y no se pueda repetir el dato.
                                Mensajes.ShowRegistroYaExiste("Código", Me, True, 0)
                                FormularioAcción = FormularioAcciónEnum.Inicio
                                HabilitarControles()
                                FormularioAcción = FormularioAcciónEnum.Operaciones_Directas
                                HabilitarControles()
                                ChangeNotificación(Constantes.MensajeInicio)
                                Cursor = Cursors.Default
                                ctrCódigo.Focus()
                            End If
                        ' With a typed code: no rows shows not-found and resets. Exactly one row
                        ' whose code equals the typed text is selected at once. Anything else
                        ' opens a pick list with Código 100 and Nombre 300 wide. Example: typing
                        ' 01 with rows 01 and 010 opens the list, while a single row 01 is
                        ' selected directly.
                        Case DatabaseAcciónEnum.Eliminar
                            'Eliminar
                            If ctrCódigo.Text.Length > 0 Then
                                'Si se está buscando un texto, si no hay nada, quiere decir que es una búsqueda completa 
                                If (Argumentos.Resultado Is Nothing) OrElse Argumentos.Resultado.Count = 0 Then
                                    'No se encuentra. Mostrar mensaje.
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.Inicio
                                    HabilitarControles()

                                    FormularioAcción = FormularioAcciónEnum.Operaciones_Directas
                                    HabilitarControles()
                                    ChangeNotificación(Constantes.MensajeInicio)
                                    Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                ElseIf Argumentos.Resultado IsNot Nothing AndAlso Argumentos.Resultado.Count = 1 AndAlso Argumentos.Resultado(0).Código = ctrCódigo.Text Then
                                    'Se encontró un registro, proceder a mostrar.
                                    ctrCódigo.RegistroSeleccionado = Argumentos.Resultado(0)
                                    RegistroCanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                Else
                                    'Otras condiciones.
                                    ctrCódigo.SeleccionadoDeResultados(Argumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                                End If
                            Else
                                'Mostrar los datos en un catálogo completo.
                                ctrCódigo.SeleccionadoDeResultados(Argumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                            End If
                        ' Follows the same rules as Eliminar, except that with an empty code the
                        ' full list opens only when a result exists.
                        Case DatabaseAcciónEnum.Editar
                            'Solo mostrar coincidencias, para y de esta manera evitar las búsquedas infinitamente grandes.
                            If ctrCódigo.Text.Length > 0 Then
                                'Si se está buscando un texto, si no hay nada, quiere decir que es una búsqueda completa 
                                If (Argumentos.Resultado Is Nothing) OrElse Argumentos.Resultado.Count = 0 Then
                                    'No se encuentra. Mostrar mensaje.
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.Inicio
                                    HabilitarControles()
                                    FormularioAcción = FormularioAcciónEnum.Operaciones_Directas
                                    HabilitarControles()
                                    ChangeNotificación(Constantes.MensajeInicio)
                                    Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                ElseIf Argumentos.Resultado IsNot Nothing AndAlso Argumentos.Resultado.Count = 1 AndAlso Argumentos.Resultado(0).Código = ctrCódigo.Text Then
                                    'Se encontró un registro, proceder a mostrar.
                                    ctrCódigo.RegistroSeleccionado = Argumentos.Resultado(0)
                                    RegistroCanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                                Else
                                    'Solicitar una selección.
                                    ctrCódigo.SeleccionadoDeResultados(Argumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                                End If
                            Else
                                'Mostrar los datos en un catálogo completo.
                                'Solicitar una selección.
                                If Argumentos.Resultado IsNot Nothing Then
                                    ctrCódigo.SeleccionadoDeResultados(Argumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                                End If
                            End If
                    End Select
            End Select
        Else
            ' MySqlException and other exceptions unlock the form, reset the status text and show
            ' a message.
            If Argumentos.HasExcepción Then
                ' Both branches unlock the form, stop the progress bar and reset the message; a
                ' MySqlException is cast so it reaches its own ShowErrorMessage overload.
                If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    'ocurrio una excepción de MySQL
                    ChangeNotificación(Constantes.MensajeInicio)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default

                    Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                Else
                    'Ocurrio una excepcion distinta.
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ChangeNotificación(Constantes.MensajeInicio)
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                End If
            End If
        End If

        ' DatabaseAcción is reset to Ninguno before Close so that TerminarRecursos skips both the
        ' unsaved-changes prompt and the reset-and-cancel branch and the form really closes. This
        ' happens only after a successful save, so a failed one keeps the typed data.
        If Argumentos.OperaciónCorrecta AndAlso Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.Ninguno
            Close()
        End If
    End Sub
#End Region
#End Region
End Class
End Namespace
