' Holds two XmlSerializer mapping types for the detallista complement: tax information for a line
' item's trade item, and a document-level allowance or charge. Most properties carry no XML
' attribute, so they are written as child elements named exactly like the properties, case
' included. Only allowanceOrChargeType becomes an attribute. Optional value members use XmlIgnore
' Specified flags that must be set True for the member to appear.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Class detallistaLineItemTradeItemTaxInformation
    
    ''' <summary>
    ''' Becomes a taxTypeDescription child element whose content comes from its own type's mapping.
    ''' Being a reference with no flag, it is simply omitted when Nothing.
    ''' </summary>
    Private taxTypeDescriptionField As detallistaLineItemTradeItemTaxInformationTaxTypeDescription
    
    ''' <summary>
    ''' A Nothing string writes no referenceNumber element. An empty string writes an empty one.
    ''' </summary>
    Private referenceNumberField As String
    
    ''' <summary>
    ''' Nested object written as a tradeItemTaxAmount element. Nothing omits it.
    ''' </summary>
    Private tradeItemTaxAmountField As detallistaLineItemTradeItemTaxInformationTradeItemTaxAmount
    
    Private taxCategoryField As detallistaLineItemTradeItemTaxInformationTaxCategory
    
    ''' <summary>
    ''' taxCategory is written only while this is True, so assigning taxCategory alone is not
    ''' enough. After reading, it reports whether the element was present.
    ''' </summary>
    Private taxCategoryFieldSpecified As Boolean
    
    Public Property taxTypeDescription() As detallistaLineItemTradeItemTaxInformationTaxTypeDescription
        Get
            Return Me.taxTypeDescriptionField
        End Get
        Set
            Me.taxTypeDescriptionField = value
        End Set
    End Property
    
    Public Property referenceNumber() As String
        Get
            Return Me.referenceNumberField
        End Get
        Set
            Me.referenceNumberField = value
        End Set
    End Property
    
    Public Property tradeItemTaxAmount() As detallistaLineItemTradeItemTaxInformationTradeItemTaxAmount
        Get
            Return Me.tradeItemTaxAmountField
        End Get
        Set
            Me.tradeItemTaxAmountField = value
        End Set
    End Property
    
    Public Property taxCategory() As detallistaLineItemTradeItemTaxInformationTaxCategory
        Get
            Return Me.taxCategoryField
        End Get
        Set
            Me.taxCategoryField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property taxCategorySpecified() As Boolean
        Get
            Return Me.taxCategoryFieldSpecified
        End Get
        Set
            Me.taxCategoryFieldSpecified = value
        End Set
    End Property
End Class

''' <summary>
''' Allowance or charge at the totals level: an allowanceOrChargeType attribute, plus optional
''' specialServicesType and Amount child elements.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.sat.gob.mx/detallista")>  _
Public Class detallistaTotalAllowanceCharge
    
    Private specialServicesTypeField As detallistaTotalAllowanceChargeSpecialServicesType
    
    ''' <summary>
    ''' Controls whether specialServicesType is emitted at all. The property's own value is ignored
    ''' while this stays False.
    ''' </summary>
    Private specialServicesTypeFieldSpecified As Boolean
    
    ''' <summary>
    ''' Serialized as an Amount element, capitalised unlike its siblings, so the exact name matters
    ''' when reading input. An Amount of 0 writes nothing with AmountSpecified False, and writes an
    ''' element with it True.
    ''' </summary>
    Private amountField As Decimal
    
    Private amountFieldSpecified As Boolean
    
    ''' <summary>
    ''' Has no Specified partner, so this attribute is always written on the element.
    ''' </summary>
    Private allowanceOrChargeTypeField As detallistaTotalAllowanceChargeAllowanceOrChargeType
    
    Public Property specialServicesType() As detallistaTotalAllowanceChargeSpecialServicesType
        Get
            Return Me.specialServicesTypeField
        End Get
        Set
            Me.specialServicesTypeField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property specialServicesTypeSpecified() As Boolean
        Get
            Return Me.specialServicesTypeFieldSpecified
        End Get
        Set
            Me.specialServicesTypeFieldSpecified = value
        End Set
    End Property
    
    Public Property Amount() As Decimal
        Get
            Return Me.amountField
        End Get
        Set
            Me.amountField = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property AmountSpecified() As Boolean
        Get
            Return Me.amountFieldSpecified
        End Get
        Set
            Me.amountFieldSpecified = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property allowanceOrChargeType() As detallistaTotalAllowanceChargeAllowanceOrChargeType
        Get
            Return Me.allowanceOrChargeTypeField
        End Get
        Set
            Me.allowanceOrChargeTypeField = value
        End Set
    End Property
End Class
