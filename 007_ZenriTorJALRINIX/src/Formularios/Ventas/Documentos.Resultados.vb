' Handles the end of each background operation of the sales documents form and turns its result
' into form state, focus and messages. A successful result clears the modified flag, hides the
' progress control, unlocks the controls and then branches on the operation: loading binds the
' document types or closes the form when there are none, saving can produce a report (as a PDF
' that is emailed and possibly opened), deleting returns to search mode, getting a key fills in
' the next key, and the key, concept and client searches either take a single exact match or list
' the candidates. A failure that carries an exception restores the controls and shows an error.
' Database errors are shown for any operation, other errors only for a save. A Buscando operation
' closes the form after all of this, whatever its outcome.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Extensions
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports ZenriTor.JALRINIX.Módulos
Imports DevComponents.Editors
Imports DevComponents.DotNetBar
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.Core.Forms.Extensions
Imports ZenriTor.Core.Forms.Controles
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.Ventas

    Partial Public Class Documentos
        Inherits CatalogForm

        ''' <summary>
        ''' Read only after a PDF report has been generated and emailed; when True the PDF is also
        ''' opened. As an unassigned Boolean field it starts False.
        ''' </summary>
        Private AbrirDocumento As Boolean

        Private Sub BackgroundWorker_Completed(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

#Region "Procesa el objeto e.Results"

            ' Reading e.Result rethrows when the worker ended with an unhandled error, so this
            ' handler depends on the worker always returning an Argumentos and carrying failures
            ' in its Excepción.
            Dim Argumentos As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)
            ' Every successful operation first clears the modified flag and restores the controls
            ' that were locked while the worker ran. Failed operations do the same inside the
            ' error branches below.
            If Argumentos.OperaciónCorrecta Then
                Modificado = False
                ChangeProgresoControl(False)
                DesbloquearControles()

                'Verifica la operación realizada
                Select Case Argumentos.Operación

                    'Datos cargados
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación

                        'Valida si se cuenta con movimientos que se puedan Editar/Eliminar
                        If Filtros.Count.Equals(0) Then
                            ' With no document types available the form cannot work, so the user
                            ' is told and the form closes. Exit Sub also skips the Buscando check
                            ' at the end of the method.
                            ChangeNotificación(Constantes.FORMULARIO_LISTO)
                            Cursor = Cursors.Default
                            Mensajes.ShowSinMovimientosAutorizados(Me, Mensajes.AccionAnterior.Busqueda)
                            DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Cerrando
                            Close()
                            Exit Sub
                        End If

                        'Asigna parámetros a los controles
                        ctrListView.PermitirDuplicados = objParámetrosInventarios.PermitirDuplicados
                        ctrListView.MultiSelect = objParámetrosInventarios.PermitirMultiselección
                        ' DisplayMember and ValueMember are set before DataSource, so the first
                        ' binding already uses these fields.
                        ctrComboBoxEx.DisplayMember = Constantes.CampoCódigoTipo
                        ctrComboBoxEx.ValueMember = Constantes.CampoTipoID
                        ctrComboBoxEx.DataSource = Filtros

                        'Oculta el proceso de carga
                        If (CanAddNew AndAlso DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Agregando) OrElse
                           (CanEdit AndAlso DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Editando) OrElse
                           (CanDelete AndAlso DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Eliminando) Then
                            ' The form is unlocked and shown only when the pending action is one
                            ' the user is allowed to perform. Otherwise it stays locked, although
                            ' the ready notice below is still shown.
                            DesbloquearFormulario()
                            FormularioAcción = CatalogForm.FormularioAcciónEnum.Inicial
                            MostrarInformación()
                            Modificado = False
                            ctrComboBoxEx.Focus()
                        End If

                        ChangeNotificación(Constantes.FORMULARIO_LISTO)
                        Cursor = Cursors.Default

                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' SelectedItem is late bound. A Reporte of 0 means no report is generated
                        ' and the form goes straight back to search mode.
                        If ctrComboBoxEx.SelectedItem.Reporte <> 0 Then
                            ChangeNotificación(Constantes.MensajeGenerandoReporte)
                            Dim Parámetros As New Parámetros
                            ' Filters on the saved document's branch, type and folio. Text values
                            ' are escaped and quoted, while the type code goes in unquoted. For
                            ' example, branch 01, type 5 and folio A12 give "... = '01' AND ... =
                            ' 5 AND ... = 'A12'".
                            Parámetros.Where = CampoSucursalCódigo & " = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(objRegistro.Sucursal.Código) & "' AND " & CampoTipoCódigo & " = " & objRegistro.Tipo.Código & " AND " & CampoFolio & " = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(objRegistro.Folio) & "'"
                            ' Grouping and ordering by row ID keeps each document line once, in
                            ' row order.
                            Parámetros.GroupBy = Database.Módulos.Ventas.Documentos.Renglones.Constantes.CampoRenglonID
                            Parámetros.OrderBy = Database.Módulos.Ventas.Documentos.Renglones.Constantes.CampoRenglonID

                            Dim Sentencia As String = Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)
                            If ctrComboBoxEx.SelectedItem.TipoID = Constantes.NuevoDocumentoEnum.PDF Then
                                Dim Nombre As String = Argumentos.Resultado
                                ' Swaps the last three characters of the file name returned by the
                                ' worker for "pdf". For example, "Factura.xml" (11 characters)
                                ' becomes "Factura." plus "pdf", which is "Factura.pdf".
                                Dim Archivo As String = Nombre.Substring(0, Nombre.Length - 3) & "pdf"
                                ' The email and the opening happen only when the report call
                                ' returns True. The email gets both the PDF and the worker's
                                ' original file.
                                If Módulos.Reportes.IniciaReporte(Int(ctrComboBoxEx.SelectedItem.Reporte), , Me, Sentencia, True, Archivo, , , New Módulos.Aplicaciones.FiltrosReturn With {.IncluirNúmerosDeSerie = True}) Then

                                    'Envía el correo electrónico
                                    EnviarCorreoElectrónico(objRegistro, Me, {Archivo, Nombre})

                                    'Abre el documento
                                    If AbrirDocumento Then
                                        ' Process.Start opens the PDF with the program associated
                                        ' with its extension. Any failure is ignored, so the save
                                        ' still counts as complete.
                                        Try
                                            Process.Start(Archivo)
                                        Catch ex As System.Exception
                                            'Si el archivo está abierto y se intenta volver a abrir ocurre la excepción
                                        End Try
                                    End If
                                End If
                            Else
                                ' Other document kinds get the same report without the PDF file
                                ' arguments. Its return value is not checked and no email is sent.
                                Módulos.Reportes.IniciaReporte(Int(ctrComboBoxEx.SelectedItem.Reporte), , Me, Sentencia, , , , , New Módulos.Aplicaciones.FiltrosReturn With {.IncluirNúmerosDeSerie = True})
                            End If
                        End If

                        ' After a save the form goes back to search mode with the focus on the key
                        ' box, whether or not a report was made.
                        FormularioAcción = CatalogForm.FormularioAcciónEnum.Buscando
                        MostrarInformación()
                        ChangeNotificación(Constantes.FORMULARIO_LISTO)
                        Cursor = Cursors.Default
                        ctrTextBoxExClave.Focus()

                    'Eliminando información
                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                        FormularioAcción = CatalogForm.FormularioAcciónEnum.Buscando
                        MostrarInformación()
                        ChangeNotificación(Constantes.FORMULARIO_LISTO)
                        Cursor = Cursors.Default
                        ctrTextBoxExClave.Focus()

                    Case BackgroundWorker.OperacionesEnum.ObteniendoClave
                        ' A non-empty result is the next key. Otherwise this is the first key:
                        ' zeros up to MaxLength - 1, then "1". For example, MaxLength 6 gives
                        ' "000001". Both branches end in add mode with the focus on the client
                        ' search.
                        If Argumentos.Resultado.ToString().Length > 0 Then
                            ctrTextBoxExClave.Text = Argumentos.Resultado.ToString()
                            ctrTextBoxExClave.Focus()
                            FormularioAcción = CatalogForm.FormularioAcciónEnum.Agregando
                            MostrarInformación()
                            ChangeNotificación(Constantes.FORMULARIO_LISTO)
                            Cursor = Cursors.Default
                            ctrSearchTextBoxXCliente.Focus()
                        Else
                            ctrTextBoxExClave.Text = New String("0"c, ctrTextBoxExClave.MaxLength - 1) & "1"
                            ctrTextBoxExClave.Focus()
                            FormularioAcción = CatalogForm.FormularioAcciónEnum.Agregando
                            MostrarInformación()
                            ChangeNotificación(Constantes.FORMULARIO_LISTO)
                            Cursor = Cursors.Default
                            ctrSearchTextBoxXCliente.Focus()
                        End If

                    Case BackgroundWorker.OperacionesEnum.BuscandoClave
                        ' AndAlso stops before indexing a null or empty result. Only exactly one
                        ' match whose key equals the typed key is loaded for viewing; anything
                        ' else clears the key box so the user can type again.
                        If Argumentos.Resultado IsNot Nothing AndAlso Argumentos.Resultado.Count = 1 AndAlso Argumentos.Resultado(0).Clave = ctrTextBoxExClave.Text Then
                            objRegistro = CType(Argumentos.Resultado(0), Database.Módulos.Ventas.Documentos.Registro)
                            FormularioAcción = CatalogForm.FormularioAcciónEnum.Consultando
                            MostrarInformación()
                            ctrListView.Focus()
                        Else
                            ctrTextBoxExClave.Text = String.Empty
                            ctrTextBoxExClave.Focus()
                        End If

                    Case BackgroundWorker.OperacionesEnum.BuscandoConcepto
                        ' When text was typed, a single match whose TipoID equals the trimmed text
                        ' is chosen directly through the same handler a manual pick uses.
                        ' Otherwise the candidates are listed in three columns of 100, 300 and 100
                        ' with a total width of 530. With no text typed, any non-null result is
                        ' simply listed.
                        If ctrSearchTextBoxXConcepto.Text.Length > 0 Then
                            If Argumentos.Resultado IsNot Nothing AndAlso Argumentos.Resultado.Count = 1 AndAlso Argumentos.Resultado(0).TipoID = ctrSearchTextBoxXConcepto.Text.Trim() Then
                                ctrSearchTextBoxXConcepto.RegistroSeleccionado = Argumentos.Resultado(0)
                                ctrSearchTextBoxX_RegistroSeleccionado(ctrSearchTextBoxXConcepto, ctrSearchTextBoxXConcepto.RegistroSeleccionado)
                            Else
                                ctrSearchTextBoxXConcepto.MostrarResultados(Argumentos.Resultado, {Constantes.CampoTipoID, Constantes.CampoCódigoTipo, Constantes.CampoExistencia}, {100, 300, 100}, 530)
                            End If
                        ElseIf Argumentos.Resultado IsNot Nothing Then
                            ctrSearchTextBoxXConcepto.MostrarResultados(Argumentos.Resultado, {Constantes.CampoTipoID, Constantes.CampoCódigoTipo, Constantes.CampoExistencia}, {100, 300, 100}, 530)
                        End If

                    Case BackgroundWorker.OperacionesEnum.BuscandoCliente
                        ' Matches the concept search, except that the typed text is compared
                        ' without trimming and the list has two columns and no explicit total
                        ' width.
                        If ctrSearchTextBoxXCliente.Text.Length > 0 Then
                            If Argumentos.Resultado IsNot Nothing AndAlso Argumentos.Resultado.Count = 1 AndAlso Argumentos.Resultado(0).TipoID = ctrSearchTextBoxXCliente.Text Then
                                ctrSearchTextBoxXCliente.RegistroSeleccionado = Argumentos.Resultado(0)
                                ctrSearchTextBoxX_RegistroSeleccionado(ctrSearchTextBoxXCliente, ctrSearchTextBoxXCliente.RegistroSeleccionado)
                            Else
                                ctrSearchTextBoxXCliente.MostrarResultados(Argumentos.Resultado, {Constantes.CampoTipoID, Constantes.CampoNombre}, {100, 300})
                            End If
                        ElseIf Argumentos.Resultado IsNot Nothing Then
                            ctrSearchTextBoxXCliente.MostrarResultados(Argumentos.Resultado, {Constantes.CampoTipoID, Constantes.CampoNombre}, {100, 300})
                        End If
                End Select

            ElseIf Argumentos.HasExcepción Then
                ' A database exception is reported for any operation, through the overload that
                ' takes a MySqlException.
                If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ChangeNotificación(Constantes.FORMULARIO_LISTO)
                    ChangeProgresoControl(False)
                    DesbloquearControles()
                    Cursor = Cursors.Default
                    JALRINIX.Módulos.Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me,
                                                          Constantes.MensajeErrorInesperado,
                                                          MostrarReporteExcepcion:=True,
                                                          botones:=MessageBoxButtons.OK,
                                                          botonDefault:=MessageBoxDefaultButton.Button1,
                                                          MostrarCasillaReintentar:=False,
                                                          Encriptar:=True)
                Else
                    ChangeNotificación(Constantes.FORMULARIO_LISTO)
                    ChangeProgresoControl(False)
                    DesbloquearControles()
                    Cursor = Cursors.Default
                    ' Other exceptions are shown only for a save. For other operations the
                    ' controls are restored without a message. A failure that carries no exception
                    ' falls through both branches, and the controls stay as the worker left them.
                    If Argumentos.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación Then
                        'Muestra el mensaje de error que contiene la excepción
                        JALRINIX.Módulos.Mensajes.ShowErrorMessage(Argumentos.Excepción, Me,
                                                              Constantes.MensajeErrorInesperado,
                                                              MostrarReporteExcepcion:=True,
                                                              botones:=MessageBoxButtons.OK,
                                                              botonDefault:=MessageBoxDefaultButton.Button1,
                                                              MostrarCasillaReintentar:=False,
                                                              Encriptar:=True)
                    End If
                End If
            End If

#End Region

            ' Runs after both the success and the failure branches, so a Buscando operation always
            ' closes the form, except when the empty-types case above has already returned.
            If Argumentos.Operación = BackgroundWorker.OperacionesEnum.Buscando Then
                DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Cerrando
                Close()
            End If

        End Sub

    End Class

End Namespace
