' Builds a CFDI 4.0 invoice that carries the detallista complement, then signs it and writes it to
' disk. Callers first fill the object graph through the public setters: the header, issuer,
' receiver, taxes, customs data, and the detallista methods down to lineItem and
' TotalAllowanceCharge. Most setters append to a private List and copy it into an array field, so
' repeated calls accumulate rows. CrearFacturaXML then runs CrearXML, which attaches the
' complement built by crearComplemento. It checks the issuer RFC with a remote registration
' service and serializes the result to a file. Next it adds the certificate and its number,
' derives the original string by XSLT, signs it with SHA-256/RSA and saves the file. Some lists
' are consumed and cleared by a later call, so their sub-items must be added before that call.
Imports System.Xml
Imports System.Security.Cryptography
Imports System.IO
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.Math
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Engines
Imports Org.BouncyCastle.Crypto.Encodings
Imports Org.BouncyCastle.OpenSsl
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.Xml.Xsl
Imports System.Text
Imports System.Web.Services.Protocols
Public Class ComplementDetallista
    Enum VersionCFDI
        CFDIv4_0
    End Enum
    ''' <summary>
    ''' Root invoice object. Comprobante() writes its header attributes, and CrearXML attaches the
    ''' issuer, receiver, taxes and complement just before serialization.
    ''' </summary>
    Private cComprobante As New Comprobante
    Private cInformacionGlobal As New ComprobanteInformacionGlobal
    ''' <summary>
    ''' Groups built by AgregarCFDIRelacionados. CrearXML attaches them only when cCFDIRelacionado
    ''' below is non-Nothing, which means AgregarCFDIRelacionado has run at least once.
    ''' </summary>
    Private cCFDIRelacionados As ComprobanteCfdiRelacionados()
    ''' <summary>
    ''' Snapshot of the UUID list taken by AgregarCFDIRelacionado. AgregarCFDIRelacionados does not
    ''' reset it, so it stays non-Nothing once set.
    ''' </summary>
    Private cCFDIRelacionado As ComprobanteCfdiRelacionadosCfdiRelacionado()
    Private cEmisor As New ComprobanteEmisor
    Private cReceptor As New ComprobanteReceptor
    Private cConceptos As ComprobanteConcepto()
    Private cInformacionAduanera As ComprobanteConceptoInformacionAduanera()
    Private cInformacionAduanerap As ComprobanteConceptoParteInformacionAduanera()
    Private cCuentaPredial As ComprobanteConceptoCuentaPredial()
    Private cImpuestos As New ComprobanteImpuestos
    ''' <summary>
    ''' Invoice-level transfer rows. Both impuestosNivelComprobante and AgregarTraslados overwrite
    ''' this array from their own lists, so whichever ran last decides its content.
    ''' </summary>
    Private Traslados As ComprobanteImpuestosTraslado()

    ''' <summary>
    ''' Invoice-level withholding rows. As with Traslados, impuestosNivelComprobante and
    ''' AgregarRetenciones each overwrite it from a separate list.
    ''' </summary>
    Private Retenciones As ComprobanteImpuestosRetencion()
    Private cParte As ComprobanteConceptoParte()
    Private total As Decimal = 0
    Private Total1 As Decimal = 0
    Private cSchemma As String
    Private cComplemento As New ComprobanteComplemento
    ''' <summary>
    ''' Root of the detallista complement. PrincipalDetallista sets its fixed attributes directly;
    ''' crearComplemento copies the other cCD* fields into it just before serialization.
    ''' </summary>
    Private cCD As New detallista
    '''''''''''''''''''' Los que llevan un ciclo
    Private cCDrequestForPaymentIdentification As New detallistaRequestForPaymentIdentification
    Private cCDspecialInstruction As detallistaSpecialInstruction()
    Private cCDorderIdentification As New detallistaOrderIdentification
    Private cCDadditionalInformation As detallistaReferenceIdentification()
    ''''''''''''''''''''''''''''''''
    Private cCDdeliveryNote As New detallistaDeliveryNote
    Private cCDbuyer As New detallistaBuyer
    Private cCDseller As New detallistaSeller
    Private cCDshipTo As New detallistaShipTo
    Private cCDinvoiceCreator As New detallistaInvoiceCreator
    Private cCDcustoms As detallistaCustoms()
    Private cCDCurrency As detallistaCurrency()
    Private cCDpaymentTerms As New detallistaPaymentTerms
    Private cCDshipmentDetail As New detallistaShipmentDetail
    Private cCDallowanceCharge As detallistaAllowanceCharge()
    Private cCDlineItem As detallistaLineItem()
    Private cCDtotalAmount As New detallistaTotalAmount
    Private cCDtotalAllowanceCharge As detallistaTotalAllowanceCharge()
    Private cCDtype As String
    Private cCDcontenVersion As String
    Private cCDdocumentStructureVersion As String
    Private cCDdocymentStatus As detallistaDocumentStatus

    ''' <summary>
    ''' Backing lists for impuestosNivelComprobante. Nothing clears them, so every snapshot holds
    ''' all rows from all earlier calls.
    ''' </summary>
    Private Tras As New List(Of ComprobanteImpuestosTraslado)
    Private Ret As New List(Of ComprobanteImpuestosRetencion)
    '####ARRAY SPECIAL INSTRUCTION
    Private SI As New List(Of detallistaSpecialInstruction)
    '###### ARRAY DE ORDER REFERENCE IDENTIFICATION ######################################################################################################################################
    Private OrderRIdentification As New List(Of detallistaOrderIdentificationReferenceIdentification)
    '##### ARRAY ADDITIONAL INFORMATION ###########################################################################################################################################################
    Private AInformation As New List(Of detallistaReferenceIdentification)
    '##### ARRAY DeliveryNote
    Private DeliveryRIdentification As New List(Of String)
    '##### ARRAY CUSTOMS
    Private Dcustoms As New List(Of detallistaCustoms)
    '######### ARRAY CURRENCY
    Private Dcurrency As New List(Of detallistaCurrencyCurrencyFunction)
    ''' <summary>
    ''' Every currency() call appends one currency here and re-snapshots the whole list into
    ''' cCDCurrency.
    ''' </summary>
    Private ListCurrency As New List(Of detallistaCurrency)
    '########### ARRAY CHARGE ########################################################################################################################################################################
    Private DallowanceCharge As New List(Of detallistaAllowanceCharge)
    '###########################
    '##############################################################################################################
    Private AlternateTIIdent As New List(Of detallistaLineItemAlternateTradeItemIdentification)
    ''' <summary>
    ''' Shared by every AgregarAlternateTradeItemIdentification call and never cleared, so each new
    ''' identification's Text holds all texts added so far.
    ''' </summary>
    Private DalternativeTexto As New List(Of String)
    '##############################################################################################################
    Private AQuantity As New List(Of detallistaLineItemAditionalQuantity)
    ''' <summary>
    ''' Customs entries for the next line item. lineItem copies the list and then clears it.
    ''' </summary>
    Private DLICustoms As New List(Of detallistaLineItemCustoms)
    ''' <summary>
    ''' Scratch list for the invoiced-quantity text. lineItem clears it before use, so it holds one
    ''' text per line.
    ''' </summary>
    Private DIQuantityTexto As New List(Of String)
    ''' <summary>
    ''' All line items built so far. lineItem appends and re-snapshots into cCDlineItem; nothing
    ''' clears it.
    ''' </summary>
    Private DLineItem As New List(Of detallistaLineItem)
    ''' <summary>
    ''' Shared by AgregarAditionalQuantity and never cleared, so a later additional quantity also
    ''' carries the texts of the earlier ones.
    ''' </summary>
    Private DAQuantityTexto As New List(Of String)
    ''' <summary>
    ''' Scratch list for the pallet description text, cleared inside lineItem before each use.
    ''' </summary>
    Private DLIPIdescriptionTexto As New List(Of String)
    ''' <summary>
    ''' Lot numbers, allowance charges and tax information for the line item under construction.
    ''' Each is emptied at the end of lineItem.
    ''' </summary>
    Private DLIExtendedAttribues As New List(Of detallistaLineItemLotNumber)
    Private DLItemAllowanceCharge As New List(Of detallistaLineItemAllowanceCharge)
    Private DLItradeItemTaxInformation As New List(Of detallistaLineItemTradeItemTaxInformation)
    '#################### TOTAL CARGO IMPUESTO
    Private DLTotalAllowanceCharge As New List(Of detallistaTotalAllowanceCharge)


    ''' <summary>
    ''' UUIDs waiting to be grouped. AgregarCFDIRelacionados copies them into a group and clears
    ''' this list.
    ''' </summary>
    Private Cfdis As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionado)
    ''' <summary>
    ''' Completed CfdiRelacionados groups, one per AgregarCFDIRelacionados call, in call order.
    ''' </summary>
    Private CFDIRelacionados As New List(Of ComprobanteCfdiRelacionados)
    Private Conceptos As New List(Of ComprobanteConcepto)
    Private cTraslado As New List(Of ComprobanteConceptoImpuestosTraslado)
    Private cRetencion As New List(Of ComprobanteConceptoImpuestosRetencion)
    ''' <summary>
    ''' Concept-level taxes gathered by AgregarImpuestosConcepto through the cTraslado and
    ''' cRetencion lists above.
    ''' </summary>
    Private cImpuestosC As New ComprobanteConceptoImpuestos
    ''' <summary>
    ''' Backing lists for AgregarImpuesto. The invoice totals are recomputed from their full
    ''' contents on each call.
    ''' </summary>
    Private RetencionesI As New List(Of ComprobanteImpuestosRetencion)
    Private TrasladosI As New List(Of ComprobanteImpuestosTraslado)
    Private InformacionAduanera As New List(Of ComprobanteConceptoInformacionAduanera)
    Private CuentaPredial As New List(Of ComprobanteConceptoCuentaPredial)
    ''' <summary>
    ''' Customs numbers waiting for the next AgregarParte call, which copies and clears them.
    ''' </summary>
    Private InformacionAduanerap As New List(Of ComprobanteConceptoParteInformacionAduanera)
    Private Parte As New List(Of ComprobanteConceptoParte)
    ''' <summary>
    ''' Validation messages gathered by settings_ValidationEventHandler during one ValidarXML run.
    ''' </summary>
    Private TotErrores As New StringBuilder
#Region "Impuestos"
    ''' <summary>
    ''' TOTAL Y TIPO DE IMPUESTOS RETENIDOS Y TRASLADADOS
    ''' </summary>
    ''' <param name="TotalImpuestosRetenidos"></param>
    ''' <param name="TotalImpuestosTrasladados"></param>
    ''' <param name="RetImpuesto"></param>
    ''' <param name="RetImporte"></param>
    ''' <param name="TrasImpuesto"></param>
    ''' <param name="TrasTipoFactor"></param>
    ''' <param name="TrasTasaOCuota"></param>
    ''' <param name="TrasImporte"></param>
    ''' <param name="TrasBase"></param>
    Public Sub impuestosNivelComprobante(
                                    Optional TotalImpuestosRetenidos As String = Nothing,
                                    Optional TotalImpuestosTrasladados As String = Nothing,
                                    Optional RetImpuesto As String = Nothing,
                                    Optional RetImporte As String = Nothing,
                                    Optional TrasImpuesto As String = Nothing,
                                    Optional TrasTipoFactor As String = Nothing,
                                    Optional TrasTasaOCuota As String = Nothing,
                                    Optional TrasImporte As String = Nothing,
                                    Optional TrasBase As String = Nothing)
        ' Each call adds at most one withholding and one transfer. Because VB compares a Nothing
        ' string as equal to "", an omitted or empty importe skips the row. The lists persist, so
        ' the arrays hold the rows of every call so far.
        If RetImporte <> "" Then
            Ret.Add(New ComprobanteImpuestosRetencion() With {
                .Importe = RetImporte,
                .Impuesto = RetImpuesto
                })
            Me.Retenciones = Ret.ToArray
        End If
        If TrasImporte <> "" Then
            Tras.Add(New ComprobanteImpuestosTraslado() With {
                .Base = TrasBase,
                .Importe = TrasImporte,
                .Impuesto = TrasImpuesto,
                .TasaOCuota = TrasTasaOCuota,
                .TipoFactor = TrasTipoFactor
            })
            Me.Traslados = Tras.ToArray
        End If
        ' Totals are written only when passed, and then marked Specified. Passing "" still counts
        ' as given, while an omitted total keeps whatever an earlier call or AgregarImpuesto
        ' stored.
        With cImpuestos
            If TotalImpuestosRetenidos IsNot Nothing Then
                .TotalImpuestosRetenidosSpecified = True
                .TotalImpuestosRetenidos = TotalImpuestosRetenidos
            End If
            If TotalImpuestosTrasladados IsNot Nothing Then
                .TotalImpuestosTrasladadosSpecified = True
                .TotalImpuestosTrasladados = TotalImpuestosTrasladados
            End If
            ' Retenciones is attached only on a call that passes RetImporte. Traslados is attached
            ' whenever any transfer row exists, from this call or an earlier one.
            If Retenciones IsNot Nothing And RetImporte IsNot Nothing Then
                .Retenciones = Retenciones

            End If
            If Traslados IsNot Nothing Then
                .Traslados = Traslados
            End If

        End With
    End Sub
#End Region
    ''' <summary>
    ''' Assembles the detallista object from the cCD* fields. It serializes the object to a
    ''' temporary file and reloads it as a DOM element. It then returns the shared cComplemento with
    ''' that element as its only Any child, so each call replaces the previous content.
    ''' </summary>
    Private Function crearComplemento() As ComprobanteComplemento
        With cCD
            .requestForPaymentIdentification = cCDrequestForPaymentIdentification
            .specialInstruction = Me.cCDspecialInstruction
            ' referenceIdentification is set only by orderidentification(). ToArray returns an
            ' empty array rather than Nothing, so once that method has run the element is included
            ' even with no references.
            If cCDorderIdentification.referenceIdentification IsNot Nothing Then
                .orderIdentification = cCDorderIdentification
            End If
            .AdditionalInformation = Me.cCDadditionalInformation
            ' DeliveryNote is included only after DeliveryNote() has run, for the same reason as
            ' orderIdentification.
            If cCDdeliveryNote.referenceIdentification IsNot Nothing Then
                .DeliveryNote = cCDdeliveryNote
            End If
            ' cCDbuyer starts as an empty object with no gln, so buyer data is emitted only after
            ' buyer() has accepted a gln.
            If cCDbuyer.gln IsNot Nothing And cCDbuyer.gln IsNot "" Then
                .buyer = cCDbuyer
            End If
            If cCDseller.gln IsNot Nothing And cCDbuyer.gln IsNot "" Then
                .seller = cCDseller
            End If
            .shipTo = cCDshipTo
            ' InvoiceCreator is included when invoiceCreator() has set at least one of its three
            ' parts. Otherwise the element is left out.
            If Not cCDinvoiceCreator.alternatePartyIdentification Is Nothing Or Not cCDinvoiceCreator.gln Is Nothing Or cCDinvoiceCreator.nameAndAddress IsNot Nothing Then
                .InvoiceCreator = cCDinvoiceCreator
            End If
            If Me.cCDcustoms IsNot Nothing Then
                .Customs = Me.cCDcustoms
            End If
            .currency = Me.cCDCurrency
            ' Payment terms are included when paymentTermsEventSpecified is True, which
            ' paymentTerms() sets for its default event. IIf evaluates both branches, and here
            ' both only read fields.
            .paymentTerms = IIf(Me.cCDpaymentTerms.paymentTermsEventSpecified, cCDpaymentTerms, IIf(cCDpaymentTerms.PaymentTermsRelationTime = -1, cCDpaymentTerms, Nothing))
            If cCDshipmentDetail Is Nothing Then
                .shipmentDetail = Me.cCDshipmentDetail
            End If
            .allowanceCharge = Me.cCDallowanceCharge
            .lineItem = Me.cCDlineItem
            .totalAmount = Me.cCDtotalAmount
            .TotalAllowanceCharge = Me.cCDtotalAllowanceCharge
        End With
        Dim xmlnamespaces As XmlSerializerNamespaces
        Dim remisSerializer As XmlSerializer

        Dim xr As XmlTextWriter
        ' GetTempFileName creates an empty file on disk, and the writer below overwrites it.
        Dim xmlDOC As String = My.Computer.FileSystem.GetTempFileName()
        xr = New XmlTextWriter(xmlDOC, System.Text.Encoding.UTF8)
        xmlnamespaces = New XmlSerializerNamespaces
        ' The detallista prefix is registered so the serialized root element carries that prefix
        ' in the complement namespace.
        xmlnamespaces.Add("detallista", "http://www.sat.gob.mx/detallista")
        remisSerializer = New XmlSerializer(GetType(detallista))
        Try
            ' The Finally closes the writer even if serialization throws, so the file is complete
            ' and unlocked before XmlDocument.Load reads it.
            remisSerializer.Serialize(xr, cCD, xmlnamespaces)
        Finally
            xr.Close()
        End Try
        ''''''
        Dim doc As New XmlDocument
        doc.Load(xmlDOC)
        ' The temporary file is removed once it has been loaded. The DOM copy is all that is
        ' needed from here on.
        System.IO.File.Delete(xmlDOC)
        ' Only the declaration attribute is removed. The element keeps its own namespace URI,
        ' which is how the later CFDI serialization still places it in the complement namespace.
        doc.DocumentElement.RemoveAttribute("xmlns:detallista")
        Dim newNode As XmlElement = doc.DocumentElement
        ' The whole complement travels as one element in Complemento.Any, so other complements
        ' cannot coexist with it through this method.
        Dim any() As XmlElement = {newNode}
        cComplemento.Any = any.ToArray
        ''''''''''
        Return cComplemento
    End Function
    ''' <summary>
    ''' Sets the fixed type and version strings of the complement, along with the caller's document
    ''' status and entity type. Call it before CrearFacturaXML; the values are stored directly in
    ''' cCD.
    ''' </summary>
    Public Sub PrincipalDetallista(documentStatus As detallistaDocumentStatus,
                                   entityType As detallistaRequestForPaymentIdentificationEntityType)
        With cCD
            .type = "SimpleInvoiceType"
            .contentVersion = "1.3.1"
            .documentStructureVersion = "AMC8.1"
            .documentStatus = documentStatus
        End With
        With cCDrequestForPaymentIdentification
            .entityType = entityType
        End With
    End Sub
    Public Sub SpecialInstruction(code As detallistaSpecialInstructionCode,
                                  texto1 As String,
                                  Optional texto2 As String = Nothing,
                                  Optional texto3 As String = Nothing,
                                  Optional texto4 As String = Nothing,
                                  Optional texto5 As String = Nothing,
                                  Optional texto6 As String = Nothing,
                                  Optional texto7 As String = Nothing,
                                  Optional texto8 As String = Nothing,
                                  Optional texto9 As String = Nothing,
                                  Optional texto10 As String = Nothing,
                                  Optional texto11 As String = Nothing,
                                  Optional texto12 As String = Nothing,
                                  Optional texto13 As String = Nothing,
                                  Optional texto14 As String = Nothing,
                                  Optional texto15 As String = Nothing)
        ' Only the first non-empty text among texto1 to texto15 is kept. For example, texto1="",
        ' texto2="A", texto3="B" gives a text array of {"A"}.
        Dim TextoSI As New List(Of String)
        If texto1 <> "" Then
            TextoSI.Add(texto1.ToString)
        Else
            If texto2 <> "" Then
                TextoSI.Add(texto2.ToString)
            Else
                If texto3 <> "" Then
                    TextoSI.Add(texto3.ToString)
                Else
                    If texto4 <> "" Then
                        TextoSI.Add(texto4.ToString)
                    Else
                        If texto5 <> "" Then
                            TextoSI.Add(texto5.ToString)
                        Else
                            If texto6 <> "" Then
                                TextoSI.Add(texto6.ToString)
                            Else
                                If texto7 <> "" Then
                                    TextoSI.Add(texto7.ToString)
                                Else
                                    If texto8 <> "" Then
                                        TextoSI.Add(texto8.ToString)
                                    Else
                                        If texto9 <> "" Then
                                            TextoSI.Add(texto9.ToString)
                                        Else
                                            If texto10 <> "" Then
                                                TextoSI.Add(texto10.ToString)
                                            Else
                                                If texto11 <> "" Then
                                                    TextoSI.Add(texto11.ToString)
                                                Else
                                                    If texto12 <> "" Then
                                                        TextoSI.Add(texto12.ToString)
                                                    Else
                                                        If texto13 <> "" Then
                                                            TextoSI.Add(texto13.ToString)
                                                        Else
                                                            If texto14 <> "" Then
                                                                TextoSI.Add(texto14.ToString)
                                                            Else
                                                                If texto15 <> "" Then
                                                                    TextoSI.Add(texto15.ToString)
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' TextoSI is created above and so is never Nothing. Every call therefore appends one
        ' instruction, with an empty text array if all texts were empty.
        If TextoSI IsNot Nothing Then
            SI.Add(New detallistaSpecialInstruction() With {
                   .code = code, .text = TextoSI.ToArray
                   })
            Me.cCDspecialInstruction = SI.ToArray
        End If

    End Sub
    ''' <summary>
    ''' Collects order references. orderidentification() must be called afterwards to copy them into
    ''' the complement.
    ''' </summary>
    Public Sub AgregarOrderReferenceIdentification(type As detallistaOrderIdentificationReferenceIdentificationType,
                                                   Value As String)
        OrderRIdentification.Add(New detallistaOrderIdentificationReferenceIdentification() With {
              .Type = type, .Value = Value
              })

    End Sub
    ''' <summary>
    ''' Snapshots all references collected so far. Later AgregarOrderReferenceIdentification calls
    ''' are not seen unless this method runs again.
    ''' </summary>
    Public Sub orderidentification(Optional ReferenceDate As Date = Nothing)
        If OrderRIdentification.Equals(Nothing) = False Then
            With cCDorderIdentification
                .referenceIdentification = OrderRIdentification.ToArray
                .ReferenceDate = ReferenceDate
                .ReferenceDateSpecified = True
                If OrderRIdentification.Equals(Nothing) = True Then
                    .ReferenceDateSpecified = False
                ElseIf ReferenceDate.Equals(Nothing) = True Then
                    .ReferenceDateSpecified = False
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Every call appends an entry, even one with a Nothing Value. The array is refreshed only when
    ''' Value is given, so a skipped entry shows up in the next refreshed snapshot.
    ''' </summary>
    Public Sub additionalInformation(type As detallistaReferenceIdentificationType, Value As String)
        AInformation.Add(New detallistaReferenceIdentification() With {
                         .type = type, .Value = Value
                         })
        If Value IsNot Nothing Then
            cCDadditionalInformation = AInformation.ToArray
        End If
    End Sub
    ''' <summary>
    ''' Collects delivery note references for the next DeliveryNote() call.
    ''' </summary>
    Public Sub AgeragrDeliveryReferenceIdentification(Value As String)
        DeliveryRIdentification.Add(Value)
    End Sub
    ''' <summary>
    ''' Copies all references collected so far. ReferenceDateSpecified becomes True only when a date
    ''' other than the default Date value is passed.
    ''' </summary>
    Public Sub DeliveryNote(Optional ReferenceDate As Date = Nothing)
        With cCDdeliveryNote
            .referenceIdentification = DeliveryRIdentification.ToArray
            .ReferenceDate = ReferenceDate
            If ReferenceDate <> Nothing Then
                .ReferenceDateSpecified = True
            End If

        End With
    End Sub

    ''' <summary>
    ''' Builds a buyer with a gln and a contact name. An empty or Nothing gln leaves the previous
    ''' buyer unchanged.
    ''' </summary>
    Public Sub buyer(gln As String, personordeparment As String)
        Dim PersonOdepartment As New detallistaBuyerContactInformationPersonOrDepartmentName With {
            .text = personordeparment
        }
        Dim ContactInformation As New detallistaBuyerContactInformation With {
            .personOrDepartmentName = PersonOdepartment
        }
        Dim cCDbuyer1 As New detallistaBuyer With {
            .gln = gln,
            .contactInformation = ContactInformation
                }
        ' Both conditions are evaluated because And does not short-circuit. Comparing Nothing with
        ' "" does not throw in VB.
        If gln IsNot Nothing And gln <> "" Then
            Me.cCDbuyer = cCDbuyer1
        End If
    End Sub
    ''' <summary>
    ''' Builds a seller with a gln and an alternate party identification, and stores it only when a
    ''' gln is given.
    ''' </summary>
    Public Sub seller(gln As String, type As detallistaSellerAlternatePartyIdentificationType, value As String)
        Dim sellerAlternatePartyIdentification As New detallistaSellerAlternatePartyIdentification With {
            .type = type,
            .Value = value
                }
        Dim cCDseller1 As New detallistaSeller With {
            .gln = gln,
            .alternatePartyIdentification = sellerAlternatePartyIdentification
                }
        If gln IsNot Nothing And gln IsNot "" Then
            Me.cCDseller = cCDseller1

        End If
    End Sub

    ''' <summary>
    ''' Each part is filled only when given. Because Nothing and "" compare equal for strings, an
    ''' empty gln or value is stored as Nothing.
    ''' </summary>
    Public Sub invoiceCreator(Optional gln As String = Nothing,
                              Optional type As detallistaInvoiceCreatorAlternatePartyIdentificationType = detallistaInvoiceCreatorAlternatePartyIdentificationType.VA,
                              Optional value As String = Nothing,
                              Optional name As String = Nothing,
                              Optional streetAddressOne As String = Nothing,
                              Optional city As String = Nothing,
                              Optional postalCode As String = Nothing)
        With cCDinvoiceCreator
            .gln = IIf(gln <> Nothing, gln, Nothing)
            .alternatePartyIdentification = IIf(value <> Nothing,
                                                 New detallistaInvoiceCreatorAlternatePartyIdentification With {
                                                .type = type,
                                                .Value = value
                                                },
                                                Nothing)
            ' nameAndAddress is created when any of the four address fields is non-empty.
            ' Otherwise both branches of the nested IIf give Nothing.
            .nameAndAddress = IIf(name <> Nothing Or streetAddressOne <> Nothing Or city <> Nothing Or postalCode <> Nothing,
                                  New detallistaInvoiceCreatorNameAndAddress With {
                                    .name = name,
                                    .streetAddressOne = streetAddressOne,
                                    .city = city,
                                    .postalCode = postalCode
                                    },
                                   IIf(name = Nothing And streetAddressOne = Nothing And city = Nothing And postalCode = Nothing, Nothing, Nothing))
        End With
    End Sub
    ''' <summary>
    ''' Appends one customs gln per call. Empty or Nothing values are ignored, and the array is
    ''' refreshed only after a real add.
    ''' </summary>
    Public Sub customs(Optional gln As String = Nothing)
        If gln IsNot Nothing And gln <> "" Then
            Dcustoms.Add(New detallistaCustoms() With {
                .gln = gln
                })
            Me.cCDcustoms = Dcustoms.ToArray
        End If
    End Sub
    ''' <summary>
    ''' Currency functions accumulate and are never cleared. Every later currency() call copies all
    ''' of them.
    ''' </summary>
    Public Sub AgregarCurrencyFunction(currencyFuntion As detallistaCurrencyCurrencyFunction)
        Dcurrency.Add(currencyFuntion)
    End Sub
    ''' <summary>
    ''' Appends one currency per call. rateOfChangeSpecified is set only when a rate is passed, so
    ''' without a rate the exchange-rate attribute is left out.
    ''' </summary>
    Public Sub currency(Optional currencyISOCode As detallistaCurrencyCurrencyISOCode = detallistaCurrencyCurrencyISOCode.MXN, Optional rateOfChange As String = Nothing)
        If rateOfChange <> Nothing Then
            Dim currenc As New detallistaCurrency With {
            .currencyISOCode = currencyISOCode,
             .currencyFunction = Dcurrency.ToArray,
             .rateOfChange = rateOfChange,
             .rateOfChangeSpecified = True
             }
            ListCurrency.Add(currenc)
            Me.cCDCurrency = ListCurrency.ToArray

        Else
            Dim Currenc As New detallistaCurrency With {
              .currencyISOCode = currencyISOCode,
              .currencyFunction = Dcurrency.ToArray
              }
            ListCurrency.Add(Currenc)
            Me.cCDCurrency = ListCurrency.ToArray
        End If
    End Sub
    Public Sub paymentTerms(Optional paymentTermsEvent As detallistaPaymentTermsPaymentTermsEvent = detallistaPaymentTermsPaymentTermsEvent.DATE_OF_INVOICE,
    Optional PaymentTermsRelationTime As detallistaPaymentTermsPaymentTermsRelationTime = detallistaPaymentTermsPaymentTermsRelationTime.REFERENCE_AFTER,
    Optional netPaymentTermsType As detallistaPaymentTermsNetPaymentNetPaymentTermsType = detallistaPaymentTermsNetPaymentNetPaymentTermsType.BASIC_NET,
    Optional timePeriodDue As detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDueTimePeriod = detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDueTimePeriod.DAYS,
    Optional Value As String = Nothing,
    Optional discountType As detallistaPaymentTermsDiscountPaymentDiscountType = detallistaPaymentTermsDiscountPaymentDiscountType.ALLOWANCE_BY_PAYMENT_ON_TIME,
    Optional percentage As String = Nothing)
        ' The nested net-payment and discount objects are always built. They are attached only
        ' when Value or percentage is given.
        Dim timePeriodDue1 As New detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDue With {
            .timePeriod = timePeriodDue,
            .value = Value
                }
        Dim paymentTimePeriod As New detallistaPaymentTermsNetPaymentPaymentTimePeriod With {
            .timePeriodDue = timePeriodDue1
            }
        Dim netPayment1 As New detallistaPaymentTermsNetPayment With {
            .netPaymentTermsType = netPaymentTermsType,
            .paymentTimePeriod = paymentTimePeriod
            }
        Dim discountPayment1 As New detallistaPaymentTermsDiscountPayment With {
            .discountType = discountType,
            .percentage = percentage
            }
        With Me.cCDpaymentTerms
            .paymentTermsEvent = IIf(paymentTermsEvent <> Nothing, paymentTermsEvent, Nothing)
            ' The flag is True unless the event is zero and is not DATE_OF_INVOICE. In that case
            ' Nothing converts to False. The default argument therefore always marks the event as
            ' present.
            .paymentTermsEventSpecified = IIf(paymentTermsEvent <> Nothing Or paymentTermsEvent = detallistaPaymentTermsPaymentTermsEvent.DATE_OF_INVOICE, True, Nothing)
            .PaymentTermsRelationTime = IIf(PaymentTermsRelationTime <> Nothing, PaymentTermsRelationTime, Nothing)
            .PaymentTermsRelationTimeSpecified = IIf(PaymentTermsRelationTime <> Nothing Or PaymentTermsRelationTime = detallistaPaymentTermsPaymentTermsRelationTime.REFERENCE_AFTER,
                                                     True,
                                                     Nothing)
            ' netPayment appears only when a due-period value is passed, and discountPayment only
            ' when a percentage is passed.
            .netPayment = IIf(Value <> Nothing, netPayment1, Nothing)
            .discountPayment = IIf(percentage <> Nothing, discountPayment1, Nothing)
        End With

    End Sub
    ''' <summary>
    ''' Each call appends one invoice-level allowance or charge and refreshes the whole array.
    ''' </summary>
    Public Sub allowanceCharge(allowanceChargeType As detallistaAllowanceChargeAllowanceChargeType,
                               settlementType As detallistaAllowanceChargeSettlementType,
                               Optional sequenceNumber As String = Nothing,
                               Optional specialServicesType As detallistaAllowanceChargeSpecialServicesType = detallistaAllowanceChargeSpecialServicesType.AA,
                               Optional base As detallistaAllowanceChargeMonetaryAmountOrPercentageRateBase = detallistaAllowanceChargeMonetaryAmountOrPercentageRateBase.INVOICE_VALUE,
                               Optional percentage As String = Nothing)

        Dim rate1 As New detallistaAllowanceChargeMonetaryAmountOrPercentageRate With {
            .base = base,
            .percentage = percentage
            }
        Dim monetaryAmountOrPercentage1 As New detallistaAllowanceChargeMonetaryAmountOrPercentage With {
            .rate = rate1
        }
        DallowanceCharge.Add(New detallistaAllowanceCharge With {
                             .allowanceChargeType = allowanceChargeType,
                             .settlementType = settlementType,
                             .sequenceNumber = sequenceNumber,
                             .specialServicesType = IIf(specialServicesType <> Nothing, specialServicesType, Nothing),
                             .specialServicesTypeSpecified = IIf(specialServicesType <> Nothing Or specialServicesType = detallistaAllowanceChargeSpecialServicesType.AA, True, Nothing),
                             .monetaryAmountOrPercentage = IIf(percentage <> Nothing, monetaryAmountOrPercentage1, Nothing)
                             })
        Me.cCDallowanceCharge = DallowanceCharge.ToArray
    End Sub
    ''' <summary>
    ''' Adds an identification for the line item being built. Because DalternativeTexto keeps
    ''' growing, a second call with "B" after "A" yields Text {"A","B"}.
    ''' </summary>
    Public Sub AgregarAlternateTradeItemIdentification(Optional alternativeType As detallistaLineItemAlternateTradeItemIdentificationType = detallistaLineItemAlternateTradeItemIdentificationType.BUYER_ASSIGNED,
                                                       Optional alternativeTexto As String = Nothing)
        If alternativeTexto IsNot Nothing And alternativeTexto <> "" Then
            DalternativeTexto.Add(alternativeTexto)
            AlternateTIIdent.Add(New detallistaLineItemAlternateTradeItemIdentification() With {
            .type = alternativeType,
            .Text = DalternativeTexto.ToArray
            })
        End If
    End Sub
    ''' <summary>
    ''' Adds an additional quantity for the next line item. Its Text includes every earlier AQTexto
    ''' as well, since DAQuantityTexto is never cleared.
    ''' </summary>
    Public Sub AgregarAditionalQuantity(Optional QuantityType As detallistaLineItemAditionalQuantityQuantityType = detallistaLineItemAditionalQuantityQuantityType.NUM_CONSUMER_UNITS,
                                        Optional AQTexto As String = Nothing)

        If AQTexto IsNot Nothing And AQTexto <> "" Then
            DAQuantityTexto.Add(AQTexto)
            AQuantity.Add(New detallistaLineItemAditionalQuantity() With {
          .QuantityType = QuantityType,
          .Text = DAQuantityTexto.ToArray
            })
        End If
    End Sub
    ''' <summary>
    ''' Every call appends a customs entry for the next line item, even when all arguments are
    ''' empty. Then the alternate party and name objects stay empty.
    ''' </summary>
    Public Sub AgregarLineItemCustoms(Optional DLICustomsgln As String = Nothing,
                                      Optional CAPIdentificationType As detallistaLineItemCustomsAlternatePartyIdentificationType = detallistaLineItemCustomsAlternatePartyIdentificationType.TN,
                                      Optional CAPIdentificationValue As String = Nothing,
                                      Optional CReferenceDate As Date = Nothing,
                                      Optional CnameAndAddress As String = Nothing)

        Dim Alternate As New detallistaLineItemCustomsAlternatePartyIdentification
        If CAPIdentificationValue IsNot Nothing And CAPIdentificationValue <> "" Then
            Alternate.type = CAPIdentificationType
            Alternate.Value = CAPIdentificationValue
        End If
        Dim Nameandadress As New detallistaLineItemCustomsNameAndAddress
        If CnameAndAddress IsNot Nothing And CnameAndAddress <> "" Then
            Nameandadress.name = CnameAndAddress
        End If
        ' The gln attribute is set only when a non-empty gln is given. The entry itself is
        ' appended in both branches.
        If (DLICustoms IsNot Nothing And DLICustomsgln IsNot Nothing And DLICustomsgln <> "") Then
            DLICustoms.Add(New detallistaLineItemCustoms() With {
                        .gln = DLICustomsgln,
                        .alternatePartyIdentification = Alternate,
                        .ReferenceDate = CReferenceDate,
                        .nameAndAddress = Nameandadress
                       })

        Else
            DLICustoms.Add(New detallistaLineItemCustoms() With {
                        .alternatePartyIdentification = Alternate,
                        .ReferenceDate = CReferenceDate,
                        .nameAndAddress = Nameandadress
                       })
        End If
    End Sub
    ''' <summary>
    ''' Builds one complete line item from its arguments plus the pending Agregar* lists. It appends
    ''' the item to DLineItem and refreshes cCDlineItem. Then it empties the per-line lists so the
    ''' next line starts fresh.
    ''' </summary>
    Public Sub lineItem(Optional linumber As String = Nothing,
                        Optional gtin As String = Nothing,
                        Optional language As detallistaLineItemTradeItemDescriptionInformationLanguage = detallistaLineItemTradeItemDescriptionInformationLanguage.ES,
                        Optional longText As String = Nothing,
                        Optional unitOfMeasure As String = Nothing,
                        Optional IQtexto As String = Nothing,
                        Optional GPAmount As String = Nothing,
                        Optional NPAmount As String = Nothing,
                        Optional AIType As detallistaLineItemAdditionalInformationReferenceIdentificationType = detallistaLineItemAdditionalInformationReferenceIdentificationType.ON,
                        Optional AInformationValue As String = Nothing,
                        Optional LUSSContainerCodeType As detallistaLineItemLogisticUnitsSerialShippingContainerCodeType = detallistaLineItemLogisticUnitsSerialShippingContainerCodeType.BJ,
                        Optional LUSSContainerCodeValue As String = Nothing,
                        Optional LIPIpalletQueantity As String = Nothing,
                        Optional LIPIdescriptionType As detallistaLineItemPalletInformationDescriptionType = detallistaLineItemPalletInformationDescriptionType.EXCHANGE_PALLETS,
                        Optional LIPIdescriptionTexto As String = Nothing,
                        Optional LIPItransportmethodOfPayment As detallistaLineItemPalletInformationTransportMethodOfPayment = detallistaLineItemPalletInformationTransportMethodOfPayment.PREPAID_BY_SELLER,
                        Optional LIEALotNumberProductionDate As Date = Nothing,
                        Optional LIEALotNumberValue As String = Nothing,
                        Optional LIACallowanceChargeType As detallistaLineItemAllowanceChargeAllowanceChargeType = detallistaLineItemAllowanceChargeAllowanceChargeType.ALLOWANCE_GLOBAL,
                        Optional LIACsettlementType As detallistaLineItemAllowanceChargeSettlementType = detallistaLineItemAllowanceChargeSettlementType.OFF_INVOICE,
                        Optional LIACsequenseNumber As String = Nothing,
                        Optional LIACspecialServicesType As detallistaLineItemAllowanceChargeSpecialServicesType = detallistaLineItemAllowanceChargeSpecialServicesType.AA,
                        Optional LIACMAPpercentagePerUnit As String = Nothing,
                        Optional LIACMAPamountPerUnit As String = Nothing,
                        Optional taxtTypeDescription As detallistaLineItemTradeItemTaxInformationTaxTypeDescription = detallistaLineItemTradeItemTaxInformationTaxTypeDescription.GST,
                        Optional referenceNumber As String = Nothing,
                        Optional taxCategory As detallistaLineItemTradeItemTaxInformationTaxCategory = detallistaLineItemTradeItemTaxInformationTaxCategory.TRANSFERIDO,
                        Optional taxPercentage As Decimal = 0.0,
                        Optional taxAmount As Decimal = 0.0,
                        Optional TLGAAmount As Decimal = 0.0,
                        Optional TLNAAmount As Decimal = 0.0)
        Dim tradeItemIdentification As New detallistaLineItemTradeItemIdentification With {
            .gtin = gtin
            }
        Dim tradeItemDescriptionInformation As New detallistaLineItemTradeItemDescriptionInformation
        ' The description and its language are written only when longText is non-empty.
        If longText <> Nothing And longText <> "" Then
            With tradeItemDescriptionInformation
                .language = language
                .longText = longText
                .languageSpecified = True
            End With
        End If

        ' DIQuantityTexto is emptied first, so each line item's invoiced quantity carries only
        ' its own quantity text.
        DIQuantityTexto.Clear()
        DIQuantityTexto.Add(IQtexto)
        Dim invoicedQuantity As New detallistaLineItemInvoicedQuantity With {
            .unitOfMeasure = unitOfMeasure,
            .Text = DIQuantityTexto.ToArray
            }


        Dim grossPrice As New detallistaLineItemGrossPrice
        ' Gross and net prices stay empty objects unless an amount is given. The string is
        ' converted to the Amount property's type on assignment.
        If GPAmount IsNot Nothing And GPAmount <> "" Then
            grossPrice.Amount = GPAmount
        End If
        Dim netPrice As New detallistaLineItemNetPrice
        If NPAmount IsNot Nothing And NPAmount <> "" Then
            netPrice.Amount = NPAmount
        End If

        Dim AdditionalInformation As New detallistaLineItemAdditionalInformation
        ' The reference is attached only when a value is given.
        If AInformationValue IsNot Nothing And AInformationValue <> "" Then
            Dim AIdentification As New detallistaLineItemAdditionalInformationReferenceIdentification With {
                .type = AIType, .Value = AInformationValue
            }
            AdditionalInformation.referenceIdentification = AIdentification
        End If
        Dim serialShippingContainerCode As New detallistaLineItemLogisticUnitsSerialShippingContainerCode With {
            .type = LUSSContainerCodeType,
            .Value = LUSSContainerCodeValue
            }
        Dim logisticUnits As New detallistaLineItemLogisticUnits With {
            .serialShippingContainerCode = serialShippingContainerCode
            }
        Dim description As New detallistaLineItemPalletInformationDescription
        ' The pallet description is reset and filled only when a description text is given.
        If LIPIdescriptionTexto IsNot Nothing And LIPIdescriptionTexto <> "" Then
            DLIPIdescriptionTexto.Clear()
            DLIPIdescriptionTexto.Add(LIPIdescriptionTexto)
            With description
                .type = LIPIdescriptionType
                .Text = DLIPIdescriptionTexto.ToArray
            End With
        End If
        Dim transport As New detallistaLineItemPalletInformationTransport With {
            .methodOfPayment = LIPItransportmethodOfPayment
            }
        Dim palletInformation As New detallistaLineItemPalletInformation
        ' Pallet data, including the description and transport built above, is attached only when
        ' a pallet quantity is given.
        If LIPIpalletQueantity IsNot Nothing And LIPIpalletQueantity <> "" Then
            With palletInformation
                .palletQuantity = LIPIpalletQueantity
                .description = description
                .transport = transport
            End With
        End If
        Dim lotNumber As New detallistaLineItemLotNumber With {
            .productionDate = LIEALotNumberProductionDate,
            .Value = LIEALotNumberValue,
            .productionDateSpecified = False
            }
        ' A lot number is added only when its value is given. In that case the production date is
        ' always marked Specified, even if it was left at its default.
        If LIEALotNumberValue <> Nothing Then
            lotNumber.productionDateSpecified = True
            DLIExtendedAttribues.Add(lotNumber)

        End If

        '####### A LLAMAR ################################################################
        Dim ratePerUnit As New detallistaLineItemAllowanceChargeMonetaryAmountOrPercentageRatePerUnit With {
            .amountPerUnit = LIACMAPamountPerUnit
            }
        Dim monetaryAmountOrPercentage As New detallistaLineItemAllowanceChargeMonetaryAmountOrPercentage With {
            .percentagePerUnit = LIACMAPpercentagePerUnit,
            .ratePerUnit = ratePerUnit
            }
        Dim allowanceCharge As New detallistaLineItemAllowanceCharge With {
            .allowanceChargeType = LIACallowanceChargeType,
            .settlementType = LIACsettlementType,
            .sequenceNumber = LIACsequenseNumber,
            .specialServicesType = LIACspecialServicesType,
            .monetaryAmountOrPercentage = monetaryAmountOrPercentage,
            .settlementTypeSpecified = False,
            .specialServicesTypeSpecified = False
            }
        ' Each Specified flag becomes True when its enum value is non-zero. A zero value leaves
        ' the attribute out of the output.
        If LIACspecialServicesType <> Nothing Then
            allowanceCharge.specialServicesTypeSpecified = True
        End If
        If LIACsettlementType <> Nothing Then
            allowanceCharge.settlementTypeSpecified = True

        End If
        ' One allowance/charge entry is added per line, whether or not any of its amounts were
        ' given.
        DLItemAllowanceCharge.Add(allowanceCharge)
        '################ A LLAMAR ###########################################################################################################################
        Dim tradeItemTaxAmount As New detallistaLineItemTradeItemTaxInformationTradeItemTaxAmount With {
            .taxPercentage = taxPercentage,
            .taxAmount = taxAmount
            }
        Dim tradeItemTaxInformation As New detallistaLineItemTradeItemTaxInformation With {
            .taxTypeDescription = taxtTypeDescription,
            .referenceNumber = referenceNumber,
            .taxCategory = taxCategory,
            .taxCategorySpecified = False,
            .tradeItemTaxAmount = tradeItemTaxAmount
            }
        ' Tax category is written only for a non-zero enum value. The tax information entry itself
        ' is added on every call.
        If taxCategory <> Nothing Then
            tradeItemTaxInformation.taxCategorySpecified = True

        End If
        DLItradeItemTaxInformation.Add(tradeItemTaxInformation)
        ' ########## A LLAMAR ##################################################################
        Dim grossAmount As New detallistaLineItemTotalLineAmountGrossAmount With {
            .Amount = TLGAAmount
            }
        Dim netAmount As New detallistaLineItemTotalLineAmountNetAmount With {
            .Amount = TLNAAmount
            }
        Dim totalLineAmount As New detallistaLineItemTotalLineAmount With {
            .grossAmount = grossAmount,
            .netAmount = netAmount
            }
        ' Every lineItem call copies all the accumulated lists (alternate IDs, additional
        ' quantities, customs, lots, charges, tax info). The Agregar* calls for a line therefore
        ' have to come before its lineItem call; the lists are emptied after each line.
        DLineItem.Add(New detallistaLineItem() With {
                      .number = linumber,
                      .type = "SimpleInvoiceLineItemType",
                      .tradeItemIdentification = tradeItemIdentification,
                      .alternateTradeItemIdentification = AlternateTIIdent.ToArray,
                      .tradeItemDescriptionInformation = tradeItemDescriptionInformation,
                      .invoicedQuantity = invoicedQuantity,
                      .aditionalQuantity = AQuantity.ToArray,
                      .grossPrice = grossPrice,
                      .netPrice = netPrice,
                      .AdditionalInformation = AdditionalInformation,
                      .Customs = DLICustoms.ToArray,
                      .LogisticUnits = logisticUnits,
                      .palletInformation = palletInformation,
                      .extendedAttributes = DLIExtendedAttribues.ToArray,
                      .allowanceCharge = DLItemAllowanceCharge.ToArray,
                      .tradeItemTaxInformation = DLItradeItemTaxInformation.ToArray,
                      .totalLineAmount = totalLineAmount
                      })
        ' The full array of lines is re-snapshotted after each call, so cCDlineItem always
        ' reflects every line added so far.
        Me.cCDlineItem = DLineItem.ToArray
        AlternateTIIdent.Clear()
        AQuantity.Clear()
        DLICustoms.Clear()
        DLIExtendedAttribues.Clear()
        DLItemAllowanceCharge.Clear()
        DLItradeItemTaxInformation.Clear()

    End Sub

    ''' <summary>
    ''' Stores the complement's total amount in cCDtotalAmount.
    ''' </summary>
    Public Sub totalAmount(Amount As Decimal)
        With cCDtotalAmount
            .Amount = Amount
        End With
    End Sub
    ''' <summary>
    ''' Appends one total-level allowance or charge and refreshes the array. Values already added
    ''' remain.
    ''' </summary>
    Public Sub TotalAllowanceCharge(
             allowanceOrChargeType As detallistaTotalAllowanceChargeAllowanceOrChargeType,
             Optional specialServicesType As detallistaTotalAllowanceChargeAllowanceOrChargeType = detallistaTotalAllowanceChargeAllowanceOrChargeType.ALLOWANCE,
             Optional Amount As Decimal = 0.0)
        Dim allowanceCharge As New detallistaTotalAllowanceCharge
        With allowanceCharge
            .allowanceOrChargeType = allowanceOrChargeType
            .specialServicesType = specialServicesType
            .specialServicesTypeSpecified = False
            .Amount = Amount
            .AmountSpecified = False
        End With

        If specialServicesType <> Nothing Then
            allowanceCharge.specialServicesTypeSpecified = True
        End If
        ' The amount is written only when non-zero. For example, 0 leaves it out and 12.5 marks it
        ' Specified.
        If Amount <> Nothing Then
            allowanceCharge.AmountSpecified = True
        End If
        DLTotalAllowanceCharge.Add(allowanceCharge)
        cCDtotalAllowanceCharge = DLTotalAllowanceCharge.ToArray
    End Sub

    ''' <summary>
    ''' Each read builds a new table. The single entry holds the namespace and the schema location
    ''' separated by spaces, which ValidarXML splits apart.
    ''' </summary>
    Public ReadOnly Property Schemma As Hashtable
        Get
            Dim xsdschemma As New Hashtable
            xsdschemma.Add("CFDv40", "http://www.sat.gob.mx/cfd/4  http://www.sat.gob.mx/sitio_internet/cfd/4/cfdv40.xsd")
            Return xsdschemma
        End Get
    End Property
    ''' <summary>
    ''' Completes cComprobante from the parts gathered by the setters. It also calls
    ''' crearComplemento, so the detallista data must be complete before CrearFacturaXML runs.
    ''' </summary>
    Private Function CrearXML() As Comprobante
        With cComprobante
            ' Global information is attached only when AgregarInformacionGlobal has set a
            ' periodicity.
            If cInformacionGlobal.Periodicidad IsNot Nothing Then
                .InformacionGlobal = cInformacionGlobal
            End If
            ' Related-CFDI groups depend on AgregarCFDIRelacionado having run at least once.
            ' Groups built without any UUID call are not attached.
            If cCFDIRelacionado IsNot Nothing Then
                .CfdiRelacionados = cCFDIRelacionados
            End If
            .Emisor = cEmisor
            .Receptor = cReceptor
            ' Conceptos takes whatever the cConceptos field holds at this point.
            .Conceptos = cConceptos
            .Impuestos = cImpuestos

            If Traslados IsNot Nothing Then
                If Retenciones IsNot Nothing Then
                    'CREA UN OBJETO DE TIPO ImpuestosRetención CON LOS DATOS
                    .Impuestos = cImpuestos
                End If
            End If
            With .Impuestos
                'PREDEFINE EL TOTAL DE IMPUESTOS TRASLADADOS
                If total <> Nothing Then
                    .Traslados = Traslados
                End If
                'PREDEFINE EL TOTAL DE IMPUESTOS RETENIDOS
                If Total1 <> Nothing Then
                    .Retenciones = Retenciones
                End If

            End With
            ' The complement is rebuilt on every CrearXML call from the current detallista fields.
            .Complemento = crearComplemento()


        End With
        Return cComprobante
    End Function
    ''' <summary>
    ''' Sets the invoice header. Each optional value that has a Specified flag marks that flag only
    ''' when a value is passed. Sello, NoCertificado and Certificado start empty and are filled
    ''' during CrearFacturaXML.
    ''' </summary>
    Public Sub Comprobante(Fecha As Date, SubTotal As String, Moneda As String, Total As String, TipoDeComprobante As String, Exportacion As String, LugarDeExpedicion As String,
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
            ' The schema location string comes from the Schemma table entry for version 4.0.
            .SchemaLocalization = Schemma("CFDv40")
            .LugarExpedicion = LugarDeExpedicion
            .Serie = Serie
            .Folio = Folio
            .Fecha = Fecha
            ' An empty Sello is set here. RemoveAllemptys spares the Sello attribute by name, so
            ' it is not stripped before signing.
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
    ''' Stores the global information. CrearXML uses a non-Nothing Periodicidad as the signal to
    ''' attach it.
    ''' </summary>
    Public Sub AgregarInformacionGlobal(Periodicidad As String, Meses As String, Año As String)
        cInformacionGlobal.Periodicidad = Periodicidad
        cInformacionGlobal.Meses = Meses
        cInformacionGlobal.Año = Año
    End Sub
    ''' <summary>
    ''' Adds one related UUID to the pending list and snapshots it. AgregarCFDIRelacionados must
    ''' follow to place these UUIDs in a group.
    ''' </summary>
    Public Sub AgregarCFDIRelacionado(Optional UUID As String = Nothing)
        Cfdis.Add(New ComprobanteCfdiRelacionadosCfdiRelacionado With {
            .UUID = UUID
            })
        cCFDIRelacionado = Cfdis.ToArray
    End Sub
    Public Sub AgregarCFDIRelacionados(TipoRelacion As String)
        ' The CfdiRelacionado UUIDs are copied from Cfdis, which is then cleared. Add the UUIDs
        ' first. A second group holds only the UUIDs added after the first.
        CFDIRelacionados.Add(New ComprobanteCfdiRelacionados With {
                             .TipoRelacion = TipoRelacion,
                             .CfdiRelacionado = Cfdis.ToArray
                             })
        Cfdis.Clear()
        cCFDIRelacionados = CFDIRelacionados.ToArray
    End Sub
    ''' <summary>
    ''' Stores the issuer. Its Rfc later drives the remote RFC check and the default output folder
    ''' in CrearFacturaXML.
    ''' </summary>
    Public Sub AgregarEmisor(Rfc As String, RegimenFiscal As String, Nombre As String,
                             Optional FacAtrAdquirente As String = Nothing)
        cEmisor.Rfc = Rfc
        cEmisor.Nombre = Nombre
        cEmisor.RegimenFiscal = RegimenFiscal
        cEmisor.FacAtrAdquirente = FacAtrAdquirente
    End Sub
    Public Sub AgregarReceptor(Rfc As String, UsoCFDI As String, Nombre As String, DomicilioFiscalReceptor As String, RegimenFiscalReceptor As String,
                               Optional ResidenciaFiscal As String = Nothing, Optional NumRegIdTrib As String = Nothing)
        cReceptor.Rfc = Rfc
        cReceptor.UsoCFDI = UsoCFDI
        cReceptor.Nombre = Nombre
        cReceptor.DomicilioFiscalReceptor = DomicilioFiscalReceptor
        ' ResidenciaFiscalSpecified is set only when a residence value is passed.
        If ResidenciaFiscal Is Nothing Then
            cReceptor.ResidenciaFiscal = False

        Else
            cReceptor.ResidenciaFiscal = ResidenciaFiscal
            cReceptor.ResidenciaFiscalSpecified = True
        End If
        cReceptor.NumRegIdTrib = NumRegIdTrib
        cReceptor.RegimenFiscalReceptor = RegimenFiscalReceptor
    End Sub
#Region "Impuestos Concepto"
    ''' <summary>
    ''' Solo se agrega si no quiero agregar impuestos a nivel concepto
    ''' </summary>
    ''' <param name="TrasladoImpuestoc"></param>
    ''' <param name="TrasladoBase"></param>
    ''' <param name="TrasladoTasaOCuota"></param>
    ''' <param name="TrasladoTipoFactor"></param>
    ''' <param name="TrasladoImporte"></param>
    ''' <param name="RetenidoImpuestoc"></param>
    ''' <param name="RetencionBase"></param>
    ''' <param name="RetencionTasaOCuota"></param>
    ''' <param name="RetencionTipoFactor"></param>
    ''' <param name="RetencionImporte"></param>
    Public Sub AgregarImpuestosConcepto(
                                        Optional TrasladoImpuestoc As String = Nothing,
                                        Optional TrasladoBase As String = Nothing,
                                        Optional TrasladoTasaOCuota As String = Nothing,
                                        Optional TrasladoTipoFactor As String = Nothing,
                                        Optional TrasladoImporte As String = Nothing,
                                        Optional RetenidoImpuestoc As String = Nothing,
                                        Optional RetencionBase As String = Nothing,
                                        Optional RetencionTasaOCuota As String = Nothing,
                                        Optional RetencionTipoFactor As String = Nothing,
                                        Optional RetencionImporte As String = Nothing)

        ' A transfer is added only when a non-empty base is given. Rows accumulate across calls
        ' into cImpuestosC.Traslados.
        If TrasladoBase <> "" And TrasladoBase <> Nothing Then
            cTraslado.Add(New ComprobanteConceptoImpuestosTraslado() With {
                            .Impuesto = TrasladoImpuestoc,
                            .Base = TrasladoBase,
                            .Importe = TrasladoImporte,
                            .ImporteSpecified = True,
                            .TasaOCuota = TrasladoTasaOCuota,
                            .TasaOCuotaSpecified = True,
                            .TipoFactor = TrasladoTipoFactor
                            })
            If cTraslado.Count <> 0 Then
                cImpuestosC.Traslados = cTraslado.ToArray
            End If

        End If
        ' A withholding is added only when a non-empty base is given. Like transfers, rows
        ' accumulate across calls.
        If RetencionBase <> "" And RetencionBase <> Nothing Then
            cRetencion.Add(New ComprobanteConceptoImpuestosRetencion() With {
                               .Impuesto = RetenidoImpuestoc,
                               .Base = RetencionBase,
                               .Importe = RetencionImporte,
                               .TasaOCuota = RetencionTasaOCuota,
                               .TipoFactor = RetencionTipoFactor
                               })
            If cRetencion.Count <> 0 Then
                cImpuestosC.Retenciones = cRetencion.ToArray

            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds invoice-level taxes and recomputes their totals. String amounts are converted to
    ''' Decimal when passed to the private helpers.
    ''' </summary>
    Public Sub AgregarImpuesto(
                        TrasladoBase As String,
                        TrasladoImpuesto As String,
                        TrasladoTipoFactor As String,
                        Optional TrasladoTasa As String = Nothing,
                        Optional TrasladoImporte As String = Nothing,
                        Optional RetenidoImpuesto As String = Nothing,
                        Optional RetenidoImporte As String = Nothing
                        )

        ' Withholdings are processed first, but the two helpers touch separate lists and totals,
        ' so the order does not change the result.
        AgregarRetenciones(RetenidoImpuesto, RetenidoImporte)
        AgregarTraslados(TrasladoBase, TrasladoImpuesto, TrasladoTipoFactor, TrasladoTasa, TrasladoImporte)
    End Sub
    ''' <summary>
    ''' Appends a withholding when a tax code is given. It then rewrites the total as the sum of all
    ''' withholdings so far.
    ''' </summary>
    Private Sub AgregarRetenciones(Optional RetenidoImpuesto As String = Nothing, Optional RetenidoImporte As Decimal = Nothing)
        If RetenidoImpuesto IsNot Nothing Then
            RetencionesI.Add(New ComprobanteImpuestosRetencion() With {
                    .Impuesto = RetenidoImpuesto,
                    .Importe = RetenidoImporte
                        })
        End If
        With cImpuestos
            If RetenidoImpuesto IsNot Nothing Then
                'INDICA QUE SE HA AGREGADO UN TOTAL
                .TotalImpuestosRetenidosSpecified = True

                'si se ha creado un objeto Retenciones  ImpuestosRetención se crean con anterioridad
                If RetencionesI.Count > 0 Then
                    .Retenciones = RetencionesI.ToArray
                End If
                ' The total is the sum of every stored Importe, formatted with two decimals. For
                ' example, rows of 10.666 and 5 give "15.67".
                If RetencionesI.Count > 0 Then
                    'crea un objeto de tipo ImpuestosRetenciones
                    .TotalImpuestosRetenidos = Format(.Retenciones.Sum(Function(n) n.Importe), "####0.00")
                Else
                    .TotalImpuestosRetenidos = "0.00"
                End If

            End If
        End With
        ' This overwrites Retenciones even when no row was added, replacing any array set earlier
        ' by impuestosNivelComprobante.
        Retenciones = RetencionesI.ToArray

    End Sub
    Private Sub AgregarTraslados(TrasladoBase As String, TrasladoImpuesto As String, TrasladoTipoFactor As String, Optional TrasladoTasa As String = Nothing, Optional TrasladoImporte As Decimal = Nothing)
        'SI EL IMPORTE TRASLADADO NO ES 0 O SE DA UNA BASE...
        If TrasladoImporte <> Nothing OrElse TrasladoBase IsNot Nothing Then
            TrasladosI.Add(New ComprobanteImpuestosTraslado() With {
                       .Base = TrasladoBase,
                       .Impuesto = TrasladoImpuesto,
                       .TipoFactor = TrasladoTipoFactor,
                       .TasaOCuota = TrasladoTasa,
                       .Importe = TrasladoImporte
                   })
        End If

        With cImpuestos
            If TrasladoBase IsNot Nothing Then
                'INDICA QUE SE HA AGREGADO UN TOTAL
                .TotalImpuestosTrasladadosSpecified = True
                'si se ha creado un objeto Traslados ImpuestosTraslado se crean con anterioridad
                If TrasladosI.Count > 0 Then
                    .Traslados = TrasladosI.ToArray
                End If
                ' The total is recomputed from all stored transfers. For example, amounts of 160
                ' and 16 give "176.00". If no row exists it is "0.00".
                If TrasladosI.Count > 0 Then
                    'crea un objeto de tipo ImpuestosTraslados
                    .TotalImpuestosTrasladados = Format(.Traslados.Sum(Function(n) n.Importe), "####0.00")
                Else
                    .TotalImpuestosTrasladados = "0.00"
                End If
            End If
        End With
        ' Traslados is replaced by this list's snapshot, so earlier impuestosNivelComprobante rows
        ' are dropped from it.
        Traslados = TrasladosI.ToArray

    End Sub
#End Region
#Region "Informacion aduana"
    ''' <summary>
    ''' Appends a customs document number. The list is never cleared, so the array holds all numbers
    ''' added so far.
    ''' </summary>
    Public Sub AgregarInformacionAduanera(NumeroPedimento As String)
        InformacionAduanera.Add(New ComprobanteConceptoInformacionAduanera With {
            .NumeroPedimento = NumeroPedimento
        })
        cInformacionAduanera = InformacionAduanera.ToArray
    End Sub
    ''' <summary>
    ''' Appends a property account number. Like the customs list, it accumulates across calls.
    ''' </summary>
    Public Sub AgregaroCuentaPredial(Numero As String)
        CuentaPredial.Add(New ComprobanteConceptoCuentaPredial With {
            .Numero = Numero
        })
        cCuentaPredial = CuentaPredial.ToArray
    End Sub
    ''' <summary>
    ''' Adds a customs number for the part that the next AgregarParte call will create.
    ''' </summary>
    Public Sub AgregarInformacionAduaneraP(NumeroPedimento As String)
        InformacionAduanerap.Add(New ComprobanteConceptoParteInformacionAduanera With {
            .NumeroPedimento = NumeroPedimento
        })
        cInformacionAduanerap = InformacionAduanerap.ToArray
    End Sub
    ''' <summary>
    ''' Creates one part with the customs numbers added since the previous part. Then it clears
    ''' them, so AgregarInformacionAduaneraP calls must come before their AgregarParte.
    ''' </summary>
    Public Sub AgregarParte(ClaveProdServ As String, Cantidad As String, Descripcion As String, _
                            Optional NoIdentificacion As String = Nothing, Optional Unidad As String = Nothing, _
                            Optional ValorUnitario As String = Nothing, Optional ValorUnitarioSpecified As Boolean = Nothing, Optional Importe As String = Nothing, Optional ImporteSpecified As Boolean = Nothing)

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
#End Region
    ''' <summary>
    ''' SI NO QUIERE PASAR UNA RUTA:
    ''' [C://Users//USER//Documentos//RFCEMISOR// SE CREA AUTOMATICAMENTE
    ''' DONDE USER= USUARIO DE WINDOWS
    ''' SI QUIERE AGREGAR UNA RUTA ASSEGURESE DE QUE TENGA EL \ O // AL FINAL
    ''' SOLO SE OCUPA PARA PRUEBAS
    ''' </summary>
    ''' <param name="Ruta"></param>
    ''' <param name="nameXML"></param>
    ''' <remarks></remarks>
    Public Function CrearFacturaXML(ZaltafenUser As String, ZaltafenPass As String, KeyFile As String, Pass As String, CerFile As String, ByRef Errores As String, Optional Ruta As String = Nothing, Optional nameXML As String = Nothing,
                                    Optional RutaCadena As String = "", Optional ByRef ErrorE As Exception = Nothing) As Boolean
        ' The invoice object, including the complement, is built before the RFC check. A failed
        ' check therefore leaves no file, but the object graph is already complete.
        Dim cxml As Comprobante = CrearXML()
        Dim RFCEmisor As String = cEmisor.Rfc
        Select Case RFCEmisor
            ' Issuer RFCs matching these two fixed values skip the remote lookup and go straight
            ' to file creation.
            Case "EKU9003173C9", "IIA040805DZ4"
            Case Else
                ' The request carries the reseller user and password parameters along with the
                ' issuer RFC, for the VerificarRFC registration service.
                Dim RegfcWS As VerificarRFC.[get] = New VerificarRFC.[get]
                RegfcWS.reseller_username = ZaltafenUser
                RegfcWS.reseller_password = ZaltafenPass
                RegfcWS.taxpayer_id = RFCEmisor
                Try
                    Dim proc As VerificarRFC.getResponse = New VerificarRFC.getResponse
                    Dim regfcSS As VerificarRFC.RegistrationSOAP = New VerificarRFC.RegistrationSOAP
                    proc = regfcSS.get(RegfcWS)
                    ' An empty message is success only when exactly one user comes back. A message
                    ' of "Authentication Failed" is reported as such, and any other message
                    ' becomes "RFC incorrecto".
                    If proc.getResult.message = Nothing Then
                        If proc.getResult.users.Length <> 1 Then
                            Errores = "RFC incorrecto"
                            Return False
                        End If
                    Else
                        If proc.getResult.message = "Authentication Failed" Then
                            Errores = "Authentication Failed"
                            Return False
                        Else
                            Errores = "RFC incorrecto"
                            Return False
                        End If
                    End If

                Catch ex As Exception
                    ' If the lookup call throws, the method returns False with the exception in
                    ' ErrorE.
                    ErrorE = ex
                    Return False
                End Try
        End Select
        '''' Nombre de usuario para obtener la raiz de usuario
        Try
            ' The default folder is the current Windows user's Documents folder plus the issuer
            ' RFC. For example, a user "ana" and RFC "X" give C:\Users\ana\Documents\X\.
            Dim NameMachine = Environment.UserName
            Dim nameDirectory As String = "CFDI"
            Dim rootCC As String = "C:\Users\" & NameMachine & "\Documents"
            Dim pathCFDI As String = rootCC & "\" & RFCEmisor & "\"
            ' A given Ruta replaces the default folder, with a trailing backslash added if
            ' missing.
            If Ruta <> "" Then
                If Ruta.Trim.EndsWith("\") Then
                    pathCFDI = Ruta
                Else
                    pathCFDI = Ruta & "\"
                End If
            End If
            ' The file name is upper-cased and ".XML" is stripped. For example, "factura.xml"
            ' becomes FACTURA.xml, and without a name the file is CFDI.xml.
            If nameXML <> "" Then
                nameDirectory = nameXML.ToUpper.Replace(".XML", "")
            End If
            My.Computer.FileSystem.CreateDirectory(pathCFDI)
            Dim nameXMLs As String = System.IO.Path.Combine(pathCFDI, nameDirectory & ".xml")
            ' An existing file of the same name is deleted, so each run overwrites the previous
            ' output.
            If System.IO.File.Exists(nameXMLs) Then
                System.IO.File.Delete(nameXMLs)
            End If
            Dim xr As XmlTextWriter
            xr = New XmlTextWriter(nameXMLs, System.Text.Encoding.UTF8)
            Dim xmlnamespaces As XmlSerializerNamespaces
            Dim remisSerializer As XmlSerializer
            xmlnamespaces = New XmlSerializerNamespaces
            ' The cfdi and xsi prefixes are registered so the output uses them instead of
            ' generated prefixes.
            xmlnamespaces.Add("cfdi", "http://www.sat.gob.mx/cfd/4")
            xmlnamespaces.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            remisSerializer = New XmlSerializer(GetType(Comprobante))
            Try
                remisSerializer.Serialize(xr, cxml, xmlnamespaces)
            Finally
                xr.Close()
            End Try
            Dim ds As XDocument = XDocument.Load(nameXMLs)
            Dim pathAppDomain = System.AppDomain.CurrentDomain.BaseDirectory
            ' A given RutaCadena is a folder that must contain cadenaoriginal_4_0.xslt. Otherwise
            ' the stylesheet is read from an XSLT subfolder of the application base directory.
            If RutaCadena <> "" Then
                RutaCadena = System.IO.Path.Combine(RutaCadena, "cadenaoriginal_4_0.xslt")
            End If
            If RutaCadena = "" Then
                RutaCadena = System.IO.Path.Combine(pathAppDomain, "XSLT\cadenaoriginal_4_0.xslt")
            End If
            ' The certificate and its number are written before the original string is computed,
            ' so the transform sees them. The seal is added only afterwards.
            AgregaCertificado(CerFile, ds)
            AgregaNoCertificado(CerFile, ds)
            ' pathCFDI is never empty here, so GetCadenaOriginal also writes the original string
            ' to a text file beside the XML.
            Dim cadena As String = GetCadenaOriginal(ds, RutaCadena, pathCFDI, nameDirectory)
            SellarXML(KeyFile, Pass, CerFile, ds, cadena)
            ' The signed document is saved before the empty-element cleanup, and saved again after
            ' it.
            ds.Save(nameXMLs)
            Dim salida As XDocument = XDocument.Parse(ds.ToString)
            ' This selects elements with no children, no attributes and no text. It makes one
            ' pass, so a parent left empty by these removals stays in the file.
            Dim nodosvacios = salida.Descendants _
                                   .Where(Function(d)
                                              Return d.Descendants.Count.Equals(0) And
                                              d.Attributes.Count.Equals(0) And
                                              d.Value.Equals("")
                                          End Function).Select(Function(d) d)
            nodosvacios.Remove()
            salida.Save(nameXMLs)

            Return True
        Catch ex As Exception
            ErrorE = ex
            Return False
        End Try
    End Function
    ''' <summary>
    ''' RECURSIVELY REMOVES EMPTY ATTRIBUTES AND NODES FROM XELEMENT
    ''' </summary>
    ''' <param name="el">XElmentent</param>
    ''' <param name="includeChilNodes">whether to search in child nodes or just the element itself</param>
    ''' <returns>XElmenent</returns>
    Private Function RemoveAllemptys(ByVal el As XElement, Optional ByVal includeChilNodes As Boolean = False) As XElement
        'validate extras attributes
        Dim At As XAttribute = el.LastAttribute
        ' The previous attribute is captured before a removal, because a removed attribute no
        ' longer links to its neighbours.
        Dim BAt As XAttribute = Nothing
        While At IsNot Nothing
            BAt = At.PreviousAttribute
            If At.Value = "" Then
                If At.Name = "Sello" Then
                Else
                    At.Remove()
                End If

            End If
            At = BAt
        End While

        ' Descendants already covers every level below the element. Each one is therefore cleaned
        ' without further recursion.
        If includeChilNodes Then
            For Each E As XElement In el.Descendants()
                Call RemoveAllemptys(E)
            Next
        End If
        Return el
    End Function
    ''' <summary>
    ''' VALIDA ESTRUCTURA BASADA EN EL XSD
    ''' </summary>
    ''' <param name="xml"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ValidarXML(xml As XDocument, Version As VersionCFDI, ByRef Errores As String, Optional ByVal xsdNameSpace As String = "") As Boolean
        ' Validates a document against the CFDI 4.0 schema and returns False with the messages
        ' when any are reported.
        Dim Resultado = True
        Dim settings As XmlReaderSettings = New XmlReaderSettings()
        If String.IsNullOrEmpty(xsdNameSpace) Then
            xsdNameSpace = "http://www.sat.gob.mx/cfd/4"
        End If
        ' Splitting the schema-location string on spaces, with empty entries dropped, leaves the
        ' namespace at index 0 and the xsd location at index 1.
        settings.Schemas.Add(xsdNameSpace, CStr(Schemma("CFDv40")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(1))
        TotErrores.Clear()
        settings.ValidationType = ValidationType.Schema
        settings.ValidationFlags = XmlSchemaValidationFlags.ReportValidationWarnings
        AddHandler settings.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        ' The document goes through a temporary file so that an XmlReader with the schema settings
        ' can read it. Reading to the end triggers every validation event.
        Dim tmp As String = System.IO.Path.GetTempFileName()
        xml.Save(tmp)
        Using reader As XmlReader = XmlReader.Create(tmp, settings)

            While reader.Read()
            End While

        End Using
        System.IO.File.Delete(tmp)
        ' TotErrores is cleared at the start of each validation. Warnings are collected too, so a
        ' warning alone makes the result False.
        If TotErrores.ToString <> "" Then
            Resultado = False
            Errores = TotErrores.ToString
        End If
        Return Resultado
    End Function
    ''' <summary>
    ''' Appends each error or warning message on its own line, for ValidarXML to return.
    ''' </summary>
    Private Sub settings_ValidationEventHandler(sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)
        TotErrores.Append(e.Message & vbNewLine)
    End Sub
    ''' <summary>
    ''' Produces the original string by applying the XSLT file to the document root. The root is
    ''' first stripped of empty attributes, in place, so the caller's document changes too.
    ''' </summary>
    Public Function GetCadenaOriginal(ByVal XMLstring As XDocument, fileXSLT As String, ruta As String, nameXML As String) As String
        Dim cadena As String
        Dim XmlNode As XElement = XMLstring.Root
        Call RemoveAllemptys(XmlNode, True)
        Dim nameTmp As String = System.IO.Path.GetTempFileName
        Dim nameTmp2 As String = System.IO.Path.GetTempFileName
        XmlNode.Save(nameTmp)
        Dim xslt As New XslCompiledTransform()
        ' Load the style sheet.
        xslt.Load(fileXSLT)
        ' Both input and output go through temporary files, and the result is read back as text.
        xslt.Transform(nameTmp, nameTmp2)

        xslt = Nothing
        Dim objReader As New StreamReader(nameTmp2)
        cadena = objReader.ReadToEnd()
        objReader.Close()
        ' The string is written to a file only when ruta is given, and ruta must end in a
        ' separator. For example, "C:\x\" with "CFDI" writes C:\x\cadenaPrueba_CFDI.txt. The
        ' temporary files are deleted on both branches.
        If ruta <> "" Then
            System.IO.File.WriteAllText(ruta & "cadenaPrueba_" & nameXML & ".txt", cadena)
            System.IO.File.Delete(nameTmp2)
            System.IO.File.Delete(nameTmp)
            fileXSLT = Nothing
            nameTmp2 = Nothing
            nameTmp = Nothing
            xslt = Nothing
            objReader.Dispose()
        Else
            System.IO.File.Delete(nameTmp2)
            System.IO.File.Delete(nameTmp)
        End If

        Return cadena

    End Function

    ''' <summary>
    ''' Signs the original string with the issuer's encrypted private key and stores the signature
    ''' in Sello.
    ''' </summary>
    Private Sub SellarXML(KeyFile As String, Pass As String, CerFile As String, ByRef XMLstring As XDocument, Cadena As String)
        Dim fileKey As Byte() = File.ReadAllBytes(KeyFile)
        ' BouncyCastle decrypts the key file with the password. A wrong password or an unexpected
        ' format throws, and CrearFacturaXML returns False with the exception.
        Dim keyPrivate As Org.BouncyCastle.Crypto.AsymmetricKeyParameter = PrivateKeyFactory.DecryptKey(Pass.ToCharArray, fileKey)
        ' The cast requires an RSA key. Any other key type throws InvalidCastException.
        Dim key As Org.BouncyCastle.Crypto.Parameters.RsaKeyParameters = CType(keyPrivate, Org.BouncyCastle.Crypto.Parameters.RsaKeyParameters)
        Dim sign As ISigner = SignerUtilities.GetSigner("SHA-256withRSA")
        sign.Init(True, key)
        ' The original string is signed as its UTF-8 bytes with SHA-256 and RSA. The Base64 of the
        ' signature becomes the Sello attribute.
        Dim cadenaBytes As Byte() = Encoding.UTF8.GetBytes(Cadena)
        sign.BlockUpdate(cadenaBytes, 0, cadenaBytes.Length)
        Dim firmaByte As Byte() = sign.GenerateSignature()
        Dim firmab64 As String = Convert.ToBase64String(firmaByte)
        XMLstring.Root.SetAttributeValue("Sello", firmab64)
        KeyFile = Nothing
        CerFile = Nothing
        Pass = Nothing
    End Sub
    ''' <summary>
    ''' Loads the certificate file and writes its raw DER bytes, Base64-encoded, into the root's
    ''' Certificado attribute.
    ''' </summary>
    Public Sub AgregaCertificado(CerFile As String, ByRef XMLstring As XDocument)
        Dim cspParameters As New CspParameters()
        cspParameters.KeyContainerName = CerFile
        Dim CryptoServices As New RSACryptoServiceProvider(cspParameters)
        CryptoServices.PersistKeyInCsp = False
        CryptoServices.Clear()
        Dim cerFirma As Security.Cryptography.X509Certificates.X509Certificate = Security.Cryptography.X509Certificates.X509Certificate.CreateFromCertFile(CerFile)
        Dim CadenaCert As String = cerFirma.ToString(True)
        Debug.WriteLine(CadenaCert)
        Dim data As Byte() = cerFirma.GetRawCertData()
        Dim certi = Convert.ToBase64String(data)
        XMLstring.Root.SetAttributeValue("Certificado", certi)
    End Sub

    ''' <summary>
    ''' Derives the certificate number from the certificate's hexadecimal serial string and writes
    ''' it into NoCertificado.
    ''' </summary>
    Public Sub AgregaNoCertificado(CerFile As String, ByRef XMLstring As XDocument)
        Dim cert As System.Security.Cryptography.X509Certificates.X509Certificate = System.Security.Cryptography.X509Certificates.X509Certificate.CreateFromCertFile(CerFile)
        Dim S = cert.GetSerialNumberString
        Dim C As New System.Security.Cryptography.X509Certificates.X509Certificate2(CerFile)
        Dim info As String = C.ToString(True)
        'No de Serie del Certificado del emisor para el SAT
        'en el Folio Fiscal se toma cada dos numeros alternados iniciando en cero y
        'poniendolos en un no serie para tener 20 digitos para el numero de serie
        Dim sn As String = ""
        ' The loop reads S at indices 1, 3, …, 39 and collects 20 characters. For example, S
        ' beginning "30313233" starts the number with "0123". S must have at least 40 characters,
        ' or Substring throws.
        For j = 1 To 1 + 39 Step 2
            sn = sn & (S.Substring(j, 1))
            ' The attribute is rewritten on each pass. The value that remains is the full
            ' 20-character string from the last pass.
            XMLstring.Root.SetAttributeValue("NoCertificado", sn)
        Next
    End Sub
End Class
