' Handles the toolbar clicks of the sales documents form. Save builds a new document record and
' its lines from the header controls and the grid, then hands the write to the background worker.
' Cancel opens the comments application and appends the returned text to the grid as a comment.
' Delete checks the balance, then either starts a background delete or, for type code 4, collects
' a cancellation reason and runs the CancelarDocumentosSAT dialog. Type code 4 adds a modal step
' before save and delete; if that step is not completed, the action stops before the record is
' touched.
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Formularios.Especiales
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Ventas

	Partial Public Class Documentos
		Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region " Propiedades "

#If False Then ' Ventas Documentos (007): repite el objRegistro de Documentos.Constructor.vb (una sola copia).
		Public Overridable Property objRegistro() As Database.Módulos.Ventas.Documentos.Registro
#End If

#End Region

#Region " Eventos "

#Region " Formulario "

#Region " Barra de Herramientas "

		Private Sub ctrToolItems_Click(ByVal [sender] As Object, ByVal e As EventArgs) Handles _
			ctrToolItemDelete.Click

			' The sender is late-bound, so any disabled toolbar item is ignored here before any
			' branch runs.
			If Not sender.Enabled Then Exit Sub

			If sender Is ctrToolItemSave Then
				' These start as Nothing and are only filled when the timbrado dialog returns Yes.
				' The check after the dialog relies on that to abort the save.
				Dim objMétodoDePago As Database.Módulos.Sat.MétodoDePago.Registro = Nothing
				Dim objFormaDePago As Database.Módulos.Sat.FormaDePago.Registro = Nothing
				Dim objUsoDelCFDI As Database.Módulos.Sat.Uso.Registro = Nothing
				Dim strUUIDSustitución As String = String.Empty
				Dim strPeriodicidad As String = ""
				Dim dteMes As Date = Now

				If cmbTipoMovimientos.SelectedItem.Código = 4 Then
					'Seleccionaciones
					ChangeNotificación(MensajeEsperandoSelección)
					Me.Refresh()

					'Muestro el formulario de Info del Timbrado
					Dim objFrm As New InformaciónTimbradoFactura With {
							.Parámetros = Parámetros,
							.HelpId = _InformaciónTimbradoFactura.Ayuda,
							._MétodoDePagoDefault = CStr(ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & "" & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, "", "")),
							._FormaDePagoDefault = ""
							  }
					' A selected client with an empty code is treated as a global invoice, so the
					' dialog opens in global-invoice mode.
					If ctrCliente.RegistroSeleccionado.Código = "" Then
						objFrm._UsoDelCFDIDefault = ""
						objFrm._EsFacturaGlobal = True
					Else
						objFrm._UsoDelCFDIDefault = ""
						objFrm._EsFacturaGlobal = False
					End If
					If objFrm.ShowDialog(Me.ParentForm) = DialogResult.Yes Then
						objFrm.ctrMétodoDePago.RegistroSeleccionado.Clonar(objMétodoDePago)
						objFrm.ctrFormaDePago.RegistroSeleccionado.Clonar(objFormaDePago)
						objFrm.ctrUsoDelCFDI.RegistroSeleccionado.Clonar(objUsoDelCFDI)
						strUUIDSustitución = objFrm.ctrUUIDASustituir.Text
						' Only the first two characters of the chosen periodicity text are stored.
						strPeriodicidad = objFrm.ctrPeriodicidad.SelectedItem.ToString.Substring(0, 2)
						dteMes = objFrm.ctrMes.Value
					End If
					'Elimino y libero memoria
					objFrm.Dispose()
					' The dialog's values were copied into the local variables before disposal, so
					' they remain usable after the form is released.
					objFrm = Nothing

					'Si no hay datos del timbrado no grabo
					If objMétodoDePago Is Nothing OrElse objFormaDePago Is Nothing OrElse objUsoDelCFDI Is Nothing Then
						ChangeNotificación(MensajeListo)
						Me.Refresh()
						Exit Sub
					End If
				End If

				'Grabando
				BloquearControles(True)
				ChangeProgresoControl(True, True)
				ChangeNotificación(MensajeGrabandoInformación)
				Me.Refresh()

				' A fresh record is built on every save and replaces the form's objRegistro before
				' the worker starts.
				objRegistro = New Database.Módulos.Ventas.Documentos.Registro
				With objRegistro
					VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
					.Tipo = CType(cmbTipoMovimientos.SelectedItem, Database.Módulos.Ventas.Configuración.Movimientos.Registro)
					.Folio = txtFolio.Text
					.Cliente = CType(ctrCliente.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro)
					.Fecha = dtpFecha.Value
					' The due date is the document date plus the client's credit days. For
					' example, 30 credit days puts it 30 days after dtpFecha.
					.FechaDeVencimiento = dtpFecha.Value.AddDays(CDbl(ctrCliente.RegistroSeleccionado.DíasDeCrédito))
					.Estatus = EstatusActivo
					.SubTotal = CDec(dblSubTotal.Value)
					.Descuento = CDec(dblDescuento.Value)
					' Tax and withholding totals come from the labels' Tag values, not their
					' displayed text.
					.Impuesto = CDbl(lblImpuesto.Tag)
					.ISRRetenido = CDbl(lblISRRetenido.Tag)
					.IVARetenido = CDbl(lblIVARetenido.Tag)
					.Total = CDec(dblTotal.Value)
					.Saldo = CDec(dblTotal.Value)
					' The open balance starts equal to the total. Movement types of kind Ninguno
					' carry no balance, so it becomes zero.
					If cmbTipoMovimientos.SelectedItem.Tipo = TipoMovimientosEnum.Ninguno Then .Saldo = 0
					.Vendedor = ObtenerVendedor()
					If .Tipo.Código = 4 Then
						.MétodoDePago = objMétodoDePago
						.FormaDePago = objFormaDePago
						.UsoDelCFDI = objUsoDelCFDI
						.FacturaGlobalPeriodicidad = strPeriodicidad
						.FacturaGlobalMes = dteMes
					End If

					'Lleno los Renglones del Registro
					With .Renglones
						' Line numbers follow grid order and are 1-based through Index + 1. Each
						' node's Tag must hold the article record, because costs are read from it.
						For Each nodRenglón As DevComponents.AdvTree.Node In ctrGrid.Nodes
							.Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro With {
								 .Sucursal = objRegistro.Sucursal.Código,
								 .Tipo = CShort(objRegistro.Tipo.Código),
								 .Folio = objRegistro.Folio,
								 .Cliente = CStr(ctrCliente.RegistroSeleccionado.Código),
								 .Renglón = nodRenglón.Index + 1,
								 .Cantidad = CDbl(ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.Cantidad)),
								 .Unidad = ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.Unidad),
								 .Artículo = CType(nodRenglón.Tag, Database.Módulos.Inventarios.Artículos.Registro),
								 .Descripción = ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.Descripción),
								 .SubTotalUnitario = CDec(ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.SubTotalUnitario)),
								 .ImpuestoUnitario = CDbl(ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.ImpuestoUnitario)),
								 .SubTotalTotal = CDbl(ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.SubTotalTotal)),
								 .Descuento = CDbl(ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.Descuento)),
								 .ImpuestoTotal = CDbl(ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.ImpuestoTotal)),
								 .ISRRetenido = CDbl(ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.ISRRetenido)),
								 .IVARetenido = CDbl(ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.IVARetenido)),
								 .Total = CDbl(ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.Total)),
								 .CostoUnitario = CDec(nodRenglón.Tag.Costo / nodRenglón.Tag.FactorDeConversión),
								 .CostoTotal = .Cantidad * .CostoUnitario
								 })
							' The header cost accumulates the same quantity times cost over
							' factor, so with the numbers above it grows by 30 per such line.
							objRegistro.Costo += CDbl(ctrGrid.GetColumnaValue(nodRenglón, ctrGrid.Columnas.Cantidad)) * nodRenglón.Tag.Costo / nodRenglón.Tag.FactorDeConversión
						Next
					End With
					.UUIDSustitución = strUUIDSustitución
					.UUIDCancelación = String.Empty
				End With

				Dim bckArgumentos As New BackgroundWorker.Argumentos With {
						.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación
						  }
				' The worker starts only when idle; the operation flag in the arguments tells it
				' to save.
				If Not ctrBackGroundWorker.IsBusy Then ctrBackGroundWorker.RunWorkerAsync(bckArgumentos)
			ElseIf sender Is ctrToolItemClose Then
				' Closing sets DialogResult to Cancel, which ends a modal display of this form.
				Me.DialogResult = DialogResult.Cancel
			ElseIf sender Is ctrToolItemCancel Then
				BloquearControles(True)
				ChangeProgresoControl(True, True)
				ChangeNotificación(MensajeEsperando)
				Me.Refresh()

				Dim strNotas As String = String.Empty
				' The comments application is opened in Consultar mode with the description of the
				' selected grid row as its name. The text it returns becomes the note.
				strNotas = Módulos.Aplicaciones.EjecutaAplicación(AplicacionesEnum.NPCOMENTARIOS,
														  NoAplica,
														  Me,
														  DatabaseAcciónEnum.Consultar,
														  False,
														  New Módulos.Aplicaciones.Referencias With {
															  .Objeto = String.Empty,
															  .ObjetoAdicional = 1000,
															  .Nombre = ctrGrid.GetColumnaValue(ctrGrid.SelectedNode, ctrGrid.Columnas.Descripción)
														  })
				ChangeNotificación(MensajeListo)
				ChangeProgresoControl(False, True)

				' Controls are unlocked before the note is applied, so the grid accepts the new
				' comment.
				DesbloquearControles(True)
				Me.Cursor = Cursors.Default

				'Lleno las Notas del Registro
				If strNotas <> String.Empty Then ctrGrid.AddComentario(ctrGrid.Columnas.Descripción, strNotas, True, 1000)
				' Switching to Mostrar and calling MostrarInfo refreshes the form in display mode
				' after the note is added.
				FormularioAcción = FormularioAcciónEnum.Mostrar
				MostrarInfo()
				ctrPanelRenglones.Focus()
			ElseIf sender Is ctrToolItemEdit Then
				' Starts in-place editing of the selected grid row at column index 7.
				ctrGrid.SelectedNode.BeginEdit(7)
			ElseIf sender Is ctrToolItemDelete Then
				If cmbTipoMovimientos.SelectedItem.Tipo <> TipoMovimientosEnum.Ninguno Then
					' When the total and balance differ, the balance has already been reduced by
					' other movements, so deletion is refused. Types of kind Ninguno skip this
					' check because their balance is always zero.
					If objRegistro.Total <> objRegistro.Saldo Then
						Mensajes.Show(<text>
										No puede ser cancelado este documento por que tiene ligado abonos, liquidaciones
										y/o otros movimientos.
									</text>.Value,
									Me,
									Titulo,
									True,
									MessageBoxButtons.OK,
									MessageBoxDefaultButton.Button1,
									False,
									String.Empty,
									True,
									Nothing,
									<text>

									</text>.Value)
						Exit Sub
					End If
				End If
				'Cuando no es nuevo lo elimino
				If Mensajes.ShowCancelarRegistro(Me, 0).Resultado = DialogResult.Yes Then
					If objRegistro.Tipo.Código = 4 Then
						Dim UUIDSustitución As String = String.Empty
						Dim UUIDCancelación As String = String.Empty

						'Seleccionaciones
						ChangeNotificación(MensajeEsperandoSelección)
						Me.Refresh()

						'Muestro el formulario de Info de la Cancelación
						Dim objFrm As New InformaciónCancelaciónFactura With {
								.Parámetros = Parámetros,
								.HelpId = _InformaciónCancelaciónFactura.Ayuda,
								._UUIDDeSustituciónDefault = objRegistro.UUIDCancelación
								  }
						If objFrm.ShowDialog(Me.ParentForm) = DialogResult.Yes Then
							' Select Case True takes the first checked reason. Only reason 01 also
							' carries the replacement UUID typed by the user, trimmed.
							Select Case True
								Case objFrm.ctrMotivo01.Checked
									UUIDSustitución = _Documentos.Registro.Cambio01
									UUIDCancelación = objFrm.ctrUUIDDeSustitución.Text.Trim
								Case objFrm.ctrMotivo02.Checked
									UUIDSustitución = _Documentos.Registro.Cambio02
								Case objFrm.ctrMotivo03.Checked
									UUIDSustitución = _Documentos.Registro.Cambio03
								Case objFrm.ctrMotivo04.Checked
									UUIDSustitución = _Documentos.Registro.Cambio04
							End Select
						End If
						'Elimino y libero memoria
						objFrm.Dispose()
						objFrm = Nothing

						'Si no hay motivo no cancelo
						If UUIDSustitución = String.Empty Then
							ChangeNotificación(MensajeListo)
							Me.Refresh()
							Exit Sub
						End If
						'Muestro el formulario para la cancelación de los datos con el Servicio de timbrado
						Dim blnTimbrado As Boolean = False
						Dim objCancelarFormularios As New CancelarDocumentosSAT
						' The replacement UUID is stored on objRegistro before that record is
						' passed to the SAT cancellation dialog.
						objRegistro.UUIDCancelación = UUIDCancelación
						objCancelarFormularios.objRegistro = objRegistro
						objCancelarFormularios._MotivoDeCancelación = UUIDSustitución
						blnTimbrado = objCancelarFormularios.ShowDialog(Me) = DialogResult.Yes
						objCancelarFormularios.Close()
						objCancelarFormularios.Dispose()

						'Valido si no timbro y salimos
						If blnTimbrado Then
							FormularioAcción = FormularioAcciónEnum.Eliminar
							MostrarInfo()
							ChangeNotificación(MensajeListo)
							Me.Cursor = Cursors.Default
							txtFolio.Focus()
						End If
					Else
						'Grabando
						BloquearControles(True)
						' Documents of other types skip the SAT step and are deleted directly by
						' the background worker.
						ChangeProgresoControl(True, True)
						ChangeNotificación(MensajeGrabandoInformación)
						Me.Refresh()

						Dim bckArgumentos As New BackgroundWorker.Argumentos With {
								.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación
								  }
						If Not ctrBackGroundWorker.IsBusy Then ctrBackGroundWorker.RunWorkerAsync(bckArgumentos)
					End If
				End If
			End If
		End Sub

#End Region

#End Region

#End Region

	End Class

End Namespace
