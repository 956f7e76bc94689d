' Part of the point-of-sale Documentos form: it imports ticket rows from an XML file, prints an
' empty ticket header, and runs the form's background-worker operations. LeerArchivoTicket fills
' the movement selector, Cliente and the advD1 tree, then checks each row against the article
' catalogue and stock. DoWork loads the shared configuration, customers, exchange rates and folios
' that the other two methods read. It also saves the document, looks up articles by barcode and
' gathers the daily cut. Each of its results, and any failure, goes back through the
' BackgroundWorker.Argumentos object.
Imports System.IO
Imports System.ServiceModel
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports ZenriTor.Core.Aplicación.Cadenas
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Exportación.Excel
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Funciones.Encriptación
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta
Imports ZenriTor.JALRINIX.Database.Módulos.Restaurantes
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports ZenriTor.JALRINIX.Formularios.Documentos.Restaurantes
Imports ZenriTor.JALRINIX.Formularios.Generales
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Comercial
Imports ZenriTor.JALRINIX.Módulos.Finanzas
Imports ZenriTor.JALRINIX.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Módulos.Ventas
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports System.Web.Script.Serialization
Imports IDS = ZenriTor.JALRINIX.Constantes.idsReportes
Imports Stimulsoft.Report
Imports ZenriTor.Core.Database.FuncionesAdicionales
Imports ZenriTor.Core.FElectronica
Imports ZenriTor.Core.FElectronica.SmarterWeb
Imports ZenriTor.JALRINIX.Módulos.Cortes
Imports ZenriTor.Core.Base
Imports DevComponents.Editors
Imports MySql.Data.MySqlClient
Imports Constantes = ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos.ConstantesArchivo
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.PuntoDeVenta
Partial Public Class Documentos
    Inherits CatalogForm

#Region "Propiedades"
    ''' <summary>
    ''' Filled as one set by the OtrosUsos2 branch of DoWork. They hold the day's point-of-sale
    ''' documents, the sales and collections, and the cash movements for this branch and register,
    ''' plus the moment the cut was taken.
    ''' </summary>
    Private DocumentosDelCorte As Database.Módulos.PuntoDeVenta.Documentos.Colección
    Private VentasDelCorte As Database.Módulos.Ventas.Documentos.Colección
    Private EfectivoDelCorte As Database.Módulos.PuntoDeVenta.Efectivo.Colección
    Private FechaDelCorte As Date
#End Region
    ''' <summary>
    ''' Imports a ticket from the XML file at path rutaArchivo. Returns True only when reading, customer
    ''' lookup and row validation all finish. On any exception it shows the message and returns
    ''' False.
    ''' </summary>
    Private Function LeerArchivoTicket(rutaArchivo As String) As Boolean
        ' Stays False unless every step of the Try block completes, so the caller can tell a
        ' partial import from a full one.
        Dim b As Boolean = False

        Cursor = Cursors.WaitCursor

        Dim documentoXML As New ZenriTor.Core.Funciones.XML

        Try

            ' Parsing happens before any node lookup; a malformed file throws here and ends in the
            ' Catch without changing the form.
            documentoXML.LeerXML(rutaArchivo)

            'Parámetros: movimiento y notas
            Dim nodoParámetros As ZenriTor.Core.Funciones.XML.Nodo = documentoXML.FindFirstNodo(Constantes.Nombres.Parámetros, Nothing, False)
            ' Without a parameters node, no movement, customer or row is read, but the customer
            ' and row validation below still run on the form's current state.
            If nodoParámetros IsNot Nothing Then
                Dim codigoMovimiento As Integer = 1 ' Normal y por defecto
                For Each z As ZenriTor.Core.Funciones.XML.Atributo In nodoParámetros.Atributos
                    ' Only the attribute named CódigoMovimiento counts; if it appears more than
                    ' once, the last value wins.
                    If 1 = If(z.Nombre = Constantes.Nombres.CódigoMovimiento, 1, 0) Then codigoMovimiento = z.Valor.ToString
                Next

                'Movimiento
                For Each cbMovimiento As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro In cbMovimientos.Items
                    If cbMovimiento.Código = codigoMovimiento Then
                        cbMovimientos.SelectedItem = cbMovimiento
                        Exit For
                    End If
                Next

                ' The customer node is searched under the parameters node. Only code and fiscal
                ' name are read here; the full record is loaded further down.
                Dim ncliente As ZenriTor.Core.Funciones.XML.Nodo = documentoXML.FindFirstNodo(Constantes.Nombres.Cliente, nodoParámetros, False)
                If ncliente IsNot Nothing Then
                    ' A fresh record replaces any previous Cliente, so fields missing from the XML
                    ' do not carry over from an earlier ticket.
                    Cliente = New Database.Módulos.Ventas.Clientes.Registro
                    For Each z As ZenriTor.Core.Funciones.XML.Atributo In ncliente.Atributos
                        Select Case z.Nombre
                            Case Constantes.Nombres.CódigoCliente : Cliente.Código = z.Valor.ToString
                            Case Constantes.Nombres.NombreFiscal : Cliente.NombreFiscal = z.Valor.ToString
                        End Select
                    Next
                End If

                ' Each child node of the detail node becomes one row of the tree.
                Dim ndetalle = documentoXML.FindFirstNodo(Constantes.Nombres.Detalle, nodoParámetros, False)
                If ndetalle IsNot Nothing Then
                    For Each z As ZenriTor.Core.Funciones.XML.Nodo In ndetalle.Nodos
                        'Detalle
                        Dim artículo As String = Nulos.String
                        Dim nombre As String = Nulos.String
                        Dim serie As String = Nulos.String
                        Dim almacén As String = Nulos.String
                        Dim fecha As String = Nulos.String
                        Dim cantidad As String = Nulos.String
                        Dim porciento As String = Nulos.String
                        Dim precio As String = Nulos.String
                        Dim total As String = Nulos.String
                        Dim tipo As String = Nulos.String
                        Dim costoPromedio As String = Nulos.String
                        Dim precioCompraFinal As String = Nulos.String

                        For Each y As ZenriTor.Core.Funciones.XML.Atributo In z.Atributos
                            Select Case y.Nombre
                                Case Constantes.Nombres.Cantidad : cantidad = y.Valor.ToString
                                Case Constantes.Nombres.CodigoAlmacen : almacén = y.Valor.ToString
                                Case Constantes.Nombres.Artículo : artículo = y.Valor.ToString
                                Case Constantes.Nombres.Nombre : nombre = y.Valor.ToString
                                Case Constantes.Nombres.Tipo : tipo = y.Valor.ToString
                                Case Constantes.Nombres.Descuento : porciento = y.Valor.ToString
                                Case Constantes.Nombres.CostoPromedio : costoPromedio = y.Valor.ToString
                                Case Constantes.Nombres.Fecha : fecha = y.Valor.ToString
                                Case Constantes.Nombres.Total : total = y.Valor.ToString
                                Case Constantes.Nombres.PrecioCompraFinal : precioCompraFinal = y.Valor.ToString
                                Case Constantes.Nombres.Serie : serie = y.Valor.ToString
                                Case Constantes.Nombres.Precio : precio = y.Valor.ToString
                            End Select
                        Next

                        ' Numeric fields are converted with CDbl before AgregarRenglón. A value
                        ' CDbl cannot parse throws, which abandons the rest of the import through
                        ' the Catch, leaving b False.
                        Call AgregarRenglón(CDbl(cantidad), almacén, artículo, nombre, CDbl(tipo), CDbl(porciento), CDbl(costoPromedio), CDbl(fecha), CDbl(total), CDbl(precioCompraFinal), CDbl(serie), CDbl(precio), Nothing, False)

                    Next
                End If
            End If

            documentoXML = Nothing

            ' A ticket for the counter customer needs no lookup; ClienteMostrador is cloned into
            ' Cliente.
            If Cliente.Código = ClienteMostrador.Código Then
                ClienteMostrador.Clonar(Cliente)
            Else
                ' Otherwise the full customer is loaded by code, with the code escaped through
                ' MySqlHelper.EscapeString.
                Cliente.FillRecord(New Parámetros With {.Where = Tablas.Clientes.CampoCódigo & MySqlHelper.EscapeString(If(Cliente.Código, String.Empty)) & Constantes.Comillas})
                ' A lookup that finds nothing leaves the default code. The user is told, and the
                ' document falls back to the counter customer.
                If Cliente.Código = Constantes.ValoresDefault.Código Then
                    Mensajes.Show("No se encontró el cliente a asociar el documento.  Se utilizará el cliente de mostrador", Me, NombreFormularioParaMensajes, VariablesGlobales.EstructuraGlobal.MensajesExpandidos)
                    ClienteMostrador.Clonar(Cliente)
                End If
            End If

            ' Rows that fail validation are collected first and removed after the loop, because
            ' removing nodes while For Each walks advD1.Nodes would break the enumeration.
            Dim renglonesEliminados As New List(Of DevComponents.AdvTree.Node)

            For Each renglón In advD1.Nodes

                'Artículo
                Dim codigoArtículo As String = advD1.GetColumnaValue(renglón, Constantes.Columnas.Artículo)
                ' Rows without an article code skip both the catalogue lookup and the stock check.
                If codigoArtículo <> Constantes.ValoresDefault.Código Then
                    Dim artículo As New Database.Módulos.Inventarios.Artículos.Registro
                    ' The loaded article is stored in the row's Tag whether or not it was found.
                    artículo.FillRecord(New Parámetros With {.Where = Constantes.CampoCódigo & MySqlHelper.EscapeString(If(codigoArtículo, String.Empty)) & Constantes.Comillas}, 1)
                    renglón.Tag = artículo
                    If artículo.Código = Constantes.ValoresDefault.Código Then
                        ' The message shows quantity, code, name and price formatted to two
                        ' decimals, so the user can identify which imported row was dropped.
                        Mensajes.Show("El artículo '" & FormatNumber(CDbl(advD1.GetColumnaValue(renglón, Constantes.Columnas.Cantidad)), 2) & " " & advD1.GetColumnaValue(renglón, Constantes.Columnas.Artículo) & " " & advD1.GetColumnaValue(renglón, Constantes.Columnas.Nombre) & " " & FormatNumber(CDbl(advD1.GetColumnaValue(renglón, Constantes.Nombres.Precio)), 2) & "' no fue encontrado.", Me, NombreFormularioParaMensajes, VariablesGlobales.EstructuraGlobal.MensajesExpandidos)
                        renglonesEliminados.Add(renglón)
                    End If

                    'Verificar existencia
                    If artículo.ControlDeExistencias Then
                        ' The sum covers every row with this article, including this one. For
                        ' example, rows of 3 and 2 check stock for 5.
                        Dim vendidoAnteriormente As Double = advD1.SumarColumnaWhere(Constantes.Columnas.Cantidad, Constantes.Columnas.Artículo, artículo.Código)
                        Dim existenciaAVender As Double = vendidoAnteriormente
                        ' VerificarExistencia receives the summed quantity. A False result marks
                        ' the row for removal.
                        If Not VerificarExistencia(artículo, existenciaAVender, advD1.GetColumnaValue(renglón, Constantes.Columnas.Nombre)) Then
                            renglonesEliminados.Add(renglón)
                        End If
                    End If

                End If

            Next

            'Elimino los renglones que no cumplieron toda la validación
            For Each renglón In renglonesEliminados
                ' Removal happens only after all rows have been checked, so the stock sum above
                ' still counted rows that end up removed.
                advD1.Nodes.Remove(renglón)
            Next

            b = True

        Catch ex As Exception
            Cursor = Cursors.Default
            Call Mensajes.Show(ex.Message, Me, ValoresPredeterminados.TituloMensajeError, True)
        End Try

        Cursor = Cursors.Default

        Return b
    End Function

    ''' <summary>
    ''' Prints a ticket header with zero payments and no folio. Nothing is printed while ImpresoraDeTickets holds
    ''' the null code.
    ''' </summary>
    Private Sub ImprimirTicket()
        ' A fresh record is built on every call, so nothing from a previous ticket leaks into the
        ' header.
        Dim registro As New Database.Módulos.PuntoDeVenta.Documentos.Registro
        With registro
            ' The working branch and the selected movement are cloned into the record rather than
            ' assigned.
            VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
            .Caja = NombreDeCaja
            MovimientoSeleccionado.Clonar(.Tipo)
            ' No folio is reserved for this print; the folio keeps the null code.
            .Folio = Constantes.Nulos.Código
            .Fecha = Now
            .Nombre = NombreDelTicket
            .PagoEfectivo = 0
            .PagoTarjeta = 0
            .PagoDébito = 0
            .PagoTransferencia = 0
            ' The remission code comes from GenerarCódigoParaControlDeFolios with the current
            ' time, the same instant that is used for Fecha.
            .Remisión = GenerarCódigoParaControlDeFolios(Now)
        End With

        If ImpresoraDeTickets <> Constantes.Nulos.Código Then
            ' The configured ticket layout and the loaded exchange rates are passed along, so
            ' DoWork's loading operation must have run first.
            ImprimeTicket(Me, ConfiguraciónPuntoDeVenta.ConfiguraciónTicket, ImpresoraDeTickets, registro, NombreDelTicket, TiposDeCambio)
        End If

        registro = Nothing
    End Sub

    ''' <summary>
    ''' Runs on the background worker thread and branches on argumentos.Operación. Each branch
    ''' leaves its output in argumentos.Resultado or in form fields. Exceptions are never rethrown;
    ''' they are stored in argumentos so the completion handler can report them.
    ''' </summary>
    Private Sub DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim argumentos As BackgroundWorker.Argumentos = e.Argument
        Try
            Select Case argumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Every shared object is replaced before filling, so a reload never mixes
                    ' records from an earlier load.
                    Impuestos = New Database.Módulos.Generales.Impuestos.Colección
                    ConfiguraciónInventarios = New Database.Módulos.Inventarios.Configuración.Parámetros.Registro
                    ConfiguraciónVentas = New Database.Módulos.Ventas.Configuración.Parámetros.Registro
                    ConfiguraciónPuntoDeVenta = New Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
                    Movimientos = New Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Colección
                    ClienteMostrador = New Database.Módulos.Ventas.Clientes.Registro
                    Cliente = New Database.Módulos.Ventas.Clientes.Registro
                    ListasDePrecios = New Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
                    TiposDeCambio = New Database.Módulos.Generales.TiposDeCambio.Colección
                    MovimientoVenta = New Database.Módulos.Ventas.Configuración.Movimientos.Registro
                    MovimientoVentaEmpresa = New Database.Módulos.Ventas.Configuración.Movimientos.Registro

                    Movimientos.FillRecords()
                    ConfiguraciónInventarios.FillRecord()
                    ConfiguraciónPuntoDeVenta.FillRecord()
                    ConfiguraciónVentas.FillRecord()
                    ' Only exchange rates flagged for point-of-sale use are loaded, ordered by
                    ' code.
                    TiposDeCambio.FillRecords(New Parámetros With {.Where = Tablas.TiposDeCambio.CampoSoloPuntoDeVenta & constMayorQueCero, .OrderBy = Tablas.TiposDeCambio.CampoCódigo})
                    ' The counter customer is found by its fiscal name, NombreDefaultClientes, not
                    ' by a code.
                    ClienteMostrador.FillRecord(New Parámetros With {.Where = Tablas.Clientes.CampoNombreFiscal & Constantes.Comillas & Constantes.NombreDefaultClientes & Constantes.Comillas})
                    ListasDePrecios.FillRecords()
                    Impuestos.FillRecords()
                    ' Two sales movements are loaded by fixed configuration codes; FolioFactura
                    ' below is based on the first.
                    MovimientoVenta.FillRecord(New Parámetros With {.Where = Tablas.Configuración.CampoCódigo & 3})
                    MovimientoVentaEmpresa.FillRecord(New Parámetros With {.Where = Tablas.Configuración.CampoCódigo & 5})

                    ' The receipt folio is recalculated on every load, using the daily restart
                    ' setting and register NombreDeCaja.
                    FolioRemisión = Database.Módulos.PuntoDeVenta.Documentos.Registro.GetSiguienteCódigo(ConfiguraciónPuntoDeVenta.IniciarFoliaciónDiariamente, NombreDeCaja, Nothing)

                    ' Unlike FolioRemisión, the invoice folio is computed only while it still
                    ' holds the null code, so a value already set survives a reload.
                    If FolioFactura = Constantes.Nulos.Código Then
                        FolioFactura = Database.Módulos.Ventas.Documentos.Registro.GetSiguienteCódigo(MovimientoVenta.Código)
                    End If

                    If Licencia.EsRestaurante Then
                        ConfiguraciónParámetrosRestaurante = New Database.Módulos.Restaurantes.Configuración.Parámetros.Registro()
                        ConfiguraciónParámetrosRestaurante.FillRecord()
                        ' fhm starts as an empty dictionary, so it is never left unset when the
                        ' Windows registry value equals the null code.
                        fhm = New Dictionary(Of String, String)
                        Dim json As String = CStr(ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & DirectorioRestaurantes & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, Constantes.NombresRegistroWindows.Restaurante, Nulos.String))
                        If json <> Constantes.Nulos.Código Then
                            Dim js As New JavaScriptSerializer
                            ' The registry value is JSON for a flat string-to-string map;
                            ' deserializing replaces the empty dictionary.
                            fhm = js.Deserialize(Of Dictionary(Of String, String))(json)
                        End If
                    End If
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Series are copied into new lists, so the save works on a snapshot instead of
                    ' the live SeriesDeRenglones lists.
                    Dim listaDeSeries As New List(Of ListadoDeSeries)
                    For Each k As ListadoDeSeries In SeriesDeRenglones
                        ' Entries whose node index is -1 are skipped, so rows no longer in the
                        ' tree do not save series.
                        If k.Nodo.Index <> -1 Then
                            Dim listado As New List(Of String)
                            For Each l As String In k.Series : listado.Add(l) : Next
                            ' Renglón is one-based; for example, the node at index 0 is saved as
                            ' row 1.
                            listaDeSeries.Add(New ListadoDeSeries With {.Artículo = k.Artículo, .Renglón = k.Nodo.Index + 1, .Series = listado})
                        End If
                    Next
                    ' The save honours the daily folio restart setting. Its return value is handed
                    ' back as the operation's result.
                    argumentos.Resultado = objRegistro.AddRecord(ConfiguraciónPuntoDeVenta.IniciarFoliaciónDiariamente, listaDeSeries)

                Case BackgroundWorker.OperacionesEnum.GetArtículo
                    argumentos.Resultado = New Database.Módulos.Inventarios.Artículos.Colección
                    ' With chkDejarListaDePrecios checked, only the article's own barcode is
                    ' matched. Otherwise a supplier barcode is matched as well. Both queries use
                    ' the customer's price list.
                    If chkDejarListaDePrecios.Value Then
                        argumentos.Resultado.FillRecords(New Parámetros With {.Where = Tablas.Artículos.CampoCódigoBarras & Constantes.Comillas & MySqlHelper.EscapeString(txtArtículo.Text.Trim) & Constantes.Comillas, .OrderBy = Tablas.ListaDePrecios.CampoNombreDefault}, Cliente.ListaDePrecios, True)
                    Else
                        argumentos.Resultado.FillRecords(New Parámetros With {.Where = Tablas.ArtículosProveedor.CampoCodigoBarras & constComillas & MySqlHelper.EscapeString(txtArtículo.Text.Trim) & constOr & Tablas.Artículos.CampoCódigoBarras & constComillas & MySqlHelper.EscapeString(txtArtículo.Text.Trim) & constComillas & constMayorQueCero, .OrderBy = Tablas.ListaDePrecios.CampoNombreDefault}, Cliente.ListaDePrecios, True)
                    End If

                Case BackgroundWorker.OperacionesEnum.OtrosUsos1 'Agrega el artículo adicional del movimiento
                    argumentos.Resultado = New Database.Módulos.Inventarios.Artículos.Registro
                    ' Loads the selected movement's additional article, priced with the customer's
                    ' price list.
                    argumentos.Resultado.FillRecord(New Parámetros With {.Where = Tablas.Artículos.CampoCódigo & Constantes.Comillas & MovimientoSeleccionado.ArtículoAdicional & Constantes.Comillas}, Cliente.ListaDePrecios)
                Case BackgroundWorker.OperacionesEnum.OtrosUsos2 'Información del corte del día

                    ' New collections on each run keep one cut from carrying results from a
                    ' previous one. The queries filter by branch, register NombreDeCaja and the day of
                    ' FechaDelCorte, the moment the cut runs.
                    FechaDelCorte = Now
                    DocumentosDelCorte = New Database.Módulos.PuntoDeVenta.Documentos.Colección
                    VentasDelCorte = New Database.Módulos.Ventas.Documentos.Colección
                    EfectivoDelCorte = New Database.Módulos.PuntoDeVenta.Efectivo.Colección

                    'Remisiones del día
                    DocumentosDelCorte.FillRecords(New Parámetros With {.Where = Tablas.Documentos.CampoCódigo & Constantes.EqualsThan & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & Constantes.Comillas & " And " & Tablas.Documentos.CampoCaja & Constantes.EqualsThan & NombreDeCaja & Constantes.Comillas & " And " & Tablas.Documentos.CampoFecha & Constantes.GreatherEqualThan & Format(FechaDelCorte.Date, Constantes.FormatoDeFechaParaMySql) & Constantes.Comillas & " And " & Tablas.Documentos.CampoFecha & Constantes.LessEqualThan & Format(FechaDelCorte.Date.AddDays(1).AddSeconds(-1), Constantes.FormatoDeFechaParaMySql) & Constantes.Comillas, .OrderBy = Tablas.Documentos.CampoCódigo}, True, False, True, True)

                    'Corte de efectivo del día
                    EfectivoDelCorte.FillRecords(New Parámetros With {.Where = Tablas.Pagos.CampoCódigo & Constantes.EqualsThan & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & Constantes.Comillas & " And " & Tablas.Pagos.CampoCorte & Constantes.EqualsThan & NombreDeCaja & Constantes.Comillas & " And " & Tablas.Pagos.CampoFecha & Constantes.GreatherEqualThan & Format(FechaDelCorte.Date, Constantes.FormatoDeFechaParaMySql) & Constantes.Comillas & " And " & Tablas.Pagos.CampoFecha & Constantes.LessEqualThan & Format(FechaDelCorte.Date.AddDays(1).AddSeconds(-1), Constantes.FormatoDeFechaParaMySql) & Constantes.Comillas, .OrderBy = Tablas.Pagos.CampoCódigo})

                    'Facturas o pagos recibidos del dia

                    VentasDelCorte.FillRecordsForCobranzaCorte(VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código, FechaDelCorte, NombreDeCaja)

            End Select
            ' Reached only when the selected branch finished without throwing; unknown operations
            ' also end here as successful.
            argumentos.OperaciónCorrecta = True
            e.Result = argumentos
        Catch ex As Exception
            ' The exception travels inside argumentos together with the failure flags, so the
            ' caller receives e.Result in both outcomes.
            argumentos.Excepción = ex
            argumentos.HasExcepción = True
            argumentos.OperaciónCorrecta = False
            e.Result = argumentos
        End Try
    End Sub

End Class
End Namespace
