' Holds the shipment and client data of a rate request and sends that request to the rate service
' over WCF. RequestedShipment, ConsolidationKey and ClientDetail are XmlSerializer data classes:
' each property maps to one element of the rate v24 namespace, written in the position its Order
' gives, and each setter raises PropertyChanged through the class's own RaisePropertyChanged.
' Value-type members that may be left out are paired with a Boolean XxxSpecified flag, which the
' serializer reads but never writes as an element. getRatesRequest and getRatesResponse carry the
' request and reply as unwrapped message bodies. RatePortTypeClient builds the request wrapper,
' passes it to the ClientBase channel and hands back the reply.
Namespace FedexRateWebReference

    ''' <summary>
    ''' Describes one shipment to be rated as an XML element type in the rate v24 namespace. Order
    ''' values 0 to 31 fix the element sequence, so adding a member means renumbering every Order
    ''' after it. XmlSerializer also rejects a class where some serialized members carry Order and
    ''' others do not; the Specified flags escape this only because they are XmlIgnore.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class RequestedShipment
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Defaults to Date.MinValue. The value reaches the XML only while
        ''' shipTimestampFieldSpecified is True, so assigning a time alone sends nothing.
        ''' </summary>
        Private shipTimestampField As Date

        ''' <summary>
        ''' False by default. The serializer sets it to True when it reads a ShipTimestamp element,
        ''' so after reading, a False flag means the element was absent.
        ''' </summary>
        Private shipTimestampFieldSpecified As Boolean

        ''' <summary>
        ''' An enum is a value type whose default is 0, so without dropoffTypeFieldSpecified an
        ''' unset value could not be told apart from a chosen one. serviceTypeField and
        ''' packagingTypeField below use the same pairing.
        ''' </summary>
        Private dropoffTypeField As DropoffType

        Private dropoffTypeFieldSpecified As Boolean

        Private serviceTypeField As ServiceType

        Private serviceTypeFieldSpecified As Boolean

        Private packagingTypeField As PackagingType

        Private packagingTypeFieldSpecified As Boolean

        ''' <summary>
        ''' Array fields start as Nothing. Both Nothing and an empty array write no VariationOptions
        ''' elements at all.
        ''' </summary>
        Private variationOptionsField() As ShipmentVariationOptionDetail

        ''' <summary>
        ''' Reference-typed fields like this one need no Specified flag: the serializer leaves a
        ''' Nothing value out of the XML.
        ''' </summary>
        Private totalWeightField As Weight

        Private totalInsuredValueField As Money

        Private preferredCurrencyField As String

        Private shipmentAuthorizationDetailField As ShipmentAuthorizationDetail

        Private shipperField As Party

        Private recipientField As Party

        Private recipientLocationNumberField As String

        Private originField As ContactAndAddress

        Private soldToField As Party

        Private shippingChargesPaymentField As Payment

        Private specialServicesRequestedField As ShipmentSpecialServicesRequested

        Private expressFreightDetailField As ExpressFreightDetail

        Private freightShipmentDetailField As FreightShipmentDetail

        Private deliveryInstructionsField As String

        Private variableHandlingChargeDetailField As VariableHandlingChargeDetail

        Private customsClearanceDetailField As CustomsClearanceDetail

        Private pickupDetailField As PickupDetail

        Private smartPostDetailField As SmartPostShipmentDetail

        ''' <summary>
        ''' False is a real value for a Boolean, so whether False is sent depends only on
        ''' blockInsightVisibilityFieldSpecified and not on this field.
        ''' </summary>
        Private blockInsightVisibilityField As Boolean

        Private blockInsightVisibilityFieldSpecified As Boolean

        Private labelSpecificationField As LabelSpecification

        Private shippingDocumentSpecificationField As ShippingDocumentSpecification

        ''' <summary>
        ''' Holds every rate request type as a separate repeated element. The order of items in the
        ''' array is the order in which they are written.
        ''' </summary>
        Private rateRequestTypesField() As RateRequestType

        Private edtRequestTypeField As EdtRequestType

        Private edtRequestTypeFieldSpecified As Boolean

        ''' <summary>
        ''' Held as a String because XmlSerializer maps the schema type nonNegativeInteger to
        ''' String. The code does no numeric check on it.
        ''' </summary>
        Private packageCountField As String

        Private shipmentOnlyFieldsField() As ShipmentOnlyFieldsType

        ''' <summary>
        ''' Written inside a wrapper element, unlike the other arrays; see ConfigurationData.
        ''' </summary>
        Private configurationDataField() As DangerousGoodsDetail

        Private requestedPackageLineItemsField() As RequestedPackageLineItem

        ''' <summary>
        ''' Without a DataType the Date is written as xs:dateTime with its time of day. Any offset
        ''' comes from the Date's Kind: Utc writes Z, Local writes the local offset, and Unspecified
        ''' writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ShipTimestamp() As Date
            Get
                Return Me.shipTimestampField
            End Get
            Set
                ' The setter never touches ShipTimestampSpecified, so callers must set both for
                ' the value to be sent. This holds for every value and Specified pair in this
                ' document.
                Me.shipTimestampField = value
                ' PropertyChanged fires on every assignment, even when the new value equals the
                ' old one, because no comparison is made.
                Me.RaisePropertyChanged("ShipTimestamp")
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer links it to ShipTimestamp
        ''' by the name pattern, writes ShipTimestamp only while the flag is True, and sets it True
        ''' when that element is read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ShipTimestampSpecified() As Boolean
            Get
                Return Me.shipTimestampFieldSpecified
            End Get
            Set
                Me.shipTimestampFieldSpecified = value
                Me.RaisePropertyChanged("ShipTimestampSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property DropoffType() As DropoffType
            Get
                Return Me.dropoffTypeField
            End Get
            Set
                Me.dropoffTypeField = value
                Me.RaisePropertyChanged("DropoffType")
            End Set
        End Property

        ''' <summary>
        ''' Works like ShipTimestampSpecified. With the flag False, DropoffType is omitted whatever
        ''' its value is.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DropoffTypeSpecified() As Boolean
            Get
                Return Me.dropoffTypeFieldSpecified
            End Get
            Set
                Me.dropoffTypeFieldSpecified = value
                Me.RaisePropertyChanged("DropoffTypeSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ServiceType() As ServiceType
            Get
                Return Me.serviceTypeField
            End Get
            Set
                Me.serviceTypeField = value
                Me.RaisePropertyChanged("ServiceType")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ServiceTypeSpecified() As Boolean
            Get
                Return Me.serviceTypeFieldSpecified
            End Get
            Set
                Me.serviceTypeFieldSpecified = value
                Me.RaisePropertyChanged("ServiceTypeSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PackagingType() As PackagingType
            Get
                Return Me.packagingTypeField
            End Get
            Set
                Me.packagingTypeField = value
                Me.RaisePropertyChanged("PackagingType")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PackagingTypeSpecified() As Boolean
            Get
                Return Me.packagingTypeFieldSpecified
            End Get
            Set
                Me.packagingTypeFieldSpecified = value
                Me.RaisePropertyChanged("PackagingTypeSpecified")
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on an array writes each item as its own VariationOptions element directly
        ''' under RequestedShipment, with no list element around them. Reading gathers the repeated
        ''' elements back into a new array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("VariationOptions", Order:=4)>  _
        Public Property VariationOptions() As ShipmentVariationOptionDetail()
            Get
                Return Me.variationOptionsField
            End Get
            Set
                Me.variationOptionsField = value
                Me.RaisePropertyChanged("VariationOptions")
            End Set
        End Property

        ''' <summary>
        ''' Nothing leaves TotalWeight out of the request. Its contents are serialized by the Weight
        ''' type's own members.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property TotalWeight() As Weight
            Get
                Return Me.totalWeightField
            End Get
            Set
                Me.totalWeightField = value
                Me.RaisePropertyChanged("TotalWeight")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property TotalInsuredValue() As Money
            Get
                Return Me.totalInsuredValueField
            End Get
            Set
                Me.totalInsuredValueField = value
                Me.RaisePropertyChanged("TotalInsuredValue")
            End Set
        End Property

        ''' <summary>
        ''' A Nothing string is omitted. Any assigned string is written as text, with no check
        ''' against a currency list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property PreferredCurrency() As String
            Get
                Return Me.preferredCurrencyField
            End Get
            Set
                Me.preferredCurrencyField = value
                Me.RaisePropertyChanged("PreferredCurrency")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property ShipmentAuthorizationDetail() As ShipmentAuthorizationDetail
            Get
                Return Me.shipmentAuthorizationDetailField
            End Get
            Set
                Me.shipmentAuthorizationDetailField = value
                Me.RaisePropertyChanged("ShipmentAuthorizationDetail")
            End Set
        End Property

        ''' <summary>
        ''' Shipper, Recipient and SoldTo all use the Party type but fill separate elements at
        ''' Orders 9, 10 and 13. Assigning one Party object to two of them writes the same data
        ''' twice.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Shipper() As Party
            Get
                Return Me.shipperField
            End Get
            Set
                Me.shipperField = value
                Me.RaisePropertyChanged("Shipper")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property Recipient() As Party
            Get
                Return Me.recipientField
            End Get
            Set
                Me.recipientField = value
                Me.RaisePropertyChanged("Recipient")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property RecipientLocationNumber() As String
            Get
                Return Me.recipientLocationNumberField
            End Get
            Set
                Me.recipientLocationNumberField = value
                Me.RaisePropertyChanged("RecipientLocationNumber")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Origin() As ContactAndAddress
            Get
                Return Me.originField
            End Get
            Set
                Me.originField = value
                Me.RaisePropertyChanged("Origin")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property SoldTo() As Party
            Get
                Return Me.soldToField
            End Get
            Set
                Me.soldToField = value
                Me.RaisePropertyChanged("SoldTo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property ShippingChargesPayment() As Payment
            Get
                Return Me.shippingChargesPaymentField
            End Get
            Set
                Me.shippingChargesPaymentField = value
                Me.RaisePropertyChanged("ShippingChargesPayment")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property SpecialServicesRequested() As ShipmentSpecialServicesRequested
            Get
                Return Me.specialServicesRequestedField
            End Get
            Set
                Me.specialServicesRequestedField = value
                Me.RaisePropertyChanged("SpecialServicesRequested")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ExpressFreightDetail() As ExpressFreightDetail
            Get
                Return Me.expressFreightDetailField
            End Get
            Set
                Me.expressFreightDetailField = value
                Me.RaisePropertyChanged("ExpressFreightDetail")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property FreightShipmentDetail() As FreightShipmentDetail
            Get
                Return Me.freightShipmentDetailField
            End Get
            Set
                Me.freightShipmentDetailField = value
                Me.RaisePropertyChanged("FreightShipmentDetail")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property DeliveryInstructions() As String
            Get
                Return Me.deliveryInstructionsField
            End Get
            Set
                Me.deliveryInstructionsField = value
                Me.RaisePropertyChanged("DeliveryInstructions")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property VariableHandlingChargeDetail() As VariableHandlingChargeDetail
            Get
                Return Me.variableHandlingChargeDetailField
            End Get
            Set
                Me.variableHandlingChargeDetailField = value
                Me.RaisePropertyChanged("VariableHandlingChargeDetail")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property CustomsClearanceDetail() As CustomsClearanceDetail
            Get
                Return Me.customsClearanceDetailField
            End Get
            Set
                Me.customsClearanceDetailField = value
                Me.RaisePropertyChanged("CustomsClearanceDetail")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property PickupDetail() As PickupDetail
            Get
                Return Me.pickupDetailField
            End Get
            Set
                Me.pickupDetailField = value
                Me.RaisePropertyChanged("PickupDetail")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property SmartPostDetail() As SmartPostShipmentDetail
            Get
                Return Me.smartPostDetailField
            End Get
            Set
                Me.smartPostDetailField = value
                Me.RaisePropertyChanged("SmartPostDetail")
            End Set
        End Property

        ''' <summary>
        ''' Must have BlockInsightVisibilitySpecified set True to be sent, even when this value is
        ''' True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property BlockInsightVisibility() As Boolean
            Get
                Return Me.blockInsightVisibilityField
            End Get
            Set
                Me.blockInsightVisibilityField = value
                Me.RaisePropertyChanged("BlockInsightVisibility")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockInsightVisibilitySpecified() As Boolean
            Get
                Return Me.blockInsightVisibilityFieldSpecified
            End Get
            Set
                Me.blockInsightVisibilityFieldSpecified = value
                Me.RaisePropertyChanged("BlockInsightVisibilitySpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property LabelSpecification() As LabelSpecification
            Get
                Return Me.labelSpecificationField
            End Get
            Set
                Me.labelSpecificationField = value
                Me.RaisePropertyChanged("LabelSpecification")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property ShippingDocumentSpecification() As ShippingDocumentSpecification
            Get
                Return Me.shippingDocumentSpecificationField
            End Get
            Set
                Me.shippingDocumentSpecificationField = value
                Me.RaisePropertyChanged("ShippingDocumentSpecification")
            End Set
        End Property

        ''' <summary>
        ''' Repeated RateRequestTypes elements at Order 26, with no wrapper. An empty array sends no
        ''' rate types.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RateRequestTypes", Order:=26)>  _
        Public Property RateRequestTypes() As RateRequestType()
            Get
                Return Me.rateRequestTypesField
            End Get
            Set
                Me.rateRequestTypesField = value
                Me.RaisePropertyChanged("RateRequestTypes")
            End Set
        End Property

        ''' <summary>
        ''' Paired with EdtRequestTypeSpecified. Without the flag this enum member is omitted, even
        ''' when it holds a nonzero value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property EdtRequestType() As EdtRequestType
            Get
                Return Me.edtRequestTypeField
            End Get
            Set
                Me.edtRequestTypeField = value
                Me.RaisePropertyChanged("EdtRequestType")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EdtRequestTypeSpecified() As Boolean
            Get
                Return Me.edtRequestTypeFieldSpecified
            End Get
            Set
                Me.edtRequestTypeFieldSpecified = value
                Me.RaisePropertyChanged("EdtRequestTypeSpecified")
            End Set
        End Property

        ''' <summary>
        ''' DataType nonNegativeInteger labels the element's schema type for the serializer. The
        ''' String value is stored exactly as assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=28)>  _
        Public Property PackageCount() As String
            Get
                Return Me.packageCountField
            End Get
            Set
                Me.packageCountField = value
                Me.RaisePropertyChanged("PackageCount")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("ShipmentOnlyFields", Order:=29)>  _
        Public Property ShipmentOnlyFields() As ShipmentOnlyFieldsType()
            Get
                Return Me.shipmentOnlyFieldsField
            End Get
            Set
                Me.shipmentOnlyFieldsField = value
                Me.RaisePropertyChanged("ShipmentOnlyFields")
            End Set
        End Property

        ''' <summary>
        ''' Unlike the other arrays, this one is written inside a ConfigurationData wrapper element,
        ''' with each item as a DangerousGoodsPackageConfigurations child. IsNullable False means a
        ''' Nothing item is skipped rather than written as a nil element. A Nothing array omits the
        ''' wrapper, while an empty array writes an empty ConfigurationData element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=30),  _
         System.Xml.Serialization.XmlArrayItemAttribute("DangerousGoodsPackageConfigurations", IsNullable:=false)>  _
        Public Property ConfigurationData() As DangerousGoodsDetail()
            Get
                Return Me.configurationDataField
            End Get
            Set
                Me.configurationDataField = value
                Me.RaisePropertyChanged("ConfigurationData")
            End Set
        End Property

        ''' <summary>
        ''' Last in the sequence at Order 31, so package line items are always written after every
        ''' shipment-level element. Each item becomes its own RequestedPackageLineItems element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RequestedPackageLineItems", Order:=31)>  _
        Public Property RequestedPackageLineItems() As RequestedPackageLineItem()
            Get
                Return Me.requestedPackageLineItemsField
            End Get
            Set
                Me.requestedPackageLineItemsField = value
                Me.RaisePropertyChanged("RequestedPackageLineItems")
            End Set
        End Property

        ''' <summary>
        ''' Exposed as the INotifyPropertyChanged event, so binding code can watch any property
        ''' through the interface without knowing this class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected, so a subclass can raise it too. The name passed must match the property
        ''' exactly, or listeners that filter by name will miss the change.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters need no subscriber.
            ' A new event-args object is created on every call.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Groups a ConsolidationType, an Index string and a Date into one element type in the rate v24
    ''' namespace. It uses the same Order, Specified and change-notification pattern as
    ''' RequestedShipment, with Orders 0 to 2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class ConsolidationKey
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' An enum with default 0, so it is sent only while typeFieldSpecified is True.
        ''' </summary>
        Private typeField As ConsolidationType

        Private typeFieldSpecified As Boolean

        ''' <summary>
        ''' A String with no DataType, so it is written as plain text exactly as assigned. Nothing
        ''' omits the element.
        ''' </summary>
        Private indexField As String

        Private dateField As Date

        Private dateFieldSpecified As Boolean

        ''' <summary>
        ''' Brackets escape the Visual Basic keyword Type. The XML element name and the name raised
        ''' in PropertyChanged are both plain Type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property [Type]() As ConsolidationType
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

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Index() As String
            Get
                Return Me.indexField
            End Get
            Set
                Me.indexField = value
                Me.RaisePropertyChanged("Index")
            End Set
        End Property

        ''' <summary>
        ''' DataType date writes only the calendar date, so any time of day is dropped when writing
        ''' and comes back as midnight when reading. For example, a value at 14:30 on some day is
        ''' read back at 00:00 of that day.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=2)>  _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
                Me.RaisePropertyChanged("Date")
            End Set
        End Property

        ''' <summary>
        ''' Needed because Date is a value type. Without the flag set, Date is never written, even
        ''' after it has been assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DateSpecified() As Boolean
            Get
                Return Me.dateFieldSpecified
            End Get
            Set
                Me.dateFieldSpecified = value
                Me.RaisePropertyChanged("DateSpecified")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Carries the identifying strings, region and localization of the client making a request, as
    ''' an element type in the rate v24 namespace, with Orders 0 to 4.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class ClientDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' None of the three string properties checks its value. Whatever string is assigned is
        ''' sent as given, and Nothing leaves the element out.
        ''' </summary>
        Private accountNumberField As String

        Private meterNumberField As String

        Private integratorIdField As String

        ''' <summary>
        ''' An enum paired with regionFieldSpecified, so Region is sent only when that flag is True.
        ''' </summary>
        Private regionField As ExpressRegionCode

        Private regionFieldSpecified As Boolean

        ''' <summary>
        ''' A reference type, so Nothing omits the Localization element and no Specified flag is
        ''' needed.
        ''' </summary>
        Private localizationField As Localization

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AccountNumber() As String
            Get
                Return Me.accountNumberField
            End Get
            Set
                Me.accountNumberField = value
                Me.RaisePropertyChanged("AccountNumber")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property MeterNumber() As String
            Get
                Return Me.meterNumberField
            End Get
            Set
                Me.meterNumberField = value
                Me.RaisePropertyChanged("MeterNumber")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property IntegratorId() As String
            Get
                Return Me.integratorIdField
            End Get
            Set
                Me.integratorIdField = value
                Me.RaisePropertyChanged("IntegratorId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Region() As ExpressRegionCode
            Get
                Return Me.regionField
            End Get
            Set
                Me.regionField = value
                Me.RaisePropertyChanged("Region")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RegionSpecified() As Boolean
            Get
                Return Me.regionFieldSpecified
            End Get
            Set
                Me.regionFieldSpecified = value
                Me.RaisePropertyChanged("RegionSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Localization() As Localization
            Get
                Return Me.localizationField
            End Get
            Set
                Me.localizationField = value
                Me.RaisePropertyChanged("Localization")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' A WCF message contract whose body holds only RateRequest. IsWrapped False means no operation
    ''' wrapper element is added, so the RateRequest element itself sits directly in the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getRatesRequest

        ''' <summary>
        ''' A public field rather than a property, which is enough for a message body member. Order
        ''' 0 places it first, and it is the only member of the body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://fedex.com/ws/rate/v24", Order:=0)>  _
        Public RateRequest As RateRequest

        ''' <summary>
        ''' Leaves RateRequest as Nothing. getRates and getRatesAsync use this constructor and
        ''' assign the field afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Sets the body in one step. It stores the reference it is given and does not copy it.
        ''' </summary>
        Public Sub New(ByVal RateRequest As RateRequest)
            MyBase.New
            Me.RateRequest = RateRequest
        End Sub
    End Class

    ''' <summary>
    ''' Mirror of getRatesRequest for the reply. With IsWrapped False, the RateReply element is read
    ''' directly from the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class getRatesResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://fedex.com/ws/rate/v24", Order:=0)>  _
        Public RateReply As RateReply

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal RateReply As RateReply)
            MyBase.New
            Me.RateReply = RateReply
        End Sub
    End Class

    ''' <summary>
    ''' A WCF client for RatePortType. ClientBase owns the channel, and each constructor chooses how
    ''' the endpoint's binding and address are found.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RatePortTypeClient
        Inherits System.ServiceModel.ClientBase(Of RatePortType)
        Implements RatePortType

        ''' <summary>
        ''' Uses the default endpoint configured for the RatePortType contract. ClientBase fails if
        ''' configuration holds no such endpoint or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Selects the endpoint element with this name from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Keeps the binding of the named endpoint but sends calls to remoteAddress instead of the
        ''' configured address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Needs no configuration at all, because the binding and the address are both supplied by
        ''' the caller.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Implements RatePortType.getRates under another name, so that the public getRates below
        ''' can take a bare RateRequest. It passes the wrapper to the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FedexRateWebReference_RatePortType_getRates(ByVal request As getRatesRequest) As getRatesResponse Implements RatePortType.getRates
            Return MyBase.Channel.getRates(request)
        End Function

        ''' <summary>
        ''' Wraps the request, calls through the interface, and returns only the RateReply body.
        ''' Nothing here catches exceptions, so faults and timeouts from the channel reach the
        ''' caller directly.
        ''' </summary>
        Public Function getRates(ByVal RateRequest As RateRequest) As RateReply
            Dim inValue As getRatesRequest = New getRatesRequest()
            inValue.RateRequest = RateRequest
            ' The cast is needed because the interface method is exposed only under the long name
            ' above. Calling Me.getRates would pick this function by name, and it takes a
            ' RateRequest, not the wrapper.
            Dim retVal As getRatesResponse = CType(Me, RatePortType).getRates(inValue)
            Return retVal.RateReply
        End Function

        ''' <summary>
        ''' The asynchronous counterpart of the method above. It returns the channel's Task as is,
        ''' without awaiting it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function FedexRateWebReference_RatePortType_getRatesAsync(ByVal request As getRatesRequest) As System.Threading.Tasks.Task(Of getRatesResponse) Implements RatePortType.getRatesAsync
            Return MyBase.Channel.getRatesAsync(request)
        End Function

        ''' <summary>
        ''' Unlike getRates, this returns a Task of the whole getRatesResponse, so callers read
        ''' RateReply from the awaited result themselves.
        ''' </summary>
        Public Function getRatesAsync(ByVal RateRequest As RateRequest) As System.Threading.Tasks.Task(Of getRatesResponse)
            Dim inValue As getRatesRequest = New getRatesRequest()
            inValue.RateRequest = RateRequest
            ' The cast reaches the interface implementation for the same reason as in getRates,
            ' and the Task is returned without waiting on it.
            Return CType(Me, RatePortType).getRatesAsync(inValue)
        End Function
    End Class
End Namespace
