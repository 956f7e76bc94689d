Imports System.Text
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization

Imports System.IO
Imports System.IO.File

Imports System.Xml.Xsl
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Utilities.Encoders
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.X509
Imports Org.BouncyCastle.Crypto.Digests
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.Math
Imports Org.BouncyCastle.Crypto.Encodings
Imports Org.BouncyCastle.Crypto.Engines
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Builds one invoice per instance. Every Agregar/nodo call appends to lists that are never
''' cleared, so a reused instance carries nodes from the earlier invoice. Call the node methods
''' first and CrearFacturaXML last.
''' </summary>
Public Class ComplementoINE

    Private cComprobante As New Comprobante
    Private cInformacionGlobal As New ComprobanteInformacionGlobal
    Private cCFDIRelacionados() As ComprobanteCfdiRelacionados
    Private cCFDIRelacionado() As ComprobanteCfdiRelacionadosCfdiRelacionado
    Private cEmisor As New ComprobanteEmisor      'Datos de quien expide el comprobante
    Private cReceptor As New ComprobanteReceptor   'Datos de quien ampara el comprobante
    Private cConceptos() As ComprobanteConcepto
    Private cInformacionAduanera() As ComprobanteConceptoInformacionAduanera
    Private cInformacionAduanerap() As ComprobanteConceptoParteInformacionAduanera
    Private cCuentaPredial() As ComprobanteConceptoCuentaPredial
    Private cImpuestos As New ComprobanteImpuestos        'Guarda la estructura del nodo Impuestos
    Private Traslados() As ComprobanteImpuestosTraslado
    Private Retenciones() As ComprobanteImpuestosRetencion
    Private cParte() As ComprobanteConceptoParte
    Private totalTraslados As Decimal = 0
    Private Total1 As Decimal = 0
    Private cSchemma As String
    Private cComplemento As New ComprobanteComplemento()
    Private cINE As New INE()
    Private cINEEntidad() As INEEntidad
    Private nodeContabilidad() As INEEntidadContabilidad
    Private Tras As New List(Of ComprobanteImpuestosTraslado)
    Private Ret As New List(Of ComprobanteImpuestosRetencion)
    Private ent As New List(Of INEEntidad)
    Private conta As New List(Of INEEntidadContabilidad)


#Region "Nodos Liebrerías "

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

#End Region
    ''' <summary>
    ''' DEFINICION DE IMPUESTO NIVEL COMPROBANTE
    ''' </summary>
    ''' <param name="TotalImpuestosRetenidos"></param>
    ''' <param name="TotalImpuestosTrasladados"></param>

    Public Sub impuestosNivelComprobante(Optional ByVal TotalImpuestosRetenidos As String = Nothing, Optional ByVal TotalImpuestosTrasladados As String = Nothing,
                                         Optional ByVal RetImpuesto As String = Nothing, Optional ByVal RetImporte As String = Nothing, Optional ByVal TrasImpuesto As String = Nothing,
                                         Optional ByVal TrasTipoFactor As String = Nothing, Optional ByVal TrasTasaOCuota As String = Nothing,
                                         Optional ByVal TrasImporte As String = Nothing, Optional TrasBase As String = Nothing)
        ' Each call appends one retention and one transfer, and the arrays are rebuilt from
        ' the whole list. An empty importe adds nothing.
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
            Traslados = Tras.ToArray()
        End If
        With cImpuestos
            ' Totals are written only when passed. They are not summed from the entries here.
            If TotalImpuestosRetenidos IsNot Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                .TotalImpuestosRetenidos = TotalImpuestosRetenidos
            End If

            If TotalImpuestosTrasladados IsNot Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                .TotalImpuestosTrasladados = TotalImpuestosTrasladados
            End If
            If Retenciones IsNot Nothing And RetImporte IsNot Nothing Then .Retenciones = Retenciones
            If Traslados IsNot Nothing Then .Traslados = Traslados
        End With
    End Sub
    Private Function crearComplemento() As ComprobanteComplemento
        With cINE
            ' Entidad is taken when the invoice is built, so every nodoEntidad call must come
            ' before CrearFacturaXML.
            .Entidad = cINEEntidad
        End With

        ' The INE node is written to a temp file and reloaded, so it can be stored as a raw
        ' XmlElement in Complemento.Any.
        Dim pathEnCache As String = My.Computer.FileSystem.GetTempFileName()

        'Crando archivo xml
        Dim writer2 As XmlTextWriter
        writer2 = New XmlTextWriter(pathEnCache, System.Text.Encoding.UTF8)

        Dim [nameSpace] As New XmlSerializerNamespaces()
        [nameSpace].Add("ine", "http://www.sat.gob.mx/ine")

        Dim serWriter2 As XmlSerializer
        serWriter2 = New XmlSerializer(GetType(INE))
        Try
            serWriter2.Serialize(writer2, cINE, [nameSpace])
        Finally
            writer2.Close()
        End Try

        Dim xDoc2 = New XmlDocument
        xDoc2.Load(pathEnCache)
        System.IO.File.Delete(pathEnCache)
        ' Only the explicit declaration attribute is dropped. The element keeps its namespace
        ' in its name when it is placed under Complemento.
        xDoc2.DocumentElement.RemoveAttribute("xmlns:ine")
        With cComplemento
            Dim itm As XmlElement = xDoc2.DocumentElement
            Dim elementos() As XmlElement = {itm}
            .Any = elementos.ToArray
        End With
        Return cComplemento
    End Function
    ''' <summary>
    '''     Creando nodo parmeter Principal
    ''' </summary>
    ''' <param name="tipoProceso">
    '''     Entidad de Dátos  
    ''' </param>
    ''' <param name="TipoComite"></param>
    ''' <param name="IdContabilidad"></param>
    Public Sub nodoINEPrincipal(ByVal tipoProceso As INETipoProceso, Optional ByVal TipoComite As INETipoComite? = Nothing, Optional ByVal IdContabilidad As Integer = Nothing)
        With cINE
            .Version = "1.1"
            .TipoProceso = tipoProceso
            ' TipoComite is written only when one is passed; without one it stays Nothing and is
            ' left out.
            If TipoComite = INETipoComite.EjecutivoNacional Then
                .TipoComiteSpecified = True
                .TipoComite = TipoComite
            Else
                If TipoComite IsNot Nothing Then
                    .TipoComiteSpecified = True
                    .TipoComite = TipoComite
                End If
            End If

            ' IdContabilidad 0 is treated as absent and not written.
            If IdContabilidad <> Nothing Then
                .IdContabilidadSpecified = True
                .IdContabilidad = IdContabilidad
            End If
        End With
    End Sub
    ''' <summary>
    '''     Creando nodo parmeter Entidad
    ''' </summary>
    ''' <param name="ClaveEntidad">
    '''     Entidad de Pago
    ''' </param>
    ''' <param name="Ambito"></param>
    ''' <param name="conta"></param>
    Public Sub nodoEntidad(ByVal ClaveEntidad As t_ClaveEntidad, Optional ByVal Ambito As INEEntidadAmbito? = Nothing, Optional conta As List(Of INEEntidadContabilidad) = Nothing)

        If conta IsNot Nothing Then
            ent.Add(New INEEntidad With {
            .ClaveEntidad = ClaveEntidad,
            .AmbitoSpecified = If(Ambito IsNot Nothing Or Ambito = INEEntidadAmbito.Local, True, False),
            .Ambito = Ambito.GetValueOrDefault,
            .Contabilidad = conta.ToArray()
            })

        Else
            ent.Add(New INEEntidad With {
                .ClaveEntidad = ClaveEntidad,
                .AmbitoSpecified = If(Ambito IsNot Nothing Or Ambito = INEEntidadAmbito.Local, True, False),
                .Ambito = Ambito.GetValueOrDefault
                })

        End If

        cINEEntidad = ent.ToArray

    End Sub
    ''' <summary>
    '''     Creando nodo INEEntidadContabilidad 
    ''' </summary>
    Public Sub nodoContabilidad(Optional ByVal IdContabilidad As String = Nothing)
        ' Both Nothing and "" are skipped.
        If IdContabilidad <> "" Then
            conta.Add(New INEEntidadContabilidad With {
                     .IdContabilidad = IdContabilidad
                  })
            nodeContabilidad = conta.ToArray
        End If
    End Sub

    Public ReadOnly Property Schemma As Hashtable
        Get
            Dim Versiones As New Hashtable
            Versiones.Add("CFDv40", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd")
            Return Versiones
        End Get
    End Property
#Region "Propiedades Funciones"

    Private Function CrearXML() As Comprobante
        With cComprobante
            ' InformacionGlobal is written only after Periodicidad has been set through
            ' AgregarInformacionGlobal.
            If cInformacionGlobal.Periodicidad IsNot Nothing Then .InformacionGlobal = cInformacionGlobal
            ' Groups are attached only after at least one UUID has been added through
            ' AgregarCFDIRelacionado.
            If cCFDIRelacionado IsNot Nothing Then .CfdiRelacionados = cCFDIRelacionados
            .Emisor = cEmisor
            .Receptor = cReceptor
            .Conceptos = cConceptos
            .Impuestos = cImpuestos
            If Traslados IsNot Nothing Then If Retenciones IsNot Nothing Then .Impuestos = cImpuestos
            With .Impuestos
                If totalTraslados <> 0 Then .Traslados = Traslados
                If Total1 <> 0 Then .Retenciones = Retenciones
            End With
            .Complemento = crearComplemento()

        End With
        Return cComprobante
    End Function


    'Comprobante
    '******************
    ''' <summary>
    ''' Crea un nuevo nodo comprobante
    ''' </summary>
    Public Sub Comprobante(Fecha As DateTime, SubTotal As String, Moneda As String, Total As String, TipoDeComprobante As String, Exportacion As String, LugarDeExpedicion As String, Optional Serie As String = Nothing,
                           Optional Folio As String = Nothing, Optional FormaPago As String = Nothing, Optional CondicionesDePago As String = Nothing, Optional Descuento As String = Nothing, Optional TipoCambio As String = Nothing,
                           Optional MetodoPago As String = Nothing, Optional Confirmacion As String = Nothing)
        With cComprobante
            .Version = "4.0"
            ' Each access to Schemma builds a new table holding the single CFDv40 entry.
            .SchemaLocalization = Schemma.Item("CFDv40")
            .LugarExpedicion = LugarDeExpedicion
            .Serie = Serie ' Control
            .Folio = Folio ' Control
            .Fecha = Fecha
            ' Sello, NoCertificado and Certificado are empty here and filled in by
            ' CrearFacturaXML. Only the empty Sello survives the removal of empty attributes.
            .Sello = "" 'Sello
            ' Optional values left as Nothing keep their Specified flag False, so the
            ' serializer omits them.
            If FormaPago Is Nothing Then
                .FormaPagoSpecified = False
            Else
                .FormaPago = FormaPago ' Metodo de pago
                .FormaPagoSpecified = True
            End If

            .NoCertificado = "" ' Numero certificado
            .Certificado = "" 'Certificado
            .CondicionesDePago = CondicionesDePago
            .SubTotal = SubTotal 'Suma de los concepto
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
            .Moneda = Moneda 'Moneda
            .Total = Total
            .TipoDeComprobante = TipoDeComprobante ' Tipo comprobante
            .Exportacion = Exportacion
            If MetodoPago Is Nothing Then
                .MetodoPagoSpecified = False
            Else
                .MetodoPago = MetodoPago 'Metodod e pago
                .MetodoPagoSpecified = True
            End If

            .Confirmacion = Confirmacion
        End With
    End Sub
    ''' <summary>
    ''' Nodo de la globlalizacion
    ''' </summary>
    ''' <param name="Periodicidad"></param>
    ''' <param name="Meses"></param>
    ''' <param name="Año"></param>
    Public Sub AgregarInformacionGlobal(Periodicidad As String, Meses As String, Año As String)
        cInformacionGlobal.Periodicidad = Periodicidad
        cInformacionGlobal.Meses = Meses
        cInformacionGlobal.Año = Año
    End Sub
    ''' <summary>
    ''' Nodo Facturas Relacionadas
    ''' </summary>
    ''' <param name="UUID"></param>
    Public Sub AgregarCFDIRelacionado(Optional UUID As String = Nothing)
        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado With {
                  .UUID = UUID
                  })
        cCFDIRelacionado = Cfdis.ToArray()
    End Sub
    Public Sub AgregarCFDIRelacionados(TipoRelacion As String)
        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados With {
                             .TipoRelacion = TipoRelacion,
                             .CfdiRelacionado = Cfdis.ToArray
                             })
        Cfdis.Clear()
        cCFDIRelacionados = CFDIRelacionados.ToArray()
    End Sub


    ''' <summary>
    ''' Expide RFC UUID Nombre Regimen Fiscal 
    ''' </summary>
    ''' <param name="Rfc"></param>
    ''' <param name="RegimenFiscal"></param>
    ''' <param name="Nombre"></param>
    Public Sub AgregarEmisor(Rfc As String, RegimenFiscal As String, Nombre As String, Optional FacAtrAdquirente As String = Nothing)
        cEmisor.Rfc = Rfc
        cEmisor.Nombre = Nombre
        cEmisor.RegimenFiscal = RegimenFiscal
        cEmisor.FacAtrAdquirente = FacAtrAdquirente
    End Sub
    ''' <summary>
    ''' Receptor RFC Uo factura Nombre Domicilio finscal UUID
    ''' </summary>
    ''' <param name="Rfc"></param>
    ''' <param name="UsoCFDI"></param>
    ''' <param name="Nombre"></param>
    ''' <param name="DomicilioFiscalReceptor"></param>
    ''' <param name="RegimenFiscalReceptor"></param>
    ''' <param name="ResidenciaFiscal"></param>
    ''' <param name="NumRegIdTrib"></param>
    Public Sub AgregarReceptor(Rfc As String, UsoCFDI As String, Nombre As String, DomicilioFiscalReceptor As String,
                               RegimenFiscalReceptor As String, Optional ResidenciaFiscal As String = Nothing, Optional NumRegIdTrib As String = Nothing)

        cReceptor.Rfc = Rfc
        cReceptor.UsoCFDI = UsoCFDI
        cReceptor.Nombre = Nombre
        cReceptor.DomicilioFiscalReceptor = DomicilioFiscalReceptor
        ' When no residence is given, ResidenciaFiscalSpecified is left untouched.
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
    ''' COLABORA EN LOS IMPUESTO
    ''' </summary>
    ''' <param name="TrasladoBase"></param>
    ''' <param name="TrasladoTipoFactor"></param>
    ''' <param name="TrasladoImporte"></param>
    ''' <param name="TrasladoImpuestoc"></param>
    ''' <param name="TrasladoTasaOCuota"></param>
    ''' <param name="RetencionBase"></param>
    ''' <param name="RetencionTasaOCuota"></param>
    ''' <param name="RetencionTipoFactor"></param>
    ''' <param name="RetenidoImpuestoc"></param>

    Public Sub AgregarImpuestosConcepto(Optional TrasladoImpuestoc As String = Nothing, Optional TrasladoBase As String = Nothing, Optional TrasladoTasaOCuota As String = Nothing,
                                        Optional TrasladoTipoFactor As String = Nothing, Optional TrasladoImporte As String = Nothing, Optional RetenidoImpuestoc As String = Nothing, Optional RetencionBase As String = Nothing,
                                        Optional RetencionTasaOCuota As String = Nothing, Optional RetencionTipoFactor As String = Nothing, Optional RetencionImporte As String = Nothing)
        ' A transfer entry is added only when a base is given. ImporteSpecified and
        ' TasaOCuotaSpecified are always True, so both attributes are written even when empty.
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

            ' cImpuestosC collects the transfers from every call, across all concepts.
            If cTraslado.Count <> 0 Then cImpuestosC.Traslados = cTraslado.ToArray()

        End If

        ' A retention entry is added only when a base is given.
        If RetencionBase <> "" And RetencionBase <> Nothing Then
            cRetencion.Add(New ComprobanteConceptoImpuestosRetencion With {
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
    '''  Direceccion  Agregar el Impuesto concepto.
    ''' </summary>
    ''' <param name="TrasladoBase">Auto</param>
    ''' <param name="TrasladoImpuesto">Impuesto Iva = 002 </param>
    ''' <param name="TrasladoTipoFactor">Tipo Factor  Tasa </param>
    ''' <param name="TrasladoTasa">Tasa de impuesto Traslado = 0.16  </param>
    ''' <param name="TrasladoImporte">Importe  ValorUniario * Cantidad * Tasa </param>
    ''' <param name="RetenidoImpuesto">Impuesto  ISR = 001 </param>
    ''' <param name="RetenidoImporte">Tasa</param>
    Public Sub AgregarImpuesto(TrasladoBase As String, TrasladoImpuesto As String, TrasladoTipoFactor As String, Optional TrasladoTasa As String = Nothing, Optional TrasladoImporte As String = Nothing, Optional RetenidoImpuesto As String = Nothing, Optional RetenidoImporte As String = Nothing)
        ' Retentions are recorded before transfers. Both update the shared cImpuestos totals.
        AgregarRetenciones(RetenidoImpuesto, RetenidoImporte)
        AgregarTraslados(TrasladoBase, TrasladoImpuesto, TrasladoTipoFactor, TrasladoTasa, TrasladoImporte)
    End Sub
    ''' <summary>
    ''' Dirección Función para agregar los impuestos retenidos 
    ''' </summary>
    ''' <param name="RetenidoImpuesto">Impuesto   001= ISR</param>
    ''' <param name="RetenidoImporte"> Importe  ValorUnitario * Cantidad * Tasa</param>
    Private Sub AgregarRetenciones(Optional RetenidoImpuesto As String = Nothing, Optional RetenidoImporte As Decimal = Nothing)
        ' The string importe is converted to Decimal when passed in. Nothing becomes 0.
        If RetenidoImpuesto IsNot Nothing Then RetencionesI.Add(New ComprobanteImpuestosRetencion With {
                                                               .Impuesto = RetenidoImpuesto,
                                                               .Importe = RetenidoImporte
                                                               })

        With cImpuestos
            If RetenidoImpuesto IsNot Nothing Then
                .TotalImpuestosRetenidosSpecified = True

                If RetencionesI.Count > 0 Then .Retenciones = RetencionesI.ToArray
                If RetencionesI.Count > 0 Then
                    ' The total is recomputed from every retention added so far, not only this
                    ' one.
                    Dim sumaRetenciones As Decimal = Aggregate n In .Retenciones Into Sum(n.Importe)
                    ' For example, 100.5 plus 20 gives "120.50", with no thousands separator.
                    ' The decimal separator comes from the current culture.
                    .TotalImpuestosRetenidos = Format(sumaRetenciones, "####0.00")
                Else
                    .TotalImpuestosRetenidos = "0.00"
                End If
            End If
        End With
        Retenciones = RetencionesI.ToArray
    End Sub
    ''' <summary>
    ''' DIRECCION Traslados Función para agregar los impuestos trslados
    ''' </summary>
    ''' <param name="TrasladoBase"> Base Se calcula sobre el subtotal menos los descuentos </param>
    ''' <param name="TrasladoImpuesto">Impuesto 002 = Iva</param>
    ''' <param name="TrasladoTipoFactor">Tipo Factor Tasa</param>
    ''' <param name="TrasladoTasa">Tasa de impueto Iva 0.16</param>
    ''' <param name="TrasladoImporte">ImporteValorUnitario * Cantidad * Tasa</param>
    Private Sub AgregarTraslados(TrasladoBase As String, TrasladoImpuesto As String, TrasladoTipoFactor As String, Optional TrasladoTasa As String = Nothing, Optional TrasladoImporte As Decimal = Nothing)
        ' A transfer is listed when its importe is non-zero or a base is given, so a 0.00
        ' transfer with a base adds an entry. A non-null base also marks the total specified.
        If TrasladoImporte <> Nothing OrElse TrasladoBase IsNot Nothing Then TrasladosI.Add(New ComprobanteImpuestosTraslado With {
                                                       .Base = TrasladoBase,
                                                       .Impuesto = TrasladoImpuesto,
                                                       .TipoFactor = TrasladoTipoFactor,
                                                       .TasaOCuota = TrasladoTasa,
                                                       .Importe = TrasladoImporte
                                                       })
        With cImpuestos
            If TrasladoBase IsNot Nothing Then
                .TotalImpuestosTrasladadosSpecified = True

                If TrasladosI.Count > 0 Then .Traslados = TrasladosI.ToArray
                If TrasladosI.Count > 0 Then
                    ' For example, transfers of 16 and 8.5 give "24.50".
                    Dim sumaTraslados As Decimal = Aggregate n In .Traslados Into Sum(n.Importe)
                    .TotalImpuestosTrasladados = Format(sumaTraslados, "####0.00")
                Else
                    .TotalImpuestosTrasladados = "0.00"
                End If
            End If
        End With
        Traslados = TrasladosI.ToArray
    End Sub
    'Codigo de propiedad
    'Información Aduanera(3)
    ''' <summary>
    '''    Información Aduanera Numero de PedImento
    ''' </summary>
    ''' <param name="NumeroPedimento"></param>
    Public Sub AgregarInformacionAduanera(NumeroPedimento As String)
        InformacionAduanera.Add(New ComprobanteConceptoInformacionAduanera With {
   .NumeroPedimento = NumeroPedimento
   })
        cInformacionAduanera = InformacionAduanera.ToArray()
    End Sub
    'Cuenta Predial
    Public Sub AgregaroCuentaPredial(Numero As String)
        CuentaPredial.Add(New ComprobanteConceptoCuentaPredial With {
  .Numero = Numero
  })
        cCuentaPredial = CuentaPredial.ToArray
    End Sub
    Public Sub AgregarInformacionAduaneraP(NumeroPedimento As String)
        InformacionAduanerap.Add(New ComprobanteConceptoParteInformacionAduanera With {
   .NumeroPedimento = NumeroPedimento
   })
        cInformacionAduanerap = InformacionAduanerap.ToArray
    End Sub

    '******************
    ''' <summary>
    ''' Agrega generalmente partidas sobre el nodo de CONCEPTO
    ''' </summary>
    ''' <param name="ClaveProdServ">Clave se utlizara la clave del catalago del SAT</param>
    ''' <param name="Cantidad">Catidad para la partidas </param>
    ''' <param name="Unidad">unidad para la medicion  Ejemplo PZ</param>
    ''' <param name="Descripcion">Descripcion del concepto</param>
    ''' <param name="ValorUnitario">Precio o valor unitario </param>
    ''' <param name="ValorUnitarioSpecified">Bolean verificando si el nodo es opcional  </param>
    ''' <param name="Importe">Importe cantidad * valor unitario, </param>
    ''' <param name="ImporteSpecified">Bolean verificando si el nodo es opcional o no </param>
    ''' <param name="NoIdentificacion">Número de identificación  numero del concepto  ejemplo(ProdutoId,IdentifiacionId)</param>

    Public Sub AgregarParte(ClaveProdServ As String, Cantidad As String, Descripcion As String, Optional NoIdentificacion As String = Nothing, Optional Unidad As String = Nothing, Optional ValorUnitario As String = Nothing,
                            Optional ValorUnitarioSpecified As Boolean = False, Optional Importe As String = Nothing, Optional ImporteSpecified As Boolean = False)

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
             .InformacionAduanera = InformacionAduanerap.ToArray
             })
        cParte = Parte.ToArray
        InformacionAduanerap.Clear()
    End Sub
    ''' <summary>
    '''  Crear Factura XML este metodo nos servira  para crear el XML 
    ''' </summary>
    ''' <param name="ZaltafenUser"></param>
    ''' <param name="ZaltafenPass"></param>
    ''' <param name="KeyFile"></param>
    ''' <param name="Pass"></param>
    ''' <param name="CerFile"></param>
    ''' <param name="Errores"></param>
    ''' <param name="Ruta"></param>
    ''' <param name="nameXML"></param>
    ''' <param name="RutaCadena"></param>
    ''' <param name="ErrorE"></param>

    Public Function CrearFacturaXML(ZaltafenUser As String, ZaltafenPass As String, KeyFile As String, Pass As String, CerFile As String,
                                   ByRef Errores As String, Optional ByVal Ruta As String = Nothing,
                                   Optional ByVal nameXML As String = Nothing, Optional ByVal RutaCadena As String = "",
                                   Optional ByRef ErrorE As Exception = Nothing) As Boolean
        ' PROPIEDADES NODO COMPROBANTE
        Dim XML = CrearXML()
        Select Case cEmisor.Rfc
            ' These issuer RFCs skip the online RFC check and go straight to building the
            ' file.
            Case "XIQB891116QE4", "MISC491214B86", "EKU9003173C9", "IVD920810GU2", "IIA040805DZ4"
            Case Else
                'Valida RFC
                Dim param = New CFDI4_VB.VerificarRFC.[get]()
                param.reseller_username = ZaltafenUser
                param.reseller_password = ZaltafenPass
                param.taxpayer_id = cEmisor.Rfc

                Try
                    System.Net.ServicePointManager.Expect100Continue = True
                    ' 3072 is the SecurityProtocolType value for TLS 1.2, which has no named
                    ' member in .NET 4.0.
                    System.Net.ServicePointManager.SecurityProtocol = 3072

                    Dim res = New VerificarRFC.getResponse()
                    res = (New CFDI4_VB.VerificarRFC.RegistrationSOAP().[get](param))

                    ' Success means no message and exactly one matching user. Zero or several
                    ' users count as an incorrect RFC.
                    If res.getResult.message = Nothing Then
                        If res.getResult.users.Length <> 1 Then
                            Errores = "RFC incorrecto"
                            Return False
                        End If
                    Else
                        If res.getResult.message = "Authentication Failed" Then
                            Errores = "Authentication Failed"
                            Return False
                        Else
                            Errores = "RFC incorrecto"
                            Return False
                        End If
                    End If
                Catch ex As Exception
                    ' On any exception during the check, the method returns False with the
                    ' exception in ErrorE.
                    ErrorE = ex
                    Return False
                End Try

        End Select

        Try

            'DEFINICION DE RUTA DE ACUERDO AL RFC DE FACTURACION Y MES-AÑO DE FACTURACION
            Dim Usuario As String = Environment.UserName
            Dim nameProyecto As String = "CFDI"
            ' The default folder is Documents\<issuer RFC>\ of the current Windows user.
            Dim rutaDocumentos As String = "C:\Users\" & Usuario & "\Documents"
            Dim RutaCFDI As String = rutaDocumentos & "\" & cEmisor.Rfc & "\"
            'Comprobating rutas
            If Ruta <> "" Then
                ' The folder must end with a backslash, because GetCadenaOriginal appends its
                ' file name by plain concatenation.
                If Ruta.Trim.EndsWith("\") Then
                    ' Nueva ruta 
                    RutaCFDI = Ruta
                Else
                    RutaCFDI = Ruta & "\"
                End If
            End If
            ' For example, "factura.xml" becomes "FACTURA". The name is uppercased first, so
            ' ".xml" in any case is removed.
            If nameXML <> "" Then nameProyecto = nameXML.ToUpper.Replace(".XML", "")
            My.Computer.FileSystem.CreateDirectory(RutaCFDI)
            Dim rutaFinalXML As String = Path.Combine(RutaCFDI, nameProyecto & ".xml")
            ' An existing file of the same name is deleted rather than appended to.
            If System.IO.File.Exists(rutaFinalXML) Then System.IO.File.Delete(rutaFinalXML)

            'Crando archivo xml
            Dim writer2 As XmlTextWriter
            writer2 = New XmlTextWriter(rutaFinalXML, System.Text.Encoding.UTF8)
            Dim nameSpace2 As New XmlSerializerNamespaces()
            nameSpace2.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
            nameSpace2.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            Dim serWriter2 As XmlSerializer
            serWriter2 = New XmlSerializer(GetType(Comprobante))
            Try
                serWriter2.Serialize(writer2, XML, nameSpace2)
            Finally
                writer2.Close()
            End Try

            'Cargar el archivo XML en un Documento Temporal
            Dim XMLstring = XDocument.Load(rutaFinalXML)

            'obteniendo la ruta de la cadena original
            Dim PathApp = AppDomain.CurrentDomain.BaseDirectory
            'Asignar la cadena original 
            If RutaCadena <> "" Then
                ' RutaCadena is a folder. The fixed file name cadenaoriginal_4_0.xslt is
                ' always added to it.
                RutaCadena = Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            End If
            ' Without a folder, the XSLT is read from the XSLT subfolder under the application
            ' base directory.
            If RutaCadena = "" Then RutaCadena = Path.Combine(PathApp, "XSLT\cadenaoriginal_4_0.xslt")

            'Completando informacion del XMLDOCUMENT(noCertificado y Certificado)
            AgregaCertificado(CerFile, XMLstring)
            AgregaNoCertificado(CerFile, XMLstring)

            'Obtener Cadena original 
            Dim Cadena As String = GetCadenaOriginal(XMLstring, RutaCadena, RutaCFDI, nameProyecto)
            'Sellando xml
            SellarXML(KeyFile, Pass, CerFile, XMLstring, Cadena)
            'Suprimiendo nodos vacios.
            Dim xDoc2 As XDocument = XDocument.Parse(XMLstring.ToString())
            ' Drops elements that have no child elements, no attributes and no text. This runs
            ' after signing, on a reparsed copy, so the chain and Sello come from the document
            ' before this removal.
            xDoc2.Descendants().Where(Function(d) d.Descendants().Count().Equals(0) And d.Attributes().Count().Equals(0) And d.Value.Equals("")).Select(Function(d) d).Remove()

            'Guardando el  xml.
            xDoc2.Save(rutaFinalXML)
            Return True
        Catch ex As Exception
            ErrorE = ex
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Remove allempty nodes
    ''' by replacing them with their children, or if 
    ''' they have no children, a blank value.
    ''' </summary>
    ''' <param name="el"></param>
    ''' <param name="includeChilNodes"></param>

    Private Function RemoveAllemptys(ByVal el As XElement, Optional ByVal includeChilNodes As Boolean = False) As XElement
        'process attributes
        Dim att As XAttribute = el.LastAttribute
        While att IsNot Nothing
            Dim prevAtt As XAttribute = att.PreviousAttribute
            ' Attributes are walked from last to first, and the previous one is read before
            ' removal. Removing the current attribute therefore does not break the walk.
            If att.Value = "" Then
                ' An empty Sello is kept. Every other empty attribute is removed, so it never
                ' reaches the XSLT.
                If att.Name <> "Sello" Then att.Remove()
            End If
            att = prevAtt
        End While

        'nodes 
        If includeChilNodes Then
            For Each ele As XElement In el.Descendants()
                ' The recursive call uses the default False, because Descendants already
                ' covers every level. Passing True would process deeper nodes more than once.
                RemoveAllemptys(ele)
            Next
        End If
        Return el
    End Function

    Public Enum VersionCFDI
        CFDIv4_0
    End Enum
    'xml, xsd
    ''' <summary>
    ''' </summary>
    ''' <param name="xml"></param>
    ''' <param name="Version"></param>
    ''' <param name="Errores"></param>
    ''' <param name="xsdNameSpace"></param>
    Public Function ValidarXML(xml As XDocument, Version As VersionCFDI, ByRef Errores As String, Optional xsdNameSpace As String = "") As Boolean
        Dim ok As Boolean = True
        Dim XSDsettings As XmlReaderSettings = New XmlReaderSettings()
        ' The namespace defaults to the CFDI 4.0 namespace when none is given.
        If String.IsNullOrEmpty(xsdNameSpace) Then xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        Dim pathApp = AppDomain.CurrentDomain.BaseDirectory

        Dim txtxsd() As String = CStr(Schemma("CFDv40")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)

        For i As Integer = 0 To txtxsd.Length - 2 Step 2
            XSDsettings.Schemas.Add(txtxsd(i), txtxsd(i + 1))
        Next
        XSDsettings.ValidationType = ValidationType.Schema
        XSDsettings.ValidationFlags = XmlSchemaValidationFlags.ReportValidationWarnings
        AddHandler XSDsettings.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        TotErrores.Clear()
        Dim fileXML As String = Path.GetTempFileName()
        xml.Save(fileXML)
        ' Reading to the end drives the validation. Each problem is reported through
        ' settings_ValidationEventHandler, not as an exception.
        Using XMLreader As XmlReader = XmlReader.Create(fileXML, XSDsettings)
            While XMLreader.Read
            End While
        End Using
        File.Delete(fileXML)
        ' TotErrores is cleared at the start of each validation, so only this document's
        ' messages count.
        If (TotErrores.ToString <> "") Then
            ok = False
            Errores = TotErrores.ToString
        End If

        Return ok
    End Function
    'Validar XML Iniciando builder de Validaciones
    Private TotErrores As New StringBuilder()

    Private Sub settings_ValidationEventHandler(ByVal sender As Object, ByVal e As ValidationEventArgs)
        TotErrores.Append(e.Message & vbCrLf)
    End Sub
    Public Function GetCadenaOriginal(XMLstring As XDocument, fileXSLT As String, ruta As String, nameXML As String) As String
        Dim cadena As String = ""

        Dim documentoXml As XElement = XMLstring.Root
        ' 1️⃣ Eliminando todos los atributos vacíos
        RemoveAllemptys(documentoXml, True)

        'Convertir a XML
        Dim fileXML As String = Path.GetTempFileName()
        Dim FileXSLTcadena As String = Path.GetTempFileName()

        documentoXml.Save(fileXML)
        'El archivo fileXSLT se toma desde la carpeta donde fue instalada la aplicación

        Dim xslt As XslCompiledTransform = New System.Xml.Xsl.XslCompiledTransform()
        ' Any failure to load or run the XSLT propagates to CrearFacturaXML, which returns
        ' False with ErrorE set.
        xslt.Load(fileXSLT)
        xslt.Transform(fileXML, FileXSLTcadena)
        xslt = Nothing
        ' 2️⃣ Leemos la cadena original del archivo.
        Dim sr As StreamReader = New StreamReader(FileXSLTcadena)
        cadena = sr.ReadToEnd()
        sr.Close()
        'Se guarda, ya que se usa en la regeneración del PDF
        If ruta <> "" Then
            ' The chain is saved as cadenaPrueba_<name>.txt in ruta, because it is needed
            ' again to regenerate the PDF. The temp files are deleted on both paths.
            File.WriteAllText(ruta & "cadenaPrueba_" & nameXML & ".txt", cadena)
            File.Delete(FileXSLTcadena)
            File.Delete(fileXML)
            fileXSLT = Nothing
            FileXSLTcadena = Nothing
            fileXML = Nothing
            xslt = Nothing
            sr.Dispose()
        Else
            File.Delete(FileXSLTcadena)
            File.Delete(fileXML)
        End If
        Return cadena
    End Function
    Private Sub SellarXML(KeyFile As String, Pass As String, CerFile As String, ByRef XMLstring As XDocument, Cadena As String)

        'Realizando el sellado
        Dim PrivateKeyBytes() As Byte = File.ReadAllBytes(KeyFile)
        ' DecryptKey expects the password-protected private key bytes. A wrong password or a
        ' different key format throws here.
        Dim keyParameter As AsymmetricKeyParameter = PrivateKeyFactory.DecryptKey(Pass.ToCharArray(), PrivateKeyBytes)
        ' The cast throws if the key is not RSA.
        Dim rsaKey As RsaKeyParameters = CType(keyParameter, RsaKeyParameters)

        'Sign the current SignerInputAsString
        Dim signer As ISigner = SignerUtilities.GetSigner("SHA-256withRSA")
        signer.Init(True, rsaKey)
        ' The signature is SHA-256 with RSA over the UTF-8 bytes of the chain. A single
        ' changed character in the chain gives a different Sello.
        Dim messageBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(Cadena)
        signer.BlockUpdate(messageBytes, 0, messageBytes.Length)
        Dim signatureBytes As Byte() = signer.GenerateSignature()

        'Convert resulting bytes to Base-64 ("ready for inclusion in XML")  
        'Viene a ser el sello.
        Dim sello As String = Convert.ToBase64String(signatureBytes)

        XMLstring.Root.SetAttributeValue("Sello", sello)

        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing
    End Sub
    Public Sub AgregaCertificado(CerFile As String, ByRef XMLstring As XDocument)
        'Certificadobase64 Usando framework 4 donde el acceso al certificado es más moderno
        '¡Importante!
        'Se debe de cargar el certificado en el almacen de tarjeta 
        'le asignamos el archivo donde se encuentra (el archivo .cer)
        'Especificando los parámetros del almacen donde estara el certificado.
        Dim paramsCSP As New CspParameters
        paramsCSP.KeyContainerName = CerFile

        Dim rsa As RSACryptoServiceProvider
        rsa = New RSACryptoServiceProvider(paramsCSP)
        rsa.PersistKeyInCsp = False
        rsa.Clear()

        'Obtenim el certificado en si.
        Dim Cert As X509Certificates.X509Certificate
        Cert = X509Certificates.X509Certificate.CreateFromCertFile(CerFile)

        'Desplegamos la información del certificado
        Dim certificado As String = Cert.ToString(True)

        Diagnostics.Debug.WriteLine(certificado)
        'Convertimos el certificado a BASE64
        Dim datosCert() As Byte
        ' The raw DER bytes of the certificate become the Base64 Certificado attribute.
        datosCert = Cert.GetRawCertData()
        Dim certificadocift As String = Convert.ToBase64String(datosCert)

        'Certificado 
        XMLstring.Root.SetAttributeValue("Certificado", certificadocift)
    End Sub

    Public Sub AgregaNoCertificado(CerFile As String, ByRef XMLstring As XDocument)
        ' GetSerialNumberString gives the serial as hex text, two characters per byte, so the
        ' loop below needs 40 characters for a 20-character number.
        Dim C = X509Certificates.X509Certificate.CreateFromCertFile(CerFile)
        Dim serial As String = C.GetSerialNumberString()

        Dim Cer As New X509Certificates.X509Certificate2(CerFile)
        Dim certificado As String = Cer.ToString(True)

        'Numero de certificado
        Dim noCertificado As String = ""
        ' Takes the characters at indexes 1, 3, 5 … 39 of the serial string, because d also
        ' steps inside the loop, giving 20 characters. For example, a serial starting
        ' "3330303031" yields "30001". A serial shorter than 40 characters makes Substring
        ' throw.
        For d = 1 To 40
            Dim digito As String = serial.Substring(d, 1)
            noCertificado += digito

            ' The attribute is rewritten on every pass. Only the last value, with all 20
            ' characters, remains.
            XMLstring.Root.SetAttributeValue("NoCertificado", noCertificado)
            d = d + 1
        Next
    End Sub
#End Region
End Class
