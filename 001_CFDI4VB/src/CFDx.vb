' Builds a CFDI 4.0 comprobante in memory and then writes it as a signed XML file. Comprobante
' sets the header, AgregarEmisor and AgregarReceptor fill the parties, and AgregarImpuesto
' accumulates the document-level tax totals. For each concept, the caller first stages data with
' AgregarImpuestosConcepto, AgregarInformacionAduanera, AgregaroCuentaPredial and AgregarParte;
' AgregarConcepto then consumes that staged data and resets it. CrearFacturaXML checks the issuer
' RFC through the VerificarRFC service and serializes the tree built by CrearXML. It then adds the
' certificate and its number, derives the original chain with an XSLT, signs it with RSA/SHA-256
' into Sello, and saves the result. The accumulated lists are never reset by CrearFacturaXML, so
' each instance holds the data of a single document.
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Security
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Xsl
Imports System.Xml.Schema
Imports Org.BouncyCastle.Crypto

Public Class CFDx
    ''' <summary>
    ''' The one comprobante that every Agregar call and CrearXML fill in; CrearXML returns this same
    ''' instance rather than a copy.
    ''' </summary>
    Dim cComprobante As New Comprobante
    Dim cInformacionGlobal As New ComprobanteInformacionGlobal

    ''' <summary>
    ''' Array mirrors such as this one are refreshed from their List counterparts after every add,
    ''' so that CrearXML and AgregarConcepto can attach them directly.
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
    Dim Traslados() As ComprobanteImpuestosTraslado
    Dim Retenciones() As ComprobanteImpuestosRetencion
    Dim cParte() As ComprobanteConceptoParte
    Dim total As Decimal = New Decimal()
    Dim Total1 As Decimal = New Decimal()
    Dim cSchemma As String
    ''' <summary>
    ''' Builds a new Hashtable on each read; the single entry pairs the CFDI 4.0 namespace with its
    ''' schema location, separated by a space, which ValidarXML splits apart.
    ''' </summary>
    Public ReadOnly Property Schemma As Hashtable
        Get
            Dim schemmas As New Hashtable
            schemmas.Add("CFDv40", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd")
            Return schemmas
        End Get
    End Property
    ''' <summary>
    ''' Attaches the header parts collected so far to cComprobante. InformacionGlobal is attached
    ''' only after AgregarInformacionGlobal has set a Periodicidad other than Nothing.
    ''' </summary>
    Private Function CrearXML() As Comprobante
        With cComprobante
            If cInformacionGlobal.Periodicidad IsNot Nothing Then
                .InformacionGlobal = cInformacionGlobal
            End If
            If Not cCFDIRelacionado Is Nothing Then
                .CfdiRelacionados = cCFDIRelacionados
            End If
            .Emisor = cEmisor
            .Receptor = cReceptor
            .Conceptos = cConceptos
            .Impuestos = cImpuestos
            If Not Traslados Is Nothing Then
                If Not Retenciones Is Nothing Then
                    .Impuestos = cImpuestos
                End If
            End If
            With .Impuestos
                If total <> 0 Then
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
    ''' Sets the root attributes of the comprobante. Every optional value-type member is paired with
    ''' an XxxSpecified flag, which XmlSerializer reads to decide whether to emit the attribute, so
    ''' passing Nothing leaves that attribute out of the XML.
    ''' </summary>
    Public Sub Comprobante(Fecha As DateTime,
                           SubTotal As String,
                           Moneda As String,
                           Total As String,
                           TipoDeComprobante As String,
                           Exportacion As String,
                           LugarDeExpedicion As String,
                           Optional Serie As String = Nothing,
                           Optional Folio As String = Nothing,
                           Optional FormaPago As String = Nothing,
                           Optional CondicionesDePago As String = Nothing,
                           Optional Descuento As String = Nothing,
                           Optional TipoCambio As String = Nothing,
                           Optional MetodoPago As String = Nothing,
                           Optional Confirmacion As String = Nothing)
        With cComprobante
            .Version = "4.0"
            .SchemaLocalization = Schemma("CFDv40")
            .LugarExpedicion = LugarDeExpedicion
            .Serie = Serie
            .Folio = Folio
            .Fecha = Fecha
            ' Sello, NoCertificado and Certificado start empty. After serialization,
            ' AgregaCertificado, AgregaNoCertificado and SellarXML overwrite them on the
            ' XDocument.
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

#Region "Información global"
    Public Sub AgregarInformacionGlobal(Periodicidad As String, Meses As String, Año As String)
        cInformacionGlobal.Periodicidad = Periodicidad
        cInformacionGlobal.Meses = Meses
        cInformacionGlobal.Año = Año
    End Sub
#End Region
#Region "CFDI relacionado"
    ''' <summary>
    ''' Its only member is the type of ValidarXML's Version argument.
    ''' </summary>
    Public Enum VersionCFDI
        CFDv40
    End Enum
    Dim Cfdis As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado)
    Dim CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados)
    ''' <summary>
    ''' Queues one UUID for the next AgregarCFDIRelacionados group. The mirror array is what
    ''' CrearXML tests before attaching the related groups.
    ''' </summary>
    Sub AgregarCFDIRelacionado(Optional UUID As String = Nothing)
        Dim cfdirela As New ComprobanteCfdiRelacionadosCfdiRelacionado With {
            .UUID = UUID
        }
        Cfdis.Add(cfdirela)
        cCFDIRelacionado = Cfdis.ToArray()
    End Sub
    Sub AgregarCFDIRelacionados(TipoRelacion As String)
        ' The group takes the UUIDs added since the previous group, and Cfdis is then cleared.
        Dim cfdirelas As New ComprobanteCfdiRelacionados With {
            .TipoRelacion = TipoRelacion,
            .CfdiRelacionado = Cfdis.ToArray
        }
        CFDIRelacionados.Add(cfdirelas)
        Cfdis.Clear()
        cCFDIRelacionados = CFDIRelacionados.ToArray()

    End Sub
#End Region

#Region "Emisor"
    ''' <summary>
    ''' FacAtrAdquirente is assigned even when it is Nothing; the serializer then omits the
    ''' attribute.
    ''' </summary>
    Public Sub AgregarEmisor(Rfc As String,
                             RegimenFiscal As String,
                             Nombre As String,
                             Optional FacAtrAdquirente As String = Nothing)

        With cEmisor
            .Rfc = Rfc
            .Nombre = Nombre
            .RegimenFiscal = RegimenFiscal
            .FacAtrAdquirente = FacAtrAdquirente
        End With
    End Sub

#End Region
#Region "Receptor"
    Public Sub AgregarReceptor(Rfc As String,
                               UsoCFDI As String,
                               Nombre As String,
                               DomicilioFiscalReceptor As String,
                               RegimenFiscalReceptor As String,
                               Optional ResidenciaFiscal As String = Nothing,
                               Optional NumRegIdTrib As String = Nothing)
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
#End Region
#Region "Conceptos"
    ''' <summary>
    ''' The concepts accumulated for the document. The lists below hold the taxes staged for the
    ''' concept that is currently being built.
    ''' </summary>
    Dim Conceptos As New List(Of ComprobanteConcepto)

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
        ' The customs, property-account and part arrays are whatever the staging calls produced
        ' since the previous concept, or Nothing if none were made.
        Dim concepto As New ComprobanteConcepto With {
            .ClaveProdServ = ClaveProdServ, .Cantidad = Cantidad, .ClaveUnidad = ClaveUnidad, .Descripcion = Descripcion,
            .ValorUnitario = ValorUnitario, .Importe = Importe, .ObjetoImp = ObjetoImp, .Unidad = Unidad,
            .NoIdentificacion = NoIdentificacion, .InformacionAduanera = cInformacionAduanera,
            .CuentaPredial = cCuentaPredial, .Parte = cParte}
        ' Un descuento en cero no se escribe.
        If Descuento <> "" AndAlso Val(Descuento) <> 0 Then concepto.Descuento = Descuento
        ' A comparison with "" is also true for Nothing in VB, so the third-party block is created
        ' only when an RFC is actually given.
        If RfcACuentaTerceros <> "" Then
            concepto.ACuentaTerceros = New ComprobanteConceptoACuentaTerceros With {
                .RfcACuentaTerceros = RfcACuentaTerceros, .NombreACuentaTerceros = NombreACuentaTerceros,
                .RegimenFiscalACuentaTerceros = RegimenFiscalACuentaTerceros,
                .DomicilioFiscalACuentaTerceros = DomicilioFiscalACuentaTerceros}
        End If
        ' The flags choose which staged lists to copy. If Traslado is True but
        ' AgregarImpuestosConcepto added no transfers, Traslados stays Nothing.
        If Traslado Or Retencion Then
            concepto.Impuestos = New ComprobanteConceptoImpuestos
            If Traslado Then concepto.Impuestos.Traslados = cImpuestosC.Traslados
            If Retencion Then concepto.Impuestos.Retenciones = cImpuestosC.Retenciones
        End If
        Conceptos.Add(concepto)
        cConceptos = Conceptos.ToArray()

        ' New lists are created instead of clearing the old ones, so the arrays already attached
        ' to this concept are not touched by the next concept's staging.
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


#End Region

#Region "Impuestos"
    ''' <summary>
    ''' The document-level retentions and transfers; each AgregarImpuesto call can add one of each,
    ''' and the entries persist for the life of the instance.
    ''' </summary>
    Dim RetencionesI As New List(Of ComprobanteImpuestosRetencion)
    Dim TrasladosI As New List(Of ComprobanteImpuestosTraslado)

    ''' <summary>
    ''' Stages at most one transfer and one retention for the next AgregarConcepto call; repeated
    ''' calls add more entries to the same concept.
    ''' </summary>
    Public Sub AgregarImpuestosConcepto(Optional TrasladoImpuestoc As String = Nothing,
                                        Optional TrasladoBase As String = Nothing,
                                        Optional TrasladoTasaOCuota As String = Nothing,
                                        Optional TrasladoTipoFactor As String = Nothing,
                                        Optional TrasladoImporte As String = Nothing,
                                        Optional RetenidoImpuestoc As String = Nothing,
                                        Optional RetencionBase As String = Nothing,
                                        Optional RetencionTasaOCuota As String = Nothing,
                                        Optional RetencionTipoFactor As String = Nothing,
                                        Optional RetencionImporte As String = Nothing)

        ' Both comparisons treat Nothing as an empty string, so together they just mean "a base
        ' was given". An entry without a base is silently skipped.
        If TrasladoBase <> "" And TrasladoBase <> Nothing Then
            ' TasaOCuota and Importe are always marked as specified, so every staged transfer
            ' emits both attributes.
            cTraslado.Add(New ComprobanteConceptoImpuestosTraslado() With {
                          .Impuesto = TrasladoImpuestoc,
                          .Base = TrasladoBase,
                          .Importe = TrasladoImporte,
                          .ImporteSpecified = True,
                          .TasaOCuota = TrasladoTasaOCuota,
                          .TasaOCuotaSpecified = True,
                          .TipoFactor = TrasladoTipoFactor
                          })
            If cTraslado.Count <> 0 Then cImpuestosC.Traslados = cTraslado.ToArray()
        End If

        If RetencionBase <> "" And RetencionBase <> Nothing Then
            cRetencion.Add(New ComprobanteConceptoImpuestosRetencion() With {
                           .Impuesto = RetenidoImpuestoc,
                           .Base = RetencionBase,
                           .Importe = RetencionImporte,
                           .TasaOCuota = RetencionTasaOCuota,
                           .TipoFactor = RetencionTipoFactor
                           })
            If cRetencion.Count <> 0 Then cImpuestosC.Retenciones = cRetencion.ToArray()
        End If

    End Sub
    ''' <summary>
    ''' The retention is handled before the transfer. The string amounts are passed into Decimal
    ''' parameters by implicit conversion, so an omitted amount arrives as zero, and text that is
    ''' not a number throws.
    ''' </summary>
    Public Sub AgregarImpuesto(Optional TrasladoBase As String = Nothing,
                               Optional TrasladoImpuesto As String = Nothing,
                               Optional TrasladoTipoFactor As String = Nothing,
                               Optional TrasladoTasa As String = Nothing,
                               Optional TrasladoImporte As String = Nothing,
                               Optional RetenidoImpuesto As String = Nothing,
                               Optional RetenidoImporte As String = Nothing)
        AgregarRetenciones(RetenidoImpuesto, RetenidoImporte)
        AgregarTraslados(TrasladoBase, TrasladoImpuesto, TrasladoTipoFactor, TrasladoTasa, TrasladoImporte)
    End Sub
    ''' <summary>
    ''' Adds a retention only when the tax code is given. The total is then recomputed over every
    ''' retention added so far, not just this one.
    ''' </summary>
    Private Sub AgregarRetenciones(Optional RetenidoImpuesto As String = Nothing,
                                   Optional RetenidoImporte As Decimal = 0)
        If RetenidoImpuesto IsNot Nothing Then
            RetencionesI.Add(New ComprobanteImpuestosRetencion() With {
                .Impuesto = RetenidoImpuesto,
                .Importe = RetenidoImporte
            })
        End If
        With cImpuestos
            If RetenidoImpuesto IsNot Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                If RetencionesI.Count > 0 Then
                    .Retenciones = RetencionesI.ToArray()
                End If
                If RetencionesI.Count > 0 Then
                    ' Example: retentions of 160.5 and 39.5 sum to 200, which is written as
                    ' "200.00" using the invariant culture, so the decimal separator is always a
                    ' dot.
                    Dim sum As Decimal = .Retenciones.Sum(Function(n) n.Importe)
                    .TotalImpuestosRetenidos = sum.ToString("####0.00", Globalization.CultureInfo.InvariantCulture)
                Else
                    .TotalImpuestosRetenidos = "0.00"
                End If
            End If
        End With
        ' Mirrors the list into the Retenciones field as an array.
        Retenciones = RetencionesI.ToArray
    End Sub
    Private Sub AgregarTraslados(Optional TrasladoBase As String = Nothing,
                                 Optional TrasladoImpuesto As String = Nothing,
                                 Optional TrasladoTipoFactor As String = Nothing,
                                 Optional TrasladoTasa As String = Nothing,
                                 Optional TrasladoImporte As Decimal = 0)
        ' A transfer is listed when its amount is not zero or a base is given, so a zero-rate
        ' transfer with a base is listed too. The total is written whenever a base is given.
        If TrasladoImporte <> 0 OrElse TrasladoBase IsNot Nothing Then
            TrasladosI.Add(New ComprobanteImpuestosTraslado() With {
                .Base = TrasladoBase,
                .Impuesto = TrasladoImpuesto,
                .TipoFactor = TrasladoTipoFactor,
                .TasaOCuota = TrasladoTasa,
                .Importe = TrasladoImporte
            })
        End If
        ' The transfer total is recomputed from all accumulated transfers each time a base is
        ' given. Example: transfers of 160 and 0 give "160.00".
        With cImpuestos
            If TrasladoBase IsNot Nothing Then

                .TotalImpuestosTrasladadosSpecified = True

                If TrasladosI.Count > 0 Then
                    .Traslados = TrasladosI.ToArray()
                End If
                If TrasladosI.Count > 0 Then
                    Dim sum As Decimal = .Traslados.Sum(Function(n) n.Importe)
                    .TotalImpuestosTrasladados = sum.ToString("####0.00", Globalization.CultureInfo.InvariantCulture)
                Else
                    .TotalImpuestosTrasladados = "0.00"
                End If
            End If
        End With
        Traslados = TrasladosI.ToArray
    End Sub
#End Region
#Region "Información Aduanera"
    ''' <summary>
    ''' The customs entries collected for the current concept; AgregarConcepto replaces this list
    ''' and sets the array to Nothing afterwards.
    ''' </summary>
    Dim InformacionAduanera As New List(Of ComprobanteConceptoInformacionAduanera)
    Public Sub AgregarInformacionAduanera(NumeroPedimento As String)
        InformacionAduanera.Add(New ComprobanteConceptoInformacionAduanera() With {
        .NumeroPedimento = NumeroPedimento
    })
        cInformacionAduanera = InformacionAduanera.ToArray()
    End Sub
#End Region
#Region "Cuenta Predial"
    ''' <summary>
    ''' The property-account numbers collected for the current concept; they are reset by
    ''' AgregarConcepto just like the customs entries.
    ''' </summary>
    Dim CuentaPredial As New List(Of ComprobanteConceptoCuentaPredial)
    Public Sub AgregaroCuentaPredial(Numero As String)
        CuentaPredial.Add(New ComprobanteConceptoCuentaPredial With {
            .Numero = Numero
            })
        cCuentaPredial = CuentaPredial.ToArray()
    End Sub
#End Region
#Region "partes"
    ''' <summary>
    ''' The customs entries for the next part. AgregarParte copies them into that part and then
    ''' clears the list, so each part receives only the entries added since the previous part.
    ''' </summary>
    Dim InformacionAduanerap As New List(Of ComprobanteConceptoParteInformacionAduanera)
    Public Sub AgregarInformacionAduaneraP(NumeroPedimento As String)
        InformacionAduanerap.Add(New ComprobanteConceptoParteInformacionAduanera() With {
        .NumeroPedimento = NumeroPedimento
        })
        cInformacionAduanerap = InformacionAduanerap.ToArray()
    End Sub
    Dim Parte As New List(Of ComprobanteConceptoParte)
    ''' <summary>
    ''' The parts accumulate under the current concept until AgregarConcepto picks them up through
    ''' cParte.
    ''' </summary>
    Public Sub AgregarParte(ClaveProdServ As String,
                            Cantidad As String,
                            Descripcion As String,
                            Optional NoIdentificacion As String = Nothing,
                            Optional Unidad As String = Nothing,
                            Optional ValorUnitario As String = Nothing,
                            Optional ValorUnitarioSpecified As Boolean = False,
                            Optional Importe As String = Nothing,
                            Optional ImporteSpecified As Boolean = False)
        Parte.Add(New ComprobanteConceptoParte() With {
            .ClaveProdServ = ClaveProdServ,
            .Cantidad = Cantidad,
            .Descripcion = Descripcion,
            .NoIdentificacion = NoIdentificacion,
            .Unidad = Unidad,
            .ValorUnitario = ValorUnitario,
            .ValorUnitarioSpecified = ValorUnitarioSpecified,
            .Importe = Importe,
            .ImporteSpecified = ImporteSpecified,
            .InformacionAduanera = InformacionAduanerap.ToArray()
        })
        cParte = Parte.ToArray
        ' Clearing is safe here because ToArray has already copied the entries into the new part.
        InformacionAduanerap.Clear()
    End Sub
#End Region
    ''' <summary>
    ''' Collects the schema validation messages through settings_ValidationEventHandler.
    ''' </summary>
    Dim TotErrores As New StringBuilder
#Region "Crear XML"
    ''' <summary>
    ''' Returns True once the signed XML has been saved. An RFC rejection sets Errores and returns
    ''' False, while any exception is returned in ErrorE with Errores left unchanged.
    ''' </summary>
    Public Function CrearFacturaXML(ZaltafenUser As String, ZaltafenPass As String, KeyFile As String, Pass As String, CerFile As String, ByRef Errores As String, Optional Ruta As String = Nothing, Optional nameXML As String = Nothing, Optional RutaCadena As String = "", Optional ByRef ErrorE As Exception = Nothing) As Boolean
        ' Devolver falso si errores

        Dim cfdiSinCertificado As Comprobante = CrearXML()

        Dim Emi As String = cEmisor.Rfc

        ' Issuers on this fixed RFC list skip the online registration check.
        Select Case Emi
            Case "EKU9003173C9", "IIA040805DZ4", "IVD920810GU2", "MISC491214B86", "XIQB891116QE4"
                ' do not validate
            Case Else
                Dim _stp As New VerificarRFC.[get]
                _stp.reseller_username = ZaltafenUser
                _stp.reseller_password = ZaltafenPass
                _stp.taxpayer_id = Emi
                Try
                    ' ServicePointManager settings are process-wide, so this forces TLS 1.2 on
                    ' every later web request in the application as well.
                    Net.ServicePointManager.Expect100Continue = True
                    Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
                    Dim response As New VerificarRFC.getResponse
                    Dim _reg As New VerificarRFC.RegistrationSOAP
                    response = _reg.[get](_stp)
                    Dim mensaje1 As String = response.getResult.message

                    ' An RFC passes only when the service returns no message and exactly one user.
                    ' The message "Authentication Failed" is reported as such, and any other
                    ' message is reported as an incorrect RFC.
                    If mensaje1 = Nothing Then
                        ' El RFC está registrado en el SAT.

                        If response.getResult.users.Length <> 1 Then
                            Errores = "RFC incorrecto"
                            Return False
                        End If

                    ElseIf mensaje1 = "Authentication Failed" Then
                        Errores = "Authentication Failed"
                        Return False
                    Else
                        Errores = "RFC incorrecto"
                        Return False
                    End If

                Catch ex As Exception
                    ErrorE = ex
                    Return False
                End Try
        End Select

        Try
            Dim NameUser As String = Environment.UserName
            Dim ArchivoR As String = "CFDI"
            ' By default the file goes to Documents\<issuer RFC>\. A Ruta without a trailing
            ' separator of this system gets one, because GetCadenaOriginal appends file names directly.
            Dim rutaXML As String = String.Format("C:\Users\{0}\Documents", NameUser)
            Dim pathFullxml As String = String.Format("{0}" & "\" & "{1}" & "\", rutaXML, Emi)
            If Ruta <> "" Then
                If Ruta.Trim.EndsWith(Path.DirectorySeparatorChar) Then
                    pathFullxml = Ruta
                Else
                    pathFullxml = Ruta & Path.DirectorySeparatorChar
                End If
            End If
            ' Uppercases the name and strips the extension. Example: "factura1.xml" becomes
            ' "FACTURA1", and the file is written as FACTURA1.xml.
            If nameXML <> "" Then ArchivoR = nameXML.ToUpper.Replace(".XML", "")
            My.Computer.FileSystem.CreateDirectory(pathFullxml)
            Dim ArchivofullXml As String = Path.Combine(pathFullxml, ArchivoR & ".xml")
            ' An existing file with the same name is deleted first, so an earlier invoice is
            ' overwritten.
            If File.Exists(ArchivofullXml) Then File.Delete(ArchivofullXml)
            Dim writer As New XmlTextWriter(ArchivofullXml, System.Text.Encoding.UTF8)
            Dim ns As New XmlSerializerNamespaces()

            ns.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
            ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")

            Dim xs As New XmlSerializer(GetType(Comprobante))
            Try
                xs.Serialize(writer, cfdiSinCertificado, ns)
            Finally
                writer.Close()
            End Try
            ' The serialized file is read back into an XDocument, so the certificate, its number
            ' and the seal can be set as plain attributes on the root.
            Dim XMLstring As XDocument = XDocument.Parse(File.ReadAllText(ArchivofullXml))

            Dim RutaCadena_ As String = AppDomain.CurrentDomain.BaseDirectory
            ' A given RutaCadena is treated as a folder and the XSLT file name is appended to it;
            ' otherwise the XSLT is taken from the XSLT subfolder of the application's base
            ' directory.
            If RutaCadena <> "" Then RutaCadena = Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            If RutaCadena = "" Then RutaCadena = Path.Combine(RutaCadena_, "XSLT\cadenaoriginal_4_0.xslt")

            ' Certificado and NoCertificado are set before the chain is computed, so the
            ' transformed document already carries them.
            AgregaCertificado(CerFile, XMLstring)

            AgregaNoCertificado(CerFile, XMLstring)
            ' GetCadenaOriginal also strips the empty attributes from XMLstring itself, so the
            ' saved file and the signed chain come from the same stripped tree.
            Dim cadenaOriginal As String = GetCadenaOriginal(XMLstring, RutaCadena, pathFullxml, ArchivoR)

            ''Agrega el sello al XML
            SellarXML(KeyFile, Pass, CerFile, XMLstring, cadenaOriginal)
            ' Re-parses the document and then removes every element that has no children, no
            ' attributes and no text. Remove on the query copies the matches first, so deleting
            ' while iterating is avoided.
            Dim newXMLstring As XDocument = XDocument.Parse(XMLstring.ToString())

            Dim q = (From d In newXMLstring.Descendants()
                     Where d.Descendants.Count.Equals(0) And d.Attributes.Count.Equals(0) And d.Value.Equals("") Select d)

            q.Remove()

            newXMLstring.Save(ArchivofullXml)

            Return True
        Catch ex As Exception
            ErrorE = ex
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Walks the attributes from last to first and takes PreviousAttribute before any removal, so
    ''' deleting the current attribute does not break the walk. Sello is kept even when empty.
    ''' </summary>
    Private Function RemoveAllemptys(ByVal el As XElement, Optional includeChilNodes As Boolean = False) As XElement
        Dim attr As XAttribute = el.LastAttribute
        While attr IsNot Nothing
            Dim prev = attr.PreviousAttribute
            If attr.Value = "" Then
                If attr.Name <> "Sello" Then
                    attr.Remove()
                End If
            End If
            attr = prev
        End While
        If includeChilNodes Then
            ' Descendants already covers every level below el, so each call is made with
            ' includeChilNodes False to avoid visiting nodes twice.
            For Each d As XElement In el.Descendants
                RemoveAllemptys(d, False)
            Next
        End If
        Return el
    End Function
    ''' <summary>
    ''' Returns False and fills Errores when the schema reports any error or warning; the Version
    ''' argument does not affect the result.
    ''' </summary>
    Function ValidarXML(ByVal xml As XDocument,
                        Version As VersionCFDI,
                        ByRef Errores As String,
                        Optional xsdNameSpace As String = "") As Boolean
        Dim ValXml As Boolean = True
        Dim settings As New XmlReaderSettings()
        If String.IsNullOrEmpty(xsdNameSpace) Then xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        ' Splitting the namespace-and-location string on spaces gives two tokens; index 1 is the
        ' XSD location, which is loaded as the schema.
        settings.Schemas.Add(xsdNameSpace, CStr(Schemma("CFDv40")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(1))

        settings.ValidationType = ValidationType.Schema
        settings.ValidationFlags = XmlSchemaValidationFlags.ReportValidationWarnings

        ' With a handler attached, validation problems are passed to the handler instead of being
        ' thrown, so the read loop below runs to the end of the document.
        AddHandler settings.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        TotErrores.Clear()
        ' Validation reads from a temporary copy of the document, which is deleted once reading
        ' ends.
        Dim tempName As String = Path.GetTempFileName()
        xml.Save(tempName)

        Using reader As XmlReader = XmlReader.Create(tempName, settings)
            While reader.Read
                ''Do while not errors. Dowhile read end of data.  
            End While
        End Using
        File.Delete(tempName)

        ' TotErrores is cleared at the start of each call, so only this document's messages count.
        If TotErrores.ToString <> "" Then
            ValXml = False
            Errores = TotErrores.ToString
        End If

        Return ValXml
    End Function
    Private Sub settings_ValidationEventHandler(ByVal sender As Object, ByVal e As ValidationEventArgs)
        TotErrores.Append(e.Message & vbNewLine)
    End Sub
    ''' <summary>
    ''' Saves the stripped root to one temp file, runs the XSLT into another and returns the
    ''' resulting text, which is the chain that SellarXML signs.
    ''' </summary>
    Public Function GetCadenaOriginal(XMLstring As XDocument, fileXSLT As String, ruta As String, nameXML As String) As String

        Dim root_elementC As XElement = XMLstring.Root
        ' eliminar elementos vacios
        RemoveAllemptys(root_elementC, True)

        Dim iname As String = Path.GetTempFileName()
        Dim oname As String = Path.GetTempFileName()

        root_elementC.Save(iname)  ' colocar en archivo el XML final  del CDFI

        Dim t As New System.Xml.Xsl.XslCompiledTransform()
        ' The stylesheet is reloaded from disk on every call, so the path has to point to an
        ' existing XSLT file.
        t.Load(New XmlTextReader(File.OpenRead(fileXSLT)))
        t.Transform(iname, oname)  ' Obtiene la cadena original del archivo
        t = Nothing
        'Lee la cadena original de un archivo txt
        Dim sr As StreamReader
        sr = New StreamReader(oname)

        Dim TotCadenaOriginal As String = sr.ReadToEnd
        sr.Close()
        ' Para ver la cadena original en Texto
        If ruta <> "" Then
            ' The chain is also written next to the XML as cadenaPrueba_<name>.txt. ruta is
            ' concatenated with no separator, so it must end in a separator.
            System.IO.File.WriteAllText(String.Format("{0}cadenaPrueba_{1}.txt", ruta, nameXML), TotCadenaOriginal)
            File.Delete(oname)
            File.Delete(iname)
            fileXSLT = Nothing
            oname = Nothing
            iname = Nothing
            t = Nothing
            sr.Dispose()
        Else
            ' Both temp files are deleted in each branch, so only the optional copy of the chain
            ' remains on disk.
            File.Delete(oname)
            File.Delete(iname)
        End If

        Return TotCadenaOriginal
    End Function
    ''' <summary>
    ''' Decrypts the password-protected private key in KeyFile with BouncyCastle, signs the UTF-8
    ''' bytes of the chain with SHA-256withRSA and stores the Base64 signature in Sello. A wrong
    ''' password or a non-RSA key throws, and CrearFacturaXML catches it.
    ''' </summary>
    Private Sub SellarXML(KeyFile As String, Pass As String, CerFile As String, ByRef XMLstring As XDocument, Cadena As String)
        ''Carga el archivo .key 
        Dim bstr As Byte() = File.ReadAllBytes(KeyFile)
        Dim key2 As AsymmetricKeyParameter
        '' Leer la llave privada
        key2 = PrivateKeyFactory.DecryptKey(Pass.ToCharArray(), bstr)
        Dim key As RsaKeyParameters = DirectCast(key2, RsaKeyParameters)

        Dim signer As ISigner = SignerUtilities.GetSigner("SHA-256withRSA")

        signer.Init(True, key)
        Dim data As Byte() = Encoding.UTF8.GetBytes(Cadena)

        signer.BlockUpdate(data, 0, data.Length)

        Dim firma As Byte() = signer.GenerateSignature()
        ''Convierte la firma a string
        Dim SelloDigital64 As String = Convert.ToBase64String(firma)

        ''Agrega el sello al XML
        XMLstring.Root.SetAttributeValue("Sello", SelloDigital64)

        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing

    End Sub
    Sub AgregaCertificado(CerFile As String, ByRef XMLstring As XDocument)
        Dim cspParams As New CspParameters()
        cspParams.KeyContainerName = CerFile
        Dim rsa As New RSACryptoServiceProvider(cspParams)
        rsa.PersistKeyInCsp = False
        rsa.Clear()
        ' The whole DER certificate is Base64-encoded into the Certificado attribute.
        Dim cert1 As X509Certificate = X509Certificate.CreateFromCertFile(CerFile)

        Dim SCert As String = cert1.ToString(True)
        Debug.WriteLine(SCert)

        ''Certificado a base64
        Dim rawCertData As Byte() = cert1.GetRawCertData()

        Dim b64String As String = Convert.ToBase64String(rawCertData)

        XMLstring.Root.SetAttributeValue("Certificado", b64String)

    End Sub

    ''' <summary>
    ''' Builds NoCertificado from every second character of the serial string, at indexes 1, 3 and
    ''' so on up to 39, giving 20 characters. A serial shorter than 40 characters makes Substring
    ''' throw.
    ''' </summary>
    Public Sub AgregaNoCertificado(CerFile As String, ByRef XMLstring As XDocument)
        Dim cert1 As X509Certificate = X509Certificate.CreateFromCertFile(CerFile)
        Dim serial As String = cert1.GetSerialNumberString

        Dim cert As New X509Certificate2(CerFile)
        Dim SCert As String = cert.ToString(True)

        Dim realSerial As String = ""
        Dim b = 1
        Do
            Dim tempChar As String = serial.Substring(b, 1)
            realSerial &= tempChar
            ' The attribute is rewritten on every pass, so only the final value with all 20
            ' characters remains.
            XMLstring.Root.SetAttributeValue("NoCertificado", realSerial)
            b += 2
        Loop Until b > 40

    End Sub
#End Region

End Class
