' A Windows Forms catalog screen for records that carry a code, a name, a day count
' (DíasAGarantizar) and an include-in-applications flag, with add, change and delete against the
' database. The screen's behaviour depends on two values: DatabaseAcción, the chosen operation,
' and FormularioAcción, the screen state. Format applies FormularioAcción to the controls, so
' every state change sets FormularioAcción first and then calls Format. Code entry in ctrCódigo
' either opens a search dialog or starts ctrBackgroundWorker, and DoWork and RunWorkerCompleted
' exchange a BackgroundWorker.Argumentos that carries the operation, its result and any exception.
' objRegistro, Modificado and CanSave are shared by the event handlers and by Format.
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Clases

Namespace Formularios.Inventarios
'''<summary>
'''Formulario para capturar las clasificaciones de artículos
'''</summary>
Partial Public Class Clasificaciones
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm
#Region " Propiedades "
    '----------------------------------------------------------------------------------------------------
    'Registro con el que se está trabajando en el módulo
    '----------------------------------------------------------------------------------------------------
    Public WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro
    ''' <summary>
    ''' Fore color taken from ctrCódigo's style and used to recolor the button icons. It stays
    ''' Nothing when that style defines no fore color, and the constructor then leaves the icon
    ''' uncolored.
    ''' </summary>
    Private colorForecolor As Object = Nothing
#End Region

#Region " Inicialización "
    ''' <summary>
    ''' Fixes the code button icon, the margins button and the form height once. The
    ''' permission-dependent setup waits for _Load.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.InicializaControles()

        ' The edit icon is shrunk to 12x12 so it fits the text box's custom button.
        ' DatabaseAcción_Changed later swaps it for a search icon when changing or deleting.
        ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.EDITSMALL, 12, 12)

        ' The icon is recolored only when a fore color was found, so it matches the text color of
        ' the code box's style.
        colorForecolor = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrCódigo), Textos.AtributoForeColor)
        If Not IsNothing(colorForecolor) Then ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), colorForecolor, True)

        ' The margins button stays hidden until DatabaseAcción_Changed switches to Cambiar.
        ctrToolMárgenes.Visible = False

        ' With Licencia.EsRestaurante the form is 55 pixels taller (437 vs 382) to make room for
        ' the ctrIncluirEnApp row and its two labels. Otherwise that row is hidden and the form
        ' shrinks.
        If Licencia.EsRestaurante Then

            Me.Height = 437

            Me.LabelX5.Visible = True
            Me.LabelX6.Visible = True
            Me.ctrIncluirEnApp.Visible = True

        Else

            Me.Height = 382

            Me.LabelX5.Visible = False
            Me.LabelX6.Visible = False
            Me.ctrIncluirEnApp.Visible = False

        End If

    End Sub
#End Region

#Region " Eventos "
    ''' <summary>
    ''' Reads the user's permissions for ClaveAutorizada, sets the toolbar from them and puts the
    ''' form in its blank starting state. Choosing the actual operation is left to _Shown.
    ''' </summary>
    Private Sub _Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor

        'Obtener los parámetros de las acciones especiales
        Me.AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        'Validar si tiene permiso para ejecutar las operaciones
        Me.CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' A parameter's presence in GetAcciónParams withholds an operation. For example, if the
        ' list contains ParámetroEditar, CanEdit becomes False and the Edit toolbar item is
        ' disabled.
        Me.ctrToolItemNew.Enabled = Me.CanAddNew
        Me.ctrToolItemEdit.Enabled = Me.CanEdit
        Me.ctrToolItemDelete.Enabled = Me.CanDelete

        ' These three containers are registered before any background operation can run, so that
        ' BloquearControles(True) during a lookup, save or delete has something to lock.
        Me.ControlesABloquear.Add(Me.ctrToolBar)
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' FormularioIniciado clears every field and drops objRegistro, so the screen always opens
        ' empty.
        Me.FormularioAcción = FormularioAcciónEnum.FormularioIniciado
        Format()

        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Chooses the operation the user may actually perform, then opens the code box for input. If
    ''' no operation is allowed, the code box stays disabled.
    ''' </summary>
    Private Sub _Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Cursor = Cursors.WaitCursor
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        ' Each requested action keeps itself when permitted and otherwise falls back in a fixed
        ' order. For example, a request for Cambiar by a user who may delete and add but not edit
        ' ends as Eliminar. Ninguna and Agregar both fall back Agregar, Cambiar, Eliminar.
        Select Case Me.DatabaseAcción
            Case DatabaseAcciónEnum.Ninguna
                Select Case True
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Agregar
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Cambiar
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select
            Case DatabaseAcciónEnum.Agregar
                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
                Select Case True
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Agregar
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Cambiar
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select
            Case DatabaseAcciónEnum.Cambiar
                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
                Select Case True
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Cambiar
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Agregar
                End Select
            Case DatabaseAcciónEnum.Eliminar
                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
                Select Case True
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Agregar
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Cambiar
                End Select
        End Select

        ' DatabaseAcción_Changed is called directly so the code button icon and the margins button
        ' match the chosen action before the code box is enabled.
        If Me.DatabaseAcción <> DatabaseAcciónEnum.Ninguna Then
            DatabaseAcción_Changed()
            Me.FormularioAcción = FormularioAcciónEnum.ControlesHabilitados
            Format()
        Else
            ' With no permitted operation nothing can be entered, and the focus call below is
            ' skipped.
            Me.ctrCódigo.Enabled = False
        End If
        Me.ChangeNotificación(Textos.SinNotificación)
        Me.Cursor = Cursors.Default
        If Me.ctrCódigo.Enabled Then Me.ctrCódigo.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves focus between the detail fields instead of reaching the default button.
    ''' e.Handled stops the key from being processed further.
    ''' </summary>
    Private Sub _KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                ' Enter in the code box is swallowed and focus stays there.
                Case Me.ActiveControl Is Me.ctrCódigo
                Case Me.ActiveControl Is Me.ctrNombre
                    Me.ProcessTabKey(True)
                ' The fields form a loop: days to ctrIncluirEnApp when that row is visible,
                ' otherwise straight back to ctrNombre, and ctrIncluirEnApp also returns to
                ' ctrNombre.
                Case Me.ActiveControl Is Me.ctrDíasAGarantizar
                    If Me.ctrIncluirEnApp.Visible() Then
                        Me.ctrIncluirEnApp.Focus()
                    Else
                        Me.ctrNombre.Focus()
                    End If
                Case Me.ActiveControl Is Me.ctrIncluirEnApp
                    Me.ctrNombre.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The first close request while a record is open only returns the screen to code entry. A
    ''' close request at the code entry step closes the form.
    ''' </summary>
    Private Sub _FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while a lookup, save or delete is running, because RunWorkerCompleted
        ' still needs the form.
        If Me.ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If
        If Me.DatabaseAcción <> DatabaseAcciónEnum.Ninguna Then
            ' The unsaved-changes dialog appears only when something was modified past the code
            ' entry step. Any answer other than Yes keeps the form open with its data untouched.
            If Me.Modificado AndAlso Me.FormularioAcción <> FormularioAcciónEnum.ControlesHabilitados AndAlso
                Mensajes.ShowNotSaveMessage(Me, Textos.MensajeNoGuardado, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, Textos.TítuloMensaje, True, Nothing, 0).Resultado <> DialogResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If
            ' Resetting to FormularioIniciado and then ControlesHabilitados discards the open
            ' record and re-enables only the code box. e.Cancel keeps the window open.
            If Me.FormularioAcción <> FormularioAcciónEnum.ControlesHabilitados Then
                Me.FormularioAcción = FormularioAcciónEnum.FormularioIniciado
                Format()
                Me.FormularioAcción = FormularioAcciónEnum.ControlesHabilitados
                Format()
                Me.ctrCódigo.Focus()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies FormularioAcción to the controls and the toolbar. Each branch ends with Modificado =
    ''' False, because the text and value assignments inside it raise the change handlers, which
    ''' would otherwise mark the form as modified.
    ''' </summary>
    Private Sub Format()
        Select Case Me.FormularioAcción
            Case FormularioAcciónEnum.FormularioIniciado
                FormatToolBar(False, True, False, False, False, False, False)
                ' Dropping objRegistro here is what makes the next save create a new record rather
                ' than reuse the old one.
                objRegistro = Nothing
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False
                Me.ctrDíasAGarantizar.Enabled = False
                Me.ctrIncluirEnApp.Enabled = False
                Me.ctrToolMárgenes.Enabled = False
                Me.ctrCódigo.Text = Textos.Vacío
                Me.ctrNombre.Text = Textos.Vacío
                Me.ctrDíasAGarantizar.Value = 0
                Me.ctrIncluirEnApp.Value = False
                ' ctrCódigo is disabled at this point, so the shared change handler does nothing.
                ' The call only keeps the sequence the same as the other branches.
                ctrNombre_TextChanged(Me.ctrCódigo, EventArgs.Empty)
                Me.Modificado = False
            Case FormularioAcciónEnum.ControlesHabilitados
                ' Search is offered only when changing or deleting, because adding works from a
                ' new code rather than an existing record.
                FormatToolBar(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete, Me.CanSearch AndAlso (Me.DatabaseAcción = DatabaseAcciónEnum.Cambiar OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar), False)
                Me.ctrCódigo.Enabled = True
                Me.ctrNombre.Enabled = False
                Me.ctrDíasAGarantizar.Enabled = False
                Me.ctrIncluirEnApp.Enabled = False
                Me.ctrToolMárgenes.Enabled = False
                ctrNombre_TextChanged(Me.ctrCódigo, EventArgs.Empty)
                Me.Modificado = False
            ' The state for typing detail data. Save is enabled only when saving is allowed and
            ' the name is not blank, so a name of "   " keeps Save off.
            Case FormularioAcciónEnum.FormularioSinRegistroSeleccionado
                FormatToolBar(Me.CanSave AndAlso Me.ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = True
                Me.ctrDíasAGarantizar.Enabled = True
                Me.ctrIncluirEnApp.Enabled = True
                ' Margins can only be edited for an existing record being changed, and only when
                ' the user's special actions do not include the INVCLFMAR entry.
                Me.ctrToolMárgenes.Enabled = (Me.DatabaseAcción = DatabaseAcciónEnum.Cambiar AndAlso Not Me.AccionesEspeciales.Contains(AplicacionesEnum.INVCLFMAR.ToString))
                ctrNombre_TextChanged(Me.ctrNombre, EventArgs.Empty)
                Me.Modificado = False
            Case FormularioAcciónEnum.ObteniendoInformacion
                FormatToolBar(False, True, False, False, False, False, False)
                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False
                Me.ctrDíasAGarantizar.Enabled = False
                Me.ctrIncluirEnApp.Enabled = False
                Me.ctrToolMárgenes.Enabled = False
                ' Requires objRegistro to be set before this state is formatted. The record's
                ' values are copied into the controls, and the controls stay disabled until the
                ' caller moves on to FormularioSinRegistroSeleccionado.
                Dim registro As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro = objRegistro
                With registro
                    Me.ctrCódigo.Text = .Código
                    Me.ctrNombre.Text = .Nombre
                    Me.ctrDíasAGarantizar.Value = .DíasAGarantizar
                    Me.ctrIncluirEnApp.Value = .IncluirEnAplicaciones()
                End With
                registro = Nothing
                ctrNombre_TextChanged(Me.ctrCódigo, EventArgs.Empty)
                Me.Modificado = False
        End Select
    End Sub

    ''' <summary>
    ''' Runs when the base form raises DatabaseActionChanged, and directly from _Shown. It swaps the
    ''' code button between an edit icon for Agregar and a search icon for the other actions, using
    ''' the same 12x12 size and style color as the constructor.
    ''' </summary>
    Private Sub DatabaseAcción_Changed() _
            Handles Me.DatabaseActionChanged
        Select Case Me.DatabaseAcción
            Case DatabaseAcciónEnum.Agregar
                Dim obtImagen As Image = Core.Funciones.Imágenes.Resize(My.Resources.EDITSMALL, 12, 12)
                Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(obtImagen, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), colorForecolor, True)
                Me.ctrToolMárgenes.Visible = False
            Case DatabaseAcciónEnum.Cambiar
                Dim obtImagen As Image = Core.Funciones.Imágenes.Resize(My.Resources.SEARCHSMALL, 12, 12)
                Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(obtImagen, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), colorForecolor, True)
                Me.ctrToolMárgenes.Visible = True
            ' The delete branch leaves the margins button's visibility as it was.
            Case DatabaseAcciónEnum.Eliminar
                Dim obtImagen As Image = Core.Funciones.Imágenes.Resize(My.Resources.SEARCHSMALL, 12, 12)
                Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(obtImagen, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), colorForecolor, True)
        End Select

    End Sub

    Private Sub ToolBarItemActionChanged(ByVal acción As String) Handles Me.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' The first parameter drives Save, both the toolbar item and the ctrGuardar button, and the
    ''' second drives Close and ctrCancelar. Each pair is kept in step.
    ''' </summary>
    Private Sub FormatToolBar(Optional ByVal _new As Boolean = True, Optional ByVal _close As Boolean = True,
                       Optional ByVal Agregar As Boolean = True, Optional ByVal Editar As Boolean = True,
                       Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)
        Me.ctrToolItemSave.Enabled = _new
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = _close
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        ' An item hidden on the toolbar is always disabled, whatever flag is passed, so the flags
        ' cannot enable an item the user cannot see.
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, Agregar)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, Editar)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, Eliminar)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, Buscar)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, Imprimir)
    End Sub

    Private Sub ctrCódigo_EsperandoSelección(ByVal sender As Object) Handles ctrCódigo.EsperandoSelección
        Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Receives the record picked in ctrCódigo, either from the control's own event or called
    ''' directly after a search. A Nothing record just returns focus to the code box. For Agregar no
    ''' state change follows, and the record is only stored.
    ''' </summary>
    Private Sub ctrCódigo_RegistroChanged(ByVal sender As Object, ByVal registro As Object) Handles ctrCódigo.RegistroChanged
        Me.objRegistro = registro

        If Me.objRegistro Is Nothing Then
            ChangeNotificación(Textos.SinNotificación)
            If Me.ctrCódigo.Enabled Then Me.ctrCódigo.Focus()
        Else
            Select Case Me.DatabaseAcción
                ' For Eliminar the record is shown read-only first, and deletion runs in the
                ' background only after the user confirms.
                Case DatabaseAcciónEnum.Eliminar
                    Me.FormularioAcción = FormularioAcciónEnum.ObteniendoInformacion
                    Format()
                    Me.objRegistro = registro
                    If Mensajes.ShowEliminarRegistro(Me.objRegistro, Me, 0).Resultado = DialogResult.Yes Then
                        Me.BloquearControles(True)
                        Me.ChangeProgresoControl(True, True)
                        Me.ChangeNotificación(Constantes.MensajeEliminandoInformación)
                        Me.Refresh()

                        Dim args As New BackgroundWorker.Argumentos
                        With args
                            .Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación
                        End With

                        ' The IsBusy check avoids the exception RunWorkerAsync throws on a busy
                        ' worker. In that case the controls stay locked until the running
                        ' operation completes.
                        If Not ctrBackgroundWorker.IsBusy Then
                            ctrBackgroundWorker.RunWorkerAsync(args)
                        End If
                    Else
                        ' A declined delete clears the selection and goes back to an empty code
                        ' box.
                        ctrCódigo.RegistroSeleccionado = Nothing
                        Me.FormularioAcción = FormularioAcciónEnum.FormularioIniciado
                        Format()
                        Me.FormularioAcción = FormularioAcciónEnum.ControlesHabilitados
                        Format()
                        Me.ctrCódigo.Focus()
                    End If
                ' For Cambiar the record is loaded into the controls and then unlocked for
                ' editing, with focus on the name.
                Case DatabaseAcciónEnum.Cambiar
                    Me.FormularioAcción = FormularioAcciónEnum.ObteniendoInformacion
                    Format()
                    Me.objRegistro = registro
                    Me.FormularioAcción = FormularioAcciónEnum.FormularioSinRegistroSeleccionado
                    Format()
                    Me.ctrNombre.Focus()
            End Select
        End If
    End Sub

    Private Sub ctrCódigo_IniciarBúsqueda(ByVal sender As Object) Handles ctrCódigo.IniciarBúsqueda
        Me.ctrCódigo.PerformButtonCustomClick()
    End Sub

    ''' <summary>
    ''' Decides how a typed code is resolved. An empty code when not adding opens the modal search
    ''' dialog, and the selection is processed right away. Any other case locks the form and sends a
    ''' lookup to the background worker.
    ''' </summary>
    Private Sub ctrCódigo_ButtonCustomClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCódigo.ButtonCustomClick
        If Me.ctrCódigo.ButtonCustom.Enabled Then
            ' Trim only applies here. A code of spaces alone opens the search dialog when changing
            ' or deleting, but when adding the same spaces count as a code and trigger a duplicate
            ' check.
            If Me.DatabaseAcción <> DatabaseAcciónEnum.Agregar AndAlso Me.ctrCódigo.Text.Trim.Length = 0 Then
                Me.objRegistro = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.INVCLF, ModificadoresSqlEnum.Like, Textos.FiltroBúsqueda, 0,
                                                          Textos.Vacío, False)
                If Not Me.objRegistro Is Nothing Then
                    ctrCódigo.RegistroSeleccionado = objRegistro
                    ctrCódigo_RegistroChanged(ctrCódigo, ctrCódigo.RegistroSeleccionado)
                End If
            Else
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeBuscandoInformación)
                Me.Refresh()

                Dim args As BackgroundWorker.Argumentos
                ' Adding with an empty code asks for the next folio. Adding with a typed code
                ' fetches rows that match exactly, so that RunWorkerCompleted can reject
                ' duplicates.
                If Me.DatabaseAcción = DatabaseAcciónEnum.Agregar AndAlso Me.ctrCódigo.Text.Length = 0 Then
                    args = New BackgroundWorker.Argumentos
                    With args
                        .Operación = BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    End With
                Else
                    args = New BackgroundWorker.Argumentos
                    With args
                        .Operación = BackgroundWorker.OperacionesEnum.GetRegistro
                    End With
                End If

                If Not ctrBackgroundWorker.IsBusy Then
                    ctrBackgroundWorker.RunWorkerAsync(args)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by all four input controls, but only the text boxes update the status bar. It shows
    ''' the current length, then Textos.SeparadorCaracteres, then MaxLength, read by late binding
    ''' through member names held in Textos.
    ''' </summary>
    Private Sub ctrNombre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        ctrCódigo.GotFocus, ctrDíasAGarantizar.GotFocus, ctrIncluirEnApp.GotFocus, ctrNombre.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
            ' For example, a name of 12 characters in a box limited to 50 shows 12, the separator
            ' and 50. RecalcLayout is called only when visibility changes.
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(CallByName(CallByName(sender, Textos.MiembroTexto, CallType.Get), Textos.MiembroLongitud, CallType.Get), 0) &
                Textos.SeparadorCaracteres & FormatNumber(CallByName(sender, Textos.MiembroLongitudMáxima, CallType.Get), 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the character counter when any of the four controls loses focus. The next GotFocus
    ''' shows it again for text boxes.
    ''' </summary>
    Private Sub ctrNombre_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        ctrCódigo.LostFocus, ctrDíasAGarantizar.LostFocus, ctrIncluirEnApp.LostFocus, ctrNombre.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Shared change handler for all four inputs. Changes made while a control is disabled, such as
    ''' Format filling in values, are ignored.
    ''' </summary>
    Private Sub ctrNombre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        ctrCódigo.TextChanged, ctrDíasAGarantizar.ValueChanged, ctrIncluirEnApp.ValueChanged, ctrNombre.TextChanged
        If sender.Enabled Then
            Me.Modificado = True
            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(CallByName(CallByName(sender, Textos.MiembroTexto, CallType.Get), Textos.MiembroLongitud, CallType.Get), 0) &
                    Textos.SeparadorCaracteres & FormatNumber(CallByName(sender, Textos.MiembroLongitudMáxima, CallType.Get), 0)
            End If
            Me.ChangeNotificación(Textos.SinNotificación)
            ' Save becomes possible only in the editing state and with a non-blank name. Any other
            ' state forces CanSave and ctrGuardar off.
            Me.CanSave = Me.FormularioAcción = FormularioAcciónEnum.FormularioSinRegistroSeleccionado
            Me.CanSave = Me.CanSave AndAlso Me.ctrNombre.Text.Trim <> Textos.Vacío
            Me.ctrGuardar.Enabled = Me.CanSave
        End If
    End Sub

    ''' <summary>
    ''' Handles Save, Cancel and the margins button. HandleNotValidated is read by late binding on
    ''' the sender, and a False value ends the click without action.
    ''' </summary>
    Private Sub ctrButtonsBar_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click, ctrToolMárgenes.Click
        If Not sender.HandleNotValidated Then Exit Sub
        Select Case True
            Case sender Is Me.ctrGuardar
                Me.BloquearControles(True)
                Me.ChangeProgresoControl(True, True)
                Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()

                ' When adding, objRegistro is Nothing because Format cleared it, so a new record
                ' is created with the trimmed code. When changing, the loaded record keeps its
                ' code and only the editable fields are overwritten.
                If Me.objRegistro Is Nothing Then
                    Me.objRegistro = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro
                    objRegistro.Código = Me.ctrCódigo.Text.Trim
                End If

                With Me.objRegistro
                    .Nombre = Me.ctrNombre.Text
                    .DíasAGarantizar = Me.ctrDíasAGarantizar.Value
                    .IncluirEnAplicaciones = Me.ctrIncluirEnApp.Value
                End With

                Dim args As BackgroundWorker.Argumentos = New BackgroundWorker.Argumentos
                With args
                    .Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación
                End With

                If Not Me.ctrBackgroundWorker.IsBusy Then
                    Me.ctrBackgroundWorker.RunWorkerAsync(args)
                End If
            ' Cancel only sets DialogResult. Any reset or closing that follows is left to the
            ' form's handling of that property.
            Case sender Is Me.ctrCancelar
                Me.DialogResult = DialogResult.Cancel
            Case sender Is Me.ctrToolMárgenes
                ' The margins list opens modally with the current record and name. Its permission
                ' key and help id are this form's values plus Textos.SufijoMárgenes, and it is
                ' disposed once it closes.
                Dim frm As New ListaDeMárgenes
                With frm
                    .Parámetros = Me.Parámetros
                    .ClaveAutorizada = Me.ClaveAutorizada & Textos.SufijoMárgenes
                    .HelpId = Me.HelpId & Textos.SufijoMárgenes
                    .DatabaseAcción = DatabaseAcciónEnum.Cambiar
                    .objRegistro = Me.objRegistro
                    ._Catálogo = Textos.CatálogoMárgenes
                    .NombreReferencia = Me.ctrNombre.Text
                    .ShowDialog(Me.ParentForm)
                    .Dispose()
                End With
                If Me.ctrNombre.Enabled Then Me.ctrNombre.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes before a value is embedded in a quoted SQL literal.
    ''' For example, O'Neil becomes O''Neil and a\b becomes a\\b.
    ''' </summary>
    Private Shared Function EscaparSql(ByVal valor As String) As String
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs the requested operation on the worker thread. Every outcome, success or exception, is
    ''' returned through e.Result in the same Argumentos object, so RunWorkerCompleted can always
    ''' cast it.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim args As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)
        Try
            Select Case args.Operación
                Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    args.Resultado = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro.GetSiguienteCódigo()
                Case BackgroundWorker.OperacionesEnum.GetRegistro
                    ' An empty code loads the whole collection without a filter.
                    If Me.ctrCódigo.Text.Length = 0 Then
                        args.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Colección
                        args.Resultado.Load()
                    Else
                        ' When adding, only an exact code match is wanted, because the result is
                        ' used to detect duplicates.
                        If Me.DatabaseAcción = DatabaseAcciónEnum.Agregar Then
                            args.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Colección
                            args.Resultado.Load(New ZenriTor.Core.Database.Parámetros With {.Where = "COD = '" & EscaparSql(Me.ctrCódigo.Text) & "'"})
                        Else
                            ' When changing or deleting, a partial search is used: the name
                            ' contains the text, or the code starts with it, sorted by name. For
                            ' example, 12 matches any name containing 12 and any code beginning
                            ' with 12.
                            args.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Colección

                            args.Resultado.Load( _
                                New ZenriTor.Core.Database.Parámetros With {.Where = "NOM LIKE '%" & EscaparSql(Me.ctrCódigo.Text) & "%' OR COD LIKE '" & EscaparSql(Me.ctrCódigo.Text) & "%'", _
                                                              .OrderBy = "NOM" _
                                                             })
                        End If
                    End If
                ' Agregar inserts and Cambiar updates the record built in
                ' ctrButtonsBar_ButtonClick. Any other action saves nothing but still reports
                ' success.
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    Select Case Me.DatabaseAcción
                        Case DatabaseAcciónEnum.Agregar
                            Me.objRegistro.AddRecord()
                        Case DatabaseAcciónEnum.Cambiar
                            Me.objRegistro.UpdateRecord()
                    End Select
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                    objRegistro.DeleteRecord()
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones
            End Select
            ' Reached only if nothing above threw. CargandoInformación and CargandoNotificaciones
            ' do no work and still report success.
            args.OperaciónCorrecta = True
            e.Result = args

        Catch ex As Exception
            ' The exception is stored rather than rethrown, so the completion handler can unlock
            ' the form and show the message.
            args.Excepción = ex
            args.HasExcepción = True
            args.OperaciónCorrecta = False
            e.Result = args
        End Try
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread. It unlocks the form and moves to the screen state that fits the
    ''' operation's outcome.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim args As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)
        If args.OperaciónCorrecta Then
            ' Any successful operation clears Modificado, before each branch sets its own state.
            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)

            Select Case args.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                Case BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ' After a save or a delete the screen returns to an empty code box, ready for
                    ' the next record.
                    Me.FormularioAcción = FormularioAcciónEnum.FormularioIniciado
                    Format()
                    Me.FormularioAcción = FormularioAcciónEnum.ControlesHabilitados
                    Format()
                    Me.ChangeNotificación(Textos.SinNotificación)
                    Me.Cursor = Cursors.Default
                    ctrCódigo.Focus()

                Case BackgroundWorker.OperacionesEnum.EliminandoInformación

                    Me.FormularioAcción = FormularioAcciónEnum.FormularioIniciado
                    Format()
                    Me.FormularioAcción = FormularioAcciónEnum.ControlesHabilitados
                    Format()
                    Me.ChangeNotificación(Textos.SinNotificación)
                    Me.Cursor = Cursors.Default
                    ctrCódigo.Focus()
                Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' A non-empty next folio is placed in the code box and editing starts on the
                    ' name.
                    If args.Resultado.ToString.Length > 0 Then
                        Me.ctrCódigo.Text = args.Resultado.ToString
                        Me.ctrCódigo.Focus()

                        Me.FormularioAcción = FormularioAcciónEnum.FormularioSinRegistroSeleccionado
                        Format()
                        Me.ChangeNotificación(Textos.SinNotificación)
                        Me.Cursor = Cursors.Default
                        ctrNombre.Focus()
                    Else
                        ' With no folio returned, the code is padded with MaxLength minus one
                        ' zeros followed by Textos.PrimerFolio. For example, a MaxLength of 6
                        ' gives five zeros and then that value.
                        Me.ctrCódigo.Text = String.Concat(New String("0"c, Me.ctrCódigo.MaxLength - 1), Textos.PrimerFolio)
                        Me.ctrCódigo.Focus()

                        Me.FormularioAcción = FormularioAcciónEnum.FormularioSinRegistroSeleccionado
                        Format()
                        Me.ChangeNotificación(Textos.SinNotificación)
                        Me.Cursor = Cursors.Default
                        ctrNombre.Focus()
                    End If

                ' Interprets the rows fetched by ButtonCustomClick according to the current
                ' action.
                Case BackgroundWorker.OperacionesEnum.GetRegistro
                    Select Case Me.DatabaseAcción
                        ' For Agregar, no matching row means the code is free and editing starts.
                        ' Any matching row shows the already-exists message and resets to code
                        ' entry.
                        Case DatabaseAcciónEnum.Agregar
                            'Validar que el registro no se encuentre en la base'
                            If args.Resultado Is Nothing OrElse args.Resultado.Rows = 0 Then
                                Me.FormularioAcción = FormularioAcciónEnum.FormularioSinRegistroSeleccionado
                                Format()
                                Me.ChangeNotificación(Textos.SinNotificación)
                                Me.Cursor = Cursors.Default
                                ctrNombre.Focus()
                            Else
                                Mensajes.ShowRegistroYaExiste(Textos.Código, Me, True, 0)
                                Me.FormularioAcción = FormularioAcciónEnum.FormularioIniciado
                                Format()
                                Me.FormularioAcción = FormularioAcciónEnum.ControlesHabilitados
                                Format()
                                Me.ChangeNotificación(Textos.SinNotificación)
                                Me.Cursor = Cursors.Default
                                ctrCódigo.Focus()
                            End If

                        ' Exactly one row whose code equals the typed text is selected directly.
                        ' Any other result goes to ctrCódigo.BuscarInformación as a list with
                        ' Código and Título columns, 100 and 300 wide. For example, typing A1 when
                        ' both A1 and A10 match returns two rows, so the list is shown.
                        Case DatabaseAcciónEnum.Cambiar
                            If Me.ctrCódigo.Text.Length > 0 Then
                                'Cuando se escribe el código completo'
                                If args.Resultado Is Nothing OrElse args.Resultado.Rows = 0 Then
                                    Mensajes.ShowRegistroNoExiste(Textos.Código, Me, True, 0)
                                    Me.FormularioAcción = FormularioAcciónEnum.FormularioIniciado
                                    Format()
                                    Me.FormularioAcción = FormularioAcciónEnum.ControlesHabilitados
                                    Format()
                                    Me.ChangeNotificación(Textos.SinNotificación)
                                    Me.Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                ElseIf Not args.Resultado Is Nothing AndAlso args.Resultado.Rows = 1 AndAlso
                                    args.Resultado(0).Código = ctrCódigo.Text Then
                                    Me.ctrCódigo.RegistroSeleccionado = args.Resultado(0)
                                    ctrCódigo_RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                Else
                                    ' The result has several rows, or a single row whose code
                                    ' differs from the text, for example a row found by its name
                                    ' only.
                                    Me.ctrCódigo.BuscarInformación(args.Resultado, Textos.Código, {Textos.Código, Textos.Título},
                                                                   {100, 300})
                                End If
                            Else
                                If args.Resultado Is Nothing Then Exit Select
                                Me.ctrCódigo.BuscarInformación(args.Resultado, Textos.Código, {Textos.Código, Textos.Título},
                                                               {100, 300})
                            End If

                        ' Same resolution as Cambiar. A direct hit goes through
                        ' ctrCódigo_RegistroChanged, which then asks for delete confirmation.
                        Case DatabaseAcciónEnum.Eliminar
                            'Búsqueda: Esperando devolución, devuelve el código'
                            'Hibrido: Escribe un código, lo sugiere. Espera devolución, devuelve el código'
                            If Me.ctrCódigo.Text.Length > 0 Then
                                'Cuando se escribe el código completo'
                                If args.Resultado Is Nothing OrElse args.Resultado.Rows = 0 Then
                                    Mensajes.ShowRegistroNoExiste(Textos.Código, Me, True, 0)
                                    Me.FormularioAcción = FormularioAcciónEnum.FormularioIniciado
                                    Format()
                                    Me.FormularioAcción = FormularioAcciónEnum.ControlesHabilitados
                                    Format()
                                    Me.ChangeNotificación(Textos.SinNotificación)
                                    Me.Cursor = Cursors.Default
                                    ctrCódigo.Focus()
                                ElseIf Not args.Resultado Is Nothing AndAlso args.Resultado.Rows = 1 AndAlso
                                    args.Resultado(0).Código = ctrCódigo.Text Then
                                    Me.ctrCódigo.RegistroSeleccionado = args.Resultado(0)
                                    ctrCódigo_RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                Else
                                    Me.ctrCódigo.BuscarInformación(args.Resultado, Textos.Código, {Textos.Código, Textos.Título},
                                                                   {100, 300})
                                End If
                            Else
                                Me.ctrCódigo.BuscarInformación(args.Resultado, Textos.Código, {Textos.Código, Textos.Título},
                                                               {100, 300})
                            End If
                    End Select
            End Select
        Else
            'Validar si la salida fue por error de excepción'
            If args.HasExcepción Then
                ' MySQL errors show the detailed error message. Other exceptions unlock the form,
                ' clear the notification and show the exception message.
                If TypeOf args.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ' In both error branches the screen state and Modificado stay as they were
                    ' before the operation. Only the lock, progress and notification are undone.
                    Me.ChangeNotificación(Textos.SinNotificación)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(CType(args.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Textos.TítuloMensaje, True, Nothing, 0)
                Else
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.ChangeNotificación(Textos.SinNotificación)
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(Me, args.Excepción.Message, Textos.TítuloMensaje, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
        ' When the operation value is zero, DatabaseAcción is set to Ninguna before Close, so
        ' _FormClosing skips its unsaved-changes handling and the form can close.
        If args.Operación = 0 Then
            Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If
    End Sub
#End Region
End Class
End Namespace
