' Builds and recalculates the line items of a sales document. AgregarArtículoAlDetalle reads the
' selected article, the client, the price and the quantity. It looks up one discount record, may
' collect serial numbers through a dialog, computes tax and the ISR and IVA withholdings, and
' appends a row to the advátNodos grid. It then calls advátNodos_AfterNodeSelect with the new
' row's index, which recomputes the tax columns and ends in CalculoDeDetalle, where the grid
' columns are summed into the totals controls. SeriesDeRenglones links grid rows to their captured
' serials, so serials already entered on earlier rows are offered to the dialog again.
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Ventas

    Partial Public Class Documentos
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

        ''' <summary>
        ''' One entry per grid row that received serial numbers, holding the row node, the article
        ''' code and the serial list. AgregarArtículoAlDetalle adds an entry only when the list is
        ''' non-empty, and reads the list to gather serials already captured for the same article.
        ''' </summary>
        Private SeriesDeRenglones As List(Of Módulos.Inventarios.ListadoDeSeries)

        ''' <summary>
        ''' The casts of cbArtículos and cbClientes are not checked for Nothing, so an article and a
        ''' client must both be selected before this runs. The steps run in order: discount,
        ''' retention rates, serial checks and capture, amounts, row insertion, recalculation.
        ''' </summary>
        Private Sub AgregarArtículoAlDetalle()
            ' Holds the percentage from the discount record at first, then the discount amount for
            ' the whole line.
            Dim porcentajedescuento As Double
            Dim objwd As New Database.Módulos.Inventarios.Descuentos.Registro

            ' Asks for a single record filtered by branch, article classification and code, client
            ' type, giro and code, and the emission date.
            objwd.FillRecord(New Core.Database.Parámetros With {
                                .Where = "" & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código _
                                            & "" & CType(cbArtículos.RegistroSeleccionado, Database.Módulos.Inventarios.Artículos.Registro).Clasificación.Código _
                                            & "" & CType(cbArtículos.RegistroSeleccionado, Database.Módulos.Inventarios.Artículos.Registro).Código _
                                            & "" & CType(cbClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).Tipo.Código _
                                            & "" & CType(cbClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).Giro.Código _
                                            & "" & CType(cbClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).Código _
                                            & "" & dtpFechaEmision.Value.ToString("") _
                                            & "" & dtpFechaEmision.Value.ToString("") _
                                            & "",
                                .OrderBy = "",
                                .NúmeroRegistros = 1
            })

            If objwd IsNot Nothing Then
                porcentajedescuento = objwd.Porcentaje
            End If

            If porcentajedescuento > 0 Then
                ' Converts the percentage into an amount on the gross line, e.g. price 100 ×
                ' quantity 2 × 10 / 100 = 20.
                porcentajedescuento = nudPrecio.Value * nudCantidad.Value * porcentajedescuento / 100
            End If

            Dim descuentoretisr As Double = 0
            Dim descuentoretiva As Double = 0

            ' Client retention percentages become fractions, e.g. 10 becomes 0.10; a value that is
            ' zero or negative leaves the rate at 0.
            If CType(cbClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).RetenciónISR > 0 Then
                descuentoretisr = CType(cbClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).RetenciónISR / 100
            End If
            If CType(cbClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).RetenciónIVA > 0 Then
                descuentoretiva = CType(cbClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).RetenciónIVA / 100
            End If

            With CType(cbArtículos.RegistroSeleccionado, Database.Módulos.Inventarios.Artículos.Registro)

                ' Articles under serial control can only be added when the grid allows duplicates;
                ' otherwise an error is shown and nothing is added.
                If .ControlDeSeries Then
                    If advátNodos.PermitirDuplicados = False Then
                        Mensajes.ShowErrorSeriesEnDuplicados(Me, 0)
                        Exit Sub
                    End If
                End If

                Dim lstSeries As New List(Of String)

                ' The serial dialog opens only for capture modes 3 and 4. The number of serials
                ' required is the quantity converted to Integer.
                If .ControlDeSeries AndAlso (cbModoCapturaSeries.SelectedItem.Código = 3 OrElse cbModoCapturaSeries.SelectedItem.Código = 4) Then
                    Dim intCantidadSeriesValidas As Integer = nudCantidad.Value

                    Dim Continuar As Boolean = True

                    Dim objetoformulario As Object = Reflection.Assembly.GetExecutingAssembly.CreateInstance(GetType(Documentos).Namespace.Replace(".Ventas", ".Inventarios.Artículo.NúmerosDeSerie")) ' Ventas Documentos (007): the serial-numbers form, by name as EjecutaAplicación creates forms (Nothing while it is left out)
                    ' objetoformulario is typed as Object, so these assignments and the later
                    ' calls are resolved late, at run time.
                    objetoformulario.Parámetros = Parámetros
                    objetoformulario.ClaveAutorizada = ""
                    objetoformulario.HelpId = HelpId & ""
                    objetoformulario.DatabaseAcción = DatabaseAcciónEnum.Alta
                    objetoformulario.objRegistro = CType(cbArtículos.RegistroSeleccionado, Database.Módulos.Inventarios.Artículos.Registro)
                    objetoformulario.NombreReferencia = cbArtículos.RegistroSeleccionado.Nombre
                    objetoformulario.TotalSeriesNecesarias = intCantidadSeriesValidas
                    'note: PERMITIR EL INGRESO DE SERIES YA CAPTURADAS EN EL DOCUMENTO PREVIAMENTE
                    objetoformulario.SeriesCapturadasPreviamente = New List(Of String)

                    ' Gathers serials already held by rows of the same article, so the dialog
                    ' knows them. Entries whose node reports Index -1 are skipped.
                    For Each objlista As Módulos.Inventarios.ListadoDeSeries In SeriesDeRenglones
                        If objlista.Nodo.Index <> -1 Then
                            If objlista.Artículo = objetoformulario.objRegistro.Código Then
                                objetoformulario.SeriesCapturadasPreviamente.AddRange(objlista.Series)
                            End If
                        End If
                    Next

                    objetoformulario.PermitirConsecutivos = False

                    ' Only DialogResult.Yes accepts the serials; any other result abandons the
                    ' whole addition after the dialog is disposed.
                    If objetoformulario.ShowDialog(Me.ParentForm) = DialogResult.Yes Then
                        lstSeries = objetoformulario.objColección.ToList
                    Else
                        Continuar = False
                    End If
                    objetoformulario.Dispose()
                    objetoformulario = Nothing

                    If Continuar = False Then
                        Exit Sub
                    End If

                End If

                ' Tax is charged on the line after discount. Impuestos is indexed by
                ' ImpuestoDeVenta - 1, so tax codes start at 1. Example: 100 × 2 − 20 = 180, with
                ' factor 16 gives 28.8.
                Dim Impuesto As Double = (nudPrecio.Value * nudCantidad.Value - porcentajedescuento) * (Impuestos(.ImpuestoDeVenta - 1).Factor / 100)
                Dim ImporteDocumento As Double = nudPrecio.Value * nudCantidad.Value - porcentajedescuento
                ' The ratio of withheld IVA to the line amount, e.g. 28.8 × 0.6667 / 180 ≈ 0.1067.
                ' It is passed to the limit methods rounded to 6 decimals.
                Dim retencionISRSobreVenta As Double = Impuesto * descuentoretiva / ImporteDocumento
                Dim ImporteLímiteInferior As Double = Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteInferior(ImporteDocumento, FormatNumber(retencionISRSobreVenta, 6))
                Dim ImporteLímiteSuperior As Double = Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteSuperior(ImporteDocumento, FormatNumber(retencionISRSobreVenta, 6))

                ' From here descuentoretiva holds the withheld IVA amount rather than the rate,
                ' e.g. 28.8 × 0.6667 ≈ 19.2.
                descuentoretiva = Impuesto * descuentoretiva

                ' An amount outside the range returned by the record's limit methods is replaced
                ' by the midpoint of that range.
                If descuentoretiva < ImporteLímiteInferior OrElse descuentoretiva > ImporteLímiteSuperior Then
                    descuentoretiva = (ImporteLímiteSuperior + ImporteLímiteInferior) / 2.0
                End If

                ' Row values in grid column order: quantity, unit, article code, classification
                ' tag, unit price, unit tax, gross amount, discount, tax, ISR withheld (180 × 0.10
                ' = 18 in the example), IVA withheld, and the line after discount plus tax.
                Dim row As DevComponents.AdvTree.Node = advátNodos.AddNewRow(New Object() _
                   {nudCantidad.Value,
                    .UnidadDeVenta,
                    .Código,
                    txtArtículoClasificación.Tag,
                    nudPrecio.Value,
                    nudPrecio.Value * Impuestos(.ImpuestoDeVenta - 1).Factor / 100.0#,
                    nudPrecio.Value * nudCantidad.Value,
                    porcentajedescuento,
                    Impuesto,
                    (nudPrecio.Value * nudCantidad.Value - porcentajedescuento) * descuentoretisr,
                    descuentoretiva,
                    (nudPrecio.Value * nudCantidad.Value - porcentajedescuento) * (1 +
                                Impuestos(.ImpuestoDeVenta - 1).Factor / 100)})

                ' When AddNewRow returns Nothing, no serials are recorded and nothing is selected,
                ' but the form mode and totals below are still refreshed.
                If Not row Is Nothing Then
                    row.Tag = cbArtículos.RegistroSeleccionado
                    If lstSeries.Count > 0 Then
                        SeriesDeRenglones.Add(New Módulos.Inventarios.ListadoDeSeries With {.Nodo = row, .Artículo = cbArtículos.RegistroSeleccionado.Código, .Series = lstSeries.ToList})
                    End If

                    advátNodos.SelectedNode = row
                    advátNodos.SelectedNode.Tag = cbArtículos.RegistroSeleccionado
                    ' Passing the row index recomputes the tax columns of this row only, then the
                    ' document totals.
                    advátNodos_AfterNodeSelect(row.Index)
                    advátNodos.SelectedNode.EnsureVisible()
                End If

                ' Puts the form into detail-edit mode, refreshes its status and the operation
                ' values, and returns focus to the quantity for the next entry.
                FormularioAcción = FormularioAcciónEnum.EdiciónDeDetalles

                MostrarEstado()
                CalculosDeLaOperación_ValueChanged(nudCantidad, EventArgs.Empty)
                nudCantidad.Focus()

            End With
        End Sub

        ''' <summary>
        ''' Given a row index, recomputes that row; with the default of -1, recomputes every row.
        ''' Unlike AgregarArtículoAlDetalle, it checks the client for Nothing; with no client, both
        ''' withholdings are 0. Each row's Tag must hold an Artículos.Registro.
        ''' </summary>
        Private Sub advátNodos_AfterNodeSelect(Optional e As Integer = -1)
            Dim descuentoretisr As Double = 0
            Dim descuentoretiva As Double = 0

            If cbClientes.RegistroSeleccionado IsNot Nothing AndAlso CType(cbClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).RetenciónISR > 0 Then
                descuentoretisr = CType(cbClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).RetenciónISR / 100
            End If
            If cbClientes.RegistroSeleccionado IsNot Nothing AndAlso CType(cbClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).RetenciónIVA > 0 Then
                descuentoretiva = CType(cbClientes.RegistroSeleccionado, Database.Módulos.Ventas.Clientes.Registro).RetenciónIVA / 100
            End If

            If e >= 0 Then
                Dim objnodo As DevComponents.AdvTree.Node = advátNodos.Nodes(e)
                Dim objsubentidad As Database.Módulos.Inventarios.Artículos.Registro = objnodo.Tag
                ' The line base i is the difference of two grid columns. Tax, ISR, IVA and the
                ' limit check follow the same formulas as AgregarArtículoAlDetalle, so a row's
                ' values agree with those it was added with.
                Dim i As Double = CDbl(advátNodos.GetColumnaValue(objnodo, "")) - CDbl(advátNodos.GetColumnaValue(objnodo, ""))
                Dim Impuesto As Double = i * (Impuestos(objsubentidad.ImpuestoDeVenta - 1).Factor / 100)
                Dim ret As Double = i * descuentoretisr
                Dim retIva As Double = Impuesto * descuentoretiva
                Dim descuentoretivasobreventa As Double = Impuesto * descuentoretiva / i
                Dim ImporteLímiteInferior As Double = Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteInferior(i, FormatNumber(descuentoretivasobreventa, 6))
                Dim ImporteLímiteSuperior As Double = Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteSuperior(i, FormatNumber(descuentoretivasobreventa, 6))

                If retIva < ImporteLímiteInferior OrElse retIva > ImporteLímiteSuperior Then
                    retIva = (ImporteLímiteSuperior + ImporteLímiteInferior) / 2.0
                End If

                ' Net after withholdings, e.g. 180 + 28.8 − 18 − 19.2 = 171.6.
                Dim Neto As Double = i + Impuesto - ret - retIva

                advátNodos.SetColumnaValue(objnodo, "", Impuesto)
                advátNodos.SetColumnaValue(objnodo, "", ret)
                advátNodos.SetColumnaValue(objnodo, "", retIva)
                advátNodos.SetColumnaValue(objnodo, "", Neto)
            Else
                ' The same computation as the branch above, applied to every row in the grid.
                For Each CurrentDetailNode As DevComponents.AdvTree.Node In advátNodos.Nodes
                    Dim objsubentidad As Database.Módulos.Inventarios.Artículos.Registro = CurrentDetailNode.Tag
                    Dim i As Double = CDbl(advátNodos.GetColumnaValue(CurrentDetailNode, "")) - CDbl(advátNodos.GetColumnaValue(CurrentDetailNode, ""))
                    Dim Impuesto As Double = i * (Impuestos(objsubentidad.ImpuestoDeVenta - 1).Factor / 100)
                    Dim ret As Double = i * descuentoretisr
                    Dim retIva As Double = Impuesto * descuentoretiva
                    Dim descuentoretivasobreventa As Double = Impuesto * descuentoretiva / i
                    Dim ImporteLímiteInferior As Double = Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteInferior(i, FormatNumber(descuentoretivasobreventa, 6))
                    Dim ImporteLímiteSuperior As Double = Database.Módulos.Ventas.Documentos.Registro.GetImporteLímiteSuperior(i, FormatNumber(descuentoretivasobreventa, 6))

                    If retIva < ImporteLímiteInferior OrElse retIva > ImporteLímiteSuperior Then
                        retIva = (ImporteLímiteSuperior + ImporteLímiteInferior) / 2.0
                    End If

                    Dim Neto As Double = i + Impuesto - ret - retIva

                    advátNodos.SetColumnaValue(CurrentDetailNode, "", Impuesto)
                    advátNodos.SetColumnaValue(CurrentDetailNode, "", ret)
                    advátNodos.SetColumnaValue(CurrentDetailNode, "", retIva)
                    advátNodos.SetColumnaValue(CurrentDetailNode, "", Neto)
                Next
            End If

            ' The document totals are refreshed after either branch.
            CalculoDeDetalle()
        End Sub

        ''' <summary>
        ''' Each total control gets the unrounded column sum in its Tag and again in its Value. The
        ''' grand total from the column sum is then replaced in both places by the formula below.
        ''' </summary>
        Private Sub CalculoDeDetalle()
            nudSubTotal.Tag = CDbl(advátNodos.SumarColumna(""))
            nudDescuentoPorcentual.Tag = CDbl(advátNodos.SumarColumna(""))
            nudImpuestoTrasladado.Tag = advátNodos.SumarColumna("")
            nudImpuestoRetenidoISR.Tag = advátNodos.SumarColumna("")
            nudImpuestoRetenidoIVA.Tag = advátNodos.SumarColumna("")
            nudGranTotal.Tag = advátNodos.SumarColumna("")

            nudSubTotal.Value = CDbl(advátNodos.SumarColumna(""))
            nudDescuentoPorcentual.Value = CDbl(advátNodos.SumarColumna(""))
            nudImpuestoTrasladado.Value = advátNodos.SumarColumna("")
            nudImpuestoRetenidoISR.Value = advátNodos.SumarColumna("")
            nudImpuestoRetenidoIVA.Value = advátNodos.SumarColumna("")
            nudGranTotal.Value = advátNodos.SumarColumna("")
            ' Grand total = subtotal − discount + tax − ISR − IVA, each rounded to 2 decimals
            ' first so the total matches the figures shown, e.g. 200 − 20 + 28.8 − 18 − 19.2 =
            ' 171.6.
            nudGranTotal.Tag = CDbl(FormatNumber(nudSubTotal.Value, 2)) - CDbl(FormatNumber(nudDescuentoPorcentual.Value, 2)) + CDbl(FormatNumber(nudImpuestoTrasladado.Value, 2)) - CDbl(FormatNumber(nudImpuestoRetenidoISR.Value, 2)) - CDbl(FormatNumber(nudImpuestoRetenidoIVA.Value, 2))
            nudGranTotal.Value = CDbl(FormatNumber(nudSubTotal.Value, 2)) - CDbl(FormatNumber(nudDescuentoPorcentual.Value, 2)) + CDbl(FormatNumber(nudImpuestoTrasladado.Value, 2)) - CDbl(FormatNumber(nudImpuestoRetenidoISR.Value, 2)) - CDbl(FormatNumber(nudImpuestoRetenidoIVA.Value, 2))
        End Sub

        ''' <summary>
        ''' The String overload sends the text as a notification, appending a fixed suffix unless
        ''' the text already ends with it, and redraws the form. Any exception is ignored, so the
        ''' caller is never interrupted.
        ''' </summary>
        Private Sub advátNodos_AfterNodeSelect(e As String)
            Try
                Me.ChangeNotificación(IIf(e.EndsWith(""), e, e & ""))
                Me.Refresh()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub Documentos_DatabaseActionChanged() Handles Me.DatabaseActionChanged

        End Sub

    End Class

End Namespace
