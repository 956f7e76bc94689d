' Builds a CFDI 4.0 document of type "N" carrying a nomina 1.2 complement, then writes it to disk,
' adds the certificate and signs it. Callers fill per-instance state through the public
' Comprobante and Agregar* methods for the invoice part, and through Nomina and the Agrega*
' methods for the nomina part. Each list-backed add also refreshes the array field that the
' serializable objects read. CrearFacturaXML assembles the tree through CrearXML, which builds the
' nomina through CreateXML and embeds it as a raw element through AgregarComplemento. The
' serialized XML is reloaded, given Certificado and NoCertificado, reduced to the original string
' by an XSLT, sealed with SHA-256 RSA into Sello and saved again; ValidarXML separately checks a
' document against the schemas listed in Schemma.
Imports System
Imports System.Xml
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Security
Imports System.IO
Imports System.Text
Imports System.Net
Imports CFDI4_VB.CFD_Nx
Imports System.Runtime.InteropServices
Imports System.Xml.Linq
Imports System.Linq
Imports System.Delegate
Imports System.Xml.Serialization
Imports System.Xml.Xsl
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Xml.Schema
Imports CFDI4_VB.Comprobante
Imports System.Collections.Generic

''' <summary>
''' Holds all the state for one document. The public setters only store values in fields; nothing is
''' serialized until CrearFacturaXML runs.
''' </summary>
Public Class [CFD_Nx]
#Region "Enums"
    Enum VersionCFD
        CFDv1_2
    End Enum

    Enum VersionCFDI
        CFDIv4_0
    End Enum
#End Region

#Region "Variables"
    ''' <summary>
    ''' Root object. Comprobante writes its attributes, and CrearXML completes this same instance
    ''' with emitter, receiver, concepts and complement on every build.
    ''' </summary>
    Private cComprobante As New Comprobante            '<Comprobante/>
    Private cInformacionGlobal As New ComprobanteInformacionGlobal
    ''' <summary>
    ''' Groups built by AgregarCFDIRelacionados; the array next to it is the latest snapshot of
    ''' UUIDs not yet grouped.
    ''' </summary>
    Private cCFDIRelacionados() As ComprobanteCfdiRelacionados            '<Comprobante/CfdiRelacionados/>
    Private cCFDIRelacionado() As ComprobanteCfdiRelacionadosCfdiRelacionado
    Private cEmisorC As New ComprobanteEmisor    '<Comprobante/emisor/>
    Private cReceptorC As New comprobanteReceptor    '<Comprobante/receptor/>
    Private cConceptos() As ComprobanteConcepto  '<Comprobante/conceptos/>
    Private total As Decimal = 0
    Private Total1 As Decimal = 0
    Private cSchemma As String
    Private cComplemento As New ComprobanteComplemento
#End Region

#Region "Listas Generales"
    Dim check As Boolean
    ''' <summary>
    ''' Backing lists for the array fields. Only Cfdis is ever cleared, by AgregarCFDIRelacionados,
    ''' so a second document built on the same instance repeats every earlier concept and group.
    ''' </summary>
    Dim Cfdis As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado)
    Dim CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados)
    Dim Conceptos As New List(Of ComprobanteConcepto)

#End Region

#Region "SubEstructura"
    ''' <summary>
    ''' Nomina sub-objects. Scalars are created up front, while array fields stay Nothing until
    ''' their Agrega* method runs; CreateXML relies on those Nothing arrays to leave sections out.
    ''' </summary>
    Private cNomina As New Nomina
    Private cEmisor As New NominaEmisor
    Private cEmisorEntidad As New NominaEmisorEntidadSNCF
    Private cReceptor As New NominaReceptor
    Private cReceptorSubContratacion() As NominaReceptorSubContratacion
    Private cReceptorSindicalizado As NominaReceptorSindicalizado
    Private cPercepciones As New NominaPercepciones
    Private cPercepcion() As NominaPercepcionesPercepcion
    Private cPercepcionesPercepcionAccionesOTitulos As New NominaPercepcionesPercepcionAccionesOTitulos
    Private cPercepcionesPercepcionHorasExtra() As NominaPercepcionesPercepcionHorasExtra
    Private cPercepcionesJubilacionPencionRetiro As New NominaPercepcionesJubilacionPensionRetiro
    Private cPercepcionesSeparacionIndemnizacion As New NominaPercepcionesSeparacionIndemnizacion
    Private cDeducciones As New NominaDeducciones
    Private cDeduccion() As NominaDeduccionesDeduccion
    Private cOtrosPagos() As NominaOtroPago
    Private cOtrosPagosOtroPago As New NominaOtroPagoSubsidioAlEmpleo
    Private cOtrosPagosOtroPagoSubsidioAlEmpleo As New NominaOtroPagoSubsidioAlEmpleo
    Private cOtroPagoCompensacionSaldosAFavor As New NominaOtroPagoCompensacionSaldosAFavor
    Private cIncapacidad() As NominaIncapacidad

    ''' <summary>
    ''' Same list-then-array pattern as the invoice lists: never cleared, appended in call order,
    ''' copied into the matching array field after each add.
    ''' </summary>
    Dim SubContratacion As New List(Of NominaReceptorSubContratacion)
    Dim Percepcion As New List(Of NominaPercepcionesPercepcion)
    Dim Deduccion As New List(Of NominaDeduccionesDeduccion)
    Dim OtrosPagos As New List(Of NominaOtroPago)
    Dim Incapacidad As New List(Of NominaIncapacidad)
#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Built fresh on each read. The CFDv40 entry is a space-separated sequence of namespace and
    ''' schema-location pairs. Comprobante puts it into SchemaLocalization, and ValidarXML splits it
    ''' into the schemas it loads.
    ''' </summary>
    ReadOnly Property Schemma As Hashtable
        Get
            Dim Hash As Hashtable = New Hashtable
            Hash.Add("CFDv40", "http://www.sat.gob.mx/cfd/4 http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd http://www.sat.gob.mx/nomina12 http://www.sat.gob.mx/sitio_internet/cfd/nomina/nomina12.xsd")
            Return Hash
        End Get
    End Property

#End Region
#Region "Funciones"
    ''' <summary>
    ''' Links the separately filled parts into cComprobante and returns that same instance, so its
    ''' result reflects every setter call made so far.
    ''' </summary>
    Private Function CrearXML() As Comprobante
        With cComprobante
            If cCFDIRelacionado IsNot Nothing Then .CfdiRelacionados = cCFDIRelacionados
            .Emisor = cEmisorC
            .Receptor = cReceptorC
            ' Stays Nothing when AgregarConcepto was never called.
            .Conceptos = cConceptos
            ' Rebuilds the nomina element from the current field values on every call, replacing
            ' the previous complement content.
            .Complemento = AgregarComplemento()
        End With

        Return cComprobante
    End Function

    ''' <summary>
    ''' Amounts arrive as strings and are assigned unchanged. Each optional with a *Specified flag
    ''' sets the flag only when a value is passed, so a Nothing argument drops that attribute from
    ''' the output.
    ''' </summary>
    Public Sub Comprobante(ByVal Fecha As DateTime, ByVal SubTotal As String, ByVal Total As String, LugarDeExpedicion As String, Optional ByVal Serie As String = Nothing, Optional ByVal Folio As String = Nothing, Optional ByVal FormaPago As String = Nothing, Optional ByVal CondicionesDePago As String = Nothing, Optional ByVal Descuento As String = Nothing, Optional ByVal TipoCambio As String = Nothing, Optional ByVal MetodoPago As String = Nothing, Optional ByVal Confirmacion As String = Nothing)

        With cComprobante
            .Version = "4.0"
            .SchemaLocalization = Schemma.Item("CFDv40")
            .LugarExpedicion = LugarDeExpedicion
            .Serie = Serie
            .Folio = Folio
            .Fecha = Fecha
            ' Sello, NoCertificado and Certificado start empty. They are filled on the serialized
            ' copy by AgregaCertificado, AgregaNoCertificado and SellarXML, not on this object.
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
            ' Currency, document type and Exportacion are fixed here; no parameter of this method
            ' changes them.
            .Moneda = "MXN"
            .Total = Total
            .TipoDeComprobante = "N"
            .Exportacion = "01"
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
    ''' Call once per UUID before AgregarCFDIRelacionados, which takes every UUID added since the
    ''' last group as one group.
    ''' </summary>
    Public Sub AgregarCFDIRelacionado(Optional ByVal UUID As String = Nothing)

        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado _
                  With {.UUID = UUID})

        ' The UUID list is cleared by AgregarCFDIRelacionados, so the array holds the UUIDs added
        ' since the previous group, in call order.
        cCFDIRelacionado = Cfdis.ToArray

    End Sub

    ''' <summary>
    ''' Example: two AgregarCFDIRelacionado calls followed by AgregarCFDIRelacionados("X") give one
    ''' group with TipoRelacion X holding both UUIDs. A third UUID added afterwards starts the next
    ''' group.
    ''' </summary>
    Public Sub AgregarCFDIRelacionados(TipoRelacion As String)

        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados _
                                 With {.TipoRelacion = TipoRelacion,
                                            .CfdiRelacionado = Cfdis.ToArray()})
        ' Clearing happens after the ToArray copy, so the group keeps its UUIDs while the next
        ' group starts empty.
        Cfdis.Clear()
        cCFDIRelacionados = CFDIRelacionados.ToArray()

    End Sub

    ''' <summary>
    ''' Overwrites the single emitter. Its Rfc also decides in CrearFacturaXML whether the remote
    ''' RFC lookup runs.
    ''' </summary>
    Public Sub AgregarEmisor(ByVal Rfc As String, ByVal RegimenFiscal As String, ByVal Nombre As String)

        cEmisorC.Rfc = Rfc
        cEmisorC.Nombre = Nombre
        cEmisorC.RegimenFiscal = RegimenFiscal

    End Sub

    ''' <summary>
    ''' Overwrites the single receiver; a later call replaces every value, and omitted optionals go
    ''' back to Nothing.
    ''' </summary>
    Public Sub AgregarReceptor(ByVal Rfc As String, ByVal UsoCFDI As String, ByVal Nombre As String,
                               ByVal DomicilioFiscalReceptor As String, ByVal RegimenFiscalReceptor As String,
                               Optional ByVal ResidenciaFiscal As String = Nothing, Optional ByVal NumRegIdTrib As String = Nothing)

        cReceptorC.Rfc = Rfc
        cReceptorC.UsoCFDI = UsoCFDI
        cReceptorC.Nombre = Nombre
        cReceptorC.DomicilioFiscalReceptor = DomicilioFiscalReceptor

        If ResidenciaFiscal Is Nothing Then
            cReceptorC.ResidenciaFiscal = False
        Else
            cReceptorC.ResidenciaFiscal = ResidenciaFiscal
            cReceptorC.ResidenciaFiscalSpecified = True

        End If

        cReceptorC.NumRegIdTrib = NumRegIdTrib
        cReceptorC.RegimenFiscalReceptor = RegimenFiscalReceptor

    End Sub

    ''' <summary>
    ''' Each call appends one concept in call order, and the array is refreshed so CrearXML sees all
    ''' concepts added so far.
    ''' </summary>
    Public Sub AgregarConcepto(ByVal ClaveProdServ As String, ByVal Cantidad As String, ByVal ClaveUnidad As String, ByVal Descripcion As String, ByVal ValorUnitario As String, ByVal Importe As String, ByVal ObjetoImp As String, Optional ByVal Descuento As String = Nothing, Optional ByVal Unidad As String = Nothing, Optional ByVal NoIdentificacion As String = Nothing)

        Conceptos.Add(New ComprobanteConcepto _
                          With {.ClaveProdServ = ClaveProdServ,
                          .Cantidad = Cantidad,
                          .ClaveUnidad = ClaveUnidad,
                          .Descripcion = Descripcion,
                          .ValorUnitario = ValorUnitario,
                          .Importe = Importe,
                          .ObjetoImp = ObjetoImp,
                          .Descuento = Descuento,
                          .Unidad = Unidad,
                          .NoIdentificacion = NoIdentificacion})

        cConceptos = Conceptos.ToArray

    End Sub

    Public Sub AgregarImpuestosConcepto(Optional ByVal TrasladoImpuestoc As String = Nothing, Optional ByVal TrasladoBase As String = Nothing,
                                     Optional ByVal TrasladoTasaOCuota As String = Nothing, Optional ByVal TrasladoTipoFactor As String = Nothing,
                                     Optional ByVal TrasladoImporte As String = Nothing, Optional ByVal RetenidoImpuestoc As String = Nothing,
                                     Optional ByVal RetencionBase As String = Nothing, Optional ByVal RetencionTasaOCuota As String = Nothing,
                                     Optional ByVal RetencionTipoFactor As String = Nothing, Optional ByVal RetencionImporte As String = Nothing)

    End Sub

    ''' <summary>
    ''' Turns the nomina object into an XmlElement so that it can sit in the complement's Any array.
    ''' The path goes through a temporary file: serialize, reload, delete.
    ''' </summary>
    Private Function AgregarComplemento() As ComprobanteComplemento

        Dim _Nomina = CreateXML()

        Dim File As String = My.Computer.FileSystem.GetTempFileName()   '<< temporal File full path
        Dim Xmlwriter As New Xml.XmlTextWriter(File, System.Text.Encoding.UTF8)
        Dim Names As New System.Xml.Serialization.XmlSerializerNamespaces
        Names.Add("nomina12", "http://www.sat.gob.mx/nomina12")
        Dim serializer As New XmlSerializer(GetType(Nomina))
        Try
            ' Declaring the nomina12 prefix here makes the element come out as nomina12:Nomina.
            serializer.Serialize(Xmlwriter, _Nomina, Names)
        Finally
            ' The writer must be closed before Load, so that the file is complete and no longer
            ' held open.
            Xmlwriter.Close()
        End Try

        Dim XMLCDoc As New XmlDocument
        XMLCDoc.Load(File)
        IO.File.Delete(File)

        Dim Cnode = XMLCDoc.DocumentElement()
        ' Removing the declaration leaves the element in its namespace. CrearFacturaXML declares
        ' the same prefix on the cfdi root, so the complement does not repeat it.
        XMLCDoc.DocumentElement().RemoveAttribute("xmlns:nomina12")

        ' The complement holds exactly this one element; content from an earlier build is
        ' replaced.
        cComplemento.Any = {Cnode}.ToArray()

        Return cComplemento

    End Function

#End Region

#Region "Funciones de NÓMINA"

    ''' <summary>
    ''' Links the nomina sub-objects into cNomina and decides which optional sections appear, based
    ''' on whether their arrays or key fields were set.
    ''' </summary>
    Private Function CreateXML() As Nomina

        With cNomina

            'Comprobante/complemento/nomina
            If cEmisor.Curp IsNot Nothing And cEmisor.RegistroPatronal Is Nothing And cEmisor.RfcPatronOrigen Is Nothing Then
                .Emisor = cEmisor
            ElseIf cEmisor.Curp IsNot Nothing Then
                .Emisor = cEmisor
            ElseIf cEmisor.RegistroPatronal IsNot Nothing Then
                .Emisor = cEmisor
            ElseIf cEmisor.RfcPatronOrigen IsNot Nothing Then
                .Emisor = cEmisor
            End If

            With .Emisor
                ' EntidadSNCF is added only when OrigenRecurso was given through
                ' AgregaEmisorEntidadSNCF.
                If cEmisorEntidad.OrigenRecurso <> Nothing Then .EntidadSNCF = cEmisorEntidad
            End With

            .Receptor = cReceptor
            With .Receptor
                .SubContratacion = cReceptorSubContratacion
            End With

            'comprobante/complemento/nomina/percepciones
            .Percepciones = cPercepciones
            With .Percepciones
                .Percepcion = cPercepcion
                ' Each sub-element depends on one key field: TotalPagado for separation,
                ' IngresoAcumulable for retirement. Without that field, the other values set for
                ' the sub-element are not attached.
                If cPercepcionesSeparacionIndemnizacion.TotalPagado <> Nothing Then .SeparacionIndemnizacion = cPercepcionesSeparacionIndemnizacion
                If cPercepcionesJubilacionPencionRetiro.IngresoAcumulable <> Nothing Then .JubilacionPensionRetiro = cPercepcionesJubilacionPencionRetiro
            End With
            ' Without any percepcion the section is left out, like Deducciones below.
            If cPercepcion Is Nothing Then .Percepciones = Nothing

            'comprobante/complemento/nomina/deducciones
            If cDeduccion IsNot Nothing Then
                ' The totals from AgregaDeducciones appear only when at least one deduction was
                ' added.
                .Deducciones = cDeducciones
                With .Deducciones
                    .Deduccion = cDeduccion
                End With
            End If

            'comprobante/complemento/nomina/otrospagos
            .OtrosPagos = cOtrosPagos
            ' cOtrosPagos and cIncapacidad stay Nothing until their Agrega* methods run, so those
            ' sections are then left out of the output.
            With .OtrosPagos
            End With

            'comprobante/complemento/nomina/incapacidades
            .Incapacidades = cIncapacidad
            With .Incapacidades
            End With

        End With

        Return cNomina

    End Function

    ''' <summary>
    ''' Sets the nomina header. Dates are passed as strings and assigned unchanged; optional totals
    ''' stay Nothing when not given.
    ''' </summary>
    Public Sub Nomina(TipoNomina As String, FechaPago As String, FechaInicialPago As String, _
                      FechaFinalPago As String, NumDiasPagados As Decimal, Optional TotalOtrosPagos As String = Nothing, Optional TotalPercepciones As String = Nothing,
                      Optional TotalDeducciones As String = Nothing)

        With cNomina
            .Version = "1.2"
            .TipoNomina = TipoNomina
            .FechaPago = FechaPago
            .FechaInicialPago = FechaInicialPago
            .FechaFinalPago = FechaFinalPago
            .NumDiasPagados = NumDiasPagados
            .TotalPercepciones = TotalPercepciones
            .TotalDeducciones = TotalDeducciones
            .TotalOtrosPagos = TotalOtrosPagos
        End With

    End Sub

    ''' <summary>
    ''' Each call replaces all three values, so an omitted argument resets an earlier value to
    ''' Nothing. CreateXML attaches the emitter only if one of them is set.
    ''' </summary>
    Public Sub AgregaEmisor(Optional Curp As String = Nothing, Optional RegistroPatronal As String = Nothing,
                            Optional RfcPatronOrigen As String = Nothing)
        With cEmisor
            .Curp = Curp
            .RegistroPatronal = RegistroPatronal
            .RfcPatronOrigen = RfcPatronOrigen
            '        <-- Comprobante/complemento/nomina/emisor
        End With

    End Sub

    ''' <summary>
    ''' OrigenRecurso is the key field: CreateXML attaches this entity only when it is set.
    ''' </summary>
    Public Sub AgregaEmisorEntidadSNCF(Optional ByVal OrigenRecurso As String = Nothing,
            Optional ByVal MontoRecursoPropio As String = Nothing)
        With cEmisorEntidad
            .OrigenRecurso = OrigenRecurso
            .MontoRecursoPropio = MontoRecursoPropio
        End With

    End Sub

    ''' <summary>
    ''' Overwrites the single nomina receiver. Subcontracting entries are kept separately and
    ''' attached in CreateXML.
    ''' </summary>
    Public Sub AgregaReceptor(Curp As String, TipoContrato As String, TipoRegimen As String,
                              NumEmpleado As String, PeriodicidadPago As String,
                              ClaveEntFed As String, Optional NumSeguridadSocial As String = Nothing, Optional FechaInicioRealLaboral As String = Nothing,
                              Optional Antigüedad As String = Nothing, Optional TipoJornada As String = Nothing, Optional Departamento As String = Nothing,
                              Optional Puesto As String = Nothing, Optional RiesgoPuesto As String = Nothing, Optional Banco As String = Nothing,
                              Optional CuentaBancaria As String = Nothing, Optional SalarioBaseCatApor As String = Nothing, Optional SalarioDiarioIntegrado As String = Nothing,
                              Optional Sindicalizado As NominaReceptorSindicalizado = NominaReceptorSindicalizado.No)
        With cReceptor
            .Curp = Curp
            .NumSeguridadSocial = NumSeguridadSocial
            .FechaInicioRelLaboral = FechaInicioRealLaboral
            .Antigüedad = Antigüedad
            .TipoContrato = TipoContrato
            .Sindicalizado = Sindicalizado
            ' Always flagged, so Sindicalizado is written even at its default No.
            .SindicalizadoSpecified = True
            .TipoJornada = TipoJornada
            .TipoRegimen = TipoRegimen
            .NumEmpleado = NumEmpleado
            .Departamento = Departamento
            .Puesto = Puesto
            .RiesgoPuesto = RiesgoPuesto
            .PeriodicidadPago = PeriodicidadPago
            .Banco = Banco
            .CuentaBancaria = CuentaBancaria
            .SalarioBaseCotApor = SalarioBaseCatApor
            .SalarioDiarioIntegrado = SalarioDiarioIntegrado
            .ClaveEntFed = ClaveEntFed
        End With

    End Sub

    ''' <summary>
    ''' Appends one subcontracting entry; all entries are attached to the receiver in call order.
    ''' </summary>
    Public Sub AgregaReceptorSubContratacion(RfcLabora As String, PorcentajeTiempo As Decimal)

        SubContratacion.Add(New NominaReceptorSubContratacion _
                                        With {.PorcentajeTiempo = PorcentajeTiempo,
                                        .RfcLabora = RfcLabora})

        cReceptorSubContratacion = SubContratacion.ToArray

    End Sub

    ''' <summary>
    ''' Sets the totals only. The percepcion entries come from AgregaPercepcionesPercepcion, and
    ''' without any entry CreateXML drops the whole section, totals included.
    ''' </summary>
    Public Sub AgregaPercepciones(TotalExento As String, TotalGravado As String, Optional ByVal TotalSueldos As String = Nothing,
                                  Optional TotalJubilacionPensionRetiro As String = Nothing, Optional TotalSeparacionIndemnizacion As String = Nothing)

        With cPercepciones
            '--> Comprobante/complemento/nomina/percepciones
            .TotalSueldos = TotalSueldos
            .TotalJubilacionPensionRetiro = TotalJubilacionPensionRetiro
            .TotalSeparacionIndemnizacion = TotalSeparacionIndemnizacion
            .TotalExento = TotalExento
            .TotalGravado = TotalGravado
        End With

    End Sub

    Public Sub AgregaPercepcionesPercepcion(TipoPercepcion As String, Clave As String, Concepto As String, ImporteGravado As String, ImporteExento As String,
                                            Optional HoraExtra As Boolean = False, Optional ValorMercado As Decimal = 0, Optional PrecioAlOtorgarse As Decimal = 0)
        '--> Comprobante/complemento/nomina/percepciones/percepcion/[cero o mas elementos]  

        If Not HoraExtra Then cPercepcionesPercepcionHorasExtra = Nothing

        ' With HoraExtra False, the pending overtime array is cleared first, so a percepcion never
        ' inherits hours stored for an earlier one. With True, it takes whatever
        ' AgregaPercepcionesPercepcionHorasExtra stored last, so that call must come first.
        ' AccionesOTitulos is attached only when both values are non-zero: ValorMercado 100 with
        ' PrecioAlOtorgarse 0 gives Nothing.
        Percepcion.Add(New NominaPercepcionesPercepcion _
                           With {.TipoPercepcion = TipoPercepcion,
                                  .Clave = Clave,
                                  .Concepto = Concepto,
                                  .ImporteGravado = ImporteGravado,
                                  .ImporteExento = ImporteExento,
                                  .AccionesOTitulos = IIf(ValorMercado <> Decimal.Zero And PrecioAlOtorgarse <> Decimal.Zero, New NominaPercepcionesPercepcionAccionesOTitulos With {.ValorMercado = ValorMercado, .PrecioAlOtorgarse = PrecioAlOtorgarse}, Nothing),
                                  .HorasExtra = cPercepcionesPercepcionHorasExtra}) ' < --- aqui validas si se tuvo hora extra o no

        ' Refreshes the array that CreateXML both attaches and checks to decide whether
        ' Percepciones appears at all.
        cPercepcion = Percepcion.ToArray

    End Sub

    ''' <summary>
    ''' Entry 1 is always added. Entries 2 to 5 go in only when their ImportePagado is given, so
    ''' gaps are skipped: with ImportePagado2 and ImportePagado4 set, the array holds entries 1, 2
    ''' and 4 in that order. Omitted Integer arguments arrive as 0.
    ''' </summary>
    Public Sub AgregaPercepcionesPercepcionHorasExtra(Dias As Integer, TipoHoras As String, HorasExtra As Integer, ImportePagado As String, _
                                                      Optional Dias2 As Integer = Nothing, Optional TipoHoras2 As String = Nothing, _
                                                      Optional HorasExtra2 As Integer = Nothing, Optional ImportePagado2 As String = Nothing, _
                                                      Optional Dias3 As Integer = Nothing, Optional TipoHoras3 As String = Nothing, _
                                                      Optional HorasExtra3 As Integer = Nothing, Optional ImportePagado3 As String = Nothing, _
                                                      Optional Dias4 As Integer = Nothing, Optional TipoHoras4 As String = Nothing, _
                                                      Optional HorasExtra4 As Integer = Nothing, Optional ImportePagado4 As String = Nothing, _
                                                      Optional Dias5 As Integer = Nothing, Optional TipoHoras5 As String = Nothing, _
                                                      Optional HorasExtra5 As Integer = Nothing, Optional ImportePagado5 As String = Nothing)
        '--> Comprobante/complemento/nomina/percepciones/percepcion/horasextra/[hasta 5 elementos]  
        '--> aqui toma las N cantidades de horas extra que se definieran

        Dim HorasExtras As New List(Of NominaPercepcionesPercepcionHorasExtra)

        HorasExtras.Add(New NominaPercepcionesPercepcionHorasExtra With {.Dias = Dias, .HorasExtra = HorasExtra, .ImportePagado = ImportePagado, .TipoHoras = TipoHoras})

        If ImportePagado2 IsNot Nothing Then
            HorasExtras.Add(New NominaPercepcionesPercepcionHorasExtra With {.Dias = Dias2, .HorasExtra = HorasExtra2, .ImportePagado = ImportePagado2, .TipoHoras = TipoHoras2})
        End If

        If ImportePagado3 IsNot Nothing Then
            HorasExtras.Add(New NominaPercepcionesPercepcionHorasExtra With {.Dias = Dias3, .HorasExtra = HorasExtra3, .ImportePagado = ImportePagado3, .TipoHoras = TipoHoras3})
        End If

        If ImportePagado4 IsNot Nothing Then
            HorasExtras.Add(New NominaPercepcionesPercepcionHorasExtra With {.Dias = Dias4, .HorasExtra = HorasExtra4, .ImportePagado = ImportePagado4, .TipoHoras = TipoHoras4})
        End If

        If ImportePagado5 IsNot Nothing Then
            HorasExtras.Add(New NominaPercepcionesPercepcionHorasExtra With {.Dias = Dias5, .HorasExtra = HorasExtra5, .ImportePagado = ImportePagado5, .TipoHoras = TipoHoras5})
        End If

        ' Replaces rather than appends. The array waits for the next AgregaPercepcionesPercepcion
        ' call, which takes it with HoraExtra True or discards it with False.
        cPercepcionesPercepcionHorasExtra = HorasExtras.ToArray

    End Sub

    ''' <summary>
    ''' All five values are overwritten on each call. CreateXML attaches this element only when
    ''' IngresoAcumulable is set.
    ''' </summary>
    Public Sub AgregaPercepcionesJubilacionPensionRetiro(Optional TotalUnaExhibicion As String = Nothing, Optional TotalParcialidad As String = Nothing,
                                         Optional MontoDiario As String = Nothing, Optional IngresoAcumulable As String = Nothing, Optional IngresoNoAcumulable As String = Nothing)
        'comprobante/complemento/nomina/percepciones/jubilacion
        With cPercepcionesJubilacionPencionRetiro
            .IngresoAcumulable = IngresoAcumulable
            .IngresoNoAcumulable = IngresoNoAcumulable
            .MontoDiario = MontoDiario
            .TotalParcialidad = TotalParcialidad
            .TotalUnaExhibicion = TotalUnaExhibicion
        End With

    End Sub

    ''' <summary>
    ''' CreateXML attaches this element only when TotalPagado is set; the other values travel with
    ''' it.
    ''' </summary>
    Public Sub AgregaPercepcionesSeparacionIndemnizacion(TotalPagado As String, NumAñosServicio As Integer, UltimoSueldoMensOrd As String,
                                                         Optional IngresoAcumulable As String = Nothing, Optional IngresoNoAcumulable As String = Nothing)

        '--> Comprobante/complemento/nomina/percepciones/separacionindemnizacion
        With cPercepcionesSeparacionIndemnizacion
            .TotalPagado = TotalPagado
            .NumAñosServicio = NumAñosServicio
            .UltimoSueldoMensOrd = UltimoSueldoMensOrd
            .IngresoAcumulable = IngresoAcumulable
            .IngresoNoAcumulable = IngresoNoAcumulable
        End With

    End Sub

    ''' <summary>
    ''' Only stores the totals. They reach the output when at least one deduction was added.
    ''' </summary>
    Public Sub AgregaDeducciones(Optional TotalImpuestosRetenidos As String = Nothing, Optional TotalOtrasDeducciones As String = Nothing)

        '--> Comprobante/complemento/nomina/deducciones
        With cDeducciones
            .TotalOtrasDeducciones = TotalOtrasDeducciones
            .TotalImpuestosRetenidos = TotalImpuestosRetenidos
        End With
    End Sub

    ''' <summary>
    ''' Appends one deduction in call order. Its presence is what makes CreateXML include the whole
    ''' Deducciones section.
    ''' </summary>
    Public Sub AgregaDeduccionesDeduccion(TipoDeduccion As String, Clave As String, Concepto As String, Importe As String)

        '--> Comprobante/complemento/nomina/deducciones/deduccion/[cero o más elementos]     
        Deduccion.Add(New NominaDeduccionesDeduccion _
                       With {.TipoDeduccion = TipoDeduccion,
                              .Clave = Clave,
                              .Concepto = Concepto,
                              .Importe = Importe})

        cDeduccion = Deduccion.ToArray

    End Sub

    Public Sub AgregaOtrosPagos(TipoOtroPago As String, Clave As String, Concepto As String,
                                Importe As String, Optional SubsidioCausado As String = Nothing, Optional SaldoAFavor As String = Nothing, Optional Año As String = Nothing, Optional RemanenteSalFav As String = Nothing)
        ' Fresh objects on each call give every NominaOtroPago its own sub-elements, instead of
        ' sharing instances that later calls would overwrite.
        cOtrosPagosOtroPagoSubsidioAlEmpleo = New NominaOtroPagoSubsidioAlEmpleo
        cOtroPagoCompensacionSaldosAFavor = New NominaOtroPagoCompensacionSaldosAFavor
        With cOtrosPagosOtroPagoSubsidioAlEmpleo
            .SubsidioCausado = SubsidioCausado
        End With

        With cOtroPagoCompensacionSaldosAFavor
            .SaldoAFavor = SaldoAFavor
            .Año = Año
            .RemanenteSalFav = RemanenteSalFav
        End With

        ' Sub-elements are attached only when their key argument was passed: SubsidioCausado for
        ' SubsidioAlEmpleo, SaldoAFavor for CompensacionSaldosAFavor. Año or RemanenteSalFav alone
        ' add nothing.
        OtrosPagos.Add(New NominaOtroPago _
                       With {.TipoOtroPago = TipoOtroPago,
                              .Clave = Clave,
                              .Concepto = Concepto,
                              .Importe = Importe,
                              .CompensacionSaldosAFavor = IIf(SaldoAFavor <> Nothing, cOtroPagoCompensacionSaldosAFavor, Nothing),
                              .SubsidioAlEmpleo = IIf(SubsidioCausado <> Nothing, cOtrosPagosOtroPagoSubsidioAlEmpleo, Nothing)})

        cOtrosPagos = OtrosPagos.ToArray

    End Sub

    ''' <summary>
    ''' Appends one incapacity in call order; the section appears once any entry exists.
    ''' </summary>
    Public Sub AgregaIncapacidad(DiasIncapacidad As Integer, TipoIncapacidad As String, Optional ImporteMonetario As String = Nothing)

        Incapacidad.Add(New NominaIncapacidad _
                            With {.DiasIncapacidad = DiasIncapacidad,
                            .TipoIncapacidad = TipoIncapacidad,
                            .ImporteMonetario = ImporteMonetario})

        cIncapacidad = Incapacidad.ToArray

    End Sub

#End Region

#Region "Funcion Exportar"

    ''' <summary>
    ''' Returns True only when the XML was written and signed. On failure after the RFC check,
    ''' ErrorE holds the exception. An RFC that the check does not find returns False without
    ''' setting ErrorE; a failure of the check call itself sets it.
    ''' </summary>
    Public Function CrearFacturaXML(ZaltafenUser As String, ZaltafenPass As String, KeyFile As String, Pass As String, CerFile As String, ByRef Errores As String, Optional Ruta As String = "", Optional nameXML As String = "", Optional RutaCadena As String = "", Optional ByRef ErrorE As Exception = Nothing) As Boolean

        Dim Result As Boolean = False

        ' The tree is built before the RFC check, so the checked RFC is the one last passed to
        ' AgregarEmisor.
        Dim _Comprobante = CrearXML()

        'Verificación del RFC
        Select Case _Comprobante.Emisor.Rfc
            ' These emitter RFCs skip the remote lookup and go straight to writing.
            Case "EKU9003173C9", "IIA040805DZ4", "IVD920810GU2", "MISC491214B86", "XIQB891116QE4"
            'salta
            Case Else
                ' Any other RFC is looked up through the VerificarRFC service, using the reseller
                ' credentials passed in.
                Dim txid As New VerificarRFC.get
                txid.reseller_username = ZaltafenUser
                txid.reseller_password = ZaltafenPass
                txid.taxpayer_id = _Comprobante.Emisor.Rfc

                Try
                    ' ServicePointManager settings are process-wide, so they stay in force for
                    ' later requests after this call.
                    ServicePointManager.Expect100Continue = True
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                    Dim Gets As New VerificarRFC.getResponse
                    Dim Sopa As New VerificarRFC.RegistrationSOAP
                    Gets = Sopa.get(txid)

                    ' The lookup must return exactly one user; zero or several both reject the
                    ' document.
                    If Gets.getResult.users.Length <> 1 Then
                        Return False
                    End If

                Catch ex As Exception
                    ' Any service or network failure rejects the invoice, with the exception in
                    ' ErrorE.
                    ErrorE = ex
                    Return False
                End Try

        End Select
        'Verificación del RFC


        Try
            'String para la ruta, el nombre del XML y la ruta de la Cadena Original
            'Crear estructuras de carpeta para almacenar información
            Dim User As String = Environment.UserName
            Dim nameFILE As String = "CFDI"
            ' The default output folder is Documents\<emitter RFC>\ under the current user's
            ' profile path.
            Dim RutaBase As String = "C:\Users\" + User + "\Documents"
            Dim rutaComp As String = RutaBase + "\" + _Comprobante.Emisor.Rfc + "\"

            ' A given Ruta replaces that folder, and a missing trailing backslash is added so
            ' names can be appended to it later.
            If Ruta <> "" Then
                If Ruta.Trim.EndsWith("\") Then
                    rutaComp = Ruta
                Else
                    rutaComp = Ruta + "\"
                End If
            End If

            If nameXML <> "" Then
                ' Example: nameXML "factura1.xml" gives nameFILE "FACTURA1"; the name is
                ' upper-cased, its extension dropped, and ".xml" added back below.
                nameFILE = nameXML.ToUpper().Replace(".XML", "")
            End If

            ' CreateDirectory also creates missing parent folders and does nothing when the folder
            ' exists.
            My.Computer.FileSystem.CreateDirectory(rutaComp)

            'Obtiene el nombre del Comprobante.Emisor.Rfc y el SERIAL del CSD
            Dim Filepath As String = IO.Path.Combine(rutaComp, nameFILE + ".xml")

            ' Any earlier file with the same name is removed before writing.
            If File.Exists(Filepath) Then
                File.Delete(Filepath)
            End If

            Dim Xmlwriter As New Xml.XmlTextWriter(Filepath, System.Text.Encoding.UTF8)
            Dim Names As New System.Xml.Serialization.XmlSerializerNamespaces
            Names.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
            Names.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            ' nomina12 is declared on the root to match the declaration AgregarComplemento removed
            ' from the complement element.
            Names.Add("nomina12", "http://www.sat.gob.mx/nomina12")
            Dim serializer As New XmlSerializer(GetType(Comprobante))
            Try
                serializer.Serialize(Xmlwriter, _Comprobante, Names)
            Finally
                Xmlwriter.Close()
            End Try

            ' The file is reloaded as an XDocument so that the certificate, serial number and seal
            ' can be set as root attributes.
            Dim _CFDI As XDocument = XDocument.Load(Filepath)

            Dim _Schema As String = System.AppDomain.CurrentDomain.BaseDirectory 'obtiene ruta
            'Crear la cadena original, reuelve el XML original y la ruta donde se buscara el XSLT

            If RutaCadena <> "" Then
                ' RutaCadena names a folder, and the stylesheet file name is fixed. Without it,
                ' the XSLT subfolder of the application base directory is used.
                RutaCadena = IO.Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            ElseIf RutaCadena = "" Then
                RutaCadena = IO.Path.Combine(_Schema, "XSLT\cadenaoriginal_4_0.xslt")
            End If

            ' Both attributes are set before the original string is built, so the stylesheet sees
            ' them. Sello is still empty at that point and is written afterwards.
            AgregaCertificado(CerFile, _CFDI)
            AgregaNoCertificado(CerFile, _CFDI)

            ' GetCadenaOriginal strips empty attributes from this same document, so the saved file
            ' matches what was transformed. It also writes a cadenaPrueba text copy into rutaComp.
            Dim _CadenaC = GetCadenaOriginal(_CFDI, RutaCadena, rutaComp, nameFILE)

            SellarXML(KeyFile, Pass, CerFile, _CFDI, _CadenaC)

            ' Overwrites the serialized file with the certified and sealed version.
            _CFDI.Save(Filepath)

            Result = True

        Catch ex As Exception

            ' Any failure in writing, transforming, certifying or sealing ends here. The file on
            ' disk may then still be the unsealed serialization.
            ErrorE = ex

            Result = False
        End Try

        Return Result

    End Function

#End Region

#Region "Validar XML"

    'solo quedo la funcion ValidarXML, lo demas son funciones auxiliares

    Private Function RemoveAllemptys(ByVal el As XElement, Optional includeChilNodes As Boolean = False) As XElement

        ' Walks the attributes from last to first and captures the previous one before any
        ' removal, so removing the current attribute does not break the walk. Sello is kept even
        ' when empty.
        Dim att As XAttribute = el.LastAttribute

        While att IsNot Nothing

            Dim previousAtt As XAttribute = att.PreviousAttribute

            If att.Value = "" Then
                If att.Name <> "Sello" Then
                    att.Remove()
                End If
            End If

            att = previousAtt

        End While

        If includeChilNodes Then

            ' Descendants already covers every level, so a non-recursive call per element cleans
            ' the whole subtree.
            For Each xel As XElement In el.Descendants()
                RemoveAllemptys(xel)
            Next

        End If

        Return el

    End Function

    ''' <summary>
    ''' Returns True when the schema reader reports nothing. Otherwise it returns False with all
    ''' messages, warnings included, joined in Errores; on success Errores is left unchanged.
    ''' </summary>
    Public Function ValidarXML(xml As XDocument, Version As VersionCFDI, ByRef Errores As String, Optional xsdNameSpace As String = "") As Boolean
        Dim Result As Boolean = True

        Dim settings As New XmlReaderSettings()

        If String.IsNullOrEmpty(xsdNameSpace) Then xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        ' Tokens are taken in pairs of namespace and location: four tokens give i = 0 and i = 2,
        ' loading two schemas. An odd trailing token would be skipped.
        Dim xsd() As String = CStr(Schemma("CFDv40")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 0 To xsd.Length - 2 Step 2
            settings.Schemas.Add(xsd(i), xsd(i + 1))
        Next

        settings.ValidationType = ValidationType.Schema
        settings.ValidationFlags = XmlSchemaValidationFlags.ReportValidationWarnings

        ' With a handler attached, validation problems are collected by the handler instead of
        ' being thrown.
        AddHandler settings.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        ' TotErrores is a field shared across calls, so it is cleared to keep messages from an
        ' earlier run out of this result.
        TotErrores.Clear()
        Dim TempFile As String = System.IO.Path.GetTempFileName()

        xml.Save(TempFile)

        ' Reading to the end is what drives validation; the loop does nothing else.
        Using vreader As XmlReader = XmlReader.Create(TempFile, settings)
            While vreader.Read()
            End While

        End Using
        System.IO.File.Delete(TempFile)

        If TotErrores.ToString <> "" Then
            Result = False
            Errores = TotErrores.ToString
        End If

        Return Result
    End Function
#End Region

#Region "CADENA"

    ''' <summary>
    ''' Accumulates one line per validation message during a ValidarXML run.
    ''' </summary>
    Private TotErrores As New StringBuilder

    Private Sub settings_ValidationEventHandler(sender As Object, e As ValidationEventArgs)

        TotErrores.Append(e.Message + vbNewLine)

    End Sub

    ''' <summary>
    ''' Produces the original string by running the XSLT at fileXSLT over the root, through
    ''' temporary files. The root is changed in place: empty attributes other than Sello are removed
    ''' from it and from all its descendants, which also alters the caller's document.
    ''' </summary>
    Public Function GetCadenaOriginal(XMLstring As XDocument, fileXSLT As String, ruta As String, nameXML As String) As String
        'Remover los atributos vacios
        Dim xObj As XElement = XMLstring.Root
        RemoveAllemptys(xObj, True)
        Dim tmpXML As String = IO.Path.GetTempFileName()
        Dim tmpCad As String = IO.Path.GetTempFileName()
        xObj.Save(tmpXML)
        Dim xslt As New XslCompiledTransform()
        ' The stylesheet is loaded and compiled again on every call.
        xslt.Load(fileXSLT)
        xslt.Transform(tmpXML, tmpCad)
        xslt = Nothing
        Dim s As StreamReader = New StreamReader(tmpCad)
        Dim CadenaOriginal As String = s.ReadToEnd()
        s.Close()

        ' With a folder given, the string is also written to ruta + "cadenaPrueba_" + nameXML +
        ' ".txt". Because ruta is concatenated directly, it must end in a separator. The temporary
        ' files are deleted in both branches.
        If ruta <> "" Then
            System.IO.File.WriteAllText(ruta + "cadenaPrueba_" + nameXML + ".txt", CadenaOriginal)
            IO.File.Delete(tmpCad)
            IO.File.Delete(tmpXML)
            fileXSLT = vbNullString
            tmpCad = vbNullString
            tmpXML = vbNullString
            xslt = Nothing
            s.Dispose()
        Else
            IO.File.Delete(tmpCad)
            IO.File.Delete(tmpXML)
        End If
        Return CadenaOriginal
    End Function

#End Region

#Region "Sellar"

    ''' <summary>
    ''' Signs the original string and stores the base64 signature as the Sello attribute of the
    ''' root.
    ''' </summary>
    Private Sub SellarXML(KeyFile As String, Pass As String, CerFile As String, ByRef XMLstring As XDocument, Cadena As String)
        Dim key() As Byte = File.ReadAllBytes(KeyFile)
        ' The key file is read as an encrypted private key and decrypted with Pass. A wrong
        ' password, or a key that is not RSA at the cast below, throws, and CrearFacturaXML turns
        ' that into a False result.
        Dim parameters As AsymmetricKeyParameter = PrivateKeyFactory.DecryptKey(Pass.ToCharArray(), key)

        Dim privKey As RsaKeyParameters = DirectCast(parameters, RsaKeyParameters)

        ' SHA-256 with RSA PKCS#1 v1.5, computed over the UTF-8 bytes of the string.
        Dim sig As ISigner = SignerUtilities.GetSigner("SHA-256withRSA")

        sig.Init(True, privKey)

        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(Cadena)
        sig.BlockUpdate(bytes, 0, bytes.Length)

        Dim sigBytes As Byte() = sig.GenerateSignature()

        Dim signatureString As String = Convert.ToBase64String(sigBytes)

        XMLstring.Root.SetAttributeValue("Sello", signatureString)

        KeyFile = vbNullString
        CerFile = vbNullString
        Pass = vbNullString

    End Sub

#End Region

#Region "Agregar Certificado a XML"

    ''' <summary>
    ''' Embeds the certificate as base64 of its raw DER bytes in the Certificado attribute,
    ''' replacing the empty placeholder.
    ''' </summary>
    Public Sub AgregaCertificado(CerFile As String, ByRef XMLstring As XDocument)

        Dim provider As New CspParameters()
        provider.KeyContainerName = CerFile
        Dim rsa As New RSACryptoServiceProvider(provider)
        rsa.PersistKeyInCsp = False
        rsa.Clear()

        Dim _X509Certificate As X509Certificate = X509Certificate.CreateFromCertFile(CerFile)

        Dim _Cert As String = _X509Certificate.ToString(True)
        ' The readable certificate dump goes to debug output only.
        System.Diagnostics.Debug.WriteLine(_Cert)

        Dim CertRawData As Byte() = _X509Certificate.GetRawCertData()
        Dim base64Cert As String = Convert.ToBase64String(CertRawData)

        XMLstring.Root.SetAttributeValue("Certificado", base64Cert)

    End Sub

#End Region

#Region "No de certificados"

    ''' <summary>
    ''' Derives NoCertificado from the hex serial string by taking every second character from index
    ''' 1: indices 1, 3, and so on up to 39, twenty characters in all. Example: a serial starting
    ''' "3031" contributes "01". The string needs at least 40 characters, or Substring throws.
    ''' </summary>
    Public Sub AgregaNoCertificado(CerFile As String, ByRef XMLstring As XDocument)

        Dim _X509Certificate As X509Certificate = X509Certificate.CreateFromCertFile(CerFile)
        Dim CertSerialNumberHex As String = _X509Certificate.GetSerialNumberString()
        Dim certificate2 As New X509Certificate2(CerFile)

        Dim _Cert As String = certificate2.ToString(True)
        Dim NoCertificado As String = ""
        Dim i As Integer = 1
        Do
            Dim num As String = CertSerialNumberHex.Substring(i, 1)
            NoCertificado += num
            ' Set on every pass; only the value from the last pass remains.
            XMLstring.Root.SetAttributeValue("NoCertificado", NoCertificado)
            i += 2
        Loop While i <= 40

    End Sub

#End Region

End Class
