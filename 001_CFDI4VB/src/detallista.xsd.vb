' Models the detallista retail complement as XmlSerializer data classes in the detallista
' namespace. The root detallista holds single sections as child objects, repeatable sections as
' arrays, and three attributes that its constructor presets. The nested classes shown here
' (ship-to name and address, currency, payment terms) follow the same pattern one level down.
' Values flow only through property getters and setters; no member validates or computes anything.
' Optional value-type members reach the XML only while their Specified flag is True.
Option Strict Off
Option Explicit On

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista"),  _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/detallista", IsNullable:=false)>  _
Public Class detallista

    ''' <summary>
    ''' No member sets an explicit Order, so XmlSerializer emits child elements in declaration
    ''' order. Moving a property changes element order in the output, which a schema sequence can
    ''' reject.
    ''' </summary>
    Private requestForPaymentIdentificationField As detallistaRequestForPaymentIdentification

    ''' <summary>
    ''' The XmlElement attribute flattens this array: each entry becomes a sibling
    ''' specialInstruction element directly under detallista, with no wrapper. A Nothing or empty
    ''' array writes none.
    ''' </summary>
    Private specialInstructionField() As detallistaSpecialInstruction

    Private orderIdentificationField As detallistaOrderIdentification

    ''' <summary>
    ''' Unlike the flat arrays, AdditionalInformation is written as a wrapper element holding
    ''' referenceIdentification children. With IsNullable True, a Nothing entry is written as an
    ''' element marked xsi:nil instead of being skipped.
    ''' </summary>
    Private additionalInformationField() As detallistaReferenceIdentification

    ''' <summary>
    ''' Single-object sections like this one are written as one child element named after the
    ''' property, and omitted when Nothing.
    ''' </summary>
    Private deliveryNoteField As detallistaDeliveryNote

    Private buyerField As detallistaBuyer

    Private sellerField As detallistaSeller

    Private shipToField As detallistaShipTo

    Private invoiceCreatorField As detallistaInvoiceCreator

    ''' <summary>
    ''' Customs, currency, allowanceCharge, lineItem and TotalAllowanceCharge all use the flat
    ''' XmlElement form. Three lineItem entries, for example, produce three consecutive lineItem
    ''' elements.
    ''' </summary>
    Private customsField() As detallistaCustoms

    Private currencyField() As detallistaCurrency

    Private paymentTermsField As detallistaPaymentTerms

    Private shipmentDetailField As detallistaShipmentDetail

    Private allowanceChargeField() As detallistaAllowanceCharge

    Private lineItemField() As detallistaLineItem

    Private totalAmountField As detallistaTotalAmount

    Private totalAllowanceChargeField() As detallistaTotalAllowanceCharge

    ''' <summary>
    ''' type, contentVersion and documentStructureVersion are string attributes preset by the
    ''' constructor. They are left out of the XML only if a caller sets them to Nothing.
    ''' </summary>
    Private typeField As String

    Private contentVersionField As String

    Private documentStructureVersionField As String

    ''' <summary>
    ''' An enum attribute with no Specified companion, so it is always written. When never assigned,
    ''' it takes the enum's default value.
    ''' </summary>
    Private documentStatusField As detallistaDocumentStatus

    '''<remarks/>
    Public Property requestForPaymentIdentification() As detallistaRequestForPaymentIdentification
        Get
            Return Me.requestForPaymentIdentificationField
        End Get
        Set(ByVal value As detallistaRequestForPaymentIdentification)
            Me.requestForPaymentIdentificationField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("specialInstruction")> _
    Public Property specialInstruction() As detallistaSpecialInstruction()
        Get
            Return Me.specialInstructionField
        End Get
        Set(ByVal value As detallistaSpecialInstruction())
            Me.specialInstructionField = value
        End Set
    End Property

    '''<remarks/>
    Public Property orderIdentification() As detallistaOrderIdentification
        Get
            Return Me.orderIdentificationField
        End Get
        Set(ByVal value As detallistaOrderIdentification)
            Me.orderIdentificationField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("referenceIdentification", IsNullable:=true)> _
    Public Property AdditionalInformation() As detallistaReferenceIdentification()
        Get
            Return Me.additionalInformationField
        End Get
        Set(ByVal value As detallistaReferenceIdentification())
            Me.additionalInformationField = value
        End Set
    End Property

    '''<remarks/>
    Public Property DeliveryNote() As detallistaDeliveryNote
        Get
            Return Me.deliveryNoteField
        End Get
        Set(ByVal value As detallistaDeliveryNote)
            Me.deliveryNoteField = value
        End Set
    End Property

    '''<remarks/>
    Public Property buyer() As detallistaBuyer
        Get
            Return Me.buyerField
        End Get
        Set(ByVal value As detallistaBuyer)
            Me.buyerField = value
        End Set
    End Property

    '''<remarks/>
    Public Property seller() As detallistaSeller
        Get
            Return Me.sellerField
        End Get
        Set(ByVal value As detallistaSeller)
            Me.sellerField = value
        End Set
    End Property

    '''<remarks/>
    Public Property shipTo() As detallistaShipTo
        Get
            Return Me.shipToField
        End Get
        Set(ByVal value As detallistaShipTo)
            Me.shipToField = value
        End Set
    End Property

    '''<remarks/>
    Public Property InvoiceCreator() As detallistaInvoiceCreator
        Get
            Return Me.invoiceCreatorField
        End Get
        Set(ByVal value As detallistaInvoiceCreator)
            Me.invoiceCreatorField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Customs")> _
    Public Property Customs() As detallistaCustoms()
        Get
            Return Me.customsField
        End Get
        Set(ByVal value As detallistaCustoms())
            Me.customsField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("currency")> _
    Public Property currency() As detallistaCurrency()
        Get
            Return Me.currencyField
        End Get
        Set(ByVal value As detallistaCurrency())
            Me.currencyField = value
        End Set
    End Property

    '''<remarks/>
    Public Property paymentTerms() As detallistaPaymentTerms
        Get
            Return Me.paymentTermsField
        End Get
        Set(ByVal value As detallistaPaymentTerms)
            Me.paymentTermsField = value
        End Set
    End Property

    '''<remarks/>
    Public Property shipmentDetail() As detallistaShipmentDetail
        Get
            Return Me.shipmentDetailField
        End Get
        Set(ByVal value As detallistaShipmentDetail)
            Me.shipmentDetailField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("allowanceCharge")> _
    Public Property allowanceCharge() As detallistaAllowanceCharge()
        Get
            Return Me.allowanceChargeField
        End Get
        Set(ByVal value As detallistaAllowanceCharge())
            Me.allowanceChargeField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("lineItem")> _
    Public Property lineItem() As detallistaLineItem()
        Get
            Return Me.lineItemField
        End Get
        Set(ByVal value As detallistaLineItem())
            Me.lineItemField = value
        End Set
    End Property

    '''<remarks/>
    Public Property totalAmount() As detallistaTotalAmount
        Get
            Return Me.totalAmountField
        End Get
        Set(ByVal value As detallistaTotalAmount)
            Me.totalAmountField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("TotalAllowanceCharge")> _
    Public Property TotalAllowanceCharge() As detallistaTotalAllowanceCharge()
        Get
            Return Me.totalAllowanceChargeField
        End Get
        Set(ByVal value As detallistaTotalAllowanceCharge())
            Me.totalAllowanceChargeField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property type() As String
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As String)
            Me.typeField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property contentVersion() As String
        Get
            Return Me.contentVersionField
        End Get
        Set(ByVal value As String)
            Me.contentVersionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property documentStructureVersion() As String
        Get
            Return Me.documentStructureVersionField
        End Get
        Set(ByVal value As String)
            Me.documentStructureVersionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property documentStatus() As detallistaDocumentStatus
        Get
            Return Me.documentStatusField
        End Get
        Set(ByVal value As detallistaDocumentStatus)
            Me.documentStatusField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer calls this constructor before reading, so the three presets are replaced by
    ''' any values present in the incoming document.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.typeField = "SimpleInvoiceType"
        Me.contentVersionField = "1.3.1"
        Me.documentStructureVersionField = "AMC8.1"
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Class detallistaShipToNameAndAddress

    ''' <summary>
    ''' Each string array is written as repeated elements of the same name, one per entry. For
    ''' example, two names produce two name elements in order, and a Nothing array produces none.
    ''' </summary>
    Private nameField() As String

    Private streetAddressOneField() As String

    Private cityField() As String

    Private postalCodeField() As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("name")> _
    Public Property name() As String()
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String())
            Me.nameField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("streetAddressOne")> _
    Public Property streetAddressOne() As String()
        Get
            Return Me.streetAddressOneField
        End Get
        Set(ByVal value As String())
            Me.streetAddressOneField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("city")> _
    Public Property city() As String()
        Get
            Return Me.cityField
        End Get
        Set(ByVal value As String())
            Me.cityField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("postalCode")> _
    Public Property postalCode() As String()
        Get
            Return Me.postalCodeField
        End Get
        Set(ByVal value As String())
            Me.postalCodeField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer requires a public parameterless constructor. Nothing is initialized here, so
    ''' every array starts as Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Class detallistaCurrency

    ''' <summary>
    ''' Written as repeated currencyFunction elements inside the currency element, with no wrapper.
    ''' </summary>
    Private currencyFunctionField() As detallistaCurrencyCurrencyFunction

    ''' <summary>
    ''' rateOfChange has no XmlAttribute, so it becomes a child element. It is written only while
    ''' rateOfChangeSpecified is True, which keeps an unset 0 out of the XML.
    ''' </summary>
    Private rateOfChangeField As Decimal

    Private rateOfChangeFieldSpecified As Boolean

    ''' <summary>
    ''' The ISO code enum attribute has no Specified flag, so it is always emitted, even when never
    ''' assigned.
    ''' </summary>
    Private currencyISOCodeField As detallistaCurrencyCurrencyISOCode

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("currencyFunction")> _
    Public Property currencyFunction() As detallistaCurrencyCurrencyFunction()
        Get
            Return Me.currencyFunctionField
        End Get
        Set(ByVal value As detallistaCurrencyCurrencyFunction())
            Me.currencyFunctionField = value
        End Set
    End Property

    '''<remarks/>
    Public Property rateOfChange() As Decimal
        Get
            Return Me.rateOfChangeField
        End Get
        Set(ByVal value As Decimal)
            Me.rateOfChangeField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property rateOfChangeSpecified() As Boolean
        Get
            Return Me.rateOfChangeFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.rateOfChangeFieldSpecified = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property currencyISOCode() As detallistaCurrencyCurrencyISOCode
        Get
            Return Me.currencyISOCodeField
        End Get
        Set(ByVal value As detallistaCurrencyCurrencyISOCode)
            Me.currencyISOCodeField = value
        End Set
    End Property

    ''' <summary>
    ''' Present so XmlSerializer can construct instances. Leaves every member at its default.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Class detallistaPaymentTerms

    ''' <summary>
    ''' netPayment and discountPayment become child elements and are omitted when Nothing.
    ''' </summary>
    Private netPaymentField As detallistaPaymentTermsNetPayment

    Private discountPaymentField As detallistaPaymentTermsDiscountPayment

    Private paymentTermsEventField As detallistaPaymentTermsPaymentTermsEvent

    ''' <summary>
    ''' Controls whether the paymentTermsEvent attribute is written; the serializer sets it to True
    ''' when the attribute is read. If a caller assigns the event without setting this flag, the
    ''' event never appears in the XML.
    ''' </summary>
    Private paymentTermsEventFieldSpecified As Boolean

    Private paymentTermsRelationTimeField As detallistaPaymentTermsPaymentTermsRelationTime

    ''' <summary>
    ''' Works the same way for PaymentTermsRelationTime. Pairing is by property name, so
    ''' PaymentTermsRelationTime and PaymentTermsRelationTimeSpecified must keep matching names even
    ''' though the backing fields are spelled differently.
    ''' </summary>
    Private paymentTermsRelationTimeFieldSpecified As Boolean

    '''<remarks/>
    Public Property netPayment() As detallistaPaymentTermsNetPayment
        Get
            Return Me.netPaymentField
        End Get
        Set(ByVal value As detallistaPaymentTermsNetPayment)
            Me.netPaymentField = value
        End Set
    End Property

    '''<remarks/>
    Public Property discountPayment() As detallistaPaymentTermsDiscountPayment
        Get
            Return Me.discountPaymentField
        End Get
        Set(ByVal value As detallistaPaymentTermsDiscountPayment)
            Me.discountPaymentField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property paymentTermsEvent() As detallistaPaymentTermsPaymentTermsEvent
        Get
            Return Me.paymentTermsEventField
        End Get
        Set(ByVal value As detallistaPaymentTermsPaymentTermsEvent)
            Me.paymentTermsEventField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property paymentTermsEventSpecified() As Boolean
        Get
            Return Me.paymentTermsEventFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.paymentTermsEventFieldSpecified = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property PaymentTermsRelationTime() As detallistaPaymentTermsPaymentTermsRelationTime
        Get
            Return Me.paymentTermsRelationTimeField
        End Get
        Set(ByVal value As detallistaPaymentTermsPaymentTermsRelationTime)
            Me.paymentTermsRelationTimeField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PaymentTermsRelationTimeSpecified() As Boolean
        Get
            Return Me.paymentTermsRelationTimeFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.paymentTermsRelationTimeFieldSpecified = value
        End Set
    End Property

    ''' <summary>
    ''' Parameterless constructor for XmlSerializer. Both Specified flags start False, so neither
    ''' enum attribute is written until a caller sets them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
End Class
