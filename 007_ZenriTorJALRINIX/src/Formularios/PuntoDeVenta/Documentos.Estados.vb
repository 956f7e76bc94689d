Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports ZenriTor.JALRINIX.Formularios.Inventarios
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Módulos.Restaurantes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports Artículos = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos
Imports Descuentos = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Descuentos

Namespace Formularios.PuntoDeVenta
	Partial Public Class Documentos
		Inherits CatalogForm

#Region " Variables privadas "

		''' <summary>
		''' Holds the serial numbers captured per grid row, each entry tied to its tree node and
		''' article code; AgregarArtículo skips entries whose node has Index -1, that is, rows no
		''' longer in the tree.
		''' </summary>
		Private SeriesDeRenglones As List(Of ListadoDeSeries)

		''' <summary>
		''' Reference name for the current ticket; CambiarEstado resets it to the Todas text on
		''' Registrar, and AgregarNodo asks the user for a name while it still holds that text or
		''' the default.
		''' </summary>
		Private NombreDelTicket As String

		''' <summary>
		''' Only its keys are read here: an article whose classification code is a key gets a
		''' preparation row in AgregarNodo.
		''' </summary>
		Private fhm As Dictionary(Of String, String)

		''' <summary>
		''' Preparation rows added by AgregarNodo for restaurant articles, each holding the
		''' quantity, description, classification and the node it belongs to.
		''' </summary>
		Private RenglonesDePreparación As List(Of RenglonesPreparación)

#End Region

#Region " Métodos privados "

		''' <summary>
		''' Resets the controls for the current FormularioAcción; only Registrar, Editar and
		''' Consultar are handled, and any other value leaves the form untouched.
		''' </summary>
		Private Sub CambiarEstado()
			Select Case FormularioAcción
				Case CatalogForm.FormularioAcciónEnum.Registrar
					CancelarEdición(False, True, False, False, False, False, False)
					' The current record is dropped before the controls are repainted, so nothing
					' from the previous document stays bound.
					objRegistro = Nothing
					ÚltimoRegistro(Nothing)
					ctrStatusBarArea1.Text = S.ListoParaRegistrar
					ctrStatusBarArea1.Visible = True
					ctrStatusBarArea2.Text = S.PresionePFParaSeriesExtra + NombreDeCaja + S.ParaLlamarExtraerValuacion
					ctrStatusBarArea2.Visible = True
					ctrStatusBar.RecalcLayout()
					btnGuardar.Enabled = False
					btnEditar.Enabled = False
					txtCantidad.Enabled = False
					txtArtículo.Enabled = False
					tvwDetalles.Enabled = False
					txtFecha.Enabled = False
					txtId.Enabled = False
					txtCliente.Enabled = False
					btnAgregar.Enabled = False
					' The notes start with the next folio, so each reset shows the number the
					' document will get.
					txtNotas.Text = S.NotasDeDocumento + ObtenerSiguienteFolio()
					txtFolioInterno.Text = PuertoCorteCaja + S.NombreDeTerminal
					txtFolioInterno.Visible = False
					NombreDelTicket = S.Todas_VaronIneutro_
					pnlCliente.Text = S.Predeterminado_VarónSingular_
					pnlCliente.Tag = S.Predeterminado_VarónSingular_
					cmbListaPrecios.Text = S.Predeterminado_VarónSingular_
					' A remembered last client is restored; otherwise the panel and price list
					' keep the default text.
					If ÚltimoCliente IsNot Nothing Then
						ÚltimoCliente.Clonar(Cliente)
						pnlCliente.Text = S.DatosCliente(0) + Cliente.Código + S.DatosCliente(1) + Cliente.NombreFiscal + S.DatosCliente(2) + Cliente.RFC + S.DatosCliente(3)
						pnlCliente.Tag = ÚltimoCliente
						' Client price-list numbers start at 1 while the list is zero-based, so
						' list 1 reads ListaDePrecios(0).
						cmbListaPrecios.Text = S.ListaDePrecios + ListaDePrecios(Cliente.ListaDePrecios - 1).Nombre + S.ParaLlamarExtraerValuacion
					End If
					txtCantidad.Value = 1
					txtArtículo.Text = S.Predeterminado_VarónSingular_
					txtArtículo.RegistroSeleccionado = Nothing
					' Only Registrar clears the grid rows; Editar and Consultar keep the captured
					' lines.
					tvwDetalles.Nodes.Clear()
					tvwDetalles.CanDeleteWithSuprim = True
					Modificado = False
					CambiarEstadoMonedas()
				Case CatalogForm.FormularioAcciónEnum.Editar
					CancelarEdición(False, True, False, False, False, False, False)
					objRegistro = Nothing
					ÚltimoRegistro(Nothing)
					ctrStatusBarArea1.Text = S.ListoParaRegistrar
					ctrStatusBar.RecalcLayout()
					btnGuardar.Enabled = False
					btnEditar.Enabled = True
					txtCantidad.Enabled = False
					txtArtículo.Enabled = False
					tvwDetalles.Enabled = False
					txtFecha.Enabled = False
					txtId.Enabled = False
					txtCliente.Enabled = False
					btnAgregar.Enabled = False
					txtNotas.Text = S.NotasDeDocumento + ObtenerSiguienteFolio()
					pnlCliente.Text = S.Predeterminado_VarónSingular_
					pnlCliente.Tag = S.Predeterminado_VarónSingular_
					cmbListaPrecios.Text = S.Predeterminado_VarónSingular_
					If ÚltimoCliente IsNot Nothing Then ÚltimoCliente.Clonar(Cliente)
					If Cliente IsNot Nothing Then
						pnlCliente.Text = S.DatosCliente(0) + Cliente.Código + S.DatosCliente(1) + Cliente.NombreFiscal + S.DatosCliente(2) + Cliente.RFC + S.DatosCliente(3)
						pnlCliente.Tag = Cliente
						cmbListaPrecios.Text = S.ListaDePrecios + ListaDePrecios(Cliente.ListaDePrecios - 1).Nombre + S.ParaLlamarExtraerValuacion
					End If
					txtCantidad.Value = 1
					txtArtículo.Text = S.Predeterminado_VarónSingular_
					txtArtículo.RegistroSeleccionado = Nothing
					tvwDetalles.CanDeleteWithSuprim = True
					FormularioAcción = CatalogForm.FormularioAcciónEnum.Editar
					Modificado = False
					CambiarEstadoMonedas()
				Case CatalogForm.FormularioAcciónEnum.Consultar
					CancelarEdición(False, True, False, False, False, False, False)
					objRegistro = Nothing
					' AccionesEspeciales names denied actions, so each of these buttons is enabled
					' only when its action is absent from the list.
					btnNuevo.Enabled = Not AccionesEspeciales.Contains(S.AccionNuevo)
					btnCancelar.Enabled = Not AccionesEspeciales.Contains(S.AccionCancelar)
					' Row buttons also need the button to be visible and at least one row in the
					' grid; Consultar with an empty grid leaves them disabled.
					btnQuitar.Enabled = btnQuitar.Visible AndAlso tvwDetalles.Nodes.Count > 0 AndAlso Not AccionesEspeciales.Contains(S.AccionRenglones)
					btnQuitarTodos.Enabled = btnQuitarTodos.Visible AndAlso tvwDetalles.Nodes.Count > 0 AndAlso Not AccionesEspeciales.Contains(S.AccionModificarLista)
					' Buttons and items that also compare a printer setting with the default text
					' stay disabled until that printer is configured.
					btnDivTodos.Enabled = btnDivTodos.Visible AndAlso tvwDetalles.Nodes.Count > 0 AndAlso ImpresoraDeTickets <> S.Predeterminado_VarónSingular_ AndAlso Not AccionesEspeciales.Contains(S.AccionFacturar)
					btnDocRel.Enabled = btnDocRel.Visible AndAlso tvwDetalles.Nodes.Count > 0
					mnuPersonalizar.Enabled = True
					itmReimprimir.Enabled = Not AccionesEspeciales.Contains(S.AccionReimprimir)
					itmBorrarEntrada.Enabled = Not AccionesEspeciales.Contains(S.AccionBorrarEntrada)
					btnMás.Enabled = True
					itmExportaroExcel.Enabled = Not AccionesEspeciales.Contains(S.AccionExportarExcel) AndAlso ImpresoraDeTickets <> S.Predeterminado_VarónSingular_
					itmExportaroTexto.Enabled = Not AccionesEspeciales.Contains(S.AccionExportarExcel) AndAlso ImpresoraDeTickets <> S.Predeterminado_VarónSingular_
					itmVerPoliza.Enabled = Not AccionesEspeciales.Contains(S.AccionVerPóliza) AndAlso ImpresoraDeCortes <> S.Predeterminado_VarónSingular_
					itmVerVenta.Enabled = Not AccionesEspeciales.Contains(S.AccionVerVenta) AndAlso ImpresoraDeTickets <> S.Predeterminado_VarónSingular_
					btnFuncionesEspeciales.Enabled = True
					itmDesbloquearSeries.Enabled = Not AccionesEspeciales.Contains(S.AccionDesbloquearSeries)
					itmRecalcular.Enabled = Not AccionesEspeciales.Contains(S.AccionRecalcularVenta)
					btnGuardar.Enabled = True
					btnEditar.Enabled = False
					txtCantidad.Enabled = True
					txtArtículo.Enabled = True
					tvwDetalles.Enabled = True
					pnlCliente.Text = S.Predeterminado_VarónSingular_
					pnlCliente.Tag = S.Predeterminado_VarónSingular_
					cmbListaPrecios.Text = S.Predeterminado_VarónSingular_
					If Cliente IsNot Nothing Then
						pnlCliente.Text = S.DatosCliente(0) + Cliente.Código + S.DatosCliente(1) + Cliente.NombreFiscal + S.DatosCliente(2) + Cliente.RFC + S.DatosCliente(3)
						pnlCliente.Tag = Cliente
						cmbListaPrecios.Text = S.ListaDePrecios + ListaDePrecios(Cliente.ListaDePrecios - 1).Nombre + S.ParaLlamarExtraerValuacion
					End If
					txtCantidad.Value = 1
					txtArtículo.Text = S.Predeterminado_VarónSingular_
					txtArtículo.RegistroSeleccionado = Nothing
					tvwDetalles.CanDeleteWithSuprim = True
					FormularioAcción = CatalogForm.FormularioAcciónEnum.Consultar
					Modificado = False
					CambiarEstadoMonedas()
					' The handlers are called directly so the selection-dependent controls and the
					' quantity box react as if the user had selected a row and entered quantity.
					tvwDetalles_SelectedIndexChanged(tvwDetalles, EventArgs.Empty)
					txtCantidad_GotFocus(txtCantidad, EventArgs.Empty)
					' The company setting picks where capture starts: the article box when
					' UnoDefault is set, otherwise quantity.
					If ConfiguraciónEmpresarial.UnoDefault Then
						txtArtículo.Focus()
					Else
						txtCantidad.Focus()
					End If
			End Select
		End Sub
#End Region

#Region " Métodos púlicos "

		''' <summary>
		''' The cash-sale client code is refused unless the user holds the change-client action. An
		''' accepted client is applied through Clonar with the form's Cliente, and the state returns
		''' to Consultar so CambiarEstado repaints the client panel and price list.
		''' </summary>
		Public Sub AsignarCliente(ByVal Cliente As Clientes.Registro)
			If AccionesEspeciales.Contains(S.AccionPermitirCambioDeCliente) OrElse Cliente.Código <> S.CódigoDeClientedEnEfectivo Then
				Cliente.Clonar(Me.Cliente)
				FormularioAcción = CatalogForm.FormularioAcciónEnum.Consultar
				CambiarEstado()
				txtCantidad_GotFocus(txtCantidad, EventArgs.Empty)
			End If
		End Sub

#End Region

#Region " Métodos privados "

		''' <summary>
		''' Adds one grid row and returns its node, or Nothing when AddNewRow adds none, in which
		''' case no lookup, prompt or preparation row follows. GetImportes turns on the restaurant
		''' preparation step.
		''' </summary>
		Private Function AgregarNodo(ByVal Cantidad As Double, ByVal UnidadDeVenta As String, ByVal Código As String, ByVal Nombre As String, ByVal Precio As Double, ByVal Impuestos As Double, ByVal Importe As Double, ByVal Descuento As Double, ByVal IVARetenido As Double, ByVal ISRRetenido As Double, ByVal Neto As Double, ByVal Total As Double, ByVal objArtículo As Artículos.Registro, Optional ByVal GetImportes As Boolean = False) As DevComponents.AdvTree.Node
			Dim objNodo As DevComponents.AdvTree.Node = tvwDetalles.AddNewRow(Cantidad, UnidadDeVenta, Código, Nombre, Precio, Impuestos, Importe, Descuento, IVARetenido, ISRRetenido, Neto, Total)
			If objNodo IsNot Nothing Then
				objNodo.Tag = objArtículo
				If objArtículo IsNot Nothing Then
					With objArtículo.ParámetrosEspeciales
						' The article code is escaped with the MySQL helper before it goes into
						' the Where text, so a quote in a code cannot end the literal.
						.FillRecord(New Parámetros() With {.Where = S.ArticuloCodigo + "'" + AplicacionesEnum.INVART.ToString() + "' AND " + S.Código + " = '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(objArtículo.Código) + "';"})
					End With
					' A preparation row is recorded only when the caller asks for it, the licence
					' is for a restaurant and the article's classification is a key of fhm.
					If GetImportes AndAlso Licencia.EsRestaurante() AndAlso fhm.ContainsKey(objArtículo.Clasificación.Código) Then
						If NombreDelTicket = S.Predeterminado_VarónSingular_ OrElse NombreDelTicket = S.Todas_VaronIneutro_ Then
							Dim objFolioInterno As Object
							' The dialog opens again until it closes with Yes, so the ticket gets
							' a name before the row is recorded; each pass disposes its dialog.
							Do
								objFolioInterno = Nothing
								ChangeNotificación(Constantes.MensajeEsperandoNombreReferencia)
								Dim objForma As New NombreTicket()
								objForma.HelpId = HelpId
								objForma.Caja = NombreDeCaja
								If objForma.ShowDialog(Me) = DialogResult.Yes Then
									objFolioInterno = objForma.Referencia
								End If
								objForma.Dispose()
								objForma = Nothing
							Loop While objFolioInterno Is Nothing
							NombreDelTicket = CStr(objFolioInterno)
						End If
						RenglonesDePreparación.Add(New RenglonesPreparación() With {.Cantidad = Cantidad, .Descripción = Nombre, .Comentario = S.Predeterminado_VarónSingular_, .Nodo = objNodo, .Clasificación = objArtículo.Clasificación.Código})
					End If
					' The grid's insert handler is called with the new row's index, so code that
					' reacts to inserted rows runs for this row.
					tvwDetalles_AfterNodeInsertOrDeleteOrExpandCollapse(objNodo.Index)
				End If
			End If
			Return objNodo
		End Function

		Private Sub AgregarArtículo()
			Dim Descuento As Double = 0
			Dim objDescuento As New Descuentos.Registro()
			' At most one discount record is read, picked by the given order among those that
			' match branch, classification, article, client type, line of business, client and
			' today's date.
			objDescuento.FillRecord(New Parámetros() With {.Where = S.DescuentosSucursal + EstructuraGlobal.SucursalDeTrabajo.Código + S.DescuentosClasificación + CType(txtArtículo.RegistroSeleccionado, Artículos.Registro).Clasificación.Código + S.DescuentosArtículo + CType(txtArtículo.RegistroSeleccionado, Artículos.Registro).Código + S.DescuentosTipoCliente + Cliente.Tipo.Código + S.DescuentosGiro + Cliente.Giro.Código + S.DescuentosCliente + Cliente.Código + S.DescuentosFechaInicial + Now.ToString(S.FormatoFechaBD) + S.DescuentosFechaFinal + Now.ToString(S.FormatoFechaBD) + S.DescuentosCierre, .OrderBy = S.DescuentosOrden, .NúmeroRegistros = 1})
			If objDescuento IsNot Nothing Then
				Descuento = CDbl(objDescuento.Porcentaje)
			End If
			' The stored percentage becomes an amount for the whole line: price 200, quantity 3
			' and 10 percent give 60.
			If Descuento > 0 Then
				Descuento = CDbl(CType(txtArtículo.RegistroSeleccionado, Artículos.Registro).Precio) * txtCantidad.Value * Descuento / 100
			End If
			With CType(txtArtículo.RegistroSeleccionado, Artículos.Registro)
				' A serial-controlled article is refused when the grid does not allow duplicates.
				If .ControlDeSeries AndAlso Not tvwDetalles.PermitirDuplicados Then
					Mensajes.ShowErrorSeriesEnDuplicados(Me, 0)
					Exit Sub
				End If
				If .ControlDeSeries Then
					' A serial-controlled article goes on only when the user's list holds both the
					' rows action and the invoice action.
					If Not AccionesEspeciales.Contains(S.AccionRenglones) OrElse Not AccionesEspeciales.Contains(S.AccionFacturar) Then
						Mensajes.ShowErrorSeriesEnMemoria(Me, 0)
						Exit Sub
					End If
				End If
				Dim lstSeries As New List(Of String)
				If .ControlDeSeries Then
					' One serial is required per unit; CInt rounds a fractional quantity to the
					' nearest whole number.
					Dim TotalSeries As Integer = CInt(txtCantidad.Value)
					Dim Continuar As Boolean = True
					Dim objForma As New Artículo.NúmerosDeSerie()
					objForma.Parámetros = Parámetros
					objForma.ClaveAutorizada = S.ClaveNúmerosDeSerie
					objForma.HelpId = HelpId + S.ClaveNúmerosDeSerie
					objForma.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Consultar
					objForma.objRegistro = CType(txtArtículo.RegistroSeleccionado, Artículos.Registro)
					objForma.NombreReferencia = CStr(CallByName(txtArtículo.RegistroSeleccionado, S.PropiedadNombre, CallType.Get))
					objForma.TotalSeriesNecesarias = TotalSeries
					objForma.SeriesCapturadasPreviamente = New List(Of String)
					' Serials already captured for the same article in rows still in the tree are
					' handed to the dialog along with the article.
					For Each objSeries As ListadoDeSeries In SeriesDeRenglones
						If objSeries.Nodo.Index <> -1 AndAlso objSeries.Artículo = objForma.objRegistro.Código Then
							objForma.SeriesCapturadasPreviamente.AddRange(objSeries.Series)
						End If
					Next
					objForma.PermitirConsecutivos = False
					' Anything other than Yes ends the method before any amount is computed or any
					' row is added.
					If objForma.ShowDialog(ParentForm) = DialogResult.Yes Then
						lstSeries = objForma.objColección.ToList()
					Else
						Continuar = False
					End If
					objForma.Dispose()
					objForma = Nothing
					If Not Continuar Then
						Exit Sub
					End If
				End If
				Dim RetenciónISR As Double = 0
				Dim RetenciónIVA As Double = 0
				' Client retention percentages become fractions, so 10 becomes 0.1; zero or
				' negative values stay 0.
				If Cliente.RetenciónISR > 0 Then
					RetenciónISR = CDbl(Cliente.RetenciónISR / 100)
				End If
				If Cliente.RetenciónIVA > 0 Then
					RetenciónIVA = CDbl(Cliente.RetenciónIVA / 100)
				End If
				Dim Impuestos As Double = 0
				Dim Importe As Double = 0
				Dim TasaIVARetenido As Double = 0
				Dim LímiteInferior As Double = 0
				Dim LímiteSuperior As Double = 0
				' With this company parameter the captured price counts as tax-included and net of
				' retentions, and is changed on the selected article record itself. With price
				' 100, tax 16 and ISR 0.10, 116 divided by 1.06 gives about 109.43; that plus 16
				' percent tax minus 10 percent ISR comes back to 116.
				If ConfiguraciónEmpresarial.ParámetrosEspeciales.Contains(Constantes.ParámetrosEspeciales_PVTA_CalcularImpuestosSobreNeto) Then
					Dim PrecioConImpuestos As Double = CDbl(.Precio * (1 + ListaDeImpuestos(CInt(.ImpuestoDeVenta - 1)).Factor / 100))
					Dim Divisor As Double = CDbl(1 + ListaDeImpuestos(CInt(.ImpuestoDeVenta - 1)).Factor / 100) - RetenciónISR - RetenciónIVA * CDbl(ListaDeImpuestos(CInt(.ImpuestoDeVenta - 1)).Factor / 100)
					.Precio = CDec(PrecioConImpuestos / Divisor)
				End If
				' Tax is taken on the discounted amount: price 100, quantity 2, discount 20 and
				' tax 16 give 180 times 0.16, which is 28.8.
				Impuestos = (CDbl(.Precio) * txtCantidad.Value - Descuento) * CDbl(ListaDeImpuestos(CInt(.ImpuestoDeVenta - 1)).Factor / 100)
				Importe = CDbl(.Precio) * txtCantidad.Value - Descuento
				' Retained VAT expressed as a share of the discounted amount: 28.8 times 0.1 over
				' 180 gives 0.016.
				TasaIVARetenido = Impuestos * RetenciónIVA / Importe
				' The rate is rounded to six decimals before the allowed range for the retention
				' amount is asked for.
				LímiteInferior = ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteInferior(Importe, CDbl(FormatNumber(TasaIVARetenido, 6)))
				LímiteSuperior = ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteSuperior(Importe, CDbl(FormatNumber(TasaIVARetenido, 6)))
				' From here RetenciónIVA holds an amount, not a rate: 28.8 times 0.1 gives 2.88.
				RetenciónIVA = Impuestos * RetenciónIVA
				' An amount outside the allowed range is replaced by the midpoint of the two
				' limits.
				If RetenciónIVA < LímiteInferior OrElse RetenciónIVA > LímiteSuperior Then
					RetenciónIVA = (LímiteSuperior + LímiteInferior) / 2
				End If
				' The line's gross amount is passed without the discount, which travels
				' separately. The last amount is the discounted total with tax, 180 times 1.16
				' giving 208.8 in the example, and True asks AgregarNodo for the restaurant step.
				Dim objNodo As DevComponents.AdvTree.Node = AgregarNodo(txtCantidad.Value, .UnidadDeVenta, .Código, .Nombre, CDbl(.Precio), CDbl(.Precio * ListaDeImpuestos(CInt(.ImpuestoDeVenta - 1)).Factor / 100), CDbl(.Precio) * txtCantidad.Value, Descuento, Impuestos, (CDbl(.Precio) * txtCantidad.Value - Descuento) * RetenciónISR, RetenciónIVA, (CDbl(.Precio) * txtCantidad.Value - Descuento) * CDbl(1 + ListaDeImpuestos(CInt(.ImpuestoDeVenta - 1)).Factor / 100), CType(txtArtículo.RegistroSeleccionado, Artículos.Registro), True)
				If objNodo IsNot Nothing Then
					objNodo.Tag = txtArtículo.RegistroSeleccionado
					' A serial entry is kept only when serials were captured, and ToList gives the
					' entry its own copy of the list.
					If lstSeries.Count > 0 Then
						SeriesDeRenglones.Add(New ListadoDeSeries() With {.Nodo = objNodo, .Artículo = CStr(CallByName(txtArtículo.RegistroSeleccionado, S.PropiedadCódigo, CallType.Get)), .Series = lstSeries.ToList()})
					End If
					tvwDetalles.SelectedNode = objNodo
					tvwDetalles.SelectedNode.EnsureVisible()
				End If
				' Returning to Consultar repaints the controls and leaves quantity at 1, ready for
				' the next article.
				FormularioAcción = CatalogForm.FormularioAcciónEnum.Consultar
				CambiarEstado()
				txtCantidad_GotFocus(txtCantidad, EventArgs.Empty)
			End With
		End Sub

#End Region

	End Class
End Namespace
