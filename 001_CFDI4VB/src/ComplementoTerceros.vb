' Builds a version 4.0 CFDI invoice that carries a third-party ("terceros") complement, writes it
' to an XML file and seals it with the issuer's certificate and private key. Callers fill shared
' fields through the public Agregar and header methods. Lists accumulate across calls and are
' turned into arrays on the serializable model objects. CrearFacturaXML assembles the model
' through CrearXML, may check the issuer RFC with a remote registration service, serializes and
' reloads the file, inserts the certificate and its number, builds the original chain through an
' XSLT stylesheet, signs it with SHA-256/RSA and saves the file again. ValidarXML is a separate
' schema check that reports its messages through its ByRef argument.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO.Path
Imports System.IO
Imports System.Xml.Linq
Imports System.Xml.Xsl
Imports System.Net
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Security
Imports System.Text
Imports System.Diagnostics
Imports System.Environment
''' <summary>
''' Collects the invoice data through the Agregar methods, then CrearFacturaXML serializes,
''' certifies and seals it. Use one instance per invoice: most lists only grow and are never reset.
''' </summary>
Public Class ComplementoTerceros
    'Variables comprobante
    Private cComprobante As New Comprobante
    'Objetos de Comprobante
    Private cInformacionGlobal As New ComprobanteInformacionGlobal
    ''' <summary>
    ''' cCFDIRelacionados and cCFDIRelacionado are rebuilt from the lists below after each add, so
    ''' the model holds the copy made by the latest add.
    ''' </summary>
    Private cCFDIRelacionados() As ComprobanteCfdiRelacionados
    Private cCFDIRelacionado() As ComprobanteCfdiRelacionadosCfdiRelacionado
    Private cEmisor As New ComprobanteEmisor
    Private cReceptor As New ComprobanteReceptor
    Private cConceptos() As ComprobanteConcepto
    Private cComplementoConcepto As New ComprobanteConceptoComplementoConcepto
    Private cInformacionAduanera() As ComprobanteConceptoInformacionAduanera
    Private cInformacionAduanerap() As ComprobanteConceptoParteInformacionAduanera
    Private cCuentaPredial() As ComprobanteConceptoCuentaPredial
    Private cImpuestos As New ComprobanteImpuestos
    ''' <summary>
    ''' Traslados and Retenciones are written both by impuestosNivelComprobante and by the
    ''' AgregarImpuesto path, so whichever ran last decides what CrearXML sees.
    ''' </summary>
    Private Traslados() As ComprobanteImpuestosTraslado
    Private Retenciones() As ComprobanteImpuestosRetencion
    Private cParte() As ComprobanteConceptoParte
    ''' <summary>
    ''' CrearXML copies Traslados onto the invoice taxes only when total is nonzero, and Retenciones
    ''' only when Total1 is nonzero.
    ''' </summary>
    Dim total As Decimal = 0.0
    Dim Total1 As Decimal = 0.0
    Private cSchemma As String
    Public resultado As String 'Elemento Complemento Terceros
    ''' <summary>
    ''' Root of the third-party complement; AgregarComplementoConceptoPCT fills it and
    ''' crearComplemtoConcepto serializes it.
    ''' </summary>
    Dim cPCtaTerceros As New PorCuentadeTerceros


    Dim cinformacionFiscalTercero As New PorCuentadeTercerosInformacionFiscalTercero
    ''' <summary>
    ''' Holds customs entries, parts and property accounts in the order their methods were called,
    ''' and the complement's Items array keeps that order.
    ''' </summary>
    Dim cItems As New List(Of Object)
    Dim cImpuestosPCtaTerceros As New PorCuentadeTercerosImpuestos
    Dim glObjects As New List(Of Object)
    Dim InfAduanera As New PorCuentadeTercerosInformacionAduanera
    Dim InfAduaneraParte As New List(Of t_InformacionAduanera)
    Dim Parte_PCT As New PorCuentadeTercerosParte
    Dim CuentaPredial As New PorCuentadeTercerosCuentaPredial
    ''' <summary>
    ''' Third-party transfers and retentions gathered by AgregarImpuestosT and copied by
    ''' AgregarComplementoConceptoPCT at the moment it runs.
    ''' </summary>
    Dim Traslado_Terceros As New List(Of PorCuentadeTercerosImpuestosTraslado)
    Dim Retencion_Terceros As New List(Of PorCuentadeTercerosImpuestosRetencion)


    ''' <summary>
    ''' Invoice-level entries from impuestosNivelComprobante, at most one of each per call.
    ''' </summary>
    Dim Tras As New List(Of ComprobanteImpuestosTraslado)
    Dim Ret As New List(Of ComprobanteImpuestosRetencion)
    ''' <summary>
    ''' Cfdis holds the UUIDs of the group being built, and CFDIRelacionados holds the finished
    ''' groups.
    ''' </summary>
    Dim Cfdis As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado)
    Dim CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados)
    Dim Conceptos As New List(Of ComprobanteConcepto)
    ''' <summary>
    ''' Concept-level taxes; AgregarImpuestosConcepto adds to these lists and refreshes the arrays
    ''' on cImpuestosC.
    ''' </summary>
    Dim cTraslado As New List(Of ComprobanteConceptoImpuestosTraslado)
    Dim cRetencion As New List(Of ComprobanteConceptoImpuestosRetencion)
    Dim cImpuestosC As New ComprobanteConceptoImpuestos




    ''' <summary>
    ''' Invoice-level entries from AgregarImpuesto, summed again into the totals on every add.
    ''' </summary>
    Dim RetencionesI As New List(Of ComprobanteImpuestosRetencion)
    Dim TrasladosI As New List(Of ComprobanteImpuestosTraslado)


    ''' <summary>
    ''' Collects the validation messages appended by settings_ValidationEventHandler while
    ''' ValidarXML reads a document.
    ''' </summary>
    Dim TotErrores As New StringBuilder


#Region "Complemento Concepto Terceros"
    ''' <summary>
    ''' Serializes cPCtaTerceros to a temp file, loads it back as an XmlDocument and stores its root
    ''' element as the single entry of cComplementoConcepto.Any, so the complement travels inside
    ''' the concept as raw XML. The temp file is deleted once it has been loaded.
    ''' </summary>
    Private Function crearComplemtoConcepto() As ComprobanteConceptoComplementoConcepto
        With Me.cPCtaTerceros
            Dim strPath As String = My.Computer.FileSystem.GetTempFileName()
            Dim writer As XmlTextWriter = New XmlTextWriter(strPath, System.Text.Encoding.UTF8)
            Dim ns As XmlSerializerNamespaces = New XmlSerializerNamespaces
            ns.Add("terceros", "http://www.sat.gob.mx/terceros")
            Dim serializer As System.Xml.Serialization.XmlSerializer
            serializer = New System.Xml.Serialization.XmlSerializer(GetType(PorCuentadeTerceros))
            Try
                serializer.Serialize(writer, Me.cPCtaTerceros, ns)
            Finally
                ' Closing the writer here flushes the file before it is loaded and releases it so
                ' that File.Delete can remove it.
                writer.Close()
            End Try
            'Load the xml file
            Dim doc As Xml.XmlDocument
            doc = New XmlDocument
            doc.Load(strPath)
            System.IO.File.Delete(strPath)
            ' The terceros prefix is declared on the invoice root through the namespace list in
            ' CrearFacturaXML, so the copy declared on this element is dropped; the element keeps
            ' its namespace.
            doc.DocumentElement.RemoveAttribute("xmlns:terceros")

            Dim objConceptos As XmlElement = doc.DocumentElement
            Dim cConceptos() As XmlElement = {objConceptos}
            ' The Any array has exactly one element, the whole serialized complement.
            Me.cComplementoConcepto.Any = cConceptos.ToArray
        End With
        Return Me.cComplementoConcepto
    End Function

    ''' <param name="rfc">Clave del Registro Federal de Contribuyentes del tercero a cuenta del cuál se realiza la operación.</param>
    ''' <param name="nombre">Nombre, denominación o razón social del tercero a cuenta del cuál se realiza la operación.</param>
    Public Sub AgregarComplementoConceptoPCT(ByVal rfc As String, Optional ByVal nombre As String = Nothing)
        ' Takes a snapshot: Items and the tax arrays are copied with ToArray, so customs entries,
        ' parts, property accounts and AgregarImpuestosT calls must come before this call, and
        ' later ones are not seen unless it is called again. InformacionFiscalTercero is the
        ' shared object itself, so InformacionFiscalT calls made afterwards still show up.
        With Me.cPCtaTerceros
            .version = "1.1"
            .rfc = rfc
            .nombre = nombre
            .InformacionFiscalTercero = cinformacionFiscalTercero
            .Items = Me.cItems.ToArray
            ' Example: two transfers and no retentions give an Impuestos holding only Traslados
            ' with two entries, and when neither list has entries Impuestos is Nothing.
            .Impuestos = IIf(Me.Traslado_Terceros.Count <> 0 And Me.Retencion_Terceros.Count <> 0, New PorCuentadeTercerosImpuestos With {.Retenciones = Me.Retencion_Terceros.ToArray, .Traslados = Me.Traslado_Terceros.ToArray}, _
                                    IIf(Me.Traslado_Terceros.Count <> 0, New PorCuentadeTercerosImpuestos With {.Traslados = Me.Traslado_Terceros.ToArray}, IIf(Me.Retencion_Terceros.Count <> 0, New PorCuentadeTercerosImpuestos With {.Retenciones = Me.Retencion_Terceros.ToArray}, Nothing)))
        End With
    End Sub

    ''' <summary>
    ''' Define la ubicación, conformada por los datos que identifican el domicilio fiscal en donde se encuentra registrado el tercero a cuenta del cuál se efectúa la operación.
    ''' </summary>
    ''' <param name="calle">Nombre de la calle en donde se encuentra el domicilio del vendedor, arrendador o donante.</param>
    ''' <param name="noExterior">Número particular en donde se encuentra el domicilio del vendedor, arrendador o donante, si no cuenta con número, se registrara “S/N”.</param>
    ''' <param name="noInterior">Número interior del domicilio en donde se encuentra el domicilio del vendedor, arrendador o donante.</param>
    ''' <param name="colonia">Nombre de la colonia en donde se encuentra el domicilio del vendedor, arrendador o donante.</param>
    ''' <param name="localidad">Nombre de la localidad en donde se encuentra el domicilio.</param>
    ''' <param name="referencia">Referencia alfanumérica adicional para complementar el domicilio del vendedor, arrendador o donante.</param>
    ''' <param name="municipio">Nombre del municipio o delegación en donde se encuentra el domicilio del vendedor, arrendador o donante.</param>
    ''' <param name="estado">Nombre del estado o entidad federativa, en donde se encuentra el domicilio del vendedor, arrendador o donante.</param>
    ''' <param name="pais">Nombre del país, país donde se encuentra el domicilio del proveedor, arrendador o donante.</param>
    ''' <param name="codigoPostal">Código postal, en donde se encuentra el domicilio del vendedor, arrendador o donante.</param>
    Public Sub InformacionFiscalT(ByVal calle As String, ByVal municipio As String, ByVal estado As String, ByVal pais As String, ByVal codigoPostal As String, Optional ByVal noExterior As String = Nothing, Optional ByVal noInterior As String = Nothing, Optional ByVal colonia As String = Nothing, Optional ByVal localidad As String = Nothing, Optional ByVal referencia As String = Nothing)
        ' Every call overwrites the same object, so optional parts left out become Nothing instead
        ' of keeping an earlier value.
        With Me.cinformacionFiscalTercero
            .calle = calle
            .noExterior = noExterior
            .noInterior = noInterior
            .colonia = colonia
            .localidad = localidad
            .referencia = referencia
            .municipio = municipio
            .estado = estado
            .pais = pais
            .codigoPostal = codigoPostal
        End With
    End Sub

#Region "Metodos Utilizados en Complemento de Terceros y PCT"
    'Metodos Utilizados por PCT----------------------------------------------------------
    Public Sub InformacionAduanera(ByVal numero As String, ByVal fecha As Date, Optional aduana As String = Nothing)
        ' Creating a new object on each call keeps the entries already in cItems from being
        ' changed by this one.
        Me.InfAduanera = New PorCuentadeTercerosInformacionAduanera
        With Me.InfAduanera
            .numero = numero
            .fecha = fecha
            .aduana = aduana
        End With
        ' VB string comparison treats Nothing and "" as equal, so an empty or missing numero adds
        ' a Nothing entry to cItems in place of the customs object.
        Me.cItems.Add(IIf(numero <> Nothing, Me.InfAduanera, Nothing))
    End Sub

    Public Sub ParteInformacionAduanera(ByVal numero As String, ByVal fecha As Date, Optional aduana As String = Nothing)
        Me.InfAduaneraParte.Add(New t_InformacionAduanera With {.aduana = aduana, .fecha = fecha, .numero = numero})
    End Sub

    Public Sub AgregarParte(ByVal cantidad As String, ByVal descripcion As String, Optional unidad As String = Nothing, Optional noIdentificacion As String = Nothing, Optional valorUnitario As String = Nothing, Optional importe As String = Nothing)
        ' Each part is a new object, so parts already in cItems keep their values, and the part
        ' takes its position among the customs and property entries at the moment of the call.
        Me.Parte_PCT = New PorCuentadeTercerosParte
        With Me.Parte_PCT
            ' InfAduaneraParte is cleared after each part, so each part gets the customs entries
            ' added since the previous part. Call ParteInformacionAduanera before AgregarParte.
            .InformacionAduanera = IIf(Me.InfAduaneraParte.ToArray.Length > 0, Me.InfAduaneraParte.ToArray, Nothing)
            .cantidad = cantidad
            .unidad = unidad
            .noIdentificacion = noIdentificacion
            .descripcion = descripcion
            .valorUnitario = valorUnitario
            ' IIf returns Nothing for empty text, which becomes False, so the valorUnitario
            ' attribute is written only for non-empty text; importeSpecified below follows the
            ' same rule.
            .valorUnitarioSpecified = IIf(valorUnitario <> "", True, Nothing)
            .importe = importe
            .importeSpecified = IIf(importe <> "", True, Nothing)
        End With
        Me.cItems.Add(Me.Parte_PCT)
        Me.InfAduaneraParte.Clear()
    End Sub

    Public Sub CuentaPredialT(ByVal numero As String)
        Me.CuentaPredial = New PorCuentadeTercerosCuentaPredial
        With Me.CuentaPredial
            .numero = numero
        End With
        ' Same rule as InformacionAduanera: an empty or missing numero adds a Nothing entry.
        Me.cItems.Add(IIf(numero <> Nothing, Me.CuentaPredial, Nothing))
    End Sub

    ''' <summary>
    ''' Accepts up to five transfer slots and five retention slots per call. A slot is added only
    ''' when its importe text is non-empty, and repeated calls keep appending. Example:
    ''' TrasladoImporte "16.00" with RetenidoImporte2 "10.00" adds one IVA transfer and one ISR
    ''' retention, using the default tax kinds.
    ''' </summary>
    Public Sub AgregarImpuestosT(Optional TrasladoImpuesto As PorCuentadeTercerosImpuestosTrasladoImpuesto = PorCuentadeTercerosImpuestosTrasladoImpuesto.IVA, Optional TrasladoTasa As String = Nothing, Optional TrasladoImporte As String = Nothing, _
                             Optional RetenidoImpuesto As PorCuentadeTercerosImpuestosRetencionImpuesto = PorCuentadeTercerosImpuestosRetencionImpuesto.ISR, Optional RetenidoImporte As String = Nothing, _
                             Optional TrasladoImpuesto2 As PorCuentadeTercerosImpuestosTrasladoImpuesto = PorCuentadeTercerosImpuestosTrasladoImpuesto.IVA, Optional TrasladoTasa2 As String = Nothing, Optional TrasladoImporte2 As String = Nothing, _
                             Optional RetenidoImpuesto2 As PorCuentadeTercerosImpuestosRetencionImpuesto = PorCuentadeTercerosImpuestosRetencionImpuesto.ISR, Optional RetenidoImporte2 As String = Nothing, _
                             Optional TrasladoImpuesto3 As PorCuentadeTercerosImpuestosTrasladoImpuesto = PorCuentadeTercerosImpuestosTrasladoImpuesto.IVA, Optional TrasladoTasa3 As String = Nothing, Optional TrasladoImporte3 As String = Nothing, _
                             Optional RetenidoImpuesto3 As PorCuentadeTercerosImpuestosRetencionImpuesto = PorCuentadeTercerosImpuestosRetencionImpuesto.ISR, Optional RetenidoImporte3 As String = Nothing, _
                             Optional TrasladoImpuesto4 As PorCuentadeTercerosImpuestosTrasladoImpuesto = PorCuentadeTercerosImpuestosTrasladoImpuesto.IVA, Optional TrasladoTasa4 As String = Nothing, Optional TrasladoImporte4 As String = Nothing, _
                             Optional RetenidoImpuesto4 As PorCuentadeTercerosImpuestosRetencionImpuesto = PorCuentadeTercerosImpuestosRetencionImpuesto.ISR, Optional RetenidoImporte4 As String = Nothing, _
                             Optional TrasladoImpuesto5 As PorCuentadeTercerosImpuestosTrasladoImpuesto = PorCuentadeTercerosImpuestosTrasladoImpuesto.IVA, Optional TrasladoTasa5 As String = Nothing, Optional TrasladoImporte5 As String = Nothing, _
                             Optional RetenidoImpuesto5 As PorCuentadeTercerosImpuestosRetencionImpuesto = PorCuentadeTercerosImpuestosRetencionImpuesto.ISR, Optional RetenidoImporte5 As String = Nothing)


        If TrasladoImporte <> "" Then Me.Traslado_Terceros.Add(New PorCuentadeTercerosImpuestosTraslado With {.impuesto = TrasladoImpuesto, .tasa = TrasladoTasa, .importe = TrasladoImporte})
        If RetenidoImporte <> "" Then Me.Retencion_Terceros.Add(New PorCuentadeTercerosImpuestosRetencion With {.impuesto = RetenidoImpuesto, .importe = RetenidoImporte})
        If TrasladoImporte2 <> "" Then Me.Traslado_Terceros.Add(New PorCuentadeTercerosImpuestosTraslado With {.impuesto = TrasladoImpuesto2, .tasa = TrasladoTasa2, .importe = TrasladoImporte2})
        If RetenidoImporte2 <> "" Then Me.Retencion_Terceros.Add(New PorCuentadeTercerosImpuestosRetencion With {.impuesto = RetenidoImpuesto2, .importe = RetenidoImporte2})
        If TrasladoImporte3 <> "" Then Me.Traslado_Terceros.Add(New PorCuentadeTercerosImpuestosTraslado With {.impuesto = TrasladoImpuesto3, .tasa = TrasladoTasa3, .importe = TrasladoImporte3})
        If RetenidoImporte3 <> "" Then Me.Retencion_Terceros.Add(New PorCuentadeTercerosImpuestosRetencion With {.impuesto = RetenidoImpuesto3, .importe = RetenidoImporte3})
        If TrasladoImporte4 <> "" Then Me.Traslado_Terceros.Add(New PorCuentadeTercerosImpuestosTraslado With {.impuesto = TrasladoImpuesto4, .tasa = TrasladoTasa4, .importe = TrasladoImporte4})
        If RetenidoImporte4 <> "" Then Me.Retencion_Terceros.Add(New PorCuentadeTercerosImpuestosRetencion With {.impuesto = RetenidoImpuesto4, .importe = RetenidoImporte4})
        If TrasladoImporte5 <> "" Then Me.Traslado_Terceros.Add(New PorCuentadeTercerosImpuestosTraslado With {.impuesto = TrasladoImpuesto5, .tasa = TrasladoTasa5, .importe = TrasladoImporte5})
        If RetenidoImporte5 <> "" Then Me.Retencion_Terceros.Add(New PorCuentadeTercerosImpuestosRetencion With {.impuesto = RetenidoImpuesto5, .importe = RetenidoImporte5})

    End Sub

#End Region

#End Region

#Region "Impuestos Nivel Comprobante"
    ''' <summary>
    ''' Each call adds at most one retention and one transfer, rebuilds the arrays from the lists
    ''' and writes them onto cImpuestos. A total is set, together with its Specified flag, only when
    ''' it is passed, and an empty string counts as passed because the test is IsNot Nothing.
    ''' </summary>
    Public Sub impuestosNivelComprobante(Optional ByVal TotalImpuestosRetenidos As String = Nothing, Optional ByVal TotalImpuestosTrasladados As String = Nothing, Optional ByVal RetImpuesto As String = Nothing, Optional ByVal RetImporte As String = Nothing, _
                                         Optional ByVal TrasImpuesto As String = Nothing, Optional ByVal TrasTipoFactor As String = Nothing, Optional ByVal TrasTasaOCuota As String = Nothing, Optional ByVal TrasImporte As String = Nothing, Optional ByVal TrasBase As String = Nothing)
        If RetImporte <> "" Then
            Me.Ret.Add(New ComprobanteImpuestosRetencion With {.Importe = RetImporte, .Impuesto = RetImpuesto})
            Me.Retenciones = Me.Ret.ToArray
        End If
        If TrasImporte <> "" Then
            Me.Tras.Add(New ComprobanteImpuestosTraslado With {.Base = TrasBase, .Importe = TrasImporte, .Impuesto = TrasImpuesto, .TasaOCuota = TrasTasaOCuota, .TipoFactor = TrasTipoFactor})
            Me.Traslados = Me.Tras.ToArray
        End If
        With Me.cImpuestos
            If TotalImpuestosRetenidos IsNot Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                .TotalImpuestosRetenidos = TotalImpuestosRetenidos
            End If
            If TotalImpuestosTrasladados IsNot Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                .TotalImpuestosTrasladados = TotalImpuestosTrasladados
            End If
            ' The retention array is attached only when this call carried a retention importe,
            ' while the transfer array is attached whenever one exists, including one left by
            ' AgregarImpuesto.
            If Me.Retenciones IsNot Nothing And RetImporte IsNot Nothing Then .Retenciones = Me.Retenciones
            If Me.Traslados IsNot Nothing Then .Traslados = Me.Traslados
        End With
    End Sub
#End Region

#Region "Descripcion de Clases"
    ''' <summary>
    ''' Builds a new table on each read. Its single entry, CFDv40, is a space-separated list of
    ''' namespace and schema-location pairs; Comprobante uses it as the invoice's schema location
    ''' and ValidarXML splits it into pairs.
    ''' </summary>
    Public ReadOnly Property Schemma As Hashtable
        Get
            Dim tabla As New Hashtable
            tabla.Add("CFDv40", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd http://www.sat.gob.mx/terceros http://www.sat.gob.mx/sitio_internet/cfd/terceros/terceros11.xsd")
            Return tabla
        End Get
    End Property
#End Region

#Region "Comprobante"
    ''' <summary>
    ''' Attaches the collected parts to cComprobante and returns that same instance, so a second
    ''' call works on the same object.
    ''' </summary>
    Private Function CrearXML() As Comprobante
        With Me.cComprobante
            With Me.cComprobante
                ' Global information is included only after AgregarInformacionGlobal has set
                ' Periodicidad.
                If Me.cInformacionGlobal.Periodicidad IsNot Nothing Then .InformacionGlobal = Me.cInformacionGlobal
                ' The test is on the UUID array, but what gets attached is the list of groups, and
                ' groups exist only once AgregarCFDIRelacionados has run.
                If Me.cCFDIRelacionado IsNot Nothing Then .CfdiRelacionados = Me.cCFDIRelacionados
                .Emisor = Me.cEmisor
                .Receptor = Me.cReceptor
                .Conceptos = Me.cConceptos
                .Impuestos = Me.cImpuestos
                If Me.Traslados IsNot Nothing Then
                    If Me.Retenciones IsNot Nothing Then
                        .Impuestos = Me.cImpuestos
                    End If
                End If
                ' These replace the arrays already on Impuestos only when the matching running
                ' amount is nonzero.
                With .Impuestos
                    If Not total = 0.0 Then .Traslados = Me.Traslados
                    If Not Total1 = 0.0 Then .Retenciones = Me.Retenciones
                End With
            End With
        End With
        Return Me.cComprobante
    End Function
#End Region

#Region "Comprobante atributos"
    ''' <summary>
    ''' Sets the header attributes. Sello, NoCertificado and Certificado start empty and are filled
    ''' by CrearFacturaXML after serialization; each optional attribute that has a Specified flag is
    ''' emitted only when its argument is not Nothing.
    ''' </summary>
    Public Sub Comprobante(ByVal Fecha As Date, ByVal SubTotal As String, ByVal Moneda As String, ByVal Total As String, ByVal TipoDeComprobante As String, Exportacion As String, ByVal LugarDeExpedicion As String, Optional ByVal Serie As String = Nothing, Optional ByVal Folio As String = Nothing, Optional ByVal FormaPago As String = Nothing, Optional ByVal CondicionesDePago As String = Nothing, _
                           Optional ByVal Descuento As String = Nothing, Optional ByVal TipoCambio As String = Nothing, Optional ByVal MetodoPago As String = Nothing, Optional ByVal Confirmacion As String = Nothing)
        With Me.cComprobante

            .Version = "4.0"
            .SchemaLocalization = Schemma.Item("CFDv40")
            .LugarExpedicion = LugarDeExpedicion
            .Serie = Serie
            .Folio = Folio
            .Fecha = Fecha
            .Sello = ""
            ' In a single-line If, every colon-separated statement after Else belongs to the Else
            ' branch, so the value and its flag are set together.
            If FormaPago Is Nothing Then .FormaPagoSpecified = False Else : .FormaPago = FormaPago : .FormaPagoSpecified = True
            .NoCertificado = ""
            .Certificado = ""
            .CondicionesDePago = CondicionesDePago
            .SubTotal = SubTotal
            If Descuento Is Nothing Then .DescuentoSpecified = False Else : .Descuento = Descuento : .DescuentoSpecified = True
            If TipoCambio Is Nothing Then .TipoCambioSpecified = False Else : .TipoCambioSpecified = True : .TipoCambio = TipoCambio
            .Moneda = Moneda
            .Total = Total
            .TipoDeComprobante = TipoDeComprobante
            .Exportacion = Exportacion
            If MetodoPago Is Nothing Then .MetodoPagoSpecified = False Else : .MetodoPago = MetodoPago : .MetodoPagoSpecified = True
            .Confirmacion = Confirmacion
        End With
    End Sub
#End Region

#Region "InformaciónGlobal"
    ''' <summary>
    ''' CrearXML includes this block only when Periodicidad is not Nothing.
    ''' </summary>
    Public Sub AgregarInformacionGlobal(ByVal Periodicidad As String, ByVal Meses As String, ByVal Año As String)
        Me.cInformacionGlobal.Periodicidad = Periodicidad
        Me.cInformacionGlobal.Meses = Meses
        Me.cInformacionGlobal.Año = Año
    End Sub
#End Region

#Region "CFDIRelacionado"
    ''' <summary>
    ''' cCFDIRelacionado is refreshed on each add and is the field CrearXML tests to decide whether
    ''' related documents are included.
    ''' </summary>
    Public Sub AgregarCFDIRelacionado(Optional ByVal UUID As String = Nothing)
        Me.Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado With {.UUID = UUID})
        Me.cCFDIRelacionado = Cfdis.ToArray
    End Sub

#End Region

#Region "CFDIRelacionados"
    Public Sub AgregarCFDIRelacionados(ByVal TipoRelacion As String)
        ' Copies the UUIDs added so far, so the AgregarCFDIRelacionado calls must come first. That
        ' list is then cleared, so a later group carries only the UUIDs added after this one.
        Me.CFDIRelacionados.Add(New ComprobanteCfdiRelacionados With {.TipoRelacion = TipoRelacion, .CfdiRelacionado = Me.Cfdis.ToArray})
        Me.Cfdis.Clear()
        Me.cCFDIRelacionados = CFDIRelacionados.ToArray

    End Sub
#End Region

#Region "Emisor"
    Public Sub AgregarEmisor(ByVal Rfc As String, ByVal RegimenFiscal As String, ByVal Nombre As String, Optional FacAtrAdquirente As String = Nothing)
        With Me.cEmisor
            .Rfc = Rfc
            .Nombre = Nombre
            .RegimenFiscal = RegimenFiscal
            .FacAtrAdquirente = FacAtrAdquirente
        End With
    End Sub
#End Region

#Region "Receptor"
    Public Sub AgregarReceptor(ByVal Rfc As String, ByVal UsoCFDI As String, ByVal Nombre As String, ByVal DomicilioFiscalReceptor As String, ByVal RegimenFiscalReceptor As String, _
                               Optional ByVal ResidenciaFiscal As String = Nothing, Optional ByVal NumRegIdTrib As String = Nothing)
        With Me.cReceptor
            .Rfc = Rfc
            .UsoCFDI = UsoCFDI
            .Nombre = Nombre
            .DomicilioFiscalReceptor = DomicilioFiscalReceptor
            ' When a residence is given, both the value and its Specified flag are set; when it is
            ' absent, only the value is assigned.
            If ResidenciaFiscal Is Nothing Then .ResidenciaFiscal = False Else : .ResidenciaFiscal = ResidenciaFiscal : .ResidenciaFiscalSpecified = True
            .NumRegIdTrib = NumRegIdTrib
            .RegimenFiscalReceptor = RegimenFiscalReceptor
        End With
    End Sub
#End Region

#Region "Impuestos"

#Region "ImpuestosConcepto"

    ''' <summary>
    ''' Adds at most one concept transfer and one concept retention per call to running lists and
    ''' replaces cImpuestosC's arrays with fresh copies. An entry is added only when its base is
    ''' non-empty, and transfers mark Importe and TasaOCuota as specified even when those arguments
    ''' are missing.
    ''' </summary>
    Public Sub AgregarImpuestosConcepto(Optional ByVal TrasladoImpuestoc As String = Nothing, Optional ByVal TrasladoBase As String = Nothing, Optional ByVal TrasladoTasaOCuota As String = Nothing, Optional ByVal TrasladoTipoFactor As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing, _
                            Optional ByVal RetenidoImpuestoc As String = Nothing, Optional ByVal RetencionBase As String = Nothing, Optional ByVal RetencionTasaOCuota As String = Nothing, Optional ByVal RetencionTipoFactor As String = Nothing, Optional ByVal RetencionImporte As String = Nothing)

        If TrasladoBase <> "" And TrasladoBase <> Nothing Then
            Me.cTraslado.Add(New ComprobanteConceptoImpuestosTraslado With {.Impuesto = TrasladoImpuestoc, .Base = TrasladoBase, .Importe = TrasladoImporte, .ImporteSpecified = True, .TasaOCuota = TrasladoTasaOCuota, .TasaOCuotaSpecified = True, .TipoFactor = TrasladoTipoFactor})
            If Me.cTraslado.Count <> 0 Then Me.cImpuestosC.Traslados = Me.cTraslado.ToArray()

        End If
        If RetencionBase <> "" And RetencionBase <> Nothing Then
            Me.cRetencion.Add(New ComprobanteConceptoImpuestosRetencion With {.Impuesto = RetenidoImpuestoc, .Base = RetencionBase, .Importe = RetencionImporte, .TasaOCuota = RetencionTasaOCuota, .TipoFactor = RetencionTipoFactor})
            If Me.cRetencion.Count <> 0 Then Me.cImpuestosC.Retenciones = Me.cRetencion.ToArray()

        End If
    End Sub
#End Region


    ''' <summary>
    ''' Records the retention first, then the transfer, each into its own running list with its
    ''' total recomputed. The importe strings are converted to Decimal when they are passed, so
    ''' Nothing becomes 0 and text that is not a number throws at the call that receives it.
    ''' </summary>
    Public Sub AgregarImpuesto(ByVal TrasladoBase As String, ByVal TrasladoImpuesto As String, ByVal TrasladoTipoFactor As String, Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing, _
                            Optional ByVal RetenidoImpuesto As String = Nothing, Optional ByVal RetenidoImporte As String = Nothing)

        AgregarRetenciones(RetenidoImpuesto, RetenidoImporte)
        AgregarTraslados(TrasladoBase, TrasladoImpuesto, TrasladoTipoFactor, TrasladoTasa, TrasladoImporte)

    End Sub


   
    ''' <summary>
    ''' A retention is added only when RetenidoImpuesto is given, and TotalImpuestosRetenidos then
    ''' becomes the sum of every retention added so far. Example: 10.50 and then 4.25 across two
    ''' calls give "14.75"; the format has no group separator, so 1234.5 gives "1234.50".
    ''' </summary>
    Private Sub AgregarRetenciones(Optional ByVal RetenidoImpuesto As String = Nothing, Optional ByVal RetenidoImporte As Decimal = 0.0)
        If Not RetenidoImpuesto Is Nothing Then Me.RetencionesI.Add(New ComprobanteImpuestosRetencion With {.Impuesto = RetenidoImpuesto, .Importe = RetenidoImporte})
        With Me.cImpuestos
            If Not RetenidoImpuesto Is Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                If Me.RetencionesI.Count > 0 Then .Retenciones = Me.RetencionesI.ToArray
                If Me.RetencionesI.Count > 0 Then
                    Dim sumaRetenido As Decimal = .Retenciones.Sum(Function(n) n.Importe)


                    .TotalImpuestosRetenidos = Format(sumaRetenido, "####0.00")

                Else
                    .TotalImpuestosRetenidos = "0.00"
                End If
            End If
        End With
        ' Set even when nothing was added, so after any AgregarImpuesto call Retenciones is an
        ' array, possibly empty, replacing whatever impuestosNivelComprobante left.
        Me.Retenciones = Me.RetencionesI.ToArray
    End Sub

    Private Sub AgregarTraslados(ByVal TrasladoBase As String, ByVal TrasladoImpuesto As String, ByVal TrasladoTipoFactor As String, Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As Decimal = 0.0)
        ' A transfer with importe 0 is listed when a Base is given. TotalImpuestosTrasladados is set
        ' whenever a Base is given, to "0.00" when nothing is listed.
        If Not TrasladoImporte = 0.0 OrElse TrasladoBase IsNot Nothing Then Me.TrasladosI.Add(New ComprobanteImpuestosTraslado With {.Base = TrasladoBase, .Impuesto = TrasladoImpuesto, .TipoFactor = TrasladoTipoFactor, .TasaOCuota = TrasladoTasa, .Importe = TrasladoImporte})
        With Me.cImpuestos
            If Not TrasladoBase Is Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                If Me.TrasladosI.Count > 0 Then .Traslados = Me.TrasladosI.ToArray
                If Me.TrasladosI.Count > 0 Then
                    ' Sums every transfer added so far; for example, 160 and 25.60 give "185.60".
                    Dim sumaTraslado As Decimal = .Traslados.Sum(Function(n) n.Importe)
                    .TotalImpuestosTrasladados = Format(sumaTraslado, "####0.00")
                Else
                    .TotalImpuestosTrasladados = "0.00"
                End If
            End If
        End With
        ' Same sharing as Retenciones: this overwrites the array that impuestosNivelComprobante
        ' set.
        Me.Traslados = Me.TrasladosI.ToArray

    End Sub
#End Region

    ''' <summary>
    ''' Returns True when the sealed file was saved and False otherwise; exceptions land in ErrorE,
    ''' and Errores is not written here. The order matters: the model is built, the issuer is
    ''' checked, the XML is written and reloaded, the certificate data is inserted, and only then is
    ''' the chain built and signed, so the signature is computed from the document as it will be
    ''' saved.
    ''' </summary>
    Public Function CrearFacturaXML(ByRef ZaltafenUser As String, _
                 ZaltafenPassword As String, _
                 ByVal KeyFile As String, _
                       ByVal Pass As String, _
                       ByVal CerFile As String, ByRef Errores As String, Optional Ruta As String = Nothing, Optional nameXML As String = Nothing, Optional RutaCadena As String = "", Optional ByRef ErrorE As Exception = Nothing) As Boolean
        Dim ValidaRFC As Boolean = False

        Dim comprobante As Comprobante = CrearXML()

        Dim RFC = cEmisor.Rfc


        ' An issuer RFC equal to one of these five values skips the remote check; any other RFC
        ' must be confirmed by the VerificarRFC service before any file is written.
        If RFC <> "EKU9003173C9" And RFC <> "IIA040805DZ4" And RFC <> "IVD920810GU2" And RFC <> "MISC491214B86" And RFC <> "XIQB891116QE4" Then
            Dim ValiRFCEmisorRequest As New VerificarRFC.get
            ValiRFCEmisorRequest.reseller_username = ZaltafenUser
            ValiRFCEmisorRequest.reseller_password = ZaltafenPassword
            ValiRFCEmisorRequest.taxpayer_id = RFC

            Try
                ' These settings apply to the whole process and stay in force for later requests
                ' made in it.
                Net.ServicePointManager.Expect100Continue = True
                System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
                Dim ValidaRFCEmisorResponse As New VerificarRFC.getResponse
                Dim registrationsoap As New VerificarRFC.RegistrationSOAP
                ValidaRFCEmisorResponse = registrationsoap.get(ValiRFCEmisorRequest)

                ' Any answer other than exactly one registered user ends with False, without
                ' setting Errores or ErrorE. An exception from the call also ends with False, with
                ' the exception in ErrorE.
                If Not ValidaRFCEmisorResponse.getResult.users.Length = 1 Then
                    Return False
                End If

            Catch ex As Exception
                ErrorE = ex
                Return False
            End Try
        End If
        ' The default destination is Documents\<RFC>\ under the current user's folder; a Ruta
        ' replaces it and gets a trailing backslash when it lacks one. Example: Ruta "D:\out" with
        ' nameXML "factura.xml" gives "D:\out\" and, after upper-casing and removing ".XML", the
        ' file "D:\out\FACTURA.xml".
        Try
            Dim username = System.Environment.UserName
            Dim NombreArchivo = "CFDI"
            Dim RutaSave = "C:\Users\" + username + "\Documents"
            Dim DestinoArchivo As String = RutaSave + "\" + RFC + "\"
            If Ruta <> "" Then
                If Ruta.Trim.EndsWith("\") Then
                    DestinoArchivo = Ruta
                Else
                    DestinoArchivo = Ruta + "\"
                End If
            End If
            If nameXML <> "" Then
                NombreArchivo = nameXML.ToUpper.Replace(".XML", "")
            End If
            ' Creates any missing folders along the path and does nothing when the folder already
            ' exists.
            My.Computer.FileSystem.CreateDirectory(DestinoArchivo)
            Dim FILE_NAME As String = System.IO.Path.Combine(DestinoArchivo, NombreArchivo + ".xml")
            If File.Exists(FILE_NAME) Then
                File.Delete(FILE_NAME)
            End If

            Dim writer As XmlTextWriter = New XmlTextWriter(FILE_NAME, System.Text.Encoding.UTF8)

            Dim ns As New XmlSerializerNamespaces()
            ns.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
            ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
 
            ' Declaring the terceros prefix on the root lets the complement elements use it
            ' without a declaration of their own.
            ns.Add("terceros", "http://www.sat.gob.mx/terceros")


            Dim serializer As XmlSerializer
           

            serializer = New XmlSerializer(GetType(Comprobante))
            Try
                serializer.Serialize(writer, comprobante, ns)
            Finally
                writer.Close()
            End Try
            ' Reloaded as an XDocument so attributes can be set on it and the document saved again
            ' under the same name.
            Dim xml As XDocument = XDocument.Load(FILE_NAME)

            'invocamos directorio base
            Dim appPath As String = AppDomain.CurrentDomain.BaseDirectory

            ' A given RutaCadena names a folder and the stylesheet file name is appended, so
            ' "C:\x" becomes "C:\x\cadenaoriginal_4_0.xslt". Otherwise the XSLT folder under the
            ' application's base directory is used.
            If RutaCadena <> "" Then
                RutaCadena = Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            End If

            If RutaCadena = "" Then
                RutaCadena = Combine(appPath, "XSLT\cadenaoriginal_4_0.xslt")
            End If

            AgregaCertificado(CerFile, xml)
            AgregaNoCertificado(CerFile, xml)

            ' GetCadenaOriginal strips empty attributes from this same document, so the saved file
            ' lacks them too; it also writes the chain next to the XML as cadenaPrueba_<name>.txt.
            Dim CadenaOriginal As String = GetCadenaOriginal(xml, RutaCadena, DestinoArchivo, NombreArchivo)
            ' A wrong password or an unreadable key throws here, and the method then returns False
            ' with the exception in ErrorE.
            SellarXML(KeyFile, Pass, CerFile, xml, CadenaOriginal)
            xml.Save(FILE_NAME)
            Return True
        Catch ex As Exception
            ErrorE = ex
            Return False
            End Try

    End Function

    ''' <summary>
    ''' Remueve los atributos vacíos, excepto Sello
    ''' </summary>
    ''' <remarks>METODO PARA QUITAR LOS DATOS VACIOS</remarks>
    Private Function RemoveAllemptys(ByVal el As XElement, Optional ByVal includeChilNodes As Boolean = False) As XElement

        'Remueve Los Atributos Vacíos
        Dim xAtr As XAttribute = el.LastAttribute
        Dim nxAtr As XAttribute

        ' Walks from the last attribute backwards and keeps the previous one before removing the
        ' current one, so a removal does not break the walk. Sello is kept even when empty.
        Do While xAtr IsNot Nothing
            nxAtr = xAtr.PreviousAttribute
            If xAtr.Value = "" Then
                If Not xAtr.Name = "Sello" Then
                    xAtr.Remove()
                End If
            End If
            xAtr = nxAtr
        Loop

        If includeChilNodes Then
            ' Descendants already returns every level below el, so each child call runs without
            ' recursion and every element is visited once.
            For Each hijo As XElement In el.Descendants
                RemoveAllemptys(hijo)
            Next
        End If

        Return el

    End Function
    Public Enum VersionCFDI
        CFDIv4_0
    End Enum

    ''' <summary>
    ''' Validates the document against every schema that Schemma lists. It returns False and fills
    ''' Errores when any message was collected.
    ''' </summary>
    Public Function ValidarXML(ByVal xml As XDocument, ByVal Version As VersionCFDI, ByRef Errores As String, Optional ByVal xsdNameSpace As String = "") As Boolean
        Dim ESVAlido As Boolean = True

        Dim xmlReaderSettings As New XmlReaderSettings()
        If String.IsNullOrEmpty(xsdNameSpace) Then xsdNameSpace = "http://www.sat.gob.mx/cfd/4"

        'invocamos directorio base
        Dim appPath As String = AppDomain.CurrentDomain.BaseDirectory
        ' The table value splits into alternating namespace and location tokens, and the loop adds
        ' the pairs (0,1), (2,3) and so on, so four tokens give two schemas. The locations are
        ' URLs, so adding them loads the schemas from there.
        Dim xsdpath() As String = CStr(Schemma("CFDv40")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)

        For i As Integer = 0 To xsdpath.Length - 2 Step 2
            xmlReaderSettings.Schemas.Add(xsdpath(i), xsdpath(i + 1))
        Next
        xmlReaderSettings.ValidationType = ValidationType.Schema
        ' Warnings reach the handler as well as errors.
        xmlReaderSettings.ValidationFlags = System.Xml.Schema.XmlSchemaValidationFlags.ReportValidationWarnings

        ' With a handler attached, validation problems are reported to it instead of being thrown,
        ' so reading continues to the end and all messages are gathered.
        AddHandler xmlReaderSettings.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        TotErrores.Clear()
        ' The document is written to a temp file so that it can be read through the validating
        ' reader, and reading every node is what triggers validation.
        Dim strPath As String = System.IO.Path.GetTempFileName()
        xml.Save(strPath)
        Using reader As XmlReader = XmlReader.Create(strPath, xmlReaderSettings)
            While reader.Read()
                'this code is intentionally left blank
            End While
        End Using
        System.IO.File.Delete(strPath)
        ' TotErrores is cleared at the start of each call, so only this document's messages count.
        If TotErrores.ToString <> "" Then
            ESVAlido = False
            Errores = TotErrores.ToString
        End If
        Return ESVAlido
    End Function

    Private Sub settings_ValidationEventHandler(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)
        TotErrores.Append(e.Message + vbCrLf)
    End Sub

    ''' <summary>
    ''' Removes empty attributes from the document passed in, in place, then transforms it with the
    ''' stylesheet and returns the transform's text output; both temp files are deleted in either
    ''' branch. When ruta is not empty, the chain is also written to ruta + "cadenaPrueba_" +
    ''' nameXML + ".txt", so ruta must end with a separator. For example, "C:\out\" with "FACTURA"
    ''' gives "C:\out\cadenaPrueba_FACTURA.txt".
    ''' </summary>
    Public Function GetCadenaOriginal(ByVal XMLstring As XDocument, ByVal fileXSLT As String, ByVal ruta As String, ByVal nameXML As String) As String

        Dim rootElement As XElement = XMLstring.Root

        RemoveAllemptys(rootElement, True)

        Dim tmpfn1 As String = System.IO.Path.GetTempFileName()
        Dim tmpfn2 As String = System.IO.Path.GetTempFileName()

        ' Saving the root writes the cleaned document, which the stylesheet then reads from this
        ' file.
        rootElement.Save(tmpfn1)

        ' Declare Transform of type XslCompiledTransform.
        Dim transform As New XslCompiledTransform()

        ' Load the stylesheet.
        transform.Load(fileXSLT)

        ' Transform the XML data.
        transform.Transform(tmpfn1, tmpfn2)
        transform = Nothing

        Dim sr As New System.IO.StreamReader(tmpfn2)
        GetCadenaOriginal = sr.ReadToEnd
        sr.Close()

        If ruta <> "" Then
            System.IO.File.WriteAllText(ruta + "cadenaPrueba_" + nameXML + ".txt", GetCadenaOriginal)
            System.IO.File.Delete(tmpfn2)
            System.IO.File.Delete(tmpfn1)
            ' Release object references.
            fileXSLT = Nothing
            tmpfn2 = Nothing
            tmpfn1 = Nothing
            transform = Nothing
            sr.Dispose()
        Else
            System.IO.File.Delete(tmpfn2)
            System.IO.File.Delete(tmpfn1)
        End If

    End Function

    ''' <summary>
    ''' Decrypts the password-protected private key file with BouncyCastle, signs the UTF-8 bytes of
    ''' the chain with SHA-256 and RSA, and stores the Base64 signature in the root Sello attribute.
    ''' Any attribute changed after the chain was built would no longer match this signature.
    ''' </summary>
    Private Sub SellarXML(ByVal KeyFile As String, ByVal Pass As String, ByVal CerFile As String, ByRef XMLstring As XDocument, ByVal Cadena As String)
        Dim _pem As Byte() = File.ReadAllBytes(KeyFile)

        Dim key As AsymmetricKeyParameter = PrivateKeyFactory.DecryptKey(Pass.ToCharArray(), _pem)

        ' This conversion fails when the key is not an RSA key, and that exception reaches the
        ' caller.
        Dim rsaKey As RsaKeyParameters = key

        Dim privateKeySign = SignerUtilities.GetSigner("SHA-256withRSA")
        privateKeySign.Init(True, rsaKey)
        Dim CadenaOriginal = System.Text.Encoding.UTF8.GetBytes(Cadena)
        privateKeySign.BlockUpdate(CadenaOriginal, 0, CadenaOriginal.Length)
        Dim firma = privateKeySign.GenerateSignature()

        Dim Sello As String = Convert.ToBase64String(firma)
        XMLstring.Root.SetAttributeValue("Sello", Sello)

        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing
    End Sub

    ''' <summary>
    ''' Writes the certificate's raw encoded bytes, as Base64, to the root Certificado attribute.
    ''' </summary>
    Public Sub AgregaCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)
        Dim cs As New System.Security.Cryptography.CspParameters
        cs.KeyContainerName = CerFile
        Dim rsa As New System.Security.Cryptography.RSACryptoServiceProvider(cs)
        rsa.PersistKeyInCsp = False
        rsa.Clear()

        Dim objCer As System.Security.Cryptography.X509Certificates.X509Certificate = _
              System.Security.Cryptography.X509Certificates.X509Certificate.CreateFromCertFile _
              (CerFile)
        Dim MyValue As String = objCer.ToString(True)

        ' Debug.WriteLine runs only in builds that define DEBUG.
        Debug.WriteLine(MyValue)

        Dim pk As Byte() = objCer.GetRawCertData

        Dim strCert As String = Convert.ToBase64String(pk)
        XMLstring.Root.SetAttributeValue("Certificado", strCert)

    End Sub

    ''' <summary>
    ''' Reads the certificate's serial number as a hexadecimal string and keeps the characters at
    ''' the odd indexes 1, 3, … 39, twenty in all, as NoCertificado.
    ''' </summary>
    Public Sub AgregaNoCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)
        Dim objCer As System.Security.Cryptography.X509Certificates.X509Certificate = _
       System.Security.Cryptography.X509Certificates.X509Certificate.CreateFromCertFile _
       (CerFile)
        Dim numerodeserieDer As String = objCer.GetSerialNumberString()

        Dim f As New System.Security.Cryptography.X509Certificates.X509Certificate2(CerFile)
        Dim textoCertificado As String = f.ToString(True)


        Dim Serial As String = ""
        Dim n As Integer = 1


        ' Example: a string beginning "3A3B" yields "A" and then "B", so the value starts "AB".
        ' The attribute is rewritten on each pass and ends holding all twenty characters, and a
        ' serial string shorter than 40 characters makes Substring throw.
        While n <= 40
            Dim Sstring As String = numerodeserieDer.Substring(n, 1)
            Serial = Serial & Sstring

            XMLstring.Root.SetAttributeValue("NoCertificado", Serial)

            n = n + 2
        End While
    End Sub
End Class
