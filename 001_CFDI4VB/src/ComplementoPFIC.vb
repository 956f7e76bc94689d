' Collects the data of one CFDI 4.0 invoice with the pfic complement, then writes, chains,
' certifies and seals it as an XML file. The public Comprobante, Agregar*,
' impuestosNivelComprobante and Principalpfic calls fill private fields and lists, and most
' additions are followed by ToArray so the serializable objects hold the latest snapshot.
' CrearFacturaXML builds the object tree through CrearXML and crearComplemento, and may first
' check the issuer RFC through a SOAP service. It then serializes the tree, prunes empty nodes,
' adds the certificate and its number, computes the original chain with an XSLT and signs it.
' ValidarXML is a separate check against the schemas listed by Schemma.
Imports System.IO
Imports System.Net
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Builds one invoice per instance. The Agregar* calls fill in the parts, then CrearFacturaXML
''' writes, chains and signs the invoice. Most lists only grow, so reusing an instance adds to the
''' data already entered.
''' </summary>
Public Class ComplementoPFIC
    ''' <summary>
    ''' Root object that Comprobante fills with header attributes and CrearXML completes; it is
    ''' reused, so a second CrearFacturaXML call serializes the same tree again.
    ''' </summary>
    Private cComprobante As New Comprobante
    Private cInformacionGlobal As New ComprobanteInformacionGlobal
    Private cCFDIRelacionados() As ComprobanteCfdiRelacionados
    Private cCFDIRelacionado() As ComprobanteCfdiRelacionadosCfdiRelacionado
    Private cEmisor As New ComprobanteEmisor
    Private cReceptor As New ComprobanteReceptor
    Private cConceptos() As ComprobanteConcepto
    Private cInformacionAduanera() As ComprobanteConceptoInformacionAduanera
    Private cInformacionAduanerap() As ComprobanteConceptoParteInformacionAduanera
    Private cCuentaPredial() As ComprobanteConceptoCuentaPredial
    Private cImpuestos As New ComprobanteImpuestos
    ''' <summary>
    ''' Traslados and Retenciones are written by impuestosNivelComprobante (from Tras/Ret) and by
    ''' AgregarTraslados/AgregarRetenciones (from TrasladosI/RetencionesI); each call replaces the
    ''' array with its own list's snapshot, so the list used last decides what CrearXML sees.
    ''' </summary>
    Private Traslados() As ComprobanteImpuestosTraslado
    Private Retenciones() As ComprobanteImpuestosRetencion
    Private cParte() As ComprobanteConceptoParte
    Private total As Decimal = 0
    Private Total1 As Decimal = 0
    Private cSchemma As String
    Private cComplemento As New ComprobanteComplemento
    Private cPFintegranteCoordinado As New PFintegranteCoordinado
    Private Tras As New List(Of ComprobanteImpuestosTraslado)
    Private Ret As New List(Of ComprobanteImpuestosRetencion)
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
    ''' Collects validation messages from settings_ValidationEventHandler; ValidarXML clears it
    ''' before each run and reads it afterwards.
    ''' </summary>
    Private TotErrores As New Text.StringBuilder
    Public Enum VersionCFDI
        CFDIv4_0
    End Enum
    ''' <summary>
    ''' Serializes the pfic complement on its own and hands the resulting element to
    ''' cComplemento.Any, so the outer Comprobante serializer emits it as raw XML inside
    ''' Complemento.
    ''' </summary>
    Private Function crearComplemento() As ComprobanteComplemento
        'creamos un objeto de la clase que contiene nuestro complemento
        With cPFintegranteCoordinado
            'serializamos nuestro objeto del complemento a Xml
            Dim TmpFileName As String = My.Computer.FileSystem.GetTempFileName()
            ' The temporary file round-trip turns the serializer's output into an XmlDocument
            ' whose root becomes the complement element.
            Dim TextWriter As New XmlTextWriter(TmpFileName, System.Text.Encoding.UTF8)
            Dim ns As New XmlSerializerNamespaces
            'le establecemos el namespace del complemento pfic
            ns.Add("pfic", "http://www.sat.gob.mx/pfic")
            Dim serializer As New XmlSerializer(GetType(PFintegranteCoordinado))
            'serializamos
            Try
                serializer.Serialize(TextWriter, cPFintegranteCoordinado, ns)
            Finally
                'cerramos nuestro archivo Xml
                TextWriter.Close()
            End Try
            'siguiente paso cargar el archivo Xml y traspasarlo a un XmlElement
            Dim doc As New System.Xml.XmlDocument
            doc.Load(TmpFileName)
            File.Delete(TmpFileName)
            'removemos el namespace que se genero de manera automatica
            doc.DocumentElement.RemoveAttribute("xmlns:pfic")
            'proceo para convertirlo a XMlElement
            Dim pficElement As System.Xml.XmlElement = doc.DocumentElement
            ' Any receives a one-element array, so each call replaces the previous complement
            ' instead of adding a second one.
            Dim at() As Xml.XmlElement = {pficElement}
            'finalmente agregamos el xmlElement y lo pasamos al complemento para que lo serializara junto con la estructura general del Comprobate
            cComplemento.Any = at.ToArray()
            'finalmente retornamos el objeto complemento
            Return cComplemento
        End With
    End Function
    ''' <summary>
    ''' Adds one comprobante-level withholding and/or transfer and sets the declared totals. An
    ''' entry is added only when its importe is non-empty; in VB Nothing also compares equal to "",
    ''' so omitted arguments skip it. Totals are copied as given, not recomputed, and are marked
    ''' Specified only when passed.
    ''' </summary>
    Public Sub impuestosNivelComprobante(Optional TotalImpuestosRetenidos As String = Nothing, Optional TotalImpuestosTrasladados As String = Nothing, Optional RetImpuesto As String = Nothing, Optional RetImporte As String = Nothing, Optional TrasImpuesto As String = Nothing, Optional TrasTipoFactor As String = Nothing, Optional TrasTasaOCuota As String = Nothing, Optional TrasImporte As String = Nothing, Optional TrasBase As String = Nothing)
        If RetImporte <> "" Then
            Ret.Add(New ComprobanteImpuestosRetencion With {.Importe = RetImporte, .Impuesto = RetImpuesto})
            Retenciones = Ret.ToArray
        End If
        If TrasImporte <> "" Then
            Tras.Add(New ComprobanteImpuestosTraslado With {.Base = TrasBase, .Importe = TrasImporte, .Impuesto = TrasImpuesto, .TasaOCuota = TrasTasaOCuota, .TipoFactor = TrasTipoFactor})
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
            ' Retenciones is assigned to cImpuestos only on calls that pass RetImporte, while
            ' Traslados is assigned whenever the array exists, including one built earlier by
            ' AgregarTraslados.
            If Retenciones IsNot Nothing And RetImporte IsNot Nothing Then .Retenciones = Retenciones
            If Traslados IsNot Nothing Then .Traslados = Traslados
        End With


    End Sub
    ''' <summary>
    ''' Returns a fresh table on each read with the single key pfic, whose value alternates
    ''' namespace and schema location separated by spaces; Comprobante uses it as the schema
    ''' location and ValidarXML splits it into pairs.
    ''' </summary>
    Public ReadOnly Property Schemma As Hashtable
        Get
            Dim _Schemma As New Hashtable

            _Schemma.Add("pfic", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd http://www.sat.gob.mx/pfic http://www.sat.gob.mx/sitio_internet/cfd/pfic/pfic.xsd")


            Return _Schemma
        End Get
    End Property
    ''' <summary>
    ''' Assembles the object tree from what the other calls left in the fields. InformacionGlobal is
    ''' attached only once Periodicidad is set; Emisor, Receptor, Conceptos and Impuestos are
    ''' assigned as they stand.
    ''' </summary>
    Private Function CrearXML() As Comprobante
        With cComprobante
            With cComprobante
                If cInformacionGlobal.Periodicidad IsNot Nothing Then .InformacionGlobal = cInformacionGlobal
                ' The guard tests the single-UUID array, which only AgregarCFDIRelacionado sets,
                ' yet assigns the grouped array, which only AgregarCFDIRelacionados sets; both
                ' must have run for any group to be attached.
                If cCFDIRelacionado IsNot Nothing Then .CfdiRelacionados = cCFDIRelacionados
                .Emisor = cEmisor
                .Receptor = cReceptor
                .Conceptos = cConceptos
                .Impuestos = cImpuestos
                If Traslados IsNot Nothing Then If Retenciones IsNot Nothing Then .Impuestos = cImpuestos
                With .Impuestos
                    ' The cImpuestos arrays are reassigned here only when total or Total1 differ
                    ' from zero; otherwise whatever the tax calls stored stays.
                    If total <> 0 Then
                        .Traslados = Traslados
                    End If
                    If Total1 <> 0 Then
                        .Retenciones = Retenciones
                    End If
                End With
                ' The complement is rebuilt on every call from the current values set by
                ' Principalpfic.
                .Complemento = crearComplemento()
            End With
            Return cComprobante
        End With
    End Function
    ''' <summary>
    ''' Sets the header attributes. Each optional value with a Specified flag leaves the flag False
    ''' when Nothing, so XmlSerializer omits that attribute; Sello, NoCertificado and Certificado
    ''' start empty and are filled after serialization by SellarXML, AgregaNoCertificado and
    ''' AgregaCertificado.
    ''' </summary>
    Public Sub Comprobante(ByVal Fecha As Date, ByVal SubTotal As String, ByVal Moneda As String, ByVal Total As String, ByVal TipoDeComprobante As String, ByVal Exportacion As String, ByVal LugarDeExpedicion As String, Optional Serie As String = Nothing, Optional Folio As String = Nothing, Optional FormaPago As String = Nothing, Optional CondicionesDePago As String = Nothing, Optional Descuento As String = Nothing, Optional TipoCambio As String = Nothing, Optional MetodoPago As String = Nothing, Optional Confirmacion As String = Nothing)
        With cComprobante
            .Version = "4.0"
            .SchemaLocalization = Schemma("pfic")
            .LugarExpedicion = LugarDeExpedicion
            .Serie = Serie
            .Folio = Folio
            .Fecha = Fecha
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
    ''' Values are stored as given; CrearXML attaches the node only if Periodicidad is not Nothing.
    ''' </summary>
    Public Sub AgregarInformacionGlobal(Periodicidad As String, Meses As String, Año As String)
        cInformacionGlobal.Periodicidad = Periodicidad
        cInformacionGlobal.Meses = Meses
        cInformacionGlobal.Año = Año
    End Sub
    ''' <summary>
    ''' Appends one UUID to the pending list that the next AgregarCFDIRelacionados call turns into a
    ''' group; cCFDIRelacionado keeps the pending snapshot and is not reset when a group is formed.
    ''' </summary>
    Public Sub AgregarCFDIRelacionado(Optional UUID As String = Nothing)
        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado With {.UUID = UUID})
        cCFDIRelacionado = Cfdis.ToArray
    End Sub
    ''' <summary>
    ''' Call AgregarCFDIRelacionado for each UUID first. The group copies the UUIDs added since the
    ''' last group, and Cfdis is then cleared.
    ''' </summary>
    Public Sub AgregarCFDIRelacionados(TipoRelacion As String)
        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados With {.TipoRelacion = TipoRelacion, .CfdiRelacionado = Cfdis.ToArray})
        Cfdis.Clear()
        ' The group array is rebuilt from every group added so far on this instance.
        cCFDIRelacionados = CFDIRelacionados.ToArray
    End Sub
    ''' <summary>
    ''' FacAtrAdquirente stays Nothing when omitted, and XmlSerializer leaves a Nothing string
    ''' attribute out.
    ''' </summary>
    Public Sub AgregarEmisor(Rfc As String, RegimenFiscal As String, Nombre As String, Optional FacAtrAdquirente As String = Nothing)
        cEmisor.Rfc = Rfc
        cEmisor.Nombre = Nombre
        cEmisor.RegimenFiscal = RegimenFiscal
        cEmisor.FacAtrAdquirente = FacAtrAdquirente
    End Sub
    Public Sub AgregarReceptor(Rfc As String, UsoCFDI As String, Nombre As String, DomicilioFiscalReceptor As String, RegimenFiscalReceptor As String, Optional ResidenciaFiscal As String = Nothing, Optional NumRegIdTrib As String = Nothing)
        cReceptor.Rfc = Rfc
        cReceptor.UsoCFDI = UsoCFDI
        cReceptor.Nombre = Nombre
        cReceptor.DomicilioFiscalReceptor = DomicilioFiscalReceptor
        ' ResidenciaFiscalSpecified is set True only when a value is passed, so on a new instance
        ' an omitted value is not written.
        If ResidenciaFiscal Is Nothing Then
            cReceptor.ResidenciaFiscal = False
        Else
            cReceptor.ResidenciaFiscal = ResidenciaFiscal
            cReceptor.ResidenciaFiscalSpecified = True
        End If
        cReceptor.NumRegIdTrib = NumRegIdTrib
        cReceptor.RegimenFiscalReceptor = RegimenFiscalReceptor

    End Sub
    ''' <summary>
    ''' Accumulates concept-level transfers and withholdings into cImpuestosC, one entry per call
    ''' for each side whose base is given; transfer entries force ImporteSpecified and
    ''' TasaOCuotaSpecified to True.
    ''' </summary>
    Public Sub AgregarImpuestosConcepto(Optional TrasladoImpuestoc As String = Nothing, Optional TrasladoBase As String = Nothing, Optional TrasladoTasaOCuota As String = Nothing, Optional TrasladoTipoFactor As String = Nothing, Optional TrasladoImporte As String = Nothing, Optional RetenidoImpuestoc As String = Nothing, Optional RetencionBase As String = Nothing, Optional RetencionTasaOCuota As String = Nothing, Optional RetencionTipoFactor As String = Nothing, Optional RetencionImporte As String = Nothing)
        If TrasladoBase <> "" And TrasladoBase <> Nothing Then
            cTraslado.Add(New ComprobanteConceptoImpuestosTraslado With {.Impuesto = TrasladoImpuestoc, .Base = TrasladoBase, .Importe = TrasladoImporte, .ImporteSpecified = True, .TasaOCuota = TrasladoTasaOCuota, .TasaOCuotaSpecified = True, .TipoFactor = TrasladoTipoFactor})
            If cTraslado.Count <> 0 Then cImpuestosC.Traslados = cTraslado.ToArray
        End If

        If RetencionBase <> "" And RetencionBase <> Nothing Then
            cRetencion.Add(New ComprobanteConceptoImpuestosRetencion With {.Impuesto = RetenidoImpuestoc, .Base = RetencionBase, .Importe = RetencionImporte, .TasaOCuota = RetencionTasaOCuota, .TipoFactor = RetencionTipoFactor})
            If cRetencion.Count <> 0 Then cImpuestosC.Retenciones = cRetencion.ToArray
        End If

    End Sub
    ''' <summary>
    ''' Entry point for comprobante-level taxes: the withholding is added first, then the transfer,
    ''' each recomputing its own total. String importes are converted implicitly to Decimal by the
    ''' private helpers, so non-numeric text throws at this call.
    ''' </summary>
    Public Sub AgregarImpuesto(TrasladoBase As String, TrasladoImpuesto As String, TrasladoTipoFactor As String, Optional TrasladoTasa As String = Nothing, Optional TrasladoImporte As String = Nothing, Optional RetenidoImpuesto As String = Nothing, Optional RetenidoImporte As String = Nothing)
        AgregarRetenciones(RetenidoImpuesto, RetenidoImporte)
        AgregarTraslados(TrasladoBase, TrasladoImpuesto, TrasladoTipoFactor, TrasladoTasa, TrasladoImporte)
    End Sub
    ''' <summary>
    ''' Adds a withholding only when its impuesto is given, then sums every stored importe into
    ''' TotalImpuestosRetenidos. Example: importes 10.5 and 6 give 16.5, formatted as "16.50"; the
    ''' format keeps at least one integer digit and two decimals, so 0.5 becomes "0.50".
    ''' </summary>
    Private Sub AgregarRetenciones(Optional RetenidoImpuesto As String = Nothing, Optional RetenidoImporte As Decimal = Nothing)
        If RetenidoImpuesto IsNot Nothing Then RetencionesI.Add(New ComprobanteImpuestosRetencion With {.Impuesto = RetenidoImpuesto, .Importe = RetenidoImporte})

        With cImpuestos
            If RetenidoImpuesto IsNot Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                If RetencionesI.Count > 0 Then
                    .Retenciones = RetencionesI.ToArray
                End If
                If RetencionesI.Count > 0 Then
                    Dim suma As Decimal = .Retenciones.Sum(Function(n) n.Importe)
                    .TotalImpuestosRetenidos = Format(suma, "####0.00")
                Else
                    .TotalImpuestosRetenidos = "0.00"
                End If
            End If

        End With

        ' The field is overwritten even when nothing was added, so a call without a withholding
        ' still replaces an array set by impuestosNivelComprobante with this list's snapshot.
        Retenciones = RetencionesI.ToArray

    End Sub
    ''' <summary>
    ''' Mirrors AgregarRetenciones for transfers, but the total is recomputed only when a base is
    ''' passed. Example: base 100 with importe 16, then base 50 with importe 8, give
    ''' TotalImpuestosTrasladados "24.00".
    ''' </summary>
    Private Sub AgregarTraslados(TrasladoBase As String, TrasladoImpuesto As String, TrasladoTipoFactor As String, Optional TrasladoTasa As String = Nothing, Optional TrasladoImporte As Decimal = Nothing)
        ' A zero importe is listed only when a base is given. A given base also marks the transfer
        ' total as present.
        If TrasladoImporte <> 0 OrElse TrasladoBase IsNot Nothing Then TrasladosI.Add(New ComprobanteImpuestosTraslado With {.Base = TrasladoBase, .Impuesto = TrasladoImpuesto, .TipoFactor = TrasladoTipoFactor, .TasaOCuota = TrasladoTasa, .Importe = TrasladoImporte})

        With cImpuestos
            If TrasladoBase IsNot Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                If TrasladosI.Count > 0 Then
                    .Traslados = TrasladosI.ToArray
                End If
                If TrasladosI.Count > 0 Then
                    Dim suma As Decimal = .Traslados.Sum(Function(n) n.Importe)
                    .TotalImpuestosTrasladados = Format(suma, "####0.00")
                Else
                    .TotalImpuestosTrasladados = "0.00"
                End If
            End If
        End With

        ' As in AgregarRetenciones, the field is replaced by this list's snapshot on every call.
        Traslados = TrasladosI.ToArray
    End Sub
    ''' <summary>
    ''' The list is never cleared, so each number stays in the snapshot for later calls.
    ''' </summary>
    Public Sub AgregarInformacionAduanera(NumeroPedimento As String)
        InformacionAduanera.Add(New ComprobanteConceptoInformacionAduanera With {.NumeroPedimento = NumeroPedimento})
        cInformacionAduanera = InformacionAduanera.ToArray
    End Sub
    Public Sub AgregaroCuentaPredial(Numero As String)
        CuentaPredial.Add(New ComprobanteConceptoCuentaPredial With {.Numero = Numero})
        cCuentaPredial = CuentaPredial.ToArray
    End Sub
    ''' <summary>
    ''' Collects customs numbers for the next part; AgregarParte copies them into that part and
    ''' clears the list, so call this before AgregarParte.
    ''' </summary>
    Public Sub AgregarInformacionAduaneraP(NumeroPedimento As String)
        InformacionAduanerap.Add(New ComprobanteConceptoParteInformacionAduanera With {.NumeroPedimento = NumeroPedimento})
        cInformacionAduanerap = InformacionAduanerap.ToArray
    End Sub
    Public Sub AgregarParte(ClaveProdServ As String, Cantidad As String, Descripcion As String, Optional NoIdentificacion As String = Nothing, Optional Unidad As String = Nothing, Optional ValorUnitario As String = Nothing, Optional ValorUnitarioSpecified As Boolean = False, Optional Importe As String = Nothing, Optional ImporteSpecified As Boolean = False)
        ' Example: two AgregarInformacionAduaneraP calls then AgregarParte give that part two
        ' pedimentos; a following AgregarParte without new calls gets an empty array.
        Parte.Add(New ComprobanteConceptoParte With {.ClaveProdServ = ClaveProdServ, .Cantidad = Cantidad, .Descripcion = Descripcion, .NoIdentificacion = NoIdentificacion, .Unidad = Unidad, .ValorUnitario = ValorUnitario, .ValorUnitarioSpecified = ValorUnitarioSpecified, .Importe = Importe, .ImporteSpecified = ImporteSpecified, .InformacionAduanera = InformacionAduanerap.ToArray})
        cParte = Parte.ToArray
        InformacionAduanerap.Clear()
    End Sub
    ''' <summary>
    ''' Sets the complement attributes; version is fixed at "1.0", and an RFCPF left as Nothing is
    ''' not written by XmlSerializer.
    ''' </summary>
    Public Sub Principalpfic(ClaveVehicular As String, Placa As String, Optional RFCPF As String = Nothing)
        With cPFintegranteCoordinado
            .version = "1.0"
            .ClaveVehicular = ClaveVehicular
            .Placa = Placa
            .RFCPF = RFCPF
        End With
    End Sub
    ''' <summary>
    ''' Returns True once the sealed file is written. Errores is set only by the RFC check; every
    ''' caught exception comes back in ErrorE with False. The file goes to Ruta or, by default, to a
    ''' folder named after the issuer RFC under the user's Documents, named after nameXML or CFDI.
    ''' </summary>
    Public Function CrearFacturaXML(ByVal ZaltafenUser As String, ByVal ZaltafenPass As String, ByVal KeyFile As String, ByVal Pass As String, ByVal CerFile As String, ByRef Errores As String, Optional Ruta As String = Nothing, Optional nameXML As String = Nothing, Optional RutaCadena As String = "", Optional ByRef ErrorE As Exception = Nothing) As Boolean
        Dim NewComprobante As Comprobante = CrearXML()

        Dim RFCEMISOR As String = cEmisor.Rfc

        ' A fixed set of five RFC values skips the remote registration check; any other issuer
        ' must be found by the SOAP lookup before anything is written.
        If Not (RFCEMISOR = "EKU9003173C9" Or RFCEMISOR = "IIA040805DZ4" Or RFCEMISOR = "IVD920810GU2" Or RFCEMISOR = "MISC491214B86" Or RFCEMISOR = "XIQB891116QE4") Then

            'Paso 1 verificar que el RFC esta incrito en el SAT
            Dim Verificar As New VerificarRFC.[get]() With {.reseller_username = ZaltafenUser, .reseller_password = ZaltafenPass, .taxpayer_id = RFCEMISOR}
            Try


                ' These ServicePointManager settings are process-wide and stay in force after this
                ' call.
                ServicePointManager.Expect100Continue = True
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                Dim Respuesta As New VerificarRFC.getResponse()
                Dim sv As New VerificarRFC.RegistrationSOAP
                Respuesta = sv.[get](Verificar)
                ' With no message in the response, exactly one user must come back; a message
                ' other than Authentication Failed is also reported as RFC incorrecto.
                If Respuesta.getResult.message = Nothing Then
                    If Not Respuesta.getResult.users.Length = 1 Then
                        Errores = "RFC incorrecto"
                        Return False
                    End If
                Else
                    If Respuesta.getResult.message = "Authentication Failed" Then
                        Errores = "Authentication Failed"
                        Return False
                    Else
                        Errores = "RFC incorrecto"
                        Return False
                    End If
                End If
            Catch ex As Exception
                ' Any failure during the check returns False with the exception in ErrorE.
                ErrorE = ex
                Return False
            End Try


        End If
        Try

            ' Creamos una instancia de nuestro objeto Comprobante que contiene nuestro Comprobante Fiscal Digital 

            Dim user As String = Environment.UserName
            Dim nameRuta As String = "CFDI" 'esta variable almacenara el nombre del archivo Xml

            Dim RutaUser As String = "C:\Users\" & user & "\Documents"


            Dim RutaClientes As String = RutaUser & "\" & RFCEMISOR & "\"

            ' A supplied Ruta gets a trailing backslash so later concatenations, such as the chain
            ' copy in GetCadenaOriginal, form a valid path.
            If Ruta <> "" Then
                If Ruta.Trim.EndsWith("\") Then
                    RutaClientes = Ruta
                Else
                    RutaClientes = Ruta & "\"
                End If
            End If

            ' Example: "factura1.xml" becomes "FACTURA1" and is written as FACTURA1.xml; ToUpper
            ' runs first so any case of the extension is stripped.
            If nameXML <> "" Then nameRuta = nameXML.ToUpper.Replace(".XML", "")
            My.Computer.FileSystem.CreateDirectory(RutaClientes)


            Dim archivo As String = Path.Combine(RutaClientes, nameRuta & ".xml")


            If File.Exists(archivo) = True Then File.Delete(archivo)


            Dim TextWriter As New XmlTextWriter(archivo, System.Text.Encoding.UTF8)
            ' Creamos los namespaces que pide al Sat
            Dim ns As New XmlSerializerNamespaces()
            ' pfic is declared here on the root because crearComplemento removed the declaration
            ' from the complement element.
            ns.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
            ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            ns.Add("pfic", "http://www.sat.gob.mx/pfic")

            Dim serializer As New XmlSerializer(GetType(Comprobante))

            ' Serializas el objeto Comprobante y se guarda en el archivo Xml
            Try
                serializer.Serialize(TextWriter, NewComprobante, ns)
            Finally
                TextWriter.Close()
            End Try


            ' The saved file is reloaded so empty elements left by the serializer can be pruned:
            ' an element without children, attributes or text, such as an empty Addenda, is
            ' removed, while one with attributes stays.
            Dim docXml As System.Xml.Linq.XDocument = System.Xml.Linq.XDocument.Load(archivo)


            Dim xmlDoc = Xml.Linq.XDocument.Parse(docXml.ToString)
            Dim emptyNodes = xmlDoc.Descendants() _
            .Where(Function(d As Xml.Linq.XElement) d.Descendants.Count.Equals(0) And d.Attributes.Count().Equals(0) And d.Value.Equals("")) _
            .Select(Function(d) d)

            emptyNodes.Remove()
            ' This intermediate save has no certificate or seal yet; the final save below
            ' overwrites it.
            xmlDoc.Save(archivo)
            Dim Base As String = AppDomain.CurrentDomain.BaseDirectory


            ' Example: RutaCadena "C:\xslt" gives "C:\xslt\cadenaoriginal_4_0.xslt"; an empty
            ' value uses the XSLT folder under the application base directory.
            If RutaCadena <> "" Then RutaCadena = Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            If RutaCadena = "" Then RutaCadena = Path.Combine(Base, "XSLT\cadenaoriginal_4_0.xslt")


            ' Certificado and NoCertificado are set before the chain is computed so the chain
            ' reflects them; the seal comes last because it signs that chain. GetCadenaOriginal
            ' also strips empty attributes from this same document, and the final save keeps those
            ' removals.
            AgregaCertificado(CerFile, xmlDoc)
            AgregaNoCertificado(CerFile, xmlDoc)

            Dim CadenaOriginal As String = GetCadenaOriginal(xmlDoc, RutaCadena, RutaClientes, nameRuta)
            SellarXML(KeyFile, Pass, CerFile, xmlDoc, CadenaOriginal)

            xmlDoc.Save(archivo)
            Return True
        Catch ex As Exception
            ErrorE = ex
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Removes every empty attribute from el except Sello, walking from the last attribute back and
    ''' saving PreviousAttribute before each removal, since a removed attribute no longer links to
    ''' its neighbours. With includeChilNodes it repeats this for each descendant at any depth; the
    ''' inner calls pass False because Descendants already covers all levels.
    ''' </summary>
    Private Function RemoveAllemptys(ByVal el As XElement, Optional ByVal includeChilNodes As Boolean = False) As XElement
        Dim currentAttribute = el.LastAttribute, previous As XAttribute

        While currentAttribute IsNot Nothing

            previous = currentAttribute.PreviousAttribute

            If currentAttribute.Value = "" AndAlso currentAttribute.Name <> "Sello" Then
                currentAttribute.Remove()
            End If

            ' Cambie de lugar la llamada a siguiente, para evitar warning :) 
            currentAttribute = previous

        End While
        If includeChilNodes Then
            For Each ex As Xml.Linq.XElement In el.Descendants()
                RemoveAllemptys(ex)
            Next
        End If
        Return el
    End Function
    ''' <summary>
    ''' Validates the document against the namespace/location pairs of Schemma("pfic"), with
    ''' warnings reported as well. Messages collected by the handler are returned in Errores, and
    ''' the result is False if any arrived.
    ''' </summary>
    Public Function ValidarXML(xml As Xml.Linq.XDocument, Version As VersionCFDI, ByRef Errores As String, Optional xsdNameSpace As String = "") As Boolean

        Dim bParseCorrecto As Boolean = True

        Dim XmlSettings As New XmlReaderSettings()

        If String.IsNullOrEmpty(xsdNameSpace) Then xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        Dim Base As String = AppDomain.CurrentDomain.BaseDirectory
        Dim XsdDocumentsFilename() As String = CStr(Schemma("pfic")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)




        ' Example: four space-separated tokens give i = 0 and 2, adding two schemas, each
        ' namespace paired with the location after it; locations are resolved when added, so they
        ' must be reachable.
        For i As Integer = 0 To XsdDocumentsFilename.Length - 2 Step 2
            XmlSettings.Schemas.Add(XsdDocumentsFilename(i), XsdDocumentsFilename(i + 1))
        Next
        XmlSettings.ValidationType = ValidationType.Schema
        XmlSettings.ValidationFlags = Schema.XmlSchemaValidationFlags.ReportValidationWarnings
        AddHandler XmlSettings.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        ' Create the XmlReader object.
        TotErrores.Clear()
        ' The document is written to a temporary file and read through a validating XmlReader; the
        ' handler receives each issue as the reader reaches it.
        Dim swTempFile As String = Path.GetTempFileName

        xml.Save(swTempFile)

        ' Create the XmlReader object.
        Using lector As XmlReader = XmlReader.Create(swTempFile, XmlSettings)
            ' Parse the file. 
            While lector.Read()
            End While
        End Using
        File.Delete(swTempFile)


        If TotErrores.ToString <> "" Then
            bParseCorrecto = False
            Errores = TotErrores.ToString
        End If
        Return bParseCorrecto

    End Function
    ''' <summary>
    ''' Appends each message on its own line; Errores receives this text as is.
    ''' </summary>
    Private Sub settings_ValidationEventHandler(sender As Object, e As Xml.Schema.ValidationEventArgs)

        TotErrores.Append(e.Message & vbCrLf)

    End Sub
    ''' <summary>
    ''' Produces the original chain by running fileXSLT over the document and returns its text. The
    ''' root is modified in place first, so the caller's document also loses its empty attributes.
    ''' With a non-empty ruta a copy is saved, and ruta must end with a separator, as
    ''' CrearFacturaXML ensures; "C:\out\" and "CFDI" write "C:\out\cadenaPrueba_CFDI.txt".
    ''' </summary>
    Public Function GetCadenaOriginal(XMLstring As Xml.Linq.XDocument, fileXSLT As String, ruta As String, nameXML As String) As String
        Dim xmlDoc = XMLstring.Root

        'removemos los elementos vacios como es el Addenda vacio 
        RemoveAllemptys(xmlDoc, True)

        Dim fileTempXML As String = System.IO.Path.GetTempFileName
        Dim fileOutPut As String = System.IO.Path.GetTempFileName
        xmlDoc.Save(fileTempXML)


        Dim myXslTrans As System.Xml.Xsl.XslCompiledTransform
        myXslTrans = New System.Xml.Xsl.XslCompiledTransform()
        myXslTrans.Load(fileXSLT)
        myXslTrans.Transform(fileTempXML, fileOutPut)


        myXslTrans = Nothing

        Dim fil As IO.StreamReader = New System.IO.StreamReader(fileOutPut)
        Dim cadena As String = fil.ReadToEnd
        fil.Close()

        If ruta <> "" Then
            System.IO.File.WriteAllText(ruta & "cadenaPrueba_" & nameXML & ".txt", cadena)
            System.IO.File.Delete(fileOutPut)
            System.IO.File.Delete(fileTempXML)


            fileXSLT = Nothing
            fileOutPut = Nothing
            fileTempXML = Nothing
            myXslTrans = Nothing
            fil.Dispose()
        Else
            System.IO.File.Delete(fileOutPut)
            System.IO.File.Delete(fileTempXML)
        End If
        Return cadena
    End Function
    ''' <summary>
    ''' Decrypts the password-protected private key from KeyFile, casts it to an RSA key (any other
    ''' key type throws here), signs the UTF-8 bytes of the chain with SHA-256 and RSA through
    ''' BouncyCastle, and stores the Base64 signature as the Sello attribute.
    ''' </summary>
    Private Sub SellarXML(KeyFile As String, Pass As String, CerFile As String, ByRef XMLstring As Xml.Linq.XDocument, Cadena As String)
        Dim PEMKeyInfo() As Byte
        Dim KeyParameter As Org.BouncyCastle.Crypto.AsymmetricKeyParameter
        Dim sHash As String
        PEMKeyInfo = File.ReadAllBytes(KeyFile)
        KeyParameter = Org.BouncyCastle.Security.PrivateKeyFactory.DecryptKey(Pass.ToCharArray, PEMKeyInfo)
        Dim rsaKey As Org.BouncyCastle.Crypto.Parameters.RsaKeyParameters = CType(KeyParameter, Org.BouncyCastle.Crypto.Parameters.RsaKeyParameters)
        Dim sig As Org.BouncyCastle.Crypto.ISigner = Org.BouncyCastle.Security.SignerUtilities.GetSigner("SHA-256withRSA")
        sig.Init(True, rsaKey)
        Dim inbytes() As Byte = System.Text.Encoding.UTF8.GetBytes(Cadena)
        sig.BlockUpdate(inbytes, 0, inbytes.Length)
        Dim resultado() As Byte = sig.GenerateSignature()
        sHash = Convert.ToBase64String(resultado)
        ' Asignas el Sello al Documento Xml 
        XMLstring.Root.SetAttributeValue("Sello", sHash)

        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing
    End Sub
    ''' <summary>
    ''' Stores the Base64 of the raw certificate bytes read from CerFile in the Certificado
    ''' attribute of the root.
    ''' </summary>
    Public Sub AgregaCertificado(CerFile As String, ByRef XMLstring As Xml.Linq.XDocument)
        Dim Certificado As String
        Dim sCert As String
        Dim cspParams As New System.Security.Cryptography.CspParameters
        cspParams.KeyContainerName = CerFile
        Dim rsa As New System.Security.Cryptography.RSACryptoServiceProvider(cspParams)
        rsa.PersistKeyInCsp = False
        rsa.Clear()
        Dim cers As System.Security.Cryptography.X509Certificates.X509Certificate = System.Security.Cryptography.X509Certificates.X509Certificate.CreateFromCertFile(CerFile)
        sCert = cers.ToString(True)

        Debug.WriteLine(sCert)

        Dim resultado() As Byte = cers.GetRawCertData
        Certificado = Convert.ToBase64String(resultado)
        XMLstring.Root.SetAttributeValue("Certificado", Certificado)


    End Sub
    ''' <summary>
    ''' Builds NoCertificado from the serial number string by taking the characters at odd indexes
    ''' 1, 3, and so on up to 39, which yields 20 characters; the string must have at least 40
    ''' characters or Substring throws. Example: a serial beginning "3330" contributes "30". The
    ''' attribute is rewritten on each pass and ends with the full value.
    ''' </summary>
    Public Sub AgregaNoCertificado(CerFile As String, ByRef XMLstring As Xml.Linq.XDocument)
        Dim cer2 As System.Security.Cryptography.X509Certificates.X509Certificate = System.Security.Cryptography.X509Certificates.X509Certificate.CreateFromCertFile(CerFile)
        Dim SerialNumber As String = cer2.GetSerialNumberString
        Dim X509Cert2 As New System.Security.Cryptography.X509Certificates.X509Certificate2(CerFile)
        Dim sCert As String = X509Cert2.ToString(True)

        Dim NoCertificado As String = ""

        Dim i As Integer = 1
        While i <= 40
            Dim dat As String = SerialNumber.Substring(i, 1)
            NoCertificado += dat
            XMLstring.Root.SetAttributeValue("NoCertificado", NoCertificado)

            i += 2
        End While

    End Sub


End Class
