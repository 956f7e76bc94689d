Imports DevComponents.DotNetBar

Namespace Formularios
    Partial Public Class Principal

        '{Controles que crea InitializeComponent (Principal.designer.vb)}
        Friend WithEvents manager As DevComponents.DotNetBar.DotNetBarManager
        ''' <summary>
        ''' Designer-created dock sites and bars. Several of these are reached under other names
        ''' through the properties below, so a rename or removal in the designer breaks those
        ''' properties as well.
        ''' </summary>
        Friend WithEvents ctrDockSiteBottom As DevComponents.DotNetBar.DockSite
        Friend WithEvents ctrDockSiteLeft As DevComponents.DotNetBar.DockSite
        Friend WithEvents ctrDockSiteRight As DevComponents.DotNetBar.DockSite
        ''' <summary>
        ''' The right-docked bar that ctrDockSiteNotifications returns. It holds both the
        ''' notifications tab and the order-server tab.
        ''' </summary>
        Friend WithEvents ctrBarraRestParam As DevComponents.DotNetBar.Bar
        ''' <summary>
        ''' The panel that ctrItemsToolsComandas returns.
        ''' </summary>
        Friend WithEvents ctrPanelRestParam As DevComponents.DotNetBar.PanelDockContainer
        ''' <summary>
        ''' The one panel returned by both ctrNotifications and ctrContainerNotifications.
        ''' Notification controls are stacked here, and ctrNotificaciones casts every child to
        ''' Notification.
        ''' </summary>
        Friend WithEvents ctrTabRestParam As DevComponents.DotNetBar.PanelDockContainer
        ''' <summary>
        ''' The notifications tab, returned by ctrDockSiteNotificationsItemInformation.
        ''' </summary>
        Friend WithEvents DockContainerItem3 As DevComponents.DotNetBar.DockContainerItem
        ''' <summary>
        ''' The order-server tab, returned by ctrItemsWorkAreaComandas.
        ''' </summary>
        Friend WithEvents DockContainerItem1 As DevComponents.DotNetBar.DockContainerItem
        Friend WithEvents ctrDockSiteAlertas As DevComponents.DotNetBar.DockSite
        Friend WithEvents ctrDockSiteEstatus As DevComponents.DotNetBar.DockSite
        Friend WithEvents ctrDockSiteAyudas As DevComponents.DotNetBar.DockSite
        Friend WithEvents ctrDockSiteSugerencias As DevComponents.DotNetBar.DockSite
        Friend WithEvents ctrDockSiteTop As DevComponents.DotNetBar.DockSite
        Friend WithEvents ctrTabSistema As DevComponents.DotNetBar.Bar
        Friend WithEvents btnRestaurarConfiguración As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnGuardarTema As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnCascada As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnHorizontal As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVertical As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMosaico As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMinimizarVentanas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMaximizarVentanas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPlantillas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnNuevaPlantilla As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnConfiguraciónDocumentos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnNuevoDocumento As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPresentaciones As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPresentacionesVentanas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPresentacionesLista As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPresentacionesCerrar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSistema As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSistemaAccesos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSistemaUsuarios As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSistemaClientes As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSistemaPerfiles As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSistemaPermisos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSistemaSucursales As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSistemaEmpresas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSistemaBitácora As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSistemaRespaldos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSistemaActualizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSesión As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnCerrarSesión As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnFinalizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúSistema As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnConfiguraciónCatálogos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPreferencias As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnConfiguración As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrBarraMenú As DevComponents.DotNetBar.Bar
        Friend WithEvents btnMenúArchivo As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnArchivoCatálogos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnArchivoConsultar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnArchivoNuevo As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnArchivoAbrir As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnArchivoGuardar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnArchivoBuscar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnArchivoSalir As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúClientes As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnClientesCatálogos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnClientesConsultar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnClientesCatálogosMaximizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnClientesEstados As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnClientesNuevo As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnClientesBuscar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnClientesExportar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnClientesMaximizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnClientesImprimir As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnClientesCerrar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúVentanas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanasCatálogos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanasConsultar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanasCatálogosMaximizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanasCatálogosMinimizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanasNueva As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanasDividir As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanasOrganizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanasMaximizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanasExportar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanasImprimir As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnVentanasCerrar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúPlantillas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPlantillasCatálogos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPlantillasConsultar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPlantillasCatálogosMaximizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPlantillasHistorial As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPlantillasVersiones As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPlantillasNueva As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPlantillasExportar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPlantillasMaximizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPlantillasImprimir As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnPlantillasCerrar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúDocumentos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnDocumentosCatálogos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnDocumentosConsultar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnDocumentosCatálogosMaximizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnDocumentosHistorial As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnDocumentosVersiones As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnDocumentosAbrir As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnDocumentosCrear As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnDocumentosExportar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnDocumentosMaximizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnDocumentosImprimir As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnDocumentosCerrar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúReportes As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnReportesCatálogos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnReportesConsultar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnReportesCatálogosMaximizar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnReportesGenerar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnReportesImprimir As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnReportesCerrar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúHerramientas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnHerramientasCatálogos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnHerramientasConsultar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnHerramientasNueva As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnHerramientasCorreos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnHerramientasImprimir As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnHerramientasCerrar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúServicios As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnServiciosCatálogos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnServiciosConsultar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnServiciosCerrar As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúAyuda As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúOpciones As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúAcerca As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnMenúContextual As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' The background worker, exposed as BackgroundProgressBar.
        ''' </summary>
        Friend WithEvents svcTrabajos As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
        Friend WithEvents btnMenúHoy As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' The single Dashboard instance behind both ctrDashboards and WindowsMenúAndTools. The
        ''' AbrirItem, CreaItem, EditaItem and EliminaItem handlers in Principal.Acciones are wired
        ''' to its events through this WithEvents field.
        ''' </summary>
        Friend WithEvents baseDatos As ZenriTor.Core.Forms.Controles.Dashboard

        '{Controles que nombran Principal.Formulario, .Inicio y .Acciones y que el diseñador no crea}
        Friend WithEvents btnAdministración As New Bar With {.Visible = False, .Dock = DockStyle.Top}
        ''' <summary>
        ''' Starts hidden and, unlike btnAdministración, has no Dock setting. ctrMenúParámetros2
        ''' returns it.
        ''' </summary>
        Friend WithEvents btnInformacion As New Bar With {.Visible = False}
        ''' <summary>
        ''' The style handler in ctrControles_ItemClick loops over this item's SubItems and checks
        ''' only the clicked style, so every style choice must sit directly under it.
        ''' </summary>
        Friend WithEvents btnEstilo As New ButtonItem
        ''' <summary>
        ''' Its Click handler copies ctrDashboards.Visible into Checked rather than toggling it.
        ''' </summary>
        Friend WithEvents btnMuestraDashboards As New ButtonItem
        ''' <summary>
        ''' ctrControles_ItemClick compares the sender to this instance by reference. Only clicks on
        ''' this very object take the branch-change path.
        ''' </summary>
        Friend WithEvents cmdCambiarSucursal As New ButtonItem
        ''' <summary>
        ''' A separate Dashboard instance, not the same object as baseDatos, and it starts hidden.
        ''' </summary>
        Friend WithEvents ctrInformacion As New Core.Forms.Controles.Dashboard With {.Visible = False}
        Friend WithEvents ctrBoxMenúAndTools As New PanelEx
        ''' <summary>
        ''' Hidden at start. Only HideDockSiteMenú and ShowDockSiteMenú change its visibility.
        ''' </summary>
        Friend WithEvents ctrDockSiteMenuMovil As New DockSite With {.Visible = False}
        ''' <summary>
        ''' Receives focus when the dashboard panel is hidden from btnMuestraDashboards_Click.
        ''' </summary>
        Friend WithEvents ctrCustomerList As New PanelEx
        ''' <summary>
        ''' ctrNotificaciones shows it when one or more notifications exist and sets its text from
        ''' the count.
        ''' </summary>
        Friend WithEvents lblNotifications As New LabelItem With {.Visible = False}
        ''' <summary>
        ''' ctrNotificaciones sets AutoHide to True when the list is empty.
        ''' ctrNotificationsBar_ClickControl sets it back to False.
        ''' </summary>
        Friend WithEvents ctrNotificationsBar As New Bar With {.Visible = False}

        ''' <summary>
        ''' Los dos menús de aplicaciones (sus ButtonItems llevan la clave de la aplicación en Tag) que
        ''' Generales/GruposUsuarios lee sin tipo para armar el árbol de permisos: el de administración y el de
        ''' información, los que Principal.Inicio muestra según los permisos (públicos: el enlace tardío sólo ve esos).
        ''' </summary>
        Public ReadOnly Property ctrMenúParámetros As Bar
            Get
                ' Returns the same Bar object that LlenaMenúAplicaciones fills, so late-bound
                ' readers see the items that are currently in it.
                Return Me.btnAdministración
            End Get
        End Property
        ''' <summary>
        ''' The second menu for late-bound readers. It returns btnInformacion, which nothing in this
        ''' class fills.
        ''' </summary>
        Public ReadOnly Property ctrMenúParámetros2 As Bar
            Get
                Return Me.btnInformacion
            End Get
        End Property

        ''' <summary>
        ''' Llena el menú de aplicaciones (btnAdministración) con las registradas en VariablesGlobales.Aplicaciones: una opción
        ''' por clave, con la clave por texto y por Tag, dentro de la aplicación sin formulario de clave más larga que empieza la
        ''' suya (GEN, GENCFG, GENCFGPAR). Principal.Inicio muestra las que el usuario puede ver, Principal.Acciones abre la pulsada y
        ''' Generales/GruposUsuarios arma con ellas su árbol de permisos.
        ''' </summary>
        Private Sub LlenaMenúAplicaciones()
            ' Maps the key of each formless application to its ButtonItem, so that later keys can
            ' be nested under it.
            Dim Carpetas As New Dictionary(Of String, ButtonItem)
            ' Entries are taken in the collection's order. A parent is found only if its key was
            ' seen earlier, so a key that arrives before its prefix key lands at top level.
            For Each App In VariablesGlobales.Aplicaciones
                Dim Opción As New ButtonItem With {.Text = App.Key, .Tag = App.Key}
                ' Among the folder keys that prefix the current key, the longest wins. With GEN
                ' and GENCFG stored, GENCFGPAR matches both and goes under GENCFG. The test is a
                ' plain StartsWith, so GENX would also nest under GEN.
                Dim Padre = Carpetas.Keys.Where(Function(Clave) App.Key.StartsWith(Clave)).OrderByDescending(Function(Clave) Clave.Length).FirstOrDefault()
                ' A top-level option goes into the bar's Items, and a nested one into its folder's
                ' SubItems. ctrControles_ItemClick exits on items that have sub-items, so only
                ' leaves start an application.
                If Padre Is Nothing Then Me.btnAdministración.Items.Add(Opción) Else Carpetas(Padre).SubItems.Add(Opción)
                ' In VB a Nothing Formulario also equals "", so it becomes a folder too. A folder
                ' that gets no children has zero sub-items, and a click on it goes on to
                ' EjecutaAplicación with its key.
                If App.Value.Formulario = "" Then Carpetas(App.Key) = Opción
            Next
            ' The bar is docked at the top but stays hidden because of its initializer. Nothing
            ' here clears Items, so each call appends another full set of options.
            Me.Controls.Add(Me.btnAdministración)
        End Sub

        ''' <summary>
        ''' Menu clicks share the common handler. The sender is never cmdCambiarSucursal here, so
        ''' the branch path is skipped and the Tag is tested for the company and style prefixes
        ''' before it is launched as an application key.
        ''' </summary>
        Private Sub btnAdministración_ItemClick(sender As Object, e As EventArgs) Handles btnAdministración.ItemClick
            ' sender is the clicked ButtonItem. The handler casts it to ButtonItem and reads its
            ' Tag.
            Me.ctrControles_ItemClick(sender, e)
        End Sub

        ''' <summary>El panel de tableros del área de trabajo (baseDatos en el diseñador).</summary>
        Friend ReadOnly Property ctrDashboards As Core.Forms.Controles.Dashboard
            Get
                ' Returns the same instance as WindowsMenúAndTools, so changing the visibility
                ' through either property affects both.
                Return Me.baseDatos
            End Get
        End Property

        ''' <summary>El menú lateral de módulos y herramientas: el mismo Dashboard del área de trabajo.</summary>
        Friend ReadOnly Property WindowsMenúAndTools As Core.Forms.Controles.Dashboard
            Get
                ' Because this is baseDatos, HideDockSiteMenú also hides the dashboard panel that
                ' btnMuestraDashboards_Click later reads.
                Return Me.baseDatos
            End Get
        End Property

        ''' <summary>El proceso en segundo plano del formulario (svcTrabajos en el diseñador).</summary>
        Friend ReadOnly Property BackgroundProgressBar As Core.Forms.Controles.SpecialBackgroundWorker
            Get
                ' The worker surfaced under this name.
                Return Me.svcTrabajos
            End Get
        End Property

        ''' <summary>El servidor de comandas que está en el panel acoplado de restaurantes.</summary>
        Friend ReadOnly Property objServidorData As Controles.RestauranteServidor
            Get
                Return Me.ctrRestauranteServidor
            End Get
        End Property

        ''' <summary>La barra acoplada a la derecha: notificaciones y servidor de comandas.</summary>
        Friend ReadOnly Property ctrDockSiteNotifications As Bar
            Get
                Return Me.ctrBarraRestParam
            End Get
        End Property

        ''' <summary>Pestaña de la barra acoplada con las notificaciones.</summary>
        Friend ReadOnly Property ctrDockSiteNotificationsItemInformation As DockContainerItem
            Get
                Return Me.DockContainerItem3
            End Get
        End Property

        ''' <summary>Panel de la pestaña de notificaciones, donde se apilan los controles Notification.</summary>
        Friend ReadOnly Property ctrNotifications As PanelDockContainer
            Get
                ' Returns the same panel as ctrContainerNotifications. Anything added through
                ' either property is iterated and cast to Notification by ctrNotificaciones, so
                ' only Notification controls may be added.
                Return Me.ctrTabRestParam
            End Get
        End Property

        ''' <summary>
        ''' A second name for the notifications panel, the same object as ctrNotifications.
        ''' </summary>
        Friend ReadOnly Property ctrContainerNotifications As PanelDockContainer
            Get
                ' Same object that ctrNotifications returns.
                Return Me.ctrTabRestParam
            End Get
        End Property

        ''' <summary>Pestaña de la barra acoplada con el servidor de comandas.</summary>
        Friend ReadOnly Property ctrItemsWorkAreaComandas As DockContainerItem
            Get
                Return Me.DockContainerItem1
            End Get
        End Property

        ''' <summary>Panel de la pestaña del servidor de comandas.</summary>
        Friend ReadOnly Property ctrItemsToolsComandas As PanelDockContainer
            Get
                Return Me.ctrPanelRestParam
            End Get
        End Property

        ''' <summary>Oculta el menú lateral de módulos.</summary>
        Private Sub HideDockSiteMenú()
            ' Hides the dock site first, then the panel itself.
            Me.ctrDockSiteMenuMovil.Visible = False
            ' This sets baseDatos.Visible to False, which is the value btnMuestraDashboards_Click
            ' copies into its Checked state.
            Me.WindowsMenúAndTools.Visible = False
        End Sub

        ''' <summary>Muestra el menú lateral de módulos con los accesos del usuario.</summary>
        Private Sub ShowDockSiteMenú()
            ' Only the dock site is made visible. Unlike HideDockSiteMenú, this does not set
            ' WindowsMenúAndTools.Visible.
            Me.ctrDockSiteMenuMovil.Visible = True
            ' Refreshes the user's accesses each time the menu is shown.
            Me.UpdateAccesos()
        End Sub

        ''' <summary>
        ''' Tarea de la pantalla de inicio (evento EjecutaTarea): corre el paso Número de Inicializar; el
        ''' mensaje que deja el paso se muestra en la barra de notificaciones.
        ''' </summary>
        Private Sub SplashScreen_Inicializar(Número As Integer, ByRef Cancelar As Boolean)
            ' Starts empty, so a step that leaves no message does not change the notification bar.
            Dim Mensaje As String = ""
            ' Cancelar is passed ByRef straight through, so whatever the step sets reaches the
            ' splash screen that raised the task.
            Me.Inicializar(Número, Cancelar, Mensaje)
            ' The message is shown only when the step set a non-empty one.
            If Mensaje <> "" Then Me.ChangeNotificación(Mensaje)
        End Sub

        ''' <summary>Pasa la lista de avisos del formulario al panel de notificaciones y lo sincroniza.</summary>
        Private Sub CambiaEstadoCaptura()
            ' Must run before ctrNotificaciones, which loops over Notificaciones and would throw
            ' on a Nothing list.
            Me.Notificaciones = Me.ListNotificaciones
            ' Adds controls for new Ids only, then sets the label, the bar's AutoHide and the
            ' panel text from the count.
            Me.ctrNotificaciones()
        End Sub

    End Class
End Namespace
