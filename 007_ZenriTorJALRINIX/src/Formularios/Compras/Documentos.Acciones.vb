' Runs the purchase-document form through its states and builds its line items.
' ConfigurarControlesPorAcción reads FormularioAcción and enables, clears or fills the header
' controls, the line-entry controls and ctrRenglonesListado to match that state.
' AgregarRenglónCapturado turns the captured article, quantity and price into a new row, asking
' for serial numbers first when the article and voucher type need them. It then switches the form
' to ModifyItem and runs ConfigurarControlesPorAcción again. SumarTotales recomputes the subtotal,
' tax and total boxes from the rows list. State shared across these methods includes objRegistro
' (which the Read state needs to be loaded), the Modificado flag and SeriesDeRenglones, which ties
' rows to their captured serials.
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Database
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports ZenriTor.JALRINIX.Database.Módulos.Compras
Imports ZenriTor.JALRINIX.Módulos
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv

Namespace Formularios.Compras
    Partial Public Class Documentos
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Variables Privadas"

#End Region

#Region "Metodos Privados"

        ''' <summary>
        ''' Sets up the controls for the current FormularioAcción. Default, Add, Modify and
        ''' Modifying each reset the whole form and drop objRegistro. Add enables only the voucher
        ''' type, Modify enables only the supplier and Modifying enables only the folio, while
        ''' Default enables none of them. AddItem keeps the header and rows. ModifyItem resets only
        ''' the line-entry fields. Read fills everything from objRegistro.
        ''' </summary>
        Private Sub ConfigurarControlesPorAcción()

            Select Case FormularioAcción
                Case FormularioAcciónEnum.Default
                    ' Dropping objRegistro here means a later Read needs a freshly loaded record.
                    Me.EstadoDelFormulario(False, True, False, False, False, False, False) : Me.objRegistro = Nothing

                    Me.ctrTipoComprobante.Enabled = False
                    Me.ctrProveedor.Enabled = False
                    Me.ctrFolio.Enabled = False
                    Me.ctrNombreProveedor.Enabled = False
                    Me.ctrFecha.Enabled = False
                    Me.ctrNúmero.Enabled = False
                    Me.ctrArtículo.Enabled = False
                    Me.ctrComentarios.Enabled = False
                    Me.ctrPrecio.Enabled = False
                    Me.ctrDescuento.Enabled = False
                    Me.ctrDescuento.ButtonCustom.Enabled = False
                    Me.ctrRenglonesListado.Enabled = False

                    ' Clears the supplier text together with its selected record, so the text and
                    ' the selection cannot disagree.
                    Me.ctrProveedor.Text = ag.hen
                    Me.ctrProveedor.RegistroSeleccionado = Nothing

                    Me.ctrFolio.Text = ag.hen
                    Me.ctrNombreProveedor.Text = ag.hen
                    ' The date resets to the current moment and the quantity to 1, so a new line
                    ' starts with a usable quantity.
                    Me.ctrFecha.Value = Now
                    Me.ctrNúmero.Value = 1

                    Me.ctrArtículo.Text = ag.hen
                    Me.ctrArtículo.RegistroSeleccionado = Nothing
                    Me.ctrComentarios.Text = ag.hen
                    Me.ctrComentarios.Tag = ag.hen
                    Me.ctrPrecio.Value = 0.0#
                    Me.ctrDescuento.Value = 0.0#
                    ' Removing every row empties the grid, so the SumarTotales call at the end of
                    ' this branch writes totals over an empty list.
                    Me.ctrRenglonesListado.Nodes.Clear()
                    Me.ctrArtículoQuitar.Enabled = False

                    ' With no record loaded, neither delete nor print is offered.
                    Me.ctrToolItemDelete.Enabled = False

                    Me.ctrToolItemPrint.Enabled = False

                    ctrRenglonesListado.CanDeleteWithSuprim = True

                    ' Stops the flashing status banner and hides it; only the Read branch shows it
                    ' again.
                    Me.ctrEstatus.StopFlash() : Me.ctrEstatus.Visible = False

                    ' The flag is cleared after the resets above, so the reset itself leaves the
                    ' form unmodified.
                    Modificado = False : Me.SumarTotales()

                Case FormularioAcciónEnum.Add
                    ' Add resets the form the same way as Default, but leaves the voucher type
                    ' editable as the one entry point.
                    Me.EstadoDelFormulario(False, True, False, False, False, False, False) : Me.objRegistro = Nothing

                    Me.ctrTipoComprobante.Enabled = True
                    Me.ctrProveedor.Enabled = False
                    Me.ctrFolio.Enabled = False
                    Me.ctrNombreProveedor.Enabled = False
                    Me.ctrFecha.Enabled = False
                    Me.ctrNúmero.Enabled = False
                    Me.ctrArtículo.Enabled = False
                    Me.ctrComentarios.Enabled = False
                    Me.ctrPrecio.Enabled = False
                    Me.ctrDescuento.Enabled = False
                    Me.ctrDescuento.ButtonCustom.Enabled = False
                    Me.ctrRenglonesListado.Enabled = False

                    Me.ctrProveedor.Text = ag.hen
                    Me.ctrProveedor.RegistroSeleccionado = Nothing

                    Me.ctrFolio.Text = ag.hen
                    Me.ctrNombreProveedor.Text = ag.hen
                    Me.ctrFecha.Value = Now
                    Me.ctrNúmero.Value = 1

                    Me.ctrArtículo.Text = ag.hen
                    Me.ctrArtículo.RegistroSeleccionado = Nothing
                    Me.ctrComentarios.Text = ag.hen
                    Me.ctrComentarios.Tag = ag.hen
                    Me.ctrPrecio.Value = 0.0#
                    Me.ctrDescuento.Value = 0.0#
                    Me.ctrRenglonesListado.Nodes.Clear()
                    Me.ctrArtículoQuitar.Enabled = False

                    Me.ctrToolItemDelete.Enabled = False

                    Me.ctrToolItemPrint.Enabled = False

                    ctrRenglonesListado.CanDeleteWithSuprim = True

                    Me.ctrEstatus.StopFlash() : Me.ctrEstatus.Visible = False

                    ' Assigns FormularioAcción before the totals are recalculated, so the state
                    ' stays Add once this branch finishes.
                    FormularioAcción = FormularioAcciónEnum.Add : Modificado = False : Me.SumarTotales()

                Case FormularioAcciónEnum.Modify
                    Me.EstadoDelFormulario(False, True, False, False, False, False, False) : Me.objRegistro = Nothing

                    Me.ctrTipoComprobante.Enabled = False
                    ' In Modify, the supplier is the only control that accepts input.
                    Me.ctrProveedor.Enabled = True
                    Me.ctrFolio.Enabled = False
                    Me.ctrNombreProveedor.Enabled = False
                    Me.ctrFecha.Enabled = False
                    Me.ctrNúmero.Enabled = False
                    Me.ctrArtículo.Enabled = False
                    Me.ctrComentarios.Enabled = False
                    Me.ctrPrecio.Enabled = False
                    Me.ctrDescuento.Enabled = False
                    Me.ctrDescuento.ButtonCustom.Enabled = False
                    Me.ctrRenglonesListado.Enabled = False

                    Me.ctrProveedor.Text = ag.hen
                    Me.ctrProveedor.RegistroSeleccionado = Nothing

                    Me.ctrFolio.Text = ag.hen
                    Me.ctrNombreProveedor.Text = ag.hen
                    Me.ctrFecha.Value = Now
                    Me.ctrNúmero.Value = 1

                    Me.ctrArtículo.Text = ag.hen
                    Me.ctrArtículo.RegistroSeleccionado = Nothing
                    Me.ctrComentarios.Text = ag.hen
                    Me.ctrComentarios.Tag = ag.hen
                    Me.ctrPrecio.Value = 0.0#
                    Me.ctrDescuento.Value = 0.0#
                    Me.ctrRenglonesListado.Nodes.Clear()
                    Me.ctrArtículoQuitar.Enabled = False

                    Me.ctrToolItemDelete.Enabled = False

                    Me.ctrToolItemPrint.Enabled = False

                    ctrRenglonesListado.CanDeleteWithSuprim = True

                    Me.ctrEstatus.StopFlash() : Me.ctrEstatus.Visible = False

                    ' Calls the value-change handler directly with ctrFolio as the sender, so its
                    ' logic runs for this state even though no value was typed.
                    FormularioAcción = FormularioAcciónEnum.Modify : ckn_ValueChanged(ctrFolio, EventArgs.Empty)

                    Modificado = False : Me.SumarTotales()

                Case FormularioAcciónEnum.Modifying
                    Me.EstadoDelFormulario(False, True, False, False, False, False, False) : Me.objRegistro = Nothing

                    Me.ctrTipoComprobante.Enabled = False
                    Me.ctrProveedor.Enabled = False
                    ' In Modifying, the folio is the only enabled input. Unlike the other reset
                    ' branches, the supplier's selection is kept here.
                    Me.ctrFolio.Enabled = True
                    Me.ctrNombreProveedor.Enabled = False
                    Me.ctrFecha.Enabled = False
                    Me.ctrNúmero.Enabled = False
                    Me.ctrArtículo.Enabled = False
                    Me.ctrComentarios.Enabled = False
                    Me.ctrPrecio.Enabled = False
                    Me.ctrDescuento.Enabled = False
                    Me.ctrDescuento.ButtonCustom.Enabled = False
                    Me.ctrRenglonesListado.Enabled = False

                    Me.ctrFolio.Text = ag.hen
                    ' This line reads ctrProveedor.RegistroSeleccionado, so a supplier must
                    ' already be selected when this state is entered.
                    Me.ctrNombreProveedor.Text = Me.ctrProveedor.RegistroSeleccionado.NombreFiscal & ag.ism & Me.ctrProveedor.RegistroSeleccionado.RFC & ag.iso
                    Me.ctrFecha.Value = Now
                    Me.ctrNúmero.Value = 1

                    Me.ctrArtículo.Text = ag.hen
                    Me.ctrArtículo.RegistroSeleccionado = Nothing
                    Me.ctrComentarios.Text = ag.hen
                    Me.ctrComentarios.Tag = ag.hen
                    Me.ctrPrecio.Value = 0.0#
                    Me.ctrDescuento.Value = 0.0#
                    Me.ctrRenglonesListado.Nodes.Clear()
                    Me.ctrArtículoQuitar.Enabled = False

                    Me.ctrToolItemDelete.Enabled = False

                    Me.ctrToolItemPrint.Enabled = False

                    ctrRenglonesListado.CanDeleteWithSuprim = True

                    Me.ctrEstatus.StopFlash() : Me.ctrEstatus.Visible = False

                    FormularioAcción = FormularioAcciónEnum.Modifying : ckn_ValueChanged(ctrFolio, EventArgs.Empty)

                    Modificado = False : Me.SumarTotales()

                ' AddItem leaves objRegistro, the header values and the rows untouched and opens
                ' only the line-entry controls.
                Case FormularioAcciónEnum.AddItem
                    ' AddItem does not call SumarTotales, because the rows it keeps still match
                    ' the totals already shown.
                    Me.EstadoDelFormulario(False, True, False, False, False, False, False)

                    Me.ctrTipoComprobante.Enabled = False
                    Me.ctrProveedor.Enabled = False
                    Me.ctrFolio.Enabled = False
                    Me.ctrNombreProveedor.Enabled = False
                    ' Date, quantity, article and the rows list become editable. Price and
                    ' discount stay disabled here.
                    Me.ctrFecha.Enabled = True
                    Me.ctrNúmero.Enabled = True
                    Me.ctrArtículo.Enabled = True
                    Me.ctrPrecio.Enabled = False
                    Me.ctrDescuento.Enabled = False
                    Me.ctrDescuento.ButtonCustom.Enabled = False
                    Me.ctrRenglonesListado.Enabled = True

                    Me.ctrArtículoQuitar.Enabled = False

                    FormularioAcción = FormularioAcciónEnum.AddItem : ckn_ValueChanged(ctrFolio, EventArgs.Empty)

                    Modificado = False

                ' ModifyItem skips EstadoDelFormulario and leaves the header alone. It clears only
                ' the line being captured, so the next item can be entered right after a row is
                ' added.
                Case FormularioAcciónEnum.ModifyItem

                    Me.ctrNúmero.Value = 1
                    Me.ctrArtículo.Text = ag.hen
                    Me.ctrArtículo.RegistroSeleccionado = Nothing
                    Me.ctrComentarios.Text = ag.hen
                    Me.ctrComentarios.Tag = ag.hen
                    Me.ctrPrecio.Value = 0.0#
                    Me.ctrDescuento.Value = 0.0#

                    Me.ctrNúmero.Enabled = True
                    Me.ctrArtículo.Enabled = True
                    Me.ctrPrecio.Enabled = False
                    Me.ctrDescuento.Enabled = False

                    ' Runs the selection handler with the rows list as the sender, so the controls
                    ' tied to the selected row are refreshed after the reset.
                    ckp_DatabaseRegistroSeleccionadoChanged(ctrRenglonesListado, EventArgs.Empty)

                Case FormularioAcciónEnum.Read
                    ' Passes CanDelete through to EstadoDelFormulario, unlike every other branch,
                    ' which passes False in that position.
                    Me.EstadoDelFormulario(False, True, False, False, CanDelete, False, False)

                    Me.ctrFolio.Enabled = False

                    ' Read needs objRegistro loaded, including its Proveedor and Renglones; it is
                    ' not cleared in this branch.
                    With Me.objRegistro
                        Me.ctrFolio.Text = .Folio
                        Me.ctrNombreProveedor.Text = .Proveedor.NombreFiscal & ag.ism & .Proveedor.RFC & ag.iso
                        Me.ctrFecha.Value = .Fecha

                        ' Each stored line becomes a grid row in the order of Renglones. Each
                        ' added row becomes the selection in turn, so the selection moves as rows
                        ' are added.
                        For Each Renglón As Database.Módulos.Compras.Documentos.Renglones.Registro In .Renglones
                            Me.ctrRenglonesListado.SelectedNode = Me.ctrRenglonesListado.AddNewRow(Renglón.Cantidad, Renglón.Unidad, Renglón.Artículo.Código,
                                                                                                   Renglón.Descripción, Renglón.SubTotalUnitario, Renglón.ImpuestoUnitario,
                                                                                                   Renglón.SubTotalTotal, Renglón.ImpuestoTotal, Renglón.Total)
                        Next

                        ' After loading, the selection moves back to the first row. An empty
                        ' document leaves nothing selected.
                        If Me.ctrRenglonesListado.Nodes.Count > 0 Then
                            Me.ctrRenglonesListado.SelectedNode = Me.ctrRenglonesListado.Nodes(0)
                        End If

                        ' Only Read sets CanDeleteWithSuprim to False; every other state that sets
                        ' it sets it to True. The list stays enabled so rows can still be browsed.
                        Me.ctrRenglonesListado.CanDeleteWithSuprim = False
                        Me.ctrRenglonesListado.Enabled = True

                        ' Any status outside the five constants below keeps this initial text.
                        Dim TextoEstatus As String = ag.hen
                        Select Case .Estatus
                            Case Constantes.EstatusActivo
                                TextoEstatus = ag.ikz
                            Case Constantes.EstatusCancelado
                                TextoEstatus = ag.ila
                            Case Constantes.EstatusPedido
                                TextoEstatus = ag.isp
                            Case Constantes.EstatusRemisionado
                                TextoEstatus = ag.isq
                            Case Constantes.EstatusFacturado
                                TextoEstatus = ag.isr
                        End Select

                        Me.ctrEstatus.Text = TextoEstatus
                        Me.ctrEstatus.Visible = True
                        Me.ctrEstatus.StartFlash(-1)

                        ' Delete is offered only when the form allows deletion and the document is
                        ' not already cancelled. For example, a cancelled record with CanDelete
                        ' True still gets a disabled Delete.
                        Me.ctrToolItemDelete.Enabled = CanDelete AndAlso .Estatus <> Constantes.EstatusCancelado
                    End With

                    Modificado = False

            End Select

        End Sub

        ''' <summary>
        ''' Adds the captured line to ctrRenglonesListado and then prepares the form for the next
        ''' line. It returns without adding anything if a serial-tracked article is blocked or if
        ''' serial capture is abandoned.
        ''' </summary>
        Private Sub AgregarRenglónCapturado()

            ' The article must be selected before this runs; ControlDeSeries is read from it
            ' without a null check.
            Dim objArtículo As Database.Módulos.Inventarios.Artículos.Registro = ctrArtículo.RegistroSeleccionado
            ' A serial-tracked article is refused with an error when the rows list does not permit
            ' duplicates.
            If objArtículo.ControlDeSeries Then
                If Not ctrRenglonesListado.PermitirDuplicados Then
                    Mensajes.ShowErrorSeriesEnDuplicados(Me, 0)
                    Return
                End If
            End If

            ' Stays empty unless serials are captured below. An empty list means no
            ' SeriesDeRenglones entry is made for the row.
            Dim Series As New List(Of String)()
            If objArtículo.ControlDeSeries Then
                ' Serial numbers are requested only for voucher types whose Código is 3 or 4.
                ' Other types add a serial-tracked article without serials.
                If ctrTipoComprobante.SelectedItem.Código = 3 OrElse ctrTipoComprobante.SelectedItem.Código = 4 Then
                    ' The dialog is told to require exactly as many serials as the quantity being
                    ' added.
                    Dim CantidadDeSeries As Integer = ctrNúmero.Value
                    Dim ClickYes As Boolean = True
                    Dim frm As New Inventarios.Artículo.NúmerosDeSerie()
                    frm.Parámetros = Parámetros
                    frm.ClaveAutorizada = ag.iss
                    frm.HelpId = Me.HelpId & ag.iss
                    frm.DatabaseAcción = DatabaseAcciónEnum.Show
                    frm.objRegistro = ctrArtículo.RegistroSeleccionado
                    frm.NombreReferencia = ctrArtículo.RegistroSeleccionado.Descripción
                    frm.TotalSeriesNecesarias = CantidadDeSeries
                    frm.SeriesCapturadasPreviamente = New List(Of String)
                    ' Collects serials already captured for this same article in rows that are
                    ' still in the tree, so the dialog can take them into account. A node whose
                    ' Index is -1 is no longer in the list, so its entry is skipped.
                    For Each entry As Módulos.Inventarios.ListadoDeSeries In SeriesDeRenglones
                        If entry.Nodo.Index <> -1 Then
                            If entry.Artículo = frm.objRegistro.Código Then
                                frm.SeriesCapturadasPreviamente.AddRange(entry.Series)
                            End If
                        End If
                    Next
                    ' Sets PermitirConsecutivos to True on the dialog before it is shown.
                    frm.PermitirConsecutivos = True
                    ' Only a Yes result keeps the captured serials. Any other result sets ClickYes
                    ' to False, and the method returns after the dialog is disposed, so no row is
                    ' added.
                    If frm.ShowDialog(Me.ParentForm) = DialogResult.Yes Then
                        Series = frm.objColección.ToList()
                    Else
                        ClickYes = False
                    End If
                    frm.Dispose() : frm = Nothing
                    If Not ClickYes Then Return
                End If
            End If

            ' Tax is looked up in lstImpuestos at index ImpuestoDeCompra minus 1, so tax code 1
            ' uses the first entry. For example, price 100, quantity 3 and Factor 16 give unit tax
            ' 16, subtotal 300, tax 48 and total 348.
            Dim Nodo As DevComponents.AdvTree.Node = ctrRenglonesListado.AddNewRow(ctrNúmero.Value, objArtículo.UnidadDeCompra,
                                                                                     objArtículo.Código, ctrComentarios.Tag,
                                                                                     ctrPrecio.Value, ctrPrecio.Value * lstImpuestos(CInt(objArtículo.ImpuestoDeCompra - 1)).Factor / 100,
                                                                                     ctrPrecio.Value * ctrNúmero.Value,
                                                                                     ctrPrecio.Value * ctrNúmero.Value * (lstImpuestos(CInt(objArtículo.ImpuestoDeCompra - 1)).Factor / 100),
                                                                                     ctrPrecio.Value * ctrNúmero.Value * (1 + lstImpuestos(CInt(objArtículo.ImpuestoDeCompra - 1)).Factor / 100))
            ' AddNewRow may return Nothing. In that case no tag or serials are recorded, but the
            ' form still moves on to ModifyItem below.
            If Nodo IsNot Nothing Then

                ' The article record is stored on the node, so the row carries the full record.
                Nodo.Tag = ctrArtículo.RegistroSeleccionado

                ' Series.ToList() stores a new list in the entry, so the row keeps its own list of
                ' serials.
                If Series.Count > 0 Then
                    SeriesDeRenglones.Add(New Módulos.Inventarios.ListadoDeSeries With {.Nodo = Nodo,
                                                                        .Artículo = ctrArtículo.RegistroSeleccionado.Código,
                                                                        .Series = Series.ToList()})
                End If

                ' Selects the new row and scrolls the tree until the row is visible.
                ctrRenglonesListado.SelectedNode = Nodo
                ctrRenglonesListado.SelectedNode.EnsureVisible()
            End If

            ' Switching to ModifyItem clears the line-entry fields for the next item. The
            ' value-change handler then runs for ctrNúmero, and focus returns to the quantity box.
            FormularioAcción = FormularioAcciónEnum.ModifyItem : Me.ConfigurarControlesPorAcción()
            ckn_ValueChanged(ctrNúmero, EventArgs.Empty)
            ctrNúmero.Focus()

        End Sub

        ''' <summary>
        ''' Each total is the sum of one column of the rows list, so these boxes show zero whenever
        ''' the list is empty.
        ''' </summary>
        Private Sub SumarTotales()

            Me.ctrSubTotal.Value = ctrRenglonesListado.SumarColumna(ag.isa)
            Me.ctrImpuesto.Value = ctrRenglonesListado.SumarColumna(ag.isb)
            Me.ctrTotal.Value = ctrRenglonesListado.SumarColumna(ag.isc)

        End Sub

        ''' <summary>
        ''' The handler body is empty, so raising DatabaseActionChanged changes nothing on this
        ''' form.
        ''' </summary>
        Private Sub Formulario_DatabaseActionChanged() Handles Me.DatabaseActionChanged

        End Sub

#End Region

    End Class
End Namespace
