' Builds a CFDI 4.0 invoice with an iedu concept complement, then writes it to disk signed.
' Callers set the header, issuer, receiver, related CFDIs, tax lines, parts and complement through
' separate calls, and each call stores its data in instance fields and lists. CrearFacturaXML then
' builds the Comprobante with CrearXML and may check the issuer RFC through a SOAP service. Next
' it serializes the invoice to a file, stamps the certificate and its number, derives the original
' chain with an XSLT, signs that chain with SHA-256/RSA, strips empty elements and saves the
' result. ValidarXML separately checks a document against the schema pairs held in Schemma. Only
' Cfdis, InformacionAduanerap and TotErrores are ever cleared, so the other lists keep growing for
' the life of the instance.
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Xml.Schema
Imports System.IO
Imports System.Net
Imports System.Text
Imports CFDI4_VB.VerificarRFC
Imports System.Xml.XPath
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Security



Public Class ComplementoIEducativas

#Region "Propiedades"

    ''' <summary>
    ''' Has a single member. ValidarXML takes it as its version argument.
    ''' </summary>
    Public Enum VersionCFDI
        CFDIv4_0
    End Enum

    Dim cComprobante As New Comprobante
    Dim cInformacionGlobal As New ComprobanteInformacionGlobal
    ''' <summary>
    ''' Each array field below is a ToArray snapshot of a matching list. It reflects the list only
    ''' as of the last Add call that refreshed it.
    ''' </summary>
    Dim cCFDIRelacionados() As ComprobanteCfdiRelacionados
    Dim cCFDIRelacionado() As ComprobanteCfdiRelacionadosCfdiRelacionado
    Dim cEmisor As New ComprobanteEmisor
    Dim cReceptor As New ComprobanteReceptor
    Dim cConceptos() As ComprobanteConcepto
    Dim cComplementoConcepto As New ComprobanteConceptoComplementoConcepto
    Dim cInformacionAduanera() As ComprobanteConceptoInformacionAduanera
    Dim cInformacionAduanerap() As ComprobanteConceptoParteInformacionAduanera
    Dim cCuentaPredial() As ComprobanteConceptoCuentaPredial
    Dim cImpuestos As New ComprobanteImpuestos
    Dim Traslados() As ComprobanteImpuestosTraslado
    Dim Retenciones() As ComprobanteImpuestosRetencion
    Dim cParte() As ComprobanteConceptoParte


    ''' <summary>
    ''' CrearXML copies Traslados and Retenciones into the tax node only when these are non-zero.
    ''' They start at zero.
    ''' </summary>
    Dim total As Decimal = 0
    Dim Total1 As Decimal = 0

    Dim cSchemma As String
    Dim cComplemento As New ComprobanteComplemento
    ''' <summary>
    ''' Set by AgregarComplementoConceptoIEdu and serialized by crearComplemtoConcepto. A later call
    ''' replaces it, so one complement is held at a time.
    ''' </summary>
    Dim cIEdu As instEducativas

#End Region


#Region "Propiedades"

    ''' <summary>
    ''' Tras/Ret feed impuestosNivelComprobante, and TrasladosI/RetencionesI feed
    ''' AgregarTraslados/AgregarRetenciones. Both paths overwrite Me.Traslados and Me.Retenciones,
    ''' so whichever runs last decides those arrays.
    ''' </summary>
    Dim Tras As New List(Of ComprobanteImpuestosTraslado)
    Dim Ret As New List(Of ComprobanteImpuestosRetencion)
    Dim Cfdis As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado)
    Dim CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados)
    Dim Conceptos As New List(Of ComprobanteConcepto)
    ''' <summary>
    ''' Concept-level transfers and retentions gathered by AgregarImpuestosConcepto into
    ''' cImpuestosC. They are never cleared, so every call adds to the same set.
    ''' </summary>
    Dim cTraslado As New List(Of ComprobanteConceptoImpuestosTraslado)
    Dim cRetencion As New List(Of ComprobanteConceptoImpuestosRetencion)
    Dim cImpuestosC As New ComprobanteConceptoImpuestos
    Dim RetencionesI As New List(Of ComprobanteImpuestosRetencion)
    Dim TrasladosI As New List(Of ComprobanteImpuestosTraslado)
    Dim InformacionAduanera As New List(Of ComprobanteConceptoInformacionAduanera)
    Dim CuentaPredial As New List(Of ComprobanteConceptoCuentaPredial)
    ''' <summary>
    ''' Customs entries waiting for the next AgregarParte, which copies them into that part and then
    ''' empties this list.
    ''' </summary>
    Dim InformacionAduanerap As New List(Of ComprobanteConceptoParteInformacionAduanera)
    Dim Parte As New List(Of ComprobanteConceptoParte)
    ''' <summary>
    ''' Collects schema validation messages during ValidarXML. Any text left here makes that call
    ''' return False.
    ''' </summary>
    Dim TotErrores As New StringBuilder

#End Region


    ''' <summary>
    ''' Sets invoice-level taxes from strings. Each call appends at most one retention and one
    ''' transfer, and the totals are stored exactly as passed, not computed. In VB a Nothing string
    ''' equals "", so an omitted importe skips its line. Calling twice with TrasImporte "16.00" and
    ''' then "8.00" leaves two transfers in Me.Traslados.
    ''' </summary>
    Public Sub impuestosNivelComprobante( _
            Optional ByVal TotalImpuestosRetenidos As String = Nothing, _
            Optional ByVal TotalImpuestosTrasladados As String = Nothing, _
            Optional ByVal RetImpuesto As String = Nothing, _
            Optional ByVal RetImporte As String = Nothing, _
            Optional ByVal TrasImpuesto As String = Nothing, _
            Optional ByVal TrasTipoFactor As String = Nothing, _
            Optional ByVal TrasTasaOCuota As String = Nothing, _
            Optional ByVal TrasTasaOCuotaSpecified As Boolean = False, _
            Optional ByVal TrasImporte As String = Nothing, _
            Optional ByVal TrasImporteSpecified As Boolean = False, _
            Optional ByVal TrasBase As String = Nothing)


        ' Retenciones
        If (RetImporte <> "") Then
            ' CDec throws on text that is not a number, so a bad importe stops the call before
            ' anything is stored.
            Ret.Add(New ComprobanteImpuestosRetencion With _
                    {.Importe = CDec(RetImporte), .Impuesto = RetImpuesto})
            ' The array is rebuilt from the whole list, so earlier retentions from this method
            ' stay included.
            Me.Retenciones = Ret.ToArray

        End If

        ' Traslados
        If (TrasImporte <> "") Then
            Tras.Add(New ComprobanteImpuestosTraslado With _
                         {.Base = TrasBase, _
                          .Importe = CDec(TrasImporte), _
                          .Impuesto = TrasImpuesto, _
                          .TasaOCuota = TrasTasaOCuota, _
                          .TipoFactor = TrasTipoFactor})
            Me.Traslados = Tras.ToArray
        End If

        ' Cabecera
        With Me.cImpuestos
            ' The Specified flag makes the serializer write the total. Without it the value would
            ' be left out of the XML.
            If (TotalImpuestosRetenidos IsNot Nothing) Then
                .TotalImpuestosRetenidosSpecified = True
                .TotalImpuestosRetenidos = TotalImpuestosRetenidos

            End If
            If (TotalImpuestosTrasladados IsNot Nothing) Then
                .TotalImpuestosTrasladadosSpecified = True
                .TotalImpuestosTrasladados = TotalImpuestosTrasladados
            End If
            ' Retentions are copied only when RetImporte was supplied in this call. Transfers are
            ' copied whenever any exist, including ones from earlier calls.
            If (Me.Retenciones IsNot Nothing) And (RetImporte IsNot Nothing) Then .Retenciones = Me.Retenciones
            If (Me.Traslados IsNot Nothing) Then .Traslados = Me.Traslados

        End With

    End Sub

    ''' <summary>
    ''' Serializes cIEdu to a temporary file under the iedu prefix and reloads it as an XmlDocument.
    ''' It then returns the root element as the single Any entry of the concept complement. The
    ''' complement must be set first with AgregarComplementoConceptoIEdu.
    ''' </summary>
    Private Function crearComplemtoConcepto() As ComprobanteConceptoComplementoConcepto

        '' ******************************************************
        '' CREAR COMPLEMENTO ***************************************
        '' ******************************************************

        With Me.cIEdu

            Dim strFichero As String = My.Computer.FileSystem.GetTempFileName
            Dim oXtr As XmlTextWriter = New XmlTextWriter(strFichero, Text.Encoding.UTF8)

            ' Espacio de Nombre
            Dim ns2 As New XmlSerializerNamespaces
            ns2.Add("iedu", "http://www.sat.gob.mx/iedu")

            ' Serializar
            Dim xmls As New XmlSerializer(GetType(instEducativas))
            ' The Finally closes the writer, which flushes the file before doc.Load reads it, even
            ' when Serialize throws.
            Try
                xmls.Serialize(oXtr, cIEdu, ns2)
            Finally
                oXtr.Close()
            End Try

            ' Quitar NameSpace
            Dim doc As New XmlDocument()
            doc.Load(strFichero)
            ' The temporary file can go once loaded, because the document now lives in memory.
            File.Delete(strFichero)
            ' Only the prefix declaration is removed; the element keeps its namespace.
            ' CrearFacturaXML declares the iedu prefix on the invoice root.
            doc.DocumentElement.RemoveAttribute("xmlns:iedu")

            ' Dar Formato Correcto Lista
            Dim List(0) As XmlElement
            Dim root = doc.DocumentElement
            List(0) = root
            Me.cComplementoConcepto.Any = List.ToArray

        End With

        Return Me.cComplementoConcepto

    End Function


    ''' <summary>
    ''' Replaces any earlier complement with a new one whose version is fixed at "1.0". An omitted
    ''' nivelEducativo becomes the enum's zero value, not an empty attribute.
    ''' </summary>
    Public Sub AgregarComplementoConceptoIEdu(Optional ByVal nombreAlumno As String = Nothing, _
                                        Optional ByVal CURP As String = Nothing, _
                                        Optional ByVal nivelEducativo As instEducativasNivelEducativo = Nothing, _
                                        Optional ByVal autRVOE As String = Nothing, _
                                        Optional ByVal rfcPago As String = Nothing)
        '   Comprobante.Conceptos.Concepto.ComplementoConcepto.instEducativas

        Dim cieducativas As New instEducativas

        With cieducativas

            .version = "1.0"
            .nombreAlumno = nombreAlumno
            .CURP = CURP
            .nivelEducativo = nivelEducativo
            .autRVOE = autRVOE
            .rfcPago = rfcPago

        End With

        Me.cIEdu = cieducativas

    End Sub

    ''' <summary>
    ''' Builds a new Hashtable on every read. Its one key, CFDv40, maps to whitespace-separated
    ''' namespace/location pairs. Comprobante stores that text as the schema location, and
    ''' ValidarXML splits it: four tokens give the pairs (0,1) and (2,3).
    ''' </summary>
    Public ReadOnly Property Schemma As Hashtable
        Get

            Dim xSchemma As New Hashtable
            xSchemma.Add("CFDv40", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd http://www.sat.gob.mx/iedu http://www.sat.gob.mx/sitio_internet/cfd/iedu/iedu.xsd")
            Return xSchemma

        End Get
    End Property

    ''' <summary>
    ''' Copies the stored parts into cComprobante and returns that same object, so later calls can
    ''' still change it.
    ''' </summary>
    Private Function CrearXML() As Comprobante

        ' Asignar todos los objetos
        With Me.cComprobante

            ' Informacion global
            If (Me.cInformacionGlobal.Periodicidad IsNot Nothing) Then
                ' InformacionGlobal is attached only after AgregarInformacionGlobal has given it a
                ' Periodicidad.
                .InformacionGlobal = Me.cInformacionGlobal
            End If

            ' The test checks the UUID array, while the grouped array is attached. So groups
            ' appear only if AgregarCFDIRelacionado ran at least once on this instance.
            If (Me.cCFDIRelacionado IsNot Nothing) Then
                .CfdiRelacionados = Me.cCFDIRelacionados
            End If

            ' Emisor
            .Emisor = Me.cEmisor

            ' CFDI Receptor
            .Receptor = Me.cReceptor

            ' Conceptos
            .Conceptos = cConceptos

            '**************************************************
            ' Impuesto
            '**************************************************
            .Impuestos = Me.cImpuestos

            If (Traslados IsNot Nothing) Then
                If (Retenciones IsNot Nothing) Then
                    .Impuestos = Me.cImpuestos

                End If
            End If

            ' Traslados ****************************************
            With .Impuestos

                ' When total and Total1 are zero, the tax node keeps whatever
                ' impuestosNivelComprobante or AgregarTraslados/AgregarRetenciones last put into
                ' cImpuestos.
                If (Me.total <> 0) Then
                    .Traslados = Me.Traslados
                End If

                ' Retenciones **************************************

                If (Me.Total1) <> 0 Then
                    .Retenciones = Me.Retenciones
                End If
            End With

        End With

        Return Me.cComprobante

    End Function


    ''' <summary>
    ''' Sets the invoice header. Sello, NoCertificado and Certificado start empty and are filled by
    ''' SellarXML, AgregaNoCertificado and AgregaCertificado during CrearFacturaXML. Each optional
    ''' value given as Nothing leaves its Specified flag False, so the serializer omits that
    ''' attribute.
    ''' </summary>
    Sub Comprobante( _
        ByVal Fecha As Date, _
        ByVal SubTotal As String, _
        ByVal Moneda As String, _
        ByVal Total As String, _
        ByVal TipoDeComprobante As String, _
        ByVal Exportacion As String, _
        ByVal LugarDeExpedicion As String, _
        Optional ByVal Serie As String = Nothing, _
        Optional ByVal Folio As String = Nothing, _
       Optional ByVal FormaPago As String = Nothing, _
       Optional ByVal CondicionesDePago As String = Nothing, _
       Optional ByVal Descuento As String = Nothing, _
       Optional ByVal TipoCambio As String = Nothing, _
       Optional ByVal MetodoPago As String = Nothing, _
       Optional ByVal Confirmacion As String = Nothing)
        'Requeridos 
        ' Definir Cabecera de Factura
        With Me.cComprobante

            ' Version del CFDI
            .Version = "4.0"
            ' Copies the namespace/location pairs from Schemma into the schema location of the
            ' invoice.
            .SchemaLocalization = Schemma.Item("CFDv40")

            ' Lugar Expedicion
            .LugarExpedicion = LugarDeExpedicion

            ' Serie CFDI
            .Serie = Serie

            ' Folio
            .Folio = Folio

            ' Fecha  Hora
            .Fecha = Fecha

            ' Sello Digital
            .Sello = "" '' Se agregará desde archivo de key PEM

            'Forma de pago de efectivo, cheque, 
            If FormaPago Is Nothing Then

                ' Leaving the flag False keeps FormaPago out of the XML entirely.
                .FormaPagoSpecified = False
            Else
                .FormaPago = FormaPago
                .FormaPagoSpecified = True
            End If

            ' No Certificado
            .NoCertificado = "" '' Será asignado en Base a un CER

            ' Certificado
            .Certificado = "" ' Base64 - Certificado

            ' Condiciones de Pago ********************
            .CondicionesDePago = CondicionesDePago

            ' SubTotal
            .SubTotal = SubTotal

            'Descuennto
            If Descuento Is Nothing Then
                ' Descuento is written only when a value is passed; Nothing omits the attribute.
                .DescuentoSpecified = False
            Else
                .Descuento = Descuento
                .DescuentoSpecified = True
            End If
            'TipoCambio
            If TipoCambio Is Nothing Then
                .TipoCambioSpecified = False

            Else
                ' TipoCambio gets the same treatment: the flag is set only when a value is given.
                .TipoCambioSpecified = True
                .TipoCambio = TipoCambio
            End If
            ' Moneda
            .Moneda = Moneda

            ' Total
            .Total = Total

            ' Tipo de Comprobante
            .TipoDeComprobante = TipoDeComprobante

            ' Regimen Exportacion
            .Exportacion = Exportacion

            If MetodoPago Is Nothing Then
                ' MetodoPago is omitted unless a value is supplied.
                .MetodoPagoSpecified = False

            Else
                .MetodoPago = MetodoPago
                .MetodoPagoSpecified = True
            End If

            .Confirmacion = Confirmacion

        End With

    End Sub

    ''' <summary>
    ''' Setting Periodicidad here is what makes CrearXML attach the InformacionGlobal node at all.
    ''' </summary>
    Sub AgregarInformacionGlobal(ByVal Periodicidad As String, _
                                ByVal Meses As String, _
                                ByVal Año As String)

        With Me.cInformacionGlobal
            .Periodicidad = Periodicidad
            .Meses = Meses
            .Año = Año
        End With

    End Sub

    ''' <summary>
    ''' Adds a UUID to the pending list. It joins the invoice only when AgregarCFDIRelacionados
    ''' groups it under a relation type.
    ''' </summary>
    Sub AgregarCFDIRelacionado(Optional ByVal UUID As String = Nothing)

        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado With _
                  {.UUID = UUID})
        ' This snapshot is what CrearXML tests before it attaches the groups.
        Me.cCFDIRelacionado = Cfdis.ToArray

    End Sub


    Sub AgregarCFDIRelacionados(ByVal TipoRelacion As String)

        ' The group gets the UUIDs added since the previous group, and Cfdis is then cleared.
        ' Adding A and B, grouping, then adding C and grouping again gives a second group with C.
        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados With _
                             {.TipoRelacion = TipoRelacion, _
                              .CfdiRelacionado = Cfdis.ToArray _
                             })
        Cfdis.Clear()
        ' Holds all groups made so far on this instance, in the order they were created.
        Me.cCFDIRelacionados = CFDIRelacionados.ToArray

    End Sub

    ''' <summary>
    ''' The Rfc set here is checked remotely in CrearFacturaXML and names the default output folder.
    ''' </summary>
    Public Sub AgregarEmisor(ByVal Rfc As String, _
                             ByVal RegimenFiscal As String, _
                             ByVal Nombre As String, Optional ByVal FacAtrAdquirente As String = Nothing)

        With Me.cEmisor

            ' Rfc
            .Rfc = Rfc

            ' Nombre
            .Nombre = Nombre

            'RegimenFiscal
            .RegimenFiscal = RegimenFiscal

            'FacAtrAdquirente
            .FacAtrAdquirente = FacAtrAdquirente

        End With

    End Sub

    Sub AgregarReceptor(ByVal Rfc As String, _
                        ByVal UsoCFDI As String, _
                        ByVal Nombre As String, _
                        ByVal DomicilioFiscalReceptor As String, _
                        ByVal RegimenFiscalReceptor As String, _
                         Optional ByVal ResidenciaFiscal As String = Nothing, _
                         Optional ByVal NumRegIdTrib As String = Nothing)


        With Me.cReceptor

            ' RFC
            .Rfc = Rfc

            ' Uso del CFDI
            .UsoCFDI = UsoCFDI

            ' Nombre
            .Nombre = Nombre

            'DomicilioFiscalReceptor
            .DomicilioFiscalReceptor = DomicilioFiscalReceptor

            'ResidenciaFiscal 
            If ResidenciaFiscal Is Nothing Then
                .ResidenciaFiscal = False
            Else
                .ResidenciaFiscal = ResidenciaFiscal
                ' The Specified flag is set only in this branch, so the attribute is written only
                ' when a value was supplied.
                .ResidenciaFiscalSpecified = True
            End If


            'NumRegIdTrib
            .NumRegIdTrib = NumRegIdTrib

            'RegimenFiscalReceptor
            .RegimenFiscalReceptor = RegimenFiscalReceptor

        End With

    End Sub


    ''' <summary>
    ''' Adds concept-level taxes to cImpuestosC. A transfer or retention is added only when its Base
    ''' is non-empty. Each transfer has ImporteSpecified and TasaOCuotaSpecified forced to True,
    ''' even when those values were omitted.
    ''' </summary>
    Public Sub AgregarImpuestosConcepto(Optional ByVal TrasladoImpuestoc As String = Nothing, _
                                          Optional ByVal TrasladoBase As String = Nothing, _
                                          Optional ByVal TrasladoTasaOCuota As String = Nothing, _
                                          Optional ByVal TrasladoTipoFactor As String = Nothing, _
                                          Optional ByVal TrasladoImporte As String = Nothing, _
                                          Optional ByVal RetenidoImpuestoc As String = Nothing, _
                                          Optional ByVal RetencionBase As String = Nothing, _
                                          Optional ByVal RetencionTasaOCuota As String = Nothing, _
                                          Optional ByVal RetencionTipoFactor As String = Nothing, _
                                          Optional ByVal RetencionImporte As String = Nothing)

        'Agregar Traslados o Retenciones sin la necesidad de manejar la variable Impuesto
        'Agregar Traslados
        If TrasladoBase <> "" And TrasladoBase <> Nothing Then
            cTraslado.Add(New ComprobanteConceptoImpuestosTraslado With _
                    {.Impuesto = TrasladoImpuestoc,
                    .Base = TrasladoBase,
                    .Importe = TrasladoImporte,
                   .ImporteSpecified = True,
                   .TasaOCuota = TrasladoTasaOCuota,
                    .TasaOCuotaSpecified = True,
                    .TipoFactor = TrasladoTipoFactor})
            If cTraslado.Count <> 0 Then
                ' Rebuilt from the full list, so a concept's transfers include those from every
                ' earlier call on this instance.
                cImpuestosC.Traslados = cTraslado.ToArray
            End If
        End If
        'Agregar Retenciones
        If RetencionBase <> "" And RetencionBase <> Nothing Then
            cRetencion.Add(New ComprobanteConceptoImpuestosRetencion With _
                {.Impuesto = RetenidoImpuestoc,
                .Base = RetencionBase,
                .Importe = RetencionImporte,
                .TasaOCuota = RetencionTasaOCuota,
                .TipoFactor = RetencionTipoFactor})

            If cRetencion.Count <> 0 Then
                cImpuestosC.Retenciones = cRetencion.ToArray
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns the importe strings into Decimal, where Nothing becomes 0 and text that is not a
    ''' number throws. It handles retentions first, then transfers. For example, Base "100.00", Tasa
    ''' and Importe "16.00" with no retention adds one transfer, and TotalImpuestosTrasladados
    ''' becomes "16.00".
    ''' </summary>
    Public Sub AgregarImpuesto(Optional ByVal TrasladoBase As String = Nothing, _
                               Optional ByVal TrasladoImpuesto As String = Nothing, _
                               Optional ByVal TrasladoTipoFactor As String = Nothing, _
                               Optional ByVal TrasladoTasa As String = Nothing, _
                               Optional ByVal TrasladoImporte As String = Nothing, _
                               Optional ByVal RetenidoImpuesto As String = Nothing, _
                               Optional ByVal RetenidoImporte As String = Nothing)

        ' Even with no retention given, AgregarRetenciones still sets Me.Retenciones, to an empty
        ' array.
        Me.AgregarRetenciones(RetenidoImpuesto, CType(RetenidoImporte, Decimal))
        Me.AgregarTraslados(TrasladoBase, TrasladoImpuesto, TrasladoTipoFactor, TrasladoTasa, CType(TrasladoImporte, Decimal))

    End Sub

    ''' <summary>
    ''' Adds a retention when an impuesto code is given and then recomputes the header total from
    ''' all retentions gathered so far. Retentions of 10.50 and 4.00 give "14.50".
    ''' </summary>
    Private Sub AgregarRetenciones(Optional ByVal RetenidoImpuesto As String = Nothing,
                             Optional ByVal RetenidoImporte As Decimal = 0)


        ' Retenidos
        If (RetenidoImpuesto IsNot Nothing) Then
            Me.RetencionesI.Add(New ComprobanteImpuestosRetencion With _
                    {.Impuesto = RetenidoImpuesto, .Importe = RetenidoImporte})
        End If

        ' Cabecera
        With Me.cImpuestos

            'Retenidos
            If (RetenidoImpuesto IsNot Nothing) Then
                .TotalImpuestosRetenidosSpecified = True

                If RetencionesI.Count > 0 Then
                    .Retenciones = RetencionesI.ToArray
                End If

                If (Me.RetencionesI.Count > 0) Then
                    ' Format uses the current culture, so the decimal separator follows the
                    ' machine settings.
                    .TotalImpuestosRetenidos = _
                         Format(.Retenciones.Sum(Function(n) n.Importe), _
                               "####0.00")
                Else
                    .TotalImpuestosRetenidos = "0.00"

                End If

            End If

        End With

        ' Agregar array de retenciones
        Me.Retenciones = Me.RetencionesI.ToArray()

    End Sub

    ''' <summary>
    ''' Adds a transfer when either an importe is non-zero or a Base is given. The header totals
    ''' update only when Base is given, so Base Nothing with Importe 5 adds a line but keeps the
    ''' previous total.
    ''' </summary>
    Private Sub AgregarTraslados(Optional ByVal TrasladoBase As String = Nothing, _
                           Optional ByVal TrasladoImpuesto As String = Nothing, _
                           Optional ByVal TrasladoTipoFactor As String = Nothing, _
                           Optional ByVal TrasladoTasa As String = Nothing, _
                           Optional ByVal TrasladoImporte As Decimal = 0)

        ' Traslados
        If TrasladoImporte <> 0 OrElse TrasladoBase IsNot Nothing Then
            Me.TrasladosI.Add(New ComprobanteImpuestosTraslado With _
                    {.Base = TrasladoBase, _
                     .Impuesto = TrasladoImpuesto, _
                     .TipoFactor = TrasladoTipoFactor, _
                     .TasaOCuota = TrasladoTasa, _
                     .Importe = TrasladoImporte _
                     })
        End If

        ' Cabecera
        With Me.cImpuestos

            'Traslados
            If (TrasladoBase IsNot Nothing) Then
                .TotalImpuestosTrasladadosSpecified = True

                If Me.TrasladosI.Count > 0 Then
                    .Traslados = TrasladosI.ToArray
                End If

                If (Me.TrasladosI.Count > 0) Then
                    ' Sums every transfer gathered so far: 16.00 and 8.00 give "24.00", formatted
                    ' the same way as the retentions.
                    .TotalImpuestosTrasladados = Format(.Traslados.Sum(Function(n) n.Importe), "####0.00")
                Else
                    .TotalImpuestosTrasladados = "0.00"
                End If
            End If
        End With

        ' Agregar array de traslados
        Me.Traslados = Me.TrasladosI.ToArray()

    End Sub

    ''' <summary>
    ''' Customs numbers at concept level. Each call adds one number and refreshes the snapshot
    ''' array.
    ''' </summary>
    Public Sub AgregarInformacionAduanera(ByVal NumeroPedimento As String)
        ' Claves de  Información Aduanera
        ' Este nodo se utiliza para registrar el número del pedimento de importación.

        Me.InformacionAduanera.Add(New ComprobanteConceptoInformacionAduanera With _
                        {.NumeroPedimento = NumeroPedimento})
        Me.cInformacionAduanera = Me.InformacionAduanera.ToArray

    End Sub

    ''' <summary>
    ''' Property-account numbers are gathered the same way, one per call.
    ''' </summary>
    Public Sub AgregaroCuentaPredial(ByVal Numero As String)
        'Atributos requeridos para la expresión del número predial.
        Me.CuentaPredial.Add(New ComprobanteConceptoCuentaPredial With _
                        {.Numero = Numero})
        Me.cCuentaPredial = Me.CuentaPredial.ToArray

    End Sub
    ''' <summary>
    ''' Unlike the concept-level list, these entries wait for the next AgregarParte, which takes
    ''' them all.
    ''' </summary>
    Public Sub AgregarInformacionAduaneraP(ByVal NumeroPedimento As String)
        ' Claves de  Información Aduanera
        ' Este nodo se utiliza para registrar el número del pedimento de importación.

        Me.InformacionAduanerap.Add(New ComprobanteConceptoParteInformacionAduanera With _
                        {.NumeroPedimento = NumeroPedimento})
        Me.cInformacionAduanerap = Me.InformacionAduanerap.ToArray

    End Sub
    ''' <summary>
    ''' Adds a part that takes every customs entry added since the previous part. Two pedimentos
    ''' followed by AgregarParte attach both to this part, and the next part gets none unless more
    ''' are added.
    ''' </summary>
    Public Sub AgregarParte(ByVal ClaveProdServ As String, _
                            ByVal Cantidad As String, _
                            ByVal Descripcion As String, _
                            Optional ByVal NoIdentificacion As String = Nothing, _
                            Optional ByVal Unidad As String = Nothing, _
                            Optional ByVal ValorUnitario As String = Nothing, _
                            Optional ByVal ValorUnitarioSpecified As Boolean = False, _
                            Optional ByVal Importe As String = Nothing, _
                            Optional ByVal ImporteSpecified As Boolean = False)
        'DEFINICIÓN
        'Identifica y define las particularidades y propiedades de las mercancías o servicios amparados en el comprobante.

        Parte.Add(New ComprobanteConceptoParte With _
                         {.ClaveProdServ = ClaveProdServ, _
                          .Cantidad = Cantidad, _
                          .Descripcion = Descripcion, _
                          .NoIdentificacion = NoIdentificacion, _
                          .Unidad = Unidad, _
                          .ValorUnitario = ValorUnitario, _
                          .ValorUnitarioSpecified = ValorUnitarioSpecified, _
                          .Importe = Importe, _
                          .ImporteSpecified = ImporteSpecified, _
                          .InformacionAduanera = Me.InformacionAduanerap.ToArray _
                          })

        Me.cParte = Parte.ToArray
        ' Clearing after the copy keeps one part's customs entries from carrying over into the
        ' next.
        Me.InformacionAduanerap.Clear()


    End Sub

#Region "Certificar"

    ''' <summary>
    ''' Runs the whole pipeline and returns True only after the file is saved. An RFC check failure
    ''' returns False with the reason in Errores. Any later failure, such as in files, the XSLT or
    ''' the key, returns False with the exception in ErrorE and Errores left untouched.
    ''' </summary>
    Public Function CrearFacturaXML(ByRef ZaltafenUser As String, _
                                    ByVal ZaltafenPassword As String, _
                                    ByVal KeyFile As String, _
                                    ByVal Pass As String, _
                                    ByVal CerFile As String, _
                                    ByRef Errores As String, _
                                    Optional ByVal Ruta As String = Nothing, _
                                    Optional ByVal nameXML As String = Nothing,
                                    Optional ByVal RutaCadena As String = "",
                                    Optional ByRef ErrorE As Exception = Nothing) As Boolean
        Dim cfd As Comprobante = Me.CrearXML()
        ' The issuer RFC decides both whether the remote check runs and the default output folder.
        Dim strRFC As String = Me.cEmisor.Rfc
        'Inicio de verificación RFC SAT
        If Not (strRFC = "EKU9003173C9" _
            Or strRFC = "IIA040805DZ4" _
            Or strRFC = "IVD920810GU2" _
            Or strRFC = "MISC491214B86" _
            Or strRFC = "XIQB891116QE4") _
            Then            'Verificar RFC  
            ' RFCs outside the five listed above are looked up through the SOAP service with the
            ' reseller credentials passed in.
            Dim rfc_get = New VerificarRFC.[get]()
            rfc_get.reseller_username = ZaltafenUser
            rfc_get.reseller_password = ZaltafenPassword
            rfc_get.taxpayer_id = strRFC
            Try
                ' These ServicePointManager settings are process-wide, so they stay in force for
                ' later connections in the application.
                ServicePointManager.Expect100Continue = True
                ServicePointManager.SecurityProtocol = CType(3072, SecurityProtocolType)
                Dim request As VerificarRFC.getResponse = New VerificarRFC.getResponse()
                Dim response_SOAPClient As VerificarRFC.RegistrationSOAP = New VerificarRFC.RegistrationSOAP()
                request = response_SOAPClient.[get](rfc_get)
                ' With no message, success needs exactly one matching user. A message equal to
                ' "Authentication Failed" is reported as such, and any other message as an
                ' incorrect RFC.
                If request.getResult.message = Nothing Then
                    If request.getResult.users.Length <> 1 Then
                        Errores = "RFC incorrecto"
                        Return False
                    End If
                ElseIf request.getResult.message = "Authentication Failed" Then
                    Errores = "Authentication Failed"
                    Return False
                Else
                    Errores = "RFC incorrecto"
                    Return False
                End If
            Catch ex As Exception
                ' A failed call returns False with the message in Errores and the exception in ErrorE.
                Errores = ex.Message
                ErrorE = ex
                Return False
            End Try
        End If

        Try
            Dim nameUser As String
            ' By default the file goes to C:\Users\<user>\Documents\<RFC>\CFDI.xml. A non-empty
            ' Ruta replaces the folder.
            nameUser = Environment.UserName

            Dim Name_Folder, Folder, DocumentsF As String

            Name_Folder = "CFDI"

            'Ruta donde se creará el XML de la factura- Esto se podra cambiar o parametrizar 
            DocumentsF = "C:\Users\" & nameUser & "\Documents"

            'Ruta completa se creara el archivo XML
            Folder = DocumentsF & "\" & strRFC & "\"

            'Validar si el parámetro Ruta contiene informacíón
            If Ruta <> "" Then
                'Validar si la ruta del parámetro contiene al final un slash
                If Ruta.Trim.EndsWith("\") Then
                    ' A trailing backslash is kept or added, so "D:\Facturas" becomes
                    ' "D:\Facturas\". GetCadenaOriginal relies on that when it joins names by
                    ' plain concatenation.
                    Folder = Ruta
                Else
                    Folder = Ruta & "\"
                End If
            End If
            'Validar nombre XML Factura
            If nameXML <> "" Then
                ' The whole name is upper-cased before ".XML" is cut, so "factura1.xml" gives
                ' "FACTURA1" and then the file FACTURA1.xml.
                Name_Folder = nameXML.ToUpper.Replace(".XML", "")
            End If
            'Crea el directorio sólo si no existe previamente.
            My.Computer.FileSystem.CreateDirectory(Folder)

            Dim strFichero As String = Path.Combine(Folder, Name_Folder & ".xml")

            ' Any earlier file of the same name is deleted first, so each run rewrites the invoice
            ' from scratch.
            If File.Exists(strFichero) Then
                File.Delete(strFichero)
            End If
            Dim oXtr As XmlTextWriter = New XmlTextWriter(strFichero, Text.Encoding.UTF8)

            ' Espacio de Nombre
            Dim ns2 As New XmlSerializerNamespaces
            ' All three prefixes, including iedu, are declared on the root. That is why
            ' crearComplemtoConcepto drops its own declaration.
            ns2.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
            ns2.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            ns2.Add("iedu", "http://www.sat.gob.mx/iedu")

            ' Serializar
            Dim xmls As New XmlSerializer(GetType(Comprobante))
            ' Closing the writer in Finally flushes the file before XDocument.Load reads it back.
            Try
                xmls.Serialize(oXtr, cfd, ns2)
            Finally
                oXtr.Close()
            End Try


            ' DOCUMENTO XML SIN CERTIFICAR EN MEMORIA
            Dim myXMLDocument As XDocument = XDocument.Load(strFichero)

            ' Definir Path de Cadena Original
            Dim pathFNameCadena As String = System.AppDomain.CurrentDomain.BaseDirectory

            ' Ruta de Archivo de Cadena
            If RutaCadena <> "" Then
                ' RutaCadena is taken as a folder, and the fixed stylesheet name is appended. When
                ' blank, the XSLT subfolder of the application base directory is used.
                RutaCadena = Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            End If

            If RutaCadena = "" Then
                RutaCadena = Path.Combine(pathFNameCadena, "XSLT\cadenaoriginal_4_0.xslt")
            End If

            ' The certificate and its number are set before the chain is computed, so they are
            ' present in the document the XSLT reads.
            Me.AgregaCertificado(CerFile, myXMLDocument)
            Me.AgregaNoCertificado(CerFile, myXMLDocument)

            ' Agregar cadena original Sellada
            Dim cadenaOriginal As String = Me.GetCadenaOriginal(myXMLDocument, RutaCadena, Folder, Name_Folder)


            ' GetCadenaOriginal already stripped empty attributes from this same document.
            ' SellarXML then writes Sello into it, so the saved file matches the tree the chain
            ' came from.
            Me.SellarXML(KeyFile, Pass, CerFile, myXMLDocument, cadenaOriginal)

            ' Cargar Documento
            Dim myXMlFinal As XDocument = XDocument.Parse(myXMLDocument.ToString)

            ' Remover nodos vacios
            Dim all = myXMlFinal.Descendants _
            .Where(Function(d) d.Descendants.Count.Equals(0) _
            And d.Attributes.Count.Equals(0) _
            And d.Value.Equals("")) _
            .Select(Function(d) d)

            ' Excecute
            all.Remove()

            ' Elements with no children, no attributes and empty text are removed from a reparsed
            ' copy, and that copy overwrites the unsigned file written earlier.
            myXMlFinal.Save(strFichero)

            CrearFacturaXML = True

        Catch ex As Exception
            ' Errores is not written here; the caller must read ErrorE to learn the cause.
            CrearFacturaXML = False
            ErrorE = ex
        End Try

    End Function


    ''' <summary>
    ''' Walks the attributes from last to first and removes each empty one except Sello. The
    ''' previous attribute is saved before Remove, which detaches the current one and ends its
    ''' links. Serie="" Folio="12" loses Serie only. With includeChilNodes, each descendant at every
    ''' depth is processed once; the flag is False in the inner call because Descendants already
    ''' reaches every level.
    ''' </summary>
    Private Function RemoveAllemptys(ByVal el As XElement, Optional ByVal includeChilNodes As Boolean = False) As XElement

        ' Atributos
        Dim currAttr As XAttribute = el.LastAttribute, prevAttr As XAttribute

        ' Recorrer atributos
        Do While currAttr IsNot Nothing
            ' Prev
            prevAttr = currAttr.PreviousAttribute

            ' Validar Atributos vacios
            If currAttr.Value = "" Then
                ' Sello is kept even when empty, so the attribute stays in place for SellarXML to
                ' fill.
                If currAttr.Name <> "Sello" Then
                    currAttr.Remove()
                End If
            End If

            currAttr = prevAttr

        Loop

        ' Remove Child Nodes
        If includeChilNodes Then
            For Each e As XElement In el.Descendants
                RemoveAllemptys(e, False)
            Next
        End If

        Return el

    End Function

    ''' <summary>
    ''' Validates a copy of the document against every namespace/location pair in Schemma. Schema
    ''' locations are URLs, so loading them needs network access. Returns False and fills Errores
    ''' when any message was reported; on success Errores is left as it was.
    ''' </summary>
    Public Function ValidarXML(ByVal xml As XDocument, ByVal Version As VersionCFDI, _
                                ByRef Errores As String, _
                                Optional ByVal xsdNameSpace As String = "") As Boolean
        ' Variable de Salida
        Dim blnIsValid As Boolean = True

        Dim oSet As XmlReaderSettings = New XmlReaderSettings
        ' Definir Namespace 
        If String.IsNullOrEmpty(xsdNameSpace) Then
            xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        End If

        'Definir ruta donde se encuentra el archivo de XMLSchema
        Dim nameXMLSchema() As String = CStr(Schemma("CFDv40")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)

        ' Definir "XMLSchema Validation" para Conf y cada namespace de Schemma
        For i As Integer = 0 To nameXMLSchema.Length - 2 Step 2
            ' Each step pairs a namespace with the location that follows it, and Step 2 with the
            ' -2 bound keeps i + 1 within range.
            oSet.Schemas.Add(nameXMLSchema(i), nameXMLSchema(i + 1))
        Next
        ' Definir Tipo de Documento de Validacion
        oSet.ValidationType = ValidationType.Schema


        ' Warnings are reported too, and since any collected text means failure, a warning alone
        ' makes the result False.
        oSet.ValidationFlags = XmlSchemaValidationFlags.ReportValidationWarnings

        ' Manejador de Errores
        TotErrores.Clear()
        ' With a handler attached, validation problems are collected instead of thrown as
        ' exceptions.
        AddHandler oSet.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        ' Copiar XML To File
        Dim sFile As String = Path.GetTempFileName()
        ' The document is checked through a temporary file, which the Finally deletes even if
        ' reading throws.
        xml.Save(sFile)

        ' Validate Using reader
        Try
            ' Validation happens as the reader advances, so the empty loop must run to the end to
            ' check every node.
            Using reader As XmlReader = XmlReader.Create(sFile, oSet)

                ' Recorrer nodos
                While reader.Read

                End While

            End Using
        Finally
            File.Delete(sFile)
        End Try

        ' Imprime Errores
        If TotErrores.ToString <> "" Then
            blnIsValid = False
            Errores = TotErrores.ToString
        End If

        Return blnIsValid
    End Function


    ''' <summary>
    ''' Event handler that appends each validation message, with a line break, to TotErrores.
    ''' </summary>
    Private Sub settings_ValidationEventHandler(ByVal sender As Object, ByVal e As ValidationEventArgs)

        ' Messages pile up during one ValidarXML call, and ValidarXML treats any text here as
        ' failure.
        TotErrores.Append(e.Message + vbCrLf)

    End Sub


    ''' <summary>
    ''' Strips empty attributes from the passed document itself, then saves its root to a temporary
    ''' file and runs the XSLT over it into a second temporary file. That output text is the chain
    ''' to sign. When ruta is given, a copy is also written as cadenaPrueba_&lt;name&gt;.txt.
    ''' </summary>
    Public Function GetCadenaOriginal(ByVal XMLstring As XDocument, _
                                 ByVal fileXSLT As String, _
         ByVal ruta As String, _
         ByVal nameXML As String) As String

        Dim CadenaOriginal As String

        Dim ele As XElement = XMLstring.Root

        ' This changes the caller's document in place, not a copy, which is why CrearFacturaXML
        ' later saves it without empty attributes.
        Me.RemoveAllemptys(ele, True)

        Dim fileXML = Path.GetTempFileName
        Dim archivoXSLT As String = Path.GetTempFileName

        ele.Save(fileXML)

        Dim myXslTrans As New System.Xml.Xsl.XslCompiledTransform()
        ' Load throws if the stylesheet path does not exist; CrearFacturaXML's Catch then reports
        ' it through ErrorE.
        myXslTrans.Load(fileXSLT)
        myXslTrans.Transform(fileXML, archivoXSLT)

        myXslTrans = Nothing

        Dim sReader As New StreamReader(archivoXSLT)

        ' The transform output is read whole, so the chain is exactly the text the stylesheet
        ' produced.
        CadenaOriginal = sReader.ReadToEnd()
        sReader.Close()

        ' ruta is joined to the file name by plain concatenation, so it must end with a separator.
        ' CrearFacturaXML always passes a Folder that ends with "\". The temporary files are
        ' deleted in both branches.
        If ruta <> "" Then
            File.WriteAllText(ruta & "cadenaPrueba_" & nameXML & ".txt", CadenaOriginal)
            File.Delete(archivoXSLT)
            File.Delete(fileXML)
            fileXSLT = Nothing
            archivoXSLT = Nothing
            fileXML = Nothing
            myXslTrans = Nothing
            sReader.Dispose()
        Else
            File.Delete(archivoXSLT)
            File.Delete(fileXML)
        End If

        Return CadenaOriginal

    End Function

    ''' <summary>
    ''' Reads the key file, decrypts it with Pass through BouncyCastle's PrivateKeyFactory and
    ''' treats the result as an RSA key; a key of another type throws on the cast. It then signs the
    ''' UTF-8 bytes of the chain with SHA-256/RSA and stores the Base64 signature in the root Sello
    ''' attribute. A wrong password throws, and CrearFacturaXML reports that in ErrorE.
    ''' </summary>
    Private Sub SellarXML(ByVal KeyFile As String, ByVal Pass As String,
                          ByVal CerFile As String, ByRef XMLstring As XDocument, _
                          ByVal Cadena As String)

        Dim sKey As Byte() = File.ReadAllBytes(KeyFile)

        Const strnodeName As String = "Sello"

        Dim privateKey As AsymmetricKeyParameter =
            PrivateKeyFactory.DecryptKey(Pass.ToCharArray(), sKey)
        Dim rsaKey As RsaKeyParameters = CType(privateKey,
            RsaKeyParameters)

        Dim signer As ISigner = SignerUtilities.GetSigner("SHA-256withRSA")
        signer.Init(True, rsaKey)

        ' The chain is signed as UTF-8 bytes, so the same text in another encoding would give a
        ' different signature.
        Dim cd As Byte() = System.Text.Encoding.UTF8.GetBytes(Cadena)
        signer.BlockUpdate(cd, 0, cd.Length)

        Dim firma As Byte() = signer.GenerateSignature()
        Dim firmador As String = System.Convert.ToBase64String(firma)

        ' Sello Digital
        XMLstring.Root.SetAttributeValue(strnodeName, firmador)

        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing

    End Sub

    ''' <summary>
    ''' Reads the certificate file and writes its raw DER bytes, in Base64, into the root
    ''' Certificado attribute.
    ''' </summary>
    Sub AgregaCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)

        Dim cspParams As New System.Security.Cryptography.CspParameters()
        cspParams.KeyContainerName = CerFile
        Dim rsaKey As New System.Security.Cryptography.RSACryptoServiceProvider(cspParams)
        rsaKey.PersistKeyInCsp = False
        rsaKey.Clear()
        Dim objX509 As System.Security.Cryptography.X509Certificates.X509Certificate
        objX509 = System.Security.Cryptography.X509Certificates.
            X509Certificate.
                CreateFromCertFile(CerFile)
        ' The readable certificate summary goes only to debug output and is not written to the
        ' document.
        Dim strTitulo As String = objX509.ToString(True)
        Debug.WriteLine(strTitulo)

        ' Base 64
        Dim bCertificadoBase64 As Byte() = objX509.GetRawCertData
        Dim strCertificado As String = Convert.ToBase64String(bCertificadoBase64)

        'CERTIFICADO
        XMLstring.Root.SetAttributeValue("Certificado", strCertificado)

    End Sub
    ''' <summary>
    ''' Builds NoCertificado from the certificate serial's hexadecimal text.
    ''' </summary>
    Sub AgregaNoCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)

        Dim objX509 As System.Security.Cryptography.X509Certificates.X509Certificate
        objX509 = System.Security.Cryptography.X509Certificates.
            X509Certificate.
                CreateFromCertFile(CerFile)

        ' The serial must be at least 40 characters, otherwise Substring throws inside the loop.
        Dim serial As String = objX509.GetSerialNumberString
        Dim objX5092 As New _
                System.Security.Cryptography.X509Certificates.X509Certificate2 _
            (CerFile)
        Dim textoCertificado As String = objX5092.ToString(True)

        Dim noCertificado As String = ""

        ' Takes the characters at odd positions 1, 3, … 39, which is 20 in all; for "A1B2C3" the
        ' first three steps give "123". The attribute is rewritten each pass, so its final value
        ' is the full 20-character string.
        For i As Integer = 1 To 40 Step 2
            Dim c = serial.Substring(i, 1)
            noCertificado = noCertificado + c
            XMLstring.Root.SetAttributeValue("NoCertificado", noCertificado)
        Next

    End Sub


#End Region

End Class
