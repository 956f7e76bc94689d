' Runs a catalog form on top of the CatalogForm template. The constructor prepares the lookup
' buttons and reads settings from EstructuraGlobal. Load works out which add, edit and delete
' operations the user may perform. Shown picks the starting database mode from those permissions,
' locks the UI and starts the background load. Key handlers move focus on Enter and open lookups
' on F6. FormClosing either blocks the close or steps an editing form back to Select mode before
' the form can really close.
Imports ZenriTor.Core
Imports ZenriTor.Core.Extensiones
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Cadenas
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Bancos
    Partial Public Class Acreedores
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Atributos"


        ''' <summary>
        ''' Holds the style's fore color as an untyped Object; Nothing means the style defines none
        ''' and the icons keep their original colors.
        ''' </summary>
        Dim coloricon = Nothing
        Dim coloriconstr As String = ""

#End Region

#Region "Métodos"
        Sub New()


            ' Llamada necesaria para inicializar el diseñador.
            InitializeComponent()

            ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
            InicializaControles()
            ' Each lookup icon is shrunk to 12x12 first, so the recoloring below works on the
            ' resized image.
            Me.ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
            Me.ctrRubro.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
            Me.ctrCódigoPostal.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
            ' Only ctrCódigo's style is read, and its fore color is then applied to all three
            ' lookup buttons.
            coloricon = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrCódigo), Constantes.ForeColor)

            If coloricon IsNot Nothing Then
                ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), coloricon, True)
                ctrRubro.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrRubro.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), coloricon, True)
                ctrCódigoPostal.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrCódigoPostal.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), coloricon, True)
            End If
            ' The postal code control gets its user and country from global settings before any
            ' lookup can run.
            Me.ctrCódigoPostal.Usuario = EstructuraGlobal.CódigoPostal.Usuario
            Me.ctrCódigoPostal.País = EstructuraGlobal.CódigoPostal.País
            ' WinForms raises Validating on leaving the control only when CausesValidation is
            ' True, so the automatic neighborhood search follows this setting.
            Me.ctrCódigoPostal.CausesValidation = EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente
            Me.ctrTelefonoA.AutoValidar = EstructuraGlobal.Parámetros.ValidarClavesLada
            Me.ctrFAX.AutoValidar = EstructuraGlobal.Parámetros.ValidarClavesLada
        End Sub

        Private Sub Acreedores_Load(sender As Object, e As EventArgs) Handles Me.Load
            Cursor = Cursors.WaitCursor

            'Establecemos las acciones especiales:
            AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

            'Iniciamos los permisos de edición:
            CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
            ' Permissions are inverted: a parameter present in the user's action list denies that
            ' operation. For example, if the list contains ParámetroEditar, CanEdit becomes False
            ' and the Edit button is disabled.
            CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
            CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

            ctrToolItemNew.Enabled = CanAddNew
            ctrToolItemEdit.Enabled = CanEdit
            ctrToolItemDelete.Enabled = CanDelete

            ' These containers are the controls that BloquearControles toggles while the
            ' background load runs.
            ControlesABloquear.Add(ctrToolBar)
            ControlesABloquear.Add(ctrPanelWorkArea)
            ControlesABloquear.Add(ctrSeachPanel)

            ' Setting Unknown before ActualizarFormularioAcción puts the controls in a neutral
            ' state. FormClosing repeats the same Unknown step before switching to Select.
            FormularioAcción = FormularioAcciónEnum.Unknown

            ActualizarFormularioAcción()

            ' Showing and refreshing here paints the form before the Shown handler locks it and
            ' starts loading.
            Me.Show()
            Me.Refresh()
        End Sub

        Private Sub Acreedores_Shown(sender As Object, e As EventArgs) Handles Me.Shown
            ' Keeps the current mode if it is still permitted, otherwise falls to the next
            ' permitted one in a fixed rotation. Example: the mode is Edit, CanEdit is False and
            ' CanDelete is True, so the result is Delete.
            Select Case DatabaseAcción
                Case DatabaseAcciónEnum.None

                    ' From None the priority is Add, Edit, Delete. With no permission at all, the
                    ' mode stays None.
                    Select Case True
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Add
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Edit
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Delete
                    End Select

                Case DatabaseAcciónEnum.Add

                    ' Resetting to None first means the mode ends as None when no permission
                    ' matches, instead of keeping a mode that is no longer allowed.
                    DatabaseAcción = DatabaseAcciónEnum.None

                    Select Case True
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Add
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Edit
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Delete
                    End Select


                Case DatabaseAcciónEnum.Edit

                    DatabaseAcción = DatabaseAcciónEnum.None

                    Select Case True
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Edit
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Delete
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Add
                    End Select

                Case DatabaseAcciónEnum.Delete
                    DatabaseAcción = DatabaseAcciónEnum.None

                    ' A Delete mode falls back to Add before Edit.
                    Select Case True
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Delete
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Add
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Edit
                    End Select
            End Select

            ' The UI is locked and the progress indicator shown before the worker starts, so the
            ' user cannot act on half-loaded data.
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeCargandoInformación)
            Refresh()

            'Lanzamos la consulta de búsqueda
            Dim Argumentos As New Clases.BackgroundWorker.Argumentos With {
                .Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                            }
            ' BackgroundWorker.RunWorkerAsync throws when the worker is already busy. The IsBusy
            ' check skips the load request instead.
            If Not ctrBackGroundWorker.IsBusy Then ctrBackGroundWorker.RunWorkerAsync(Argumentos)
        End Sub

        Private Sub ControlKeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
            ' Enter is consumed and moves focus forward through the fields. From the fax box it
            ' wraps back to ctrRubro, so pressing Enter repeatedly cycles through the form.
            If e.KeyChar = Convert.ToChar(Keys.Enter) Then
                e.Handled = True

                Select Case True
                    ' Enter in ctrCódigo is swallowed without moving focus.
                    Case ActiveControl Is Me.ctrCódigo


                    Case ActiveControl Is Me.ctrRubro
                        ProcessTabKey(True)

                    Case ActiveControl Is Me.ctrFecha
                        ProcessTabKey(True)

                    Case ActiveControl Is Me.ctrNombre
                        ProcessTabKey(True)

                    Case ActiveControl Is Me.ctrContacto
                        ProcessTabKey(True)

                    Case ActiveControl Is Me.ctrDirección
                        ProcessTabKey(True)

                    Case ActiveControl Is Me.ctrCódigoPostal
                        ProcessTabKey(True)

                    Case ActiveControl Is Me.ctrColonia
                        ProcessTabKey(True)

                    Case ActiveControl Is Me.ctrAlcaldíaMunicipio
                        ProcessTabKey(True)

                    Case ActiveControl Is Me.ctrEntidad
                        ProcessTabKey(True)

                    Case ActiveControl Is Me.ctrPaís
                        ProcessTabKey(True)

                    Case ActiveControl Is Me.RepresentanteLegal
                        ProcessTabKey(True)

                    ' Phone and fax are matched through their inner MaskedTextBox, since that is
                    ' the control that actually holds focus.
                    Case ActiveControl Is Me.ctrTelefonoA.MaskedTextBox
                        ProcessTabKey(True)

                    Case ActiveControl Is Me.ctrFAX.MaskedTextBox
                        Me.ctrRubro.Focus()


                End Select
            End If
        End Sub

        Private Sub ControlKeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
            Select Case e.KeyCode
                ' F6 opens the lookup for ctrRubro or ctrCódigoPostal only. Nothing happens in any
                ' other control, including ctrCódigo.
                Case Keys.F6
                    e.Handled = True
                    e.SuppressKeyPress = True

                    Select Case True
                        Case ActiveControl Is Me.ctrRubro
                            Me.ctrRubro.PerformButtonCustomClick()

                        Case ActiveControl Is Me.ctrCódigoPostal
                            ' Calls the postal code button handler directly with empty event
                            ' arguments, the same as clicking the button.
                            ctrCódigoPostal_ButtonCustomClick(Me.ctrCódigoPostal, EventArgs.Empty)

                    End Select
            End Select
        End Sub

        Private Sub GenericForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            ' Closing is refused while the background load is still running.
            If ctrBackGroundWorker.IsBusy Then
                e.Cancel = True
                Exit Sub
            End If

            ' With no database mode the close goes ahead without any prompt.
            If DatabaseAcción <> DatabaseAcciónEnum.None Then

                ' The discard prompt appears only for modified data outside Select mode. Because
                ' AndAlso short-circuits, unmodified forms skip the dialog. Any answer other than
                ' Yes cancels the close.
                If Modificado AndAlso FormularioAcción <> FormularioAcciónEnum.Select AndAlso Módulos.Mensajes.ShowNotSaveMessage(Me, ModificarMensaje, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "", True, Nothing, 0).Resultado <> DialogResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                Else

                    ' Outside Select mode the form is not closed. It is reset to Unknown and then
                    ' Select, focus returns to ctrCódigo, and the close is cancelled. A second
                    ' close from Select mode then actually closes the form.
                    If FormularioAcción <> FormularioAcciónEnum.Select Then
                        'Solo reestablecemos los controles al estado original si el formulario
                        'no será cerrado:
                        FormularioAcción = FormularioAcciónEnum.Unknown
                        ActualizarFormularioAcción()

                        FormularioAcción = FormularioAcciónEnum.Select
                        ActualizarFormularioAcción()
                        Me.ctrCódigo.Focus()

                        e.Cancel = True
                    End If
                End If
            End If
        End Sub
#End Region

    End Class
End Namespace
