' Handles the sales-document form's toolbar actions, its record lookups and the editing of its
' tree of line items. A toolbar click does one of three things: it expands the print options, it
' copies the lines of another sales document found by folio into tvPartidas, or it launches
' another application. Lookup controls raise a status event. That event either switches the form
' to editing an existing folio, or checks a chosen article for movement blocks, stock and price
' permission before AgregarRenglón adds it. Tree events for deletion, duplicate rows, selection
' and double click keep Modificado, the totals and the row-option buttons in step. Many paths end
' by setting FormularioAcción, calling ActualizarControles and sending focus back to txtCantidad
' through tvKeyDown.
Imports ZenriTor.Core.Database.Enumeraciones

Namespace Formularios.Ventas

    'Se reimplementan los eventos de ctrTemBar para realizar  la accion de ctrTemBar_ToolBarItemActionChange de la clase catalagForm (padre)
    'se reescribe el encabezado de la clase de CatalogFom (padre) (Inherits ZenriTor.Core.Forms.Templates.CatalogForm)
    Partial Public Class Documentos
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

        ''' <summary>
        ''' Dispatches on the Tag of the toolbar item that was clicked, so each Case compares
        ''' against the Tag of a known item and anything unmatched falls to Case Else.
        ''' </summary>
        Private Sub ctrTemBar_ToolBarItemActionChange(ByVal Tag As String) Handles Me.ToolBarItemActionChange
            'Se agrega el buscar la preCotizacion
            Select Case Tag
                ' The first click on print only expands its option list and leaves; once it is
                ' expanded, this case does nothing more here.
                Case ctrToolItemPrint.Tag
                    If Not ctrToolItemPrint.Expanded Then
                        ctrToolItemPrint.Expanded = True 'Expandimos las opciones
                        Exit Sub
                    End If
                ' The four document-type items share one branch, and index is the only thing that
                ' tells the search which kind of document to look for.
                Case ctrToolItemPresupuestos.Tag, ctrToolItemOrdenesDeVenta.Tag, ctrToolItemFacturas.Tag, ctrToolItemRemisiones.Tag
                    'Para buscar las preCotizaciones
                    Dim index As Integer
                    Dim buscar As Boolean
                    Dim preCotizacion As Database.Módulos.Ventas.Documentos.Registro
                    preCotizacion = New Database.Módulos.Ventas.Documentos.Registro
                    index = 0
                    buscar = True
                    'Se Valida el cuando se desea buscar presupuestos, ordenesDeVenta, Facturas o Remisiones
                    If buscar = (Tag = ctrToolItemPresupuestos.Tag) Then
                        index = 1
                    ElseIf buscar = (Tag = ctrToolItemOrdenesDeVenta.Tag) Then
                        index = 2
                    ElseIf buscar = (Tag = ctrToolItemFacturas.Tag) Then
                        index = 3
                    ElseIf buscar = (Tag = ctrToolItemRemisiones.Tag) Then
                        index = 4
                    End If
                    ' Searches VENDOC records with an equality filter, passing index and the
                    ' Nombre of the folio now selected; txtFolio.RegistroSeleccionado must not be
                    ' Nothing here, or reading .Nombre throws.
                    preCotizacion = Módulos.Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.VENDOC, ModificadoresSqlEnum.WhereIgual, Módulos.Constantes.Nombre, index, txtFolio.RegistroSeleccionado.Nombre, False)

                    ' When the search returns Nothing, the case ends and the form is left
                    ' unchanged.
                    If preCotizacion IsNot Nothing Then
                        With preCotizacion
                            '• Aquí agrega los renglones traídos de la preCotización
                            For Each RenglonPreCotizacion As Database.Módulos.Ventas.Documentos.Renglones.Registro In .Renglones
                                ' Each source line becomes a new row with its cells in this fixed
                                ' order: quantity, unit, code, description, unit subtotal, unit
                                ' tax, subtotal, discount, total tax, withheld ISR, withheld IVA,
                                ' total. The new node is made the selection so the next statement
                                ' can tag it.
                                tvPartidas.SelectedNode = tvPartidas.AddNewRow({
                                                            RenglonPreCotizacion.Cantidad,
                                                            RenglonPreCotizacion.Unidad,
                                                            RenglonPreCotizacion.Artículo.Código,
                                                            RenglonPreCotizacion.Descripción,
                                                            RenglonPreCotizacion.SubTotalUnitario,
                                                            RenglonPreCotizacion.ImpuestoUnitario,
                                                            RenglonPreCotizacion.SubTotalTotal,
                                                            RenglonPreCotizacion.Descuento,
                                                            RenglonPreCotizacion.ImpuestoTotal,
                                                            RenglonPreCotizacion.ISRRetenido,
                                                            RenglonPreCotizacion.IVARetenido,
                                                            RenglonPreCotizacion.Total
                                                            })
                                ' The full article record is kept on the node so later code can
                                ' reach it from the row.
                                tvPartidas.SelectedNode.Tag = RenglonPreCotizacion.Artículo
                            Next
                            ' After copying, the selection goes back to the first row; an empty
                            ' source leaves the selection on whatever was selected before.
                            If tvPartidas.Nodes.Count > 0 Then tvPartidas.SelectedNode = tvPartidas.Nodes(0)
                        End With

                        ' Switching to add-new mode and refreshing the controls lets the user keep
                        ' adding lines below the copied ones.
                        FormularioAcción = FormularioAcciónEnum.AgregarNuevo
                        ActualizarControles()
                        tvKeyDown(txtCantidad, EventArgs.Empty)
                        txtCantidad.Focus()
                        Exit Sub
                    End If
                Case Else
                    ' Any other tag is passed on as an application to run, with no database
                    ' action.
                    Módulos.Aplicaciones.EjecutaAplicación(Tag, Módulos.Constantes.Nombre, Me, DatabaseAcciónEnum.Nada, False, Nothing)
            End Select
        End Sub

        ''' <summary>
        ''' Each flag enables its toolbar button, and all default to True, so a call with no
        ''' arguments enables every visible button; save and close also copy their state onto their
        ''' separator items.
        ''' </summary>
        Private Sub tbActivarDesactivar(Optional ByVal chkGuardar As Boolean = True, Optional ByVal chkCerrar As Boolean = True, Optional ByVal chkNuevo As Boolean = True, Optional ByVal chkEditar As Boolean = True, Optional ByVal chkEliminar As Boolean = True, Optional ByVal chkBuscar As Boolean = True, Optional ByVal chkImprimir As Boolean = True)
            ctrToolItemSave.Enabled = chkGuardar
            ctrToolBarSpItemSave.Enabled = ctrToolItemSave.Enabled
            ctrToolItemClose.Enabled = chkCerrar
            ctrToolBarSpItemClose.Enabled = ctrToolItemClose.Enabled
            ' A hidden button is always left disabled, whatever its flag says.
            ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, chkNuevo)
            ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, chkEditar)
            ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, chkEliminar)
            ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, chkBuscar)
            ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, chkImprimir)
        End Sub

        ''' <summary>
        ''' Returns True when the given quantity may be used on the document.
        ''' </summary>
        Private Function ValidarExistencia(ByVal Artículo As Database.Módulos.Inventarios.Artículos.Registro, ByVal Cantidad As Double) As Boolean
            ' The check is skipped when the document type's ValidarExistencia is 0, or when the
            ' article chosen in txtArtículo has no stock control; this flag is read from
            ' txtArtículo's record rather than from the Artículo argument.
            If TipoDocumento.ValidarExistencia = 0 OrElse Not CType(txtArtículo.RegistroSeleccionado, Database.Módulos.Inventarios.Artículos.Registro).ControlDeExistencias Then
                Return True
            Else
                Dim mostrarMensaje As Boolean = Not AccionesEspeciales.Contains("")
                ' The quantity is divided by the article's conversion factor before the stock
                ' check, so 12 units with a factor of 6 are checked as 2.
                If Database.Módulos.Inventarios.Existencias.Registro.ValidarExistencia(Artículo, Cantidad / CDbl(Artículo.FactorDeConversión), mostrarMensaje) Then
                    Return True
                Else
                    ' When stock is short, the outcome comes from the dialog, which receives the
                    ' document type's ValidarExistencia setting, so that setting decides whether
                    ' the user may go on.
                    Return Módulos.Mensajes.ShowExistenciaInsuficiente(Me, TipoDocumento.ValidarExistencia, 0, "")
                End If
            End If
        End Function

        Private Sub Búsqueda_BuscandoRegistro(ByVal sender As Object)
            ' While a lookup is open, the notification area shows the waiting-for-selection
            ' message.
            ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelección)
        End Sub

        ''' <summary>
        ''' Raised after a lookup control changes its selection. Because sender is Object, Modified,
        ''' RegistroSeleccionado and Validado are bound late, at run time. Select Case True runs the
        ''' first branch whose sender test holds. Paths that do not Exit Sub end by marking sender
        ''' validated and calling tvKeyDown.
        ''' </summary>
        Private Sub Búsqueda_EstatusChanged(ByVal sender As Object, ByVal RegistroAnterior As Object)
            Select Case True
                Case sender Is txtFolio
                    ' A control whose value the user did not change is ignored.
                    If Not sender.Modified Then Exit Sub
                    If sender.RegistroSeleccionado IsNot Nothing AndAlso sender.RegistroSeleccionado.Nombre <> "" Then
                        ' When the displayed text differs from the record's name, the control is
                        ' disabled, shows the name, and gets back the previous record as its
                        ' selection; the form then enters edit mode either way.
                        If txtFolio.Text <> txtFolio.RegistroSeleccionado.Nombre Then
                            txtFolio.Enabled = False
                            txtFolio.Text = txtFolio.RegistroSeleccionado.Nombre
                            txtFolio.RegistroSeleccionado = RegistroAnterior
                        End If
                        FormularioAcción = FormularioAcciónEnum.Editar
                        ActualizarControles()
                        dtFecha.Focus()
                    Else
                        ' With no usable record, the folio is cleared and focus returns to it for
                        ' another try.
                        txtFolio.Text = ""
                        txtFolio.Focus()
                        ChangeNotificación("")
                        Cursor = Cursors.Default
                    End If
                ' The client lookup needs only the common tail after the Select.
                Case sender Is objCliente
                Case sender Is txtArtículo
                    If Not sender.Modified Then Exit Sub
                    If txtArtículo.RegistroSeleccionado IsNot Nothing AndAlso txtArtículo.RegistroSeleccionado.Nombre <> "" Then
                        With CType(txtArtículo.RegistroSeleccionado, Database.Módulos.Inventarios.Artículos.Registro)
                            ' The description and its Tag both start as the article name; the Tag
                            ' holds the text used when matching duplicate rows, and the editor
                            ' below may replace it.
                            txtDescripción.Text = .Nombre
                            txtDescripción.Tag = .Nombre
                            txtPrecio.Value = CDbl(.Precio)
                            ' An article blocked for sales, or for all movements, shows a message
                            ' and the form resets to add-new mode without adding a row.
                            If txtArtículo.RegistroSeleccionado.BloqueoMovimientos = Módulos.Enumeraciones.TipoArtículosBloqueoMovimientosEnum.Ventas_y_Salidas OrElse txtArtículo.RegistroSeleccionado.BloqueoMovimientos = Módulos.Enumeraciones.TipoArtículosBloqueoMovimientosEnum.Todos Then
                                Módulos.Mensajes.Show("", Me, "", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
                                FormularioAcción = FormularioAcciónEnum.AgregarNuevo
                                ActualizarControles()
                                tvKeyDown(txtCantidad, EventArgs.Empty)
                                txtCantidad.Focus()
                                Exit Sub
                            End If
                            If .EsModificable Then
                                ' A modifiable article opens the text editor with the current
                                ' description and 1000 as the extra value, and whatever it returns
                                ' becomes the description Tag.
                                txtDescripción.Tag = Módulos.Aplicaciones.EjecutaAplicación(Módulos.Aplicaciones.AplicacionesEnum.EDITORTEXTO, "", Me, DatabaseAcciónEnum.Modificar, False, New Módulos.Aplicaciones.Referencias With {.Objeto = txtDescripción.Tag, .ObjetoAdicional = 1000, .Nombre = .Nombre})
                            End If
                            Dim renglón As DevComponents.AdvTree.Node = Nothing
                            ' When duplicates are allowed, renglón stays Nothing, so the first
                            ' branch below is always taken.
                            If Not TipoDocumento.PermitirDuplicados Then
                                renglón = tvPartidas.GetRowWithValue({"Nombre", ""}, {.Código, CStr(txtDescripción.Tag)})
                            End If
                            If renglón Is Nothing Then
                                ' For document types whose Nombre is 3 or 4, stock is checked
                                ' against what this article already has in the tree plus the typed
                                ' quantity; with 5 already listed and 2 typed, 7 is checked.
                                If cmbTipoDocumento.SelectedItem.Nombre = 3 OrElse cmbTipoDocumento.SelectedItem.Nombre = 4 Then
                                    Dim cantidad As Double = tvPartidas.SumarColumnaWhere("", "Nombre", txtArtículo.RegistroSeleccionado.Nombre) + txtCantidad.Value
                                    If Not ValidarExistencia(CType(txtArtículo.RegistroSeleccionado, Database.Módulos.Inventarios.Artículos.Registro), cantidad) Then
                                        ' A failed check clears the article, description and price
                                        ' and turns validation back on, so the user must pick
                                        ' again.
                                        txtArtículo.Text = ""
                                        txtArtículo.RegistroSeleccionado = Nothing
                                        txtDescripción.Text = ""
                                        txtPrecio.Value = 0
                                        txtArtículo.Focus()
                                        txtArtículo.CausesValidation = True
                                        Exit Sub
                                    End If
                                End If
                                ' With price changes blocked, the article's price is used as it
                                ' is; a zero price is refused unless the VenderACero permission
                                ' allows it.
                                If Permisos.ModificarPrecio = Módulos.Enumeraciones.ModificarPrecioEnum.Bloquear Then
                                    If txtPrecio.Value = 0 AndAlso Not Permisos.VenderACero Then
                                        Módulos.Mensajes.Show("", Me, "", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, "")
                                        txtArtículo.Text = ""
                                        txtDescripción.Text = ""
                                        txtArtículo.Focus()
                                        ChangeNotificación("")
                                        Cursor = Cursors.Default
                                        Exit Sub
                                    End If
                                    AgregarRenglón()
                                Else
                                    ' Otherwise no row is added here: quantity and article are
                                    ' locked and editing moves on to txtPrecio so the price can be
                                    ' set.
                                    txtCantidad.Enabled = False
                                    txtArtículo.Enabled = False
                                    txtPrecio.Enabled = True
                                    btnEditarRenglón.Enabled = False
                                    btnModificarImporte.Enabled = False
                                    txtPrecio.Focus()
                                    Exit Sub
                                End If
                            Else
                                If cmbTipoDocumento.SelectedItem.Nombre = 3 OrElse cmbTipoDocumento.SelectedItem.Nombre = 4 Then
                                    Dim cantidadTotal As Double = tvPartidas.SumarColumnaWhere("", "Nombre", txtArtículo.RegistroSeleccionado.Nombre) + txtCantidad.Value
                                    If Not ValidarExistencia(CType(txtArtículo.RegistroSeleccionado, Database.Módulos.Inventarios.Artículos.Registro), cantidadTotal) Then
                                        txtArtículo.Text = ""
                                        txtArtículo.RegistroSeleccionado = Nothing
                                        txtDescripción.Text = ""
                                        txtPrecio.Value = 0
                                        txtArtículo.Focus()
                                        txtArtículo.CausesValidation = True
                                        Exit Sub
                                    End If
                                End If
                                ' When a matching row already exists, the same stock check runs
                                ' before AgregarRenglón is called.
                                AgregarRenglón()
                            End If
                        End With
                    Else
                        ' No valid article was chosen, so the field is cleared and focus goes back
                        ' to it.
                        txtArtículo.Text = ""
                        txtArtículo.Focus()
                        ChangeNotificación("")
                        Cursor = Cursors.Default
                    End If
            End Select
            sender.Validado = True
            tvKeyDown(sender, EventArgs.Empty)
        End Sub

        Private Sub tvPartidas_RenglonesEliminados(ByVal sender As Object)
            ' Any removal marks the document as modified; emptying the tree also returns the form
            ' to add-new mode before the totals are recalculated.
            Modificado = True
            If tvPartidas.Nodes.Count = 0 Then
                FormularioAcción = FormularioAcciónEnum.AgregarNuevo
                ActualizarControles()
                txtCantidad.Focus()
            End If
            CalcularTotales()
            tvKeyDown(txtCantidad, EventArgs.Empty)
        End Sub

        Private Sub tvPartidas_ConfirmarEliminación(ByRef Cancelar As Boolean)
            ' Deletion goes ahead only on a Yes answer; any other result sets Cancelar.
            Cancelar = Not (Módulos.Mensajes.ShowEliminarRenglonesSeleccionados(HelpId, Me).Resultado = DialogResult.Yes)
        End Sub

        Private Sub tvPartidas_Enter(ByVal sender As Object, ByVal e As EventArgs)
            ' The row-options panel shows only in add-new mode with a selected row, and it is
            ' hidden again when the tree loses focus.
            pnlOpcionesRenglón.Visible = FormularioAcción = FormularioAcciónEnum.AgregarNuevo AndAlso tvPartidas.SelectedNode IsNot Nothing
        End Sub

        Private Sub tvPartidas_Leave(ByVal sender As Object, ByVal e As EventArgs)
            pnlOpcionesRenglón.Visible = False
        End Sub

        ''' <summary>
        ''' Merges the typed quantity into an existing matching row instead of adding a new one.
        ''' </summary>
        Private Sub tvPartidas_RenglónDuplicado(ByRef Renglón As DevComponents.AdvTree.Node, ByRef Cancelar As Boolean)
            ' The unit amount is worked out from the row's current values before its quantity
            ' changes, so the amount can be rescaled to the new quantity.
            Dim importeUnitario As Double = CDbl(tvPartidas.GetColumnaValue(Renglón, "")) / CDbl(tvPartidas.GetColumnaValue(Renglón, ""))
            ' The new quantity is the row's quantity plus the typed one, for example 3 plus 2
            ' gives 5.
            Dim cantidad As Double = CDbl(tvPartidas.GetColumnaValue(Renglón, "")) + txtCantidad.Value
            tvPartidas.SelectedNode = Renglón
            tvPartidas.SetColumnaValue("", cantidad)
            tvPartidas.SetColumnaValue("", cantidad * CDbl(tvPartidas.GetColumnaValue("")))
            tvPartidas.SetColumnaValue("", importeUnitario * cantidad)
            tvPartidas.SelectedNode.EnsureVisible()
            ' Setting Cancelar stops the tree from adding the duplicate, and CalcularRenglón then
            ' recomputes the merged row by its index.
            Cancelar = True
            Modificado = True
            CalcularRenglón(Renglón.Index)
            FormularioAcción = FormularioAcciónEnum.AgregarNuevo
            ActualizarControles()
            txtCantidad.Focus()
        End Sub

        Private Sub tvPartidas_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' Row editing needs add-new mode and exactly one selected row; changing the amount
            ' also needs the special action to be absent.
            btnEditarRenglón.Enabled = FormularioAcción = FormularioAcciónEnum.AgregarNuevo AndAlso tvPartidas.SelectedNodes.Count = 1
            btnModificarImporte.Enabled = FormularioAcción = FormularioAcciónEnum.AgregarNuevo AndAlso tvPartidas.SelectedNodes.Count = 1 AndAlso Not AccionesEspeciales.Contains("")
        End Sub

        Private Sub tvPartidas_NodeDoubleClick(ByVal sender As Object, ByVal e As DevComponents.AdvTree.TreeNodeMouseEventArgs)
            If e.Node IsNot Nothing Then
                ' GetCellAt maps the click position to a cell; a click that lands on no cell gives
                ' Nothing and is ignored.
                Dim celda As DevComponents.AdvTree.Cell = e.Node.GetCellAt(e.X, e.Y)
                If celda IsNot Nothing Then
                    Select Case celda.ColumnHeader.Text
                        Case ""
                            If btnModificarImporte.Enabled Then
                                ' In-place editing of column 7 also needs btnModificarImporte to
                                ' be enabled, so it follows the same rules as that button.
                                tvPartidas.SelectedNode.BeginEdit(7)
                            End If
                        Case ""
                            If Not AccionesEspeciales.Contains("") Then
                                ' Columns 9 and 10 can be edited only when the special action is
                                ' absent.
                                tvPartidas.SelectedNode.BeginEdit(9)
                            End If
                        Case ""
                            If Not AccionesEspeciales.Contains("") Then
                                tvPartidas.SelectedNode.BeginEdit(10)
                            End If
                    End Select
                End If
            End If
        End Sub

    End Class

End Namespace
