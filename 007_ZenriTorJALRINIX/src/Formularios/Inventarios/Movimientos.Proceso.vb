' Drives an inventory movements form: toolbar actions gather the document and its lines from the
' grid, lock the UI, and hand the slow work to a BackgroundWorker. The DoWork handler does all the
' database work: loading catalogs, saving, cancelling, folio lookup, next-folio and article
' search. It reports every outcome through an Argumentos object placed in e.Result. The save path
' depends on objRegistro being filled on the UI thread before RunWorkerAsync starts, because
' DoWork reads it rather than the controls. SeriesDeRenglones and the grid nodes are tied together
' through each node's Index.
Namespace Formularios.Inventarios
    Partial Public Class Movimientos
        Inherits Core.Forms.Templates.CatalogForm

        ''' <summary>
        ''' Lower bound of the Naturaleza range: it is the start of the loop that collects natures
        ''' and the low end of the BETWEEN filter for movement types. As an Integer field it is 0
        ''' until assigned.
        ''' </summary>
        Private NaturalezaInicial As Integer

        Private Sub ctrToolItemColumnaVisible_BeforeShowSubItems(sender As Object, e As EventArgs)
            Dim objToolItem As DevComponents.DotNetBar.ButtonItem = sender
            Dim strText As String = objToolItem.Text
            Try
                ' Columns are matched to the menu item by header text, so visibility follows the
                ' Checked state of the item whose Text equals the column title. Any exception
                ' during the loop is swallowed, leaving columns unchanged.
                For Each objColumna As DevComponents.AdvTree.ColumnHeader In ctrGrid.Columns
                    If objColumna.Text = strText Then
                        objColumna.Visible = objToolItem.Checked
                    End If
                Next
            Catch Exception As System.Exception
            End Try
        End Sub

        Private Sub ctrToolItemTituloColumnas_BeforeShowSubItems(sender As Object, e As EventArgs)
            ' Forces the column-titles menu open before its subitems are shown, so it never
            ' displays collapsed.
            If Not ctrToolItemTituloColumnas.Expanded Then
                ctrToolItemTituloColumnas.Expanded = True
            End If
        End Sub

        Private Sub Me_ToolBarItemActionChange(sender As Object, e As EventArgs) Handles ctrToolItemDelete.Click
            ' Only reacts when the item has become checked. Select Case True then runs the first
            ' Case whose comparison is True.
            If Not sender.Checked Then Return
            Select Case True
                Case sender Is ctrToolItemDocumentAction_Normal
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)
                    Me.Refresh()
                    ' A fresh Registro is built from the form on every save. The
                    ' GrabandoInformación branch of DoWork reads objRegistro, so this must finish
                    ' before RunWorkerAsync.
                    objRegistro = New Database.Módulos.Inventarios.Documentos.Registro()
                    With objRegistro
                        Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                        .Tipo = ctrComboBoxTipoDocumento.SelectedItem
                        .Folio = ctrTextBoxFolio.Text
                        .Fecha = ctrDateTimeFecha.Value
                        .Estatus = Módulos.Constantes.EstatusActivo
                        .Concepto = ctrTextBoxConcepto.Text
                        ' The header Importe is the sum of the grid's ImporteTotal column, not an
                        ' independent entry.
                        .Importe = ctrGrid.SumarColumna(Database.Módulos.Inventarios.Documentos.Renglones.Registro.Columnas.ImporteTotal)
                        With .Renglones
                            For Each objNode As DevComponents.AdvTree.Node In ctrGrid.Nodes
                                ' Each grid node becomes one line, numbered 1-based from its node
                                ' index: node index 0 gives Renglón 1. This matches the Renglón
                                ' given to series in DoWork, so lines and their series stay
                                ' paired.
                                .Add(New Database.Módulos.Inventarios.Documentos.Renglones.Registro() With
                                     {
                                         .Sucursal = objRegistro.Sucursal.Código,
                                         .Tipo = objRegistro.Tipo.Código,
                                         .Folio = objRegistro.Folio,
                                         .Renglón = objNode.Index + 1,
                                         .Cantidad = CDbl(ctrGrid.GetColumnaValue(objNode, Database.Módulos.Inventarios.Documentos.Renglones.Registro.Columnas.Cantidad)),
                                         .Unidad = ctrGrid.GetColumnaValue(objNode, Database.Módulos.Inventarios.Documentos.Renglones.Registro.Columnas.Unidad),
                                         .FactorDeConversión = CDbl(ctrGrid.GetColumnaValue(objNode, Database.Módulos.Inventarios.Documentos.Renglones.Registro.Columnas.FactorDeConversión)),
                                         .Artículo = ctrGrid.GetColumnaValue(objNode, Database.Módulos.Inventarios.Documentos.Renglones.Registro.Columnas.Artículo),
                                         .Descripción = ctrGrid.GetColumnaValue(objNode, Database.Módulos.Inventarios.Documentos.Renglones.Registro.Columnas.Descripción),
                                         .ImporteUnitario = CDbl(ctrGrid.GetColumnaValue(objNode, Database.Módulos.Inventarios.Documentos.Renglones.Registro.Columnas.ImporteUnitario)),
                                         .ImporteTotal = CDbl(ctrGrid.GetColumnaValue(objNode, Database.Módulos.Inventarios.Documentos.Renglones.Registro.Columnas.ImporteTotal))
                                     })
                            Next
                        End With
                    End With
                    Dim objArgumentos As New Clases.BackgroundWorker.Argumentos() With {
                        .Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
                    ' The worker is only started when idle. Controls were already locked above.
                    If Not ctrBackgrounWorker.IsBusy Then ctrBackgrounWorker.RunWorkerAsync(objArgumentos)
                Case sender Is ctrToolItemDocumentAction_Afectar
                    ' Setting DialogResult on a form shown with ShowDialog closes it, returning
                    ' Cancel to the caller.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Case sender Is ctrToolItemDocumentAction_Cancelar
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Módulos.Constantes.MensajeEsperando)
                    Me.Refresh()
                    Dim strComentario As String = Módulos.Constantes.All
                    ' The comment editor's return value replaces the initial
                    ' Módulos.Constantes.All. The selected node's Descripción is passed as the
                    ' Nombre shown in the editor.
                    strComentario = CStr(Módulos.Aplicaciones.EjecutaAplicación(Módulos.Aplicaciones.AplicacionesEnum.NPCOMENTARIOS, Database.Módulos.Inventarios.Documentos.Renglones.Registro.Columnas.Comentario, Me, DatabaseAcciónEnum.Comentario, False, New Módulos.Aplicaciones.Referencias() With {
                                                                            .Objeto = Módulos.Constantes.All,
                                                                            .ObjetoAdicional = 1000,
                                                                            .Nombre = ctrGrid.GetColumnaValue(ctrGrid.SelectedNode, Database.Módulos.Inventarios.Documentos.Renglones.Registro.Columnas.Descripción)}))
                    ' Unlike the save path, this work runs synchronously, so the UI is unlocked
                    ' here once the editor returns.
                    ChangeNotificación(Módulos.Constantes.MensajeListo)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    ' A comment is only added when the editor returned something other than the
                    ' initial value.
                    If strComentario <> Módulos.Constantes.All Then
                        ctrGrid.AddComentario(Database.Módulos.Inventarios.Documentos.Renglones.Registro.Columnas.Descripción, strComentario, True, 1000)
                    End If
                    ' Switching to edit mode before CancelarEdición lets the cancel logic run as
                    ' if an edit were in progress. Focus then returns to the quantity box.
                    FormularioAcción = FormularioAcciónEnum.Edición
                    CancelarEdición()
                    ctrTextBoxCantidad.Focus()
                Case sender Is ctrToolItemDelete
                    ' When the selected document type's Código is 6, deletion is refused with a
                    ' message and nothing else runs.
                    If CType(ctrComboBoxTipoDocumento.SelectedItem, Database.Módulos.Inventarios.Configuración.Movimientos.Registro).Código = 6 Then
                        Módulos.Mensajes.Show(Database.Módulos.Finanzas.Configuración.Bancos.Registro.Mensajes.DocumentoRegistroConMovimientosFinancieros, Me)
                        Exit Sub
                    End If
                    ' Deletion proceeds only when the confirmation dialog returns Yes. Any other
                    ' answer leaves the form untouched.
                    Dim objResultado As Core.Forms.Mensaje.MensajeResultStruct = Módulos.Mensajes.ShowCancelarRegistro(Me, 0)
                    If objResultado.Resultado = Windows.Forms.DialogResult.Yes Then
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)
                        ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)
                        Me.Refresh()
                        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos() With {
                            .Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}
                        ' The EliminandoInformación branch calls CancelRecord on the current
                        ' objRegistro, which this branch does not rebuild. It therefore acts on
                        ' the document the form already holds.
                        If Not ctrBackgrounWorker.IsBusy Then ctrBackgrounWorker.RunWorkerAsync(objArgumentos)
                    End If
            End Select
        End Sub

        ''' <summary>
        ''' Runs on the worker thread and dispatches on Operación. On success OperaciónCorrecta is
        ''' True; on any exception the exception is stored and HasExcepción is set, and e.Result
        ''' receives the arguments in both cases.
        ''' </summary>
        Private Sub ctrBackgrounWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
            Dim objArgumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)
            Try
                Select Case objArgumentos.Operación
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                        CargarInformación(New Database.Módulos.Generales.Impuestos.Colección())
                        CargarInformación(New Database.Módulos.Inventarios.Configuración.Parámetros.Registro())
                        CargarInformación(New Database.Módulos.Inventarios.Configuración.Movimientos.Colección())
                        CargarInformación(New Database.Módulos.Compras.Configuración.Parámetros.Registro())
                        ' Fills the grid's editor columns for document type, unit and article
                        ' filter before the movement types are loaded.
                        ctrGridColumnaTipoDocumento.FillRecords(Nothing)
                        With ctrGridColumnaUnidad
                            .FillRecord(Nothing)
                        End With
                        With ctrGridColumnaArticuloFiltro
                            .FillRecord(Nothing)
                        End With
                        Dim strNaturalezas As String = Módulos.Constantes.All
                        ' Inclusive of 30. When NaturalezaInicial is above 30 the loop does not run. Matches at
                        ' 3 and 7 give "3, 7".
                        For intIndex As Integer = NaturalezaInicial To 30
                            If AccionesEspeciales.Contains(Módulos.Constantes.Naturaleza & intIndex & Módulos.Constantes.Salidas) Then
                                If strNaturalezas = Módulos.Constantes.All Then
                                    strNaturalezas = intIndex
                                Else
                                    strNaturalezas &= ", " & intIndex
                                End If
                            End If
                        Next
                        ' When no nature in the range matched, Folio_0 becomes the upper value of
                        ' the filter.
                        If strNaturalezas = Módulos.Constantes.All Then strNaturalezas = Folio_0
                        With objMovimientos
                            ' Movement types are loaded with Naturaleza filtered from
                            ' NaturalezaInicial up to the value built above, ordered by Código.
                            .FillRecords(New Core.Database.Parámetros() With {.Where = Database.Módulos.Inventarios.Configuración.Movimientos.Registro.Columnas.Naturaleza & " BETWEEN " & NaturalezaInicial & " AND " & strNaturalezas, .OrderBy = Database.Módulos.Inventarios.Configuración.Movimientos.Registro.Columnas.Código})
                        End With
                    Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' Only the series of lines still present in the grid are gathered here,
                        ' each renumbered to its current position.
                        Dim objListadoDeSeries As List(Of Módulos.Inventarios.ListadoDeSeries) = New List(Of Módulos.Inventarios.ListadoDeSeries)
                        Dim objSeriesCollection As List(Of String)

                        ' A node removed from the grid has Index -1, so its series are not saved.
                        ' Renglón is recomputed from the current index, so it matches the line
                        ' numbering used at save time: index 2 gives 3.
                        For Each objListado As Módulos.Inventarios.ListadoDeSeries In SeriesDeRenglones
                            If objListado.Nodo.Index <> -1 Then
                                ' Series are copied into a new list, so later changes to SeriesDeRenglones's
                                ' lists do not alter what AddRecord receives.
                                objSeriesCollection = New List(Of String)
                                For Each strSerie As String In objListado.Series
                                    objSeriesCollection.Add(strSerie)
                                Next
                                objListadoDeSeries.Add(New Módulos.Inventarios.ListadoDeSeries() With {
                                                       .Artículo = objListado.Artículo,
                                                       .Renglón = objListado.Nodo.Index + 1,
                                                       .Series = objSeriesCollection})
                            End If
                        Next

                        ' Saves header, lines and series in one call, also passing
                        ' gráficoAnterior.
                        objRegistro.AddRecord(gráficoAnterior, objListadoDeSeries)

                    Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                        ' Cancels the document currently held in objRegistro.
                        objRegistro.CancelRecord()
                    Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                        ' A non-zero Length converts to True, so an empty folio skips the lookup
                        ' and leaves Resultado unset.
                        If ctrTextBoxFolio.Text.Length Then
                            ' Controls must be changed on the UI thread, hence Invoke. The folio
                            ' is left-padded with zeros to MaxLength: MaxLength 6 and "42" give
                            ' "000042".
                            Me.Invoke(New MethodInvoker(Sub() ctrTextBoxFolio.Text = Microsoft.VisualBasic.Right(New String("0"c, ctrTextBoxFolio.MaxLength) & ctrTextBoxFolio.Text.Trim, ctrTextBoxFolio.MaxLength)))
                            ' Backslashes and single quotes are doubled because the folio is
                            ' placed inside a quoted SQL literal.
                            Dim strFolio As String = ctrTextBoxFolio.Text.Replace("\", "\\").Replace("'", "''")
                            objArgumentos.Resultado = New Database.Módulos.Inventarios.Documentos.Colección()
                            ' Looks up documents of the selected type by the padded folio, using
                            ' the Igual and MenorQue fragments around it.
                            objArgumentos.Resultado.FillRecords(New Core.Database.Parámetros() With {.Where = Database.Módulos.Inventarios.Documentos.Registro.Columnas.Tipo & Igual & ctrComboBoxTipoDocumento.SelectedItem.Código & " AND " & Database.Módulos.Inventarios.Documentos.Registro.Columnas.Folio & Igual & strFolio & MenorQue}, True)
                        End If
                    Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                        ' Asks for the next code for the selected document type. The result is
                        ' returned in Resultado.
                        objArgumentos.Resultado = Database.Módulos.Inventarios.Documentos.Registro.GetSiguienteCódigo(ctrComboBoxTipoDocumento.SelectedItem.Código, Módulos.Constantes.All)
                    Case Clases.BackgroundWorker.OperacionesEnum.GetArtículo
                        objArgumentos.Resultado = New Database.Módulos.Inventarios.Artículos.Colección()
                        ' The filter text is trimmed and escaped the same way as the folio before
                        ' going into the WHERE clause.
                        Dim strFiltro As String = ctrTextBoxFiltrarArtículo.Text.Trim.Replace("\", "\\").Replace("'", "''")
                        ' An article matches when NumeroParte equals the filter, or when
                        ' NumeroParteAnterior matches a LIKE pattern built from it. Results are
                        ' ordered by Código.
                        objArgumentos.Resultado.FillRecords(New Core.Database.Parámetros() With {.Where = Database.Módulos.Inventarios.Artículos.Registro.Columnas.NumeroParte & Igual & strFiltro & "' OR " & Database.Módulos.Inventarios.Artículos.Registro.Columnas.NumeroParteAnterior & [Like] & strFiltro & PorcentajeYComillaSimple, .OrderBy = Database.Módulos.Inventarios.Artículos.Registro.Columnas.Código})
                    ' No work is done for this operation; it still reports success.
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones
                End Select
                ' Reached only when the selected branch finished without throwing.
                objArgumentos.OperaciónCorrecta = True
                e.Result = objArgumentos
            Catch Exception As Exception
                ' The exception is kept in the arguments instead of being rethrown, so the failure
                ' travels back through e.Result.
                objArgumentos.Excepción = Exception
                objArgumentos.HasExcepción = True
                objArgumentos.OperaciónCorrecta = False
                e.Result = objArgumentos
            End Try
        End Sub
    End Class
End Namespace
