' Builds a CFDI 4.0 invoice that carries the fuel-consumption complement, then signs it and writes
' it to disk. The public Agregar, nodo and Comprobante methods fill the shared fields and lists.
' CrearFacturaXML calls CrearXML to copy those fields into cComprobante, and crearComplemento to
' turn the complement into an XmlElement. Unless the issuer RFC is on a fixed list, a remote SOAP
' check of that RFC must pass first. The invoice is then serialized to a file, given its
' certificate and certificate number, reduced to its original chain by an XSLT, signed with
' SHA-256 and RSA, stripped of empty elements and saved. ValidarXML separately checks a document
' against the schema pairs in Schemma.
Imports CFDI4_VB.VerificarRFC
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Security
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Linq.Extensions
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.Xml.Xsl
Imports CFDI4_VB.Comprobante

''' <summary>
''' Stateful builder for one invoice. Most lists below only grow and are never cleared, so each
''' instance should build a single invoice. Call the Agregar and nodo methods first, then
''' CrearFacturaXML.
''' </summary>
Public Class ComplementoConsumoCombustible
#Region "declaraciones"

#Region "Entidades"

    ''' <summary>
    ''' Root object that the Comprobante method fills with header attributes and that CrearXML
    ''' completes and returns.
    ''' </summary>
    Dim cComprobante As New Comprobante
    Dim cInformacionGlobal As New ComprobanteInformacionGlobal
    ''' <summary>
    ''' Array copy of CFDIRelacionados, refreshed by each AgregarCFDIRelacionados call.
    ''' </summary>
    Dim cCFDIRelacionados As ComprobanteCfdiRelacionados()
    ''' <summary>
    ''' Array copy of Cfdis. CrearXML attaches the related groups only when this is not Nothing, so
    ''' at least one AgregarCFDIRelacionado call is needed for any group to be written.
    ''' </summary>
    Dim cCFDIRelacionado As ComprobanteCfdiRelacionadosCfdiRelacionado()
    Dim cEmisor As New ComprobanteEmisor
    Dim cReceptor As New ComprobanteReceptor
    Dim cConceptos As ComprobanteConcepto()
    Dim cInformacionAduanera As ComprobanteConceptoInformacionAduanera()
    Dim cInformacionAduanerap As ComprobanteConceptoParteInformacionAduanera()
    Dim cCuentaPredial As ComprobanteConceptoCuentaPredial()
    Dim cImpuestos As New ComprobanteImpuestos
    ''' <summary>
    ''' Invoice-level Traslados and Retenciones arrays. Both impuestosNivelComprobante and
    ''' AgregarImpuesto write them from separate lists, so the most recent call decides their
    ''' content.
    ''' </summary>
    Dim Traslados As ComprobanteImpuestosTraslado()
    Dim Retenciones As ComprobanteImpuestosRetencion()
    Dim cParte As ComprobanteConceptoParte()
    Dim total As Decimal = 0 'total
    Dim Total1 As Decimal = 0 'Total retencion
    Dim cSchemma As String

#End Region

#Region "Factura Complemento"
    ''' <summary>
    ''' Receives the serialized complement element as its Any content in crearComplemento.
    ''' </summary>
    Dim cComplemento As New ComprobanteComplemento
    Dim cCDC As New ConsumoDeCombustibles

    ''' <summary>
    ''' Array copy of Conceptos_ kept by nodoConcepto. crearComplemento assigns it to
    ''' cCDC.Conceptos, replacing whatever nodoCDCPrincipal set.
    ''' </summary>
    Dim cCDConcepto As ConsumoDeCombustiblesConceptoConsumoDeCombustibles()
#End Region

#Region "Listas"
    ''' <summary>
    ''' Entries collected by impuestosNivelComprobante. These lists are never cleared, so each call
    ''' appends to the earlier ones.
    ''' </summary>
    Dim Tras As New List(Of ComprobanteImpuestosTraslado)
    Dim Ret As New List(Of ComprobanteImpuestosRetencion)

    ''' <summary>
    ''' Buffer of determined taxes waiting for the next nodoConcepto call, which attaches and clears
    ''' it.
    ''' </summary>
    Dim Determinados As New List(Of ConsumoDeCombustiblesConceptoConsumoDeCombustiblesDeterminado)
    Dim Conceptos_ As New List(Of ConsumoDeCombustiblesConceptoConsumoDeCombustibles)


    ''' <summary>
    ''' Buffer of UUIDs for the next related-CFDI group. AgregarCFDIRelacionados empties it.
    ''' </summary>
    Dim Cfdis As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado)
    Dim CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados)

    Dim Conceptos As New List(Of ComprobanteConcepto)

    ''' <summary>
    ''' Concept-level transfers and retentions that AgregarImpuestosConcepto accumulates into
    ''' cImpuestosC.
    ''' </summary>
    Dim cTraslado As New List(Of ComprobanteConceptoImpuestosTraslado)
    Dim cRetencion As New List(Of ComprobanteConceptoImpuestosRetencion)
    Dim cImpuestosC As New ComprobanteConceptoImpuestos

    ''' <summary>
    ''' Entries collected by AgregarRetenciones and AgregarTraslados, which recompute the invoice
    ''' totals from the full list on each call.
    ''' </summary>
    Dim RetencionesI As New List(Of ComprobanteImpuestosRetencion)
    Dim TrasladosI As New List(Of ComprobanteImpuestosTraslado)

    Dim InformacionAduanera As New List(Of ComprobanteConceptoInformacionAduanera)
    Dim CuentaPredial As New List(Of ComprobanteConceptoCuentaPredial)
    ''' <summary>
    ''' Customs entries buffered for the next AgregarParte call, which copies and clears them.
    ''' </summary>
    Dim InformacionAduanerap As New List(Of ComprobanteConceptoParteInformacionAduanera)
    Dim Parte As New List(Of ComprobanteConceptoParte)
#End Region

    ''' <summary>
    ''' Validation messages appended by settings_ValidationEventHandler. ValidarXML clears it at the
    ''' start of each run.
    ''' </summary>
    Dim TotErrores As New StringBuilder

    Enum VersionCFDI
        CFDIv4_0
    End Enum

#End Region

#Region "Metodos"

#Region "Nodos Adicionales 40"

    ''' <summary>
    ''' Adds at most one invoice-level retention and one transfer per call. Each entry is added only
    ''' when its amount text is non-empty, and CDec throws if that text is not a number. Totals are
    ''' overwritten only when passed, so later calls without them keep the earlier values.
    ''' </summary>
    Public Sub impuestosNivelComprobante(Optional ByVal TotalImpuestosRetenidos As String = Nothing, Optional ByVal TotalImpuestosTrasladados As String = Nothing,
                                     Optional ByVal RetImpuesto As String = Nothing, Optional ByVal RetImporte As String = Nothing,
                                     Optional ByVal TrasImpuesto As String = Nothing, Optional ByVal TrasTipoFactor As String = Nothing, Optional ByVal TrasTasaOCuota As String = Nothing, Optional ByVal TrasImporte As String = Nothing, Optional ByVal TrasBase As String = Nothing)

        'Captura de retenciones por si hubiera más de una
        If Not RetImporte = "" Then
            Ret.Add(New ComprobanteImpuestosRetencion With {.Importe = CDec(RetImporte), .Impuesto = RetImpuesto})
            Retenciones = Ret.ToArray
        End If

        If Not TrasImporte = "" Then
            Tras.Add(New ComprobanteImpuestosTraslado With {.Base = TrasBase, .Importe = CDec(TrasImporte), .Impuesto = TrasImpuesto, .TasaOCuota = TrasTasaOCuota, .TipoFactor = TrasTipoFactor})
            Traslados = Tras.ToArray
        End If

        With cImpuestos
            If TotalImpuestosRetenidos IsNot Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                .TotalImpuestosRetenidos = TotalImpuestosRetenidos
            End If
            If TotalImpuestosTrasladados IsNot Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                .TotalImpuestosTrasladados = TotalImpuestosTrasladados
            End If

            ' Retenciones is attached only when this call passed a retention amount. A
            ' transfer-only call leaves .Retenciones as it was.
            If Retenciones IsNot Nothing And RetImporte IsNot Nothing Then .Retenciones = Retenciones

            If Traslados IsNot Nothing Then
                .Traslados = Traslados
            End If
        End With
    End Sub

    ''' <summary>
    ''' Serializes cCDC through a temporary file, reloads it as an XmlDocument and wraps its root
    ''' element in cComplemento. The CrearXML serializer then embeds that element inside the
    ''' invoice.
    ''' </summary>
    Private Function crearComplemento() As ComprobanteComplemento

        ''Complemento
        With cCDC
            .Conceptos = cCDConcepto
        End With

        Dim Archivo As String = My.Computer.FileSystem.GetTempFileName

        Dim Escritor As New XmlTextWriter(Archivo, Encoding.UTF8)
        Dim serie As New XmlSerializerNamespaces
        serie.Add("consumodecombustibles11", "http://www.sat.gob.mx/ConsumoDeCombustibles11")
        Dim Documento As New XmlSerializer(GetType(ConsumoDeCombustibles))
        Try
            Documento.Serialize(Escritor, cCDC, serie)
        Finally
            Escritor.Close()
        End Try

        Dim docx = New Xml.XmlDocument()
        docx.Load(Archivo)
        File.Delete(Archivo)

        ' Drops the prefix declaration from the complement root. CrearFacturaXML declares the same
        ' prefix and URI on the invoice root, so the declaration is not repeated on the
        ' complement.
        docx.DocumentElement.RemoveAttribute("xmlns:consumodecombustibles11")

        Dim x As XmlElement
        x = docx.DocumentElement
        Dim Ls() As XmlElement = {x}

        ' Any holds exactly one element, the complement root, and each call replaces it.
        cComplemento.Any = Ls.ToArray

        Return cComplemento
    End Function

    ''' <summary>
    ''' The version argument is not read; the complement version is always written as 1.1. Conceptos
    ''' is set from the current list here, but crearComplemento later replaces it with cCDConcepto,
    ''' so concepts added after this call still appear.
    ''' </summary>
    Public Sub nodoCDCPrincipal(ByVal version As String, ByVal tipoOperacion As String, ByVal numeroDeCuenta As String, ByVal total As Decimal, Optional subTotal As Decimal = 0)
        With cCDC
            .version = "1.1"
            .tipoOperacion = tipoOperacion
            .numeroDeCuenta = numeroDeCuenta
            .total = total
            .subTotal = subTotal
            .Conceptos = Conceptos_.ToArray
        End With
    End Sub

    ''' <summary>
    ''' Buffers one determined tax for the concept added by the next nodoConcepto call. Call it
    ''' before the concept it belongs to.
    ''' </summary>
    Public Sub Desterminado(ByVal impuesto As ConsumoDeCombustiblesConceptoConsumoDeCombustiblesDeterminadoImpuesto, ByVal tasaOCuota As Decimal, ByVal importe As Decimal)
        Determinados.Add(New ConsumoDeCombustiblesConceptoConsumoDeCombustiblesDeterminado With {.impuesto = impuesto, .tasaOCuota = tasaOCuota, .importe = importe})
    End Sub

    Public Sub nodoConcepto(ByVal identificador As String, ByVal fecha As String,
                            ByVal rfc As String, ByVal claveEstacion As String, ByVal tipoCombustible As String,
                            ByVal cantidad As Decimal, ByVal nombreCombustible As String,
                            ByVal folioOperacion As String, ByVal valorUnitario As Decimal, ByVal importe As Decimal)
        ' Every Determinado added since the previous concept is attached here, and the list is
        ' then cleared.
        Conceptos_.Add(New ConsumoDeCombustiblesConceptoConsumoDeCombustibles With {.Determinados = Determinados.ToArray,
                       .cantidad = cantidad, .fecha = fecha, .claveEstacion = claveEstacion, .folioOperacion = folioOperacion,
                       .identificador = identificador, .importe = importe, .nombreCombustible = nombreCombustible,
                       .rfc = rfc, .tipoCombustible = tipoCombustible, .valorUnitario = valorUnitario})

        cCDConcepto = Conceptos_.ToArray
        Determinados.Clear()
    End Sub
#End Region

    ''' <summary>
    ''' Returns a new Hashtable on every read, with one key. Its value is a space-separated list of
    ''' namespace and location pairs. It serves as the invoice schemaLocation and is split into
    ''' pairs by ValidarXML.
    ''' </summary>
    Public ReadOnly Property Schemma As Hashtable
        Get
            Dim H As New Hashtable
            H.Add("CFDv40", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd http://www.sat.gob.mx/ConsumoDeCombustibles11 http://www.sat.gob.mx/sitio_internet/cfd/ConsumoDeCombustibles/consumodeCombustibles11.xsd")
            Return H
        End Get
    End Property

    ''' <summary>
    ''' Copies the shared fields into cComprobante and attaches a freshly serialized complement.
    ''' InformacionGlobal is included only when AgregarInformacionGlobal set a Periodicidad.
    ''' </summary>
    Private Function CrearXML() As Comprobante
        With cComprobante
            If cInformacionGlobal.Periodicidad IsNot Nothing Then
                .InformacionGlobal = cInformacionGlobal
            End If

            'CFDI relacionados
            If cCFDIRelacionado IsNot Nothing Then
                .CfdiRelacionados = cCFDIRelacionados
            End If

            .Emisor = cEmisor
            .Receptor = cReceptor
            .Conceptos = cConceptos

            ' Impuestos is always attached, even when no tax method ran. An element left without
            ' attributes or children is removed later in CrearFacturaXML.
            .Impuestos = cImpuestos

            If Traslados IsNot Nothing Then
                If Retenciones IsNot Nothing Then
                    .Impuestos = cImpuestos
                End If
            End If

            'Impuestos
            With .Impuestos
                ' When total or Total1 is nonzero, the invoice-level arrays are assigned again
                ' from the Traslados and Retenciones fields.
                If total <> 0 Then
                    .Traslados = Traslados
                End If
                If Total1 <> 0 Then
                    .Retenciones = Retenciones
                End If
            End With

            .Complemento = crearComplemento()
        End With
        Return cComprobante
    End Function

    ''' <summary>
    ''' Sets the header attributes. Sello, NoCertificado and Certificado start empty and are filled
    ''' after serialization by SellarXML, AgregaNoCertificado and AgregaCertificado.
    ''' </summary>
    Public Sub Comprobante(ByVal Fecha As Date, ByVal SubTotal As String, ByVal Moneda As String, ByVal Total As String,
                           ByVal TipoDeComprobante As String, ByVal Exportacion As String, ByVal LugarDeExpedicion As String,
                           Optional ByVal Serie As String = Nothing, Optional ByVal Folio As String = Nothing,
                           Optional ByVal FormaPago As String = Nothing, Optional ByVal CondicionesDePago As String = Nothing,
                           Optional ByVal Descuento As String = Nothing, Optional ByVal TipoCambio As String = Nothing, Optional ByVal MetodoPago As String = Nothing,
                           Optional ByVal Confirmacion As String = Nothing)
        With cComprobante

            .Version = "4.0"
            .SchemaLocalization = Schemma.Item("CFDv40")
            .LugarExpedicion = LugarDeExpedicion
            .Serie = Serie
            .Folio = Folio
            .Fecha = Fecha
            .Sello = ""
            ' In a single-line If, every colon-joined statement after Else belongs to the Else
            ' branch. The value and its Specified flag are therefore set together, and
            ' XmlSerializer omits the attribute while the flag is False.
            If FormaPago Is Nothing Then .FormaPagoSpecified = False Else .FormaPago = FormaPago : .FormaPagoSpecified = True
            .NoCertificado = ""
            .Certificado = ""
            .CondicionesDePago = CondicionesDePago
            .SubTotal = SubTotal
            If Descuento Is Nothing Then .DescuentoSpecified = False Else .Descuento = Descuento : .DescuentoSpecified = True
            If TipoCambio Is Nothing Then .TipoCambioSpecified = False Else .TipoCambioSpecified = True : .TipoCambio = TipoCambio
            .Moneda = Moneda
            .Total = Total
            .TipoDeComprobante = TipoDeComprobante
            .Exportacion = Exportacion
            If MetodoPago Is Nothing Then .MetodoPagoSpecified = False Else .MetodoPago = MetodoPago : .MetodoPagoSpecified = True
            .Confirmacion = Confirmacion

        End With
    End Sub

    ''' <summary>
    ''' CrearXML includes this node only when Periodicidad is not Nothing.
    ''' </summary>
    Public Sub AgregarInformacionGlobal(ByVal Periodicidad As String, ByVal Meses As String, ByVal Año As String)
        With cInformacionGlobal
            .Periodicidad = Periodicidad
            .Meses = Meses
            .Año = Año
        End With
    End Sub

    ''' <summary>
    ''' Appends one UUID to the pending group. It is written only after AgregarCFDIRelacionados
    ''' closes the group.
    ''' </summary>
    Public Sub AgregarCFDIRelacionado(Optional ByVal UUID As String = Nothing)
        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado With {.UUID = UUID})
        cCFDIRelacionado = Cfdis.ToArray
    End Sub

    Public Sub AgregarCFDIRelacionados(ByVal TipoRelacion As String)
        ' Each group takes every UUID added since the previous group, and Cfdis is then cleared.
        ' Add the UUIDs for one TipoRelacion before calling this.
        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados With {.TipoRelacion = TipoRelacion, .CfdiRelacionado = Cfdis.ToArray})
        Cfdis.Clear()
        cCFDIRelacionados = CFDIRelacionados.ToArray
    End Sub

    ''' <summary>
    ''' The Rfc set here also drives the remote check and the default output folder in
    ''' CrearFacturaXML.
    ''' </summary>
    Public Sub AgregarEmisor(ByVal Rfc As String, ByVal RegimenFiscal As String, ByVal Nombre As String, Optional ByVal FacAtrAdquirente As String = Nothing)
        With cEmisor
            .Rfc = Rfc
            .Nombre = Nombre
            .RegimenFiscal = RegimenFiscal
            .FacAtrAdquirente = FacAtrAdquirente
        End With

    End Sub

    Public Sub AgregarReceptor(ByVal Rfc As String, ByVal UsoCFDI As String, ByVal Nombre As String, ByVal DomicilioFiscalReceptor As String, ByVal RegimenFiscalReceptor As String,
                               Optional ByVal ResidenciaFiscal As String = Nothing, Optional ByVal NumRegIdTrib As String = Nothing)
        With cReceptor
            .Rfc = Rfc
            .UsoCFDI = UsoCFDI
            .Nombre = Nombre
            .DomicilioFiscalReceptor = DomicilioFiscalReceptor
            If ResidenciaFiscal Is Nothing Then .ResidenciaFiscal = False Else .ResidenciaFiscal = ResidenciaFiscal : .ResidenciaFiscalSpecified = True
            .NumRegIdTrib = NumRegIdTrib
            .RegimenFiscalReceptor = RegimenFiscalReceptor
        End With
    End Sub

    ''' <summary>
    ''' Builds concept-level taxes. Each transfer or retention is added only when its base is given,
    ''' and every transfer is marked with Importe and TasaOCuota specified.
    ''' </summary>
    Public Sub AgregarImpuestosConcepto(Optional ByVal TrasladoImpuestoc As String = Nothing, Optional ByVal TrasladoBase As String = Nothing, Optional ByVal TrasladoTasaOCuota As String = Nothing,
                                        Optional ByVal TrasladoTipoFactor As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing,
                                        Optional ByVal RetenidoImpuestoc As String = Nothing, Optional ByVal RetencionBase As String = Nothing, Optional ByVal RetencionTasaOCuota As String = Nothing,
                                        Optional ByVal RetencionTipoFactor As String = Nothing, Optional ByVal RetencionImporte As String = Nothing)

        ' VB string comparison treats Nothing as an empty string, so both tests reject the same
        ' values: Nothing and "".
        If TrasladoBase <> "" And TrasladoBase <> Nothing Then
            cTraslado.Add(New ComprobanteConceptoImpuestosTraslado With {.Impuesto = TrasladoImpuestoc, .Base = TrasladoBase, .Importe = TrasladoImporte, .ImporteSpecified = True, .TasaOCuota = TrasladoTasaOCuota,
                              .TasaOCuotaSpecified = True, .TipoFactor = TrasladoTipoFactor})
            If cTraslado.Count Then
                cImpuestosC.Traslados = cTraslado.ToArray
            End If
        End If

        If RetencionBase <> "" And RetencionBase <> Nothing Then
            cRetencion.Add(New ComprobanteConceptoImpuestosRetencion With {.Impuesto = RetenidoImpuestoc, .Base = RetencionBase, .Importe = RetencionImporte, .TasaOCuota = RetencionTasaOCuota,
                           .TipoFactor = RetencionTipoFactor})
            If cRetencion.Count Then
                cImpuestosC.Retenciones = cRetencion.ToArray
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds up to one invoice-level retention and one transfer, then recomputes each total from
    ''' every entry collected so far.
    ''' </summary>
    Public Sub AgregarImpuesto(ByVal TrasladoBase As String, ByVal TrasladoImpuesto As String, ByVal TrasladoTipoFactor As String, Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing,
                               Optional ByVal RetenidoImpuesto As String = Nothing, Optional ByVal RetenidoImporte As String = Nothing)
        AgregarRetenciones(RetenidoImpuesto, RetenidoImporte)
        AgregarTraslados(TrasladoBase, TrasladoImpuesto, TrasladoTipoFactor, TrasladoTasa, TrasladoImporte)
    End Sub

    ''' <summary>
    ''' The retention is added only when its tax code is given. The total is the sum of all
    ''' collected amounts, for example 100 and 6.666 giving 106.666, formatted as "106.67".
    ''' </summary>
    Private Sub AgregarRetenciones(Optional ByVal RetenidoImpuesto As String = Nothing, Optional ByVal RetenidoImporte As Decimal = Nothing)
        If RetenidoImpuesto IsNot Nothing Then
            RetencionesI.Add(New ComprobanteImpuestosRetencion With {.Impuesto = RetenidoImpuesto, .Importe = RetenidoImporte})
        End If

        With cImpuestos
            If RetenidoImpuesto IsNot Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                'Impuestos Retenidos
                If RetencionesI.Count > 0 Then
                    .Retenciones = RetencionesI.ToArray
                End If
                If RetencionesI.Count > 0 Then
                    Dim SumaImp As Decimal = .Retenciones.Sum(Function(n) n.Importe)
                    .TotalImpuestosRetenidos = Format(SumaImp, "####0.00")
                Else
                    .TotalImpuestosRetenidos = "0.00"
                End If
            End If
        End With
        ' Retenciones is replaced by the whole accumulated list on every call, even when this call
        ' added nothing.
        Retenciones = RetencionesI.ToArray
    End Sub

    ''' <summary>
    ''' The transfer total is the sum of every collected amount. For example, 16 and 8 give "24.00".
    ''' The total is recomputed only when this call passed a base.
    ''' </summary>
    Private Sub AgregarTraslados(ByVal TrasladoBase As String, ByVal TrasladoImpuesto As String, ByVal TrasladoTipoFactor As String, Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As Decimal = Nothing)
        ' A zero amount compares equal to Nothing, so a zero-amount transfer is added only when a
        ' base was passed. A base also sets the total.
        If TrasladoImporte <> Nothing OrElse TrasladoBase IsNot Nothing Then
            TrasladosI.Add(New ComprobanteImpuestosTraslado With {.Base = TrasladoBase,
                               .Impuesto = TrasladoImpuesto, .TipoFactor = TrasladoTipoFactor, .TasaOCuota = TrasladoTasa, .Importe = TrasladoImporte})
        End If

        With cImpuestos
            If TrasladoBase IsNot Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                If TrasladosI.Count > 0 Then
                    .Traslados = TrasladosI.ToArray
                End If
                If TrasladosI.Count > 0 Then
                    Dim sumaImp As Decimal = .Traslados.Sum(Function(n) n.Importe)
                    .TotalImpuestosTrasladados = Format(sumaImp, "####0.00")
                Else
                    .TotalImpuestosTrasladados = "0.00"
                End If
            End If
        End With

        Traslados = TrasladosI.ToArray
    End Sub

    Public Sub AgregarInformacionAduanera(ByVal NumeroPedimento As String)
        InformacionAduanera.Add(New ComprobanteConceptoInformacionAduanera With {.NumeroPedimento = NumeroPedimento})
        ' The list only grows, and the field holds an array copy taken after each addition.
        cInformacionAduanera = InformacionAduanera.ToArray
    End Sub

    Public Sub AgregaroCuentaPredial(ByVal Numero As String)
        CuentaPredial.Add(New ComprobanteConceptoCuentaPredial With {.Numero = Numero})
        cCuentaPredial = CuentaPredial.ToArray
    End Sub

    ''' <summary>
    ''' Buffers customs numbers for the next AgregarParte call.
    ''' </summary>
    Public Sub AgregarInformacionAduaneraP(ByVal NumeroPedimento As String)
        InformacionAduanerap.Add(New ComprobanteConceptoParteInformacionAduanera With {.NumeroPedimento = NumeroPedimento})
        cInformacionAduanerap = InformacionAduanerap.ToArray
    End Sub

    ''' <summary>
    ''' Creates a part that takes every buffered customs number and then empties the buffer.
    ''' ValorUnitarioSpecified and ImporteSpecified default to False, which leaves those attributes
    ''' out.
    ''' </summary>
    Public Sub AgregarParte(ByVal ClaveProdServ As String, ByVal Cantidad As String, ByVal Descripcion As String, Optional ByVal NoIdentificacion As String = Nothing,
                            Optional ByVal Unidad As String = Nothing, Optional ByVal ValorUnitario As String = Nothing, Optional ByVal ValorUnitarioSpecified As Boolean = Nothing, Optional ByVal Importe As String = Nothing,
                            Optional ByVal ImporteSpecified As Boolean = Nothing)
        Parte.Add(New ComprobanteConceptoParte With {.ClaveProdServ = ClaveProdServ, .Cantidad = Cantidad, .Descripcion = Descripcion, .NoIdentificacion = NoIdentificacion, .Unidad = Unidad,
                  .ValorUnitario = ValorUnitario, .ValorUnitarioSpecified = ValorUnitarioSpecified, .Importe = Importe, .ImporteSpecified = ImporteSpecified, .InformacionAduanera = InformacionAduanerap.ToArray})
        cParte = Parte.ToArray
        InformacionAduanerap.Clear()

    End Sub

    ''' <summary>
    ''' Returns True only after the signed file is saved. Errores gets the reason for a failed RFC
    ''' check, and ErrorE gets any exception. By default the file is Documents\&lt;RFC&gt;\CFDI.xml
    ''' under the current user's profile.
    ''' </summary>
    Public Function CrearFacturaXML(ByVal ZaltafenUser As String, ByVal ZaltafenPass As String,
                                    ByVal KeyFile As String, ByVal Pass As String, ByVal CerFile As String,
                                    ByRef Errores As String, Optional Ruta As String = Nothing, Optional ByVal nameXML As String = Nothing, Optional RutaCadena As String = "", Optional ByRef ErrorE As Exception = Nothing) As Boolean

        Dim Ok As Boolean = False

        Dim C As Comprobante = CrearXML()
        Dim rfcemisor As String = cEmisor.Rfc

        ' For these listed RFCs the remote registration check is skipped.
        If Not (rfcemisor = "EKU9003173C9" Or rfcemisor = "IIA040805DZ4" Or rfcemisor = "IVD920810GU2" Or rfcemisor = "MISC491214B86" Or rfcemisor = "XIQB891116QE4") Then

            Dim _get = New VerificarRFC.[get]()
            _get.reseller_username = ZaltafenUser
            _get.reseller_password = ZaltafenPass
            _get.taxpayer_id = rfcemisor

            Try
                ' These ServicePointManager settings are process-wide, so they also apply to every
                ' later connection in the process.
                ServicePointManager.Expect100Continue = True
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

                Dim _getResponse = New VerificarRFC.getResponse()
                Dim cliente = New VerificarRFC.RegistrationSOAP()

                _getResponse = cliente.get(_get)


                ' No message means the request was accepted. The lookup must then return exactly
                ' one user, and zero or several users count as an incorrect RFC.
                If _getResponse.getResult.message = Nothing Then

                    If Not _getResponse.getResult.users.Length = 1 Then

                        Errores = "RFC incorrecto"
                        Return False

                    End If

                Else

                    ' Any other message also reports the RFC as incorrect.
                    If _getResponse.getResult.message = "Authentication Failed" Then

                        Errores = "Authentication Failed"
                        Return False

                    Else
                        Errores = "RFC incorrecto"
                        Return False
                    End If

                End If

            Catch ex As Exception
                ' Any exception in the check returns False with its message in Errores and the
                ' exception in ErrorE.
                Errores = ex.Message
                ErrorE = ex
                Return False
            End Try

        End If

        Try

            Dim nombreUsuario As String = Environment.UserName

            Dim nombrecarpeta As String = "CFDI"
            Dim rutadocumentos As String = "C:\Users\" + nombreUsuario + "\Documents"
            Dim rutacarpeta As String = rutadocumentos + "\" + rfcemisor + "\"

            ' A caller folder replaces the default one, and a trailing backslash is added when
            ' missing so file names can be appended.
            If Not Ruta = "" Then

                If Ruta.Trim.EndsWith("\") Then

                    rutacarpeta = Ruta

                Else

                    rutacarpeta = Ruta + "\"

                End If

            End If

            If Not nameXML = "" Then

                ' Upper-casing comes before the replace, so any case of ".xml" is removed. For
                ' example, "factura.xml" becomes "FACTURA", and Path.Combine adds ".xml" back.
                nombrecarpeta = nameXML.ToUpper.Replace(".XML", "")

            End If

            My.Computer.FileSystem.CreateDirectory(rutacarpeta)
            Dim filePath As String = Path.Combine(rutacarpeta, nombrecarpeta & ".xml")

            ' An existing invoice with the same name is overwritten.
            If File.Exists(filePath) Then
                File.Delete(filePath)
            End If

            Using Escritor As New XmlTextWriter(filePath, Encoding.UTF8)
                Dim serie As XmlSerializerNamespaces = New XmlSerializerNamespaces()
                ' These prefixes are declared once on the root. crearComplemento removed its own
                ' declaration and relies on the one added here.
                serie.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
                serie.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
                serie.Add("consumodecombustibles11", "http://www.sat.gob.mx/ConsumoDeCombustibles11")

                Dim Documento As New XmlSerializer(GetType(Comprobante))

                Documento.Serialize(Escritor, C, serie)
                Escritor.Close()
            End Using
            ' Reloaded as an XDocument so that the certificate, number and seal attributes can be
            ' set in memory before the final save.
            Dim Factura As XDocument = XDocument.Load(filePath)

            ' guarda path
            Dim currRuta As String = AppDomain.CurrentDomain.BaseDirectory

            ' RutaCadena is taken as a folder, and the stylesheet file name is appended to it.
            ' When it is empty, the XSLT subfolder of the application base directory is used.
            If Not RutaCadena = "" Then
                RutaCadena = Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            End If

            If RutaCadena = "" Then
                RutaCadena = Path.Combine(currRuta, "XSLT\cadenaoriginal_4_0.xslt")
            End If

            ' The certificate and its number must be set before the chain is computed, and the
            ' seal must be set after it.
            AgregaCertificado(CerFile, Factura)
            AgregaNoCertificado(CerFile, Factura)
            ' GetCadenaOriginal also strips empty attributes, apart from Sello, from Factura's
            ' root and descendants in place.
            Dim Cadena As String = GetCadenaOriginal(Factura, RutaCadena, rutacarpeta, nombrecarpeta)
            SellarXML(KeyFile, Pass, CerFile, Factura, Cadena)
            ' Removes every element that has no children, no attributes and no text. This runs
            ' after sealing, so it does not change the chain that was signed.
            Dim Aux = Factura.Descendants().Where(Function(d) d.Descendants().Count.Equals(0) And d.Attributes().Count.Equals(0) And d.Value.Equals("")).Select(Function(d) d)
            Aux.Remove()
            Factura.Save(filePath)
            Ok = True

        Catch ex As Exception
            ErrorE = ex
            Return False
        End Try


        Return Ok

    End Function

    ''' <summary>
    ''' Walks the attributes from last to first and keeps the previous attribute before removing
    ''' one, so removal does not break the walk. Empty attributes are removed except Sello. With
    ''' includeChilNodes, every descendant at any depth is processed once, because Descendants
    ''' already covers all levels.
    ''' </summary>
    Private Function RemoveAllemptys(ByVal el As XElement, Optional ByVal includeChilNodes As Boolean = False) As XElement

        Dim at As XAttribute = el.LastAttribute

        While at IsNot Nothing
            Dim prevAttr As XAttribute = at.PreviousAttribute

            If at.Value = "" Then
                If Not at.Name = "Sello" Then
                    at.Remove()
                End If
            End If
            at = prevAttr


        End While

        If includeChilNodes Then
            For Each el1 As XElement In el.Descendants()
                RemoveAllemptys(el1)
            Next
        End If
        Return el
    End Function

    ''' <summary>
    ''' Returns True when schema validation reports no message. Otherwise it returns False and puts
    ''' all messages in Errores, one per line.
    ''' </summary>
    Public Function ValidarXML(ByVal xml As XDocument, ByVal Version As VersionCFDI, ByRef Errores As String, Optional ByVal xsdNameSpace As String = "") As Boolean
        Dim Ok As Boolean = True
        Dim settings As New XmlReaderSettings()



        If String.IsNullOrEmpty(xsdNameSpace) Then
            xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        End If


        ' path application
        Dim currRuta As String = AppDomain.CurrentDomain.BaseDirectory
        ' For example, four tokens yield i = 0 and 2, giving the pairs (0,1) and (2,3). Each
        ' schema is read from its listed location, so those locations must be reachable.
        Dim xsdPath() As String = CStr(Schemma("CFDv40")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)

        For i As Integer = 0 To xsdPath.Length - 2 Step 2
            settings.Schemas.Add(xsdPath(i), xsdPath(i + 1))
        Next

        settings.ValidationType = ValidationType.Schema
        settings.ValidationFlags = XmlSchemaValidationFlags.ReportValidationWarnings

        ' With a handler attached, validation errors and warnings are collected instead of the
        ' reader throwing on the first error.
        AddHandler settings.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        Dim fileXML As String

        TotErrores.Clear()
        ' The document is saved to a temporary file and read back, so the serialized text is what
        ' gets validated.
        fileXML = System.IO.Path.GetTempFileName()

        xml.Save(fileXML)

        Using reader As XmlReader = XmlReader.Create(fileXML, settings)
            While reader.Read()
                ' Parse XML
            End While
        End Using
        System.IO.File.Delete(fileXML)

        If TotErrores.ToString <> "" Then
            Ok = False
            Errores = TotErrores.ToString
        End If

        Return Ok
    End Function

    Private Sub settings_ValidationEventHandler(ByVal sender As Object, ByVal e As ValidationEventArgs)
        TotErrores.Append(e.Message & vbCrLf)
    End Sub

    ''' <summary>
    ''' Strips empty attributes from the given document in place, saves the root to a temporary file
    ''' and runs the XSLT over it. The transform output is returned as text. When ruta is given, it
    ''' must end with a path separator, because the copy's file name is concatenated directly onto
    ''' it.
    ''' </summary>
    Public Function GetCadenaOriginal(ByVal XMLstring As XDocument, ByVal fileXSLT As String, ByVal ruta As String, ByVal nameXML As String) As String

        Dim OutputString As String
        Dim r As XElement = XMLstring.Root
        RemoveAllemptys(r, True)
        Dim Text_xml As String = System.IO.Path.GetTempFileName()
        Dim Cadena As String = System.IO.Path.GetTempFileName()
        r.Save(Text_xml)

        Dim myXslTrans As XslCompiledTransform = New XslCompiledTransform()

        myXslTrans.Load(fileXSLT)

        myXslTrans.Transform(Text_xml, Cadena)
        myXslTrans = Nothing
        Dim sReader As System.IO.StreamReader = New System.IO.StreamReader(Cadena)
        OutputString = sReader.ReadToEnd()
        sReader.Close()
        If ruta <> "" Then
            ' A copy of the chain is written next to the invoice. The temp files are deleted in
            ' both branches.
            System.IO.File.WriteAllText(ruta + "cadenaPrueba_" & nameXML & ".txt", OutputString)
            System.IO.File.Delete(Cadena)
            System.IO.File.Delete(Text_xml)
            fileXSLT = Nothing

            Cadena = Nothing
            Text_xml = Nothing
            myXslTrans = Nothing
            sReader.Dispose()
        Else
            System.IO.File.Delete(Cadena)
            System.IO.File.Delete(Text_xml)
        End If
        Return OutputString
    End Function

    ''' <summary>
    ''' Decrypts the encrypted private key file with Pass, signs the UTF-8 bytes of the chain with
    ''' SHA-256 and RSA, and stores the Base64 signature in the root Sello attribute. The cast
    ''' throws if the key is not RSA.
    ''' </summary>
    Private Sub SellarXML(ByVal KeyFile As String, ByVal Pass As String, ByVal CerFile As String, ByRef XMLstring As System.Xml.Linq.XDocument, ByVal Cadena As String)

        Dim bPem() As Byte = System.IO.File.ReadAllBytes(KeyFile)

        Dim key As AsymmetricKeyParameter = PrivateKeyFactory.DecryptKey(Pass.ToCharArray(), bPem)
        Dim keyPair As RsaKeyParameters = CType(key, RsaKeyParameters)

        Dim signer As ISigner = SignerUtilities.GetSigner("SHA-256withRSA")
        signer.Init(True, keyPair)

        Dim bMs() As Byte = Encoding.UTF8.GetBytes(Cadena)
        signer.BlockUpdate(bMs, 0, bMs.Length)
        Dim bSigned() As Byte = signer.GenerateSignature()

        Dim Sello As String = Convert.ToBase64String(bSigned)
        XMLstring.Root.SetAttributeValue("Sello", Sello)
        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing
    End Sub

    ''' <summary>
    ''' Reads the certificate file and writes its raw DER bytes, Base64-encoded, into the root
    ''' Certificado attribute.
    ''' </summary>
    Public Sub AgregaCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)
        Dim Parms As New CspParameters
        Parms.KeyContainerName = CerFile
        Dim objrsa As New RSACryptoServiceProvider(Parms)
        objrsa.PersistKeyInCsp = False
        objrsa.Clear()

        Dim objX509 As X509Certificate
        objX509 = X509Certificate.CreateFromCertFile(CerFile)
        Dim Info As String
        Info = objX509.ToString(True)
        ' Debug.WriteLine output appears only in debug builds.
        Debug.WriteLine(Info)
        Dim arreglo() As Byte
        arreglo = objX509.GetRawCertData
        Dim textoBase64 As String
        textoBase64 = Convert.ToBase64String(arreglo)
        XMLstring.Root.SetAttributeValue("Certificado", textoBase64)
    End Sub

    ''' <summary>
    ''' Builds the certificate number from the certificate's hex serial string. It takes the
    ''' characters at zero-based indexes 1, 3, 5 up to 39, giving 20 characters. For example, a
    ''' serial beginning "3031" yields "01". The serial must have at least 40 characters, or
    ''' Substring throws.
    ''' </summary>
    Public Sub AgregaNoCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)
        Dim objX509 = X509Certificate.CreateFromCertFile(CerFile)
        Dim serial As String = objX509.GetSerialNumberString
        Dim certificado = New X509Certificate2(CerFile)
        Dim Info As String = certificado.ToString(True)

        Dim serialfinal As String = ""
        For i = 1 To 40
            If i Mod 2 <> 0 Then
                Dim h As String = serial.Substring(i, 1)
                serialfinal = serialfinal + h
                ' The attribute is rewritten on every step, so it holds the full 20 characters
                ' once the loop ends.
                XMLstring.Root.SetAttributeValue("NoCertificado", serialfinal)
            End If


        Next

    End Sub

#End Region

End Class
