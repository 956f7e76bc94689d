Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Namespace Formularios.Generales.Configuración
''' <summary>
''' Parámetros generales (GENCFGPAR), escrito desde Parámetros.Designer.vb y sus lectores: los tres
''' interruptores de EstructuraGlobal.Parámetros (ActualizarDNS, BuscarColoniasAutomáticamente,
''' ValidarClavesLada), guardados en el registro de Windows de la empresa de trabajo como los lee
''' Principal, y el renglón de la tabla configuracion (avisos por correo y archivos del sello), en objRegistro.
''' Parámetros.Designer.vb declara los controles sin crearlos: los crea InicializaComponentes.
''' </summary>
Partial Public Class Parámetros

#Region "Constructores"
    ''' <summary>
    ''' InicializaComponentes runs first so that every control field exists before
    ''' InicializaControles is called and before Load reads or fills any of them.
    ''' </summary>
    Public Sub New()
        Me.InicializaComponentes()
        Me.InicializaControles()
    End Sub
#End Region

#Region "Controles"
    ''' <summary>Crea los controles que declara Parámetros.Designer.vb: cuatro pestañas y la barra de botones.</summary>
    Private Sub InicializaComponentes()
        ' The background worker and every TabItem made in Pestaña are built with this container,
        ' which gathers the form's non-visual components.
        Me.components = New System.ComponentModel.Container()
        ' objRegistro is the single configuracion row the form edits: Load fills the controls from
        ' it, and Guardar copies the controls back into it and writes it.
        Me.objRegistro = New Database.Módulos.Comunes.Configuración.Registro
        Me.ctrBackgroundWorker = New Core.Forms.Controles.SpecialBackgroundWorker(Me.components)
        Me.ctrButtonsBar = New DevComponents.DotNetBar.PanelEx With {.Name = "ctrButtonsBar", .Dock = DockStyle.Bottom, .Height = 45}
        ' Save starts disabled and is enabled only by Control_Changed, which Load attaches after
        ' it has filled the controls.
        Me.ctrGuardar = New DevComponents.DotNetBar.ButtonX With {.Name = "ctrGuardar", .Text = "Guardar", .Size = New Size(85, 23), .Location = New Point(370, 11), .Enabled = False}
        Me.ctrCancelar = New DevComponents.DotNetBar.ButtonX With {.Name = "ctrCancelar", .Text = "Cancelar", .Size = New Size(85, 23), .Location = New Point(461, 11)}
        Me.ctrButtonsBar.Controls.AddRange(New Control() {Me.ctrGuardar, Me.ctrCancelar})
        Me.ctrShadowPanel = New Core.Forms.Controles.ShadowPanel With {.Name = "ctrShadowPanel", .Dock = DockStyle.Fill}
        Me.ctrTabControl = New DevComponents.DotNetBar.TabControl With {.Name = "ctrTabControl", .Dock = DockStyle.Fill}
        Me.ctrShadowPanel.Controls.Add(Me.ctrTabControl)

        ' Rows are placed by index through Renglón. Index 2 puts the label at y = 12 + 2*28 = 68
        ' and the control at y = 10 + 2*28 = 66, so each row sits 28 pixels below the one before
        ' it.
        Me.ctrTabControlPanelGenerales = Pestaña(Me.ctrTabItemGenerales, "Generales")
        Me.ctrValidarClavesLada = Renglón(Me.ctrTabControlPanelGenerales, Me.LabelX1, "Validar las claves lada de los teléfonos:", New DevComponents.DotNetBar.Controls.SwitchButton With {.Name = "ctrValidarClavesLada"}, 0)
        Me.ctrBuscarColoniasAutomáticamente = Renglón(Me.ctrTabControlPanelGenerales, Me.LabelX2, "Buscar las colonias al escribir el código postal:", New DevComponents.DotNetBar.Controls.SwitchButton With {.Name = "ctrBuscarColoniasAutomáticamente"}, 1)
        Me.ctrActualizarDNS = Renglón(Me.ctrTabControlPanelGenerales, Me.LabelX16, "Actualizar el DNS al iniciar:", New DevComponents.DotNetBar.Controls.SwitchButton With {.Name = "ctrActualizarDNS"}, 2)

        Me.ctrTabControlPanelAvisos = Pestaña(Me.ctrTabItemAvisos, "Avisos")
        Me.ctrAvisosDesde = Renglón(Me.ctrTabControlPanelAvisos, Me.LabelX5, "Correo del remitente:", New DevComponents.DotNetBar.Controls.TextBoxX With {.Name = "ctrAvisosDesde", .MaxLength = 255}, 0)
        Me.ctrAvisosHost = Renglón(Me.ctrTabControlPanelAvisos, Me.LabelX6, "Servidor SMTP:", New DevComponents.DotNetBar.Controls.TextBoxX With {.Name = "ctrAvisosHost", .MaxLength = 255}, 1)
        ' The port is limited to 0–65535, the range of TCP port numbers.
        Me.ctrAvisosPuerto = Renglón(Me.ctrTabControlPanelAvisos, Me.LabelX7, "Puerto:", New DevComponents.Editors.IntegerInput With {.Name = "ctrAvisosPuerto", .MinValue = 0, .MaxValue = 65535}, 2)
        Me.ctrAvisosSSL = Renglón(Me.ctrTabControlPanelAvisos, Me.LabelX13, "Usar SSL:", New DevComponents.DotNetBar.Controls.SwitchButton With {.Name = "ctrAvisosSSL"}, 3)
        Me.ctrAvisosUsuario = Renglón(Me.ctrTabControlPanelAvisos, Me.LabelX8, "Usuario:", New DevComponents.DotNetBar.Controls.TextBoxX With {.Name = "ctrAvisosUsuario", .MaxLength = 255}, 4)
        Me.ctrAvisosContraseña = Renglón(Me.ctrTabControlPanelAvisos, Me.LabelX9, "Contraseña:", New Core.Forms.Controles.PasswordTextBoxX With {.Name = "ctrAvisosContraseña", .MaxLength = 255}, 5)
        Me.ctrAvisosAsunto = Renglón(Me.ctrTabControlPanelAvisos, Me.LabelX10, "Asunto:", New DevComponents.DotNetBar.Controls.TextBoxX With {.Name = "ctrAvisosAsunto", .MaxLength = 255}, 6)
        ' The test-mail button sits below the seven Avisos rows, numbered 0 to 6. Its y of 7 * 28
        ' + 10 = 206 is the control position that a row with index 7 would get.
        Me.ctrEnviarCorreo = New DevComponents.DotNetBar.ButtonX With {.Name = "ctrEnviarCorreo", .Text = "Enviar correo de prueba", .Size = New Size(160, 23), .Location = New Point(200, 7 * 28 + 10), .Visible = False}
        Me.ctrTabControlPanelAvisos.Controls.Add(Me.ctrEnviarCorreo)
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX

        Me.ctrTabControlPanelPlantillas = Pestaña(Me.ctrTabItemPlantillas, "Plantillas")
        Me.ctrPlantillas = Renglón(Me.ctrTabControlPanelPlantillas, Me.LabelX3, "Plantilla de los avisos:", New Core.Forms.Controles.SpecialComboBoxX With {.Name = "ctrPlantillas"}, 0)
        Me.ctrPlantillasWA = Renglón(Me.ctrTabControlPanelPlantillas, Me.LabelX17, "Plantilla de WhatsApp:", New Core.Forms.Controles.SpecialComboBoxX With {.Name = "ctrPlantillasWA"}, 1)
        Me.ctrEditarPlantilla = New DevComponents.DotNetBar.ButtonX With {.Name = "ctrEditarPlantilla", .Visible = False}
        Me.ctrEditarPlantillaWA = New DevComponents.DotNetBar.ButtonX With {.Name = "ctrEditarPlantillaWA", .Visible = False}
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX : Me.LabelX18 = New DevComponents.DotNetBar.LabelX

        Me.ctrTabControlPanelFE = Pestaña(Me.ctrTabItemFE, "Facturación electrónica")
        ' The certificate and key files are combo boxes, but only their Text is read in Load and
        ' written in Guardar.
        Me.ctrFEArchivoCer = Renglón(Me.ctrTabControlPanelFE, Me.LabelX14, "Archivo del certificado (.cer):", New Core.Forms.Controles.SpecialComboBoxX With {.Name = "ctrFEArchivoCer"}, 0)
        Me.ctrFEArchivoKey = Renglón(Me.ctrTabControlPanelFE, Me.LabelX12, "Archivo de la llave (.key):", New Core.Forms.Controles.SpecialComboBoxX With {.Name = "ctrFEArchivoKey"}, 1)
        Me.ctrFEContraseña = Renglón(Me.ctrTabControlPanelFE, Me.LabelX15, "Contraseña de la llave:", New Core.Forms.Controles.PasswordTextBoxX With {.Name = "ctrFEContraseña", .MaxLength = 255}, 2)

        ' The shadow panel holds the tab control and fills the work area, while the button bar
        ' docks below it on the form itself.
        Me.ctrPanelWorkArea.Controls.Add(Me.ctrShadowPanel)
        Me.Controls.Add(Me.ctrButtonsBar)
        Me.ClientSize = New Size(561, 420)
        Me.Name = "Parámetros"
        Me.Text = "Parámetros generales"
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

    ''' <summary>
    ''' Tab is ByRef so the caller's TabItem field receives the new item while the panel is
    ''' returned. Panel and item are linked both ways, through AttachedControl and TabItem, so the
    ''' tab control can show the panel of the selected tab.
    ''' </summary>
    Private Function Pestaña(ByRef Tab As DevComponents.DotNetBar.TabItem, Texto As String) As DevComponents.DotNetBar.TabControlPanel
        Dim Panel As New DevComponents.DotNetBar.TabControlPanel With {.Dock = DockStyle.Fill}
        Tab = New DevComponents.DotNetBar.TabItem(Me.components) With {.Text = Texto, .AttachedControl = Panel}
        Panel.TabItem = Tab
        Me.ctrTabControl.Controls.Add(Panel)
        Me.ctrTabControl.Tabs.Add(Tab)
        Return Panel
    End Function

    ''' <summary>
    ''' The control is returned as its own type T, so the caller can store it in a typed field
    ''' without a cast. The label is handed back through the ByRef parameter.
    ''' </summary>
    Private Function Renglón(Of T As Control)(Panel As Control, ByRef Etiqueta As DevComponents.DotNetBar.LabelX, Texto As String, Control As T, Línea As Integer) As T
        Etiqueta = New DevComponents.DotNetBar.LabelX With {.Text = Texto, .Location = New Point(12, 12 + Línea * 28), .Size = New Size(260, 20)}
        Control.Location = New Point(280, 10 + Línea * 28)
        Control.Size = New Size(250, 22)
        Panel.Controls.Add(Etiqueta)
        Panel.Controls.Add(Control)
        Return Control
    End Function
#End Region

#Region "Registro de Windows"
    ''' <summary>Llave del registro donde Principal lee ActualizarDNS (la de la empresa de trabajo).</summary>
    Private Shared ReadOnly Property LlaveRegistro As String
        Get
            ' Load reads the three switches from this key and Guardar writes them here. Both build
            ' the path from the same three parts, so the values stay paired.
            Return Core.Aplicación.RegistroWindows.Path + My.Resources.EmpresaDeTrabajoConsecutivoRegEditKey + EstructuraGlobal.DirectorioRegEdit
        End Get
    End Property
#End Region

#Region "Eventos del formulario"
    Private Sub Parámetros_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        ' The work area and the button bar are registered as the controls to lock while the form
        ' is busy.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)
        ' Sin el derecho de editar la pantalla sólo muestra.
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        With EstructuraGlobal.Parámetros
            ' The switches are read from the Windows registry key, not from the database row, each
            ' under its own value name.
            Me.ctrActualizarDNS.Checked = Core.Funciones.Registro.Windows.Leer(LlaveRegistro, My.Resources.ParámetrosListaActualizarList, .ActualizarDNS)
            Me.ctrBuscarColoniasAutomáticamente.Checked = Core.Funciones.Registro.Windows.Leer(LlaveRegistro, Constantes.ParámetroBuscarColoniasAutomáticamente, .BuscarColoniasAutomáticamente)
            Me.ctrValidarClavesLada.Checked = Core.Funciones.Registro.Windows.Leer(LlaveRegistro, Constantes.ParámetroValidarClavesLada, .ValidarClavesLada)
        End With
        ' The mail and seal settings are loaded into objRegistro once, here, and then copied into
        ' the controls.
        Me.objRegistro.FillRecord()
        With Me.objRegistro
            Me.ctrAvisosDesde.Text = .AvisosDesde
            Me.ctrAvisosHost.Text = .AvisosHost
            Me.ctrAvisosPuerto.Value = .AvisosPuerto
            Me.ctrAvisosSSL.Checked = .AvisosSSL
            Me.ctrAvisosUsuario.Text = .AvisosUsuario
            Me.ctrAvisosContraseña.Text = .AvisosContraseña
            Me.ctrAvisosAsunto.Text = .AvisosAsunto
            Me.ctrFEArchivoCer.Text = .FEArchivoCer
            Me.ctrFEArchivoKey.Text = .FEArchivoKey
            Me.ctrFEContraseña.Text = .FEContraseña
        End With
        ' Only the work area is disabled without the edit right. The button bar stays enabled, so
        ' Cancel can still close the form.
        Me.ctrPanelWorkArea.Enabled = Me.CanEdit
        ' The controls above are filled before any change handler is attached, so those writes do
        ' not mark the form as modified.
        Me.Modificado = False
        Me.ctrGuardar.Enabled = False
        ' TextChanged is hooked on all thirteen editable controls. CheckedChanged is added only
        ' for those that are CheckBox instances.
        For Each Control As Control In New Control() {Me.ctrValidarClavesLada, Me.ctrBuscarColoniasAutomáticamente, Me.ctrActualizarDNS, Me.ctrAvisosDesde, Me.ctrAvisosHost, Me.ctrAvisosPuerto, Me.ctrAvisosSSL,
                                                      Me.ctrAvisosUsuario, Me.ctrAvisosContraseña, Me.ctrAvisosAsunto, Me.ctrFEArchivoCer, Me.ctrFEArchivoKey, Me.ctrFEContraseña}
            AddHandler Control.TextChanged, AddressOf Control_Changed
            If TypeOf Control Is CheckBox Then AddHandler DirectCast(Control, CheckBox).CheckedChanged, AddressOf Control_Changed
        Next
        ' The port input is hooked separately through ValueChanged, which is how it reports a new
        ' number.
        AddHandler Me.ctrAvisosPuerto.ValueChanged, AddressOf Control_Changed
        Me.ChangeNotificación(Mensajes.MensajeListo)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Any edit marks the form as modified, but Save is enabled only when the user may edit.
    ''' </summary>
    Private Sub Control_Changed(sender As Object, e As EventArgs)
        Me.Modificado = True
        Me.ctrGuardar.Enabled = Me.CanEdit
    End Sub

    ''' <summary>
    ''' With unsaved changes, closing goes ahead only when the user answers Yes to the not-saved
    ''' prompt. A DialogResult of OK skips the prompt.
    ''' </summary>
    Private Sub Parámetros_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.Modificado AndAlso Me.DialogResult <> DialogResult.OK AndAlso Mensajes.ShowNotSaveMessage(Me).Resultado <> DialogResult.Yes Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Cancel closes the form, and FormClosing may still ask about unsaved changes. Save runs
    ''' Guardar and leaves the form open.
    ''' </summary>
    Private Sub Botón_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        If sender Is Me.ctrCancelar Then Me.Close() : Exit Sub
        Me.Guardar()
    End Sub

    ''' <summary>Graba el renglón de configuracion (sólo las columnas cambiadas) y los tres interruptores en el registro y en EstructuraGlobal.Parámetros.</summary>
    Public Sub Guardar()
        Me.Cursor = Cursors.WaitCursor
        With Me.objRegistro
            ' Addresses, host, user and file names are trimmed. Both passwords and the subject are
            ' stored exactly as typed, including surrounding spaces.
            .AvisosDesde = Me.ctrAvisosDesde.Text.Trim
            .AvisosHost = Me.ctrAvisosHost.Text.Trim
            .AvisosPuerto = Me.ctrAvisosPuerto.Value
            .AvisosSSL = Me.ctrAvisosSSL.Checked
            .AvisosUsuario = Me.ctrAvisosUsuario.Text.Trim
            .AvisosContraseña = Me.ctrAvisosContraseña.Text
            .AvisosAsunto = Me.ctrAvisosAsunto.Text
            .FEArchivoCer = Me.ctrFEArchivoCer.Text.Trim
            .FEArchivoKey = Me.ctrFEArchivoKey.Text.Trim
            .FEContraseña = Me.ctrFEContraseña.Text
        End With
        ' The row is written first. On a MySqlException the error is shown and the method returns
        ' before the registry or EstructuraGlobal are touched, so Modificado stays True and Save
        ' stays enabled for a retry.
        Try
            Me.objRegistro.UpdateRecord()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            Me.Cursor = Cursors.Default
            Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
            Exit Sub
        End Try
        ' The switches are copied to EstructuraGlobal.Parámetros so the running session uses them
        ' at once. They are then written to the registry key so Principal reads them on the next
        ' start.
        With EstructuraGlobal.Parámetros
            .ActualizarDNS = Me.ctrActualizarDNS.Checked
            .BuscarColoniasAutomáticamente = Me.ctrBuscarColoniasAutomáticamente.Checked
            .ValidarClavesLada = Me.ctrValidarClavesLada.Checked
            Core.Funciones.Registro.Windows.Grabar(LlaveRegistro, My.Resources.ParámetrosListaActualizarList, .ActualizarDNS)
            Core.Funciones.Registro.Windows.Grabar(LlaveRegistro, Constantes.ParámetroBuscarColoniasAutomáticamente, .BuscarColoniasAutomáticamente)
            Core.Funciones.Registro.Windows.Grabar(LlaveRegistro, Constantes.ParámetroValidarClavesLada, .ValidarClavesLada)
        End With
        ' Clearing Modificado stops FormClosing from asking about changes that are already saved,
        ' and Save is disabled until the next edit.
        Me.Modificado = False
        Me.ctrGuardar.Enabled = False
        Me.ChangeNotificación(Constantes.MensajeOperaciónCorrecta)
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
End Namespace
