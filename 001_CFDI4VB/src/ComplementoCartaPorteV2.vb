Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Xml.Linq
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.Security.Cryptography
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.OpenSsl
Imports Org.BouncyCastle.Crypto.Parameters
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.Xsl


Imports System.Collections.Generic

''' <summary>
''' Holds every part of one document as instance state. Apart from Cfdis, InformacionAduanerap and
''' TotErrores, which specific methods clear, the lists only grow. Parts added for one document
''' therefore stay in place for any later document built on the same instance.
''' </summary>
Public Class ComplementoCartaPorteV2

#Region "Version y namespaces"
    ''' <summary>
    ''' ValidarXML takes this as its Version argument; CFDIv4_0 is its only member.
    ''' </summary>
    Public Enum VersionCFDI
        CFDIv4_0
    End Enum
#End Region

    ''' <summary>
    ''' These are the root objects that CrearXML assembles; Comprobante, AgregarInformacionGlobal,
    ''' AgregarEmisor and AgregarReceptor write straight into them. cInformacionGlobal is attached
    ''' only once its Periodicidad has been set.
    ''' </summary>
    Dim cComprobante As New Comprobante, cInformacionGlobal As New ComprobanteInformacionGlobal
    Dim cCFDIRelacionados() As ComprobanteCfdiRelacionados, cCFDIRelacionado() As ComprobanteCfdiRelacionadosCfdiRelacionado
    ''' <summary>
    ''' cImpuestos is shared by impuestosNivelComprobante, AgregarRetenciones and AgregarTraslados,
    ''' so whichever of them touches a member last decides its value.
    ''' </summary>
    Dim cEmisor As New ComprobanteEmisor, cReceptor As New ComprobanteReceptor, cConceptos() As ComprobanteConcepto, cInformacionAduanera() As ComprobanteConceptoInformacionAduanera, cInformacionAduanerap() As ComprobanteConceptoParteInformacionAduanera, cCuentaPredial() As ComprobanteConceptoCuentaPredial, cImpuestos As New ComprobanteImpuestos
    ''' <summary>
    ''' Traslados and Retenciones are rewritten both by impuestosNivelComprobante, from Tras and
    ''' Ret, and by AgregarImpuesto, from TrasladosI and RetencionesI. Mixing the two routes leaves
    ''' whichever array was written last.
    ''' </summary>
    Dim Traslados() As ComprobanteImpuestosTraslado, Retenciones() As ComprobanteImpuestosRetencion, cParte() As ComprobanteConceptoParte
    Dim total As Decimal = 0, Total1 As Decimal = 0, cSchemma As String
    Dim cComplemento As New ComprobanteComplemento
    ''' <summary>
    ''' This is the root of the CartaPorte complement. PrincipalCartaPorte sets its attributes, and
    ''' crearComplemento fills its children from the fields below at build time.
    ''' </summary>
    Dim cCartaporte As New CartaPorte


    ' Carta Porte Ubicaciones
    Private ubicacionesField() As CartaPorteUbicacion
    ' Carta Porte Mercancia
    Private mercanciasField As New CartaPorteMercancias, tiposFiguraField() As CartaPorteTiposFigura, dom As New CartaPorteUbicacionDomicilio

    'CartaPorteMercanciasMercancia
    Private mercanciaField() As CartaPorteMercanciasMercancia

    'CartaPorteMercanciasMercanciaCantidadTransporta
    Private canTransportaField() As CartaPorteMercanciasMercanciaCantidadTransporta

    'CartaPorteMercanciasMercanciaDetalleMercancia
    Private detalleField As New CartaPorteMercanciasMercanciaDetalleMercancia

    'CartaPorteMercanciasMercanciaPedimentos
    Private pedimentosField() As CartaPorteMercanciasMercanciaPedimentos

    'CartaPorteMercanciasMercanciaGuiasIdentificacion
    Private guiasIdentificacion() As CartaPorteMercanciasMercanciaGuiasIdentificacion

    'CartaPorteMercanciasAutotransporte
    Private autotransporteField As New CartaPorteMercanciasAutotransporte

    'CartaPorteMercanciasTransporteMaritimo
    Private transporteMaritimoField As CartaPorteMercanciasTransporteMaritimo

    'CartaPorteMercanciasTransporteAereo
    Private transporteAereoField As CartaPorteMercanciasTransporteAereo

    'CartaPorteMercanciasTransporteFerroviario
    Private transporteFerroviarioField As CartaPorteMercanciasTransporteFerroviario

    'CartaPorteTiposFigura
    Private figuraTransporteField() As CartaPorteTiposFigura

    'CartaPorteMercanciasAutotransporteRemolque
    Private remolquesField() As CartaPorteMercanciasAutotransporteRemolque

    'CartaPorteMercanciasTransporteMaritimoContenedor
    Private contenedorField() As CartaPorteMercanciasTransporteMaritimoContenedor

    ''' <summary>
    ''' These hold the rail children. MercanciasTransFerroviarioCartaPorte reads derechosDePasoField
    ''' and carroField at the moment it is called, and each carro reads contenedorAField at the
    ''' moment it is added.
    ''' </summary>
    Private derechosDePasoField() As CartaPorteMercanciasTransporteFerroviarioDerechosDePaso
    Private carroField() As CartaPorteMercanciasTransporteFerroviarioCarro
    Private contenedorAField() As CartaPorteMercanciasTransporteFerroviarioCarroContenedor

    ''' <summary>
    ''' FiguraTrasporteCartaPorte reads this for each figura it adds.
    ''' </summary>
    Private partesTransporteField() As CartaPorteTiposFiguraPartesTransporte

    ''' <summary>
    ''' Both start as empty objects. An autotransporte built before
    ''' MercanciasAutoTrasporteIdentificacionCartaPorte or MercanciasAutoTrasporteSeguros runs still
    ''' carries these child objects, with no attributes set.
    ''' </summary>
    Private AuIdentificacion As New CartaPorteMercanciasAutotransporteIdentificacionVehicular
    Private AuSeguros As New CartaPorteMercanciasAutotransporteSeguros

    ''' <summary>
    ''' This is the address given to every figura added after it is set. It starts as an empty
    ''' object, so figuras added before TiposFiguraPartesTransporteDomicilio runs carry an address
    ''' with no attributes.
    ''' </summary>
    Private DomicilioTiposPartes As New CartaPorteTiposFiguraDomicilio

    ' Comercio exterior

    Dim cCCE As New ComercioExterior, cCCEemisor As New ComercioExteriorEmisor, cCCEpropietarioField() As ComercioExteriorPropietario, cCCEreceptorField As New ComercioExteriorReceptor, cCCEdestinatarioField() As ComercioExteriorDestinatario, cCCEmercanciasField() As ComercioExteriorMercancia
    Private cCCEmotivoTrasladoField As String, cCCEtipoOperacionField As String, cCCEclaveDePedimentoField As String, cCCEcertificadoOrigenField As Integer, cCCEcertificadoOrigenFieldSpecified As Boolean, cCCEnumCertificadoOrigenField As String, cCCEnumeroExportadorConfiableField As String, cCCEincotermField As String, cCCEsubdivisionField As Integer, cCCEsubdivisionFieldSpecified As Boolean, cCCEobservacionesField As String, cCCEtipoCambioUSDField As String, cCCEtotalUSDField As String


    'Integrante coordinado

    Dim cPFintegranteCoordinado As New PFintegranteCoordinado

    'List

    Dim Tras As New List(Of ComprobanteImpuestosTraslado),
        Ret As New List(Of ComprobanteImpuestosRetencion),
        Cfdis As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado),
        CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados),
        Conceptos As New List(Of ComprobanteConcepto),
        cTraslado As New List(Of ComprobanteConceptoImpuestosTraslado),
        cRetencion As New List(Of ComprobanteConceptoImpuestosRetencion),
        cImpuestosC As New ComprobanteConceptoImpuestos,
        RetencionesI As New List(Of ComprobanteImpuestosRetencion),
        TrasladosI As New List(Of ComprobanteImpuestosTraslado),
        InformacionAduanera As New List(Of ComprobanteConceptoInformacionAduanera),
        CuentaPredial As New List(Of ComprobanteConceptoCuentaPredial),
        InformacionAduanerap As New List(Of ComprobanteConceptoParteInformacionAduanera),
        Parte As New List(Of ComprobanteConceptoParte),
        ubicacion As New List(Of CartaPorteUbicacion),
        pedimentoMercancia As New List(Of CartaPorteMercanciasMercanciaPedimentos),
        guiasIdentificacionMercancia As New List(Of CartaPorteMercanciasMercanciaGuiasIdentificacion),
        cantidadTrasporta As New List(Of CartaPorteMercanciasMercanciaCantidadTransporta),
        mercancia As New List(Of CartaPorteMercanciasMercancia),
        remolque As New List(Of CartaPorteMercanciasAutotransporteRemolque),
        contenedor As New List(Of CartaPorteMercanciasTransporteMaritimoContenedor),
        derechopaso As New List(Of CartaPorteMercanciasTransporteFerroviarioDerechosDePaso),
        carro As New List(Of CartaPorteMercanciasTransporteFerroviarioCarro),
        contenedorA As New List(Of CartaPorteMercanciasTransporteFerroviarioCarroContenedor),
        tiposFigur As New List(Of CartaPorteTiposFigura),
        partesTransporte As New List(Of CartaPorteTiposFiguraPartesTransporte),
        propietario As New List(Of ComercioExteriorPropietario),
        dest As New List(Of ComercioExteriorDestinatario),
        mer As New List(Of ComercioExteriorMercancia)
    ''' <summary>
    ''' Collects the validation messages of the current ValidarXML call on this instance.
    ''' </summary>
    Dim TotErrores As New StringBuilder

#Region "Impuestos a nivel comprobante"

    ''' <summary>
    ''' Adds at most one retención and one traslado to the comprobante-level lists and writes the
    ''' totals exactly as passed, without summing. An entry is added only when its importe has text;
    ''' in VB a Nothing string equals "", so both Nothing and "" skip it. A total and its Specified
    ''' flag are written only when that total is passed, so an omitted total keeps whatever an
    ''' earlier call set.
    ''' </summary>
    Public Sub impuestosNivelComprobante(Optional TotalImpuestosRetenidos As String = Nothing,
                                         Optional TotalImpuestosTrasladados As String = Nothing,
                                         Optional RetImpuesto As String = Nothing,
                                         Optional RetImporte As String = Nothing,
                                         Optional TrasImpuesto As String = Nothing,
                                         Optional TrasTipoFactor As String = Nothing,
                                         Optional TrasTasaOCuota As String = Nothing,
                                         Optional TrasImporte As String = Nothing,
                                         Optional TrasBase As String = Nothing)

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

            ' Retenciones may already hold an array built by AgregarImpuesto. It is copied onto
            ' cImpuestos only when this call received a RetImporte, while Traslados is copied
            ' whenever it exists.
            If Retenciones IsNot Nothing And RetImporte IsNot Nothing Then .Retenciones = Retenciones
            If Traslados IsNot Nothing Then .Traslados = Traslados
        End With

    End Sub
#End Region

#Region "Subir complemento"

    ''' <summary>
    ''' Builds the Complemento node. It fills cCartaporte from the current fields, serializes
    ''' CartaPorte, ComercioExterior and PFintegranteCoordinado each into its own XmlElement, and
    ''' returns cComplemento. The result holds the CartaPorte element plus the other two when they
    ''' were set up. Only CrearXML calls this, so every data method must run before CrearFacturaXML.
    ''' </summary>
    Private Function crearComplemento() As ComprobanteComplemento

        'Carta Porte
        With cCartaporte

            ' UbicacionCartaPorte refreshes ubicacionesField after each add, so the array assigned
            ' here already holds every ubicación added so far.
            .Ubicaciones = ubicacionesField
            ubicacionesField = ubicacion.ToArray()

            ' mercanciasField is the object built by MercanciasCartaPorte, or an empty one if that
            ' method never ran. Its Mercancia and four transport members are replaced here with
            ' the current fields, so items added after MercanciasCartaPorte are still included.
            .Mercancias = mercanciasField
            With .Mercancias
                ' MercanciasMercanciaCartaPorte must have run at least once before this point.
                ' mercanciaField starts as Nothing, and ToArray on Nothing throws
                ' ArgumentNullException.
                .Mercancia = mercanciaField.ToArray()
                .Autotransporte = autotransporteField
                .TransporteMaritimo = transporteMaritimoField
                .TransporteAereo = transporteAereoField
                .TransporteFerroviario = transporteFerroviarioField
            End With

            ' FiguraTransporte stays Nothing when FiguraTrasporteCartaPorte was never called.
            .FiguraTransporte = figuraTransporteField

        End With

        'Comercio exterior
        Dim ComercioExteriorXML As ComercioExterior
        ComercioExteriorXML = cCCE

        With ComercioExteriorXML
            'CCEmisor
            If cCCEemisor.Curp <> "" Then
                .Emisor = cCCEemisor
            ElseIf cCCEemisor.Domicilio IsNot Nothing Then
                .Emisor = cCCEemisor
            End If

            'CCEreceptor
            If cCCEreceptorField.NumRegIdTrib <> "" Then
                .Receptor = cCCEreceptorField
            ElseIf cCCEreceptorField IsNot Nothing Then
                .Receptor = cCCEreceptorField
            End If

            ' These arrays stay Nothing unless propietarioCCE, destinatarioCCE or mercanciasCCE
            ' ran.
            .Propietario = cCCEpropietarioField
            .Destinatario = cCCEdestinatarioField
            .Mercancias = cCCEmercanciasField
        End With


        'CartaPorte
        Dim temp = My.Computer.FileSystem.GetTempFileName()
        ' Each complement is serialized to a temporary file with XmlSerializer and reloaded as an
        ' XmlDocument, because ComprobanteComplemento.Any is filled with XmlElement nodes rather
        ' than typed objects.
        Dim xmlWriter As New XmlTextWriter(temp, System.Text.Encoding.UTF8)
        Dim xmlSerializeNameSpace As New XmlSerializerNamespaces
        ' The prefix registered here is the one used on the fragment's element names, and it
        ' matches the prefix CrearFacturaXML declares on the Comprobante root.
        xmlSerializeNameSpace.Add("cartaporte20", "http://www.sat.gob.mx/CartaPorte20")
        Dim xSerial As New XmlSerializer(GetType(CartaPorte))
        Try
            xSerial.Serialize(xmlWriter, cCartaporte, xmlSerializeNameSpace)
        Finally
            xmlWriter.Close()
        End Try
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(temp)
        System.IO.File.Delete(temp)
        ' Removing the xmlns:cartaporte20 declaration leaves the elements in their namespace. When
        ' the Comprobante is written, the same prefix declared on its root is in scope, so the
        ' declaration is not repeated inside the complement.
        xmlDoc.DocumentElement.RemoveAttribute("xmlns:cartaporte20")

        Dim XMLCartaPorte As XmlElement = xmlDoc.DocumentElement

        'CCE

        Dim temp5 = My.Computer.FileSystem.GetTempFileName()
        Dim xmlWriter5 As New XmlTextWriter(temp5, System.Text.Encoding.UTF8)
        Dim xmlSerializeNameSpace5 As New XmlSerializerNamespaces
        xmlSerializeNameSpace5.Add("cce11", "http://www.sat.gob.mx/ComercioExterior11")
        Dim xserial5 As New XmlSerializer(GetType(ComercioExterior))
        Try
            xserial5.Serialize(xmlWriter5, ComercioExteriorXML, xmlSerializeNameSpace5)
        Finally
            xmlWriter5.Close()
        End Try

        'Cargamos el documento en el XmlDocument
        Dim xmlDoc5 As New XmlDocument
        xmlDoc5.Load(temp5)
        System.IO.File.Delete(temp5)
        xmlDoc5.DocumentElement.RemoveAttribute("xmlns:cce11")
        Dim XMLCCE As XmlElement = xmlDoc5.DocumentElement

        'Integrante Coordinado

        Dim PFIC = cPFintegranteCoordinado
        ' The same round trip runs for the pfic data; its element is kept only when Placa is set.
        Dim temp6 = My.Computer.FileSystem.GetTempFileName()
        Dim xmlWriter6 As New XmlTextWriter(temp6, System.Text.Encoding.UTF8)
        Dim xmlSerializeNameSpace6 As New XmlSerializerNamespaces

        xmlSerializeNameSpace6.Add("pfic", "http://www.sat.gob.mx/pfic")
        Dim xSerial6 As New XmlSerializer(GetType(PFintegranteCoordinado))
        Try
            xSerial6.Serialize(xmlWriter6, PFIC, xmlSerializeNameSpace6)
        Finally
            xmlWriter6.Close()
        End Try

        'Cargamos el documento en el XmlDocument

        Dim xmlDoc6 As New XmlDocument
        xmlDoc6.Load(temp6)
        System.IO.File.Delete(temp6)
        xmlDoc6.DocumentElement.RemoveAttribute("xmlns:pfic")
        Dim XMLPIC As XmlElement = xmlDoc6.DocumentElement

        Dim elements = New List(Of XmlElement)

        elements.Add(XMLCartaPorte)

        ' These inclusion tests must match the ones in Schemma and CrearFacturaXML, which add the
        ' matching schema pair and namespace prefix for the same two elements.
        If ComercioExteriorXML.TipoOperacion IsNot Nothing Then elements.Add(XMLCCE)

        If PFIC.Placa IsNot Nothing Then
            elements.Add(XMLPIC)
        End If

        ' Any is replaced rather than appended on each call, so building twice leaves only the
        ' latest elements.
        cComplemento.Any = elements.ToArray()
        Return cComplemento

    End Function

#End Region


#Region "Schemma"
    ''' <summary>
    ''' Builds a new Hashtable on each read with the single key CartaPorte. Its value is a
    ''' space-separated list of namespace and schema-location pairs, used for SchemaLocalization and
    ''' by ValidarXML. The base value holds the CFDI 4.0 and CartaPorte20 pairs; the
    ''' ComercioExterior11 pair is appended when cCCE.TipoOperacion is set and the pfic pair when
    ''' cPFintegranteCoordinado.Placa is set. Example: with both set the value has 8 tokens, which
    ''' ValidarXML reads as 4 pairs.
    ''' </summary>
    Public ReadOnly Property Schemma As Hashtable

        Get
            Dim tablas As New Hashtable
            tablas.Add("CartaPorte", "http://www.sat.gob.mx/cfd/4 " & "http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd" & " http://www.sat.gob.mx/CartaPorte20 http://www.sat.gob.mx/sitio_internet/cfd/CartaPorte/CartaPorte20.xsd")
            Dim CartaPorte As String = tablas("CartaPorte")
            If tablas.ContainsKey("CartaPorte") Then
                If cCCE.TipoOperacion IsNot Nothing Then

                    CartaPorte &= " http://www.sat.gob.mx/ComercioExterior11 http://www.sat.gob.mx/sitio_internet/cfd/ComercioExterior11/ComercioExterior11.xsd"

                    tablas("CartaPorte") = CartaPorte
                End If
                If cPFintegranteCoordinado.Placa IsNot Nothing Then
                    CartaPorte &= " http://www.sat.gob.mx/pfic http://www.sat.gob.mx/sitio_internet/cfd/pfic/pfic.xsd"
                    tablas("CartaPorte") = CartaPorte
                End If

            End If
            Return tablas

        End Get
    End Property

#End Region

    ''' <summary>
    ''' Attaches the stored parts to cComprobante and returns that same object, so every call
    ''' changes shared state. The complement is rebuilt and SchemaLocalization is read from Schemma
    ''' at call time. Both therefore reflect whether ComercioExterior and pfic data exist when the
    ''' document is built, not when Comprobante was called.
    ''' </summary>
    Private Function CrearXML() As Comprobante

        With cComprobante
            With cComprobante
                ' Se especifican los valores que deben de llevar los atributos requeridos del nodo comprobante.
                If cInformacionGlobal.Periodicidad IsNot Nothing Then .InformacionGlobal = cInformacionGlobal

                ' Relations are attached only after at least one AgregarCFDIRelacionado call. The
                ' groups themselves come from AgregarCFDIRelacionados, so UUIDs added without a
                ' later AgregarCFDIRelacionados call belong to no group.
                If (cCFDIRelacionado IsNot Nothing) Then .CfdiRelacionados = cCFDIRelacionados
                .Emisor = cEmisor
                .Receptor = cReceptor
                .Conceptos = cConceptos
                ' The shared cImpuestos object is attached as it stands, holding whatever
                ' impuestosNivelComprobante and AgregarImpuesto put into it.
                .Impuestos = cImpuestos
                If Traslados IsNot Nothing Then If Retenciones IsNot Nothing Then .Impuestos = cImpuestos
                With .Impuestos
                    If total <> 0 Then .Traslados = Traslados
                    If Total1 <> 0 Then .Retenciones = Retenciones
                End With
                .Complemento = crearComplemento()
            End With
            ' This replaces the Nothing that Comprobante got from Schemma("CFDv40") with the full
            ' pair list for the complements present now.
            cComprobante.SchemaLocalization = Schemma("CartaPorte")

            Return cComprobante

        End With
    End Function

#Region "Comprobante"

    ''' <summary>
    ''' Sets the root attributes of the invoice. Sello, NoCertificado and Certificado start empty
    ''' and are filled later by SellarXML, AgregaNoCertificado and AgregaCertificado. Optional
    ''' attributes such as FormaPago, Descuento, TipoCambio and MetodoPago are paired with a
    ''' Specified flag, which XmlSerializer reads to decide whether to write the attribute, so
    ''' passing Nothing leaves it out.
    ''' </summary>
    Public Sub Comprobante(Fecha As Date, SubTotal As String, Moneda As String, Total As String, TipoDeComprobante As String, Exportacion As String, LugarDeExpedicion As String, Optional Serie As String = Nothing, Optional Folio As String = Nothing, Optional FormaPago As String = Nothing, Optional CondicionesDePago As String = Nothing, Optional Descuento As String = Nothing, Optional TipoCambio As String = Nothing, Optional MetodoPago As String = Nothing, Optional Confirmacion As String = Nothing)

        With cComprobante
            .Version = "4.0"
            ' Schemma has no CFDv40 key, so the Hashtable indexer returns Nothing here; CrearXML
            ' replaces the value before serialization.
            .SchemaLocalization = Schemma("CFDv40")
            .LugarExpedicion = LugarDeExpedicion

            .Serie = Serie
            .Folio = Folio
            .Fecha = Fecha
            .Sello = ""
            ' In a single-line If, both statements after the colon belong to the Else branch, so
            ' FormaPagoSpecified becomes True only together with a value.
            If FormaPago Is Nothing Then .FormaPagoSpecified = False Else .FormaPago = FormaPago : .FormaPagoSpecified = True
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

#End Region

#Region "Agregar Informacion Global"
    ''' <summary>
    ''' Overwrites the single InformacionGlobal object; CrearXML attaches it only when Periodicidad
    ''' is not Nothing.
    ''' </summary>
    Sub AgregarInformacionGlobal(Periodicidad As String, Meses As String, Año As String)

        With cInformacionGlobal
            .Periodicidad = Periodicidad
            .Meses = Meses
            .Año = Año
        End With

    End Sub


#End Region

#Region "CFDI relacionados"

    'CFDI
    Public Sub AgregarCFDIRelacionado(Optional UUID As String = Nothing)
        ' UUIDs accumulate in Cfdis until AgregarCFDIRelacionados groups them.
        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado With {
                  .UUID = UUID})
        cCFDIRelacionado = Cfdis.ToArray
    End Sub

    'CFDIsRelacionados
    Public Sub AgregarCFDIRelacionados(TipoRelacion As String)
        ' Takes every UUID added since the previous group and then clears Cfdis. Call
        ' AgregarCFDIRelacionado for a group's UUIDs before calling this.
        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados With {
                             .TipoRelacion = TipoRelacion,
                             .CfdiRelacionado = Cfdis.ToArray()})
        Cfdis.Clear()
        cCFDIRelacionados = CFDIRelacionados.ToArray()

    End Sub
#End Region

#Region "Emisor y Receptor"

    ''' <summary>
    ''' Overwrites the single emisor. Its Rfc later decides in CrearFacturaXML whether the RFC
    ''' lookup runs, and it names the default output folder.
    ''' </summary>
    Public Sub AgregarEmisor(Rfc As String, RegimenFiscal As String, Nombre As String, Optional FacAtrAdquirente As String = Nothing)
        With cEmisor
            .Rfc = Rfc
            .Nombre = Nombre
            .RegimenFiscal = RegimenFiscal
            .FacAtrAdquirente = FacAtrAdquirente
        End With

    End Sub

    ''' <summary>
    ''' Overwrites the single receptor. ResidenciaFiscalSpecified is set only when a
    ''' ResidenciaFiscal is given, so XmlSerializer omits that attribute otherwise.
    ''' </summary>
    Public Sub AgregarReceptor(Rfc As String, UsoCFDI As String, Nombre As String, DomicilioFiscalReceptor As String, RegimenFiscalReceptor As String, Optional ResidenciaFiscal As String = Nothing, Optional NumRegIdTrib As String = Nothing)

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

#Region "Impuestos a nivel concepto"

    ''' <summary>
    ''' Appends one concept-level traslado, one retención, or both, to cImpuestosC. Each is added
    ''' only when its Base has text; Nothing and "" compare equal in VB, so both skip it. The
    ''' traslado always gets ImporteSpecified and TasaOCuotaSpecified set to True. The lists are not
    ''' cleared, so every call adds to the same cImpuestosC.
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

        If TrasladoBase <> "" And TrasladoBase <> Nothing Then
            cTraslado.Add(New ComprobanteConceptoImpuestosTraslado With {
                                                        .Impuesto = TrasladoImpuestoc,
                                                        .Base = TrasladoBase,
                                                        .Importe = TrasladoImporte,
                                                        .ImporteSpecified = True,
                                                        .TasaOCuota = TrasladoTasaOCuota,
                                                        .TasaOCuotaSpecified = True,
                                                        .TipoFactor = TrasladoTipoFactor})
            If cTraslado.Count <> 0 Then
                cImpuestosC.Traslados = cTraslado.ToArray()
            End If

        End If

        If RetencionBase <> "" And RetencionBase <> Nothing Then
            cRetencion.Add(New ComprobanteConceptoImpuestosRetencion With {
                                                            .Impuesto = RetenidoImpuestoc,
                                                            .Base = RetencionBase,
                                                            .Importe = RetencionImporte,
                                                            .TasaOCuota = RetencionTasaOCuota,
                                                            .TipoFactor = RetencionTipoFactor})
            If cRetencion.Count <> 0 Then
                cImpuestosC.Retenciones = cRetencion.ToArray()
            End If
        End If

    End Sub

#End Region

#Region "Impuestos a nivel comprobante"

    ''' <summary>
    ''' Adds one comprobante-level retención and one traslado per call and keeps the totals as sums
    ''' over all entries added this way. RetenidoImporte and TrasladoImporte are strings passed to
    ''' Decimal parameters, so VB converts them: Nothing becomes 0, and text that is not a number
    ''' throws InvalidCastException.
    ''' </summary>
    Public Sub AgregarImpuesto(Optional TrasladoBase As String = Nothing, Optional TrasladoImpuesto As String = Nothing, Optional TrasladoTipoFactor As String = Nothing, Optional TrasladoTasa As String = Nothing, Optional TrasladoImporte As String = Nothing, Optional RetenidoImpuesto As String = Nothing, Optional RetenidoImporte As String = Nothing)
        ' Retenciones are handled before traslados. Both helpers run on every call, and each acts
        ' only when its own impuesto or base is given.
        AgregarRetenciones(RetenidoImpuesto, RetenidoImporte)
        AgregarTraslados(TrasladoBase, TrasladoImpuesto, TrasladoTipoFactor, TrasladoTasa, TrasladoImporte)
    End Sub

    ''' <summary>
    ''' A retención is added only when RetenidoImpuesto is given; an importe alone is ignored.
    ''' TotalImpuestosRetenidos is then recomputed from every accumulated entry. Example: an earlier
    ''' 10.50 and a new 4.25 sum to 14.75, written as "14.75", while a single 3 is written as
    ''' "3.00".
    ''' </summary>
    Private Sub AgregarRetenciones(Optional RetenidoImpuesto As String = Nothing, Optional RetenidoImporte As Decimal = 0)

        If RetenidoImpuesto IsNot Nothing Then RetencionesI.Add(New ComprobanteImpuestosRetencion With {.Impuesto = RetenidoImpuesto, .Importe = RetenidoImporte})

        With cImpuestos
            If RetenidoImpuesto IsNot Nothing Then

                .TotalImpuestosRetenidosSpecified = True

                If RetencionesI.Count > 0 Then .Retenciones = RetencionesI.ToArray

                If RetencionesI.Count > 0 Then
                    Dim total = Aggregate n In .Retenciones Into Sum(n.Importe)
                    ' The format always shows two decimals and at least one integer digit, with no
                    ' thousands separator, so 1234.5 becomes "1234.50". The decimal separator
                    ' comes from the current culture.
                    .TotalImpuestosRetenidos = Format(total, "####0.00")
                Else
                    .TotalImpuestosRetenidos = "0.00"
                End If

            End If
        End With

        ' Retenciones is set even when nothing was added, so after the first call it is an array,
        ' possibly empty, rather than Nothing.
        Retenciones = RetencionesI.ToArray
    End Sub

    ''' <summary>
    ''' Mirrors AgregarRetenciones for traslados, but keys the total on TrasladoBase rather than on
    ''' the impuesto.
    ''' </summary>
    Private Sub AgregarTraslados(Optional TrasladoBase As String = Nothing, Optional TrasladoImpuesto As String = Nothing, Optional TrasladoTipoFactor As String = Nothing, Optional TrasladoTasa As String = Nothing, Optional TrasladoImporte As Decimal = 0)
        ' A traslado is listed when its importe is not zero or a TrasladoBase is given, which also
        ' marks the total as present. Example: base "100.00" with importe 0 and no earlier
        ' traslado yields TotalImpuestosTrasladados "0.00" and one Traslado entry of 0.
        If TrasladoImporte <> 0 OrElse TrasladoBase IsNot Nothing Then TrasladosI.Add(New ComprobanteImpuestosTraslado With {.Base = TrasladoBase, .Impuesto = TrasladoImpuesto, .TipoFactor = TrasladoTipoFactor, .TasaOCuota = TrasladoTasa, .Importe = TrasladoImporte})
        With cImpuestos

            If TrasladoBase IsNot Nothing Then

                .TotalImpuestosTrasladadosSpecified = True


                If TrasladosI.Count > 0 Then .Traslados = TrasladosI.ToArray

                If TrasladosI.Count > 0 Then
                    ' The total sums every traslado added through this method on this instance.
                    ' With an earlier 16.00 and a new 8.00 it becomes "24.00".
                    Dim total = Aggregate n In .Traslados Into Sum(n.Importe)
                    .TotalImpuestosTrasladados = Format(total, "####0.00")
                Else
                    .TotalImpuestosTrasladados = "0.00"
                End If

            End If
        End With

        Traslados = TrasladosI.ToArray
    End Sub

#End Region

#Region "Concepto Carta porte"


    ''' <summary>
    ''' Each call appends one pedimento, and cInformacionAduanera is replaced with all numbers added
    ''' so far on this instance.
    ''' </summary>
    Public Sub AgregarInformacionAduanera(NumeroPedimento As String)
        InformacionAduanera.Add(New ComprobanteConceptoInformacionAduanera With {
                                .NumeroPedimento = NumeroPedimento})

        cInformacionAduanera = InformacionAduanera.ToArray

    End Sub

    ''' <summary>
    ''' Each call appends one cuenta predial, and cCuentaPredial is replaced with all numbers added
    ''' so far on this instance.
    ''' </summary>
    Public Sub AgregaroCuentaPredial(Numero As String)
        CuentaPredial.Add(New ComprobanteConceptoCuentaPredial With {
                          .Numero = Numero})

        cCuentaPredial = CuentaPredial.ToArray


    End Sub


#Region "Parte"

    ''' <summary>
    ''' Queues a pedimento for the next part. AgregarParte takes all queued numbers and then clears
    ''' the queue, so call this before the AgregarParte it belongs to.
    ''' </summary>
    Public Sub AgregarInformacionAduaneraP(NumeroPedimento As String)
        InformacionAduanerap.Add(New ComprobanteConceptoParteInformacionAduanera With {
                                 .NumeroPedimento = NumeroPedimento})

        cInformacionAduanerap = InformacionAduanerap.ToArray

    End Sub
    ''' <summary>
    ''' Appends one part carrying the pedimentos queued since the previous part. ValorUnitario and
    ''' Importe are written only when their Specified flag is passed as True.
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
        Parte.Add(New ComprobanteConceptoParte With {
                  .ClaveProdServ = ClaveProdServ,
                  .Cantidad = Cantidad,
                  .Descripcion = Descripcion,
                  .NoIdentificacion = NoIdentificacion,
                  .Unidad = Unidad,
                  .ValorUnitario = ValorUnitario,
                  .ValorUnitarioSpecified = ValorUnitarioSpecified,
                  .Importe = Importe,
                  .ImporteSpecified = ImporteSpecified,
                  .InformacionAduanera = InformacionAduanerap.ToArray})
        cParte = Parte.ToArray()
        ' Clearing after the copy keeps one part's pedimentos from being given to the next part;
        ' cInformacionAduanerap keeps the last snapshot.
        InformacionAduanerap.Clear()
    End Sub

#End Region
#End Region

#Region "Carta Porte"
    ''' <summary>
    ''' Sets the root attributes of the CartaPorte complement. Each Specified flag tells
    ''' XmlSerializer whether to write the matching optional attribute, so a value passed with its
    ''' flag False is left out.
    ''' </summary>
    Public Sub PrincipalCartaPorte(TranspInternac As String,
                            Optional EntradaSalidaMerc As String = Nothing,
                            Optional EntradaSalidaMercSpecified As Boolean = False,
                            Optional PaisOrigenDestino As String = Nothing,
                            Optional paisOrigenDestinoSpecified As Boolean = False,
                            Optional ViaEntradaSalida As String = Nothing,
                            Optional ViaEntradaSalidaSpecified As Boolean = False,
                            Optional TotalDistRec As String = Nothing,
                            Optional TotalDistRecSpecified As Boolean = False)
        With cCartaporte
            .TranspInternac = TranspInternac
            .EntradaSalidaMerc = EntradaSalidaMerc
            .EntradaSalidaMercSpecified = EntradaSalidaMercSpecified
            .PaisOrigenDestino = PaisOrigenDestino
            .PaisOrigenDestinoSpecified = paisOrigenDestinoSpecified
            .ViaEntradaSalida = ViaEntradaSalida
            .ViaEntradaSalidaSpecified = ViaEntradaSalidaSpecified
            .TotalDistRec = TotalDistRec
            .TotalDistRecSpecified = TotalDistRecSpecified
        End With
    End Sub
#End Region

#Region "Ubicacion Domicilio Carta Porte"

    ''' <summary>
    ''' Stores one address in dom for the next UbicacionCartaPorte call made with DomicilioU True;
    ''' it does not add a ubicación itself.
    ''' </summary>
    Public Sub UbicacionDomicilioCartaPorte(Estado As String,
                            Pais As String,
                            CodigoPostal As String,
                            Optional Calle As String = Nothing,
                            Optional NumeroExterior As String = Nothing,
                            Optional NumeroInterior As String = Nothing,
                            Optional Colonia As String = Nothing,
                            Optional Localidad As String = Nothing,
                            Optional Referencia As String = Nothing,
                            Optional Municipio As String = Nothing)

        Dim UbicacionCPD As New CartaPorteUbicacionDomicilio

        With UbicacionCPD
            .Calle = Calle
            .Estado = Estado
            .Pais = Pais
            .CodigoPostal = CodigoPostal
            .NumeroExterior = NumeroExterior
            .NumeroInterior = NumeroInterior
            .Colonia = Colonia
            .Localidad = Localidad
            .Referencia = Referencia
            .Municipio = Municipio

        End With
        dom = UbicacionCPD
    End Sub

#End Region

#Region "Ubicacion Carta Porte"

    ''' <summary>
    ''' Appends one ubicación. Its Domicilio is dom when DomicilioU is True, and Nothing otherwise.
    ''' </summary>
    Public Sub UbicacionCartaPorte(TipoUbicacion As String,
                            RFCRemitenteDestinatario As String,
                            FechaHoraSalidaLlegada As String,
                            Optional IDUbicacion As String = Nothing,
                            Optional NombreRemitenteDestinatario As String = Nothing,
                            Optional NumRegIdTrib As String = Nothing,
                            Optional ResidenciaFiscal As String = Nothing,
                            Optional ResidenciaFiscalSpecified As Boolean = False,
                            Optional NumEstacion As String = Nothing,
                            Optional NumEstacionSpecified As Boolean = False,
                            Optional NombreEstacion As String = Nothing,
                            Optional NavegacionTrafico As String = Nothing,
                            Optional NavegacionTraficoSpecified As Boolean = False,
                            Optional TipoEstacion As String = Nothing,
                            Optional TipoEstacionspecified As Boolean = False,
                            Optional DistanciaRecorrida As String = Nothing,
                            Optional DistanciaRecorridaSpecified As Boolean = False,
                            Optional DomicilioU As Boolean = False)

        ' Clearing dom means a later call with DomicilioU True needs UbicacionDomicilioCartaPorte
        ' to run again. After a call with DomicilioU True, dom stays set, so the next call with
        ' DomicilioU True and no new address reuses the same address object.
        If DomicilioU = False Then dom = Nothing

        ubicacion.Add(New CartaPorteUbicacion With {
                                                        .TipoUbicacion = TipoUbicacion,
                                                        .FechaHoraSalidaLlegada = FechaHoraSalidaLlegada,
                                                        .IDUbicacion = IDUbicacion,
                                                        .RFCRemitenteDestinatario = RFCRemitenteDestinatario,
                                                        .NombreRemitenteDestinatario = NombreRemitenteDestinatario,
                                                        .NumRegIdTrib = NumRegIdTrib,
                                                        .ResidenciaFiscal = ResidenciaFiscal,
                                                        .ResidenciaFiscalSpecified = ResidenciaFiscalSpecified,
                                                        .NumEstacion = NumEstacion,
                                                        .NumEstacionSpecified = NumEstacionSpecified,
                                                        .NombreEstacion = NombreEstacion,
                                                        .NavegacionTrafico = NavegacionTrafico,
                                                        .NavegacionTraficoSpecified = NavegacionTraficoSpecified,
                                                        .TipoEstacion = TipoEstacion,
                                                        .TipoEstacionSpecified = TipoEstacionspecified,
                                                        .DistanciaRecorrida = DistanciaRecorrida,
                                                        .DistanciaRecorridaSpecified = DistanciaRecorridaSpecified,
                                                        .Domicilio = dom
                                                        })

        ' ubicacionesField is refreshed after each add, so crearComplemento reads the full list.
        ubicacionesField = ubicacion.ToArray()
    End Sub

#End Region

#Region "Mercancias Carta Porte"
    ''' <summary>
    ''' Builds the Mercancias node with its totals. The children copied here form a snapshot, but
    ''' crearComplemento later replaces Mercancia and the four transport members with the current
    ''' fields, so those may be added before or after this call. NumTotalMercancias is stored as
    ''' given and is not compared here with the number of mercancías added.
    ''' </summary>
    Public Sub MercanciasCartaPorte(NumTotalMercancias As Integer,
                                    PesoBrutoTotal As String,
                                    UnidadPeso As String,
                                    Optional PesoNetoTotal As String = Nothing,
                                    Optional PesoNetoTotalSpecified As Boolean = False,
                                    Optional CargoPorTasacion As String = Nothing,
                                    Optional CargoPorTasacionSpecified As Boolean = False)

        Dim MercXML As New CartaPorteMercancias
        With MercXML
            .NumTotalMercancias = NumTotalMercancias
            .PesoBrutoTotal = PesoBrutoTotal
            .UnidadPeso = UnidadPeso
            .PesoNetoTotal = PesoNetoTotal
            .PesoNetoTotalSpecified = PesoNetoTotalSpecified
            .CargoPorTasacion = CargoPorTasacion
            .CargoPorTasacionSpecified = CargoPorTasacionSpecified
            .Mercancia = mercanciaField
            .Autotransporte = autotransporteField
            .TransporteMaritimo = transporteMaritimoField
            .TransporteAereo = transporteAereoField
            .TransporteFerroviario = transporteFerroviarioField
        End With

        mercanciasField = MercXML
    End Sub

#End Region


#Region "Mercancias Carta Porte Mercancia Pedimentos"
    ''' <summary>
    ''' Appends a pedimento and stores the whole list so far in pedimentosField, which the next
    ''' MercanciasMercanciaCartaPorte call attaches. The list is never cleared, so a later mercancía
    ''' also receives the pedimentos added for earlier ones.
    ''' </summary>
    Public Sub MercanciasMercanciaPedimentos(Pedimento As String)
        pedimentoMercancia.Add(New CartaPorteMercanciasMercanciaPedimentos With {
           .Pedimento = Pedimento})
        pedimentosField = pedimentoMercancia.ToArray()
    End Sub
#End Region

#Region "Mercancias Carta Porte Mercancia guiasIdentificacion"
    ''' <summary>
    ''' Follows the same pattern for guías: each mercancía added later gets every guía added so far
    ''' on this instance.
    ''' </summary>
    Public Sub MercanciasMercanciaguiasIdentificacion(NumeroGuiaIdentificacion As String,
                                                      DescripGuiaIdentificacion As String,
                                                      PesoGuiaIdentificacion As String)
        guiasIdentificacionMercancia.Add(New CartaPorteMercanciasMercanciaGuiasIdentificacion With {
                                         .NumeroGuiaIdentificacion = NumeroGuiaIdentificacion,
                                         .DescripGuiaIdentificacion = DescripGuiaIdentificacion,
                                         .PesoGuiaIdentificacion = PesoGuiaIdentificacion})
        guiasIdentificacion = guiasIdentificacionMercancia.ToArray()
    End Sub
#End Region

#Region "Mercancias Carta Porte Mercancia CantidadTCartaPorte"
    ''' <summary>
    ''' Follows the same pattern for CantidadTransporta entries; CvesTransporte is written only when
    ''' CvesTransporteSpecified is True.
    ''' </summary>
    Public Sub MercanciasMercanciaCantidadTCartaPorte(Cantidad As String,
                                                      IDOrigen As String,
                                                      IDestino As String,
                                                      Optional CveTrasporte As String = Nothing,
                                                      Optional CvesTransporteSpecified As Boolean = False)
        cantidadTrasporta.Add(New CartaPorteMercanciasMercanciaCantidadTransporta With {
                              .Cantidad = Cantidad,
                               .IDOrigen = IDOrigen,
                               .IDDestino = IDestino,
                                .CvesTransporte = CveTrasporte,
                                .CvesTransporteSpecified = CvesTransporteSpecified})
        canTransportaField = cantidadTrasporta.ToArray()
    End Sub
#End Region

#Region "Mercancias Carta Porte Mercancia DetalleMCartaPorte"
    ''' <summary>
    ''' Replaces the single DetalleMercancia used by every following mercancía until this is called
    ''' again. The four weight fields are always marked Specified, while NumPiezas depends on its
    ''' flag.
    ''' </summary>
    Public Sub MercanciasMercanciaDetalleMCartaPorte(UnidadPesoMerc As String,
                                                    PesoBruto As String,
                                                    PesoNeto As String,
                                                    PesoTara As String,
                                                     Optional NumPiezas As Integer = 0,
                                                     Optional NumPiezasSpecified As Boolean = False)

        Dim detalleMercanciaXML As New CartaPorteMercanciasMercanciaDetalleMercancia
        With detalleMercanciaXML
            .UnidadPesoMerc = UnidadPesoMerc
            .UnidadPesoMercSpecified = True
            .PesoBruto = PesoBruto
            .PesoBrutoSpecified = True
            .PesoNeto = PesoNeto
            .PesoNetoSpecified = True
            .PesoTara = PesoTara
            .PesoTaraSpecified = True
            .NumPiezas = NumPiezas
            .NumPiezasSpecified = NumPiezasSpecified
        End With

        detalleField = detalleMercanciaXML

    End Sub
#End Region

#Region "Mercancia Carta Porte"

    ''' <summary>
    ''' Appends one mercancía whose children come from the current pedimentosField,
    ''' guiasIdentificacion, canTransportaField and detalleField. Each child method stores a fresh
    ''' array from ToArray, so this mercancía keeps the arrays it received here even after more
    ''' entries are added. Call the child methods first for the mercancía they belong to.
    ''' </summary>
    Public Sub MercanciasMercanciaCartaPorte(BienesTransp As String,
                                             Descripcion As String,
                                             Cantidad As String,
                                             ClaveUnidad As String,
                                             PesoEnKg As String,
                                             Optional CavlessTCC As String = Nothing,
                                             Optional Unidad As String = Nothing,
                                             Optional Dimensiones As String = Nothing,
                                             Optional MaterialPeligroso As String = Nothing,
                                             Optional MaterialPeligrosoSpecified As Boolean = False,
                                             Optional CveMaterialPeligroso As String = Nothing,
                                             Optional CveMaterialPeligrosoSpecified As Boolean = False,
                                             Optional Embalaje As String = Nothing,
                                             Optional EmbalajeSpecified As Boolean = False,
                                             Optional DescripEmbalaje As String = Nothing,
                                             Optional DescripEmbalajeSpecified As Boolean = False,
                                             Optional ValorMercancia As String = Nothing,
                                             Optional ValorMercanciaSpecified As Boolean = False,
                                             Optional Moneda As String = Nothing,
                                             Optional MonedaSpecified As Boolean = False,
                                             Optional FraccionArancelaria As String = Nothing,
                                             Optional FraccionArancelariaSpecified As Boolean = False,
                                             Optional UUIDComercioExt As String = Nothing)
        ' CavlessTCC is stored in ClaveSTCC.
        mercancia.Add(New CartaPorteMercanciasMercancia With {.Pedimentos = pedimentosField, .GuiasIdentificacion = guiasIdentificacion, .CantidadTransporta = canTransportaField, .DetalleMercancia = detalleField, .BienesTransp = BienesTransp, .ClaveSTCC = CavlessTCC, .Descripcion = Descripcion, .Cantidad = Cantidad, .ClaveUnidad = ClaveUnidad, .Unidad = Unidad, .Dimensiones = Dimensiones, .MaterialPeligroso = MaterialPeligroso, .MaterialPeligrosoSpecified = MaterialPeligrosoSpecified, .CveMaterialPeligroso = CveMaterialPeligroso, .CveMaterialPeligrosoSpecified = CveMaterialPeligrosoSpecified, .Embalaje = Embalaje, .EmbalajeSpecified = EmbalajeSpecified, .DescripEmbalaje = DescripEmbalaje, .PesoEnKg = PesoEnKg, .ValorMercancia = ValorMercancia, .ValorMercanciaSpecified = ValorMercanciaSpecified, .Moneda = Moneda, .MonedaSpecified = MonedaSpecified, .FraccionArancelaria = FraccionArancelaria, .FraccionArancelariaSpecified = FraccionArancelariaSpecified, .UUIDComercioExt = UUIDComercioExt})
        ' mercanciaField is replaced with the full list after each add; crearComplemento and
        ' MercanciasCartaPorte read it from here.
        mercanciaField = mercancia.ToArray()

    End Sub

#End Region

#Region "Mercancias Autotransporte Carta Porte"
    ''' <summary>
    ''' Builds the autotransporte node from the permit data plus the current AuIdentificacion,
    ''' AuSeguros and remolquesField, all captured at this moment. Call the identificación, seguros
    ''' and remolque methods first; their later calls store new objects and do not reach this node.
    ''' crearComplemento attaches whatever autotransporteField holds, and that field starts as an
    ''' empty object.
    ''' </summary>
    Public Sub MercanciasAutoTrasporteCartaPorte(PermSCT As String,
 NumPermisoSCT As String)
        Dim autotransporteFederal As New CartaPorteMercanciasAutotransporte

        With autotransporteFederal
            .PermSCT = PermSCT
            .NumPermisoSCT = NumPermisoSCT
            .IdentificacionVehicular = AuIdentificacion
            .Seguros = AuSeguros
            .Remolques = remolquesField

        End With

        autotransporteField = autotransporteFederal

    End Sub
#End Region

#Region "Mercancias Carta Porte Autotransporte Identificacion"

    ''' <summary>
    ''' Replaces AuIdentificacion; only autotransportes built after this call use the new value.
    ''' </summary>
    Public Sub MercanciasAutoTrasporteIdentificacionCartaPorte(ConfgVehicular As String,
                                                               PlacasVM As String,
                                                               AnioModeloVM As Integer)


        Dim identificacionVehicular As New CartaPorteMercanciasAutotransporteIdentificacionVehicular

        With identificacionVehicular
            .ConfigVehicular = ConfgVehicular
            .PlacaVM = PlacasVM
            .AnioModeloVM = AnioModeloVM
        End With

        AuIdentificacion = identificacionVehicular

    End Sub
#End Region

#Region "Mercancias Carta Porte Autotransporte Seguros"
    ''' <summary>
    ''' Replaces AuSeguros; PrimaSeguro is written only when PrimaSeguroSpecified is True.
    ''' </summary>
    Public Sub MercanciasAutoTrasporteSeguros(AseguraRespCivil As String,
                                              PolizaRespCivil As String,
                                              Optional AseguraMedAmbiente As String = Nothing,
                                              Optional PolizaMedAmbiente As String = Nothing,
                                              Optional AseguraCarga As String = Nothing,
                                              Optional PolizaCarga As String = Nothing,
                                              Optional PrimaSeguro As String = Nothing,
                                              Optional PrimaSeguroSpecified As Boolean = False)


        Dim SegurosSA As New CartaPorteMercanciasAutotransporteSeguros

        With SegurosSA
            .AseguraRespCivil = AseguraRespCivil
            .PolizaRespCivil = PolizaRespCivil
            .AseguraMedAmbiente = AseguraMedAmbiente
            .PolizaMedAmbiente = PolizaMedAmbiente
            .AseguraCarga = AseguraCarga
            .PolizaCarga = PolizaCarga
            .PrimaSeguro = PrimaSeguro
            .PrimaSeguroSpecified = PrimaSeguroSpecified
        End With

        AuSeguros = SegurosSA

    End Sub

#End Region

#Region "Mercancias Autotransporte Remolque Carta Porte"
    ''' <summary>
    ''' Appends a remolque and stores the whole list in remolquesField, which the next
    ''' MercanciasAutoTrasporteCartaPorte call reads.
    ''' </summary>
    Public Sub MercanciasAutoTrasporteRemolqueCartaPorte(SubTipoRem As String, Placa As String)
        remolque.Add(New CartaPorteMercanciasAutotransporteRemolque With {
                      .SubTipoRem = SubTipoRem,
                      .Placa = Placa})
        remolquesField = remolque.ToArray()

    End Sub
#End Region

#Region "Mercancias transporte maritimo carta porte"
    ''' <summary>
    ''' Builds the maritime transport node with the containers added so far.
    ''' MercanciasTrasMaritimoCCartaPorte must run at least once first, because contenedorField
    ''' starts as Nothing and ToArray on it throws ArgumentNullException. AnionEmbarcadero fills
    ''' AnioEmbarcacion, NombreEmbarcadero fills NombreEmbarc, and UnidadDeArqBruto fills
    ''' UnidadesDeArqBruto.
    ''' </summary>
    Public Sub MercanciasTransMaritimoCartaPorte(TipoEmbarcacion As String,
                                                 Matricula As String,
                                                 NumeroOMI As String,
                                                 NacionalidadEmbarc As String,
                                                 UnidadDeArqBruto As String,
                                                 TipoCarga As String,
                                                 NumCertITC As String,
                                                 NombreAgenteNaviero As String,
                                                 NumAutorizacionNaviero As String,
                                                 Optional PermSCT As String = Nothing,
                                                 Optional PermSCTSpecified As Boolean = False,
                                                 Optional NumPermisoSCT As String = Nothing,
                                                 Optional NombreAseg As String = Nothing,
                                                 Optional NumPolizaSeguro As String = Nothing,
                                                 Optional AnionEmbarcadero As Integer = 0,
                                                 Optional AnioEmbarcacionSpecified As Boolean = False,
                                                 Optional NombreEmbarcadero As String = Nothing,
                                                 Optional Eslora As String = Nothing,
                                                 Optional EsloraSpecified As Boolean = False,
                                                 Optional Manga As String = Nothing,
                                                 Optional MangaSpecified As Boolean = False,
                                                 Optional Calado As String = Nothing,
                                                 Optional CaladoSpecified As Boolean = False,
                                                 Optional LineaNaviera As String = Nothing,
                                                 Optional NumViaje As String = Nothing,
                                                 Optional NumConocEmbarc As String = Nothing)

        Dim transMaritimoXML As New CartaPorteMercanciasTransporteMaritimo

        With transMaritimoXML

            .TipoEmbarcacion = TipoEmbarcacion
            .Matricula = Matricula
            .NumeroOMI = NumeroOMI
            .NacionalidadEmbarc = NacionalidadEmbarc
            .UnidadesDeArqBruto = UnidadDeArqBruto
            .TipoCarga = TipoCarga
            .NumCertITC = NumCertITC
            .NombreAgenteNaviero = NombreAgenteNaviero
            .NumAutorizacionNaviero = NumAutorizacionNaviero
            .PermSCT = PermSCT
            .PermSCTSpecified = PermSCTSpecified
            .NumPermisoSCT = NumPermisoSCT
            .NombreAseg = NombreAseg
            .NumPolizaSeguro = NumPolizaSeguro
            .AnioEmbarcacion = AnionEmbarcadero
            .AnioEmbarcacionSpecified = AnioEmbarcacionSpecified
            .NombreEmbarc = NombreEmbarcadero
            .Eslora = Eslora
            .EsloraSpecified = EsloraSpecified
            .Manga = Manga
            .MangaSpecified = MangaSpecified
            .Calado = Calado
            .CaladoSpecified = CaladoSpecified
            .LineaNaviera = LineaNaviera
            .NumViaje = NumViaje
            .NumConocEmbarc = NumConocEmbarc
            ' ToArray copies the array, so containers added after this call are not part of this
            ' node.
            .Contenedor = contenedorField.ToArray()



        End With

        transporteMaritimoField = transMaritimoXML

    End Sub
#End Region

#Region "Mercancias Carta Porte maritimo contenedor"
    ''' <summary>
    ''' Appends a container to the list that the next MercanciasTransMaritimoCartaPorte call reads;
    ''' MatruculaContenedor is stored in MatriculaContenedor.
    ''' </summary>
    Public Sub MercanciasTrasMaritimoCCartaPorte(MatruculaContenedor As String,
                                                 TipoContenedor As String,
                                                 Optional NumPrecinto As String = Nothing)
        contenedor.Add(New CartaPorteMercanciasTransporteMaritimoContenedor With {
                       .MatriculaContenedor = MatruculaContenedor,
                       .TipoContenedor = TipoContenedor,
                       .NumPrecinto = NumPrecinto})
        contenedorField = contenedor.ToArray()
    End Sub
#End Region

#Region "Mercancias Carta Porte transporte aereo"
    ''' <summary>
    ''' Builds the air transport node and replaces transporteAereoField; it takes no children from
    ''' other methods. ResidenciaFiscalEmbarc is written only when its Specified flag is True.
    ''' </summary>
    Public Sub MercanciasTransAereoCartaPorte(PermSCT As String,
                                            NumPermisoSCT As String,
                                            NumeroGuia As String,
                                            CodigoTrasportista As String,
                                            Optional MatriculaAeronave As String = Nothing,
                                            Optional NombreAseg As String = Nothing,
                                            Optional NumPolizaSeguro As String = Nothing,
                                            Optional LugarContrato As String = Nothing,
                                            Optional RFCEmbarcador As String = Nothing,
                                            Optional NumRegIdTribEmbarc As String = Nothing,
                                            Optional ResidenciaFiscalEmbarc As String = Nothing,
                                            Optional ResidenciaFiscalEmbarcSpecified As Boolean = False,
                                            Optional NombreEmbarcador As String = Nothing)
        Dim transpAereo As New CartaPorteMercanciasTransporteAereo


        With transpAereo
            .PermSCT = PermSCT
            .NumPermisoSCT = NumPermisoSCT
            .MatriculaAeronave = MatriculaAeronave
            .NumeroGuia = NumeroGuia
            .CodigoTransportista = CodigoTrasportista
            .NombreAseg = NombreAseg
            .NumPolizaSeguro = NumPolizaSeguro
            .LugarContrato = LugarContrato
            .RFCEmbarcador = RFCEmbarcador
            .NumRegIdTribEmbarc = NumRegIdTribEmbarc
            .ResidenciaFiscalEmbarc = ResidenciaFiscalEmbarc
            .ResidenciaFiscalEmbarcSpecified = ResidenciaFiscalEmbarcSpecified
            .NombreEmbarcador = NombreEmbarcador
        End With

        transporteAereoField = transpAereo


    End Sub
#End Region

#Region "Mercancias Carta Porte transporte ferroviario"
    ''' <summary>
    ''' Builds the rail node with the derechos de paso and carros added so far, so call
    ''' MercanciasTrasFerroviarioDPCartaPorte and MercanciasTrasFerroviarioCarroCartaPorte first.
    ''' Both members stay Nothing if those methods never ran.
    ''' </summary>
    Public Sub MercanciasTransFerroviarioCartaPorte(TipoDeServicio As String,
                                                    TipoDeTrafico As String,
                                                    Optional NombreAseg As String = Nothing,
                                                    Optional NumPolizaSeguro As String = Nothing)
        Dim transportFXML As New CartaPorteMercanciasTransporteFerroviario

        With transportFXML
            .TipoDeServicio = TipoDeServicio
            .TipoDeTrafico = TipoDeTrafico
            .NombreAseg = NombreAseg
            .NumPolizaSeguro = NumPolizaSeguro


            .DerechosDePaso = derechosDePasoField
            .Carro = carroField


        End With

        transporteFerroviarioField = transportFXML


    End Sub
#End Region

#Region "Mercancias Carta Porte transporte ferroviario derecho de paso"
    ''' <summary>
    ''' Appends a derecho de paso and stores the whole list in derechosDePasoField.
    ''' </summary>
    Public Sub MercanciasTrasFerroviarioDPCartaPorte(TipoDerechoDePaso As String, KilometrajePagado As String)
        derechopaso.Add(New CartaPorteMercanciasTransporteFerroviarioDerechosDePaso With {
                        .TipoDerechoDePaso = TipoDerechoDePaso,
                        .KilometrajePagado = KilometrajePagado})
        derechosDePasoField = derechopaso.ToArray()
    End Sub
#End Region

#Region "Mercancias Carta Porte transporte ferroviario carro"
    ''' <summary>
    ''' Appends a carro carrying the rail containers added so far. contenedorA is never cleared, so
    ''' each later carro also gets the containers of earlier carros.
    ''' </summary>
    Public Sub MercanciasTrasFerroviarioCarroCartaPorte(TipoCarro As String, MatriculaCarro As String, GuiaCarro As String, ToneladasNetasCarro As String)
        carro.Add(New CartaPorteMercanciasTransporteFerroviarioCarro With {
                  .TipoCarro = TipoCarro,
                  .MatriculaCarro = MatriculaCarro,
                  .GuiaCarro = GuiaCarro,
                  .ToneladasNetasCarro = ToneladasNetasCarro,
                  .Contenedor = contenedorAField})
        carroField = carro.ToArray()

    End Sub
#End Region

#Region "Mercancias Carta Porte transporte ferroviario carro contenedor"

    ''' <summary>
    ''' Appends a rail container, which the next carro picks up through contenedorAField.
    ''' </summary>
    Public Sub MercanciasTrasFerroviarioCarroConteCartaPorte(TipoContenedor As String, PesoContenedorVacio As String, PesoNetoMercancia As String)
        contenedorA.Add(New CartaPorteMercanciasTransporteFerroviarioCarroContenedor With {
                        .TipoContenedor = TipoContenedor,
                        .PesoContenedorVacio = PesoContenedorVacio,
                        .PesoNetoMercancia = PesoNetoMercancia})
        contenedorAField = contenedorA.ToArray()
    End Sub

#End Region

#Region "Tipos Figura Carta Porte"
    ''' <summary>
    ''' Appends one figura with the partes de transporte and the address set so far.
    ''' partesTransporte is never cleared, so a later figura also receives earlier partes, and
    ''' DomicilioTiposPartes stays in use until it is replaced.
    ''' </summary>
    Public Sub FiguraTrasporteCartaPorte(TipoFigura As String,
            Optional RFCFigura As String = Nothing,
        Optional NumLicencia As String = Nothing,
        Optional NombreFigura As String = Nothing,
        Optional NumRegIdTribFigura As String = Nothing,
        Optional ResidenciaFiscalFigura As String = Nothing,
        Optional ResidenciaFiscalFiguraSpecified As Boolean = False)


        tiposFigur.Add(New CartaPorteTiposFigura With {
                        .TipoFigura = TipoFigura,
                       .RFCFigura = RFCFigura,
                          .NumLicencia = NumLicencia,
                     .NombreFigura = NombreFigura,
                       .NumRegIdTribFigura = NumRegIdTribFigura,
                       .ResidenciaFiscalFigura = ResidenciaFiscalFigura,
                       .ResidenciaFiscalFiguraSpecified = ResidenciaFiscalFiguraSpecified,
                       .PartesTransporte = partesTransporteField,
                       .Domicilio = DomicilioTiposPartes})

        figuraTransporteField = tiposFigur.ToArray

    End Sub
#End Region

#Region "Tipos Figura Partes Transporte Domicilio Carta Porte"
    ''' <summary>
    ''' Replaces the address given to figuras added afterwards; it does not add a figura itself.
    ''' </summary>
    Public Sub TiposFiguraPartesTransporteDomicilio(
                                Estado As String,
                                Pais As String,
                                CodigoPostal As String,
                                Optional Calle As String = Nothing,
                                Optional NumeroExterior As String = Nothing,
                                Optional NumeroInterior As String = Nothing,
                                Optional Colonia As String = Nothing,
                                Optional Localidad As String = Nothing,
                                Optional Referencia As String = Nothing,
                                Optional Municipio As String = Nothing)

        Dim TipoPartesUbicacion As New CartaPorteTiposFiguraDomicilio

        With TipoPartesUbicacion
            .Calle = Calle
            .Estado = Estado
            .Pais = Pais
            .CodigoPostal = CodigoPostal
            .NumeroExterior = NumeroExterior
            .NumeroInterior = NumeroInterior
            .Colonia = Colonia
            .Localidad = Localidad
            .Referencia = Referencia
            .Municipio = Municipio
        End With
        DomicilioTiposPartes = TipoPartesUbicacion

    End Sub
#End Region

#Region "Tipos Figura Partes Transporte"
    ''' <summary>
    ''' Appends a parte de transporte, which the next figura picks up through partesTransporteField.
    ''' </summary>
    Public Sub FiguraTrasportePartesTransporte(ParteTransporte As String)

        partesTransporte.Add(New CartaPorteTiposFiguraPartesTransporte With {
                             .ParteTransporte = ParteTransporte})
        partesTransporteField = partesTransporte.ToArray()

    End Sub
#End Region

#Region "Comercio Exterior"

#Region "Principal"
    ''' <summary>
    ''' Sets the ComercioExterior root. A non-Nothing TipoOperacion is what makes crearComplemento
    ''' include the element, Schemma add its schema pair and CrearFacturaXML declare the cce11
    ''' prefix.
    ''' </summary>
    Public Sub PrincipalCCE(TipoOperacion As String,
                     Optional MotivoTraslado As String = Nothing,
                     Optional ClaveDePedimento As String = Nothing,
                     Optional CertificadoOrigen As String = Nothing,
                     Optional NumCertificadoOrigen As String = Nothing,
                     Optional NumeroExportadorConfiable As String = Nothing,
                     Optional Incoterm As String = Nothing,
                     Optional Subdivision As String = Nothing,
                     Optional Observaciones As String = Nothing,
                     Optional TipoCambioUSD As String = Nothing,
                     Optional TotalUSD As String = Nothing)
        With cCCE

            .TipoOperacion = TipoOperacion
            .MotivoTraslado = MotivoTraslado
            .ClaveDePedimento = ClaveDePedimento
            .CertificadoOrigen = CertificadoOrigen
            .NumCertificadoOrigen = NumCertificadoOrigen
            .NumeroExportadorConfiable = NumeroExportadorConfiable
            .Incoterm = Incoterm

            ' TipoOperacion is a String compared with the Integer 2, so VB compares them as
            ' numbers: "2" and "02" both match, and text that is not a number throws
            ' InvalidCastException. Only when it matches are Subdivision and CertificadoOrigen
            ' marked Specified and so written.
            If TipoOperacion = 2 Then
                .SubdivisionSpecified = True
                .Subdivision = Subdivision
                .CertificadoOrigenSpecified = True
            End If


            .Observaciones = Observaciones
            .TipoCambioUSD = TipoCambioUSD
            .TotalUSD = TotalUSD
        End With
    End Sub
#End Region

#Region "Domicilio Emisor"

    ''' <summary>
    ''' Sets the emisor Curp and, when Pais is not Nothing, a new Domicilio. crearComplemento
    ''' attaches the emisor when the Curp is non-empty or the Domicilio is set.
    ''' </summary>
    Public Sub emisorCCE(Calle As String,
                         Estado As String,
                         Pais As String,
                         CodigoPostal As String,
                         Optional Curp As String = Nothing,
                         Optional NumeroExterior As String = Nothing,
                         Optional NumeroInterior As String = Nothing,
                         Optional Colonia As String = Nothing,
                         Optional Localidad As String = Nothing,
                         Optional Referencia As String = Nothing,
                         Optional Municipio As String = Nothing)

        Dim cceDomicilioField As New ComercioExteriorEmisorDomicilio
        With cceDomicilioField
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
            If cceDomicilioField.Pais IsNot Nothing Then

                .Domicilio = cceDomicilioField
            End If
        End With
    End Sub

#End Region

#Region "Propietario"
    ''' <summary>
    ''' Appends one propietario, and cCCEpropietarioField holds all propietarios added so far.
    ''' </summary>
    Public Sub propietarioCCE(NumRegIdTrib As String, ResidenciaFiscal As String)

        propietario.Add(New ComercioExteriorPropietario With {
                        .NumRegIdTrib = NumRegIdTrib,
                        .ResidenciaFiscal = ResidenciaFiscal})
        cCCEpropietarioField = propietario.ToArray()

    End Sub
#End Region

#Region "Domicilio Receptor"

    ''' <summary>
    ''' Sets the receptor NumRegIdTrib and, when Pais is not Nothing, its Domicilio; repeated calls
    ''' overwrite the earlier values.
    ''' </summary>
    Public Sub receptorCCE(Calle As String,
                           Estado As String,
                           Pais As String,
                           CodigoPostal As String,
                           Optional NumRegIdTrib As String = Nothing,
                           Optional NumeroExterior As String = Nothing,
                           Optional NumeroInterior As String = Nothing,
                           Optional Colonia As String = Nothing,
                           Optional Localidad As String = Nothing,
                           Optional Referencia As String = Nothing,
                           Optional Municipio As String = Nothing)

        Dim ceDomicilioField As New ComercioExteriorReceptorDomicilio

        With ceDomicilioField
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

            If ceDomicilioField.Pais IsNot Nothing Then
                .Domicilio = ceDomicilioField
            End If
        End With
    End Sub

#End Region

#Region "Destinatario"
    ''' <summary>
    ''' Appends one destinatario. Domicilio is an array member, filled here with exactly one entry
    ''' built from the arguments.
    ''' </summary>
    Public Sub destinatarioCCE(Calle As String,
                               Estado As String,
                               Pais As String,
                               CodigoPostal As String,
                               Optional NumRegIdTrib As String = Nothing,
                               Optional Nombre As String = Nothing,
                               Optional NumeroExterior As String = Nothing,
                               Optional NumeroInterior As String = Nothing,
                               Optional Colonia As String = Nothing,
                               Optional Localidad As String = Nothing,
                               Optional Referencia As String = Nothing,
                               Optional Municipio As String = Nothing)

        Dim ceDomicilioField As New List(Of ComercioExteriorDestinatarioDomicilio)

        ceDomicilioField.Add(New ComercioExteriorDestinatarioDomicilio With {
                             .Calle = Calle,
                             .CodigoPostal = CodigoPostal,
                             .Colonia = Colonia,
                             .Estado = Estado,
                             .Localidad = Localidad,
                             .Municipio = Municipio,
                             .NumeroExterior = NumeroExterior,
                             .NumeroInterior = NumeroInterior,
                             .Pais = Pais,
                             .Referencia = Referencia})

        dest.Add(New ComercioExteriorDestinatario With {
                 .Domicilio = ceDomicilioField.ToArray,
                         .Nombre = Nombre,
                         .NumRegIdTrib = NumRegIdTrib})

        cCCEdestinatarioField = dest.ToArray()

    End Sub
#End Region

#Region "Mercancias"
    ''' <summary>
    ''' Appends one mercancía. DescripcionesEspecificas gets an entry only when Marca has text and
    ''' is an empty array otherwise. When UnidadAduana has text, CantidadAduana and
    ''' ValorUnitarioAduana are marked Specified; otherwise their values are assigned but their
    ''' Specified flags are left untouched.
    ''' </summary>
    Public Sub mercanciasCCE(NoIdentificacion As String,
                             ValorDolares As String,
                             Optional FraccionArancelaria As String = Nothing,
                             Optional CantidadAduana As String = Nothing,
                             Optional UnidadAduana As String = Nothing,
                             Optional ValorUnitarioAduana As String = Nothing,
                             Optional Marca As String = Nothing,
                             Optional Modelo As String = Nothing,
                             Optional SubModelo As String = Nothing,
                             Optional NumeroSerie As String = Nothing)


        Dim ceDescripcionesField As New List(Of ComercioExteriorMercanciaDescripcionesEspecificas)

        If Marca <> "" Then
            ceDescripcionesField.Add(New ComercioExteriorMercanciaDescripcionesEspecificas With {
                                     .Marca = Marca,
                                     .Modelo = Modelo,
                                     .NumeroSerie = NumeroSerie,
                                     .SubModelo = SubModelo})
        End If


        If UnidadAduana <> "" Then
            mer.Add(New ComercioExteriorMercancia With {
                          .NoIdentificacion = NoIdentificacion,
                          .ValorDolares = ValorDolares,
                          .FraccionArancelaria = FraccionArancelaria,
                          .CantidadAduanaSpecified = True,
                          .CantidadAduana = CantidadAduana,
                          .UnidadAduana = UnidadAduana,
                          .ValorUnitarioAduanaSpecified = True,
                          .ValorUnitarioAduana = ValorUnitarioAduana,
                          .DescripcionesEspecificas = ceDescripcionesField.ToArray()})
        Else
            mer.Add(New ComercioExteriorMercancia With {
                    .NoIdentificacion = NoIdentificacion,
                    .ValorDolares = ValorDolares,
                    .FraccionArancelaria = FraccionArancelaria,
                    .CantidadAduana = CantidadAduana,
                    .UnidadAduana = UnidadAduana,
                    .ValorUnitarioAduana = ValorUnitarioAduana,
                    .DescripcionesEspecificas = ceDescripcionesField.ToArray()})
        End If

        cCCEmercanciasField = mer.ToArray()

    End Sub
#End Region

#End Region

#Region "Integrante coordinado"
    ''' <summary>
    ''' Sets the PFintegranteCoordinado data with version "1.0". A non-Nothing Placa is the test
    ''' that crearComplemento, Schemma and CrearFacturaXML use to include this complement.
    ''' </summary>
    Public Sub Principalpfic(ClaveVehicular As String,
                             Placa As String,
                             Optional RFCPF As String = Nothing)
        With cPFintegranteCoordinado
            .version = "1.0"
            .ClaveVehicular = ClaveVehicular
            .Placa = Placa
            .RFCPF = RFCPF
        End With
    End Sub

#End Region
    ''' <summary>
    ''' Builds, writes, certifies and signs the invoice, returning True on success. Errores is set
    ''' only by the RFC check, and any later exception is returned in ErrorE with a result of False.
    ''' The file goes to Ruta, or to the Documents folder plus the emisor RFC, with a chain copy
    ''' beside it. The order of steps matters: build, serialize, clean up, add the certificate
    ''' attributes, build the chain, add Sello, then save.
    ''' </summary>
    Public Function CrearFacturaXML(ZaltafenUser As String, ZaltafenPass As String, KeyFile As String, Pass As String, CerFile As String, ByRef Errores As String, Optional Ruta As String = Nothing, Optional nameXML As String = Nothing, Optional RutaCadena As String = "", Optional ByRef ErrorE As Exception = Nothing) As Boolean

        ' CrearXML runs before the RFC check, so it also runs when the check fails.
        Dim XML_A_CrearTemp As Comprobante = CrearXML()

        'checamos si es factura de pruebas

        Dim temp, tempr As String

        temp = cEmisor.Rfc

        ' The lookup is skipped for the five RFCs listed here; any other emisor RFC must be
        ' confirmed by the VerificarRFC service before the file is written.
        If temp <> "EKU9003173C9" And temp <> "IIA040805DZ4" And temp <> "IVD920810GU2" And
            temp <> "MISC491214B86" And temp <> "XIQB891116QE4" Then

            Dim ok As New VerificarRFC.[get]
            'se declara que la fc es real
            ok.reseller_username = ZaltafenUser
            ok.reseller_password = ZaltafenPass
            ok.taxpayer_id = temp

            Try
                'verificar si el rfc es válido
                Net.ServicePointManager.Expect100Continue = True
                ' ServicePointManager settings apply to the whole process, so this limits every
                ' later HTTPS connection in the process to TLS 1.2.
                Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
                Dim soapresp As New VerificarRFC.getResponse
                Dim soapRFC As New VerificarRFC.RegistrationSOAP
                soapresp = soapRFC.[get](ok)
                ' An empty or Nothing message means the call succeeded, and the RFC is then
                ' accepted only when users holds exactly one entry. Example: a users array of
                ' length 0 or 2 yields "RFC incorrecto".
                If soapresp.getResult.message = Nothing Then
                    'Si el rfc no existe este vector va a traer un elemento
                    If soapresp.getResult.users.Length <> 1 Then
                        Errores = "RFC incorrecto"
                        Return False
                    End If
                Else
                    ' A non-empty message is an error: "Authentication Failed" is passed through
                    ' to Errores, and any other text becomes "RFC incorrecto".
                    If soapresp.getResult.message = "Authentication Failed" Then
                        Errores = "Authentication Failed"
                        Return False
                    End If
                    Errores = "RFC incorrecto"
                    Return False
                End If

            Catch ex As Exception
                ' Any exception during the lookup, including a missing users array, returns False
                ' with the exception in ErrorE.
                ErrorE = ex
                Return False
            End Try
        End If

        Try

            'Crea rutas si no existen, Creación de rutas para alojar CFDI
            Dim UserName As String = System.Environment.UserName
            'carpeta
            Dim rutaarchivos As String = "CFDI"
            'Creamos una ruta en Documentos
            Dim rutaEscritorio As String = "C:\Users\" & UserName & "\Documents"
            ' The default folder is the current user's Documents folder plus the emisor RFC,
            ' ending in a backslash.
            Dim rutaReceptor As String = rutaEscritorio + "\" & temp & "\"

            ' A given Ruta replaces the default folder and gets a trailing backslash when its
            ' trimmed form lacks one, so GetCadenaOriginal can append the file name directly.
            If (Ruta <> "") Then
                If Ruta.Trim.EndsWith("\") Then
                    rutaReceptor = Ruta
                Else
                    rutaReceptor = Ruta & "\"

                End If
            End If
            ' The name is uppercased and every ".XML" is removed, so "factura1.xml" gives
            ' FACTURA1.xml; with no nameXML the file is CFDI.xml.
            If nameXML <> "" Then
                rutaarchivos = nameXML.ToUpper.Replace(".XML", "")
            End If


            'creamos la carpeta si no existe
            My.Computer.FileSystem.CreateDirectory(rutaReceptor)

            'ruta donde se generara el archivo 
            tempr = System.IO.Path.Combine(rutaReceptor, rutaarchivos & ".xml")

            'eliminamos si existe archivo
            If System.IO.File.Exists(tempr) Then
                System.IO.File.Delete(tempr)
            End If


            Dim xmlWriter As New XmlTextWriter(tempr, System.Text.Encoding.UTF8)
            Dim xmlSerializerNamespaces As New XmlSerializerNamespaces

            ' These prefixes are declared on the root. The complement fragments had their own
            ' declarations removed in crearComplemento and reuse these, and the cce11 and pfic
            ' prefixes follow the same tests as there.
            xmlSerializerNamespaces.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
            xmlSerializerNamespaces.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            xmlSerializerNamespaces.Add("cartaporte20", "http://www.sat.gob.mx/CartaPorte20")

            'comercio exterior
            If cCCE.TipoOperacion IsNot Nothing Then
                xmlSerializerNamespaces.Add("cce11", "http://www.sat.gob.mx/ComercioExterior11")
            End If

            If cPFintegranteCoordinado.Placa IsNot Nothing Then
                xmlSerializerNamespaces.Add("pfic", "http://www.sat.gob.mx/pfic")
            End If

            Dim xmlSerializer As New XmlSerializer(GetType(Comprobante))
            Try
                xmlSerializer.Serialize(xmlWriter, XML_A_CrearTemp, xmlSerializerNamespaces)
            Finally
                xmlWriter.Close()
            End Try

            ' The file is reloaded and reparsed into a separate XDocument, so cleanup and signing
            ' work on an in-memory tree; the file on disk is overwritten twice below.
            Dim doc As XDocument = XDocument.Load(tempr)
            Dim xdoc As XDocument = XDocument.Parse(doc.ToString)

            ' Removes each element that has no child elements, no attributes and no text, such as
            ' a child object that was created but never filled. Remove copies the query into a
            ' list before removing, so a parent left empty only by this pass stays.
            Dim emptyElements = xdoc.Descendants().Where(
                Function(d) d.Descendants.Count.Equals(0) And
                            d.Attributes.Count.Equals(0) And
                            d.Value.Equals("")).Select(Function(d) d)
            emptyElements.Remove()

            ' This save leaves an unsigned version on disk until the final save replaces it.
            xdoc.Save(tempr)

            'Se selecciona la ruta y se busca si existe la del sumario, si no, es la que trabaja por default
            Dim sumarioDefaultPath As String = AppDomain.CurrentDomain.BaseDirectory
            ' A given RutaCadena is a folder that must hold cadenaoriginal_4_0.xslt; otherwise the
            ' file is looked up in the XSLT folder under the application base directory.
            If Not RutaCadena = "" Then
                RutaCadena = System.IO.Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            Else
                'si no existe, entonces se usa el que viene por default en la ruta especificada
                RutaCadena = System.IO.Path.Combine(sumarioDefaultPath, "XSLT\cadenaoriginal_4_0.xslt")
            End If

            ' Certificado and NoCertificado are set before the chain is built so the transform
            ' reads their final values; Sello is set only afterwards, from that chain.
            AgregaCertificado(CerFile, xdoc)
            AgregaNoCertificado(CerFile, xdoc)
            ' GetCadenaOriginal also strips empty attributes from xdoc in place, so that change
            ' reaches the saved file too. rutaReceptor is never empty here, so the chain copy is
            ' always written.
            Dim Xcadena As String = GetCadenaOriginal(xdoc, RutaCadena, rutaReceptor, rutaarchivos)
            SellarXML(KeyFile, Pass, CerFile, xdoc, Xcadena)
            xdoc.Save(tempr)
            Return True
        Catch ex As Exception
            ErrorE = ex
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Removes empty attributes, except Sello, from el and, when includeChilNodes is True, from
    ''' every descendant. Attributes are walked from last to first, and the previous one is saved
    ''' before removal, because a removed attribute no longer links to its neighbours. The recursive
    ''' call passes False because Descendants already yields every level, so each element is visited
    ''' once. Returns el itself, changed in place.
    ''' </summary>
    Private Function RemoveAllemptys(el As XElement, Optional includeChilNodes As Boolean = False) As XElement
        Dim att = el.LastAttribute
        While att IsNot Nothing
            Dim x = att.PreviousAttribute

            If att.Value = "" Then
                ' Sello is kept even when empty, since Comprobante set it to "" and SellarXML
                ' fills it in after the chain is built.
                If att.Name <> "Sello" Then
                    att.Remove()
                End If
            End If

            att = x
        End While

        If includeChilNodes Then
            For Each element In el.Descendants
                RemoveAllemptys(element, False)
            Next
        End If

        Return el
    End Function

    ''' <summary>
    ''' Validates xml against every schema that Schemma lists. Returns False, with the
    ''' collected messages in Errores, when any message was reported.
    ''' </summary>
    Public Function ValidarXML(xml As XDocument, Version As VersionCFDI, ByRef Errores As String,
                           Optional ByVal xsdNameSpace As String = "") As Boolean
        Dim b As Boolean = True
        Dim settings As XmlReaderSettings = New XmlReaderSettings()
        If String.IsNullOrEmpty(xsdNameSpace) Then xsdNameSpace = "http://www.sat.gob.mx/cfd/4"

        Dim sumarioDefaultPath As String = AppDomain.CurrentDomain.BaseDirectory
        ' The CartaPorte entry is split into tokens and read as namespace and location pairs.
        ' Example: the base value has 4 tokens, giving pairs 0-1 and 2-3. The loop bound of Length
        ' - 2 stops at the last full pair, so an odd trailing token is ignored.
        Dim customXsdPath() As String = CStr(Schemma("CartaPorte")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)

        For i As Integer = 0 To customXsdPath.Length - 2 Step 2
            ' Each schema is loaded from its location as it is added, so validation needs those
            ' locations to be reachable.
            settings.Schemas.Add(customXsdPath(i), customXsdPath(i + 1))
        Next
        settings.ValidationType = ValidationType.[Schema]
        ' Warnings are reported too, so a warning alone is enough to make the result False.
        settings.ValidationFlags = XmlSchemaValidationFlags.ReportValidationWarnings
        AddHandler settings.ValidationEventHandler, AddressOf settings_ValidationEventHandler
        TotErrores.Clear()
        ' The document is saved to a temporary file and read back through a validating reader;
        ' reading it to the end raises every validation event into the handler.
        Dim tmpFilePath As String = Path.GetTempFileName()
        xml.Save(tmpFilePath)
        Using reader As XmlReader = XmlReader.Create(tmpFilePath, settings)
            While reader.Read()
            End While
        End Using
        System.IO.File.Delete(tmpFilePath)
        ' TotErrores is cleared at the start of each call, so only this document's messages count.
        If Not TotErrores.ToString = "" Then
            b = False
            Errores = TotErrores.ToString
        End If
        Return b
    End Function

    ''' <summary>
    ''' Appends each message on its own line, and any message, error or warning alike, marks the
    ''' document invalid.
    ''' </summary>
    Private Sub settings_ValidationEventHandler(ByVal sender As Object, ByVal e As ValidationEventArgs)


        TotErrores.Append(e.Message & vbCrLf)
    End Sub

    ''' <summary>
    ''' Produces the original chain by applying the XSLT at fileXSLT to the root of XMLstring and
    ''' returns the transform output as text. It first strips empty attributes from that root. The
    ''' document is saved to one temporary file and transformed into another, which is then read
    ''' back.
    ''' </summary>
    Public Function GetCadenaOriginal(ByVal XMLstring As XDocument, ByVal fileXSLT As String, ruta As String, nameXML As String) As String 'funcion con la que se comienza a sellar 

        Dim element As XElement = XMLstring.Root

        ' This runs on the caller's tree, not on a copy.
        RemoveAllemptys(element, True)


        ' se crea un archivo temporal para poder hacer la transformación del archivo, aquí se guarda 
        Dim tempXML As String = System.IO.Path.GetTempFileName()
        'se crea un archivo temporal para poder hacer la tranformacion del archivo, aquí se lee después de la transformación
        Dim tempCadena As String = System.IO.Path.GetTempFileName()
        'se guarda la cadena que se extrae del objeto (XML)
        element.Save(tempXML) 'se termina guardando el archivo, este se toma de base para hacer los cambios y crear la cadena original 

        Dim objXSLT As New System.Xml.Xsl.XslCompiledTransform() 'se declara la variable que se utiliza para comenzar el proceso 

        objXSLT.Load(fileXSLT) 'se carga el archivo XSLT que se extrae del SAT
        objXSLT.Transform(tempXML, tempCadena) 'aplicamos la cadena original con el XSLT a nuestro XMl
        objXSLT = Nothing

        Dim srCadena As New System.IO.StreamReader(tempCadena) 'aca se guarda en una variable la cadena original, para regresar el resultado
        Dim Cadena As String = srCadena.ReadToEnd 'se obtiene el resultado y se guarda en una cadena de texto
        srCadena.Close() 'se cierra el proceso de lectura de la cadena 
        ' When a folder is given, a copy of the chain goes to cadenaPrueba_<nameXML>.txt there and
        ' the temporary files are deleted either way. ruta must end in a backslash.
        If Not ruta = "" Then
            ' The copy is written as ruta followed directly by the file name, so ruta must already
            ' end in a backslash.
            System.IO.File.WriteAllText(ruta & "cadenaPrueba_" & nameXML & ".txt", Cadena) 'se crea y guarda el resultado 
            System.IO.File.Delete(tempCadena) 'se borra el archivo temporal 
            System.IO.File.Delete(tempXML) 'se borrar el archivo temporal 

            fileXSLT = Nothing
            tempCadena = Nothing
            tempXML = Nothing
            objXSLT = Nothing
            srCadena.Dispose()
        Else
            System.IO.File.Delete(tempCadena)
            System.IO.File.Delete(tempXML)
        End If

        Return Cadena 'se regresa el resultado
    End Function

    ''' <summary>
    ''' Signs the UTF-8 bytes of Cadena with SHA-256withRSA, using the private key read from
    ''' KeyFile, and writes the Base64 signature to the root Sello attribute. KeyFile must hold an
    ''' encrypted PKCS#8 DER key that Pass decrypts. A wrong password or an unreadable key throws,
    ''' and a key that is not RSA fails the DirectCast.
    ''' </summary>
    Private Sub SellarXML(ByVal KeyFile As String, ByVal Pass As String, CerFile As String, ByRef XMLstring As XDocument, ByVal Cadena As String) 'de aquí se manda llamar la cadena original, y se continua el proceso

        Dim rutaKeyFile As String = KeyFile

        Dim b64 As String = "" 'esta variable guarda en B64 el resultado del certificado
        Dim ValueDerKey As Byte() = System.IO.File.ReadAllBytes(rutaKeyFile) 'se lee la llave
        Dim PrivateKey As AsymmetricKeyParameter = PrivateKeyFactory.DecryptKey((Pass).ToCharArray(), ValueDerKey) 'se crea los parametros para crear mas delante
        Dim privKeyParam As RsaKeyParameters = DirectCast(PrivateKey, RsaKeyParameters) 'se crean los parametros para la creación de la firma 

        Dim sig As ISigner = SignerUtilities.GetSigner("SHA-256withRSA") 'se crea la firma con los parametros que se sacaron anteriormente 
        sig.Init(True, privKeyParam)

        ' The bytes signed must be exactly the chain text; changing any attribute the chain covers
        ' after this point would leave Sello no longer matching.
        Dim bdatos() As Byte = System.Text.Encoding.UTF8.GetBytes(Cadena) 'se crea el array de bytes en UTF8, desde la cadena
        sig.BlockUpdate(bdatos, 0, bdatos.Length)
        Dim signature() As Byte = sig.GenerateSignature() 'se genera la firma en bytes 
        b64 = Convert.ToBase64String(signature) 'Se transforman los btyes de la firma en Base64

        XMLstring.Root.SetAttributeValue("Sello", b64) 'se agrega el sello con el cual se certifica en la raiz de datos del XML

        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing
    End Sub

    ''' <summary>
    ''' Writes the certificate file's raw DER bytes, Base64-encoded, to the root Certificado
    ''' attribute.
    ''' </summary>
    Public Sub AgregaCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)
        'se crean los parametros para la extracción del certificado 
        Dim cars As New System.Security.Cryptography.CspParameters()
        cars.KeyContainerName = CerFile

        Dim rsa As RSACryptoServiceProvider = New RSACryptoServiceProvider(cars)
        rsa.PersistKeyInCsp = False
        rsa.Clear()
        Dim cerlibrary As System.Security.Cryptography.X509Certificates.X509Certificate
        cerlibrary = X509Certificate.CreateFromCertFile(CerFile)
        Dim strcer As String = cerlibrary.ToString(True)
        ' Debug.WriteLine runs only in builds with DEBUG defined, so this certificate dump is
        ' absent from release builds.
        Debug.WriteLine(strcer)

        Dim bCert As Byte() = cerlibrary.GetRawCertData() ' se obtiene el certificado apartir de la ruta
        Dim cer64 As String = Convert.ToBase64String(bCert) 'se obtiene el base 64 del certificado

        XMLstring.Root.SetAttributeValue("Certificado", cer64) 'se escribe el certificado en los datos de la raiz del XML
    End Sub

    ''' <summary>
    ''' Derives NoCertificado from the hex string of the certificate serial number by taking the
    ''' characters at odd positions 1, 3 and so on up to 39, which gives 20 characters.
    ''' </summary>
    Public Sub AgregaNoCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument)

        'se crean los parametros para el número de certificado 
        Dim cerOriginal As System.Security.Cryptography.X509Certificates.X509Certificate
        cerOriginal = X509Certificate.CreateFromCertFile(CerFile)
        Dim serial As String = cerOriginal.GetSerialNumberString()

        Dim cerlibrary As New System.Security.Cryptography.X509Certificates.X509Certificate2(CerFile)
        Dim strcer As String = cerlibrary.ToString(True)
        Dim certificadobueno As String = ""

        ' Example: a serial starting "A1B2C3" gives "123" after three passes. The serial string
        ' must have at least 40 characters, or Substring throws ArgumentOutOfRangeException. The
        ' attribute is rewritten on each pass with the growing prefix, so only the value from the
        ' last pass remains.
        For i As Integer = 1 To 40 Step 2
            Dim certificadoTemp As String = serial.Substring(i, 1)
            certificadobueno += certificadoTemp
            XMLstring.Root.SetAttributeValue("NoCertificado", certificadobueno) 'se agrega el No. de certicado con el que se armo el CSD
        Next

    End Sub

End Class
