' Builds a CFDI 4.0 payment receipt that carries a Pagos 2.0 complement, then checks the issuer,
' signs the receipt and saves it as XML. Callers fill instance state piece by piece: Comprobante,
' AgregarEmisor, AgregarReceptor, AgregarConcepto and the related-CFDI methods set the header
' parts. Tax lines are buffered by AgregarImpuestosDoctoR and AgregarImpuestosPago and taken by
' nodoDoctoRelacionado and nodoPago, so the taxes must be added before the node that uses them.
' CrearFacturaXML runs last: it assembles the receipt, verifies the issuer RFC through a SOAP
' service, serializes to the target file, adds certificate data, derives the original string by
' XSLT, signs it with SHA-256/RSA and saves the result without empty nodes.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.Serialization
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Security
Imports System.Xml.Xsl
Imports System.Text
Imports System.Security.Cryptography
''' <summary>
''' One instance holds one receipt in progress; listaPagos and listaDoctos are never cleared, so
''' reusing an instance carries earlier payments and documents into the next file.
''' </summary>
Public Class ComplementoPagos20

    ''' <summary>
    ''' Shared by Comprobante and CrearXMLPagos, which both work on this same instance, so header
    ''' values set earlier reach the assembled receipt.
    ''' </summary>
    Private cComprobante As New Comprobante
    Private cInformacionGlobal As New ComprobanteInformacionGlobal
    Private cCFDIRelacionados As ComprobanteCfdiRelacionados()
    Private cPagosTotales As New PagosTotales
    Private cCFDIRelacionado As ComprobanteCfdiRelacionadosCfdiRelacionado()
    Private cEmisor As New ComprobanteEmisor
    Private impuestosDR As New PagosPagoDoctoRelacionadoImpuestosDR
    Private cReceptor As New ComprobanteReceptor
    Private cConceptos As ComprobanteConcepto()
    Private cComplemento As New ComprobanteComplemento
    Private total As Decimal = 0
    Private Total1 As Decimal = 0
    Private cSchemma As String
    Private pDocRelacionado As List(Of Xml.XmlElement)
    Private cPagos As New Pagos
    Private firstnode = New PagosPago
    Private doctosRelacionados As PagosPagoDoctoRelacionado()


    Private impRetencionesIP As PagosPagoImpuestosPRetencionP()
    Private impTrasladosIP As PagosPagoImpuestosPTrasladoP()
    Private impuestosP As New PagosPagoImpuestosP

    ''' <summary>
    ''' Payments completed by nodoPago, in call order; crearComplemento copies them into the Pago
    ''' array.
    ''' </summary>
    Private listaPagos As New List(Of PagosPago)
    ''' <summary>
    ''' Related documents from nodoDoctoRelacionado; nodoPago does not clear this list, so
    ''' doctosRelacionados keeps every document added since the instance was created.
    ''' </summary>
    Private listaDoctos As New List(Of PagosPagoDoctoRelacionado)
    ''' <summary>
    ''' Payment-level tax buffers, filled by AgregarImpuestosPago (and shared with
    ''' AgregarRetencionesP/AgregarTrasladosP) and emptied by nodoPago once it has copied them into
    ''' a payment.
    ''' </summary>
    Private RetencionesIP As New List(Of PagosPagoImpuestosPRetencionP)
    Private TrasladosIP As New List(Of PagosPagoImpuestosPTrasladoP)
    Private ImpuestoPI As New PagosPagoImpuestosP
    Private DoctoRelacionado As New List(Of PagosPagoDoctoRelacionado)
    ''' <summary>
    ''' Document-level tax buffers for the next nodoDoctoRelacionado call, which copies what they
    ''' hold and then replaces them with fresh instances.
    ''' </summary>
    Private impTraslados As New List(Of PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR)
    Private impRetenciones As New List(Of PagosPagoDoctoRelacionadoImpuestosDRRetencionDR)
    Private impuestodDR As New PagosPagoDoctoRelacionadoImpuestosDR
    ''' <summary>
    ''' UUIDs waiting to be grouped; AgregarCFDIRelacionados moves them into a group and clears this
    ''' list.
    ''' </summary>
    Private Cfdis As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado)
    Private CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados)


    Public Enum VersionCFDI As Integer
        CFDIv4_0 = 0
    End Enum

    ''' <summary>
    ''' A new table is built on each read; the "CFDv40" entry is a space-separated schemaLocation
    ''' that pairs each namespace with its XSD, for both the CFDI 4.0 root and the Pagos 2.0
    ''' complement.
    ''' </summary>
    ReadOnly Property Schemma() As Hashtable
        Get
            Dim tabla As Hashtable = New Hashtable From {
                {"CFDv40", "http://www.sat.gob.mx/cfd/4" & " " & "http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd" & " " & "http://www.sat.gob.mx/Pagos20" & " " & "http://www.sat.gob.mx/sitio_internet/cfd/Pagos/Pagos20.xsd"}
            }

            Return tabla
        End Get
    End Property
    ''' <summary>
    ''' Completes the shared comprobante from the parts the Agregar methods stored and attaches a
    ''' freshly serialized complement; InformacionGlobal is attached only once
    ''' AgregarInformacionGlobal has set Periodicidad.
    ''' </summary>
    Private Function CrearXMLPagos() As Comprobante
        Dim cInfo As Comprobante = cComprobante
        With cInfo
            If cInformacionGlobal.Periodicidad IsNot Nothing Then
                .InformacionGlobal = cInformacionGlobal
            End If

            ' cCFDIRelacionado is set only by AgregarCFDIRelacionado, so the related-CFDI groups
            ' are attached only if at least one UUID was ever added.
            If cCFDIRelacionado IsNot Nothing Then

                .CfdiRelacionados = cCFDIRelacionados
            End If

            .Emisor = cEmisor
            .Receptor = cReceptor

            .Conceptos = cConceptos
            .Complemento = crearComplemento()

        End With
        Return cInfo

    End Function


    ''' <summary>
    ''' Serializes the Pagos object on its own into a temporary file and reloads it as an
    ''' XmlElement, because Complemento takes the payments as raw XmlElement entries in its Any
    ''' array.
    ''' </summary>
    Private Function crearComplemento() As ComprobanteComplemento

        ':DESCRIPCION ADJUNTAR EN EL COMPOBANTE
        With cPagos
            .Version = "2.0"
            .Totales = cPagosTotales
            ' ToArray copies listaPagos as it is now; payments added after this call need another
            ' build.
            .Pago = listaPagos.ToArray
        End With
        Dim x = My.Computer.FileSystem.GetTempFileName

        Dim xmlSW As XmlTextWriter = New XmlTextWriter(x, Encoding.UTF8)


        Dim xmlnsEspecial As New Serialization.XmlSerializerNamespaces
        xmlnsEspecial.Add("pago20", "http://www.sat.gob.mx/Pagos20")
        Dim Serializador As New XmlSerializer(GetType(Pagos))
        Dim o As XmlDocument = New XmlDocument
        Try
            Serializador.Serialize(xmlSW, cPagos, xmlnsEspecial)
            ' Closed before Load so the writer has flushed the whole document to disk; the second
            ' Close in Finally also covers a failed Serialize.
            xmlSW.Close()
            o.Load(x)
        Finally
            xmlSW.Close()
            ' The temp file is deleted even when serialization or loading throws.
            File.Delete(x)
        End Try

        ' The outer Comprobante serializer declares the pago20 prefix on the root, so removing it
        ' here keeps the embedded element from declaring it a second time.
        o.DocumentElement.RemoveAttribute("xmlns:pago20")
        Dim xElt As XmlElement = o.DocumentElement

        Dim elements(0) As XmlElement
        elements(0) = xElt
        cComplemento.Any = elements.ToArray()

        Return cComplemento

    End Function

    ''' <summary>
    ''' Stores the totals verbatim as strings; nothing here sums the payments, so the caller must
    ''' pass values that match them. Omitted totals stay Nothing.
    ''' </summary>
    Sub AgregarPagosTotal(MontoTotalPago As String, Optional totalRetencionesIVA As String = Nothing, Optional totalRetencionesISR As String = Nothing, Optional totalRetencionesIEPS As String = Nothing,
                          Optional totalTrasladosBaseIVA16 As String = Nothing, Optional totalTrasladosImpuestoIVA16 As String = Nothing, Optional totalTrasladosBaseIVA8 As String = Nothing,
                          Optional totalTrasladosImpuestoIVA8 As String = Nothing, Optional totalTrasladosBaseIVA0 As String = Nothing, Optional totalTrasladosImpuestoIVA0 As String = Nothing,
                          Optional totalTrasladosBaseIVAExento As String = Nothing)
        With cPagosTotales
            .MontoTotalPagos = MontoTotalPago
            .TotalRetencionesIVA = totalRetencionesIVA
            .TotalRetencionesISR = totalRetencionesISR
            .TotalRetencionesIEPS = totalRetencionesIEPS
            .TotalTrasladosBaseIVA16 = totalTrasladosBaseIVA16
            .TotalTrasladosImpuestoIVA16 = totalTrasladosImpuestoIVA16
            .TotalTrasladosBaseIVA8 = totalTrasladosBaseIVA8
            .TotalTrasladosImpuestoIVA8 = totalTrasladosImpuestoIVA8
            .TotalTrasladosBaseIVA0 = totalTrasladosBaseIVA0
            .TotalTrasladosImpuestoIVA0 = totalTrasladosImpuestoIVA0
            .TotalTrasladosBaseIVAExento = totalTrasladosBaseIVAExento
        End With

    End Sub

    ''' <summary>
    ''' Adds at most one retention and one transfer per call to the current payment's buffers. In VB
    ''' string comparison Nothing equals "", so each test skips both; a retention needs ImpuestoP
    ''' and a transfer needs BasePT.
    ''' </summary>
    Sub AgregarImpuestosPago(Optional ImpuestoP As String = Nothing, Optional ImporteP As String = Nothing, Optional BasePT As String = Nothing, Optional ImpuestoPT As String = Nothing, Optional TipoFactorPT As String = Nothing, Optional TasaOCuotaPT As String = Nothing, Optional ImportePT As String = Nothing)

        If ImpuestoP <> "" And ImpuestoP <> Nothing Then
            RetencionesIP.Add(New PagosPagoImpuestosPRetencionP With {
                .ImpuestoP = ImpuestoP,
                .ImporteP = ImporteP
            })
            If RetencionesIP.Count <> 0 Then
                ' The array is rebuilt from the whole list, so it holds every retention added
                ' since the previous payment.
                ImpuestoPI.RetencionesP = RetencionesIP.ToArray()
            End If

        End If


        If BasePT <> "" And BasePT <> Nothing Then
            TrasladosIP.Add(New PagosPagoImpuestosPTrasladoP With {
                .BaseP = BasePT,
                .ImpuestoP = ImpuestoPT,
                .TipoFactorP = TipoFactorPT,
                .TasaOCuotaP = TasaOCuotaPT,
                .ImporteP = ImportePT
            })
            If TrasladosIP.Count <> 0 Then
                ' Rebuilt from the whole list, so it holds every transfer added since the previous
                ' nodoPago.
                ImpuestoPI.TrasladosP = TrasladosIP.ToArray()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the next related document: the retention is added only when BaseDRR is
    ''' non-empty, the transfer only when BaseDRT is, and each array is rebuilt from its full list.
    ''' </summary>
    Sub AgregarImpuestosDoctoR(Optional BaseDRR As String = Nothing, Optional ImpuestoDRR As String = Nothing, Optional TipoFactorDRR As String = Nothing, Optional TasaOCuotaDRR As String = Nothing, Optional ImporteDRR As String = Nothing,
                               Optional BaseDRT As String = Nothing, Optional ImpuestoDRT As String = Nothing, Optional TipoFactorDRT As String = Nothing, Optional TasaOCuotaDRT As String = Nothing, Optional ImporteDRT As String = Nothing)

        If BaseDRR <> "" And BaseDRR <> Nothing Then
            impRetenciones.Add(New PagosPagoDoctoRelacionadoImpuestosDRRetencionDR With {
                .BaseDR = BaseDRR,
                .ImpuestoDR = ImpuestoDRR,
                .TipoFactorDR = TipoFactorDRR,
                .TasaOCuotaDR = TasaOCuotaDRR,
                .ImporteDR = ImporteDRR
            })
            If impRetenciones.Count <> 0 Then
                impuestodDR.RetencionesDR = impRetenciones.ToArray()
            End If
        End If

        If BaseDRT <> "" And BaseDRT <> Nothing Then
            impTraslados.Add(New PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR With {
                .BaseDR = BaseDRT,
                .ImpuestoDR = ImpuestoDRT,
                .TipoFactorDR = TipoFactorDRT,
                .TasaOCuotaDR = TasaOCuotaDRT,
                .ImporteDR = ImporteDRT
            })
            If impTraslados.Count <> 0 Then
                impuestodDR.TrasladosDR = impTraslados.ToArray()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Agrega un documento relacionado al pago, con los impuestos reunidos para él en
    ''' AgregarImpuestosDoctoR (los traslados si Traslados, las retenciones si Retenciones), y deja
    ''' esas listas vacías para el documento siguiente.
    ''' </summary>
    Sub nodoDoctoRelacionado(IdDocumento As String, MonedaDR As String, NumParcialidad As String, ImpSaldoAnt As String,
                             ImpPagado As String, ImpSaldoInsoluto As String, ObjetoImpDR As String,
                             Optional Serie As String = Nothing, Optional Folio As String = Nothing, Optional EquivalenciaDR As String = Nothing,
                             Optional Traslados As Boolean = False, Optional Retenciones As Boolean = False)
        Dim docto As New PagosPagoDoctoRelacionado With {
            .IdDocumento = IdDocumento, .MonedaDR = MonedaDR, .NumParcialidad = NumParcialidad, .ImpSaldoAnt = ImpSaldoAnt,
            .ImpPagado = ImpPagado, .ImpSaldoInsoluto = ImpSaldoInsoluto, .ObjetoImpDR = ObjetoImpDR,
            .Serie = Serie, .Folio = Folio, .EquivalenciaDR = EquivalenciaDR}
        ' If a flag is set but nothing of that kind was added since the last document, that array
        ' stays Nothing.
        If Retenciones Or Traslados Then
            docto.ImpuestosDR = New PagosPagoDoctoRelacionadoImpuestosDR
            If Retenciones Then docto.ImpuestosDR.RetencionesDR = impuestodDR.RetencionesDR
            If Traslados Then docto.ImpuestosDR.TrasladosDR = impuestodDR.TrasladosDR
        End If
        listaDoctos.Add(docto)
        ' ToArray gives a new array, so later additions to listaDoctos do not change the array a
        ' previous payment already took.
        doctosRelacionados = listaDoctos.ToArray()
        ' Resetting all three makes the next document start with no taxes; the arrays docto
        ' already holds are separate copies and stay intact.
        impRetenciones = New List(Of PagosPagoDoctoRelacionadoImpuestosDRRetencionDR)
        impTraslados = New List(Of PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR)
        impuestodDR = New PagosPagoDoctoRelacionadoImpuestosDR
    End Sub

    ''' <summary>
    ''' Arma el pago con los documentos relacionados agregados y los impuestos del pago
    ''' (AgregarImpuestosPago): los traslados si Traslados, las retenciones si Retenciones, y deja
    ''' esos impuestos vacíos para el pago siguiente.
    ''' </summary>
    Sub nodoPago(FechaPago As String, FormaDePagoP As String, MonedaP As String, Monto As String, Optional TipoCambioP As String = Nothing,
                 Optional NumOperacion As String = Nothing, Optional RfcEmisorCtaOrd As String = Nothing, Optional NomBancoOrdExt As String = Nothing,
                 Optional CtaOrdenante As String = Nothing, Optional RfcEmisorCtaBen As String = Nothing, Optional CtaBeneficiario As String = Nothing,
                 Optional TipoCadPago As String = Nothing, Optional CertPago As Byte() = Nothing, Optional CadPago As String = Nothing,
                 Optional SelloPago As Byte() = Nothing, Optional Traslados As Boolean = False, Optional Retenciones As Boolean = False)
        ' DoctoRelacionado is Nothing when nodoDoctoRelacionado was never called.
        Dim pago As New PagosPago With {
            .FechaPago = FechaPago, .FormaDePagoP = FormaDePagoP, .MonedaP = MonedaP, .Monto = Monto, .TipoCambioP = TipoCambioP,
            .NumOperacion = NumOperacion, .RfcEmisorCtaOrd = RfcEmisorCtaOrd, .NomBancoOrdExt = NomBancoOrdExt,
            .CtaOrdenante = CtaOrdenante, .RfcEmisorCtaBen = RfcEmisorCtaBen, .CtaBeneficiario = CtaBeneficiario,
            .TipoCadPago = TipoCadPago, .CertPago = CertPago, .CadPago = CadPago, .SelloPago = SelloPago,
            .DoctoRelacionado = doctosRelacionados}
        If Retenciones Or Traslados Then
            pago.ImpuestosP = New PagosPagoImpuestosP
            If Retenciones Then pago.ImpuestosP.RetencionesP = ImpuestoPI.RetencionesP
            If Traslados Then pago.ImpuestosP.TrasladosP = ImpuestoPI.TrasladosP
        End If
        listaPagos.Add(pago)
        firstnode = pago
        ' Clear is safe for the payment just added because RetencionesP and TrasladosP were filled
        ' from ToArray copies, not from these lists.
        RetencionesIP.Clear()
        TrasladosIP.Clear()
        ImpuestoPI = New PagosPagoImpuestosP
    End Sub

    ''' <summary>
    ''' Shares RetencionesIP with AgregarImpuestosPago; impRetencionesIP is refreshed from it here,
    ''' while ImpuestoPI.RetencionesP, which nodoPago reads, is rebuilt only by
    ''' AgregarImpuestosPago.
    ''' </summary>
    Sub AgregarRetencionesP(ImpuestoP As String, ImporteP As String)
        ' A Nothing ImporteP skips the add, but the array is still refreshed from the list.
        If ImporteP IsNot Nothing Then
            RetencionesIP.Add(New PagosPagoImpuestosPRetencionP With {
                .ImpuestoP = ImpuestoP,
                .ImporteP = ImporteP
           })
        End If
        impRetencionesIP = RetencionesIP.ToArray
    End Sub

    ''' <summary>
    ''' Adds a transfer only when BaseP is non-empty (Nothing and "" alike); the list is shared with
    ''' AgregarImpuestosPago and cleared by nodoPago.
    ''' </summary>
    Sub AgregarTrasladosP(BaseP As String, ImpuestoP As String, TipoFactorP As String, Optional TasaOCuotaP As String = Nothing, Optional TasaOCuotaPSpecified As Boolean = False, Optional ImporteP As String = Nothing, Optional ImportePSpecified As Boolean = False)

        If BaseP <> Nothing Then
            TrasladosIP.Add(New PagosPagoImpuestosPTrasladoP With {
                .BaseP = BaseP,
                .ImpuestoP = ImpuestoP,
                .TipoFactorP = TipoFactorP,
                .TasaOCuotaP = TasaOCuotaP,
                .ImporteP = ImporteP
            })
        End If

        impTrasladosIP = TrasladosIP.ToArray
    End Sub
    ''' <summary>
    ''' Fixed header values for a payment-type ("P") receipt with zero amounts; only Fecha,
    ''' LugarDeExpedicion, Serie, Folio and Confirmacion come from the caller. Sello, NoCertificado
    ''' and Certificado start empty and are filled during CrearFacturaXML.
    ''' </summary>
    Sub Comprobante(Fecha As Date, LugarDeExpedicion As String, Optional Serie As String = Nothing, Optional Folio As String = Nothing, Optional Confirmacion As String = Nothing)

        Dim cInfo As Comprobante = cComprobante
        With cInfo
            .Version = "4.0"
            .SchemaLocalization = Schemma("CFDv40")
            .LugarExpedicion = LugarDeExpedicion
            .Serie = Serie
            .Folio = Folio
            .Fecha = Fecha
            .Sello = ""
            .NoCertificado = ""
            .Certificado = ""
            .SubTotal = "0"
            .Moneda = "XXX"
            .Total = "0"
            .TipoDeComprobante = "P"
            .Exportacion = "01"
            .Confirmacion = Confirmacion
        End With

    End Sub

    ''' <summary>
    ''' Periodicidad must be non-Nothing, or CrearXMLPagos leaves this node out.
    ''' </summary>
    Sub AgregarInformacionGlobal(Periodicidad As String, Meses As String, Año As String)

        With cInformacionGlobal
            .Periodicidad = Periodicidad
            .Meses = Meses
            .Año = Año
        End With

    End Sub

    Sub AgregarCFDIRelacionado(Optional UUID As String = Nothing)

        ' UUIDs accumulate until the next AgregarCFDIRelacionados call, which clears Cfdis.
        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado With {
                  .UUID = UUID
              })
        cCFDIRelacionado = Cfdis.ToArray()

    End Sub

    Sub AgregarCFDIRelacionados(TipoRelacion As String)
        ' Each group takes every UUID added since the previous group, so add the group's UUIDs with
        ' AgregarCFDIRelacionado before calling this.
        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados With {
            .TipoRelacion = TipoRelacion,
            .CfdiRelacionado = Cfdis.ToArray
        })
        Cfdis.Clear()
        cCFDIRelacionados = CFDIRelacionados.ToArray

    End Sub

    Sub AgregarEmisor(Rfc As String, RegimenFiscal As String, Nombre As String, Optional FacAtrAdquirente As String = Nothing)

        With cEmisor
            .Rfc = Rfc
            .Nombre = Nombre
            .RegimenFiscal = RegimenFiscal
            .FacAtrAdquirente = FacAtrAdquirente
        End With
    End Sub

    Sub AgregarReceptor(Rfc As String, UsoCFDI As String, Nombre As String, DomicilioFiscalReceptor As String, RegimenFiscalReceptor As String, Optional ResidenciaFiscal As String = Nothing, Optional NumRegIdTrib As String = Nothing)

        With cReceptor
            .Rfc = Rfc
            .UsoCFDI = UsoCFDI
            .Nombre = Nombre
            .DomicilioFiscalReceptor = DomicilioFiscalReceptor
            ' XmlSerializer writes ResidenciaFiscal only when ResidenciaFiscalSpecified is True,
            ' so an omitted argument leaves the attribute out.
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
    ''' Each call replaces the concept array with one fixed concept (quantity 1, zero amounts), so
    ''' only the last ObjetoImp counts.
    ''' </summary>
    Sub AgregarConcepto(ObjetoImp As String)
        Dim lConceptos As New List(Of ComprobanteConcepto)
        lConceptos.Add(New ComprobanteConcepto With {
            .ClaveProdServ = "84111506",
            .Cantidad = "1",
            .ClaveUnidad = "ACT", 'Clave
            .Descripcion = "Pago",
            .ValorUnitario = "0",
            .Importe = "0",
            .ObjetoImp = ObjetoImp
        })

        cConceptos = lConceptos.ToArray()

    End Sub

    ''' <summary>
    ''' Returns True only after the signed XML is saved. Tax ID rejections set Errores, while
    ''' exceptions raised during the tax ID check, building or signing set ErrorE.
    ''' </summary>
    Function CrearFacturaXML(ZaltafenUser As String, ZaltafenPass As String, KeyFile As String, Pass As String, CerFile As String, ByRef Errores As String,
                             Optional Ruta As String = Nothing, Optional nameXML As String = Nothing, Optional RutaCadena As String = "", Optional ByRef ErrorE As Exception = Nothing) As Boolean


        Dim blnRFC As Boolean = False
        ' Assembled before the RFC check, so the shared comprobante already has its complement
        ' even when the check then fails.
        Dim cInfo As Comprobante = CrearXMLPagos()

        'Consultar estatus RFC emisor****************************
        Dim lstrRFC As String = cEmisor.Rfc

        Select Case lstrRFC

            ' These issuer RFCs skip the remote lookup and go straight to building the file.
            Case "EKU9003173C9", "IIA040805DZ4", "IVD920810GU2", "MISC491214B86", "XIQB891116QE4"

            Case Else
                ' Any other RFC must be confirmed by the SOAP registration service with the
                ' reseller credentials.
                Dim oConsultaRFC As New VerificarRFC.get
                oConsultaRFC.reseller_username = ZaltafenUser
                oConsultaRFC.reseller_password = ZaltafenPass
                oConsultaRFC.taxpayer_id = lstrRFC

                Try
                    'Habilita protocolo TSL 1.2
                    ServicePointManager.Expect100Continue = True
                    ServicePointManager.SecurityProtocol = DirectCast(3072, SecurityProtocolType)
                    'Llamada a servicio
                    Dim oRespuestaRFC As New VerificarRFC.getResponse
                    Dim oServicioRFC As New VerificarRFC.RegistrationSOAP
                    oRespuestaRFC = oServicioRFC.get(oConsultaRFC)
                    'Validacion de respuesta del WS
                    If oRespuestaRFC.getResult.message = Nothing Then
                        If oRespuestaRFC.getResult.users.Length <> 1 Then
                            'NO se ha encontrado el RFC en la base de datos de ZALTAFEN
                            Errores = "RFC incorrecto"
                            Return False
                        End If
                    Else
                        If oRespuestaRFC.getResult.message = "Authentication Failed" Then
                            'Error en credenciales de acceso al WS
                            Errores = "Authentication Failed"
                            Return False
                        Else
                            'NO se ha encontrado el RFC en la base de datos de ZALTAFEN
                            Errores = "RFC incorrecto"
                            Return False
                        End If
                    End If
                Catch ex As Exception
                    ErrorE = ex
                    Return False
                End Try
        End Select

        Try

            Dim usr = Environment.UserName
            Dim nameFile As String = "CFDI"
            ' Default folder: the current user's Documents under C:\Users, plus a subfolder named
            ' after the issuer RFC.
            Dim RutaLocal As String = "C:\Users\" & usr & "\Documents"
            Dim RutaFolder As String = RutaLocal & "\" & lstrRFC & "\"

            ' Nothing counts as "" here, so an omitted Ruta falls back to Documents\<issuer RFC>\.
            ' A trailing separator is added when it is missing.
            If Ruta <> "" Then
                If Ruta.Trim.EndsWith(Path.DirectorySeparatorChar) Then
                    RutaFolder = Ruta
                Else
                    RutaFolder = Ruta & Path.DirectorySeparatorChar
                End If
            End If

            If nameXML <> "" Then
                ' For example, "pago1.xml" becomes "PAGO1" and is saved as "PAGO1.xml"; the name
                ' is uppercased even without an extension, and every ".XML" occurrence is removed.
                nameFile = nameXML.ToUpper.Replace(".XML", "")
            End If

            ' CreateDirectory also creates missing parent folders and does nothing if the folder
            ' already exists.
            My.Computer.FileSystem.CreateDirectory(RutaFolder)
            Dim pathXML As String = Path.Combine(RutaFolder, nameFile & ".xml")

            'Si el archivo existe, se borrar
            If File.Exists(pathXML) Then
                File.Delete(pathXML)
            End If
            Dim xmlSW As XmlTextWriter = New XmlTextWriter(pathXML, Encoding.UTF8)

            Dim xmlnsEspecial As New Serialization.XmlSerializerNamespaces
            xmlnsEspecial.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
            xmlnsEspecial.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            xmlnsEspecial.Add("pago20", "http://www.sat.gob.mx/Pagos20")
            Dim Serializador As New XmlSerializer(GetType(Comprobante))
            Try
                Serializador.Serialize(xmlSW, cInfo, xmlnsEspecial)
            Finally
                xmlSW.Close()
            End Try


            ' Load the passed XML file into the document.
            Dim xmlSellado As XDocument = XDocument.Parse(File.ReadAllText(pathXML))
            Dim dir As String = System.AppDomain.CurrentDomain.BaseDirectory
            ' A given RutaCadena is treated as a folder and the stylesheet name is appended;
            ' otherwise the stylesheet is read from the XSLT subfolder of the application's base
            ' directory.
            If RutaCadena <> "" Then
                RutaCadena = Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            End If
            If RutaCadena = "" Then
                RutaCadena = Path.Combine(dir, "XSLT\cadenaoriginal_4_0.xslt")
            End If

            ' Order matters: Certificado and NoCertificado must be on the root before the original
            ' string is built, since that XSLT output is what gets signed, and Sello is set only
            ' by the signing step.
            AgregaCertificado(CerFile, xmlSellado)
            AgregaNoCertificado(CerFile, xmlSellado)
            ' GetCadenaOriginal strips empty attributes from xmlSellado's root in place, and
            ' because RutaFolder is never empty it also writes a text copy of the string next to
            ' the XML.
            Dim CadenaOriginal As String = GetCadenaOriginal(xmlSellado, RutaCadena, RutaFolder, nameFile)
            SellarXML(KeyFile, Pass, CerFile, xmlSellado, CadenaOriginal)

            'Elimina Nodos Vacios
            Dim xmlDoc As XDocument = XDocument.Parse(xmlSellado.ToString())
            ' A node is removed only when it has no descendants, no attributes and no text, so an
            ' element that keeps any attribute stays.
            Dim nodosVacios = From node In xmlDoc.Descendants()
                              Where node.Descendants.Count.Equals(0) And node.Attributes.Count.Equals(0) And node.Value.Equals("")
                              Select node
            nodosVacios.Remove()
            'Guarda el documento
            xmlDoc.Save(pathXML)
            Return True

        Catch ex As Exception
            ErrorE = ex
            Return False
        End Try

    End Function

#Region "Funciones Genericas"

    ''' <summary>
    ''' Writes the certificate's raw DER bytes, Base64-encoded, into the root's Certificado
    ''' attribute.
    ''' </summary>
    Sub AgregaCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)
        'Agrebar certificado
        Dim cspParams As CspParameters = New CspParameters()
        cspParams.KeyContainerName = CerFile
        Dim rsaProvider As RSACryptoServiceProvider = New RSACryptoServiceProvider(cspParams)
        rsaProvider.PersistKeyInCsp = False
        rsaProvider.Clear()
        Dim certificate As X509Certificate = X509Certificate.CreateFromCertFile(CerFile)
        Dim strCertificateData As String = certificate.[ToString](True)
        Debug.WriteLine(strCertificateData)
        Dim bytes() As Byte = certificate.GetRawCertData()
        Dim base64 As String = Convert.ToBase64String(bytes)
        XMLstring.Root.SetAttributeValue("Certificado", base64)
    End Sub


    Sub AgregaNoCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)
        'Agrebar certificado
        Dim certificate As X509Certificate = X509Certificate.CreateFromCertFile(CerFile)
        Dim serial As String = certificate.GetSerialNumberString()
        Dim cert As New X509Certificate2(CerFile)
        Dim textoCertificado As String = cert.ToString(True)
        'Lee el numero de certificado
        Dim nocer As String = ""
        ' NoCertificado takes the characters at positions 1, 3, ..., 39 of the serial number
        ' string, 20 in all; a string shorter than 40 characters makes Substring throw. The
        ' attribute is rewritten on each pass, so only the final 20-character value remains.
        For i = 1 To 40 Step 2
            Dim num As String = serial.Substring(i, 1)
            nocer += num
            XMLstring.Root.SetAttributeValue("NoCertificado", nocer)
        Next
    End Sub


    ''' <summary>
    ''' Strips empty attributes (except Sello) from the root and its descendants, saves the root to
    ''' a temp file, transforms it with the given XSLT into a second temp file and reads that back.
    ''' Both temp files are deleted on either branch.
    ''' </summary>
    Function GetCadenaOriginal(ByVal XMLstring As XDocument, fileXSLT As String, ruta As String, nameXML As String) As String

        Dim xmlDocumento As XElement = XMLstring.Root()
        RemoveAllemptys(xmlDocumento, True)
        Dim CadenaOriginal As String = ""
        'Crear archivo temporal
        Dim FileXML As String = Path.GetTempFileName()
        Dim FileOriginal As String = Path.GetTempFileName()
        xmlDocumento.Save(FileXML)
        'Para procesar un archivo XML y convertirlo en CADENA 
        Dim myXslTrans As New Xml.Xsl.XslCompiledTransform()
        myXslTrans.Load(New XmlTextReader(File.OpenRead(fileXSLT)))
        myXslTrans.Transform(FileXML, FileOriginal)
        myXslTrans = Nothing
        'Leer de archivo totxt a string
        Dim objReader As New StreamReader(FileOriginal)
        CadenaOriginal = objReader.ReadToEnd
        objReader.Close()
        ' A non-empty ruta also saves a copy as cadenaPrueba_<name>.txt; ruta must end with a
        ' separator because it is concatenated, not combined.
        If ruta <> "" Then
            File.WriteAllText(ruta & "cadenaPrueba_" & nameXML & ".txt", CadenaOriginal)
            File.Delete(FileOriginal)
            File.Delete(FileXML)
            fileXSLT = Nothing
            FileOriginal = Nothing
            FileXML = Nothing
            myXslTrans = Nothing
            objReader.Dispose()
        Else
            File.Delete(FileOriginal)
            File.Delete(FileXML)
        End If
        Return CadenaOriginal
    End Function


    ''' <summary>
    ''' Decrypts the password-protected private key file with BouncyCastle, signs the UTF-8 bytes of
    ''' the original string with SHA-256 and RSA, and stores the Base64 signature in Sello. A wrong
    ''' password fails in DecryptKey and a non-RSA key fails at the cast; either exception reaches
    ''' CrearFacturaXML's Catch as ErrorE.
    ''' </summary>
    Private Sub SellarXML(ByVal KeyFile As String, Pass As String, ByVal CerFile As String, ByRef XMLstring As XDocument, ByVal Cadena As String)

        Dim bytes = File.ReadAllBytes(KeyFile)
        Dim pk As AsymmetricKeyParameter = PrivateKeyFactory.DecryptKey(Pass.ToCharArray(), bytes)
        Dim KeyPair = CType(pk, RsaKeyParameters)


        Dim Sign = Org.BouncyCastle.Security.SignerUtilities.GetSigner("SHA-256withRSA")
        Sign.Init(True, KeyPair)

        Dim Original = System.Text.UTF8Encoding.UTF8.GetBytes(Cadena)
        Sign.BlockUpdate(Original, 0, Original.Length)

        Dim Signature = Sign.GenerateSignature()
        Dim codBase64 = Convert.ToBase64String(Signature)

        'Respuesta           
        XMLstring.Root.SetAttributeValue("Sello", codBase64)
        'Limpiando

        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing
    End Sub

    ''' <summary>
    ''' Walks the attributes from last to first and reads PreviousAttribute before any Remove, so
    ''' the walk survives deletion. Empty attributes are dropped except Sello, which Comprobante
    ''' sets to "". With includeChilNodes, each descendant is handled with the flag off, since
    ''' Descendants already reaches every level. The same element is returned.
    ''' </summary>
    Private Function RemoveAllemptys(el As Xml.Linq.XElement, Optional includeChilNodes As Boolean = False) As Xml.Linq.XElement
        Dim attr = el.LastAttribute()
        While (Not attr Is Nothing)
            Dim previous = attr.PreviousAttribute()

            If attr.Value = "" Then
                If attr.Name <> "Sello" Then attr.Remove()
            End If
            attr = previous
        End While
        If (includeChilNodes) Then
            For Each subEl As XElement In el.Descendants()
                RemoveAllemptys(subEl, False)
            Next
        End If
        Return el
    End Function


#End Region

End Class
