' Implements a dialog with two service utilities: registering the company as a client and getting
' a report of UUIDs. Shown fills a list with the two options, and the selected index drives the
' description text, the call made on the worker thread, and how the result is shown. Aceptar,
' Enter or a double-click on the list starts a BackgroundWorker that carries a shared Argumentos
' object. The completion handler reads that object back. On success the window stays open; on
' failure it shows the error and closes.
Imports ZenriTor.Core
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.SAT
''' <summary>
''' Handles the base form's load, shown and toolbar events; the form declares no fields of its own
''' beyond its designer controls.
''' </summary>
Public Class UtileríasPAC

#Region "CONTRUCTOR"

	Public Sub New()

		'Llamada necesaria para el Diseñador.
		Me.InitializeComponent()

		' Inicializar controles.
		Me.InicializaControles()

	End Sub

#End Region

#Region "PROPIEDADES"


#End Region

#Region "MÉTODOS PÚBLICOS"


#End Region

#Region "MÉTODOS PRIVADOS"

	Private Sub UtileríasTimbre_Load(sender As Object, e As EventArgs) Handles Me.Load
		' The wait cursor set here stays on until the end of the Shown handler, after the option
		' list is built.
		Me.Cursor = Cursors.WaitCursor

		' Establecer acciones especiales.
		Me.AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

		' Establecer visibilidad de acciones del padre.
		Me.CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
		' Each ability is turned off when the user's action parameters for this form's key contain
		' the matching constant, and left on otherwise.
		Me.CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
		Me.CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

		' Establecer controles a bloquear.
		Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
		' Both containers are registered before any run, so the BloquearControles and
		' DesbloquearControles calls around the worker act on them.
		Me.ControlesABloquear.Add(Me.ctrButtonsBar)

		' Por cada opción asignada.
		Me.ctrToolItemNew.OptionGroup = Constantes.ClaveOptionGroupAcción
		Me.ctrToolItemEdit.OptionGroup = Constantes.ClaveOptionGroupAcción
		' The three tool items share one option group and all start unchecked.
		Me.ctrToolItemDelete.OptionGroup = Constantes.ClaveOptionGroupAcción

		' Establecer valores predeterminados.
		Me.ctrToolItemNew.Checked = False
		Me.ctrToolItemEdit.Checked = False
		Me.ctrToolItemDelete.Checked = False

		' Evaluar si es una licencia Demostrativa.
		Me.ctrToolManifiesto.Enabled = Not VariablesGlobales.EstructuraGlobal.Licencia.EsDemostrativo

		' Shows and paints the form before Load returns, while the wait cursor is still on.
		Me.Show()
		Me.Refresh()
	End Sub

	Private Sub UtileríasTimbre_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		' Cargar listado de opciones disponibles.
		Me.ctrListado.Nodes.Clear()

		' Agregar nodo.
		Dim nodo As New DevComponents.AdvTree.Node With {.Text = "Alta Clientes"}
		Me.ctrListado.Nodes.Add(nodo)

		' Agregar nodo.
		nodo = New DevComponents.AdvTree.Node With {.Text = "Obtener UUIDs Generar"}
		' Node order matters: index 0 and index 1 are the values that the description, DoWork and
		' RunWorkerCompleted switch on.
		Me.ctrListado.Nodes.Add(nodo)

		Me.ctrDescripción.Visible = True

		' Selects the first option so that Aceptar always has a target right after the form opens.
		Me.ctrListado.SelectedNode = Me.ctrListado.Nodes(0)

		Me.Cursor = Cursors.Default
	End Sub

	Private Sub UtileríasTimbre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
		If e.KeyChar = Convert.ToChar(Keys.Enter) Then
			' Marking the key as handled stops the Enter from reaching other controls. It is then
			' turned into an Aceptar click.
			e.Handled = True
			Me.ctrAceptar.PerformClick()
		End If
	End Sub

	Private Sub UtileríasTimbre_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

	End Sub

	Private Sub CatalogForm_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

	End Sub

	Private Sub CatalogForm_ToolBarItemActionChange(Value As String) Handles MyBase.ToolBarItemActionChange

	End Sub

	Private Sub CatalogForm_ChangeStatusBarPresentation(Optional ByVal EstadoNuevoRegistro As Boolean = True, Optional ByVal EstadoBorrarRegistro As Boolean = True, Optional ByVal EstadoNuevoRegistroWizard As Boolean = True, Optional ByVal EstadoAyudaTool As Boolean = True, Optional ByVal EstadoInfoTool As Boolean = True, Optional ByVal EstadoBorrarTool As Boolean = True, Optional ByVal EstadoNuevaVersionTool As Boolean = True)
		' Each parameter drives one tool item in order. Aceptar mirrors Save and Cancelar mirrors
		' Close, so the button and the toolbar item always share the same enabled state.
		Me.ctrToolItemSave.Enabled = EstadoNuevoRegistro
		Me.ctrAceptar.Enabled = Me.ctrToolItemSave.Enabled
		Me.ctrToolItemClose.Enabled = EstadoBorrarRegistro
		Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
		Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible, EstadoNuevoRegistroWizard, False)
		' Edit and Delete need three conditions together: the item is visible, its flag is true
		' and a node is selected. For example, a visible Edit with EstadoAyudaTool True but no
		' selection stays disabled.
		Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible AndAlso EstadoAyudaTool AndAlso Me.ctrListado.SelectedNode IsNot Nothing, True, False)
		Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible AndAlso EstadoInfoTool AndAlso Me.ctrListado.SelectedNode IsNot Nothing, True, False)
		Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible, EstadoBorrarTool, False)
		Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible, EstadoNuevaVersionTool, False)
	End Sub

	Private Sub ctrListado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged
		Me.ctrDescripción.Visible = True

		Dim descripcion = "Presione Aceptar para [Acción deseada]."
		If Me.ctrListado.SelectedNode IsNot Nothing Then
			' Example: index 1 turns the template into "Presione Aceptar para generar el reporte
			' de UUIDs." If no node is selected, or the index has no case, the placeholder text is
			' left as it is.
			Select Case Me.ctrListado.SelectedIndex
				Case 0
					descripcion = descripcion.Replace("[Acción deseada]", "actualizar la lista de Entidades.")
				Case 1
					descripcion = descripcion.Replace("[Acción deseada]", "generar el reporte de UUIDs.")
			End Select
		End If
		Me.ctrDescripción.Text = descripcion
	End Sub

	Private Sub ctrListado_NodeDoubleClick(sender As Object, e As DevComponents.AdvTree.TreeNodeMouseEventArgs) Handles ctrListado.NodeDoubleClick
		Me.ctrAceptar.PerformClick()
	End Sub

#Region "EVENTOS BUTONES"

	Private Sub Aceptar_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click, ctrToolManifiesto.Click
		' The late-bound Enabled check makes the handler ignore a disabled sender. This covers
		' clicks forwarded by Enter or double-click, and the manifest item, which Load turns off
		' for demo licenses.
		If Not sender.Enabled Then Exit Sub

		Select Case True
			Case sender Is Me.ctrAceptar
				Me.ctrResultados.Text = String.Empty

				' Bloquear controles.
				Me.BloquearControles(True)

				' Visulizar el progreso del control.
				Me.ChangeProgresoControl(True, True)

				' Mostrar notificación.
				Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
				Me.Refresh()

				' Crear argumentos para el backgroundworker.
				Dim argumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
				' Only one run may be in progress, and the Argumentos object tells DoWork which
				' operation to perform.
				If Me.ctrBackgroundWorker.IsBusy = False Then Me.ctrBackgroundWorker.RunWorkerAsync(argumentos) Else Exit Sub
			Case sender Is Me.ctrCancelar
				' Cambiar resultado del formulario.
				Me.DialogResult = DialogResult.Cancel
			Case sender Is Me.ctrToolManifiesto
				' Opens the address with the system's default handler, then puts focus back on the
				' list.
				System.Diagnostics.Process.Start("https://www.zaltafen.com/timbrado012032/EstadoSolicitudCliente/Reportes/estadoSolicitudPruebasNTS.xml")
				Me.ctrListado.Focus()
		End Select

	End Sub

	Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
		' All input and output for the run travels in this one object, which both branches below
		' return through e.Result.
		Dim argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

		Try
			Select Case argumentos.Operación
				Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
					' The selected index is read here, and read again in RunWorkerCompleted. It
					' must not change in between, or the result would be cast to the wrong type.
					Select Case Me.ctrListado.SelectedIndex
						Case 0
							' Option 0 sends the PAC credentials, the company RFC and the
							' demo-license flag.
							argumentos.Resultado = Core.FElectrónica.Zaltafen.Clientes.Obtener(VariablesGlobales.EstructuraGlobal.PAC.Usuario, VariablesGlobales.EstructuraGlobal.PAC.Contraseña, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.RFC,
																								  VariablesGlobales.EstructuraGlobal.Licencia.EsDemostrativo)
						Case 1
							' Option 1 passes today's date as both range limits in dd/MM/yyyy
							' form, so the report covers only the current day. It also passes the
							' fixed type "Nomina".
							argumentos.Resultado = Core.FElectrónica.Zaltafen.Utilerías.GetReporteUUIDs(VariablesGlobales.EstructuraGlobal.PAC.Usuario, VariablesGlobales.EstructuraGlobal.PAC.Contraseña, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.RFC,
																								  Now.ToString("dd/MM/yyyy"), Now.ToString("dd/MM/yyyy"), "Nomina", VariablesGlobales.EstructuraGlobal.Licencia.EsDemostrativo)
					End Select
			End Select

			' Mensaje de operación correcta.
			argumentos.OperaciónCorrecta = True
			e.Result = argumentos
		Catch ex As Exception
			' Exceptions are stored instead of rethrown, so the completion handler can read the
			' outcome from one object whether the call worked or not.
			argumentos.Excepción = ex
			argumentos.HasExcepción = True
			argumentos.OperaciónCorrecta = False
			e.Result = argumentos
		End Try
	End Sub

	Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
		' Recuperar argumentos.
		Dim argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)

		' Si fue satisfactoria la operación.
		If argumentos.OperaciónCorrecta Then

			' Ya puede modificarse.
			Me.Modificado = False

			'Deteiene el "MarqueProgressBar"
			Me.ChangeProgresoControl(False, True)

			' Desbloquear controles.
			Me.DesbloquearControles(True)

			Select Case argumentos.Operación
				Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
					' An index with no case here, such as -1, sets no text and falls through to
					' the notification and the exit.
					Select Case Me.ctrListado.SelectedIndex
						Case 0
							Dim respuesta As Core.FElectrónica.Zaltafen.Clientes.ObtenerResult = CType(argumentos.Resultado, Core.FElectrónica.Zaltafen.Clientes.ObtenerResult)
							If respuesta.OperaciónCorrecta Then
								' Any Estatus other than "Pagado" is shown as "Cancelado". A
								' TimbresAsignados of -1 is shown as "N/A"; a count such as 500 is
								' shown as 500.
								Me.ctrResultados.Text = Constantes.MensajeOperaciónCorrecta & "El PAC reporta que el cliente se encuentra """ & IIf(respuesta.Estatus = "Pagado", "Pagado", "Cancelado") & """." & (vbNewLine & vbNewLine & "Se le ha asignado el siguiente número de Timbres: ") & IIf(respuesta.TimbresAsignados = -1, "N/A", respuesta.TimbresAsignados)
							Else
								' Aceptar emptied the box, so only the error is shown.
								Me.ctrResultados.Text &= Constantes.MensajeErrorAlRealizarLaOperación & respuesta.MensajeError
							End If
						Case 1
							Dim respuesta As Core.FElectrónica.Zaltafen.Utilerías.GetReporteUUIDsResult = CType(argumentos.Resultado, Core.FElectrónica.Zaltafen.Utilerías.GetReporteUUIDsResult)
							If respuesta.OperaciónCorrecta Then
								' The report content replaces the box text, which Aceptar already
								' emptied.
								Me.ctrResultados.Text = respuesta.Contenido
							Else
								Me.ctrResultados.Text &= Constantes.MensajeErrorAlRealizarLaOperación & respuesta.MensajeError
							End If
					End Select

					' Runs after either branch above, including when the service reported an error
					' without throwing.
					Me.ChangeNotificación(Constantes.Listo)

					' Mostrar elmouse como flecha.
					Me.Cursor = Cursors.Default

					' Establecer foco al grid.
					Me.ctrListado.Focus()

					' Leaving here keeps a successful run from reaching the closing block below,
					' so the user can run another option.
					Exit Sub
			End Select
		Else
			' Evaluar excepción.
			If argumentos.HasExcepción Then
				' A MySqlException and any other exception restore the interface and show a
				' message, and in both cases the window closes afterwards.
				If TypeOf argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
					' Mensaje de error
					Me.ChangeNotificación(Constantes.Listo)

					' Ocultar porcentaje existente en el status bar.
					Me.ChangeProgresoControl(False, True)

					' Quitar el bloqueo de elementos en el grid y sus columnas.
					Me.DesbloquearControles(True)

					' Mostrar elmouse como flecha.
					Me.Cursor = Cursors.Default

					' Mostrar el mensaje correspondiente.
					Mensajes.ShowErrorMessage(CType(argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
				Else
					' Mensaje de error
					Me.ChangeNotificación(Constantes.Listo)

					' Ocultar porcentaje existente en el status bar.
					Me.ChangeProgresoControl(False, True)

					' Quitar el bloqueo de elementos en el grid y sus columnas.
					Me.DesbloquearControles(True)

					' Mostrar elmouse como flecha.
					Me.Cursor = Cursors.Default
					' The non-MySQL branch passes the exception in its general form, without a
					' cast.
					Mensajes.ShowErrorMessage(argumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
				End If
			End If
		End If

		' Reached only when the operation did not succeed. The database action is reset to none
		' before the form closes.
		If argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
			' No estamos haciendo operaciones con la fuente de datos.
			Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguno

			' Cerrar formulario.
			Me.Close()
		End If
	End Sub

#End Region

#End Region

End Class
End Namespace
