' Builds, seals and saves a CFDI 4.0 invoice XML that carries a local-taxes complement. Callers
' fill private state through Comprobante and the Agregar methods, which grow lists and copy them
' into the arrays of the serializable Comprobante model. Per-concept taxes, customs data, property
' accounts and parts are gathered first and then consumed by AgregarConcepto. CrearFacturaXML
' assembles the model through CrearXML, checks the issuer RFC with a remote service, serializes
' the model, adds certificate data, derives the original chain with an XSLT, signs it and saves
' the file. No list is reset after a build, so each instance serves one invoice.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Public Class ComplementoImpLocales
    ''' <summary>
    ''' The single model object that Comprobante fills with header attributes and that CrearXML
    ''' completes and returns for serialization.
    ''' </summary>
    Dim cComprobante As New Comprobante
    Dim cInformacionGlobal As New ComprobanteInformacionGlobal
    Dim cCFDIRelacionados() As ComprobanteCfdiRelacionados
    Dim cCFDIRelacionado() As ComprobanteCfdiRelacionadosCfdiRelacionado
    Dim cEmisor As New ComprobanteEmisor
    Dim cReceptor As New ComprobanteReceptor
    Dim cConceptos() As ComprobanteConcepto
    Dim cInformacionAduanera() As ComprobanteConceptoInformacionAduanera
    Dim cInformacionAduanerap() As ComprobanteConceptoParteInformacionAduanera
    Dim cCuentaPredial() As ComprobanteConceptoCuentaPredial
    Dim cImpuestos As New ComprobanteImpuestos
    Dim Traslados() As ComprobanteImpuestosTraslado
    Dim Retenciones() As ComprobanteImpuestosRetencion
    Dim cParte() As ComprobanteConceptoParte
    Dim total As Decimal = Nothing
    Dim Total1 As Decimal = Nothing
    Dim cSchemma As String
    ''' <summary>
    ''' Reused on every build: crearComplemento replaces its Any array each time.
    ''' </summary>
    Dim cComplemento As New ComprobanteComplemento
    ''' <summary>
    ''' Holds the totals and lines set by AgregarImpLocal, which crearComplemento later serializes
    ''' into the complement.
    ''' </summary>
    Dim cImpLocal As New ImpuestosLocales
    Dim cImpLocalRetenciones() As ImpuestosLocalesRetencionesLocales
    Dim cImpLocalTraslados() As ImpuestosLocalesTrasladosLocales
    ''' <summary>
    ''' Grow with each impuestosNivelComprobante call and are never cleared, so repeated calls keep
    ''' adding document-level lines.
    ''' </summary>
    Dim Tras As New List(Of ComprobanteImpuestosTraslado)
    Dim Ret As New List(Of ComprobanteImpuestosRetencion)

    ''' <summary>
    ''' Adds at most one retention and one transfer per call and sets the document totals that are
    ''' passed. It writes the same cImpuestos object as AgregarImpuesto, so where both set a field,
    ''' the later call's value is the one kept.
    ''' </summary>
    Public Sub impuestosNivelComprobante(
                Optional ByVal TotalImpuestosRetenidos As String = Nothing, Optional ByVal TotalImpuestosTrasladados As String = Nothing,
                Optional ByVal RetImpuesto As String = Nothing, Optional ByVal RetImporte As String = Nothing, Optional ByVal TrasImpuesto As String = Nothing,
                Optional ByVal TrasTipoFactor As String = Nothing, Optional ByVal TrasTasaOCuota As String = Nothing, Optional ByVal TrasImporte As String = Nothing,
                Optional ByVal TrasBase As String = Nothing)

        ' VB compares Nothing as equal to "", so an omitted RetImporte adds no line. Each call
        ' that gives an amount appends one more retention.
        If RetImporte <> "" Then
            Ret.Add(New ComprobanteImpuestosRetencion With {
            .Importe = RetImporte,
            .Impuesto = RetImpuesto
            })
            ' The whole list is copied again, so the array always holds every retention added so
            ' far, not only this call's.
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

        With cImpuestos
            ' A total is written only when it is passed. The Specified flag is what makes
            ' XmlSerializer emit the optional value.
            If TotalImpuestosRetenidos IsNot Nothing Then .TotalImpuestosRetenidosSpecified = True : .TotalImpuestosRetenidos = TotalImpuestosRetenidos
            If TotalImpuestosTrasladados IsNot Nothing Then .TotalImpuestosTrasladadosSpecified = True : .TotalImpuestosTrasladados = TotalImpuestosTrasladados
            ' Retenciones can still hold lines from earlier calls, so this call replaces the array
            ' only when it gave a RetImporte.
            If Retenciones IsNot Nothing And RetImporte IsNot Nothing Then .Retenciones = Retenciones
            If Traslados IsNot Nothing Then .Traslados = Traslados

        End With

    End Sub
    ''' <summary>
    ''' Serializes cImpLocal through a temporary file into an XmlDocument and hands its root element
    ''' to the complement's Any array, so the local-taxes element is embedded as raw XML.
    ''' </summary>
    Private Function crearComplemento() As ComprobanteComplemento
        With cImpLocal
            Dim Xml_Inf As String
            Xml_Inf = My.Computer.FileSystem.GetTempFileName
            Dim textWriter As XmlTextWriter = New XmlTextWriter(Xml_Inf, Encoding.UTF8)
            Dim namespaces2 As XmlSerializerNamespaces = New XmlSerializerNamespaces
            ' The implocal prefix makes the serialized element match the prefix that
            ' CrearFacturaXML declares on the invoice root.
            namespaces2.Add("implocal", "http://www.sat.gob.mx/implocal")
            Dim serializer2 As Serialization.XmlSerializer = New Serialization.XmlSerializer(GetType(ImpuestosLocales))
            Dim docimplocal As New Xml.XmlDocument
            Try
                serializer2.Serialize(textWriter, cImpLocal, namespaces2)
                textWriter.Close()
                ' The writer is closed before Load, so the file is flushed. The Finally block
                ' deletes the temporary file whether or not serialization succeeds.
                docimplocal.Load(Xml_Inf)
            Finally
                textWriter.Close()
                File.Delete(Xml_Inf)
            End Try
            ' Removing the local declaration leaves the element relying on the implocal
            ' declaration of the enclosing invoice root when the whole document is written.
            docimplocal.DocumentElement.RemoveAttribute("xmlns:implocal")
            Dim element As System.Xml.XmlElement = docimplocal.DocumentElement
            Dim elementArray = New System.Xml.XmlElement() {element}

            cComplemento.Any = elementArray.ToArray


        End With
        Return cComplemento
    End Function

    Dim ImpLocalRetenciones As New List(Of ImpuestosLocalesRetencionesLocales)
    Dim ImpLocalTraslados As New List(Of ImpuestosLocalesTrasladosLocales)

    ''' <summary>
    ''' Appends one local retention and refreshes the array. AgregarImpLocal copies only the array
    ''' as it stands when it runs, so lines must be added before that call.
    ''' </summary>
    Sub AgregarImpLocalRetenciones(ByVal ImpLocRetenido As String, ByVal TasadeRetencion As Decimal, ByVal Importe As Decimal)

        ImpLocalRetenciones.Add(New ImpuestosLocalesRetencionesLocales With {
                                    .ImpLocRetenido = ImpLocRetenido,
                                    .TasadeRetencion = TasadeRetencion,
                                    .Importe = Importe})
        cImpLocalRetenciones = ImpLocalRetenciones.ToArray()


    End Sub
    ''' <summary>
    ''' Same accumulate-and-copy pattern as AgregarImpLocalRetenciones, for local transfers.
    ''' </summary>
    Sub AgregarImpLocalTraslados(ByVal ImpLocTrasladado As String, ByVal TasadeTraslado As Decimal, ByVal Importe As Decimal)
        ImpLocalTraslados.Add(New ImpuestosLocalesTrasladosLocales With {
                                  .ImpLocTrasladado = ImpLocTrasladado,
                                  .TasadeTraslado = TasadeTraslado,
                                  .Importe = Importe})

        cImpLocalTraslados = ImpLocalTraslados.ToArray()


    End Sub
    ''' <summary>
    ''' Takes a snapshot of the current local lines. An empty total becomes Nothing; for example,
    ''' ("12.00", "") writes TotaldeRetenciones and leaves TotaldeTraslados unset.
    ''' </summary>
    Sub AgregarImpLocal(ByVal TotaldeRetenciones As String, ByVal TotaldeTraslados As String)
        With cImpLocal
            .TotaldeRetenciones = IIf(TotaldeRetenciones <> "", TotaldeRetenciones, Nothing)
            .TotaldeTraslados = IIf(TotaldeTraslados <> "", TotaldeTraslados, Nothing)
            .RetencionesLocales = cImpLocalRetenciones
            .TrasladosLocales = cImpLocalTraslados
        End With
    End Sub
    ''' <summary>
    ''' Builds a new Hashtable on every read. The single value is a space-separated list of
    ''' namespace and schema-file pairs, used both as xsi:schemaLocation and by ValidarXML.
    ''' </summary>
    Public ReadOnly Property Schemma As Hashtable
        Get
            Schemma = New Hashtable
            Schemma.Add("CFDv40",
                        "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd" & " " &
                        "http://www.sat.gob.mx/implocal http://www.sat.gob.mx/sitio_internet/cfd/implocal/implocal.xsd")
            Return Schemma
        End Get
    End Property

    ''' <summary>
    ''' Copies the collected parties, concepts and taxes into cComprobante and always attaches the
    ''' local-taxes complement. It runs at the start of CrearFacturaXML, so every Agregar call must
    ''' come before that.
    ''' </summary>
    Private Function CrearXML() As Comprobante
        With cComprobante
            ' InformacionGlobal is attached only after AgregarInformacionGlobal has set
            ' Periodicidad.
            If cInformacionGlobal.Periodicidad IsNot Nothing Then .InformacionGlobal = cInformacionGlobal
            ' The relation groups are attached only when AgregarCFDIRelacionado has run at least
            ' once, because the test is on cCFDIRelacionado.
            If cCFDIRelacionado IsNot Nothing Then .CfdiRelacionados = cCFDIRelacionados
            .Emisor = cEmisor
            .Receptor = cReceptor
            .Conceptos = cConceptos
            .Impuestos = cImpuestos


            If Traslados IsNot Nothing Then
                If Retenciones IsNot Nothing Then .Impuestos = cImpuestos
            End If

            With .Impuestos

                If total <> Nothing Then .Traslados = Traslados
                If Total1 <> Nothing Then .Retenciones = Retenciones

            End With


            .Complemento = crearComplemento()

        End With
        Return cComprobante
    End Function

    ''' <summary>
    ''' Sets the header attributes of the invoice. Optional arguments left as Nothing are either not
    ''' written or written through their Specified flags.
    ''' </summary>
    Sub Comprobante(ByVal Fecha As Date,
                    ByVal SubTotal As String, ByVal Moneda As String, ByVal Total As String,
                    ByVal TipoDeComprobante As String, ByVal Exportacion As String, ByVal LugarDeExpedicion As String,
                    Optional ByVal Serie As String = Nothing, Optional ByVal Folio As String = Nothing, Optional ByVal FormaPago As String = Nothing,
                    Optional ByVal CondicionesDePago As String = Nothing, Optional ByVal Descuento As String = Nothing, Optional ByVal TipoCambio As String = Nothing,
                    Optional ByVal MetodoPago As String = Nothing, Optional ByVal Confirmacion As String = Nothing)


        With cComprobante

            .Version = "4.0"
            ' The schema location comes from the same Schemma entry that ValidarXML splits into
            ' namespace and file pairs.
            .SchemaLocalization = Schemma.Item("CFDv40")
            .LugarExpedicion = LugarDeExpedicion
            .Serie = Serie
            .Folio = Folio
            .Fecha = Fecha
            ' These three start empty. RemoveAllemptys spares an empty Sello, and CrearFacturaXML
            ' fills all three through AgregaCertificado, AgregaNoCertificado and SellarXML.
            .Sello = ""

            ' For these value-type attributes, XmlSerializer writes the value only when its
            ' Specified flag is True, so an omitted argument leaves the attribute out.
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
    ''' Setting Periodicidad here is what makes CrearXML include the global-information node.
    ''' </summary>
    Sub AgregarInformacionGlobal(ByVal Periodicidad As String, ByVal Meses As String, ByVal Año As String)
        With cInformacionGlobal
            .Periodicidad = Periodicidad
            .Meses = Meses
            .Año = Año
        End With
    End Sub
    Dim Cfdis As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado)

    ''' <summary>
    ''' Queues one UUID for the next AgregarCFDIRelacionados call, which groups the queued UUIDs
    ''' under a relation type.
    ''' </summary>
    Sub AgregarCFDIRelacionado(Optional UUID As String = Nothing)

        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado With {
                  .UUID = UUID}
                  )
        cCFDIRelacionado = Cfdis.ToArray

    End Sub
    Dim CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados)
    Dim Conceptos As New List(Of ComprobanteConcepto)
    ''' <summary>
    ''' Closes the queued UUIDs into one group. For example, two AgregarCFDIRelacionado calls
    ''' followed by this call with one type give one group with two UUIDs. Cfdis is then cleared, so
    ''' the next group starts empty.
    ''' </summary>
    Sub AgregarCFDIRelacionados(TipoRelacion As String)

        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados With {
                  .TipoRelacion = TipoRelacion,
                  .CfdiRelacionado = Cfdis.ToArray()}
                  )
        Cfdis.Clear()
        cCFDIRelacionados = CFDIRelacionados.ToArray

    End Sub
    Sub AgregarEmisor(ByVal Rfc As String,
                      ByVal RegimenFiscal As String, ByVal Nombre As String, Optional ByVal FacAtrAdquirente As String = Nothing)

        With cEmisor
            .Rfc = Rfc
            .Nombre = Nombre
            .RegimenFiscal = RegimenFiscal
            .FacAtrAdquirente = FacAtrAdquirente

        End With
    End Sub
    Sub AgregarReceptor(ByVal Rfc As String, ByVal UsoCFDI As String, ByVal Nombre As String, ByVal DomicilioFiscalReceptor As String, ByVal RegimenFiscalReceptor As String, Optional ByVal ResidenciaFiscal As String = Nothing, Optional ByVal NumRegIdTrib As String = Nothing)
        With cReceptor
            .Rfc = Rfc
            .UsoCFDI = UsoCFDI
            .Nombre = Nombre
            .DomicilioFiscalReceptor = DomicilioFiscalReceptor
            If (ResidenciaFiscal Is Nothing) Then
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
    ''' Per-concept tax lines. AgregarImpuestosConcepto fills them and AgregarConcepto consumes
    ''' them, then replaces them with new empty instances.
    ''' </summary>
    Dim cTraslado As New List(Of ComprobanteConceptoImpuestosTraslado)
    Dim cRetencion As New List(Of ComprobanteConceptoImpuestosRetencion)
    Dim cImpuestosC As New ComprobanteConceptoImpuestos

    ''' <summary>
    ''' Agrega un concepto con lo reunido para él: los impuestos de AgregarImpuestosConcepto (los
    ''' traslados si Traslado, las retenciones si Retencion), la información aduanera, la cuenta
    ''' predial y las partes. Después deja esas listas vacías para el concepto siguiente.
    ''' </summary>
    Public Sub AgregarConcepto(ClaveProdServ As String, Cantidad As String, ClaveUnidad As String, Descripcion As String,
                               ValorUnitario As String, Importe As String, ObjetoImp As String,
                               Optional Descuento As String = Nothing, Optional Unidad As String = Nothing,
                               Optional NoIdentificacion As String = Nothing,
                               Optional RfcACuentaTerceros As String = Nothing, Optional NombreACuentaTerceros As String = Nothing,
                               Optional RegimenFiscalACuentaTerceros As String = Nothing, Optional DomicilioFiscalACuentaTerceros As String = Nothing,
                               Optional Traslado As Boolean = False, Optional Retencion As Boolean = False)
        ' An array left as Nothing because nothing was added for this concept leaves the matching
        ' child element out.
        Dim concepto As New ComprobanteConcepto With {
            .ClaveProdServ = ClaveProdServ, .Cantidad = Cantidad, .ClaveUnidad = ClaveUnidad, .Descripcion = Descripcion,
            .ValorUnitario = ValorUnitario, .Importe = Importe, .ObjetoImp = ObjetoImp, .Unidad = Unidad,
            .NoIdentificacion = NoIdentificacion, .InformacionAduanera = cInformacionAduanera,
            .CuentaPredial = cCuentaPredial, .Parte = cParte}
        ' Un descuento en cero no se escribe.
        If Descuento <> "" AndAlso Val(Descuento) <> 0 Then concepto.Descuento = Descuento
        ' The third-party node is created only when an RFC is given. The other third-party fields
        ' are copied as passed.
        If RfcACuentaTerceros <> "" Then
            concepto.ACuentaTerceros = New ComprobanteConceptoACuentaTerceros With {
                .RfcACuentaTerceros = RfcACuentaTerceros, .NombreACuentaTerceros = NombreACuentaTerceros,
                .RegimenFiscalACuentaTerceros = RegimenFiscalACuentaTerceros,
                .DomicilioFiscalACuentaTerceros = DomicilioFiscalACuentaTerceros}
        End If
        ' Even if AgregarImpuestosConcepto gathered lines, the concept gets taxes only when its
        ' Traslado or Retencion flag asks for them.
        If Traslado Or Retencion Then
            concepto.Impuestos = New ComprobanteConceptoImpuestos
            If Traslado Then concepto.Impuestos.Traslados = cImpuestosC.Traslados
            If Retencion Then concepto.Impuestos.Retenciones = cImpuestosC.Retenciones
        End If
        Conceptos.Add(concepto)
        cConceptos = Conceptos.ToArray()

        cTraslado = New List(Of ComprobanteConceptoImpuestosTraslado)
        cRetencion = New List(Of ComprobanteConceptoImpuestosRetencion)
        cImpuestosC = New ComprobanteConceptoImpuestos
        InformacionAduanera = New List(Of ComprobanteConceptoInformacionAduanera)
        cInformacionAduanera = Nothing
        CuentaPredial = New List(Of ComprobanteConceptoCuentaPredial)
        cCuentaPredial = Nothing
        Parte = New List(Of ComprobanteConceptoParte)
        cParte = Nothing
    End Sub

    ''' <summary>
    ''' Adds at most one transfer and one retention to the pending concept's taxes on each call. A
    ''' line is added only when its base is non-empty, since Nothing also compares equal to "".
    ''' </summary>
    Sub AgregarImpuestosConcepto(Optional ByVal TrasladoImpuestoc As String = Nothing, Optional ByVal TrasladoBase As String = Nothing,
                Optional ByVal TrasladoTasaOCuota As String = Nothing, Optional ByVal TrasladoTipoFactor As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing,
                 Optional ByVal RetenidoImpuestoc As String = Nothing, Optional ByVal RetencionBase As String = Nothing, Optional ByVal RetencionTasaOCuota As String = Nothing, Optional ByVal RetencionTipoFactor As String = Nothing, Optional ByVal RetencionImporte As String = Nothing)
        ' Transfer lines always mark Importe and TasaOCuota as specified, so both are written even
        ' when the passed value is Nothing.
        If TrasladoBase <> "" And TrasladoBase IsNot Nothing Then
            cTraslado.Add(New ComprobanteConceptoImpuestosTraslado With {
                      .Impuesto = TrasladoImpuestoc,
                      .Base = TrasladoBase,
                      .Importe = TrasladoImporte,
                      .ImporteSpecified = True,
                      .TasaOCuota = TrasladoTasaOCuota,
                      .TasaOCuotaSpecified = True,
                      .TipoFactor = TrasladoTipoFactor}
                  )
            If cTraslado.Count <> 0 Then
                cImpuestosC.Traslados = cTraslado.ToArray
            End If
        End If

        If RetencionBase <> "" And RetencionBase IsNot Nothing Then
            cRetencion.Add(New ComprobanteConceptoImpuestosRetencion With {
                      .Impuesto = RetenidoImpuestoc,
                      .Base = RetencionBase,
                      .Importe = RetencionImporte,
                      .TasaOCuota = RetencionTasaOCuota,
                      .TipoFactor = RetencionTipoFactor}
                  )
            If cRetencion.Count <> 0 Then
                cImpuestosC.Retenciones = cRetencion.ToArray

            End If
        End If


    End Sub
    ''' <summary>
    ''' Adds document-level tax lines by delegating to AgregarRetenciones and AgregarTraslados.
    ''' After each call the totals are recalculated from all lines added so far.
    ''' </summary>
    Sub AgregarImpuesto(Optional ByVal TrasladoBase As String = Nothing, Optional ByVal TrasladoImpuesto As String = Nothing,
                Optional ByVal TrasladoTipoFactor As String = Nothing, Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing,
                 Optional ByVal RetenidoImpuesto As String = Nothing, Optional ByVal RetenidoImporte As String = Nothing)

        AgregarRetenciones(RetenidoImpuesto, RetenidoImporte)
        AgregarTraslados(TrasladoBase, TrasladoImpuesto,
                TrasladoTipoFactor, TrasladoTasa, TrasladoImporte)

    End Sub
    ''' <summary>
    ''' Accumulate the document-level lines added through AgregarImpuesto, kept apart from the Ret
    ''' and Tras lists of impuestosNivelComprobante.
    ''' </summary>
    Dim RetencionesI As New List(Of ComprobanteImpuestosRetencion)
    Dim TrasladosI As New List(Of ComprobanteImpuestosTraslado)

    ''' <summary>
    ''' RetenidoImporte arrives from AgregarImpuesto as a string and is converted to Decimal by this
    ''' parameter.
    ''' </summary>
    Private Sub AgregarRetenciones(Optional ByVal RetenidoImpuesto As String = Nothing,
                 Optional ByVal RetenidoImporte As Decimal = Nothing)
        ' A retention line is added only when a tax code is given. Its amount may still be zero.
        If RetenidoImpuesto IsNot Nothing Then
            RetencionesI.Add(New ComprobanteImpuestosRetencion With {
                         .Impuesto = RetenidoImpuesto,
                             .Importe = RetenidoImporte}
                             )
        End If
        With cImpuestos

            If RetenidoImpuesto IsNot Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                If RetencionesI.Count > 0 Then .Retenciones = RetencionesI.ToArray
                If RetencionesI.Count > 0 Then
                    ' The total is the sum of every retention line added so far. For example,
                    ' amounts 10.50 and 4.25 give "14.75", and 0.5 gives "0.50".
                    Dim SumRetenciones As Decimal = .Retenciones.Sum(Function(n) (n.Importe))
                    .TotalImpuestosRetenidos = SumRetenciones.ToString("####0.00", Globalization.CultureInfo.InvariantCulture)
                Else
                    .TotalImpuestosRetenidos = "0.00"
                End If
            End If
        End With
        ' This is overwritten on every call, even when no line was added, replacing any array that
        ' impuestosNivelComprobante left in this field.
        Retenciones = RetencionesI.ToArray
    End Sub
    Private Sub AgregarTraslados(Optional ByVal TrasladoBase As String = Nothing, Optional ByVal TrasladoImpuesto As String = Nothing,
                Optional ByVal TrasladoTipoFactor As String = Nothing, Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As Decimal = Nothing)
        ' A zero or missing amount adds a line only when a base is given. A given base also marks
        ' the total.
        If TrasladoImporte <> Nothing OrElse TrasladoBase IsNot Nothing Then


            TrasladosI.Add(New ComprobanteImpuestosTraslado With {
                              .Base = TrasladoBase,
                              .Impuesto = TrasladoImpuesto,
                              .TipoFactor = TrasladoTipoFactor,
                              .TasaOCuota = TrasladoTasa,
                              .Importe = TrasladoImporte}
                              )

        End If
        With cImpuestos
            ' Only a call that gives a base updates the transfer total and array. A zero-amount
            ' line added with a base is counted in the sum as zero.
            If TrasladoBase IsNot Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                If TrasladosI.Count > 0 Then .Traslados = TrasladosI.ToArray
                If TrasladosI.Count > 0 Then
                    Dim SumTraslados As Decimal = .Traslados.Sum(Function(n) (n.Importe))
                    ' The format keeps at least one integer digit, two decimals and no group
                    ' separators. The invariant culture keeps "." as the decimal point, whatever
                    ' the machine's culture.
                    .TotalImpuestosTrasladados = SumTraslados.ToString("####0.00", Globalization.CultureInfo.InvariantCulture)
                Else
                    .TotalImpuestosTrasladados = "0.00"
                End If
            End If
        End With
        Traslados = TrasladosI.ToArray
    End Sub

    ''' <summary>
    ''' Customs entries for the pending concept. AgregarConcepto reads the array and then resets
    ''' both the list and the array.
    ''' </summary>
    Dim InformacionAduanera As New List(Of ComprobanteConceptoInformacionAduanera)

    Sub AgregarInformacionAduanera(ByVal NumeroPedimento As String)
        InformacionAduanera.Add(New ComprobanteConceptoInformacionAduanera With {.NumeroPedimento = NumeroPedimento})
        cInformacionAduanera = InformacionAduanera.ToArray

    End Sub
    Dim CuentaPredial As New List(Of ComprobanteConceptoCuentaPredial)

    ''' <summary>
    ''' Property-account entries for the pending concept, following the same lifecycle as
    ''' InformacionAduanera.
    ''' </summary>
    Sub AgregaroCuentaPredial(ByVal Numero As String)
        CuentaPredial.Add(New ComprobanteConceptoCuentaPredial With {.Numero = Numero})
        cCuentaPredial = CuentaPredial.ToArray

    End Sub
    Dim InformacionAduanerap As New List(Of ComprobanteConceptoParteInformacionAduanera)
    ''' <summary>
    ''' Customs entries for the next part. They must be added before the AgregarParte call they
    ''' belong to, because that call takes them and clears the list.
    ''' </summary>
    Sub AgregarInformacionAduaneraP(ByVal NumeroPedimento As String)
        InformacionAduanerap.Add(New ComprobanteConceptoParteInformacionAduanera With {.NumeroPedimento = NumeroPedimento})
        cInformacionAduanerap = InformacionAduanerap.ToArray

    End Sub

    Dim Parte As New List(Of ComprobanteConceptoParte)


    ''' <summary>
    ''' Adds one part to the pending concept and attaches the customs entries queued by
    ''' AgregarInformacionAduaneraP. The Specified arguments control whether ValorUnitario and
    ''' Importe are written.
    ''' </summary>
    Sub AgregarParte(ByVal ClaveProdServ As String, ByVal Cantidad As String, ByVal Descripcion As String,
                     Optional ByVal NoIdentificacion As String = Nothing, Optional ByVal Unidad As String = Nothing,
                Optional ByVal ValorUnitario As String = Nothing, Optional ValorUnitarioSpecified As Boolean = False,
                Optional ByVal Importe As String = Nothing, Optional ImporteSpecified As Boolean = False)

        Parte.Add(New ComprobanteConceptoParte With {.ClaveProdServ = ClaveProdServ, .Cantidad = Cantidad, .Descripcion = Descripcion,
                  .NoIdentificacion = NoIdentificacion, .Unidad = Unidad, .ValorUnitario = ValorUnitario,
                  .ValorUnitarioSpecified = ValorUnitarioSpecified, .Importe = Importe,
                  .ImporteSpecified = ImporteSpecified, .InformacionAduanera = InformacionAduanerap.ToArray})
        InformacionAduanerap.Clear()
        cParte = Parte.ToArray

    End Sub


    ''' <summary>
    ''' Runs the whole pipeline and returns True only when the file is saved. Errores receives
    ''' RFC-check messages, and ErrorE receives any exception from the service call or from the
    ''' writing, sealing and saving steps.
    ''' </summary>
    Function CrearFacturaXML(ByVal ZaltafenUser As String, ByVal ZaltafenPass As String, ByVal KeyFile As String, ByVal Pass As String, ByVal CerFile As String, ByRef Errores As String,
      Optional Ruta As String = Nothing, Optional nameXML As String = Nothing, Optional RutaCadena As String = "",
     Optional ByRef ErrorE As Exception = Nothing) As Boolean


        ' The model is assembled before the RFC check, so it is built even when the check later
        ' rejects the issuer.
        Dim cXml = CrearXML()
        Dim RFCE As String = cEmisor.Rfc

        ' The remote RFC check is skipped for these five listed issuer RFCs.
        If RFCE <> "EKU9003173C9" And RFCE <> "IIA040805DZ4" And RFCE <> "IVD920810GU2" And RFCE <> "MISC491214B86" And RFCE <> "XIQB891116QE4" Then

            Dim ws As New VerificarRFC.get

            ws.reseller_username = ZaltafenUser
            ws.reseller_password = ZaltafenPass
            ws.taxpayer_id = RFCE
            Try
                ' These ServicePointManager settings are process-wide, so they also apply to any
                ' later HTTPS connection in the application.
                System.Net.ServicePointManager.Expect100Continue = True
                System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
                Dim resp As New VerificarRFC.getResponse
                Dim wsr As New VerificarRFC.RegistrationSOAP
                resp = wsr.get(ws)

                ' With no message, the check succeeds only if exactly one user comes back. Any
                ' message other than "Authentication Failed" is reported as an incorrect RFC.
                If resp.getResult.message = Nothing Then
                    If resp.getResult.users.Length <> 1 Then
                        Errores = "RFC incorrecto"
                        CrearFacturaXML = False
                        Exit Function
                    End If
                Else
                    If resp.getResult.message = "Authentication Failed" Then
                        Errores = "Authentication Failed"
                        CrearFacturaXML = False
                        Exit Function
                    Else
                        Errores = "RFC incorrecto"
                        CrearFacturaXML = False
                        Exit Function
                    End If
                End If
            Catch ex2 As Exception
                ' A failure of the call itself returns False with ErrorE set to the exception.
                ErrorE = ex2
                CrearFacturaXML = False
                Exit Function
            End Try
        End If
        Try

            Dim usuario = System.Environment.UserName
            Dim nameX = "CFDI"
            ' The default folder is the user's Documents folder, under a subfolder named after the
            ' issuer RFC. A Ruta without a trailing separator gets one.
            Dim rutaX = "C:\Users\" & usuario & "\Documents"
            Dim rutaXX = rutaX & "\" & RFCE & "\"
            ' For example, Ruta "D:\out" becomes "D:\out\". GetCadenaOriginal appends a file name
            ' straight onto this folder, so it needs the trailing separator.
            If Ruta <> "" Then
                If Ruta.Trim.EndsWith(Path.DirectorySeparatorChar) Then
                    rutaXX = Ruta
                Else
                    rutaXX = Ruta & Path.DirectorySeparatorChar
                End If
            End If
            ' For example, "factura.xml" becomes "FACTURA" and the file is saved as "FACTURA.xml".
            If nameXML <> "" Then nameX = nameXML.ToUpper.Replace(".XML", "")
            ' The folder is created if it is missing, so the default per-RFC subfolder appears on
            ' first use.
            My.Computer.FileSystem.CreateDirectory(rutaXX)
            Dim xml_file As String = Path.Combine(rutaXX, nameX & ".xml")
            If System.IO.File.Exists(xml_file) Then System.IO.File.Delete(xml_file)
            Dim textWriter As XmlTextWriter = New XmlTextWriter(xml_file, Encoding.UTF8)
            Dim namespaces As XmlSerializerNamespaces = New XmlSerializerNamespaces
            namespaces.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
            namespaces.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            ' The implocal declaration goes on the root, which the complement element from
            ' crearComplemento relies on.
            namespaces.Add("implocal", "http://www.sat.gob.mx/implocal")

            Dim serializer As Serialization.XmlSerializer = New Serialization.XmlSerializer(GetType(Comprobante))
            Try
                serializer.Serialize(textWriter, cXml, namespaces)
            Finally
                textWriter.Close()
            End Try

            ' The serialized file is read back as an XDocument, so the certificate and seal
            ' attributes can be set with LINQ to XML.
            Dim xmldoc = Xml.Linq.XDocument.Parse(File.ReadAllText(xml_file))
            Dim CurrentDirXSLT As String = AppDomain.CurrentDomain.BaseDirectory
            ' RutaCadena names a folder. For example, "C:\x" becomes
            ' "C:\x\cadenaoriginal_4_0.xslt"; otherwise the stylesheet is taken from an XSLT
            ' folder under the application's base directory.
            If RutaCadena <> "" Then RutaCadena = System.IO.Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            Dim RXSLT As String = If(RutaCadena = "", System.IO.Path.Combine(CurrentDirXSLT, "XSLT\cadenaoriginal_4_0.xslt"), RutaCadena)

            ' The certificate attributes are set before the chain is built, so the transform sees
            ' them.
            AgregaCertificado(CerFile, xmldoc)
            AgregaNoCertificado(CerFile, xmldoc)
            ' This call also strips empty attributes from xmldoc itself, since it works on the
            ' same root element.
            Dim Cadena As String = GetCadenaOriginal(xmldoc, RXSLT, rutaXX, nameX)
            ' Sealing must follow the chain, because the seal is the signature of that exact
            ' string.
            SellarXML(KeyFile, Pass, CerFile, xmldoc, Cadena)


            ' After sealing, a copy drops every element that has no children, no attributes and no
            ' text, and then overwrites the serialized file.
            Dim xmlDoc4 As Xml.Linq.XDocument = Xml.Linq.XDocument.Parse(xmldoc.ToString)
            xmlDoc4.Descendants.Where(Function(d) d.Descendants.Count.Equals(0) And d.Attributes.Count.Equals(0) And d.Value.Equals("")).Select(Function(d) (d)).Remove()
            xmlDoc4.Save(xml_file)

            CrearFacturaXML = True

        Catch ex As Exception
            ErrorE = ex
            CrearFacturaXML = False
        End Try

    End Function

    ''' <summary>
    ''' Removes empty attributes except Sello. With includeChilNodes, it repeats this for every
    ''' descendant, and Descendants already reaches every depth, so the inner calls need no
    ''' recursion.
    ''' </summary>
    Private Function RemoveAllemptys(ByVal el As Xml.Linq.XElement, Optional ByVal includeChilNodes As Boolean = False) As Xml.Linq.XElement
        ' Reverse enumerates a buffered copy of the attributes, so removing them inside the loop
        ' does not disturb the iteration.
        For Each att As Xml.Linq.XAttribute In el.Attributes.Reverse
            If att.Value = "" Then
                If att.Name <> "Sello" Then att.Remove()
            End If
        Next
        If includeChilNodes Then
            For Each item As Xml.Linq.XElement In el.Descendants
                RemoveAllemptys(item)
            Next
        End If
        Return el
    End Function
    ''' <summary>
    ''' Collects validation messages from settings_ValidationEventHandler during one ValidarXML run.
    ''' </summary>
    Dim TotErrores As New StringBuilder
    ''' <summary>
    ''' Validates the document against the schemas listed in Schemma by reading it through a
    ''' validating reader. It returns False and fills Errores when any error or warning is reported,
    ''' and leaves Errores untouched on success.
    ''' </summary>
    Function ValidarXML(ByVal xml As System.Xml.Linq.XDocument, Version As VersionCFDI, ByRef Errores As String, Optional ByVal xsdNameSpace As String = "") As Boolean
        Dim status As Boolean = True
        Dim settings As New System.Xml.XmlReaderSettings
        If String.IsNullOrEmpty(xsdNameSpace) Then xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        ' The schema string splits into namespace and file pairs, so the loop pairs index 0 with 1
        ' and 2 with 3. A trailing odd token would be ignored.
        Dim fileXSD() As String = CStr(Schemma("CFDv40")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 0 To fileXSD.Length - 2 Step 2
            settings.Schemas.Add(fileXSD(i), fileXSD(i + 1))
        Next
        settings.ValidationType = System.Xml.ValidationType.Schema
        settings.ValidationFlags = System.Xml.Schema.XmlSchemaValidationFlags.ReportValidationWarnings
        ' Warnings are reported as well, so with this flag a warning alone also makes validation
        ' fail.
        AddHandler settings.ValidationEventHandler, New System.Xml.Schema.ValidationEventHandler(AddressOf settings_ValidationEventHandler)

        ' The document is saved to a temporary file so that XmlReader.Create can validate it. The
        ' Finally block removes the file even if reading throws.
        Dim files As String = Path.GetTempFileName
        xml.Save(files)
        TotErrores.Clear()
        Try
            Using r As System.Xml.XmlReader = System.Xml.XmlReader.Create(files, settings)
                Do While r.Read()
                    'No code needed. Reading is sufficient.
                Loop
            End Using
        Finally
            File.Delete(files)
        End Try

        ' TotErrores is cleared before reading, so only messages from this call count.
        If TotErrores.ToString <> "" Then
            status = False
            Errores = TotErrores.ToString
        End If
        Return status
    End Function
    Private Sub settings_ValidationEventHandler(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)
        TotErrores.Append(e.Message & vbNewLine)
    End Sub

    ''' <summary>
    ''' Produces the original chain by removing empty attributes, saving the root to a temporary
    ''' file and applying the XSLT at fileXSLT. The text output is read back as the chain string.
    ''' </summary>
    Function GetCadenaOriginal(ByVal XMLstring As Xml.Linq.XDocument,
                                  fileXSLT As String,
                                  ByVal ruta As String, ByVal nameXML As String) As String

        Dim Xml As Xml.Linq.XElement = XMLstring.Root
        ' The chain is computed without empty attributes. Because this edits the caller's
        ' document, the saved invoice also loses them.
        RemoveAllemptys(Xml, True)
        Dim Comprobante = System.IO.Path.GetTempFileName()
        Dim Cadena = System.IO.Path.GetTempFileName()
        Xml.Save(Comprobante)
        Dim transform As New System.Xml.Xsl.XslCompiledTransform()
        transform.Load(New XmlTextReader(File.OpenRead(fileXSLT)))
        transform.Transform(Comprobante, Cadena)
        transform = Nothing
        Dim cadenafinal As String
        Dim objReader As New StreamReader(Cadena)
        cadenafinal = objReader.ReadToEnd()
        objReader.Close()

        ' When a folder is given, a copy of the chain is written beside the XML as
        ' cadenaPrueba_<name>.txt. Both temporary files are deleted in either branch.
        If ruta <> "" Then
            System.IO.File.WriteAllText(ruta & "cadenaPrueba_" & nameXML & ".txt", cadenafinal)
            System.IO.File.Delete(Cadena)
            System.IO.File.Delete(Comprobante)

            fileXSLT = Nothing
            Cadena = Nothing
            Comprobante = Nothing
            transform = Nothing
            objReader.Dispose()
        Else
            System.IO.File.Delete(Cadena)
            System.IO.File.Delete(Comprobante)
        End If


        Return cadenafinal
    End Function
    ''' <summary>
    ''' Decrypts the password-protected private key with BouncyCastle and signs the UTF-8 bytes of
    ''' the chain with SHA-256 and RSA. The Base64 signature is stored as the root's Sello
    ''' attribute.
    ''' </summary>
    Private Sub SellarXML(ByVal KeyFile As String, ByVal Pass As String, ByVal CerFile As String, ByRef XMLstring As Xml.Linq.XDocument,
             ByVal Cadena As String)

        Dim keyBits As Byte() = System.IO.File.ReadAllBytes(KeyFile)
        Dim pwdBits As Char() = Pass.ToCharArray()
        Dim privateKey As Org.BouncyCastle.Crypto.AsymmetricKeyParameter = Org.BouncyCastle.Security.PrivateKeyFactory.DecryptKey(pwdBits, keyBits)
        ' The cast only succeeds for an RSA key; any other key type throws here, and
        ' CrearFacturaXML reports that through ErrorE.
        Dim rsaKey As Org.BouncyCastle.Crypto.Parameters.RsaKeyParameters = DirectCast(privateKey, Org.BouncyCastle.Crypto.Parameters.RsaKeyParameters)
        Dim dSig As Org.BouncyCastle.Crypto.ISigner = Org.BouncyCastle.Security.SignerUtilities.GetSigner("SHA-256withRSA")
        dSig.Init(True, rsaKey)
        Dim original As Byte() = System.Text.Encoding.UTF8.GetBytes(Cadena)
        dSig.BlockUpdate(original, 0, original.Length)
        Dim signature As Byte() = dSig.GenerateSignature()
        Dim sello As String = Convert.ToBase64String(signature)
        XMLstring.Root.SetAttributeValue("Sello", sello)
        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing
    End Sub

    ''' <summary>
    ''' Reads the certificate file and stores its raw certificate bytes, Base64-encoded, in the
    ''' root's Certificado attribute.
    ''' </summary>
    Public Sub AgregaCertificado(ByVal CerFile As String, ByRef XMLstring As Xml.Linq.XDocument)

        Dim objCsp As New CspParameters()
        objCsp.KeyContainerName = CerFile
        Dim objRSA As New RSACryptoServiceProvider(objCsp)
        objRSA.PersistKeyInCsp = False
        objRSA.Clear()
        Dim objX509 As X509Certificate = X509Certificate.CreateFromCertFile(CerFile)
        Dim strSerialNumber As String = objX509.ToString(True)
        System.Diagnostics.Debug.WriteLine(strSerialNumber)
        Dim cert As Byte() = objX509.GetRawCertData
        Dim certificado As String = Convert.ToBase64String(cert)
        XMLstring.Root.SetAttributeValue("Certificado", certificado)

    End Sub
    ''' <summary>
    ''' Builds NoCertificado from the certificate's serial-number string, which must have at least
    ''' 40 characters.
    ''' </summary>
    Public Sub AgregaNoCertificado(ByVal CerFile As String, ByRef XMLstring As Xml.Linq.XDocument)
        Dim objX509 As X509Certificate = X509Certificate.CreateFromCertFile(CerFile)
        Dim serialnumber As String = objX509.GetSerialNumberString
        Dim certificado2 As X509Certificate2 = New X509Certificate2(CerFile)
        Dim textoCertificado As String = certificado2.ToString(True)
        Dim noCertificado As String = ""
        ' Takes the characters at odd indexes 1, 3 and so on up to 39, which is 20 in all. For
        ' example, a string starting "A1B2C3" contributes "123". Each pass rewrites the attribute,
        ' so it ends with all 20 characters.
        For x = 1 To 40 Step 2
            Dim caracter = serialnumber.Substring(x, 1)
            noCertificado &= caracter
            XMLstring.Root.SetAttributeValue("NoCertificado", noCertificado)
        Next
    End Sub

    ''' <summary>
    ''' Has a single member, CFDIv4_0; ValidarXML accepts it as its Version argument.
    ''' </summary>
    Public Enum VersionCFDI As Integer
        CFDIv4_0 = 0
    End Enum
End Class
