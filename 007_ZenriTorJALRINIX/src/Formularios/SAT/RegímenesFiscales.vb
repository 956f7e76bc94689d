' Edits a catalog of code-and-name records on a form that adds, modifies or deletes one record at
' a time, with the mode chosen by the current user's permissions. The user types a code and
' presses the code field's custom button. A background worker then queries the records, and its
' completion handler does one of these: unlocks the name for a new record, reports a duplicate or
' missing code, selects a single exact match, or shows a pick list. A chosen record goes through
' ValorSeleccionado, which either opens the name for editing or asks to confirm deletion.
' FormularioAcciónChange is the one switch that decides which fields and toolbar items are
' enabled. Most transitions call it twice, first with Inicializando to clear everything, then with
' PreparadoParaAgregarSoloLectura to wait for the next code.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports DevComponents.Editors.ComboItem
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Database.Módulos.Sat.RégimenFiscal
Imports ZenriTor.JALRINIX.Módulos
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports Enumeraciones = ZenriTor.Core.Database.Enumeraciones

Namespace Formularios.SAT
Public Class RegímenesFiscales
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region " Propiedades "


#Region " Variables "

    ''' <summary>
    ''' Current record, shared by selection, saving, deleting and the worker thread; the ObjRegistro
    ''' references elsewhere are this same field, because Visual Basic names are case-insensitive.
    ''' It is Nothing while adding until Save builds a new one, and Inicializando resets it to
    ''' Nothing.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Sat.RégimenFiscal.Registro

#End Region

#End Region

#Region "Constructores"

    Public Sub New()

        Call Me.InitializeComponent()
        Call Me.InicializaControles()

        ' The add icon is set here because add is the default mode; DatabaseAcciónChanged swaps it
        ' when the mode changes.
        Me.ctrCódigo.ButtonCustom.Image = Imágenes.Resize(My.Resources.Resource.Create, 12, 12)
        ' The code field's styled ForeColor is kept in _lColorOriginal so every later icon swap
        ' can be recolored the same way; when the style has no ForeColor the icon stays uncolored.
        _lColorOriginal = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrCódigo), "ForeColor")
        If (_lColorOriginal IsNot Nothing) Then
            Me.ctrCódigo.ButtonCustom.Image = Imágenes.ChangeColor(Me.ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), _lColorOriginal, True)
        End If

    End Sub

#End Region

#Region "Métodos"


#Region "Private"

#Region "Funciones"

#End Region

#Region "Subrutinas"


#Region "Atributos"

    ''' <summary>
    ''' Nothing when the style provider gave no ForeColor; DatabaseAcciónChanged then uses the
    ''' resized icon unchanged.
    ''' </summary>
    Private _lColorOriginal As Object = Nothing

#End Region

#End Region

#End Region

#Region "Protected"

#Region "Funciones"


#End Region

#Region "Subrutinas"

#End Region

#End Region

#End Region

#Region "Eventos"

    Private Sub RegímenesFiscales_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor
        ' Permissions are read from the working user's parameters for this form's authorization
        ' key.
        Me.AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' A permission is granted when the action's parameter list does not contain the matching
        ' parameter; for example, if the list contains the edit parameter, CanEdit becomes False
        ' and the Edit item is disabled.
        Me.CanAddNew = Not (VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar))
        Me.CanEdit = Not (VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar))
        Me.CanDelete = Not (VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar))

        Me.ctrToolItemNew.Enabled = Me.CanAddNew
        Me.ctrToolItemEdit.Enabled = Me.CanEdit
        Me.ctrToolItemDelete.Enabled = Me.CanDelete

        ' The toolbar, work area and button bar are registered as the controls locked by
        ' BloquearControles while the worker runs.
        Me.ControlesABloquear.Add(Me.ctrToolBar)
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' Starting in Inicializando clears both fields, drops any record and disables the inputs
        ' until Shown picks a mode.
        Me.FormularioAcción = FormularioAcciónEnum.Inicializando
        Call FormularioAcciónChange()


        ' Showing and repainting here lets the form appear before the Shown handler does its
        ' slower setup.
        Me.Show()
        Me.Refresh()

    End Sub

    Private Sub RegímenesFiscales_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Me.Cursor = Cursors.WaitCursor
        Call Me.ChangeNotificación(Constantes.MensajeCargandoInformación)

        Me.Refresh()

        ' Resolves the requested mode against the permissions. Each Select Case True takes the
        ' first permission that is True, so the case order sets a fallback priority. Example:
        ' Modificar was requested, CanEdit is False and CanDelete is True, so the mode becomes
        ' Eliminar.
        Select Case (Me.DatabaseAcción)

            Case DatabaseAcciónEnum.NoEstablecida

                Dim bIntento As Boolean = True
                Select Case (bIntento)

                    Case (Me.CanAddNew)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Agregar

                    Case (Me.CanEdit)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Modificar

                    Case (Me.CanDelete)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar

                End Select

            Case DatabaseAcciónEnum.Agregar

                ' The mode is reset first so that, when the user holds none of the three
                ' permissions, it stays NoEstablecida and the code field is disabled below.
                Me.DatabaseAcción = DatabaseAcciónEnum.NoEstablecida
                Dim bIntento As Boolean = True
                Select Case (bIntento)

                    Case (Me.CanAddNew)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Agregar

                    Case (Me.CanEdit)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Modificar

                    Case (Me.CanDelete)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar

                End Select

            Case DatabaseAcciónEnum.Modificar

                Me.DatabaseAcción = DatabaseAcciónEnum.NoEstablecida
                Dim bIntento As Boolean = True
                Select Case (bIntento)

                    Case (Me.CanEdit)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Modificar

                    Case (Me.CanDelete)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar

                    Case (Me.CanAddNew)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Agregar

                End Select

            Case DatabaseAcciónEnum.Eliminar

                Me.DatabaseAcción = DatabaseAcciónEnum.NoEstablecida
                Dim bIntento As Boolean = True
                Select Case (bIntento)

                    Case (Me.CanDelete)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar

                    Case (Me.CanAddNew)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Agregar

                    Case (Me.CanEdit)
                        Me.DatabaseAcción = DatabaseAcciónEnum.Modificar

                End Select

        End Select

        Select Case Me.DatabaseAcción

            ' With no usable mode the form stays empty and locked, and closing it skips the
            ' unsaved-changes prompt.
            Case DatabaseAcciónEnum.NoEstablecida

                Me.ctrCódigo.Enabled = False

            Case Else

                ' DatabaseAcciónChanged is called directly so the button icon matches the resolved
                ' mode before the form enters code-entry state.
                Call Me.DatabaseAcciónChanged()
                Me.FormularioAcción = FormularioAcciónEnum.PreparadoParaAgregarSoloLectura
                Call FormularioAcciónChange()

        End Select

        Call Me.ChangeNotificación(Constantes.MensajePreparado)
        Me.Cursor = Cursors.Default

        If (Me.ctrCódigo.Enabled) Then
            Me.ctrCódigo.Focus()
        End If

    End Sub

    Private Sub RegímenesFiscales_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then

            ' Marking Enter as handled keeps it from being processed further as a form key press.
            e.Handled = True

            Dim bIntento As Boolean = True
            Select Case (bIntento)

                Case (Me.ActiveControl Is Me.ctrCódigo)

                Case (Me.ActiveControl Is Me.ctrNombre)

            End Select

        End If

    End Sub

    Private Sub RegímenesFiscales_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Closing is refused while the worker runs, so a save, delete or lookup is never cut off
        ' halfway.
        If (Me.ctrBackgroundWorker.IsBusy) Then

            e.Cancel = True
            Exit Sub

        Else

            Select Case (Me.DatabaseAcción)

                Case DatabaseAcciónEnum.NoEstablecida

                Case Else

                    ' The prompt appears only when there are unsaved changes outside code-entry
                    ' state; any answer other than Yes keeps the form open.
                    If (Me.Modificado AndAlso Me.FormularioAcción <> FormularioAcciónEnum.PreparadoParaAgregarSoloLectura) AndAlso
                       (Mensajes.ShowNotSaveMessage(Me,, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2).Resultado <> DialogResult.Yes) Then

                        e.Cancel = True
                        Exit Sub
                    Else

                        ' When the form is displaying or editing a record, the first close request
                        ' only returns it to code entry and cancels the close. A second request
                        ' from code entry actually closes it.
                        If (Me.FormularioAcción <> FormularioAcciónEnum.PreparadoParaAgregarSoloLectura) Then

                            Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                            Call FormularioAcciónChange()
                            Me.FormularioAcción = FormularioAcciónEnum.PreparadoParaAgregarSoloLectura
                            Call FormularioAcciónChange()
                            Me.ctrCódigo.Focus()

                            e.Cancel = True
                            Exit Sub

                        End If

                    End If

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Swaps the code field's button icon to match the mode: a create image for add, a search image
    ''' for modify and delete. Each image is resized to 12x12 and recolored with the saved style
    ''' color when there is one.
    ''' </summary>
    Private Sub DatabaseAcciónChanged() Handles MyBase.DatabaseActionChanged

        Select Case (Me.DatabaseAcción)

            Case DatabaseAcciónEnum.Agregar

                Dim objImage As Image = Imágenes.Resize(My.Resources.Resource.Create, 12, 12)
                Dim lColorOriginal As Color = Color.FromArgb(0, 0, 0, 0)
                Dim lColorNuevo As Color = Color.FromArgb(255, 255, 255, 255)
                Dim objColorOriginal As Object = _lColorOriginal

                Me.ctrCódigo.ButtonCustom.Image = If(objColorOriginal Is Nothing, objImage, Imágenes.ChangeColor(objImage, lColorOriginal, lColorNuevo, objColorOriginal, True))

            Case DatabaseAcciónEnum.Modificar

                Dim objImage As Image = Imágenes.Resize(My.Resources.Resource.Search, 12, 12)
                Dim lColorOriginal As Color = Color.FromArgb(0, 0, 0, 0)
                Dim lColorNuevo As Color = Color.FromArgb(255, 255, 255, 255)
                Dim objColorOriginal As Object = _lColorOriginal

                Me.ctrCódigo.ButtonCustom.Image = If(objColorOriginal Is Nothing, objImage, Imágenes.ChangeColor(objImage, lColorOriginal, lColorNuevo, objColorOriginal, True))

            Case DatabaseAcciónEnum.Eliminar

                Dim objImage As Image = Imágenes.Resize(My.Resources.Resource.Search, 12, 12)
                Dim lColorOriginal As Color = Color.FromArgb(0, 0, 0, 0)
                Dim lColorNuevo As Color = Color.FromArgb(255, 255, 255, 255)
                Dim objColorOriginal As Object = _lColorOriginal

                Me.ctrCódigo.ButtonCustom.Image = If(objColorOriginal Is Nothing, objImage, Imágenes.ChangeColor(objImage, lColorOriginal, lColorNuevo, objColorOriginal, True))

        End Select

    End Sub

    ''' <summary>
    ''' Central state switch. Each state sets the toolbar through HabilitarAcciones, enables code or
    ''' name, and ends with Modificado = False. That way the field refreshes triggered here never
    ''' count as user edits.
    ''' </summary>
    Private Sub FormularioAcciónChange()

        Select Case (Me.FormularioAcción)

            Case FormularioAcciónEnum.Inicializando

                ' HabilitarAcciones arguments in order: save, close/cancel, new, edit, delete,
                ' search, print. Here only close stays available.
                Call Me.HabilitarAcciones(False, True, False, False, False, False, False)
                Me.ObjRegistro = Nothing

                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False

                Me.ctrCódigo.Text = Constantes.Cadena.Vacía
                Me.ctrNombre.Text = Constantes.Cadena.Vacía

                ' ValorChanged is called by hand so the character counter and the Save button
                ' reflect the cleared text.
                Call Me.ValorChanged(Me.ctrCódigo, EventArgs.Empty)

                Me.Modificado = False

            Case FormularioAcciónEnum.PreparadoParaAgregarSoloLectura

                ' Code entry: only the code can be typed, and Search is offered only for modify or
                ' delete and only when CanSearch allows it.
                Call Me.HabilitarAcciones(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete,
                                             (Me.CanSearch AndAlso (Me.DatabaseAcción = DatabaseAcciónEnum.Modificar OrElse
                                                                    Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar)), False)

                Me.ctrCódigo.Enabled = True
                Me.ctrNombre.Enabled = False

                Call Me.ValorChanged(Me.ctrCódigo, EventArgs.Empty)

                Me.Modificado = False

            Case FormularioAcciónEnum.PreparadoParaAgregarEditable

                ' Editing: the code is locked so the key cannot change. Save starts enabled only
                ' if the name already has non-blank text.
                Call Me.HabilitarAcciones(Me.CanSave AndAlso (Me.ctrNombre.Text.Trim.Length > 0), True, False, False, False, False, False)

                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = True

                Call Me.ValorChanged(Me.ctrNombre, EventArgs.Empty)

                Me.Modificado = False

            ' Requires ObjRegistro to be set, because its code and name are copied into the
            ' fields.
            Case FormularioAcciónEnum.DesplegandoRegistro

                Call Me.HabilitarAcciones(False, True, False, False, False, False, False)

                Me.ctrCódigo.Enabled = False
                Me.ctrNombre.Enabled = False

                With (Me.ObjRegistro)

                    Me.ctrCódigo.Text = .Código
                    Me.ctrNombre.Text = .Nombre

                End With

                Call Me.ValorChanged(Me.ctrCódigo, EventArgs.Empty)

                Me.Modificado = False

        End Select

    End Sub

    Private Sub CatalogForm_ToolBarItemActionChange(ByVal strAcción As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Every optional flag defaults to True. The new, edit, delete, search and print items are also
    ''' ANDed with their visibility, so a hidden item stays disabled.
    ''' </summary>
    Private Sub HabilitarAcciones(Optional NewCanSave As Boolean = True, Optional KeepAdd As Boolean = True, Optional NewCanAdd As Boolean = True,
                    Optional NewCanEdit As Boolean = True, Optional NewCanDelete As Boolean = True, Optional NewCanSearch As Boolean = True,
                    Optional NewCanPrint As Boolean = True)

        Me.ctrToolItemSave.Enabled = (NewCanSave)
        ' The Save button at the bottom mirrors the toolbar item, and Cancel mirrors Close.
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = (KeepAdd)
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        Me.ctrToolItemNew.Enabled = (Me.ctrToolItemNew.Visible AndAlso NewCanAdd)
        Me.ctrToolItemEdit.Enabled = (Me.ctrToolItemEdit.Visible AndAlso NewCanEdit)
        Me.ctrToolItemDelete.Enabled = (Me.ctrToolItemDelete.Visible AndAlso NewCanDelete)
        Me.ctrToolItemSearch.Enabled = (Me.ctrToolItemSearch.Visible AndAlso NewCanSearch)
        Me.ctrToolItemPrint.Enabled = (Me.ctrToolItemPrint.Visible AndAlso NewCanPrint)

    End Sub

    ''' <summary>
    ''' Raised while the code field waits for the user to pick from its list; the status bar says
    ''' so.
    ''' </summary>
    Private Sub Buscando(ByVal sender As Object) Handles ctrCódigo.EsperandoSelección

        Call Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)

    End Sub

    ''' <summary>
    ''' Receives the record picked in the code field, or Nothing when the pick was abandoned. In add
    ''' mode a non-null record changes nothing here.
    ''' </summary>
    Private Sub ValorSeleccionado(ByVal sender As Object, ByVal e As Object) Handles ctrCódigo.RegistroChanged
        Me.ObjRegistro = CType(e, Database.Módulos.Sat.RégimenFiscal.Registro)
        If (Me.ObjRegistro Is Nothing) Then
            Call Me.ChangeNotificación(Constantes.MensajePreparado)
            If (Me.ctrCódigo.Enabled) Then
                Me.ctrCódigo.Focus()
            End If
        Else
            Select Case (Me.DatabaseAcción)
                Case DatabaseAcciónEnum.Eliminar
                    ' The record is displayed first so the user sees what will be deleted before
                    ' the confirmation prompt.
                    Me.FormularioAcción = FormularioAcciónEnum.DesplegandoRegistro
                    Call FormularioAcciónChange()
                    Me.ObjRegistro = CType(e, Database.Módulos.Sat.RégimenFiscal.Registro)
                    If (Mensajes.ShowEliminarRegistro(Me.ObjRegistro, Me, 0).Resultado = DialogResult.Yes) Then
                        Call Me.BloquearControles(True)
                        Call Me.ChangeProgresoControl(True, True)
                        Call Me.ChangeNotificación(Constantes.MensajeEliminandoInformación)
                        Me.Refresh()
                        ' The delete runs on the worker; its completion handler resets the form
                        ' and then closes it.
                        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos
                        With (objArgumentos)
                            .Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                        End With
                        If (Not Me.ctrBackgroundWorker.IsBusy) Then
                            Call Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                        End If
                    Else
                        ' On refusal the pick is cleared and the form returns to code entry
                        ' without deleting.
                        Me.ctrCódigo.RegistroSeleccionado = Nothing
                        Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                        Call FormularioAcciónChange()
                        Me.FormularioAcción = FormularioAcciónEnum.PreparadoParaAgregarSoloLectura
                        Call FormularioAcciónChange()
                        Me.ctrCódigo.Focus()

                    End If

                Case DatabaseAcciónEnum.Modificar
                    Me.FormularioAcción = FormularioAcciónEnum.DesplegandoRegistro
                    Call FormularioAcciónChange()
                    Me.ObjRegistro = CType(e, Database.Módulos.Sat.RégimenFiscal.Registro)
                    ' After the record is displayed, the form switches to editable; in that state
                    ' only the name is enabled, which is why it gets focus.
                    Me.FormularioAcción = FormularioAcciónEnum.PreparadoParaAgregarEditable
                    Call FormularioAcciónChange()
                    Me.ctrNombre.Focus()

            End Select
        End If
    End Sub

    ''' <summary>
    ''' A retry request from the code field replays the custom-button click, so it goes through the
    ''' same lookup rules.
    ''' </summary>
    Private Sub Reintentando(ByVal sender As Object) Handles ctrCódigo.IniciarBúsqueda

        Call Me.ctrCódigo.PerformButtonCustomClick()

    End Sub

    Private Sub ctrCódigo_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrCódigo.ButtonCustomClick

        ' The handler can be reached through PerformButtonCustomClick, so the button's enabled
        ' state is checked here as well.
        If (Not Me.ctrCódigo.ButtonCustom.Enabled) Then Exit Sub

        ' Skips only when adding with an empty code. A code consisting only of spaces counts as
        ' empty here.
        If Not (Me.DatabaseAcción = DatabaseAcciónEnum.Agregar) OrElse (Not (Me.ctrCódigo.Text.Trim.Length = 0)) Then

            ' Modify or delete with an empty code opens the general search dialog instead of a
            ' background query. A result is then handled exactly as if it had been picked in the
            ' code field.
            If (Not (Me.DatabaseAcción = DatabaseAcciónEnum.Agregar) AndAlso (Me.ctrCódigo.Text.Trim.Length = 0)) Then

                Me.ObjRegistro = CType(Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.SATREGFIS,
                                                                Enumeraciones.ModificadoresSqlEnum.Like, "Cualquiera que sea este registro",
                                                                0, Constantes.Cadena.Vacía, False), Database.Módulos.Sat.RégimenFiscal.Registro)

                If (Me.ObjRegistro IsNot Nothing) Then

                    Me.ctrCódigo.RegistroSeleccionado = Me.ObjRegistro
                    Call Me.ValorSeleccionado(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)

                End If

            Else

                ' Controls are locked and progress shown before starting the worker;
                ' Worker_RunWorkerCompleted undoes both when it finishes.
                Call Me.BloquearControles(True)
                Call Me.ChangeProgresoControl(True, True)
                Call Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)
                Me.Refresh()

                Dim objArgumentos As New Clases.BackgroundWorker.Argumentos
                If (Me.DatabaseAcción <> DatabaseAcciónEnum.Agregar) OrElse (Not (Me.ctrCódigo.Text.Length = 0)) Then

                    With (objArgumentos)

                        .Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro

                    End With

                End If

                If (Not Me.ctrBackgroundWorker.IsBusy) Then

                    Call Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows a "typed / maximum" character counter for the focused text box in the status bar; the
    ''' layout is recalculated only when the panel's visibility changes.
    ''' </summary>
    Private Sub ValorGotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.GotFocus, ctrNombre.GotFocus

        If (TypeOf sender Is TextBoxX) OrElse (TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX) Then

            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.RelaciónCaracteresDisponibles &
                                                        FormatNumber(sender.MaxLength, 0)

            If Not (Me.ctrStatusBarCaracteresDisponibles.Visible) Then

                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Hides the counter again when the text box loses focus.
    ''' </summary>
    Private Sub ValorLostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.LostFocus, ctrNombre.LostFocus

        If (Me.ctrStatusBarCaracteresDisponibles.Visible) Then

            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()

        End If

    End Sub

    Private Sub ValorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCódigo.TextChanged, ctrNombre.TextChanged

        If Not sender.IsBusy Then Exit Sub
        ' Any text change that gets past the first check marks the form dirty. This flag drives
        ' the prompt in FormClosing.
        Me.Modificado = True

        If (TypeOf sender Is TextBoxX) OrElse (TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX) Then

            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.RelaciónCaracteresDisponibles &
                                                        FormatNumber(sender.MaxLength, 0)

        End If

        Call Me.ChangeNotificación(Constantes.MensajePreparado)
        ' Save is allowed only in editable state with a name that is not blank after trimming.
        ' Example: a name of three spaces trims to empty, so Save stays disabled.
        Me.CanSave = Me.FormularioAcción = FormularioAcciónEnum.PreparadoParaAgregarEditable
        Me.CanSave = Me.CanSave AndAlso (Not (Me.ctrNombre.Text.Trim = Constantes.Cadena.Vacía))
        Me.ctrGuardar.Enabled = Me.CanSave

    End Sub

    ''' <summary>
    ''' Save and Cancel share this handler, and the clicked button is told apart with Select Case
    ''' True.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click

        If (Not sender.IsBusy) Then Exit Sub

        Select Case (True)

            Case Me.ctrGuardar Is sender

                Call Me.BloquearControles(True)
                Call Me.ChangeProgresoControl(True, True)
                Call Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()

                ' A missing record means add mode, so a new record is built with the trimmed code.
                ' In modify mode the picked record is reused and its code is left alone.
                If (Me.ObjRegistro Is Nothing) Then

                    Me.ObjRegistro = New Database.Módulos.Sat.RégimenFiscal.Registro
                    With (Me.ObjRegistro)

                        .Código = Me.ctrCódigo.Text.Trim

                    End With

                End If

                With (Me.ObjRegistro)

                    ' The name is stored as typed, without trimming, although only its trimmed
                    ' length decided whether Save was allowed.
                    .Nombre = Me.ctrNombre.Text

                End With

                Dim objArgumentos As New Clases.BackgroundWorker.Argumentos
                With (objArgumentos)

                    ' The worker chooses between AddRecord and UpdateRecord from DatabaseAcción,
                    ' not from this argument.
                    .Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación

                End With

                If (Not Me.ctrBackgroundWorker.IsBusy) Then

                    Call Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

                End If

            Case Me.ctrCancelar Is sender

                ' Setting DialogResult ends a form shown with ShowDialog, so this close still
                ' passes through FormClosing and its unsaved-changes check.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel

        End Select

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Every outcome, including an exception, is returned inside
    ''' Argumentos through e.Result, so the completion handler never needs e.Error.
    ''' </summary>
    Private Sub Worker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try

            Select Case objArgumentos.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro


                    ' An empty code loads every record with no filter, to feed the pick list.
                    If (Me.ctrCódigo.Text.Length = 0) Then

                        objArgumentos.Resultado = New Colección
                        objArgumentos.Resultado.GetRecords()

                    Else

                        ' The code is trimmed and escaped with MySqlHelper.EscapeString before
                        ' being placed between quotes in the WHERE text.
                        Dim strCódigo As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCódigo.Text.Trim)

                        ' Adding needs an exact match on srfi_cod to detect a duplicate code.
                        ' Modify and delete search by substring on code or name, ordered by code.
                        ' For example, 60 finds code 601 and any name containing 60.
                        If (Me.DatabaseAcción = DatabaseAcciónEnum.Agregar) Then

                            objArgumentos.Resultado = New Colección
                            objArgumentos.Resultado.GetRecords(New Parámetros With {.Where = "srfi_cod='" & strCódigo & "'"})

                        Else

                            objArgumentos.Resultado = New Colección
                            objArgumentos.Resultado.GetRecords(New Parámetros With {.Where = "srfi_cod Like '%" & strCódigo & "%' OR " &
                                                                                                "srfi_nom Like '%" & strCódigo & "%'",
                                                               .OrderBy = "srfi_cod ASC"})

                        End If

                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ' Only add and modify save here; deletion has its own operation.
                    Select Case (Me.DatabaseAcción)

                        Case DatabaseAcciónEnum.Agregar

                            Me.ObjRegistro.AddRecord()

                        Case DatabaseAcciónEnum.Modificar

                            Me.ObjRegistro.UpdateRecord()

                    End Select

                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación

                    Me.ObjRegistro.DeleteRecord()


                Case Else

            End Select

            ' Reached also for operations with no matching case, which count as successful without
            ' doing anything.
            objArgumentos.OperaciónCorrecta = True
            e.Result = objArgumentos

        Catch ex As Exception

            ' The exception is stored rather than rethrown, so the UI thread can tell MySQL errors
            ' from others.
            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos

        End Try

    End Sub
    Private Sub Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        ' DoWork always sets e.Result, so this cast holds on both success and failure.
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = e.Result

        If (objArgumentos.OperaciónCorrecta) Then

            ' After a successful operation the form counts as clean, and the controls locked
            ' before the worker started are released.
            Me.Modificado = False
            Call Me.ChangeProgresoControl(False, True)
            Call Me.DesbloquearControles(True)

            Select Case objArgumentos.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación


                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ' After a save, the form clears itself and waits for the next code in the same
                    ' mode.
                    Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                    Call FormularioAcciónChange()
                    Me.FormularioAcción = FormularioAcciónEnum.PreparadoParaAgregarSoloLectura
                    Call FormularioAcciónChange()
                    Call Me.ChangeNotificación(Constantes.MensajePreparado)
                    Me.Cursor = Cursors.Default
                    Me.ctrCódigo.Focus()

                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación

                    Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                    Call FormularioAcciónChange()
                    Me.FormularioAcción = FormularioAcciónEnum.PreparadoParaAgregarSoloLectura
                    Call FormularioAcciónChange()
                    Call Me.ChangeNotificación(Constantes.MensajePreparado)
                    Me.Cursor = Cursors.Default
                    Me.ctrCódigo.Focus()

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro


                    Select Case (Me.DatabaseAcción)

                        Case DatabaseAcciónEnum.Agregar

                            ' Add mode: no record with that exact code means the code is free, so
                            ' the name opens for typing. Any match reports a duplicate and resets.
                            If (objArgumentos.Resultado Is Nothing) OrElse (objArgumentos.Resultado.Count = 0) Then

                                Me.FormularioAcción = FormularioAcciónEnum.PreparadoParaAgregarEditable
                                Call FormularioAcciónChange()
                                Call Me.ChangeNotificación(Constantes.MensajePreparado)
                                Me.Cursor = Cursors.Default
                                Me.ctrNombre.Focus()

                            Else

                                Mensajes.ShowRegistroYaExiste("Código", Me, True, 0)
                                Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                                Call FormularioAcciónChange()
                                Me.FormularioAcción = FormularioAcciónEnum.PreparadoParaAgregarSoloLectura
                                Call FormularioAcciónChange()
                                Call Me.ChangeNotificación(Constantes.MensajePreparado)
                                Me.Cursor = Cursors.Default
                                Me.ctrCódigo.Focus()

                            End If

                        Case DatabaseAcciónEnum.Modificar

                            ' Modify with a typed code: none found reports a missing record. One
                            ' result whose code equals the typed text is selected directly.
                            ' Anything else shows the list. Example: typing 601 and getting only
                            ' 601 selects it; typing 60 and getting 601 and 603 shows the list.
                            If (Me.ctrCódigo.Text.Length > 0) Then

                                If (objArgumentos.Resultado Is Nothing) OrElse (objArgumentos.Resultado.Count = 0) Then

                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                    Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                                    Call FormularioAcciónChange()
                                    Me.FormularioAcción = FormularioAcciónEnum.PreparadoParaAgregarSoloLectura
                                    Call FormularioAcciónChange()
                                    Call Me.ChangeNotificación(Constantes.MensajePreparado)
                                    Me.Cursor = Cursors.Default
                                    Me.ctrCódigo.Focus()

                                Else

                                    ' One result whose code differs from the text, for example a
                                    ' name match, still goes to the pick list.
                                    If (objArgumentos.Resultado IsNot Nothing) AndAlso (objArgumentos.Resultado.Count = 1) AndAlso (objArgumentos.Resultado(0).Código = Me.ctrCódigo.Text) Then

                                        'Mostrar registro seleccionado porque coincide
                                        Me.ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                        Call Me.ValorSeleccionado(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)

                                    Else

                                        'Mostrar pantalla de selección
                                        Call Me.ctrCódigo.ShowListaRegistros(objArgumentos.Resultado,
                                                                             New String() {"Código", "Nombre"}, New Integer() {100, 300})

                                    End If

                                End If

                            Else

                                ' An empty code returned every record, which goes straight to the
                                ' pick list.
                                If (objArgumentos.Resultado IsNot Nothing) Then

                                    'Mostrar pantalla de selección
                                    Call Me.ctrCódigo.ShowListaRegistros(objArgumentos.Resultado,
                                                                  New String() {"Código", "Nombre"}, New Integer() {100, 300})

                                End If

                            End If

                        ' Delete uses the same rules as modify. A direct match reaches
                        ' ValorSeleccionado, which asks for confirmation before deleting.
                        Case DatabaseAcciónEnum.Eliminar

                            If (Me.ctrCódigo.Text.Length > 0) Then

                                If (objArgumentos.Resultado Is Nothing) OrElse (objArgumentos.Resultado.Count = 0) Then

                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                    Me.FormularioAcción = FormularioAcciónEnum.Inicializando
                                    Call FormularioAcciónChange()
                                    Me.FormularioAcción = FormularioAcciónEnum.PreparadoParaAgregarSoloLectura
                                    Call FormularioAcciónChange()
                                    Call Me.ChangeNotificación(Constantes.MensajePreparado)
                                    Me.Cursor = Cursors.Default
                                    Me.ctrCódigo.Focus()

                                Else

                                    If (objArgumentos.Resultado IsNot Nothing) AndAlso (objArgumentos.Resultado.Count = 1) AndAlso (objArgumentos.Resultado(0).Código = Me.ctrCódigo.Text) Then

                                        'Mostrar registro seleccionado porque coincide
                                        Me.ctrCódigo.RegistroSeleccionado = objArgumentos.Resultado(0)
                                        Call Me.ValorSeleccionado(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)

                                    Else

                                        'Mostrar pantalla de selección
                                        Call Me.ctrCódigo.ShowListaRegistros(objArgumentos.Resultado,
                                                                             New String() {"Código", "Nombre"}, New Integer() {100, 300})

                                    End If

                                End If

                            Else

                                'Mostrar pantalla de selección
                                Call Me.ctrCódigo.ShowListaRegistros(objArgumentos.Resultado,
                                                                     New String() {"Código", "Nombre"}, New Integer() {100, 300})

                            End If

                    End Select

            End Select

        Else

            ' MySQL errors and any other exception restore the form and are reported with a
            ' message.
            If (objArgumentos.HasExcepción) Then

                ' The MySqlException is passed as its own type so the error message can use its
                ' database details.
                If (TypeOf (objArgumentos.Excepción) Is MySql.Data.MySqlClient.MySqlException) Then

                    Call Me.ChangeNotificación(Constantes.MensajePreparado)
                    Call Me.ChangeProgresoControl(False, True)
                    Call Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True)

                Else

                    Call Me.ChangeProgresoControl(False, True)
                    Call Me.DesbloquearControles(True)
                    Call Me.ChangeNotificación(Constantes.MensajePreparado)
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True)

                End If

            End If

        End If

        ' After a delete, whether it succeeded or failed, the form closes. Setting NoEstablecida
        ' first makes FormClosing skip both the unsaved prompt and the return to code entry, so
        ' the close is not cancelled.
        If (objArgumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación) Then

            Me.DatabaseAcción = DatabaseAcciónEnum.NoEstablecida
            Me.Close()

        End If

    End Sub


#End Region

End Class
End Namespace
