' Sets which controls of the inventory movement capture form are enabled, visible or cleared, and
' adds article rows to the movement tree. AplicarAcción is a state switch keyed on
' FormularioAcción. Inicial, Nuevo and Editar reset the header and the tree, unlocking first the
' movement type and then the folio. Buscar opens line capture and may first ask for a branch,
' while BaseDeDatos fills the form from objRegistro. AgregarArtículo reads the selected article,
' may collect serial numbers through a dialog, appends a row and records its serials in
' SeriesDeRenglones so later rows of the same article cannot reuse them.
Imports DevComponents.DotNetBar
Imports DevComponents.AdvTree
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controls.Client
Imports ZenriTor.JALRINIX.Formularios.Controls.Client
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Database.Módulos.Admin
Imports ZenriTor.JALRINIX.Database.Módulos.Configuracion
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports InvDatos = ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports GenDatos = ZenriTor.JALRINIX.Database.Módulos.Generales


Namespace Formularios.Inventarios

    Partial Public Class Movimientos
        Inherits CatalogForm

#Region "Declaraciones"
        ''' <summary>
        ''' Serial lists of added rows, each tied to its tree node and article code. Entries are
        ''' only appended here, so rows removed when the tree is cleared stay in the list and are
        ''' skipped only by the node Index check in AgregarArtículo.
        ''' </summary>
        Private SeriesDeRenglones As New List(Of Módulos.Inventarios.ListadoDeSeries)

#End Region

#Region "Estado del Formulario"
        ''' <summary>
        ''' Each case sets controls for one form state; ActualizarGrid and Buscar leave the header
        ''' and rows in place, while the reset cases clear them.
        ''' </summary>
        Private Sub AplicarAcción()

            Select Case FormularioAcción

                Case FormularioAcciónEnum.Inicial

                    ' Only Close stays enabled; every other toolbar item and the Save button are
                    ' turned off.
                    CambiarEstadoBarra(False, True, False, False, False, False, False)
                    ' Dropping the loaded document and the branch filter means BaseDeDatos and
                    ' Buscar start from nothing after a reset.
                    objRegistro = Nothing
                    objSucursal = Nothing
                    ' RecalcLayout is needed after changing the area's visibility so the status
                    ' bar re-lays its remaining items.
                    ctrStatusBarArea1.Visible = False
                    ctrStatusBar.RecalcLayout()

                    ctrComboBoxTipoMovimiento.Enabled = False
                    ctrTextBoxFolioDocumento.Enabled = False
                    ctrTextBoxConcepto.Enabled = False
                    ctrDateTimeInput1.Enabled = False
                    ctrDoubleInputFactor.Enabled = False
                    ctrTextBoxArtículo.Enabled = False
                    ctrTextBoxCódigoBarras.Enabled = False
                    ctrDoubleInputImporte.Enabled = False
                    ctrLabelErrorDiscontinuo.Visible = False
                    ctrTextBoxError.Visible = False
                    ctrTextBoxError.ButtonCustom.Enabled = False
                    ctrAdvTree.Enabled = False

                    ' Clears the text and the selected records of the folio and article boxes so a
                    ' stale document or article cannot carry into the next capture.
                    ctrTextBoxFolioDocumento.Text = Framework.Tools.Types.ObjName
                    ctrTextBoxFolioDocumento.RegistroSeleccionado = Nothing
                    ctrTextBoxConcepto.Text = Framework.Tools.Types.ObjName
                    ctrDateTimeInput1.Value = Now
                    ' A factor of 1 makes a quantity of one the default for the next row.
                    ctrDoubleInputFactor.Value = 1
                    ctrTextBoxArtículo.Text = Framework.Tools.Types.ObjName
                    ctrTextBoxArtículo.RegistroSeleccionado = Nothing
                    ctrTextBoxCódigoBarras.Text = Framework.Tools.Types.ObjName
                    ctrDoubleInputImporte.Value = 0
                    ctrTextBoxError.Value = 0
                    ctrAdvTree.Nodes.Clear()

                    ctrButtonAgregar.Enabled = False
                    ctrToolItemDelete.Enabled = False
                    ' Re-enabled here because BaseDeDatos turns off deleting rows with the Supr
                    ' key for loaded documents.
                    ctrAdvTree.CanDeleteWithSuprim = True
                    FlashEstatus.StopFlash()
                    FlashEstatus.Visible = False

                    Modificado = False

                ' Same reset as Inicial except that the movement type combo is unlocked; the
                ' barcode, amount and error values are not reset in this case.
                Case FormularioAcciónEnum.Nuevo

                    CambiarEstadoBarra(False, True, False, False, False, False, False)
                    objRegistro = Nothing
                    objSucursal = Nothing
                    ctrStatusBarArea1.Visible = False
                    ctrStatusBar.RecalcLayout()

                    ctrComboBoxTipoMovimiento.Enabled = True
                    ctrTextBoxFolioDocumento.Enabled = False
                    ctrTextBoxConcepto.Enabled = False
                    ctrDateTimeInput1.Enabled = False
                    ctrDoubleInputFactor.Enabled = False
                    ctrTextBoxArtículo.Enabled = False
                    ctrTextBoxCódigoBarras.Enabled = False
                    ctrDoubleInputImporte.Enabled = False
                    ctrLabelErrorDiscontinuo.Visible = False
                    ctrTextBoxError.Visible = False
                    ctrTextBoxError.ButtonCustom.Enabled = False
                    ctrAdvTree.Enabled = False

                    ctrTextBoxFolioDocumento.Text = Framework.Tools.Types.ObjName
                    ctrTextBoxFolioDocumento.RegistroSeleccionado = Nothing
                    ctrTextBoxConcepto.Text = Framework.Tools.Types.ObjName
                    ctrDateTimeInput1.Value = Now
                    ctrDoubleInputFactor.Value = 1
                    ctrTextBoxArtículo.Text = Framework.Tools.Types.ObjName
                    ctrTextBoxArtículo.RegistroSeleccionado = Nothing
                    ctrAdvTree.Nodes.Clear()

                    ctrButtonAgregar.Enabled = False
                    ctrToolItemDelete.Enabled = False
                    ctrAdvTree.CanDeleteWithSuprim = True
                    FlashEstatus.StopFlash()
                    FlashEstatus.Visible = False

                    FormularioAcción = FormularioAcciónEnum.Nuevo
                    Modificado = False

                Case FormularioAcciónEnum.Editar

                    CambiarEstadoBarra(False, True, False, False, False, False, False)
                    objRegistro = Nothing
                    objSucursal = Nothing
                    ctrStatusBarArea1.Visible = False
                    ctrStatusBar.RecalcLayout()

                    ctrComboBoxTipoMovimiento.Enabled = False
                    ' Editar locks the movement type and opens the folio so an existing document
                    ' can be picked.
                    ctrTextBoxFolioDocumento.Enabled = True
                    ' The folio's custom button is enabled unless the selected movement type has
                    ' Código 6. A movement type must already be selected, because the cast result
                    ' is dereferenced directly.
                    CType(ctrTextBoxFolioDocumento, DevComponents.DotNetBar.Controls.TextBoxX).ButtonCustom.Enabled = DirectCast(ctrComboBoxTipoMovimiento.SelectedItem, InvDatos.Configuración.Movimientos.Registro).Código <> 6
                    ctrTextBoxConcepto.Enabled = False
                    ctrDateTimeInput1.Enabled = False
                    ctrDoubleInputFactor.Enabled = False
                    ctrTextBoxArtículo.Enabled = False
                    ctrTextBoxCódigoBarras.Enabled = False
                    ctrDoubleInputImporte.Enabled = False

                    ' For movement types that add to the balance, the error label and box are
                    ' shown only to users whose authorized action parameters lack
                    ' VisualizarCapturaDeCosto; other movement types leave them as the previous
                    ' state set them.
                    If DirectCast(ctrComboBoxTipoMovimiento.SelectedItem, InvDatos.Configuración.Movimientos.Registro).Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo Then

                        ctrLabelErrorDiscontinuo.Visible = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Configuracion.Seguridad.Vistas.VisualizarCapturaDeCosto)
                        ctrTextBoxError.Visible = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Configuracion.Seguridad.Vistas.VisualizarCapturaDeCosto)
                        ' The error box's button follows its visibility, so it is usable exactly
                        ' when the box is shown.
                        ctrTextBoxError.ButtonCustom.Enabled = ctrTextBoxError.Visible

                    End If

                    ctrAdvTree.Enabled = False

                    ctrTextBoxFolioDocumento.Text = Framework.Tools.Types.ObjName
                    ctrTextBoxFolioDocumento.RegistroSeleccionado = Nothing
                    ctrTextBoxConcepto.Text = Framework.Tools.Types.ObjName
                    ctrDateTimeInput1.Value = Now
                    ctrDoubleInputFactor.Value = 1
                    ctrTextBoxArtículo.Text = Framework.Tools.Types.ObjName
                    ctrTextBoxArtículo.RegistroSeleccionado = Nothing
                    ctrAdvTree.Nodes.Clear()

                    ctrButtonAgregar.Enabled = False
                    ctrToolItemDelete.Enabled = False
                    ctrAdvTree.CanDeleteWithSuprim = True
                    FlashEstatus.StopFlash()
                    FlashEstatus.Visible = False

                    FormularioAcción = FormularioAcciónEnum.Editar
                    Modificado = False

                ' Unlike the reset cases, Buscar keeps objRegistro and the field values and opens
                ' concept, date, factor, article and the tree for line capture.
                Case FormularioAcciónEnum.Buscar

                    CambiarEstadoBarra(False, True, False, False, False, False, False)

                    ctrComboBoxTipoMovimiento.Enabled = False
                    ctrTextBoxFolioDocumento.Enabled = False

                    ctrTextBoxConcepto.Enabled = True
                    ctrDateTimeInput1.Enabled = True
                    ctrDoubleInputFactor.Enabled = True
                    ctrTextBoxArtículo.Enabled = True

                    ctrTextBoxCódigoBarras.Enabled = False
                    ctrDoubleInputImporte.Enabled = False
                    ctrTextBoxError.Enabled = False
                    ctrTextBoxError.ButtonCustom.Enabled = False

                    ctrAdvTree.Enabled = True

                    ctrButtonAgregar.Enabled = False

                    FormularioAcción = FormularioAcciónEnum.Buscar
                    Modificado = False

                    ' Movement types with Código 5 need a branch, chosen through SolicitarRegistro
                    ' with the GENSUC application.
                    If DirectCast(ctrComboBoxTipoMovimiento.SelectedItem, InvDatos.Configuración.Movimientos.Registro).Código = 5 Then

                        Dim frm As New Especiales.SolicitarRegistro
                        frm.Parámetros = Me.Parámetros
                        frm.HelpId = Me.HelpId
                        frm.Acción = Módulos.Aplicaciones.AplicacionesEnum.GENSUC

                        ' Only a Yes result passes the chosen record through Clonar with
                        ' objSucursal; any other result leaves objSucursal as it was.
                        If frm.ShowDialog(ParentForm) = DialogResult.Yes Then

                            Dim reg As GenDatos.Sucursales.Registro = CType(frm.objRegistro, GenDatos.Sucursales.Registro)
                            reg.Clonar(objSucursal)

                        End If

                        ' The dialog is disposed whatever its result.
                        frm.Dispose()
                        frm = Nothing

                        ' With no branch, either Nothing or an ObjName code, the form falls back
                        ' to Editar and re-runs AplicarAcción, which clears the header and tree
                        ' again. Focus then returns to the folio. For example, cancelling the
                        ' dialog after Editar leaves objSucursal as Nothing and lands here.
                        If objSucursal Is Nothing OrElse objSucursal.Código = Framework.Tools.Types.ObjName Then

                            FormularioAcción = FormularioAcciónEnum.Editar

                            AplicarAcción()

                            ctrTextBoxFolioDocumento.Focus()

                        Else

                            ' With a branch, the status bar shows the branch name between the
                            ' Busqueda0 and Busqueda4 texts.
                            ctrStatusBarArea1.Text = Busqueda0 & objSucursal.Nombre & Busqueda4
                            ctrStatusBarArea1.Visible = True
                            ctrStatusBar.RecalcLayout()

                        End If

                    End If

                ' ActualizarGrid resets only the item entry fields for the next article. The
                ' header, the rows and SeriesDeRenglones are kept.
                Case FormularioAcciónEnum.ActualizarGrid

                    ctrDoubleInputFactor.Value = 1
                    ctrTextBoxArtículo.Text = Framework.Tools.Types.ObjName
                    ctrTextBoxArtículo.RegistroSeleccionado = Nothing
                    ctrTextBoxCódigoBarras.Text = Framework.Tools.Types.ObjName
                    ctrDoubleInputImporte.Value = 0
                    ctrTextBoxError.Value = 0

                    ctrDoubleInputFactor.Enabled = True
                    ctrTextBoxArtículo.Enabled = True
                    ' Factor and article reopen for the next row, while the amount and error
                    ' fields are locked again.
                    ctrDoubleInputImporte.Enabled = False
                    ctrTextBoxError.Enabled = False
                    ctrTextBoxError.ButtonCustom.Enabled = False

                ' Displays the document held in objRegistro, which must be set before this state
                ' is applied. The Delete item follows CanDelete in the toolbar call.
                Case FormularioAcciónEnum.BaseDeDatos

                    CambiarEstadoBarra(False, True, False, False, CanDelete, False, False)

                    ctrTextBoxFolioDocumento.Enabled = False

                    With objRegistro

                        ctrTextBoxFolioDocumento.Text = .Folio
                        ctrTextBoxConcepto.Text = .Concepto
                        ctrDateTimeInput1.Value = .Fecha

                        Dim ren As InvDatos.Documentos.Renglones.Registro

                        ' Each stored row is added through AddNewRow and selected in turn. The
                        ' selection is then moved back to the first node, so the first row ends up
                        ' selected.
                        For Each ren In .Renglones

                            ctrAdvTree.SelectedNode = ctrAdvTree.AddNewRow(ren.Cantidad, ren.Unidad, ren.FactorDeConversión, ren.Artículo, ren.Descripción, ren.ImporteUnitario, ren.ImporteTotal)

                        Next

                        If ctrAdvTree.Nodes.Count > 0 Then

                            ctrAdvTree.SelectedNode = ctrAdvTree.Nodes(0)

                        End If

                        ' Rows of a loaded document cannot be removed with the Supr key.
                        ctrAdvTree.CanDeleteWithSuprim = False
                        ctrAdvTree.Enabled = True

                        ' Status values other than active or cancelled leave the flashing label at
                        ' the ObjName default.
                        Dim Estatus As String = Framework.Tools.Types.ObjName

                        Select Case .Estatus

                            Case Módulos.Constantes.EstatusActivo
                                Estatus = Activo
                            Case Módulos.Constantes.EstatusCancelado
                                Estatus = Cancelado

                        End Select

                        FlashEstatus.Text = Estatus
                        FlashEstatus.Visible = True
                        FlashEstatus.StartFlash(-1)

                        ' Overrides the toolbar call above, which ignored status: a cancelled
                        ' document cannot be deleted even when CanDelete is True.
                        ctrToolItemDelete.Enabled = CanDelete AndAlso .Estatus <> Módulos.Constantes.EstatusCancelado

                    End With

                    Modificado = False

            End Select

        End Sub
#End Region

#Region "Barra de Herramientas Y Menus"

        Private Sub Movimientos_DatabaseActionChanged() Handles Me.DatabaseActionChanged

        End Sub

#End Region

#Region "Metodos Privados"
        ''' <summary>
        ''' Launches the named application with an ObjName key, this form as owner and no database
        ''' action.
        ''' </summary>
        Private Sub AbrirAplicación(aplicación As String)
            Módulos.Aplicaciones.EjecutaAplicación(aplicación, Framework.Tools.Types.ObjName, Me, DatabaseAcciónEnum.Ninguna, False, Nothing)
        End Sub
        ''' <summary>
        ''' Save and Close are mirrored onto their buttons. The other items are forced off while
        ''' hidden, so nuevo True with a hidden New item still leaves it disabled. Every parameter
        ''' defaults to True, so a call with no arguments enables all visible items.
        ''' </summary>
        Private Sub CambiarEstadoBarra(Optional guardar As Boolean = True, _
                                  Optional cerrar As Boolean = True, Optional nuevo As Boolean = True, Optional editar As Boolean = True, _
                                  Optional eliminar As Boolean = True, Optional buscar As Boolean = True, Optional imprimir As Boolean = True)

            ctrToolItemSave.Enabled = guardar
            ctrButtonSave.Enabled = ctrToolItemSave.Enabled

            ctrToolItemClose.Enabled = cerrar
            ctrButtonExit.Enabled = ctrToolItemClose.Enabled

            ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, nuevo)
            ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, editar)
            ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, eliminar)
            ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, buscar)
            ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, imprimir)

        End Sub

        ''' <summary>
        ''' Adds the article selected in ctrTextBoxArtículo as a tree row, using the factor box as
        ''' the quantity. An article must be selected, because its fields are read without a check.
        ''' </summary>
        Private Sub AgregarArtículo()


            Dim reg As InvDatos.Artículos.Registro = DirectCast(ctrTextBoxArtículo.RegistroSeleccionado, InvDatos.Artículos.Registro)

            ' Serial-controlled articles are refused when the tree disallows duplicates. An error
            ' is shown and no row is added.
            If reg.ControlDeSeries AndAlso ctrAdvTree.PermitirDuplicados = False Then

                Módulos.Mensajes.ShowErrorSeriesEnDuplicados(Me, 0)
                Exit Sub

            End If

            Dim series As New List(Of String)

            ' Serial capture runs only for serial-controlled articles whose movement type Tipo is
            ' not Ninguno; any other article is added with an empty serial list.
            If reg.ControlDeSeries AndAlso DirectCast(ctrComboBoxTipoMovimiento.SelectedItem, InvDatos.Configuración.Movimientos.Registro).Tipo <> Módulos.Enumeraciones.TipoMovimientosEnum.Ninguno Then

                ' CInt uses banker's rounding, so a factor of 2.5 asks for 2 serials and 3.5 asks
                ' for 4.
                Dim total As Int32 = CInt(ctrDoubleInputFactor.Value)
                Dim flgAdd As Boolean = True

                Dim frm As New Artículo.NúmerosDeSerie

                frm.Parámetros = Parámetros
                frm.ClaveAutorizada = Seguridad.Acciones.CapturarBajas
                frm.HelpId = HelpId & Seguridad.Acciones.CapturarBajas

                ' Adding to the balance opens the serial dialog in Nuevo mode to enter new
                ' serials, while subtracting opens it in Buscar mode to pick existing ones. Any
                ' other Tipo leaves the dialog's DatabaseAcción at its default.
                If DirectCast(ctrComboBoxTipoMovimiento.SelectedItem, InvDatos.Configuración.Movimientos.Registro).Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo Then

                    frm.DatabaseAcción = DatabaseAcciónEnum.Nuevo

                ElseIf DirectCast(ctrComboBoxTipoMovimiento.SelectedItem, InvDatos.Configuración.Movimientos.Registro).Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then

                    frm.DatabaseAcción = DatabaseAcciónEnum.Buscar

                End If

                frm.objRegistro = DirectCast(ctrTextBoxArtículo.RegistroSeleccionado, InvDatos.Artículos.Registro)
                frm.NombreReferencia = CStr(ctrTextBoxArtículo.RegistroSeleccionado.GetNombreEstructura)
                frm.TotalSeriesNecesarias = total
                frm.SeriesCapturadasPreviamente = New List(Of String)

                ' Collects serials already taken by rows of the same article so they cannot be
                ' entered twice. A row removed from the tree has Index -1, so its serials are
                ' freed. Requires SeriesDeRenglones to hold a list.
                For Each itm As Módulos.Inventarios.ListadoDeSeries In SeriesDeRenglones

                    If itm.Nodo.Index <> -1 AndAlso itm.Artículo = frm.objRegistro.Código Then

                        frm.SeriesCapturadasPreviamente.AddRange(itm.Series)

                    End If

                Next

                ' Consecutive serial entry is offered only when the movement adds to the balance.
                frm.PermitirConsecutivos = DirectCast(ctrComboBoxTipoMovimiento.SelectedItem, InvDatos.Configuración.Movimientos.Registro).Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo

                ' Any result other than Yes clears flgAdd, so cancelling the serial dialog adds no
                ' row.
                If frm.ShowDialog(ParentForm) = DialogResult.Yes Then

                    series = frm.objColección.ToList

                Else

                    flgAdd = False

                End If

                frm.Dispose()
                frm = Nothing

                If flgAdd = False Then

                    Exit Sub

                End If

            End If

            ' The unit amount defaults to the article's cost per base unit. For example, Costo 120
            ' with FactorDeConversión 12 gives 10, and a quantity of 3 makes the row total 30. A
            ' visible and enabled amount box overrides it.
            Dim adder As Double = CDbl(reg.Costo / reg.FactorDeConversión)

            If ctrDoubleInputImporte.Visible AndAlso ctrDoubleInputImporte.Enabled Then
                adder = ctrDoubleInputImporte.Value
            End If

            Dim Nodo As Node = ctrAdvTree.AddNewRow(ctrDoubleInputFactor.Value, reg.UnidadDeVenta, reg.FactorDeConversión, reg.Código, reg.Nombre, adder, ctrDoubleInputFactor.Value * adder)

            ' AddNewRow may return Nothing, in which case nothing is tagged, recorded or selected.
            If Nodo IsNot Nothing Then

                ' The row's Tag keeps the article record so later code can reach it from the node.
                Nodo.Tag = ctrTextBoxArtículo.RegistroSeleccionado

                ' Serials are recorded only when some were captured, as a separate list bound to
                ' this node and article code.
                If series.Count > 0 Then

                    SeriesDeRenglones.Add(New Módulos.Inventarios.ListadoDeSeries With {.Nodo = Nodo, .Artículo = CStr(ctrTextBoxArtículo.RegistroSeleccionado.Código), .Series = series.ToList})

                End If

                ctrAdvTree.SelectedNode = Nodo
                ctrAdvTree.SelectedNode.EnsureVisible()

            End If

        End Sub
        ''' <summary>
        ''' Returns True at once when the ValidarExistencia setting of ctrComboBoxExAllowZero is
        ''' False. Otherwise stock is checked, and on a shortage the message result decides.
        ''' </summary>
        Private Function ExistenciaSuficiente(artículo As InvDatos.Artículos.Registro, cantidad As Double) As Boolean

            Dim result As Boolean = False

            Select Case CType(ctrComboBoxExAllowZero.ValidarExistencia, Boolean)

                Case False
                    result = True
                Case Else

                    Dim validar As Boolean = True

                    ' Movement type Código 5 passes validar False to the stock check.
                    If ctrComboBoxTipoMovimiento.SelectedItem.Código = 5 Then

                        validar = False

                    End If

                    ' The quantity is converted into the article's base unit before checking; for
                    ' example, 24 with FactorDeConversión 12 checks 2.
                    If InvDatos.Existencias.Registro.ValidarExistencia(artículo, cantidad / artículo.FactorDeConversión, validar) Then

                        result = True

                    Else

                        ' On a shortage the result comes from the message call, which also
                        ' receives the ValidarExistencia setting.
                        result = Módulos.Mensajes.ShowExistenciaInsuficiente(Me, ctrComboBoxExAllowZero.ValidarExistencia, 0, Framework.Tools.Types.ObjName)

                    End If

            End Select

            Return result

        End Function

#End Region

        Private Sub MostrarEsperandoSelección(valor As Object)
            ' Posts the waiting-for-selection message through ChangeNotificación.
            ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelección)
        End Sub

    End Class

End Namespace
