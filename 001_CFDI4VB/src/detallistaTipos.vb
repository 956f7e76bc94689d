Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

' Complemento detallista (detallista:detallista): las partes que detallista.xsd.vb e ISERALLB120.vb
' no tienen. Los importes que llegan como texto ya formado van como texto; uno en Nothing no se
' escribe. Un valor con xxxSpecified se escribe solo con él en True.

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaRequestForPaymentIdentification
    ''' <summary>
    ''' entityType is an enum element with no Specified flag, so it is always written. A new
    ''' instance writes the first member, INVOICE.
    ''' </summary>
    Public Property entityType As detallistaRequestForPaymentIdentificationEntityType
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaSpecialInstruction
    ''' <summary>
    ''' Each array entry becomes its own text element. A Nothing array writes none.
    ''' </summary>
    <XmlElementAttribute("text")>
    Public Property text As String()
    ''' <summary>
    ''' The code attribute is always written. An unset value comes out as AAB, the first member.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property code As detallistaSpecialInstructionCode
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaOrderIdentification
    ''' <summary>
    ''' One referenceIdentification element per entry, each carrying its type attribute and text
    ''' content.
    ''' </summary>
    <XmlElementAttribute("referenceIdentification")>
    Public Property referenceIdentification As detallistaOrderIdentificationReferenceIdentification()
    ''' <summary>
    ''' DataType date makes the serializer write only the year-month-day part. Any time of day held
    ''' in the Date is dropped.
    ''' </summary>
    <XmlElementAttribute(DataType:="date")> Public Property ReferenceDate As Date
    ''' <summary>
    ''' When reading, the serializer sets this to True if the document contained ReferenceDate. A
    ''' round-tripped object therefore keeps the element.
    ''' </summary>
    <XmlIgnoreAttribute()> Public Property ReferenceDateSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaOrderIdentificationReferenceIdentification
    <XmlAttributeAttribute()> Public Property type As detallistaOrderIdentificationReferenceIdentificationType
    ''' <summary>
    ''' XmlText places Value as the element's text content rather than as a child element. The
    ''' output looks like an element with type="ON" wrapping the value.
    ''' </summary>
    <XmlTextAttribute()> Public Property Value As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaReferenceIdentification
    ''' <summary>
    ''' type has no Specified flag, so it is always written, as AAE when unset.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property type As detallistaReferenceIdentificationType
    <XmlTextAttribute()> Public Property Value As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaDeliveryNote
    ''' <summary>
    ''' Unlike the order version, these entries are plain strings, so each referenceIdentification
    ''' element here has text only and no type attribute.
    ''' </summary>
    <XmlElementAttribute("referenceIdentification")>
    Public Property referenceIdentification As String()
    <XmlElementAttribute(DataType:="date")> Public Property ReferenceDate As Date
    ''' <summary>
    ''' Set to True by the serializer when a read document contains ReferenceDate.
    ''' </summary>
    <XmlIgnoreAttribute()> Public Property ReferenceDateSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaBuyer
    Public Property gln As String
    ''' <summary>
    ''' The contact chain goes Buyer, then contactInformation, then personOrDepartmentName, then
    ''' text. Leaving any level as Nothing omits that level and everything below it.
    ''' </summary>
    Public Property contactInformation As detallistaBuyerContactInformation
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaBuyerContactInformation
    Public Property personOrDepartmentName As detallistaBuyerContactInformationPersonOrDepartmentName
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaBuyerContactInformationPersonOrDepartmentName
    Public Property text As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaSeller
    Public Property gln As String
    ''' <summary>
    ''' gln is written before alternatePartyIdentification. Either one is omitted when Nothing.
    ''' </summary>
    Public Property alternatePartyIdentification As detallistaSellerAlternatePartyIdentification
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaSellerAlternatePartyIdentification
    ''' <summary>
    ''' The type attribute is always written, as SELLER_ASSIGNED_IDENTIFIER_FOR_A_PARTY when unset.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property type As detallistaSellerAlternatePartyIdentificationType
    <XmlTextAttribute()> Public Property Value As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaShipTo
    Public Property gln As String
    ''' <summary>
    ''' nameAndAddress here uses its own type, distinct from the InvoiceCreator and Customs address
    ''' types.
    ''' </summary>
    Public Property nameAndAddress As detallistaShipToNameAndAddress
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaInvoiceCreator
    Public Property gln As String
    Public Property alternatePartyIdentification As detallistaInvoiceCreatorAlternatePartyIdentification
    ''' <summary>
    ''' Children are written as gln, alternatePartyIdentification, nameAndAddress, in that order.
    ''' </summary>
    Public Property nameAndAddress As detallistaInvoiceCreatorNameAndAddress
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaInvoiceCreatorAlternatePartyIdentification
    <XmlAttributeAttribute()> Public Property type As detallistaInvoiceCreatorAlternatePartyIdentificationType
    ''' <summary>
    ''' Value is the text content; type is always written, VA by default.
    ''' </summary>
    <XmlTextAttribute()> Public Property Value As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaInvoiceCreatorNameAndAddress
    ''' <summary>
    ''' The four address parts become elements in this order, and each is omitted when Nothing.
    ''' </summary>
    Public Property name As String
    Public Property streetAddressOne As String
    Public Property city As String
    Public Property postalCode As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaCustoms
    Public Property gln As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaPaymentTermsNetPayment
    Public Property paymentTimePeriod As detallistaPaymentTermsNetPaymentPaymentTimePeriod
    ''' <summary>
    ''' netPaymentTermsType has no Specified flag, so it is always present, as BASIC_NET when unset.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property netPaymentTermsType As detallistaPaymentTermsNetPaymentNetPaymentTermsType
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaPaymentTermsNetPaymentPaymentTimePeriod
    Public Property timePeriodDue As detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDue
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDue
    ''' <summary>
    ''' value is a child element holding the number of periods as text.
    ''' </summary>
    Public Property value As String
    ''' <summary>
    ''' The enum has the single member DAYS, so this attribute is always written as
    ''' timePeriod="DAYS".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property timePeriod As detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDueTimePeriod
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaPaymentTermsDiscountPayment
    Public Property percentage As String
    ''' <summary>
    ''' discountType is always written, with ALLOWANCE_BY_PAYMENT_ON_TIME as the default.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property discountType As detallistaPaymentTermsDiscountPaymentDiscountType
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaShipmentDetail
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaAllowanceCharge
    ''' <summary>
    ''' The element is written only while specialServicesTypeSpecified is True. On read, the flag is
    ''' set True when the element was present.
    ''' </summary>
    Public Property specialServicesType As detallistaAllowanceChargeSpecialServicesType
    <XmlIgnoreAttribute()> Public Property specialServicesTypeSpecified As Boolean
    Public Property monetaryAmountOrPercentage As detallistaAllowanceChargeMonetaryAmountOrPercentage
    ''' <summary>
    ''' allowanceChargeType is always written, as ALLOWANCE_GLOBAL when unset.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property allowanceChargeType As detallistaAllowanceChargeAllowanceChargeType
    ''' <summary>
    ''' Unlike the line-item allowance, settlementType has no Specified flag here, so it is always
    ''' written, as BILL_BACK when unset.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property settlementType As detallistaAllowanceChargeSettlementType
    <XmlAttributeAttribute()> Public Property sequenceNumber As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaAllowanceChargeMonetaryAmountOrPercentage
    Public Property rate As detallistaAllowanceChargeMonetaryAmountOrPercentageRate
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaAllowanceChargeMonetaryAmountOrPercentageRate
    Public Property percentage As String
    ''' <summary>
    ''' The base enum has only INVOICE_VALUE, so every rate element carries base="INVOICE_VALUE".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property base As detallistaAllowanceChargeMonetaryAmountOrPercentageRateBase
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItem
    ''' <summary>
    ''' Child elements come out in declaration order, from tradeItemIdentification through
    ''' totalLineAmount. Any child left Nothing is skipped, and array properties left Nothing write
    ''' nothing.
    ''' </summary>
    Public Property tradeItemIdentification As detallistaLineItemTradeItemIdentification
    <XmlElementAttribute("alternateTradeItemIdentification")>
    Public Property alternateTradeItemIdentification As detallistaLineItemAlternateTradeItemIdentification()
    Public Property tradeItemDescriptionInformation As detallistaLineItemTradeItemDescriptionInformation
    Public Property invoicedQuantity As detallistaLineItemInvoicedQuantity
    ''' <summary>
    ''' The element name is aditionalQuantity spelled as given. Each entry is written as its own
    ''' element with no wrapper.
    ''' </summary>
    <XmlElementAttribute("aditionalQuantity")>
    Public Property aditionalQuantity As detallistaLineItemAditionalQuantity()
    Public Property grossPrice As detallistaLineItemGrossPrice
    Public Property netPrice As detallistaLineItemNetPrice
    Public Property AdditionalInformation As detallistaLineItemAdditionalInformation
    <XmlElementAttribute("Customs")>
    Public Property Customs As detallistaLineItemCustoms()
    Public Property LogisticUnits As detallistaLineItemLogisticUnits
    Public Property palletInformation As detallistaLineItemPalletInformation
    ''' <summary>
    ''' The property name becomes a wrapper element named extendedAttributes containing one
    ''' lotNumber element per entry. An empty array still writes the empty wrapper.
    ''' </summary>
    <XmlArrayItemAttribute("lotNumber", IsNullable:=False)>
    Public Property extendedAttributes As detallistaLineItemLotNumber()
    <XmlElementAttribute("allowanceCharge")>
    Public Property allowanceCharge As detallistaLineItemAllowanceCharge()
    <XmlElementAttribute("tradeItemTaxInformation")>
    Public Property tradeItemTaxInformation As detallistaLineItemTradeItemTaxInformation()
    Public Property totalLineAmount As detallistaLineItemTotalLineAmount
    ''' <summary>
    ''' type and number are plain string attributes, omitted when Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property type As String
    <XmlAttributeAttribute()> Public Property number As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemTradeItemIdentification
    Public Property gtin As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemAlternateTradeItemIdentification
    <XmlAttributeAttribute()> Public Property type As detallistaLineItemAlternateTradeItemIdentificationType
    ''' <summary>
    ''' XmlText on a string array writes the entries one after another as the element content, with
    ''' no separator. For example, {"75", "01"} becomes "7501".
    ''' </summary>
    <XmlTextAttribute()> Public Property Text As String()
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemTradeItemDescriptionInformation
    Public Property longText As String
    ''' <summary>
    ''' language is written only when languageSpecified is True. With ES as the first member, an
    ''' unset language that is forced on writes "ES".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property language As detallistaLineItemTradeItemDescriptionInformationLanguage
    <XmlIgnoreAttribute()> Public Property languageSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemInvoicedQuantity
    <XmlAttributeAttribute()> Public Property unitOfMeasure As String
    ''' <summary>
    ''' The same string-array text rule applies here: entries are run together as the quantity text.
    ''' </summary>
    <XmlTextAttribute()> Public Property Text As String()
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemAditionalQuantity
    ''' <summary>
    ''' QuantityType is always written, as NUM_CONSUMER_UNITS when unset.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property QuantityType As detallistaLineItemAditionalQuantityQuantityType
    <XmlTextAttribute()> Public Property Text As String()
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemGrossPrice
    ''' <summary>
    ''' Gross and net price amounts are preformatted strings, omitted when Nothing.
    ''' </summary>
    Public Property Amount As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemNetPrice
    Public Property Amount As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemAdditionalInformation
    Public Property referenceIdentification As detallistaLineItemAdditionalInformationReferenceIdentification
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemAdditionalInformationReferenceIdentification
    ''' <summary>
    ''' The enum's only member is ON, so the attribute is always type="ON".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property type As detallistaLineItemAdditionalInformationReferenceIdentificationType
    <XmlTextAttribute()> Public Property Value As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemCustoms
    Public Property gln As String
    Public Property alternatePartyIdentification As detallistaLineItemCustomsAlternatePartyIdentification
    ''' <summary>
    ''' This ReferenceDate has no Specified flag, so it is always written. An unset Date holds its
    ''' minimum value and is written as "0001-01-01".
    ''' </summary>
    <XmlElementAttribute(DataType:="date")> Public Property ReferenceDate As Date
    Public Property nameAndAddress As detallistaLineItemCustomsNameAndAddress
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemCustomsAlternatePartyIdentification
    ''' <summary>
    ''' TN is the only member, so type is always "TN".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property type As detallistaLineItemCustomsAlternatePartyIdentificationType
    <XmlTextAttribute()> Public Property Value As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemCustomsNameAndAddress
    Public Property name As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemLogisticUnits
    Public Property serialShippingContainerCode As detallistaLineItemLogisticUnitsSerialShippingContainerCode
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemLogisticUnitsSerialShippingContainerCode
    ''' <summary>
    ''' type is always written, as BJ when unset, with Value as the element text.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property type As detallistaLineItemLogisticUnitsSerialShippingContainerCodeType
    <XmlTextAttribute()> Public Property Value As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemPalletInformation
    ''' <summary>
    ''' palletQuantity is text; description and transport follow it in this order.
    ''' </summary>
    Public Property palletQuantity As String
    Public Property description As detallistaLineItemPalletInformationDescription
    Public Property transport As detallistaLineItemPalletInformationTransport
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemPalletInformationDescription
    <XmlAttributeAttribute()> Public Property type As detallistaLineItemPalletInformationDescriptionType
    ''' <summary>
    ''' Text entries are concatenated as the element content. Type values such as PALLET_80x100 are
    ''' written exactly as the member name.
    ''' </summary>
    <XmlTextAttribute()> Public Property Text As String()
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemPalletInformationTransport
    ''' <summary>
    ''' methodOfPayment is an enum element with no Specified flag, so it always appears, as
    ''' PREPAID_BY_SELLER when unset.
    ''' </summary>
    Public Property methodOfPayment As detallistaLineItemPalletInformationTransportMethodOfPayment
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemLotNumber
    ''' <summary>
    ''' productionDate is written as a date-only attribute, and only when productionDateSpecified is
    ''' True. Value supplies the lot number as the element text.
    ''' </summary>
    <XmlAttributeAttribute(DataType:="date")> Public Property productionDate As Date
    <XmlIgnoreAttribute()> Public Property productionDateSpecified As Boolean
    <XmlTextAttribute()> Public Property Value As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemAllowanceCharge
    Public Property specialServicesType As detallistaLineItemAllowanceChargeSpecialServicesType
    ''' <summary>
    ''' Set by the serializer when a read document contains specialServicesType. It must be True for
    ''' the element to be written.
    ''' </summary>
    <XmlIgnoreAttribute()> Public Property specialServicesTypeSpecified As Boolean
    Public Property monetaryAmountOrPercentage As detallistaLineItemAllowanceChargeMonetaryAmountOrPercentage
    <XmlAttributeAttribute()> Public Property allowanceChargeType As detallistaLineItemAllowanceChargeAllowanceChargeType
    ''' <summary>
    ''' settlementType is optional here through settlementTypeSpecified, so leaving the flag False
    ''' omits the attribute even though the enum still holds OFF_INVOICE.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property settlementType As detallistaLineItemAllowanceChargeSettlementType
    <XmlIgnoreAttribute()> Public Property settlementTypeSpecified As Boolean
    <XmlAttributeAttribute()> Public Property sequenceNumber As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemAllowanceChargeMonetaryAmountOrPercentage
    ''' <summary>
    ''' percentagePerUnit is text and is written before ratePerUnit. Either one is omitted when
    ''' Nothing.
    ''' </summary>
    Public Property percentagePerUnit As String
    Public Property ratePerUnit As detallistaLineItemAllowanceChargeMonetaryAmountOrPercentageRatePerUnit
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemAllowanceChargeMonetaryAmountOrPercentageRatePerUnit
    Public Property amountPerUnit As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemTradeItemTaxInformationTradeItemTaxAmount
    ''' <summary>
    ''' Both Decimals are always written, "0" when unset, in invariant-culture format; for example,
    ''' 16.00 is written as "16.00".
    ''' </summary>
    Public Property taxPercentage As Decimal
    Public Property taxAmount As Decimal
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemTotalLineAmount
    ''' <summary>
    ''' grossAmount precedes netAmount. Each holds a Decimal Amount that is always written once its
    ''' parent element exists.
    ''' </summary>
    Public Property grossAmount As detallistaLineItemTotalLineAmountGrossAmount
    Public Property netAmount As detallistaLineItemTotalLineAmountNetAmount
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemTotalLineAmountGrossAmount
    Public Property Amount As Decimal
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaLineItemTotalLineAmountNetAmount
    Public Property Amount As Decimal
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista")>
Public Class detallistaTotalAmount
    ''' <summary>
    ''' Amount is always written; an untouched total produces "0".
    ''' </summary>
    Public Property Amount As Decimal
End Class

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaDocumentStatus
    ''' <summary>
    ''' Enum members serialize by their names. ORIGINAL is the value of any unassigned field of this
    ''' type.
    ''' </summary>
    ORIGINAL
    COPY
    REEMPLAZA
    DELETE
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaRequestForPaymentIdentificationEntityType
    ''' <summary>
    ''' Names with underscores, such as DEBIT_NOTE, appear verbatim in the XML text.
    ''' </summary>
    INVOICE
    DEBIT_NOTE
    CREDIT_NOTE
    LEASE_RECEIPT
    HONORARY_RECEIPT
    PARTIAL_INVOICE
    TRANSPORT_DOCUMENT
    AUTO_INVOICE
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaSpecialInstructionCode
    AAB
    DUT
    PUR
    ZZZ
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaOrderIdentificationReferenceIdentificationType
    ''' <summary>
    ''' The brackets only escape the VB keyword; the XML text is plain ON.
    ''' </summary>
    [ON]
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaReferenceIdentificationType
    AAE
    ATZ
    AWR
    DQ
    IV
    ''' <summary>
    ''' [ON] is written as ON. AAE is the default for an unset field.
    ''' </summary>
    [ON]
    TD
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaSellerAlternatePartyIdentificationType
    SELLER_ASSIGNED_IDENTIFIER_FOR_A_PARTY
    IEPS_REFERENCE
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaInvoiceCreatorAlternatePartyIdentificationType
    VA
    IA
    IT
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaCurrencyCurrencyISOCode
    ''' <summary>
    ''' Currency codes are written exactly as listed. Reading text other than these three fails
    ''' deserialization.
    ''' </summary>
    MXN
    XEU
    USD
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaCurrencyCurrencyFunction
    BILLING_CURRENCY
    PRICE_CURRENCY
    PAYMENT_CURRENCY
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaPaymentTermsPaymentTermsEvent
    DATE_OF_INVOICE
    EFFECTIVE_DATE
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaPaymentTermsPaymentTermsRelationTime
    ''' <summary>
    ''' With a single member, any field of this type serializes as REFERENCE_AFTER.
    ''' </summary>
    REFERENCE_AFTER
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaPaymentTermsNetPaymentNetPaymentTermsType
    BASIC_NET
    END_OF_MONTH
    BASIC_DISCOUNT_OFFERED
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaPaymentTermsNetPaymentPaymentTimePeriodTimePeriodDueTimePeriod
    ''' <summary>
    ''' DAYS is the only accepted period; reading any other text raises an error.
    ''' </summary>
    DAYS
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaPaymentTermsDiscountPaymentDiscountType
    ALLOWANCE_BY_PAYMENT_ON_TIME
    SANCTION
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaAllowanceChargeAllowanceChargeType
    ALLOWANCE_GLOBAL
    CHARGE_GLOBAL
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaAllowanceChargeSettlementType
    BILL_BACK
    OFF_INVOICE
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaAllowanceChargeSpecialServicesType
    ''' <summary>
    ''' These thirty codes are repeated in the line-item and total allowance enums as separate
    ''' types. Editing one list does not change the others, and values cannot be assigned between
    ''' the types without conversion.
    ''' </summary>
    AA
    AAB
    ABZ
    ADO
    ADS
    ADT
    AFH
    AJ
    CAC
    COD
    DA
    DI
    EAA
    EAB
    FA
    FG
    FI
    HD
    PAD
    PI
    QD
    RAA
    SAB
    TAE
    TD
    TS
    TX
    UM
    VAB
    ZZZ
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaAllowanceChargeMonetaryAmountOrPercentageRateBase
    ''' <summary>
    ''' Only INVOICE_VALUE exists, so there is no way to express another base.
    ''' </summary>
    INVOICE_VALUE
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemAlternateTradeItemIdentificationType
    BUYER_ASSIGNED
    SUPPLIER_ASSIGNED
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemTradeItemDescriptionInformationLanguage
    ES
    EN
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemAditionalQuantityQuantityType
    NUM_CONSUMER_UNITS
    FREE_GOODS
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemAdditionalInformationReferenceIdentificationType
    [ON]
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemCustomsAlternatePartyIdentificationType
    TN
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemLogisticUnitsSerialShippingContainerCodeType
    BJ
    SRV
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemPalletInformationDescriptionType
    EXCHANGE_PALLETS
    RETURN_PALLETS
    ''' <summary>
    ''' The member name is written as-is, including the lowercase x.
    ''' </summary>
    PALLET_80x100
    ''' <summary>
    ''' [CASE] escapes a VB keyword and is written as CASE.
    ''' </summary>
    [CASE]
    BOX
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemPalletInformationTransportMethodOfPayment
    PREPAID_BY_SELLER
    PAID_BY_BUYER
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemAllowanceChargeAllowanceChargeType
    ''' <summary>
    ''' Same names as the document-level allowance type, but a separate enum.
    ''' </summary>
    ALLOWANCE_GLOBAL
    CHARGE_GLOBAL
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemAllowanceChargeSettlementType
    ''' <summary>
    ''' OFF_INVOICE is first, so it is the value held when the field is not assigned.
    ''' </summary>
    OFF_INVOICE
    CHARGE_TO_BE_PAID_BY_VENDOR
    CHARGE_TO_BE_PAID_BY_CUSTOMER
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemAllowanceChargeSpecialServicesType
    ''' <summary>
    ''' This is the line-item copy of the thirty special-service codes. It serializes the same text
    ''' as the document-level list.
    ''' </summary>
    AA
    AAB
    ABZ
    ADO
    ADS
    ADT
    AFH
    AJ
    CAC
    COD
    DA
    DI
    EAA
    EAB
    FA
    FG
    FI
    HD
    PAD
    PI
    QD
    RAA
    SAB
    TAE
    TD
    TS
    TX
    UM
    VAB
    ZZZ
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemTradeItemTaxInformationTaxTypeDescription
    GST
    VAT
    LAC
    AAA
    ''' <summary>
    ''' [ADD] escapes the keyword and serializes as ADD.
    ''' </summary>
    [ADD]
    FRE
    LOC
    STT
    OTH
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaLineItemTradeItemTaxInformationTaxCategory
    ''' <summary>
    ''' TRANSFERIDO is the default for an unassigned field.
    ''' </summary>
    TRANSFERIDO
    RETENIDO
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaTotalAllowanceChargeAllowanceOrChargeType
    ''' <summary>
    ''' ALLOWANCE is the default for an unassigned field.
    ''' </summary>
    ALLOWANCE
    CHARGE
End Enum

'''<remarks/>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/detallista"), System.SerializableAttribute()>
Public Enum detallistaTotalAllowanceChargeSpecialServicesType
    ''' <summary>
    ''' This is the total-level copy of the same thirty codes. AA is written when a field of this
    ''' type is never set.
    ''' </summary>
    AA
    AAB
    ABZ
    ADO
    ADS
    ADT
    AFH
    AJ
    CAC
    COD
    DA
    DI
    EAA
    EAB
    FA
    FG
    FI
    HD
    PAD
    PI
    QD
    RAA
    SAB
    TAE
    TD
    TS
    TX
    UM
    VAB
    ZZZ
End Enum
