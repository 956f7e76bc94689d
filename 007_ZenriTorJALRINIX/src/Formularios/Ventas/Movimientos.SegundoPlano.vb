' Runs the database side of a sales movements form on a background worker and applies each result
' to the form once the worker finishes. DoWork switches on the requested Operación: it loads
' taxes, movement types and parameters, saves or cancels the current record, looks up a document
' by folio, fetches the next folio, or searches clients. It records success or the caught
' exception in a BackgroundWorker.Argumentos object. RunWorkerCompleted reads that object back to
' set the form mode and focus, print or generate reports, or show errors. Both handlers share
' objRegistro, objColecciónMovimientos and the parameter records. Several operations read
' cbxTiposMovimientos.SelectedItem, whose data source this file binds only after the loading
' operation succeeds.
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports MySql.Data.MySqlClient

Namespace Formularios.Ventas
    Partial Public Class Movimientos
        Inherits CatalogForm

#Region "Campos"

        ''' <summary>
        ''' Lower bound of the movement-type codes scanned while loading, and also embedded in the
        ''' Where filter for the movement collection.
        ''' </summary>
        Dim intTipoMovimientoInicial As Integer
        ''' <summary>
        ''' Checked after a report is generated for types 5/6; when True, the produced report file
        ''' is opened with Process.Start.
        ''' </summary>
        Dim logAbrirDocumento As Boolean
        ''' <summary>
        ''' Printer used for the direct payment print; printing is skipped when it equals a.ag.hen.
        ''' </summary>
        Dim strImpresoraPago As String

        ''' <summary>
        ''' Passed through to ImpresiónDirecta.ImprimePago together with the payment printer.
        ''' </summary>
        Dim logImpresiónPago As Boolean

#End Region

#Region "WorkerProcess"

#Region "CreateEvent"
        ''' <summary>
        ''' Every path sets e.Result to the same argument object, so the completed handler can
        ''' always cast it. OperaciónCorrecta becomes True only when the chosen branch finishes
        ''' without throwing.
        ''' </summary>
        Private Sub backgroundWorkerProcess_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            Dim objArgument As BackgroundWorker.Argumentos = DirectCast(e.Argument, BackgroundWorker.Argumentos)

            Try
                Select Case objArgument.Operación

                    Case BackgroundWorker.OperacionesEnum.CargandoInformación
                        Me.objColecciónImpuestos = New Database.Módulos.Generales.Impuestos.Colección()
                        Me.objColecciónImpuestos.FillRecords(Nothing)

                        Me.objColecciónMovimientos = New Database.Módulos.Ventas.Configuración.Movimientos.Colección()
                        Me.objParámetroSistema = New Database.Módulos.Ventas.Configuración.Parámetros.Registro()
                        Me.objParámetrosPuntoDeVenta = New Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro()

                        ' Starts at the a.ag.hen sentinel so the loop below can tell whether any
                        ' code has been appended yet.
                        Dim strCódigosTiposMovimiento As String = a.ag.hen

                        ' When opened from the point-of-sale documents form, the allowed types are
                        ' fixed to the list built with 5, and the special-action scan is skipped.
                        If TypeOf Me.Owner Is PuntoDeVenta.Documentos Then
                            strCódigosTiposMovimiento = a.ag.jda & 5
                        Else
                            ' Each code i from the initial type up to 30 is included only if the
                            ' user's special actions contain the key built from i. The first match
                            ' uses the a.ag.myg prefix and later ones a.ag.myh, so matches 3 and 7
                            ' give a.ag.myg & 3 & a.ag.myh & 7.
                            For i As Integer = intTipoMovimientoInicial To 30
                                If Me.AccionesEspeciales.Contains(a.ag.lqo & i & a.ag.ill) Then
                                    If strCódigosTiposMovimiento = a.ag.hen Then
                                        strCódigosTiposMovimiento = a.ag.myg & i
                                    Else
                                        strCódigosTiposMovimiento += a.ag.myh & i
                                    End If
                                End If
                            Next
                        End If

                        ' If nothing matched, a.ag.icb is substituted so the Where clause built
                        ' below still receives a code list.
                        If strCódigosTiposMovimiento = a.ag.hen Then strCódigosTiposMovimiento = a.ag.icb

                        Dim objColección As Database.Módulos.Ventas.Configuración.Movimientos.Colección = Me.objColecciónMovimientos

                        Dim objParámetros As New Core.Database.Parámetros
                        ' The filter combines the initial type bound with the collected code list.
                        ' The resulting rows become the combo's data source in the completed
                        ' handler.
                        objParámetros.Where = a.ag.mzj & intTipoMovimientoInicial & a.ag.mzk & strCódigosTiposMovimiento & a.ag.hup
                        objParámetros.OrderBy = a.ag.ign

                        objColección.FillRecords(objParámetros)

                        Me.objParámetroSistema.FillRecord(Nothing)
                        Me.objParámetrosPuntoDeVenta.FillRecord(Nothing)

                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        objArgument.Resultado = Me.objRegistro.AddRecord(objArgument.ReferenciaAdicional, Nothing)
                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                        Me.objRegistro.CancelRecord()
                    Case BackgroundWorker.OperacionesEnum.GetRegistro
                        ' With no folio typed, Resultado stays Nothing, and the completed handler
                        ' then clears the folio box.
                        If Me.egoref.Text.Length <> 0 Then
                            ' Left-pads the folio with zeros to MaxLength. With MaxLength 8, "123"
                            ' becomes Right("00000000123", 8) = "00000123". The completed handler
                            ' compares the found document's Folio with this padded text.
                            Me.egoref.Text = Strings.Right(New String("0"c, Me.egoref.MaxLength) & Me.egoref.Text.Trim, Me.egoref.MaxLength)
                            objArgument.Resultado = New Database.Módulos.Ventas.Documentos.Colección
                            Dim objParámetros As New Core.Database.Parámetros With {.Where = a.ag.myi & Me.cbxTiposMovimientos.SelectedItem.Código & a.ag.huq & a.ag.myj & MySqlHelper.EscapeString(Me.egoref.Text) & a.ag.ilw & a.ag.hph & EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hmp}
                            ' Movement types 6 and 5 ask the collection to refresh before filling;
                            ' all other types pass False.
                            Dim logRefreshFirst As Boolean = (Me.cbxTiposMovimientos.SelectedItem.Código = 6 OrElse Me.cbxTiposMovimientos.SelectedItem.Código = 5)
                            CType(objArgument.Resultado, Database.Módulos.Ventas.Documentos.Colección).FillRecords(objParámetros, logRefreshFirst, True, True)
                        End If
                    Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                        ' The result may be an empty value; the completed handler then fills in a
                        ' zero-padded default folio.
                        objArgument.Resultado = Database.Módulos.Ventas.Documentos.Registro.GetSiguienteCódigo(Me.cbxTiposMovimientos.SelectedItem.Código)
                    Case BackgroundWorker.OperacionesEnum.GetCliente
                        objArgument.Resultado = New Database.Módulos.Ventas.Clientes.Colección
                        ' The escaped client text is used twice in the same filter, so one entry
                        ' can match the client on two criteria.
                        CType(objArgument.Resultado, Database.Módulos.Ventas.Clientes.Colección).FillRecords(New Core.Database.Parámetros With {.Where = a.ag.jdm & MySqlHelper.EscapeString(Me.ewsrcCliente.Text) & a.ag.jdn & MySqlHelper.EscapeString(Me.ewsrcCliente.Text) & a.ag.hvd, .OrderBy = a.ag.kou})
                End Select

                objArgument.OperaciónCorrecta = True
                e.Result = objArgument
            Catch exErrorInesperado As Exception
                'Llenamos el objeto de argumentos
                objArgument.Excepción = exErrorInesperado
                ' HasExcepción lets the completed handler tell a thrown error from a plain failure
                ' and choose which error message to show.
                objArgument.HasExcepción = True
                objArgument.OperaciónCorrecta = False
                e.Result = objArgument
            End Try
        End Sub
#End Region

#Region "CompleteEvent"
        ''' <summary>
        ''' On success it resets Modificado, hides the progress icon and unlocks controls before
        ''' acting on the operation. On failure it shows a MySQL-specific or general error message.
        ''' </summary>
        Private Sub backgroundWorkerProcess_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Dim objArgument As BackgroundWorker.Argumentos = DirectCast(e.Result, BackgroundWorker.Argumentos)
            Dim strConsecutivo As String
            Dim objParámetros As Core.Database.Parámetros
            Dim strSQL As String
            Dim strFolio As String
            Dim objReporteCreado As Stimulsoft.Report.StiReport
            Dim objValoresReturn As ZenriTor.JALRINIX.Módulos.Aplicaciones.FiltrosReturn
            Dim ex As Exception

            If objArgument.OperaciónCorrecta Then
                Me.Modificado = False

                'Ocultamos el icono de progreso
                Me.ChangeProgresoControl(False, True)

                'Desbloqueamos los controles para permitirle al usuario interactuar a nuevo con la aplicación
                Me.DesbloquearControles(True)

                Select Case objArgument.Operación
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación
                        'Verificamos si existe o no información para mostrar
                        If Me.objColecciónMovimientos.Count = 0 Then
                            ' No authorized movement types means the form cannot work. The notice
                            ' is shown, the action is cleared so closing is not treated as a
                            ' pending change, and the form closes.
                            Me.ChangeNotificación(a.ag.hts)
                            Me.Cursor = Cursors.Default

                            'Debemos cerrar la ventana
                            Mensajes.ShowSinMovimientosAutorizados(Me, 0)

                            Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Ninguno

                            Me.Close()
                            Exit Sub
                        End If

                        'Llenamos el combo con los tipos de movimiento
                        Me.cbxTiposMovimientos.DisplayMember = a.ag.htw
                        Me.cbxTiposMovimientos.ValueMember = a.ag.htv
                        Me.cbxTiposMovimientos.DataSource = Me.objColecciónMovimientos

                        ' The form is switched into a working mode only when the user's permission
                        ' matches the requested action (add/create, edit/modify, delete/remove).
                        ' Otherwise the combo is filled but the mode is left unchanged.
                        If (Me.CanAddNew AndAlso Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Crear) OrElse (Me.CanEdit AndAlso Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Modificar) OrElse (Me.CanDelete AndAlso Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Eliminar) Then
                            Me.ActualizarTipoMovimiento()

                            ' From the point-of-sale owner the form goes straight to Modificar
                            ' with focus on the folio. Otherwise it opens read-only with focus on
                            ' the movement-type combo.
                            If TypeOf Me.Owner Is PuntoDeVenta.Documentos Then
                                Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Modificar
                                Me.ChangeActivación()
                                Me.Modificado = False
                                Me.egoref.Focus()
                            Else
                                Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Leer
                                Me.ChangeActivación()
                                Me.Modificado = False
                                Me.cbxTiposMovimientos.Focus()
                            End If
                        End If

                        Me.ChangeNotificación(a.ag.hts)
                        Me.Cursor = Cursors.Default

                        ' Leaves before the closing block at the end of the method, which
                        ' therefore closes the form only when loading failed.
                        Exit Sub
                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        'Imprimimos en automático el movimiento generado
                        If TypeOf Me.Owner Is PuntoDeVenta.Documentos AndAlso Me.objAplicaciones.Count > 0 AndAlso Me.objAplicaciones(0).ReferenciaTipo <> 4 AndAlso Not Me.Parámetros.Contains(Constantes.ParámetrosEspeciales_PVTA_UsarReporteVentasEnPagos) Then
                            If Me.strImpresoraPago <> a.ag.hen Then ImpresiónDirecta.ImprimePago(Me, Me.objParámetrosPuntoDeVenta.ConfiguraciónPago, Me.strImpresoraPago, Me.objRegistro, logImpresiónPago)
                        Else
                            'Solo podemos comenzar a generar los reportes cuando el tipo de movimiento no es documentación
                            If CallByName(Me.cbxTiposMovimientos.SelectedItem, a.ag.ily, CallType.Get) <> 0 Then

                                Me.ChangeNotificación(Constantes.MensajeGenerandoReporte)

                                objParámetros = New Core.Database.Parámetros
                                objParámetros.Where = a.ag.hph & Me.objRegistro.Sucursal.Código & a.ag.hpi & Me.objRegistro.Tipo.Código & a.ag.hpj & Me.objRegistro.Folio & a.ag.hmp
                                objParámetros.OrderBy = a.ag.mzl
                                ' strSQL is reassigned by each matching block below, so the last
                                ' applicable statement wins. For type code 6 the document-rows
                                ' query is the one that reaches the report.
                                strSQL = Database.Módulos.Ventas.Documentos.Registro.GetSentenciaSelectForReports(objParámetros, True)

                                'Si es nota de crédito también anexamos los documentos donde se aplico
                                If Me.objRegistro.Tipo.Tipo = Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
                                    objParámetros = New Core.Database.Parámetros
                                    objParámetros.Where = a.ag.hph & Me.objRegistro.Sucursal.Código & a.ag.hpi & Me.objRegistro.Tipo.Código & a.ag.hpj & Me.objRegistro.Folio & a.ag.hmp
                                    objParámetros.OrderBy = a.ag.mzm
                                    strSQL = Database.Módulos.Ventas.Aplicaciones.Registro.GetSentenciaSelectForReports(objParámetros)
                                End If

                                'Preparamos la sentencia SQL para anexar los renglones del documento
                                If Me.objRegistro.Tipo.Código = 6 Then
                                    objParámetros = New Core.Database.Parámetros
                                    objParámetros.Where = a.ag.hrb & Me.objRegistro.Sucursal.Código & a.ag.hrc & Me.objRegistro.Tipo.Código & a.ag.hrd & Me.objRegistro.Folio & a.ag.hmp
                                    objParámetros.OrderBy = a.ag.mhw
                                    strSQL = Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(objParámetros)
                                End If

                                ' For types 6 and 5 whose first application has ReferenciaTipo 4,
                                ' reporting follows its own path and then jumps past the generic
                                ' report call.
                                If Me.objRegistro.Tipo.Código = 6 OrElse Me.objRegistro.Tipo.Código = 5 Then
                                    'Prevenimos la condición si se genero a partir de
                                    If Me.objAplicaciones(0).ReferenciaTipo = 4 Then
                                        ' Type 5 paid with the a.ag.mip payment method uses the
                                        ' same generic report call as other types instead of
                                        ' producing a file.
                                        If Me.objRegistro.Tipo.Código = 5 AndAlso Me.objRegistro.MétodoDePago.Código = a.ag.mip Then
                                            Módulos.Reportes.IniciaReporte(Int(CallByName(Me.cbxTiposMovimientos.SelectedItem, a.ag.ily, CallType.Get)), , Me, strSQL)
                                        Else
                                            'Debemos extraer el folio del último registro almacenado
                                            strConsecutivo = CStr(objArgument.Resultado)
                                            ' Drops the last three characters of the saved
                                            ' consecutive and appends a.ag.jop. A 12-character
                                            ' value keeps its first 9 characters.
                                            strFolio = strConsecutivo.Substring(0, strConsecutivo.Length - 3) & a.ag.jop

                                            ' The generated output is emailed, and optionally
                                            ' opened, only when IniciaReporte reports success.
                                            If Módulos.Reportes.IniciaReporte(Int(Me.objRegistro.Tipo.Reporte), a.ag.hen, Me, strSQL, True, strFolio, Nothing, objReporteCreado, objValoresReturn) Then
                                                Templates.EnviarCorreoElectrónico(Me.objRegistro, Me, {strFolio})

                                                'Verificamos si desea o no abrir el documento generado a continuación del reporte impreso
                                                If Me.logAbrirDocumento Then
                                                    ' A failure to open the file is swallowed so saving
                                                    ' still ends normally.
                                                    Try
                                                        'Abrimos el reporte generado
                                                        System.Diagnostics.Process.Start(strFolio)
                                                    Catch ex
                                                        'Continuamos con la ejecución normal del proceso
                                                    End Try
                                                End If
                                            End If
                                        End If

                                        ' Jumps over the generic report call so the report is not
                                        ' produced twice.
                                        GoTo ContinuarReporte
                                    End If
                                End If

                                Módulos.Reportes.IniciaReporte(Int(CallByName(Me.cbxTiposMovimientos.SelectedItem, a.ag.ily, CallType.Get)), , Me, strSQL)
                            End If
                        End If

                        'Para cuestión de diseño de la interfaz reanudamos algunas partes del formulario
ContinuarReporte:
                        ' After a save the form returns to Modificar so another movement can be
                        ' captured, with focus back on the folio.
                        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Modificar
                        Me.ChangeActivación()

                        Me.ChangeNotificación(a.ag.hts)
                        Me.Cursor = Cursors.Default

                        Me.egoref.Focus()
                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                        'Se cancelo correctamente el almacenado
                        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Modificar
                        Me.ChangeActivación()

                        Me.ChangeNotificación(a.ag.hts)
                        Me.Cursor = Cursors.Default

                        Me.egoref.Focus()
                    Case BackgroundWorker.OperacionesEnum.GetRegistro
                        'Verificamos si se recupero o no información
                        If objArgument.Resultado IsNot Nothing AndAlso CType(objArgument.Resultado, Database.Módulos.Ventas.Documentos.Colección).Count = 1 AndAlso CType(objArgument.Resultado, Database.Módulos.Ventas.Documentos.Colección)(0).Folio = Me.egoref.Text Then
                            'Debemos reflejar la información en los controles superiores de la pantalla

                            Me.objRegistro = CType(objArgument.Resultado, Database.Módulos.Ventas.Documentos.Colección)(0)

                            'Activamos los controles que permiten interactuar con la información
                            Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Llenando
                            ' Llenando mode lets the user fill the payment data for the loaded
                            ' document, starting at the peso payment-method combo.
                            Me.ChangeActivación()

                            Me.cbxMétodosDePagoPesos.Focus()
                        Else
                            'Retiramos el numero de folio que capturo el usuario en el control
                            Me.egoref.Text = a.ag.hen

                            Me.egoref.Focus()
                        End If
                    Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                        'Verificamos si se recupero o no información
                        If objArgument.Resultado.ToString.Length > 0 Then
                            'Debemos reflejar la información en los controles superiores de la pantalla

                            Me.egoref.Text = objArgument.Resultado.ToString
                            Me.egoref.Focus()

                            Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Crear
                            Me.ChangeActivación()

                            Me.ChangeNotificación(a.ag.hts)
                            Me.Cursor = Cursors.Default

                            Me.ewsrcCliente.Focus()
                        Else
                            'No se obtuvo un folio, por lo regular es, porque no se definió un consecutivo desde la configuración del sistema y se tiene que capturar manualmente
                            Me.egoref.Text = New String("0"c, Me.egoref.MaxLength - 1) & a.ag.ijp
                            Me.egoref.Focus()

                            Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Crear
                            Me.ChangeActivación()

                            Me.ChangeNotificación(a.ag.hts)
                            Me.Cursor = Cursors.Default

                            Me.ewsrcCliente.Focus()
                        End If
                    Case BackgroundWorker.OperacionesEnum.GetCliente
                        ' With text typed, a single exact code match is selected and the selection
                        ' handler is called directly. Any other result opens the catalog with
                        ' columns 100 and 300 wide.
                        If Me.ewsrcCliente.Text.Length > 0 Then
                            'Verificamos si se recupero o no información
                            If objArgument.Resultado IsNot Nothing AndAlso CType(objArgument.Resultado, Database.Módulos.Ventas.Clientes.Colección).Count = 1 AndAlso CType(objArgument.Resultado, Database.Módulos.Ventas.Clientes.Colección)(0).Código = Me.ewsrcCliente.Text Then
                                Me.ewsrcCliente.RegistroSeleccionado = CType(objArgument.Resultado, Database.Módulos.Ventas.Clientes.Colección)(0)
                                Me.ewsrcCliente_RegistroSeleccionado(Me.ewsrcCliente, Me.ewsrcCliente.RegistroSeleccionado)
                            Else
                                'Si el cliente no existe mostramos la caja de dialogo de clientes
                                Me.ewsrcCliente.MostrarCatálogo(objArgument.Resultado, New String() {a.ag.htv, a.ag.hzz}, New Integer() {100, 300})
                            End If
                        Else
                            ' With no text, the catalog shows whatever rows came back, but only if
                            ' a collection was returned.
                            If objArgument.Resultado IsNot Nothing Then Me.ewsrcCliente.MostrarCatálogo(objArgument.Resultado, New String() {a.ag.htv, a.ag.hzz}, New Integer() {100, 300})
                        End If
                End Select
            Else
                'Debemos verificar si se genero un error al buscar la información
                If objArgument.HasExcepción Then
                    'Verificamos que tipo de excepción se genero
                    If TypeOf objArgument.Excepción Is MySqlException Then
                        'Quiere decir que se genero un error de MySQL
                        Me.ChangeNotificación(a.ag.hts)
                        Me.ChangeProgresoControl(False, True)

                        Me.DesbloquearControles(True)
                        Me.Cursor = Cursors.Default

                        Mensajes.ShowErrorMessage(CType(objArgument.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, a.ag.het, True, Nothing, 0)
                    Else
                        'Quiere decir, que fue error en tiempo de ejecución de la aplicación
                        Me.ChangeNotificación(a.ag.hts)
                        Me.ChangeProgresoControl(False, True)

                        Me.DesbloquearControles(True)
                        Me.Cursor = Cursors.Default

                        Mensajes.ShowErrorMessage(objArgument.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, a.ag.het, True, Nothing, 0)
                    End If
                End If
            End If

            'Si no se pudo cargar la información inicial se cierra la ventana
            If objArgument.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación Then
                Me.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Ninguno
                Me.Close()
            End If
        End Sub
#End Region
#End Region

    End Class
End Namespace
