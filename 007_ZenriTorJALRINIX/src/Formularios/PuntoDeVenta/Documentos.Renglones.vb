' Handles the line grid of the point-of-sale document form: adding quantity to an existing line,
' editing price and discount cells in place, enabling context-menu actions, code search, and
' status-bar feedback. Grid edits flow from NodeMouseDown (which opens the editor) through
' PrepareCellEditor (number format) to CellEditEnded (validation), and each accepted change ends
' in CalcularTotales. The handlers share the form's mode (FormularioAcción), the Modificado flag,
' the AccionesEspeciales and ConfiguraciónVentas rules, and Lista_Preparación. Code searches
' either open a search dialog or hand off to EnlazaBackGroundWorker.
Imports Stimulsoft.Report

Imports DevComponents.AdvTree
Imports DevComponents.Editors
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.ImportacionArchivos
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta
Imports ZenriTor.JALRINIX.Módulos.Sesiones
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.Restaurantes
Imports ZenriTor.JALRINIX.Módulos.ImportacionArchivos.Módulo
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles

Namespace Formularios.PuntoDeVenta
    Partial Public Class Documentos
        Inherits CatalogForm

        ''' <summary>
        ''' Preparation entries for restaurant licences, matched to grid rows by node Index;
        ''' AgregarCantidad keeps their quantity in step and the context menu enables the note
        ''' action only for rows that have one.
        ''' </summary>
        Private Lista_Preparación As List(Of RenglonesPreparación)

        ''' <summary>
        ''' Adds objCantidad to an existing line and keeps the discount proportional, so the
        ''' per-unit discount stays fixed. Example: quantity 2 with discount 10 gives 5 per unit;
        ''' adding 3 makes quantity 5 and discount 25. Agregado is set to True for the caller.
        ''' </summary>
        Private Sub AgregarCantidad(ByRef Nodo As Node, ByRef Agregado As Boolean)
            ' Per-unit discount is taken before the quantity changes, because the new total
            ' discount is rebuilt from it.
            Dim Descuento As Double = CDbl(ctrLista.GetColumnaValue(Nodo, ColumnaDescuento)) / CDbl(ctrLista.GetColumnaValue(Nodo, ColumnaCantidad))
            Dim Cantidad As Double = CDbl(ctrLista.GetColumnaValue(Nodo, ColumnaCantidad)) + objCantidad.Value
            ' The node is selected first because SetColumnaValue and the later CalcularTotales act
            ' on the selected node.
            ctrLista.SelectedNode = Nodo
            ctrLista.SetColumnaValue(ColumnaCantidad, Cantidad)
            ctrLista.SetColumnaValue(ColumnaDescuento, Descuento * Cantidad)
            ctrLista.SelectedNode.EnsureVisible()
            Agregado = True
            Modificado = True
            ' In restaurant mode the matching preparation entry receives the new quantity. This
            ' happens only when exactly one row is selected, and only the first entry with the
            ' same index is updated.
            If Módulos.Licencia.EsRestaurante() AndAlso Lista_Preparación.Count > 0 AndAlso ctrLista.SelectedNodes.Count = 1 Then
                For Each R As RenglonesPreparación In Lista_Preparación
                    If R.Nodo.Index = Nodo.Index Then
                        R.Cantidad = Cantidad
                        Exit For
                    End If
                Next
            End If
            ' Totals are recalculated for this row, the form is put into modification mode, and
            ' the summary is refreshed.
            CalcularTotales(ctrLista.SelectedNode.Index)
            FormularioAcción = CatalogForm.FormularioAcciónEnum.Modificación
            ActualizarResumen()
        End Sub

#Region " Manejo de eventos del contexto "
        ''' <summary>
        ''' Each time the menu opens, its actions are re-evaluated. Quantity needs modification mode
        ''' and exactly one selected row. Price also needs the ModificarPrecio special action to be
        ''' absent and the price setting not to be Bloquear.
        ''' </summary>
        Private Sub ctxTreeMenu_Opening(sender As Object, e As EventArgs)
            dgbCantidad.Enabled = FormularioAcción = CatalogForm.FormularioAcciónEnum.Modificación AndAlso ctrLista.SelectedNodes.Count = 1
            dgbPrecio.Enabled = FormularioAcción = CatalogForm.FormularioAcciónEnum.Modificación AndAlso ctrLista.SelectedNodes.Count = 1 AndAlso (Not AccionesEspeciales.Contains(Módulos.Constantes.AccionesEspecialesVentas_ModificarPrecio)) AndAlso ConfiguraciónVentas.ModificarPrecio <> Módulos.Enumeraciones.ModificarPrecioEnum.Bloquear
            'Primero si no esta habilitado, ahora ya puede cambiar los precios
            If dgbPrecio.Enabled = False AndAlso Cliente.ParámetrosEspeciales.Parámetros.Contains(Módulos.Constantes.ParámetrosEspeciales_VENCLI_CambiarPrecios) Then
                dgbPrecio.Enabled = FormularioAcción = CatalogForm.FormularioAcciónEnum.Modificación AndAlso ctrLista.SelectedNodes.Count = 1 AndAlso ConfiguraciónVentas.ModificarPrecio <> Módulos.Enumeraciones.ModificarPrecioEnum.Bloquear
            End If

            ' Column 4 of the grid is made editable only when the price action is enabled.
            ctrLista.Columns.Item(4).Editable = dgbPrecio.Enabled

            ' Discount editing is turned off when the ModificarDescuentoPorcentaje special action
            ' is present.
            dgbDescuento.Enabled = FormularioAcción = CatalogForm.FormularioAcciónEnum.Modificación AndAlso ctrLista.SelectedNodes.Count = 1 AndAlso (Not AccionesEspeciales.Contains(Módulos.Constantes.AccionesEspecialesVentas_ModificarDescuentoPorcentaje))
            If dgbDescuento.Enabled = True Then
                ' When the customer code equals the company code, discount editing additionally
                ' requires the ModificarParDescuentoPorcentaje special action.
                If Cliente.Código = Empresa.Código Then
                    dgbDescuento.Enabled = AccionesEspeciales.Contains(Módulos.Constantes.AccionesEspecialesVentas_ModificarParDescuentoPorcentaje)
                End If
            End If

            ' In restaurant mode the note action is enabled only when the selected row has a
            ' preparation entry. Outside this condition dgbNota is left unchanged.
            If Módulos.Licencia.EsRestaurante() AndAlso FormularioAcción = CatalogForm.FormularioAcciónEnum.Modificación AndAlso Lista_Preparación.Count > 0 AndAlso ctrLista.SelectedNodes.Count = 1 Then
                dgbNota.Enabled = False
                For Each R As RenglonesPreparación In Lista_Preparación
                    If R.Nodo.Index = ctrLista.SelectedIndex Then
                        dgbNota.Enabled = True
                        Exit For
                    End If
                Next
            End If
        End Sub
        ''' <summary>
        ''' After the discount cell is edited in percent mode (objDescuentos or objMonedero), the
        ''' amount in cell 7 is turned back into a percentage of the price in cell 6. Example: price
        ''' 200 and discount 20 give 20*100/200 = 10. A discount of zero is left as it is.
        ''' </summary>
        Private Sub ctrLista_CellEdited(sender As Object, e As CellEditEventArgs)
            If e.Cell.ColumnHeader.Text = ColumnaDescuento Then
                If objDescuentos.Checked OrElse objMonedero.Checked Then

                    Dim Precio As Double = CType(e.Cell.Parent.Cells(6).Text, Double)
                    Dim Descuento As Double = CType(e.Cell.Parent.Cells(7).Text, Double)
                    If Descuento > 0 Then
                        e.Cell.Parent.Cells(7).Text = CStr(Descuento * 100 / Precio)
                    End If
                End If
            End If

        End Sub

        ''' <summary>
        ''' A click on an editable cell starts editing the matching column of the currently selected
        ''' node, but only if the rule for that column allows it: price 4, discount 7, discount
        ''' percentage 9, list price 10.
        ''' </summary>
        Private Sub ctrLista_NodeMouseDown(sender As Object, e As TreeNodeMouseEventArgs)
            If e.Node IsNot Nothing Then
                Dim TreeCell As Cell = e.Node.GetCellAt(e.X, e.Y)
                If TreeCell IsNot Nothing Then
                    Select Case TreeCell.ColumnHeader.Text
                        Case ColumnaPrecio
                            If dgbPrecio.Enabled = False Then
                                Return
                            End If
                            ctrLista.SelectedNode.BeginEdit(4)
                            Exit Select
                        Case ColumnaDescuento
                            If dgbDescuento.Enabled = False Then
                                Return
                            End If
                            ctrLista.SelectedNode.BeginEdit(7)
                            Exit Select
                        Case ColumnaDescuentoPorcentaje
                            ' Percentage and list-price editing are blocked by their own special
                            ' actions instead of by the menu buttons.
                            If AccionesEspeciales.Contains(Módulos.Constantes.AccionesEspecialesVentas_BloquearDescuentoPorcentaje) Then
                                Return
                            End If
                            ctrLista.SelectedNode.BeginEdit(9)
                            Exit Select
                        Case ColumnaPrecioLista
                            If AccionesEspeciales.Contains(Módulos.Constantes.AccionesEspecialesVentas_BloquearPrecioLista) Then
                                Return
                            End If
                            ctrLista.SelectedNode.BeginEdit(10)
                            Exit Select

                    End Select
                End If
            End If
        End Sub

        ''' <summary>
        ''' Validates an edit before it is committed. A rejected edit is cancelled with
        ''' EndEdit(True) and leaves the method early, so the cell keeps its old value and totals
        ''' are not recalculated. A user-cancelled edit changes nothing.
        ''' </summary>
        Private Sub ctrLista_CellEditEnded(sender As Object, e As CellEditEventArgs)
            If e.IsUserCanceled = False Then
                If e.Cell.ColumnHeader.Text = ColumnaPrecio Then

                    Dim ArtículoIntento As Artículos.Registro = ctrLista.SelectedNode.Tag
                    ' A price of zero is accepted if any one of these holds: the VenderACero
                    ' setting, the article's VenderPrecioCero parameter, or the PrecioAceptaCero
                    ' special action.
                    If CDbl(e.NewText) = 0 Then
                        ' Verificamos si el artículo pertenece al artículo de Precio de 0, para permitir que se ponga un precio de 0 
                        If Not ConfiguraciónVentas.VenderACero Then
                            If Not ArtículoIntento.ParámetrosEspeciales.Parámetros.Contains(Módulos.Constantes.ParámetrosEspeciales_INVART_VenderPrecioCero) Then
                                If Not AccionesEspeciales.Contains(Módulos.Constantes.AccionesEspecialesVentas_PrecioAceptaCero) Then
                                    Módulos.Mensajes.Show(Módulos.Constantes.MensajeNoSePuedeCambiarPrecioACero, Me, Módulos.Constantes.MensajeNormal, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Sesion.Nombre, True, Nothing, Módulos.Constantes.MensajeBoxInformation)
                                    e.Cancel = True
                                    e.Cell.Parent.EndEdit(True)
                                    Exit Sub
                                End If
                            End If
                        End If
                    Else

                        ' For a non-zero price, the PrecioAceptaCero special action skips all
                        ' minimum-price rules.
                        If Not AccionesEspeciales.Contains(Módulos.Constantes.AccionesEspecialesVentas_PrecioAceptaCero) Then

                            Select Case ConfiguraciónVentas.ModificarPrecio
                                ' The price must be strictly above the article's cost. With cost
                                ' 50, a price of 50 is rejected and 50.01 is accepted. NewText is
                                ' set to the cost before the edit is cancelled.
                                Case Módulos.Enumeraciones.ModificarPrecioEnum.Superior_Al_Costo

                                    Dim Costo_Intento As Double = CDbl(CType(e.Cell.Parent.Tag, Artículos.Registro).Costo)

                                    If CType(e.NewText, Double) <= Costo_Intento Then
                                        Módulos.Mensajes.Show(Módulos.Constantes.MensajeNoSePuedeCambiarPrecioACostoIgualOMenor, Me, Módulos.Constantes.MensajeNormal, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Sesion.Nombre, True, Nothing, Módulos.Constantes.MensajeBoxInformation)
                                        e.NewText = CStr(Costo_Intento)
                                        e.Cancel = True
                                        e.Cell.Parent.EndEdit(True)
                                        Exit Sub
                                    End If

                                ' The price must not be below the article's current price after
                                ' that price is rounded by FormatNumber. Equal values pass because
                                ' the comparison is strict.
                                Case Módulos.Enumeraciones.ModificarPrecioEnum.Superior_Al_Actual
                                    Dim Precio_Actual As Double = Convert.ToDouble(CType(e.Cell.Parent.Tag, Artículos.Registro).Precio)
                                    If CDbl(e.NewText) < CDbl(FormatNumber(Precio_Actual)) Then
                                        Módulos.Mensajes.Show(Módulos.Constantes.MensajeNoSePuedeCambiarPrecioACostoIgualOMenorAlActual, Me, Módulos.Constantes.MensajeNormal, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Sesion.Nombre, True, Nothing, Módulos.Constantes.MensajeBoxInformation)
                                        e.NewText = CStr(Precio_Actual)
                                        e.Cancel = True
                                        e.Cell.Parent.EndEdit(True)
                                        Exit Sub
                                    End If
                            End Select
                        End If

                    End If

                ElseIf e.Cell.ColumnHeader.Text = ColumnaDescuento Then

                    ' In percent mode the value typed is a percentage from 0 up to but not
                    ' including 100, and it is stored as an amount. Example: price 200 and 15
                    ' entered gives NewText 30.
                    Dim Precio As Double = CType(e.Cell.Parent.Cells(6).Text, Double)
                    If (objDescuentos.Checked OrElse objMonedero.Checked) Then
                        'Descuento
                        If Not IsNumeric(e.NewText) OrElse CDbl(e.NewText) < 0 OrElse CDec(e.NewText) >= 100 Then
                            Módulos.Mensajes.Show(Módulos.Constantes.MensajeDescuentoPorcentajeInvalido, Me, Módulos.Constantes.MensajeDescuentoPorcentaje, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Sesion.Nombre, True, Nothing, Módulos.Constantes.MensajeBoxInformation)
                            e.Cancel = True
                            e.Cell.Parent.EndEdit(True)
                            Exit Sub
                        End If
                        ' Stored as an amount, which CellEdited later turns back into a percentage
                        ' for display.
                        e.NewText = CStr(Precio * (CDbl(e.NewText) / 100))
                    ElseIf objPorcentaje.Checked Then
                        'Descuento
                        If Not IsNumeric(e.NewText) OrElse CDbl(e.NewText) < 0 OrElse CDec(e.NewText) >= Precio Then
                            Módulos.Mensajes.Show(Módulos.Constantes.MensajeDescuentoInvalido, Me, Módulos.Constantes.MensajeDescuentoPorcentaje, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Sesion.Nombre, True, Nothing, Módulos.Constantes.MensajeBoxInformation)
                            e.Cancel = True
                            e.Cell.Parent.EndEdit(True)
                            Exit Sub
                        End If
                    End If
                ElseIf e.Cell.ColumnHeader.Text = ColumnaDescuentoPorcentaje Then
                    Dim Precio As Double = CType(Me.ctrLista.SelectedNode.Cells(6).Text, Double)
                    'Descuento

                    If Not IsNumeric(e.NewText) OrElse CDbl(e.NewText) < 0 OrElse CDec(e.NewText) >= 100 Then
                        e.Cancel = True
                        Me.ctrLista.SelectedNode.EndEdit(True)
                        Exit Sub
                    End If

                ElseIf e.Cell.ColumnHeader.Text = ColumnaPrecioLista Then
                    Dim Precio As Double = CType(Me.ctrLista.SelectedNode.Cells(6).Text, Double)
                    'Descuento

                    If Not IsNumeric(e.NewText) OrElse CDbl(e.NewText) < 0 OrElse CDec(e.NewText) >= Precio Then
                        e.Cancel = True
                        Me.ctrLista.SelectedNode.EndEdit(True)
                        Exit Sub
                    End If


                End If
            Else
                Exit Sub
            End If
            ' Modificado is set only when the text actually changes; the cell is still rewritten
            ' and the row totals recalculated in every case.
            If e.Cell.Text <> e.NewText Then Modificado = True
            e.Cell.Text = e.NewText
            CalcularTotales(ctrLista.SelectedIndex)
        End Sub
        ''' <summary>
        ''' Applies the FormatoFloat display format to the numeric editor of the four editable money
        ''' and percentage columns.
        ''' </summary>
        Private Sub ctrLista_PrepareCellEditor(sender As Object, e As PrepareCellEditorEventArgs)
            If e.EditedCell.ColumnHeader.Text = ColumnaPrecio OrElse e.EditedCell.ColumnHeader.Text = ColumnaDescuento OrElse e.EditedCell.ColumnHeader.Text = ColumnaDescuentoPorcentaje OrElse e.EditedCell.ColumnHeader.Text = ColumnaPrecioLista Then
                Dim NumericInput As DoubleInput = CType(e.Editor, DoubleInput)
                If NumericInput IsNot Nothing Then
                    NumericInput.DisplayFormat = FormatoFloat
                End If
            End If
        End Sub


#End Region

        ''' <summary>
        ''' With the monedero option on, the discount rate of the edited row is applied to every
        ''' row. Example: edited row price 200 with discount 30 gives 15%; a row priced 80 then gets
        ''' 12. All totals are then recalculated.
        ''' </summary>
        Private Sub ActualizarPrecioPorcentaje(sender As Object, e As CellEditEventArgs)
            If e.Cell.ColumnHeader.Text = ColumnaDescuento AndAlso Not e.IsUserCanceled AndAlso Me.objMonedero.Checked Then
                Dim Precio As Double = CType(e.Cell.Parent.Cells(6).Text, Double)
                Dim Descuento As Double = CType(e.Cell.Parent.Cells(7).Text, Double)
                Descuento = (Descuento * 100) / Precio
                For Each Renglón As Node In Me.ctrLista.Nodes
                    Dim PODescuento As Double = CType(Renglón.Cells(6).Text, Double)
                    Renglón.Cells(7).Text = CStr((PODescuento * Descuento) / 100)
                Next
                CalcularTotales(-1)
            End If
        End Sub

        ''' <summary>
        ''' Fires the search field's custom button, but only when the sender is that field.
        ''' </summary>
        Private Sub BuscarPorCódigo(sender As Object)
            If sender Is objBuscarPorCódigo Then
                objBuscarPorCódigo.PerformButtonCustomClick()
            End If
        End Sub

        Private Sub objBuscarPorCódigo_TextChanged(sender As Object, e As EventArgs)
            ' Text changes made while the field lacks focus are ignored, so programmatic
            ' text updates do not start a search.
            If sender Is objBuscarPorCódigo AndAlso Not sender.Focused Then
                Exit Sub
            End If

            ' An empty code opens the article search dialog filtered by the customer's price list.
            ' A chosen article is treated as if it had been selected in the field, and then the
            ' normal text-change handling runs.
            If sender Is objBuscarPorCódigo AndAlso objBuscarPorCódigo.Text.Trim().Length = 0 Then
                Dim Registro As Object = Módulos.Búsquedas.BuscarRegistro(Me, AplicacionesEnum.INVART, Global.ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Directa, 1, 1, Cliente.ListaDePrecios, False)
                If Registro IsNot Nothing Then
                    objBuscarPorCódigo.RegistroSeleccionado = Registro
                    objBuscarPorCódigo_RegistroSeleccionado(objBuscarPorCódigo, Registro)
                    Controles_TextChanged(sender, EventArgs.Empty)
                End If
                Exit Sub
            End If

            ' A non-empty code locks the controls and shows progress. The article lookup is then
            ' handed to the background worker as a GetArtículo job, which starts only when the
            ' worker is idle.
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(MensajeBuscandoInformación)
            Me.Refresh()
            Dim ArgumentosTrabajo As Argumentos = Nothing
            If sender Is objBuscarPorCódigo Then
                ArgumentosTrabajo = New Argumentos
                ArgumentosTrabajo.Operación = OperacionesEnum.GetArtículo
            End If

            If ArgumentosTrabajo IsNot Nothing AndAlso Not EnlazaBackGroundWorker.IsBusy Then
                EnlazaBackGroundWorker.RunWorkerAsync(ArgumentosTrabajo)
            End If

        End Sub


        ''' <summary>
        ''' Shared focus handler. For text boxes, the status bar shows used and maximum characters.
        ''' The quantity field shows available characters only when an article is selected. Entering
        ''' the enabled quantity or code field switches the form to modification mode.
        ''' </summary>
        Private Sub objBuscarPorCódigo_GotFocus(sender As Object, e As EventArgs)
            If sender Is objCantidad Then
                objCaracteresDisponibles.Visible = ArtículoSeleccionado IsNot Nothing
            End If
            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Módulos.Constantes.SeparadorCaracteres & FormatNumber(sender.MaxLength, 0)
                If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                    Me.ctrStatusBarCaracteresDisponibles.Visible = True
                    Me.ctrStatusBar.RecalcLayout()
                End If
            End If
            If sender.Enabled AndAlso (sender Is objCantidad OrElse sender Is objBuscarPorCódigo) Then
                FormularioAcción = CatalogForm.FormularioAcciónEnum.Modificación
            End If

        End Sub

        ''' <summary>
        ''' Hides the character indicators shown by the GotFocus handler and re-lays out the status
        ''' bar if its panel was visible.
        ''' </summary>
        Private Sub objBuscarPorCódigo_LostFocus(sender As Object, e As EventArgs)
            If sender Is objCantidad Then
                objCaracteresDisponibles.Visible = False
            End If
            If Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = False
                Me.ctrStatusBar.RecalcLayout()
            End If
        End Sub

        ''' <summary>
        ''' Only typing by the user (focused control) counts as a change. Saving is allowed only in
        ''' modification mode with at least one line in the grid.
        ''' </summary>
        Private Sub Controles_TextChanged(sender As Object, e As EventArgs)
            If Not sender.Focused Then
                Exit Sub
            End If
            Modificado = True
            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Módulos.Constantes.SeparadorCaracteres & FormatNumber(sender.MaxLength, 0)
            End If
            ChangeNotificación(Módulos.Constantes.MensajeModificandoInformación)
            CanSave = FormularioAcción = CatalogForm.FormularioAcciónEnum.Modificación
            CanSave = CanSave AndAlso ctrLista.Nodes.Count > 0
            btnGuardar.Enabled = CanSave
        End Sub

        ''' <summary>
        ''' Shows or hides every grid column whose header text matches the menu item's text,
        ''' following the item's checked state; any exception is discarded.
        ''' </summary>
        Private Sub CambiarVisibilidad(sender As Object, e As EventArgs)
            Dim Elemento = DirectCast(sender, ButtonItem)
            Dim Columna = Elemento.Text
            Try
                For Each columnaLista As DevComponents.AdvTree.ColumnHeader In ctrLista.Columns
                    If columnaLista.Text = Columna Then
                        columnaLista.Visible = Elemento.Checked
                    End If
                Next
            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Only expands the quick-options panel; it never collapses it.
        ''' </summary>
        Private Sub btnOcultar_Click(sender As Object, e As EventArgs)

            If Not btnOpcionesRápida.Expanded Then
                btnOpcionesRápida.Expanded = True
            End If

        End Sub


    End Class
End Namespace
