' Loads one bank-parameters record, shows its balance-validation setting in a single combo box,
' and writes the chosen value back. Load reads the user's permissions and fills the combo. Shown
' then starts the background worker to fetch the record, and its completion handler moves the form
' to view mode, or to editable (Nuevo) mode when editing is allowed and requested. Saving copies
' the combo index into objRegistro and runs the worker again. objRegistro is shared between the
' worker and the UI thread, so closing is refused while the worker is busy.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports Microsoft.VisualBasic.Strings
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Funciones.Enumeraciones
Imports ZenriTor.Core.Funciones.Extensiones
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Parámetros
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Namespace Formularios.Bancos.Configuración
Public Class Parámetros
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Rutinas y funciones del formulario"

    ''' <summary>
    ''' InitializeComponent runs first so the designer-created controls exist before the base class
    ''' initialisation touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MyBase.InicializaControles()
    End Sub

    Private Sub Parámetros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' Each permission flag is True only when the user's action list for this form's key does
        ' not contain the matching constant, so that list names the actions that are withheld.
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' These containers are what BloquearControles and DesbloquearControles disable and
        ' re-enable around background work.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' Adds one combo item per enumeration member, so a member named a_b shows as "A B". An
        ' item's position is the value later stored in ValidarSaldo, so item order must follow the
        ' order GetItems returns.
        For Each Item As ItemStruct In GetItems(GetType(TipoValidaciónEnum))
            ctrValidarSaldo.Items.Add(Item.Nombre.ToUpper.Replace("_", " "))
        Next

        ' The Cargando state selects index 0 before any data arrives, which requires the
        ' enumeration to yield at least one item.
        Me.FormularioAcción = FormularioAcciónEnum.Cargando
        EstablecerFormulario()
        ' Showing and refreshing here lets the form paint before the Shown handler locks it and
        ' starts loading.
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Parámetros_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        ' The load runs on the worker and is started only when the worker is idle.
        Dim argumento As New Argumentos With {.Operación = OperacionesEnum.CargandoInformación}
        If Me.ctrBackgroundWorker.IsBusy = False Then
            Me.ctrBackgroundWorker.RunWorkerAsync(argumento)
        End If
    End Sub

    Private Sub Venta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
            ' Marking Enter as handled keeps it from getting its default key processing on this
            ' form.
            e.Handled = True
            Dim siguienteTab As Integer = 1

            If Me.ActiveControl Is ctrValidarSaldo Then
                siguienteTab = 1
            End If
        End If
    End Sub

    Private Sub Parámetros_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Refusing to close while the worker runs keeps it from using objRegistro after the form
        ' is gone. With unsaved changes, only a Yes answer lets the close go ahead.
        If Me.ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
        Else
            If Me.Modificado Then
                If Mensajes.ShowNotSaveMessage(Me, "", True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "", True, Nothing, 0).Resultado = DialogResult.Yes Then
                Else
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            ' F2 jumps to the general tab, and returning True consumes the key so no control
            ' receives it.
            Case Keys.F2
                Me.ctrTabControl.SelectedTab = Me.ctrTabItemGenerales
                Return True

            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

    ''' <summary>
    ''' Applies the state in FormularioAcción to the buttons and the combo. Cargando clears the
    ''' record, Nuevo unlocks the combo and enables saving only with edit rights, and Ver shows the
    ''' loaded value read-only. Each state resets Modificado.
    ''' </summary>
    Private Sub EstablecerFormulario()
        Select Case Me.FormularioAcción
            Case FormularioAcciónEnum.Cargando
                Me.EstableceBotonesPrincipales(False, True, False, False, False, False, False)

                Me.objRegistro = Nothing

                Me.ctrValidarSaldo.Enabled = False
                Me.ctrValidarSaldo.SelectedIndex = 0

                Me.Modificado = False

            Case FormularioAcciónEnum.Nuevo
                Me.EstableceBotonesPrincipales(Me.CanEdit, True, False, False, False, False, False)

                Me.ctrValidarSaldo.Enabled = True

                Me.Modificado = False
                Exit Select

            Case FormularioAcciónEnum.Ver
                Me.EstableceBotonesPrincipales(False, True, False, False, False, False, False)

                Me.ctrValidarSaldo.Enabled = False
                With objRegistro
                    ' Ver needs objRegistro already filled by the worker, and its stored number is
                    ' used directly as the combo position.
                    Me.ctrValidarSaldo.SelectedIndex = .ValidarSaldo
                End With

                Me.Modificado = False
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Created and filled on the worker thread during loading, then updated from the combo and
    ''' saved on the worker when Guardar is clicked.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Bancos.Configuración.Parámetros.Registro

    Private Sub DatabaseAcciónEspecialPropiedades() Handles Me.DatabaseActionChanged
    End Sub

    Private Sub ToolBarItemBajado(clave As String) Handles Me.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Save and close each drive both a toolbar item and a matching button. The remaining toolbar
    ''' items are enabled only when they are visible, so a hidden item stays disabled whatever is
    ''' passed.
    ''' </summary>
    Private Sub EstableceBotonesPrincipales(Optional guardar As Boolean = True, Optional cerrar As Boolean = True, Optional nuevo As Boolean = True, Optional editar As Boolean = True, Optional eliminar As Boolean = True, Optional buscar As Boolean = True, Optional imprimir As Boolean = True)

        Me.ctrToolItemSave.Enabled = guardar
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = cerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible, nuevo, False)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible, editar, False)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible, eliminar, False)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible, buscar, False)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible, imprimir, False)
    End Sub

    Private Sub ctrTabControl_SelectedTabChanged(sender As Object, e As TabStripTabChangedEventArgs) Handles ctrTabControl.SelectedTabChanged
        ' Only the general tab has a focus target, and focus is moved only when the combo is
        ' editable.
        Select Case If(e.NewTab Is Me.ctrTabItemGenerales, 1, 0)
            Case 1
                If Me.ctrValidarSaldo.Enabled Then
                    Me.ctrValidarSaldo.Focus()
                End If
        End Select
    End Sub

    Private Sub ctrText_GotFocus(sender As Object, e As EventArgs) Handles ctrValidarSaldo.GotFocus
        ' The character counter shows only for text box senders. For example, 5 characters with
        ' MaxLength 50 gives "5 de 50". The status bar layout is recalculated only when the
        ' counter's visibility actually changes.
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            If Me.ctrStatusBarCaracteresDisponibles.Visible = False Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub ctrText_LostFocus(sender As Object, e As EventArgs) Handles ctrValidarSaldo.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ValidarSaldo_SelectectedIndexChanged(sender As Object, e As EventArgs) Handles ctrValidarSaldo.SelectedIndexChanged
        ' SomethingChange is read late-bound from the sender. When it is set, the form is marked
        ' modified and saving becomes possible only in Nuevo mode with edit rights.
        If sender.SomethingChange Then
            Me.Modificado = True
            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
            End If
            Me.ChangeNotificación(Constantes.MensajeInformaciónModificada)
            Me.CanSave = Me.CanEdit AndAlso Me.FormularioAcción = FormularioAcciónEnum.Nuevo
            Me.ctrGuardar.Enabled = Me.CanSave
        End If
    End Sub

    Private Sub ctrButtonsBar_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        ' Hidden is read late-bound, so a hidden button's click is ignored.
        If Not sender.Hidden Then
            Select Case True
                Case sender Is Me.ctrGuardar
                    Me.BloquearControles(True)
                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Me.Refresh()

                    ' The selection is copied into the record on the UI thread before the worker
                    ' starts, so UpdateRecord writes the current choice.
                    Me.objRegistro.ValidarSaldo = Me.ctrValidarSaldo.SelectedIndex

                    Dim argumento As New Argumentos With {.Operación = OperacionesEnum.GrabandoInformación}
                    If Me.ctrBackgroundWorker.IsBusy = False Then
                        Me.ctrBackgroundWorker.RunWorkerAsync(argumento)
                    End If
                Case sender Is Me.ctrCancelar
                    Me.DialogResult = DialogResult.Cancel
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no controls. Loading replaces objRegistro with a fresh
    ''' record filled via FillRecord(Nothing), and saving calls UpdateRecord on the existing one.
    ''' Any exception is caught and stored in Argumentos, so the completion handler always gets a
    ''' result to inspect.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Argumentos As Argumentos = CType(e.Argument, Argumentos)

        Try
            Select Case Argumentos.Operación
                Case OperacionesEnum.CargandoInformación
                    Me.objRegistro = New Database.Módulos.Bancos.Configuración.Parámetros.Registro
                    Me.objRegistro.FillRecord(Nothing)

                Case OperacionesEnum.GrabandoInformación
                    Me.objRegistro.UpdateRecord()
            End Select

            Argumentos.OperaciónCorrecta = True
            e.Result = Argumentos
        Catch ex As Exception
            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Argumentos As Argumentos = CType(e.Result, Argumentos)

        ' On success the controls are unlocked and Modificado is cleared before the
        ' operation-specific steps.
        If Argumentos.OperaciónCorrecta Then
            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)
            Select Case Argumentos.Operación
                Case OperacionesEnum.CargandoInformación
                    Me.FormularioAcción = FormularioAcciónEnum.Ver
                    Me.EstablecerFormulario()

                    ' The form first shows the loaded value read-only, then switches to editable
                    ' only if the user may edit and the requested database action is Editar.
                    ' Otherwise it stays in view mode.
                    If Me.CanEdit AndAlso Me.DatabaseAcción = DatabaseAcciónEnum.Editar Then
                        Me.FormularioAcción = FormularioAcciónEnum.Nuevo
                        Me.EstablecerFormulario()
                        Me.Modificado = False
                        Me.ctrValidarSaldo.Focus()
                    End If

                    Me.ChangeNotificación(Constantes.MensajeInformaciónModificada)
                    Me.Cursor = Cursors.Default

                Case OperacionesEnum.GrabandoInformación
                    ' A successful save ends the dialog with Yes.
                    Me.DialogResult = DialogResult.Yes

            End Select

        Else
            ' Both branches restore the controls and cursor so the user can retry, and show the
            ' error in a message box.
            If Argumentos.HasExcepción Then
                ' A MySqlException is passed under its own type to the error display. Any other
                ' exception goes through the general overload.
                If TypeOf Argumentos.Excepción Is MySqlException Then
                    Me.ChangeNotificación(Constantes.MensajeInformaciónModificada)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
                Else
                    Me.ChangeNotificación(Constantes.MensajeInformaciónModificada)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
                End If
            End If
        End If
        ' Runs after both success and failure. An operation of NoDefinida resets the database
        ' action and closes the form.
        Select Case Argumentos.Operación
            Case OperacionesEnum.NoDefinida
                Me.DatabaseAcción = DatabaseAcciónEnum.NoDefinida
                Me.Close()
        End Select
    End Sub

#End Region
End Class
End Namespace
