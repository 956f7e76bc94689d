' Runs the main form's startup in numbered stages and then decides which menu entries the working
' user may see. Inicializar performs one stage per call, chosen by Numero. Stage 1 sets global
' styles, registry parameters, branding and the application menu. Stage 2 validates the license
' and stores its RFC in DirectorioRegEdit, which later registry lookups append to their path.
' Stages 3 to 5 prepare folders, UI styles, the browser emulation, TLS and the report designer,
' and any other number finishes the layout. The access routines first hide both menus, then
' re-show the entries that the user's action parameters and TieneAcceso allow, recursing into
' submenus.
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios
Partial Public Class Principal
    Inherits Core.Forms.Templates.ApplicationForm

#Region "Inicializaciones "

#End Region

#Region "Publics "
    ''' <summary>
    ''' Performs the startup stage selected by Numero after waiting through Esperar(500). Cancelar
    ''' and Mensaje are ByRef outputs: stage 2 sets Cancelar when the license is missing or expired,
    ''' and stage 4 puts a status text in Mensaje for the caller. Registry reads in stage 1 use
    ''' whatever DirectorioRegEdit holds at that moment, while stage 3 uses the RFC key only if
    ''' stage 2 has already run.
    ''' </summary>
    Private Sub Inicializar(ByVal Numero As Integer, ByRef Cancelar As Boolean, ByRef Mensaje As String)
        Core.Funciones.Varias.Esperar(500)
        Select Case Numero
            Case 1
                ' RootNameSpace and NombreAplicación below are built from the same expression:
                ' Marca, a resource separator and Nombre. Stage 3 looks for the help file under
                ' NombreAplicación.
                Core.Aplicación.Ensamblado.RootNameSpace = Core.Aplicación.Ensamblado.Marca & My.Resources.AplicacionesResources.XmlAppsComillaSimple & Core.Aplicación.Ensamblado.Nombre

                With VariablesGlobales.EstructuraGlobal
                    With .AdvTreeEstilos
                        ' Three shared ElementStyle instances, centered (Center), right (Far) and
                        ' left (Near). They are created once here for AdvTree cells to reuse.
                        .AlineaciónNormalCentro = New DevComponents.DotNetBar.ElementStyle With {.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center}
                        .AlineaciónNormalDerecha = New DevComponents.DotNetBar.ElementStyle With {.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far}
                        .AlineaciónNormalIzquierda = New DevComponents.DotNetBar.ElementStyle With {.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near}
                    End With
                    .CadenaDeSeguridad = My.Resources.XmlCadenaCSP
                    With .CódigoPostal
                        .Usuario = My.Resources.UsuarioCodigoPostal
                        .País = My.Resources.PaisCodigoPostal
                    End With
                    .DevComponentsLicenseKey = My.Resources.XmlDevComponentsLicenseKey
                    .MensajesExpandidos = True
                    .NombreAplicación = Core.Aplicación.Ensamblado.Marca & My.Resources.AplicacionesResources.XmlAppsComillaSimple & Core.Aplicación.Ensamblado.Nombre
                    .PAC = New Módulos.Estructuras.PACStruct
                    With .Parámetros
                        ' Both flags are read under RegistroWindows.Path plus the resource
                        ' directory plus DirectorioRegEdit, with True passed as the fallback
                        ' argument, just as the style lookup in stage 3 passes a default name.
                        .BuscarColoniasAutomáticamente = Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & My.Resources.ZenritorRegistroDirectorio & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, My.Resources.XmlBuscarColoniasAutomáticamente, True)
                        .ValidarClavesLada = Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & My.Resources.ZenritorRegistroDirectorio & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, My.Resources.ValidarClavesLada, True)
                        ' Unlike its neighbours, ActualizarDNS is not read from the registry and
                        ' is forced to False on every start.
                        .ActualizarDNS = False
                    End With
                End With

                Core.Forms.ImagenCorporativa.DesktopIcon = My.Resources.Zenritor32
                Core.Forms.ImagenCorporativa.DesktopImage16 = My.Resources.BackgroundDesktop
                Core.Forms.ImagenCorporativa.DesktopImage32 = My.Resources.BackgroundDesktop2
                Core.Aplicación.TítuloFormularios.TítuloFormat = Core.Enumeraciones.TítuloFormatEnum.MarcaVersiónNombre
                Core.Aplicación.Versión.CustomFormat = My.Resources.FormatoNoTextoNoVersionPunto
                Core.Aplicación.VersiónArchivo.CustomFormat = My.Resources.FormatoNoTextoNoVersionPunto
                ' CustomFormat holds the file version, formatted with NumeroPunto, only until the
                ' final stage renders the window title. That stage then resets it to the bare
                ' resource text.
                Core.Aplicación.TítuloFormularios.CustomFormat = My.Resources.AutorFechaDelCodigoFuente & Core.Aplicación.VersiónArchivo.GetVersión(Core.Enumeraciones.VersiónFormatEnum.NumeroPunto)

                ' The application list is filled before the menu is built. The access routines
                ' later look entries up in VariablesGlobales.Aplicaciones by each button's Tag.
                Aplicaciones.FillAplicaciones()
                Me.LlenaMenúAplicaciones()
            Case 2
                VariablesGlobales.EstructuraGlobal.Licencia = GetLicencia(SplashScreen, True)

                ' An empty serial number means no usable license. The stage is cancelled, the form
                ' closes and the application exits.
                If VariablesGlobales.EstructuraGlobal.Licencia.NúmeroDeSerie = My.Resources.CadenaVacia Then
                    Cancelar = True
                    Me.Close()
                    Inicio.ExitApplication()
                Else
                    ' Both sides are cut to short date strings and parsed back, so the time of day
                    ' is dropped. A Vigencia at any hour of the current day is therefore not
                    ' treated as expired.
                    If CDate(VariablesGlobales.EstructuraGlobal.Licencia.Vigencia.ToShortDateString()) < CDate(Now.ToShortDateString()) Then
                        VariablesGlobales.EstructuraGlobal.Licencia = Nothing

                        ' The stale license is cleared, a fresh one is requested from the manager
                        ' and then read again the same way.
                        Licencia.GetLicenciaFromManager()

                        VariablesGlobales.EstructuraGlobal.Licencia = GetLicencia(SplashScreen, True)

                        ' This second check compares the full DateTime values. A renewed license
                        ' whose Vigencia fell earlier today fails here, even though the first
                        ' check would have let it through.
                        If VariablesGlobales.EstructuraGlobal.Licencia.Vigencia < Now Then
                            ' The expiry message includes Contacto.EMailVentas. Exit Sub skips the
                            ' RFC assignment below, so DirectorioRegEdit is left unchanged.
                            Mensajes.Show(My.Resources.SuSistemaNonDueCo & Core.Aplicación.Contacto.EMailVentas & My.Resources.AYPliqueUNocividad, Nothing, My.Resources.SuPeriodoDeUsoHaExpirado, True, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                            Cancelar = True
                            Inicio.ExitApplication()
                            Me.Close()
                            Exit Sub
                        End If
                    End If

                    ' From here on, per-company registry values are read under a subkey named
                    ' after the license RFC. This includes the UI style chosen in stage 3.
                    VariablesGlobales.EstructuraGlobal.DirectorioRegEdit = VariablesGlobales.EstructuraGlobal.Licencia.RFC
                End If
            Case 3
                ' Each working folder is created only when it is missing.
                ' Directory.CreateDirectory also creates any missing parent folders.
                If Not System.IO.Directory.Exists(Módulos.Constantes.PathSellosDigitales) Then
                    System.IO.Directory.CreateDirectory(Módulos.Constantes.PathSellosDigitales)
                End If

                If Not System.IO.Directory.Exists(Módulos.Constantes.PathEstilos) Then
                    System.IO.Directory.CreateDirectory(Módulos.Constantes.PathEstilos)
                End If

                ' Placeholder tokens in PathEmitidas are replaced with text formatted from the
                ' current time, and the shared value is overwritten in place. Every later reader
                ' of PathEmitidas sees the substituted folder, not the template.
                Módulos.Constantes.PathEmitidas = Módulos.Constantes.PathEmitidas.Replace(My.Resources.RFC, Now.ToString(My.Resources.RFCFormat)).Replace(My.Resources.YearFormat, Now.ToString(My.Resources.YYYY))
                If Not System.IO.Directory.Exists(Módulos.Constantes.PathEmitidas) Then
                    System.IO.Directory.CreateDirectory(Módulos.Constantes.PathEmitidas)
                End If

                If Not System.IO.Directory.Exists(Módulos.Constantes.PathRecibidas) Then
                    System.IO.Directory.CreateDirectory(Módulos.Constantes.PathRecibidas)
                End If

                If Not System.IO.Directory.Exists(Módulos.Constantes.PathTemporales) Then
                    System.IO.Directory.CreateDirectory(Módulos.Constantes.PathTemporales)
                End If

                If Not System.IO.Directory.Exists(Módulos.Constantes.PathInterfaces) Then
                    System.IO.Directory.CreateDirectory(Módulos.Constantes.PathInterfaces)
                End If

                If Not System.IO.Directory.Exists(Módulos.Constantes.PathActualizaciones) Then
                    System.IO.Directory.CreateDirectory(Módulos.Constantes.PathActualizaciones)
                End If

                If Not System.IO.Directory.Exists(Módulos.Constantes.PathImagenes) Then
                    System.IO.Directory.CreateDirectory(Módulos.Constantes.PathImagenes)
                End If

                If Not System.IO.Directory.Exists(Módulos.Constantes.PathImagenesPagos) Then
                    System.IO.Directory.CreateDirectory(Módulos.Constantes.PathImagenesPagos)
                End If

                ' The relative path resolves against the process's current directory. ArchivoChm
                ' is assigned only when that file exists.
                If System.IO.File.Exists(VariablesGlobales.EstructuraGlobal.NombreAplicación & My.Resources.FileExtensionChm) Then
                    Core.Aplicación.Ayuda.ArchivoChm = VariablesGlobales.EstructuraGlobal.NombreAplicación & My.Resources.FileExtensionChm
                End If

                ' The embedded default style is written to the styles folder on every start,
                ' replacing any earlier copy. That keeps it available as a file and makes it
                ' appear in the style list built below.
                System.IO.File.WriteAllText(System.IO.Path.Combine(Módulos.Constantes.PathEstilos, My.Resources.ZenritorDefEstiloXml), My.Resources.ZenritorEstilo)

                ' The selected style name comes from the registry under the RFC subkey, defaulting
                ' to the built-in style name, with the XML extension appended.
                Dim PathEstilo As String = System.IO.Path.Combine(Módulos.Constantes.PathEstilos, Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & My.Resources.ZenritorRegistroDirectorio & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, My.Resources.XmlUIStyle, My.Resources.ZenritorDefaultStyleXml) & My.Resources.FileExtensionXml)
                If System.IO.File.Exists(PathEstilo) Then
                    ' If the chosen style file is unreadable, or InicializaEstilo rejects it, the
                    ' embedded default is applied instead. A missing file gets the same fallback.
                    Try
                        Core.Forms.ImagenCorporativa.InicializaEstilo(System.IO.File.ReadAllText(PathEstilo))
                    Catch ex As Exception
                        Core.Forms.ImagenCorporativa.InicializaEstilo(My.Resources.ZenritorEstilo)
                    End Try
                Else
                    Core.Forms.ImagenCorporativa.InicializaEstilo(My.Resources.ZenritorEstilo)
                End If

                ' Builds one btnEstilo submenu entry per XML file in the styles folder. Any
                ' exception while handling a file is swallowed, so a bad file only loses its own
                ' entry and the loop goes on.
                Dim Files As String() = System.IO.Directory.GetFiles(Módulos.Constantes.PathEstilos, My.Resources.Asterisco + My.Resources.FileExtensionXml)
                For Each Path As String In Files
                    Try
                        Dim XML As New Core.Funciones.XML
                        XML.Leer(Path)

                        Dim System_Profile As String = XML.FindFirstAtributo(My.Resources.SystemProfileXmlNodo, XML.FindFirstNodo(My.Resources.XmlUIStyle, Nothing, False)).Valor
                        ' A file whose UIStyle node has no usable profile text is skipped, because
                        ' that text becomes the menu caption.
                        If System_Profile Is Nothing OrElse System_Profile = My.Resources.CadenaVacia Then
                            Continue For
                        End If

                        Dim ButtonItem As New DevComponents.DotNetBar.ButtonItem With {
                            .Text = System_Profile,
                            .Symbol = btnEstilo.Symbol,
                            .SymbolSize = btnEstilo.SymbolSize
                        }
                        ' The Tag joins the resource prefix Estilo with the file name minus its
                        ' extension. The new item copies btnEstilo's symbol and size so it looks
                        ' like its parent.
                        ButtonItem.Tag = My.Resources.Estilo + System.IO.Path.GetFileNameWithoutExtension(Path)
                        ' GetFiles returns paths built from the same folder that PathEstilo was
                        ' combined with. This lets plain string equality mark the current style as
                        ' checked.
                        If Path = PathEstilo Then
                            ButtonItem.Checked = True
                        End If
                        ctrEstiloProvider.SetEstilo(ButtonItem, My.Resources.VisualStudio2012Blue)
                        InicializaControl(ButtonItem)
                        btnEstilo.SubItems.Add(ButtonItem)
                    Catch ex As Exception
                    End Try
                Next
            Case 4
                ' Emulation is changed only while it is still at the default. Mensaje reports one
                ' of three outcomes: updated, no permission to write, or already compatible.
                If Core.Funciones.Emuladores.InternetExplorer.GetEmuladorVersión = Core.Enumeraciones.EmuladorIEVersiónEnum.APredeterminado Then
                    If Core.Funciones.Emuladores.InternetExplorer.SetEmuladorVersión(Core.Enumeraciones.EmuladorIEVersiónEnum.IE11Edge) Then
                        Mensaje = My.Resources.NavegadorCambiosActualizados
                    Else
                        Mensaje = My.Resources.NavegadorSinPermisosEditar
                    End If
                Else
                    Mensaje = My.Resources.NavegadorYaActualizadoCompatible
                End If

                Core.Funciones.Varias.Esperar(500)

                ' This assignment replaces the whole enabled protocol set with TLS 1.2 only. It
                ' affects every ServicePointManager-based connection the process opens afterwards.
                Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
            Case 5
                ' These Stimulsoft settings are process-wide statics, so they apply to every
                ' report viewer and designer opened later.
                Stimulsoft.Base.StiLicense.Key = My.Resources.StiLicenseKey
                Stimulsoft.Report.StiOptions.Appearance.ShowTooltipsHelp = False
                Stimulsoft.Report.StiOptions.Appearance.ShowFormsHelp = False
                Stimulsoft.Report.StiOptions.Appearance.ShowFormsHints = False
                Stimulsoft.Report.StiOptions.Viewer.ShowHyperlinkToolTip = False
                Stimulsoft.Report.StiOptions.Viewer.ShowSuperToolTip = False
                Stimulsoft.Report.StiOptions.Designer.ShowSuperToolTip = False
                Stimulsoft.Report.StiOptions.Designer.ShowEventsTab = True
                Stimulsoft.Report.StiOptions.Designer.CodeTabVisible = True
                Stimulsoft.Report.StiOptions.Designer.ShowEventsTab = True
                Stimulsoft.Report.StiOptions.Designer.DesignerSpecification = Stimulsoft.Base.StiDesignerSpecification.Developer

                ' The designer's main menu keeps New, Save As and dashboard creation, and hides
                ' plain Save, page open and save, Exit, some tools and Help.
                With Stimulsoft.Report.Design.StiMainMenuService.GetService()
                    .ShowFileDashboardNew = True
                    .ShowFileReportNew = True
                    .ShowFileReportSave = False
                    .ShowFilePageSaveAs = False
                    .ShowFileReportSaveAs = True
                    .ShowFilePageOpen = False
                    .ShowFileExit = False
                    .ShowToolsPagesManager = False
                    .ShowToolsDataStore = False
                    .ShowToolsServicesConfigurator = False
                    .ShowHelp = False
                End With
                With Stimulsoft.Report.Design.Toolbars.StiStandardToolbarService.GetService()
                    .ShowReportNew = True
                    .ShowReportOpen = True
                    .ShowReportSave = False
                    .ShowReportPreview = True
                    .ShowDashboardNew = True
                End With

                Stimulsoft.Base.Localization.StiLocalization.Language = My.Resources.es
                Stimulsoft.Base.Localization.StiLocalization.DirectoryLocalization = My.Resources.Localize
                ' The localization file is loaded only if it exists. Otherwise only the language
                ' and directory settings above are in effect.
                If System.IO.File.Exists(My.Resources.Localization) Then
                    Stimulsoft.Base.Localization.StiLocalization.Load(My.Resources.Localization)
                End If

                Stimulsoft.Report.Design.StiDesigner.DontAskSaveReport = True
            Case Else
                ' Sizes are 99% of the working area of the monitor showing the form, rounded to
                ' Integer by the implicit conversion. For example, 1920 * 0.99 = 1900.8 becomes
                ' 1901. This size is what the window restores to, since the state is set to
                ' maximized below.
                Dim Width As Integer = Screen.FromControl(Me).WorkingArea.Width * 0.99
                Dim Height As Integer = Screen.FromControl(Me).WorkingArea.Height * 0.99

                ' The title is rendered while CustomFormat still contains the version.
                ' CustomFormat is then reset, so titles produced later use the shorter text.
                Me.Text = Core.Aplicación.TítuloFormularios.GetTítulo()
                Core.Aplicación.TítuloFormularios.CustomFormat = My.Resources.AutorFechaDelCodigoFuente

                MyBase.InicializaControles()

                Me.ctrInformationBar.Visible = False

                Me.Size = New Size(Width, Height)
                Me.StartPosition = FormStartPosition.CenterScreen
                Me.WindowState = FormWindowState.Maximized

                Me.Refresh()

                ActualizaEmpresaYUsuarioDeTrabajo()

                ' When running under the IDE, the two resource messages are joined into one
                ' notice, each wrapped in the GuionYComilla delimiter, and shown with this form as
                ' owner.
                If Core.Funciones.IDE.EjecutadoEnIDE() Then
                    Dim Mensajes As New List(Of String)
                    Mensajes.Add(My.Resources.ElSoftwareEstaEjecutado)
                    Mensajes.Add(My.Resources.LasAccionesEnPasadasEn)

                    If Mensajes.Count > 0 Then
                        Dim Aviso As String = My.Resources.AVisaVisa
                        For Each Text As String In Mensajes
                            Aviso += My.Resources.GuionYComilla + Text + My.Resources.GuionYComilla
                        Next
                        Global.ZenriTor.JALRINIX.Módulos.Mensajes.Show(Aviso, Me, My.Resources.IDEResources.MensajeCaption, True, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Actualiza los botones pare acceder a los diferentes módulos.
    ''' </summary>
    Overloads Sub UpdateAccesos()
        ' The order matters. ActualizaAccesosAdmin hides both menus and all their items, and
        ' ActualizaAccesosOper then re-shows only what the user may reach.
        ActualizaAccesosAdmin()
        ActualizaAccesosOper()
    End Sub
#End Region

#Region "Privates "

    ''' <summary>
    ''' Also handles Shown. On that event alone, everything stays hidden until UpdateAccesos runs
    ''' the second pass.
    ''' </summary>
    Private Sub ActualizaAccesosAdmin() Handles Me.Shown
        ' The information panel is emptied before it is hidden, so entries from an earlier user or
        ' company do not remain.
        If Me.ctrInformacion.Visible Then
            ctrInformacion.ClearItems()
            Me.ctrInformacion.Visible = False
        End If

        For Each BI As DevComponents.DotNetBar.ButtonItem In Me.btnInformacion.Items
            BI.Visible = False
        Next

        Me.btnInformacion.Visible = False
        Me.btnInformacion.Refresh()

        For Each BI As DevComponents.DotNetBar.ButtonItem In Me.btnAdministración.Items
            BI.Visible = False
        Next

        Me.btnAdministración.Visible = False
        Me.btnAdministración.Refresh()
    End Sub

    Private Sub ActualizaAccesosOper()
        ' VisibleAdmin records whether any item became visible. The parent menu is only ever
        ' switched on here, never off, and relies on ActualizaAccesosAdmin having hidden it first.
        Dim VisibleAdmin As Boolean = False

        For Each BI As DevComponents.DotNetBar.ButtonItem In Me.btnAdministración.Items
            Select Case BI.Tag
                ' The NPABOUT entry is shown without any permission check.
                Case Aplicaciones.AplicacionesEnum.NPABOUT.ToString()
                    BI.Visible = True
                Case Else
                    ' A tagged item stays visible only when the user's action parameters for its
                    ' Tag do not contain ParámetroVer and TieneAcceso returns an object. The
                    ' second check is evaluated only if the first passes.
                    BI.Visible = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(BI.Tag).Contains(Constantes.ParámetroVer)
                    If BI.Visible Then BI.Visible = Aplicaciones.TieneAcceso(BI.Tag) IsNot Nothing
            End Select

            ' The first visible item sets the flag, and later hidden items cannot clear it again.
            If Not VisibleAdmin Then VisibleAdmin = BI.Visible

            ' The recursion goes only into visible items that have submenus. Children of hidden
            ' items keep whatever visibility they had.
            If BI.Visible AndAlso BI.SubItems.Count > 0 Then
                ActualizaModulosOper(BI)
            End If
        Next

        If VisibleAdmin Then
            Me.btnAdministración.Visible = True
        End If

        Me.btnAdministración.Refresh()

        ' The same flag is reused for the information menu, so it must be reset after the
        ' administration menu has been decided.
        VisibleAdmin = False

        For Each BI As DevComponents.DotNetBar.ButtonItem In Me.btnInformacion.Items
            ' NPABOUT and NPESTILO are always shown, and they set VisibleAdmin so the
            ' information menu always appears.
            If BI.Tag = Aplicaciones.AplicacionesEnum.NPABOUT.ToString() Or BI.Tag = Aplicaciones.AplicacionesEnum.NPESTILO.ToString() Then
                BI.Visible = True
                VisibleAdmin = True
            Else
                BI.Visible = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(BI.Tag).Contains(Constantes.ParámetroVer)
                If BI.Visible Then BI.Visible = Aplicaciones.TieneAcceso(BI.Tag) IsNot Nothing

                If Not VisibleAdmin Then VisibleAdmin = BI.Visible

                If BI.Visible AndAlso BI.SubItems.Count > 0 Then
                    ActualizaModulosOper(BI)
                End If
            End If
        Next

        If VisibleAdmin Then
            Me.btnInformacion.Visible = True
        End If

        Me.btnInformacion.Refresh()
    End Sub

    ''' <summary>
    ''' Walks a submenu recursively and applies the same permission rule as the top-level items.
    ''' Untagged entries are shown unconditionally and are still descended into.
    ''' </summary>
    Private Sub ActualizaModulosOper(ByVal BI As DevComponents.DotNetBar.ButtonItem)
        For Each BI_Interno As DevComponents.DotNetBar.ButtonItem In BI.SubItems
            If BI_Interno.Tag IsNot Nothing Then
                Dim Aplicación As Aplicaciones.Aplicación = Nothing
                ' ContainsKey guards the lookup. Tags that are not registered skip the extra
                ' checks below and depend on the permission rule alone.
                If VariablesGlobales.Aplicaciones.ContainsKey(BI_Interno.Tag) Then Aplicación = VariablesGlobales.Aplicaciones(BI_Interno.Tag)

                BI_Interno.Visible = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(BI_Interno.Tag).Contains(Constantes.ParámetroVer)

                If BI_Interno.Visible Then BI_Interno.Visible = Aplicaciones.TieneAcceso(BI_Interno.Tag) IsNot Nothing

                If Aplicación IsNot Nothing Then
                    ' A registered application additionally needs Visible set and either a
                    ' non-empty Formulario, its own submenu, or the TOOLDASH tag. Without one of
                    ' these the entry would open nothing.
                    BI_Interno.Visible = BI_Interno.Visible AndAlso Aplicación.Visible AndAlso (Aplicación.Formulario <> My.Resources.CadenaVacia OrElse BI_Interno.SubItems.Count > 0 OrElse BI_Interno.Tag = Aplicaciones.AplicacionesEnum.TOOLDASH.ToString())

                    ' Under the IDE, entries hidden here are shown anyway, colored by cause: light
                    ' gray when the application is not Visible, red when it has no Formulario, and
                    ' light green when the cause lies elsewhere, such as permissions or
                    ' TieneAcceso.
                    If Core.Funciones.IDE.EjecutadoEnIDE() AndAlso Not BI_Interno.Visible Then
                        If Not Aplicación.Visible Then
                            BI_Interno.ForeColor = Drawing.Color.LightGray
                        Else
                            If Aplicación.Formulario = My.Resources.CadenaVacia Then
                                BI_Interno.ForeColor = Drawing.Color.Red
                            Else
                                BI_Interno.ForeColor = Drawing.Color.LightGreen
                            End If
                        End If
                        BI_Interno.Visible = True
                    End If
                End If
            Else
                BI_Interno.Visible = True
            End If

            ' Nested levels are processed only under entries that ended up visible, including
            ' those forced visible in the IDE.
            If BI_Interno.Visible AndAlso BI_Interno.SubItems.Count > 0 Then
                ActualizaModulosOper(BI_Interno)
            End If
        Next
    End Sub
#End Region

End Class
End Namespace
