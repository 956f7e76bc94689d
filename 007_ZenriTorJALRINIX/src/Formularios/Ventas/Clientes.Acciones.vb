' Drives the state of a customer catalog form as its toolbar action and database action change.
' When the toolbar action changes, the form moves into one of four modes. General clears and
' disables every field. Opciones unlocks only the code field. Edición unlocks all fields for
' input. Visualización fills read-only fields from objRegistro. Each mode sets the toolbar through
' Acción, then calls ChangeDatos, then resets Modificado. When the database action changes, the
' code field's button icon is swapped and the cancel-modifications button is shown or hidden. Both
' handlers read DatabaseAcción, so Edición's button rules depend on which database action was set.
Imports ZenriTor.Core
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes
Imports ZenriTor.JALRINIX.Módulos
Imports Funciones = a.ag
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes

Namespace Formularios.Ventas
Partial Public Class Clientes
	Inherits ZenriTor.Core.Forms.Templates.CatalogForm

	''' <summary>
	''' Default records that General mode may place into the type, giro and regime selectors after
	''' clearing them; a Nothing default leaves the selector empty.
	''' </summary>
	Private TipoPorOmisión As Database.Módulos.Ventas.Configuración.Tipos.Registro
	Private GiroPorOmisión As Database.Módulos.Ventas.Configuración.Giros.Registro
	Private RégimenPorOmisión As Database.Módulos.Sat.RégimenFiscal.Registro

	''' <summary>
	''' Customer comments are kept here, not in a control: General resets them and Visualización
	''' loads them from the record.
	''' </summary>
	Private ComentariosCliente As String
	''' <summary>
	''' Target color passed to ChangeColor when the code field's button icon is recolored.
	''' </summary>
	Private ColorBotón As Object
	''' <summary>
	''' Reset whenever the form returns to General mode.
	''' </summary>
	Private CorreoAviso As String

#Region " Form "

	''' <summary>
	''' Runs on every toolbar action change. Each branch sets enablement for the same fixed set of
	''' controls, so a new control must be added to all four branches.
	''' </summary>
	Private Sub CambioAcciónFormulario() Handles Me.ToolBarItemActionChange

		Select Case Me.FormularioAcción

			Case FormularioAcciónEnum.General

				' Establece la acción del formulario
				Call Me.Acción(False, True, False, False, False, False, False)

				' General mode drops the current record, so Visualización must not run again until
				' objRegistro is assigned.
				Me.objRegistro = Nothing

				Me.CorreoAviso = Funciones.hen

				' Deshabilitar controles
				Me.txtCódigo.Enabled = False
				Me.txtFiscal.Enabled = False
				Me.txtComercial.Enabled = False
				Me.txtCalle.Enabled = False
				Me.txtNúmeroExterior.Enabled = False
				Me.txtNúmeroInterior.Enabled = False
				Me.cnCP.Enabled = False
				Me.txtColonia.Enabled = False
				Me.txtPoblación.Enabled = False
				Me.txtMunicipio.Enabled = False
				Me.txtEstado.Enabled = False
				Me.txtPaís.Enabled = False
				Me.mtxTeléfono1.Enabled = False
				Me.mtxTeléfono2.Enabled = False
				Me.txtRFC.Enabled = False
				Me.nriDíasDeCrédito.Enabled = False
				Me.cmbListaDePrecios.Enabled = False
				Me.rgeTipo.Enabled = False
				Me.rgeGiro.Enabled = False
				Me.nudRetenciónISR.Enabled = False
				Me.nudRetenciónIVA.Enabled = False
				Me.rgeRégimen.Enabled = False
				Me.btnComentarios.Enabled = False
				Me.btnEliminarComentarios.Enabled = False
				Me.btnCancelarModificaciones.Enabled = False

				' Limpiar controles
				Me.txtCódigo.Text = Funciones.hen
				Me.txtFiscal.Text = Funciones.hen
				Me.txtComercial.Text = Funciones.hen
				Me.txtCalle.Text = Funciones.hen
				Me.txtNúmeroExterior.Text = Funciones.hen
				Me.txtNúmeroInterior.Text = Funciones.hen
				Me.cnCP.Value = 0I
				Me.txtColonia.Text = Funciones.hen
				Me.txtPoblación.Text = Funciones.hen
				Me.txtMunicipio.Text = Funciones.hen
				Me.txtEstado.Text = Funciones.hen
				Me.txtPaís.Text = Funciones.hen
				Me.mtxTeléfono1.Text = Funciones.hen
				Me.mtxTeléfono2.Text = Funciones.hen
				Me.txtRFC.Text = Funciones.hen
				Me.nriDíasDeCrédito.Value = 0I

				' Setting SelectedIndex to 0 on an empty combo would throw, so the first price
				' list is selected only when items exist.
				If Me.cmbListaDePrecios.Items.Count > 0 Then

					Me.cmbListaDePrecios.SelectedIndex = 0

				End If

				Me.rgeTipo.Text = Funciones.hen
				' Text and RegistroSeleccionado are cleared together so the selector shows no code
				' and holds no record.
				Me.rgeTipo.RegistroSeleccionado = Nothing

				If Not Me.TipoPorOmisión Is Nothing Then

					' The default type is applied only when its code equals Funciones.ivf; any
					' other code leaves the selector cleared.
					If Me.TipoPorOmisión.Código = Funciones.ivf Then

						Me.rgeTipo.Text = Me.TipoPorOmisión.Código
						Me.rgeTipo.RegistroSeleccionado = Me.TipoPorOmisión

					End If

				End If

				Me.rgeGiro.Text = Funciones.hen
				Me.rgeGiro.RegistroSeleccionado = Nothing

				If Not Me.GiroPorOmisión Is Nothing Then

					If Me.GiroPorOmisión.Código = Funciones.ivf Then

						Me.rgeGiro.Text = Me.GiroPorOmisión.Código
						Me.rgeGiro.RegistroSeleccionado = Me.GiroPorOmisión

					End If

				End If

				Me.nudRetenciónISR.Value = 0R
				Me.nudRetenciónIVA.Value = 0R

				Me.rgeRégimen.Text = Funciones.hen
				Me.rgeRégimen.RegistroSeleccionado = Nothing

				If Not Me.RégimenPorOmisión Is Nothing Then

					' The regime default is compared against Funciones.mvp, not the ivf value used
					' for type and giro.
					If Me.RégimenPorOmisión.Código = Funciones.mvp Then

						Me.rgeRégimen.Text = Me.RégimenPorOmisión.Código
						Me.rgeRégimen.RegistroSeleccionado = Me.RégimenPorOmisión

					End If

				End If

				Me.ComentariosCliente = Funciones.hen

				' Runs the shared change handler as if the code field had changed. Modificado is
				' reset afterwards, so the form ends unmodified whatever the handler did.
				Call Me.ChangeDatos(Me.txtCódigo, EventArgs.Empty)

				Me.Modificado = False

			Case FormularioAcciónEnum.Opciones

				' Establece la acción del formulario
				Call Me.Acción(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete, (Me.CanSearch AndAlso (Me.DatabaseAcción = DatabaseAcciónEnum.Actualizar OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Consultar)), False)

				' Deshabilitar controles
				Me.txtCódigo.Enabled = True
				Me.txtFiscal.Enabled = False
				Me.txtComercial.Enabled = False
				Me.txtCalle.Enabled = False
				Me.txtNúmeroExterior.Enabled = False
				Me.txtNúmeroInterior.Enabled = False
				Me.cnCP.Enabled = False
				Me.txtColonia.Enabled = False
				Me.txtPoblación.Enabled = False
				Me.txtMunicipio.Enabled = False
				Me.txtEstado.Enabled = False
				Me.txtPaís.Enabled = False
				Me.mtxTeléfono1.Enabled = False
				Me.mtxTeléfono2.Enabled = False
				Me.txtRFC.Enabled = False
				Me.nriDíasDeCrédito.Enabled = False
				Me.cmbListaDePrecios.Enabled = False
				Me.rgeTipo.Enabled = False
				Me.rgeGiro.Enabled = False
				Me.nudRetenciónISR.Enabled = False
				Me.nudRetenciónIVA.Enabled = False
				Me.rgeRégimen.Enabled = False
				Me.btnComentarios.Enabled = False
				Me.btnEliminarComentarios.Enabled = False
				Me.btnCancelarModificaciones.Enabled = False

				Call Me.ChangeDatos(Me.txtCódigo, EventArgs.Empty)

				Me.Modificado = False

			Case FormularioAcciónEnum.Edición

				' Establece la acción del formulario
				Me.Acción((Me.CanSave AndAlso Me.txtFiscal.Text.Trim.Length > 0), True, False, False, False, False, False)

				' Habilitar controles
				Me.txtCódigo.Enabled = False
				Me.txtFiscal.Enabled = True
				Me.txtComercial.Enabled = True
				Me.txtCalle.Enabled = True
				Me.txtNúmeroExterior.Enabled = True
				Me.txtNúmeroInterior.Enabled = True
				Me.cnCP.Enabled = True
				Me.txtColonia.Enabled = True
				Me.txtPoblación.Enabled = True
				Me.txtMunicipio.Enabled = True
				Me.txtEstado.Enabled = True
				Me.txtPaís.Enabled = True
				Me.mtxTeléfono1.Enabled = True
				Me.mtxTeléfono2.Enabled = True
				Me.txtRFC.Enabled = True
				Me.nriDíasDeCrédito.Enabled = True
				Me.cmbListaDePrecios.Enabled = True
				Me.rgeTipo.Enabled = True
				Me.rgeGiro.Enabled = True
				Me.nudRetenciónISR.Enabled = True
				Me.nudRetenciónIVA.Enabled = True
				Me.rgeRégimen.Enabled = True
				' Each comment button works only while inserting or updating. It is also blocked
				' when AccionesEspeciales contains the name of its matching enum member (VENCLIAVI
				' or VENCLICOM).
				Me.btnComentarios.Enabled = ((Me.DatabaseAcción = DatabaseAcciónEnum.Insertar OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Actualizar) AndAlso Not Me.AccionesEspeciales.Contains(Módulos.Aplicaciones.AplicacionesEnum.VENCLIAVI.ToString))
				Me.btnEliminarComentarios.Enabled = ((Me.DatabaseAcción = DatabaseAcciónEnum.Insertar OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Actualizar) AndAlso Not Me.AccionesEspeciales.Contains(Módulos.Aplicaciones.AplicacionesEnum.VENCLICOM.ToString))
				' Cancel-modifications applies only to updates of an existing customer, and
				' VENCLIPARESP in AccionesEspeciales blocks it.
				Me.btnCancelarModificaciones.Enabled = (Me.DatabaseAcción = DatabaseAcciónEnum.Actualizar AndAlso Not Me.AccionesEspeciales.Contains(Módulos.Aplicaciones.AplicacionesEnum.VENCLIPARESP.ToString))

				' In edit mode the change handler is triggered from the fiscal name field rather
				' than the code field.
				Call Me.ChangeDatos(Me.txtFiscal, EventArgs.Empty)

				Me.Modificado = False

			Case FormularioAcciónEnum.Visualización

				Call Me.Acción(False, True, False, False, False, False, False)

				' Deshabilitar controles
				Me.txtCódigo.Enabled = False
				Me.txtFiscal.Enabled = False
				Me.txtComercial.Enabled = False
				Me.txtCalle.Enabled = False
				Me.txtNúmeroExterior.Enabled = False
				Me.txtNúmeroInterior.Enabled = False
				Me.cnCP.Enabled = False
				Me.txtColonia.Enabled = False
				Me.txtPoblación.Enabled = False
				Me.txtMunicipio.Enabled = False
				Me.txtEstado.Enabled = False
				Me.txtPaís.Enabled = False
				Me.mtxTeléfono1.Enabled = False
				Me.mtxTeléfono2.Enabled = False
				Me.txtRFC.Enabled = False
				Me.nriDíasDeCrédito.Enabled = False
				Me.cmbListaDePrecios.Enabled = False
				Me.rgeTipo.Enabled = False
				Me.rgeGiro.Enabled = False
				Me.nudRetenciónISR.Enabled = False
				Me.nudRetenciónIVA.Enabled = False
				Me.rgeRégimen.Enabled = False
				Me.btnComentarios.Enabled = False
				Me.btnEliminarComentarios.Enabled = False
				Me.btnCancelarModificaciones.Enabled = False

				With Me.objRegistro

					Me.txtCódigo.Text = .Código
					Me.txtFiscal.Text = .NombreFiscal
					Me.txtComercial.Text = .NombreComercial
					Me.txtCalle.Text = .Domicilio.Calle
					Me.txtNúmeroExterior.Text = .Domicilio.NúmeroExterior
					Me.txtNúmeroInterior.Text = .Domicilio.NúmeroInterior
					' A numeric postal code is assigned as is; a non-numeric one becomes 0. For
					' example "44100" loads as 44100 and "S/N" loads as 0. IIf evaluates both
					' branches before choosing one.
					Me.cnCP.Value = IIf(IsNumeric(.Domicilio.CódigoPostal), .Domicilio.CódigoPostal, 0I)
					Me.cnCP.Verificado = True
					Me.txtColonia.Text = .Domicilio.Colonia
					Me.txtPoblación.Text = .Domicilio.Ciudad
					Me.txtMunicipio.Text = .Domicilio.Municipio
					Me.txtEstado.Text = .Domicilio.Estado
					Me.txtPaís.Text = .Domicilio.País
					Me.mtxTeléfono1.Text = .Teléfono1
					Me.mtxTeléfono2.Text = .Teléfono2
					Me.txtRFC.Text = .RFC
					Me.nriDíasDeCrédito.Value = .DíasDeCrédito
					' ListaDePrecios counts from 1 while the combo index counts from 0, so list 1
					' selects index 0 and list 3 selects index 2.
					Me.cmbListaDePrecios.SelectedIndex = CInt(.ListaDePrecios) - 1

					Me.rgeTipo.Text = .Tipo.Código
					Me.rgeTipo.RegistroSeleccionado = .Tipo

					Me.rgeGiro.Text = .Giro.Código
					Me.rgeGiro.RegistroSeleccionado = .Giro

					' Retentions are converted to Double because the numeric controls take Double
					' values.
					Me.nudRetenciónISR.Value = CDbl(.RetenciónISR)
					Me.nudRetenciónIVA.Value = CDbl(.RetenciónIVA)

					Me.rgeRégimen.Text = .RégimenFiscal.Código
					Me.rgeRégimen.RegistroSeleccionado = .RégimenFiscal

					' Comments are only stored in the field; no control shows them in this mode.
					Me.ComentariosCliente = .Comentarios

				End With

				Call Me.ChangeDatos(Me.txtCódigo, EventArgs.Empty)

				Me.Modificado = False

		End Select

	End Sub

	''' <summary>
	''' Runs on every database action change. Insertar shows the newc icon; Actualizar and Consultar
	''' show newm. The cancel-modifications button is hidden for Insertar, shown for Actualizar, and
	''' left unchanged for Consultar.
	''' </summary>
	Private Sub CambioAcciónDatabase() Handles Me.DatabaseActionChanged

		Select Case Me.DatabaseAcción

			Case DatabaseAcciónEnum.Insertar

				' The icon is resized to 12x12 and recolored using the transparent and white
				' colors given here and ColorBotón before it is placed on the code field's button.
				Me.txtCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.newc, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.ColorBotón, True)
				Me.btnCancelarModificaciones.Visible = False

			Case DatabaseAcciónEnum.Actualizar

				Me.txtCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.newm, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.ColorBotón, True)
				Me.btnCancelarModificaciones.Visible = True

			Case DatabaseAcciónEnum.Consultar

				Me.txtCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.newm, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.ColorBotón, True)

		End Select

	End Sub

	''' <summary>
	''' Every parameter defaults to True, but each caller in this file passes all seven explicitly.
	''' Save and Close are mirrored onto btnGuardar and btnCerrar.
	''' </summary>
	Private Sub Acción(Optional ByVal guardar As Boolean = True, Optional ByVal cerrar As Boolean = True, Optional ByVal nuevo As Boolean = True, Optional ByVal editar As Boolean = True, Optional ByVal eliminar As Boolean = True, Optional ByVal buscar As Boolean = True, Optional ByVal imprimir As Boolean = True)

		Me.ctrToolItemSave.Enabled = guardar
		Me.btnGuardar.Enabled = Me.ctrToolItemSave.Enabled
		Me.ctrToolItemClose.Enabled = cerrar
		Me.btnCerrar.Enabled = Me.ctrToolItemClose.Enabled
		' A hidden toolbar item is always disabled, whatever value was passed for it.
		Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, nuevo)
		Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, editar)
		Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, eliminar)
		Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, buscar)
		Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, imprimir)

	End Sub

	''' <summary>
	''' One handler covers both phone controls when their area code cannot be located.
	''' </summary>
	Private Sub MostrarClaveLadaNoLocalizada() Handles ctrTeléfono1.ErrorClaveLada, ctrTeléfono2.ErrorClaveLada

		' Si no se ha validado la clave Lada en el control de Teléfonos
		Call Mensajes.ShowClaveLadaNoLocalizada(Me, 0)

	End Sub

	''' <summary>
	''' Its signature matches a standard event handler, so it can be attached to a control event; it
	''' hands validation off to the postal code control.
	''' </summary>
	Private Sub IniciarValidaciónCP(ByVal sender As Object, ByVal e As EventArgs)

		Call Me.cnCP.IniciaValidación()

	End Sub

	''' <summary>
	''' Prepares the form before a search: it locks the controls, shows the progress indicator and
	''' posts the searching message.
	''' </summary>
	Private Sub AntesDeBuscar(ByVal sender As Object)

		' Bloqueando ventana principal
		Call Me.BloquearControles(True)

		' Mostrar progreso de busqueda
		Call Me.ChangeProgresoControl(True, True)

		' Mensajes de progreso de búsqueda
		Call Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)

		' Forces an immediate repaint so the lock, progress indicator and message appear before
		' the search work begins.
		Call Me.Refresh()

	End Sub

#End Region

End Class
End Namespace
