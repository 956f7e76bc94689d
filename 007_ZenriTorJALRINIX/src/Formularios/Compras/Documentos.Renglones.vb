' Runs the line-item side of the purchase document form: loading a stored document into the grid,
' adding picked articles as rows, merging quantities into an existing row, deleting rows and
' keeping the toolbar, delete and merchandise buttons in step with the form's state. The methods
' share FormularioAcción, Modificado and the grdRenglones selection. Most paths end by calling
' AplicarFormularioAcción, CalcularTotales or grdRenglones_SelectionChanged, so the editor
' controls and totals follow whatever the grid now holds.
Option Explicit On

Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Módulos.Catálogos

Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Database.Módulos.Configuraciones
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Formularios.Catálogos
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Compras
Partial Public Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' The clicked item is identified by comparing its tag with each toolbar item's Tag. The four
    ''' print sub-items load a document, and any other tag is passed to EjecutaAplicación.
    ''' </summary>
    Private Sub ctrToolItemPrint_ItemClick(Etiqueta As String)
        Dim Codigo As String = Etiqueta

        If Codigo = ctrToolItemPrint.Tag Then

            ' The first click on the parent print item only opens its menu. A click while it is
            ' already open does nothing.
            If ctrToolItemPrint.Expanded = False Then
                ctrToolItemPrint.Expanded = True
                Exit Sub
            End If

        ElseIf Codigo = ctrToolItemPrintRow.Tag OrElse Codigo = ctrToolItemPrintRfqbyProvider.Tag OrElse Codigo = ctrToolItemPrintRfqbyProviderBlankZone.Tag OrElse Codigo = ctrToolItemPrintOrder.Tag Then

            Dim Entidad As New Database.Módulos.Compras.Documentos.Registro

#Region "Capturar Id de Reporte Deseado"
            ' TipoReporte stays 0 only when no case matches, which the enclosing ElseIf rules out.
            ' For example, the blank-zone RFQ item gives 3, and that number is passed to
            ' BuscarRegistro together with the code selected in cbxFromBtn.
            Dim TipoReporte As Integer = 0
            Select Case True
                Case Etiqueta = ctrToolItemPrintRow.Tag
                    TipoReporte = 1
                Case Etiqueta = ctrToolItemPrintRfqbyProvider.Tag
                    TipoReporte = 2
                Case Etiqueta = ctrToolItemPrintRfqbyProviderBlankZone.Tag
                    TipoReporte = 3
                Case Etiqueta = ctrToolItemPrintOrder.Tag
                    TipoReporte = 4
            End Select

            Entidad = CType(Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.COMDOC, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.NumeroExacto,
                 a.ag.hxf, TipoReporte, cbxFromBtn.RegistroSeleccionado.Código, False), Database.Módulos.Compras.Documentos.Registro)
#End Region

            ' A search that returns Nothing leaves the grid and the form state untouched.
            If Entidad IsNot Nothing Then

                With Entidad
                    ' Each detail line is appended as a row in the column order shown, and the row
                    ' keeps the article record in its Tag. Existing rows are not cleared first.
                    For Each Detalle As ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos.Renglones.Registro In .Renglones
                        grdRenglones.SelectedNode = grdRenglones.AddNewRow(Detalle.Cantidad, Detalle.Unidad, Detalle.Artículo.Código, Detalle.Descripción, Detalle.SubTotalUnitario, Detalle.ImpuestoUnitario, Detalle.SubTotalTotal, Detalle.ImpuestoTotal, Detalle.Total)
                        grdRenglones.SelectedNode.Tag = Detalle.Artículo
                    Next

                    ' When Renglones is empty, no row is selected.
                    If grdRenglones.Nodes.Count > 0 Then grdRenglones.SelectedNode = grdRenglones.Nodes(0)
                End With

                ' Edit mode is set before SelectionChanged runs, so the editor controls are
                ' refreshed under the new state.
                Me.FormularioAcción = FormularioAcciónEnum.Editar
                AplicarFormularioAcción()

                grdRenglones_SelectionChanged(txtCantidadNum, EventArgs.Empty)
                txtCantidadNum.Focus()
            End If

        Else

            Módulos.Aplicaciones.EjecutaAplicación(Etiqueta, a.ag.hen, Me, DatabaseAcciónEnum.Ninguno, False, Nothing)

        End If
    End Sub

    ''' <summary>
    ''' Save and Close are mirrored onto the matching context-menu items. The other items are forced
    ''' off while hidden, so passing True cannot enable an invisible button.
    ''' </summary>
    Private Sub Formulario_ToolBarItemActionChange(Optional Enabled As Boolean = True, Optional Close As Boolean = True, Optional New1 As Boolean = True,
            Optional Edit As Boolean = True, Optional Delete As Boolean = True, Optional Search As Boolean = True, Optional Print As Boolean = True)
        ctrToolItemSave.Enabled = Enabled
        ctrContextItemSave.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = Close
        ctrContextItemClose.Enabled = ctrToolItemClose.Enabled

        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, New1)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, Edit)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, Delete)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, Search)

        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, Print)
    End Sub

    ''' <summary>
    ''' Any key press or key down resets the notification to the waiting-for-selection message.
    ''' </summary>
    Private Sub Formulario_KeyPress(sender As Object, e As Object) Handles Me.KeyPress, Me.KeyDown
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Runs after a lookup control's button. Each case first reads a property of the sender by name
    ''' through CallByName and leaves when it is False.
    ''' </summary>
    Private Sub Butoneado(sender As Object, e As Object)
        Select Case True
            Case sender Is cbxFromBtn
                If Not CallByName(sender, a.ag.hlm, CallType.Get) Then Exit Sub

                ' A usable selection locks the document-type control, shows its code, stores e as
                ' the selected record and starts a new document. Otherwise the text is reset and
                ' focus returns to the control.
                If sender.RegistroSeleccionado IsNot Nothing AndAlso sender.RegistroSeleccionado.Código <> a.ag.hen Then
                    If cbxFromBtn.Text <> cbxFromBtn.RegistroSeleccionado.Código Then
                        cbxFromBtn.Enabled = False
                        cbxFromBtn.Text = cbxFromBtn.RegistroSeleccionado.Código
                        cbxFromBtn.RegistroSeleccionado = e
                    End If
                    Me.FormularioAcción = FormularioAcciónEnum.Nuevo
                    AplicarFormularioAcción()

                    txtProveedorBtn.Focus()
                Else
                    cbxFromBtn.Text = a.ag.hen
                    cbxFromBtn.Focus()
                    ChangeNotificación(a.ag.hts)
                    Cursor = Cursors.Default
                End If
            ' The provider control has no handling of its own and falls through to the common
            ' tail.
            Case sender Is txtProveedorBtn
            Case sender Is txtArtículosBtn
                If Not CallByName(sender, a.ag.hlm, CallType.Get) Then Exit Sub

                If txtArtículosBtn.RegistroSeleccionado IsNot Nothing AndAlso txtArtículosBtn.RegistroSeleccionado.Código <> a.ag.hen Then
                    Dim Entidad As Artículos.Registro = CType(txtArtículosBtn.RegistroSeleccionado, Artículos.Registro)

                    ' Kits are refused: a message is shown, the sender is marked Added and the
                    ' method leaves before the common tail.
                    If Entidad.EsKit = False Then
                        txtDescripciónBtn.Text = Entidad.Nombre

                        txtDescripciónBtn.Tag = Entidad.Nombre

                        txtCostoNum.Value = CDbl(Entidad.Costo)
                        ' The price shown includes sales tax. ImpuestoDeVenta is used as a 1-based
                        ' index into cmbCatalogoImpuestos, so it must be at least 1. A price of
                        ' 100 with a factor of 16 gives 100 × 1.16 = 116.
                        txtPrecioNum.Value = CDbl(Entidad.Precio * (New Decimal(1) + (cmbCatalogoImpuestos(Entidad.ImpuestoDeVenta - 1).Factor / 100)))

                        If Entidad.EsModificable = True Then
                            ' For modifiable articles, the description tag is replaced by the
                            ' value EjecutaAplicación returns. The current name is passed as the
                            ' object and 1000 as the additional object.
                            txtDescripciónBtn.Tag = Módulos.Aplicaciones.EjecutaAplicación(Módulos.Aplicaciones.AplicacionesEnum.MERMAT, a.ag.isw, Me, DatabaseAcciónEnum.Consultar, False, New Módulos.Aplicaciones.Referencias With {.Objeto = txtDescripciónBtn.Tag, .ObjetoAdicional = 1000, .Nombre = .Nombre})
                        End If

                        Dim Node As Node = Nothing
                        ' The existing-row search runs only when duplicates are not allowed. A row
                        ' must match both the article code and the description tag, so the same
                        ' article with a different description still counts as new.
                        If cmbConfiguraciónGlobal.PermitirDuplicados = False Then Node = grdRenglones.GetRowWithValue({a.ag.htv, a.ag.irx}, New String() {Entidad.Código, txtDescripciónBtn.Tag})
                        If Node Is Nothing Then

                            ' When cost editing is blocked, the row is added at once. Otherwise
                            ' quantity, article and merchandise are locked and focus moves to
                            ' cost, returning before the common tail.
                            If cmbConfiguraciónCompras.ModificarCosto = ModificarCostoEnum.Bloquear Then
                                AgregarRenglón()

                            Else
                                txtCantidadNum.Enabled = False
                                txtArtículosBtn.Enabled = False

                                txtCostoNum.Enabled = True
                                txtPrecioNum.Enabled = txtPrecioNum.Visible

                                btnItmMercancia.Enabled = False

                                txtCostoNum.Focus()
                                Exit Sub
                            End If

                        Else
                            AgregarRenglón()
                        End If
                    Else
                        txtArtículosBtn.Text = a.ag.hen
                        txtArtículosBtn.Focus()
                        ChangeNotificación(a.ag.hts)
                        Cursor = Cursors.Default

                        Mensajes.Show(a.ag.ist, Me, a.ag.isu, VariablesGlobales.EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, a.ag.het, True, Nothing, a.ag.isv)
                        sender.Added = True
                        Exit Sub
                    End If
                Else
                    txtArtículosBtn.Text = a.ag.hen
                    txtArtículosBtn.Focus()
                    ChangeNotificación(a.ag.hts)
                    Cursor = Cursors.Default
                End If
        End Select

        ' Common tail for the paths that don't exit early: it marks the sender as handled and
        ' refreshes the editor from the grid selection.
        sender.Added = True
        grdRenglones_SelectionChanged(sender, EventArgs.Empty)
    End Sub

    Private Sub grdRenglones_RowDeleted(e As Object)
        ' Any deletion marks the document dirty. An emptied grid drops back to edit mode with
        ' focus on quantity, and totals are recomputed either way.
        Modificado = True

        If grdRenglones.Nodes.Count = 0 Then
            Me.FormularioAcción = FormularioAcciónEnum.Editar
            AplicarFormularioAcción()
            txtCantidadNum.Focus()
        End If

        CalcularTotales()
        grdRenglones_SelectionChanged(txtCantidadNum, EventArgs.Empty)
    End Sub

    Private Sub grdRenglones_HasSelectedBlocks(ByRef e As Boolean)
        ' e becomes True whenever the user does not answer Yes to the confirmation.
        e = Not Mensajes.ShowEliminarRenglonesSeleccionados(HelpId, Me).Resultado = DialogResult.Yes
    End Sub

    Private Sub ActualizarBotónEliminar(sender As Object, e As EventArgs)
        ' The delete button shows only in edit mode while a row is selected.
        btnDeleteRow.Visible = Me.FormularioAcción = FormularioAcciónEnum.Editar AndAlso grdRenglones.SelectedNode IsNot Nothing
    End Sub

    Private Sub OcultarBotónEliminar(sender As Object, e As EventArgs)
        btnDeleteRow.Visible = False
    End Sub

    ''' <summary>
    ''' Merges the entered quantity into an existing row e. For example, a stored 2 plus an entered
    ''' 3 gives 5. The two product columns become 5 times their per-unit columns (10 and 1.6 give 50
    ''' and 8), and the last column gets their sum, 58.
    ''' </summary>
    Private Sub grdRenglones_VerificarRow(ByRef e As DevComponents.AdvTree.Node, ByRef Agregado As Boolean)
        Dim Existencia As Double = CDbl(grdRenglones.GetColumnaValue(e, a.ag.ird)) + txtCantidadNum.Value

        ' e is selected first because the Get/SetColumnaValue calls below that take no node rely
        ' on the selected row.
        grdRenglones.SelectedNode = e

        grdRenglones.SetColumnaValue(a.ag.ird, Existencia)
        grdRenglones.SetColumnaValue(a.ag.isa, Existencia * CDbl(grdRenglones.GetColumnaValue(a.ag.iry)))
        grdRenglones.SetColumnaValue(a.ag.isb, Existencia * CDbl(grdRenglones.GetColumnaValue(a.ag.irz)))
        grdRenglones.SetColumnaValue(a.ag.isc, CDbl(grdRenglones.GetColumnaValue(a.ag.isa)) + CDbl(grdRenglones.GetColumnaValue(a.ag.isb)))

        grdRenglones.SelectedNode.EnsureVisible()

        ' Agregado tells the caller the quantity was merged into an existing row.
        Agregado = True
        Modificado = True

        CalcularTotales()

        Me.FormularioAcción = FormularioAcciónEnum.Editar
        AplicarFormularioAcción()
        txtCantidadNum.Focus()
    End Sub

    Private Sub ActualizarBotónMercancía(sender As Object, e As EventArgs)
        ' The merchandise button needs edit mode and exactly one selected row.
        btnItmMercancia.Enabled = Me.FormularioAcción = FormularioAcciónEnum.Editar AndAlso grdRenglones.SelectedNodes.Count = 1
    End Sub

    ''' <summary>
    ''' Triggers the lookup button of the given control. The provider control uses its first custom
    ''' button when its text equals the reset value, and its second one otherwise.
    ''' </summary>
    Private Sub EjecutarBotón(sender As Object)
        Select Case True
            Case sender Is cbxFromBtn
                cbxFromBtn.PerformButtonCustomClick()
            Case sender Is txtProveedorBtn
                If txtProveedorBtn.Text = a.ag.hen Then
                    txtProveedorBtn.PerformButtonCustomClick()
                Else
                    txtProveedorBtn.PerformButtonCustom2Click()
                End If
            Case sender Is txtArtículosBtn
                txtArtículosBtn.PerformButtonCustomClick()
        End Select
    End Sub
End Class
End Namespace
