' These classes are data shapes for the rate web service's freight shipment, express freight,
' custom delivery window, uploaded document reference and electronic trade document parts of a
' request or reply. XmlSerializer maps each public property to a child element of the rate schema
' namespace, in the sequence set by its Order value. Value-type members that the schema treats as
' optional are paired with an XmlIgnore'd Specified flag, and the element is written only while
' that flag is True. Every setter stores the value and then raises PropertyChanged with the
' property's own name, so bound views and the serializer see the same state. The classes nest:
' EtdDetail holds UploadDocumentReferenceDetail items, and ExpressFreightDetail holds two
' ExpressFreightDetailContact objects.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace FedexRateWebReference
    
    ''' <summary>
    ''' Freight shipment detail sent in a rate request. Because of the XmlType namespace, each
    ''' element is written in the rate schema namespace. DebuggerStepThrough makes the debugger step
    ''' over these accessors, so set breakpoints in the calling code instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class FreightShipmentDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private fedExFreightAccountNumberField As String
        
        Private fedExFreightBillingContactAndAddressField As ContactAndAddress
        
        Private alternateBillingField As Party
        
        ''' <summary>
        ''' Enum value that is written only when roleFieldSpecified is True. A fresh instance holds
        ''' the enum's first member, which cannot be told apart from an absent Role without the
        ''' flag.
        ''' </summary>
        Private roleField As FreightShipmentRoleType
        
        ''' <summary>
        ''' Companion flag for roleField. Setting Role does not change this flag, so callers must
        ''' set both; after deserialization it is True only if a Role element was present.
        ''' </summary>
        Private roleFieldSpecified As Boolean
        
        Private collectTermsTypeField As FreightCollectTermsType
        
        Private collectTermsTypeFieldSpecified As Boolean
        
        Private declaredValuePerUnitField As Money
        
        Private declaredValueUnitsField As String
        
        Private liabilityCoverageDetailField As LiabilityCoverageDetail
        
        ''' <summary>
        ''' A null array emits no Coupons elements at all. An empty array also emits none, because
        ''' each item becomes its own sibling element with no wrapper.
        ''' </summary>
        Private couponsField() As String
        
        ''' <summary>
        ''' Held as text, so the setter accepts any string; nothing here checks that it is a
        ''' non-negative whole number.
        ''' </summary>
        Private totalHandlingUnitsField As String
        
        ''' <summary>
        ''' Decimal defaults to 0D, so a zero discount and a missing discount look the same unless
        ''' clientDiscountPercentFieldSpecified is consulted.
        ''' </summary>
        Private clientDiscountPercentField As Decimal
        
        Private clientDiscountPercentFieldSpecified As Boolean
        
        Private palletWeightField As Weight
        
        Private shipmentDimensionsField As Dimensions
        
        Private commentField As String
        
        Private specialServicePaymentsField() As FreightSpecialServicePayment
        
        Private hazardousMaterialsOfferorField As String
        
        Private lineItemsField() As FreightShipmentLineItem
        
        ''' <summary>
        ''' Order values 0 to 16 fix the element sequence the schema expects. Reordering or
        ''' renumbering them changes the XML the service receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FedExFreightAccountNumber() As String
            Get
                Return Me.fedExFreightAccountNumberField
            End Get
            Set
                ' The value is stored before the event is raised, so a handler that reads
                ' FedExFreightAccountNumber sees the new value. A null string makes the serializer
                ' omit the element.
                Me.fedExFreightAccountNumberField = value
                ' This is raised on every assignment, even when the new value equals the old one,
                ' because there is no equality check.
                Me.RaisePropertyChanged("FedExFreightAccountNumber")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FedExFreightBillingContactAndAddress() As ContactAndAddress
            Get
                Return Me.fedExFreightBillingContactAndAddressField
            End Get
            Set
                Me.fedExFreightBillingContactAndAddressField = value
                Me.RaisePropertyChanged("FedExFreightBillingContactAndAddress")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property AlternateBilling() As Party
            Get
                Return Me.alternateBillingField
            End Get
            Set
                Me.alternateBillingField = value
                Me.RaisePropertyChanged("AlternateBilling")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Role() As FreightShipmentRoleType
            Get
                Return Me.roleField
            End Get
            Set
                Me.roleField = value
                Me.RaisePropertyChanged("Role")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer reads it to decide whether
        ''' Role is written, and sets it to True when it reads a Role element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RoleSpecified() As Boolean
            Get
                Return Me.roleFieldSpecified
            End Get
            Set
                Me.roleFieldSpecified = value
                Me.RaisePropertyChanged("RoleSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Works like Role: the value is written only while CollectTermsTypeSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property CollectTermsType() As FreightCollectTermsType
            Get
                Return Me.collectTermsTypeField
            End Get
            Set
                Me.collectTermsTypeField = value
                Me.RaisePropertyChanged("CollectTermsType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CollectTermsTypeSpecified() As Boolean
            Get
                Return Me.collectTermsTypeFieldSpecified
            End Get
            Set
                Me.collectTermsTypeFieldSpecified = value
                Me.RaisePropertyChanged("CollectTermsTypeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Reference-type members like this one need no Specified flag. When the value is Nothing,
        ''' the serializer leaves the element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property DeclaredValuePerUnit() As Money
            Get
                Return Me.declaredValuePerUnitField
            End Get
            Set
                Me.declaredValuePerUnitField = value
                Me.RaisePropertyChanged("DeclaredValuePerUnit")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DeclaredValueUnits() As String
            Get
                Return Me.declaredValueUnitsField
            End Get
            Set
                Me.declaredValueUnitsField = value
                Me.RaisePropertyChanged("DeclaredValueUnits")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property LiabilityCoverageDetail() As LiabilityCoverageDetail
            Get
                Return Me.liabilityCoverageDetailField
            End Get
            Set
                Me.liabilityCoverageDetailField = value
                Me.RaisePropertyChanged("LiabilityCoverageDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' The explicit element name with no XmlArray attribute makes the serializer write the
        ''' items flat. For example, an array {"A","B"} becomes two consecutive Coupons elements
        ''' inside FreightShipmentDetail.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Coupons", Order:=8)>  _
        Public Property Coupons() As String()
            Get
                Return Me.couponsField
            End Get
            Set
                Me.couponsField = value
                Me.RaisePropertyChanged("Coupons")
            End Set
        End Property
        
        ''' <summary>
        ''' DataType only tells the serializer which schema type the text represents. The string is
        ''' still written as given, so callers must supply digits such as "3".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=9)>  _
        Public Property TotalHandlingUnits() As String
            Get
                Return Me.totalHandlingUnitsField
            End Get
            Set
                Me.totalHandlingUnitsField = value
                Me.RaisePropertyChanged("TotalHandlingUnits")
            End Set
        End Property
        
        ''' <summary>
        ''' For example, ClientDiscountPercent = 12.5D with ClientDiscountPercentSpecified left
        ''' False produces no element, and the service never sees the discount. Set the flag to True
        ''' alongside the value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property ClientDiscountPercent() As Decimal
            Get
                Return Me.clientDiscountPercentField
            End Get
            Set
                Me.clientDiscountPercentField = value
                Me.RaisePropertyChanged("ClientDiscountPercent")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore'd companion of ClientDiscountPercent. It is True after deserialization only
        ''' when the reply carried the element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ClientDiscountPercentSpecified() As Boolean
            Get
                Return Me.clientDiscountPercentFieldSpecified
            End Get
            Set
                Me.clientDiscountPercentFieldSpecified = value
                Me.RaisePropertyChanged("ClientDiscountPercentSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property PalletWeight() As Weight
            Get
                Return Me.palletWeightField
            End Get
            Set
                Me.palletWeightField = value
                Me.RaisePropertyChanged("PalletWeight")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property ShipmentDimensions() As Dimensions
            Get
                Return Me.shipmentDimensionsField
            End Get
            Set
                Me.shipmentDimensionsField = value
                Me.RaisePropertyChanged("ShipmentDimensions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property Comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
                Me.RaisePropertyChanged("Comment")
            End Set
        End Property
        
        ''' <summary>
        ''' Unwrapped array: each FreightSpecialServicePayment becomes its own
        ''' SpecialServicePayments element, placed after Comment because of Order 14.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SpecialServicePayments", Order:=14)>  _
        Public Property SpecialServicePayments() As FreightSpecialServicePayment()
            Get
                Return Me.specialServicePaymentsField
            End Get
            Set
                Me.specialServicePaymentsField = value
                Me.RaisePropertyChanged("SpecialServicePayments")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property HazardousMaterialsOfferor() As String
            Get
                Return Me.hazardousMaterialsOfferorField
            End Get
            Set
                Me.hazardousMaterialsOfferorField = value
                Me.RaisePropertyChanged("HazardousMaterialsOfferor")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element in the sequence. Each FreightShipmentLineItem is written as a separate
        ''' LineItems element, and a null array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("LineItems", Order:=16)>  _
        Public Property LineItems() As FreightShipmentLineItem()
            Get
                Return Me.lineItemsField
            End Get
            Set
                Me.lineItemsField = value
                Me.RaisePropertyChanged("LineItems")
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers receive the property name string passed by each setter, including the
        ''' Specified flags, so a handler can watch a value and its presence flag separately.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so subclasses can raise notifications for their own members. RaiseEvent does
        ''' nothing when no handler is attached, so it is harmless to call before any binding
        ''' exists.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Creates a new PropertyChangedEventArgs for each call. The sender is always this
            ' instance.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Name and phone pair reused by ExpressFreightDetail for both of its contacts. Both members
    ''' are strings, so each one is omitted from the XML when it is Nothing, and neither needs a
    ''' Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ExpressFreightDetailContact
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private nameField As String
        
        Private phoneField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("Name")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
                Me.RaisePropertyChanged("Phone")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Express freight options for a shipment. Its two Boolean options each carry a Specified flag,
    ''' because a plain Boolean cannot express "not sent".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ExpressFreightDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' For example, when PackingListEnclosed is False and its flag is True, an element with the
        ''' value false is written. When the flag is False, nothing is written, whatever the value.
        ''' </summary>
        Private packingListEnclosedField As Boolean
        
        ''' <summary>
        ''' Must be set to True to send PackingListEnclosed at all. It is reset only by an explicit
        ''' assignment.
        ''' </summary>
        Private packingListEnclosedFieldSpecified As Boolean
        
        Private shippersLoadAndCountField As String
        
        Private bookingConfirmationNumberField As String
        
        Private referenceLabelRequestedField As Boolean
        
        Private referenceLabelRequestedFieldSpecified As Boolean
        
        Private beforeDeliveryContactField As ExpressFreightDetailContact
        
        Private undeliverableContactField As ExpressFreightDetailContact
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PackingListEnclosed() As Boolean
            Get
                Return Me.packingListEnclosedField
            End Get
            Set
                Me.packingListEnclosedField = value
                Me.RaisePropertyChanged("PackingListEnclosed")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PackingListEnclosedSpecified() As Boolean
            Get
                Return Me.packingListEnclosedFieldSpecified
            End Get
            Set
                Me.packingListEnclosedFieldSpecified = value
                Me.RaisePropertyChanged("PackingListEnclosedSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Held as text with the positiveInteger schema type. The setter does not reject "0",
        ''' blanks or non-digits, so whatever is assigned is what gets serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger", Order:=1)>  _
        Public Property ShippersLoadAndCount() As String
            Get
                Return Me.shippersLoadAndCountField
            End Get
            Set
                Me.shippersLoadAndCountField = value
                Me.RaisePropertyChanged("ShippersLoadAndCount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property BookingConfirmationNumber() As String
            Get
                Return Me.bookingConfirmationNumberField
            End Get
            Set
                Me.bookingConfirmationNumberField = value
                Me.RaisePropertyChanged("BookingConfirmationNumber")
            End Set
        End Property
        
        ''' <summary>
        ''' Written only while ReferenceLabelRequestedSpecified is True, in the same way as
        ''' PackingListEnclosed.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ReferenceLabelRequested() As Boolean
            Get
                Return Me.referenceLabelRequestedField
            End Get
            Set
                Me.referenceLabelRequestedField = value
                Me.RaisePropertyChanged("ReferenceLabelRequested")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ReferenceLabelRequestedSpecified() As Boolean
            Get
                Return Me.referenceLabelRequestedFieldSpecified
            End Get
            Set
                Me.referenceLabelRequestedFieldSpecified = value
                Me.RaisePropertyChanged("ReferenceLabelRequestedSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Both contacts share the ExpressFreightDetailContact type. Assigning the same instance to
        ''' both makes later edits to it show up in both elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property BeforeDeliveryContact() As ExpressFreightDetailContact
            Get
                Return Me.beforeDeliveryContactField
            End Get
            Set
                Me.beforeDeliveryContactField = value
                Me.RaisePropertyChanged("BeforeDeliveryContact")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property UndeliverableContact() As ExpressFreightDetailContact
            Get
                Return Me.undeliverableContactField
            End Get
            Set
                Me.undeliverableContactField = value
                Me.RaisePropertyChanged("UndeliverableContact")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Requested delivery window. The optional Type, RequestTime and RequestDate values are gated
    ''' by Specified flags, while RequestRange is omitted simply by leaving it Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CustomDeliveryWindowDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private typeField As CustomDeliveryWindowType
        
        Private typeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Only the time of day from this Date is serialized, because of DataType "time" on the
        ''' property. Any date part it carries is not sent.
        ''' </summary>
        Private requestTimeField As Date
        
        ''' <summary>
        ''' Companion of requestTimeField. Without it, the default Date (midnight) would be
        ''' indistinguishable from "no time requested".
        ''' </summary>
        Private requestTimeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Reference type with no Specified flag. A Nothing value drops the RequestRange element.
        ''' </summary>
        Private requestRangeField As DateRange
        
        Private requestDateField As Date
        
        Private requestDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Bracketed because Type is a Visual Basic keyword. The element and the notification name
        ''' are still the plain word Type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property [Type]() As CustomDeliveryWindowType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                Me.RaisePropertyChanged("Type")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TypeSpecified() As Boolean
            Get
                Return Me.typeFieldSpecified
            End Get
            Set
                Me.typeFieldSpecified = value
                Me.RaisePropertyChanged("TypeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' For example, a Date holding 14:30 on any day is written as the time value 14:30:00, and
        ''' RequestTimeSpecified must also be True for it to appear.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time", Order:=1)>  _
        Public Property RequestTime() As Date
            Get
                Return Me.requestTimeField
            End Get
            Set
                Me.requestTimeField = value
                Me.RaisePropertyChanged("RequestTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RequestTimeSpecified() As Boolean
            Get
                Return Me.requestTimeFieldSpecified
            End Get
            Set
                Me.requestTimeFieldSpecified = value
                Me.RaisePropertyChanged("RequestTimeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property RequestRange() As DateRange
            Get
                Return Me.requestRangeField
            End Get
            Set
                Me.requestRangeField = value
                Me.RaisePropertyChanged("RequestRange")
            End Set
        End Property
        
        ''' <summary>
        ''' With DataType "date" only the calendar day is written and the time of day is dropped.
        ''' The element appears only while RequestDateSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=3)>  _
        Public Property RequestDate() As Date
            Get
                Return Me.requestDateField
            End Get
            Set
                Me.requestDateField = value
                Me.RaisePropertyChanged("RequestDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RequestDateSpecified() As Boolean
            Get
                Return Me.requestDateFieldSpecified
            End Get
            Set
                Me.requestDateFieldSpecified = value
                Me.RaisePropertyChanged("RequestDateSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One reference to an uploaded document, listed in EtdDetail.DocumentReferences. The three
    ''' enum members each need their own Specified flag, while the string members are omitted when
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class UploadDocumentReferenceDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private lineNumberField As String
        
        Private customerReferenceField As String
        
        Private descriptionField As String
        
        Private documentProducerField As UploadDocumentProducerType
        
        Private documentProducerFieldSpecified As Boolean
        
        Private documentTypeField As UploadDocumentType
        
        Private documentTypeFieldSpecified As Boolean
        
        Private documentIdField As String
        
        Private documentIdProducerField As UploadDocumentIdProducer
        
        Private documentIdProducerFieldSpecified As Boolean
        
        ''' <summary>
        ''' Text with the nonNegativeInteger schema type. The code does not check or parse the
        ''' value, and does not check it for uniqueness across the DocumentReferences array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=0)>  _
        Public Property LineNumber() As String
            Get
                Return Me.lineNumberField
            End Get
            Set
                Me.lineNumberField = value
                Me.RaisePropertyChanged("LineNumber")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CustomerReference() As String
            Get
                Return Me.customerReferenceField
            End Get
            Set
                Me.customerReferenceField = value
                Me.RaisePropertyChanged("CustomerReference")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DocumentProducer() As UploadDocumentProducerType
            Get
                Return Me.documentProducerField
            End Get
            Set
                Me.documentProducerField = value
                Me.RaisePropertyChanged("DocumentProducer")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DocumentProducerSpecified() As Boolean
            Get
                Return Me.documentProducerFieldSpecified
            End Get
            Set
                Me.documentProducerFieldSpecified = value
                Me.RaisePropertyChanged("DocumentProducerSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property DocumentType() As UploadDocumentType
            Get
                Return Me.documentTypeField
            End Get
            Set
                Me.documentTypeField = value
                Me.RaisePropertyChanged("DocumentType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DocumentTypeSpecified() As Boolean
            Get
                Return Me.documentTypeFieldSpecified
            End Get
            Set
                Me.documentTypeFieldSpecified = value
                Me.RaisePropertyChanged("DocumentTypeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Plain string. Pairing it with DocumentIdProducer (and that member's Specified flag) is
        ''' left to the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property DocumentId() As String
            Get
                Return Me.documentIdField
            End Get
            Set
                Me.documentIdField = value
                Me.RaisePropertyChanged("DocumentId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DocumentIdProducer() As UploadDocumentIdProducer
            Get
                Return Me.documentIdProducerField
            End Get
            Set
                Me.documentIdProducerField = value
                Me.RaisePropertyChanged("DocumentIdProducer")
            End Set
        End Property
        
        ''' <summary>
        ''' Must be True for DocumentIdProducer to be serialized. A fresh instance has it False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DocumentIdProducerSpecified() As Boolean
            Get
                Return Me.documentIdProducerFieldSpecified
            End Get
            Set
                Me.documentIdProducerFieldSpecified = value
                Me.RaisePropertyChanged("DocumentIdProducerSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Electronic trade document settings. All three members are arrays written as repeated sibling
    ''' elements in Order 0 to 2, and a null or empty array contributes no elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class EtdDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private attributesField() As EtdAttributeType
        
        Private requestedDocumentCopiesField() As RequestedShippingDocumentType
        
        Private documentReferencesField() As UploadDocumentReferenceDetail
        
        ''' <summary>
        ''' Each EtdAttributeType value becomes one Attributes element. Enum arrays need no
        ''' Specified flag, because leaving the array Nothing already means "absent".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Attributes", Order:=0)>  _
        Public Property Attributes() As EtdAttributeType()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
                Me.RaisePropertyChanged("Attributes")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("RequestedDocumentCopies", Order:=1)>  _
        Public Property RequestedDocumentCopies() As RequestedShippingDocumentType()
            Get
                Return Me.requestedDocumentCopiesField
            End Get
            Set
                Me.requestedDocumentCopiesField = value
                Me.RaisePropertyChanged("RequestedDocumentCopies")
            End Set
        End Property
        
        ''' <summary>
        ''' Each element of this array is an UploadDocumentReferenceDetail written as a
        ''' DocumentReferences element. Those items follow their own Specified rules independently
        ''' of this class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DocumentReferences", Order:=2)>  _
        Public Property DocumentReferences() As UploadDocumentReferenceDetail()
            Get
                Return Me.documentReferencesField
            End Get
            Set
                Me.documentReferencesField = value
                Me.RaisePropertyChanged("DocumentReferences")
            End Set
        End Property
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as the other classes: it fires after the field is updated, for every
        ''' assignment made through a property setter.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
