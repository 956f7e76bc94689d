Imports System.Xml
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports CFDI4_VB.VerificarRFC
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Crypto


''' <summary>
''' Builds one CFDI 4.0. The public setter methods accumulate nodes in the fields below, and
''' CrearFacturaXML assembles, checks, signs and saves the invoice. Most lists only grow and no
''' method here empties them, so repeated calls on the same instance keep adding to the earlier
''' nodes.
''' </summary>
Public Class ComplementoCCE
    Dim cComprobante As New Comprobante
    Dim cInformacionGlobal As New ComprobanteInformacionGlobal 'Genera informacion global 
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
    Dim total, Total1 As Decimal 
    Dim cSchemma As String
    Dim cComplemento As New ComprobanteComplemento
    Dim cCCE As New ComercioExterior
    Dim cCCEemisor As New ComercioExteriorEmisor
    Private cCCEpropietarioField() As ComercioExteriorPropietario
    Private cCCEreceptorField As New ComercioExteriorReceptor
    Private cCCEdestinatarioField() As ComercioExteriorDestinatario
    Private cCCEmercanciasField() As ComercioExteriorMercancia
    Private cCCEversionField As String
    Private cCCEmotivoTrasladoField As String
    Private cCCEtipoOperacionField As String
    Private cCCEclaveDePedimentoField As String
    Private cCCEcertificadoOrigenField As Integer
    Private cCCEcertificadoOrigenFieldSpecified As Boolean
    Private cCCEnumCertificadoOrigenField As String
    Private cCCEnumeroExportadorConfiableField As String
    Private cCCEincotermField As String
    Private cCCEsubdivisionField As Integer
    Private cCCEsubdivisionFieldSpecified As Boolean
    Private cCCEobservacionesField As String
    Private cCCEtipoCambioUSDField As String
    Private cCCEtotalUSDField As String
    Dim cImpLocal As New ImpuestosLocales
    Dim cImpLocalRetenciones() As ImpuestosLocalesRetencionesLocales
    Dim cImpLocalTraslados() As ImpuestosLocalesTrasladosLocales
    Dim cLeyendasFisc As New LeyendasFiscales
    Dim cLeyenda() As LeyendasFiscalesLeyenda
    Dim cPagos As New Pagos
    Dim cPago() As PagosPago
    Dim doctosRelacionados() As PagosPagoDoctoRelacionado
    Dim impRetencionesIP() As PagosPagoImpuestosPRetencionP
    Dim impTrasladosIP() As PagosPagoImpuestosPTrasladoP
    Dim impuestosP As New PagosPagoImpuestosP
    Dim cPagosTotales As New PagosTotales

    Dim Tras As New List(Of ComprobanteImpuestosTraslado)
    Dim Ret As New List(Of ComprobanteImpuestosRetencion)

    Dim propietario As New List(Of ComercioExteriorPropietario)
    Dim dest As New List(Of ComercioExteriorDestinatario)
    Dim mer As New List(Of ComercioExteriorMercancia)
    Dim ImpLocalRetenciones As New List(Of ImpuestosLocalesRetencionesLocales)
    Dim ImpLocalTraslados As New List(Of ImpuestosLocalesTrasladosLocales)
    Dim Leyenda As New List(Of LeyendasFiscalesLeyenda)
    Dim f As New List(Of PagosPago)

    Dim s As New List(Of PagosPagoDoctoRelacionado) 'Nodo DoctoRelacionado
    Dim DoctoRelacionado As New List(Of PagosPagoDoctoRelacionado)
    Dim impTraslados As New List(Of PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR)
    Dim impRetenciones As New List(Of PagosPagoDoctoRelacionadoImpuestosDRRetencionDR)
    Dim impuestodDR As New PagosPagoDoctoRelacionadoImpuestosDR

    Dim RetencionesIP As New List(Of PagosPagoImpuestosPRetencionP)
    Dim TrasladosIP As New List(Of PagosPagoImpuestosPTrasladoP)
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
    Dim TotErrores As New StringBuilder

    ''' <summary>
    ''' Utilizado para crear los nodos Traslado y Retencion para el Nodo Impuestos del Comprobante. Utilizado en la plantilla de pruebas y cuando es utilizado el método AgregarConcepto,
    ''' ya que es primero creado el concepto y después el comprobante y se estaba perdiendo esta información
    ''' </summary>
    ''' <param name="TotalImpuestosRetenidos">Total de los impuestos retenidos en el comprobante si existen</param>
    ''' <param name="TotalImpuestosTrasladados">Total de los impuestos trasladados en el comprobante si existen</param>
    ''' <param name="RetImpuesto">Impuesto Retenido en el comprobante en caso de existir, uno por vez</param>
    ''' <param name="RetImporte">Importe del impuesto Retenido en el comprobante</param>
    ''' <param name="TrasImpuesto">Clave del tipo de impuesto trasladado a su tipo factor: Impuesto catalogo c_Impuesto ("001" - "003")</param>
    ''' <param name="TrasTipoFactor">Clave del tipo de factor del impuesto trasladado en el comprobante. uno por vez, catalogo c_TipoFactor ("Tasa", "Cuota" y "Exento")</param>
    ''' <param name="TrasTasaOCuota"> Valor de la tasa o cuota del impuesto que se traslada en el comprobante</param>
    ''' <param name="TrasImporte"> Importe del impuesto trasladado en el comprobante</param>
    ''' <param name="TrasBase"> Monto de la base para el impuesto trasladado</param>
    Public Sub impuestosNivelComprobante(Optional ByVal TotalImpuestosRetenidos As String = Nothing, Optional ByVal TotalImpuestosTrasladados As String = Nothing, Optional ByVal RetImpuesto As String = Nothing, Optional ByVal RetImporte As String = Nothing, Optional ByVal TrasImpuesto As String = Nothing, Optional ByVal TrasTipoFactor As String = Nothing,
    Optional ByVal TrasTasaOCuota As String = Nothing, Optional ByVal TrasImporte As String = Nothing, Optional ByVal TrasBase As String = Nothing)
        ' An empty or missing amount adds nothing. The totals below are stored exactly as passed
        ' and are not summed from the entries.
        If RetImporte <> "" Then
            Ret.Add(New ComprobanteImpuestosRetencion() With {.Importe = RetImporte, .Impuesto = RetImpuesto})           'Agrega al arreglo de retenciones ya existente
            Retenciones = Ret.ToArray()
        End If
        If TrasImporte <> "" Then
            Tras.Add(New ComprobanteImpuestosTraslado() With {.Base = TrasBase, .Importe = TrasImporte, .Impuesto = TrasImpuesto, .TasaOCuota = TrasTasaOCuota, .TipoFactor = TrasTipoFactor})          'Agrega nodo traslado a Impuestos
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
            ' Retenciones may still hold entries from an earlier call. It is copied to the node
            ' only when this call passed RetImporte.
            If Not Retenciones Is Nothing And Not RetImporte Is Nothing Then
                .Retenciones = Retenciones
            End If
            If Not Traslados Is Nothing Then
                .Traslados = Traslados 'Actualiza el arreglo de traslados en el nodo
            End If
        End With
    End Sub

    ''' <summary>
    ''' Serializes each complement to its own temp file and reloads it as an XmlElement for
    ''' Complemento.Any. The order is ComercioExterior, ImpuestosLocales, LeyendasFiscales, Pagos.
    ''' </summary>
    Private Function crearComplemento() As ComprobanteComplemento

       
        With cComplemento
            'RECORRIDO PARA ADDRESS COMERCIOEXTERIOR 
            With cCCE
                ' Emisor is attached when a CURP was given, or when emisorCCE stored a Domicilio
                ' (which it does only when Pais was passed).
                If cCCEemisor.Curp <> "" Then
                    .Emisor = cCCEemisor
                Else
                    If cCCEemisor.Domicilio Is Nothing = False Then
                        .Emisor = cCCEemisor
                    End If
                End If
                If cCCEreceptorField.NumRegIdTrib <> "" Then
                    .Receptor = cCCEreceptorField
                Else
                    ' cCCEreceptorField is created at declaration and never set to Nothing in this
                    ' class, so Receptor is always assigned.
                    If cCCEreceptorField Is Nothing = False Then
                        .Receptor = cCCEreceptorField
                    End If
                End If
                .Propietario = cCCEpropietarioField
                .Destinatario = cCCEdestinatarioField
                .Mercancias = cCCEmercanciasField

            End With

            Dim filepath = My.Computer.FileSystem.GetTempFileName 'Archivo donde se escribe en Disco
            Dim writer As New XmlTextWriter(filepath, System.Text.Encoding.UTF8)
            Dim namespaces As New XmlSerializerNamespaces
            Dim serializer As New XmlSerializer(GetType(ComercioExterior))      'Se instancia el serializador
            namespaces.Add("cce11", "http://www.sat.gob.mx/ComercioExterior11")  'Se agrega el namespace de Comercio Exterior
            Try
                serializer.Serialize(writer, cCCE, namespaces) 'Serialización y escritura del XML
            Finally
                writer.Close()
            End Try
            Dim document = New XmlDocument
            document.Load(filepath)
            File.Delete(filepath)
            ' Removing the prefix declaration from the fragment leaves the embedded element
            ' relying on the cce11 declaration on the Comprobante root, so the prefix is declared
            ' only once.
            document.DocumentElement.RemoveAttribute("xmlns:cce11")
            Dim Addenda As XmlElement = document.DocumentElement 'Asignación del elemento nuevo

            'RECORRIDO PARA ADDRESS IMPUESTOS LOCALES
            With cImpLocal
                Dim filepath1 = My.Computer.FileSystem.GetTempFileName 'Archivo donde se escribe en Disco
                Dim writer1 As New XmlTextWriter(filepath1, System.Text.Encoding.UTF8)
                Dim namespaces1 As New XmlSerializerNamespaces
                Dim serializer1 As New XmlSerializer(GetType(ImpuestosLocales))    'Se instancia el serializador
                namespaces1.Add("implocal", "http://www.sat.gob.mx/implocal")  'Se agrega el namespace de Impuestos Locales
                Try
                    serializer1.Serialize(writer1, cImpLocal, namespaces1) 'Serialización y escritura del XML
                Finally
                    writer1.Close()
                End Try
                Dim document1 = New XmlDocument
                document1.Load(filepath1)
                File.Delete(filepath1)
                document1.DocumentElement.RemoveAttribute("xmlns:implocal")
                Dim ImpLoc As XmlElement = document1.DocumentElement 'Asignación del elemento nuevo
                'RECORRIDO PARA ADDRESS LEYENDAS FISCALES
                With cLeyendasFisc
                    Dim filepath3 = My.Computer.FileSystem.GetTempFileName 'Archivo donde se escribe en Disco
                    Dim writer3 As New XmlTextWriter(filepath3, System.Text.Encoding.UTF8)
                    Dim namespaces3 As New XmlSerializerNamespaces
                    Dim serializer3 As New XmlSerializer(GetType(LeyendasFiscales))     'Se instancia el serializador
                    namespaces3.Add("leyendasFisc", "http://www.sat.gob.mx/leyendasFiscales")  'Se agrega el namespace de Leyendas Fiscales
                    Try
                        serializer3.Serialize(writer3, cLeyendasFisc, namespaces3) 'Serialización y escritura del XML
                    Finally
                        writer3.Close()
                    End Try
                    Dim document3 = New XmlDocument
                    document3.Load(filepath3)
                    File.Delete(filepath3)
                    document3.DocumentElement.RemoveAttribute("xmlns:leyendasFisc")
                    Dim LeyFis As XmlElement = document3.DocumentElement 'Asignación del elemento nuevo
                    'RECORRIDO PARA ADDRESS PAGOS
                    With cPagos
                        .Pago = IIf(cPago IsNot Nothing, cPago, Nothing)
                        ' The version stays fixed at "2.0" to match the Pagos20 namespace used
                        ' when serializing.
                        .Version = "2.0"
                        .Totales = cPagosTotales
                        .Pago = cPago
                        ' Each PagosPago gets its own ImpuestosP in nodoPago, holding the taxes
                        ' added since the previous payment. impuestosP is not attached to any
                        ' payment.
                        With impuestosP
                            .RetencionesP = impRetencionesIP
                            .TrasladosP = impTrasladosIP
                        End With


                        Dim filepath7 = My.Computer.FileSystem.GetTempFileName 'Archivo donde se escribe en Disco
                        Dim writer7 As New XmlTextWriter(filepath7, System.Text.Encoding.UTF8)
                        Dim namespaces7 As New XmlSerializerNamespaces
                        Dim serializer7 As New XmlSerializer(GetType(Pagos))     'Se instancia el serializador
                        namespaces7.Add("pago20", "http://www.sat.gob.mx/Pagos20")  'Se agrega el namespace de Pagos
                        Try
                            serializer7.Serialize(writer7, cPagos, namespaces7) 'Serialización y escritura del XML
                        Finally
                            writer7.Close()
                        End Try
                        Dim document7 = New XmlDocument
                        document7.Load(filepath7)
                        File.Delete(filepath7)
                        document7.DocumentElement.RemoveAttribute("xmlns:pago20")
                        Dim pagosElement As XmlElement = document7.DocumentElement 'Asignación del elemento nuevo

                        Dim Complementos As New List(Of XmlElement)
                        ' The ComercioExterior element is always included, even when none of its
                        ' setters was called. This matches the cce11 declaration and
                        ' schemaLocation entry, which are always emitted.
                        Complementos.Add(Addenda) 'Agrega elemento a complemento
                        'Si se ingreso el Nodo ImpuestosLocales, le añade el metodo completo de la addenda al XML final
                        If Val(cImpLocal.TotaldeRetenciones) <> 0 OrElse Val(cImpLocal.TotaldeTraslados) <> 0 Then
                            Complementos.Add(ImpLoc) 'Agrega elemento a complemento
                        End If
                        'Si se ingreso el Nodo LeyendasFiscales, le añade el metodo completo de la addenda al XML final
                        If cLeyendasFisc.Leyenda IsNot Nothing Then
                            Complementos.Add(LeyFis) 'Agrega elemento a complemento
                        End If
                        If cPago IsNot Nothing Then
                            Complementos.Add(pagosElement) 'Agrega elemento a complemento
                        End If

                        cComplemento.Any = Complementos.ToArray 'Agrega Complementos al XML 
                    End With
                End With
            End With
        End With
        Return cComplemento
    End Function

    ''' <summary>
    ''' Permite agregar los atributos principales del complemento de Comercio Exterior
    ''' </summary>
    Public Sub PrincipalCCE(ByVal TipoOperacion As String, Optional ByVal MotivoTraslado As String = Nothing, Optional ByVal ClaveDePedimento As String = Nothing, Optional ByVal CertificadoOrigen As String = Nothing, Optional ByVal NumCertificadoOrigen As String = Nothing,
                            Optional ByVal NumeroExportadorConfiable As String = Nothing, Optional ByVal Incoterm As String = Nothing, Optional ByVal Subdivision As String = Nothing, Optional ByVal Observaciones As String = Nothing, Optional ByVal TipoCambioUSD As String = Nothing,
                            Optional ByVal TotalUSD As String = Nothing)
        With cCCE
            .TipoOperacion = TipoOperacion
            .MotivoTraslado = MotivoTraslado
            .ClaveDePedimento = ClaveDePedimento
            .CertificadoOrigen = CertificadoOrigen
            .NumCertificadoOrigen = NumCertificadoOrigen
            .NumeroExportadorConfiable = NumeroExportadorConfiable
            .Incoterm = Incoterm
            ' TipoOperacion is a String compared with an Integer, so VB converts it to a number
            ' first. "2" matches, and text that is not numeric throws InvalidCastException. Only
            ' in the matching case are Subdivision and CertificadoOrigen marked as specified.
            If TipoOperacion = 2 Then 'Exportación
                .SubdivisionSpecified = True
                .Subdivision = Subdivision
                .CertificadoOrigenSpecified = True
            End If
            .Observaciones = Observaciones
            .TipoCambioUSD = TipoCambioUSD
            .TotalUSD = TotalUSD
        End With
    End Sub

    ''' <summary>
    ''' Permite agregar el emisor del complemento de Comercio Exterior y su domicilio
    ''' </summary>
    Public Sub emisorCCE(ByVal Calle As String, ByVal Estado As String, ByVal Pais As String, ByVal CodigoPostal As String, Optional ByVal Curp As String = Nothing, Optional ByVal NumeroExterior As String = Nothing, Optional ByVal NumeroInterior As String = Nothing,
                         Optional ByVal Colonia As String = Nothing, Optional ByVal Localidad As String = Nothing, Optional ByVal Referencia As String = Nothing, Optional ByVal Municipio As String = Nothing)
        Dim Domicilio As New ComercioExteriorEmisorDomicilio
        With Domicilio
            .Calle = Calle
            .CodigoPostal = CodigoPostal
            .Colonia = Colonia
            .Estado = Estado
            .Localidad = Localidad
            .Municipio = Municipio
            .NumeroExterior = NumeroExterior
            .NumeroInterior = NumeroInterior
            .Pais = Pais
            .Referencia = Referencia
        End With
        With cCCEemisor
            .Curp = Curp
            If Domicilio.Pais IsNot Nothing Then
                .Domicilio = Domicilio 'Asigna el domicilio solo si se indicó el país
            End If
        End With
    End Sub

    ''' <summary>
    ''' Permite agregar un propietario al complemento de Comercio Exterior
    ''' </summary>
    Public Sub propietarioCCE(ByVal NumRegIdTrib As String, ByVal ResidenciaFiscal As String)
        ' Each call adds one more propietario; earlier ones are kept.
        propietario.Add(New ComercioExteriorPropietario With {.NumRegIdTrib = NumRegIdTrib, .ResidenciaFiscal = ResidenciaFiscal})
        cCCEpropietarioField = propietario.ToArray()
    End Sub

    ''' <summary>
    ''' Permite agregar el receptor del complemento de Comercio Exterior y su domicilio
    ''' </summary>
    Public Sub receptorCCE(ByVal Calle As String, ByVal Estado As String, ByVal Pais As String, ByVal CodigoPostal As String, Optional ByVal NumRegIdTrib As String = Nothing, Optional ByVal NumeroExterior As String = Nothing, Optional ByVal NumeroInterior As String = Nothing,
                           Optional ByVal Colonia As String = Nothing, Optional ByVal Localidad As String = Nothing, Optional ByVal Referencia As String = Nothing, Optional ByVal Municipio As String = Nothing)
        Dim Domicilio As New ComercioExteriorReceptorDomicilio
        With Domicilio
            .Calle = Calle
            .CodigoPostal = CodigoPostal
            .Colonia = Colonia
            .Estado = Estado
            .Localidad = Localidad
            .Municipio = Municipio
            .NumeroExterior = NumeroExterior
            .NumeroInterior = NumeroInterior
            .Pais = Pais
            .Referencia = Referencia
        End With
        With cCCEreceptorField
            .NumRegIdTrib = NumRegIdTrib
            If Domicilio.Pais IsNot Nothing Then
                .Domicilio = Domicilio 'Asigna el domicilio solo si se indicó el país
            End If
        End With
    End Sub

    ''' <summary>
    ''' Permite agregar un destinatario al complemento de Comercio Exterior con su domicilio
    ''' </summary>
    Public Sub destinatarioCCE(ByVal Calle As String, ByVal Estado As String, ByVal Pais As String, ByVal CodigoPostal As String, Optional ByVal NumRegIdTrib As String = Nothing, Optional ByVal Nombre As String = Nothing, Optional ByVal NumeroExterior As String = Nothing,
                               Optional ByVal NumeroInterior As String = Nothing, Optional ByVal Colonia As String = Nothing, Optional ByVal Localidad As String = Nothing, Optional ByVal Referencia As String = Nothing, Optional ByVal Municipio As String = Nothing)
        Dim Domicilio As New List(Of ComercioExteriorDestinatarioDomicilio)
        Domicilio.Add(New ComercioExteriorDestinatarioDomicilio With {.Calle = Calle, .CodigoPostal = CodigoPostal, .Colonia = Colonia, .Estado = Estado, .Localidad = Localidad, .Municipio = Municipio, .NumeroExterior = NumeroExterior,
                      .NumeroInterior = NumeroInterior, .Pais = Pais, .Referencia = Referencia})
        ' Each call adds one destinatario with exactly one domicilio.
        dest.Add(New ComercioExteriorDestinatario With {.Domicilio = Domicilio.ToArray(), .Nombre = Nombre, .NumRegIdTrib = NumRegIdTrib})
        cCCEdestinatarioField = dest.ToArray()
    End Sub

    ''' <summary>
    ''' Permite agregar una mercancía al complemento de Comercio Exterior
    ''' </summary>
    Public Sub mercanciasCCE(ByVal NoIdentificacion As String, ByVal ValorDolares As String, Optional ByVal FraccionArancelaria As String = Nothing, Optional ByVal CantidadAduana As String = Nothing, Optional ByVal UnidadAduana As String = Nothing,
                             Optional ByVal ValorUnitarioAduana As String = Nothing, Optional ByVal Marca As String = Nothing, Optional ByVal Modelo As String = Nothing, Optional ByVal SubModelo As String = Nothing, Optional ByVal NumeroSerie As String = Nothing)
        Dim Descripciones As New List(Of ComercioExteriorMercanciaDescripcionesEspecificas)
        ' DescripcionesEspecificas is emitted only when a Marca is given. Otherwise Modelo,
        ' SubModelo and NumeroSerie are dropped.
        If Marca <> "" Then
            Descripciones.Add(New ComercioExteriorMercanciaDescripcionesEspecificas With {.Marca = Marca, .Modelo = Modelo, .NumeroSerie = NumeroSerie, .SubModelo = SubModelo})
        End If
        ' CantidadAduana and ValorUnitarioAduana are marked as specified only when UnidadAduana is
        ' given. CDec still parses them in both branches, so text that is not a number throws
        ' InvalidCastException. For example, ValorDolares "1500.50" becomes 1500.50D.
        If UnidadAduana <> "" Then
            mer.Add(New ComercioExteriorMercancia With {.NoIdentificacion = NoIdentificacion, .ValorDolares = CDec(ValorDolares), .FraccionArancelaria = FraccionArancelaria, .CantidadAduanaSpecified = True, .CantidadAduana = CDec(CantidadAduana),
                    .UnidadAduana = UnidadAduana, .ValorUnitarioAduanaSpecified = True, .ValorUnitarioAduana = CDec(ValorUnitarioAduana), .DescripcionesEspecificas = Descripciones.ToArray()})
        Else
            mer.Add(New ComercioExteriorMercancia With {.NoIdentificacion = NoIdentificacion, .ValorDolares = CDec(ValorDolares), .FraccionArancelaria = FraccionArancelaria, .CantidadAduana = CDec(CantidadAduana),
                    .UnidadAduana = UnidadAduana, .ValorUnitarioAduana = CDec(ValorUnitarioAduana), .DescripcionesEspecificas = Descripciones.ToArray()})
        End If
        cCCEmercanciasField = mer.ToArray()
    End Sub

    Public Sub AgregarImpLocalRetenciones(ByVal ImpLocRetenido As String, ByVal TasadeRetencion As Decimal, ByVal Importe As Decimal)
        'Permite agregar una retención local
        ImpLocalRetenciones.Add(New ImpuestosLocalesRetencionesLocales With {.ImpLocRetenido = ImpLocRetenido, .TasadeRetencion = TasadeRetencion, .Importe = Importe})
        cImpLocalRetenciones = ImpLocalRetenciones.ToArray()
    End Sub

    Public Sub AgregarImpLocalTraslados(ByVal ImpLocTrasladado As String, ByVal TasadeTraslado As Decimal, ByVal Importe As Decimal)
        'Permite agregar un traslado local
        ImpLocalTraslados.Add(New ImpuestosLocalesTrasladosLocales With {.ImpLocTrasladado = ImpLocTrasladado, .TasadeTraslado = TasadeTraslado, .Importe = Importe})
        cImpLocalTraslados = ImpLocalTraslados.ToArray()
    End Sub

    Public Sub AgregarImpLocal(ByVal TotaldeRetenciones As String, ByVal TotaldeTraslados As String)
        'Permite agregar los totales del complemento de impuestos locales
        With cImpLocal
            .TotaldeRetenciones = IIf(TotaldeRetenciones <> "", TotaldeRetenciones, Nothing)
            .TotaldeTraslados = IIf(TotaldeTraslados <> "", TotaldeTraslados, Nothing)
            .RetencionesLocales = cImpLocalRetenciones
            .TrasladosLocales = cImpLocalTraslados
        End With
    End Sub

    Public Sub AgregarLeyendaFiscal(ByVal textoLeyenda As String, Optional ByVal disposicionFiscal As String = Nothing, Optional ByVal norma As String = Nothing)
        'Permite agregar una leyenda al complemento de leyendas fiscales
        Leyenda.Add(New LeyendasFiscalesLeyenda With {.textoLeyenda = textoLeyenda, .disposicionFiscal = disposicionFiscal, .norma = norma})
        ' IIf evaluates both arms, so the legend is always appended to Leyenda. Comparing with
        ' Nothing treats "" the same way, so an empty text sets cLeyenda to Nothing and drops
        ' every legend from the output. A later call with text brings them all back, including the
        ' empty one.
        cLeyenda = IIf(textoLeyenda <> Nothing, Leyenda.ToArray(), Nothing)
        With cLeyendasFisc
            .Leyenda = cLeyenda
        End With
    End Sub

    ''' <summary>
    ''' Permite agregar el monto total de los impuestos retenidos y trasladados de todos los pagos relacionados en los documentos relacionados.
    ''' </summary>
    ''' <param name="MontoTotalPago">Monto o suma total de todos los pagos, si son varios</param>
    ''' <param name="totalRetencionesIVA">Monto o suma Total de todas las retenciones de IVA, si son varios</param>
    ''' <param name="totalRetencionesISR">Monto Total de la Retención de ISR</param>
    ''' <param name="totalRetencionesIEPS">Monto Total de la Retención de IEPS</param>
    ''' <param name="totalTrasladosBaseIVA16">Total de los impuestos trasladados con tasa 16%, que se desglosa en la propiedad BaseIVA16</param>
    ''' <param name="totalTrasladosImpuestoIVA16">Total de los impuestos trasladados con tasa 16%, que se desglosa en la propiedad ImpuestoIVA16</param>
    ''' <param name="totalTrasladosBaseIVA8">Total de los impuestos trasladados con tasa 8%, que se desglosa en la propiedad BaseIVA8</param>
    ''' <param name="totalTrasladosImpuestoIVA8">Total de los impuestos trasladados con tasa 8%, que se desglosa en la propiedad ImpuestoIVA8</param>
    ''' <param name="totalTrasladosBaseIVA0">Total de los impuestos trasladados con tasa 0%, que se desglosa en la propiedad BaseIVA0</param>
    ''' <param name="totalTrasladosImpuestoIVA0"> Total de los impuestos trasladados con tasa 0%, que se desglosa en la propiedad ImpuestoIVA0</param>
    ''' <param name="totalTrasladosBaseIVAExento">Total de los impuestos trasladados que se encuentran exentos de IVA.</param>
    Public Sub AgregarPagosTotal(ByVal MontoTotalPago As String, Optional ByVal totalRetencionesIVA As String = Nothing, Optional ByVal totalRetencionesISR As String = Nothing, Optional totalRetencionesIEPS As String = Nothing, Optional ByVal totalTrasladosBaseIVA16 As String = Nothing,
                    Optional totalTrasladosImpuestoIVA16 As String = Nothing, Optional totalTrasladosBaseIVA8 As String = Nothing, Optional totalTrasladosImpuestoIVA8 As String = Nothing, Optional totalTrasladosBaseIVA0 As String = Nothing, Optional totalTrasladosImpuestoIVA0 As String = Nothing,
                    Optional ByVal totalTrasladosBaseIVAExento As String = Nothing)

        With cPagosTotales
            .MontoTotalPagos = MontoTotalPago
            '---------------OPCIONALES------------- 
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

    'Plantilla de Pago
    ''' <summary>
    ''' Permite agregar un pago al comprobante 
    ''' </summary>
    ''' <param name="FechaP">Fecha en que se realiza el pago</param>
    ''' <param name="FormaDePagoP"> Clave de la forma de pago del SAT. Catalogo c_FormaPago
    ''' para ESTE PROCESO DE pagos ESTA SOLO REGISTRADO : 02 CHEQUE NOMINATIVO, 03 TRANSFERENCIA ELECTRÓNICA DE FONDOS, 28 Tarjeta de Débito, 29 TARJETA DE SERVICIO
    ''' 28 Y 29 se pueden usar cuando la Cuenta que pagó fue beneficiara y ordeante en pagos de contado en ventanilla o en punto de venta durante la caja 
    ''' Se puede usar cualquier Clave del catalogo, siendo realista con el tipo de pago en que incurre cada contribuyente
    ''' </param>
    ''' <param name="MonedaP">Clave de la moneda utilizada para realizar el pago, conforme al catalogo c_Moneda.  Si se usa moneda extranjera
    ''' se debe agregar el atributo TipoCambio
    ''' </param>
    ''' <param name="Monto">Importe o monto MONTO TOTAL DEL PAGO. Suma de los importes de los pagos que se relacionan en el DoctoRelacionado de este pago.
    ''' Debe ser expresado en la moneda señalada en el atributo MonedaP</param>
    ''' <param name="TipoCambio"> Tipo de cambio de la moneda a la fecha del pago (se agrega como atributo)</param>
    ''' <param name="NumOperacion"> Numero de Operación. Se utiliza en los  pagos efectuados con los siguientes métodos de pago:
    ''' *Cheque con identificación del banco emisor y número de cuenta</param>
    ''' <param name="RfcEmisorCtaOrd">RFC de la Institución Financiera que emite la Cuenta Ordenante de la operación</param>
    ''' <param name="NomBancoOrdExt">Nombre del Banco que indica de la cuenta del ordenante, cuando el RFC es de Bancos extranjeros. 
    ''' Campo requerido cuando en el atributo RfcEmisorCtaOrd ingrese el RFC genérico de extranjero XEXX010101000.
    '''</param>
    '''<param name="CtaOrdenante">Número de Cuenta del Ordenante, a partir de la cual se ordena el pago</param>
    '''<param name="RfcEmisorCtaBen">RFC de la Institución Financiera que emite la Cuenta Beneficiaria de la operación
    '''Se debe expresar obligatoriamente cuando el atributo formaDePago tenga la clave 02, 03 o 04 y la cuenta destino se incluye como atributo debe ser de tipo numerica
    '''</param>
    '''<param name="CtaBeneficiario">Número de Cuenta del Beneficiario, donde se recibe el pago (Importe de la operación)
    '''Se debe expresar obligatoriamente cuando el atributo formaDePago tenga la clave 02, 03, 04.
    ''' </param>
    '''<param name="TipoCadPago">
    ''' Clave del tipo de cadena de pago generada por la entidad receptora del pago
    '''</param>
    '''<param name="CertPago">Certificado de pago Parte pública del certificado usado para firmar el pago con el sistema electrónico del Banco emisor.
    '''</param>
    '''<param name="CadPago">Cadena Original Cadena original usada para firmar el pago utilizada por el Banco en el sistema electrónico de pagos
    '''</param>
    '''<param name="SelloPago"> Sello del pago Sello digital usado para firmar el pago con el sistema electrónico de pagos utilizada por el Banco o Institución financiera
    ''' </param>
    Public Sub nodoPago(ByVal FechaP As String, ByVal FormaDePagoP As String, ByVal MonedaP As String, ByVal Monto As String, Optional ByVal TipoCambio As String = Nothing, Optional ByVal NumOperacion As String = Nothing, Optional RfcEmisorCtaOrd As String = Nothing,
                        Optional NomBancoOrdExt As String = Nothing, Optional CtaOrdenante As String = Nothing, Optional RfcEmisorCtaBen As String = Nothing, Optional ByVal CtaBeneficiario As String = Nothing, Optional ByVal TipoCadPago As String = Nothing,
                        Optional ByVal CertPago As Byte() = Nothing,
                        Optional CadPago As String = Nothing, Optional SelloPago As Byte() = Nothing)
        f.Add(New PagosPago() With {.FechaPago = FechaP, .FormaDePagoP = FormaDePagoP, .MonedaP = MonedaP, .Monto = Monto, .TipoCambioP = TipoCambio, .NumOperacion = NumOperacion, .RfcEmisorCtaOrd = RfcEmisorCtaOrd, .NomBancoOrdExt = NomBancoOrdExt, .CtaOrdenante = CtaOrdenante,
                .RfcEmisorCtaBen = RfcEmisorCtaBen, .CtaBeneficiario = CtaBeneficiario, .TipoCadPago = TipoCadPago, .CertPago = CertPago, .CadPago = CadPago, .SelloPago = SelloPago, .DoctoRelacionado = doctosRelacionados,
                .ImpuestosP = New PagosPagoImpuestosP() With {.RetencionesP = impRetencionesIP, .TrasladosP = impTrasladosIP}})
        cPago = f.ToArray()
        s.Clear()
        RetencionesIP.Clear()
        TrasladosIP.Clear()
        impRetencionesIP = Nothing
        impTrasladosIP = Nothing
    End Sub

    ''' <summary>
    ''' Permite agregar impuestos retenidos y trasladados correspondientes al nodo a DoctoRelacionado
    ''' </summary>
    ''' <param name="BaseDRR">Monto sobre el cual se aplica la tasa del impuesto retenido</param>
    ''' <param name="ImpuestoDRR">Clave de Impuesto retenido en el pago (catalogo c_Impuesto)</param>
    ''' <param name="TipoFactorDRR">Clave del Tipo Factor (Tasa o Cuota o Exento) (catalogo c_TipoFactor)</param>
    ''' <param name="TasaOCuotaDRR">Valor de la tasa o cuota del impuesto retenido en los pagos (decimal con 6 decimales)</param>
    ''' <param name="ImporteDRR"> Importe del impuesto retenido en el pago (decimal 18 y 6 decimales) </param>
    ''' <param name="BaseDRT"> Base del impuesto Trasladado. El importe de la base sobre el cual se calcula el impuesto trasladado en el pago</param>
    ''' <param name="ImpuestoDRT">Clave de Impuesto trasladado en el pago (catalogo c_Impuesto)</param>
    ''' <param name="TipoFactorDRT">Clave del Tipo Factor (Tasa o Cuota o Exento) (catalogo cTipoFactor)</param>
    ''' <param name="TasaOCuotaDRT">Valor de la tasa o cuota del impuesto trasladado en el pago (Decimal con 6 decimales)</param>
    ''' <param name="ImporteDRT">Importe del impuesto trasladado en los pagos (Decimal y 18 con 6 decimales)</param>
    Public Sub AgregarImpuestosDoctoR(Optional ByVal BaseDRR As String = Nothing, Optional ImpuestoDRR As c_Impuesto = c_Impuesto.Item001, Optional TipoFactorDRR As c_TipoFactor = c_TipoFactor.Tasa, Optional TasaOCuotaDRR As String = Nothing, Optional ImporteDRR As String = Nothing,
                                      Optional ByVal BaseDRT As String = Nothing, Optional ImpuestoDRT As c_Impuesto = c_Impuesto.Item001, Optional TipoFactorDRT As c_TipoFactor = c_TipoFactor.Tasa, Optional TasaOCuotaDRT As String = Nothing, Optional ImporteDRT As String = Nothing)

        If BaseDRR <> "" And BaseDRR <> Nothing Then
            impRetenciones.Add(New PagosPagoDoctoRelacionadoImpuestosDRRetencionDR() With {.BaseDR = BaseDRR, .ImpuestoDR = ImpuestoDRR, .TipoFactorDR = TipoFactorDRR, .TasaOCuotaDR = TasaOCuotaDRR, .ImporteDR = ImporteDRR})
            If impRetenciones.Count <> 0 Then
                impuestodDR.RetencionesDR = impRetenciones.ToArray()
            End If
        End If
        If BaseDRT <> "" And BaseDRT <> Nothing Then
            impTraslados.Add(New PagosPagoDoctoRelacionadoImpuestosDRTrasladoDR() With {.BaseDR = BaseDRT, .ImpuestoDR = ImpuestoDRT, .TipoFactorDR = TipoFactorDRT, .TasaOCuotaDR = TasaOCuotaDRT, .ImporteDR = ImporteDRT})
            If impTraslados.Count <> 0 Then
                impuestodDR.TrasladosDR = impTraslados.ToArray()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Permite agregar impuestos retenidos correspondientes al nodo Pago
    ''' </summary>
    '''<param name="ImpuestoP">Clave del Impuesto Retenido (catalogo c_Impuesto)</param>
    '''<param name="ImporteP">Suma del Importe del impuesto Retenido aplicable al pago</param>
    Public Sub AgregarRetencionesP(ByVal ImpuestoP As c_Impuesto, ByVal ImporteP As String)
        If ImporteP IsNot Nothing Then
            RetencionesIP.Add(New PagosPagoImpuestosPRetencionP() With {.ImpuestoP = ImpuestoP, .ImporteP = ImporteP})
        End If
        ' The array is refreshed even when no entry was added.
        impRetencionesIP = RetencionesIP.ToArray()
    End Sub

    ''' <summary>
    ''' Permite agregar impuestos trasladados correspondientes al nodo Pago
    ''' </summary>
    '''<param name="BaseP">Base para el cálculo del impuesto trasladado</param>
    '''<param name="ImpuestoP">Clave del Impuesto Trasladado (catalogo c_Impuesto)</param>
    '''<param name="TipoFactorP">Clave del Tipo Factor (catalogo c_TipoFactor)</param>
    '''<param name="TasaOCuotaP">Valor de la tasa o cuota del impuesto trasladado Requerido cuando TipoFactorP contenga Tasa o Cuota</param>
    '''<param name="ImporteP">Importe del Impuesto trasladado</param>
    Public Sub AgregarTrasladosP(ByVal BaseP As String, ByVal ImpuestoP As c_Impuesto, ByVal TipoFactorP As c_TipoFactor, Optional TasaOCuotaP As String = Nothing, Optional TasaOCuotaPSpecified As Boolean = False, Optional ImporteP As String = Nothing, Optional ImportePSpecified As Boolean = False)
        If BaseP <> Nothing Then
            TrasladosIP.Add(New PagosPagoImpuestosPTrasladoP() With {.BaseP = BaseP, .ImpuestoP = ImpuestoP, .TipoFactorP = TipoFactorP, .TasaOCuotaP = TasaOCuotaP, .ImporteP = ImporteP})
        End If
        ' BaseP compared with Nothing is also false for "", so an empty base adds nothing.
        impTrasladosIP = TrasladosIP.ToArray()
    End Sub

    ''' <summary>
    ''' Rebuilt from the current state on every read, so the result depends on which complements
    ''' have been filled in by then.
    ''' </summary>
    Public ReadOnly Property Schemma As Hashtable
        Get
            Dim sc As New Hashtable  'Arreglo para el SchemaLocalization
            sc.Add("CFDv40", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd http://www.sat.gob.mx/ComercioExterior11 http://www.sat.gob.mx/sitio_internet/cfd/ComercioExterior11/ComercioExterior11.xsd") 'Elemento en el arreglo para el CFD
            Dim a As String = sc.Item("CFDv40") 'Carga el elemento para modificarlo

            If sc.ContainsKey("CFDv40") Then 'Revisa si el CFDv4.0 está en el arreglo
                'verificaciones
                If Val(cImpLocal.TotaldeRetenciones) <> 0 OrElse Val(cImpLocal.TotaldeTraslados) <> 0 Then 'Revisa si el Complemento de ImpuestoLocal será utilizado
                    a &= " http://www.sat.gob.mx/implocal http://www.sat.gob.mx/sitio_internet/cfd/implocal/implocal.xsd" 'Añade el namespace de la Addenda a la declaración del CFDI si se utiliza
                    sc.Item("CFDv40") = a 'Actualiza el arreglo
                End If
                If cLeyenda IsNot Nothing Then  'Revisa si el Complemento de Leyendas Fiscales será utilizado
                    a &= " http://www.sat.gob.mx/leyendasFiscales http://www.sat.gob.mx/sitio_internet/cfd/leyendasFiscales/leyendasFisc.xsd" 'Añade el namespace de la Addenda a la declaración del CFDI si se utiliza
                    sc.Item("CFDv40") = a 'Actualiza el arreglo
                End If
                If cPago IsNot Nothing Then 'Revisa si el Complemento de Pagos será utilizado
                    a &= " http://www.sat.gob.mx/Pagos20 http://www.sat.gob.mx/sitio_internet/cfd/Pagos/Pagos20.xsd" 'Añade el namespace de la Addenda a la declaración del CFDI si se utiliza
                    sc.Item("CFDv40") = a 'Actualiza el arreglo
                End If

            End If
            Return sc 'Devuelve el arreglo
        End Get
    End Property

    Private Function CrearXML() As Comprobante
        With cComprobante
            With cComprobante
                If cInformacionGlobal.Periodicidad IsNot Nothing Then
                    .InformacionGlobal = cInformacionGlobal 'Asigna nodo informacion global
                End If
                ' CfdiRelacionados is attached only after AgregarCFDIRelacionado has added at
                ' least one UUID.
                If cCFDIRelacionado IsNot Nothing Then
                    .CfdiRelacionados = cCFDIRelacionados 'Asigna nodo cfdi relacionado
                End If
                .Emisor = cEmisor 'Asigna Elemento del Emisor a Comprobante
                .Receptor = cReceptor 'Asigna Elemento del Receptor A Comprobante
                .Conceptos = cConceptos 'Asigna Elemento de Conceptos a Comprobante
                .Complemento = crearComplemento()
                ' Impuestos is attached here only when a total of transferred taxes was flagged.
                .Impuestos = IIf(cImpuestos.TotalImpuestosTrasladadosSpecified, cImpuestos, Nothing)
            End With
            ' Impuestos is also attached whenever Traslados holds an array. If no traslado was
            ' added and no traslado total was passed, the node is left out even when retentions
            ' exist.
            If Traslados IsNot Nothing Then
                cComprobante.Impuestos = cImpuestos 'Asigna impuestos a comprobantes 
            End If
            With cComprobante.Impuestos
                If total <> 0 Then 'Revisa si el total de impuestos trasladados tiene valor
                    .Traslados = Traslados 'Actualiza el arreglo de traslados en el nodo 
                End If
            End With
        End With
        ' Recomputed here because Comprobante() captured the schema locations earlier, possibly
        ' before complements were added. This value reflects the complements present when the XML
        ' is built.
        cComprobante.SchemaLocalization = Schemma.Item("CFDv40")
        Return cComprobante
    End Function

    ''' <summary>
    ''' Permite agregar los atributos requeridos del Comprobante
    ''' </summary>
    ''' <param name="Fecha">Fecha de emisión del Comprobante. Se expresa en la forma AAAA-MM-DDThh:mm:ss y debe corresponder con la hora local donde se expide el comprobante</param>
    '''<param name="SubTotal">Suma de los importes de los conceptos antes de descuentos e impuestos</param>
    '''<param name="Moneda">Clave de la moneda utilizada para expresar los montos, cuando se usa moneda nacional se registra MXN. Conforme con la especificación ISO 4217, Catalogo c_Moneda </param>
    '''<param name="Total">Importe total de la factura es decir subtotal-desc+impuTraldados-impuRet</param>
    '''<param name="TipoDeComprobante">Efecto del comprobante fiscal para el contribuyente emisor </param>
    '''<param name="Exportacion">La clave que identifica si el comprobante ampara una exportación: "01" No aplica, "02" Definitiva, "03" Temporal</param>
    '''<param name="LugarDeExpedicion">Código Postal del lugar de expedición del comprobante</param>
    '''<param name="Serie">Clave alfanumérica que identifica al comprobante dentro de una misma Serie. Asignación interna del emisor 25 caracteres máximo</param>
    '''<param name="Folio">Clave o código del comprobante. Asignación interna del emisor</param>
    '''<param name="FormaPago">Formas de Pago del SAT Catalogo c_FormaPago</param>
    '''<param name="CondicionesDePago">Descripción textual de las condiciones de pago </param>
    '''<param name="Descuento">Representa el importe o monto de los descuentos aplicables Sin contar los impuestos</param>
    '''<param name="TipoCambio">Tipo de cambio Conforme con la moneda usada. Ver catalogo c_Moneda</param>
    '''<param name="MetodoPago">Método de Pago que se aplica a esta operación: "PUE" Pago En Una Sola Exhibición "PPD" Pago En Parcialidades o Diferido</param>
     Public Sub Comprobante(ByVal Fecha As DateTime, ByVal SubTotal As String, ByVal Moneda As String, ByVal Total As String, ByVal TipoDeComprobante As String, ByVal Exportacion As String, ByVal LugarDeExpedicion As String, Optional ByVal Serie As String = Nothing, Optional ByVal Folio As String = Nothing, Optional ByVal FormaPago As String = Nothing, Optional ByVal CondicionesDePago As String = Nothing,
                        Optional ByVal Descuento As String = Nothing, Optional ByVal TipoCambio As String = Nothing, Optional ByVal MetodoPago As String = Nothing, Optional ByVal Confirmacion As String = Nothing)
        With cComprobante
            .Version = "4.0" 'Establece la versión del CFDI 
            .SchemaLocalization = Schemma.Item("CFDv40") 'Se invoca la propiedad y se indica la version del CFDI 
            .LugarExpedicion = LugarDeExpedicion 'Lugar de expedicion, codigo postal del comprobante
            .Serie = Serie 'Establece la Serie del CFDi
            .Folio = Folio 'Establece el Folio del CFDI 
            .Fecha = Fecha 'Emision del CFDI 
            .Sello = "" 'Sello requerido por el SAT Cuando se sella el comprobante lleva un sello digital
            If FormaPago Is Nothing Then 'Atributo FormaDePago requerido cuando no se incluye el complemento para recepción de pagos
                .FormaPagoSpecified = False 'No requerido
            Else
                .FormaPago = FormaPago 'Formas de Pago
                .FormaPagoSpecified = True 'Requerido
            End If
            .NoCertificado = "" 'Se declara vacio, más adelante se asigna el numero de serie verdadero del certificado
            .Certificado = "" 'Se declara vacio, más adelante se asigna el certificado
            .CondicionesDePago = CondicionesDePago 'Terminos y condiciones de pago
            .SubTotal = SubTotal 'Representa la suma de los importes antes de descuentos e impuestos
            If Descuento Is Nothing Then 'Representa la suma de los descuentos aplicables Sin contar los impuestos.Si se omite es porque no hay descuentos
                .DescuentoSpecified = False 'No requerido
            Else
                .Descuento = Descuento 'Descuento
                .DescuentoSpecified = True 'Requerido
            End If
            If TipoCambio Is Nothing Then 'Atributo TipoCambio
                .TipoCambioSpecified = False 'No requerido
            Else
                .TipoCambioSpecified = True 'Requerido
                .TipoCambio = TipoCambio 'Controla el tipo de cambio a imprimir cuando es moneda extranjera
            End If
            .Moneda = Moneda 'Establece el tipo de moneda
            .Total = Total 'Total del CFDI
            .TipoDeComprobante = TipoDeComprobante 'Establece el tipo de comprobante 
            .Exportacion = Exportacion 'Tipo de Exportación
            If MetodoPago Is Nothing Then 'Atributo MetodoPago
                .MetodoPagoSpecified = False 'No requerido
            Else
                .MetodoPago = MetodoPago 'Metodo de Pago se debe usar "PUE" o "PPD"
                .MetodoPagoSpecified = True ' Se requiere
            End If
            .Confirmacion = Confirmacion
        End With
    End Sub

    Public Sub AgregarInformacionGlobal(ByVal Periodicidad As String, ByVal Meses As String, ByVal Año As String)
        'Permite agregar la informacion global a las facturas
        cInformacionGlobal.Periodicidad = Periodicidad 'Asigna periodicidad
        cInformacionGlobal.Meses = Meses 'Asigna meses
        cInformacionGlobal.Año = Año 'Asigna año

    End Sub

    Public Sub AgregarCFDIRelacionado(Optional ByVal UUID As String = Nothing)
        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado With {.UUID = UUID}) 'Agrega elemento UUID al nodo CFDiRelacionado
        cCFDIRelacionado = Cfdis.ToArray() 'Actualiza el arreglo 
    End Sub

    Public Sub AgregarCFDIRelacionados(ByVal TipoRelacion As String)
        ' Takes a snapshot of the UUIDs added so far and then clears Cfdis, so the UUIDs must be
        ' added before this call, and each later group holds only the UUIDs added after it.
        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados With {.TipoRelacion = TipoRelacion, .CfdiRelacionado = Cfdis.ToArray()}) 'Agrega nodo CFDiRelacionado
        Cfdis.Clear()
        cCFDIRelacionados = CFDIRelacionados.ToArray() 'Actualiza el arreglo
    End Sub

    Public Sub AgregarEmisor(ByVal Rfc As String, ByVal RegimenFiscal As String, ByVal Nombre As String, Optional ByVal FacAtrAdquirente As String = Nothing)
        'Permite agregar los elementos de la persona que factura (emisor)
        cEmisor.Rfc = Rfc 
        cEmisor.Nombre = Nombre
        cEmisor.RegimenFiscal = RegimenFiscal
        cEmisor.FacAtrAdquirente = FacAtrAdquirente
    End Sub


    Public Sub AgregarReceptor(ByVal Rfc As String, ByVal UsoCFDI As String, ByVal Nombre As String, ByVal DomicilioFiscalReceptor As String, ByVal RegimenFiscalReceptor As String, Optional ByVal ResidenciaFiscal As String = Nothing, Optional ByVal NumRegIdTrib As String = Nothing)
        'Permite agregar los elementos del receptor de la factura (residencia, tx id)
        cReceptor.Rfc = Rfc
        cReceptor.UsoCFDI = UsoCFDI
        cReceptor.Nombre = Nombre
        cReceptor.DomicilioFiscalReceptor = DomicilioFiscalReceptor
        If ResidenciaFiscal Is Nothing Then
            cReceptor.ResidenciaFiscal = False
        Else
            cReceptor.ResidenciaFiscal = ResidenciaFiscal
            cReceptor.ResidenciaFiscalSpecified = True
        End If
        cReceptor.NumRegIdTrib = NumRegIdTrib
        cReceptor.RegimenFiscalReceptor = RegimenFiscalReceptor

    End Sub

    Public Sub AgregarImpuestosConcepto(Optional ByVal TrasladoImpuestoc As String = Nothing, Optional ByVal TrasladoBase As String = Nothing, Optional ByVal TrasladoTasaOCuota As String = Nothing, Optional ByVal TrasladoTipoFactor As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing,
                                        Optional ByVal RetenidoImpuestoc As String = Nothing, Optional ByVal RetencionBase As String = Nothing, Optional ByVal RetencionTasaOCuota As String = Nothing, Optional ByVal RetencionTipoFactor As String = Nothing, Optional ByVal RetencionImporte As String = Nothing)
        If TrasladoBase <> "" And TrasladoBase <> Nothing Then
            ' TasaOCuota and Importe are always marked as specified on concept traslados, even
            ' when passed as Nothing.
            cTraslado.Add(New ComprobanteConceptoImpuestosTraslado() With {.Impuesto = TrasladoImpuestoc, .Base = TrasladoBase, .Importe = TrasladoImporte, .ImporteSpecified = True, .TasaOCuota = TrasladoTasaOCuota, .TasaOCuotaSpecified = True, .TipoFactor = TrasladoTipoFactor})
            If cTraslado.Count <> 0 Then
                cImpuestosC.Traslados = cTraslado.ToArray()
            End If
        End If
        If RetencionBase <> "" And RetencionBase <> Nothing Then
            cRetencion.Add(New ComprobanteConceptoImpuestosRetencion() With {.Impuesto = RetenidoImpuestoc, .Base = RetencionBase, .Importe = RetencionImporte, .TasaOCuota = RetencionTasaOCuota, .TipoFactor = RetencionTipoFactor})
            If cRetencion.Count <> 0 Then
                cImpuestosC.Retenciones = cRetencion.ToArray()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Permite agregar Impuestos a nivel comprobante.
    ''' </summary>
    ''' <param name="RetenidoImpuesto">En caso de existir un impuesto retenido en el comprobante, la clave del impuesto retenido</param>
    ''' <param name="RetenidoImporte">En caso de existir un impuesto retenido en el comprobante, el importe del impuesto retenido</param>
    Public Sub AgregarImpuesto(ByVal TrasladoBase As String, ByVal TrasladoImpuesto As String, ByVal TrasladoTipoFactor As String, Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As String = Nothing, Optional ByVal RetenidoImpuesto As String = Nothing, Optional ByVal RetenidoImporte As String = Nothing)
        AgregarRetenciones(RetenidoImpuesto, RetenidoImporte)
        AgregarTraslados(TrasladoBase, TrasladoImpuesto, TrasladoTipoFactor, TrasladoTasa, TrasladoImporte)
    End Sub

    ''' <summary>
    ''' RetenidoImporte is Decimal, and the String passed by AgregarImpuesto is converted
    ''' implicitly. Text that is not a number throws InvalidCastException.
    ''' </summary>
    Private Sub AgregarRetenciones(Optional ByVal RetenidoImpuesto As String = Nothing, Optional ByVal RetenidoImporte As Decimal = 0)
        If Not RetenidoImpuesto Is Nothing Then 'Si el impuesto recibido no es nulo
            RetencionesI.Add(New ComprobanteImpuestosRetencion() With {.Impuesto = RetenidoImpuesto, .Importe = RetenidoImporte}) 'Agrega elemento retención
        End If
        With cImpuestos
            If Not RetenidoImpuesto Is Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                If RetencionesI.Count > 0 Then
                    .Retenciones = RetencionesI.ToArray()
                End If
                If RetencionesI.Count > 0 Then ' Si hay retenciones
                    ' The total is recomputed from every retention added so far; for example,
                    ' 160.5 and 16 give "176.50". Format uses the current culture, so the decimal
                    ' separator follows that culture.
                    .TotalImpuestosRetenidos = Format(.Retenciones.Sum(Function(n)
                                                                           Return n.Importe
                                                                       End Function), "####0.00") 'Actualiza la suma de las retenciones
                Else
                    .TotalImpuestosRetenidos = "0.00"
                End If
            End If
        End With
        ' Retenciones is shared with impuestosNivelComprobante, which fills it from a different
        ' list. Whichever method runs last decides its content.
        Retenciones = RetencionesI.ToArray()
    End Sub

    Private Sub AgregarTraslados(ByVal TrasladoBase As String, ByVal TrasladoImpuesto As String, ByVal TrasladoTipoFactor As String, Optional ByVal TrasladoTasa As String = Nothing, Optional ByVal TrasladoImporte As Decimal = 0)
        ' A nonzero amount or a given base adds a traslado entry, so a 0 % rate with its base is
        ' listed. Any non-null base flags TotalImpuestosTrasladados, "0.00" when no entry exists.
        If Not TrasladoImporte = 0 OrElse TrasladoBase IsNot Nothing Then 'Si hay importe trasladado o base
            TrasladosI.Add(New ComprobanteImpuestosTraslado() With {.Base = TrasladoBase, .Impuesto = TrasladoImpuesto, .TipoFactor = TrasladoTipoFactor, .TasaOCuota = TrasladoTasa, .Importe = TrasladoImporte})
        End If
        With cImpuestos
            If Not TrasladoBase Is Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                If TrasladosI.Count > 0 Then
                    .Traslados = TrasladosI.ToArray()
                End If
                If TrasladosI.Count > 0 Then ' Si hay impuestos trasladados
                    .TotalImpuestosTrasladados = Format(.Traslados.Sum(Function(n)
                                                                           Return n.Importe
                                                                       End Function), "####0.00") 'Actualiza la suma de los impuestos
                Else
                    .TotalImpuestosTrasladados = "0.00" 'Si está vacio se manda el campo en 00
                End If
            End If
        End With
        Traslados = TrasladosI.ToArray() 'Actualiza el contenido del arreglo
    End Sub

    Public Sub AgregarInformacionAduanera(ByVal NumeroPedimento As String)
        'Permite agregar el nodo información aduanera al concepto
        InformacionAduanera.Add(New ComprobanteConceptoInformacionAduanera With {.NumeroPedimento = NumeroPedimento})
        cInformacionAduanera = InformacionAduanera.ToArray()

    End Sub

    Public Sub AgregaroCuentaPredial(ByVal Numero As String)
        'Permite agregar el nodo cuenta predial al concepto
        CuentaPredial.Add(New ComprobanteConceptoCuentaPredial With {.Numero = Numero})
        cCuentaPredial = CuentaPredial.ToArray()

    End Sub

    Public Sub AgregarInformacionAduaneraP(ByVal NumeroPedimento As String)
        'Permite agregar el nodo información aduanera a la parte del concepto
        InformacionAduanerap.Add(New ComprobanteConceptoParteInformacionAduanera With {.NumeroPedimento = NumeroPedimento})
        cInformacionAduanerap = InformacionAduanerap.ToArray()

    End Sub

    Public Sub AgregarParte(ByVal ClaveProdServ As String, ByVal Cantidad As String, ByVal Descripcion As String, Optional ByVal NoIdentificacion As String = Nothing, Optional ByVal Unidad As String = Nothing,
                            Optional ByVal ValorUnitario As String = Nothing, Optional ByVal ValorUnitarioSpecified As Boolean = False, Optional ByVal Importe As String = Nothing, Optional ByVal ImporteSpecified As Boolean = False)
        ' Takes a snapshot of InformacionAduanerap and then clears it, so each part carries only
        ' the customs entries added since the previous part.
        Parte.Add(New ComprobanteConceptoParte With {.ClaveProdServ = ClaveProdServ, .Cantidad = Cantidad, .Descripcion = Descripcion, .NoIdentificacion = NoIdentificacion, .Unidad = Unidad, .ValorUnitario = ValorUnitario, .ValorUnitarioSpecified = ValorUnitarioSpecified,
                           .Importe = Importe, .ImporteSpecified = ImporteSpecified, .InformacionAduanera = InformacionAduanerap.ToArray()})
        cParte = Parte.ToArray()
        InformacionAduanerap.Clear()
    End Sub

    Public Function CrearFacturaXML(ByVal ZaltafenUser As String, ByVal ZaltafenPass As String, ByVal KeyFile As String, ByVal Pass As String, ByVal CerFile As String, ByRef Errores As String, Optional ByVal Ruta As String = Nothing, Optional ByVal nameXML As String = Nothing,
                               Optional RutaCadena As String = "", Optional ByRef ErrorE As Exception = Nothing) As Boolean

        'Integracion con el PAC para validar que si pertenezca al SAT

        Dim RFC As String = Nothing

        'VALIDAR RFC ANTES DE CREAR EL XML
        Dim vPruebas As Boolean = False
        ' CrearXML runs before the RFC check, so the complement fragments are serialized to temp
        ' files even when the check then rejects the RFC.
        Dim oComprobante As Comprobante = CrearXML() 'Instancia el comprobante 
        RFC = cEmisor.Rfc
        ' The RFCs listed here skip the web-service check. Any other issuer RFC must be confirmed
        ' by the service before the XML is written.
        If Not (
            RFC = "EKU9003173C9" Or
            RFC = "IIA040805DZ4" Or
            RFC = "IVD920810GU2" Or
            RFC = "MISC491214B86" Or
            RFC = "XIQB891116QE4"
            ) Then
            '-----------
            Dim peticion As New VerificarRFC.get
            peticion.reseller_username = ZaltafenUser
            peticion.reseller_password = ZaltafenPass
            peticion.taxpayer_id = RFC
            Try
                ' ServicePointManager settings are process-wide. From here on, every connection in
                ' the application domain uses TLS 1.2 and Expect100Continue.
                Dim securityProtocol As System.Net.SecurityProtocolType = Net.SecurityProtocolType.Tls12
                ServicePointManager.Expect100Continue = True
                ServicePointManager.SecurityProtocol = securityProtocol
                Dim ResponseGet As New VerificarRFC.getResponse
                Dim reg As New VerificarRFC.RegistrationSOAP
                ResponseGet = reg.get(peticion)
                ' With no message, the RFC is accepted only when exactly one user record comes
                ' back; zero or several records give "RFC incorrecto". Any message other than
                ' "Authentication Failed" is also reported as "RFC incorrecto".
                If ResponseGet.getResult.message = Nothing Then
                    If ResponseGet.getResult.users.Length <> 1 Then
                        Errores = "RFC incorrecto"
                        Return False
                    End If
                Else
                    If ResponseGet.getResult.message = "Authentication Failed" Then
                        Errores = "Authentication Failed"
                        Return False
                    End If
                    Errores = "RFC incorrecto"
                    Return False
                End If
            Catch ex As Exception
                ' A failure of the service call returns False with the exception in ErrorE and its
                ' message in Errores.
                ErrorE = ex
                Errores = ex.Message
                Return False
            End Try
        End If

        'CREAR XML
        Try
            '-----.-----..-----.
            'Colocar Certificado
            'Colocar No. Certificado
            'CADENA ORIGINAL
            'SELLAR
            '-----.-----..-----.

            Dim User As String = Environment.UserName 'Obtiene el usuario que abrió la sesión de Windows
            Dim nombre As String = "CFDI" 'Cadena en donde se almacena el nombre del archivo
            ' The default folder is the user's Documents folder plus the issuer RFC, for example
            ' C:\Users\<user>\Documents\EKU9003173C9\. A Ruta replaces this whole path, without
            ' the RFC subfolder.
            Dim SavePath As String = "C:\Users\" & User & "\Documents" 'Ruta donde se almacenará el archivo si se deja vacio
            Dim Path As String = SavePath & "\" & RFC & "\" 'Ruta en donde se almacenará el XML

            If Ruta <> "" Then  'Revisa si se puso la ruta donde se colocarán los XML
                If Ruta.Trim().EndsWith("\") Then 'Si ponen la ruta con la ultima diagonal
                    Path = Ruta 'Asigna la ruta si si incluyeron la diagonal
                Else
                    Path = Ruta & "\" 'Asigna la ruta si no se incluyó la diagonal
                End If
            End If

            If nameXML <> "" Then 'Revisa si se puso el nombre del XML
                ' The name is upper-cased before ".XML" is removed, so "factura1.xml" becomes
                ' "FACTURA1" and is saved as "FACTURA1.xml". An ".xml" anywhere in the name is
                ' removed as well.
                nombre = nameXML.ToUpper.Replace(".XML", "") 'Asigna el nombre que se quiera sin la extension
            End If

            ' CreateDirectory also creates missing parent folders and does nothing if the folder
            ' already exists.
            My.Computer.FileSystem.CreateDirectory(Path)
            Dim ArchivoXML As String = System.IO.Path.Combine(Path, nombre & ".xml") 'Variable para el archivo a guardar
            ' An existing file with the same name is replaced.
            If File.Exists(ArchivoXML) Then 'Si el archivo ya existe
                File.Delete(ArchivoXML) 'Borra el achivo existente 
            End If

            Dim writer As New XmlTextWriter(ArchivoXML, System.Text.Encoding.UTF8)
            Dim namespaces As New XmlSerializerNamespaces
            Dim serializer As New XmlSerializer(GetType(Comprobante))      'Se instancia el serializador

            namespaces.Add("cfdi", "http://www.sat.gob.mx/cfd/4")      'Se agrega el cfdi como namespace
            namespaces.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")      'Se agrega el xsi como namespace
            ' Always declared, because the ComercioExterior element is always part of Complemento.
            namespaces.Add("cce11", "http://www.sat.gob.mx/ComercioExterior11") 'Se agrega el cce11 como namespace

            'Namespaces Addendas
            If Val(cImpLocal.TotaldeRetenciones) <> 0 OrElse Val(cImpLocal.TotaldeTraslados) <> 0 Then 'Revisa si el Complemento de ImpuestoLocal Será Utilizado
                namespaces.Add("implocal", "http://www.sat.gob.mx/implocal")  'Se agrega el namespace de Impuestos Locales
            End If
            If cPago IsNot Nothing Then 'Revisa si el Complemento de Pago será utilizado
                namespaces.Add("pago20", "http://www.sat.gob.mx/Pagos20")  'Se agrega el namespace de Pagos
            End If
            If cLeyenda IsNot Nothing Then 'Revisa si el Complemento de Leyendas Fiscales será utilizado
                namespaces.Add("leyendasFisc", "http://www.sat.gob.mx/leyendasFiscales")  'Se agrega el namespace de Leyendas Fiscales
            End If

            Try
                serializer.Serialize(writer, oComprobante, namespaces) 'Serialización y escritura del XML
            Finally
                writer.Close()
            End Try

            Dim XMLstring As XDocument = XDocument.Load(ArchivoXML)

            'CADENA ORIGINAL
            Dim CarpetaApp As String = AppDomain.CurrentDomain.BaseDirectory 'Ruta del proyecto .exe
            ' RutaCadena names a folder, and the stylesheet file name is fixed. When RutaCadena is
            ' empty, the XSLT folder under the application's base directory is used.
            If RutaCadena <> "" Then
                RutaCadena = System.IO.Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            End If
            If RutaCadena = "" Then
                RutaCadena = System.IO.Path.Combine(CarpetaApp, "XSLT\cadenaoriginal_4_0.xslt")
            End If

            'CREAR ELEMENTO DEL EMISOR
            AgregaCertificado(CerFile, XMLstring)
            AgregaNoCertificado(CerFile, XMLstring)

            'SELLAR XML
            Dim Cadena As String = GetCadenaOriginal(XMLstring, RutaCadena, Path, nombre)
            SellarXML(KeyFile, Pass, CerFile, XMLstring, Cadena)
            ' Works on a parsed copy. Remove() on the query takes a snapshot before removing
            ' anything, and the filter is evaluated once. An element whose only children are empty
            ' still has descendants at that moment and stays, while its children go: <a><b/></a>
            ' becomes <a/>. Only elements are dropped here; empty attributes were dropped before
            ' the chain was built.
            Dim XMLstring2 As XDocument = XDocument.Parse(XMLstring.ToString)
            XMLstring2.Descendants().
                Where(Function(d)
                          Return d.Descendants().Count.Equals(0) And d.Attributes.Count.Equals(0) And d.Value.Equals("")
                      End Function).
                Select(Function(d)
                           Return d
                       End Function).Remove()
            XMLstring2.Save(ArchivoXML)

            Return True
        Catch ex As Exception
            ErrorE = ex
            Return False
        End Try

    End Function


    Private Function RemoveAllemptys(ByVal el As XElement, Optional ByVal includeChilNodes As Boolean = False) As XElement

        Dim att_last_item As XAttribute = el.LastAttribute
        Dim tempAtt As XAttribute

        ' Walks from the last attribute backwards and reads PreviousAttribute before any removal.
        ' A removed attribute is detached and no longer links to its neighbours.
        Do Until att_last_item Is Nothing
            tempAtt = att_last_item.PreviousAttribute
            If att_last_item.Value = "" Then
                ' Sello is kept while it is still empty so the attribute keeps its place.
                ' SellarXML's SetAttributeValue then updates it in place instead of appending it
                ' as the root's last attribute.
                If att_last_item.Name <> "Sello" Then
                    att_last_item.Remove()
                End If
            End If
            att_last_item = tempAtt
        Loop

        ' el.Descendants already covers every depth, so each nested call uses the default False.
        ' Recursing with True would visit deeper elements more than once.
        If includeChilNodes Then
            For Each d In el.Descendants
                Call Me.RemoveAllemptys(d)
            Next
        End If

        Return el
    End Function

    Public Function ValidarXML(ByVal xml As XDocument, ByVal Version As VersionCFDI, ByRef Errores As String, Optional ByVal xsdNameSpace As String = "") As Boolean
        Dim result As Boolean = True

        Dim settings As New XmlReaderSettings

        If String.IsNullOrEmpty(xsdNameSpace) Then
            xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        End If
        Dim xsd() As String = CStr(Schemma("CFDv40")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 0 To xsd.Length - 2 Step 2
            settings.Schemas.Add(xsd(i), xsd(i + 1))
        Next
        settings.ValidationType = ValidationType.Schema
        settings.ValidationFlags = System.Xml.Schema.XmlSchemaValidationFlags.ReportValidationWarnings

        ' Without this handler, a schema error would throw. With it, errors collect in TotErrores
        ' and reading continues to the end of the document.
        AddHandler settings.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        Me.TotErrores.Clear()
        Dim path As String = System.IO.Path.GetTempFileName
        xml.Save(path)

        Using reader As XmlReader = System.Xml.XmlReader.Create(path, settings)
            Do While reader.Read
            Loop
        End Using
        File.Delete(path)

        ' TotErrores is cleared at the start of each validation, so only this document's messages
        ' are reported.
        If Me.TotErrores.ToString <> "" Then
            result = False
            Errores = Me.TotErrores.ToString
        End If

        Return result

    End Function

    Private Sub settings_ValidationEventHandler(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)
        Me.TotErrores.Append(e.Message + vbCrLf)
    End Sub

    Public Function GetCadenaOriginal(ByVal XMLstring As XDocument, ByVal fileXSLT As String, ByVal ruta As String, ByVal nameXML As String) As String
        Dim cadena As String 'Cadena Final

        Dim el As XElement = XMLstring.Root
        RemoveAllemptys(el, True)

        Dim pathtempxml As String = System.IO.Path.GetTempFileName()
        Dim pathtempxsl As String = System.IO.Path.GetTempFileName()

        el.Save(pathtempxml)

        Dim xslt As System.Xml.Xsl.XslCompiledTransform = New System.Xml.Xsl.XslCompiledTransform()

        ' The transform output goes to a temp file and is read back as the chain.
        xslt.Load(fileXSLT)
        xslt.Transform(pathtempxml, pathtempxsl)

        xslt = Nothing
        Dim reader As StreamReader = New StreamReader(pathtempxsl)
        cadena = reader.ReadToEnd()
        reader.Close()

        If ruta <> "" Then
            ' The chain is written next to the XML as ruta & "cadenaPrueba_" & name & ".txt", so
            ' ruta must end with a separator, which CrearFacturaXML guarantees. For example,
            ' "D:\out\" and "FACTURA1" give "D:\out\cadenaPrueba_FACTURA1.txt".
            File.WriteAllText(ruta & "cadenaPrueba_" & nameXML & ".txt", cadena)

            File.Delete(pathtempxsl)
            File.Delete(pathtempxml)

            fileXSLT = Nothing
            pathtempxsl = Nothing
            pathtempxml = Nothing
            xslt = Nothing
            reader.Dispose()
        Else
            File.Delete(pathtempxsl)
            File.Delete(pathtempxml)
        End If

        Return cadena 'Devuelve la cadena ya procesada

    End Function

    Private Sub SellarXML(ByVal KeyFile As String, ByVal Pass As String, ByVal CerFile As String, ByRef XMLstring As XDocument, ByVal Cadena As String)
        Dim chain As String
        chain = Cadena
        Dim path As String
        path = KeyFile
        'Leer la llave privada y obtener un arreglo de bytes

        Dim arrayKey() As Byte = System.IO.File.ReadAllBytes(path)

        'Descifrar la llave con su contraseña mediante PrivateKeyFactory
        Dim privateKey As AsymmetricKeyParameter = PrivateKeyFactory.DecryptKey(Pass.ToCharArray(), arrayKey)
        ' The key file is decrypted with Pass as an encrypted private key. A wrong password or a
        ' different file format throws, and a key that is not RSA fails the implicit cast to
        ' RsaKeyParameters. From CrearFacturaXML, all of these failures end up in ErrorE.
        Dim rsaPriv As RsaKeyParameters = privateKey
        'esta RsaKeyParameters llave se usa como parámetro para el generador del sello.
        Dim signer As Org.BouncyCastle.Crypto.ISigner
        signer = Org.BouncyCastle.Security.SignerUtilities.
                             GetSigner("SHA-256withRSA")
        signer.Init(True, rsaPriv)
        'el BlockUpdate en 0 con el .length de la cadena de bytes  
        Dim cadByte As Byte() = System.Text.Encoding.UTF8.GetBytes(chain)

        ' Signs the UTF-8 bytes of the chain using SHA-256 with RSA, so any non-ASCII character in
        ' the chain counts as several bytes.
        signer.BlockUpdate(cadByte, 0,
          cadByte.Length)
        'el signer GenerateSignature da una cadena de bytes
        Dim firmadoByte() As Byte
        firmadoByte = signer.GenerateSignature()
        'se pasa a base64 para el atributo Sello
        Dim s64Firmado As String
        ' A 2048-bit key gives a 256-byte signature, which is 344 Base64 characters.
        s64Firmado = Convert.ToBase64String(firmadoByte)

        'GUARDAR XML
        XMLstring.Root.SetAttributeValue("Sello", s64Firmado)

        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing
    End Sub
    Public Sub AgregaCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)

        'CARGAR CER PARA VER VALORES 
        Dim param As New CspParameters
        param.KeyContainerName = CerFile
        Dim rsa As New RSACryptoServiceProvider(param)
        rsa.PersistKeyInCsp = False
        rsa.Clear()
        Dim cert As X509Certificate = X509Certificate.CreateFromCertFile(CerFile)
        Dim Certificado As String = cert.ToString(True)
        ' Debug.WriteLine is compiled only in builds that define DEBUG.
        Debug.WriteLine(Certificado)

        'OBTENER EL CERTIFICADO EN BASE64
        Dim arrbytes() As Byte = cert.GetRawCertData()
        ' Certificado holds the DER bytes of the certificate as Base64, with no PEM header lines.
        Dim s64Certificado As String = System.Convert.ToBase64String(arrbytes)

        'GUARDAR XML
        XMLstring.Root.SetAttributeValue("Certificado", s64Certificado)
    End Sub
    Public Sub AgregaNoCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)

        Dim x509 As X509Certificate
        Dim serial As String

        x509 = X509Certificate.CreateFromCertFile(CerFile)
        serial = x509.GetSerialNumberString()
        Dim cert2 As New X509Certificate2(CerFile)
        Dim textoCertificado As String = cert2.ToString(True)

        Dim noCertificado = ""
        ' Takes the characters at odd positions 1, 3, ..., 39 of the serial string, 20 in all. For
        ' a serial starting "3330303031", the first five picks are "3", "0", "0", "0" and "1",
        ' giving "30001". The serial must be at least 40 characters long or Substring throws
        ' ArgumentOutOfRangeException. The attribute is rewritten on every pass, so only the final
        ' 20-character value remains.
        For i As Integer = 1 To 40 Step 2
            Dim char1 As String = serial.Substring(i, 1)
            noCertificado = noCertificado + char1
            XMLstring.Root.SetAttributeValue("NoCertificado", noCertificado)
        Next

    End Sub
    Public Enum VersionCFDI
        CFDIv4_0 = 0
    End Enum


End Class
