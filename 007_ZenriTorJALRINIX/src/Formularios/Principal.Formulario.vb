' Drives the main application window: the startup splash, the choice of company, a login cycle,
' the captions on the information and status bars, startup notices and the final shutdown. Load
' shows a six-task splash dialog. Shown then asks for a company when no database connection exists
' and calls Close, and FormClosing turns that close into a login. On success the login refreshes
' licence data, sets up the order-server area, gathers notices and cancels the close so the window
' stays open. A close with no connection, an application-exit close or a cancelled login stops the
' data server, stores the menu width and exits. Almost all state is shared through
' EstructuraGlobal, which ActualizaEmpresaYUsuarioDeTrabajo rereads to rebuild the captions.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.Metro
Imports ZenriTor.Core
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Controles.Notification

Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Solicitudes
Imports ZenriTor.JALRINIX.Formularios.Especiales
Imports ZenriTor.JALRINIX.LicenciasManager
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios
    Partial Public Class Principal
        Inherits ZenriTor.Core.Forms.Templates.ApplicationForm

        ''' <summary>
        ''' Splash dialog shown modally by Principal_Load; its task events are wired there to the
        ''' handlers at the end of this class.
        ''' </summary>
        Public SplashScreen As New Core.Forms.Templates.SplashScreen
        ''' <summary>
        ''' Checked after each successful login in FormClosing to decide whether the side menu dock
        ''' is shown again.
        ''' </summary>
        Public ShowMenúAndTools As Boolean = True
        ''' <summary>
        ''' Notices collected during the login path of FormClosing. It is cleared at the start of
        ''' every close, so each login builds a fresh list.
        ''' </summary>
        Private ListNotificaciones As New List(Of Controles.Notification.NotificationInformation)

        ''' <summary>
        ''' Rebuilds the title, branch, user, licence and tax-id captions from EstructuraGlobal.
        ''' FormClosing calls it after clearing the user and branch, after a login, and again after
        ''' licence data has been copied into the company. Each caption starts from a resource
        ''' template whose key text is replaced with either a current value or a default.
        ''' </summary>
        Public Sub ActualizaEmpresaYUsuarioDeTrabajo()
            Dim áuxiliar As String

            áuxiliar = My.Resources.ProductAndCopyrightInformationCarruselHeader

            ' Falls back to the product name when there is no company or when both its commercial
            ' and fiscal names are still undefined.
            If EstructuraGlobal.EmpresaDeTrabajo Is Nothing OrElse (
                EstructuraGlobal.EmpresaDeTrabajo.NombreComercial = My.Resources.Cadena_Sin_Definir AndAlso
                EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal = My.Resources.Cadena_Sin_Definir) Then
                ' áuxiliar holds only the header resource at this point, so replacing that text
                ' substitutes the whole caption with the chosen name.
                Me.ctrInformationItemTítulo.Text = áuxiliar.Replace(My.Resources.ProductAndCopyrightInformationCarruselHeader, My.Resources.ProductAndCopyrightInformationNombre)
            Else
                ' The commercial name is preferred. The fiscal name is used only when the
                ' commercial name is undefined but the fiscal one is not.
                If EstructuraGlobal.EmpresaDeTrabajo.NombreComercial <> My.Resources.Cadena_Sin_Definir Then
                    Me.ctrInformationItemTítulo.Text = áuxiliar.Replace(My.Resources.ProductAndCopyrightInformationCarruselHeader, EstructuraGlobal.EmpresaDeTrabajo.NombreComercial)
                Else
                    Me.ctrInformationItemTítulo.Text = áuxiliar.Replace(My.Resources.ProductAndCopyrightInformationCarruselHeader, EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal)
                End If
            End If

            áuxiliar = My.Resources.ProductAndCopyrightInformationProvider
            ' An undefined branch code counts the same as no branch, and the generic provider
            ' template is used. A real branch switches to the branch template and shows its name.
            If EstructuraGlobal.SucursalDeTrabajo Is Nothing OrElse
                EstructuraGlobal.SucursalDeTrabajo.Código = My.Resources.Cadena_Sin_Definir Then
                Me.ctrInformationItemSucursal.Text = áuxiliar.Replace(My.Resources.ProductAndCopyrightInformationProviderKey, My.Resources.ProductAndCopyrightInformationProviderDefaultValue)
            Else
                áuxiliar = My.Resources.ProductAndCopyrightInformationProviderSucursal
                Me.ctrInformationItemSucursal.Text = áuxiliar.Replace(My.Resources.ProductAndCopyrightInformationProviderKey, EstructuraGlobal.SucursalDeTrabajo.Nombre)
            End If

            áuxiliar = My.Resources.ProductAndCopyrightInformationUser
            ' The user caption follows the same rule: a missing user or an undefined user code
            ' gives the default text.
            If EstructuraGlobal.UsuarioDeTrabajo Is Nothing OrElse
                EstructuraGlobal.UsuarioDeTrabajo.Código = My.Resources.Cadena_Sin_Definir Then
                Me.ctrStatusBarArea1.Text = áuxiliar.Replace(My.Resources.ProductAndCopyrightInformationUserKey, My.Resources.ProductAndCopyrightInformationUserDefaultValue)
            Else
                Me.ctrStatusBarArea1.Text = áuxiliar.Replace(My.Resources.ProductAndCopyrightInformationUserKey, EstructuraGlobal.UsuarioDeTrabajo.Nombre)
            End If

            áuxiliar = My.Resources.ProductAndCopyrightInformationLicense
            ' With no licence this label is left unchanged, so it keeps whatever text it showed
            ' before.
            If EstructuraGlobal.Licencia IsNot Nothing Then
                Me.ctrStatusBarArea2.Text = áuxiliar.Replace(My.Resources.ProductAndCopyrightInformationLicenseKey, EstructuraGlobal.Licencia.NúmeroDeSerie)
            End If

            áuxiliar = My.Resources.ProductAndCopyrightInformationFolio

            ' The third area shows the tax id. A missing company or an undefined RFC shows the
            ' product name instead.
            If EstructuraGlobal.EmpresaDeTrabajo Is Nothing OrElse
                EstructuraGlobal.EmpresaDeTrabajo.RFC = My.Resources.Cadena_Sin_Definir Then
                Me.ctrStatusBarArea3.Text = áuxiliar.Replace(My.Resources.ProductAndCopyrightInformationFolioKey, My.Resources.ProductAndCopyrightInformationNombre)
            Else
                ' A company carrying the demonstration RFC shows the RFC held by the licence
                ' rather than its own.
                If EstructuraGlobal.EmpresaDeTrabajo.RFC = Constantes.RFCDemostrativo Then
                    Me.ctrStatusBarArea3.Text = áuxiliar.Replace(My.Resources.ProductAndCopyrightInformationFolioKey, EstructuraGlobal.Licencia.RFC)
                Else
                    Me.ctrStatusBarArea3.Text = áuxiliar.Replace(My.Resources.ProductAndCopyrightInformationFolioKey, EstructuraGlobal.EmpresaDeTrabajo.RFC)
                End If
            End If
            ' All three status areas are forced visible, and both bars recalculate their layout so
            ' their sizes follow the new caption lengths.
            Me.ctrStatusBarArea1.Visible = True
            Me.ctrStatusBarArea2.Visible = True
            Me.ctrStatusBarArea3.Visible = True
            Me.ctrInformationBar.RecalcLayout()
            Me.ctrStatusBar.RecalcLayout()
        End Sub

        ''' <summary>
        ''' Prepares the window before any event runs: the notification and menu docks start hidden,
        ''' a background image is loaded, and the menu width is restored.
        ''' </summary>
        Public Sub New()
            InitializeComponent()

            ' The notification dock is both made invisible and hidden. The login path of
            ' FormClosing shows it again only when there is something to display.
            Me.ctrDockSiteNotifications.Visible = False
            Me.ctrDockSiteNotifications.Hide()
            Me.HideDockSiteMenú()

            Me.ctrPanelWorkArea.Style.BorderSide = eBorderSide.Top Or eBorderSide.Bottom
            ' Uses the first background image path that exists on disk. When neither path exists,
            ' the work area keeps no background image.
            If IO.File.Exists(My.Resources.ImagenFondoRuta) Then
                Me.ctrPanelWorkArea.Style.BackgroundImage = Image.FromFile(My.Resources.ImagenFondoRuta)
            ElseIf IO.File.Exists(My.Resources.ImagenFondoRutaAlterna) Then
                Me.ctrPanelWorkArea.Style.BackgroundImage = Image.FromFile(My.Resources.ImagenFondoRutaAlterna)
            End If

            ' Reads the menu width from the registry subkey built from the application path and
            ' DirectorioRegEdit, with 260 when no value is stored. The exit path of FormClosing
            ' writes the width back under the same key.
            Me.WindowsMenúAndTools.MenuWidth = CInt(Registro.Windows.Leer(Aplicación.RegistroWindows.Path + My.Resources.EmpresaDeTrabajoConsecutivoRegEditKey + EstructuraGlobal.DirectorioRegEdit,
                                                                          My.Resources.ParámetrosListaMenúExpandedList,
                                                                          260))
        End Sub

        ''' <summary>
        ''' Sets up and runs the splash before the window appears. ShowDialog blocks until the
        ''' splash closes, so the controls added to ControlesABloquear afterwards are registered
        ''' only once its tasks are done.
        ''' </summary>
        Private Sub Principal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            Me.SplashScreen.BackgroundImage = My.Resources.SplashScreen
            Me.SplashScreen.Size = My.Resources.SplashScreen.Size
            ' Six tasks match the legends chosen in SplashScreen_EjecutaTarea: numbers 1 to 5 have
            ' their own text and 6 falls to the final Else.
            Me.SplashScreen.TotalTareas = 6

            Aplicación.Versión.CustomFormat = My.Resources.VersiónAplicaciónFormato
            Aplicación.VersiónArchivo.CustomFormat = My.Resources.VersiónAplicaciónFormato
            Me.SplashScreen.Versión = My.Resources.VersiónKey + Aplicación.VersiónArchivo.GetVersión(Core.Enumeraciones.VersiónFormatEnum.Personalizado)
            Me.SplashScreen.ColorProgreso = Drawing.Color.FromArgb(100, 100, 100)
            ' TareaIniciada feeds the legend handler, TareaFinalizada goes to an empty handler,
            ' and EjecutaTarea runs SplashScreen_Inicializar, which performs the startup work
            ' itself.
            AddHandler Me.SplashScreen.TareaIniciada, AddressOf Me.SplashScreen_EjecutaTarea
            AddHandler Me.SplashScreen.TareaFinalizada, AddressOf Me.SplashScreen_TareaFinalizada
            AddHandler Me.SplashScreen.EjecutaTarea, AddressOf Me.SplashScreen_Inicializar
            Me.SplashScreen.ShowDialog()

            Me.ControlesABloquear.Add(Me.ctrInformationBar)
            Me.ControlesABloquear.Add(Me.ctrBoxMenúAndTools)
            Me.ControlesABloquear.Add(Me.ctrDockSiteMenuMovil)
            Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        End Sub

        Private Sub Principal_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
            ' Mono ignores the Close() that the splash's licence refusal makes in Load and still
            ' shows the window (ExitApplication left no licence): the start ends here.
            If VariablesGlobales.EstructuraGlobal.Licencia Is Nothing Then Application.ExitThread() : Return
            ' The status bar is laid out again now that the form has its final size.
            Me.ctrStatusBar.RecalcLayout()

            ' With no database connection, a company must be chosen first. The SeleccionarEmpresa
            ' dialog is expected to set MySqlConexión.
            If VariablesGlobales.EstructuraGlobal.MySqlConexión Is Nothing Then
                Me.ChangeNotificación(Constantes.MensajeEsperandoSelecciónEmpresa)
                Dim objFrmSeleccionarEmpresa As New SeleccionarEmpresa()
                objFrmSeleccionarEmpresa.ShowDialog(Me)
                objFrmSeleccionarEmpresa.Dispose()

                ' A connection made by the dialog shows the information bar and loads the licence
                ' for that company.
                If VariablesGlobales.EstructuraGlobal.MySqlConexión IsNot Nothing Then
                    Me.ctrInformationBar.Visible = True
                    VariablesGlobales.EstructuraGlobal.Licencia = Licencia.GetLicencia(Nothing, True)
                End If
                ' Close is called whether or not a connection was made. With a connection,
                ' FormClosing runs its login path and cancels the close. Without one, FormClosing
                ' falls through to the exit path and the application ends.
                Me.Close()
            End If
        End Sub

        Private Sub Principal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
            ' Escape is swallowed so that the key press is not processed further by the form.
            If e.KeyChar = Convert.ToChar(Keys.Escape) Then e.Handled = True
        End Sub

        Private Sub Principal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            Select Case e.KeyCode
            End Select
        End Sub

        ''' <summary>
        ''' Every close request passes through here and acts as logout and login. With a connection
        ''' and a close reason other than an application-exit call, the user and branch are cleared
        ''' and a new login is asked for. A successful login cancels the close, while a cancelled
        ''' login or a missing connection ends the application.
        ''' </summary>
        Private Sub Principal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
            ' A close is refused outright while the background progress worker is busy.
            If Me.BackgroundProgressBar.IsBusy Then
                e.Cancel = True
                Return
            End If

            ' When the floating menu is open, the first close only clears and hides it and keeps
            ' the window open. A second close continues below.
            If Me.WindowsMenúAndTools.Visible Then
                Me.WindowsMenúAndTools.ClearItems()
                Me.WindowsMenúAndTools.Visible = False
                e.Cancel = True
                Return
            End If

            'Se colocó el cursor como wait en lugar del default, para mostrar que se está realizando el cierre del cliente.
            Me.Cursor = Cursors.WaitCursor
            ' Both the notice list and its controls are emptied, so a later login does not
            ' duplicate notices.
            Me.ListNotificaciones.Clear()
            Me.ctrContainerNotifications.Controls.Clear()

            Call CambiaEstadoCaptura()
            ' The notification dock is hidden and set to auto-hide again. The notice steps below
            ' switch auto-hide off when they add anything.
            Me.ctrDockSiteNotifications.Visible = False
            Me.ctrDockSiteNotifications.AutoHide = True
            Me.ctrDockSiteNotifications.Hide()

            ' The expired-licence path of the splash calls ExitApplication (no licence left) before closing.
            If EstructuraGlobal.Licencia IsNot Nothing AndAlso (EstructuraGlobal.Licencia.EsDemostrativo OrElse EstructuraGlobal.Licencia.Especiales.Contains(Constantes.LicenciaEspeciales_Restaurantes)) Then
                ' For demonstration or restaurant licences, the order data server is stopped
                ' before logout if it is running. A new login restarts it only when its registry
                ' port is configured.
                If Me.objServidorData.Servidor IsNot Nothing AndAlso Me.objServidorData.Servidor.Estatus() Then
                    Me.objServidorData.Detener()
                End If
            End If

            Me.Refresh()
            ' An application-exit call skips the login cycle and goes straight to the exit steps,
            ' as does a missing connection.
            If e.CloseReason <> CloseReason.ApplicationExitCall AndAlso EstructuraGlobal.MySqlConexión IsNot Nothing Then
                With EstructuraGlobal
                    .SucursalDeTrabajo = Nothing
                    ' The initial branch is reset to the undefined value, along with the working
                    ' branch and user.
                    .SucursalDeTrabajoInicial = My.Resources.Cadena_Sin_Definir
                    .UsuarioDeTrabajo = Nothing
                End With

                ' Refreshing now shows the default branch and user captions while the login dialog
                ' is open.
                Me.ActualizaEmpresaYUsuarioDeTrabajo()
                Me.HideDockSiteMenú()

                Me.ChangeNotificación(Constantes.MensajeEsperandoCredenciales)
                Dim objFrmSeguridad As New Seguridad
                ' The Seguridad dialog is expected to set UsuarioDeTrabajo, and SucursalDeTrabajo
                ' with it. A missing user after it closes means the login was cancelled.
                objFrmSeguridad.ShowDialog(Me)
                objFrmSeguridad.Dispose()

                If VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo IsNot Nothing Then
                    ' Licence, DNS and order-server setup runs only for a real branch. A logged-in
                    ' user with an undefined branch still reaches the notices at 777 and keeps the
                    ' window open.
                    If VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo IsNot Nothing AndAlso
                        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código <> My.Resources.Cadena_Sin_Definir Then

                        ' From here on, every registry read and the final write use a subkey named
                        ' after the company RFC. That RFC is taken before the licence RFC is
                        ' copied into the company further down.
                        EstructuraGlobal.DirectorioRegEdit = EstructuraGlobal.EmpresaDeTrabajo.RFC

                        Me.ActualizaEmpresaYUsuarioDeTrabajo()

                        If ShowMenúAndTools = True Then
                            Me.ShowDockSiteMenú()
                        End If

                        Me.ChangeNotificación(My.Resources.MensajeConsultandoDisponibilidadDelSistemaCorresponsal)
                        Me.ChangeNotificación(My.Resources.MensajeConsultandoLicenciaEnLicenciasManager)

                        ' Asks the licence service for a token through a modal dialog before the
                        ' other licence queries run.
                        Dim objFrmConexiónLicenciasManager As New ConexiónLicenciasManager With {.TipoSolicitud = ConexiónLicenciasManager.TipoSolicitudEnum.Token}
                        objFrmConexiónLicenciasManager.ShowDialog(Me)
                        objFrmConexiónLicenciasManager.Dispose()
                        Me.ChangeNotificación(My.Resources.MensajeConsultandoDisponibilidadDelSistemaCorresponsal)

                        Me.ChangeNotificación(My.Resources.MensajeConsultandoLicenciaWhatsApp)
                        ' Each licence query is framed by its own status message, and the status
                        ' then returns to the general availability message.
                        Licencia.GetWhatsAppInformación(EstructuraGlobal.Licencia)
                        Me.ChangeNotificación(My.Resources.MensajeConsultandoDisponibilidadDelSistemaCorresponsal)

                        ' The NuovoPay information is queried only when the licence says that
                        ' feature applies.
                        If Licencia.EsNuovoPay Then
                            Me.ChangeNotificación(My.Resources.MensajeConsultandoLicenciaNuovoPay)
                            Licencia.GetNuovoPayInformación(EstructuraGlobal.Licencia)
                            Me.ChangeNotificación(My.Resources.MensajeConsultandoDisponibilidadDelSistemaCorresponsal)
                        End If

                        ' For non-demonstration licences, the DNS update flag is read from the
                        ' registry subkey, with False when no value is stored. Demonstration
                        ' licences keep whatever value the parameter already held.
                        If Not EstructuraGlobal.Licencia.EsDemostrativo Then
                            EstructuraGlobal.Parámetros.ActualizarDNS = Registro.Windows.Leer(
                                Aplicación.RegistroWindows.Path + My.Resources.EmpresaDeTrabajoConsecutivoRegEditKey + EstructuraGlobal.DirectorioRegEdit,
                                My.Resources.ParámetrosListaActualizarList,
                                False)
                        End If

                        If EstructuraGlobal.Parámetros.ActualizarDNS Then
                            Me.ChangeNotificación(My.Resources.MensajeActualizandoConfiguraciónDNS)
                            Licencia.ActualizaDNS()
                            Me.ChangeNotificación(My.Resources.MensajeConsultandoDisponibilidadDelSistemaCorresponsal)
                        End If

                        ' Licence data overrides the company's fiscal name and RFC, and the branch
                        ' address is then copied field by field from the branch held in the
                        ' licence.
                        If EstructuraGlobal.Licencia IsNot Nothing Then
                            EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal = EstructuraGlobal.Licencia.Empresa
                            EstructuraGlobal.EmpresaDeTrabajo.RFC = EstructuraGlobal.Licencia.RFC
                        End If

                        With EstructuraGlobal.SucursalDeTrabajo.Domicilio
                            .Calle = EstructuraGlobal.Licencia.Sucursal.Domicilio.Calle
                            .NúmeroExterior = EstructuraGlobal.Licencia.Sucursal.Domicilio.NúmeroExterior
                            .NúmeroInterior = EstructuraGlobal.Licencia.Sucursal.Domicilio.NúmeroInterior
                            .Colonia = EstructuraGlobal.Licencia.Sucursal.Domicilio.Colonia
                            .CódigoPostal = EstructuraGlobal.Licencia.Sucursal.Domicilio.CódigoPostal
                            .Ciudad = EstructuraGlobal.Licencia.Sucursal.Domicilio.Ciudad
                            .Municipio = EstructuraGlobal.Licencia.Sucursal.Domicilio.Municipio
                            .Estado = EstructuraGlobal.Licencia.Sucursal.Domicilio.Estado
                            .País = EstructuraGlobal.Licencia.Sucursal.Domicilio.País
                        End With

                        ' Captions are rebuilt so the title and tax id show the values just copied
                        ' from the licence.
                        Me.ActualizaEmpresaYUsuarioDeTrabajo()

                        ' The order server is used for demonstration licences, or for restaurant
                        ' licences that also carry the order-server extra. A stored port of 0, or
                        ' no stored port, keeps it off.
                        If EstructuraGlobal.Licencia.EsDemostrativo OrElse (EstructuraGlobal.Licencia.Especiales.Contains(Constantes.LicenciaEspeciales_Restaurantes) AndAlso
                                                                            EstructuraGlobal.Licencia.Especiales.Contains(Constantes.LicenciaEspeciales_Restaurantes_Servidor_Comandas)) Then
                            If Registro.Windows.Leer(
                                    Aplicación.RegistroWindows.Path + My.Resources.EmpresaDeTrabajoConsecutivoRegEditKey + EstructuraGlobal.DirectorioRegEdit,
                                    My.Resources.ParámetrosPuertoComandasRegEditKey, 0) <> 0 Then

                                Me.ctrItemsWorkAreaComandas.Visible = True
                                Me.ctrItemsToolsComandas.Visible = True

                                ' The work-area control is added to the notification dock only
                                ' once, so repeated logins do not add it twice.
                                If Not Me.ctrDockSiteNotifications.Controls.Contains(Me.ctrItemsWorkAreaComandas.Control) Then
                                    Me.ctrDockSiteNotifications.Controls.Add(Me.ctrItemsWorkAreaComandas.Control)
                                End If

                                Me.ctrDockSiteNotifications.RecalcLayout()

                                ' Starts the order data server, then jumps past the block that
                                ' hides the order items.
                                Me.objServidorData.Inicializar()
                                GoTo 777
                            End If
                        End If

                        ' Reached when the order server does not apply: the order items are
                        ' removed or hidden and the dock layout is recalculated.
                        If Me.ctrDockSiteNotifications.Controls.Contains(Me.ctrItemsToolsComandas) Then
                            Me.ctrDockSiteNotifications.Controls.Remove(Me.ctrItemsToolsComandas)
                        End If
                        Me.ctrItemsWorkAreaComandas.Visible = False
                        Me.ctrItemsToolsComandas.Visible = False
                        Me.ctrDockSiteNotifications.RecalcLayout()

                    End If
777:
                    ' Reached after any successful login, with or without a valid branch.
                    ' Cancelling keeps the main window open for the logged-in user.
                    e.Cancel = True

                    Me.ChangeNotificación(My.Resources.MensajeCargandoAvisosLicencia)

                    ' Internal notices take the negative ids -1 to -4, one per check. Notices from
                    ' the licence manager keep their own ids.
                    Dim objNueuvoAviso As NotificationInformation = Nothing
                    ' A PAC user that is still undefined adds a closable notice and keeps the
                    ' notification dock pinned open.
                    If VariablesGlobales.EstructuraGlobal.PAC.Usuario = My.Resources.Cadena_Sin_Definir Then
                        objNueuvoAviso = New NotificationInformation With {.Id = -1,
                                    .Origen = NotificationInformation.OrigenNotificationEnum.Interna,
                                    .Título = My.Resources.MensajeTítuloNotificationPACNotConfiguration,
                                    .Comentario = My.Resources.MensajeTextoNotificationPACNotConfiguration,
                                    .Closable = True}
                        Me.ListNotificaciones.Add(objNueuvoAviso)
                        Me.ctrDockSiteNotifications.AutoHide = False
                    End If

                    ' DateDiff counts days from the licence expiry date to today, after both are
                    ' cut to their date part. With expiry on the 10th and today the 7th, the
                    ' result is -3 and the notice is shown. On the 11th it is 1 and no notice
                    ' appears.
                    Dim áuxiliar As Integer = DateDiff(DateInterval.Day, CDate(VariablesGlobales.EstructuraGlobal.Licencia.Vigencia.ToShortDateString), CDate(Now.ToShortDateString))
                    ' A licence whose expiry equals the no-date resource never gets this notice.
                    ' Otherwise the window covers expiry today or up to five days ahead.
                    If CDate(VariablesGlobales.EstructuraGlobal.Licencia.Vigencia.ToShortDateString) <> CDate(My.Resources.Cadena_Sin_Fecha) AndAlso áuxiliar >= -5 AndAlso áuxiliar <= 0 Then
                        objNueuvoAviso = New NotificationInformation
                        objNueuvoAviso.Id = -2
                        objNueuvoAviso.Origen = NotificationInformation.OrigenNotificationEnum.Interna
                        objNueuvoAviso.Título = My.Resources.MensajeTítuloLicenciasPorVencer
                        objNueuvoAviso.Comentario = My.Resources.MensajeAviso + VariablesGlobales.EstructuraGlobal.Licencia.Vigencia.ToShortDateString + My.Resources.MensajeTextoLicenciasPorVencer + Aplicación.Contacto.EMailVentas + My.Resources.MensajeTextoLicenciasPorVencerV2
                        objNueuvoAviso.Closable = True
                        Me.ListNotificaciones.Add(objNueuvoAviso)
                        Me.ctrDockSiteNotifications.AutoHide = False
                    End If

                    ' A demonstration licence always gets its own notice.
                    If VariablesGlobales.EstructuraGlobal.Licencia.EsDemostrativo Then
                        objNueuvoAviso = New NotificationInformation With {.Id = -3,
                                    .Origen = NotificationInformation.OrigenNotificationEnum.Interna,
                                    .Título = My.Resources.MensajeTítuloLicenciasDemostrativa,
                                    .Comentario = My.Resources.MensajeTextoLicenciasDemostrativa,
                                    .Closable = True}
                        Me.ListNotificaciones.Add(objNueuvoAviso)
                        Me.ctrDockSiteNotifications.AutoHide = False
                    End If

                    ' A missing e-invoice certificate file, key file or password, any one of them,
                    ' adds the e-invoice notice.
                    If VariablesGlobales.EstructuraGlobal.Configuración.FEArchivoCer = My.Resources.Cadena_Sin_Definir OrElse
                        VariablesGlobales.EstructuraGlobal.Configuración.FEArchivoKey = My.Resources.Cadena_Sin_Definir OrElse
                        VariablesGlobales.EstructuraGlobal.Configuración.FEContraseña = My.Resources.Cadena_Sin_Definir Then

                        objNueuvoAviso = New NotificationInformation With {.Id = -4,
                                    .Origen = NotificationInformation.OrigenNotificationEnum.Interna,
                                    .Título = My.Resources.MensajeFacturaElectrónicaTítulo,
                                    .Comentario = My.Resources.MensajeFacturaElectrónicaTexto,
                                    .Closable = True}
                        Me.ListNotificaciones.Add(objNueuvoAviso)
                        Me.ctrDockSiteNotifications.AutoHide = False
                    End If

                    ' A Nothing result from the licence manager adds no external notices. Each
                    ' returned notice keeps its own title, text and whether it can be closed.
                    Dim avisos As MensajesReturn() = Licencia.GetAvisosFromManager()
                    If avisos IsNot Nothing Then
                        For Each objAviso As MensajesReturn In avisos
                            objNueuvoAviso = New NotificationInformation With {.Id = CInt(objAviso.Id),
                                    .Origen = NotificationInformation.OrigenNotificationEnum.Externa,
                                    .Título = objAviso.Título,
                                    .Comentario = objAviso.Comentario,
                                    .Closable = objAviso.CanClose}
                            Me.ListNotificaciones.Add(objNueuvoAviso)
                            Me.ctrDockSiteNotifications.AutoHide = False
                        Next
                    End If

                    Call CambiaEstadoCaptura()
                    Me.ChangeNotificación(My.Resources.MensajeConsultandoDisponibilidadDelSistemaCorresponsal)

                    ' The dock is shown when there is at least one notice, or when the order
                    ' server applies under the same licence and registry-port rule used above. It
                    ' opens on the information tab.
                    If Me.ListNotificaciones.Count > 0 OrElse
                        (VariablesGlobales.EstructuraGlobal.Licencia.EsDemostrativo OrElse (
                        VariablesGlobales.EstructuraGlobal.Licencia.Especiales.Contains(Constantes.LicenciaEspeciales_Restaurantes) AndAlso
                        VariablesGlobales.EstructuraGlobal.Licencia.Especiales.Contains(Constantes.LicenciaEspeciales_Restaurantes_Servidor_Comandas) AndAlso
                        Registro.Windows.Leer(
                                    Aplicación.RegistroWindows.Path + My.Resources.EmpresaDeTrabajoConsecutivoRegEditKey + EstructuraGlobal.DirectorioRegEdit,
                                    My.Resources.ParámetrosPuertoComandasRegEditKey, 0) <> 0)) Then

                        Me.ctrDockSiteNotifications.SelectedDockContainerItem = Me.ctrDockSiteNotificationsItemInformation
                        Me.ctrDockSiteNotifications.Visible = True
                        Me.ctrDockSiteNotifications.Show()
                    End If

                    ' The cursor is restored before returning with the close cancelled.
                    Me.Cursor = Cursors.Default
                    Return
                End If
            End If

            ' Exit path: any running order data server is stopped, whatever the licence type.
            If Me.objServidorData.Servidor IsNot Nothing AndAlso Me.objServidorData.Servidor.Estatus() Then
                Me.objServidorData.Detener()
            End If

            ' The current menu width is saved under the subkey named by DirectorioRegEdit, so the
            ' next start restores it in the constructor.
            Registro.Windows.Grabar(Aplicación.RegistroWindows.Path + My.Resources.EmpresaDeTrabajoConsecutivoRegEditKey + EstructuraGlobal.DirectorioRegEdit,
                                    My.Resources.ParámetrosListaMenúExpandedList,
                                    Me.WindowsMenúAndTools.MenuWidth)
            Me.ChangeNotificación(My.Resources.MensajeCerrandoAplicación)
            ' A short pause keeps the closing message visible before the application exits.
            Varias.Esperar(200)
            Inicio.ExitApplication()
        End Sub

        ''' <summary>
        ''' Serves TareaIniciada and sets the legend for task Numero.
        ''' </summary>
        Private Sub SplashScreen_EjecutaTarea(Numero As Integer, ByRef Leyenda As String)
            ' Numbers 1 to 5 each have their own legend. The sixth task, and any other number,
            ' gets the system database legend.
            If Numero = 1 Then
                Leyenda = My.Resources.MensajeConsultaDeConfiguracionDeSistema
            ElseIf Numero = 2 Then
                Leyenda = My.Resources.MensajeConsultaDeLicencias
            ElseIf Numero = 3 Then
                Leyenda = My.Resources.MensajeConfiguraciónInicialComponentes
            ElseIf Numero = 4 Then
                Leyenda = My.Resources.MensajeConfiguraciónInicialBaseDeDatosOnePay
            ElseIf Numero = 5 Then
                Leyenda = My.Resources.MensajeConfiguraiónInicialHerramientas
            Else
                Leyenda = My.Resources.MensajeConfiguraciónInicialBaseDeDatosSistema
            End If
        End Sub

        Private Sub SplashScreen_TareaFinalizada(Número As Integer, ByRef Leyenda As String)

        End Sub

    End Class
End Namespace
