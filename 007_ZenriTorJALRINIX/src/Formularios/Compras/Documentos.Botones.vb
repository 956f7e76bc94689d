' Handles the toolbar buttons of the purchase-documents form and the background work they start.
' The click handler validates the request on the UI thread and builds the document and its lines
' from the form's controls. It then passes an operation code to ctrBackgroundWorker.
' BackgroundWorker_DoWork switches on that code to load catalogs, save, cancel or look records up.
' Both sides share the objRegistro field: the handler fills or clears it, and the worker saves or
' cancels it. Every outcome, including a caught exception, is returned in the Argumentos object
' placed in e.Result.
Imports System.ComponentModel
Imports DevComponents.AdvTree
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.Inventarios

Namespace Formularios.Compras
Partial Public Class Documentos
    Inherits CatalogForm

#Region "Vars"

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Dispatches on which tool item raised the event and does nothing when that item is disabled.
    ''' sender is an Object, so Enabled is read late-bound.
    ''' </summary>
    Private Sub ctrToolItemDelete_Click(sender As Object, e As EventArgs) Handles ctrToolItemDelete.Click
        If sender.Enabled Then
            Select Case True
                Case sender Is ctrToolItemSave
                    ' The UI stays locked from here until the background save finishes, or until
                    ' the user declines the SAT request below.
                    BloquearControles(True)
                    Refresh()

                    ' Each save starts from a new Registro, so nothing is left over from a
                    ' document loaded earlier.
                    objRegistro = New Database.Módulos.Compras.Documentos.Registro()

                    With objRegistro
                        EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                        .Tipo = CType(ctrComboTipo.SelectedItem, Database.Módulos.Compras.Configuración.Movimientos.Registro)
                        .Folio = ctrTextFolio.Text
                        .Proveedor = CType(ctrTextProveedoresNo.RegistroSeleccionado, Database.Módulos.Compras.Proveedores.Registro)
                        .Fecha = ctrDateFecha.Value
                        ' The due date is the document date plus the supplier's credit days. For
                        ' example, a date of March 10 with 30 credit days gives April 9.
                        .FechaDeVencimiento = ctrDateFecha.Value.AddDays(CType(ctrTextProveedoresNo.RegistroSeleccionado.DíasDeCrédito, Double))
                        .Estatus = Constantes.EstatusActivo
                        .SubTotal = CType(ctrNumberSubtotal.Value, Decimal)
                        .Impuesto = CType(ctrNumberImpuesto.Value, Decimal)
                        .Total = CType(ctrNumberTotal.Value, Decimal)
                        ' The outstanding balance starts equal to the total. Delete later compares
                        ' Total and Saldo to detect payments.
                        .Saldo = CType(ctrNumberTotal.Value, Decimal)

                        ' Movement types classed as Ninguno carry no balance, so Saldo is forced
                        ' to zero for them.
                        If ctrComboTipo.SelectedItem.Tipo = Enumeraciones.TipoMovimientosEnum.Ninguno Then
                            .Saldo = 0D
                        End If

                        With .Renglones
                            ' One line record is built per tree node, in tree order. Each line
                            ' copies the header's branch, type, folio and supplier codes as its
                            ' keys.
                            For Each Nodo As Node In ctrTreeRenglones.Nodes
                                .Add(New Database.Módulos.Compras.Documentos.Renglones.Registro() With {
                                     .Sucursal = objRegistro.Sucursal.Código,
                                     .Tipo = objRegistro.Tipo.Código,
                                     .Folio = objRegistro.Folio,
                                     .Proveedor = ctrTextProveedoresNo.RegistroSeleccionado.Código,
                                     .Renglón = Nodo.Index + 1,
                                     .Cantidad = CType(CDbl(ctrTreeRenglones.GetColumnaValue(Nodo, clnCantidad)), Decimal),
                                     .Unidad = ctrTreeRenglones.GetColumnaValue(Nodo, clnUnidad),
                                     .Artículo = CType(Nodo.Tag, Database.Módulos.Inventarios.Artículos.Registro),
                                     .Descripción = ctrTreeRenglones.GetColumnaValue(Nodo, clnDescripción),
                                     .SubTotalUnitario = CType(ctrTreeRenglones.GetColumnaValue(Nodo, ClnSubtotalUnitario), Decimal),
                                     .ImpuestoUnitario = CType(CDbl(ctrTreeRenglones.GetColumnaValue(Nodo, clnImpuestoUnitario)), Decimal),
                                     .SubTotalTotal = CType(CDbl(ctrTreeRenglones.GetColumnaValue(Nodo, clnSubtotalTotal)), Decimal),
                                     .ImpuestoTotal = CType(CDbl(ctrTreeRenglones.GetColumnaValue(Nodo, clnImpuestoTotal)), Decimal),
                                     .Total = CType(CDbl(ctrTreeRenglones.GetColumnaValue(Nodo, clnTotal)), Decimal)
                               })
                            Next
                        End With

                    End With

                    ' Only for movement code 4, and only when the purchase parameters ask for it,
                    ' the user must complete the SAT document request before saving.
                    If objRegistro.Tipo.Código = 4 AndAlso ctrFeaParámetros.SolicitarDocumentos Then
                        ChangeNotificación(My.Resources.SolicitandoDocumentos)
                        Refresh()
                        Dim blnSolicitarDocumentos As Boolean = False

                        With New Formularios.Especiales.SolicitarDocumentosSAT()
                            .Parámetros = Parámetros
                            .ClaveAutorizada = Constantes.FormularioPrincipal_Documentos
                            .HelpId = Constantes.FormularioPrincipal_Documentos
                            .Documento = objRegistro
                            .TipoSolicitud = Especiales.SolicitarDocumentosSAT.TipoSolicitudEnum.FacturaDeCompras
                            ' Only a DialogResult.Yes from the dialog counts as success; any other
                            ' result cancels the save.
                            blnSolicitarDocumentos = .ShowDialog(Me.ParentForm) = DialogResult.Yes
                            .Dispose()
                        End With

                        ' On refusal the UI is restored and objRegistro is discarded, so no
                        ' partially built document remains for a later operation.
                        If Not blnSolicitarDocumentos Then

                            ChangeNotificación(My.Resources.Constantes.MensajeLista)
                            ChangeProgresoControl(False, True)
                            DesbloquearControles(True)

                            objRegistro = Nothing

                            Exit Sub
                        End If
                    End If

                    ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    ChangeProgresoControl(True, True)

                    Dim objArgumentos As New Clases.BackgroundWorker.Argumentos() With {
                        .Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                   }

                    ' The worker starts only when it is idle. The save itself runs in
                    ' BackgroundWorker_DoWork under GrabandoInformación.
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    End If

                Case sender Is ctrToolItemExit
                    ' Setting DialogResult closes the form when it is shown modally, and reports
                    ' Cancel to the caller.
                    DialogResult = DialogResult.Cancel
                Case sender Is ctrToolItemComments
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeEsperando)
                    Refresh()


                    ' HelpDeskDefault acts as a sentinel. If the external application returns it
                    ' unchanged, no comment is added.
                    Dim strComentarios As String = My.Resources.Helps.HelpDeskDefault

                    ' Opens the comments application for the selected line, passing that line's
                    ' description as the name.
                    strComentarios = CStr(EjecutaAplicación(Módulos.Aplicaciones.AplicacionesEnum.NPCOMENTARIOS, My.Resources.Helps.FormularioPrincipal_Documentos_Renglones_Renglón,
                                                     Me, CType(3, DatabaseAcciónEnum),
                                                     False, New Referencias() With {.Objeto = My.Resources.Helps.HelpDeskDefault,
                                                                                    .ObjetoAdicional = 1000,
                                                                                    .Nombre = ctrTreeRenglones.GetColumnaValue(ctrTreeRenglones.SelectedNode, clnDescripción)}))

                    ChangeNotificación(My.Resources.Constantes.MensajeLista)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    Me.Cursor = Cursors.Default

                    ' The comment is attached to the description column only when the application
                    ' returned different text.
                    If strComentarios <> My.Resources.Helps.HelpDeskDefault Then
                        ctrTreeRenglones.AddComentario(clnDescripción, strComentarios, True, 1000)
                    End If

                    FormularioAcción = CType(5, FormularioAcciónEnum)
                    ChangeAspectoControles()

                    ' Focus moves on, so the user can keep editing after adding the comment.
                    ctrSiguienteControl.Focus()

                Case sender Is ctrToolItemDelete
                    ' Documents whose movement type is not Ninguno cannot be cancelled once
                    ' payments are applied. For example, Total 1000 and Saldo 600 means 400 has
                    ' been paid, so the message is shown and nothing is cancelled.
                    If ctrComboTipo.SelectedItem.Tipo <> Enumeraciones.TipoMovimientosEnum.Ninguno Then
                        If objRegistro.Total <> objRegistro.Saldo Then
                            Mensajes.Show(Constantes.MensajeCancelarRegistroPagosRealizados, Me, My.Resources.MensajeAccionPermitidaTitulo, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Helps.FormularioPrincipal_Documentos, True, Nothing, My.Resources.Constantes.MensajeCancelarRegistroNota)
                            Exit Sub
                        End If
                    End If

                    ' Cancellation goes ahead only after the user confirms with Yes. The actual
                    ' cancel runs in the worker as EliminandoInformación.
                    If Mensajes.ShowCancelarRegistro(Me, 0).Resultado = DialogResult.Yes Then
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)
                        ChangeNotificación(Constantes.MensajeGrabandoInformación)
                        Refresh()

                        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos() With {
                            .Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                       }

                        If Not ctrBackgroundWorker.IsBusy Then
                            ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                        End If

                    End If
            End Select
        End If
    End Sub


#Region "BackgroundWorker"

    ''' <summary>
    ''' Runs off the UI thread. Each operation leaves its data in objArgumentos.Resultado or acts on
    ''' objRegistro. Any exception is caught and stored in the arguments rather than propagated, so
    ''' e.Result is always set.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs)
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try
            Select Case objArgumentos.Operación
                ' Loads the lookup catalogs, taxes, parameters and movement types the form needs
                ' before it can be used.
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    FillRecord(New Database.Módulos.Generales.Impuestos.Colección)
                    FillRecord(New Database.Módulos.Inventarios.Configuración.Parámetros.Registro)
                    FillRecord(New Database.Módulos.Compras.Configuración.Parámetros.Registro)
                    FillRecord(New Database.Módulos.Compras.Configuración.Movimientos.Colección)

                    ctrFeaTipos.FillRecords(Nothing)

                    ctrFeaParámetros.FillRecord(Nothing)

                    ctrFeaParámetrosDeCompras.FillRecord(Nothing)

                    ' The first movement fill covers codes up to MovimientoMáximo. It is used only
                    ' to read their names for the four column headers.
                    ctrFeaMovimientos.FillRecords(New Parámetros() With {.Where = My.Resources.Constantes.VariableMovimientos & MovimientoMáximo,
                                                                      .OrderBy = My.Resources.Constantes.ComponentesColeccionCódigo})
                    ' This loop variable shadows the objRegistro field, so the document being
                    ' edited is not touched here.
                    For Each objRegistro As Database.Módulos.Compras.Configuración.Movimientos.Registro In ctrFeaMovimientos
                        Select Case objRegistro.Código
                            Case 1
                                ckColumn1.Text = objRegistro.Nombre
                            Case 2
                                ckColumn2.Text = objRegistro.Nombre
                            Case 3
                                ckColumn3.Text = objRegistro.Nombre
                            Case 4
                                ckColumn4.Text = objRegistro.Nombre
                        End Select
                    Next

                    Dim strMovimientos As String = My.Resources.Helps.HelpDeskDefault

                    ' Build the list of movement codes, from 0 to MovimientoMáximo, that the user's special
                    ' actions allow to be viewed. The first code takes the leading fragment and
                    ' later ones the separator. With none allowed, VariableNothing is used
                    ' instead.
                    For intTipoMovimiento As Integer = 0 To MovimientoMáximo
                        If AccionesEspeciales.Contains(My.Resources.Constantes.AccionesEspecialesMovimientos & CStr(intTipoMovimiento) & My.Resources.Constantes.AccionesEspecialesVisualizar) Then
                            If strMovimientos = My.Resources.Helps.HelpDeskDefault Then
                                strMovimientos = My.Resources.Constantes.VariableMovimientosPrimero & CStr(intTipoMovimiento)
                            Else
                                strMovimientos &= My.Resources.Constantes.VariableMovimientosIn & CStr(intTipoMovimiento)
                            End If
                        End If
                    Next

                    If strMovimientos = My.Resources.Helps.HelpDeskDefault Then strMovimientos = My.Resources.Constantes.VariableNothing

                    ' Movimientos
                    FillRecord(New Database.Módulos.Compras.Configuración.Movimientos.Colección)
                    ' Refills the movement list with the same range, further conditioned by the
                    ' code list built above. This replaces the unfiltered list used for the
                    ' headers.
                    ctrFeaMovimientos.FillRecords(New Parámetros() With {.Where = My.Resources.Constantes.VariableMovimientos & MovimientoMáximo & My.Resources.Constantes.VariableAnd & strMovimientos & My.Resources.Constantes.VariableNotInParéntesis,
                                                                    .OrderBy = My.Resources.Constantes.ComponentesColeccionCódigo})

                    ' Actualizar la propiedad
                    EstructuraGlobal.RecalcularPrecios = ctrFeaParámetrosDeCompras.CalcularPrecios

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Debe llenarse con la información de series solamente.
                    Dim objListado As New List(Of ListadoDeSeries)

                    ' Only series whose line node still has an index other than -1 are sent. Their
                    ' line number is recomputed from the current position to match the Renglón
                    ' values set at save time.
                    For Each objSerie As ListadoDeSeries In SeriesDeRenglones
                        If objSerie.Nodo.Index <> -1 Then
                            Dim objArray As New List(Of String)
                            ' The serial numbers are copied into a new list, so the saved data
                            ' does not share the original series collection.
                            For Each strSerie As String In objSerie.Series
                                objArray.Add(strSerie)
                            Next

                            objListado.Add(New ListadoDeSeries() With {
                                .Artículo = objSerie.Artículo,
                                .Renglón = objSerie.Nodo.Index + 1,
                                .Series = objArray
                                                })
                        End If
                    Next

                    ' objRegistro was built by the click handler before the worker started. The
                    ' collected series are passed along to AddRecord.
                    objRegistro.AddRecord(objListado)

                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    ' Cancels the document that the Delete branch confirmed.
                    objRegistro.CancelRecord()

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    If ctrTextFolio.Text.Length <> 0 Then
                        ' Left-pads the folio with zeros to the field's maximum length. With
                        ' MaxLength 8, "123" becomes "00000123", matching how folios are compared
                        ' in the query. Nothing is looked up when the folio is empty, and
                        ' Resultado stays unset.
                        ctrTextFolio.Text = Strings.Right(New String("0"c, ctrTextFolio.MaxLength) & ctrTextFolio.Text.Trim(), ctrTextFolio.MaxLength)
                        objArgumentos.Resultado = New Database.Módulos.Compras.Documentos.Colección()

                        ' Matches on type, folio and supplier. The folio text is escaped with
                        ' MySqlHelper.EscapeString before it is embedded in the SQL text.
                        Dim objParámetros As New Parámetros() With {.Where = My.Resources.Constantes.Variable_Where & My.Resources.Constantes.TablaTipo & My.Resources.Constantes.Igual & ctrComboTipo.SelectedItem.Código & My.Resources.Constantes.ANDConImportanciaTipo &
                                                                         My.Resources.Constantes.TablaFolio & My.Resources.Constantes.Igual & MySqlHelper.EscapeString(ctrTextFolio.Text) & My.Resources.Constantes.ANDConImportanciaFolio &
                                                                         My.Resources.Constantes.TablaProveedor & My.Resources.Constantes.Igual & ctrTextProveedoresNo.RegistroSeleccionado.Código & My.Resources.Constantes.ANDConImportancia}

                        ' Movement codes 3 and 4 are looked up across all branches. Every other
                        ' type is also restricted to the working branch.
                        If ctrComboTipo.SelectedItem.Código <> 3 AndAlso ctrComboTipo.SelectedItem.Código <> 4 Then
                            objParámetros.Where &= My.Resources.Constantes.TablaSucursal & Constantes.Igual & EstructuraGlobal.SucursalDeTrabajo.Código & My.Resources.Constantes.ANDConImportancia
                        End If

                        objArgumentos.Resultado.FillRecords(objParámetros, True)

                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' Asks for the next code for the selected movement type, for use as the new
                    ' folio.
                    objArgumentos.Resultado = Database.Módulos.Compras.Documentos.Registro.GetSiguienteCódigo(CInt(ctrComboTipo.SelectedItem.Código))

                Case Clases.BackgroundWorker.OperacionesEnum.GetProveedor
                    objArgumentos.Resultado = New Database.Módulos.Compras.Proveedores.Colección()
                    ' Filters supplier No against the typed text using greater-than, less-than and
                    ' equality conditions, sorted by No. The text is escaped first.
                    objArgumentos.Resultado.FillRecords(New Parámetros() With {.Where = My.Resources.Constantes.TablaNo & Constantes.Mayor & MySqlHelper.EscapeString(ctrTextProveedoresNo.Text) & My.Resources.Constantes.ANDConImportancia &
                                                                                    My.Resources.Constantes.TablaNo & Constantes.Menor & MySqlHelper.EscapeString(ctrTextProveedoresNo.Text) & My.Resources.Constantes.ANDConImportancia &
                                                                                    My.Resources.Constantes.TablaNo & Constantes.Igual & MySqlHelper.EscapeString(ctrTextProveedoresNo.Text) & My.Resources.Constantes.CierreCondición,
                                                                                    .OrderBy = My.Resources.Constantes.TablaNo})

                Case Clases.BackgroundWorker.OperacionesEnum.GetArtículo
                    objArgumentos.Resultado = New Database.Módulos.Inventarios.Artículos.Colección()
                    ' Same pattern for articles: Código is compared against the trimmed search
                    ' text with greater-than and less-than conditions, sorted by Código.
                    objArgumentos.Resultado.FillRecords(New Parámetros() With {.Where = My.Resources.Constantes.TablaCódigo & Constantes.Mayor & MySqlHelper.EscapeString(ctrTextBarName.Text.Trim()) & My.Resources.Constantes.ANDConImportancia &
                                                                                    My.Resources.Constantes.TablaCódigo & Constantes.Menor & MySqlHelper.EscapeString(ctrTextBarName.Text.Trim()) & My.Resources.Constantes.CierreCondición,
                                                                                    .OrderBy = My.Resources.Constantes.TablaCódigo})

                ' Does no work, yet is still reported as a successful operation below.
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones
            End Select

            ' Reached only when the selected operation finished without throwing.
            objArgumentos.OperaciónCorrecta = True
            e.Result = objArgumentos

        Catch ex As Exception
            ' The exception and the failure flag travel back in the same arguments object as a
            ' success would.
            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos
        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace
