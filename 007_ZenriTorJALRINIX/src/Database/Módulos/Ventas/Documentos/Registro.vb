' Saves sales documents (header, rows and applications) to MySQL and keeps the related records in
' step: customer and document balances, folio counters, inventory and bank movements. It also
' builds, stamps and cancels the CFDI XML for invoices, credit notes and payments. AddRecord opens
' one transaction and calls CreateDocument for every database write. For qualifying types it then
' calls one of the three Genera…XML builders, then TimbrarXML, and stores the stamp data before it
' commits. CancelRecord wraps CancelDocument, which reverses the same balances, statuses and
' linked documents, and PreCancelarCFDI drives the SAT cancellation flow through CancelRecord and
' PreCancelRecord. Updates compare fields: InicializaRegistro copies the record into
' RegistroOriginal, and GetSentenciaUpdate emits only the columns that differ from that copy, so
' the copy must be taken before any field changes.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports CFDI4_VB


Namespace Database.Módulos.Ventas.Documentos
    ''' <summary>
    ''' One sales document. Instance members hold its header fields, child collections and
    ''' original-value copy. Shared members do the SQL and XML work on a record passed to them, so
    ''' they can also run inside a transaction owned by another document's CreateDocument or
    ''' CancelDocument.
    ''' </summary>
    Public Class Registro
        Inherits Estructura

#Region "        Métodos Shared"

        ''' <summary>
        ''' Per-rate accumulator used only by GeneraFacturaXML. It is a class, not a Structure, so
        ''' ImpuestosTotales(key).Base += … changes the stored entry in place; a value type would
        ''' return a copy from the dictionary indexer, and the update would be lost or rejected.
        ''' </summary>
        Public Class ImpuestoStruct
            ''' <summary>
            ''' Assigning Nothing to a Decimal gives 0, so a new accumulator starts with Base and
            ''' Total at zero before the first row adds to them.
            ''' </summary>
            Public Base As Decimal = Nothing
            Public Total As Decimal = Nothing
        End Class

        ''' <summary>
        ''' Builds the invoice CFDI from Objeto and its Renglones, writes it under PathEmitidas and
        ''' returns the full path. It either returns that path or throws: a False result from
        ''' CrearFacturaXML becomes an exception. Objeto is ByRef and its Total is rebuilt here from
        ''' the rounded tax figures, and the shared working-branch postal code may be overwritten in
        ''' demonstration mode.
        ''' </summary>
        Public Shared Function GeneraFacturaXML(ByRef Objeto As Registro) As String
            ' Archivo is replaced only after CrearFacturaXML reports success; every other path
            ' ends in an exception, so the NOBAN start value never reaches the caller.
            Dim Archivo As String = NOBAN
            Dim ComplementoImpLocales As New ComplementoImpLocales
            '
            Dim Folio As String = Objeto.Folio
            ' A numeric folio is passed through Long to drop leading zeros, so "000123" becomes
            ' "123" in both the file name and the Folio sent to Comprobante. A non-numeric folio
            ' such as "A-12" is kept as it stands.
            If IsNumeric(Folio) Then
                Dim _Folio As Long = CLng(Folio)
                Folio = _Folio.ToString
            End If
            ' File name is type abbreviation, SEPARADOR, branch code, SEPARADOR, folio, then the
            ' XML constant. The same pattern is rebuilt in PreCancelarCFDI for the acknowledgement
            ' file, so both places must change together.
            Dim ArchivoNombre As String = Objeto.Tipo.Abreviatura.Trim() & SEPARADOR & Objeto.Sucursal.Código.Trim() & SEPARADOR & Folio & XML
            Dim TipoDeComprobante As String = SAT_TIPO_COMPROBANTE_FACTURA
            ' The abbreviation-plus-branch string is passed to Comprobante next to Folio, so
            ' documents of different types or branches with equal folios still get distinct
            ' identifiers.
            Dim Sucursal As String = Objeto.Tipo.Abreviatura.Trim() & SEPARADOR & Objeto.Sucursal.Código.Trim()
            '
            With ComplementoImpLocales
                ' In demonstration mode the issuer name becomes FE_NOMBRE_DEMOSTRATIVO instead of
                ' the company's fiscal name. The receptor call that follows uses the working
                ' branch's postal code instead of the customer's when the customer code equals
                ' PÚBLICO_GENERAL, so in demonstration mode that receptor gets the demonstration
                ' postal code set below.
                If EstructuraGlobal.Licencia.EsDemostrativo Then
                    .AgregarEmisor(EstructuraGlobal.EmpresaDeTrabajo.RFC, EstructuraGlobal.EmpresaDeTrabajo.RégimenFiscal.Código,
                              FE_NOMBRE_DEMOSTRATIVO, Nothing)
                    ' This writes into the shared EstructuraGlobal object, not a local copy. The
                    ' demonstration postal code therefore stays for later documents in the
                    ' session, and it also reaches the Comprobante call at the end of this method.
                    EstructuraGlobal.SucursalDeTrabajo.Domicilio.CódigoPostal = FE_CP_DEMOSTRATIVO
                Else
                    .AgregarEmisor(EstructuraGlobal.EmpresaDeTrabajo.RFC, EstructuraGlobal.EmpresaDeTrabajo.RégimenFiscal.Código,
                              EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal, Nothing)
                End If
                '
                .AgregarReceptor(Objeto.Cliente.RFC, Objeto.UsoDelCFDI.Código, Objeto.Cliente.NombreFiscal,
                             IIf(Objeto.Cliente.Código = PÚBLICO_GENERAL,
                                 EstructuraGlobal.SucursalDeTrabajo.Domicilio.CódigoPostal,
                                 Objeto.Cliente.Domicilio.CódigoPostal),
                             Objeto.Cliente.RégimenFiscal.Código, Nothing, Nothing)
                '
                If Objeto.Cliente.Código = PÚBLICO_GENERAL Then
                    ' Only PÚBLICO_GENERAL invoices carry global information. Periodicity comes
                    ' from the document, and month and year come from FacturaGlobalMes. The month
                    ' is formatted with SAT_FACTURA_GLOBAL_MES_FORMATO so the builder gets it in
                    ' the required shape.
                    .AgregarInformacionGlobal(Objeto.FacturaGlobalPeriodicidad, Objeto.FacturaGlobalMes.Month.ToString(SAT_FACTURA_GLOBAL_MES_FORMATO), Objeto.FacturaGlobalMes.Year.ToString())
                End If

                ' Sustitución
                If Not Objeto.UUIDSustitución = NOBAN Then
                    ' When the invoice replaces an earlier one, its UUID is registered first and
                    ' then the relation type is set by AgregarCFDIRelacionados. The same
                    ' related-then-relation order is used for credit notes further down.
                    .AgregarCFDIRelacionado(Objeto.UUIDSustitución)
                    .AgregarCFDIRelacionados(SAT_CFDIS_RELACIONADOS_TIPO_SUSTICIÓN)
                End If

                ' Transferred tax is summed per rate, keyed by the rate rounded to two decimals.
                ' Rows at 0.16 and 0.08 produce two summary entries, while two rows at 0.16 share
                ' one entry whose Base and Total grow.
                Dim ImpuestosTotales As New Dictionary(Of [Decimal], ImpuestoStruct)
                ' Retained ISR and IVA are summed across all rows as Double. Each addend is
                ' already rounded to two decimals, so the header figure equals the sum of the
                ' rounded per-concept amounts.
                Dim _TotalISR As [Double] = 0.0
                Dim _TotalIVA As [Double] = 0.0

                ' Each row may carry any mix of retained ISR, retained IVA and transferred tax.
                ' Each kind present adds its own AgregarImpuestosConcepto call before the row's
                ' AgregarConcepto, and a row with none of them takes the Else branch without tax
                ' nodes.
                For Each renglón In Objeto.Renglones
                    ' A retention exists only when strictly positive. A zero or negative
                    ' ISRRetenido adds no node and leaves _TotalISR unchanged.
                    Dim HasISR As Boolean = renglón.ISRRetenido > 0
                    Dim HasIVA As Boolean = renglón.IVARetenido > 0

                    If HasISR Then
                        ' Rate is ISRRetenido over the net base SubTotalTotal − Descuento. For a
                        ' base of 1000 with ISRRetenido 100 that is 0.10, formatted with
                        ' SAT_RETENCIONES_TRASLADOS_TASA_FORMATO. The retained amount goes in the
                        ' trailing five arguments and the leading five stay Nothing.
                        _TotalISR += FormatNumber(renglón.ISRRetenido, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                        .AgregarImpuestosConcepto(Nothing, Nothing, Nothing, Nothing, Nothing,
                                                  SAT_ISR_CLAVE,
                                                  FormatNumber(renglón.SubTotalTotal - renglón.Descuento, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                                  Format(renglón.ISRRetenido / (renglón.SubTotalTotal - renglón.Descuento), SAT_RETENCIONES_TRASLADOS_TASA_FORMATO),
                                                  SAT_IMPORTE_FORMATO_TRASLADO,
                                                  FormatNumber(renglón.ISRRetenido, 2, TriState.UseDefault, TriState.UseDefault, TriState.False))
                    End If

                    ' IVA retention follows the same pattern as ISR: base 1000 with IVARetenido
                    ' 106.67 yields a rate near 0.10667, rounded only by the rate format, and
                    ' 106.67 is added to _TotalIVA.
                    If HasIVA Then
                        _TotalIVA += FormatNumber(renglón.IVARetenido, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                        .AgregarImpuestosConcepto(Nothing, Nothing, Nothing, Nothing, Nothing,
                                                  SAT_IVA_CLAVE,
                                                  FormatNumber(renglón.SubTotalTotal - renglón.Descuento, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                                 Format(renglón.IVARetenido / (renglón.SubTotalTotal - renglón.Descuento), SAT_RETENCIONES_TRASLADOS_TASA_FORMATO),
                                                  SAT_IMPORTE_FORMATO_TRASLADO,
                                                  FormatNumber(renglón.IVARetenido, 2, TriState.UseDefault, TriState.UseDefault, TriState.False))
                    End If

                    ' The transferred-tax node and the taxed concept are written when the row has
                    ' transferred tax or any retention. A row with only retentions therefore also
                    ' gets a transferred node at rate 0, and it stays out of the summary
                    ' dictionary because of the key > 0 test below.
                    If renglón.ImpuestoTotal > 0 OrElse HasISR OrElse HasIVA Then
                        ' Rate is rounded to two decimals before it is used: ImpuestoTotal 16 on
                        ' net base 100 gives 0.16. The same rounded value serves as the node's
                        ' rate and as the dictionary key, so the concept and the summary always
                        ' agree on the rate shown.
                        Dim _TasaOCuota As [Double] = FormatNumber(renglón.ImpuestoTotal / (renglón.SubTotalTotal - renglón.Descuento), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        .AgregarImpuestosConcepto(SAT_IVA_CLAVE,
                                                  FormatNumber(renglón.SubTotalTotal - renglón.Descuento, 4, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                                 Format(_TasaOCuota, SAT_RETENCIONES_TRASLADOS_TASA_FORMATO),
                                                  SAT_IMPORTE_FORMATO_TRASLADO,
                                                  FormatNumber(renglón.ImpuestoTotal, 4, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                                  Nothing, Nothing, Nothing, Nothing, Nothing)
                        ' The two trailing Boolean arguments tell the builder whether the concept
                        ' has transferred taxes (ImpuestoTotal > 0) and whether it has retentions
                        ' (either HasISR or HasIVA). SAT_DESCUENTO is the value passed in the slot
                        ' that the no-tax branch fills with a different constant.
                        .AgregarConcepto(renglón.Artículo.SatProducto.Código, FormatNumber(renglón.Cantidad, 4, TriState.UseDefault, TriState.UseDefault, TriState.False), renglón.Artículo.SatUnidad.Código,
                                         renglón.Descripción,
                                         FormatNumber(renglón.SubTotalUnitario, 4, TriState.UseDefault, TriState.UseDefault, TriState.False), FormatNumber(renglón.SubTotalTotal, 4, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                         SAT_DESCUENTO, FormatNumber(renglón.Descuento, 4, TriState.UseDefault, TriState.UseDefault, TriState.False), renglón.Unidad,
                                         Nothing, Nothing, Nothing, Nothing, Nothing,
                                         IIf(renglón.ImpuestoTotal > 0, True, False),
                                         IIf(HasISR OrElse HasIVA, True, False))

                        ' The rounded Double rate becomes a Decimal key. Equal rounded rates from
                        ' different rows map to the same key and merge into one summary entry.
                        Dim key As New [Decimal](_TasaOCuota)
                        Dim _TotalBase As [Decimal] = renglón.SubTotalTotal - renglón.Descuento
                        ' Rates of zero are excluded. A row with only retentions adds nothing
                        ' here, so the summary and Objeto.Total carry only positive
                        ' transferred-tax rates.
                        If key > 0 Then
                            ' The first row at a given rate creates the entry and later rows add
                            ' to it. Base gets the unrounded net base, Total gets ImpuestoTotal
                            ' rounded to four decimals. Both are rounded to two decimals only when
                            ' the summary is written.
                            If ImpuestosTotales.ContainsKey(key) Then
                                ImpuestosTotales(key).Base += _TotalBase
                                ImpuestosTotales(key).Total += FormatNumber(renglón.ImpuestoTotal, 4, TriState.UseDefault, TriState.UseDefault, TriState.False)
                            Else
                                Dim Impuesto As New ImpuestoStruct
                                Impuesto.Base = _TotalBase
                                Impuesto.Total = FormatNumber(renglón.ImpuestoTotal, 4, TriState.UseDefault, TriState.UseDefault, TriState.False)
                                ImpuestosTotales.Add(key, Impuesto)
                            End If
                        End If
                    Else
                        ' Rows with no tax of any kind get a concept without tax nodes. The
                        ' constant in the descuento-adjacent slot and both False flags mark the
                        ' concept as having no tax breakdown.
                        .AgregarConcepto(renglón.Artículo.SatProducto.Código, FormatNumber(renglón.Cantidad, 4, TriState.UseDefault, TriState.UseDefault, TriState.False), renglón.Artículo.SatUnidad.Código,
                                         renglón.Descripción,
                                         FormatNumber(renglón.SubTotalUnitario, 4, TriState.UseDefault, TriState.UseDefault, TriState.False), FormatNumber(renglón.SubTotalTotal, 4, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                         SAT_PAGO_EQUIVALENCIA_DOCTO_RELACIONADO_SIN_TASA_IMPUESTOS, FormatNumber(renglón.Descuento, 4, TriState.UseDefault, TriState.UseDefault, TriState.False), renglón.Unidad,
                                         Nothing, Nothing, Nothing, Nothing, Nothing,
                                         False,
                                         False)
                    End If
                Next

                ' Total is rebuilt as SubTotal − Descuento, then each rate's tax is added and the
                ' retentions are subtracted. Example: SubTotal 1000, Descuento 0, one rate at 160,
                ' ISR 100, IVA 106.67 gives 1000 + 160 − 100 − 106.67 = 953.33, the value sent to
                ' Comprobante.
                Objeto.Total = Objeto.SubTotal - Objeto.Descuento

                ' One summary node per distinct positive rate, with base and amount each rounded
                ' to two decimals. The rounded amount is also what is added to Objeto.Total, so
                ' the header total and the summary nodes agree to the cent.
                If ImpuestosTotales.Count > 0 Then
                    For Each kvp As KeyValuePair(Of [Decimal], Registro.ImpuestoStruct) In ImpuestosTotales
                        .AgregarImpuesto(FormatNumber(kvp.Value.Base, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), SAT_IVA_CLAVE,
                                         SAT_IMPORTE_FORMATO_TRASLADO, Format(kvp.Key, SAT_RETENCIONES_TRASLADOS_TASA_FORMATO), FormatNumber(kvp.Value.Total, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                         Nothing, Nothing)
                        ' Each rate's rounded total is added separately. Rounding per rate before
                        ' summing keeps Total equal to the sum of the amounts shown in the summary
                        ' nodes.
                        Objeto.Total += FormatNumber(kvp.Value.Total, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                    Next
                End If

                ' A header ISR retention node is written only when some row had ISR. It carries
                ' just the tax key and the rounded amount, in the trailing arguments.
                If _TotalISR > 0 Then
                    .AgregarImpuesto(Nothing, Nothing,
                                     Nothing, Nothing, Nothing,
                                     SAT_ISR_CLAVE, FormatNumber(_TotalISR, 2, TriState.UseDefault, TriState.UseDefault, TriState.False))
                    ' The retained ISR is subtracted from the same figure it was added to the
                    ' document's taxes as, rounded to two decimals.
                    Objeto.Total -= FormatNumber(_TotalISR, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                End If
                ' Header IVA retention mirrors the ISR block: written only when positive, and
                ' subtracted from Total after rounding.
                If _TotalIVA > 0 Then
                    .AgregarImpuesto(Nothing, Nothing,
                                     Nothing, Nothing, Nothing,
                                     SAT_IVA_CLAVE, FormatNumber(_TotalIVA, 2, TriState.UseDefault, TriState.UseDefault, TriState.False))
                    Objeto.Total -= FormatNumber(_TotalIVA, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                End If

                ' The header is set last, after all concepts and tax nodes. At that point
                ' Objeto.Total already holds the recomputed value. Date is the current moment, and
                ' SubTotal, Total and Descuento are rounded to two decimals without digit grouping
                ' so the strings hold plain numbers.
                .Comprobante(FormatDateTime(Now, DateFormat.GeneralDate), FormatNumber(Objeto.SubTotal, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), SAT_TIPO_MONEDA, FormatNumber(Objeto.Total, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                             TipoDeComprobante, SAT_EXPORTACION, EstructuraGlobal.SucursalDeTrabajo.Domicilio.CódigoPostal, Sucursal, Folio,
                             Objeto.FormaDePago.Código,
                             Nothing, FormatNumber(Objeto.Descuento, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), CStr(1), Objeto.MétodoDePago.Código, Nothing)
            End With

            ' The output folder is created on demand, so the first document issued on a machine
            ' does not fail on a missing PathEmitidas.
            If Not Directory.Exists(PathEmitidas) Then
                Directory.CreateDirectory(PathEmitidas)
            End If
            ' Any earlier file with the same name is deleted first. Reissuing the same type,
            ' branch and folio therefore never leaves stale content under that name.
            If File.Exists(Path.Combine(PathEmitidas, ArchivoNombre)) Then
                Kill(Path.Combine(PathEmitidas, ArchivoNombre))
            End If

            ' Error0 is handed to CrearFacturaXML. When creation returns False, its Message is
            ' appended to MENSAJE_ERROR_FE_AL_CREAR_XML in the thrown exception.
            Dim Error0 As New Exception

            Try
                ' The key is passed before the certificate, both resolved under
                ' PathSellosDigitales from the configured file names, together with the key
                ' password and the PAC credentials. The output goes to PathEmitidas under
                ' ArchivoNombre.
                If ComplementoImpLocales.CrearFacturaXML(EstructuraGlobal.PAC.Usuario, EstructuraGlobal.PAC.Contraseña,
                                                     Path.Combine(PathSellosDigitales, EstructuraGlobal.Configuración.FEArchivoKey), EstructuraGlobal.Configuración.FEContraseña,
                                                     Path.Combine(PathSellosDigitales, EstructuraGlobal.Configuración.FEArchivoCer),
                                                     NOBAN, PathEmitidas, ArchivoNombre, PathXslt, Error0) Then
                    ' The returned path is the same folder and name passed to CrearFacturaXML.
                    ' TimbrarXML later reads and overwrites this exact file.
                    Archivo = Path.Combine(PathEmitidas, ArchivoNombre)
                Else
                    Throw New Exception(MENSAJE_ERROR_FE_AL_CREAR_XML & Error0.Message)
                End If
            Catch ex As Exception
                Throw ex
            End Try

            Return Archivo
        End Function

        ''' <summary>
        ''' Builds the credit-note CFDI. Tax figures come from the invoices it is applied to, scaled
        ''' by the share of each invoice that the application covers. Objeto's rows and SubTotal are
        ''' rewritten along the way, and the result is the path of the written XML; failure throws.
        ''' </summary>
        Public Shared Function GeneraNotaCréditoXML(ByRef Objeto As Registro) As String
            Dim Archivo As String = NOBAN
            Dim ComplementoImpLocales As New ComplementoImpLocales
            '
            Dim Folio As String = Objeto.Folio
            If IsNumeric(Folio) Then
                Dim _Folio As Long = CLng(Folio)
                Folio = _Folio.ToString
            End If
            Dim ArchivoNombre As String = Objeto.Tipo.Abreviatura.Trim() & SEPARADOR & Objeto.Sucursal.Código.Trim() & SEPARADOR & Folio & XML
            ' Only the document type differs from the invoice setup; folio normalisation and name
            ' pattern follow the same rules as GeneraFacturaXML.
            Dim TipoDeComprobante As String = SAT_TIPO_COMPROBANTE_NOTA_CREDITO
            Dim Sucursal As String = Objeto.Tipo.Abreviatura.Trim() & SEPARADOR & Objeto.Sucursal.Código.Trim()
            '
            With ComplementoImpLocales
                ' Issuer handling matches the invoice. For the receptor, a PÚBLICO_GENERAL
                ' customer gets SAT_CLAVE_USO_IMSS as use code and the working branch's postal
                ' code, while any other customer gets its own use code and address.
                If EstructuraGlobal.Licencia.EsDemostrativo Then
                    .AgregarEmisor(EstructuraGlobal.EmpresaDeTrabajo.RFC, EstructuraGlobal.EmpresaDeTrabajo.RégimenFiscal.Código,
                              FE_NOMBRE_DEMOSTRATIVO, Nothing)
                    EstructuraGlobal.SucursalDeTrabajo.Domicilio.CódigoPostal = FE_CP_DEMOSTRATIVO
                Else
                    .AgregarEmisor(EstructuraGlobal.EmpresaDeTrabajo.RFC, EstructuraGlobal.EmpresaDeTrabajo.RégimenFiscal.Código,
                              EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal, Nothing)
                End If
                '
                .AgregarReceptor(Objeto.Cliente.RFC,
                                 IIf(Objeto.Cliente.Código = PÚBLICO_GENERAL, SAT_CLAVE_USO_IMSS, Objeto.UsoDelCFDI.Código),
                             Objeto.Cliente.NombreFiscal,
                             IIf(Objeto.Cliente.Código = PÚBLICO_GENERAL,
                                 EstructuraGlobal.SucursalDeTrabajo.Domicilio.CódigoPostal,
                                 Objeto.Cliente.Domicilio.CódigoPostal),
                             Objeto.Cliente.RégimenFiscal.Código, Nothing, Nothing)
                '
                If Objeto.Cliente.Código = PÚBLICO_GENERAL Then
                    ' Global information for PÚBLICO_GENERAL uses a fixed monthly periodicity and
                    ' the current month and year, not the document's own dates.
                    .AgregarInformacionGlobal(SAT_PERIODICIDAD_MENSUAL, Now.Month.ToString(SAT_FACTURA_GLOBAL_MES_FORMATO), Now.Year.ToString())
                End If

                ' These accumulators gather amounts and bases over every related invoice row. They
                ' are document-wide totals, not per-row values, and every concept below reads
                ' them.
                Dim _TotalISR As [Double] = 0.0
                Dim _TotalIVA As [Double] = 0.0
                Dim _TotalFactura As [Double] = 0.0

                Dim _BaseISR As [Double] = 0.0
                Dim _BaseIVA As [Double] = 0.0
                Dim _BaseRet As [Double] = 0.0

                ' For each application, every row of the related document adds to the totals,
                ' scaled by the fraction of that document being credited.
                For Each aplicación In Objeto.Aplicaciones
                    ' Factor is the credited amount over the related document's total. Crediting
                    ' 580 on an invoice of 1160 gives 0.5, so a row with base 1000 and ISR 100
                    ' adds 500 to _BaseISR and 50 to _TotalISR. A related total of zero makes this
                    ' Decimal division fail.
                    Dim _Factor As [Decimal] = aplicación.Importe / aplicación.DocumentoRelacionado.Total
                    For Each renglón In aplicación.DocumentoRelacionado.Renglones
                        Dim HasISR As Boolean = renglón.ISRRetenido > 0
                        Dim HasIVA As Boolean = renglón.IVARetenido > 0

                        Dim HasRet As Boolean = renglón.ImpuestoTotal > 0

                        ' ISR is scaled after rounding the row's retention to two decimals, so the
                        ' running total may hold more than two decimals until it is formatted in
                        ' the nodes.
                        If HasISR Then
                            _BaseISR += (renglón.SubTotalTotal - renglón.Descuento) * _Factor
                            _TotalISR += FormatNumber(renglón.ISRRetenido, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) * _Factor
                        End If

                        If HasIVA Then
                            _BaseIVA += (renglón.SubTotalTotal - renglón.Descuento) * _Factor
                            _TotalIVA += FormatNumber(renglón.IVARetenido, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) * _Factor
                        End If

                        ' Transferred tax (ImpuestoTotal) goes into _BaseRet and _TotalFactura.
                        ' Despite the short name HasRet, these feed the transferred-tax nodes and
                        ' the rate summary.
                        If HasRet Then
                            _BaseRet += (renglón.SubTotalTotal - renglón.Descuento) * _Factor
                            _TotalFactura += FormatNumber(renglón.ImpuestoTotal, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) * _Factor
                        End If
                    Next
                Next


                ' Summary keyed by the effective transferred rate _TotalFactura / _BaseRet, with
                ' accumulated base as the value; the amount is derived later as key × base.
                Dim ImpuestosTotales As New Dictionary(Of [Decimal], [Decimal])

                ' Each credit-note row gets tax nodes built from the document-wide accumulators
                ' above. Its own ISRRetenido, IVARetenido and ImpuestoTotal only decide which node
                ' kinds appear.
                For Each renglón In Objeto.Renglones

                    Dim HasISR As Boolean = renglón.ISRRetenido > 0
                    Dim HasIVA As Boolean = renglón.IVARetenido > 0
                    Dim HasRet As Boolean = renglón.ImpuestoTotal > 0

                    ' The ISR rate is the aggregate ratio _TotalISR / _BaseISR. With 50 over 500
                    ' that is 0.10, and the node repeats the whole aggregated base and amount.
                    If HasISR Then
                        .AgregarImpuestosConcepto(Nothing, Nothing, Nothing, Nothing, Nothing,
                                                  SAT_ISR_CLAVE,
                                                  FormatNumber(_BaseISR, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                                  Format(_TotalISR / _BaseISR, SAT_RETENCIONES_TRASLADOS_TASA_FORMATO),
                                                  SAT_IMPORTE_FORMATO_TRASLADO,
                                                  FormatNumber(_TotalISR, 2, TriState.UseDefault, TriState.UseDefault, TriState.False))
                    End If

                    If HasIVA Then
                        .AgregarImpuestosConcepto(Nothing, Nothing, Nothing, Nothing, Nothing,
                                                  SAT_IVA_CLAVE,
                                                  FormatNumber(_BaseIVA, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                                 Format(_TotalIVA / _BaseIVA, SAT_RETENCIONES_TRASLADOS_TASA_FORMATO),
                                                  SAT_IMPORTE_FORMATO_TRASLADO,
                                                  FormatNumber(_TotalIVA, 2, TriState.UseDefault, TriState.UseDefault, TriState.False))
                    End If

                    ' The transferred node uses the aggregate rate. With _TotalFactura 80 on
                    ' _BaseRet 500 that is 0.16, and it appears only when the credit-note row has
                    ' ImpuestoTotal > 0.
                    If HasRet Then
                        .AgregarImpuestosConcepto(SAT_IVA_CLAVE,
                                                  FormatNumber(_BaseRet, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                                 Format(_TotalFactura / _BaseRet, SAT_RETENCIONES_TRASLADOS_TASA_FORMATO),
                                                  SAT_IMPORTE_FORMATO_TRASLADO,
                                                  FormatNumber(_TotalFactura, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                                  Nothing, Nothing, Nothing, Nothing, Nothing)
                    End If

                    ' The row's unit and total amounts are reset to the pre-tax figure by undoing
                    ' the aggregate taxes. With row Total 476.67, ISR 50, IVA 53.33 and
                    ' transferred 80: 476.67 + 50 + 53.33 − 80 = 500. Each row gets the same
                    ' document-wide adjustment.
                    renglón.SubTotalUnitario = renglón.Total + FormatNumber(_TotalISR, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) + FormatNumber(_TotalIVA, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) - FormatNumber(_TotalFactura, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    renglón.SubTotalTotal = renglón.SubTotalUnitario
                    ' Taxed concepts pass HasRet as the transferred-tax flag and either retention
                    ' as the retention flag, and their rate goes into the summary dictionary.
                    If HasISR OrElse HasIVA OrElse HasRet Then
                        .AgregarConcepto(renglón.Artículo.SatProducto.Código, FormatNumber(renglón.Cantidad, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), renglón.Artículo.SatUnidad.Código,
                                         renglón.Descripción,
                                         FormatNumber(renglón.SubTotalUnitario, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), FormatNumber(renglón.SubTotalTotal, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                         SAT_DESCUENTO, FormatNumber(renglón.Descuento, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), renglón.Unidad,
                                         Nothing, Nothing, Nothing, Nothing, Nothing,
                                         HasRet,
                                         IIf(HasISR OrElse HasIVA, True, False))
                        ' Key is the aggregate transferred rate. It needs a nonzero _BaseRet:
                        ' otherwise the Double quotient is NaN or infinite, and New Decimal raises
                        ' OverflowException.
                        Dim key As New [Decimal](_TotalFactura / _BaseRet)
                        Dim value As New [Decimal](_BaseRet)
                        If ImpuestosTotales.ContainsKey(key) Then
                            ' Each qualifying row adds the whole _BaseRet again. Two taxed rows at
                            ' the same rate therefore leave a summary base of twice _BaseRet.
                            ImpuestosTotales(key) += value
                        Else
                            ImpuestosTotales.Add(key, value)
                        End If
                    Else
                        .AgregarConcepto(renglón.Artículo.SatProducto.Código, FormatNumber(renglón.Cantidad, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), renglón.Artículo.SatUnidad.Código,
                                         renglón.Descripción,
                                         FormatNumber(renglón.SubTotalUnitario, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), FormatNumber(renglón.SubTotalTotal, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                         SAT_PAGO_EQUIVALENCIA_DOCTO_RELACIONADO_SIN_TASA_IMPUESTOS, FormatNumber(renglón.Descuento, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), renglón.Unidad,
                                         Nothing, Nothing, Nothing, Nothing, Nothing,
                                         False,
                                         False)
                    End If
                Next

                ' Transferred tax per summary entry is rate × base, rounded to two decimals. The
                ' sum feeds the SubTotal recalculation below and each entry becomes one header tax
                ' node.
                Dim _TotalRetenciones As [Double] = 0.0
                If ImpuestosTotales.Count > 0 Then
                    For Each kvp As KeyValuePair(Of [Decimal], [Decimal]) In ImpuestosTotales
                        _TotalRetenciones += FormatNumber(kvp.Key * kvp.Value, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        .AgregarImpuesto(FormatNumber(kvp.Value, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), SAT_IVA_CLAVE,
                                         SAT_IMPORTE_FORMATO_TRASLADO, Format(kvp.Key, SAT_RETENCIONES_TRASLADOS_TASA_FORMATO), FormatNumber(kvp.Key * kvp.Value, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                         Nothing, Nothing)
                    Next
                End If
                ' Header retention nodes depend on a positive aggregated base, not on the amounts.
                ' Both show the rounded aggregated retained amount.
                If _BaseISR > 0 Then
                    .AgregarImpuesto(Nothing, Nothing,
                                     Nothing, Nothing, Nothing,
                                     SAT_ISR_CLAVE, FormatNumber(_TotalISR, 2, TriState.UseDefault, TriState.UseDefault, TriState.False))
                End If
                If _BaseIVA > 0 Then
                    .AgregarImpuesto(Nothing, Nothing,
                                     Nothing, Nothing, Nothing,
                                     SAT_IVA_CLAVE, FormatNumber(_TotalIVA, 2, TriState.UseDefault, TriState.UseDefault, TriState.False))
                End If
                '
                For Each aplicación In Objeto.Aplicaciones
                    ' Every applied invoice UUID is listed as related, and then one relation type
                    ' is set for the whole group, the same related-then-type order as the invoice
                    ' substitution block.
                    .AgregarCFDIRelacionado(aplicación.ReferenciaUUID)
                Next
                .AgregarCFDIRelacionados(CFDI_RELACIÓN_CFDI_A_NC_A_FACTURA_APLICADA)

                ' SubTotal is derived from the stored Total by adding back the retentions and
                ' removing transferred tax. Total 476.67 + 50 + 53.33 − 80 gives 500, the pre-tax
                ' amount sent to Comprobante.
                Objeto.SubTotal = Objeto.Total + FormatNumber(_TotalISR, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) + FormatNumber(_TotalIVA, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) - FormatNumber(_TotalRetenciones, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                .Comprobante(FormatDateTime(Now, DateFormat.GeneralDate), FormatNumber(Objeto.SubTotal, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), SAT_TIPO_MONEDA, FormatNumber(Objeto.Total, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                             TipoDeComprobante, CFDI_RELACIÓN_CFDI_A_NC_A_FACTURA_APLICADA, EstructuraGlobal.SucursalDeTrabajo.Domicilio.CódigoPostal, Sucursal, Folio,
                             Objeto.FormaDePago.Código,
                             Nothing, FormatNumber(Objeto.Descuento, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), CStr(1), Objeto.MétodoDePago.Código, Nothing)
            End With

            ' Folder creation and file writing follow the invoice builder: CrearFacturaXML writes
            ' into PathEmitidas under ArchivoNombre and the full path is returned.
            If Not Directory.Exists(PathEmitidas) Then
                Directory.CreateDirectory(PathEmitidas)
            End If
            If File.Exists(ArchivoNombre) Then
                Kill(ArchivoNombre)
            End If

            Dim Error0 As New Exception

            Try
                ' Same signing inputs and error handling as the invoice. A False result becomes an
                ' exception carrying Error0's message.
                If ComplementoImpLocales.CrearFacturaXML(EstructuraGlobal.PAC.Usuario, EstructuraGlobal.PAC.Contraseña,
                                                     Path.Combine(PathSellosDigitales, EstructuraGlobal.Configuración.FEArchivoKey), EstructuraGlobal.Configuración.FEContraseña,
                                                     Path.Combine(PathSellosDigitales, EstructuraGlobal.Configuración.FEArchivoCer),
                                                     NOBAN, PathEmitidas, ArchivoNombre, PathXslt, Error0) Then
                    Archivo = Path.Combine(PathEmitidas, ArchivoNombre)
                Else
                    Throw New Exception(MENSAJE_ERROR_FE_AL_CREAR_XML & Error0.Message)
                End If
            Catch ex As Exception
                Throw ex
            End Try

            Return Archivo
        End Function

        ''' <summary>
        ''' Builds the payment CFDI with the payments 2.0 complement. A first pass over all
        ''' applications totals bases and taxes. A second pass writes one related-document node per
        ''' application with its scaled taxes and adds them to the payment-level totals. The path of
        ''' the written XML is returned, and failure throws.
        ''' </summary>
        Public Shared Function GeneraPagoXML(ByRef Objeto As Registro) As String
            Dim Archivo As String = NOBAN
            ' Payments use ComplementoPagos20, not ComplementoImpLocales; its tax and document
            ' methods differ, so the argument layouts below are not interchangeable with the other
            ' two builders.
            Dim ComplementoPagos20 As New CFDI4_VB.ComplementoPagos20
            '
            Dim Folio As String = Objeto.Folio
            If IsNumeric(Folio) Then
                Dim _Folio As Long = CLng(Folio)
                Folio = _Folio.ToString
            End If
            Dim ArchivoNombre As String = Objeto.Tipo.Abreviatura.Trim() & SEPARADOR & Objeto.Sucursal.Código.Trim() & SEPARADOR & Folio & XML
            Dim Sucursal As String = Objeto.Tipo.Abreviatura.Trim() & SEPARADOR & Objeto.Sucursal.Código.Trim()
            '
            With ComplementoPagos20
                ' The header is set first here, with the date formatted by SAT_PAGO_FECHA_FORMATO
                ' instead of FormatDateTime. Totals for payments go into nodoPago and
                ' AgregarPagosTotal instead of Comprobante.
                .Comprobante(Now.ToString(SAT_PAGO_FECHA_FORMATO), EstructuraGlobal.SucursalDeTrabajo.Domicilio.CódigoPostal, Sucursal, Folio, Nothing)
                If EstructuraGlobal.Licencia.EsDemostrativo Then
                    .AgregarEmisor(EstructuraGlobal.EmpresaDeTrabajo.RFC, EstructuraGlobal.EmpresaDeTrabajo.RégimenFiscal.Código,
                              FE_NOMBRE_DEMOSTRATIVO, Nothing)
                    EstructuraGlobal.SucursalDeTrabajo.Domicilio.CódigoPostal = FE_CP_DEMOSTRATIVO
                Else
                    .AgregarEmisor(EstructuraGlobal.EmpresaDeTrabajo.RFC, EstructuraGlobal.EmpresaDeTrabajo.RégimenFiscal.Código,
                              EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal, Nothing)
                End If
                '
                .AgregarReceptor(Objeto.Cliente.RFC, Objeto.UsoDelCFDI.Código, Objeto.Cliente.NombreFiscal,
                             IIf(Objeto.Cliente.Código = PÚBLICO_GENERAL,
                                 EstructuraGlobal.SucursalDeTrabajo.Domicilio.CódigoPostal,
                                 Objeto.Cliente.Domicilio.CódigoPostal),
                             Objeto.Cliente.RégimenFiscal.Código, Nothing, Nothing)
                '
                If Objeto.Cliente.Código = PÚBLICO_GENERAL Then
                    ' Global information for PÚBLICO_GENERAL uses a monthly periodicity and the
                    ' current month and year, as in the credit note. After this comes a single
                    ' payment concept with SAT_PRODUCTO_SERVICIO_PAGO.
                    .AgregarInformacionGlobal(SAT_PERIODICIDAD_MENSUAL, Now.Month.ToString(SAT_FACTURA_GLOBAL_MES_FORMATO), Now.Year.ToString())
                End If
                '
                .AgregarConcepto(SAT_PRODUCTO_SERVICIO_PAGO)
                '
                Dim _TotalBase As [Double] = 0.0
                ' First-pass totals. _TotalBase feeds ISR, _TotalIVA holds the IVA-retention base,
                ' and _TotalRet holds the transferred-tax base; the …DoctoRelacionado pair holds
                ' the matching amounts. Only the bases decide later which payment-level nodes are
                ' written.
                Dim _TotalISR As [Double] = 0.0
                Dim _TotalIVA As [Double] = 0.0
                Dim _TotalRet As [Double] = 0.0
                Dim _TotalIVADoctoRelacionado As [Double] = 0.0
                Dim _TotalRetDoctoRelacionado As [Double] = 0.0
                '
                For Each aplicación In Objeto.Aplicaciones
                    ' Factor is the fraction of the related document this application pays: 580 on
                    ' 1160 is 0.5. Each tax base and amount is scaled by it.
                    Dim _Factor As [Decimal] = aplicación.Importe / aplicación.DocumentoRelacionado.Total
                    For Each renglón In aplicación.DocumentoRelacionado.Renglones
                        Dim HasISR As Boolean = renglón.ISRRetenido > 0
                        Dim HasIVA As Boolean = renglón.IVARetenido > 0
                        Dim HasRet As Boolean = renglón.ImpuestoTotal > 0
                        '
                        If HasISR Then
                            ' A full payment (factor exactly 1) adds the related document's header
                            ' SubTotal and ISRRetenido instead of the row figures. The test sits
                            ' inside the row loop, so those header values are added once per row
                            ' that has ISR.
                            If _Factor = 1 Then
                                _TotalBase += aplicación.DocumentoRelacionado.SubTotal
                                _TotalISR += aplicación.DocumentoRelacionado.ISRRetenido
                            Else
                                _TotalBase += (renglón.SubTotalTotal - renglón.Descuento) * _Factor
                                _TotalISR += FormatNumber(renglón.ISRRetenido, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) * _Factor
                            End If
                        End If
                        '
                        If HasIVA Then
                            ' The IVA-retention base is accumulated into _TotalIVA here; the
                            ' retained IVA amount goes into _TotalIVADoctoRelacionado.
                            _TotalIVA += (renglón.SubTotalTotal - renglón.Descuento) * _Factor
                            _TotalIVADoctoRelacionado += FormatNumber(renglón.IVARetenido, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) * _Factor
                        End If
                        '
                        If HasRet Then
                            ' Transferred-tax base and amount of the paid share, from rows with
                            ' ImpuestoTotal > 0.
                            _TotalRet += (renglón.SubTotalTotal - renglón.Descuento) * _Factor
                            _TotalRetDoctoRelacionado += FormatNumber(renglón.ImpuestoTotal, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) * _Factor
                        End If
                    Next
                Next
                '
                Dim _TotalISRPago As [Double] = 0.0
                ' Second-pass totals. The …Pago variables collect bases and the _TipoCambio…Pago
                ' variables collect amounts, whatever their names say. The amounts go to the
                ' payment tax nodes and AgregarPagosTotal.
                Dim _TotalIVAPago As [Double] = 0.0
                Dim _TotalRetPago As [Double] = 0.0

                Dim _TipoCambioISRPago As [Double] = 0.0
                Dim _TipoCambioIVAPago As [Double] = 0.0
                Dim _TipoCambioRetPago As [Double] = 0.0

                '
                For Each aplicación In Objeto.Aplicaciones
                    ' Per application the flags come from the related document's header. Each tax
                    ' kind present gets its own AgregarImpuestosDoctoR call, and the node for the
                    ' document itself follows with saldo insoluto = SaldoAnterior − Importe (1160
                    ' − 580 = 580) and the tax-object constant chosen by whether any tax is
                    ' present.
                    Dim DocumentoRelacionado As Registro = aplicación.DocumentoRelacionado
                    Dim HasISR As Boolean = DocumentoRelacionado.ISRRetenido > 0
                    Dim HasIVA As Boolean = DocumentoRelacionado.IVARetenido > 0
                    ' Transferred tax is detected from the header Impuesto, while ISR and IVA
                    ' retentions use the header retention fields; rows are then filtered by their
                    ' own values inside each block.
                    Dim HasRet As Boolean = DocumentoRelacionado.Impuesto > 0
                    ' Same factor as the first pass, recomputed per application so each document
                    ' node is scaled by its own share.
                    Dim _Factor As [Decimal] = aplicación.Importe / aplicación.DocumentoRelacionado.Total
                    '
                    Dim _TotalBaseISR As [Double] = 0.0
                    Dim _TotalISRDR As [Double] = 0.0
                    Dim _TotalBaseIVA As [Double] = 0.0
                    Dim _TotalIVADR As [Double] = 0.0
                    Dim _TotalBaseRet As [Double] = 0.0
                    Dim _TotalRetDR As [Double] = 0.0
                    ' The local totals are reset before each loop and already start at zero per
                    ' application, so one document's figures never carry into the next.
                    If HasISR Then
                        _TotalBaseISR = 0.0
                        _TotalISRDR = 0.0
                        For Each renglón In DocumentoRelacionado.Renglones
                            If renglón.ISRRetenido > 0 Then
                                _TotalBaseISR += (renglón.SubTotalTotal - renglón.Descuento) * _Factor
                                _TotalISRDR += FormatNumber(renglón.ISRRetenido, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) * _Factor
                            End If
                        Next
                        ' ISR node for the document: rounded base, rate as scaled ISR over scaled
                        ' base (50/500 = 0.10), and rounded amount. A zero scaled base gives a
                        ' non-finite rate that is formatted as it comes.
                        .AgregarImpuestosDoctoR(FormatNumber(_TotalBaseISR, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), SAT_ISR_CLAVE,
                                                SAT_IMPORTE_FORMATO_TRASLADO, Format(_TotalISRDR / _TotalBaseISR, SAT_RETENCIONES_TRASLADOS_TASA_FORMATO), FormatNumber(_TotalISRDR, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                                Nothing, Nothing, Nothing, Nothing, Nothing)
                        ' Unrounded base and amount are added to the payment totals; they are
                        ' rounded only when written in the payment nodes.
                        _TotalISRPago += _TotalBaseISR
                        _TipoCambioISRPago += _TotalISRDR
                    End If
                    '
                    If HasIVA Then
                        _TotalBaseIVA = 0.0
                        _TotalIVADR = 0.0
                        For Each renglón In DocumentoRelacionado.Renglones
                            If renglón.IVARetenido > 0 Then
                                _TotalBaseIVA += (renglón.SubTotalTotal - renglón.Descuento) * _Factor
                                _TotalIVADR += FormatNumber(renglón.IVARetenido, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) * _Factor
                            End If
                        Next
                        ' IVA-retention node for the document, built like the ISR one from rows
                        ' with IVARetenido > 0.
                        .AgregarImpuestosDoctoR(FormatNumber(_TotalBaseIVA, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), SAT_IVA_CLAVE,
                                                SAT_IMPORTE_FORMATO_TRASLADO, Format(_TotalIVADR / _TotalBaseIVA, SAT_RETENCIONES_TRASLADOS_TASA_FORMATO), FormatNumber(_TotalIVADR, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                                Nothing, Nothing, Nothing, Nothing, Nothing)
                        _TotalIVAPago += _TotalBaseIVA
                        _TipoCambioIVAPago += _TotalIVADR
                    End If
                    '
                    If HasRet Then
                        _TotalBaseRet = 0.0
                        _TotalRetDR = 0.0
                        For Each renglón In DocumentoRelacionado.Renglones
                            If renglón.ImpuestoTotal > 0 Then
                                _TotalBaseRet += (renglón.SubTotalTotal - renglón.Descuento) * _Factor
                                _TotalRetDR += FormatNumber(renglón.ImpuestoTotal, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) * _Factor
                            End If
                        Next
                        ' The transferred-tax node fills the trailing argument group, while
                        ' retention nodes fill the leading group, so the group order here is the
                        ' reverse of AgregarImpuestosConcepto.
                        .AgregarImpuestosDoctoR(Nothing, Nothing,
                                                Nothing, Nothing, Nothing,
                                                FormatNumber(_TotalBaseRet, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), SAT_IVA_CLAVE,
                                                SAT_IMPORTE_FORMATO_TRASLADO, Format(_TotalRetDR / _TotalBaseRet, SAT_RETENCIONES_TRASLADOS_TASA_FORMATO), FormatNumber(_TotalRetDR, 2, TriState.UseDefault, TriState.UseDefault, TriState.False))
                        ' Transferred base and amount are rounded to two decimals before they are
                        ' summed, unlike the retentions, so the payment total equals the sum of
                        ' the document nodes.
                        _TotalRetPago += FormatNumber(_TotalBaseRet, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                        _TipoCambioRetPago += FormatNumber(_TotalRetDR, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                    End If
                    '
                    .nodoDoctoRelacionado(aplicación.ReferenciaUUID, SAT_PAGO_TIPO_MONEDA, aplicación.NúmeroDeParcialidad, FormatNumber(aplicación.SaldoAnterior, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), FormatNumber(aplicación.Importe, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                          FormatNumber(aplicación.SaldoAnterior - aplicación.Importe, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), IIf(HasISR OrElse HasIVA OrElse HasRet, SAT_PAGO_EQUIVALENCIA_DOCTO_RELACIONADO_TASA_IMPUESTOS, SAT_PAGO_EQUIVALENCIA_DOCTO_RELACIONADO_SIN_TASA_IMPUESTOS),
                                          Nothing, aplicación.ReferenciaFolio, SAT_NUMERO_DE_PARCIALIDAD_FORMATO, HasRet, HasISR OrElse HasIVA)
                Next

                ' Payment-level ISR retention is written when the first-pass ISR base is positive;
                ' its amount is the second-pass ISR total.
                If _TotalBase > 0 Then
                    .AgregarImpuestosPago(SAT_ISR_CLAVE, FormatNumber(_TipoCambioISRPago, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                          Nothing, Nothing, Nothing, Nothing, Nothing)
                End If
                ' IVA retention at payment level depends on the first-pass IVA base and reports
                ' the second-pass IVA amount.
                If _TotalIVA > 0 Then
                    .AgregarImpuestosPago(SAT_IVA_CLAVE, FormatNumber(_TipoCambioIVAPago, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                          Nothing, Nothing, Nothing, Nothing, Nothing)
                End If
                ' Payment-level transferred tax: base, amount, and a rate from amount over base
                ' formatted with SAT_RETENCIONES_TRASLADOS_TASA_FORMATO_PAGO. A base of 500 with
                ' amount 80 gives 0.16.
                If _TotalRet > 0 Then
                    .AgregarImpuestosPago(Nothing, Nothing, FormatNumber(_TotalRetPago, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                          SAT_IVA_CLAVE, SAT_IMPORTE_FORMATO_TRASLADO, Format((_TipoCambioRetPago / _TotalRetPago), SAT_RETENCIONES_TRASLADOS_TASA_FORMATO_PAGO) & SAT_FACTURA_GLOBAL_MES_FORMATO,
                                          FormatNumber(_TipoCambioRetPago, 2, TriState.UseDefault, TriState.UseDefault, TriState.False))
                End If
                '
                .nodoPago(Objeto.FechaDePago.ToString(SAT_PAGO_FECHA_DE_PAGO_FORMATO), Objeto.FormaDePago.Código, SAT_PAGO_TIPO_MONEDA, FormatNumber(Objeto.Total, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                          SAT_NUMERO_DE_PARCIALIDAD_FORMATO, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _TotalRet > 0, _TotalBase > 0 OrElse _TotalIVA > 0)
                ' nodoPago, just above, takes the payment date, form, currency and Objeto.Total,
                ' plus flags for transferred tax (_TotalRet > 0) and retentions (ISR or IVA base >
                ' 0). AgregarPagosTotal then repeats the total and each tax amount whose base is
                ' positive, passing Nothing otherwise so the builder leaves that field out.
                .AgregarPagosTotal(FormatNumber(Objeto.Total, 2, TriState.UseDefault, TriState.UseDefault, TriState.False),
                                   IIf(_TotalIVAPago > 0, FormatNumber(_TipoCambioIVAPago, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), Nothing),
                                   IIf(_TotalISRPago > 0, FormatNumber(_TipoCambioISRPago, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), Nothing),
                                   Nothing,
                                   IIf(_TotalRetPago > 0, FormatNumber(_TotalRetPago, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), Nothing),
                                   IIf(_TotalRetPago > 0, FormatNumber(_TipoCambioRetPago, 2, TriState.UseDefault, TriState.UseDefault, TriState.False), Nothing),
                                   Nothing, Nothing, Nothing, Nothing, Nothing)

            End With

            ' File handling and the CrearFacturaXML call match the other builders; a False result
            ' becomes an exception carrying Error0's message.
            If Not Directory.Exists(PathEmitidas) Then
                Directory.CreateDirectory(PathEmitidas)
            End If
            If File.Exists(ArchivoNombre) Then
                Kill(ArchivoNombre)
            End If

            Dim Error0 As New Exception

            Try
                If ComplementoPagos20.CrearFacturaXML(EstructuraGlobal.PAC.Usuario, EstructuraGlobal.PAC.Contraseña,
                                                     Path.Combine(PathSellosDigitales, EstructuraGlobal.Configuración.FEArchivoKey), EstructuraGlobal.Configuración.FEContraseña,
                                                     Path.Combine(PathSellosDigitales, EstructuraGlobal.Configuración.FEArchivoCer),
                                                     NOBAN, PathEmitidas, ArchivoNombre, PathXslt, Error0) Then
                    Archivo = Path.Combine(PathEmitidas, ArchivoNombre)
                Else
                    Throw New Exception(MENSAJE_ERROR_FE_AL_CREAR_XML & Error0.Message)
                End If
            Catch ex As Exception
                Throw ex
            End Try

            Return Archivo
        End Function

        ''' <summary>
        ''' Sends the XML file to the PAC stamping service with the configured user, password and
        ''' demonstration flag. On success the file is overwritten with the stamped XML from the
        ''' result, so the path afterwards points at the stamped version. On failure the file is
        ''' left as it was, and the caller checks OperaciónCorrecta.
        ''' </summary>
        Public Shared Function TimbrarXML(ByRef Archivo As String) As Core.FElectrónica.Zaltafen.Timbrado.TimbrarResult
            Dim Resultado As Core.FElectrónica.Zaltafen.Timbrado.TimbrarResult = Core.FElectrónica.Zaltafen.Timbrado.Timbrar(EstructuraGlobal.PAC.Usuario, EstructuraGlobal.PAC.Contraseña, Archivo, EstructuraGlobal.Licencia.EsDemostrativo)
            If Resultado.OperaciónCorrecta Then
                File.WriteAllText(Archivo, Resultado.XML)
            End If
            Return Resultado
        End Function

        ''' <summary>
        ''' Reads the next folio for the working branch, the sales module and the given movement
        ''' type. Any database or other error is ignored, and the result falls back to
        ''' FOLIO_INICIAL, in upper case either way.
        ''' </summary>
        Public Shared Function GetSiguienteCódigo(ByVal Tipo As Integer) As String
            Dim Siguiente As String = FOLIO_INICIAL

            ' Comunes.Folios.Registro is a different class from this one; the local name only
            ' shadows the class name inside this method.
            Dim Registro As New Comunes.Folios.Registro
            Try
                With Registro
                    ' Only the branch code is escaped; the module and type are built from values,
                    ' not user text. NúmeroRegistros = 1 reads a single folio row.
                    .FillRecord(New Core.Database.Parámetros With {.Where = FOLIOS_WHERE_SUCURSAL_1 & MySqlHelper.EscapeString(EstructuraGlobal.SucursalDeTrabajo.Código) & FOLIOS_WHERE_MÓDULO_1 & MóduloVentas & FOLIOS_WHERE_MOVIMIENTO_1 & Tipo, .NúmeroRegistros = 1})
                    ' An empty counter value keeps FOLIO_INICIAL, so a movement type without a
                    ' folio row starts from the initial folio.
                    If Not Registro.Siguiente = NOBAN Then
                        Siguiente = Registro.Siguiente
                    End If
                End With
            Catch MyEx As MySqlException
            Catch ex As Exception
            End Try

            Return Siguiente.ToUpper()
        End Function

        ''' <summary>
        ''' Lowest tax amount compatible with a base rounded to two decimals: the true base could be
        ''' up to half a cent lower. Base 100 at 0.16 gives 99.995 × 0.16 = 15.9992.
        ''' </summary>
        Public Shared Function GetImporteLímiteInferior(ByVal Base As [Double], ByVal TasaOCuota As [Double]) As [Double]
            Return (Base - 0.005) * TasaOCuota
        End Function

        ''' <summary>
        ''' Highest compatible amount: half a cent above the base, minus 1e-12 so the upper edge
        ''' stays exclusive. Base 100 at 0.16 gives about 16.0008; together with the lower bound it
        ''' forms the tolerance window around 16.00.
        ''' </summary>
        Public Shared Function GetImporteLímiteSuperior(ByVal Base As [Double], ByVal TasaOCuota As [Double]) As [Double]
            Return (Base + 0.005 - 0.000000000001) * TasaOCuota
        End Function

        ''' <summary>
        ''' Sums the TOTAL column of the documents that match the given branch, type and referenced
        ''' folio for one form of payment. The form is selected by a form-specific clause, and
        ''' unsupported forms return 0 without a query.
        ''' </summary>
        Public Shared Function GetVentasTotalForFormaDePago(ByVal Sucursal As String, ByVal Tipo As Integer, ByVal Folio As String, ByVal FormaDePago As String) As [Double]
            Dim Importe As [Double] = 0.0

            FormaDePago = FormaDePago.ToUpper().Trim()

            ' The form is upper-cased and trimmed first, so " efectivo " matches
            ' FORMA_DE_PAGO_EFECTIVO when that constant is upper case. Any other value returns 0.0
            ' at once.
            If Not (FormaDePago = FORMA_DE_PAGO_EFECTIVO OrElse FormaDePago = FORMA_DE_PAGO_TARJETA OrElse FormaDePago = FORMA_DE_PAGO_TD OrElse FormaDePago = FORMA_DE_PAGO_TRANSFERENCIA) Then
                Return Importe
            End If

            ' The statement is assembled from fixed fragments; only Sucursal and Folio come from
            ' callers, and both go through MySqlHelper.EscapeString before concatenation.
            Dim Sentencia As String = SENTENCIA_SELECT
            Select Case FormaDePago
                Case FORMA_DE_PAGO_EFECTIVO
                    Sentencia &= WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_EFECTIVO
                Case FORMA_DE_PAGO_TARJETA
                    Sentencia &= WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_TARJETA
                Case FORMA_DE_PAGO_TD
                    Sentencia &= WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_TD
                Case FORMA_DE_PAGO_TRANSFERENCIA
                    Sentencia &= WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_TRANSFERENCIA
            End Select
            Sentencia &= JOIN_COBRANZAS_A_DOCUMENTOS & MySqlHelper.EscapeString(Sucursal) & WHERE_MÓDULO & "5" & WHERE_AND & PREFIJO_MÓDULO_VENTAS & CAMPO_MOVIMIENTO_TIPO & IGUAL & Tipo & WHERE_AND & PREFIJO_MÓDULO_VENTAS & CAMPO_MOVIMIENTO_REFERENCIA_FOLIO & IGUAL & MySqlHelper.EscapeString(Folio) & COMILLA_SIMPLE

            ' Each call opens its own connection, separate from any transaction a caller holds, so
            ' the sum sees only committed rows.
            Dim MySqlConexión1 As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión1)
            Dim Lector As MySqlDataReader = Nothing

            Try
                MySqlConexión1.Open()
                Lector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Every matching row adds to the result, so several payments against the same
                ' folio sum up; no rows leave 0.0.
                While Lector.Read
                    Importe += Lector.Item(DocumentosTextos.TOTAL)
                End While
            Catch MyEx As MySqlException
                Throw MyEx
            Catch ex As Exception
                Throw ex
            Finally
                If Lector IsNot Nothing Then
                    Lector.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión1 IsNot Nothing Then MySqlConexión1.Dispose()
            End Try

            Return Importe
        End Function

        ''' <summary>
        ''' Adds one named parameter per persisted column of the document. Sufijo lets the same
        ''' command carry two copies of the record, as PreCancelRecord does with the original values
        ''' under SUFIJO_ORIGINAL and the current values without a suffix.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, ByVal Optional Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(CAMPO_SUCURSAL & Sufijo, .Sucursal.Código)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_TIPO & Sufijo, .Tipo.Código)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_FOLIO & Sufijo, .Folio)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_CLIENTE & Sufijo, .Cliente.Código)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_FECHA & Sufijo, .Fecha.ToString(FORMATO_FECHA_CONTROL))
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_ESTATUS & Sufijo, .Estatus)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_SUBTOTAL & Sufijo, .SubTotal)
                MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_DESCUENTO & Sufijo, .Descuento)
                MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_IMPUESTO & Sufijo, .Impuesto)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_TOTAL & Sufijo, .Total)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_SALDO & Sufijo, .Saldo)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_REFERENCIA_MÓDULO & Sufijo, .ReferenciaMódulo)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_REFERENCIA_TIPO & Sufijo, .ReferenciaTipo)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_REFERENCIA_FOLIO & Sufijo, .ReferenciaFolio)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_REFERENCIA_ESPECIAL & Sufijo, .ReferenciaEspecial)
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_FECHA_DE_VENCIMIENTO & Sufijo, .FechaDeVencimiento.ToString(FORMATO_FECHA_CONTROL))
                MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_FECHA_DE_CANCELACIÓN & Sufijo, .FechaDeCancelación.ToString(FORMATO_FECHA_CONTROL))
                ' A missing catalog object or one whose code equals NOBAN is sent as Nothing
                ' instead of an empty code. The same rule applies to forma de pago, uso del CFDI
                ' and vendedor below.
                If .MétodoDePago Is Nothing OrElse .MétodoDePago.Código = NOBAN Then
                    MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_MÉTODO_DE_PAGO & Sufijo, Nothing)
                Else
                    MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_MÉTODO_DE_PAGO & Sufijo, .MétodoDePago.Código)
                End If
                If .FormaDePago Is Nothing OrElse .FormaDePago.Código = NOBAN Then
                    MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_FORMA_DE_PAGO & Sufijo, Nothing)
                Else
                    MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_FORMA_DE_PAGO & Sufijo, .FormaDePago.Código)
                End If
                If .UsoDelCFDI Is Nothing OrElse .UsoDelCFDI.Código = NOBAN Then
                    MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_USO_DE_CFDI & Sufijo, Nothing)
                Else
                    MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_USO_DE_CFDI & Sufijo, .UsoDelCFDI.Código)
                End If
                MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_FECHA_DE_PAGO & Sufijo, .FechaDePago.ToString(FORMATO_FECHA_CONTROL))
                If .Vendedor Is Nothing OrElse .Vendedor.Código = NOBAN Then
                    MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_VENDEDOR & Sufijo, Nothing)
                Else
                    MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_VENDEDOR & Sufijo, .Vendedor.Código)
                End If
                MySqlComando.Parameters.AddWithValue(CAMPO_PAGO_EFECTIVO & Sufijo, .PagoEfectivo)
                MySqlComando.Parameters.AddWithValue(CAMPO_PAGO_TARJETA & Sufijo, .PagoTarjeta)
                MySqlComando.Parameters.AddWithValue(CAMPO_PAGO_TRANSFERENCIA & Sufijo, .PagoTransferencia)
                MySqlComando.Parameters.AddWithValue(CAMPO_PAGO_DÉBITO & Sufijo, .PagoDébito)
                MySqlComando.Parameters.AddWithValue(CAMPO_PAGO_CAMBIO & Sufijo, .PagoCambio)
                MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_ISR_RETENIDO & Sufijo, .ISRRetenido)
                MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_IVA_RETENIDO & Sufijo, .IVARetenido)
                MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_UUID_SUSTITUCIÓN & Sufijo, .UUIDSustitución)
                MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_UUID_CANCELACIÓN & Sufijo, .UUIDCancelación)
                MySqlComando.Parameters.AddWithValue(CAMPO_VENTAS_CAJA & Sufijo, .Caja)
                ' The cost parameter name is built from PREFIJO_MÓDULO_VENTAS plus a literal, not
                ' from a CAMPO_ constant, so renaming the column means editing this string.
                MySqlComando.Parameters.AddWithValue(PREFIJO_MÓDULO_VENTAS & "costo" & Sufijo, .Costo)
            End With
        End Sub

        ''' <summary>
        ''' The default field list matches the vdoc_ columns that FillRecordFromDataReader reads.
        ''' The statement is limited to the working branch and the sales module, then completed by
        ''' Funciones.GetSentenciaSelect with the optional filters.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(ByVal Optional ListaCampos As String = "vdoc_suc,vdoc_tip,vdoc_fol,vdoc_cli,vdoc_fch,vdoc_sta,vdoc_sub,vdoc_dsc,vdoc_imp,vdoc_tot,vdoc_sal,vdoc_ref_mod,vdoc_ref_tip,vdoc_ref_fol,vdoc_ref_esp,vdoc_fch_ven,vdoc_fch_can,vdoc_met_pag,vdoc_for_pag,vdoc_uso_cfd,vdoc_fch_pag,vdoc_ven,vdoc_pag_efe,vdoc_pag_tar,vdoc_pag_tb,vdoc_pag_td,vdoc_pag_cam,vdoc_isr_ret,vdoc_iva_ret,vdoc_uuid_sus,vdoc_uuid_can,vdoc_caj,vdoc_cos", ByVal Optional Parámetros As Parámetros = Nothing) As String
            Return Funciones.GetSentenciaSelect(SENTENCIA_SELECT & ListaCampos & JOIN_MOVIMIENTOS & MySqlHelper.EscapeString(EstructuraGlobal.SucursalDeTrabajo.Código) & WHERE_COMPAÑÍA_CODIGO & MóduloVentas & WHERE_MÓDULO_CIERRE, Parámetros, ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Field aliases here match the Campo names used by GetColumnasForFindRecord, so the search
        ''' grid shows these six columns.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForFindRecord(ByVal Optional ListaCamposForFindRecord As String = "vdoc_fol AS Folio,vdoc_fch AS Fecha,vcm_abr AS Tipo,vdoc_sta AS Estatus,vcli_nom_fis AS Cliente,vdoc_tot AS Total", ByVal Optional Parámetros As Parámetros = Nothing) As String
            Return Funciones.GetSentenciaSelect(SENTENCIA_SELECT & ListaCamposForFindRecord & JOIN_MOVIMIENTOS_WHERE_COMPAÑÍA_CÓDIGO, Parámetros, ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' When SaldoDeLaSucursalDeTrabajo is True, a balance column for the working branch is
        ''' added; otherwise NOBAN is inserted at that spot and the rest of the report fields stay
        ''' in place.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing, Optional ByVal SaldoDeLaSucursalDeTrabajo As Boolean = True) As String
            Return Funciones.GetSentenciaSelect(SENTENCIA_SELECT & REPORTES_TABLA_SUCURSAL & PUNTO & CAMPO_SUCURSAL_NOMBRE & CAMPO_SEPARADOR &
                                                IIf(SaldoDeLaSucursalDeTrabajo, REPORTES_SALDO_SUCURSAL & MySqlHelper.EscapeString(EstructuraGlobal.SucursalDeTrabajo.Código) & REPORTES_SALDO_CIERRE, NOBAN) &
                                                CAMPO_SEPARADOR & REPORTES_SENTENCIA_01 & REPORTES_SENTENCIA_02 &
                                                CAMPO_SEPARADOR & REPORTES_SENTENCIA_03 & REPORTES_SENTENCIA_04 &
                                                CAMPO_SEPARADOR & REPORTES_SENTENCIA_05 & REPORTES_SENTENCIA_06 &
                                                CAMPO_SEPARADOR & REPORTES_SENTENCIA_07 & REPORTES_SENTENCIA_08 &
                                                CAMPO_SEPARADOR & REPORTES_SENTENCIA_09 & REPORTES_SENTENCIA_10 &
                                                CAMPO_SEPARADOR & REPORTES_SENTENCIA_11 & REPORTES_SENTENCIA_12 &
                                                CAMPO_SEPARADOR & REPORTES_SENTENCIA_13 & REPORTES_SENTENCIA_14, Parámetros, ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Lists the active payments of one branch on one calendar day, from 00:00:00 to 23:59:59.
        ''' They are ordered by date, folio, referenced type, referenced folio and instalment
        ''' number, for a cash cut.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForCobranzaCorte(ByVal Sucursal As String, ByVal Fecha As Date, ByVal Caja As String) As String
            Dim Parámetros As New Parámetros With {
                .Where = WHERE_COMPAÑIA_SUCURSAL & MySqlHelper.EscapeString(Sucursal) & WHERE_AND & CAMPO_MOVIMIENTO_TIPO & IGUAL & CStr(Constantes.TipoPago) & WHERE_AND & CAMPO_MOVIMIENTO_ESTATUS & IGUAL & ESTATUS_ACTIVO & WHERE_AND & PREFIJO_MÓDULO_VENTAS & CAMPO_MOVIMIENTO_FECHA & BETWEEN & FormatF(Fecha) & " 00:00:00" &
                      WHERE_AND & PREFIJO_MÓDULO_VENTAS & CAMPO_MOVIMIENTO_FECHA & MENOR_O_IGUAL_QUE & FormatF(Fecha) & " 23:59:59" & WHERE_AND_ENTIDAD,
                .OrderBy = CAMPO_MOVIMIENTO_FECHA & COMA & VISTA_DOCUMENTOS_FOLIO_LETRAS_NUMERICOS & COMA & VISTA_DOCUMENTOS_CAMPO_REFERENCIA_TIPO & COMA & VISTA_DOCUMENTOS_CAMPO_REFERENCIA_FOLIO & COMA & VISTA_DOCUMENTOS_CAMPO_NUMERO_PARCIALIDAD
            }
            ' A caja filter is added only when Caja differs from NOBAN, so the default call covers
            ' every register of the branch.
            If Not Caja = NOBAN Then
                Parámetros.Where &= WHERE_AND & CAMPO_VENTAS_CAJA & IGUAL & MySqlHelper.EscapeString(Caja) & COMILLA_SIMPLE
            End If
            ' The entity-name alias in the shared view field list is replaced with the customer
            ' alias before the select is built.
            Dim Sentencia As String = SENTENCIA_SELECT & FE_VISTA_DOCUMENTOS_CAMPOS_LISTA.Replace(FE_VISTA_DOCUMENTOS_ALIAS_CAMPO_ENTIDAD_NOMBRE, CLIENTE_ALIAS_CAMPO) & FE_VISTA_DOCUMENTOS_FROM

            Return Funciones.GetSentenciaSelect(Sentencia, Parámetros)
        End Function

        Public Shared Function GetSentenciaInsert() As String
            Return SENTENCIA_INSERT
        End Function

        Public Shared Function GetSentenciaDelete() As String
            Return SENTENCIA_DELETE
        End Function

        Public Shared Function GetSentenciaUpdateSaldo() As String
            Return SENTENCIA_UPDATE_SALDO
        End Function

        ''' <summary>
        ''' The cancel statement is the status update with EstatusCancelado put in, followed by the
        ''' cancel WHERE clause; CancelDocument supplies its parameters through AddParámetros.
        ''' </summary>
        Public Shared Function GetSentenciaCancel() As String
            Return SENTENCIA_UPDATE_ESTATUS & EstatusCancelado & SENTENCIA_CANCEL_WHERE
        End Function

        ''' <summary>
        ''' Writes a new document inside the caller's transaction: header, rows, customer balance,
        ''' folio counter, referenced document status, inventory and bank documents, and
        ''' applications with their effect on each applied document's balance. Every statement runs
        ''' on MySqlComando, so a later failure lets the caller roll back all of them. Returns the
        ''' header insert's affected-row count.
        ''' </summary>
        Public Shared Function CreateDocument(ByVal MySqlComando As MySqlCommand, ByRef Objeto As Registro, Optional ByVal CuentaBancaria As String = "", Optional ByVal NúmerosDeSerie As List(Of Global.ZenriTor.JALRINIX.Módulos.Inventarios.ListadoDeSeries) = Nothing) As Integer
            Dim Registros As Integer = 0
            Dim Sentencia As String = NOBAN

            Try
                Dim FolioSiguiente As Comunes.Folios.Registro
                With Objeto
                    ' Invoice Total is recomputed from two-decimal roundings before anything is
                    ' written: 1000 − 0 + 160 − 100 − 106.67 = 953.33 when ISR 100 and IVA
                    ' 106.6667 are retained.
                    If .Tipo.Código = Constantes.TipoFactura Then
                        Dim _TotalISR As [Double] = 0.0
                        Dim _TotalIVA As [Double] = 0.0
                        For Each renglón In Objeto.Renglones
                            _TotalISR += FormatNumber(renglón.ISRRetenido, 4, TriState.UseDefault, TriState.UseDefault, TriState.False)
                            _TotalIVA += FormatNumber(renglón.IVARetenido, 4, TriState.UseDefault, TriState.UseDefault, TriState.False)
                        Next
                        ' The retentions are summed from the rows at four decimals and rounded to
                        ' two only in the final expression, so the stored header total matches the
                        ' rounded tax lines.
                        .Total = FormatNumber(FormatNumber(.SubTotal, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) -
                                              FormatNumber(.Descuento, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) +
                                              FormatNumber(.Impuesto, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) -
                                              FormatNumber(_TotalISR, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) -
                                              FormatNumber(_TotalIVA, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), 2, TriState.UseDefault, TriState.UseDefault, TriState.False)
                        ' A nonzero balance is reset to the recomputed Total. A balance of zero
                        ' stays zero, so a document marked as already settled remains settled.
                        If Not .Saldo = 0 Then
                            .Saldo = .Total
                        End If
                    End If

                    Dim SiguienteCódigo As String = NOBAN
                    ' The folio counter wins over the folio typed on the document whenever it
                    ' returns a different non-empty value, so two users saving at once do not keep
                    ' the same displayed folio.
                    SiguienteCódigo = GetSiguienteCódigo(.Tipo.Código)
                    If SiguienteCódigo.Length > 0 AndAlso Not SiguienteCódigo = .Folio Then
                        .Folio = SiguienteCódigo
                    End If

                    ' Parameters are cleared before each statement, because the command is reused
                    ' for header, rows, balances and folios, and a leftover parameter with the
                    ' same name would clash.
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Objeto, NOBAN)
                    Sentencia = GetSentenciaInsert()
                    MySqlComando.CommandText = Sentencia
                    Registros = MySqlComando.ExecuteNonQuery()

                    ' Each row receives the final folio before insertion, so rows always match the
                    ' header even when the folio counter changed it above.
                    If .Renglones IsNot Nothing AndAlso .Renglones.Count > 0 Then
                        For Each renglón In .Renglones
                            renglón.Folio = .Folio
                            MySqlComando.Parameters.Clear()
                            Ventas.Documentos.Renglones.Registro.AddParámetros(MySqlComando, renglón, NOBAN)
                            Sentencia = Ventas.Documentos.Renglones.Registro.GetSentenciaInsert()
                            MySqlComando.CommandText = Sentencia
                            MySqlComando.ExecuteNonQuery()
                        Next
                        ' The header parameters are added again after the row inserts, because the
                        ' balance update below sets values on CAMPO_SUCURSAL and others by name.
                        MySqlComando.Parameters.Clear()
                        AddParámetros(MySqlComando, Objeto, NOBAN)
                    End If
                    ' The balance code below sets parameters by name on the header's parameters,
                    ' plus CAMPO_SALDO_IMPORTE, added here with 0.
                    MySqlComando.Parameters.AddWithValue(CAMPO_SALDO_IMPORTE, 0D)

                    ' Customer balance changes only for types 3 and up, and only when the document
                    ' does not come from the sales module and its ReferenciaTipo is not 3.
                    ' Tipo.Tipo decides the sign: SumarAlSaldo adds, DescontarDelSaldo subtracts.
                    If Not .ReferenciaMódulo = MóduloVentas AndAlso Not .ReferenciaTipo = 3 AndAlso .Tipo.Código >= 3 Then
                        If .Tipo.Código = Constantes.TipoPago Then
                            For Each aplicación In .Aplicaciones
                                ' An application without a referenced branch takes its own branch,
                                ' so the balance update targets a concrete branch.
                                If aplicación.ReferenciaSucursal = NOBAN Then
                                    aplicación.ReferenciaSucursal = aplicación.Sucursal
                                End If
                                ' The header's branch parameter is pointed at the applied
                                ' document's branch. Each application can therefore change the
                                ' customer's balance in a different branch.
                                MySqlComando.Parameters(CAMPO_SUCURSAL).Value = aplicación.ReferenciaSucursal
                                Select Case Objeto.Tipo.Tipo
                                    Case TipoMovimientosEnum.SumarAlSaldo
                                        MySqlComando.Parameters(CAMPO_SALDO_IMPORTE).Value = aplicación.Importe
                                    Case TipoMovimientosEnum.DescontarDelSaldo
                                        MySqlComando.Parameters(CAMPO_SALDO_IMPORTE).Value = -aplicación.Importe
                                End Select
                                Sentencia = Ventas.Saldos.Registro.GetSentenciaUpdateSaldo()
                                MySqlComando.CommandText = Sentencia
                                ' If the update does not hit exactly one row, a balance row for
                                ' that branch and customer is inserted with the signed amount. A
                                ' payment of 580 under DescontarDelSaldo creates a balance of
                                ' −580.
                                If Not MySqlComando.ExecuteNonQuery() = 1 Then
                                    Dim NuevoSaldo As New Ventas.Saldos.Registro With {.Sucursal = aplicación.ReferenciaSucursal,
                                                                                        .Cliente = Objeto.Cliente.Código,
                                                                                        .Saldo = IIf(Objeto.Tipo.Tipo = TipoMovimientosEnum.SumarAlSaldo, aplicación.Importe, -aplicación.Importe)}
                                    MySqlComando.Parameters.Clear()
                                    Ventas.Saldos.Registro.AddParámetros(MySqlComando, NuevoSaldo, NOBAN)
                                    Sentencia = Ventas.Saldos.Registro.GetSentenciaInsert()
                                    MySqlComando.CommandText = Sentencia
                                    MySqlComando.ExecuteNonQuery()
                                    ' The insert cleared the command's parameters, so header
                                    ' parameters and CAMPO_SALDO_IMPORTE are added back; otherwise
                                    ' the next application's lookup by name would fail.
                                    MySqlComando.Parameters.Clear() : AddParámetros(MySqlComando, Objeto, NOBAN) : MySqlComando.Parameters.AddWithValue(CAMPO_SALDO_IMPORTE, 0D)
                                End If
                            Next
                            ' The branch parameter goes back to the document's own branch after
                            ' the loop, leaving the header parameters as they were.
                            MySqlComando.Parameters(CAMPO_SUCURSAL).Value = Objeto.Sucursal.Código
                        Else
                            ' Documents other than payments move the customer balance by their
                            ' whole Total, signed by Tipo.Tipo. A missing balance row is created
                            ' the same way as for payments.
                            Select Case Objeto.Tipo.Tipo
                                Case TipoMovimientosEnum.SumarAlSaldo
                                    MySqlComando.Parameters(CAMPO_SALDO_IMPORTE).Value = .Total
                                Case TipoMovimientosEnum.DescontarDelSaldo
                                    MySqlComando.Parameters(CAMPO_SALDO_IMPORTE).Value = -.Total
                            End Select
                            Sentencia = Ventas.Saldos.Registro.GetSentenciaUpdateSaldo()
                            MySqlComando.CommandText = Sentencia
                            If Not MySqlComando.ExecuteNonQuery() = 1 Then
                                Dim NuevoSaldo As New Ventas.Saldos.Registro With {.Sucursal = Objeto.Sucursal.Código,
                                                                                    .Cliente = Objeto.Cliente.Código,
                                                                                    .Saldo = IIf(Objeto.Tipo.Tipo = TipoMovimientosEnum.SumarAlSaldo, Objeto.Total, -Objeto.Total)}
                                MySqlComando.Parameters.Clear()
                                Ventas.Saldos.Registro.AddParámetros(MySqlComando, NuevoSaldo, NOBAN)
                                Sentencia = Ventas.Saldos.Registro.GetSentenciaInsert()
                                MySqlComando.CommandText = Sentencia
                                MySqlComando.ExecuteNonQuery()
                            End If
                        End If
                    End If
                End With

                ' The counter stores the folio after the one just used, from
                ' Core.Funciones.Folios.GetSiguienteFolio. Update is tried first and an insert
                ' follows when no row matched, which also covers the first document of a type in a
                ' branch.
                FolioSiguiente = New Comunes.Folios.Registro With {.Sucursal = Objeto.Sucursal.Código,
                                                                   .Módulo = MóduloVentas,
                                                                   .Movimiento = CShort(Objeto.Tipo.Código),
                                                                   .Siguiente = Core.Funciones.Folios.GetSiguienteFolio(Objeto.Folio, True)}
                MySqlComando.Parameters.Clear()
                Comunes.Folios.Registro.AddParámetros(MySqlComando, FolioSiguiente, NOBAN)
                Sentencia = Comunes.Folios.Registro.GetSentenciaUpdate()
                MySqlComando.CommandText = Sentencia
                If Not MySqlComando.ExecuteNonQuery() = 1 Then
                    Sentencia = Comunes.Folios.Registro.GetSentenciaInsert()
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.ExecuteNonQuery()
                End If

                ' When this document was created from another sales document (ReferenciaTipo
                ' nonzero), that source gets a new status: type 4 sets EstatusFacturado, 3
                ' EstatusRemisionado, 1 EstatusPedido. Any other type leaves the source untouched.
                If Objeto.Tipo.Código <= 4 AndAlso Objeto.ReferenciaMódulo = MóduloVentas AndAlso Not Objeto.ReferenciaTipo = 0 Then
                    Dim NuevoEstatus As String = NOBAN
                    Select Case Objeto.Tipo.Código
                        Case 4
                            NuevoEstatus = EstatusFacturado
                        Case 3
                            NuevoEstatus = EstatusRemisionado
                        Case 1
                            NuevoEstatus = EstatusPedido
                    End Select
                    If Not NuevoEstatus = NOBAN Then
                        Sentencia = SENTENCIA_UPDATE_ESTATUS & NuevoEstatus & UPDATE_ESTATUS_WHERE_SUCURSAL & MySqlHelper.EscapeString(Objeto.Sucursal.Código) & UPDATE_ESTATUS_WHERE_TIPO & CInt(Objeto.ReferenciaTipo) & UPDATE_ESTATUS_WHERE_FOLIO & MySqlHelper.EscapeString(Objeto.ReferenciaFolio) & UPDATE_ESTATUS_CIERRE
                        MySqlComando.CommandText = Sentencia
                        MySqlComando.ExecuteNonQuery()
                    End If
                End If

                ' Remisiones and invoices not derived from another sales document of type 3 create
                ' an inventory exit, so goods leave stock once, when the first stock-moving
                ' document is saved.
                If Not Objeto.ReferenciaMódulo = MóduloVentas AndAlso Not Objeto.ReferenciaTipo = 3 Then
                    If Objeto.Tipo.Código = Constantes.TipoRemisión OrElse Objeto.Tipo.Código = Constantes.TipoFactura Then
                        Dim DocumentoInventario As New Inventarios.Documentos.Registro
                        ' ImporteTotal accumulates cost, not sale price. Each line adds quantity ×
                        ' (cost / conversion factor), and the total becomes the inventory
                        ' document's Importe.
                        Dim ImporteTotal As Decimal = Nothing
                        With DocumentoInventario
                            Objeto.Sucursal.Clonar(.Sucursal)
                            .Tipo.FillRecord(New Core.Database.Parámetros With {.Where = INVENTARIOS_WHERE_MOVIMIENTO & CStr(Inventarios.Documentos.Constantes.TipoVenta)})
                            .Folio = FOLIO_INICIAL
                            .Fecha = Objeto.Fecha
                            .Estatus = EstatusActivo
                            ' The concept joins the customer name, type abbreviation and folio,
                            ' cut to 100 characters and then trimmed.
                            .Concepto = Left(Objeto.Cliente.NombreFiscal & INVENTARIOS_CONCEPTO_SEPARADOR_1 & Objeto.Tipo.Abreviatura & INVENTARIOS_CONCEPTO_SEPARADOR_2 & Objeto.Folio, 100).Trim()
                            .Importe = 0
                            .ReferenciaMódulo = MóduloVentas
                            .ReferenciaFolio = Objeto.Folio
                            .ReferenciaTipo = CShort(Objeto.Tipo.Código)
                            .ReferenciaEspecial = Objeto.Cliente.Código
                            Dim NúmeroDeRenglón As Integer = 0
                            With .Renglones
                                For Each renglón In Objeto.Renglones
                                    Dim Artículo As New Inventarios.Artículos.Registro
                                    ' The article is reloaded from the database for each row, so
                                    ' stock control, kit status, unit, factor and cost come from
                                    ' the current catalog, not from the row.
                                    Artículo.FillRecord(New Core.Database.Parámetros With {.Where = ARTÍCULOS_WHERE_CÓDIGO & MySqlHelper.EscapeString(renglón.Artículo.Código) & COMILLA_SIMPLE}, 1)
                                    Dim RenglónInventario As Inventarios.Documentos.Renglones.Registro
                                    ' Articles with stock control add one line at their own cost.
                                    ' Example: quantity 3, cost 12, factor 1 gives unit 12 and
                                    ' total 36.
                                    If Artículo.ControlDeExistencias Then
                                        NúmeroDeRenglón += 1
                                        RenglónInventario = New Inventarios.Documentos.Renglones.Registro
                                        RenglónInventario.Sucursal = Objeto.Sucursal.Código
                                        RenglónInventario.Tipo = CShort(DocumentoInventario.Tipo.Código)
                                        RenglónInventario.Folio = DocumentoInventario.Folio
                                        RenglónInventario.Renglón = NúmeroDeRenglón
                                        RenglónInventario.Cantidad = renglón.Cantidad
                                        RenglónInventario.Unidad = Artículo.UnidadDeVenta
                                        RenglónInventario.FactorDeConversión = Artículo.FactorDeConversión
                                        RenglónInventario.Artículo = Artículo.Código
                                        RenglónInventario.Descripción = Artículo.Nombre
                                        RenglónInventario.ImporteUnitario = Artículo.Costo / Artículo.FactorDeConversión
                                        RenglónInventario.ImporteTotal = RenglónInventario.Cantidad * RenglónInventario.ImporteUnitario
                                        .Add(RenglónInventario)
                                        ImporteTotal += renglón.Cantidad * (Artículo.Costo / Artículo.FactorDeConversión)
                                    ElseIf Artículo.EsKit Then
                                        Dim Componentes As New Inventarios.Kits.Colección
                                        Componentes.FillRecords(New Core.Database.Parámetros With {.Where = KITS_WHERE_ARTÍCULO & MySqlHelper.EscapeString(renglón.Artículo.Código) & COMILLA_SIMPLE, .OrderBy = KITS_ORDER_BY})
                                        For Each kit In Componentes
                                            Dim Componente As New Inventarios.Artículos.Registro
                                            Componente.FillRecord(New Core.Database.Parámetros With {.Where = ARTÍCULOS_WHERE_CÓDIGO & MySqlHelper.EscapeString(kit.Componente.Código) & COMILLA_SIMPLE}, 1)
                                            NúmeroDeRenglón += 1
                                            RenglónInventario = New Inventarios.Documentos.Renglones.Registro
                                            RenglónInventario.Sucursal = Objeto.Sucursal.Código
                                            RenglónInventario.Tipo = CShort(DocumentoInventario.Tipo.Código)
                                            RenglónInventario.Folio = DocumentoInventario.Folio
                                            RenglónInventario.Renglón = NúmeroDeRenglón
                                            RenglónInventario.Cantidad = renglón.Cantidad * kit.Cantidad
                                            RenglónInventario.Unidad = Componente.UnidadDeVenta
                                            RenglónInventario.FactorDeConversión = Componente.FactorDeConversión
                                            RenglónInventario.Artículo = Componente.Código
                                            RenglónInventario.Descripción = Componente.Nombre
                                            RenglónInventario.ImporteUnitario = Componente.Costo / Componente.FactorDeConversión
                                            RenglónInventario.ImporteTotal = RenglónInventario.Cantidad * RenglónInventario.ImporteUnitario
                                            .Add(RenglónInventario)
                                            ImporteTotal += renglón.Cantidad * kit.Cantidad * (Componente.Costo / Componente.FactorDeConversión)
                                        Next
                                    End If
                                Next
                            End With
                            .Importe = ImporteTotal
                        End With
                        ' The inventory document is written only when at least one line was
                        ' produced, so a sale of services alone leaves inventory untouched.
                        If DocumentoInventario.Renglones.Count > 0 Then
                            Inventarios.Documentos.Registro.CreateDocument(MySqlComando, DocumentoInventario, Nothing, NúmerosDeSerie)
                        End If
                    End If
                End If

                ' A payment with a bank account also creates a bank income document for the
                ' payment Total, referenced back to this folio and customer so CancelDocument can
                ' find it.
                If Objeto.Tipo.Código = Constantes.TipoPago AndAlso Not CuentaBancaria = NOBAN Then
                    Dim DocumentoBanco As New Bancos.Documentos.Registro
                    With DocumentoBanco
                        .Tipo.FillRecord(New Core.Database.Parámetros With {.Where = BANCOS_WHERE_MOVIMIENTO_COBRANZA})
                        .Folio = FOLIO_INICIAL
                        .Cuenta.Código = CuentaBancaria
                        .Fecha = Objeto.Fecha
                        .Estatus = EstatusActivo
                        .Concepto = Left(BANCOS_CONCEPTO_COBRANZA & Objeto.Tipo.Abreviatura & BANCOS_CONCEPTO_SEPARADOR & Objeto.Folio & SEPARADOR_MENSAJE & Objeto.Cliente.NombreFiscal, 100).Trim()
                        .Beneficiario = NOBAN
                        .Rubro = Nothing
                        .Importe = Objeto.Total
                        .ReferenciaMódulo = MóduloVentas
                        .ReferenciaTipo = CShort(Objeto.Tipo.Código)
                        .ReferenciaFolio = Objeto.Folio
                        .ReferenciaEspecial = Objeto.Cliente.Código
                    End With
                    Bancos.Documentos.Registro.CreateDocument(MySqlComando, DocumentoBanco)
                End If

                ' Each application is stored with this document's folio and type. Then the applied
                ' document's own balance goes down by the amount: an invoice with balance 1160
                ' paid 580 is left at 580.
                If Objeto.Aplicaciones IsNot Nothing Then
                    For Each aplicación In Objeto.Aplicaciones
                        MySqlComando.Parameters.Clear()
                        aplicación.Folio = Objeto.Folio
                        aplicación.Tipo = CShort(Objeto.Tipo.Código)
                        Ventas.Aplicaciones.Registro.AddParámetros(MySqlComando, aplicación, NOBAN)
                        Sentencia = Ventas.Aplicaciones.Registro.GetSentenciaInsert()
                        MySqlComando.CommandText = Sentencia
                        MySqlComando.ExecuteNonQuery()
                        MySqlComando.Parameters.Clear()
                        ' The document-balance statement uses only branch, type, folio, customer
                        ' and the signed amount, so the parameters are rebuilt from scratch
                        ' instead of reusing the header set.
                        MySqlComando.Parameters.AddWithValue(CAMPO_SUCURSAL, aplicación.ReferenciaSucursal)
                        MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_TIPO, aplicación.ReferenciaTipo)
                        MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_FOLIO, aplicación.ReferenciaFolio)
                        MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_CLIENTE, aplicación.ReferenciaCliente)
                        MySqlComando.Parameters.AddWithValue(CAMPO_SALDO_IMPORTE, -aplicación.Importe)
                        Sentencia = GetSentenciaUpdateSaldo()
                        MySqlComando.CommandText = Sentencia
                        MySqlComando.ExecuteNonQuery()
                    Next
                End If
            Catch MyEx As MySqlException
                Throw MyEx
            Catch ex As Exception
                Throw ex
            End Try

            Return Registros
        End Function

        ''' <summary>
        ''' Cancels a document inside the caller's transaction and reverses what CreateDocument did:
        ''' customer balance, source document status, inventory exit, bank document and balances of
        ''' applied documents. Returns the affected-row count of the status update.
        ''' </summary>
        Public Shared Function CancelDocument(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro) As Integer
            Dim Registros As Integer = 0
            Dim Sentencia As String = NOBAN

            Try
                With Objeto
                    ' Cancellation date is set on the record before the parameters are built, so
                    ' the cancel statement stores the current moment.
                    Objeto.FechaDeCancelación = Now
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Objeto, NOBAN)
                    Sentencia = GetSentenciaCancel()
                    MySqlComando.CommandText = Sentencia
                    Registros = MySqlComando.ExecuteNonQuery()

                    ' CAMPO_SALDO_IMPORTE is added to the header parameters, so the balance
                    ' updates below can set it and the branch by name.
                    MySqlComando.Parameters.AddWithValue(CAMPO_SALDO_IMPORTE, 0D)
                    If .Tipo.Código >= 3 Then
                        Dim ActualizaSaldo As Boolean = True
                        ' An invoice created from a sales document of type 3 never changed the
                        ' customer balance in CreateDocument, so its cancellation leaves the
                        ' balance alone.
                        If .Tipo.Código = Constantes.TipoFactura AndAlso .ReferenciaMódulo = MóduloVentas AndAlso .ReferenciaTipo = 3 Then
                            ActualizaSaldo = False
                        End If
                        If ActualizaSaldo Then
                            If .Tipo.Código = Constantes.TipoPago Then
                                For Each aplicación In .Aplicaciones
                                    ' Signs are the reverse of CreateDocument: under SumarAlSaldo
                                    ' each application's amount is now subtracted, under
                                    ' DescontarDelSaldo added back. No insert follows when no
                                    ' balance row is found.
                                    MySqlComando.Parameters(CAMPO_SUCURSAL).Value = aplicación.ReferenciaSucursal
                                    Select Case Objeto.Tipo.Tipo
                                        Case TipoMovimientosEnum.SumarAlSaldo
                                            MySqlComando.Parameters(CAMPO_SALDO_IMPORTE).Value = -aplicación.Importe
                                        Case TipoMovimientosEnum.DescontarDelSaldo
                                            MySqlComando.Parameters(CAMPO_SALDO_IMPORTE).Value = aplicación.Importe
                                    End Select
                                    Sentencia = Ventas.Saldos.Registro.GetSentenciaUpdateSaldo()
                                    MySqlComando.CommandText = Sentencia
                                    MySqlComando.ExecuteNonQuery()
                                Next
                                MySqlComando.Parameters(CAMPO_SUCURSAL).Value = Objeto.Sucursal.Código
                            Else
                                Select Case Objeto.Tipo.Tipo
                                    Case TipoMovimientosEnum.SumarAlSaldo
                                        MySqlComando.Parameters(CAMPO_SALDO_IMPORTE).Value = -.Total
                                    Case TipoMovimientosEnum.DescontarDelSaldo
                                        MySqlComando.Parameters(CAMPO_SALDO_IMPORTE).Value = .Total
                                End Select
                                Sentencia = Ventas.Saldos.Registro.GetSentenciaUpdateSaldo()
                                MySqlComando.CommandText = Sentencia
                                MySqlComando.ExecuteNonQuery()
                            End If
                        End If
                    End If

                    ' When the document came from another sales document, that source goes back to
                    ' ESTATUS_DOCUMENTO_PENDIENTE, whatever status it had before.
                    If Objeto.Tipo.Código <= 4 AndAlso Objeto.ReferenciaMódulo = MóduloVentas AndAlso Not Objeto.ReferenciaTipo = 0 Then
                        Dim NuevoEstatus As String = ESTATUS_DOCUMENTO_PENDIENTE
                        Sentencia = SENTENCIA_UPDATE_ESTATUS & NuevoEstatus & UPDATE_ESTATUS_WHERE_SUCURSAL & MySqlHelper.EscapeString(Objeto.Sucursal.Código) & UPDATE_ESTATUS_WHERE_TIPO & CInt(Objeto.ReferenciaTipo) & UPDATE_ESTATUS_WHERE_FOLIO & MySqlHelper.EscapeString(Objeto.ReferenciaFolio) & UPDATE_ESTATUS_CIERRE
                        MySqlComando.CommandText = Sentencia
                        MySqlComando.ExecuteNonQuery()
                    End If

                    If Not .ReferenciaMódulo = MóduloVentas AndAlso Not .ReferenciaTipo = 3 Then
                        If .Tipo.Código = Constantes.TipoRemisión OrElse .Tipo.Código = Constantes.TipoFactura Then
                            Dim DocumentoInventario As New Inventarios.Documentos.Registro
                            With DocumentoInventario
                                ' The inventory document is found by reference module, type,
                                ' folio, customer and active status, and is cancelled only when
                                ' exactly one matches.
                                If .FillRecord(New Core.Database.Parámetros With {.Where = INVENTARIOS_WHERE_SUCURSAL & MySqlHelper.EscapeString(Objeto.Sucursal.Código) & INVENTARIOS_WHERE_REFERENCIA_MÓDULO & MóduloVentas & INVENTARIOS_WHERE_REFERENCIA_TIPO & Objeto.Tipo.Código & INVENTARIOS_WHERE_REFERENCIA_FOLIO & MySqlHelper.EscapeString(Objeto.Folio) & INVENTARIOS_WHERE_REFERENCIA_ESPECIAL & MySqlHelper.EscapeString(Objeto.Cliente.Código) & INVENTARIOS_WHERE_ESTATUS & EstatusActivo & COMILLA_SIMPLE}) = 1 Then
                                    Inventarios.Documentos.Registro.CancelDocument(MySqlComando, DocumentoInventario)
                                End If
                            End With
                        End If
                    End If

                    If .Tipo.Código = Constantes.TipoPago Then
                        Dim DocumentoBanco As New Bancos.Documentos.Registro
                        With DocumentoBanco
                            ' The bank document of a payment is located and cancelled the same
                            ' way; a payment saved without a bank account finds none and is
                            ' skipped.
                            If .FillRecord(New Core.Database.Parámetros With {.Where = BANCOS_WHERE_REFERENCIA_MÓDULO & MóduloVentas & BANCOS_WHERE_REFERENCIA_TIPO & Objeto.Tipo.Código & BANCOS_WHERE_REFERENCIA_FOLIO & MySqlHelper.EscapeString(Objeto.Folio) & BANCOS_WHERE_REFERENCIA_ESPECIAL & MySqlHelper.EscapeString(Objeto.Cliente.Código) & BANCOS_WHERE_ESTATUS & EstatusActivo & COMILLA_SIMPLE}) = 1 Then
                                Bancos.Documentos.Registro.CancelDocument(MySqlComando, DocumentoBanco)
                            End If
                        End With
                    End If

                    Dim AplicacionesDocumento As New Ventas.Aplicaciones.Colección
                    With AplicacionesDocumento
                        ' Applications are read back from the database, not taken from the
                        ' in-memory record. A count of zero sets the collection to Nothing and
                        ' skips the loop.
                        If .FillRecords(New Core.Database.Parámetros With {.Where = APLICACIONES_WHERE_SUCURSAL & MySqlHelper.EscapeString(Objeto.Sucursal.Código) & APLICACIONES_WHERE_TIPO & Objeto.Tipo.Código & APLICACIONES_WHERE_FOLIO & MySqlHelper.EscapeString(Objeto.Folio) & COMILLA_SIMPLE}) = 0 Then
                            AplicacionesDocumento = Nothing
                        End If
                    End With
                    If AplicacionesDocumento IsNot Nothing Then
                        For Each aplicación In AplicacionesDocumento
                            If aplicación.ReferenciaSucursal = NOBAN Then
                                aplicación.ReferenciaSucursal = aplicación.Sucursal
                            End If
                            MySqlComando.Parameters.Clear()
                            Ventas.Aplicaciones.Registro.AddParámetros(MySqlComando, aplicación, NOBAN)
                            MySqlComando.Parameters.Clear()
                            ' Each applied document gets its amount back: an invoice left at 580
                            ' after a 580 payment returns to 1160.
                            MySqlComando.Parameters.AddWithValue(CAMPO_SUCURSAL, aplicación.ReferenciaSucursal)
                            MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_TIPO, aplicación.ReferenciaTipo)
                            MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_FOLIO, aplicación.ReferenciaFolio)
                            MySqlComando.Parameters.AddWithValue(CAMPO_MOVIMIENTO_CLIENTE, aplicación.ReferenciaCliente)
                            MySqlComando.Parameters.AddWithValue(CAMPO_SALDO_IMPORTE, aplicación.Importe)
                            Sentencia = GetSentenciaUpdateSaldo()
                            MySqlComando.CommandText = Sentencia
                            MySqlComando.ExecuteNonQuery()
                        Next
                    End If
                End With
            Catch MyEx As MySqlException
                Throw MyEx
            Catch ex As Exception
                Throw ex
            End Try

            Return Registros
        End Function

#End Region

#Region "        Constructores y Propiedades"

        ''' <summary>
        ''' Copy of the values as last loaded or saved. GetSentenciaUpdate compares against it and
        ''' PreCancelRecord passes it as the suffixed parameters. It stays Nothing until
        ''' InicializaRegistro runs.
        ''' </summary>
        Public Property RegistroOriginal As Registro

        ''' <summary>
        ''' Every reference field gets a fresh catalog object and every amount 0, so
        ''' FillRecordFromDataReader and AddParámetros can read .Código without a Nothing check on a
        ''' new record.
        ''' </summary>
        Public Sub New()
            Sucursal = New Generales.Sucursales.Registro
            Tipo = New Ventas.Configuración.Movimientos.Registro
            Folio = NOBAN
            Cliente = New Ventas.Clientes.Registro
            Fecha = Date.MinValue
            Estatus = NOBAN
            SubTotal = 0
            Descuento = 0
            Impuesto = 0
            Total = 0
            Saldo = 0
            ReferenciaMódulo = NOBAN
            ReferenciaTipo = 0
            ReferenciaFolio = NOBAN
            ReferenciaEspecial = NOBAN
            FechaDeVencimiento = Date.MinValue
            FechaDeCancelación = Date.MinValue
            MétodoDePago = New Global.ZenriTor.JALRINIX.Database.Módulos.Sat.MétodoDePago.Registro
            FormaDePago = New Global.ZenriTor.JALRINIX.Database.Módulos.Sat.FormaDePago.Registro
            UsoDelCFDI = New Global.ZenriTor.JALRINIX.Database.Módulos.Sat.Uso.Registro
            FechaDePago = Date.MinValue
            Vendedor = New Ventas.Vendedores.Registro
            PagoEfectivo = 0
            PagoTarjeta = 0
            PagoTransferencia = 0
            PagoDébito = 0
            PagoCambio = 0
            ISRRetenido = 0
            IVARetenido = 0
            UUIDSustitución = NOBAN
            UUIDCancelación = NOBAN
            Caja = NOBAN
            Costo = 0
            Me.Renglones = New Ventas.Documentos.Renglones.Colección
            InformaciónSAT = New Ventas.Documentos.SAT.Registro
            NúmerosDeSerie = New List(Of String)
        End Sub

        ''' <summary>
        ''' Copies header fields into a brand-new Registro assigned through the ByRef argument.
        ''' Renglones, InformaciónSAT and NúmerosDeSerie of the copy are the empty ones from its
        ''' constructor, not copies of this record's.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                Sucursal.Clonar(.Sucursal)
                Tipo.Clonar(.Tipo)
                .Folio = Folio
                Cliente.Clonar(.Cliente)
                .Fecha = Fecha
                .Estatus = Estatus
                .SubTotal = SubTotal
                .Descuento = Descuento
                .Impuesto = Impuesto
                .Total = Total
                .Saldo = Saldo
                .ReferenciaMódulo = ReferenciaMódulo
                .ReferenciaTipo = ReferenciaTipo
                .ReferenciaFolio = ReferenciaFolio
                .ReferenciaEspecial = ReferenciaEspecial
                .FechaDeVencimiento = FechaDeVencimiento
                .FechaDeCancelación = FechaDeCancelación
                MétodoDePago.Clonar(.MétodoDePago)
                FormaDePago.Clonar(.FormaDePago)
                UsoDelCFDI.Clonar(.UsoDelCFDI)
                .FechaDePago = FechaDePago
                ' When Vendedor is Nothing, the copy keeps the empty vendor from its constructor.
                If Vendedor IsNot Nothing Then
                    Vendedor.Clonar(.Vendedor)
                End If
                .PagoEfectivo = PagoEfectivo
                .PagoTarjeta = PagoTarjeta
                .PagoTransferencia = PagoTransferencia
                .PagoDébito = PagoDébito
                .PagoCambio = PagoCambio
                .ISRRetenido = ISRRetenido
                .IVARetenido = IVARetenido
                .UUIDSustitución = UUIDSustitución
                .UUIDCancelación = UUIDCancelación
                .Caja = Caja
                .Costo = Costo
            End With
        End Sub

        ''' <summary>
        ''' Builds an UPDATE covering only fields that differ from RegistroOriginal. When none
        ''' differ it returns NOBAN, and PreCancelRecord then rolls back without executing anything.
        ''' RegistroOriginal must be set first.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim Sentencia As String = NOBAN

            ' Every field is compared once to decide whether any update is needed; the blocks that
            ' follow add one SET fragment per changed field in column order.
            If Not Sucursal.Código = RegistroOriginal.Sucursal.Código OrElse
               Not Tipo.Código = RegistroOriginal.Tipo.Código OrElse
               Not Folio = RegistroOriginal.Folio OrElse
               Not Cliente.Código = RegistroOriginal.Cliente.Código OrElse
               Not Fecha = RegistroOriginal.Fecha OrElse
               Not Estatus = RegistroOriginal.Estatus OrElse
               Not SubTotal = RegistroOriginal.SubTotal OrElse
               Not Descuento = RegistroOriginal.Descuento OrElse
               Not Impuesto = RegistroOriginal.Impuesto OrElse
               Not Total = RegistroOriginal.Total OrElse
               Not Saldo = RegistroOriginal.Saldo OrElse
               Not ReferenciaMódulo = RegistroOriginal.ReferenciaMódulo OrElse
               Not ReferenciaTipo = RegistroOriginal.ReferenciaTipo OrElse
               Not ReferenciaFolio = RegistroOriginal.ReferenciaFolio OrElse
               Not ReferenciaEspecial = RegistroOriginal.ReferenciaEspecial OrElse
               Not FechaDeVencimiento = RegistroOriginal.FechaDeVencimiento OrElse
               Not FechaDeCancelación = RegistroOriginal.FechaDeCancelación OrElse
               Not MétodoDePago.Código = RegistroOriginal.MétodoDePago.Código OrElse
               Not FormaDePago.Código = RegistroOriginal.FormaDePago.Código OrElse
               Not UsoDelCFDI.Código = RegistroOriginal.UsoDelCFDI.Código OrElse
               Not FechaDePago = RegistroOriginal.FechaDePago OrElse
               Not Vendedor.Código = RegistroOriginal.Vendedor.Código OrElse
               Not PagoEfectivo = RegistroOriginal.PagoEfectivo OrElse
               Not PagoTarjeta = RegistroOriginal.PagoTarjeta OrElse
               Not PagoTransferencia = RegistroOriginal.PagoTransferencia OrElse
               Not PagoDébito = RegistroOriginal.PagoDébito OrElse
               Not PagoCambio = RegistroOriginal.PagoCambio OrElse
               Not ISRRetenido = RegistroOriginal.ISRRetenido OrElse
               Not IVARetenido = RegistroOriginal.IVARetenido OrElse
               Not UUIDSustitución = RegistroOriginal.UUIDSustitución OrElse
               Not UUIDCancelación = RegistroOriginal.UUIDCancelación OrElse
               Not Caja = RegistroOriginal.Caja OrElse
               Not Costo = RegistroOriginal.Costo Then

                Sentencia = SENTENCIA_UPDATE
                If Not Sucursal.Código = RegistroOriginal.Sucursal.Código Then
                    Sentencia &= UPDATE_CAMPO_SUCURSAL
                End If
                If Not Tipo.Código = RegistroOriginal.Tipo.Código Then
                    Sentencia &= UPDATE_CAMPO_TIPO
                End If
                If Not Folio = RegistroOriginal.Folio Then
                    Sentencia &= UPDATE_CAMPO_FOLIO
                End If
                If Not Cliente.Código = RegistroOriginal.Cliente.Código Then
                    Sentencia &= UPDATE_CAMPO_CLIENTE
                End If
                If Not Fecha = RegistroOriginal.Fecha Then
                    Sentencia &= UPDATE_CAMPO_FECHA
                End If
                If Not Estatus = RegistroOriginal.Estatus Then
                    Sentencia &= UPDATE_CAMPO_ESTATUS
                End If
                If Not SubTotal = RegistroOriginal.SubTotal Then
                    Sentencia &= UPDATE_CAMPO_SUBTOTAL
                End If
                If Not Descuento = RegistroOriginal.Descuento Then
                    Sentencia &= UPDATE_CAMPO_DESCUENTO
                End If
                If Not Impuesto = RegistroOriginal.Impuesto Then
                    Sentencia &= UPDATE_CAMPO_IMPUESTO
                End If
                If Not Total = RegistroOriginal.Total Then
                    Sentencia &= UPDATE_CAMPO_TOTAL
                End If
                If Not Saldo = RegistroOriginal.Saldo Then
                    Sentencia &= UPDATE_CAMPO_SALDO
                End If
                If Not ReferenciaMódulo = RegistroOriginal.ReferenciaMódulo Then
                    Sentencia &= UPDATE_CAMPO_REFERENCIA_MÓDULO
                End If
                If Not ReferenciaTipo = RegistroOriginal.ReferenciaTipo Then
                    Sentencia &= UPDATE_CAMPO_REFERENCIA_TIPO
                End If
                If Not ReferenciaFolio = RegistroOriginal.ReferenciaFolio Then
                    Sentencia &= UPDATE_CAMPO_REFERENCIA_FOLIO
                End If
                If Not ReferenciaEspecial = RegistroOriginal.ReferenciaEspecial Then
                    Sentencia &= UPDATE_CAMPO_REFERENCIA_ESPECIAL
                End If
                If Not FechaDeVencimiento = RegistroOriginal.FechaDeVencimiento Then
                    Sentencia &= UPDATE_CAMPO_FECHA_DE_VENCIMIENTO
                End If
                If Not FechaDeCancelación = RegistroOriginal.FechaDeCancelación Then
                    Sentencia &= UPDATE_CAMPO_FECHA_DE_CANCELACIÓN
                End If
                If Not MétodoDePago.Código = RegistroOriginal.MétodoDePago.Código Then
                    Sentencia &= UPDATE_CAMPO_MÉTODO_DE_PAGO
                End If
                If Not FormaDePago.Código = RegistroOriginal.FormaDePago.Código Then
                    Sentencia &= UPDATE_CAMPO_FORMA_DE_PAGO
                End If
                If Not UsoDelCFDI.Código = RegistroOriginal.UsoDelCFDI.Código Then
                    Sentencia &= UPDATE_CAMPO_USO_DEL_CFDI
                End If
                If Not FechaDePago = RegistroOriginal.FechaDePago Then
                    Sentencia &= UPDATE_CAMPO_FECHA_DE_PAGO
                End If
                If Not Vendedor.Código = RegistroOriginal.Vendedor.Código Then
                    Sentencia &= UPDATE_CAMPO_VENDEDOR
                End If
                If Not PagoEfectivo = RegistroOriginal.PagoEfectivo Then
                    Sentencia &= UPDATE_CAMPO_PAGO_EFECTIVO
                End If
                If Not PagoTarjeta = RegistroOriginal.PagoTarjeta Then
                    Sentencia &= UPDATE_CAMPO_PAGO_TARJETA
                End If
                If Not PagoTransferencia = RegistroOriginal.PagoTransferencia Then
                    Sentencia &= UPDATE_CAMPO_PAGO_TRANSFERENCIA
                End If
                If Not PagoDébito = RegistroOriginal.PagoDébito Then
                    Sentencia &= UPDATE_CAMPO_PAGO_DÉBITO
                End If
                If Not PagoCambio = RegistroOriginal.PagoCambio Then
                    Sentencia &= UPDATE_CAMPO_PAGO_CAMBIO
                End If
                If Not ISRRetenido = RegistroOriginal.ISRRetenido Then
                    Sentencia &= UPDATE_CAMPO_ISR_RETENIDO
                End If
                If Not IVARetenido = RegistroOriginal.IVARetenido Then
                    Sentencia &= UPDATE_CAMPO_IVA_RETENIDO
                End If
                If Not UUIDSustitución = RegistroOriginal.UUIDSustitución Then
                    Sentencia &= UPDATE_CAMPO_UUID_SUSTITUCIÓN
                End If
                If Not UUIDCancelación = RegistroOriginal.UUIDCancelación Then
                    Sentencia &= UPDATE_CAMPO_UUID_CANCELACIÓN
                End If
                If Not Caja = RegistroOriginal.Caja Then
                    Sentencia &= UPDATE_CAMPO_CAJA
                End If
                If Not Costo = RegistroOriginal.Costo Then
                    Sentencia &= UPDATE_CAMPO_COSTO
                End If
                ' The last character of the final fragment is dropped before the WHERE clause is
                ' added, so the statement never ends a SET list with that character.
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
                Sentencia &= UPDATE_WHERE
            End If

            Return Sentencia
        End Function

        ''' <summary>
        ''' Fills the record from the current reader row. A column holding DBNull leaves the field
        ''' at its previous value, which for a new record is the constructor default.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            ' Nested catalog objects read their own columns from the same row, so the select must
            ' include their fields. CAMPOS_LISTA_FE in FillRecord is the list used for this.
            Sucursal.FillRecordFromDataReader(DataReader)
            Tipo.FillRecordFromDataReader(DataReader)
            If Not IsDBNull(DataReader("vdoc_fol")) Then
                Folio = CStr(DataReader("vdoc_fol"))
            End If
            Cliente.FillRecordFromDataReader(DataReader)
            If Not IsDBNull(DataReader("vdoc_fch")) Then
                Fecha = CDate(DataReader("vdoc_fch"))
            End If
            If Not IsDBNull(DataReader("vdoc_sta")) Then
                Estatus = CStr(DataReader("vdoc_sta"))
            End If
            If Not IsDBNull(DataReader(COLUMNA_SUBTOTAL)) Then
                SubTotal = CDec(DataReader(COLUMNA_SUBTOTAL))
            End If
            If Not IsDBNull(DataReader(COLUMNA_DESCUENTO)) Then
                Descuento = CDec(DataReader(COLUMNA_DESCUENTO))
            End If
            If Not IsDBNull(DataReader(COLUMNA_IMPUESTO)) Then
                Impuesto = CDec(DataReader(COLUMNA_IMPUESTO))
            End If
            If Not IsDBNull(DataReader("vdoc_tot")) Then
                Total = CDec(DataReader("vdoc_tot"))
            End If
            If Not IsDBNull(DataReader(COLUMNA_SALDO)) Then
                Saldo = CDec(DataReader(COLUMNA_SALDO))
            End If
            If Not IsDBNull(DataReader(COLUMNA_REFERENCIA_MÓDULO)) Then
                ReferenciaMódulo = CStr(DataReader(COLUMNA_REFERENCIA_MÓDULO))
            End If
            If Not IsDBNull(DataReader(COLUMNA_REFERENCIA_TIPO)) Then
                ReferenciaTipo = CShort(DataReader(COLUMNA_REFERENCIA_TIPO))
            End If
            If Not IsDBNull(DataReader(COLUMNA_REFERENCIA_FOLIO)) Then
                ReferenciaFolio = CStr(DataReader(COLUMNA_REFERENCIA_FOLIO))
            End If
            If Not IsDBNull(DataReader(COLUMNA_REFERENCIA_ESPECIAL)) Then
                ReferenciaEspecial = CStr(DataReader(COLUMNA_REFERENCIA_ESPECIAL))
            End If
            If Not IsDBNull(DataReader(COLUMNA_FECHA_DE_VENCIMIENTO)) Then
                FechaDeVencimiento = CDate(DataReader(COLUMNA_FECHA_DE_VENCIMIENTO))
            End If
            If Not IsDBNull(DataReader(COLUMNA_FECHA_DE_CANCELACIÓN)) Then
                FechaDeCancelación = CDate(DataReader(COLUMNA_FECHA_DE_CANCELACIÓN))
            End If
            MétodoDePago.FillRecordFromDataReader(DataReader)
            FormaDePago.FillRecordFromDataReader(DataReader)
            UsoDelCFDI.FillRecordFromDataReader(DataReader)
            If Not IsDBNull(DataReader(COLUMNA_FECHA_DE_PAGO)) Then
                FechaDePago = CDate(DataReader(COLUMNA_FECHA_DE_PAGO))
            End If
            Vendedor.FillRecordFromDataReader(DataReader)
            If Not IsDBNull(DataReader(WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_EFECTIVO)) Then
                PagoEfectivo = CDec(DataReader(WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_EFECTIVO))
            End If
            If Not IsDBNull(DataReader(WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_TARJETA)) Then
                PagoTarjeta = CDec(DataReader(WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_TARJETA))
            End If
            If Not IsDBNull(DataReader(WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_TRANSFERENCIA)) Then
                PagoTransferencia = CDec(DataReader(WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_TRANSFERENCIA))
            End If
            If Not IsDBNull(DataReader(WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_TD)) Then
                PagoDébito = CDec(DataReader(WHERE_VENTAS_TOTAL_POR_FORMAS_DE_PAGO_TD))
            End If
            If Not IsDBNull(DataReader(COLUMNA_PAGO_CAMBIO)) Then
                PagoCambio = CDec(DataReader(COLUMNA_PAGO_CAMBIO))
            End If
            If Not IsDBNull(DataReader(COLUMNA_ISR_RETENIDO)) Then
                ISRRetenido = CDec(DataReader(COLUMNA_ISR_RETENIDO))
            End If
            If Not IsDBNull(DataReader(COLUMNA_IVA_RETENIDO)) Then
                IVARetenido = CDec(DataReader(COLUMNA_IVA_RETENIDO))
            End If
            If Not IsDBNull(DataReader(COLUMNA_UUID_SUSTITUCIÓN)) Then
                UUIDSustitución = CStr(DataReader(COLUMNA_UUID_SUSTITUCIÓN))
            End If
            If Not IsDBNull(DataReader(COLUMNA_UUID_CANCELACIÓN)) Then
                UUIDCancelación = CStr(DataReader(COLUMNA_UUID_CANCELACIÓN))
            End If
            If Not IsDBNull(DataReader(COLUMNA_CAJA)) Then
                Caja = CStr(DataReader(COLUMNA_CAJA))
            End If
            If Not IsDBNull(DataReader(COLUMNA_COSTO)) Then
                Costo = CDec(DataReader(COLUMNA_COSTO))
            End If
        End Sub

#End Region

#Region "        Métodos Que Invocan Eventos"

        ''' <summary>
        ''' Runs the SAT cancellation flow for this document's CFDI, raising PreCancelarCFDIChanged
        ''' at each step. It returns True only after the local cancellation succeeds, once SAT
        ''' reports the CFDI as Cancelado. Each failure sets the exception fields on
        ''' BackgroundArgumentos and returns False.
        ''' </summary>
        Public Function PreCancelarCFDI(ByRef BackgroundArgumentos As Clases.BackgroundWorker.Argumentos, ByVal MotivoDeCancelación As String) As Boolean
            Dim Resultado As Boolean = False
            Dim SATStatus As New Core.FElectrónica.Zaltafen.SAT.GetSATStatusResult
            Dim RFCReceptor As String = NOBAN
            Dim UUID As String = NOBAN
            Dim TotalCFDI As [Double] = 0.0

            RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_VALIDANDO_CFDI, PreCancelarCFDIOperaciónResultEnum.Trabajando)
            ' Status is read once at the start; a document that is not active stops the flow
            ' before any remote call.
            Dim EsActivo As Boolean = Estatus = EstatusActivo
            RFCReceptor = Cliente.RFC
            UUID = InformaciónSAT.UUID
            ' Only invoices and credit notes send their Total in the status query; other types
            ' send 0.0.
            If Tipo.Código = Constantes.TipoFactura OrElse Tipo.Código = Constantes.TipoNotaDeCrédito Then
                TotalCFDI = Total
            End If
            Core.Funciones.Varias.Esperar(300)
            If EsActivo Then
                RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Correcto)
            Else
                RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Error)
                With BackgroundArgumentos
                    .Excepción = New Exception(MENSAJE_PRECANCELAR_CFDI_NO_ACTIVO)
                    .HasExcepción = True
                    .OperaciónCorrecta = False
                End With
            End If
            ' Every stage ends with this check, so the method relies on HasExcepción starting
            ' False. Arguments that arrive already flagged stop the flow after the first stage.
            If BackgroundArgumentos.HasExcepción Then
                Return Resultado
            End If

            RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_CONSULTANDO_ESTATUS_SAT, PreCancelarCFDIOperaciónResultEnum.Trabajando)
            Try
                ' The first status query uses the PAC credentials, the issuer and receptor RFC,
                ' the UUID and the total. A thrown error is caught and recorded like a failed
                ' result.
                SATStatus = Core.FElectrónica.Zaltafen.SAT.GetSATStatus(EstructuraGlobal.PAC.Usuario, EstructuraGlobal.PAC.Contraseña, EstructuraGlobal.EmpresaDeTrabajo.RFC, RFCReceptor, UUID, TotalCFDI, EstructuraGlobal.Licencia.EsDemostrativo)
                If SATStatus.OperaciónCorrecta Then
                    RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Correcto)
                Else
                    RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Error)
                    With BackgroundArgumentos
                        .Excepción = New Exception(SATStatus.CódigoError & SEPARADOR_MENSAJE & SATStatus.MensajeError)
                        .HasExcepción = True
                        .OperaciónCorrecta = False
                    End With
                End If
            Catch ex As Exception
                RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Error)
                With BackgroundArgumentos
                    .Excepción = ex
                    .HasExcepción = True
                    .OperaciónCorrecta = False
                End With
            End Try
            If BackgroundArgumentos.HasExcepción Then
                Return Resultado
            End If

            ' The CFDI must be Localizado to go on. Desconocido and NoLocalizado each record their
            ' own message, and any other value falls through unchanged.
            If SATStatus.Localizado = Core.FElectrónica.Zaltafen.SAT.LocalizadoEnum.Localizado Then
                RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_CFDI_LOCALIZADO, PreCancelarCFDIOperaciónResultEnum.Correcto)
            ElseIf SATStatus.Localizado = Core.FElectrónica.Zaltafen.SAT.LocalizadoEnum.Desconocido Then
                With BackgroundArgumentos
                    .Excepción = New Exception(MENSAJE_PRECANCELAR_ESTATUS_DESCONOCIDO)
                    .HasExcepción = True
                    .OperaciónCorrecta = False
                End With
            ElseIf SATStatus.Localizado = Core.FElectrónica.Zaltafen.SAT.LocalizadoEnum.NoLocalizado Then
                With BackgroundArgumentos
                    .Excepción = New Exception(MENSAJE_PRECANCELAR_CFDI_NO_LOCALIZADO)
                    .HasExcepción = True
                    .OperaciónCorrecta = False
                End With
            End If
            If BackgroundArgumentos.HasExcepción Then
                Return Resultado
            End If

            If SATStatus.Estatus = Core.FElectrónica.Zaltafen.SAT.EstatusEnum.Vigente Then
                RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_CFDI_VIGENTE, PreCancelarCFDIOperaciónResultEnum.Correcto)
            ElseIf SATStatus.Estatus = Core.FElectrónica.Zaltafen.SAT.EstatusEnum.Cancelado Then
                ' A CFDI already cancelled at SAT needs no request: the local record is cancelled
                ' through CancelRecord at once, and True is returned only if that succeeds.
                RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_CFDI_CANCELADO_EN_SAT, PreCancelarCFDIOperaciónResultEnum.Correcto)
                RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_CANCELANDO_DOCUMENTO, PreCancelarCFDIOperaciónResultEnum.Trabajando)
                Try
                    CancelRecord()
                    RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Correcto)
                    Resultado = True
                    Return Resultado
                Catch ex As Exception
                    RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Error)
                    With BackgroundArgumentos
                        .Excepción = ex
                        .HasExcepción = True
                        .OperaciónCorrecta = False
                    End With
                End Try
            ElseIf SATStatus.Estatus = Core.FElectrónica.Zaltafen.SAT.EstatusEnum.Desconocido Then
                With BackgroundArgumentos
                    .Excepción = New Exception(MENSAJE_PRECANCELAR_ESTATUS_DESCONOCIDO)
                    .HasExcepción = True
                    .OperaciónCorrecta = False
                End With
            End If
            If BackgroundArgumentos.HasExcepción Then
                Return Resultado
            End If

            ' Cancellation status decides the next step: NoCancelable stops, EnProceso waits for
            ' the receiver, and every other value sends a new cancellation request.
            Select Case SATStatus.EstatusCancelación
                Case Core.FElectrónica.Zaltafen.SAT.EstatusCancelaciónEnum.NoCancelable
                    With BackgroundArgumentos
                        .Excepción = New Exception(MENSAJE_PRECANCELAR_CFDI_NO_CANCELABLE)
                        .HasExcepción = True
                        .OperaciónCorrecta = False
                    End With
                Case Core.FElectrónica.Zaltafen.SAT.EstatusCancelaciónEnum.EnProceso
                    Try
                        RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_CANCELACIÓN_EN_PROCESO, PreCancelarCFDIOperaciónResultEnum.Correcto)
                        RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_ACTUALIZANDO_DOCUMENTO, PreCancelarCFDIOperaciónResultEnum.Trabajando)
                        ' PreCancelRecord(True) clears the cancellation date on the record. Its
                        ' errors are ignored, and the awaiting-acceptance message is recorded
                        ' either way, so this path always returns False.
                        PreCancelRecord(True)
                        RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Correcto)
                    Catch ex As Exception
                    End Try
                    With BackgroundArgumentos
                        .Excepción = New Exception(MENSAJE_PRECANCELAR_ESPERANDO_ACEPTACIÓN)
                        .HasExcepción = True
                        .OperaciónCorrecta = False
                    End With
                Case Else
                    RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_SOLICITANDO_CANCELACIÓN, PreCancelarCFDIOperaciónResultEnum.Trabajando)
                    Try
                        ' The request sends this document's UUID with the chosen reason, and
                        ' UUIDCancelación as the substitution UUID, signed with the configured
                        ' certificate, key, password and PAC phrase.
                        Dim Cancelación As Core.FElectrónica.Zaltafen.Cancelaciones.CancelResult = Core.FElectrónica.Zaltafen.Cancelaciones.Cancelar(EstructuraGlobal.PAC.Usuario, EstructuraGlobal.PAC.Contraseña,
                                                                                 New List(Of Core.FElectrónica.Zaltafen.Cancelaciones.CancelUUID) From {New Core.FElectrónica.Zaltafen.Cancelaciones.CancelUUID With {.UUID = InformaciónSAT.UUID, .MotivoDeCancelación = MotivoDeCancelación, .UUIDSustitución = UUIDCancelación}},
                                                                                 EstructuraGlobal.EmpresaDeTrabajo.RFC,
                                                                                 Path.Combine(PathSellosDigitales, EstructuraGlobal.Configuración.FEArchivoCer),
                                                                                 Path.Combine(PathSellosDigitales, EstructuraGlobal.Configuración.FEArchivoKey),
                                                                                 EstructuraGlobal.Configuración.FEContraseña, EstructuraGlobal.PAC.Frase,
                                                                                 EstructuraGlobal.Licencia.EsDemostrativo, False)
                        If Cancelación.OperaciónCorrecta Then
                            ' The acknowledgement file name follows the XML naming, with
                            ' PREFIJO_ACUSE in front and leading zeros removed from a numeric
                            ' folio.
                            Dim FolioAcuse As String = Folio
                            If IsNumeric(FolioAcuse) Then
                                FolioAcuse = CLng(FolioAcuse).ToString
                            End If
                            Dim ArchivoAcuse As String = PREFIJO_ACUSE & Tipo.Abreviatura.Trim() & SEPARADOR & Sucursal.Código.Trim() & SEPARADOR & FolioAcuse & XML
                            File.WriteAllText(Path.Combine(PathEmitidas, ArchivoAcuse), Cancelación.Acuse)
                            ' After the acknowledgement is written, PreCancelRecord(False) stamps
                            ' the cancellation date; anything other than one updated row counts as
                            ' a failure.
                            If PreCancelRecord(False) = 1 Then
                                RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Correcto)
                            Else
                                With BackgroundArgumentos
                                    .Excepción = New Exception(MENSAJE_PRECANCELAR_ERROR_AL_ACTUALIZAR)
                                    .HasExcepción = True
                                    .OperaciónCorrecta = False
                                End With
                            End If
                        Else
                            With BackgroundArgumentos
                                .Excepción = New Exception(Cancelación.MensajeError)
                                .HasExcepción = True
                                .OperaciónCorrecta = False
                            End With
                        End If
                    Catch ex As Exception
                        RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Error)
                        With BackgroundArgumentos
                            .Excepción = ex
                            .HasExcepción = True
                            .OperaciónCorrecta = False
                        End With
                    End Try
            End Select
            If BackgroundArgumentos.HasExcepción Then
                Return Resultado
            End If

            ' A second status query checks the outcome. Still Vigente is an error, Cancelado leads
            ' to the local cancellation, and the Localizado and Desconocido checks repeat the
            ' first query's rules.
            RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_VERIFICANDO_CANCELACIÓN, PreCancelarCFDIOperaciónResultEnum.Trabajando)
            Try
                SATStatus = Core.FElectrónica.Zaltafen.SAT.GetSATStatus(EstructuraGlobal.PAC.Usuario, EstructuraGlobal.PAC.Contraseña, EstructuraGlobal.EmpresaDeTrabajo.RFC, RFCReceptor, UUID, TotalCFDI, EstructuraGlobal.Licencia.EsDemostrativo)
                If SATStatus.OperaciónCorrecta Then
                    RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Correcto)
                Else
                    RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Error)
                    With BackgroundArgumentos
                        .Excepción = New Exception(SATStatus.CódigoError & SEPARADOR_MENSAJE & SATStatus.MensajeError)
                        .HasExcepción = True
                        .OperaciónCorrecta = False
                    End With
                End If
            Catch ex As Exception
                RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Error)
                With BackgroundArgumentos
                    .Excepción = ex
                    .HasExcepción = True
                    .OperaciónCorrecta = False
                End With
            End Try
            If BackgroundArgumentos.HasExcepción Then
                Return Resultado
            End If

            If SATStatus.Localizado = Core.FElectrónica.Zaltafen.SAT.LocalizadoEnum.Localizado Then
                RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_CFDI_LOCALIZADO, PreCancelarCFDIOperaciónResultEnum.Correcto)
            ElseIf SATStatus.Localizado = Core.FElectrónica.Zaltafen.SAT.LocalizadoEnum.Desconocido Then
                With BackgroundArgumentos
                    .Excepción = New Exception(MENSAJE_PRECANCELAR_ESTATUS_DESCONOCIDO)
                    .HasExcepción = True
                    .OperaciónCorrecta = False
                End With
            ElseIf SATStatus.Localizado = Core.FElectrónica.Zaltafen.SAT.LocalizadoEnum.NoLocalizado Then
                With BackgroundArgumentos
                    .Excepción = New Exception(MENSAJE_PRECANCELAR_CFDI_NO_LOCALIZADO)
                    .HasExcepción = True
                    .OperaciónCorrecta = False
                End With
            End If
            If BackgroundArgumentos.HasExcepción Then
                Return Resultado
            End If

            If SATStatus.Estatus = Core.FElectrónica.Zaltafen.SAT.EstatusEnum.Vigente Then
                With BackgroundArgumentos
                    .Excepción = New Exception(MENSAJE_PRECANCELAR_CFDI_SIGUE_VIGENTE)
                    .HasExcepción = True
                    .OperaciónCorrecta = False
                End With
            ElseIf SATStatus.Estatus = Core.FElectrónica.Zaltafen.SAT.EstatusEnum.Cancelado Then
                RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_CFDI_CANCELADO_EN_SAT, PreCancelarCFDIOperaciónResultEnum.Correcto)
                RaiseEvent PreCancelarCFDIChanged(MENSAJE_PRECANCELAR_CANCELANDO_DOCUMENTO, PreCancelarCFDIOperaciónResultEnum.Trabajando)
                Try
                    CancelRecord()
                    RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Correcto)
                    Resultado = True
                    Return Resultado
                Catch ex As Exception
                    RaiseEvent PreCancelarCFDIChanged(NOBAN, PreCancelarCFDIOperaciónResultEnum.Error)
                    With BackgroundArgumentos
                        .Excepción = ex
                        .HasExcepción = True
                        .OperaciónCorrecta = False
                    End With
                End Try
            ElseIf SATStatus.Estatus = Core.FElectrónica.Zaltafen.SAT.EstatusEnum.Desconocido Then
                With BackgroundArgumentos
                    .Excepción = New Exception(MENSAJE_PRECANCELAR_ESTATUS_DESCONOCIDO)
                    .HasExcepción = True
                    .OperaciónCorrecta = False
                End With
            End If
            If BackgroundArgumentos.HasExcepción Then
                Return Resultado
            End If

            ' Every path that did not cancel the local record ends here with False.
            Return Resultado
        End Function

        ''' <summary>
        ''' Loads the header matching Parámetros and, as asked, its rows, SAT information and
        ''' applications. Returns the number of header rows read. With several matches each
        ''' overwrites the last, so the final row is kept.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing, Optional ByVal FillRenglones As Boolean = True, Optional ByVal FillInformaciónSAT As Boolean = True, Optional ByVal FillAplicaciones As Boolean = False) As Integer
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_LEYENDO)

            Dim Registros As Integer = 0
            Dim Sentencia As String = GetSentenciaSelect(CAMPOS_LISTA_FE, Parámetros)
            Dim MySqlConexión1 As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión1)
            Dim Lector As MySqlDataReader = Nothing

            Try
                MySqlConexión1.Open()
                Lector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' InicializaRegistro runs after each header row, so RegistroOriginal always
                ' matches what was just loaded and later comparisons start from there.
                While Lector.Read
                    FillRecordFromDataReader(Lector)
                    InicializaRegistro()
                    Registros += 1
                End While
                ' Child collections are filled with the keys now on the record. When no header
                ' matched, they are queried with the previous or default branch, type and folio.
                If FillRenglones Then
                    Me.Renglones.FillRecords(New Core.Database.Parámetros With {.Where = RENGLONES_WHERE_SUCURSAL & MySqlHelper.EscapeString(Sucursal.Código) & RENGLONES_WHERE_TIPO & Tipo.Código & RENGLONES_WHERE_FOLIO & MySqlHelper.EscapeString(Folio) & COMILLA_SIMPLE,
                                                                                .OrderBy = RENGLONES_ORDER_BY})
                End If
                If FillInformaciónSAT Then
                    InformaciónSAT.FillRecord(New Core.Database.Parámetros With {.Where = INFORMACIÓN_SAT_WHERE_SUCURSAL & MySqlHelper.EscapeString(Sucursal.Código) & INFORMACIÓN_SAT_WHERE_TIPO & Tipo.Código & INFORMACIÓN_SAT_WHERE_FOLIO & MySqlHelper.EscapeString(Folio) & COMILLA_SIMPLE})
                End If
                If FillAplicaciones Then
                    Me.Aplicaciones.FillRecords(New Core.Database.Parámetros With {.Where = APLICACIONES_WHERE_SUCURSAL & MySqlHelper.EscapeString(Sucursal.Código) & APLICACIONES_WHERE_TIPO & Tipo.Código & APLICACIONES_WHERE_FOLIO & MySqlHelper.EscapeString(Folio) & COMILLA_SIMPLE})
                End If
            Catch MyEx As MySqlException
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw MyEx
            Catch ex As Exception
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw ex
            Finally
                If Lector IsNot Nothing Then
                    Lector.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión1 IsNot Nothing Then MySqlConexión1.Dispose()
            End Try

            RaiseEvent EstatusChanged(NOBAN)
            Return Registros
        End Function

        ''' <summary>
        ''' Rebuilds Pagos with the active payments applied to this document. Each application row
        ''' found gives the key of one payment, and that payment is loaded with its rows and SAT
        ''' data but without its own applications.
        ''' </summary>
        Public Sub FillPagos()
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_LEYENDO_PAGOS)

            Pagos = New Colección
            ' The query selects application rows pointing at this branch, type and folio, with the
            ' module fixed to "5" in the text.
            Dim Sentencia As String = SENTENCIA_SELECT_PAGOS & MySqlHelper.EscapeString(Sucursal.Código) & WHERE_MÓDULO & "5" & WHERE_AND & PREFIJO_MÓDULO_VENTAS & CAMPO_MOVIMIENTO_TIPO & IGUAL & Tipo.Código & WHERE_AND & PREFIJO_MÓDULO_VENTAS & CAMPO_MOVIMIENTO_REFERENCIA_FOLIO & IGUAL & MySqlHelper.EscapeString(Folio) & COMILLA_SIMPLE
            Dim MySqlConexión1 As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión1)
            Dim Lector As MySqlDataReader = Nothing

            Try
                MySqlConexión1.Open()
                Lector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                While Lector.Read
                    Dim ParámetrosPago As New Core.Database.Parámetros With {.Where = PAGOS_WHERE_SUCURSAL & MySqlHelper.EscapeString(Lector(APLICACIONES_CAMPO_SUCURSAL).ToString()) & PAGOS_WHERE_CIERRE_SUCURSAL & PAGOS_WHERE_TIPO & MySqlHelper.EscapeString(Lector(APLICACIONES_CAMPO_TIPO).ToString()) & PAGOS_WHERE_CIERRE_TIPO & PAGOS_WHERE_FOLIO & MySqlHelper.EscapeString(Lector(APLICACIONES_CAMPO_FOLIO).ToString()) & COMILLA_SIMPLE}
                    Dim Pago As New Registro
                    ' Each payment is loaded through its own FillRecord and connection while this
                    ' reader stays open. Only payments whose status is EstatusActivo are kept, so
                    ' cancelled ones do not count.
                    Pago.FillRecord(ParámetrosPago, True, True, False)
                    If Pago IsNot Nothing AndAlso Pago.Estatus = EstatusActivo Then
                        Pagos.Add(Pago)
                    End If
                End While
            Catch MyEx As MySqlException
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw MyEx
            Catch ex As Exception
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw ex
            Finally
                If Lector IsNot Nothing Then
                    Lector.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión1 IsNot Nothing Then MySqlConexión1.Dispose()
            End Try

            RaiseEvent EstatusChanged(NOBAN)
        End Sub

        ''' <summary>
        ''' Saves the document in one transaction through CreateDocument. For qualifying types it
        ''' then builds and stamps the CFDI and stores the stamp data before the commit. Returns the
        ''' XML path for invoice, credit note and payment types, or Nothing otherwise.
        ''' </summary>
        Public Function AddRecord(Optional ByVal CuentaBancaria As String = "", Optional ByVal NúmerosDeSerie As List(Of Global.ZenriTor.JALRINIX.Módulos.Inventarios.ListadoDeSeries) = Nothing) As Object
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_GUARDANDO)

            Dim Resultado As Object = Nothing
            Dim Archivo As String = NOBAN
            Dim Sentencia As String = NOBAN
            Dim MySqlConexión1 As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión1, MySqlTransacción)

            Try
                MySqlConexión1.Open()
                MySqlTransacción = MySqlConexión1.BeginTransaction()
                CreateDocument(MySqlComando, Me, CuentaBancaria, NúmerosDeSerie)
                ' By VB precedence, this is true for any invoice, or for a credit note or a
                ' non-PUE payment whose first application has ReferenciaTipo 4. A credit note or
                ' payment reaching the test therefore needs at least one application.
                If Tipo.Código = Constantes.TipoFactura OrElse (Tipo.Código = Constantes.TipoNotaDeCrédito OrElse Tipo.Código = Constantes.TipoPago And MétodoDePago.Código <> SAT_MÉTODO_DE_PAGO_PUE) AndAlso Me.Aplicaciones(0).ReferenciaTipo = 4 Then
                    RaiseEvent EstatusChanged(MENSAJE_ESTATUS_GENERANDO_XML)
                    If Tipo.Código = Constantes.TipoFactura Then
                        Archivo = GeneraFacturaXML(Me)
                    End If
                    If Tipo.Código = Constantes.TipoNotaDeCrédito Then
                        Archivo = GeneraNotaCréditoXML(Me)
                    End If
                    If Tipo.Código = Constantes.TipoPago Then
                        Archivo = GeneraPagoXML(Me)
                    End If
                    RaiseEvent EstatusChanged(MENSAJE_ESTATUS_TIMBRANDO)
                    ' Stamping happens before the commit; a stamping error throws, and the catch
                    ' rolls back every row written by CreateDocument. The XML file and the remote
                    ' stamping lie outside the transaction and are not undone by that rollback.
                    Dim Timbrado As Core.FElectrónica.Zaltafen.Timbrado.TimbrarResult = TimbrarXML(Archivo)
                    If Timbrado.OperaciónCorrecta Then
                        Dim LectorXML As New Core.Funciones.XML
                        Try
                            LectorXML.Leer(Archivo)
                        Catch ex As Exception
                            Throw ex
                        End Try
                        ' The original-string file is expected next to the XML, named with
                        ' PREFIJO_CADENA_ORIGINAL plus the XML's base name and
                        ' EXTENSIÓN_CADENA_ORIGINAL.
                        Dim ArchivoCadena As String = Path.Combine(Path.GetDirectoryName(Archivo), PREFIJO_CADENA_ORIGINAL & Path.GetFileNameWithoutExtension(Archivo) & EXTENSIÓN_CADENA_ORIGINAL)
                        Dim Cadena As String = NOBAN
                        Dim UUID As String = Timbrado.UUID
                        Dim FechaTimbrado As String = Timbrado.FechaTimbrado
                        Dim Certificado As String = NOBAN
                        Dim CertificadoSAT As String = Timbrado.CertificadoSat
                        Dim Sello As String = NOBAN
                        Dim SelloSAT As String = Timbrado.SelloSAT
                        Dim XMLTimbrado As String = Timbrado.XML
                        ' Issuer certificate number and seal are read from the stamped XML just
                        ' loaded; a missing file or node throws and rolls back the save.
                        Try
                            Cadena = File.ReadAllText(ArchivoCadena)
                            Certificado = CStr(LectorXML.FindFirstAtributo(ATRIBUTO_NO_CERTIFICADO, LectorXML.FindFirstNodo(NODO_CERTIFICADO, Nothing, True)).Valor)
                            Sello = CStr(LectorXML.FindFirstAtributo(ATRIBUTO_SELLO, LectorXML.FindFirstNodo(NODO_SELLO, Nothing, True)).Valor)
                        Catch ex As Exception
                            Throw ex
                        End Try
                        ' Deleting the original-string file is best-effort; failure to delete does
                        ' not stop the save.
                        Try
                            File.Delete(ArchivoCadena)
                        Catch ex As Exception
                        End Try
                        ' Stamp data is stored in the same transaction as the document, so a
                        ' committed document always has its SAT record.
                        Dim InformaciónSATNueva As New Ventas.Documentos.SAT.Registro With {.Sucursal = Sucursal.Código,
                                                                                            .Tipo = CShort(Tipo.Código),
                                                                                            .Folio = Folio,
                                                                                            .Cadena = Cadena,
                                                                                            .UUID = UUID,
                                                                                            .FechaTimbrado = FechaTimbrado,
                                                                                            .Certificado = Certificado,
                                                                                            .CertificadoSAT = CertificadoSAT,
                                                                                            .Sello = Sello,
                                                                                            .SelloSAT = SelloSAT,
                                                                                            .XML = XMLTimbrado}
                        MySqlComando.Parameters.Clear()
                        Ventas.Documentos.SAT.Registro.AddParámetros(MySqlComando, InformaciónSATNueva, NOBAN)
                        Sentencia = Ventas.Documentos.SAT.Registro.GetSentenciaInsert()
                        MySqlComando.CommandText = Sentencia
                        MySqlComando.ExecuteNonQuery()
                    Else
                        Throw New Exception(Timbrado.CódigoError & SEPARADOR_MENSAJE & Timbrado.MensajeError)
                    End If
                End If
                ' The commit comes last, after the SAT record insert, so a failure at any earlier
                ' step leaves no partial document in the database.
                MySqlTransacción.Commit()
                If Tipo.Código = Constantes.TipoFactura OrElse Tipo.Código = Constantes.TipoNotaDeCrédito OrElse Tipo.Código = Constantes.TipoPago Then
                    Resultado = Archivo
                End If
                InicializaRegistro()
            Catch MyEx As MySqlException
                ' Rollback is attempted only when the transaction was begun; a failure while
                ' opening the connection just raises the error event and rethrows.
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw MyEx
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Dispose()
                End If
                If MySqlConexión1 IsNot Nothing Then
                    MySqlConexión1.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(NOBAN)
            Return Resultado
        End Function

        ''' <summary>
        ''' Cancels the document in its own transaction through CancelDocument and refreshes
        ''' RegistroOriginal after the commit. Any error rolls back and is rethrown after the error
        ''' event.
        ''' </summary>
        Public Function CancelRecord() As Integer
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_CANCELANDO)

            Dim Registros As Integer = 0
            Dim Sentencia As String = NOBAN
            Dim MySqlConexión1 As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión1, MySqlTransacción)

            Try
                MySqlConexión1.Open()
                MySqlTransacción = MySqlConexión1.BeginTransaction()
                CancelDocument(MySqlComando, Me)
                MySqlTransacción.Commit()
                InicializaRegistro()
            Catch MyEx As MySqlException
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw MyEx
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Dispose()
                End If
                If MySqlConexión1 IsNot Nothing Then
                    MySqlConexión1.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(NOBAN)
            Return Registros
        End Function

        ''' <summary>
        ''' Updates only the cancellation date and UUIDCancelación in the database.
        ''' CancelarSolicitud True clears the date to Date.MinValue; False stamps the current
        ''' moment. Returns the affected-row count that PreCancelarCFDI expects to be 1.
        ''' </summary>
        Public Function PreCancelRecord(Optional ByVal CancelarSolicitud As Boolean = False) As Integer
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_PRECANCELANDO)

            Dim Registros As Integer = 0
            Dim Sentencia As String = NOBAN
            Dim MySqlConexión1 As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión1, MySqlTransacción)

            Try
                ' The snapshot is taken before the date changes, so GetSentenciaUpdate sees
                ' exactly the changes made here.
                InicializaRegistro()
                If CancelarSolicitud Then
                    FechaDeCancelación = Date.MinValue
                Else
                    FechaDeCancelación = Now
                End If
                ' Clearing UUIDCancelación on the snapshot makes the statement include that column
                ' whenever the current value differs from NOBAN.
                RegistroOriginal.UUIDCancelación = NOBAN
                MySqlConexión1.Open()
                MySqlTransacción = MySqlConexión1.BeginTransaction()
                Sentencia = GetSentenciaUpdate()
                ' When nothing differs the transaction is rolled back and 0 is returned, which
                ' PreCancelarCFDI treats as a failure on the request path.
                If Not Sentencia = NOBAN Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    ' Original values go in under SUFIJO_ORIGINAL and current values without
                    ' suffix, so the statement can match the stored row by its old key and set the
                    ' new values.
                    AddParámetros(MySqlComando, RegistroOriginal, SUFIJO_ORIGINAL)
                    AddParámetros(MySqlComando, Me, NOBAN)
                    Registros = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch MyEx As MySqlException
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw MyEx
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Dispose()
                End If
                If MySqlConexión1 IsNot Nothing Then
                    MySqlConexión1.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(NOBAN)
            Return Registros
        End Function

#End Region

#Region "        Métodos Overridables"

#End Region

#Region "        Eventos"

        ''' <summary>
        ''' Progress messages for load, save and cancel; NOBAN is raised when an operation finishes,
        ''' and MENSAJE_ESTATUS_ERROR comes just before an exception is rethrown.
        ''' </summary>
        Public Delegate Sub EstatusChangedEventHandler(ByVal Estatus As String)
        Public Event EstatusChanged As EstatusChangedEventHandler

        ''' <summary>
        ''' Step reports from PreCancelarCFDI: a message with Trabajando when a step starts, then
        ''' Correcto or Error with the result.
        ''' </summary>
        Public Delegate Sub PreCancelarCFDIChangedEventHandler(ByVal Estatus As String, ByVal OperaciónResult As PreCancelarCFDIOperaciónResultEnum)
        Public Event PreCancelarCFDIChanged As PreCancelarCFDIChangedEventHandler

        ''' <summary>
        ''' Step result: Trabajando while in progress, Correcto when a step succeeded, Error when it
        ''' failed.
        ''' </summary>
        Public Enum PreCancelarCFDIOperaciónResultEnum
            Trabajando = 0
            Correcto = 1
            [Error] = 2
        End Enum

        ''' <summary>
        ''' Replaces RegistroOriginal with a fresh copy of the current header, taken after every
        ''' load and every successful save.
        ''' </summary>
        Public Sub InicializaRegistro()
            Clonar(RegistroOriginal)
        End Sub

        ''' <summary>
        ''' Column descriptors for the search grid. Each Campo matches a field of the
        ''' GetSentenciaSelectForFindRecord list, and only the total is right-aligned with
        ''' NEGOCIO_FORMATO_DE_MILES.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Return New List(Of Core.Database.Bases.Columna) From {New Core.Database.Bases.Columna With {.Texto = NÚMERO, .Campo = "vdoc_fol", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = NOBAN},
                                                                            New Core.Database.Bases.Columna With {.Texto = DocumentosTextos.FECHA, .Campo = "vdoc_fch", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = NOBAN},
                                                                            New Core.Database.Bases.Columna With {.Texto = DocumentosTextos.TIPO, .Campo = "vcm_abr", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = NOBAN},
                                                                            New Core.Database.Bases.Columna With {.Texto = DocumentosTextos.ESTATUS, .Campo = "vdoc_sta", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = NOBAN},
                                                                            New Core.Database.Bases.Columna With {.Texto = DocumentosTextos.CLIENTE, .Campo = "vcli_nom_fis", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = NOBAN},
                                                                            New Core.Database.Bases.Columna With {.Texto = DocumentosTextos.TOTAL, .Campo = "vdoc_tot", .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = NEGOCIO_FORMATO_DE_MILES}}
        End Function

#End Region

    End Class

End Namespace
