' Builds a version 4.0 CFDI invoice that carries a fuel account statement
' (EstadoDeCuentaCombustible) complement, then writes, seals and saves it as XML. Callers fill the
' shared private fields through the public Comprobante, Agregar…, u, Trasdados and nodoConcepto
' methods, which append to lists and refresh the matching arrays. CrearFacturaXML then assembles
' everything with CrearXML and checks the issuer RFC through the RegistrationSOAP client. It
' serializes the Comprobante, adds the certificate and its number, derives the cadena original
' with an XSLT, signs it into Sello and strips empty elements before saving. Lists that hold child
' rows (traslados of a fuel concept, UUIDs of a relation group, customs data of a part) are
' emptied after each parent call, so children must be added before their parent. ValidarXML
' separately checks a document against the schemas listed in Schemma.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.Schema
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.Serialization
Imports System.Xml.Xsl
Imports Org.BouncyCastle
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Asn1
Imports Org.BouncyCastle.Asn1.Pkcs
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.Security
Imports CFDI4_VB.VerificarRFC

Public Class ComplementoECC
    ''' <summary>
    ''' Only one version is defined; ValidarXML takes it as a parameter.
    ''' </summary>
    Enum VersionCFDI
        CFDIv4_0
    End Enum

    ''' <summary>
    ''' Root invoice object: Comprobante fills its attributes and CrearXML attaches the child nodes
    ''' before serialization.
    ''' </summary>
    Private cComprobante As New Comprobante
    Private cInformacionGlobal As New ComprobanteInformacionGlobal
    ''' <summary>
    ''' Relation groups built by AgregarCFDIRelacionados; CrearXML assigns them only when
    ''' cCFDIRelacionado is non-null.
    ''' </summary>
    Private cCFDIRelacionados() As ComprobanteCfdiRelacionados
    ''' <summary>
    ''' Set by AgregarCFDIRelacionado and never reset, so CrearXML uses it as the sign that at least
    ''' one UUID was added.
    ''' </summary>
    Private cCFDIRelacionado() As ComprobanteCfdiRelacionadosCfdiRelacionado
    Private cEmisor As New ComprobanteEmisor
    Private cReceptor As New ComprobanteReceptor
    Private cConceptos() As ComprobanteConcepto
    Private cInformacionAduanera() As ComprobanteConceptoInformacionAduanera
    Private cInformacionAduanerap() As ComprobanteConceptoParteInformacionAduanera
    Private cCuentaPredial() As ComprobanteConceptoCuentaPredial
    Private cImpuestos As New ComprobanteImpuestos
    ''' <summary>
    ''' Two paths write these arrays: impuestosNivelComprobante rebuilds them from Tras/Ret, and
    ''' AgregarImpuesto rebuilds them from TrasladosI/RetencionesI. Whichever ran last decides their
    ''' contents.
    ''' </summary>
    Private Traslados() As ComprobanteImpuestosTraslado
    Private Retenciones() As ComprobanteImpuestosRetencion
    Private cParte() As ComprobanteConceptoParte
    Dim total As Decimal = New Decimal
    Dim Total1 As Decimal = New Decimal
    Private cSchemma As String
    Private cComplemento As New ComprobanteComplemento
    ''' <summary>
    ''' Fuel statement complement: u sets its header and crearComplemento serializes it into the
    ''' invoice's Complemento.
    ''' </summary>
    Private cCDC As New EstadoDeCuentaCombustible

    ''' <summary>
    ''' Snapshot of Conceptos_ECC, refreshed by every nodoConcepto call; crearComplemento reads this
    ''' array, not the list.
    ''' </summary>
    Private cCDConcepto() As EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustible
    Private Tras As New List(Of ComprobanteImpuestosTraslado)
    Private Ret As New List(Of ComprobanteImpuestosRetencion)
    ''' <summary>
    ''' Pending traslados for the next fuel concept; nodoConcepto empties this list.
    ''' </summary>
    Private Trastados As New List(Of EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustibleTraslado)
    Private Conceptos_ECC As New List(Of EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustible)
    ''' <summary>
    ''' Pending UUIDs for the next relation group; AgregarCFDIRelacionados empties this list.
    ''' </summary>
    Private Cfdis As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado)
    Private CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados)
    Private Conceptos As New List(Of ComprobanteConcepto)
    Private cTraslado As New List(Of ComprobanteConceptoImpuestosTraslado)
    Private cRetencion As New List(Of ComprobanteConceptoImpuestosRetencion)
    Private cImpuestosC As New ComprobanteConceptoImpuestos
    Private RetencionesI As New List(Of ComprobanteImpuestosRetencion)
    Private TrasladosI As New List(Of ComprobanteImpuestosTraslado)
    Private InformacionAduanera As New List(Of ComprobanteConceptoInformacionAduanera)
    Private CuentaPredial As New List(Of ComprobanteConceptoCuentaPredial)
    Private InformacionAduanerap As New List(Of ComprobanteConceptoParteInformacionAduanera)
    Private Parte As New List(Of ComprobanteConceptoParte)
    ''' <summary>
    ''' Collects validation messages from settings_ValidationEventHandler; ValidarXML clears it at
    ''' the start of each call.
    ''' </summary>
    Private TotErrores As New System.Text.StringBuilder

    ''' <summary>
    ''' Adds at most one invoice-level retención and one traslado row per call and copies the given
    ''' totals into cImpuestos. VB string comparison treats Nothing as "", so an omitted or empty
    ''' RetImporte or TrasImporte adds no row. Totals are written only when passed; unlike
    ''' AgregarImpuesto, they are not computed from the rows.
    ''' </summary>
    Public Sub impuestosNivelComprobante(Optional TotalImpuestosRetenidos As String = Nothing, Optional TotalImpuestosTrasladados As String = Nothing, Optional RetImpuesto As String = Nothing, Optional RetImporte As String = Nothing, Optional TrasImpuesto As String = Nothing, Optional TrasTipoFactor As String = Nothing, Optional TrasTasaOCuota As String = Nothing, Optional TrasImporte As String = Nothing, Optional TrasBase As String = Nothing)
        If RetImporte <> "" Then
            Ret.Add(New ComprobanteImpuestosRetencion() With {.Importe = RetImporte, .Impuesto = RetImpuesto})
            Retenciones = Ret.ToArray()
        End If
        If TrasImporte <> "" Then
            Tras.Add(New ComprobanteImpuestosTraslado() With {.Base = TrasBase, .Importe = TrasImporte, .Impuesto = TrasImpuesto, .TasaOCuota = TrasTasaOCuota, .TipoFactor = TrasTipoFactor})
            Traslados = Tras.ToArray()
        End If
        With cImpuestos
            If Not TotalImpuestosRetenidos Is Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                .TotalImpuestosRetenidos = TotalImpuestosRetenidos
            End If
            If Not TotalImpuestosTrasladados Is Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                .TotalImpuestosTrasladados = TotalImpuestosTrasladados
            End If
            ' Rows from earlier calls stay in Retenciones, but they are reassigned to cImpuestos
            ' only when this call passed a non-Nothing RetImporte.
            If Not Retenciones Is Nothing And Not RetImporte Is Nothing Then
                .Retenciones = Retenciones
            End If
            If Not Traslados Is Nothing Then
                .Traslados = Traslados
            End If
        End With
    End Sub
    ''' <summary>
    ''' Serializes the fuel statement through a temp file into an XmlDocument. Its root element is
    ''' then wrapped as the invoice's single complement element.
    ''' </summary>
    Private Function crearComplemento() As ComprobanteComplemento
        Dim estadoDeCuenta As EstadoDeCuentaCombustible = cCDC
        With estadoDeCuenta
            ' Conceptos is reassigned here from the latest nodoConcepto snapshot, so concepts
            ' added after u still appear.
            .Conceptos = cCDConcepto
        End With

        Dim targetFile As String = My.Computer.FileSystem.GetTempFileName
        Dim writer As XmlTextWriter

        writer = New XmlTextWriter(targetFile, Encoding.UTF8)
        Dim doc As New XmlDocument
        Try
            Dim ns As New XmlSerializerNamespaces()
            ns.Add("ecc12", "http://www.sat.gob.mx/EstadoDeCuentaCombustible12")

            Dim xs As New XmlSerializer(GetType(EstadoDeCuentaCombustible))
            xs.Serialize(writer, estadoDeCuenta, ns)
            ' The writer is closed before doc.Load so the file is complete when read. The Close in
            ' Finally covers the case where Serialize throws.
            writer.Close()

            doc.Load(targetFile)
        Finally
            writer.Close()
            ' The temp file is deleted even when serialization or loading fails.
            File.Delete(targetFile)
        End Try
        ' The element keeps its ecc12 prefix and relies on the declaration that CrearFacturaXML
        ' places on the cfdi root, so the local declaration is not repeated.
        doc.DocumentElement.RemoveAttribute("xmlns:ecc12")
        Dim Node1 As System.Xml.XmlElement = doc.DocumentElement
        Dim nodes() As XmlElement = {Node1}

        cComplemento.Any = nodes.ToArray
        Return cComplemento
    End Function
    ''' <summary>
    ''' Fills the complement header and fixes Version to "1.2". The Conceptos value set here is
    ''' replaced later by crearComplemento, so calling u before or after nodoConcepto gives the same
    ''' concepts.
    ''' </summary>
    Public Sub u(version As String, tipoOperacion As String, numeroDeCuenta As String, total As Decimal, subTotal As Decimal)
        With cCDC
            .Version = "1.2"
            .TipoOperacion = tipoOperacion
            .NumeroDeCuenta = numeroDeCuenta
            .Total = total
            .SubTotal = subTotal
            .Conceptos = Conceptos_ECC.ToArray
        End With
    End Sub
    ''' <summary>
    ''' Call this for a concept's taxes before its nodoConcepto call. The list is emptied by
    ''' nodoConcepto, so these rows go only to the next concept.
    ''' </summary>
    Public Sub Trasdados(impuesto As EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustibleTrasladoImpuesto, tasaOCuota As Decimal, importe As Decimal)
        ' Queued until the next nodoConcepto call takes it.
        Trastados.Add(New EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustibleTraslado() With {.Impuesto = impuesto, .TasaOCuota = tasaOCuota, .Importe = importe})
    End Sub
    Public Sub nodoConcepto(identificador As String, fecha As String, rfc As String, claveEstacion As String, cantidad As Decimal, tipoCombustible As c_ClaveTipoCombustible, nombreCombustible As String, folioOperacion As String, valorUnitario As Decimal, importe As Decimal, Optional unidad As String = Nothing)
        ' Copies every traslado added since the previous concept into this concept.
        Conceptos_ECC.Add(New EstadoDeCuentaCombustibleConceptoEstadoDeCuentaCombustible() With {.Traslados = Trastados.ToArray, .Cantidad = cantidad, .Fecha = fecha, .ClaveEstacion = claveEstacion, .FolioOperacion = folioOperacion, .Identificador = identificador, .Importe = importe, .NombreCombustible = nombreCombustible, .Rfc = rfc, .TipoCombustible = tipoCombustible, .ValorUnitario = valorUnitario, .Unidad = unidad})
        ' Each call rebuilds the full snapshot; for example, after three concepts cCDConcepto
        ' holds three entries.
        cCDConcepto = Conceptos_ECC.ToArray
        ' Safe to clear because ToArray above already copied the rows; this keeps each concept's
        ' traslados separate.
        Trastados.Clear()
    End Sub
    ''' <summary>
    ''' Builds a new table on every read. The value is a space-separated list of namespace and
    ''' schema-location pairs, used both as the root's schemaLocation and by ValidarXML to load
    ''' schemas.
    ''' </summary>
    Public ReadOnly Property Schemma As Hashtable
        Get
            Dim tablaSchemma As New Hashtable
            tablaSchemma.Add("CFDv40", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd http://www.sat.gob.mx/EstadoDeCuentaCombustible12 http://www.sat.gob.mx/sitio_internet/cfd/EstadoDeCuentaCombustible/ecc12.xsd")
            Return tablaSchemma
        End Get
    End Property
    ''' <summary>
    ''' Attaches the parts gathered by the other methods to cComprobante and builds the complement;
    ''' CrearFacturaXML calls it before anything else.
    ''' </summary>
    Private Function CrearXML() As Comprobante
        With cComprobante
            ' InformacionGlobal is emitted only after AgregarInformacionGlobal has set
            ' Periodicidad.
            If Not cInformacionGlobal.Periodicidad Is Nothing Then .InformacionGlobal = cInformacionGlobal
            ' Tests the UUID array but assigns the groups array, so the groups appear once any
            ' UUID has been added.
            If Not cCFDIRelacionado Is Nothing Then .CfdiRelacionados = cCFDIRelacionados
            .Emisor = cEmisor
            .Receptor = cReceptor
            .Conceptos = cConceptos
            .Impuestos = cImpuestos
            If Not Traslados Is Nothing Then If Not Retenciones Is Nothing Then .Impuestos = cImpuestos

            With .Impuestos
                If total <> 0 Then .Traslados = Traslados
                If Total1 <> 0 Then .Retenciones = Retenciones
            End With
            ' The complement is rebuilt on every call from the current fuel concepts.
            .Complemento = crearComplemento()
        End With
        Return cComprobante
    End Function
    ''' <summary>
    ''' Sets the root attributes. Each optional value also sets its Specified flag, which tells
    ''' XmlSerializer whether to write the attribute, so Nothing leaves the attribute out.
    ''' </summary>
    Public Sub Comprobante(Fecha As Date, SubTotal As String, Moneda As String, Total As String, TipoDeComprobante As String, Exportacion As String, LugarDeExpedicion As String, Optional Serie As String = Nothing, Optional Folio As String = Nothing, Optional FormaPago As String = Nothing, Optional CondicionesDePago As String = Nothing, Optional Descuento As String = Nothing, Optional TipoCambio As String = Nothing, Optional MetodoPago As String = Nothing, Optional Confirmacion As String = Nothing)
        With cComprobante
            .Version = "4.0"
            .SchemaLocalization = Schemma("CFDv40")
            .LugarExpedicion = LugarDeExpedicion
            .Serie = Serie
            .Folio = Folio
            .Fecha = Fecha
            ' Sello, NoCertificado and Certificado start empty. SellarXML, AgregaNoCertificado and
            ' AgregaCertificado fill them on the serialized document. An empty Sello survives
            ' RemoveAllemptys because that method skips it.
            .Sello = ""
            If FormaPago Is Nothing Then
                .FormaPagoSpecified = False
            Else
                .FormaPago = FormaPago
                .FormaPagoSpecified = True
            End If

            .NoCertificado = ""
            .Certificado = ""
            .CondicionesDePago = CondicionesDePago
            .SubTotal = SubTotal
            If Descuento Is Nothing Then
                .DescuentoSpecified = False
            Else
                .Descuento = Descuento
                .DescuentoSpecified = True
            End If
            If TipoCambio Is Nothing Then
                .TipoCambioSpecified = False
            Else
                .TipoCambioSpecified = True
                .TipoCambio = TipoCambio
            End If
            .Moneda = Moneda
            .Total = Total
            .TipoDeComprobante = TipoDeComprobante
            .Exportacion = Exportacion
            If MetodoPago Is Nothing Then
                .MetodoPagoSpecified = False
            Else
                .MetodoPago = MetodoPago
                .MetodoPagoSpecified = True
            End If
            .Confirmacion = Confirmacion
        End With

    End Sub

    ''' <summary>
    ''' Values are only stored here; CrearXML includes them when Periodicidad is non-null.
    ''' </summary>
    Public Sub AgregarInformacionGlobal(Periodicidad As String, Meses As String, Año As String)
        cInformacionGlobal.Periodicidad = Periodicidad
        cInformacionGlobal.Meses = Meses
        cInformacionGlobal.Año = Año
    End Sub

    ''' <summary>
    ''' Add every UUID first, then call AgregarCFDIRelacionados. Cfdis is emptied by
    ''' AgregarCFDIRelacionados, so each group carries only its own UUIDs.
    ''' </summary>
    Public Sub AgregarCFDIRelacionado(Optional UUID As String = Nothing)
        'Los CFDI Relacionados
        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado() With {.UUID = UUID})
        ' Not cleared by AgregarCFDIRelacionados; CrearXML only tests it for Nothing.
        cCFDIRelacionado = Cfdis.ToArray()
    End Sub

    Public Sub AgregarCFDIRelacionados(ByVal TipoRelacion As String)
        ' Copies the pending UUIDs into a new group. For example, two AgregarCFDIRelacionado calls
        ' followed by one AgregarCFDIRelacionados call make one group with two UUIDs.
        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados() With {.TipoRelacion = TipoRelacion, .CfdiRelacionado = Cfdis.ToArray})
        cCFDIRelacionados = CFDIRelacionados.ToArray
        Cfdis.Clear()
    End Sub

    Public Sub AgregarEmisor(ByVal Rfc As String, ByVal RegimenFiscal As String, ByVal Nombre As String, Optional FacAtrAdquirente As String = Nothing)
        With cEmisor
            .Rfc = Rfc
            .Nombre = Nombre
            .RegimenFiscal = RegimenFiscal
            .FacAtrAdquirente = FacAtrAdquirente
        End With
    End Sub

    Public Sub AgregarReceptor(ByVal Rfc As String, UsoCFDI As String, ByVal Nombre As String, ByVal DomicilioFiscalReceptor As String, ByVal RegimenFiscalReceptor As String, Optional ResidenciaFiscal As String = Nothing, Optional NumRegIdTrib As String = Nothing)
        With cReceptor
            .Rfc = Rfc
            .UsoCFDI = UsoCFDI
            .Nombre = Nombre
            .DomicilioFiscalReceptor = DomicilioFiscalReceptor
            If ResidenciaFiscal Is Nothing Then
                .ResidenciaFiscal = False
            Else
                .ResidenciaFiscal = ResidenciaFiscal
                .ResidenciaFiscalSpecified = True
            End If

            .NumRegIdTrib = NumRegIdTrib
            .RegimenFiscalReceptor = RegimenFiscalReceptor
        End With
    End Sub
    ''' <summary>
    ''' Accumulates concept-level traslados and retenciones across calls and refreshes cImpuestosC.
    ''' VB treats Nothing and "" as equal strings, so a missing or empty base adds no row of that
    ''' kind.
    ''' </summary>
    Public Sub AgregarImpuestosConcepto(Optional ByVal TrasladoImpuestoc As String = Nothing, Optional ByVal TrasladoBase As String = Nothing, Optional ByVal TrasladoTasaOCuota As String = Nothing, Optional ByVal TrasladoTipoFactor As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing, Optional ByVal RetenidoImpuestoc As String = Nothing, Optional ByVal RetencionBase As String = Nothing, Optional ByVal RetencionTasaOCuota As String = Nothing, Optional ByVal RetencionTipoFactor As String = Nothing, Optional ByVal RetencionImporte As String = Nothing)
        If TrasladoBase <> "" And TrasladoBase <> Nothing Then
            cTraslado.Add(New ComprobanteConceptoImpuestosTraslado() With {.Impuesto = TrasladoImpuestoc, .Base = TrasladoBase, .Importe = TrasladoImporte, .ImporteSpecified = True,
                                                                            .TasaOCuota = TrasladoTasaOCuota, .TasaOCuotaSpecified = True, .TipoFactor = TrasladoTipoFactor})
            If cTraslado.Count <> 0 Then cImpuestosC.Traslados = cTraslado.ToArray
        End If
        If RetencionBase <> "" And RetencionBase <> Nothing Then
            cRetencion.Add(New ComprobanteConceptoImpuestosRetencion() With {.Impuesto = RetenidoImpuestoc, .Base = RetencionBase, .Importe = RetencionImporte, .TasaOCuota = RetencionTasaOCuota, .TipoFactor = RetencionTipoFactor})
            If cRetencion.Count <> 0 Then cImpuestosC.Retenciones = cRetencion.ToArray
        End If
    End Sub
    ''' <summary>
    ''' Records one invoice-level retención and one traslado, then recomputes both totals. The
    ''' string importes are converted to Decimal as they are passed on: a non-numeric value throws,
    ''' while Nothing becomes 0.
    ''' </summary>
    Public Sub AgregarImpuesto(ByVal TrasladoBase As String, ByVal TrasladoImpuesto As String, ByVal TrasladoTipoFactor As String, Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing, Optional ByVal RetenidoImpuesto As String = Nothing, Optional ByVal RetenidoImporte As String = Nothing)
        AgregarRetenciones(RetenidoImpuesto, RetenidoImporte)
        AgregarTraslados(TrasladoBase, TrasladoImpuesto, TrasladoTipoFactor, TrasladoTasa, TrasladoImporte)
    End Sub

    ''' <summary>
    ''' Only a call with RetenidoImpuesto adds a row and writes the total.
    ''' </summary>
    Private Sub AgregarRetenciones(Optional RetenidoImpuesto As String = Nothing, Optional RetenidoImporte As Decimal = Nothing)
        If Not RetenidoImpuesto Is Nothing Then
            RetencionesI.Add(New ComprobanteImpuestosRetencion() With {.Impuesto = RetenidoImpuesto, .Importe = RetenidoImporte})
        End If
        With cImpuestos
            If Not RetenidoImpuesto Is Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                If RetencionesI.Count > 0 Then .Retenciones = RetencionesI.ToArray
                ' The total sums every row added so far and formats it with two decimals using the
                ' current culture; for example, rows of 16 and 4.5 give "20.50".
                If RetencionesI.Count > 0 Then .TotalImpuestosRetenidos = Format(.Retenciones.Sum(Function(n) n.Importe), "####0.00") Else .TotalImpuestosRetenidos = "0.00"
            End If
        End With
        ' Overwrites any array impuestosNivelComprobante may have set.
        Retenciones = RetencionesI.ToArray
    End Sub
    Private Sub AgregarTraslados(ByVal TrasladoBase As String, ByVal TrasladoImpuesto As String, ByVal TrasladoTipoFactor As String, Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As Decimal = Nothing)
        ' Comparing a Decimal with Nothing compares it with 0, so a traslado whose Importe is 0 is
        ' added only when TrasladoBase is given. The total is written whenever TrasladoBase is
        ' given.
        If TrasladoImporte <> Nothing OrElse TrasladoBase IsNot Nothing Then TrasladosI.Add(New ComprobanteImpuestosTraslado() With {.Base = TrasladoBase, .Impuesto = TrasladoImpuesto, .TipoFactor = TrasladoTipoFactor, .TasaOCuota = TrasladoTasa, .Importe = TrasladoImporte})
        With cImpuestos
            If Not TrasladoBase Is Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                If TrasladosI.Count > 0 Then .Traslados = TrasladosI.ToArray
                ' Sums all accumulated traslados; for example, 160 and 8 give "168.00".
                If TrasladosI.Count > 0 Then .TotalImpuestosTrasladados = Format(.Traslados.Sum(Function(n) n.Importe), "####0.00") Else .TotalImpuestosTrasladados = "0.00"
            End If
        End With
        ' Replaces the shared array with all rows from this path.
        Traslados = TrasladosI.ToArray
    End Sub

    Public Sub AgregarInformacionAduanera(NumeroPedimento As String)
        InformacionAduanera.Add(New ComprobanteConceptoInformacionAduanera() With {.NumeroPedimento = NumeroPedimento})
        ' Pedimentos accumulate across calls and are never cleared, so the array holds all of
        ' them.
        cInformacionAduanera = InformacionAduanera.ToArray
    End Sub

    Public Sub AgregaroCuentaPredial(Numero As String)
        CuentaPredial.Add(New ComprobanteConceptoCuentaPredial() With {.Numero = Numero})
        ' Accounts accumulate across calls; the array always holds every one added.
        cCuentaPredial = CuentaPredial.ToArray
    End Sub

    Public Sub AgregarInformacionAduaneraP(NumeroPedimento As String)
        InformacionAduanerap.Add(New ComprobanteConceptoParteInformacionAduanera() With {.NumeroPedimento = NumeroPedimento})
        ' Pending for the next AgregarParte, which copies and then clears them.
        cInformacionAduanerap = InformacionAduanerap.ToArray
    End Sub
    ''' <summary>
    ''' The part receives every InformacionAduanerap added so far, so call
    ''' AgregarInformacionAduaneraP before it. That list is emptied after each part.
    ''' </summary>
    Public Sub AgregarParte(ClaveProdServ As String, Cantidad As String, Descripcion As String, Optional NoIdentificacion As String = Nothing,
                                 Optional Unidad As String = Nothing, Optional ValorUnitario As String = Nothing, Optional ValorUnitarioSpecified As Boolean = Nothing,
                                 Optional Importe As String = Nothing, Optional ImporteSpecified As Boolean = Nothing)
        ' An optional Boolean defaulting to Nothing means False, so ValorUnitario and Importe are
        ' written only when their Specified flag is passed as True.
        Parte.Add(New ComprobanteConceptoParte() With {.ClaveProdServ = ClaveProdServ, .Cantidad = Cantidad, .Descripcion = Descripcion, .NoIdentificacion = NoIdentificacion,
                          .Unidad = Unidad, .ValorUnitario = ValorUnitario, .ValorUnitarioSpecified = ValorUnitarioSpecified, .Importe = Importe, .ImporteSpecified = ImporteSpecified, .InformacionAduanera = InformacionAduanerap.ToArray})
        ' Holds every part added so far; parts are never cleared.
        cParte = Parte.ToArray
        InformacionAduanerap.Clear()
    End Sub
    ''' <summary>
    ''' Returns False with Errores set when the RFC check rejects the issuer. If the check call
    ''' itself throws, it returns False with that exception in ErrorE. Any later
    ''' failure, such as a bad key password, comes back in ErrorE.
    ''' </summary>
    Public Function CrearFacturaXML(ByVal ZaltafenUser As String, ByVal ZaltafenPass As String, ByVal KeyFile As String, ByVal Pass As String, ByVal CerFile As String, ByRef Errores As String, Optional ByVal Ruta As String = Nothing, Optional ByVal nameXML As String = Nothing, Optional RutaCadena As String = "", Optional ByRef ErrorE As Exception = Nothing) As Boolean
        ' The object graph is assembled before the RFC check, so this runs even when the check
        ' then fails.
        Dim oComprobante As Comprobante = CrearXML()

        Dim RFC As String = cEmisor.Rfc

        ' These five RFC values skip the remote check.
        If RFC = "EKU9003173C9" Or RFC = "IIA040805DZ4" Or RFC = "IVD920810GU2" Or RFC = "MISC491214B86" Or RFC = "XIQB891116QE4" Then
        Else
            Dim oComando As VerificarRFC.get = New VerificarRFC.get
            oComando.reseller_username = ZaltafenUser
            oComando.reseller_password = ZaltafenPass
            oComando.taxpayer_id = RFC
            Try
                ' These settings are process-wide and stay in force for every later
                ' ServicePointManager connection.
                ServicePointManager.Expect100Continue = True
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                Dim oResultado As getResponse = New getResponse
                Dim oInterfaz As RegistrationSOAP = New RegistrationSOAP
                oResultado = oInterfaz.get(oComando)
                ' Accepted only when the message is empty and exactly one user comes back. Zero or
                ' several users, or any message, is a rejection.
                If oResultado.getResult.message = Nothing Then
                    If oResultado.getResult.users.Length <> 1 Then
                        Errores = "RFC incorrecto"
                        Return False
                    End If
                Else
                    If oResultado.getResult.message = "Authentication Failed" Then
                        Errores = "Authentication Failed"
                        Return False
                    Else
                        Errores = "RFC incorrecto"
                        Return False
                    End If
                End If
            Catch ex As Exception
                ErrorE = ex
                Return False
            End Try
        End If

        Try
            Dim UserName As String = System.Environment.UserName
            Dim nameFile As String = "CFDI"
            ' The default folder is Documents\<RFC>\, built from the user name under C:\Users.
            Dim rutadefaultW As String = "C:\Users\" & UserName & "\Documents"
            'Si no existe la carpeta entonces la crea con el código siguiente.
            Dim rutadefault As String = rutadefaultW & "\" & RFC & "\"

            ' A Nothing Ruta counts as empty here. A trailing backslash is added when missing,
            ' because GetCadenaOriginal appends a file name directly to this folder.
            If Ruta <> "" Then
                If Ruta.Trim.EndsWith("\") Then
                    rutadefault = Ruta
                Else
                    rutadefault = Ruta & "\"
                End If
            End If

            ' For example, "factura.xml" becomes "FACTURA" and the file is written as
            ' "FACTURA.xml"; the name is upper-cased whether or not it had the extension.
            If nameXML <> "" Then nameFile = nameXML.ToUpper.Replace(".XML", "")
            My.Computer.FileSystem.CreateDirectory(rutadefault)
            Dim rutaXML As String = Path.Combine(rutadefault, nameFile & ".xml")

            ' An existing file with the same name is replaced.
            If File.Exists(rutaXML) Then
                File.Delete(rutaXML)
            End If

            Dim writer As XmlTextWriter = New XmlTextWriter(rutaXML, Encoding.UTF8)
            Try
                'Los namespaces dentro del xml
                Dim ns As XmlSerializerNamespaces = New XmlSerializerNamespaces()
                ns.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
                ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
                ' ecc12 is declared on the root so the complement element, whose local declaration
                ' crearComplemento removed, still resolves its prefix.
                ns.Add("ecc12", "http://www.sat.gob.mx/EstadoDeCuentaCombustible12")
                Dim xs As XmlSerializer = New XmlSerializer(GetType(Comprobante))
                xs.Serialize(writer, oComprobante, ns)
            Finally
                writer.Close()
            End Try

            ' Reloaded as an XDocument so the certificate, cadena and Sello steps can edit
            ' attributes in memory before the final save.
            Dim doc As XDocument = XDocument.Load(rutaXML)

            Dim rutaDLL As String = AppDomain.CurrentDomain.BaseDirectory

            ' A caller-supplied folder gets the fixed XSLT file name appended; otherwise the XSLT
            ' is taken from an XSLT subfolder of the application base directory.
            If RutaCadena <> "" Then RutaCadena = Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            If RutaCadena = "" Then RutaCadena = Path.Combine(rutaDLL, "XSLT\cadenaoriginal_4_0.xslt")
            ' Certificado and NoCertificado are set before the cadena is derived from the
            ' document; Sello is set only afterwards.
            AgregaCertificado(CerFile, doc)
            AgregaNoCertificado(CerFile, doc)
            Dim cadenaOriginal As String = GetCadenaOriginal(doc, RutaCadena, rutadefault, nameFile)
            SellarXML(KeyFile, Pass, CerFile, doc, cadenaOriginal)

            ' Reparses the signed document and drops elements that have no children, no attributes
            ' and no text. This happens after signing, so the cadena was computed with those
            ' elements present.
            Dim doc2 As XDocument = XDocument.Parse(doc.ToString)
            Dim nodes = doc2.Descendants.Where(Function(d) d.Descendants.Count.Equals(0) And d.Attributes.Count.Equals(0) And d.Value.Equals("")).Select(Function(d) d)
            nodes.Remove()
            doc2.Save(rutaXML)

            Return True

        Catch ex As Exception
            ErrorE = ex
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Removes empty-valued attributes, except Sello, from el. When includeChilNodes is set, it
    ''' does the same for every descendant.
    ''' </summary>
    Private Function RemoveAllemptys(el As XElement, Optional includeChilNodes As Boolean = False) As Xml.Linq.XElement

        'Quita todos los atributos cuya cadena sea vacia
        Dim attr As XAttribute
        Dim prevAttr As XAttribute
        ' Walks the attributes backwards and saves PreviousAttribute before calling Remove,
        ' because a removed attribute is no longer linked to its siblings.
        attr = el.LastAttribute

        While (attr IsNot Nothing)
            prevAttr = attr.PreviousAttribute
            If attr.Value = "" Then
                If attr.Name <> "Sello" Then
                    attr.Remove()
                End If
            End If
            attr = prevAttr
        End While

        If (includeChilNodes) Then
            ' Descendants already reaches every depth, so each child is handled without further
            ' recursion.
            For Each child In el.Descendants
                RemoveAllemptys(child, False)
            Next
        End If

        Return el
    End Function
    ''' <summary>
    ''' Validates xml against the schemas in Schemma and returns False with all messages in Errores.
    ''' Warnings are reported as well, so a document with only warnings also fails.
    ''' </summary>
    Public Function ValidarXML(xml As XDocument, Version As VersionCFDI, ByRef Errores As String, Optional ByVal xsdNameSpace As String = "") As Boolean
        Dim resp As Boolean = True
        Dim settings As New XmlReaderSettings
        If String.IsNullOrEmpty(xsdNameSpace) Then xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        Dim rutaDLL As String = AppDomain.CurrentDomain.BaseDirectory
        ' Tokens come in namespace/location pairs. Four tokens give i = 0 and i = 2, adding two
        ' schemas loaded from their locations.
        Dim xsdFile() As String = CStr(Schemma("CFDv40")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 0 To xsdFile.Length - 2 Step 2
            settings.Schemas.Add(xsdFile(i), xsdFile(i + 1))
        Next
        settings.ValidationType = ValidationType.Schema
        settings.ValidationFlags = XmlSchemaValidationFlags.ReportValidationWarnings
        AddHandler settings.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        Dim tmpFile As String = System.IO.Path.GetTempFileName
        ' Validation reads from a temp file, which is deleted afterwards even if reading throws.
        xml.Save(tmpFile)
        TotErrores.Clear()

        'Parseamos con datos
        Try
            Using reader As XmlReader = XmlReader.Create(tmpFile, settings)
                ' Reading to the end drives validation; schema problems reach the handler instead
                ' of being thrown.
                While reader.Read
                End While
            End Using
        Finally
            File.Delete(tmpFile)
        End Try
        If TotErrores.ToString <> "" Then
            resp = False
            Errores = TotErrores.ToString
        End If
        Return resp
    End Function
    Private Sub settings_ValidationEventHandler(sender As Object, e As ValidationEventArgs)
        ' Appends one line per message, so Errores lists every problem in order.
        TotErrores.Append(e.Message + vbCrLf)
    End Sub

    ''' <summary>
    ''' Mutates the given document by removing its empty attributes. The temp files are deleted in
    ''' both cases; a non-empty ruta must end with a separator.
    ''' </summary>
    Public Function GetCadenaOriginal(XMLstring As XDocument, fileXSLT As String, ruta As String, nameXML As String) As String
        'Generación de la cadena original, pues aún no existe al construirse el Xml
        Dim RAAOrg As Xml.Linq.XElement
        RAAOrg = XMLstring.Root
        ' Changes the caller's document itself, so the invoice CrearFacturaXML saves later also
        ' lacks these empty attributes.
        RemoveAllemptys(RAAOrg, True)

        Dim xmlTmpNormal As String = System.IO.Path.GetTempFileName
        Dim xmlTmp As String = System.IO.Path.GetTempFileName
        ' Only the root element is saved to one temp file; the XSLT writes the cadena into the
        ' other.
        RAAOrg.Save(xmlTmpNormal)

        Dim trans As New System.Xml.Xsl.XslCompiledTransform()
        trans.Load(fileXSLT)
        trans.Transform(xmlTmpNormal, xmlTmp)
        trans = Nothing
        Dim strm As New StreamReader(xmlTmp)
        ' The whole transform output is the cadena original, returned as text.
        Dim Cadena = strm.ReadToEnd
        strm.Close()
        If ruta <> "" Then
            ' Also keeps a copy as cadenaPrueba_<nameXML>.txt in ruta.
            System.IO.File.WriteAllText(ruta & "cadenaPrueba_" & nameXML & ".txt", Cadena)
            File.Delete(xmlTmp)
            File.Delete(xmlTmpNormal)

            fileXSLT = Nothing
            xmlTmp = Nothing
            xmlTmpNormal = Nothing
            trans = Nothing
            strm.Dispose()
        Else
            File.Delete(xmlTmp)
            File.Delete(xmlTmpNormal)
        End If

        Return Cadena

    End Function

    ''' <summary>
    ''' Decrypts the encrypted PKCS#8 key with Pass through BouncyCastle and signs the UTF-8 bytes
    ''' of Cadena with SHA-256 and RSA. The Base64 signature becomes the root's Sello attribute.
    ''' </summary>
    Private Sub SellarXML(KeyFile As String, Pass As String, CerFile As String, ByRef XMLstring As XDocument, Cadena As String)
        Dim InputPass As Char() = Pass.ToCharArray
        Dim InputKey As Byte() = File.ReadAllBytes(KeyFile)
        Dim privateKey As AsymmetricKeyParameter
        ' A wrong password or a key in another format throws here; CrearFacturaXML then reports
        ' the exception in ErrorE.
        privateKey = PrivateKeyFactory.DecryptKey(InputPass, InputKey)
        ' Implicit cast: the key must be RSA, or this assignment throws.
        Dim pk As RsaKeyParameters = privateKey
        Dim signer As ISigner
        signer = SignerUtilities.GetSigner("SHA-256withRSA")
        signer.Init(True, pk)
        Dim bOriginalSt As Byte() = System.Text.Encoding.UTF8.GetBytes(Cadena)
        signer.BlockUpdate(bOriginalSt, 0, bOriginalSt.Length)
        Dim bSignature As Byte() = signer.GenerateSignature()
        Dim Sello As String = Convert.ToBase64String(bSignature)
        XMLstring.Root.SetAttributeValue("Sello", Sello)

        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing
    End Sub

    ''' <summary>
    ''' Writes the certificate file's raw data, Base64-encoded, into the root's Certificado
    ''' attribute.
    ''' </summary>
    Public Sub AgregaCertificado(CerFile As String, ByRef XMLstring As XDocument)
        Dim csp As CspParameters
        csp = New CspParameters()
        csp.KeyContainerName = CerFile
        Dim rsa As RSACryptoServiceProvider
        rsa = New RSACryptoServiceProvider(csp)
        rsa.PersistKeyInCsp = False
        rsa.Clear()

        'Obtención del Certificado para ponerlo dentro del XML
        Dim cert As X509Certificate
        cert = X509Certificate.CreateFromCertFile(CerFile)
        Dim textCert As String = cert.ToString(True)
        ' Debug.WriteLine is compiled only into debug builds.
        Debug.WriteLine(textCert)
        Dim rawCert() As Byte = cert.GetRawCertData
        Dim sCert As String = Convert.ToBase64String(rawCert)
        XMLstring.Root.SetAttributeValue("Certificado", sCert)
    End Sub

    ''' <summary>
    ''' Builds the certificate number from the serial-number string by taking the characters at
    ''' positions 1, 3, …, 39, giving 20 characters. For example, a serial string starting "3031"
    ''' contributes "01".
    ''' </summary>
    Public Sub AgregaNoCertificado(CerFile As String, ByRef XMLstring As XDocument)
        Dim cert As X509Certificate
        cert = X509Certificate.CreateFromCertFile(CerFile)
        Dim NoSerie As String = cert.GetSerialNumberString

        Dim cert1 As X509Certificate2 = New X509Certificate2(CerFile)
        Dim textCert As String = cert1.ToString(True)

        Dim NoCert As String = ""
        Dim i As Integer
        ' A serial string shorter than 40 characters makes Substring throw; characters past the
        ' 40th are ignored.
        For i = 1 To 40 Step 2
            Dim letra As String = NoSerie.Substring(i, 1)
            NoCert += letra
            ' The attribute is rewritten on each pass, and its final value is the full
            ' 20-character string.
            XMLstring.Root.SetAttributeValue("NoCertificado", NoCert)
        Next
    End Sub
End Class
