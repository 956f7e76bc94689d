' Finishes each background operation of the inventory movements form. It reads the Argumentos
' carried in the result. On success it clears the modified flag, unlocks the controls and branches
' on the operation: loading, saving, deleting, getting a folio, searching by folio, or filling the
' entry search box. On failure it restores notification, progress, controls and cursor, then shows
' the exception. The form's mode changes by assigning FormularioAcción and then calling
' ChangeFormularioAcción, so each assignment takes effect only when that call follows it.
#Region "Directives"

#Region ".NET"


#End Region

#Region "DotNetBar"

Imports DevComponents.DotNetBar

#End Region

#Region "ZenriTor"

Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Services
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Contabilidad.Catálogos
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Documentos
Imports ZenriTor.JALRINIX.Database.Módulos.Seguridad.Modulos
Imports ZenriTor.JALRINIX.Módulos

#End Region

#End Region

#Region "Namespace"

Namespace Formularios.Inventarios

#Region "Class"

    Partial Public Class Movimientos
        Inherits CatalogForm

#Region "Methods"

#Region "Overrides"

#Region "BackGroundWorker"

        Private Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

            ' CType requires e.Result to be a BackgroundWorker.Argumentos; any other object throws
            ' InvalidCastException before anything else runs.
            Dim objArgumentos As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)

            If objArgumentos.OperaciónCorrecta Then

                ' A successful operation leaves no pending edits, so the flag is cleared before
                ' any branch runs.
                Me.Modificado = False

                Me.ChangeProgresoControl(False) ' hides the progress and the wait cursor the operation showed

                Me.DesbloquearControles()

                ' Only the operation that finished decides the follow-up; CargandoNotificaciones
                ' has no follow-up here.
                Select Case objArgumentos.Operación

                    Case BackgroundWorker.OperacionesEnum.CargandoInformación

                        'Combo y Grid
                        If Me.dtMovimientosAutorizados.Count = 0 Then
                            ' Without authorized movements the form cannot work, so it restores
                            ' notification and cursor, tells the user, sets DatabaseAcción to
                            ' Ninguno and closes. Exit Sub also skips the Desconectado check at
                            ' the end.
                            Me.ChangeNotificación(Notificación)
                            Me.Cursor = Cursors.Default
                            'Ventanas de Mensajes
                            ShowSinMovimientosAutorizados(Me)
                            Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Ninguno
                            Me.Close()
                            Exit Sub
                        End If

                        ' Duplicate and multiselect behaviour of the grid come from the
                        ' objRegistro_Sys settings loaded with the information.
                        Me.ctrGrd.PermitirDuplicados = Me.objRegistro_Sys.PermitirDuplicados
                        Me.ctrGrd.MultiSelect = Me.objRegistro_Sys.PermitirMultiselección

                        ' DisplayMember and ValueMember are assigned before DataSource, so the
                        ' combo binds with them from the start.
                        Me.CtrCmbSucursal.DisplayMember = Sucursal.Registro.Control.SelectedItem_Display
                        Me.CtrCmbSucursal.ValueMember = Sucursal.Registro.Control.SelectedItem_Value
                        Me.CtrCmbSucursal.DataSource = Me.dtMovimientosAutorizados

                        'CargarComboDefault
                        ' The menu opens the window on its list of movements (DatabaseList): it starts by adding one.
                        If Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.DatabaseList Then Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Agregar
                        ' Write mode is entered only when the requested action has its matching
                        ' permission. For example, Editar without CanEdit skips all five steps and
                        ' leaves the combo filled but the mode unchanged.
                        If (Me.CanAddNew AndAlso Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Agregar) OrElse _
                           (Me.CanEdit AndAlso Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Editar) OrElse _
                           (Me.CanDelete AndAlso Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Eliminar) Then

                            Me.CargarComboMovimientos()

                            Me.FormularioAcción = FormularioAcciónEnum.ModoEscritura

                            Me.ChangeFormularioAcción()

                            ' Resetting the flag after the combo and mode changes keeps the
                            ' freshly prepared form unmodified, whatever those calls did to it.
                            Me.Modificado = False

                            Me.CtrCmbSucursal.Focus()
                        End If

                        Me.ChangeNotificación(Notificación)
                        Me.Cursor = Cursors.Default

                    Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación

                        ' After saving, the package cost of each line's article is recalculated,
                        ' one call per line of objRegistro.
                        For Each renglón As Documentos.Renglones.Registro In Me.objRegistro.Renglones

                            Call Database.Módulos.Inventarios.Artículos.Registro.RecalcularCostoPaquetes("", renglón.Artículo)

                        Next

                        ' The global setting picks the rule. With Ninguno nothing is recalculated.
                        ' Si_Costo_Cambia recalculates when the grid cost differs from the article
                        ' cost divided by its conversion factor. Si_Costo_Es_Superior recalculates
                        ' only when the grid cost is higher. Example: Costo 120 and factor 12 give
                        ' 10. A grid cost of 11 recalculates under both rules, 9 only under
                        ' Si_Costo_Cambia, and 10 under neither.
                        If VariablesGlobales.EstructuraGlobal.RecalcularPrecios <> RecalcularPreciosEnum.Ninguno Then

                            ' Each node's Tag must hold an Artículos.Registro or the cast fails. A
                            ' FactorDeConversión of 0 makes Decimal.Divide throw
                            ' DivideByZeroException.
                            For Each NodoX As Object In Me.ctrGrd.Nodes

                                If VariablesGlobales.EstructuraGlobal.RecalcularPrecios = RecalcularPreciosEnum.Si_Costo_Cambia Then

                                    'El costo es diferente.
                                    If CDbl(Me.ctrGrd.GetColumnaValue(NodoX, Documentos.Renglones.Registro.CostoC)) <> CDbl(Decimal.Divide(CType(NodoX.Tag, Database.Módulos.Inventarios.Artículos.Registro).Costo, CType(NodoX.Tag, Database.Módulos.Inventarios.Artículos.Registro).FactorDeConversión)) Then

                                        Call Database.Módulos.Inventarios.Artículos.Registro.RecalcularPrecios(Me.ctrGrd.GetColumnaValue(NodoX, Documentos.Renglones.Registro.Columnas.Artículo))

                                    End If

                                ElseIf VariablesGlobales.EstructuraGlobal.RecalcularPrecios = RecalcularPreciosEnum.Si_Costo_Es_Superior Then

                                    'El costo es mayor.
                                    If CDbl(Me.ctrGrd.GetColumnaValue(NodoX, Documentos.Renglones.Registro.CostoC)) > CDbl(Decimal.Divide(CType(NodoX.Tag, Database.Módulos.Inventarios.Artículos.Registro).Costo, CType(NodoX.Tag, Database.Módulos.Inventarios.Artículos.Registro).FactorDeConversión)) Then

                                        Call Database.Módulos.Inventarios.Artículos.Registro.RecalcularPrecios(Me.ctrGrd.GetColumnaValue(NodoX, Documentos.Renglones.Registro.Columnas.Artículo))

                                    End If

                                End If

                            Next

                        End If

                        'Reporte
                        If Me.CtrCmbSucursal.SelectedItem.Código <> 0 Then

                            ' A report is produced only when the selected branch's Código is not
                            ' 0.
                            Me.ChangeNotificación(MensajeGenerandoReporte)

                            Dim objParámetros As New Parámetros

                            ' The filter joins branch, type code and folio, each preceded by the
                            ' grid's SearchColumn marker and closed by SearchRow. Grouping and
                            ' ordering both use the article field, giving one row per article in
                            ' article order.
                            objParámetros.Where = Me.ctrGrd.SearchColumn & objRegistro.Sucursal.Código & Me.ctrGrd.SearchColumn & objRegistro.Tipo.Código &
                                                  Me.ctrGrd.SearchColumn & objRegistro.Folio & Me.ctrGrd.SearchRow
                            objParámetros.GroupBy = Documentos.Renglones.NombresCampos.GetArtículo
                            objParámetros.OrderBy = Documentos.Renglones.NombresCampos.GetArtículo
                            Dim Tabla = Documentos.Renglones.Registro.GetSentenciaSelectForReports(objParámetros)

                            ' Int converts the selected Código to the report number, and the
                            ' filters ask for serial numbers to be included.
                            Módulos.Reportes.Render(Int(Me.CtrCmbSucursal.SelectedItem.Código), , Me, Tabla, , , , , New Aplicaciones.FiltrosReturn With {.IncluirNúmerosDeSerie = True})

                        End If

                        ' The form passes through Ninguno, applied, before read mode is applied,
                        ' the same sequence used after deleting. Each ChangeFormularioAcción call
                        ' applies the value current at that moment.
                        Me.FormularioAcción = FormularioAcciónEnum.Ninguno

                        Me.ChangeFormularioAcción()

                        Me.FormularioAcción = FormularioAcciónEnum.ModoLectura

                        Me.ChangeFormularioAcción()

                        Me.ChangeNotificación(Notificación)
                        Me.Cursor = Cursors.Default

                        Me.CtrTxtFolio.Focus()

                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación

                        Me.FormularioAcción = FormularioAcciónEnum.Ninguno

                        Me.ChangeFormularioAcción()

                        Me.FormularioAcción = FormularioAcciónEnum.ModoLectura

                        Me.ChangeFormularioAcción()

                        Me.ChangeNotificación(Notificación)
                        Me.Cursor = Cursors.Default

                        Me.CtrTxtFolio.Focus()

                    Case BackgroundWorker.OperacionesEnum.ObteniendoFolio

                        ' Text in the result becomes the folio to edit. An empty result produces
                        ' the first folio instead.
                        If objArgumentos.Resultado.ToString.Length > 0 Then

                            Me.CtrTxtFolio.Text = objArgumentos.Resultado.ToString

                            Me.CtrTxtFolio.Focus()

                            'Folio para Modificar.
                            Me.FormularioAcción = FormularioAcciónEnum.BusquedaFolio

                            Me.ChangeFormularioAcción()

                            Me.ChangeNotificación(Notificación)
                            Me.Cursor = Cursors.Default

                            Me.ctrToolItemFind.Focus()
                        Else

                            ' MaxLength - 1 zeros followed by 1 fill the box exactly. With
                            ' MaxLength 6 this gives "00000" & 1 = "000001". A MaxLength of 0
                            ' makes the count negative, and String throws
                            ' ArgumentOutOfRangeException.
                            Me.CtrTxtFolio.Text = New String("0"c, Me.CtrTxtFolio.MaxLength - 1) & 1

                            Me.CtrTxtFolio.Focus()

                            'Folio para Modificar.
                            Me.FormularioAcción = FormularioAcciónEnum.BusquedaFolio

                            Me.ChangeFormularioAcción()

                            Me.ChangeNotificación(Notificación)
                            Me.Cursor = Cursors.Default

                            Me.ctrToolItemFind.Focus()
                        End If

                    Case BackgroundWorker.OperacionesEnum.BuscandoInformación

                        ' A search is accepted only when exactly one record comes back and its
                        ' Folio equals the typed text. Otherwise the folio is cleared and focus
                        ' returns for another entry.
                        If objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.Count = 1 AndAlso objArgumentos.Resultado(0).Folio = Me.CtrTxtFolio.Text Then

                            ' DirectCast requires the single result to be a Documentos.Registro.
                            Me.objRegistro = DirectCast(objArgumentos.Resultado(0), Documentos.Registro)

                            Me.FormularioAcción = FormularioAcciónEnum.ModoEdicion

                            Me.ChangeFormularioAcción()

                            Me.ctrGrd.Focus()

                        Else

                            Me.CtrTxtFolio.Text = ""

                            Me.CtrTxtFolio.Focus()

                        End If

                    Case BackgroundWorker.OperacionesEnum.BuscandoInformaciónParaElGrid

                        ' With text in the entry box, a single exact match on Código, compared
                        ' against the trimmed text, is selected directly. Anything else is offered
                        ' in the search box.
                        If Me.CtrTxtFolioEntrada.Text.Length > 0 Then

                            If objArgumentos.Resultado IsNot Nothing AndAlso objArgumentos.Resultado.Count = 1 AndAlso objArgumentos.Resultado(0).Código = Me.CtrTxtFolioEntrada.Text.Trim Then

                                Me.CtrTxtFolioEntrada.RegistroSeleccionado = objArgumentos.Resultado(0)
                                ' Calling the Validated handler directly applies the selection at
                                ' once instead of waiting for focus to leave the box.
                                Me.CtrTxtFolioEntrada_Validated(Me.CtrTxtFolioEntrada, Me.CtrTxtFolioEntrada.RegistroSeleccionado)

                            Else

                                ' Columns Código and Nombre, 100 and 300 wide.
                                Me.CtrTxtFolioEntrada.RenderSearchBox(objArgumentos.Resultado, New String() {ColumnaFolio, ColumnaNombre},
                                                                      New Integer() {100, 300})

                            End If

                        Else

                            ' With an empty entry box, the search box is shown only when results
                            ' exist.
                            If objArgumentos.Resultado IsNot Nothing Then

                                Me.CtrTxtFolioEntrada.RenderSearchBox(objArgumentos.Resultado, New String() {ColumnaFolio, ColumnaNombre},
                                                                      New Integer() {100, 300})

                            End If

                        End If

                End Select

            Else

                ' Only a failure that carries an exception restores the form and shows an error.
                If objArgumentos.HasExcepción Then

                    ' A MySqlException goes to its own ShowErrorMessage overload. The two branches
                    ' also differ in whether the cursor is reset before or after the message.
                    If TypeOf (objArgumentos.Excepción) Is MySql.Data.MySqlClient.MySqlException Then

                        'Notificación
                        Me.ChangeNotificación(Notificación)
                        'Progreso
                        Me.ChangeProgresoControl(False) ' hides the progress and the wait cursor the operation showed
                        'Desbloquear Controles
                        Me.DesbloquearControles()
                        'Cursor
                        Me.Cursor = Cursors.Default
                        'Ventanas de Mensajes
                        ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me)

                    Else

                        'Notificación
                        Me.ChangeNotificación(Notificación)
                        'Progreso
                        Me.ChangeProgresoControl(False) ' hides the progress and the wait cursor the operation showed
                        'Desbloquear Controles
                        Me.DesbloquearControles()
                        'Ventanas de Mensajes
                        ShowErrorMessage(objArgumentos.Excepción, Me)
                        'Cursor
                        Me.Cursor = Cursors.Default

                    End If

                End If

            End If

            ' This check runs after both the success and the failure paths, so a Desconectado
            ' result always closes the form. DatabaseAcción is set to Ninguno before Close.
            If objArgumentos.Operación = BackgroundWorker.OperacionesEnum.Desconectado Then

                Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Ninguno

                Me.Close()

            End If

        End Sub

#End Region

#End Region

#End Region

    End Class

#End Region

End Namespace

#End Region
