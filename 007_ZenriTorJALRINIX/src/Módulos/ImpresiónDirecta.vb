Imports System.Text.RegularExpressions
Imports ZenriTor.Core.Extensiones
Imports ZenriTor.Core.Funciones.Evaluaciones
Imports ZenriTor.Core.Funciones.ImpresiónDirecta
Imports ZenriTor.Core.My.Resources
Imports ZenriTor.JALRINIX.Database.My.Resources
Imports ZenriTor.JALRINIX.Formularios.My.Resources

Namespace Módulos

    ''' <summary>
    ''' Builds rows and fields for Core.Funciones.ImpresiónDirecta from CRLF text templates. Setting
    ''' lines, section tags and brace-delimited fields are recognised by prefix. Each public method
    ''' then appends a license footer, prints, and disposes the printer object.
    ''' </summary>
    Public Module ImpresiónDirecta

        ''' <summary>
        ''' One kitchen-slip entry. An empty Comentario prints no comment rows.
        ''' </summary>
        Public Structure DetallePreparaciónStruct
            Dim Cantidad As Double
            Dim Descripción As String
            Dim Comentario As String
        End Structure

        ''' <summary>
        ''' Closing totals in four groups: tickets, direct invoices, collections and cash movements.
        ''' Each value prints through its own command or is substituted into a formula.
        ''' </summary>
        Public Structure TotalesCorteStruct

            ' TICKETS CONTADO Y CRÉDITO
            Dim COUNT_TIC As Integer
            Dim SUM_TIC_EFE As Decimal
            Dim SUM_TIC_TAR As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorteFactorización3 over the reconciled Documentos. The
            ''' command prints this value in a plain line and stands for it inside a formula.
            ''' </summary>
            Dim SUM_TIC_TD As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorteFactorización4 over the reconciled Documentos. The
            ''' four payment sums use the same four pools that the reconciliation fills:
            ''' PagoEfectivo, PagoTarjeta, PagoDébito and PagoTransferencia.
            ''' </summary>
            Dim SUM_TIC_TB As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_TIC_SUB over Documentos. Like every sum here it
            ''' is a Decimal. CDec converts it from the replacer's text, so that text must parse as
            ''' a number in the current culture.
            ''' </summary>
            Dim SUM_TIC_SUB As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_TIC_DSC over Documentos. It is set once before
            ''' any line is rendered, so every line and formula that uses it sees the same value.
            ''' </summary>
            Dim SUM_TIC_DSC As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_TIC_IVA over Documentos. Within formulas it is
            ''' spliced in as text in the order the replacements are listed, after the payment sums
            ''' and the subtotal.
            ''' </summary>
            Dim SUM_TIC_IVA As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_TIC_ISR_RET over Documentos.
            ''' </summary>
            Dim SUM_TIC_ISR_RET As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_TIC_IVA_RET over Documentos. In the plain-line
            ''' prefix chain it is tested only after SUM_TIC_IVA.
            ''' </summary>
            Dim SUM_TIC_IVA_RET As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_TIC_TOT over Documentos. The closing obtains it
            ''' from its command and never derives it from the other fields here.
            ''' </summary>
            Dim SUM_TIC_TOT As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_TIC_CON over Documentos. This field and
            ''' SUM_TIC_CRE are computed independently; nothing here checks that they add up to
            ''' SUM_TIC_TOT.
            ''' </summary>
            Dim SUM_TIC_CON As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_TIC_CRE over Documentos.
            ''' </summary>
            Dim SUM_TIC_CRE As Decimal

            ' FACTURAS DIRECTAS
            Dim COUNT_FAC As Integer
            ''' <summary>
            ''' Invoice sums read the same Documentos collection as the ticket sums, with only the
            ''' command text changed. Any split between tickets and invoices therefore has to come
            ''' from the ComandoEspecialCorted_ commands themselves.
            ''' </summary>
            Dim SUM_FAC_EFE As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorted_SUM_FAC_TAR over Documentos. Invoiced tickets go
            ''' through the same reconciliation as active ones, so their payment fields may also
            ''' have been rebuilt from collections.
            ''' </summary>
            Dim SUM_FAC_TAR As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorted_SUM_FAC_TD over Documentos.
            ''' </summary>
            Dim SUM_FAC_TD As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorted_SUM_FAC_TB over Documentos.
            ''' </summary>
            Dim SUM_FAC_TB As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_FAC_SUB over Documentos. The subtotal,
            ''' discount, tax and total commands for invoices use the ComandoEspecialCorte_
            ''' spelling, not ComandoEspecialCorted_.
            ''' </summary>
            Dim SUM_FAC_SUB As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_FAC_DSC over Documentos.
            ''' </summary>
            Dim SUM_FAC_DSC As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_FAC_IVA over Documentos.
            ''' </summary>
            Dim SUM_FAC_IVA As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_FAC_ISR_RET over Documentos.
            ''' </summary>
            Dim SUM_FAC_ISR_RET As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_FAC_IVA_RET over Documentos.
            ''' </summary>
            Dim SUM_FAC_IVA_RET As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_FAC_TOT over Documentos.
            ''' </summary>
            Dim SUM_FAC_TOT As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_FAC_CON over Documentos.
            ''' </summary>
            Dim SUM_FAC_CON As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_FAC_CRE over Documentos.
            ''' </summary>
            Dim SUM_FAC_CRE As Decimal

            ' AGREGADAS POR COBRANZA
            Dim COUNT_COB As Integer
            ''' <summary>
            ''' Filled from ComandoEspecialCorteCobranzaFactorización1 over the consolidated
            ''' Cobranza. The cobranza payment pools read there may already have been reduced by
            ''' amounts moved onto unpaid tickets.
            ''' </summary>
            Dim SUM_COB_EFE As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorteCobranzaFactorización2 over the consolidated
            ''' Cobranza.
            ''' </summary>
            Dim SUM_COB_TAR As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorteCobranzaFactorización3 over the consolidated
            ''' Cobranza.
            ''' </summary>
            Dim SUM_COB_TD As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorteCobranzaFactorización4 over the consolidated
            ''' Cobranza.
            ''' </summary>
            Dim SUM_COB_TB As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_COB_SUB over the consolidated Cobranza. A
            ''' cobranza whose applications all went to settled or rebuilt tickets is absent from
            ''' that list and adds nothing here.
            ''' </summary>
            Dim SUM_COB_SUB As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_COB_DSC over the consolidated Cobranza.
            ''' </summary>
            Dim SUM_COB_DSC As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_COB_IVA over the consolidated Cobranza.
            ''' </summary>
            Dim SUM_COB_IVA As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_COB_ISR_RET over the consolidated Cobranza.
            ''' </summary>
            Dim SUM_COB_ISR_RET As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_COB_IVA_RET over the consolidated Cobranza.
            ''' </summary>
            Dim SUM_COB_IVA_RET As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_COB_TOT. Each consolidated cobranza's Total was
            ''' overwritten with the sum of its remaining application amounts, so the collection
            ''' totals see that rewritten value.
            ''' </summary>
            Dim SUM_COB_TOT As Decimal
            ''' <summary>
            ''' The three cash fields come from MovimientosEfectivo, not from tickets or
            ''' collections. The reconciliation never touches them.
            ''' </summary>
            Dim SUM_EFE_ING As Decimal
            ''' <summary>
            ''' Filled from ComandoEspecialCorte_SUM_EFE_RET over MovimientosEfectivo.
            ''' </summary>
            Dim SUM_EFE_RET As Decimal
            ''' <summary>
            ''' Filled by its own command, not computed from SUM_EFE_ING and SUM_EFE_RET. A template
            ''' that needs a different combination can write it as a formula.
            ''' </summary>
            Dim SUM_EFE_TOT As Decimal

        End Structure

        ''' <summary>
        ''' Prints a sale ticket from a CRLF template. Setting lines (logo, copies, characters per
        ''' row, top margin) configure the printer, and the detail block repeats per sale line.
        ''' Every other line is resolved against the document, and then the license footer is
        ''' appended.
        ''' </summary>
        Public Sub ImprimeTicket(ByVal ParentForm As IWin32Window,
                                ByVal ConfiguraciónReporte As String,
                                ByVal Impresora As String,
                                ByVal Documento As Database.Módulos.PuntoDeVenta.Documentos.Registro,
                                Optional ByVal NombreTicket As String = "",
                                Optional ByVal TipoDeCambio As Database.Módulos.Generales.TiposDeCambio.Colección = Nothing
            )

            ' Both passes use this flag. The first pass leaves it True once it meets the opening
            ' tag, which is why it is cleared before the second pass.
            Dim EstáEnEtiquetaDetalle As Boolean = False
            ' Holds the logo, the layout settings and every row built below. The method disposes
            ' it after printing, whatever the print outcome.
            Dim Imp As New Core.Funciones.ImpresiónDirecta
            ' Stays at one unless a copies line supplies a numeric value. A zero or negative count
            ' from the template is passed to Imprimir unchanged.
            Dim Copias As Integer = 1

            ' Only CRLF separates template lines, and empty entries are dropped. A blank template
            ' line therefore never prints, and text joined only by LF stays on one line.
            Dim Líneas As String() = ConfiguraciónReporte.Split(New String() {ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries)
            ' Raw template text of the detail lines, captured before their slots in Líneas are
            ' overwritten. The second pass expands from this list, never from Líneas.
            Dim EtiquetaDetalles As New List(Of String)
            ' Starts at -1 because it is incremented at the top of each iteration, so the first
            ' line gets index 0 and Índice always matches the element being read.
            Dim Índice As Integer = -1
            ' Marks whether the first line inside the block has been replaced yet. Only that line
            ' gets the start placeholder; every later block line gets the omit placeholder.
            Dim PrimerRenglónDetalle As Boolean = False

            ' First pass. It gathers the lines of the first detail block into EtiquetaDetalles and
            ' overwrites them in Líneas: the first becomes RenglónDetalleInicio and the rest
            ' RenglónDetalleOmitir. The tag lines stay in place, so the second pass still opens
            ' the block, reaches the placeholder and expands the whole block once per item. The
            ' raw item text is never substituted against the document.
            For Each l In Líneas
                Índice += 1
                ' Tags are tested against the upper-cased line, so the tag constants must be upper
                ' case to be recognised.
                If l.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalle) Then
                    ' The opening tag line itself is neither collected nor overwritten, so the
                    ' second pass meets it again and opens the block there.
                    EstáEnEtiquetaDetalle = True
                Else
                    ' Scanning stops at the first closing tag, so a second detail block is neither
                    ' collected nor rewritten.
                    If l.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalleFin) Then
                        ' Lines before the opening tag, and the opening tag itself, are handled by
                        ' the other branches, so leaving at the closing tag only skips the rest of
                        ' the template.
                        Exit For
                    End If
                    ' Only lines after the opening tag reach here with the flag set. Setting lines
                    ' and other tags inside the block are collected as detail text as well.
                    If EstáEnEtiquetaDetalle Then
                        ' The line is stored as written in the template. The parenthesis
                        ' replacement of the second pass is never applied to the repeated text.
                        EtiquetaDetalles.Add(l)
                        If Not PrimerRenglónDetalle Then
                            PrimerRenglónDetalle = True
                            ' Assigning to Líneas(Índice) inside this For Each is allowed for
                            ' arrays and only changes the element already read, so the scan
                            ' continues normally.
                            Líneas(Índice) = ConstantesCampos.RenglónDetalleInicio
                        Else
                            ' Every other collected line becomes the omit placeholder. The second
                            ' pass therefore still visits that slot, but not with the original
                            ' detail text.
                            Líneas(Índice) = ConstantesCampos.RenglónDetalleOmitir
                        End If
                    End If
                End If
            Next

            ' Reset for the second pass, because the first pass leaves it set.
            EstáEnEtiquetaDetalle = False

            ' Second pass over the rewritten Líneas. Setting lines, tags and plain lines are
            ' handled in template order, so a setting placed after content still applies to the
            ' whole print.
            For Each l In Líneas

                ' A local copy is needed because the loop variable of For Each cannot be
                ' reassigned, and the parenthesis replacement below changes the text.
                Dim Lín As String = l

                ' This runs before every prefix test, so tags and fields see the replaced
                ' parenthesis. ImprimeCorte, ImprimePago, ImprimeEfectivo, ImprimeCooperativaSaldo
                ' and ImprimeCooperativaCorte do not do this step.
                Lín = Lín.Replace(ConstantesGeneralesDelSistema.ParréntesisIzquierdo, ConstantesCampos.ParréntesisIzquierdo)

                ' Permission lines are consumed here and never print.
                If Lín.ToUpper.StartsWith(ConstantesCampos.CampoPermitir) OrElse Lín.ToUpper.StartsWith(ConstantesCampos.CampoNoPermitir) Then
                    ' These lines are dropped before any other test, so a permission line that
                    ' also starts like a setting or tag never acts as one.
                    Continue For
                End If

                ' The keyword is removed as a regular expression, case-insensitively and wherever
                ' it occurs. What remains must be an existing file path; otherwise the logo stays
                ' unset without any message. A later logo line replaces an earlier one.
                If Lín.ToUpper.StartsWith(ConstantesCampos.LogotipoAutomático) Then
                    ' The keyword constant is used as a regular-expression pattern, so any
                    ' metacharacters it contains act as regex syntax and not as literal text.
                    Dim arch As String = Regex.Replace(Lín, ConstantesCampos.LogotipoAutomático, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' If the file does not exist, Logotipo keeps any value set by an earlier logo
                    ' line, or stays unset.
                    If IO.File.Exists(arch) Then
                        ' GDI+ keeps the image file open until the Bitmap is disposed.
                        Imp.Logotipo = Bitmap.FromFile(arch)
                    End If

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.ImpresiónCopias) Then

                    ' Removing the keyword with IgnoreCase matches the upper-cased StartsWith test
                    ' above, so a lower-case keyword in the template is both recognised and
                    ' stripped.
                    Dim CopiasTMP As String = Regex.Replace(Lín, ConstantesCampos.ImpresiónCopias, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' The slash form lets one template choose different copy counts depending on
                    ' the document's Folio.
                    If CopiasTMP.Contains(ConstantesCampos.Slash) Then
                        ' Contains guarantees the split gives at least two parts, so both c(0) and
                        ' c(1) exist. Parts after the second are ignored.
                        Dim c = CopiasTMP.Split(CChar(ConstantesCampos.Slash))
                        ' With two counts, a document whose Folio is -1 uses the second count and
                        ' any other document uses the first.
                        If Documento.Folio = -1 Then
                            ' An empty or non-numeric second part fails IsNumeric and keeps the
                            ' default of one copy. No fallback to the first part is tried.
                            If IsNumeric(c(1).Trim) Then Copias = CInt(c(1).Trim)
                        Else
                            ' For every other folio the first part decides. An empty first part,
                            ' as in "/2", keeps one copy.
                            If IsNumeric(c(0).Trim) Then Copias = CInt(c(0).Trim)
                        End If
                    Else
                        ' A non-numeric value keeps the default of one copy. IsNumeric accepts
                        ' grouping and decimals, and CInt rounds half to even, so "2.5" gives 2
                        ' and "3.5" gives 4.
                        If IsNumeric(CopiasTMP.Trim) Then Copias = CInt(CopiasTMP.Trim)
                    End If


                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.CaracteresPorRenglón) Then

                    ' Unlike the copies value, this text is not trimmed before the numeric test.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.CaracteresPorRenglón, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IsNumeric(l1) Then
                        ' CInt rounds a fractional value half to even, so 40.5 gives 40 characters
                        ' per row.
                        Imp.CaracteresPorRenglón = CInt(l1)
                    End If

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.MargenSuperior) Then

                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.MargenSuperior, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IsNumeric(l1) Then
                        ' The matched text is assigned as it stands; it is not converted to an
                        ' integer first as the characters-per-row value is.
                        Imp.MargenSuperior = l1
                    End If

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalle) Then

                    ' In the second pass this is the original tag line. The line after it is the
                    ' placeholder that triggers the expansion.
                    EstáEnEtiquetaDetalle = True

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalleFin) Then

                    ' Closing the block here has an effect only when no placeholder reset the flag
                    ' first, for example when the block held no lines.
                    EstáEnEtiquetaDetalle = False

                ElseIf EstáEnEtiquetaDetalle Then

                    ' Every collected detail line is emitted for one sale line, in template order,
                    ' before moving on to the next sale line.
                    For Each renglón In Documento.Remisión.Renglones

                        ' A description that contains a line break prints its continuation as
                        ' extra wrapped rows after that item's template rows.
                        Dim AgregarDescripsionExtendida As Boolean = renglón.Descripción.Contains(ControlChars.CrLf)
                        ' Remains empty when no field in the item's template lines carries the
                        ' description command. The continuation rows below then take their layout
                        ' from ObtenerCampo of that empty text.
                        Dim RenglonDescripcionExtendida As String = ConstantesCampos.Vacío

                        ' Each sale line walks every collected template line. With two collected
                        ' lines and three sale lines, six template expansions are produced, in
                        ' item-major order.
                        For Each RenglónRepetir In EtiquetaDetalles

                            ' A new row starts for every template line and every item, so fields
                            ' from different template lines never share a row.
                            Dim lns As New Core.Funciones.ImpresiónDirecta.Renglón

                            ' Each brace-delimited segment becomes one field of the row.
                            For Each l2 In Core.Funciones.Textos.GetSubCadenas(RenglónRepetir, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                                ' Parsing happens per item, so each item gets fresh Campo objects,
                                ' and substituting into one item's fields never leaks into the
                                ' next.
                                Dim cp As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                                ' The new-row command flushes the row built so far. This lets one
                                ' template line print as several rows per item.
                                If cp.Texto.ToUpper.StartsWith(ConstantesCampos.ComandoEspecialNuevoRenglon) Then
                                    ' After a series expansion lns is Nothing, so a new-row
                                    ' command placed right after it adds no row.
                                    If lns IsNot Nothing Then Imp.Renglones.Add(lns)
                                    ' Fields that follow the new-row command on the same template
                                    ' line go into this fresh row.
                                    lns = New Core.Funciones.ImpresiónDirecta.Renglón
                                ElseIf cp.Texto.ToUpper.Contains(ConstantesCampos.ComandoEspecialSeries) Then
                                    ' Articles without series control print nothing for this field
                                    ' and add no row for it.
                                    If renglón.Artículo.ControlDeSeries Then
                                        ' The command text is removed, and whatever remains of the
                                        ' field text becomes a prefix repeated before every serial
                                        ' number.
                                        Dim CmS As String = cp.Texto.Replace(ConstantesCampos.ComandoEspecialSeries, ConstantesCampos.Vacío)
                                        ' Series are looked up with the Remisión's type and folio.
                                        ' GetSeries returns a comma-separated list; an empty list
                                        ' still yields one row holding only the prefix text.
                                        Dim Series = Database.Módulos.Inventarios.Series.Histórico.Registro.GetSeries(Documento.Sucursal.Código, Constantes.MóduloVentas, Documento.Remisión.Tipo.Código, Documento.Remisión.Folio, renglón.Artículo.Código, renglón.Renglón).Split(","c)
                                        ' Each serial number gets its own single-field row, so
                                        ' three serials produce three rows that share this field's
                                        ' layout.
                                        For Each serie In Series
                                            ' Fields gathered earlier in lns for this template
                                            ' line are replaced here without being added, so they
                                            ' do not print.
                                            lns = New Core.Funciones.ImpresiónDirecta.Renglón
                                            ' The field spec is parsed again for every serial, so
                                            ' each row gets its own Campo instance with the
                                            ' template's layout.
                                            cp = ObtenerCampo(l2)
                                            cp.Texto = CmS & serie.Trim
                                            ' The field is marked printable only when its text is
                                            ' non-empty.
                                            cp.Condición = CStr(IIf(cp.Texto <> ConstantesCampos.Vacío, ConstantesCampos.Permitir, ConstantesCampos.NoPermitir))
                                            ' The row holds only this field. Other fields of the
                                            ' template line do not appear on the serial rows.
                                            lns.Add(cp)
                                            ' Serial rows are added to the printer immediately, in
                                            ' GetSeries order, ahead of any row still being built
                                            ' for this item.
                                            Imp.Renglones.Add(lns)
                                            ' lns is left Nothing so the check after the field
                                            ' loop does not add an extra row.
                                            lns = Nothing
                                        Next
                                    End If
                                Else
                                    ' The raw field text is kept so the wrapped continuation rows
                                    ' reuse this field's position, width, alignment and padding.
                                    If cp.Texto.ToUpper.Contains(ConstantesCampos.ComandoEspecialDescripción) Then RenglonDescripcionExtendida = l2
                                    ' Detail fields and their conditions are resolved against the
                                    ' sale line, with no date, zero amounts and no exchange rates.
                                    cp.Texto = Templates.ReplaceForImpresiónDirecta(cp.Texto, renglón, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                                    ' The condition string is resolved with the same sale line as
                                    ' the text, so a field can be suppressed per item.
                                    cp.Condición = Templates.ReplaceForImpresiónDirecta(cp.Condición, renglón, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                                    ' Fields join the current row in template order. A new-row
                                    ' command changes which row later fields go into.
                                    lns.Add(cp)
                                End If
                            Next

                            ' Skips the row when a series or new-row command left it empty or
                            ' Nothing.
                            If lns IsNot Nothing AndAlso lns.Count > 0 Then Imp.Renglones.Add(lns)

                        Next

                        ' Decided before the template lines are expanded, from the raw description
                        ' of this sale line.
                        If AgregarDescripsionExtendida Then
                            Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                            ' Parsed once here so its LongitudMáxima can drive the wrap loop.
                            ' Inside the loop each row parses the spec again for its own field.
                            Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(RenglonDescripcionExtendida)
                            ' Only the second segment of the description prints, with the
                            ' double-row separator removed.
                            Dim SIGUIENTE_TEXTO As String = renglón.Descripción.Split(CChar(ControlChars.CrLf))(1).Replace(ConstantesCampos.ComandoEspecialRenglonesDoblesSeparador, ConstantesCampos.Vacío)
                            ' The text is wrapped at the field's LongitudMáxima. With a width of
                            ' 10 and 25 characters of text, the rows hold 10, 10 and 5 characters.
                            Do While SIGUIENTE_TEXTO.Length > 0
                                Dim LÍNEA_TEXTO As String = ConstantesCampos.Vacío
                                ' With the ObtenerCampo default of -1, or any width of zero or
                                ' less, the whole remainder goes on one row and the loop runs
                                ' once.
                                If c.LongitudMáxima <= 0 OrElse SIGUIENTE_TEXTO.Length <= c.LongitudMáxima Then
                                    ' The last piece, or the only one, takes the rest of the text,
                                    ' which ends the loop.
                                    LÍNEA_TEXTO = SIGUIENTE_TEXTO
                                    SIGUIENTE_TEXTO = ConstantesCampos.Vacío
                                Else
                                    ' A full-width chunk is cut here. Example: width 8 and 20
                                    ' characters give chunks of 8, 8 and 4.
                                    LÍNEA_TEXTO = SIGUIENTE_TEXTO.Substring(0, c.LongitudMáxima)
                                    ' The rest is carried into the next iteration. The loop ends
                                    ' when nothing is left, so it cannot run forever.
                                    SIGUIENTE_TEXTO = SIGUIENTE_TEXTO.Substring(c.LongitudMáxima)
                                End If
                                ' Each chunk gets its own row, placed after all template rows of
                                ' the same item.
                                l1 = New Core.Funciones.ImpresiónDirecta.Renglón
                                ' The raw spec is parsed again so the chunk keeps the description
                                ' field's position, alignment and fill character.
                                c = ObtenerCampo(RenglonDescripcionExtendida)
                                ' The chunk replaces the field text directly, so template commands
                                ' in the spec are not applied to continuation rows.
                                c.Texto = LÍNEA_TEXTO
                                ' Chunks come only from a non-empty remainder, so each one is
                                ' marked printable.
                                c.Condición = CStr(IIf(c.Texto <> ConstantesCampos.Vacío, ConstantesCampos.Permitir, ConstantesCampos.NoPermitir))
                                l1.Add(c)
                                Imp.Renglones.Add(l1)
                                ' Cleared because the row is already in Renglones. The next chunk
                                ' creates its own row.
                                l1 = Nothing
                            Loop
                        End If
                    Next

                    ' The block is closed right after the placeholder. The RenglónDetalleOmitir
                    ' lines that follow therefore fall to the plain-line branch instead of
                    ' repeating the expansion, unless the placeholder text matches one of the
                    ' earlier prefix tests.
                    EstáEnEtiquetaDetalle = False

                Else

                    ' A line outside the detail block always yields exactly one row, even when it
                    ' has no brace-delimited fields.
                    Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                    ' Text outside the braces does not become a field, so only brace-delimited
                    ' segments can reach the printout.
                    For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                        ' Layout parts after the field text are parsed by ObtenerCampo; anything
                        ' unparseable keeps its defaults.
                        Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                        ' Only lines outside the detail block receive NombreTicket and the
                        ' exchange rates.
                        c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, Documento, Nothing, 0, 0, ConstantesCampos.Vacío, NombreTicket, TipoDeCambio)
                        ' The condition is substituted against the whole document, so header and
                        ' footer fields can be shown or hidden by document data.
                        c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, Documento, Nothing, 0, 0, ConstantesCampos.Vacío, NombreTicket, TipoDeCambio)
                        ' Fields are added in template order. Their horizontal placement comes
                        ' from each field's PosiciónX, not from their order in the row.
                        l1.Add(c)
                    Next
                    ' The row is added even when empty, so a line with no fields still advances
                    ' the paper by one row.
                    Imp.Renglones.Add(l1)

                End If

            Next

            ' Licencia must be set here. Only ImprimeTicketPreparación treats a missing license as
            ' a demo.
            If EstructuraGlobal.Licencia.EsDemostrativo Then
                ' The demo footer adds the DemoGraciasPor row to the normal footer rows.
                ImprimeFooterDemo(Imp)
            Else
                ' Either footer is appended after the template content, so it always prints last.
                ImprimeFooter(Imp)
            End If

            ' A print failure is shown to the user and swallowed; the caller receives no
            ' indication of it.
            Try
                ' The copy count is handed to the printer object; this method does not repeat the
                ' rows itself.
                Imp.Imprimir(Impresora, Copias)
            Catch ex As Exception
                ' The error dialog is owned by ParentForm. Execution then continues to the
                ' disposal below.
                ShowErrorMessage(ex, ParentForm, Errores.TituloImprimir, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Errores.DetalleError, True, Nothing, 0)
            End Try

            ' Releases the rewritten line array. Nothing else holds it.
            Líneas = Nothing
            ' Disposal runs whether or not printing succeeded, because the Try above swallows
            ' print errors.
            Imp.Dispose() : Imp = Nothing

        End Sub

        ''' <summary>
        ''' Prints a kitchen order slip. Unlike ImprimeTicket, detail lines are collected until the
        ''' closing tag and expanded there, so the lines of a block with no closing tag never print.
        ''' </summary>
        Public Sub ImprimeTicketPreparación(ByVal ParentForm As Object,
                                            ByVal ConfiguraciónReporte As String,
                                            ByVal Impresora As String,
                                            ByVal DetallePreparación As List(Of DetallePreparaciónStruct),
                                            Optional ByVal NombreTicket As String = ""
            )

            ' Set by the opening tag and cleared by the closing tag. While it is set, lines are
            ' only collected.
            Dim EstáEnEtiquetaDetalle As Boolean = False
            ' Detail lines collected as written, after the parenthesis replacement. They are
            ' expanded once the closing tag is reached.
            Dim EtiquetaDetalles As New List(Of String)

            ' Receives settings and rows in template order. It is disposed at the end of the
            ' method after printing.
            Dim Imp As New Core.Funciones.ImpresiónDirecta
            ' Only the single-number copies form is read here; a slash form fails IsNumeric and
            ' keeps one copy.
            Dim Copias As Integer = 1

            ' Only CRLF separates template lines, and blank lines are dropped, as in the other
            ' print methods.
            For Each l In ConfiguraciónReporte.Split(New String() {ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim Lín As String = l
                ' Applied before every prefix test, so collected detail lines also carry the
                ' replaced parenthesis.
                Lín = Lín.Replace(ConstantesGeneralesDelSistema.ParréntesisIzquierdo, ConstantesCampos.ParréntesisIzquierdo)
                ' Permission lines are consumed and never print, even inside a detail block.
                If Lín.ToUpper.StartsWith(ConstantesCampos.CampoPermitir) OrElse Lín.ToUpper.StartsWith(ConstantesCampos.CampoNoPermitir) Then
                    Continue For
                End If
                ' Logo lines are applied wherever they appear, even inside a detail block, because
                ' this test comes before the block flag is checked.
                If Lín.ToUpper.StartsWith(ConstantesCampos.LogotipoAutomático) Then
                    ' The keyword is used as a case-insensitive regex pattern and removed wherever
                    ' it occurs in the line.
                    Dim arch As String = Regex.Replace(Lín, ConstantesCampos.LogotipoAutomático, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IO.File.Exists(arch) Then
                        ' A missing file leaves any previously set logo in place.
                        Imp.Logotipo = Bitmap.FromFile(arch)
                    End If
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.ImpresiónCopias) Then
                    ' Only the keyword is removed; the remaining text is trimmed below before the
                    ' numeric test.
                    Dim CopiasTMP As String = Regex.Replace(Lín, ConstantesCampos.ImpresiónCopias, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' A fractional value is rounded half to even by CInt.
                    If IsNumeric(CopiasTMP.Trim) Then Copias = CInt(CopiasTMP.Trim)
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.CaracteresPorRenglón) Then
                    ' This text is not trimmed before the numeric test.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.CaracteresPorRenglón, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IsNumeric(l1) Then
                        ' Applies to the whole slip, including the rows added before this line.
                        Imp.CaracteresPorRenglón = CInt(l1)
                    End If
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.MargenSuperior) Then
                    ' The keyword is removed case-insensitively, as a regex pattern.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.MargenSuperior, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IsNumeric(l1) Then
                        ' Assigned as the matched text, as in ImprimeTicket.
                        Imp.MargenSuperior = l1
                    End If
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalle) Then
                    ' The opening tag line itself produces no row.
                    EstáEnEtiquetaDetalle = True
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalleFin) Then
                    ' Cleared before the expansion, so lines after the closing tag are handled as
                    ' plain lines again.
                    EstáEnEtiquetaDetalle = False
                    ' Every collected line is repeated for each entry, in template order.
                    For Each detalle In DetallePreparación
                        ' For each entry the template lines are emitted in order, so the slip is
                        ' grouped by entry.
                        For Each RenglónRepetir In EtiquetaDetalles
                            ' A new row per template line per entry keeps fields from different
                            ' template lines apart.
                            Dim lns As New Core.Funciones.ImpresiónDirecta.Renglón
                            ' Only brace-delimited segments become fields; other text on the line
                            ' is ignored.
                            For Each l2 In Core.Funciones.Textos.GetSubCadenas(RenglónRepetir, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                                ' The spec is parsed per entry, so each entry's fields are
                                ' separate objects.
                                Dim cp As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                                ' Tested on the upper-cased text, so the command is recognised in
                                ' any case.
                                If cp.Texto.ToUpper.StartsWith(ConstantesCampos.ComandoEspecialNuevoRenglon) Then
                                    ' The guard skips the Nothing left behind by the comment
                                    ' branch.
                                    If lns IsNot Nothing Then Imp.Renglones.Add(lns)
                                    ' Fields after the command on the same template line start a
                                    ' new row.
                                    lns = New Core.Funciones.ImpresiónDirecta.Renglón
                                ElseIf cp.Texto.ToUpper.Contains(ConstantesCampos.ComandoEspecialComentario) Then
                                    ' An empty comment adds no rows. A non-empty comment is
                                    ' wrapped at the field's LongitudMáxima, one row per piece: a
                                    ' width of 20 and a 45-character comment give rows of 20, 20
                                    ' and 5.
                                    If detalle.Comentario <> ConstantesCampos.Vacío Then
                                        ' A working copy is consumed piece by piece while
                                        ' Comentario stays intact.
                                        Dim tmp As String = detalle.Comentario
                                        ' The loop ends once the copy is consumed, because every
                                        ' iteration takes at least one character.
                                        Do While tmp.Length > 0
                                            Dim TextoLínea As String = ConstantesCampos.Vacío
                                            ' A width of zero or less, as with the ObtenerCampo
                                            ' default of -1, prints the whole comment on a single
                                            ' row.
                                            If cp.LongitudMáxima <= 0 OrElse tmp.Length <= cp.LongitudMáxima Then
                                                TextoLínea = tmp
                                                tmp = ConstantesCampos.Vacío
                                            Else
                                                ' A full-width piece is cut from the front of the
                                                ' remaining text.
                                                TextoLínea = tmp.Substring(0, cp.LongitudMáxima)
                                                ' The rest is kept for the next row.
                                                tmp = tmp.Substring(cp.LongitudMáxima)
                                            End If
                                            ' Each piece gets a fresh row that holds only the
                                            ' comment field.
                                            lns = New Core.Funciones.ImpresiónDirecta.Renglón
                                            ' Parsed again so every comment row keeps the template
                                            ' field's layout.
                                            cp = ObtenerCampo(l2)
                                            ' The piece replaces the field text, so any other text
                                            ' in the comment field spec is not printed.
                                            cp.Texto = TextoLínea
                                            ' The piece is never empty inside this loop, so it is
                                            ' always marked printable.
                                            cp.Condición = CStr(IIf(cp.Texto <> ConstantesCampos.Vacío, ConstantesCampos.Permitir, ConstantesCampos.NoPermitir))
                                            lns.Add(cp)
                                            ' Comment rows are added immediately, before any row
                                            ' still being built for the entry.
                                            Imp.Renglones.Add(lns)
                                            ' Cleared so the check after the field loop does not
                                            ' add this row a second time.
                                            lns = Nothing
                                        Loop
                                    End If
                                Else
                                    ' The quantity is formatted with two decimals in the current
                                    ' culture, so 1.5 prints as 1.50. Only these two commands are
                                    ' substituted here; the template replacer is not used.
                                    cp.Texto = cp.Texto.Replace(ConstantesCampos.ComandoEspecialCantidad, FormatNumber(detalle.Cantidad, 2)).Replace(ConstantesCampos.ComandoEspecialDescripción, detalle.Descripción)
                                    ' The field joins the current row. After a comment field lns
                                    ' is Nothing, so a field placed after it on the same template
                                    ' line would have no row to join.
                                    lns.Add(cp)
                                End If
                            Next
                            ' Adds the row under construction. Unlike ImprimeTicket, an empty row
                            ' left by a trailing new-row command is still added.
                            If lns IsNot Nothing Then Imp.Renglones.Add(lns)
                        Next
                    Next
                ElseIf EstáEnEtiquetaDetalle Then
                    ' Lines inside the block are only collected here; they print when the closing
                    ' tag is reached.
                    EtiquetaDetalles.Add(Lín)
                Else
                    ' Lines outside the block give exactly one row each, even with no fields.
                    Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                    ' Each brace-delimited segment becomes one field.
                    For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                        ' Layout parts are parsed and defaulted by ObtenerCampo.
                        Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                        ' Outside the block only CampoClienteNombre is substituted; any other
                        ' placeholder prints as written.
                        c.Texto = c.Texto.Replace(ConstantesCampos.CampoClienteNombre, NombreTicket)
                        ' The condition part of the field is kept as written, because nothing here
                        ' resolves it.
                        l1.Add(c)
                    Next
                    ' The row is added even when it has no fields, which keeps a blank line in the
                    ' slip.
                    Imp.Renglones.Add(l1)
                End If
            Next

            ' A missing license prints the demo footer.
            If EstructuraGlobal.Licencia Is Nothing OrElse EstructuraGlobal.Licencia.EsDemostrativo Then
                ' This check also tests Licencia for Nothing, so this method can print without a
                ' loaded license.
                ImprimeFooterDemo(Imp)
            Else
                ' The regular footer follows only when a license object exists and is not a demo.
                ImprimeFooter(Imp)
            End If

            ' Print failures are caught so the caller continues whatever happens.
            Try
                ' The copy count is passed through to the printer object.
                Imp.Imprimir(Impresora, Copias)
            Catch ex As Exception
                ' ParentForm may be Nothing. In that case a print failure is swallowed without any
                ' message.
                If ParentForm IsNot Nothing Then ShowErrorMessage(ex, ParentForm, Errores.TituloImprimir, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Errores.DetalleError, True, Nothing, 0)
            End Try

            ' Disposal runs after the Try, so it also follows a failed print.
            Imp.Dispose() : Imp = Nothing

        End Sub

        ''' <summary>
        ''' Prints the cash-register closing for Fecha in three steps. It first reconciles till
        ''' payments with collections, then computes every total once, then renders the template.
        ''' Tagged sections repeat per record; other fields print totals, formulas or values from
        ''' the current collection.
        ''' </summary>
        Public Sub ImprimeCorte(ByVal ParentForm As IWin32Window,
                                ByVal ConfiguraciónReporte As String,
                                ByVal Impresora As String,
                                ByVal Fecha As Date,
                                ByVal Documentos As Database.Módulos.PuntoDeVenta.Documentos.Colección,
                                ByVal Cobranza As Database.Módulos.Ventas.Documentos.Colección,
                                ByVal MovimientosEfectivo As Database.Módulos.PuntoDeVenta.Efectivo.Colección,
                                ByVal Caja As String,
                                Optional ByVal MostrarPreview As Boolean = False
            )

            ' This pass changes the caller's objects. Ticket payment fields, cobranza payment
            ' fields and application amounts are overwritten. The order of Documentos decides
            ' which ticket draws first on a cobranza shared by several tickets.
            Dim TicketsCanceladosAAgregar As New Database.Módulos.PuntoDeVenta.Documentos.Colección
            ' Every ticket passed in is visited once, in the caller's order. That order matters
            ' because cobranza payment pools are consumed as tickets are processed.
            For Each d In Documentos
                ' Only active and invoiced tickets take part in the reconciliation. Cancelled
                ' tickets are set aside for their own section. Any other status is left out of
                ' both.
                If d.Remisión.Estatus <> Constantes.EstatusActivo AndAlso d.Remisión.Estatus <> Constantes.EstatusFacturado Then
                    ' Cancelled tickets skip the reconciliation entirely, so their payment fields
                    ' keep their stored amounts.
                    If d.Remisión.Estatus = Constantes.EstatusCancelado Then
                        ' Collected for the cancelled-tickets section, which iterates this list
                        ' instead of filtering Documentos again.
                        TicketsCanceladosAAgregar.Add(d)
                    End If
                    ' Tickets with any status other than active, invoiced or cancelled are neither
                    ' reconciled nor set aside.
                    Continue For
                End If
                ' When the till payments reach the ticket total, the ticket is settled. Every
                ' cobranza application dated on or after Fecha that points at it is zeroed, so the
                ' same money is not counted once in the ticket totals and again in the collections
                ' section.
                If d.PagoEfectivo +
                            d.PagoTarjeta +
                            d.PagoDébito +
                            d.PagoTransferencia >= d.Remisión.Total Then
                    ' Every cobranza is scanned for each settled ticket, so the pass does tickets
                    ' times cobranzas work.
                    For Each c In Cobranza
                        ' Dates are compared as formatted text. This orders correctly only while
                        ' AñoMesDía produces fixed-width, year-first strings. Cobranza dated
                        ' before Fecha is left untouched.
                        If c.Fecha.ToString(ConstantesFormatosFecha.AñoMesDía) >= Fecha.ToString(ConstantesFormatosFecha.AñoMesDía) Then
                            ' Every application of a qualifying cobranza is checked, because one
                            ' cobranza can pay several documents.
                            For Each app In c.Aplicaciones
                                ' An application belongs to the ticket only when branch, reference
                                ' type and reference folio all match.
                                If app.Sucursal = d.Sucursal.Código AndAlso app.ReferenciaTipo = d.ReferenciaTipo AndAlso app.ReferenciaFolio = d.ReferenciaFolio Then
                                    ' Only the application amount is zeroed. The cobranza's
                                    ' payment pools stay as they were, and consolidation later
                                    ' drops the cobranza if no application keeps an amount.
                                    app.Importe = 0
                                End If
                            Next
                        End If
                    Next
                Else
                    ' A ticket the till did not fully pay is rebuilt from collections. Its four
                    ' payment fields are cleared and then refilled from the cobranza applications
                    ' that name this ticket, so the closing shows money actually received instead
                    ' of the amounts recorded at sale time.
                    d.PagoEfectivo = 0
                    d.PagoTarjeta = 0
                    d.PagoDébito = 0
                    d.PagoTransferencia = 0
                    ' Cobranzas are scanned in collection order, and a ticket can draw from
                    ' several of them.
                    For Each c In Cobranza
                        ' Uses the same text comparison of dates as the settled-ticket branch, so
                        ' both branches consider the same cobranzas.
                        If c.Fecha.ToString(ConstantesFormatosFecha.AñoMesDía) >= Fecha.ToString(ConstantesFormatosFecha.AñoMesDía) Then
                            ' Each matching application is drawn in full, or as far as the
                            ' cobranza's pools allow.
                            For Each app In c.Aplicaciones
                                ' The same three-part key as the settled branch links an
                                ' application to the ticket.
                                If app.Sucursal = d.Sucursal.Código AndAlso app.ReferenciaTipo = d.ReferenciaTipo AndAlso app.ReferenciaFolio = d.ReferenciaFolio Then
                                    ' Each application amount is drawn from the cobranza's payment
                                    ' pools in a fixed order: cash, card, debit, then transfer.
                                    ' Each pool shrinks as it is used. Example: app.Importe 500
                                    ' against PagoEfectivo 300 and PagoTarjeta 400 gives the
                                    ' ticket 300 cash and 200 card, leaves the cobranza with 0
                                    ' cash and 200 card, and sets app.Importe to 0.
                                    Dim Importe As Double = app.Importe
                                    ' An empty cash pool is skipped, and the whole amount moves on
                                    ' to the card pool.
                                    If c.PagoEfectivo > 0 Then
                                        ' The pool covers everything that is left, so the draw
                                        ' stops here with Importe at zero.
                                        If c.PagoEfectivo >= Importe Then
                                            d.PagoEfectivo += Importe
                                            c.PagoEfectivo -= Importe
                                            Importe = 0
                                        Else
                                            ' The pool is smaller than the amount, so it is
                                            ' emptied and the difference moves on to the next
                                            ' pool.
                                            d.PagoEfectivo += c.PagoEfectivo
                                            Importe -= c.PagoEfectivo
                                            c.PagoEfectivo = 0
                                        End If
                                    End If
                                    ' When Importe is already zero, this branch still runs for a
                                    ' positive pool but moves nothing, because the pool is at
                                    ' least zero.
                                    If c.PagoTarjeta > 0 Then
                                        ' Example continued: with 200 left and PagoTarjeta 400,
                                        ' the ticket gains 200 card and the pool keeps 200.
                                        If c.PagoTarjeta >= Importe Then
                                            d.PagoTarjeta += Importe
                                            c.PagoTarjeta -= Importe
                                            Importe = 0
                                        Else
                                            ' The card pool is emptied and the rest moves on to
                                            ' debit.
                                            d.PagoTarjeta += c.PagoTarjeta
                                            Importe -= c.PagoTarjeta
                                            c.PagoTarjeta = 0
                                        End If
                                    End If
                                    ' Debit is drawn only after cash and card, so it receives only
                                    ' what those two could not cover.
                                    If c.PagoDébito > 0 Then
                                        ' Covers what remains and sets Importe to zero.
                                        If c.PagoDébito >= Importe Then
                                            d.PagoDébito += Importe
                                            c.PagoDébito -= Importe
                                            Importe = 0
                                        Else
                                            ' The debit pool is emptied and the rest moves on to
                                            ' transfer.
                                            d.PagoDébito += c.PagoDébito
                                            Importe -= c.PagoDébito
                                            c.PagoDébito = 0
                                        End If
                                    End If
                                    ' Transfer is the last pool, so anything it cannot cover stays
                                    ' in Importe.
                                    If c.PagoTransferencia > 0 Then
                                        ' Covers what remains, which leaves the application fully
                                        ' matched.
                                        If c.PagoTransferencia >= Importe Then
                                            d.PagoTransferencia += Importe
                                            c.PagoTransferencia -= Importe
                                            Importe = 0
                                        Else
                                            ' Empties the transfer pool, and the leftover stays in
                                            ' Importe for the write-back.
                                            d.PagoTransferencia += c.PagoTransferencia
                                            Importe -= c.PagoTransferencia
                                            c.PagoTransferencia = 0
                                        End If
                                    End If
                                    ' Whatever no pool could cover stays in app.Importe. Only this
                                    ' remainder keeps the cobranza in the collections section
                                    ' after consolidation.
                                    app.Importe = Importe
                                End If
                            Next
                        End If
                    Next
                End If
            Next

            ' CONSOLIDAR COBRANZA
            Dim CobranzaConsolidada As New Database.Módulos.Ventas.Documentos.Colección
            ' Each cobranza's Total is replaced by the sum of its remaining application amounts,
            ' and only those with a positive sum are kept. Example: applications reduced to 0 and
            ' 150 leave Total 150 and the cobranza stays; all zeros drop it.
            For Each documento In Cobranza
                ' Total is overwritten, not added to, so whatever Total the cobranza carried
                ' before is lost to the rest of this closing.
                documento.Total = 0
                ' Each application counts with its amount after reconciliation: zero for settled
                ' tickets, the undrawn remainder for rebuilt ones, and the full amount for
                ' applications that matched no ticket.
                For Each app In documento.Aplicaciones
                    ' Example: applications of 0, 150 and 50 give a Total of 200.
                    documento.Total += app.Importe
                Next
                ' A cobranza with no applications sums to zero and is left out as well.
                If documento.Total > 0 Then CobranzaConsolidada.Add(documento)
            Next
            ' From here on Cobranza refers to the consolidated list, so the collection totals and
            ' the collections section see only money not matched to a ticket.
            Cobranza = CobranzaConsolidada

            ' Each total is produced by running the bare command text through the template
            ' replacer against the whole collection and converting the result. A non-numeric
            ' result makes CInt or CDec throw here, before anything prints and without a message
            ' box.
            Dim Totales As New TotalesCorteStruct

            ' Tickets de contado y crédito
            Totales.COUNT_TIC = CInt(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorteNumeroTicketsEmitidos, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Like every total below, this call passes Fecha, zero for both amounts and an empty
            ' Caja. Only the section rows and plain lines further down receive Caja.
            Totales.SUM_TIC_EFE = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorteFactorización1, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Runs after the reconciliation, so card payments moved onto unpaid tickets are
            ' included here.
            Totales.SUM_TIC_TAR = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorteFactorización2, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Debit payments moved from collections are included the same way.
            Totales.SUM_TIC_TD = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorteFactorización3, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Transfer payments moved from collections are included the same way.
            Totales.SUM_TIC_TB = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorteFactorización4, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' The replacer is called once per total, so the template lines reuse these values
            ' without running the replacer again.
            Totales.SUM_TIC_SUB = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_SUB, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Read from the same reconciled Documentos as the payment sums.
            Totales.SUM_TIC_DSC = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_DSC, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' The result is converted with CDec in the current culture.
            Totales.SUM_TIC_IVA = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_IVA, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Any conversion failure here raises before the printer object exists, so nothing
            ' prints.
            Totales.SUM_TIC_ISR_RET = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_ISR_RET, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Computed from Documentos, with no section filter applied.
            Totales.SUM_TIC_IVA_RET = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_IVA_RET, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Stored once and reused by the prefix chain and the formula replacement below.
            Totales.SUM_TIC_TOT = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_TOT, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Obtained from its own command, independent of SUM_TIC_CRE and SUM_TIC_TOT.
            Totales.SUM_TIC_CON = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_CON, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Obtained from its own command, independent of SUM_TIC_CON and SUM_TIC_TOT.
            Totales.SUM_TIC_CRE = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_CRE, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))

            ' Facturas directas
            Totales.COUNT_FAC = CInt(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorteNumeroFacturasEmitidas, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Invoice sums read the same Documentos as the ticket sums. Any split between tickets
            ' and invoices has to come from the command text.
            Totales.SUM_FAC_EFE = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_EFE, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Card payments of invoiced tickets may also have been rebuilt by the reconciliation.
            Totales.SUM_FAC_TAR = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_TAR, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Converted with CDec, so a non-numeric result stops the closing here.
            Totales.SUM_FAC_TD = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_TD, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Computed over the reconciled Documentos.
            Totales.SUM_FAC_TB = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_TB, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' The subtotal, discount, tax and total invoice commands use the ComandoEspecialCorte_
            ' spelling.
            Totales.SUM_FAC_SUB = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_SUB, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Read once and reused by every line of the closing.
            Totales.SUM_FAC_DSC = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_DSC, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Converted in the current culture.
            Totales.SUM_FAC_IVA = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_IVA, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Computed over the same Documentos as the tickets.
            Totales.SUM_FAC_ISR_RET = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_ISR_RET, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Computed over the same Documentos as the tickets.
            Totales.SUM_FAC_IVA_RET = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_IVA_RET, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Obtained from its own command, not derived from the other invoice sums.
            Totales.SUM_FAC_TOT = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_TOT, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Obtained from its own command.
            Totales.SUM_FAC_CON = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_CON, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Obtained from its own command.
            Totales.SUM_FAC_CRE = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_CRE, Documentos, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))

            ' Tickets de contado o crédito recibidas
            Totales.COUNT_COB = CInt(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialAbonoNumeroTicketsEmitidos, Cobranza, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Collection totals come from the consolidated Cobranza, after applications matched to
            ' tickets were removed.
            Totales.SUM_COB_EFE = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización1, Cobranza, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' The cobranza pools read here have already been reduced by whatever the
            ' reconciliation moved onto unpaid tickets.
            Totales.SUM_COB_TAR = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización2, Cobranza, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Only cobranzas with a positive consolidated Total take part.
            Totales.SUM_COB_TD = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización3, Cobranza, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Computed over the consolidated Cobranza.
            Totales.SUM_COB_TB = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización4, Cobranza, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Computed over the consolidated Cobranza.
            Totales.SUM_COB_SUB = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_COB_SUB, Cobranza, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Computed over the consolidated Cobranza.
            Totales.SUM_COB_DSC = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_COB_DSC, Cobranza, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Computed over the consolidated Cobranza.
            Totales.SUM_COB_IVA = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_COB_IVA, Cobranza, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Computed over the consolidated Cobranza.
            Totales.SUM_COB_ISR_RET = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_COB_ISR_RET, Cobranza, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Computed over the consolidated Cobranza.
            Totales.SUM_COB_IVA_RET = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_COB_IVA_RET, Cobranza, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Each cobranza's Total now equals the sum of its remaining application amounts, which
            ' is the figure this command sees.
            Totales.SUM_COB_TOT = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_COB_TOT, Cobranza, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))

            ' Efectivo
            Totales.SUM_EFE_ING = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_EFE_ING, MovimientosEfectivo, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Cash totals use MovimientosEfectivo exactly as passed in; nothing is filtered here.
            Totales.SUM_EFE_RET = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_EFE_RET, MovimientosEfectivo, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))
            ' Obtained from its own command rather than computed from the income and withdrawal
            ' sums.
            Totales.SUM_EFE_TOT = CDec(Templates.ReplaceForImpresiónDirecta(ConstantesCampos.ComandoEspecialCorte_SUM_EFE_TOT, MovimientosEfectivo, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing))

            ' Each section has its own flag. They are not mutually exclusive, so a template can
            ' open a second section before closing the first.
            Dim EstáEnEtiquetaTickets As Boolean = False
            ' Set and cleared by the cancelled-tickets tags; while it is set, each line repeats
            ' over TicketsCanceladosAAgregar.
            Dim EstáEnEtiquetaTicketsCancelados As Boolean = False
            ' While it is set, each line repeats over the invoiced tickets in Documentos.
            Dim EstáEnEtiquetaFacturas As Boolean = False
            ' While it is set, each line repeats over the consolidated Cobranza.
            Dim EstáEnEtiquetaCobranza As Boolean = False
            ' While it is set, each line repeats over every cash movement, with no status filter.
            Dim EstáEnEtiquetaMovimientosEfectivo As Boolean = False

            ' Holds the collection of the section opened most recently. It is never reset when a
            ' section closes, so a plain line placed after a cash-movements section is resolved
            ' against MovimientosEfectivo.
            Dim Documentos_a_Utilizar As Object = Documentos

            ' Created only after all totals are computed, so a failed total conversion leaves
            ' nothing to dispose.
            Dim Imp As New Core.Funciones.ImpresiónDirecta
            ' Stays at one unless a numeric copies line appears.
            Dim Copias As Integer = 1
            ' Template lines are split on CRLF only, and blank entries are dropped.
            For Each l In ConfiguraciónReporte.Split(New String() {ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries)
                ' A local copy of the line, which is never changed here.
                Dim Lín As String = l

                ' Permission lines are consumed before any tag or setting test.
                If Lín.ToUpper.StartsWith(ConstantesCampos.CampoPermitir) OrElse Lín.ToUpper.StartsWith(ConstantesCampos.CampoNoPermitir) Then
                    Continue For
                End If

                ' Logo lines work anywhere in the template, including inside sections, because
                ' this test comes first.
                If Lín.ToUpper.StartsWith(ConstantesCampos.LogotipoAutomático) Then

                    ' The keyword is removed case-insensitively as a regex pattern.
                    Dim Archivo As String = Regex.Replace(Lín, ConstantesCampos.LogotipoAutomático, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)

                    ' A missing file leaves the logo unchanged.
                    If IO.File.Exists(Archivo) Then Imp.Logotipo = Bitmap.FromFile(Archivo)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.ImpresiónCopias) Then

                    ' Only a single copy count is read here; the two-value form used by
                    ' ImprimeTicket is not handled.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.ImpresiónCopias, ConstantesCampos.Vacío, RegexOptions.IgnoreCase).Trim
                    If IsNumeric(l1) Then Copias = CInt(l1)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.CaracteresPorRenglón) Then

                    ' Not trimmed before the numeric test.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.CaracteresPorRenglón, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' CInt rounds a fractional value half to even.
                    If IsNumeric(l1) Then Imp.CaracteresPorRenglón = CInt(l1)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.MargenSuperior) Then

                    ' The keyword is removed as a case-insensitive regex.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.MargenSuperior, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' Assigned as the matched text.
                    If IsNumeric(l1) Then Imp.MargenSuperior = l1

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaEmpiezaAgregarRenglonesDenotadosPorEtiquetaTickets) Then

                    ' Sets the collection for plain lines that come later, even after this section
                    ' closes.
                    Documentos_a_Utilizar = Documentos
                    ' Every template line from here to the closing tag repeats per active ticket.
                    EstáEnEtiquetaTickets = True

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaTerminaAgregarRenglonesDenotadosPorEtiquetaTickets) Then

                    ' Only the flag is cleared; Documentos_a_Utilizar keeps pointing at
                    ' Documentos.
                    EstáEnEtiquetaTickets = False

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaEmpiezaAgregarRenglonesDenotadosPorEtiquetaTicketsCancelados) Then

                    ' Plain lines after this point resolve against the cancelled tickets.
                    Documentos_a_Utilizar = TicketsCanceladosAAgregar
                    ' Each line in the section repeats for every cancelled ticket.
                    EstáEnEtiquetaTicketsCancelados = True

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaTerminaAgregarRenglonesDenotadosPorEtiquetaTicketsCancelados) Then

                    ' Clears only the flag.
                    EstáEnEtiquetaTicketsCancelados = False

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaEmpiezaAgregarRenglonesDenotadosPorEtiquetaFacturas) Then

                    ' Invoices use the whole Documentos collection; the status filter sits in the
                    ' section loop.
                    Documentos_a_Utilizar = Documentos
                    ' Each line in the section repeats for every invoiced ticket.
                    EstáEnEtiquetaFacturas = True

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaTerminaAgregarRenglonesDenotadosPorEtiquetaFacturas) Then

                    ' Clears only the flag.
                    EstáEnEtiquetaFacturas = False

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaEmpiezaAgregarRenglonesDenotadosPorEtiquetaCobranza) Then

                    ' This is the consolidated list, because Cobranza was reassigned before
                    ' rendering.
                    Documentos_a_Utilizar = Cobranza
                    ' Each line in the section repeats for every consolidated cobranza.
                    EstáEnEtiquetaCobranza = True

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaTerminaAgregarRenglonesDenotadosPorEtiquetaCobranza) Then

                    ' Clears only the flag.
                    EstáEnEtiquetaCobranza = False

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaEmpiezaAgregarRenglonesDenotadosPorEtiquetaMovimientosEfectivo) Then

                    ' Cash movements are used exactly as passed in.
                    Documentos_a_Utilizar = MovimientosEfectivo
                    ' Each line in the section repeats for every movement.
                    EstáEnEtiquetaMovimientosEfectivo = True

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaTerminaAgregarRenglonesDenotadosPorEtiquetaMovimientosEfectivo) Then

                    ' Clears only the flag, so Documentos_a_Utilizar stays on MovimientosEfectivo.
                    EstáEnEtiquetaMovimientosEfectivo = False

                Else

                    ' When several sections are open at once, the first flag that is true in this
                    ' chain wins: tickets, cancelled, invoices, collections, then cash movements.
                    If EstáEnEtiquetaTickets Then

                        ' Inside the tickets section each template line prints once per active
                        ' ticket. Invoiced tickets appear only in the invoices section, which
                        ' repeats this loop for EstatusFacturado.
                        For Each d In Documentos
                            ' The status is read from the ticket's Remisión. A ticket set aside as
                            ' cancelled never matches here.
                            If d.Remisión.Estatus = Constantes.EstatusActivo Then
                                ' One row per ticket per template line.
                                Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                                ' Inside a section, fields go straight to the replacer. Total
                                ' commands and formulas are recognised only in plain lines outside
                                ' every section.
                                For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                                    ' The spec is parsed again for every ticket.
                                    Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                                    ' The ticket's payment fields at this point are the reconciled
                                    ' values, not the ones stored at sale time.
                                    c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, d, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                                    ' The condition is evaluated per ticket, so individual tickets
                                    ' can hide fields.
                                    c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, d, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                                    ' Fields are added in template order.
                                    l1.Add(c)
                                Next
                                ' Added even when empty, so each active ticket yields one row per
                                ' template line.
                                Imp.Renglones.Add(l1)
                            End If
                        Next

                    ElseIf EstáEnEtiquetaTicketsCancelados Then

                        ' Every ticket set aside as cancelled prints here, with no further filter.
                        For Each d In TicketsCanceladosAAgregar
                            ' One row per cancelled ticket per template line.
                            Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                            ' Fields are taken from the braces on the line.
                            For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                                ' Parsed for every cancelled ticket.
                                Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                                ' Cancelled tickets keep their stored payment fields, because the
                                ' reconciliation skipped them.
                                c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, d, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                                ' The condition is evaluated per cancelled ticket.
                                c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, d, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                                ' Added in template order.
                                l1.Add(c)
                            Next
                            ' Each cancelled ticket yields one row per template line.
                            Imp.Renglones.Add(l1)
                        Next

                    ElseIf EstáEnEtiquetaFacturas Then

                        ' The whole Documentos collection is walked, and the status test picks the
                        ' invoiced tickets.
                        For Each d In Documentos
                            ' Only invoiced tickets print in this section.
                            If d.Remisión.Estatus = Constantes.EstatusFacturado Then
                                ' One row per invoiced ticket per template line.
                                Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                                ' Fields are taken from the braces on the line.
                                For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                                    ' Parsed for every invoiced ticket.
                                    Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                                    ' Invoiced tickets were reconciled like active ones, so their
                                    ' payment fields may have been rebuilt.
                                    c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, d, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                                    ' The condition is evaluated per invoiced ticket.
                                    c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, d, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                                    ' Added in template order.
                                    l1.Add(c)
                                Next
                                ' Each invoiced ticket yields one row per template line.
                                Imp.Renglones.Add(l1)
                            End If
                        Next

                    ElseIf EstáEnEtiquetaCobranza Then

                        ' Only cobranzas with a positive consolidated Total are listed.
                        For Each doc In Cobranza
                            ' One row per cobranza per template line.
                            Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                            ' Fields are taken from the braces on the line.
                            For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                                ' Parsed for every cobranza.
                                Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                                ' The cobranza's Total and payment pools reflect the
                                ' reconciliation and consolidation.
                                c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, doc, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                                ' The condition is evaluated per cobranza.
                                c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, doc, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                                ' Added in template order.
                                l1.Add(c)
                            Next
                            ' Each cobranza yields one row per template line.
                            Imp.Renglones.Add(l1)
                        Next

                    ElseIf EstáEnEtiquetaMovimientosEfectivo Then

                        ' Every movement passed in is listed; no status is checked.
                        For Each doc In MovimientosEfectivo
                            ' One row per movement per template line.
                            Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                            ' Fields are taken from the braces on the line.
                            For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                                ' Parsed for every movement.
                                Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                                ' Resolved against the single movement.
                                c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, doc, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                                ' The condition is evaluated per movement.
                                c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, doc, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                                ' Added in template order.
                                l1.Add(c)
                            Next
                            ' Each movement yields one row per template line.
                            Imp.Renglones.Add(l1)
                        Next

                    Else

                        ' A plain line outside every section gives exactly one row.
                        Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón

                        ' Each brace-delimited segment becomes one field.
                        For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                            ' Each field is parsed before the command tests run against its text
                            ' part.
                            Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                            ' Total commands are recognised by prefix, case-sensitively, and the
                            ' first match wins. A command whose text begins with another command's
                            ' text must sit above it in this chain. FormatNumber with -1 digits
                            ' uses the regional default number of decimals.
                            If c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorteNumeroTicketsEmitidos) Then
                                c.Texto = FormatNumber(Totales.COUNT_TIC, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorteFactorización1) Then
                                ' Matched only when the field text begins with the command; text
                                ' after the command is dropped, because the whole field text is
                                ' replaced.
                                c.Texto = FormatNumber(Totales.SUM_TIC_EFE, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorteFactorización2) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_TIC_TAR, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorteFactorización3) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_TIC_TD, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorteFactorización4) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_TIC_TB, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_SUB) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_TIC_SUB, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_DSC) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_TIC_DSC, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_IVA) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_TIC_IVA, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_ISR_RET) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_TIC_ISR_RET, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_IVA_RET) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_TIC_IVA_RET, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_TOT) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_TIC_TOT, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_CON) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_TIC_CON, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_CRE) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_TIC_CRE, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorteNumeroFacturasEmitidas) Then
                                ' An Integer count is formatted the same way as the sums, so the
                                ' regional default decimals apply to it too.
                                c.Texto = FormatNumber(Totales.COUNT_FAC, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_EFE) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_EFE, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_TAR) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_TAR, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_TD) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_TD, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_TB) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_TB, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_SUB) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_SUB, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_DSC) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_DSC, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_IVA) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_IVA, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_ISR_RET) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_ISR_RET, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_IVA_RET) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_IVA_RET, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_TOT) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_TOT, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_CON) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_CON, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_CRE) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_FAC_CRE, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialAbonoNumeroTicketsEmitidos) Then
                                ' The count comes from the consolidated Cobranza.
                                c.Texto = FormatNumber(Totales.COUNT_COB, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización1) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_COB_EFE, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización2) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_COB_TAR, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización3) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_COB_TD, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización4) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_COB_TB, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_COB_SUB) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_COB_SUB, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_COB_DSC) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_COB_DSC, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_COB_IVA) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_COB_IVA, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_COB_ISR_RET) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_COB_ISR_RET, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_COB_IVA_RET) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_COB_IVA_RET, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_COB_TOT) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_COB_TOT, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_EFE_ING) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_EFE_ING, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_EFE_RET) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_EFE_RET, -1)
                            ElseIf c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorte_SUM_EFE_TOT) Then
                                ' The value printed is the one computed before rendering.
                                c.Texto = FormatNumber(Totales.SUM_EFE_TOT, -1)
                            Else
                                ' A formula is recognised only when the field text begins with the
                                ' start marker, and only if no total command matched first.
                                If c.Texto.StartsWith(ConstantesCampos.ComandoEspecialCorteAlgebráicaIniciar) Then
                                    ' Replace removes every occurrence of the start marker, not
                                    ' only the leading one.
                                    Dim a = c.Texto.Replace(ConstantesCampos.ComandoEspecialCorteAlgebráicaIniciar, ConstantesCampos.Vacío)
                                    ' The last character of the formula text is dropped as its
                                    ' closing marker. The remainder must not be empty: Substring
                                    ' runs outside the Try below, so an empty remainder aborts the
                                    ' whole closing.
                                    a = a.Substring(0, a.Length - 1)
                                    ' Any CampoNoPermitir text is removed from the formula, and
                                    ' surrounding spaces are trimmed before the totals are
                                    ' substituted.
                                    a = a.Replace(ConstantesCampos.CampoNoPermitir, ConstantesCampos.Vacío).Trim
                                    ' Totals are spliced in as text through the current culture's
                                    ' conversion, so the evaluator receives numbers with the local
                                    ' decimal separator. If one command's text contains another's,
                                    ' the longer one must be replaced first, or part of it is
                                    ' consumed by the shorter.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorteNumeroTicketsEmitidos, Totales.COUNT_TIC)
                                    ' Each replacement covers every occurrence, so one total can
                                    ' appear several times in a formula.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorteFactorización1, Totales.SUM_TIC_EFE)
                                    ' Substituted after Factorización1, so that command's text is
                                    ' consumed first wherever the two overlap.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorteFactorización2, Totales.SUM_TIC_TAR)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorteFactorización3, Totales.SUM_TIC_TD)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorteFactorización4, Totales.SUM_TIC_TB)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_SUB, Totales.SUM_TIC_SUB)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_DSC, Totales.SUM_TIC_DSC)
                                    ' Runs before the ISR_RET and IVA_RET replacements, which
                                    ' matters wherever one command's text contains another's.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_IVA, Totales.SUM_TIC_IVA)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_ISR_RET, Totales.SUM_TIC_ISR_RET)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_IVA_RET, Totales.SUM_TIC_IVA_RET)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_TOT, Totales.SUM_TIC_TOT)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_CON, Totales.SUM_TIC_CON)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_TIC_CRE, Totales.SUM_TIC_CRE)
                                    ' Invoice totals are substituted after all ticket totals.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorteNumeroFacturasEmitidas, Totales.COUNT_FAC)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_EFE, Totales.SUM_FAC_EFE)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_TAR, Totales.SUM_FAC_TAR)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_TD, Totales.SUM_FAC_TD)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorted_SUM_FAC_TB, Totales.SUM_FAC_TB)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_SUB, Totales.SUM_FAC_SUB)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_DSC, Totales.SUM_FAC_DSC)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_IVA, Totales.SUM_FAC_IVA)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_ISR_RET, Totales.SUM_FAC_ISR_RET)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_IVA_RET, Totales.SUM_FAC_IVA_RET)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_TOT, Totales.SUM_FAC_TOT)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_CON, Totales.SUM_FAC_CON)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_FAC_CRE, Totales.SUM_FAC_CRE)
                                    ' Collection totals are substituted after all invoice totals,
                                    ' using the consolidated values.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialAbonoNumeroTicketsEmitidos, Totales.COUNT_COB)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización1, Totales.SUM_COB_EFE)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización2, Totales.SUM_COB_TAR)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización3, Totales.SUM_COB_TD)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorteCobranzaFactorización4, Totales.SUM_COB_TB)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_COB_SUB, Totales.SUM_COB_SUB)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_COB_DSC, Totales.SUM_COB_DSC)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_COB_IVA, Totales.SUM_COB_IVA)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_COB_ISR_RET, Totales.SUM_COB_ISR_RET)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_COB_IVA_RET, Totales.SUM_COB_IVA_RET)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_COB_TOT, Totales.SUM_COB_TOT)
                                    ' Cash totals are substituted last.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_EFE_ING, Totales.SUM_EFE_ING)
                                    ' Continues the fixed substitution order.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_EFE_RET, Totales.SUM_EFE_RET)
                                    ' Any text that matched no command is left in the formula for
                                    ' the evaluator as it stands.
                                    a = a.Replace(ConstantesCampos.ComandoEspecialCorte_SUM_EFE_TOT, Totales.SUM_EFE_TOT)
                                    ' Example: with SUM_TIC_EFE 1200 and SUM_COB_EFE 300, a
                                    ' formula adding those two commands evaluates to 1500 and
                                    ' prints with regional formatting. A failed evaluation or an
                                    ' exception prints ErrorEnFórmula instead of stopping the
                                    ' closing.
                                    Dim R As New EvaluadorStruct
                                    ' The Try covers only the evaluation, so a failing formula
                                    ' affects just this field.
                                    Try
                                        ' Called with Nothing as its second argument; the result
                                        ' carries its own success flag.
                                        R = Evaluar(a, Nothing)
                                        ' The flag decides between the number and the error text,
                                        ' even when no exception was raised.
                                        If R.EvaluaciónCorrecta Then
                                            ' The result is printed with regional default
                                            ' decimals, like the plain totals.
                                            c.Texto = FormatNumber(R.Resultado, -1)
                                        Else
                                            ' A formula that failed to evaluate prints the
                                            ' ErrorEnFórmula text in place of a number.
                                            c.Texto = ConstantesCampos.ErrorEnFórmula
                                        End If
                                    Catch ex As Exception
                                        ' An exception during evaluation prints the same error
                                        ' text, and the closing continues.
                                        c.Texto = ConstantesCampos.ErrorEnFórmula
                                    End Try
                                Else
                                    ' Any other field is resolved against the collection of the
                                    ' most recently opened section.
                                    c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, Documentos_a_Utilizar, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                                End If
                            End If
                            ' The condition is always resolved against that collection, even when
                            ' the field text was a total or a formula.
                            c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, Documentos_a_Utilizar, Fecha, 0, 0, Caja, ConstantesCampos.Vacío, Nothing)
                            ' Fields join the row in template order.
                            l1.Add(c)
                        Next
                        ' Each plain line adds one row, even with no fields.
                        Imp.Renglones.Add(l1)

                    End If

                End If

            Next

            ' Licencia is read without a Nothing check here.
            If EstructuraGlobal.Licencia.EsDemostrativo Then
                ' The demo footer is appended after all closing rows.
                ImprimeFooterDemo(Imp)
            Else
                ' The regular footer is appended after all closing rows.
                ImprimeFooter(Imp)
            End If

            ' Both preview and printing run inside this Try, so a failure in either is shown in
            ' the same error dialog.
            Try
                ' Preview renders a single copy into a maximised modal form and ignores Impresora
                ' and Copias. Nothing is sent to the printer.
                If MostrarPreview Then
                    ' The preview form is created only when MostrarPreview is set.
                    Dim p As New Formularios.PuntoDeVenta.MostrarTotales
                    ' The form opens maximised before the document is attached.
                    p.WindowState = FormWindowState.Maximized
                    ' The single-argument Imprimir returns the document that the preview control
                    ' displays.
                    p.ctrPrintPreviewControl.Document = Imp.Imprimir(1)
                    ' Modal, with ParentForm as owner; execution waits here until the user closes
                    ' the preview.
                    p.ShowDialog(ParentForm)
                    ' Disposed right after the dialog closes on the normal path.
                    p.Dispose()
                Else
                    ' Printing uses the template's copy count and the given printer.
                    Imp.Imprimir(Impresora, Copias)
                End If
            Catch ex As Exception
                ' The error is shown with ParentForm as owner, and the method then continues to
                ' its cleanup.
                ShowErrorMessage(ex, ParentForm, Errores.TituloImprimir, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Errores.DetalleError, True, Nothing, 0)
            End Try

            ' Only the local reference is released. The caller's Documentos keep the payment
            ' fields rewritten by the reconciliation.
            TicketsCanceladosAAgregar = Nothing
            ' Releases the local list. The cobranza objects it held are the caller's, with their
            ' Total and pools already changed.
            CobranzaConsolidada = Nothing
            ' Disposal runs after both preview and printing.
            Imp.Dispose() : Imp = Nothing

        End Sub

        ''' <summary>
        ''' Prints a payment receipt, one detail row per application, and can save the same receipt
        ''' as a JPEG under PathImagenesPagos.
        ''' </summary>
        Public Sub ImprimePago(ByVal ParentForm As IWin32Window,
                                ByVal ConfiguraciónReporte As String,
                                ByVal Impresora As String,
                                ByVal Documento As Database.Módulos.Ventas.Documentos.Registro,
                                Optional ByVal GuardarPago As Boolean = False
            )

            ' Set by the opening tag and cleared by the closing tag. While set, each template line
            ' repeats over the applications.
            Dim EstáEnEtiquetaDetalle As Boolean = False
            ' Receives settings and rows. It is disposed at the end of the method, after printing
            ' and the optional image save.
            Dim Imp As New Core.Funciones.ImpresiónDirecta
            ' Only the single-number copies form is read in this method.
            Dim Copias As Integer = 1

            ' Template lines are split on CRLF only, and blank entries are dropped.
            For Each l In ConfiguraciónReporte.Split(New String() {ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries)

                ' Local copy. No parenthesis replacement is made in this method.
                Dim Lín As String = l

                ' Permission lines are consumed and never print.
                If Lín.ToUpper.StartsWith(ConstantesCampos.CampoPermitir) OrElse Lín.ToUpper.StartsWith(ConstantesCampos.CampoNoPermitir) Then
                    Continue For
                End If

                ' Logo lines apply anywhere, including inside the detail block.
                If Lín.ToUpper.StartsWith(ConstantesCampos.LogotipoAutomático) Then
                    ' The keyword is removed case-insensitively as a regex pattern.
                    Dim arch As String = Regex.Replace(Lín, ConstantesCampos.LogotipoAutomático, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IO.File.Exists(arch) Then
                        ' A missing file leaves the logo unchanged.
                        Imp.Logotipo = Bitmap.FromFile(arch)
                    End If

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.ImpresiónCopias) Then

                    ' The remaining text is trimmed below before the numeric test.
                    Dim CopiasTMP As String = Regex.Replace(Lín, ConstantesCampos.ImpresiónCopias, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' A fractional value is rounded half to even by CInt.
                    If IsNumeric(CopiasTMP.Trim) Then Copias = CInt(CopiasTMP.Trim)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.CaracteresPorRenglón) Then

                    ' Not trimmed before the numeric test.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.CaracteresPorRenglón, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IsNumeric(l1) Then
                        ' Applies to the whole receipt.
                        Imp.CaracteresPorRenglón = CInt(l1)
                    End If

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.MargenSuperior) Then

                    ' The keyword is removed case-insensitively as a regex pattern.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.MargenSuperior, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IsNumeric(l1) Then
                        ' Assigned as the matched text.
                        Imp.MargenSuperior = l1
                    End If

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalle) Then

                    ' The tag line produces no row.
                    EstáEnEtiquetaDetalle = True

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalleFin) Then

                    ' Lines after the closing tag resolve against the whole payment again.
                    EstáEnEtiquetaDetalle = False

                ElseIf EstáEnEtiquetaDetalle Then

                    ' Inside the block each template line is expanded over all applications before
                    ' the next line is read. A two-line block therefore prints every application's
                    ' first line, then every application's second line.
                    For Each Aplicación In Documento.Aplicaciones
                        ' One row per application per template line.
                        Dim lns As New Core.Funciones.ImpresiónDirecta.Renglón
                        ' Fields are taken from the braces on the line. No new-row or series
                        ' command is handled in this block.
                        For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                            ' Parsed for every application.
                            Dim cp As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                            ' Resolved against the single application, with no date, zero amounts
                            ' and no exchange rates.
                            cp.Texto = Templates.ReplaceForImpresiónDirecta(cp.Texto, Aplicación, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                            ' The condition is evaluated per application.
                            cp.Condición = Templates.ReplaceForImpresiónDirecta(cp.Condición, Aplicación, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                            ' Added in template order.
                            lns.Add(cp)
                        Next
                        ' Each application yields one row per template line, even when the row is
                        ' empty.
                        Imp.Renglones.Add(lns)
                    Next

                Else

                    ' A line outside the block gives exactly one row.
                    Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                    ' Each brace-delimited segment becomes one field.
                    For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                        ' Layout parts are parsed and defaulted by ObtenerCampo.
                        Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                        ' Resolved against the whole payment document.
                        c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, Documento, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' The condition is resolved against the whole payment document.
                        c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, Documento, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' Added in template order.
                        l1.Add(c)
                    Next
                    ' Added even with no fields, which keeps a blank line.
                    Imp.Renglones.Add(l1)

                End If

            Next

            ' Licencia is read without a Nothing check here.
            If EstructuraGlobal.Licencia.EsDemostrativo Then
                ' The demo footer is part of the rows, so it also goes into the saved image.
                ImprimeFooterDemo(Imp)
            Else
                ' The regular footer is part of the rows, so it also goes into the saved image.
                ImprimeFooter(Imp)
            End If

            ' Declared outside the Try so that Finally can dispose it on every path.
            Dim ImpImagen As Core.Funciones.ImpresiónDirecta = Nothing
            Try
                ' A field-by-field copy is taken before Imp prints, so the saved image is built
                ' from rows that the printing call does not touch. The copy is made even when
                ' GuardarPago is false.
                ImpImagen = New Core.Funciones.ImpresiónDirecta
                ' The copy starts from the same logo and layout settings as the printed receipt.
                ImpImagen.Logotipo = Imp.Logotipo
                ' Keeps the image's row width the same as the printout's.
                ImpImagen.CaracteresPorRenglón = Imp.CaracteresPorRenglón
                ' Keeps the image's top margin the same as the printout's.
                ImpImagen.MargenSuperior = Imp.MargenSuperior
                ' Rows are copied in order, footer included.
                For Each RenglónOriginal In Imp.Renglones
                    ' Each row gets a new Renglón, so the two printer objects share no row lists.
                    Dim RenglónCopia As New Core.Funciones.ImpresiónDirecta.Renglón
                    For Each CampoOriginal In RenglónOriginal
                        ' The six properties copied here are the ones ObtenerCampo and the footers
                        ' set on a Campo.
                        Dim CampoCopia As New Core.Funciones.ImpresiónDirecta.Campo With {.Alineación = CampoOriginal.Alineación,
                                                                                          .CaracterDeRelleno = CampoOriginal.CaracterDeRelleno,
                                                                                          .Condición = CampoOriginal.Condición,
                                                                                          .LongitudMáxima = CampoOriginal.LongitudMáxima,
                                                                                          .PosiciónX = CampoOriginal.PosiciónX,
                                                                                          .Texto = CampoOriginal.Texto}
                        ' The copied fields keep their original order.
                        RenglónCopia.Add(CampoCopia)
                    Next
                    ' The copied row is appended in the same position as the original.
                    ImpImagen.Renglones.Add(RenglónCopia)
                Next

                ' The image is saved only after printing succeeds; a printer error skips the save.
                Imp.Imprimir(Impresora, Copias)

                ' Only when requested, and only after the paper print succeeded.
                If GuardarPago Then
                    ' The file name is the document type's abbreviation and the folio joined by
                    ' Guión, with a jpg extension. Saving the same payment again overwrites the
                    ' file. A missing folder is reported as a print error even though the paper
                    ' already printed.
                    Dim ImageFile As String = IO.Path.Combine(Constantes.PathImagenesPagos, Documento.Tipo.Abreviatura & ConstantesCampos.Guión & Documento.Folio & ConstantesGeneralesDelSistema.Punto & ConstantesExtensionesArchivo.jpg)
                    ' The image is disposed by Using after the save, even if Save throws.
                    Using Imagen = ImpImagen.ImprimirToImage()
                        ' Saved as JPEG at the combined path. An existing file with that name is
                        ' replaced.
                        Imagen.Save(ImageFile, Imaging.ImageFormat.Jpeg)
                    End Using
                    ' Set to Nothing after disposal, so Finally does not dispose it a second time.
                    ImpImagen.Dispose() : ImpImagen = Nothing
                End If

            Catch ex As Exception
                ' A failure in printing, copying or saving lands here and is shown as a print
                ' error.
                ShowErrorMessage(ex, ParentForm, Errores.TituloImprimir, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Errores.DetalleError, True, Nothing, 0)
            Finally
                ' Covers the cases where GuardarPago is false or an exception skipped the earlier
                ' disposal.
                If ImpImagen IsNot Nothing Then ImpImagen.Dispose()
            End Try

            ' Disposed after the Try, whatever the outcome.
            Imp.Dispose() : Imp = Nothing

        End Sub

        ''' <summary>
        ''' Prints a cash movement. There is no detail block: every line that is not a setting is
        ''' resolved against the movement, and tag lines are treated as plain text.
        ''' </summary>
        Public Sub ImprimeEfectivo(ByVal ParentForm As IWin32Window,
                                    ByVal ConfiguraciónReporte As String,
                                    ByVal Impresora As String,
                                    ByVal Documento As Database.Módulos.PuntoDeVenta.Efectivo.Registro
            )

            ' Receives settings and rows. It is disposed at the end of the method after printing.
            Dim Imp As New Core.Funciones.ImpresiónDirecta
            ' Only the single-number copies form is read here.
            Dim Copias As Integer = 1
            ' Template lines are split on CRLF only, and blank entries are dropped.
            For Each l In ConfiguraciónReporte.Split(New String() {ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries)
                ' Local copy. No parenthesis replacement is made in this method.
                Dim Lín As String = l
                ' Permission lines are consumed and never print.
                If Lín.ToUpper.StartsWith(ConstantesCampos.CampoPermitir) OrElse Lín.ToUpper.StartsWith(ConstantesCampos.CampoNoPermitir) Then
                    Continue For
                End If
                ' The logo keyword is tested first among the settings.
                If Lín.ToUpper.StartsWith(ConstantesCampos.LogotipoAutomático) Then
                    ' Removed case-insensitively as a regex pattern.
                    Dim arch As String = Regex.Replace(Lín, ConstantesCampos.LogotipoAutomático, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IO.File.Exists(arch) Then
                        ' A missing file leaves the logo unchanged.
                        Imp.Logotipo = Bitmap.FromFile(arch)
                    End If
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.ImpresiónCopias) Then
                    ' The remaining text is trimmed below.
                    Dim CopiasTMP As String = Regex.Replace(Lín, ConstantesCampos.ImpresiónCopias, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' A fractional count is rounded half to even.
                    If IsNumeric(CopiasTMP.Trim) Then Copias = CInt(CopiasTMP.Trim)
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.CaracteresPorRenglón) Then
                    ' Not trimmed before the numeric test.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.CaracteresPorRenglón, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IsNumeric(l1) Then
                        ' Applies to the whole print.
                        Imp.CaracteresPorRenglón = CInt(l1)
                    End If
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.MargenSuperior) Then
                    ' The keyword is removed case-insensitively.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.MargenSuperior, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IsNumeric(l1) Then
                        ' Assigned as the matched text.
                        Imp.MargenSuperior = l1
                    End If
                Else
                    ' Every non-setting line gives one row, including tag lines, which print as
                    ' text.
                    Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                    ' Each brace-delimited segment becomes one field.
                    For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                        ' Layout parts are parsed and defaulted by ObtenerCampo.
                        Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                        ' Resolved against the cash movement, with no date and zero amounts.
                        c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, Documento, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' The condition is resolved against the same movement.
                        c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, Documento, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' Added in template order.
                        l1.Add(c)
                    Next
                    ' Added even when empty.
                    Imp.Renglones.Add(l1)
                End If
            Next

            ' Licencia is read without a Nothing check here.
            If EstructuraGlobal.Licencia.EsDemostrativo Then
                ' Appended after the movement rows.
                ImprimeFooterDemo(Imp)
            Else
                ' Appended after the movement rows.
                ImprimeFooter(Imp)
            End If

            ' Print errors are caught and shown; the caller receives no indication of them.
            Try
                ' Copies are handled by the printer object.
                Imp.Imprimir(Impresora, Copias)
            Catch ex As Exception
                ' Owned by ParentForm.
                ShowErrorMessage(ex, ParentForm, Errores.TituloImprimir, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Errores.DetalleError, True, Nothing, 0)
            End Try

            ' Disposed after printing, whatever the outcome.
            Imp.Dispose() : Imp = Nothing

        End Sub

        ''' <summary>
        ''' Prints a cooperative delivery. Detail lines are expanded one template line at a time
        ''' over all sale lines, as in ImprimePago.
        ''' </summary>
        Public Sub ImprimeCooperativaEnvío(ByVal ParentForm As IWin32Window,
                                            ByVal ConfiguraciónReporte As String,
                                            ByVal Impresora As String,
                                            ByVal Documento As Database.Módulos.Ventas.Documentos.Registro
            )

            ' Set by the opening tag and cleared by the closing tag.
            Dim EstáEnEtiquetaDetalle As Boolean = False
            ' Receives settings and rows. It is disposed at the end of the method.
            Dim Imp As New Core.Funciones.ImpresiónDirecta
            ' Only the single-number copies form is read here.
            Dim Copias As Integer = 1
            ' Template lines are split on CRLF only, and blank entries are dropped.
            For Each l In ConfiguraciónReporte.Split(New String() {ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries)
                ' A local copy, because the replacement below changes the text.
                Dim Lín As String = l
                ' Applied before every prefix test, as in ImprimeTicket.
                Lín = Lín.Replace(ConstantesGeneralesDelSistema.ParréntesisIzquierdo, ConstantesCampos.ParréntesisIzquierdo)
                ' Permission lines are consumed and never print.
                If Lín.ToUpper.StartsWith(ConstantesCampos.CampoPermitir) OrElse Lín.ToUpper.StartsWith(ConstantesCampos.CampoNoPermitir) Then
                    Continue For
                End If
                ' Logo lines apply anywhere in the template.
                If Lín.ToUpper.StartsWith(ConstantesCampos.LogotipoAutomático) Then
                    ' Removed case-insensitively as a regex pattern.
                    Dim arch As String = Regex.Replace(Lín, ConstantesCampos.LogotipoAutomático, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IO.File.Exists(arch) Then
                        ' A missing file leaves the logo unchanged.
                        Imp.Logotipo = Bitmap.FromFile(arch)
                    End If
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.ImpresiónCopias) Then
                    ' The remaining text is trimmed below.
                    Dim CopiasTMP As String = Regex.Replace(Lín, ConstantesCampos.ImpresiónCopias, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' A fractional count is rounded half to even.
                    If IsNumeric(CopiasTMP.Trim) Then Copias = CInt(CopiasTMP.Trim)
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.CaracteresPorRenglón) Then
                    ' Not trimmed before the numeric test.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.CaracteresPorRenglón, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IsNumeric(l1) Then
                        ' Applies to the whole print.
                        Imp.CaracteresPorRenglón = CInt(l1)
                    End If
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.MargenSuperior) Then
                    ' The keyword is removed case-insensitively.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.MargenSuperior, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    If IsNumeric(l1) Then
                        ' Assigned as the matched text.
                        Imp.MargenSuperior = l1
                    End If
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalle) Then
                    ' The tag line produces no row.
                    EstáEnEtiquetaDetalle = True
                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalleFin) Then
                    ' Lines after the closing tag resolve against the whole document again.
                    EstáEnEtiquetaDetalle = False
                ElseIf EstáEnEtiquetaDetalle Then
                    ' Each template line in the block is expanded over every sale line before the
                    ' next template line is read.
                    For Each Renglón In Documento.Renglones
                        ' A new row per sale line per template line.
                        Dim lns As New Core.Funciones.ImpresiónDirecta.Renglón
                        ' Each brace-delimited segment becomes one field.
                        For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                            ' Parsed for every sale line.
                            Dim cp As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                            ' Recognised in any case, because the test runs on the upper-cased
                            ' text.
                            If cp.Texto.ToUpper.StartsWith(ConstantesCampos.ComandoEspecialNuevoRenglon) Then
                                ' The guard skips the Nothing left by a series expansion.
                                If lns IsNot Nothing Then Imp.Renglones.Add(lns)
                                ' Fields after the command start this fresh row.
                                lns = New Core.Funciones.ImpresiónDirecta.Renglón
                            ElseIf cp.Texto.ToUpper = ConstantesCampos.ComandoEspecialSeries Then
                                ' Sale lines without series control print nothing for this field.
                                If Renglón.Artículo.ControlDeSeries Then
                                    ' Series are looked up with this document's own type and
                                    ' folio, whereas ImprimeTicket uses the Remisión's.
                                    Dim Series = Database.Módulos.Inventarios.Series.Histórico.Registro.GetSeries(Documento.Sucursal.Código, Constantes.MóduloVentas, Documento.Tipo.Código, Documento.Folio, Renglón.Artículo.Código, Renglón.Renglón).Split(","c)
                                    ' Each comma-separated value gets its own row. An empty result
                                    ' still gives one row.
                                    For Each serie In Series
                                        ' Earlier fields in lns for this template line are
                                        ' replaced without being added.
                                        lns = New Core.Funciones.ImpresiónDirecta.Renglón
                                        ' Parsed again so each serial keeps the field's layout.
                                        cp = ObtenerCampo(l2)
                                        ' Only the trimmed serial prints; no prefix text is kept.
                                        cp.Texto = serie.Trim
                                        ' An empty serial is marked as not printable.
                                        cp.Condición = CStr(IIf(cp.Texto <> ConstantesCampos.Vacío, ConstantesCampos.Permitir, ConstantesCampos.NoPermitir))
                                        ' The row holds only the serial field.
                                        lns.Add(cp)
                                        ' Serial rows are added immediately, in GetSeries order.
                                        Imp.Renglones.Add(lns)
                                        ' Cleared so the check after the field loop does not add
                                        ' this row again.
                                        lns = Nothing
                                    Next
                                End If
                            Else
                                ' Resolved against the sale line, with no date and zero amounts.
                                cp.Texto = Templates.ReplaceForImpresiónDirecta(cp.Texto, Renglón, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                                ' The condition is evaluated per sale line.
                                cp.Condición = Templates.ReplaceForImpresiónDirecta(cp.Condición, Renglón, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                                ' Fields join the current row in template order.
                                lns.Add(cp)
                            End If
                        Next
                        ' There is no Count check here, so a template line ending in the new-row
                        ' command adds an empty row.
                        If lns IsNot Nothing Then Imp.Renglones.Add(lns)
                    Next
                Else
                    ' A line outside the block gives exactly one row.
                    Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                    ' Each brace-delimited segment becomes one field.
                    For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                        ' Layout parts are parsed and defaulted by ObtenerCampo.
                        Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                        ' Resolved against the whole delivery document.
                        c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, Documento, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' The condition is resolved against the whole document.
                        c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, Documento, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' Added in template order.
                        l1.Add(c)
                    Next
                    ' Added even when empty.
                    Imp.Renglones.Add(l1)
                End If
            Next

            ' Licencia is read without a Nothing check here.
            If EstructuraGlobal.Licencia.EsDemostrativo Then
                ' Appended after the document rows.
                ImprimeFooterDemo(Imp)
            Else
                ' Appended after the document rows.
                ImprimeFooter(Imp)
            End If

            ' Print errors are caught and shown; the caller receives no indication of them.
            Try
                ' Copies are handled by the printer object.
                Imp.Imprimir(Impresora, Copias)
            Catch ex As Exception
                ' Owned by ParentForm.
                ShowErrorMessage(ex, ParentForm, Errores.TituloImprimir, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Errores.DetalleError, True, Nothing, 0)
            End Try

            ' Disposed after printing, whatever the outcome.
            Imp.Dispose() : Imp = Nothing

        End Sub

        ''' <summary>
        ''' Prints a cooperative reception. Detail expansion works as in ImprimeCooperativaEnvío,
        ''' but there is no series command.
        ''' </summary>
        Public Sub ImprimeCooperativaRecepción(ByVal ParentForm As IWin32Window,
                                                ByVal ConfiguraciónReporte As String,
                                                ByVal Impresora As String,
                                                ByVal Documento As Database.Módulos.Compras.Documentos.Registro
            )

            ' Set by the opening tag and cleared by the closing tag.
            Dim EstáEnEtiquetaDetalle As Boolean = False
            ' Receives settings and rows. It is disposed at the end of the method.
            Dim Imp As New Core.Funciones.ImpresiónDirecta
            ' Only the single-number copies form is read here.
            Dim Copias As Integer = 1

            ' Template lines are split on CRLF only, and blank entries are dropped.
            For Each l In ConfiguraciónReporte.Split(New String() {ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries)

                ' A local copy, because the replacement below changes the text.
                Dim Lín As String = l

                ' Applied before every prefix test.
                Lín = Lín.Replace(ConstantesGeneralesDelSistema.ParréntesisIzquierdo, ConstantesCampos.ParréntesisIzquierdo)

                ' Permission lines are consumed and never print.
                If Lín.ToUpper.StartsWith(ConstantesCampos.CampoPermitir) OrElse Lín.ToUpper.StartsWith(ConstantesCampos.CampoNoPermitir) Then
                    Continue For
                End If

                ' Logo lines apply anywhere in the template.
                If Lín.ToUpper.StartsWith(ConstantesCampos.LogotipoAutomático) Then

                    ' Removed case-insensitively as a regex pattern.
                    Dim arch As String = Regex.Replace(Lín, ConstantesCampos.LogotipoAutomático, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)

                    ' A missing file leaves the logo unchanged.
                    If IO.File.Exists(arch) Then Imp.Logotipo = Bitmap.FromFile(arch)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.ImpresiónCopias) Then

                    ' The remaining text is trimmed below.
                    Dim CopiasTMP As String = Regex.Replace(Lín, ConstantesCampos.ImpresiónCopias, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' A fractional count is rounded half to even.
                    If IsNumeric(CopiasTMP.Trim) Then Copias = CInt(CopiasTMP.Trim)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.CaracteresPorRenglón) Then

                    ' Not trimmed before the numeric test.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.CaracteresPorRenglón, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' Applies to the whole print.
                    If IsNumeric(l1) Then Imp.CaracteresPorRenglón = CInt(l1)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.MargenSuperior) Then

                    ' The keyword is removed case-insensitively.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.MargenSuperior, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' Assigned as the matched text.
                    If IsNumeric(l1) Then Imp.MargenSuperior = l1

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalle) Then

                    ' The tag line produces no row.
                    EstáEnEtiquetaDetalle = True

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaDetalleFin) Then

                    ' Lines after the closing tag resolve against the whole reception again.
                    EstáEnEtiquetaDetalle = False

                ElseIf EstáEnEtiquetaDetalle Then

                    ' Each template line is expanded over every reception line before the next
                    ' template line is read.
                    For Each Renglón In Documento.Renglones
                        ' A new row per reception line per template line.
                        Dim lns As New Core.Funciones.ImpresiónDirecta.Renglón
                        ' Each brace-delimited segment becomes one field.
                        For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                            ' Parsed for every reception line.
                            Dim cp As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                            ' The only command handled inside this block.
                            If cp.Texto.ToUpper.StartsWith(ConstantesCampos.ComandoEspecialNuevoRenglon) Then
                                ' lns is never Nothing in this method, so the row built so far is
                                ' always flushed.
                                If lns IsNot Nothing Then Imp.Renglones.Add(lns)
                                ' Fields after the command start this fresh row.
                                lns = New Core.Funciones.ImpresiónDirecta.Renglón
                            Else
                                ' Resolved against the reception line, with no date and zero
                                ' amounts.
                                cp.Texto = Templates.ReplaceForImpresiónDirecta(cp.Texto, Renglón, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                                ' The condition is evaluated per reception line.
                                cp.Condición = Templates.ReplaceForImpresiónDirecta(cp.Condición, Renglón, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                                ' Added in template order.
                                lns.Add(cp)
                            End If
                        Next
                        ' There is no Count check, so a line ending in the new-row command adds an
                        ' empty row.
                        If lns IsNot Nothing Then Imp.Renglones.Add(lns)
                    Next

                Else

                    ' A line outside the block gives exactly one row.
                    Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                    ' Each brace-delimited segment becomes one field.
                    For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                        ' Layout parts are parsed and defaulted by ObtenerCampo.
                        Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                        ' Resolved against the whole reception document.
                        c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, Documento, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' The condition is resolved against the whole reception document.
                        c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, Documento, Nothing, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' Added in template order.
                        l1.Add(c)
                    Next
                    ' Added even when empty.
                    Imp.Renglones.Add(l1)

                End If

            Next

            ' Licencia is read without a Nothing check here.
            If EstructuraGlobal.Licencia.EsDemostrativo Then
                ' Appended after the reception rows.
                ImprimeFooterDemo(Imp)
            Else
                ' Appended after the reception rows.
                ImprimeFooter(Imp)
            End If

            ' Print errors are caught and shown; the caller receives no indication of them.
            Try
                ' Copies are handled by the printer object.
                Imp.Imprimir(Impresora, Copias)
            Catch ex As Exception
                ' Owned by ParentForm.
                ShowErrorMessage(ex, ParentForm, Errores.TituloImprimir, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Errores.DetalleError, True, Nothing, 0)
            End Try

            ' Disposed after printing, whatever the outcome.
            Imp.Dispose() : Imp = Nothing

        End Sub

        ''' <summary>
        ''' Prints a fisherman's balance. Every line that is not a setting is resolved against the
        ''' fisherman, with Saldo as the first amount and zero as the second.
        ''' </summary>
        Public Sub ImprimeCooperativaSaldo(ByVal ParentForm As IWin32Window,
                                            ByVal ConfiguraciónReporte As String,
                                            ByVal Impresora As String,
                                            ByVal Pescador As Database.Módulos.Cooperativas.Pescadores.Registro,
                                            ByVal Saldo As Double
            )

            ' Receives settings and rows. It is disposed at the end of the method.
            Dim Imp As New Core.Funciones.ImpresiónDirecta
            ' Only the single-number copies form is read here.
            Dim Copias As Integer = 1

            ' Template lines are split on CRLF only, and blank entries are dropped.
            For Each l In ConfiguraciónReporte.Split(New String() {ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries)

                ' Local copy. No parenthesis replacement is made in this method.
                Dim Lín As String = l

                ' Permission lines are consumed and never print.
                If Lín.ToUpper.StartsWith(ConstantesCampos.CampoPermitir) OrElse Lín.ToUpper.StartsWith(ConstantesCampos.CampoNoPermitir) Then
                    Continue For
                End If

                ' The logo keyword is tested first among the settings.
                If Lín.ToUpper.StartsWith(ConstantesCampos.LogotipoAutomático) Then

                    ' Removed case-insensitively as a regex pattern.
                    Dim Archivo As String = Regex.Replace(Lín, ConstantesCampos.LogotipoAutomático, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' A missing file leaves the logo unchanged.
                    If IO.File.Exists(Archivo) Then Imp.Logotipo = Bitmap.FromFile(Archivo)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.ImpresiónCopias) Then

                    ' Trimmed here, before the numeric test.
                    Dim sCopias As String = Regex.Replace(Lín, ConstantesCampos.ImpresiónCopias, ConstantesCampos.Vacío, RegexOptions.IgnoreCase).Trim
                    ' A fractional count is rounded half to even.
                    If IsNumeric(sCopias) Then Copias = CInt(sCopias)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.CaracteresPorRenglón) Then

                    ' Not trimmed before the numeric test.
                    Dim CaracteresPorRenglón As String = Regex.Replace(Lín, ConstantesCampos.CaracteresPorRenglón, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' Applies to the whole print.
                    If IsNumeric(CaracteresPorRenglón) Then Imp.CaracteresPorRenglón = CInt(CaracteresPorRenglón)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.MargenSuperior) Then

                    ' The keyword is removed case-insensitively.
                    Dim MargenSuperior As String = Regex.Replace(Lín, ConstantesCampos.MargenSuperior, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' Assigned as the matched text.
                    If IsNumeric(MargenSuperior) Then Imp.MargenSuperior = MargenSuperior

                Else

                    ' Every non-setting line gives one row; tag lines print as text.
                    Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                    ' Each brace-delimited segment becomes one field.
                    For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                        ' Layout parts are parsed and defaulted by ObtenerCampo.
                        Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                        ' Saldo goes in the same argument position that ImprimeCooperativaCorte
                        ' uses for its Saldo.
                        c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, Pescador, Nothing, Saldo, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' The condition receives the same balance.
                        c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, Pescador, Nothing, Saldo, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' Added in template order.
                        l1.Add(c)
                    Next
                    ' Added even when empty.
                    Imp.Renglones.Add(l1)

                End If

            Next

            ' Licencia is read without a Nothing check here.
            If EstructuraGlobal.Licencia.EsDemostrativo Then
                ' Appended after the balance rows.
                ImprimeFooterDemo(Imp)
            Else
                ' Appended after the balance rows.
                ImprimeFooter(Imp)
            End If

            ' Print errors are caught and shown; the caller receives no indication of them.
            Try
                ' Copies are handled by the printer object.
                Imp.Imprimir(Impresora, Copias)
            Catch ex As Exception
                ' Owned by ParentForm.
                ShowErrorMessage(ex, ParentForm, Errores.TituloImprimir, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Errores.DetalleError, True, Nothing, 0)
            End Try

            ' Disposed after printing, whatever the outcome.
            Imp.Dispose() : Imp = Nothing

        End Sub

        ''' <summary>
        ''' Prints a fisherman's period statement. The delivery and reception sections list the
        ''' lines of active documents only, resolved with Fecha. Other lines ignore Fecha and carry
        ''' both Saldo and SaldoPeriodo.
        ''' </summary>
        Public Sub ImprimeCooperativaCorte(ByVal ParentForm As IWin32Window,
                                            ByVal ConfiguraciónReporte As String,
                                            ByVal Impresora As String,
                                            ByVal Fecha As Date,
                                            ByVal Pescador As Database.Módulos.Cooperativas.Pescadores.Registro,
                                            ByVal Envíos As Database.Módulos.Ventas.Documentos.Colección,
                                            ByVal Recepciones As Database.Módulos.Compras.Documentos.Colección,
                                            ByVal SaldoPeriodo As Double,
                                            ByVal Saldo As Double
            )

            ' Set and cleared by the delivery tags. While it is set, lines repeat over the
            ' delivery lines.
            Dim EstáEnEtiquetaEnvíos As Boolean = False
            ' Set and cleared by the reception tags. While it is set, lines repeat over the
            ' reception lines.
            Dim EstáEnEtiquetaRecepciones As Boolean = False

            ' Receives settings and rows. It is disposed at the end of the method.
            Dim Imp As New Core.Funciones.ImpresiónDirecta
            ' Only the single-number copies form is read here.
            Dim Copias As Integer = 1

            ' Template lines are split on CRLF only, and blank entries are dropped.
            For Each l In ConfiguraciónReporte.Split(New String() {ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries)

                ' Local copy. No parenthesis replacement is made in this method.
                Dim Lín As String = l

                ' Permission lines are consumed and never print.
                If Lín.ToUpper.StartsWith(ConstantesCampos.CampoPermitir) OrElse Lín.ToUpper.StartsWith(ConstantesCampos.CampoNoPermitir) Then
                    Continue For
                End If

                ' Logo lines apply anywhere in the template.
                If Lín.ToUpper.StartsWith(ConstantesCampos.LogotipoAutomático) Then

                    ' Removed case-insensitively as a regex pattern.
                    Dim Archivo As String = Regex.Replace(Lín, ConstantesCampos.LogotipoAutomático, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)

                    ' A missing file leaves the logo unchanged.
                    If IO.File.Exists(Archivo) Then Imp.Logotipo = Bitmap.FromFile(Archivo)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.ImpresiónCopias) Then

                    ' The remaining text is trimmed below.
                    Dim CopiasTMP As String = Regex.Replace(Lín, ConstantesCampos.ImpresiónCopias, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' A fractional count is rounded half to even.
                    If IsNumeric(CopiasTMP.Trim) Then Copias = CInt(CopiasTMP.Trim)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.CaracteresPorRenglón) Then

                    ' Not trimmed before the numeric test.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.CaracteresPorRenglón, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' Applies to the whole print.
                    If IsNumeric(l1) Then Imp.CaracteresPorRenglón = CInt(l1)

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.MargenSuperior) Then

                    ' The keyword is removed case-insensitively.
                    Dim l1 As String = Regex.Replace(Lín, ConstantesCampos.MargenSuperior, ConstantesCampos.Vacío, RegexOptions.IgnoreCase)
                    ' Assigned as the matched text.
                    If IsNumeric(l1) Then Imp.MargenSuperior = l1

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaEnvío) Then

                    ' The tag line produces no row.
                    EstáEnEtiquetaEnvíos = True

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaEnvíoFin) Then

                    ' Lines after this tag resolve against the fisherman again, unless receptions
                    ' are still open.
                    EstáEnEtiquetaEnvíos = False

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaRecepción) Then

                    ' The tag line produces no row.
                    EstáEnEtiquetaRecepciones = True

                ElseIf Lín.ToUpper.StartsWith(ConstantesCampos.EtiquetaRecepciónFin) Then

                    ' Lines after this tag resolve against the fisherman again, unless deliveries
                    ' are still open.
                    EstáEnEtiquetaRecepciones = False

                ElseIf EstáEnEtiquetaEnvíos Then

                    ' Each template line in this section prints once for each line of each active
                    ' delivery; other statuses are skipped.
                    For Each Envío In Envíos
                        ' The status is read from the delivery itself.
                        If Envío.Estatus = Constantes.EstatusActivo Then
                            ' Every line of an active delivery is listed.
                            For Each Renglón In Envío.Renglones
                                ' A new row per document line per template line.
                                Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                                ' Each brace-delimited segment becomes one field.
                                For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                                    ' Parsed for every document line.
                                    Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                                    ' Resolved against the delivery line with Fecha and zero
                                    ' amounts.
                                    c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, Renglón, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                                    ' The condition is evaluated per delivery line.
                                    c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, Renglón, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                                    ' Added in template order.
                                    l1.Add(c)
                                Next
                                ' Each active delivery line yields one row per template line.
                                Imp.Renglones.Add(l1)
                            Next
                        End If
                    Next

                ElseIf EstáEnEtiquetaRecepciones Then

                    ' Receptions follow the same rule. When both sections are open, deliveries
                    ' win.
                    For Each Recepción In Recepciones
                        ' Only active receptions are listed.
                        If Recepción.Estatus = Constantes.EstatusActivo Then
                            ' Every line of an active reception is listed.
                            For Each Renglón In Recepción.Renglones
                                ' A new row per document line per template line.
                                Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                                ' Each brace-delimited segment becomes one field.
                                For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                                    ' Parsed for every reception line.
                                    Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                                    ' Resolved against the reception line with Fecha and zero
                                    ' amounts.
                                    c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, Renglón, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                                    ' The condition is evaluated per reception line.
                                    c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, Renglón, Fecha, 0, 0, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                                    ' Added in template order.
                                    l1.Add(c)
                                Next
                                ' Each active reception line yields one row per template line.
                                Imp.Renglones.Add(l1)
                            Next
                        End If
                    Next

                Else

                    ' A line outside both sections gives exactly one row.
                    Dim l1 As New Core.Funciones.ImpresiónDirecta.Renglón
                    ' Each brace-delimited segment becomes one field.
                    For Each l2 In Core.Funciones.Textos.GetSubCadenas(Lín, ConstantesGeneralesDelSistema.LlaveIzquierda, ConstantesGeneralesDelSistema.LlaveDerecha)
                        ' Layout parts are parsed and defaulted by ObtenerCampo.
                        Dim c As Core.Funciones.ImpresiónDirecta.Campo = ObtenerCampo(l2)
                        ' Saldo fills the first amount and SaldoPeriodo the second, and no date is
                        ' passed.
                        c.Texto = Templates.ReplaceForImpresiónDirecta(c.Texto, Pescador, Nothing, Saldo, SaldoPeriodo, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' The condition receives the same two amounts.
                        c.Condición = Templates.ReplaceForImpresiónDirecta(c.Condición, Pescador, Nothing, Saldo, SaldoPeriodo, ConstantesCampos.Vacío, ConstantesCampos.Vacío, Nothing)
                        ' Added in template order.
                        l1.Add(c)
                    Next
                    ' Added even when empty.
                    Imp.Renglones.Add(l1)

                End If

            Next

            ' Licencia is read without a Nothing check here.
            If EstructuraGlobal.Licencia.EsDemostrativo Then
                ' Appended after the statement rows.
                ImprimeFooterDemo(Imp)
            Else
                ' Appended after the statement rows.
                ImprimeFooter(Imp)
            End If

            ' Print errors are caught and shown; the caller receives no indication of them.
            Try
                ' Copies are handled by the printer object.
                Imp.Imprimir(Impresora, Copias)
            Catch ex As Exception
                ' Owned by ParentForm.
                ShowErrorMessage(ex, ParentForm, Errores.TituloImprimir, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Errores.DetalleError, True, Nothing, 0)
            End Try

            ' Disposed after printing, whatever the outcome.
            Imp.Dispose() : Imp = Nothing

        End Sub

        ''' <summary>
        ''' Appends a blank row, then the product name, the thanks message and the sales e-mail,
        ''' each centred and padded with asterisks, then another blank row.
        ''' </summary>
        Private Sub ImprimeFooter(ByRef ImpresiónDirecta As Core.Funciones.ImpresiónDirecta)

            ' Imprimir línea vacía
            Dim c As New Core.Funciones.ImpresiónDirecta.Campo
            ' Every footer row is a single centred field.
            c.Alineación = Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum.Centro
            ' A row holding only the empty text, which separates the footer from the content.
            c.Texto = ConstantesCampos.Vacío
            ' Only Renglones is changed. The parameter is never reassigned, so passing it ByRef
            ' has no effect on the caller's variable.
            ImpresiónDirecta.Renglones.Add(New Core.Funciones.ImpresiónDirecta.Renglón From {c})

            ' Falls back to the license product key when no application name is set.
            Dim Nombre As String = Licenciamiento.ClaveDeProducto
            ' An empty application name is not Nothing, so it replaces the product key and prints
            ' as an empty name.
            If EstructuraGlobal.NombreAplicación IsNot Nothing Then
                ' The application name is upper-cased, while the product key fallback is used as
                ' it stands.
                Nombre = EstructuraGlobal.NombreAplicación.ToUpper
            End If

            ' Imprimir asteriscos
            c = New Core.Funciones.ImpresiónDirecta.Campo
            ' Centred, with the fill character set below.
            c.Alineación = Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum.Centro
            ' The name is wrapped in ComandoInicio and ComandoFin, which the thanks row does not
            ' get.
            c.Texto = ConstantesComandosEscapes.ComandoInicio & Nombre & ConstantesComandosEscapes.ComandoFin
            ' Asterisks fill the space on both sides of the centred text.
            c.CaracterDeRelleno = "*"c
            ' The name row comes second, after the blank row.
            ImpresiónDirecta.Renglones.Add(New Core.Funciones.ImpresiónDirecta.Renglón From {c})

            c = New Core.Funciones.ImpresiónDirecta.Campo
            ' Centred like the other footer rows.
            c.Alineación = Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum.Centro
            ' The thanks text is taken from resources as it stands.
            c.Texto = Mensajes.GraciasCompraEstado
            ' Padded with asterisks like the name row.
            c.CaracterDeRelleno = "*"c
            ' The thanks row comes third.
            ImpresiónDirecta.Renglones.Add(New Core.Funciones.ImpresiónDirecta.Renglón From {c})

            ' When a sales e-mail is configured, it replaces the default text in lower case.
            Dim eMail As String = MensajesAuxiliares.EMailVentasMostrador
            ' An empty configured address is not Nothing, so it still replaces the default.
            If Core.Aplicación.Contacto.EMailVentas IsNot Nothing Then
                ' Lower-cased here only; ImprimeFooterDemo keeps the configured case.
                eMail = Core.Aplicación.Contacto.EMailVentas.ToLower
            End If

            c = New Core.Funciones.ImpresiónDirecta.Campo
            ' Centred like the other footer rows.
            c.Alineación = Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum.Centro
            ' Wrapped in the same escape markers as the name row.
            c.Texto = ConstantesComandosEscapes.ComandoInicio & eMail & ConstantesComandosEscapes.ComandoFin
            ' Padded with asterisks.
            c.CaracterDeRelleno = "*"c
            ' The e-mail row comes fourth.
            ImpresiónDirecta.Renglones.Add(New Core.Funciones.ImpresiónDirecta.Renglón From {c})

            ' Imprimir línea vacía
            c = New Core.Funciones.ImpresiónDirecta.Campo
            ' A closing blank row ends the footer.
            c.Alineación = Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum.Centro
            ' Empty text, like the opening blank row.
            c.Texto = ConstantesCampos.Vacío
            ' The last row added to the printer object.
            ImpresiónDirecta.Renglones.Add(New Core.Funciones.ImpresiónDirecta.Renglón From {c})

        End Sub

        ''' <summary>
        ''' Same rows as ImprimeFooter plus the DemoGraciasPor row. Here the e-mail keeps its
        ''' original case.
        ''' </summary>
        Private Sub ImprimeFooterDemo(ByRef ImpresiónDirecta As Core.Funciones.ImpresiónDirecta)

            ' AVISO COMERCIAL, IMPRESIÓN EN VERSIÓN DE PRUEBA
            ' Imprimir línea vacía
            Dim c As New Core.Funciones.ImpresiónDirecta.Campo
            ' Every demo footer row is a single centred field.
            c.Alineación = Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum.Centro
            ' An empty opening row separates the footer from the content.
            c.Texto = ConstantesCampos.Vacío
            ' The parameter is never reassigned, so ByRef has no effect here either.
            ImpresiónDirecta.Renglones.Add(New Core.Funciones.ImpresiónDirecta.Renglón From {c})

            ' The same name rule as ImprimeFooter: the product key unless an application name is
            ' set.
            Dim Nombre As String = Licenciamiento.ClaveDeProducto
            ' An empty application name still replaces the product key.
            If EstructuraGlobal.NombreAplicación IsNot Nothing Then
                ' The application name is upper-cased.
                Nombre = EstructuraGlobal.NombreAplicación.ToUpper
            End If

            ' Imprimir asteriscos
            c = New Core.Funciones.ImpresiónDirecta.Campo
            ' Centred, with the fill character set below.
            c.Alineación = Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum.Centro
            ' Wrapped in the escape markers, as in ImprimeFooter.
            c.Texto = ConstantesComandosEscapes.ComandoInicio & Nombre & ConstantesComandosEscapes.ComandoFin
            ' Asterisks fill both sides.
            c.CaracterDeRelleno = "*"c
            ' The name row comes second.
            ImpresiónDirecta.Renglones.Add(New Core.Funciones.ImpresiónDirecta.Renglón From {c})

            c = New Core.Funciones.ImpresiónDirecta.Campo
            ' Centred like the other footer rows.
            c.Alineación = Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum.Centro
            ' The same thanks text as the regular footer.
            c.Texto = Mensajes.GraciasCompraEstado
            ' Padded with asterisks.
            c.CaracterDeRelleno = "*"c
            ' The thanks row comes third.
            ImpresiónDirecta.Renglones.Add(New Core.Funciones.ImpresiónDirecta.Renglón From {c})

            c = New Core.Funciones.ImpresiónDirecta.Campo
            ' This row exists only in the demo footer.
            c.Alineación = Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum.Centro
            ' Taken from resources as it stands.
            c.Texto = MensajesAuxiliares.DemoGraciasPor
            ' Padded with asterisks.
            c.CaracterDeRelleno = "*"c
            ' Placed between the thanks row and the e-mail row.
            ImpresiónDirecta.Renglones.Add(New Core.Funciones.ImpresiónDirecta.Renglón From {c})

            ' The same default address as ImprimeFooter.
            Dim eMail As String = MensajesAuxiliares.EMailVentasMostrador
            ' An empty configured address still replaces the default.
            If Core.Aplicación.Contacto.EMailVentas IsNot Nothing Then
                ' Copied without changing case.
                eMail = Core.Aplicación.Contacto.EMailVentas
            End If
            c = New Core.Funciones.ImpresiónDirecta.Campo
            ' Centred like the other footer rows.
            c.Alineación = Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum.Centro
            ' Wrapped in the escape markers.
            c.Texto = ConstantesComandosEscapes.ComandoInicio & eMail & ConstantesComandosEscapes.ComandoFin
            ' Padded with asterisks.
            c.CaracterDeRelleno = "*"c
            ' The e-mail row comes fifth in the demo footer.
            ImpresiónDirecta.Renglones.Add(New Core.Funciones.ImpresiónDirecta.Renglón From {c})

            ' Imprimir línea vacía
            c = New Core.Funciones.ImpresiónDirecta.Campo
            ' A closing blank row ends the footer.
            c.Alineación = Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum.Centro
            ' Empty text, like the opening row.
            c.Texto = ConstantesCampos.Vacío
            ' The last row added to the printer object.
            ImpresiónDirecta.Renglones.Add(New Core.Funciones.ImpresiónDirecta.Renglón From {c})

        End Sub

#Region "Funciones genéricas"

        ''' <summary>
        ''' Parses one field spec of the form Text|Alignment|PositionX|MaxLength|Fill|Condition.
        ''' Missing or non-numeric parts keep the defaults: alignment 0, position 0, length -1, fill
        ''' a space, and an empty condition. Example: "TOTAL|2|10|8|.|" gives text TOTAL, alignment
        ''' 2, position 10, length 8, fill '.', and no condition.
        ''' </summary>
        Private Function ObtenerCampo(ByVal Campo As String) As Core.Funciones.ImpresiónDirecta.Campo

            ' Used when the spec is empty or parsing fails before the text part.
            Dim Texto As String = ConstantesCampos.Vacío
            ' 0 is cast to the first value of AlineaciónEnum when no alignment is given.
            Dim Alineación As Integer = 0
            ' Position 0 is the default when the spec gives none.
            Dim PosiciónX As Integer = 0
            ' -1 marks no length limit, which the wrap loops treat as a single row.
            Dim LongitudMáxima As Integer = -1
            ' A space is used when the fill part is missing or empty.
            Dim RellenoCon As Char = " "c
            ' The default used when the spec has no sixth part.
            Dim Condición As String = ConstantesCampos.Vacío

            ' The text part cannot contain '|', because that would split it into more parts.
            Dim Cps = Campo.Split("|"c)
            ' Parts are applied in order, so an exception keeps whatever was set before it.
            ' "X|1|99999999999" passes IsNumeric but overflows CInt, which leaves alignment 1 and
            ' the defaults for the remaining parts.
            Try
                ' String.Split always returns at least one element, so the text part is always
                ' read.
                If Cps.Length >= 1 Then Texto = Cps(0)
                ' A non-numeric alignment keeps 0. CInt rounds a fractional value half to even.
                If Cps.Length >= 2 AndAlso IsNumeric(Cps(1)) Then Alineación = CInt(Cps(1))
                ' A non-numeric position keeps 0.
                If Cps.Length >= 3 AndAlso IsNumeric(Cps(2)) Then PosiciónX = CInt(Cps(2))
                ' A non-numeric length keeps -1, so the field is never wrapped.
                If Cps.Length >= 4 AndAlso IsNumeric(Cps(3)) Then LongitudMáxima = CInt(Cps(3))
                ' Only the first character of the fill part is used.
                If Cps.Length >= 5 AndAlso Cps(4) <> ConstantesCampos.Vacío Then RellenoCon = CChar(Cps(4))
                ' Parts after the sixth are ignored, so a condition cannot contain a vertical bar.
                If Cps.Length >= 6 AndAlso Cps(5) <> ConstantesCampos.Vacío Then Condición = Cps(5)
            Catch ex As Exception

            End Try

            ' The alignment number is cast to the enum with no range check.
            Return New Core.Funciones.ImpresiónDirecta.Campo With {.Alineación = CType(Alineación, Core.Funciones.ImpresiónDirecta.Campo.AlineaciónEnum),
                                                                    .CaracterDeRelleno = RellenoCon,
                                                                    .LongitudMáxima = LongitudMáxima,
                                                                    .PosiciónX = PosiciónX,
                                                                    .Texto = Texto,
                                                                    .Condición = Condición}

        End Function

#End Region

    End Module

End Namespace
