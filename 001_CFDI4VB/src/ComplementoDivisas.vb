' Builds a version 4.0 CFDI invoice that carries a divisas complement, then signs it and writes it
' to disk. The Comprobante and Agregar* methods fill class-level fields and lists that together
' hold the invoice being built. CrearFacturaXML then assembles them through CrearXML and checks
' the issuer RFC against a remote registration service. After that it serializes the invoice to a
' file, adds the certificate attributes, derives the original string with an XSLT, signs it, and
' strips empty elements. Some calls must come in order: PrincipalDivisas before CrearFacturaXML,
' AgregarCFDIRelacionado before AgregarCFDIRelacionados, and AgregarInformacionAduaneraP before
' the AgregarParte that should own those numbers. Only Cfdis and InformacionAduanerap are ever
' cleared, so any other list keeps earlier entries if an instance is reused.
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Security.Cryptography.X509Certificates
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.Crypto
Imports System.Xml.Schema
Imports Org.BouncyCastle.Crypto.Parameters
Imports System.Text
Imports System.Xml.Xsl
Imports System.Net
Imports CFDI4_VB.VerificarRFC
Imports System.Xml.Serialization.XmlElementAttribute
Imports System.Security.Cryptography

Public Class ComplementoDivisas

    ''' <summary>
    ''' Root object of the invoice. CrearXML fills this same instance and returns it, so every
    ''' CrearFacturaXML call works on one shared object graph.
    ''' </summary>
    Dim cComprobante As New Comprobante 'Creamos el Nodo principal y el más importante
    Dim cInformacionGlobal As New ComprobanteInformacionGlobal
    ''' <summary>
    ''' cCFDIRelacionados holds the grouped relations built by AgregarCFDIRelacionados.
    ''' cCFDIRelacionado is the flat snapshot from AgregarCFDIRelacionado, and CrearXML tests it to
    ''' decide whether the groups are attached.
    ''' </summary>
    Dim cCFDIRelacionados() As ComprobanteCfdiRelacionados
    Dim cCFDIRelacionado() As ComprobanteCfdiRelacionadosCfdiRelacionado
    Dim cEmisor As New ComprobanteEmisor
    Dim cReceptor As New ComprobanteReceptor
    Dim cConceptos() As ComprobanteConcepto
    Dim cInformacionAduanera() As ComprobanteConceptoInformacionAduanera
    Dim cInformacionAduanerap() As ComprobanteConceptoParteInformacionAduanera
    Dim cCuentaPredial() As ComprobanteConceptoCuentaPredial
    Dim cImpuestos As New ComprobanteImpuestos
    ''' <summary>
    ''' Traslados and Retenciones are written by impuestosNivelComprobante from Tras and Ret, and
    ''' also by AgregarTraslados and AgregarRetenciones from TrasladosI and RetencionesI. Whichever
    ''' method ran last decides the array.
    ''' </summary>
    Dim Traslados() As ComprobanteImpuestosTraslado
    Dim Retenciones() As ComprobanteImpuestosRetencion
    Dim cParte() As ComprobanteConceptoParte
    Dim totalTraslados As Decimal = 0
    Dim Total1 As Decimal = 0
    Dim cSchemma As String
    Dim cComplemento As New ComprobanteComplemento
    ''' <summary>
    ''' Filled by PrincipalDivisas and turned into XML by crearComplemto when CrearXML runs.
    ''' </summary>
    Dim cDivisas As New Divisas
    Dim cVersion As String
    Dim cTipoOperacion As DivisasTipoOperacion

    Enum VersionCFDI
        CFDIv4_0
    End Enum

    ''' <summary>
    ''' Each list accumulates across calls, and the matching array field is re-taken as a full
    ''' snapshot after each add.
    ''' </summary>
    Dim Tras As New List(Of ComprobanteImpuestosTraslado)
    Dim Ret As New List(Of ComprobanteImpuestosRetencion)
    Dim Cfdis As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado)
    Dim CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados)
    Dim Conceptos As New List(Of ComprobanteConcepto)
    Dim cTraslado As New List(Of ComprobanteConceptoImpuestosTraslado)
    Dim cRetencion As New List(Of ComprobanteConceptoImpuestosRetencion)
    Dim cImpuestosC As New ComprobanteConceptoImpuestos
    Dim RetencionesI As New List(Of ComprobanteImpuestosRetencion)
    Dim TrasladosI As New List(Of ComprobanteImpuestosTraslado)
    Dim InformacionAduanera As New List(Of ComprobanteConceptoInformacionAduanera)
    Dim CuentaPredial As New List(Of ComprobanteConceptoCuentaPredial)
    Dim InformacionAduanerap As New List(Of ComprobanteConceptoParteInformacionAduanera)
    Dim Parte As New List(Of ComprobanteConceptoParte)


    ''' <summary>
    ''' Adds at most one retention and one transfer per call to the invoice-level tax node, and
    ''' optionally sets the two totals exactly as passed, without computing them.
    ''' </summary>
    Public Sub impuestosNivelComprobante(Optional TotalImpuestosRetenidos As String = Nothing,
                                         Optional TotalImpuestosTrasladados As String = Nothing,
                                         Optional RetImpuesto As String = Nothing, Optional RetImporte As String = Nothing,
                                         Optional TrasImpuesto As String = Nothing, Optional TrasTipoFactor As String = Nothing,
                                         Optional TrasTasaOCuota As String = Nothing, Optional TrasImporte As String = Nothing,
                                         Optional TrasBase As String = Nothing)
        ' In Visual Basic a Nothing string compares equal to "", so an omitted RetImporte adds no
        ' retention.
        If RetImporte <> "" Then
            Ret.Add(New ComprobanteImpuestosRetencion With {
                    .Importe = RetImporte,
                    .Impuesto = RetImpuesto
            })
            Retenciones = Ret.ToArray
        End If
        If TrasImporte <> "" Then
            Tras.Add(New ComprobanteImpuestosTraslado With {
                      .Base = TrasBase,
                      .Importe = TrasImporte,
                      .Impuesto = TrasImpuesto,
                      .TasaOCuota = TrasTasaOCuota,
                      .TipoFactor = TrasTipoFactor
              })
            Traslados = Tras.ToArray
        End If
        ' A total is written only when it was passed. Its Specified flag tells XmlSerializer to
        ' emit the attribute, which is otherwise left out.
        With cImpuestos
            If TotalImpuestosRetenidos IsNot Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                .TotalImpuestosRetenidos = TotalImpuestosRetenidos
            End If
            If TotalImpuestosTrasladados IsNot Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                .TotalImpuestosTrasladados = TotalImpuestosTrasladados
            End If
            ' Retentions are attached only when this call passed RetImporte. Transfers are
            ' attached whenever any call so far has produced them.
            If Retenciones IsNot Nothing And RetImporte IsNot Nothing Then
                .Retenciones = Retenciones
            End If
            If Traslados IsNot Nothing Then
                .Traslados = Traslados
            End If
        End With
    End Sub

    ''' <summary>
    ''' Serializes cDivisas to a temporary file, reloads it as a DOM element, and puts that element
    ''' in the complement's Any array.
    ''' </summary>
    Private Function crearComplemto() As ComprobanteComplemento
        Dim xmlBooks As Divisas = cDivisas
        Dim TEMP As String = My.Computer.FileSystem.GetTempFileName
        Dim writer As New XmlTextWriter(TEMP, Encoding.UTF8)
        Dim xmlnameSpace As XmlSerializerNamespaces = New XmlSerializerNamespaces()
        ' Fixes the prefix so the element is written as divisas:Divisas rather than with a
        ' generated prefix.
        xmlnameSpace.Add("divisas", "http://www.sat.gob.mx/divisas")
        Dim serializer As XmlSerializer = New XmlSerializer(GetType(Divisas))
        Try
            serializer.Serialize(writer, xmlBooks, xmlnameSpace)
        Finally
            writer.Close()
        End Try

        ' The temporary file is deleted right after loading, because from here on the document
        ' lives only in memory.
        Dim doc As New XmlDocument
        doc.Load(TEMP)
        File.Delete(TEMP)
        ' Drops the namespace declaration from the complement root. CrearFacturaXML declares the
        ' same divisas prefix on the invoice root, so the element still resolves to that
        ' namespace.
        doc.DocumentElement.RemoveAttribute("xmlns:divisas")
        Dim Element As XmlElement = doc.DocumentElement
        ' The Any array is replaced on each call, so the complement holds exactly one divisas
        ' element.
        Dim Array() As XmlElement = {Element}
        cComplemento.Any = Array.ToArray
        Return cComplemento
    End Function

    ''' <summary>
    ''' Must be called before CrearFacturaXML, because crearComplemto serializes whatever version
    ''' and operation type cDivisas holds at that moment.
    ''' </summary>
    Public Sub PrincipalDivisas(ByVal version As String, ByVal tipoOperacion As DivisasTipoOperacion)
        With cDivisas
            .version = version
            .tipoOperacion = tipoOperacion
        End With
    End Sub

    ''' <summary>
    ''' Returns a new table on each read. The single key "CFDv40" maps to a space-separated list of
    ''' namespace and schema-URL pairs, used both as xsi:schemaLocation and by ValidarXML.
    ''' </summary>
    Public ReadOnly Property Schemma() As Collections.Hashtable
        Get
            Dim tabla As New Hashtable
            tabla.Add("CFDv40", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd " &
                        " http://www.sat.gob.mx/divisas http://www.sat.gob.mx/sitio_internet/cfd/divisas/divisas.xsd")
            Return tabla
        End Get
    End Property

    ''' <summary>
    ''' Attaches the collected parts to cComprobante, rebuilding the complement each time it runs.
    ''' </summary>
    Private Function CrearXML() As Comprobante

        With cComprobante
            ' The global-information node is attached only once AgregarInformacionGlobal has given
            ' it a Periodicidad.
            If cInformacionGlobal.Periodicidad IsNot Nothing Then
                .InformacionGlobal = cInformacionGlobal
            End If

            ' Relations are attached only after at least one AgregarCFDIRelacionado call. The
            ' groups come from AgregarCFDIRelacionados, so without that call the node has no
            ' groups.
            If cCFDIRelacionado IsNot Nothing Then
                .CfdiRelacionados = cCFDIRelacionados
            End If
            .Emisor = cEmisor
            .Receptor = cReceptor
            .Conceptos = cConceptos
            .Impuestos = cImpuestos
            ' The complement is built here, at assembly time, so PrincipalDivisas changes made
            ' after CrearFacturaXML have no effect on an invoice already written.
            .Complemento = crearComplemto()

            If Traslados IsNot Nothing Then
                If Retenciones IsNot Nothing Then
                    .Impuestos = cImpuestos
                End If
            End If

            With .Impuestos
                If totalTraslados <> 0 Then
                    .Traslados = Traslados
                End If
                If Total1 <> 0 Then
                    .Retenciones = Retenciones
                End If
            End With
        End With

        Return cComprobante
    End Function

    ''' <summary>
    ''' Sets the header attributes of the invoice. Optional values left as Nothing keep their
    ''' Specified flag False so the serializer omits them.
    ''' </summary>
    Sub Comprobante(ByVal Fecha As Date, ByVal SubTotal As String, ByVal Moneda As String, ByVal Total As String, ByVal TipoDeComprobante As String, ByVal Exportacion As String, ByVal LugarDeExpedicion As String, Optional ByVal Serie As String = Nothing, Optional ByVal Folio As String = Nothing, Optional ByVal FormaPago As String = Nothing, Optional ByVal CondicionesDePago As String = Nothing, Optional ByVal Descuento As String = Nothing, Optional ByVal TipoCambio As String = Nothing, Optional ByVal MetodoPago As String = Nothing, Optional ByVal Confirmacion As String = Nothing)
        ' crear datos del comprobante fiscal
        With cComprobante
            .Version = "4.0"
            ' Points schemaLocation at both the CFDI 4.0 and the divisas schemas.
            .SchemaLocalization = Schemma("CFDv40")

            .LugarExpedicion = LugarDeExpedicion

            .Serie = Serie
            .Folio = Folio
            .Fecha = Fecha
            ' Sello, NoCertificado and Certificado start empty. CrearFacturaXML fills them later
            ' on the XDocument, not on this object.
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
    ''' Has an effect only if Periodicidad is not Nothing, because CrearXML attaches the node on
    ''' that condition alone.
    ''' </summary>
    Public Sub AgregarInformacionGlobal(Periodicidad As String,
                                        Meses As String, Año As String)

        cInformacionGlobal.Periodicidad = Periodicidad
        cInformacionGlobal.Meses = Meses
        cInformacionGlobal.Año = Año
    End Sub

    ''' <summary>
    ''' Appends one UUID to the pending list and refreshes the snapshot that CrearXML tests, so even
    ''' a Nothing UUID makes the relations node appear.
    ''' </summary>
    Public Sub AgregarCFDIRelacionado(Optional UUID As String = Nothing)
        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado With {
                  .UUID = UUID
           })
        cCFDIRelacionado = Cfdis.ToArray
    End Sub
    ''' <summary>
    ''' Takes a snapshot of every UUID added so far, so AgregarCFDIRelacionado has to be called
    ''' first. Cfdis is cleared after each group, so a later group holds only the UUIDs added since.
    ''' </summary>
    Public Sub AgregarCFDIRelacionados(ByVal TipoRelacion As String)
        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados With {
                  .TipoRelacion = TipoRelacion,
           .CfdiRelacionado = Cfdis.ToArray
           })
        Cfdis.Clear()
        cCFDIRelacionados = CFDIRelacionados.ToArray
    End Sub

    ''' <summary>
    ''' The Rfc set here decides whether CrearFacturaXML runs the remote check, and it also names
    ''' the default output folder.
    ''' </summary>
    Public Sub AgregarEmisor(ByVal Rfc As String, ByVal RegimenFiscal As String,
                    ByVal Nombre As String, Optional ByVal FacAtrAdquirente As String = Nothing)
        ' crear datos del emisor del comprobante fiscal
        cEmisor.Rfc = Rfc
        cEmisor.Nombre = Nombre
        cEmisor.RegimenFiscal = RegimenFiscal
        cEmisor.FacAtrAdquirente = FacAtrAdquirente

    End Sub

    Public Sub AgregarReceptor(ByVal Rfc As String, ByVal UsoCFDI As String, ByVal Nombre As String, ByVal DomicilioFiscalReceptor As String, ByVal RegimenFiscalReceptor As String, Optional ByVal ResidenciaFiscal As String = Nothing,
                    Optional ByVal NumRegIdTrib As String = Nothing
                    )
        ' crear datos del receptor
        cReceptor.Rfc = Rfc
        cReceptor.UsoCFDI = UsoCFDI
        cReceptor.Nombre = Nombre
        cReceptor.DomicilioFiscalReceptor = DomicilioFiscalReceptor
        If ResidenciaFiscal Is Nothing Then
            cReceptor.ResidenciaFiscal = False
        Else
            cReceptor.ResidenciaFiscal = ResidenciaFiscal
            ' Only this branch sets ResidenciaFiscalSpecified, so the attribute reaches the XML
            ' only when a value was given.
            cReceptor.ResidenciaFiscalSpecified = True
        End If
        cReceptor.NumRegIdTrib = NumRegIdTrib
        cReceptor.RegimenFiscalReceptor = RegimenFiscalReceptor

    End Sub

    ''' <summary>
    ''' Collects concept-level transfers and retentions into cImpuestosC, keeping every entry added
    ''' so far across calls.
    ''' </summary>
    Public Sub AgregarImpuestosConcepto(
        Optional ByVal TrasladoImpuestoc As String = Nothing, Optional ByVal TrasladoBase As String = Nothing, Optional ByVal TrasladoTasaOCuota As String = Nothing, Optional ByVal TrasladoTipoFactor As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing,
        Optional ByVal RetenidoImpuestoc As String = Nothing, Optional ByVal RetencionBase As String = Nothing, Optional ByVal RetencionTasaOCuota As String = Nothing, Optional ByVal RetencionTipoFactor As String = Nothing, Optional ByVal RetencionImporte As String = Nothing)


        ' An entry is added only when its Base is neither Nothing nor empty, so passing just an
        ' Impuesto adds nothing.
        If TrasladoBase <> "" And TrasladoBase <> Nothing Then
            cTraslado.Add(New ComprobanteConceptoImpuestosTraslado With {
                      .Impuesto = TrasladoImpuestoc,
                      .Base = TrasladoBase,
                      .Importe = TrasladoImporte,
               .ImporteSpecified = True,
                      .TasaOCuota = TrasladoTasaOCuota,
                      .TasaOCuotaSpecified = True,
                      .TipoFactor = TrasladoTipoFactor
              })
            ' Every transfer is marked with Importe and TasaOCuota present, even when those
            ' arguments were omitted.
            If cTraslado.Count <> 0 Then cImpuestosC.Traslados = cTraslado.ToArray
        End If
        If RetencionBase <> "" And RetencionBase <> Nothing Then
            cRetencion.Add(New ComprobanteConceptoImpuestosRetencion With {
               .Impuesto = RetenidoImpuestoc,
               .Base = RetencionBase,
               .Importe = RetencionImporte,
               .TasaOCuota = RetencionTasaOCuota,
               .TipoFactor = RetencionTipoFactor
           })
            If cRetencion.Count <> 0 Then cImpuestosC.Retenciones = cRetencion.ToArray
        End If

    End Sub

    ''' <summary>
    ''' Adds one retention and one transfer to the invoice-level taxes and recomputes both totals
    ''' from all the entries so far. The string amounts are converted to Decimal on the way in.
    ''' </summary>
    Public Sub AgregarImpuesto(ByVal TrasladoBase As String, ByVal TrasladoImpuesto As String, ByVal TrasladoTipoFactor As String, Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing, Optional ByVal RetenidoImpuesto As String = Nothing, Optional ByVal RetenidoImporte As String = Nothing)
        AgregarRetenciones(RetenidoImpuesto, RetenidoImporte)
        AgregarTraslados(TrasladoBase, TrasladoImpuesto, TrasladoTipoFactor, TrasladoTasa, TrasladoImporte)
    End Sub

    ''' <summary>
    ''' A retention is recorded only when RetenidoImpuesto is given. Its total is then the sum of
    ''' every recorded retention.
    ''' </summary>
    Private Sub AgregarRetenciones(Optional ByVal RetenidoImpuesto As String = Nothing, Optional ByVal RetenidoImporte As Decimal = 0)
        If RetenidoImpuesto IsNot Nothing Then
            RetencionesI.Add(New ComprobanteImpuestosRetencion With {
                        .Impuesto = RetenidoImpuesto,
                        .Importe = RetenidoImporte
                    })
        End If


        With cImpuestos
            If RetenidoImpuesto IsNot Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                If RetencionesI.Count > 0 Then .Retenciones = RetencionesI.ToArray
                If RetencionesI.Count > 0 Then
                    ' The sum is formatted with two decimals and no grouping. For example,
                    ' retentions of 16.5 and 3.25 give "19.75", and 1234.5 gives "1234.50".
                    .TotalImpuestosRetenidos = Format(.Retenciones.Sum(Function(n) n.Importe), "####0.00")
                Else
                    .TotalImpuestosRetenidos = "0.00"
                End If
            End If

        End With
        ' This overwrites any Retenciones array set earlier by impuestosNivelComprobante, even
        ' when RetencionesI is empty.
        Retenciones = RetencionesI.ToArray
    End Sub

    Private Sub AgregarTraslados(ByVal TrasladoBase As String, ByVal TrasladoImpuesto As String, ByVal TrasladoTipoFactor As String,
                                  Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As Decimal = 0)
        ' A transfer with a zero import is listed only when TrasladoBase is given, which also
        ' marks the total as present.
        If TrasladoImporte <> 0 OrElse TrasladoBase IsNot Nothing Then
            TrasladosI.Add(New ComprobanteImpuestosTraslado With {
                                            .Base = TrasladoBase,
                               .Impuesto = TrasladoImpuesto,
                               .TipoFactor = TrasladoTipoFactor,
                               .TasaOCuota = TrasladoTasa, .Importe = TrasladoImporte
                           })


        End If
        With cImpuestos


            ' The total counts as present only when TrasladoBase is given. Otherwise both the
            ' total and the Traslados node stay as they were.
            If TrasladoBase IsNot Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                If TrasladosI.Count > 0 Then .Traslados = TrasladosI.ToArray
                If TrasladosI.Count > 0 Then
                    ' Same two-decimal sum as for retentions. For example, transfers of 160 and 0
                    ' give "160.00".
                    .TotalImpuestosTrasladados = Format(.Traslados.Sum(Function(n) n.Importe), "####0.00")
                Else
                    .TotalImpuestosTrasladados = "0.00"
                End If
            End If
        End With
        ' As with retentions, this replaces any Traslados array set by impuestosNivelComprobante.
        Traslados = TrasladosI.ToArray
    End Sub

    ''' <summary>
    ''' Appends a customs document number and refreshes the snapshot array. The list is never
    ''' cleared, so every number added so far stays in the array.
    ''' </summary>
    Public Sub AgregarInformacionAduanera(ByVal NumeroPedimento As String)

        InformacionAduanera.Add(New ComprobanteConceptoInformacionAduanera With {.NumeroPedimento = NumeroPedimento})
        cInformacionAduanera = InformacionAduanera.ToArray
    End Sub

    ''' <summary>
    ''' Appends a property account number to a list that, like the customs list above, is never
    ''' cleared.
    ''' </summary>
    Public Sub AgregaroCuentaPredial(ByVal Numero As String)

        CuentaPredial.Add(New ComprobanteConceptoCuentaPredial With {.Numero = Numero})
        cCuentaPredial = CuentaPredial.ToArray
    End Sub

    ''' <summary>
    ''' Numbers added here belong to the next AgregarParte call, which takes them and empties the
    ''' list.
    ''' </summary>
    Public Sub AgregarInformacionAduaneraP(ByVal NumeroPedimento As String)

        InformacionAduanerap.Add(New ComprobanteConceptoParteInformacionAduanera With {.NumeroPedimento = NumeroPedimento})
        cInformacionAduanerap = InformacionAduanerap.ToArray
    End Sub

    Public Sub AgregarParte(ByVal ClaveProdServ As String, ByVal Cantidad As String, ByVal Descripcion As String, Optional ByVal NoIdentificacion As String = Nothing, Optional ByVal Unidad As String = Nothing, Optional ByVal ValorUnitario As String = Nothing, Optional ByVal ValorUnitarioSpecified As Boolean = False, Optional ByVal Importe As String = Nothing, Optional ByVal ImporteSpecified As Boolean = False)

        ' Each part gets the customs numbers added since the previous part, because that list is
        ' cleared after each part.
        Parte.Add(New ComprobanteConceptoParte With {
                .ClaveProdServ = ClaveProdServ, .Cantidad = Cantidad, .Descripcion = Descripcion, .NoIdentificacion = NoIdentificacion,
                  .Unidad = Unidad, .ValorUnitario = ValorUnitario, .ValorUnitarioSpecified = ValorUnitarioSpecified, .Importe = Importe, .ImporteSpecified = ImporteSpecified, .InformacionAduanera = InformacionAduanerap.ToArray})
        ' Refreshes the snapshot of every part added so far.
        cParte = Parte.ToArray
        InformacionAduanerap.Clear()

    End Sub

    ''' <summary>
    ''' Runs the whole pipeline and returns True only when every step succeeds. Errores explains RFC
    ''' failures, and ErrorE holds any exception raised.
    ''' </summary>
    Public Function CrearFacturaXML(ByRef ZaltafenUser As String, ZaltafenPassword As String, KeyFile As String, Pass As String, CerFile As String, ByRef Errores As String,
                                    Optional Ruta As String = Nothing,
                                    Optional nameXML As String = Nothing,
                                    Optional ByVal RutaCadena As String = "",
                                    Optional ByRef ErrorE As Exception = Nothing) As Boolean

        CrearFacturaXML = False
        Dim cadena As String

        Dim cfdi As Comprobante = CrearXML()

        ' The RFCs listed here skip the remote registration check. Any other issuer RFC must be
        ' found by the service first.
        Select Case cEmisor.Rfc
            Case "EKU9003173C9", "IIA040805DZ4", "IVD920810GU2", "MISC491214B86", "XIQB891116QE4"
            Case Else
                Dim objetoValidarRfc As New [get]
                objetoValidarRfc.reseller_username = ZaltafenUser
                objetoValidarRfc.reseller_username = ZaltafenPassword
                objetoValidarRfc.taxpayer_id = cEmisor.Rfc
                Try
                    System.Net.ServicePointManager.Expect100Continue = True
                    System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                    Dim aux2 As New getResponse
                    Dim Resultado As New RegistrationSOAP
                    ' Asks the registration service for the issuer RFC, using TLS 1.2 with
                    ' Expect100Continue enabled for the call.
                    aux2 = Resultado.get(objetoValidarRfc)
                    ' A reply with no message counts as valid only when it lists exactly one user.
                    ' Zero or several users are reported as "RFC incorrecto".
                    If aux2.getResult.message = Nothing Then
                        If aux2.getResult.users.Length <> 1 Then
                            Errores = "RFC incorrecto"
                            CrearFacturaXML = False
                            Exit Function
                        End If
                    Else
                        ' A message means failure: "Authentication Failed" is passed through as
                        ' is, and any other message becomes "RFC incorrecto".
                        If aux2.getResult.message = "Authentication Failed" Then
                            Errores = "Authentication Failed"
                            CrearFacturaXML = False
                            Exit Function
                        Else
                            Errores = "RFC incorrecto"
                            CrearFacturaXML = False
                            Exit Function
                        End If
                    End If
                Catch ex As Exception
                    ErrorE = ex
                    Errores = ex.Message
                    CrearFacturaXML = False
                    Return False
                End Try

        End Select
        'dependiendo del parámetro se generan las carpetas
        Try
            Dim nameFile As String = ""
            Dim User_Name As String = Environment.UserName

            nameFile = "CFDI"
            ' The default folder is Documents\<issuer RFC>\ under the current user's profile, and
            ' it is created if missing.
            Dim rutaDocumentos As String = "C:\Users\" & User_Name & "\Documents"
            Dim carpeta As String = rutaDocumentos & "\" & cEmisor.Rfc & "\"
            ' A custom Ruta always ends up with a trailing backslash. GetCadenaOriginal relies on
            ' that when it builds its output file path by plain concatenation.
            If Ruta <> "" Then
                If Ruta.Trim.EndsWith("\") Then
                    carpeta = Ruta

                Else
                    carpeta = Ruta & "\"
                End If
            End If
            If nameXML <> "" Then
                ' The name is uppercased before the extension is removed. For example,
                ' "factura.xml" becomes "FACTURA" and is saved as "FACTURA.xml".
                nameFile = nameXML.ToUpper.Replace(".XML", "")
            End If

            My.Computer.FileSystem.CreateDirectory(carpeta)
            Dim fileNameXML As String = Path.Combine(carpeta, nameFile & ".xml")

            ' Any existing file with that name is overwritten.
            If File.Exists(fileNameXML) = True Then File.Delete(fileNameXML)
            Using writer As New XmlTextWriter(fileNameXML, Encoding.UTF8)


                Dim xmlnameSpaces As XmlSerializerNamespaces = New XmlSerializerNamespaces()
                ' Fixes the prefixes cfdi, xsi and divisas so the written XML uses these names,
                ' including for the divisas complement whose own declaration was removed.
                xmlnameSpaces.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
                xmlnameSpaces.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
                xmlnameSpaces.Add("divisas", "http://www.sat.gob.mx/divisas")
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(Comprobante))
                serializer.Serialize(writer, cfdi, xmlnameSpaces)

            End Using

            'convertimos a XDocument 
            Dim xml As XDocument = XDocument.Load(fileNameXML)

            'Calculamos la cadena original
            Dim localPath As String = AppDomain.CurrentDomain.BaseDirectory
            ' A custom RutaCadena is a folder that must contain cadenaoriginal_4_0.xslt. Otherwise
            ' the XSLT subfolder next to the application is used.
            If RutaCadena <> "" Then
                RutaCadena = Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            End If
            If RutaCadena = "" Then
                RutaCadena = Path.Combine(localPath, "XSLT\cadenaoriginal_4_0.xslt")
            End If
            'montamos certificado en el nodo emisor
            AgregaCertificado(CerFile, xml)
            ' Both certificate attributes are set before the original string is computed, so the
            ' XSLT sees their final values.
            AgregaNoCertificado(CerFile, xml)
            ' GetCadenaOriginal also removes empty attributes from xml itself, apart from Sello,
            ' so the saved file lacks them as well.
            cadena = GetCadenaOriginal(xml, RutaCadena, carpeta, nameFile)
            'Firmamos el XML
            SellarXML(KeyFile, Pass, CerFile, xml, cadena)

            'quitar los nodos vacios y no toma encuenta los que tienen un atributo pre definido
            'que no requiere adiciones
            Dim xmlSinVacios As XDocument = XDocument.Parse(xml.ToString())
            ' An element is removed when it has no child elements, no attributes and no text. For
            ' example, an empty <cfdi:Impuestos/> goes, while an element with only attributes
            ' stays.
            Dim elementsToRemove As IEnumerable(Of XElement) = xmlSinVacios.Descendants().Where(Function(d) d.Descendants.Count.Equals(0) And d.Attributes.Count.Equals(0) And d.Value.Equals(""))
            elementsToRemove.Remove()
            ' The cleaned document replaces the file written by the serializer.
            xmlSinVacios.Save(fileNameXML)

            CrearFacturaXML = True
        Catch ex As Exception
            ErrorE = ex
            CrearFacturaXML = False
        End Try
    End Function

    ''' <summary>
    ''' Removes every attribute whose value is empty, except Sello, from the element. With
    ''' includeChilNodes set, it does the same for all of its descendants.
    ''' </summary>
    Private Function RemoveAllemptys(ByVal el As XElement, Optional ByVal includeChilNodes As Boolean = False) As XElement

        Dim att As XAttribute = el.LastAttribute, prevAtt As XAttribute
        Do While att IsNot Nothing
            ' The previous attribute is read before any removal, so the backward walk can continue
            ' after the current attribute is detached.
            prevAtt = att.PreviousAttribute
            If att.Value = "" Then
                ' Sello is kept even when empty so the attribute remains in the document when the
                ' original string is computed and when SellarXML sets it.
                If att.Name <> "Sello" Then
                    att.Remove()
                End If
            End If

            att = prevAtt
        Loop
        If includeChilNodes Then
            ' Descendants already covers every level, so each inner call passes False to avoid
            ' visiting the same nodes again.
            For Each elx As XElement In el.Descendants
                RemoveAllemptys(elx)
            Next
        End If

        Return el
    End Function
    ''' <summary>
    ''' Validates the document against the schemas listed under "CFDv40". It returns False and puts
    ''' all collected messages in Errores when any error or warning is reported.
    ''' </summary>
    Public Function ValidarXML(ByVal xml As XDocument, ByVal Version As VersionCFDI, ByRef Errores As String, Optional ByVal xsdNameSpace As String = "") As Boolean

        Dim valida As Boolean = True
        Dim settings As New XmlReaderSettings

        If String.IsNullOrEmpty(xsdNameSpace) Then
            xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        End If



        Dim localPath As String = AppDomain.CurrentDomain.BaseDirectory
        ' The location string is split into tokens and taken in pairs. Its four tokens give two
        ' schemas: cfd/4 with cfdv40.xsd, and divisas with divisas.xsd. RemoveEmptyEntries drops
        ' the empty token left by the double space.
        Dim xsd() As String = CStr(Schemma("CFDv40")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 0 To xsd.Length - 2 Step 2
            settings.Schemas.Add(xsd(i), xsd(i + 1))
        Next
        settings.ValidationType = ValidationType.Schema
        settings.ValidationFlags = XmlSchemaValidationFlags.ReportValidationWarnings
        ' Validation problems are collected through this handler instead of being thrown, so
        ' reading continues past the first error.
        AddHandler settings.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        ' Cleared on each call so messages from an earlier validation are not reported again.
        TotErrores.Clear()
        Dim tempXML As String = Path.GetTempFileName
        xml.Save(tempXML)
        ' Reading to the end is what makes the validating reader check the whole document.
        Using reader As XmlReader = XmlReader.Create(tempXML, settings)
            Do While reader.Read()
            Loop
        End Using
        File.Delete(tempXML)
        If TotErrores.ToString <> "" Then
            valida = False
            Errores = TotErrores.ToString
        End If

        Return valida
    End Function
    ''' <summary>
    ''' Shared buffer between ValidarXML and its event handler. It holds one message per line.
    ''' </summary>
    Private TotErrores As New StringBuilder
    Private Sub settings_ValidationEventHandler(sender As Object, e As System.Xml.Schema.ValidationEventArgs)
        TotErrores.Append(e.Message & vbNewLine)
    End Sub
    ''' <summary>
    ''' Produces the original string by running the given XSLT over the document root. The result is
    ''' taken as the transform's text output. When ruta is not empty, the string is also saved to a
    ''' text file.
    ''' </summary>
    Public Function GetCadenaOriginal(ByVal XMLstring As XDocument, ByVal fileXSLT As String, ByVal ruta As String, ByVal nameXML As String) As String
        Dim CadenaOriginal As String
        'generamos el archivo temporal XML para carga de trabajo
        Dim ElementoRoot As XElement = XMLstring.Root
        'quitamos nodos y atributos vacios para que no realice la cadena con nada
        RemoveAllemptys(ElementoRoot, True)


        ' Despite its name, fileXSLTfile holds the input XML, and fileXMLtemp receives the
        ' transform output.
        Dim fileXSLTfile As String = System.IO.Path.GetTempFileName
        Dim fileXMLtemp As String = System.IO.Path.GetTempFileName
        ElementoRoot.Save(fileXSLTfile)


        Dim xslt As New System.Xml.Xsl.XslCompiledTransform


        ' The stylesheet is loaded from fileXSLT and applied file to file.
        xslt.Load(fileXSLT)
        xslt.Transform(fileXSLTfile, fileXMLtemp)
        xslt = Nothing
        'obtenemos la cadena Original
        Dim sr As StreamReader
        sr = New StreamReader(fileXMLtemp)
        CadenaOriginal = sr.ReadToEnd
        sr.Close()

        ' CrearFacturaXML always passes its output folder here. For example, ruta "C:\out\" and
        ' name "FACTURA" give C:\out\cadenaPrueba_FACTURA.txt.
        If ruta <> "" Then
            ' The original string is kept beside the XML as "cadenaPrueba_<name>.txt". The
            ' temporary files are deleted in both cases.
            System.IO.File.WriteAllText(ruta & "cadenaPrueba_" & nameXML & ".txt", CadenaOriginal)
            File.Delete(fileXMLtemp)
            File.Delete(fileXSLTfile)
            fileXSLT = Nothing
            fileXMLtemp = Nothing
            fileXSLTfile = Nothing

            xslt = Nothing
            sr.Dispose()
        Else
            File.Delete(fileXMLtemp)
            File.Delete(fileXSLTfile)
        End If

        Return CadenaOriginal

    End Function

    ''' <summary>
    ''' Signs the original string and writes the signature to the root Sello attribute. It must run
    ''' after GetCadenaOriginal, and nothing that the original string covers may change after it.
    ''' </summary>
    Private Sub SellarXML(ByVal KeyFile As String, ByVal Pass As String, ByVal CerFile As String, ByRef XMLstring As XDocument, ByVal Cadena As String)
        Dim archivoByte As Byte() = System.IO.File.ReadAllBytes(KeyFile)

        ' The key file is decrypted with the password by BouncyCastle's PrivateKeyFactory. The
        ' cast that follows requires an RSA key.
        Dim PrivateKey As AsymmetricKeyParameter = PrivateKeyFactory.DecryptKey(Pass.ToCharArray(), archivoByte)

        Dim pPrivateKey As RsaKeyParameters = CType(PrivateKey, RsaKeyParameters)

        ' The signature uses SHA-256 with RSA over the UTF-8 bytes of the original string.
        Dim Signer As ISigner = SignerUtilities.GetSigner("SHA-256withRSA")
        Signer.Init(True, pPrivateKey)
        ' bytes de la cadena original
        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(Cadena)
        Signer.BlockUpdate(bytes, 0, bytes.Length)
        Dim Firma As Byte() = Signer.GenerateSignature()

        ' The raw signature bytes are stored Base64-encoded.
        Dim SelloE As String = Convert.ToBase64String(Firma)
        'agregamos sello al root del XML
        XMLstring.Root.SetAttributeValue("Sello", SelloE)

        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing

    End Sub

    ''' <summary>
    ''' Reads the certificate file and stores its raw DER bytes, Base64-encoded, in the root
    ''' Certificado attribute.
    ''' </summary>
    Public Sub AgregaCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)


        'asignamos valores de archivo CSD a variables
        'trabajamos con el archivo cer para extraer el certificado,numero de serie
        Dim ArchCertif As New System.Security.Cryptography.CspParameters

        ArchCertif.KeyContainerName = CerFile
        Dim RSAKey As New System.Security.Cryptography.RSACryptoServiceProvider(ArchCertif)
        RSAKey.PersistKeyInCsp = False
        RSAKey.Clear()

        Dim Certif As System.Security.Cryptography.X509Certificates.X509Certificate
        ' CreateFromCertFile is Shared, so calling it through the still-unassigned variable is
        ' valid Visual Basic.
        Certif = Certif.CreateFromCertFile(CerFile)
        Dim textoCertificado As String = Certif.ToString(True)
        Debug.WriteLine(textoCertificado)

        Dim vCertificado As Byte()
        Dim SCertificado As String

        ' The whole encoded certificate is stored, not just its public key.
        vCertificado = Certif.GetRawCertData()
        SCertificado = Convert.ToBase64String(vCertificado)

        'agregamos el certificado al root
        XMLstring.Root.SetAttributeValue("Certificado", SCertificado)

    End Sub
    ''' <summary>
    ''' Derives NoCertificado from the certificate's hexadecimal serial number string.
    ''' </summary>
    Public Sub AgregaNoCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)
        'asignamos valores de archivo CSD a variables
        'trabajamos con el archivo cer para extraer el certificado,numero de serie
        Dim Certif As System.Security.Cryptography.X509Certificates.X509Certificate
        Certif = Certif.CreateFromCertFile(CerFile)
        Dim numSerie As String = Certif.GetSerialNumberString()

        'y el numero de serie
        Dim certi As New System.Security.Cryptography.X509Certificates.X509Certificate2(CerFile)
        Dim textoCertificado As String = certi.ToString(True)


        'comparar con número de serie (20)
        Dim noCertificado As String = ""
        ' Takes the characters at indexes 1, 3, ... 39, that is the second character of each
        ' two-character pair. A 40-character serial gives 20 characters, for example
        ' "3330303031..." gives "30001...". A serial shorter than 40 characters makes Substring
        ' throw.
        Dim cont As Integer = 1
        Do
            Dim digito = numSerie.Substring(cont, 1)
            noCertificado = noCertificado & digito
            ' The attribute is rewritten on each pass, so after the loop it holds the full
            ' 20-character value.
            XMLstring.Root.SetAttributeValue("NoCertificado", noCertificado)
            cont = cont + 2
        Loop Until cont > 40
    End Sub


End Class
