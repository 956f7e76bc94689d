' Keeps one inventory article row in memory: its classification, units, conversion factor, cost,
' taxes, flags and SAT codes, plus its stock and special parameters. FillRecord loads the row from
' MySQL and InicializaRegistro then copies it into RegistroOriginal. GetSentenciaUpdate and
' UpdateRecord compare against that snapshot, so it must be taken before an update is attempted.
' Shared routines rebuild kit costs from their component rows and write one price per price list
' from cost plus margin. UpdateRecord starts the kit recalculation for the saved code. Each
' instance operation reports progress through EstatusChanged.
Imports System.Data.Common
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Inventarios.Artículos
    ''' <summary>
    ''' The data properties set in New and read by the SQL builders are not declared in this class,
    ''' so they come through Estructura.
    ''' </summary>
    Public Class Registro
        Inherits Estructura

#Region "Enumeration"
#End Region

#Region "Constantes"
#End Region

#Region "Events"
        ''' <summary>
        ''' Instance database methods raise this with a start message first and an error message
        ''' before rethrowing. They raise it with cadenaVacia only on normal completion, so a
        ''' listener that clears its display on empty text is not cleared after a failure. The
        ''' shared routines never raise it.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)
#End Region

#Region "Delegates"
#End Region

#Region "Shared"
        ''' <summary>
        ''' Nothing is turned into cadenaVacia before escaping, so callers may pass a missing code.
        ''' The code values that this class splices into filter and FROM text go through here.
        ''' </summary>
        Private Shared Function Escapar(ByVal Valor As String) As String
            Return MySqlHelper.EscapeString(If(Valor, cadenaVacia))
        End Function
        ''' <summary>
        ''' Reads the first record by OrderBy and derives the next code from it through Folios. Any
        ''' error is passed on to the caller.
        ''' </summary>
        Public Shared Function GetSiguienteCódigo() As String
            ' If the read finds no row, Código keeps the cadenaVacia that New gives it, and that
            ' empty value is what reaches Folios.
            Dim Código As String = cadenaVacia

            ' An instance is needed because FillRecord is an instance method. This lookup also
            ' loads Existencias and ParámetrosEspeciales for the row it reads.
            Dim Registro As Registro = New Registro

            Try
                ' NúmeroRegistros = 1 limits the read to a single row, and OrderBy decides which
                ' row that is. The second argument selects price list 1 for the joined price.
                Registro.FillRecord(New Parámetros With {.OrderBy = OrderBy, .NúmeroRegistros = 1}, 1)
                Código = Registro.Código

                ' The code of the row that was read becomes the seed for the next folio.
                Código = Folios.GetSiguienteFolio(Código, True)
            Catch myEx As MySqlException
                Throw myEx
            Catch ex As Exception
                Throw ex
            End Try

            ' The result is always upper-cased.
            Return Código.ToUpper
        End Function
        ''' <summary>
        ''' This works in two modes. With Artículo empty and Componente set, it finds kit rows
        ''' through the cadenaKW filter and recalculates each row's Artículo, then returns 0. With
        ''' Artículo set, it sums that kit's component costs, stores the sum as the article's Costo
        ''' and returns it. With both empty it runs no query and returns 0. Errors are swallowed in
        ''' both modes, so a failure returns 0, or the value already reached.
        ''' </summary>
        Public Shared Function RecalcularCostoPaquetes(Optional ByVal Artículo As String = "", Optional ByVal Componente As String = "") As Decimal
            Dim CostoActualizado As Decimal = 0.00
            If Artículo = cadenaVacia Then
                If Componente <> cadenaVacia Then
                    Dim Colección As Inventarios.Kits.Colección = New Inventarios.Kits.Colección

                    Try
                        ' The filter is cadenaKW, the escaped Componente and a closing quote, in
                        ' that order.
                        Colección.FillRecords(New Parámetros With {.Where = cadenaKW & Escapar(Componente) & cadenaComillaSimple})

                        If Not Colección Is Nothing Then
                            If Colección.Count > 0 Then
                                For Each Registro As Inventarios.Kits.Registro In Colección
                                    ' The return value is discarded, and each matching row
                                    ' triggers its own call. A kit that appears in two rows is
                                    ' therefore recalculated twice.
                                    RecalcularCostoPaquetes(Registro.Artículo)
                                Next
                            End If
                        End If
                    Catch myEx As MySqlException
                    Catch ex As Exception
                    End Try
                End If
            Else
                Dim Colección As Inventarios.Kits.Colección = New Inventarios.Kits.Colección

                Try
                    ' In this mode the rows are selected with cadenaTW and the escaped Artículo.
                    ' Each selected row contributes one Componente with its cost and conversion
                    ' factor.
                    Colección.FillRecords(New Parámetros With {.Where = cadenaTW & Escapar(Artículo) & cadenaComillaSimple})

                    If Not Colección Is Nothing Then
                        If Colección.Count > 0 Then
                            Dim PrecioCosto As Decimal = 0.00

                            For Each Registro As Inventarios.Kits.Registro In Colección
                                ' Each row adds Cantidad times the component's cost per
                                ' FactorDeConversión. For example, rows of 2 × (120 / 12) = 20 and
                                ' 1 × (5 / 1) = 5 give a PrecioCosto of 25.
                                PrecioCosto += Registro.Cantidad * (Registro.Componente.Costo / Registro.Componente.FactorDeConversión)
                            Next

                            Dim Artículos As Artículos.Registro = New Artículos.Registro
                            ' The article row is read by the cadenaBR filter so that UpdateRecord
                            ' has a loaded snapshot to compare against.
                            Artículos.FillRecord(New Parámetros With {.Where = cadenaBR & Escapar(Artículo) & cadenaComillaSimple}, 1)
                            If Not Artículos Is Nothing Then
                                Artículos.Costo = PrecioCosto
                                ' UpdateRecord writes only when Costo differs from the loaded
                                ' value. On a change it calls RecalcularCostoPaquetes again with
                                ' this kit's code as Componente, which carries the new cost up to
                                ' kits built from this kit. An unchanged cost writes nothing, and
                                ' the chain stops there.
                                Artículos.UpdateRecord()
                            End If
                            ' This is reached only after the save returned normally. An exception
                            ' inside UpdateRecord leaves the result at 0.
                            CostoActualizado = PrecioCosto
                        End If
                    End If
                Catch myEx As MySqlException
                Catch ex As Exception
                End Try
            End If

            Return CostoActualizado
        End Function
        ''' <summary>
        ''' This writes prices for one article and then for each article found through the cadenaKW
        ''' filter on the same code. Each write uses the stored Costo divided by FactorDeConversión
        ''' and the margins fetched for that article. Kit costs are not recomputed here. Callers
        ''' that need fresh kit costs call RecalcularCostoPaquetes first.
        ''' </summary>
        Public Shared Sub RecalcularPrecios(Optional ByVal Artículo As String = "")
            Dim Colección As Inventarios.ListaDePrecios.Nombres.Colección = New Inventarios.ListaDePrecios.Nombres.Colección
            Dim ColecciónDeMárgenes As Inventarios.ListaDeMárgenes.Colección = New Inventarios.ListaDeMárgenes.Colección
            Try
                ' A failure to load the price list names is swallowed. The Count test below then
                ' decides whether anything else runs.
                Colección.FillRecords()
            Catch myEx As MySqlException
            Catch ex As Exception
            End Try

            ' Count is an Integer here, so any nonzero value converts to True. No price list means
            ' no price is written at all.
            If Colección.Count Then ' Existe al menos una lista

                Dim Articulo As Artículos.Registro = New Artículos.Registro
                Try
                    Articulo.FillRecord(New Parámetros With {.Where = cadenaBR & Escapar(Artículo) & cadenaComillaSimple}, 1)
                    If Not Articulo Is Nothing Then
                        ' The margin filter combines the escaped classification code and the
                        ' escaped article code between cadenaPST, cadenaPSU and cadenaHUG. The
                        ' result holds entries for both catalogs, which GrabaPrecios tells apart.
                        ColecciónDeMárgenes.FillRecords(New Parámetros With {.Where = cadenaPST & Escapar(Articulo.Clasificación.Código) & cadenaPSU & Escapar(Articulo.Código) & cadenaHUG})
                        ' The cost is passed per FactorDeConversión, so a Costo of 120 with a
                        ' factor of 12 is priced from 10.
                        GrabaPrecios(Colección, ColecciónDeMárgenes, Articulo.Código, Articulo.Costo / Articulo.FactorDeConversión)
                    End If
                    Articulo = Nothing
                Catch myEx As MySqlException
                Catch ex As Exception
                End Try

                Dim Colecciones As Kits.Colección = New Kits.Colección
                Try
                    ' This uses the same cadenaKW filter form that RecalcularCostoPaquetes uses
                    ' for its Componente mode, here applied to the Artículo argument.
                    Colecciones.FillRecords(New Parámetros With {.Where = cadenaKW & Escapar(Artículo) & cadenaComillaSimple})
                    If Not Colecciones Is Nothing Then
                        If Colecciones.Count > 0 Then
                            For Each Kit As Kits.Registro In Colecciones
                                Dim Artic As Artículos.Registro = New Artículos.Registro
                                ' The try block sits inside the loop, so a failure on one kit is
                                ' swallowed and the remaining kits are still priced.
                                Try
                                    Artic.FillRecord(New Parámetros With {.Where = cadenaBR & Escapar(Kit.Artículo) & cadenaComillaSimple}, 1)
                                    If Not Artic Is Nothing Then
                                        ' ColecciónDeMárgenes is filled again for each kit with
                                        ' that kit's own classification and code, then passed to
                                        ' GrabaPrecios.
                                        ColecciónDeMárgenes.FillRecords(New Parámetros With {.Where = cadenaPST & Escapar(Artic.Clasificación.Código) & cadenaPSU & Escapar(Artic.Código) & cadenaHUG})
                                        GrabaPrecios(Colección, ColecciónDeMárgenes, Artic.Código, Artic.Costo / Artic.FactorDeConversión)
                                    End If
                                Catch myEx As MySqlException
                                Catch ex As Exception
                                End Try
                                Artic = Nothing
                            Next
                        End If
                    End If
                Catch myEx As MySqlException
                Catch ex As Exception
                End Try
            End If
        End Sub
        ''' <summary>
        ''' For every price list it chooses a margin and its type, computes a price from Costo, and
        ''' queues one price row. All queued rows are saved together at the end. A list that ends up
        ''' with no nonzero margin gets no row, so any stored price for that list is left as it was.
        ''' </summary>
        Private Shared Sub GrabaPrecios(ByVal Colección As Inventarios.ListaDePrecios.Nombres.Colección,
                                        ByVal ColecciónDeMárgenes As Inventarios.ListaDeMárgenes.Colección,
                                        ByVal Artículo As String,
                                        ByVal Costo As Double)
            Try
                Dim Colec As Inventarios.ListaDePrecios.Colección = New Inventarios.ListaDePrecios.Colección

                For Each Lista As Inventarios.ListaDePrecios.Nombres.Registro In Colección

                    Dim Margen As Double = 0.00
                    ' Porcentaje is the default type when no entry sets one.
                    Dim Tipo As TipoMargenEnum = TipoMargenEnum.Porcentaje
                    For Each Márgenes As Inventarios.ListaDeMárgenes.Registro In ColecciónDeMárgenes
                        ' An entry counts only when its ListaDePrecios equals the current list's
                        ' code. Each counted entry with a nonzero margin replaces the margin and
                        ' type held so far.
                        If Márgenes.ListaDePrecios = Lista.Código Then
                            If Márgenes.Margen <> 0.00 Then
                                Margen = Márgenes.Margen
                                Tipo = Márgenes.Tipo
                            End If
                            If Margen <> 0.00 Then
                                ' The scan stops at the first counted "Artículo" entry once any
                                ' nonzero margin is held. An article margin therefore beats
                                ' earlier entries, later entries are ignored, and a zero article
                                ' margin keeps whatever earlier margin was found.
                                If Márgenes.Catálogo = "Artículo" Then
                                    Exit For
                                End If
                            End If
                        End If
                    Next

                    ' With no usable margin entry, the list's own margin and type are used.
                    If Margen = 0.00 Then ' busca en la Lista de precios
                        Margen = Lista.Margen
                        Tipo = Lista.Tipo
                    End If

                    If Margen <> 0.00 Then

                        ' The percentage formula is computed first and is replaced only for
                        ' Importe. With a cost of 10 and a margin of 25, Porcentaje gives 12.5 and
                        ' Importe gives 35. Any other Tipo value keeps the percentage result.
                        Dim PrecioNew As Double = Costo * (1 + (Margen / 100))
                        If Tipo = TipoMargenEnum.Importe Then
                            PrecioNew = Costo + Margen
                        End If
                        Dim Registro As Inventarios.ListaDePrecios.Registro = New Inventarios.ListaDePrecios.Registro With {.Artículo = Artículo, .Código = Lista.Código, .Precio = PrecioNew}
                        ' InicializaRegistro copies the new row into its snapshot before the
                        ' snapshot's Precio is altered.
                        Registro.InicializaRegistro()
                        ' After this line the row's Precio differs from its snapshot unless the
                        ' computed price is itself 0.
                        Registro.RegistroOriginal.Precio = 0.00
                        Colec.Add(Registro)
                    End If
                Next

                ' One call saves every price computed for this article. Any exception from it, or
                ' from the loop above, is swallowed, so the caller gets no signal that pricing
                ' failed.
                Colec.UpdateRecords()
            Catch myEx As MySqlException
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' This computes the price for one list without writing anything, and returns 0 when
        ''' neither the margin entries nor the list give a nonzero margin. Entries are matched only
        ''' on Catálogo and CódigoRegistro, never on a list code, so ListaDeMárgenes is used exactly
        ''' as the caller passes it.
        ''' </summary>
        Public Shared Function CalcularPrecioCostoMasMargen(ByVal Artículo As String,
                                                            ByVal Clasificación As String,
                                                            ByVal Costo As Double,
                                                            ByVal ListaDePrecios As ListaDePrecios.Nombres.Registro,
                                                            ByVal ListaDeMárgenes As ListaDeMárgenes.Colección) As Double
            Dim Precio As Double = 0.00
            Dim Margen As Double = 0.00
            Dim Tipo As TipoMargenEnum = TipoMargenEnum.Porcentaje
            For Each Márgenes As Inventarios.ListaDeMárgenes.Registro In ListaDeMárgenes
                ' A classification entry must match the Clasificación argument and an article
                ' entry must match the Artículo argument. A matching entry with a nonzero margin
                ' replaces the held margin and type.
                If (Márgenes.Catálogo = "Clasificación" AndAlso Márgenes.CódigoRegistro = Clasificación) OrElse
                    (Márgenes.Catálogo = "Artículo" AndAlso Márgenes.CódigoRegistro = Artículo) Then
                    If Márgenes.Margen <> 0.00 Then
                        Margen = Márgenes.Margen
                        Tipo = Márgenes.Tipo
                    End If
                End If
                ' For example, entries [Clasificación 10, Artículo 20] end with 20 and the scan
                ' stops at the article entry. [Clasificación 10, Artículo 0] keeps 10 and also
                ' stops there.
                If Margen <> 0.00 Then
                    If Márgenes.Catálogo = "Artículo" AndAlso Márgenes.CódigoRegistro = Artículo Then
                        Exit For
                    End If
                End If
            Next

            If Margen = 0.00 Then ' busca en la Lista de precios
                Margen = ListaDePrecios.Margen
                Tipo = ListaDePrecios.Tipo
            End If

            ' With no margin anywhere, 0 is returned rather than the bare cost.
            If Margen = 0.00 Then
                Return 0.00
            End If

            ' A Tipo that is neither Porcentaje nor Importe leaves Precio at 0. A cost of 50 with
            ' a 20 Porcentaje margin gives 60.
            Select Case Tipo
                Case TipoMargenEnum.Porcentaje
                    Precio = Costo * (1 + (Margen / 100))
                Case TipoMargenEnum.Importe
                    Precio = Costo + Margen
            End Select

            Return Precio
        End Function
#End Region

#Region "Properties"
        ''' <summary>
        ''' This is Nothing until InicializaRegistro runs, because New does not set it.
        ''' GetSentenciaUpdate reads it field by field, and UpdateRecord binds its values a second
        ''' time under Sufijo.
        ''' </summary>
        Public Property RegistroOriginal As Artículos.Registro
#End Region

#Region "Methods"
        ''' <summary>
        ''' The nested records are created here so that Clonar, FillRecordFromDataReader and
        ''' AddParámetros can reach their members on a fresh record. RegistroOriginal is left unset.
        ''' </summary>
        Public Sub New()
            Código = cadenaVacia
            Clasificación = New Clasificaciones.Registro
            Nombre = cadenaVacia
            UnidadDeCompra = cadenaVacia
            UnidadDeVenta = cadenaVacia
            FactorDeConversión = cero
            Costo = cero
            ImpuestoDeCompra = cero
            ImpuestoDeVenta = cero
            EsModificable = Falso
            ControlDeExistencias = Falso
            EsKit = Falso
            SatProducto = New Sat.Producto.Registro
            SatUnidad = New Sat.Unidad.Registro
            Descripción = cadenaVacia
            Marca = cadenaVacia
            ControlDeSeries = Falso
            Etiquetable = Falso
            LongitudDeSeries = 0
            ExistenciaBloqueada = cero
            BloquearMovimientos = TipoArtículosBloqueoMovimientosEnum.No_Bloquear
            Me.Existencias = New Inventarios.Existencias.Registro
            Precio = cero
            PrecioNeto = cero
            ParámetrosEspeciales = New Comunes.ParámetrosEspeciales.Registro
        End Sub
        ''' <summary>
        ''' Destino is replaced by a new instance, so a caller's earlier object is not modified.
        ''' Nested records are copied through their own Clonar into the new instance's members.
        ''' RegistroOriginal is not copied, so the clone has no snapshot.
        ''' </summary>
        Public Overloads Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Código = Me.Código
                Me.Clasificación.Clonar(.Clasificación)
                .Nombre = Me.Nombre
                .UnidadDeCompra = Me.UnidadDeCompra
                .UnidadDeVenta = Me.UnidadDeVenta
                .FactorDeConversión = Me.FactorDeConversión
                .Costo = Me.Costo
                .ImpuestoDeCompra = Me.ImpuestoDeCompra
                .ImpuestoDeVenta = Me.ImpuestoDeVenta
                .EsModificable = Me.EsModificable
                .ControlDeExistencias = Me.ControlDeExistencias
                .EsKit = Me.EsKit
                Me.SatProducto.Clonar(.SatProducto)
                Me.SatUnidad.Clonar(.SatUnidad)
                .Descripción = Me.Descripción
                .Marca = Me.Marca
                .ControlDeSeries = Me.ControlDeSeries
                .Etiquetable = Me.Etiquetable
                .LongitudDeSeries = Me.LongitudDeSeries
                .ExistenciaBloqueada = Me.ExistenciaBloqueada
                .BloquearMovimientos = Me.BloquearMovimientos
                Me.Existencias.Clonar(.Existencias)
                .Precio = Me.Precio
                .PrecioNeto = Me.PrecioNeto
                Me.ParámetrosEspeciales.Clonar(.ParámetrosEspeciales)
            End With
        End Sub
        ''' <summary>
        ''' Call this after loading or saving. A later GetSentenciaUpdate then sees only edits made
        ''' since that point.
        ''' </summary>
        Public Sub InicializaRegistro()
            Me.Clonar(RegistroOriginal)
        End Sub
        ''' <summary>
        ''' Returns the thirteen columns shown by a search grid, each with a heading, a field, an
        ''' alignment and a format. Two columns use their field name as their heading. Quantity-type
        ''' columns use FormatoCantidades and tax or net amounts use FormatoImportes.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Return New List(Of Core.Database.Bases.Columna) From {New Core.Database.Bases.Columna With {.Texto = TituloCódigo, .Campo = icod, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaTexto, .Formato = cadenaVacia},
                New Core.Database.Bases.Columna With {.Texto = TituloClasificación, .Campo = iclf_nom, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaTexto, .Formato = cadenaVacia},
                New Core.Database.Bases.Columna With {.Texto = TituloNombre, .Campo = iart_nom, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaTexto, .Formato = cadenaVacia},
                New Core.Database.Bases.Columna With {.Texto = TituloUnidadDeCompra, .Campo = iart_uni_com, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaTexto, .Formato = cadenaVacia},
                New Core.Database.Bases.Columna With {.Texto = TituloUnidadDeVenta, .Campo = iart_uni_ven, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaTexto, .Formato = cadenaVacia},
                New Core.Database.Bases.Columna With {.Texto = TituloFactorDeConversión, .Campo = iart_fac_con, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoCantidades},
                New Core.Database.Bases.Columna With {.Texto = TituloCosto, .Campo = iart_cos, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoCantidades},
                New Core.Database.Bases.Columna With {.Texto = TituloPrecio, .Campo = ilpr_pre, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoCantidades},
                New Core.Database.Bases.Columna With {.Texto = imx_pre_net, .Campo = imx_pre_net, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoCantidades},
                New Core.Database.Bases.Columna With {.Texto = TituloImpuestoDeCompra, .Campo = iart_imp_com, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoImportes},
                New Core.Database.Bases.Columna With {.Texto = TituloImpuestoDeVenta, .Campo = iart_imp_ven, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoImportes},
                New Core.Database.Bases.Columna With {.Texto = TituloPrecioNeto, .Campo = ilpr_pre_net, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoImportes},
                New Core.Database.Bases.Columna With {.Texto = mexi_imv, .Campo = mexi_imv, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoImportes}}
        End Function
        ''' <summary>
        ''' These are the same definitions as GetColumnasForFindRecord without the Costo column,
        ''' which leaves twelve columns.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecordFromPVTA(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Return New List(Of Core.Database.Bases.Columna) From {New Core.Database.Bases.Columna With {.Texto = TituloCódigo, .Campo = icod, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaTexto, .Formato = cadenaVacia},
                New Core.Database.Bases.Columna With {.Texto = TituloClasificación, .Campo = iclf_nom, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaTexto, .Formato = cadenaVacia},
                New Core.Database.Bases.Columna With {.Texto = TituloNombre, .Campo = iart_nom, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaTexto, .Formato = cadenaVacia},
                New Core.Database.Bases.Columna With {.Texto = TituloUnidadDeCompra, .Campo = iart_uni_com, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaTexto, .Formato = cadenaVacia},
                New Core.Database.Bases.Columna With {.Texto = TituloUnidadDeVenta, .Campo = iart_uni_ven, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaTexto, .Formato = cadenaVacia},
                New Core.Database.Bases.Columna With {.Texto = TituloFactorDeConversión, .Campo = iart_fac_con, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoCantidades},
                New Core.Database.Bases.Columna With {.Texto = TituloPrecio, .Campo = ilpr_pre, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoCantidades},
                New Core.Database.Bases.Columna With {.Texto = imx_pre_net, .Campo = imx_pre_net, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoCantidades},
                New Core.Database.Bases.Columna With {.Texto = TituloImpuestoDeCompra, .Campo = iart_imp_com, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoImportes},
                New Core.Database.Bases.Columna With {.Texto = TituloImpuestoDeVenta, .Campo = iart_imp_ven, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoImportes},
                New Core.Database.Bases.Columna With {.Texto = TituloPrecioNeto, .Campo = ilpr_pre_net, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoImportes},
                New Core.Database.Bases.Columna With {.Texto = mexi_imv, .Campo = mexi_imv, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaNumérico, .Formato = FormatoImportes}}
        End Function
        ''' <summary>
        ''' Binds the twenty-one stored columns by name. Each name is the column constant plus
        ''' Sufijo, and the nested records contribute only their Código. Because binding is by name,
        ''' the order here does not have to follow the INSERT column order. Sufijo lets two records
        ''' be bound into one command without name clashes.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand,
                                        ByVal Objeto As Registro,
                                        Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(idc & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(iclf_cod & Sufijo, .Clasificación.Código)
                MySqlComando.Parameters.AddWithValue(iart_nom & Sufijo, .Nombre)
                MySqlComando.Parameters.AddWithValue(iart_uni_com & Sufijo, .UnidadDeCompra)
                MySqlComando.Parameters.AddWithValue(iart_uni_ven & Sufijo, .UnidadDeVenta)
                MySqlComando.Parameters.AddWithValue(iart_fac_con & Sufijo, .FactorDeConversión)
                MySqlComando.Parameters.AddWithValue(iart_cos & Sufijo, .Costo)
                MySqlComando.Parameters.AddWithValue(iart_imp_com & Sufijo, .ImpuestoDeCompra)
                MySqlComando.Parameters.AddWithValue(iart_imp_ven & Sufijo, .ImpuestoDeVenta)
                MySqlComando.Parameters.AddWithValue(iart_es_mod & Sufijo, .EsModificable)
                MySqlComando.Parameters.AddWithValue(iart_con_exi & Sufijo, .ControlDeExistencias)
                MySqlComando.Parameters.AddWithValue(iart_es_kit & Sufijo, .EsKit)
                MySqlComando.Parameters.AddWithValue(iart_sat_pro & Sufijo, .SatProducto.Código)
                MySqlComando.Parameters.AddWithValue(iart_sat_uni & Sufijo, .SatUnidad.Código)
                MySqlComando.Parameters.AddWithValue(iart_des & Sufijo, .Descripción)
                MySqlComando.Parameters.AddWithValue(iart_mar & Sufijo, .Marca)
                MySqlComando.Parameters.AddWithValue(iart_con_ser & Sufijo, .ControlDeSeries)
                MySqlComando.Parameters.AddWithValue(iart_eti & Sufijo, .Etiquetable)
                MySqlComando.Parameters.AddWithValue(iart_lng_ser & Sufijo, .LongitudDeSeries)
                MySqlComando.Parameters.AddWithValue(iart_exi_blo & Sufijo, .ExistenciaBloqueada)
                MySqlComando.Parameters.AddWithValue(iart_blo_mov & Sufijo, .BloquearMovimientos)
            End With
        End Sub
        ''' <summary>
        ''' The query is STATEMENT_WITH_PARAMETERS, the field list, the FROM text and a price-list
        ''' join. ListaDePrecios is a Short that is appended as digits, so list 1 adds "1" to the
        ''' join. Funciones.GetSentenciaSelect then applies Parámetros for MySql. FillRecord passes
        ''' ListaCamposGetArtículo instead of the default list.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "iart_cod,iart_clf,iart_nom,iart_uni_com,iart_uni_ven,iart_fac_con,iart_cos,iart_imp_com,iart_imp_ven,iart_es_mod,iart_con_exi,iart_es_kit,iart_sat_pro,iart_sat_uni,iart_des,iart_mar,iart_con_ser,iart_eti,iart_lng_ser,iart_exi_blo,iart_blo_mov",
                                                  Optional ByVal Parámetros As Parámetros = Nothing,
                                                  Optional ByVal ListaDePrecios As Short = 1) As String
            Return Funciones.GetSentenciaSelect(STATEMENT_WITH_PARAMETERS & ListaCampos & _
                         SentenciaFROM_art_uni_art & _
                         SentenciaJOIN_ilpr_lis_pre & ListaDePrecios & SentenciaON_ilpr_lis_pre_iart_cod, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function
        ''' <summary>
        ''' IFNULL turns a missing list price into 0 in the result. The escaped code of the working
        ''' branch is inserted between SentenciaFROM_art_FIND_RECORD and SentenciaGROUP_BY_ART.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "iart_cod AS Código,iclf_nom AS Clasificación,iart_nom AS Nombre,iart_uni_com AS UnidadDeCompra,iart_uni_ven AS UnidadDeVenta,iart_fac_con AS FactorDeConversión,iart_cos AS Costo,IFNULL(ilpr_pre,0) AS Precio",
                                                               Optional ByVal Parámetros As Parámetros = Nothing,
                                                               Optional ByVal ListaDePrecios As Short = 1) As String
            Return Funciones.GetSentenciaSelect(STATEMENT_WITH_PARAMETERS & ListaCamposForFindRecord & _
                         SentenciaFROM_art_FIND_RECORD & Escapar(EstructuraGlobal.SucursalDeTrabajo.Código) & SentenciaGROUP_BY_ART & _
                         SentenciaJOIN_ilpr_lis_pre & ListaDePrecios, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function
        ''' <summary>
        ''' The field list comes from ListaCamposForFindRecord with every SentenciaAS removed. It is
        ''' emitted twice around iay: once with iart_cod wrapped by C, and once with iart_cod
        ''' replaced by mexi_imv.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing,
                                                            Optional ByVal ListaDePrecios As Short = 1,
                                                            Optional ByVal ExistenciaDeLaSucursalDeTrabajo As Boolean = True) As String
            Return Funciones.GetSentenciaSelect(SentenciaSELECT & _
                           ListaCamposForFindRecord.Replace(SentenciaAS, cadenaVacia).Replace(iart_cod, C(iart_cod)) & iay & _
                           ListaCamposForFindRecord.Replace(SentenciaAS, cadenaVacia).Replace(iart_cod, mexi_imv) & _
                         SentenciaFROM_art_FIND_RECORD_REPORT & InventarioValuadoAPartirDelIMV &
                         SentenciaJOIN_imx_art_pre_net & ListaDePrecios & SentenciaON_imx_art_pre_net &
                         SentenciaJOIN_ilpr_lis_pre & ListaDePrecios & SentenciaON_ilpr_lis_pre_iart_cod &
                         IIf(ExistenciaDeLaSucursalDeTrabajo, SentenciaAND_mexi_suc_cod & Escapar(EstructuraGlobal.SucursalDeTrabajo.Código) & cadenaComillaSimple, cadenaVacia) & _
                         SentenciaWHERE_art_FIND_RECORD_REPORT &
                         SentenciaOrderByFind, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function
        ''' <summary>
        ''' PrecioCálculo 0 builds a plain SentenciaSELECT. Any other value starts with
        ''' STATEMENT_WITH_PARAMETERS and adds an IS_NOT_NULL_PrecioCACO clause carrying that
        ''' number. IncluirImpuesto only switches between SentenciaCONCAT_imp_prc and a single space
        ''' after the name column.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForCambioDePrecios(Optional ByVal Parámetros As Parámetros = Nothing,
                                                                    Optional ByVal PrecioCálculo As Short = 0,
                                                                    Optional ByVal IncluirImpuesto As Boolean = False) As String
            Dim SQL As String = cadenaVacia
            If PrecioCálculo = 0 Then
                SQL = Funciones.GetSentenciaSelect(SentenciaSELECT & iart_nom & IIf(IncluirImpuesto, SentenciaCONCAT_imp_prc, cadenaEspacio) & I_iart_cod & _
                         StatementFROM_Base_SELECT & cadenaEspacio & cadenaCR & _
                         StatementFROM_koart & StatementINNER_JOIN_kpar & cadenaCR & _
                         StatementON_koart_cod_kpar_cod & StatementWHERE_koart, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
            Else
                SQL = Funciones.GetSentenciaSelect(STATEMENT_WITH_PARAMETERS & iart_nom & IIf(IncluirImpuesto, SentenciaCONCAT_imp_prc, cadenaEspacio) & I_iart_cod & _
                         StatementFROM_Base_SELECT & cadenaEspacio & cadenaCR & _
                         StatementFROM_koart & StatementINNER_JOIN_kpar & cadenaCR & _
                         IS_NOT_NULL_PrecioCACO & MID_PrecioCálculo & PrecioCálculo & cadenaEspacio & cadenaCR & _
                         StatementON_koart_cod_kpar_cod & StatementWHERE_koart, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
            End If
            Return SQL
        End Function
        ''' <summary>
        ''' Columns and placeholders must stay in the same position order. Note that iart_eti sits
        ''' after iart_imp_ven in both lists. Each placeholder is kmt, cadenaPU and a name, and the
        ''' name must equal a parameter name bound by AddParámetros.
        ''' </summary>
        Public Shared Function GetSentenciaInsert() As String
            Return SentenciaINSERT_INTO & iart & _
                   cadenaParéntesisIzquierdo & _
                      idc & cadenaComa & iclf_cod & cadenaComa & iart_nom & cadenaComa & iart_uni_com & cadenaComa & iart_uni_ven & cadenaComa & iart_fac_con & cadenaComa & iart_cos & cadenaComa & _
                      iart_imp_com & cadenaComa & iart_imp_ven & cadenaComa & iart_eti & cadenaComa & iart_es_mod & cadenaComa & iart_con_exi & cadenaComa & iart_es_kit & cadenaComa & _
                      iart_sat_pro & cadenaComa & iart_sat_uni & cadenaComa & iart_des & cadenaComa & iart_mar & cadenaComa & iart_con_ser & cadenaComa & iart_lng_ser & cadenaComa & iart_exi_blo & cadenaComa & iart_blo_mov & _
                   cadenaParéntesisDerecho & _
                   TituloVALUES & _
                   cadenaParéntesisIzquierdo & _
                      kmt & cadenaPU & kcf & cadenaComa & kmt & cadenaPU & iclf_cod & cadenaComa & kmt & cadenaPU & iart_nom & cadenaComa & kmt & cadenaPU & iart_uni_com & cadenaComa & kmt & cadenaPU & iart_uni_ven & cadenaComa & kmt & cadenaPU & iart_fac_con & cadenaComa & kmt & cadenaPU & iart_cos & cadenaComa & _
                      kmt & cadenaPU & iart_imp_com & cadenaComa & kmt & cadenaPU & iart_imp_ven & cadenaComa & kmt & cadenaPU & iart_eti & cadenaComa & kmt & cadenaPU & iart_es_mod & cadenaComa & kmt & cadenaPU & iart_con_exi & cadenaComa & kmt & cadenaPU & iart_es_kit & cadenaComa & _
                      kmt & cadenaPU & iart_sat_pro & cadenaComa & kmt & cadenaPU & iart_sat_uni & cadenaComa & kmt & cadenaPU & iart_des & cadenaComa & kmt & cadenaPU & iart_mar & cadenaComa & kmt & cadenaPU & iart_con_ser & cadenaComa & kmt & cadenaPU & iart_lng_ser & cadenaComa & kmt & cadenaPU & iart_exi_blo & cadenaComa & kmt & cadenaPU & iart_blo_mov & _
                   cadenaParéntesisDerecho
        End Function
        ''' <summary>
        ''' DeleteRecord binds every value through AddParámetros, so whatever placeholders
        ''' SentenciaWHERE_art uses are among the bound names.
        ''' </summary>
        Public Shared Function GetSentenciaDelete() As String
            Return SentenciaDELETE & iart & SentenciaWHERE_art
        End Function
        ''' <summary>
        ''' Returns cadenaVacia when nothing differs from RegistroOriginal, and UpdateRecord treats
        ''' that as no work. Otherwise only the changed columns go into SET. Nested records are
        ''' compared by Código only. Precio, PrecioNeto, Existencias and ParámetrosEspeciales take
        ''' no part, so a change to those alone produces no statement. RegistroOriginal must be set
        ''' before this is called.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim SQL As String = cadenaVacia

            If Me.Código <> Me.RegistroOriginal.Código OrElse
            Me.Clasificación.Código <> Me.RegistroOriginal.Clasificación.Código OrElse
            Me.Nombre <> Me.RegistroOriginal.Nombre OrElse
            Me.UnidadDeCompra <> Me.RegistroOriginal.UnidadDeCompra OrElse
            Me.UnidadDeVenta <> Me.RegistroOriginal.UnidadDeVenta OrElse
            Me.FactorDeConversión <> Me.RegistroOriginal.FactorDeConversión OrElse
            Me.Costo <> Me.RegistroOriginal.Costo OrElse
            Me.ImpuestoDeCompra <> Me.RegistroOriginal.ImpuestoDeCompra OrElse
            Me.ImpuestoDeVenta <> Me.RegistroOriginal.ImpuestoDeVenta OrElse
            Me.EsModificable <> Me.RegistroOriginal.EsModificable OrElse
            Me.ControlDeExistencias <> Me.RegistroOriginal.ControlDeExistencias OrElse
            Me.EsKit <> Me.RegistroOriginal.EsKit OrElse
            Me.SatProducto.Código <> Me.RegistroOriginal.SatProducto.Código OrElse
            Me.SatUnidad.Código <> Me.RegistroOriginal.SatUnidad.Código OrElse
            Me.Descripción <> Me.RegistroOriginal.Descripción OrElse
            Me.Marca <> Me.RegistroOriginal.Marca OrElse
            Me.ControlDeSeries <> Me.RegistroOriginal.ControlDeSeries OrElse
            Me.Etiquetable <> Me.RegistroOriginal.Etiquetable OrElse
            Me.LongitudDeSeries <> Me.RegistroOriginal.LongitudDeSeries OrElse
            Me.ExistenciaBloqueada <> Me.RegistroOriginal.ExistenciaBloqueada OrElse
            Me.BloquearMovimientos <> Me.RegistroOriginal.BloquearMovimientos Then
                ' Each test below matches one term of the condition above. That guarantees at
                ' least one SET entry, each followed by a comma.
                SQL = SentenciaUPDATE & iart & SentenciaSET
                If Me.Código <> Me.RegistroOriginal.Código Then
                    SQL &= idc & "=" & kmt & cadenaPU & idc & cadenaComa
                End If
                If Me.Clasificación.Código <> Me.RegistroOriginal.Clasificación.Código Then
                    SQL &= iclf_cod & "=" & kmt & cadenaPU & iclf_cod & cadenaComa
                End If
                If Me.Nombre <> Me.RegistroOriginal.Nombre Then
                    SQL &= iart_nom & "=" & kmt & cadenaPU & iart_nom & cadenaComa
                End If
                If Me.UnidadDeCompra <> Me.RegistroOriginal.UnidadDeCompra Then
                    SQL &= iart_uni_com & "=" & kmt & cadenaPU & iart_uni_com & cadenaComa
                End If
                If Me.UnidadDeVenta <> Me.RegistroOriginal.UnidadDeVenta Then
                    SQL &= iart_uni_ven & "=" & kmt & cadenaPU & iart_uni_ven & cadenaComa
                End If
                If Me.FactorDeConversión <> Me.RegistroOriginal.FactorDeConversión Then
                    SQL &= iart_fac_con & "=" & kmt & cadenaPU & iart_fac_con & cadenaComa
                End If
                If Me.Costo <> Me.RegistroOriginal.Costo Then
                    SQL &= iart_cos & "=" & kmt & cadenaPU & iart_cos & cadenaComa
                End If
                If Me.ImpuestoDeCompra <> Me.RegistroOriginal.ImpuestoDeCompra Then
                    SQL &= iart_imp_com & "=" & kmt & cadenaPU & iart_imp_com & cadenaComa
                End If
                If Me.ImpuestoDeVenta <> Me.RegistroOriginal.ImpuestoDeVenta Then
                    SQL &= iart_imp_ven & "=" & kmt & cadenaPU & iart_imp_ven & cadenaComa
                End If
                If Me.EsModificable <> Me.RegistroOriginal.EsModificable Then
                    SQL &= iart_es_mod & "=" & kmt & cadenaPU & iart_es_mod & cadenaComa
                End If
                If Me.ControlDeExistencias <> Me.RegistroOriginal.ControlDeExistencias Then
                    SQL &= iart_con_exi & "=" & kmt & cadenaPU & iart_con_exi & cadenaComa
                End If
                If Me.EsKit <> Me.RegistroOriginal.EsKit Then
                    SQL &= iart_es_kit & "=" & kmt & cadenaPU & iart_es_kit & cadenaComa
                End If
                If Me.SatProducto.Código <> Me.RegistroOriginal.SatProducto.Código Then
                    SQL &= iart_sat_pro & "=" & kmt & cadenaPU & iart_sat_pro & cadenaComa
                End If
                If Me.SatUnidad.Código <> Me.RegistroOriginal.SatUnidad.Código Then
                    SQL &= iart_sat_uni & "=" & kmt & cadenaPU & iart_sat_uni & cadenaComa
                End If
                If Me.Descripción <> Me.RegistroOriginal.Descripción Then
                    SQL &= iart_des & "=" & kmt & cadenaPU & iart_des & cadenaComa
                End If
                If Me.Marca <> Me.RegistroOriginal.Marca Then
                    SQL &= iart_mar & "=" & kmt & cadenaPU & iart_mar & cadenaComa
                End If
                If Me.ControlDeSeries <> Me.RegistroOriginal.ControlDeSeries Then
                    SQL &= iart_con_ser & "=" & kmt & cadenaPU & iart_con_ser & cadenaComa
                End If
                If Me.Etiquetable <> Me.RegistroOriginal.Etiquetable Then
                    SQL &= iart_eti & "=" & kmt & cadenaPU & iart_eti & cadenaComa
                End If
                If Me.LongitudDeSeries <> Me.RegistroOriginal.LongitudDeSeries Then
                    SQL &= iart_lng_ser & "=" & kmt & cadenaPU & iart_lng_ser & cadenaComa
                End If
                If Me.ExistenciaBloqueada <> Me.RegistroOriginal.ExistenciaBloqueada Then
                    SQL &= iart_exi_blo & "=" & kmt & cadenaPU & iart_exi_blo & cadenaComa
                End If
                If Me.BloquearMovimientos <> Me.RegistroOriginal.BloquearMovimientos Then
                    SQL &= iart_blo_mov & "=" & kmt & cadenaPU & iart_blo_mov & cadenaComa
                End If
                ' Substring drops the trailing comma. If only Nombre and Costo changed, the text
                ' ends as "iart_nom=…,iart_cos=…" before SentenciaUPDATE_art is appended.
                SQL = SQL.Substring(0, SQL.Length - 1) & SentenciaUPDATE_art
            End If

            Return SQL
        End Function
        ''' <summary>
        ''' Only the cost column is set, and UpdateCosto binds exactly iart_cos and iart_cod for
        ''' this statement.
        ''' </summary>
        Public Shared Function GetSentenciaUpdateCosto() As String
            Return SentenciaUPDATE & iart & _
                   SentenciaSET & iart_cos & "=" & kmt & cadenaPU & iart_cos & SentenciaUPDATE_art
        End Function
        ''' <summary>
        ''' Returns the number of rows read. Each row overwrites the fields and retakes the
        ''' snapshot, so with several rows the last one remains. Stock and special parameters are
        ''' loaded after the loop for whatever Código is then held, even when no row was read. On
        ''' failure the error status is raised and the exception is rethrown, so the final empty
        ''' status is skipped.
        ''' </summary>
        Public Overloads Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing,
                                  Optional ByVal ListaDePrecios As Short = 1) As Integer
            RaiseEvent EstatusChanged(IniciaDespliegueDeInformación)

            Dim NúmeroRegistros As Integer = Cero
            Dim SQL As String = GetSentenciaSelect(ListaCamposGetArtículo, Parámetros, ListaDePrecios)
            ' Every call opens its own connection from the global settings, so nothing is shared
            ' between calls.
            Dim MySqlConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As MySqlCommand = New MySqlCommand(SQL, MySqlConexión)
            Dim MySqlDataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' CloseConnection makes closing the reader close the connection as well.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While MySqlDataReader.Read
                    Me.FillRecordFromDataReader(MySqlDataReader)
                    Me.InicializaRegistro()
                    NúmeroRegistros += 1
                End While
                ' The stock filter joins iexi_suc_cod, the escaped working-branch code,
                ' iexi_art_cod and this article's escaped code.
                Me.Existencias.FillRecord(New Parámetros With {.Where = iexi_suc_cod & Escapar(EstructuraGlobal.SucursalDeTrabajo.Código) & iexi_art_cod & Escapar(Me.Código) & cadenaComillaSimple})
                ' Special parameters are looked up under the INVART catalog name and this
                ' article's escaped code.
                Me.ParámetrosEspeciales.FillRecord(New Parámetros With {.Where = ipre_cat & AplicacionesEnum.INVART.ToString & ipre_reg_cod & Escapar(Me.Código) & cadenaComillaSimple})
            Catch myEx As MySqlException
                RaiseEvent EstatusChanged(ErrorDespliegueDeInformación)
                Throw myEx
            Catch ex As Exception
                RaiseEvent EstatusChanged(ErrorDespliegueDeInformación)
                Throw ex
            Finally
                If MySqlDataReader IsNot Nothing Then
                    MySqlDataReader.Close()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
            End Try
            RaiseEvent EstatusChanged(cadenaVacia)
            Return NúmeroRegistros
        End Function
        ''' <summary>
        ''' A NULL column leaves the current value untouched. A reused instance therefore keeps the
        ''' previous row's value, or New's default, wherever the new row has NULL. Nested records
        ''' read their own columns from the same reader row.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            If Not IsDBNull(DataReader.Item(icod)) Then Código = DataReader.Item(icod)
            Clasificación.FillRecordFromDataReader(DataReader)
            If Not IsDBNull(DataReader.Item(iart_nom)) Then Nombre = DataReader.Item(iart_nom)
            If Not IsDBNull(DataReader.Item(iart_uni_com)) Then UnidadDeCompra = DataReader.Item(iart_uni_com)
            If Not IsDBNull(DataReader.Item(iart_uni_ven)) Then UnidadDeVenta = DataReader.Item(iart_uni_ven)
            If Not IsDBNull(DataReader.Item(iart_fac_con)) Then FactorDeConversión = DataReader.Item(iart_fac_con)
            If Not IsDBNull(DataReader.Item(iart_cos)) Then Costo = DataReader.Item(iart_cos)
            If Not IsDBNull(DataReader.Item(iart_imp_com)) Then ImpuestoDeCompra = DataReader.Item(iart_imp_com)
            If Not IsDBNull(DataReader.Item(iart_imp_ven)) Then ImpuestoDeVenta = DataReader.Item(iart_imp_ven)
            If Not IsDBNull(DataReader.Item(iart_es_mod)) Then EsModificable = DataReader.Item(iart_es_mod)
            If Not IsDBNull(DataReader.Item(iart_con_exi)) Then ControlDeExistencias = DataReader.Item(iart_con_exi)
            If Not IsDBNull(DataReader.Item(iart_es_kit)) Then EsKit = DataReader.Item(iart_es_kit)
            SatProducto.FillRecordFromDataReader(DataReader)
            SatUnidad.FillRecordFromDataReader(DataReader)
            If Not IsDBNull(DataReader.Item(iart_des)) Then Descripción = DataReader.Item(iart_des)
            If Not IsDBNull(DataReader.Item(iart_mar)) Then Marca = DataReader.Item(iart_mar)
            If Not IsDBNull(DataReader.Item(iart_con_ser)) Then ControlDeSeries = DataReader.Item(iart_con_ser)
            If Not IsDBNull(DataReader.Item(iart_eti)) Then Etiquetable = DataReader.Item(iart_eti)
            If Not IsDBNull(DataReader.Item(iart_lng_ser)) Then LongitudDeSeries = DataReader.Item(iart_lng_ser)
            If Not IsDBNull(DataReader.Item(iart_exi_blo)) Then ExistenciaBloqueada = DataReader.Item(iart_exi_blo)
            If Not IsDBNull(DataReader.Item(iart_blo_mov)) Then BloquearMovimientos = DataReader.Item(iart_blo_mov)
            ' Price columns are read only when ilpr_pre is in the result. When it is, imx_pre_net
            ' is read without its own existence check, so both columns must be selected together.
            If Funciones.ExisteColumna(DataReader, ilpr_pre) Then
                If Not IsDBNull(DataReader.Item(ilpr_pre)) Then Precio = DataReader.Item(ilpr_pre)
                If Not IsDBNull(DataReader.Item(imx_pre_net)) Then PrecioNeto = DataReader.Item(imx_pre_net)
            Else
                Precio = cero
                PrecioNeto = cero
            End If
            ' PrecioNeto is replaced by its value formatted with FormatoCantidades. This happens
            ' on every row, including when it was just set to cero.
            PrecioNeto = Format(PrecioNeto, FormatoCantidades)
        End Sub
        ''' <summary>
        ''' Inserts this record and, when its special parameters belong to the INVART catalog, adds
        ''' them too. It commits, then retakes the snapshot so the record counts as unchanged. Any
        ''' failure rolls back, raises the error status and rethrows. The return value is the count
        ''' of inserted article rows.
        ''' </summary>
        Public Overloads Function AddRecord() As Integer
            RaiseEvent EstatusChanged(IniciaAdiciónDeInformación)

            Dim NúmeroRegistros As Integer = Cero
            Dim SQL As String = cadenaVacia

            Dim MySqlConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            ' The command starts with empty text, and CommandText is set once the INSERT text is
            ' known.
            Dim MySqlComando As MySqlCommand = New MySqlCommand(SQL, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                SQL = Me.GetSentenciaInsert
                If SQL <> cadenaVacia Then
                    MySqlComando.CommandText = SQL
                    MySqlComando.Parameters.Clear()
                    Me.AddParámetros(MySqlComando, Me)
                    NúmeroRegistros = MySqlComando.ExecuteNonQuery()
                    If Not ParámetrosEspeciales Is Nothing Then
                        ' Special parameters are saved only when their Catálogo holds the INVART
                        ' name. Any other catalog value is left unsaved.
                        If ParámetrosEspeciales.Catálogo = AplicacionesEnum.INVART.ToString Then
                            ParámetrosEspeciales.AddRecord(True)
                        End If
                    End If
                    MySqlTransacción.Commit()
                    ' The snapshot is retaken only after a successful commit, so a failed insert
                    ' keeps the old snapshot.
                    Me.InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch myEx As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorDespliegueDeInformación)
                Throw myEx
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorDespliegueDeInformación)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(cadenaVacia)
            Return NúmeroRegistros
        End Function
        ''' <summary>
        ''' Returns 0 without writing anything when GetSentenciaUpdate finds no change. In that case
        ''' it also skips saving special parameters and the kit recalculation. After a commit it
        ''' retakes the snapshot and then recalculates kits, passing this code as Componente.
        ''' </summary>
        Public Overloads Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(IniciaModificaciónDeInformación)

            Dim NúmeroRegistros As Integer = Cero
            Dim SQL As String = cadenaVacia

            Dim MySqlConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = New MySqlCommand(SQL, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                SQL = Me.GetSentenciaUpdate
                If SQL <> cadenaVacia Then
                    MySqlComando.CommandText = SQL
                    MySqlComando.Parameters.Clear()
                    ' The original values are bound under Sufijo and the current values without
                    ' it. The two sets of names cannot collide, so the order of these two calls
                    ' does not matter.
                    Me.AddParámetros(MySqlComando, Me.RegistroOriginal, Sufijo)
                    Me.AddParámetros(MySqlComando, Me)
                    NúmeroRegistros = MySqlComando.ExecuteNonQuery()
                    If Not ParámetrosEspeciales Is Nothing Then
                        If ParámetrosEspeciales.Catálogo = AplicacionesEnum.INVART.ToString Then
                            ParámetrosEspeciales.AddRecord(True)
                        End If
                    End If
                    MySqlTransacción.Commit()
                    Me.InicializaRegistro()
                    ' RecalcularCostoPaquetes swallows its own errors. A failed kit recalculation
                    ' therefore still leaves this method returning the updated count, and it may
                    ' in turn call UpdateRecord on other articles.
                    RecalcularCostoPaquetes(cadenaVacia, Me.Código)
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch myEx As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorDespliegueDeInformación)
                Throw myEx
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorDespliegueDeInformación)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(cadenaVacia)
            Return NúmeroRegistros
        End Function
        ''' <summary>
        ''' Deletes using values bound from the current fields. When the special parameters belong
        ''' to the INVART catalog, they are removed too. The snapshot is not refreshed afterwards.
        ''' It returns the count from ExecuteNonQuery, or 0 when GetSentenciaDelete yields empty
        ''' text.
        ''' </summary>
        Public Overloads Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(IniciaEliminaciónDeInformación)

            Dim NúmeroRegistros As Integer = Cero
            Dim SQL As String = Me.GetSentenciaDelete
            If SQL <> cadenaVacia Then
                Dim MySqlConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = New MySqlCommand(SQL, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                ' Every column value is bound, not only the ones the WHERE text needs, so unused
                ' parameters simply go unreferenced.
                Me.AddParámetros(MySqlComando, Me)
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction
                    NúmeroRegistros = MySqlComando.ExecuteNonQuery()
                    If Not ParámetrosEspeciales Is Nothing Then
                        If ParámetrosEspeciales.Catálogo = AplicacionesEnum.INVART.ToString Then
                            ParámetrosEspeciales.DeleteRecord()
                        End If
                    End If
                    MySqlTransacción.Commit()
                Catch myEx As MySqlException
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(ErrorDespliegueDeInformación)
                    Throw myEx
                Catch ex As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(ErrorDespliegueDeInformación)
                    Throw ex
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(cadenaVacia)
            Return NúmeroRegistros
        End Function
        ''' <summary>
        ''' Writes the given Costo straight to the database and nothing else. Me.Costo and
        ''' RegistroOriginal stay as they were, so a later UpdateRecord still compares against the
        ''' old cost. No kit or price recalculation follows.
        ''' </summary>
        Public Function UpdateCosto(ByVal Costo As Decimal) As Integer
            RaiseEvent EstatusChanged(IniciaModificaciónDeCosto)

            Dim NúmeroRegistros As Integer = Cero
            Dim SQL As String = cadenaVacia

            Dim MySqlConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = New MySqlCommand(SQL, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                SQL = Registro.GetSentenciaUpdateCosto
                If SQL <> cadenaVacia Then
                    MySqlComando.CommandText = SQL
                    MySqlComando.Parameters.Clear()
                    ' These names carry no Sufijo and must match the placeholders in
                    ' GetSentenciaUpdateCosto.
                    MySqlComando.Parameters.AddWithValue(iart_cos, Costo)
                    MySqlComando.Parameters.AddWithValue(iart_cod, Me.Código)
                    NúmeroRegistros = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch myEx As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorDespliegueDeInformación)
                Throw myEx
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorDespliegueDeInformación)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(cadenaVacia)
            Return NúmeroRegistros
        End Function
#End Region

    End Class
End Namespace
