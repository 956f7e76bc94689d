#Region "Imports"

Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Constantes.MóduloInventarios
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports System.Windows.Forms


#End Region

Namespace Formularios.Inventarios

	Partial Public Class Artículos
		Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Constantes"

#End Region

#Region "Enumeraciones"

#End Region

#Region "Declaraciones"

		''' <summary>
		''' Stock levels returned by the levels dialog. It is replaced only when that dialog closes
		''' with Yes.
		''' </summary>
		Private ExistenciasCapturadas As Database.Módulos.Inventarios.Existencias.Registro
		''' <summary>
		''' Price-list collection returned by the price dialog. It is replaced only when that dialog
		''' closes with Yes.
		''' </summary>
		Private ListasDePreciosCapturadas As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección

#End Region

#Region "Propiedades"

#If False Then ' objRegistro: one copy (Artículos.Opciones.designer.vb)
		Public Overridable Property objRegistro As Database.Módulos.Inventarios.Artículos.Registro
#End If

#End Region

#Region "Eventos"

		Private Sub Controles_Changed(sender As Object, e As EventArgs)
			If Not CallByName(sender, "IsDisposed", CallType.Get) Then
				Modificado = True
				If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
					ctrStatusBarCaracteresDisponibles.Text = FormatNumber(CallByName(CallByName(sender, "Text", CallType.Get), "Length", CallType.Get), 0) & " / " & FormatNumber(CallByName(sender, "MaxLength", CallType.Get), 0)
				End If
				' The factor is editable only when the purchase and sale units differ. Equal units
				' pin it to 1, so a quantity converts to itself.
				ctrFactorDeConversión.Enabled = FormularioAcción = FormularioAcciónEnum.Agregar AndAlso ctrUnidadDeCompra.Text.Trim() <> ctrUnidadDeVenta.Text.Trim()
				If ctrUnidadDeCompra.Text.Trim() = ctrUnidadDeVenta.Text.Trim() Then
					ctrFactorDeConversión.Value = 1
				End If
				' Stock control and kit are exclusive, so turning stock control on clears the kit
				' flag.
				If ctrControlDeExistencias.Value Then
					ctrEsKit.Value = False
				End If
				ctrEsKit.Enabled = FormularioAcción = FormularioAcciónEnum.Agregar AndAlso Not ctrControlDeExistencias.Value AndAlso ctrUnidadDeCompra.Text = ctrUnidadDeVenta.Text
				ctrControlDeSeries.Enabled = FormularioAcción = FormularioAcciónEnum.Agregar AndAlso Not ctrControlDeExistencias.Value AndAlso ctrUnidadDeCompra.Text = ctrUnidadDeVenta.Text
				btnPaquete.Enabled = FormularioAcción = FormularioAcciónEnum.Agregar AndAlso DatabaseAcción = DatabaseAcciónEnum.Modificar AndAlso ctrEsKit.Value AndAlso Not AccionesEspeciales.Contains(Aplicaciones.AplicacionesEnum.INVARTKIT.ToString())
				ctrControlDeSeries.Enabled = FormularioAcción = FormularioAcciónEnum.Agregar AndAlso ctrControlDeExistencias.Value AndAlso ctrUnidadDeCompra.Text = ctrUnidadDeVenta.Text
				ctrEtiquetable.Enabled = FormularioAcción = FormularioAcciónEnum.Agregar AndAlso ctrControlDeExistencias.Value
				' A disabled series option is cleared so that a hidden true value is never saved.
				If Not ctrControlDeSeries.Enabled Then
					ctrControlDeSeries.Value = False
				End If
				btnNiveles.Enabled = FormularioAcción = FormularioAcciónEnum.Agregar AndAlso (DatabaseAcción = DatabaseAcciónEnum.Agregar OrElse DatabaseAcción = DatabaseAcciónEnum.Modificar) AndAlso ctrControlDeExistencias.Value AndAlso Not AccionesEspeciales.Contains(Aplicaciones.AplicacionesEnum.INVARTSUC.ToString())
				ctrLongitudDeSeries.Enabled = ctrControlDeSeries.Value
				ChangeNotificación("")
				' Saving needs edit mode, a classification, a name, both units and both
				' tax-authority codes.
				CanSave = FormularioAcción = FormularioAcciónEnum.Agregar
				CanSave = CanSave AndAlso ctrClasificación.RegistroSeleccionado IsNot Nothing AndAlso CallByName(ctrClasificación.RegistroSeleccionado, "Código", CallType.Get) <> ""
				CanSave = CanSave AndAlso ctrNombre.Text.Trim() <> "" AndAlso ctrUnidadDeCompra.Text.Trim() <> "" AndAlso ctrUnidadDeVenta.Text.Trim() <> ""
				CanSave = CanSave AndAlso ctrSatUnidad.RegistroSeleccionado IsNot Nothing AndAlso CallByName(ctrSatUnidad.RegistroSeleccionado, "Código", CallType.Get) <> ""
				CanSave = CanSave AndAlso ctrSatProducto.RegistroSeleccionado IsNot Nothing AndAlso CallByName(ctrSatProducto.RegistroSeleccionado, "Código", CallType.Get) <> ""
				btnAceptar.Enabled = CanSave
			End If
		End Sub

		Private Sub Botones_Click(sender As Object, e As EventArgs)
			If Not CallByName(sender, "IsDisposed", CallType.Get) Then
				Select Case True
					Case sender Is btnAceptar
						' Controls are locked and the form repainted before the background work
						' starts, so the saving message shows and no field changes mid-save.
						BloquearControles(True)
						ChangeProgresoControl(True, True)
						ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)
						Refresh()
						' A record is created only on the first save. Its code is set only here,
						' so an existing item keeps its code.
						If objRegistro Is Nothing Then
							objRegistro = New Database.Módulos.Inventarios.Artículos.Registro
							objRegistro.Código = ctrCódigo.Text.Trim()
						End If
						With objRegistro
							.Clasificación = CType(ctrClasificación.RegistroSeleccionado, Database.Módulos.Inventarios.Clasificaciones.Registro)
							.Nombre = ctrNombre.Text
							.UnidadDeCompra = ctrUnidadDeCompra.Text
							.UnidadDeVenta = ctrUnidadDeVenta.Text
							.FactorDeConversión = CDec(ctrFactorDeConversión.Value)
							.Costo = CDec(ctrCosto.Value)
							.ImpuestoDeCompra = CDec(CallByName(ctrImpuestoDeCompra.SelectedItem, "Código", CallType.Get))
							.ImpuestoDeVenta = CDec(CallByName(ctrImpuestoDeVenta.SelectedItem, "Código", CallType.Get))
							.EsModificable = ctrEsModificable.Value
							.ControlDeExistencias = ctrControlDeExistencias.Value
							.EsKit = ctrEsKit.Value
							.SatUnidad = CType(ctrSatUnidad.RegistroSeleccionado, Database.Módulos.Sat.Unidad.Registro)
							.SatProducto = CType(ctrSatProducto.RegistroSeleccionado, Database.Módulos.Sat.Producto.Registro)
							.Descripción = strDescripción
							.Marca = ctrMarca.Text.Trim().ToUpper()
							.ControlDeSeries = ctrControlDeSeries.Value
							' CShort throws OverflowException above 32767.
							.LongitudDeSeries = CShort(ctrLongitudDeSeries.Value)
							.Etiquetable = ctrEtiquetable.Value
							' The list order must match the enum values. With no selection,
							' SelectedIndex is -1.
							.BloquearMovimientos = CType(ctrBloquearMovimientos.SelectedIndex, TipoArtículosBloqueoMovimientosEnum)
						End With
						Dim argumentos As New Argumentos With {.Operación = OperacionesEnum.GrabandoInformación}
						' A second click while the worker is still running starts no new save.
						If Not bgwProceso.IsBusy Then
							bgwProceso.RunWorkerAsync(argumentos)
						End If

					Case sender Is btnCancelar
						Me.DialogResult = DialogResult.Cancel

					Case sender Is btnListaDePrecios
						Dim frmListaDePrecios As New Artículo.ListaDePrecios
						frmListaDePrecios.Parámetros = Parámetros
						frmListaDePrecios.ClaveAutorizada = ClaveAutorizada & ""
						frmListaDePrecios.HelpId = HelpId & ""
						If DatabaseAcción = DatabaseAcciónEnum.Agregar Then
							frmListaDePrecios.DatabaseAcción = DatabaseAcciónEnum.Agregar
						Else
							frmListaDePrecios.DatabaseAcción = DatabaseAcciónEnum.Modificar
						End If
						frmListaDePrecios.objRegistro = objRegistro
						' The dialog gets the cost per sale unit. For example, a cost of 120 per
						' purchase unit with a factor of 12 gives 10.
						frmListaDePrecios._Costo = ctrCosto.Value / ctrFactorDeConversión.Value
						frmListaDePrecios.NombreReferencia = ctrNombre.Text
						frmListaDePrecios.objImpuesto = CType(ctrImpuestoDeVenta.SelectedItem, Database.Módulos.Generales.Impuestos.Registro)
						If frmListaDePrecios.ShowDialog(ParentForm) = DialogResult.Yes Then
							objListasDePrecios = frmListaDePrecios.objColección
						End If
						frmListaDePrecios.Dispose()
						frmListaDePrecios = Nothing
						If ctrNombre.Enabled Then
							ctrNombre.Focus()
						End If

					Case sender Is btnPaquete
						Dim frmPaquete As New Artículo.Paquete
						frmPaquete.Parámetros = Parámetros
						frmPaquete.ClaveAutorizada = ClaveAutorizada & ""
						frmPaquete.HelpId = HelpId & ""
						' The kit button is enabled only while modifying, so this dialog always
						' opens in Modificar.
						frmPaquete.DatabaseAcción = DatabaseAcciónEnum.Modificar
						frmPaquete.objRegistro = objRegistro
						frmPaquete.NombreReferencia = ctrNombre.Text
						If frmPaquete.ShowDialog(ParentForm) = DialogResult.Yes Then
							' On Yes, the kit's cost replaces the item cost typed on this form.
							ctrCosto.Value = CDbl(frmPaquete.objRegistro.Costo)
						End If
						frmPaquete.Dispose()
						frmPaquete = Nothing
						If ctrNombre.Enabled Then
							ctrNombre.Focus()
						End If

					Case sender Is btnNiveles
						Dim frmNiveles As New Artículo.Niveles
						frmNiveles.Parámetros = Parámetros
						frmNiveles.ClaveAutorizada = ClaveAutorizada & ""
						frmNiveles.HelpId = HelpId & ""
						If DatabaseAcción = DatabaseAcciónEnum.Agregar Then
							frmNiveles.DatabaseAcción = DatabaseAcciónEnum.Agregar
						Else
							frmNiveles.DatabaseAcción = DatabaseAcciónEnum.Modificar
						End If
						frmNiveles.objRegistro = objRegistro
						frmNiveles.NombreReferencia = ctrNombre.Text
						If frmNiveles.ShowDialog(ParentForm) = DialogResult.Yes Then
							objExistenciasRegistro = frmNiveles.objExistencia
						End If
						frmNiveles.Dispose()
						frmNiveles = Nothing
						If ctrNombre.Enabled Then
							ctrNombre.Focus()
						End If

					Case sender Is btnDescripción
						BloquearControles(True)
						ChangeProgresoControl(True, True)
						ChangeNotificación(Módulos.Constantes.MensajeEsperando)
						Refresh()
						Dim strDescripción As String = Me.strDescripción
						' The editor receives the current text. The result is compared below, so
						' an unchanged text does not mark the form modified.
						strDescripción = CStr(Aplicaciones.EjecutaAplicación(Aplicaciones.AplicacionesEnum.NPDESCRIPCION, "", Me, DatabaseAcciónEnum.Modificar, False, New Aplicaciones.Referencias With {.Objeto = Me.strDescripción, .ObjetoAdicional = 1000, .Nombre = ctrNombre.Text}))
						If strDescripción <> Me.strDescripción Then
							Me.strDescripción = strDescripción
							Modificado = True
						End If
						ChangeNotificación("")
						ChangeProgresoControl(False, True)
						DesbloquearControles(True)
						' The cursor is reset after the external editor returns.
						Cursor = Cursors.Default
						If ctrNombre.Enabled Then
							ctrNombre.Focus()
						End If

					Case sender Is btnMárgenes
						' The margins and special-parameter dialogs return nothing that this form
						' reads.
						Dim frmMárgenes As New ListaDeMárgenes With {.Parámetros = Parámetros, .ClaveAutorizada = ClaveAutorizada & "", .HelpId = HelpId & "", .DatabaseAcción = DatabaseAcciónEnum.Modificar, .objRegistro = objRegistro, ._Catálogo = "", .NombreReferencia = ctrNombre.Text}
						frmMárgenes.ShowDialog(ParentForm)
						frmMárgenes.Dispose()
						If ctrNombre.Enabled Then
							ctrNombre.Focus()
						End If

					Case sender Is btnParámetrosEspeciales
						Dim frmParámetrosEspeciales As Object = Reflection.Assembly.GetExecutingAssembly.CreateInstance(GetType(Artículos).Namespace & ".Artículo.ParámetrosEspeciales") ' Artículos (007): by name, as EjecutaAplicación creates forms (Nothing while that form is left out)
						If frmParámetrosEspeciales Is Nothing Then Exit Sub
						frmParámetrosEspeciales.Parámetros = Parámetros : frmParámetrosEspeciales.ClaveAutorizada = ClaveAutorizada & "" : frmParámetrosEspeciales.HelpId = HelpId & "" : frmParámetrosEspeciales.DatabaseAcción = DatabaseAcciónEnum.Modificar : frmParámetrosEspeciales.objRegistro = objRegistro : frmParámetrosEspeciales.NombreReferencia = ctrNombre.Text
						frmParámetrosEspeciales.ShowDialog(ParentForm)
						frmParámetrosEspeciales.Dispose()
						If ctrNombre.Enabled Then
							ctrNombre.Focus()
						End If
				End Select
			End If
		End Sub

#End Region

	End Class

End Namespace
