' Main-form actions that run when a user picks an item: changing the working branch, switching
' company (which restarts the app), switching the visual style, or launching the application named
' in the item's Tag. The same partial class manages the dashboard panel. It lists reports stored
' under the dashboard module, opens one in a Stimulsoft dashboard viewer, and reloads the list
' after a create, edit or delete. It also keeps the notification strip in step with the
' Notificaciones list, adding one control per unseen Id and updating the counter label.
' LlenaConjuntoDashboard is the single reload point that all dashboard mutations call after
' succeeding.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Metro
Imports ZenriTor.Core.Funciones.Ensamblados
Imports ZenriTor.Core.Funciones.Varias
Imports ZenriTor.JALRINIX.Base.Enumeraciones
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Formularios.Bases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.Búsquedas
Imports ZenriTor.JALRINIX.Módulos.Configuraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.JALRINIX.Módulos.Reportes
Imports ZenriTor.JALRINIX.Controles.Notification
Imports ZenriTor.JALRINIX.Módulos.Accesos

Namespace Formularios

    Partial Public Class Principal
        Inherits ZenriTor.Core.Forms.Templates.ApplicationForm

        'Requerido por el Diseñador de Windows Forms

#Region "INICIO DE APLICACION"

        ''' <summary>
        ''' Dispatches by sender and Tag in a fixed order: the branch button first, then a guard on
        ''' ButtonItem shape, then the company prefix, the style prefix, and finally a generic
        ''' application launch. Each earlier branch exits when it handles the click, so a Tag
        ''' matching the company prefix never reaches the style or launch code.
        ''' </summary>
        Public Sub ctrControles_ItemClick(sender As Object, e As System.EventArgs) Handles ctrInformationBar.ItemClick

            '****************************************************************************************************************
            'CAMBIO DE SUCURSAL
            '****************************************************************************************************************

            If sender Is cmdCambiarSucursal Then

                Dim Sucursal As Database.Módulos.Generales.Sucursales.Registro

                ' The lookup returns a single branch record. When it yields Nothing, the branch
                ' block is skipped and control falls through to the ButtonItem checks below
                ' instead of exiting.
                Sucursal = BuscarRegistro(Me, AplicacionesEnum.GENSUC, Core.Database.Enumeraciones.ModificadoresSqlEnum.Unico, Etiquetas.SucursalDeTrabajo, 0, Etiquetas.Vacía, False)

                If Sucursal IsNot Nothing Then

                    ' Choosing the branch already in use does nothing, but the Exit Sub further
                    ' down still runs, so no other branch of this handler is tried.
                    If Sucursal.Código <> VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código Then

                        ' The user's branch-access parameter grants every branch when it contains
                        ' NP_ALL. Otherwise the comma list below is searched.
                        Dim Acceso As Boolean = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Constantes.AcciónSucursalesDeAcceso).Contains(Constantes.NP_ALL)

                        If Acceso = False Then

                            ' Entries are compared exactly as split, without trimming. For
                            ' example, parameters "01,03" with branch code "03" give access, while
                            ' "01, 03" would not match "03".
                            Dim Empresas() As String = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Constantes.AcciónSucursalesDeAcceso).Split(",")
                            For Each empresa As String In Empresas
                                If empresa = Sucursal.Código Then
                                    Acceso = True
                                    Exit For
                                End If
                            Next

                        End If

                        If Acceso = True Then

                            '----------------------------------------------------------------------
                            'Modifica la sucursal de trabajo
                            '----------------------------------------------------------------------

                            Sucursal.Clonar(VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo)
                            ' The selected record is copied into the global working branch before
                            ' the wait and the refresh, so ActualizaEmpresaYUsuarioDeTrabajo reads
                            ' the new values.
                            Esperar(100)
                            ActualizaEmpresaYUsuarioDeTrabajo()

                        Else

                            Mensajes.Show(Etiquetas.MensajeAdvertenciaUsuarioSinAcceso, Me, _
                                          Etiquetas.MensajeAdvertenciaUsuarioSinAccesoInstrucciones, True)

                        End If

                    End If

                    ' Leaves after any branch choice that returned a record, whether access was
                    ' granted, denied or the branch was unchanged.
                    Exit Sub

                End If

            End If

            ' The casts throw when the sender is not a ButtonItem, and the Catch turns that into a
            ' silent exit. Non-button senders and items whose Tag cannot be read as a string are
            ' therefore ignored.
            Try

                ' Items that own sub-items only open their menu and carry no action of their own.
                If CType(sender, ButtonItem).SubItems.Count > 0 Then
                    Exit Sub
                End If

                If String.IsNullOrEmpty(CType(sender, ButtonItem).Tag) Then
                    Exit Sub
                End If

            Catch exc As Exception
                Exit Sub
            End Try

            '****************************************************************************************************************
            'CAMBIO DE EMPRESA
            '****************************************************************************************************************

            If CType(sender, ButtonItem).Tag.ToString.StartsWith(Etiquetas.EstablecerEmpresaDeTrabajo) Then

                ' Replace removes every occurrence of the prefix, not only the leading one. For
                ' example, a Tag of the prefix followed by "EMP01" stores "EMP01".
                Dim empresa_trabajo As String = CType(sender, ButtonItem).Tag.ToString.Replace(Etiquetas.EstablecerEmpresaDeTrabajo, Etiquetas.Vacía)

                ' The chosen company is written to the Windows registry as the previous company,
                ' so the next start picks it up. The change takes effect only through the restart
                ' below.
                Core.Funciones.Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & Etiquetas.ZenriTorJALRINIX & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, Etiquetas.EmpresaAnterior, empresa_trabajo)

                Mensajes.Show(Etiquetas.MensajeConfirmacionCerrarApp, Me, Etiquetas.MensajeConfirmacionCerrarAppInstrucciones, True)

                ' Modificado is cleared right before Application.Restart, which closes the open
                ' forms and starts a new instance of the program.
                Modificado = False
                Application.Restart()
                Exit Sub

            End If

            '****************************************************************************************************************
            'CAMBIO DE ESTILO (NPESTILO): los estilos que Principal.Inicio lista llevan en el Tag el prefijo y el nombre del
            'archivo; el elegido se guarda en el registro de Windows, de donde Principal.Inicio lo lee al iniciar, y se aplica.
            '****************************************************************************************************************

            If CType(sender, ButtonItem).Tag.ToString.StartsWith(My.Resources.Estilo) Then
                ' The style name is whatever follows the style prefix. For a Tag made of the
                ' prefix plus "Oscuro", this gives "Oscuro", which is then used both as the
                ' registry value and as the XML file name.
                Dim Estilo As String = CType(sender, ButtonItem).Tag.ToString.Substring(My.Resources.Estilo.Length)
                ' This uses a different registry subpath (ZenritorRegistroDirectorio) from the
                ' company switch above, which uses Etiquetas.ZenriTorJALRINIX.
                Core.Funciones.Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & My.Resources.ZenritorRegistroDirectorio & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, My.Resources.XmlUIStyle, Estilo)
                Dim PathEstilo As String = System.IO.Path.Combine(Módulos.Constantes.PathEstilos, Estilo & My.Resources.FileExtensionXml)
                ' The choice is saved even when the XML file is absent. In that case the current
                ' style stays on screen, and only the stored setting changes.
                If System.IO.File.Exists(PathEstilo) Then Core.Forms.ImagenCorporativa.InicializaEstilo(System.IO.File.ReadAllText(PathEstilo))
                ' Gives the style menu radio behaviour: only the clicked item stays checked.
                For Each Item As BaseItem In btnEstilo.SubItems
                    If TypeOf Item Is ButtonItem Then CType(Item, ButtonItem).Checked = Item Is sender
                Next
                Exit Sub
            End If

            '****************************************************************************************************************
            'INICIO DE APLICACION
            '****************************************************************************************************************

            Cursor = Cursors.WaitCursor

            ' Any Tag that matched no prefix is treated as an application identifier and passed to
            ' EjecutaAplicación with no database action, wrapped in the wait cursor and status
            ' messages.
            ChangeNotificación(Constantes.MensajeEsperando)

            Módulos.Aplicaciones.EjecutaAplicación(sender.Tag, , Me, Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna)

            ChangeNotificación(Etiquetas.MensajeListo)

            Cursor = Cursors.Default

        End Sub

#End Region

        Private Sub btnMuestraDashboards_Click(sender As Object, e As EventArgs) Handles btnMuestraDashboards.Click
            ' The button's checked state copies the panel's current visibility, and the same flag
            ' picks between loading and hiding the panel.
            btnMuestraDashboards.Checked = ctrDashboards.Visible

            If ctrDashboards.Visible = True Then
                ctrDashboards.Show()
                ctrDashboards.Refresh()
                ctrPanelWorkArea.Refresh()
                ' DoEvents lets the panel paint before LlenaConjuntoDashboard blocks the UI thread
                ' with its query.
                Application.DoEvents()
                LlenaConjuntoDashboard()
            Else
                ctrDashboards.HideDashboard()
                ' Focus is moved to the customer list when the dashboard is hidden.
                ctrCustomerList.Focus()
            End If
        End Sub

        Private Sub LlenaConjuntoDashboard()

            ' Each flag is True when the dashboard tool's action parameters contain the matching
            ' parameter text. The flags are passed straight to AddNewItem: the first to the
            ' category row, the other two to every report row.
            Dim SinPermisoAgregar As Boolean = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(AplicacionesEnum.TOOLDASH.ToString).Contains(Constantes.ParámetroAgregar)
            Dim SinPermisoEditar As Boolean = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(AplicacionesEnum.TOOLDASH.ToString).Contains(Constantes.ParámetroEditar)
            Dim SinPermisoEliminar As Boolean = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(AplicacionesEnum.TOOLDASH.ToString).Contains(Constantes.ParámetroEliminar)

            ctrDashboards.Refresh()
            ' The panel is cleared before the query, so on failure it is left empty with only the
            ' loading message.
            ctrDashboards.ClearItems()
            ctrDashboards.Mensaje = Etiquetas.MensajeCargandoReportes

            ' Controls stay locked and the progress indicator runs until one of the reset blocks
            ' below undoes them.
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeCargandoInformación)
            Refresh()

            ' Obtiene los registros
            Try
                Dim Registros As New Database.Módulos.Comunes.Reportes.Colección

                ' Only reports whose MÓDULO column equals the dashboard module are loaded, ordered
                ' by name.
                Registros.FillRecords(False, New Core.Database.Parámetros With {.Where = Etiquetas.MÓDULO & " = '" & Constantes.MóduloDashboards & "'", .OrderBy = Etiquetas.Nombre})

                '--------------------------------------------------------------------------------------------------------------
                'Establece las categorias
                '--------------------------------------------------------------------------------------------------------------

                ctrDashboards.AddNewItem(Core.Forms.Controles.DashboardItem.TipoItemEnum.Clasificación, Etiquetas.Dashboard, Nothing, Etiquetas.Vacía, SinPermisoAgregar, False, False, Nothing)

                '--------------------------------------------------------------------------------------------------------------
                'Establece los reportes
                '--------------------------------------------------------------------------------------------------------------

                For Each Registro In Registros
                    ' Each report record is handed to its row, and the open, edit and delete
                    ' handlers below read the record back from sender.Tag.
                    ctrDashboards.AddNewItem(Core.Forms.Controles.DashboardItem.TipoItemEnum.Registro, Registro.Nombre, Registro, ChrW(82), False, SinPermisoEditar, SinPermisoEliminar, Registro.Descripción)
                Next

                '--------------------------------------------------------------------------------------------------------------

                ctrDashboards.Mensaje = Etiquetas.MensajeSeleccioneDashboard

            Catch ex As MySql.Data.MySqlClient.MySqlException
                ' On a failure, the UI reset runs here before the error message, and then runs
                ' again after the Try.
                ChangeNotificación(Etiquetas.MensajeListo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                ' Muestra el mensaje de error
                Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True)
            Catch ex As Exception
                ' Non-MySQL errors get the same reset and message as database errors.
                ChangeNotificación(Etiquetas.MensajeListo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                ' Muestra el mensaje de error
                Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True)
            End Try

            ' The final reset runs on every path, so the successful case also ends unlocked, with
            ' the progress indicator stopped and the cursor restored.
            ChangeNotificación(Etiquetas.MensajeListo)
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Cursor = Cursors.Default

        End Sub

        ''' <summary>
        ''' Opens the dashboard attached to the clicked row. The record is reloaded from the
        ''' database by its Código, so the latest stored definition is shown, not the copy held by
        ''' the row.
        ''' </summary>
        Private Sub ctrDashboards_AbrirItem(sender As Object) Handles baseDatos.AbrirItem

            If sender.Tag IsNot Nothing Then

                Try

                    Dim Reporte As New Database.Módulos.Comunes.Reportes.Registro
                    Dim ReporteStimulsoft As New Stimulsoft.Report.StiReport
                    Dim Parámetros As New Módulos.Aplicaciones.FiltrosReturn

                    Reporte.FillRecord(
                        True,
                        New Core.Database.Parámetros With {.Where = Etiquetas.Código & " = " & sender.Tag.Código}
                        )

                    ' IniciaReporte fills ReporteStimulsoft and the filter result Parámetros. A
                    ' False result ends the handler before anything on screen changes.
                    If Not IniciaReporte(Reporte, Etiquetas.Vacía, Me, Etiquetas.Vacía, False, Etiquetas.Vacía, Nothing, ReporteStimulsoft, Parámetros) Then
                        Exit Sub
                    End If

                    If ReporteStimulsoft IsNot Nothing Then

                        ctrDashboards.Mensaje = Etiquetas.MensajeCargandoReportes

                        Cursor = Cursors.WaitCursor

                        '******************************************************************************************************
                        ctrDashboards.HideDashboard()
                        ' Before loading starts, the clicked row is recorded as the selection and
                        ' the header is set from its description and the chosen date range.
                        ctrDashboards.Seleccionado = sender
                        ctrDashboards.IniciaCarga(sender.Descripción,
                                                  "Dashboard desde: " & Parámetros.FechaInicial & "; Hasta: " & Parámetros.FechaFinal,
                                                  Etiquetas.MensajeCargandoReportes)

                        '******************************************************************************************************

                        Dim StyleApp As Object = ImagenCorporativa.GetEstiloValue(ctrEstiloProvider.GetEstilo(ctrDashboards), "PanelesDeBusqueda")

                        ' A missing or zero style value from the PanelesDeBusqueda setting falls
                        ' back to 10. For example, a panel with no style set renders every
                        ' dashboard page with style 10.
                        If StyleApp Is Nothing OrElse StyleApp = 0 Then
                            StyleApp = 10
                        End If

                        ' The style is applied only to dashboard pages. Ordinary report pages in
                        ' the same report keep their own styling.
                        For Each pag As Stimulsoft.Report.Components.StiPage In ReporteStimulsoft.Pages
                            If pag.IsDashboard Then
                                CType(pag, Stimulsoft.Dashboard.Components.StiDashboard).Style = CInt(StyleApp)
                            End If
                        Next

                        ' The viewer is built around the prepared report and is then handed to the
                        ' panel, which shows it in place of the list.
                        Dim Reportero As New Stimulsoft.Dashboard.Viewer.StiDashboardViewerControl With {.Report = ReporteStimulsoft}

                        Esperar(500)

                        ctrDashboards.Mensaje = Etiquetas.Vacía

                        ctrDashboards.ShowDashboard(Reportero)

                        Cursor = Cursors.Default

                    End If

                Catch ex As MySql.Data.MySqlClient.MySqlException
                    ' Muestra el mensaje de error
                    Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True)
                Catch ex As Exception
                    ' Muestra el mensaje de error
                    Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True)
                End Try

            End If

        End Sub

        ''' <summary>
        ''' The list is rebuilt only when CrearReporte returns a record, so a cancelled or failed
        ''' creation leaves it as it was.
        ''' </summary>
        Private Sub ctrDashboards_CreaItem(sender As Object) Handles baseDatos.CreaItem
            If CrearReporte(Constantes.MóduloDashboards, Me) IsNot Nothing Then
                LlenaConjuntoDashboard()
            End If
        End Sub

        ''' <summary>
        ''' Like the open handler, this reloads the record by Código before editing, and refreshes
        ''' the list only when ModificaReporte returns a result.
        ''' </summary>
        Private Sub ctrDashboards_EditaItem(sender As Object) Handles baseDatos.EditaItem
            Try

                Dim Reporte As New Database.Módulos.Comunes.Reportes.Registro

                Reporte.FillRecord(
                    True,
                    New Core.Database.Parámetros With {.Where = Etiquetas.Código & " = " & sender.Tag.Código}
                    )

                If ModificaReporte(Reporte, Etiquetas.Vacía, Me, Nothing, True) IsNot Nothing Then
                    LlenaConjuntoDashboard()
                End If

            Catch ex As MySql.Data.MySqlClient.MySqlException
                ' Muestra el mensaje de error
                Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True)
            Catch ex As Exception
                ' Muestra el mensaje de error
                Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True)
            End Try
        End Sub

        Private Sub ctrDashboards_EliminaItem(sender As Object) Handles baseDatos.EliminaItem

            ' The row's Tag must hold a report record. Deletion acts on that object directly
            ' without reloading it.
            Dim Reporte As Database.Módulos.Comunes.Reportes.Registro = sender.Tag

            ' Nothing is deleted unless the confirmation returns Yes.
            If Mensajes.ShowEliminarRegistro(Reporte, Me, 0).Resultado = Windows.Forms.DialogResult.Yes Then

                Try
                    Reporte.DeleteRecord()
                Catch ex As MySql.Data.MySqlClient.MySqlException
                    ' Muestra el mensaje de error
                    Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True)
                    ' A failed delete shows the error and returns without reloading, so the list
                    ' still shows the row.
                    Exit Sub
                Catch ex As Exception
                    ' Muestra el mensaje de error
                    Mensajes.ShowErrorMessage(ex, Me, Constantes.MensajeErrorInesperado, True)
                    Exit Sub
                End Try

                ' The list is rebuilt only after a successful delete.
                LlenaConjuntoDashboard()

            End If

        End Sub

        Private Sub btnUI_Click(sender As Object, e As EventArgs)

        End Sub

        Private Sub MenuFondo_PopupOpen(sender As Object, e As PopupOpenEventArgs)

        End Sub

        Private Sub btnTextos_Click(sender As Object, e As EventArgs)

        End Sub

#Region "NOTIFICACIONES"

        ''' <summary>
        ''' Holds the notifications that should be visible. ctrNotificaciones reads it to add
        ''' controls, and Notificacion_Cerrar removes entries from it. It must be assigned before
        ''' ctrNotificaciones runs.
        ''' </summary>
        Dim Notificaciones As List(Of Controles.Notification.NotificationInformation)

        ''' <summary>
        ''' Brings the notification strip up to date with the list. It adds a control for each
        ''' notification whose Id has no control yet, then sets the counter label from the list
        ''' size. It does not remove controls itself; that happens in Notificacion_Cerrar.
        ''' </summary>
        Private Sub ctrNotificaciones()

            For Each vNotificacion As Controles.Notification.NotificationInformation In Notificaciones

                Dim NextMessage As Boolean = False
                ' The typed For Each casts every child of ctrNotifications to Notification, so the
                ' container is expected to hold only notification controls.
                For Each nMessage As Controles.Notification In ctrNotifications.Controls
                    If nMessage.Notificación.Id = vNotificacion.Id Then
                        NextMessage = True
                        Exit For
                    End If
                Next
                If NextMessage Then
                    Continue For
                End If

                ' New controls are styled, hooked to Close and initialised before being added.
                ' Each is docked to the top as it is added.
                Dim nNotification As New Controles.Notification(vNotificacion)

                'Inicializa los controles contenidos 
                ctrEstiloProvider.SetEstilo(nNotification, ImagenCorporativa.TabData)

                nNotification.Visible = True
                AddHandler nNotification.Close, AddressOf Notificacion_Cerrar
                InicializaControl(nNotification)
                ctrNotifications.Controls.Add(nNotification)
                nNotification.Dock = DockStyle.Top

            Next

            ' The text depends on the count. Zero hides the label and lets the bar auto-hide, one
            ' uses the singular text, and three builds the plural text around "3".
            If Notificaciones.Count = 0 Then
                lblNotifications.Visible = False
                ctrNotificationsBar.AutoHide = True
                ctrNotifications.Text = Etiquetas.NoTienesNotificacionesNuevas
            ElseIf Notificaciones.Count = 1 Then
                lblNotifications.Text = Etiquetas.TienesUnaNotifiacionNueva
                lblNotifications.Visible = True
                ctrNotifications.Text = Etiquetas.Vacía
            Else
                lblNotifications.Text = Etiquetas.TienesNotificaciones & CStr(Notificaciones.Count) & Etiquetas.NotificacionesNuevas
                lblNotifications.Visible = True
                ctrNotifications.Text = Etiquetas.Vacía
            End If

            ' The status bar layout is recalculated because the label's visibility and text may
            ' have changed.
            ctrStatusBar.RecalcLayout()

        End Sub

        ''' <summary>
        ''' Handles a notification's Close event. It drops the item from the list and from the
        ''' strip, then reruns ctrNotificaciones so the counter reflects the new total.
        ''' </summary>
        Private Sub Notificacion_Cerrar(sender As Object)
            Notificaciones.Remove(CType(sender, Controles.Notification).Notificación)
            ctrNotifications.Controls.Remove(sender)
            RemoveHandler CType(sender, Controles.Notification).Close, AddressOf Notificacion_Cerrar
            ' Dispose is posted through BeginInvoke, so the control is released after this Close
            ' event call has returned, not while it is still running.
            BeginInvoke(New MethodInvoker(AddressOf CType(sender, Controles.Notification).Dispose))
            ctrNotificaciones()
            ctrPanelWorkArea.Focus()
        End Sub

        Private Sub ctrNotificationsBar_ClickControl(sender As Object, e As EventArgs)

            ' A click pins the bar open by turning off auto-hide. Auto-hide is turned back on only
            ' when ctrNotificaciones finds the list empty.
            If ctrNotificationsBar.AutoHide = True Then
                ctrNotificationsBar.AutoHide = False
            End If

        End Sub

#Region "CIERRE"

        ''' <summary>
        ''' Errors are caught and stored in Argumentos instead of being thrown. This way e.Result is
        ''' always set, and RunWorkerCompleted can read it, since reading Result after an unhandled
        ''' DoWork exception would throw.
        ''' </summary>
        Private Sub ctrBackgroundTerminaSesion_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

            Dim Argumentos As Argumentos = e.Argument

            Try

                Select Case Argumentos.Operación
                End Select

                ' Reaching this line marks the run as successful and returns the same argument
                ' object as the result.
                Argumentos.OperaciónCorrecta = True

                e.Result = Argumentos

            Catch ex As Exception
                Argumentos.Excepción = ex
                Argumentos.HasExcepción = True
                Argumentos.OperaciónCorrecta = False
                e.Result = Argumentos
            End Try

        End Sub

        Private Sub ctrBackgroundTerminaSesion_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

            ' Relies on DoWork having set e.Result to an Argumentos instance on both the success
            ' and the failure paths.
            Dim Argumentos As Argumentos = e.Result

            'Operación correcta
            If Argumentos.OperaciónCorrecta Then

                Select Case Argumentos.Operación
                End Select

            Else

                'Hubo una excepción
                If Argumentos.HasExcepción Then

                    ' Both exception kinds reset the status, progress, lock and cursor. Only MySQL
                    ' exceptions also show an error message.
                    If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                        ChangeNotificación(Etiquetas.MensajeListo)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        Cursor = Cursors.Default
                        ' Muestra el mensaje de error
                        Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True)
                    Else
                        ChangeNotificación(Etiquetas.MensajeListo)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        Cursor = Cursors.Default
                    End If

                End If

            End If

        End Sub

#End Region

#End Region

        'NOTA: El Diseñador de Windows Forms necesita el siguiente procedimiento
        'Se puede modificar usando el Diseñador de Windows Forms.  
        'No lo modifique con el editor de código.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Finally ensures that base disposal runs even if disposing the designer components
            ' throws.
            Try
                ' Designer components are released only on an explicit dispose, not during
                ' finalization.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class

End Namespace
