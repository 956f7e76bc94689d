' Drives a window that browses and captures bank documents on the shared catalog form template.
' The constructor builds and sizes the window and themes the buttons on its lookup controls. Load
' applies the working user's permissions and prepares the toolbar and lists before a first
' refresh. Shown then locks the window and starts the background worker that loads the data. Enter
' and F6 act as shortcuts, and a close request steps back through the form's modes rather than
' closing it.
Imports ZenriTor.Core.Forms.Templates
Namespace Formularios.Bancos
Partial Public Class Documentos
    Inherits Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in this class receive the record's and
    ''' configuration objects' events; assigning a new instance moves the subscription to it.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Bancos.Documentos.Registro
    Dim WithEvents objConfiguraciónBancos As Database.Módulos.Bancos.Configuración.Parámetros.Registro
    Dim WithEvents objConfiguraciónMovimientos As Database.Módulos.Bancos.Configuración.Movimientos.Colección

    Dim lngTipoImpresión As Integer = 2
    ''' <summary>
    ''' Holds the style provider's watermark attribute for the folio control; Nothing means the
    ''' button images keep their plain resized look.
    ''' </summary>
    Dim lngTipoMarcaAgua As Object = Nothing
    Dim blnCambiosEnAplicaciones As Boolean = False

    Public Sub New()

        ' InitializeComponent must run first because UneControles, InicializaControles and the
        ' image code below all reference the designer's controls.
        Call Me.InitializeComponent()
        UneControles()
        Call Me.InicializaControles()

        ' Width is 60% of the working area of the screen showing the main form, converted to
        ' Integer, so 1920 pixels gives 1152; the designer height is kept.
        Me.Size = New Size(Screen.FromControl(My.Forms.Principal).WorkingArea.Width * 0.6, Me.Height)
        Me.StartPosition = FormStartPosition.CenterScreen

        'Asignación de imágenes
        Me.ctrFolio.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        Me.ctrContacto.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Agregar, 12, 12)
        Me.ctrContacto.ButtonCustom2.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        Me.ctrFolioInterno.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)

        'Obtener el color del estilo del provider
        Me.lngTipoMarcaAgua = Me.GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrFolio), ClavesEstilosProvider.MarcaAgua)
        ' Recoloring works on the already resized 12x12 images, and is skipped when the provider
        ' has no watermark attribute for the folio.
        If Me.lngTipoMarcaAgua IsNot Nothing Then
            Me.ctrFolio.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrFolio.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.lngTipoMarcaAgua, True)
            Me.ctrContacto.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrContacto.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.lngTipoMarcaAgua, True)
            Me.ctrContacto.ButtonCustom2.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrContacto.ButtonCustom2.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.lngTipoMarcaAgua, True)
            Me.ctrFolioInterno.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrFolioInterno.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.lngTipoMarcaAgua, True)
        End If
    End Sub

    Private Sub Documentos_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor

        'Asignamos las acciones especiales posibles para esta ventana
        Me.AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        'Verificar más acceso con los parámetros
        Me.CanAddNew = (Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroAgregar) = False)
        Me.CanEdit = (Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroEditar) = False)
        Me.CanDelete = (Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroEliminar) = False)

        'Establecemos los componentes a deshabilitar para el modo de inserción o edición
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrPanelTiposDocumentos)

        'Asignamos manualmente los atributos que requerimos
        Me.ctrToolItemNew.OptionGroup = ConstantesComunes.AtributosFormulario.Grupo
        Me.ctrToolItemEdit.OptionGroup = ConstantesComunes.AtributosFormulario.Grupo
        Me.ctrToolItemDelete.OptionGroup = ConstantesComunes.AtributosFormulario.Grupo
        Me.ctrToolItemNew.Checked = False
        Me.ctrToolItemEdit.Checked = False
        Me.ctrToolItemDelete.Checked = False
        Me.ctrToolItemDelete.Text = ConstantesComunes.AtributosFormulario.Texto

        'Establecer altura del grid dinámico
        Me.ctrGridSinCFDI.Height = ((Me.ctrPanelSinCFDI.Height - Me.ctrGridSinCFDI.Top) - 30)

        'Agregar los tipos de beneficiario
        Me.ctrTipoBeneficiario.Items.Add(Constantes.TipoBeneficiarioProveedorTexto)
        Me.ctrTipoBeneficiario.Items.Add(Constantes.TipoBeneficiarioAcreedorTexto)
        Me.ctrTipoBeneficiario.Items.Add(Constantes.TipoBeneficiarioRecursosHumanosTexto)
        ' Index 0 selects the supplier text, the first of the three items added in that order.
        Me.ctrTipoBeneficiario.SelectedIndex = 0

        'Definimos el modo de los formularios
        Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Normal

        'Cargamos la información de la ventana
        Call Me.RefreshWindow()

        'Mostramos la pantalla
        Me.Show()
        Me.Refresh() 'Forzamos a refrescar todos los contrles

    End Sub
    Private Sub Documentos_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        'Bloqueamos la ventana
        Me.BloquearControles(True)

        'Mostramos el progreso
        Me.ChangeProgresoControl(True, True)

        Me.ChangeNotificación(JALRINIX.Módulos.Constantes.MensajeCargandoInformación)

        'Forzamos a refrescar todos los contrles
        Me.Refresh()

        Dim objArgErrores As New JALRINIX.Clases.BackgroundWorker.Argumentos With {.Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

        ' RunWorkerAsync throws if the worker is already busy, so the load is only started when it
        ' is idle.
        If objBackgroundWorker.IsBusy = False Then
            objBackgroundWorker.RunWorkerAsync(objArgErrores)
        End If
    End Sub

    Private Sub ctrControles_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is swallowed on every control, but only the listed ones act on it; elsewhere it
        ' does nothing.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            Select Case True
                ' Enter on the bank account opens a new record and moves straight to its folio.
                Case Me.ActiveControl Is Me.ctrCuentaBancaria
                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.AgregarRegistro
                    Call Me.RefreshWindow()
                    Me.ctrFolio.Focus()
                Case Me.ActiveControl Is Me.ctrFolio
                    ' Moves forward to the next control in tab order, as Tab would.
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrCuentaContable
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrContacto
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrFormaPago
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrTipoBeneficiario
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrPoliza
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrFolioInterno
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrNumeroCuenta
                    Me.ProcessTabKey(True)
            End Select

        End If
    End Sub
    Private Sub ctrControles_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                ' Suppressing the key press keeps F6 from also reaching KeyPress handlers.
                e.SuppressKeyPress = True

                If Me.ActiveControl Is Me.ctrFolio Then
                    ' The folio's first custom button asks for the next folio and the contact's
                    ' adds one, so both lookups are their second.
                    Me.ctrFolio.PerformButtonCustom2Click()
                ElseIf Me.ActiveControl Is Me.ctrContacto Then
                    Me.ctrContacto.PerformButtonCustom2Click()
                ElseIf Me.ActiveControl Is Me.ctrNumeroCuenta AndAlso Me.ctrCargarCFDI.Visible Then
                    Me.ctrCargarCFDI.PerformClick()
                ElseIf Me.ActiveControl Is Me.ctrFolioInterno Then
                    ' Unlike the folio, the internal folio's lookup is its first custom button.
                    Me.ctrFolioInterno.PerformButtonCustomClick()
                End If
        End Select
    End Sub

    Private Sub Documentos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        'No permtir salir si aún está corriendo el background
        If objBackgroundWorker.IsBusy = True Then
            e.Cancel = True
            Exit Sub
        End If

        ' Closing acts as a step back and is cancelled in every listed mode; only other modes
        ' close the window. From ConsultaEspecial, one close returns to AgregarRegistro, a second
        ' to Consulta, and a third then closes.
        Select Case Me.FormularioAcción
            Case CatalogForm.FormularioAcciónEnum.Cancelar
                'Mandamos a modo consulta
                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.ConsultaEspecial
                Me.RefreshWindow()

                'Cancelamos el cerrar la ventana
                Me.ctrContacto.Focus()
                e.Cancel = True

            Case CatalogForm.FormularioAcciónEnum.AgregarRegistro
                'Mandamos a modo consulta
                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Consulta
                Me.RefreshWindow()

                'Cancelamos el cerrar la ventana
                Me.ctrCuentaBancaria.Focus()
                e.Cancel = True

            Case CatalogForm.FormularioAcciónEnum.ConsultaEspecial
                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.AgregarRegistro
                Me.RefreshWindow()

                'Cancelamos el cerrar la ventana
                Me.ctrFolio.Focus()
                e.Cancel = True

            Case CatalogForm.FormularioAcciónEnum.EditarRegistro
                'Tratamiento especial
                Dim objMessage As Core.Forms.Mensaje.MensajeResultStruct = JALRINIX.Módulos.Mensajes.ShowNotSaveMessage(Me, JALRINIX.Módulos.Constantes.MensajeSalvarCambios, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False)
                If objMessage.Resultado = DialogResult.Yes Then
                    'Mandamos a modo consulta
                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.ConsultaEspecial
                    Me.RefreshWindow()

                    'Cancelamos el cerrar la ventana
                    Me.ctrContacto.Focus()
                    e.Cancel = True
                Else
                    e.Cancel = True
                End If
        End Select

    End Sub

End Class
End Namespace
