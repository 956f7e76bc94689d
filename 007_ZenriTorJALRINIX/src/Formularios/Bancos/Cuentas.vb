' Bank account catalog form built on CatalogForm: the constructor prepares lookup button icons and
' global settings, Load applies the user's permissions and locks the work area, and Shown picks
' the database action and starts loading data on the background worker. Enter moves focus through
' the fields and F6 opens the lookup for the bank or postal code. Closing is intercepted so that,
' outside search mode, the form goes back to search instead of closing. DatabaseAcción,
' FormularioAcción, Modificado and the Can flags are the state these handlers share.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Bancos
Partial Public Class Cuentas
    Inherits CatalogForm

#Region "Atributos"

    ''' <summary>
    ''' Style color read from ctrCódigo in the constructor; Nothing means the lookup icons keep
    ''' their original colors.
    ''' </summary>
    Private _Color As Object = Nothing

#End Region

#Region "Constructor"

    Public Sub New()

        InitializeComponent()

        ' Runs after InitializeComponent because the controls must exist before they are set up.
        Call InicializaControles()

        ' Icons are scaled to 12x12 before recoloring, so the color change works on the small
        ' image.
        ctrCódigo.ButtonCustom.Image = Imágenes.Resize(My.Resources.Find, 12, 12)
        ctrBanco.ButtonCustom.Image = Imágenes.Resize(My.Resources.Reset, 12, 12)
        ctrCódigoPostal.ButtonCustom.Image = Imágenes.Resize(My.Resources.Reset, 12, 12)

        ' If the style has no such attribute, the recoloring block below is skipped.
        _Color = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrCódigo), cuentas.DeudoresDiversos)

        If _Color IsNot Nothing Then
            ' All three icons use the same two color arguments and the style color, so they end up
            ' tinted alike.
            ctrCódigo.ButtonCustom.Image = Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(_Color, Color), True)
            ctrBanco.ButtonCustom.Image = Imágenes.ChangeColor(ctrBanco.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(_Color, Color), True)
            ctrCódigoPostal.ButtonCustom.Image = Imágenes.ChangeColor(ctrCódigoPostal.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(_Color, Color), True)
        End If

        ' The postal code control takes its user and country from global settings, and it only
        ' validates (and looks up colonies) when that parameter is on.
        ctrCódigoPostal.Usuario = EstructuraGlobal.CódigoPostal.Usuario
        ctrCódigoPostal.País = EstructuraGlobal.CódigoPostal.País
        ctrCódigoPostal.CausesValidation = EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente

        ' Both phone fields check their area codes only when the global parameter asks for it.
        ctrTeléfono1.AutoValidar = EstructuraGlobal.Parámetros.ValidarClavesLada
        ctrTeléfono2.AutoValidar = EstructuraGlobal.Parámetros.ValidarClavesLada

    End Sub

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Load handler that applies permissions and locks the form before the data load that starts on
    ''' Shown.
    ''' </summary>
    Private Sub ConfiguraInicioForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor

        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' A listed parameter denies the action. For example, if the list contains ParámetroEditar,
        ' CanEdit becomes False and the Edit button is disabled.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ctrToolItemNew.Enabled = CanAddNew
        ctrToolItemEdit.Enabled = CanEdit
        ctrToolItemDelete.Enabled = CanDelete

        ' Registering these panels lets BloqueaControles and BloquearControles lock and unlock
        ' them together.
        ControlesABloquear.Add(ctrToolBar)
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrPanelDatos)

        ' Starts in the Ninguno state with controls locked until the data has loaded.
        FormularioAcción = FormularioAcciónEnum.Ninguno
        BloqueaControles()
        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Shown handler that adjusts DatabaseAcción to one the user is allowed to do, then loads data
    ''' in the background.
    ''' </summary>
    Private Sub CargandoDatos(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        Dim arg As Argumentos

        Select Case DatabaseAcción
            ' From Nuevo the order tried is add, edit, delete. With no permissions the action
            ' stays Nuevo.
            Case DatabaseAcciónEnum.Nuevo
                Select Case True
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Guardar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Borrar
                End Select

            Case DatabaseAcciónEnum.Guardar
                ' The action is reset to Nuevo first, so a user with no permission ends in Nuevo
                ' rather than Guardar.
                DatabaseAcción = DatabaseAcciónEnum.Nuevo
                Select Case True
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Guardar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Borrar
                End Select
            Case DatabaseAcciónEnum.Editar
                ' The current action is preferred. For example, with Editar but only delete
                ' rights, the action becomes Borrar.
                DatabaseAcción = DatabaseAcciónEnum.Nuevo
                Select Case True
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Borrar
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Guardar
                End Select
            Case DatabaseAcciónEnum.Borrar
                DatabaseAcción = DatabaseAcciónEnum.Nuevo
                Select Case True
                    Case CanDelete
                        DatabaseAcción = DatabaseAcciónEnum.Borrar
                    Case CanAddNew
                        DatabaseAcción = DatabaseAcciónEnum.Guardar
                    Case CanEdit
                        DatabaseAcción = DatabaseAcciónEnum.Editar
                End Select
            ' Inicializando is left unchanged.
            Case DatabaseAcciónEnum.Inicializando

        End Select

        ' Controls are locked and the progress message is shown before the worker starts; Refresh
        ' makes the message paint right away.
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        arg = New Argumentos With {.Operación = OperacionesEnum.CargandoInformación}

        ' RunWorkerAsync throws if the worker is busy, so the load starts only when it is idle.
        If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(arg)
        End If

    End Sub

    ''' <summary>
    ''' Form-level Enter handling: Enter is swallowed and focus moves to the next control in tab
    ''' order.
    ''' </summary>
    Private Sub ctrCódigoPostal_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then

            e.Handled = True
            Select Case True

                ' Enter does nothing on ctrCódigo.
                Case ActiveControl Is ctrCódigo

                Case ActiveControl Is ctrBanco
                    ProcessTabKey(True)
                Case ActiveControl Is ctrNúmeroCuenta
                    ProcessTabKey(True)
                Case ActiveControl Is ctrCLABE
                    ProcessTabKey(True)
                Case ActiveControl Is ctrSucursal
                    ProcessTabKey(True)
                Case ActiveControl Is ctrSaldoInicial
                    ProcessTabKey(True)
                Case ActiveControl Is ctrCódigoPostal
                    ProcessTabKey(True)
                Case ActiveControl Is ctrCalle
                    ProcessTabKey(True)
                Case ActiveControl Is ctrColonia
                    ProcessTabKey(True)
                Case ActiveControl Is ctrPoblación
                    ProcessTabKey(True)
                Case ActiveControl Is ctrProvSuc
                    ProcessTabKey(True)
                Case ActiveControl Is ctrFax
                    ProcessTabKey(True)
                ' The phone controls are compared through their inner MaskedTextBox, because that
                ' is what actually receives focus.
                Case ActiveControl Is ctrTeléfono1.MaskedTextBox
                    ProcessTabKey(True)
                Case ActiveControl Is ctrTeléfono2.MaskedTextBox
                    ProcessTabKey(True)
                Case ActiveControl Is ctrFolio
                    ProcessTabKey(True)
                ' From the last field, focus goes back to ctrBanco instead of moving on in tab
                ' order.
                Case ActiveControl Is ctrReporte
                    ctrBanco.Focus()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' F6 opens the lookup for the focused bank or postal code field.
    ''' </summary>
    Private Sub ctrCódigoPostal_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case Keys.F6
                e.Handled = True
                ' SuppressKeyPress stops F6 from also producing a KeyPress.
                e.SuppressKeyPress = True
                Select Case True
                    Case ActiveControl Is ctrBanco
                        ctrBanco.PerformButtonCustomClick()
                    Case ActiveControl Is ctrCódigoPostal
                        ' The postal code lookup calls the handler directly, while the bank lookup
                        ' goes through PerformButtonCustomClick.
                        ctrCódigoPostal_ButtonCustomClick(ctrCódigoPostal, EventArgs.Empty)
                End Select

        End Select

    End Sub

    Private Sub ctrFormBancos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is blocked while the background load runs.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True

        Else

            ' In the Nuevo action the form closes without any prompt.
            If DatabaseAcción <> DatabaseAcciónEnum.Nuevo Then
                If Modificado = True Then
                    If FormularioAcción <> FormularioAcciónEnum.Buscar Then
                        ' Answering anything but Yes keeps the unsaved changes open. Yes discards
                        ' them and returns to search mode instead of closing.
                        If Mensajes.ShowNotSaveMessage(Me).Resultado <> DialogResult.Yes Then
                            e.Cancel = True
                        Else
                            If FormularioAcción <> FormularioAcciónEnum.Buscar Then
                                FormularioAcción = FormularioAcciónEnum.Ninguno
                                BloqueaControles()
                                FormularioAcción = FormularioAcciónEnum.Buscar
                                BloqueaControles()
                                ctrCódigo.Focus()
                                e.Cancel = True
                            End If
                        End If
                    End If
                Else
                    ' With no changes, closing from outside search mode only switches to search
                    ' mode. A second close while already in search mode really closes the form.
                    If FormularioAcción <> FormularioAcciónEnum.Buscar Then
                        ' Passing through Ninguno before Buscar resets the lock state before
                        ' search mode is applied.
                        FormularioAcción = FormularioAcciónEnum.Ninguno
                        BloqueaControles()
                        FormularioAcción = FormularioAcciónEnum.Buscar
                        BloqueaControles()
                        ctrCódigo.Focus()
                        e.Cancel = True
                    End If
                End If
            End If
        End If


    End Sub

#End Region

End Class
End Namespace
