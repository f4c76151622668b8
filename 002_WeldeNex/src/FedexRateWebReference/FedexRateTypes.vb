' Stands in for nothing: these are the declarations the generated FedEx Rate v24 proxy in this
' folder (the Reference*.vb files and FedexRateService.vb) refers to but did not carry:
' the schema's enumerations, Address, FreightRateDetail, ShipmentLegRateDetail and the service
' contract RatePortType that RatePortTypeClient implements. Enumeration members are the XML values
' of the v24 schema; members whose XML value is not a valid identifier carry XmlEnumAttribute.
Namespace FedexRateWebReference
    
    ''' <summary>
    ''' Service contract of the FedEx Rate web service, v24. getRates posts a RateRequest to the
    ''' endpoint with SOAPAction http://fedex.com/ws/rate/v24/getRates and reads the RateReply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://fedex.com/ws/rate/v24", ConfigurationName:="FedexRateWebReference.RatePortType")>  _
    Public Interface RatePortType
        
        ''' <summary>
        ''' XmlSerializerFormat makes request and reply bodies go through XmlSerializer, so the Xml
        ''' attributes in this file decide the wire shape: element Order, the Specified flags and
        ''' the XmlEnum spellings. SupportFaults lets SOAP fault details be read with that same
        ''' serializer. ReplyAction "*" accepts a reply whatever action header it carries, so the
        ''' call does not reject a reply over its action value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://fedex.com/ws/rate/v24/getRates", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getRates(ByVal request As getRatesRequest) As getRatesResponse
        
        ''' <summary>
        ''' Task-returning twin of getRates with the same Action string, so WCF pairs the two
        ''' methods into one getRates operation. A caller can block on getRates or await this one,
        ''' and both post the same request shape.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://fedex.com/ws/rate/v24/getRates", ReplyAction:="*")>  _
        Function getRatesAsync(ByVal request As getRatesRequest) As System.Threading.Tasks.Task(Of getRatesResponse)
    End Interface
    
    ''' <summary>
    ''' Channel type the client factory builds for RatePortType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Interface RatePortTypeChannel
        Inherits RatePortType, System.ServiceModel.IClientChannel
    End Interface
    
    ''' <summary>
    ''' Descriptive data for a physical location. StreetLines are written as repeated
    ''' elements; Residential is written only when ResidentialSpecified is True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class Address
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing array for StreetLines. Each entry is written as its own StreetLines element in
        ''' index order, with no wrapper element. For example, an array of two strings gives two
        ''' sibling StreetLines elements, and Nothing writes none.
        ''' </summary>
        Private streetLinesField() As String
        
        ''' <summary>
        ''' City text for element 1 of the Address sequence. While it is Nothing, XmlSerializer
        ''' leaves the element out instead of writing it empty.
        ''' </summary>
        Private cityField As String
        
        ''' <summary>
        ''' Element 2, held as free text; nothing in this class checks the code against a list of
        ''' states or provinces.
        ''' </summary>
        Private stateOrProvinceCodeField As String
        
        ''' <summary>
        ''' Element 3, kept as a String so leading zeros and letters survive. For example, "01234"
        ''' stays five characters rather than becoming the number 1234.
        ''' </summary>
        Private postalCodeField As String
        
        ''' <summary>
        ''' Element 4, plain text; while it is Nothing, the element is omitted from the serialized
        ''' Address.
        ''' </summary>
        Private urbanizationCodeField As String
        
        ''' <summary>
        ''' Element 5, a String rather than an enum, so any country code round-trips unchanged and
        ''' no list of valid codes applies here.
        ''' </summary>
        Private countryCodeField As String
        
        ''' <summary>
        ''' Element 6, free text that travels alongside the code in element 5; nothing in this class
        ''' keeps the two consistent with each other.
        ''' </summary>
        Private countryNameField As String
        
        ''' <summary>
        ''' Boolean backing Residential. As a value type it starts False, so False alone cannot tell
        ''' "not residential" from "never set"; residentialFieldSpecified carries that difference.
        ''' </summary>
        Private residentialField As Boolean
        
        ''' <summary>
        ''' Paired with residentialField. XmlSerializer writes Residential only while this is True,
        ''' and sets it to True when it reads a Residential element. For example, Residential = True
        ''' with this still False sends no Residential element at all.
        ''' </summary>
        Private residentialFieldSpecified As Boolean
        
        ''' <summary>
        ''' Element 8, the last in the Address sequence. The coordinates travel as one opaque string
        ''' and are not parsed here.
        ''' </summary>
        Private geographicCoordinatesField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("StreetLines", Order:=0)>  _
        Public Property StreetLines() As String()
            Get
                ' Returns the stored array itself, not a copy. Changing an element through it
                ' alters this Address without raising PropertyChanged; only assigning a whole new
                ' array notifies.
                Return Me.streetLinesField
            End Get
            Set
                ' Each setter in this file stores first and notifies second, so a PropertyChanged
                ' handler that reads the property back already sees the new value.
                Me.streetLinesField = value
                ' The name passed must equal the property name exactly, because binding code
                ' matches on this string; renaming the property means changing this literal too.
                Me.RaisePropertyChanged("StreetLines")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property City() As String
            Get
                ' Order:=1 places City right after all StreetLines elements. Once any element
                ' member of a class has an Order, XmlSerializer requires one on every element
                ' member, so a new property here needs its own Order too.
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
                ' The event fires on every assignment, including one that repeats the current
                ' value. For example, setting City to the text it already holds still raises one
                ' PropertyChanged.
                Me.RaisePropertyChanged("City")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property StateOrProvinceCode() As String
            Get
                ' Returned exactly as stored, with no trimming or case change. For example, "ca"
                ' is sent as "ca", not "CA".
                Return Me.stateOrProvinceCodeField
            End Get
            Set
                Me.stateOrProvinceCodeField = value
                Me.RaisePropertyChanged("StateOrProvinceCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PostalCode() As String
            Get
                Return Me.postalCodeField
            End Get
            Set
                ' Any string is accepted. Nothing omits element 3, while an empty string is
                ' written as an empty PostalCode element; the two are not treated the same.
                Me.postalCodeField = value
                Me.RaisePropertyChanged("PostalCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property UrbanizationCode() As String
            Get
                ' UrbanizationCode sits between PostalCode (Order 3) and CountryCode (Order 5).
                ' Changing these Order values changes the element sequence the service receives,
                ' and the schema defines that sequence.
                Return Me.urbanizationCodeField
            End Get
            Set
                Me.urbanizationCodeField = value
                Me.RaisePropertyChanged("UrbanizationCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                ' As with the other string setters, the value is not validated or normalised
                ' before it is stored and announced.
                Me.countryCodeField = value
                Me.RaisePropertyChanged("CountryCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property CountryName() As String
            Get
                ' Serialized as element 6, after CountryCode, even when both are set. Setting only
                ' one of them writes only that one.
                Return Me.countryNameField
            End Get
            Set
                Me.countryNameField = value
                Me.RaisePropertyChanged("CountryName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Residential() As Boolean
            Get
                ' Returns the stored flag even while ResidentialSpecified is False. A caller
                ' reading False here cannot tell whether anything will be sent;
                ' ResidentialSpecified answers that.
                Return Me.residentialField
            End Get
            Set
                ' Assigning Residential leaves ResidentialSpecified unchanged, so both must be set
                ' to send it. For example, Residential = True plus ResidentialSpecified = True
                ' puts a Residential element with the text true on the wire.
                Me.residentialField = value
                Me.RaisePropertyChanged("Residential")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ResidentialSpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag itself off the wire. XmlSerializer links it to
                ' Residential by the naming pattern: the member name followed by Specified.
                Return Me.residentialFieldSpecified
            End Get
            Set
                ' After a read, the serializer has set this True if the reply held a Residential
                ' element and left it False if not. Code handling a reply should test this before
                ' trusting Residential.
                Me.residentialFieldSpecified = value
                Me.RaisePropertyChanged("ResidentialSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property GeographicCoordinates() As String
            Get
                ' Order:=8 makes this the final Address element; a member added after it needs
                ' Order 9 or higher to keep the sequence valid.
                Return Me.geographicCoordinatesField
            End Get
            Set
                ' The setter accepts any text, since the class does not parse the coordinates into
                ' numbers.
                Me.geographicCoordinatesField = value
                Me.RaisePropertyChanged("GeographicCoordinates")
            End Set
        End Property
        
        ''' <summary>
        ''' Declaring the event makes VB create a hidden delegate field named PropertyChangedEvent,
        ''' which RaisePropertyChanged reads directly. Implements ties the event to
        ''' INotifyPropertyChanged, so data-binding code can subscribe through that interface.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a subclass can raise notifications for its own properties through the same
        ''' path.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Takes a local snapshot of the delegate first. Delegates are immutable, so if another
            ' thread removes the last handler after the test below, the snapshot still holds the
            ' handlers instead of becoming Nothing between the test and the call.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' VB binds Is more tightly than Not, so this reads as Not (propertyChanged Is
            ' Nothing). Handlers run only when at least one is subscribed; with none, the raise is
            ' skipped and nothing is allocated.
            If (Not (propertyChanged) Is Nothing) Then
                ' Invokes each subscribed handler in subscription order, with this Address as the
                ' sender. An exception from one handler propagates to the setter's caller and
                ' stops the handlers after it, although the field has already changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Rate data specific to FedEx Freight services: the quote number and its notations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class FreightRateDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Quote number as text, element 0. It is kept as a String so its exact characters,
        ''' including any leading zeros, round-trip.
        ''' </summary>
        Private quoteNumberField As String
        
        ''' <summary>
        ''' Each entry becomes one Notations element placed after QuoteNumber, with no wrapper.
        ''' Nothing or an empty array writes no Notations element at all.
        ''' </summary>
        Private notationsField() As FreightRateNotation
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property QuoteNumber() As String
            Get
                ' Order:=0 puts QuoteNumber first, so in XML it always comes before every
                ' Notations element, whatever order the properties were assigned in.
                Return Me.quoteNumberField
            End Get
            Set
                ' Stored as given, and the class does not check that a quote number is present
                ' before Notations are set.
                Me.quoteNumberField = value
                Me.RaisePropertyChanged("QuoteNumber")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Notations", Order:=1)>  _
        Public Property Notations() As FreightRateNotation()
            Get
                ' Returns the live array. For example, assigning Notations(0) replaces an entry in
                ' place and raises no change event.
                Return Me.notationsField
            End Get
            Set
                ' Replacing the array raises a single event for the whole list, however many
                ' entries differ from the old one.
                Me.notationsField = value
                Me.RaisePropertyChanged("Notations")
            End Set
        End Property
        
        ''' <summary>
        ''' FreightRateDetail inherits directly from Object, as the other classes here do, so it
        ''' declares its own event rather than sharing one from a base class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same snapshot step as in Address: copying the hidden PropertyChangedEvent field to a
            ' local keeps a concurrent unsubscribe from turning the delegate into Nothing
            ' mid-raise.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Reads as Not (propertyChanged Is Nothing), because Is binds before Not; with no
            ' subscribers the raise is skipped.
            If (Not (propertyChanged) Is Nothing) Then
                ' The sender is this FreightRateDetail instance, so a handler attached to several
                ' objects can tell which quote changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Rate data for one leg of a multi-leg shipment, in the order of the v24 schema.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ShipmentLegRateDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Free-text label for the leg, element 0 of a 36-element sequence numbered Order 0 through
        ''' 35. The six Specified flags are XmlIgnore and take no place in that numbering.
        ''' </summary>
        Private legDescriptionField As String
        
        ''' <summary>
        ''' Origin of the leg as an Address, element 1. It is written as a nested element that
        ''' carries Address's own nine-element order inside it.
        ''' </summary>
        Private legOriginField As Address
        
        ''' <summary>
        ''' Origin location id as text, element 2, held separately from the Address in element 1;
        ''' nothing here checks that the two agree.
        ''' </summary>
        Private legOriginLocationIdField As String
        
        ''' <summary>
        ''' Destination Address, element 3. While it is Nothing, the whole nested element is
        ''' omitted.
        ''' </summary>
        Private legDestinationField As Address
        
        ''' <summary>
        ''' Destination location id, element 4, the counterpart of the origin id in element 2.
        ''' </summary>
        Private legDestinationLocationIdField As String
        
        ''' <summary>
        ''' Written as the member name, for example PAYOR_LIST_SHIPMENT. Its default is the first
        ''' ReturnedRateType member, NEGOTIATED, so rateTypeFieldSpecified decides whether this
        ''' value means anything.
        ''' </summary>
        Private rateTypeField As ReturnedRateType
        
        ''' <summary>
        ''' Decides whether RateType is written. XmlSerializer sets it True when a reply carries a
        ''' RateType element, so a False after reading means the reply had none.
        ''' </summary>
        Private rateTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Rate scale text, element 6. It is a String, so any scale code passes through without
        ''' conversion.
        ''' </summary>
        Private rateScaleField As String
        
        ''' <summary>
        ''' Rate zone text, element 7. As a String, a zone value with letters or leading zeros
        ''' passes unchanged.
        ''' </summary>
        Private rateZoneField As String
        
        ''' <summary>
        ''' Starts as ACTUAL, the first PricingCodeType member, until it is set or read.
        ''' pricingCodeFieldSpecified tells a real ACTUAL from that default.
        ''' </summary>
        Private pricingCodeField As PricingCodeType
        
        ''' <summary>
        ''' Presence flag for PricingCode, element 8. While it is False, PricingCode is not written
        ''' whatever value it holds.
        ''' </summary>
        Private pricingCodeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Starts as ACTUAL, the first RatedWeightMethod member. The member DIM in that enum is
        ''' bracketed only because Dim is a VB keyword, and it is still written as DIM.
        ''' </summary>
        Private ratedWeightMethodField As RatedWeightMethod
        
        ''' <summary>
        ''' Presence flag for RatedWeightMethod, element 9. It is set True on read when the element
        ''' appears.
        ''' </summary>
        Private ratedWeightMethodFieldSpecified As Boolean
        
        ''' <summary>
        ''' Starts as CUSTOMER, the first MinimumChargeType member. The field's type shares its name
        ''' with the property below, and VB resolves the name in this declaration as the type.
        ''' </summary>
        Private minimumChargeTypeField As MinimumChargeType
        
        ''' <summary>
        ''' Presence flag for MinimumChargeType, element 10. Without it, a default CUSTOMER could
        ''' not be told from a received CUSTOMER.
        ''' </summary>
        Private minimumChargeTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Element 11. As a reference type it needs no presence flag, because Nothing already means
        ''' absent and the element is then skipped.
        ''' </summary>
        Private currencyExchangeRateField As CurrencyExchangeRate
        
        ''' <summary>
        ''' Element 12, written as repeated SpecialRatingApplied elements, one per array entry, each
        ''' as a member name such as FIXED_FUEL_SURCHARGE. An entry of FEDEX_ONE_RATE followed by
        ''' IMPORT_PRICING gives two elements in that order.
        ''' </summary>
        Private specialRatingAppliedField() As SpecialRatingAppliedType
        
        ''' <summary>
        ''' Element 13, a String mapped to xs:nonNegativeInteger, so the digits are kept as text.
        ''' For example, "5000" stays "5000", and this class does no numeric conversion.
        ''' </summary>
        Private dimDivisorField As String
        
        ''' <summary>
        ''' Starts as COUNTRY, the first RateDimensionalDivisorType member, until it is set or read.
        ''' </summary>
        Private dimDivisorTypeField As RateDimensionalDivisorType
        
        ''' <summary>
        ''' Presence flag for DimDivisorType, element 14. A reply without that element leaves this
        ''' False and the enum at COUNTRY.
        ''' </summary>
        Private dimDivisorTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Decimal with a default of 0. Without its flag, a real 0 percent and an unset value look
        ''' the same.
        ''' </summary>
        Private fuelSurchargePercentField As Decimal
        
        ''' <summary>
        ''' Presence flag for FuelSurchargePercent, element 15. For example, a reply carrying 12.5
        ''' leaves the field at 12.5 and this flag True, while a reply without the element leaves 0
        ''' and False.
        ''' </summary>
        Private fuelSurchargePercentFieldSpecified As Boolean
        
        ''' <summary>
        ''' Billing weight, element 16, a reference type; Nothing omits it.
        ''' </summary>
        Private totalBillingWeightField As Weight
        
        ''' <summary>
        ''' Dimensional weight, element 17, stored next to the billing weight in element 16. The
        ''' class does not compare or choose between the two.
        ''' </summary>
        Private totalDimWeightField As Weight
        
        ''' <summary>
        ''' Base charge, element 18. Like every total from here to element 27, it is stored exactly
        ''' as received; the class never adds, subtracts or cross-checks the totals.
        ''' </summary>
        Private totalBaseChargeField As Money
        
        ''' <summary>
        ''' Freight discounts total, element 19; Nothing means the element was absent or never set.
        ''' </summary>
        Private totalFreightDiscountsField As Money
        
        ''' <summary>
        ''' Net freight total, element 20, held independently of the base charge and discounts above
        ''' it; no arithmetic links them here.
        ''' </summary>
        Private totalNetFreightField As Money
        
        ''' <summary>
        ''' Surcharges total, element 21. The itemised Surcharges array in element 31 is separate,
        ''' and nothing here keeps the sum and the items in step.
        ''' </summary>
        Private totalSurchargesField As Money
        
        ''' <summary>
        ''' Net charge total under the name TotalNetFedExCharge, element 22, serialized after the
        ''' surcharges total.
        ''' </summary>
        Private totalNetFedExChargeField As Money
        
        ''' <summary>
        ''' Taxes total, element 23. The itemised Taxes array in element 32 is stored separately and
        ''' is not summed into this.
        ''' </summary>
        Private totalTaxesField As Money
        
        ''' <summary>
        ''' Net charge total, element 24. It comes directly from the reply or the caller and is not
        ''' derived from the fields above.
        ''' </summary>
        Private totalNetChargeField As Money
        
        ''' <summary>
        ''' Rebates total, element 25, separate from the itemised Rebates array in element 30.
        ''' </summary>
        Private totalRebatesField As Money
        
        ''' <summary>
        ''' Duties and taxes total, element 26. Its itemised counterpart is the DutiesAndTaxes array
        ''' in element 33.
        ''' </summary>
        Private totalDutiesAndTaxesField As Money
        
        ''' <summary>
        ''' Net charge including duties and taxes, element 27. Like the other totals, it is stored
        ''' rather than computed from elements 24 and 26.
        ''' </summary>
        Private totalNetChargeWithDutiesAndTaxesField As Money
        
        ''' <summary>
        ''' Element 28, a nested FreightRateDetail as declared above, carrying a quote number and
        ''' its notations; Nothing omits it.
        ''' </summary>
        Private freightRateDetailField As FreightRateDetail
        
        ''' <summary>
        ''' Element 29, one FreightDiscounts element per entry with no wrapper; Nothing or an empty
        ''' array writes none.
        ''' </summary>
        Private freightDiscountsField() As RateDiscount
        
        ''' <summary>
        ''' Element 30, one Rebates element per entry, written in array index order.
        ''' </summary>
        Private rebatesField() As Rebate
        
        ''' <summary>
        ''' Element 31, one Surcharges element per entry. For example, three entries give three
        ''' Surcharges siblings between the Rebates and Taxes elements.
        ''' </summary>
        Private surchargesField() As Surcharge
        
        ''' <summary>
        ''' Element 32, one Taxes element per entry, written after every Surcharges element.
        ''' </summary>
        Private taxesField() As Tax
        
        ''' <summary>
        ''' Element 33, one DutiesAndTaxes element per entry; the property name and the element name
        ''' are both DutiesAndTaxes.
        ''' </summary>
        Private dutiesAndTaxesField() As EdtCommodityTax
        
        ''' <summary>
        ''' Element 34. It shares its type with element 35, and the two are kept as independent
        ''' references.
        ''' </summary>
        Private variableHandlingChargesField As VariableHandlingCharges
        
        ''' <summary>
        ''' Element 35, the last in the sequence; a member added after it needs Order 36 or above.
        ''' </summary>
        Private totalVariableHandlingChargesField As VariableHandlingCharges
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property LegDescription() As String
            Get
                ' Order:=0 means LegDescription leads the XML. For example, with LegDescription,
                ' RateZone and TotalNetCharge set, they appear in that order whatever order they
                ' were assigned in.
                Return Me.legDescriptionField
            End Get
            Set
                ' Any text is accepted, including Nothing, which simply drops element 0 from the
                ' output.
                Me.legDescriptionField = value
                Me.RaisePropertyChanged("LegDescription")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property LegOrigin() As Address
            Get
                ' Returns the stored Address reference. Editing its fields through this reference
                ' raises that Address's own PropertyChanged, not this leg's.
                Return Me.legOriginField
            End Get
            Set
                ' Only replacing the whole Address raises LegOrigin here; subscribers that also
                ' need field-level changes must listen to the Address object itself.
                Me.legOriginField = value
                Me.RaisePropertyChanged("LegOrigin")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property LegOriginLocationId() As String
            Get
                ' Returned as stored; this class does not look the id up or relate it to
                ' LegOrigin.
                Return Me.legOriginLocationIdField
            End Get
            Set
                Me.legOriginLocationIdField = value
                ' The literal matches the property name, which binding code depends on to identify
                ' the change.
                Me.RaisePropertyChanged("LegOriginLocationId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property LegDestination() As Address
            Get
                ' Returns the destination Address by reference, mirroring LegOrigin.
                Return Me.legDestinationField
            End Get
            Set
                ' As with LegOrigin, assigning a new Address raises one LegDestination event,
                ' while changes inside the old or new Address raise none here.
                Me.legDestinationField = value
                Me.RaisePropertyChanged("LegDestination")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property LegDestinationLocationId() As String
            Get
                ' Element 4 sits between LegDestination (3) and RateType (5), so destination data
                ' comes before rating data in the XML.
                Return Me.legDestinationLocationIdField
            End Get
            Set
                Me.legDestinationLocationIdField = value
                Me.RaisePropertyChanged("LegDestinationLocationId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property RateType() As ReturnedRateType
            Get
                ' Returns the enum even when RateTypeSpecified is False. An unset leg therefore
                ' reports NEGOTIATED, the first member, so check the flag first.
                Return Me.rateTypeField
            End Get
            Set
                ' Setting RateType does not set RateTypeSpecified; without that flag, the value is
                ' held in memory but never written.
                Me.rateTypeField = value
                Me.RaisePropertyChanged("RateType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RateTypeSpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag off the wire. XmlSerializer ties it to RateType
                ' through the name pattern of member name plus Specified.
                Return Me.rateTypeFieldSpecified
            End Get
            Set
                ' Setting the flag raises its own change event, separately from RateType, so
                ' bindings can react to the element appearing or disappearing.
                Me.rateTypeFieldSpecified = value
                Me.RaisePropertyChanged("RateTypeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property RateScale() As String
            Get
                ' Element 6; the scale is returned as raw text for the caller to interpret.
                Return Me.rateScaleField
            End Get
            Set
                Me.rateScaleField = value
                Me.RaisePropertyChanged("RateScale")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property RateZone() As String
            Get
                ' Element 7, the zone text, returned as stored.
                Return Me.rateZoneField
            End Get
            Set
                ' No check that the zone is non-empty; an empty string is written as an empty
                ' RateZone element, while Nothing writes none.
                Me.rateZoneField = value
                Me.RaisePropertyChanged("RateZone")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property PricingCode() As PricingCodeType
            Get
                ' Reports ACTUAL for an unset leg because that is the first PricingCodeType
                ' member; PricingCodeSpecified tells whether it is real.
                Return Me.pricingCodeField
            End Get
            Set
                ' For example, assigning HUNDREDWEIGHT and then setting PricingCodeSpecified to
                ' True makes element 8 read HUNDREDWEIGHT; without the flag, nothing is sent.
                Me.pricingCodeField = value
                Me.RaisePropertyChanged("PricingCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PricingCodeSpecified() As Boolean
            Get
                ' Ignored by XmlSerializer as an element and read only as the presence switch for
                ' PricingCode.
                Return Me.pricingCodeFieldSpecified
            End Get
            Set
                ' On a read, the serializer sets this True when element 8 is present, so after
                ' deserialising it reflects the reply.
                Me.pricingCodeFieldSpecified = value
                Me.RaisePropertyChanged("PricingCodeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property RatedWeightMethod() As RatedWeightMethod
            Get
                ' The property's type has the same name as the property; inside this class VB
                ' resolves RatedWeightMethod after As as the enum type.
                Return Me.ratedWeightMethodField
            End Get
            Set
                ' A value such as DIM is stored as the enum member and written by name only when
                ' RatedWeightMethodSpecified is True.
                Me.ratedWeightMethodField = value
                Me.RaisePropertyChanged("RatedWeightMethod")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RatedWeightMethodSpecified() As Boolean
            Get
                ' Presence switch for element 9; the name pattern is what links it to
                ' RatedWeightMethod, so renaming either breaks the pairing.
                Return Me.ratedWeightMethodFieldSpecified
            End Get
            Set
                ' Raises its own notification, separately from RatedWeightMethod.
                Me.ratedWeightMethodFieldSpecified = value
                Me.RaisePropertyChanged("RatedWeightMethodSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property MinimumChargeType() As MinimumChargeType
            Get
                ' As with RatedWeightMethod, the property and its enum type share a name, and VB
                ' keeps the two apart by context.
                Return Me.minimumChargeTypeField
            End Get
            Set
                ' The setter stores any MinimumChargeType member; it is written only while
                ' MinimumChargeTypeSpecified is True.
                Me.minimumChargeTypeField = value
                Me.RaisePropertyChanged("MinimumChargeType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinimumChargeTypeSpecified() As Boolean
            Get
                ' Without this flag, an unset MinimumChargeType would read CUSTOMER, the first
                ' member, exactly like a received CUSTOMER.
                Return Me.minimumChargeTypeFieldSpecified
            End Get
            Set
                ' Set True on read when element 10 is present; set it by hand when building an
                ' object to send this value.
                Me.minimumChargeTypeFieldSpecified = value
                Me.RaisePropertyChanged("MinimumChargeTypeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property CurrencyExchangeRate() As CurrencyExchangeRate
            Get
                ' A reference-typed element needs no Specified flag; a Nothing result means
                ' element 11 is absent.
                Return Me.currencyExchangeRateField
            End Get
            Set
                ' Assigning Nothing later removes element 11 from any later serialization and
                ' still raises one event.
                Me.currencyExchangeRateField = value
                Me.RaisePropertyChanged("CurrencyExchangeRate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SpecialRatingApplied", Order:=12)>  _
        Public Property SpecialRatingApplied() As SpecialRatingAppliedType()
            Get
                ' Returns the live array, so changing an entry in place is invisible to
                ' PropertyChanged subscribers.
                Return Me.specialRatingAppliedField
            End Get
            Set
                ' For example, assigning an array of two members produces two SpecialRatingApplied
                ' elements in index order as element 12; Nothing produces none.
                Me.specialRatingAppliedField = value
                Me.RaisePropertyChanged("SpecialRatingApplied")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=13)>  _
        Public Property DimDivisor() As String
            Get
                ' Returns the divisor as the text that was set or read, for example "5000", never
                ' as a number.
                Return Me.dimDivisorField
            End Get
            Set
                ' The setter does not check that the text is a non-negative integer; the DataType
                ' on the attribute only describes the schema type to XmlSerializer.
                Me.dimDivisorField = value
                Me.RaisePropertyChanged("DimDivisor")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property DimDivisorType() As RateDimensionalDivisorType
            Get
                ' Reports COUNTRY, the first member, when never set; DimDivisorTypeSpecified says
                ' whether it is real.
                Return Me.dimDivisorTypeField
            End Get
            Set
                ' Stored as any RateDimensionalDivisorType member, such as WAIVED, and written as
                ' element 14 only while the flag is True.
                Me.dimDivisorTypeField = value
                Me.RaisePropertyChanged("DimDivisorType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DimDivisorTypeSpecified() As Boolean
            Get
                ' Not serialized itself; it acts only as the on and off switch for DimDivisorType.
                Return Me.dimDivisorTypeFieldSpecified
            End Get
            Set
                ' Keeps its own notification so UI bound to the presence of the divisor type can
                ' update.
                Me.dimDivisorTypeFieldSpecified = value
                Me.RaisePropertyChanged("DimDivisorTypeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property FuelSurchargePercent() As Decimal
            Get
                ' Returns 0 for an unset leg; 0 here is meaningful only when
                ' FuelSurchargePercentSpecified is True.
                Return Me.fuelSurchargePercentField
            End Get
            Set
                ' The Decimal is stored as given, with no range check, so any value, negative ones
                ' included, is accepted.
                Me.fuelSurchargePercentField = value
                Me.RaisePropertyChanged("FuelSurchargePercent")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FuelSurchargePercentSpecified() As Boolean
            Get
                ' Pairs with FuelSurchargePercent by name. For example, reading a reply that has
                ' the element sets this True alongside the decimal value.
                Return Me.fuelSurchargePercentFieldSpecified
            End Get
            Set
                ' Must be set True by hand on an object built for sending, or element 15 is left
                ' out even when the percent is non-zero.
                Me.fuelSurchargePercentFieldSpecified = value
                Me.RaisePropertyChanged("FuelSurchargePercentSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property TotalBillingWeight() As Weight
            Get
                ' Element 16, returned by reference; Nothing means the weight was not in the
                ' reply.
                Return Me.totalBillingWeightField
            End Get
            Set
                ' Replacing the weight object raises one event, while edits inside the Weight
                ' object raise none here.
                Me.totalBillingWeightField = value
                Me.RaisePropertyChanged("TotalBillingWeight")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property TotalDimWeight() As Weight
            Get
                ' Element 17, returned as stored, with no comparison to TotalBillingWeight.
                Return Me.totalDimWeightField
            End Get
            Set
                ' Accepts Nothing, which drops element 17 from the XML.
                Me.totalDimWeightField = value
                Me.RaisePropertyChanged("TotalDimWeight")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property TotalBaseCharge() As Money
            Get
                ' Element 18, the first of ten charge totals that run in sequence through element
                ' 27.
                Return Me.totalBaseChargeField
            End Get
            Set
                ' Each total setter stores a reference as given; totals are never recomputed when
                ' another total changes.
                Me.totalBaseChargeField = value
                Me.RaisePropertyChanged("TotalBaseCharge")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property TotalFreightDiscounts() As Money
            Get
                ' Element 19, the discounts total, returned by reference.
                Return Me.totalFreightDiscountsField
            End Get
            Set
                Me.totalFreightDiscountsField = value
                Me.RaisePropertyChanged("TotalFreightDiscounts")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property TotalNetFreight() As Money
            Get
                ' Element 20, the net freight total, returned as stored.
                Return Me.totalNetFreightField
            End Get
            Set
                Me.totalNetFreightField = value
                Me.RaisePropertyChanged("TotalNetFreight")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property TotalSurcharges() As Money
            Get
                ' Element 21, the surcharges total; compare it with the Surcharges array (element
                ' 31) if the two must agree, since nothing here enforces it.
                Return Me.totalSurchargesField
            End Get
            Set
                Me.totalSurchargesField = value
                Me.RaisePropertyChanged("TotalSurcharges")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property TotalNetFedExCharge() As Money
            Get
                ' Element 22, returned as received.
                Return Me.totalNetFedExChargeField
            End Get
            Set
                ' The event name TotalNetFedExCharge matches the property; a binding keyed on
                ' another spelling would not fire.
                Me.totalNetFedExChargeField = value
                Me.RaisePropertyChanged("TotalNetFedExCharge")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property TotalTaxes() As Money
            Get
                ' Element 23, the taxes total.
                Return Me.totalTaxesField
            End Get
            Set
                Me.totalTaxesField = value
                Me.RaisePropertyChanged("TotalTaxes")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property TotalNetCharge() As Money
            Get
                ' Element 24, the net charge, returned by reference.
                Return Me.totalNetChargeField
            End Get
            Set
                ' Replacing TotalNetCharge does not touch TotalNetChargeWithDutiesAndTaxes; each
                ' must be set on its own.
                Me.totalNetChargeField = value
                Me.RaisePropertyChanged("TotalNetCharge")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=25)>  _
        Public Property TotalRebates() As Money
            Get
                ' Element 25, the rebates total.
                Return Me.totalRebatesField
            End Get
            Set
                Me.totalRebatesField = value
                Me.RaisePropertyChanged("TotalRebates")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property TotalDutiesAndTaxes() As Money
            Get
                ' Element 26, the duties and taxes total.
                Return Me.totalDutiesAndTaxesField
            End Get
            Set
                Me.totalDutiesAndTaxesField = value
                Me.RaisePropertyChanged("TotalDutiesAndTaxes")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=27)>  _
        Public Property TotalNetChargeWithDutiesAndTaxes() As Money
            Get
                ' Element 27, the last of the totals, returned as stored.
                Return Me.totalNetChargeWithDutiesAndTaxesField
            End Get
            Set
                Me.totalNetChargeWithDutiesAndTaxesField = value
                Me.RaisePropertyChanged("TotalNetChargeWithDutiesAndTaxes")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=28)>  _
        Public Property FreightRateDetail() As FreightRateDetail
            Get
                ' The property shares its name with the FreightRateDetail class above; after As,
                ' the name refers to the class.
                Return Me.freightRateDetailField
            End Get
            Set
                ' Assigning a FreightRateDetail raises one event here. Changes to its QuoteNumber
                ' or Notations raise events on that object instead.
                Me.freightRateDetailField = value
                Me.RaisePropertyChanged("FreightRateDetail")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("FreightDiscounts", Order:=29)>  _
        Public Property FreightDiscounts() As RateDiscount()
            Get
                ' Element 29, the live discount array; in-place edits raise no event.
                Return Me.freightDiscountsField
            End Get
            Set
                ' For example, an array of three discounts gives three FreightDiscounts elements
                ' right after FreightRateDetail.
                Me.freightDiscountsField = value
                Me.RaisePropertyChanged("FreightDiscounts")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Rebates", Order:=30)>  _
        Public Property Rebates() As Rebate()
            Get
                ' Element 30, the live rebate array.
                Return Me.rebatesField
            End Get
            Set
                ' Nothing or an empty array writes no Rebates element; either way one change event
                ' is raised.
                Me.rebatesField = value
                Me.RaisePropertyChanged("Rebates")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Surcharges", Order:=31)>  _
        Public Property Surcharges() As Surcharge()
            Get
                ' Element 31, the live surcharge array, which may disagree with TotalSurcharges
                ' because nothing links them.
                Return Me.surchargesField
            End Get
            Set
                ' Each entry becomes one Surcharges element, written in index order after all
                ' Rebates elements.
                Me.surchargesField = value
                Me.RaisePropertyChanged("Surcharges")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Taxes", Order:=32)>  _
        Public Property Taxes() As Tax()
            Get
                ' Element 32, the live tax array.
                Return Me.taxesField
            End Get
            Set
                ' Replacing the array raises one Taxes event for the whole list.
                Me.taxesField = value
                Me.RaisePropertyChanged("Taxes")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("DutiesAndTaxes", Order:=33)>  _
        Public Property DutiesAndTaxes() As EdtCommodityTax()
            Get
                ' Element 33, the live duties-and-taxes array.
                Return Me.dutiesAndTaxesField
            End Get
            Set
                ' Entries are written as DutiesAndTaxes elements, one per entry, before element
                ' 34.
                Me.dutiesAndTaxesField = value
                Me.RaisePropertyChanged("DutiesAndTaxes")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
        Public Property VariableHandlingCharges() As VariableHandlingCharges
            Get
                ' The property shares its name with its type, VariableHandlingCharges; VB resolves
                ' the name after As as the type.
                Return Me.variableHandlingChargesField
            End Get
            Set
                ' Element 34, stored by reference and independent of TotalVariableHandlingCharges.
                Me.variableHandlingChargesField = value
                Me.RaisePropertyChanged("VariableHandlingCharges")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=35)>  _
        Public Property TotalVariableHandlingCharges() As VariableHandlingCharges
            Get
                ' Element 35, the final element; it has the same type as element 34 but holds a
                ' separate value.
                Return Me.totalVariableHandlingChargesField
            End Get
            Set
                ' Assigning this leaves element 34 untouched; each of the two is set and notified
                ' separately.
                Me.totalVariableHandlingChargesField = value
                Me.RaisePropertyChanged("TotalVariableHandlingCharges")
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other classes here, ShipmentLegRateDetail declares its own event, and VB backs
        ''' it with a hidden PropertyChangedEvent field that the method below reads.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter above calls this right after storing its field, so each assignment raises
        ''' exactly one event with that property's name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The snapshot keeps a concurrent unsubscribe from nulling the delegate between the
            ' test and the call.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Parsed as Not (propertyChanged Is Nothing), so with no subscribers nothing is
            ' invoked and no event args object is created.
            If (Not (propertyChanged) Is Nothing) Then
                ' Each handler receives this leg as the sender plus the property name. A handler
                ' that throws stops the rest and surfaces in the setter, after the field has
                ' already changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum AdditionalLabelsType
        
        '''<remarks/>
        BROKER
        
        '''<remarks/>
        CONSIGNEE
        
        '''<remarks/>
        CUSTOMS
        
        '''<remarks/>
        DESTINATION
        
        '''<remarks/>
        MANIFEST
        
        '''<remarks/>
        ORIGIN
        
        '''<remarks/>
        RECIPIENT
        
        '''<remarks/>
        SHIPPER
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum AlcoholRecipientType
        
        '''<remarks/>
        CONSUMER
        
        '''<remarks/>
        LICENSEE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum AncillaryFeeAndTaxType
        
        '''<remarks/>
        CLEARANCE_ENTRY_FEE
        
        '''<remarks/>
        GOODS_AND_SERVICES_TAX
        
        '''<remarks/>
        HARMONIZED_SALES_TAX
        
        '''<remarks/>
        OTHER
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum B13AFilingOptionType
        
        '''<remarks/>
        FEDEX_TO_STAMP
        
        '''<remarks/>
        FILED_ELECTRONICALLY
        
        '''<remarks/>
        MANUALLY_ATTACHED
        
        '''<remarks/>
        NOT_REQUIRED
        
        '''<remarks/>
        SUMMARY_REPORTING
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum BarcodeSymbologyType
        
        '''<remarks/>
        CODABAR
        
        '''<remarks/>
        CODE128
        
        '''<remarks/>
        CODE128B
        
        '''<remarks/>
        CODE128C
        
        '''<remarks/>
        CODE128_WIDEBAR
        
        '''<remarks/>
        CODE39
        
        '''<remarks/>
        CODE93
        
        '''<remarks/>
        I2OF5
        
        '''<remarks/>
        MANUAL
        
        '''<remarks/>
        PDF417
        
        '''<remarks/>
        POSTNET
        
        '''<remarks/>
        QR_CODE
        
        '''<remarks/>
        UCC128
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum BatteryMaterialType
        
        '''<remarks/>
        LITHIUM_ION
        
        '''<remarks/>
        LITHIUM_METAL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum BatteryPackingType
        
        '''<remarks/>
        CONTAINED_IN_EQUIPMENT
        
        '''<remarks/>
        PACKED_WITH_EQUIPMENT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum BatteryRegulatorySubType
        
        '''<remarks/>
        IATA_SECTION_II
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum BrokerType
        
        '''<remarks/>
        EXPORT
        
        '''<remarks/>
        IMPORT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CarrierCodeType
        
        '''<remarks/>
        FDXC
        
        '''<remarks/>
        FDXE
        
        '''<remarks/>
        FDXG
        
        '''<remarks/>
        FXCC
        
        '''<remarks/>
        FXFR
        
        '''<remarks/>
        FXSP
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ChargeBasisLevelType
        
        '''<remarks/>
        CURRENT_PACKAGE
        
        '''<remarks/>
        SUM_OF_PACKAGES
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ClearanceBrokerageType
        
        '''<remarks/>
        BROKER_INCLUSIVE
        
        '''<remarks/>
        BROKER_INCLUSIVE_NON_RESIDENT_IMPORTER
        
        '''<remarks/>
        BROKER_SELECT
        
        '''<remarks/>
        BROKER_SELECT_NON_RESIDENT_IMPORTER
        
        '''<remarks/>
        BROKER_UNASSIGNED
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CodAddTransportationChargeBasisType
        
        '''<remarks/>
        COD_SURCHARGE
        
        '''<remarks/>
        NET_CHARGE
        
        '''<remarks/>
        NET_FREIGHT
        
        '''<remarks/>
        TOTAL_CUSTOMER_CHARGE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CodCollectionType
        
        '''<remarks/>
        ANY
        
        '''<remarks/>
        CASH
        
        '''<remarks/>
        GUARANTEED_FUNDS
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CodReturnReferenceIndicatorType
        
        '''<remarks/>
        INVOICE
        
        '''<remarks/>
        PO
        
        '''<remarks/>
        REFERENCE
        
        '''<remarks/>
        TRACKING
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CommitmentDelayType
        
        '''<remarks/>
        HOLIDAY
        
        '''<remarks/>
        NON_WORKDAY
        
        '''<remarks/>
        NO_CITY_DELIVERY
        
        '''<remarks/>
        NO_HOLD_AT_LOCATION
        
        '''<remarks/>
        NO_LOCATION_DELIVERY
        
        '''<remarks/>
        NO_SERVICE_AREA_DELIVERY
        
        '''<remarks/>
        NO_SERVICE_AREA_SPECIAL_SERVICE_DELIVERY
        
        '''<remarks/>
        NO_SPECIAL_SERVICE_DELIVERY
        
        '''<remarks/>
        NO_ZIP_DELIVERY
        
        '''<remarks/>
        WEEKEND
        
        '''<remarks/>
        WEEKEND_SPECIAL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CommodityPurposeType
        
        '''<remarks/>
        BUSINESS
        
        '''<remarks/>
        CONSUMER
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ConsolidationType
        
        '''<remarks/>
        INTERNATIONAL_DISTRIBUTION_FREIGHT
        
        '''<remarks/>
        INTERNATIONAL_ECONOMY_DISTRIBUTION
        
        '''<remarks/>
        INTERNATIONAL_GROUND_DISTRIBUTION
        
        '''<remarks/>
        INTERNATIONAL_PRIORITY_DISTRIBUTION
        
        '''<remarks/>
        TRANSBORDER_DISTRIBUTION
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CustomDeliveryWindowType
        
        '''<remarks/>
        AFTER
        
        '''<remarks/>
        BEFORE
        
        '''<remarks/>
        BETWEEN
        
        '''<remarks/>
        [ON]
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CustomerImageUsageType
        
        '''<remarks/>
        LETTER_HEAD
        
        '''<remarks/>
        SIGNATURE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CustomerReferenceType
        
        '''<remarks/>
        BILL_OF_LADING
        
        '''<remarks/>
        CUSTOMER_REFERENCE
        
        '''<remarks/>
        DEPARTMENT_NUMBER
        
        '''<remarks/>
        ELECTRONIC_PRODUCT_CODE
        
        '''<remarks/>
        INTRACOUNTRY_REGULATORY_REFERENCE
        
        '''<remarks/>
        INVOICE_NUMBER
        
        '''<remarks/>
        PACKING_SLIP_NUMBER
        
        '''<remarks/>
        P_O_NUMBER
        
        '''<remarks/>
        RMA_ASSOCIATION
        
        '''<remarks/>
        SHIPMENT_INTEGRITY
        
        '''<remarks/>
        STORE_NUMBER
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CustomerSpecifiedLabelGenerationOptionType
        
        '''<remarks/>
        CONTENT_ON_SHIPPING_LABEL_ONLY
        
        '''<remarks/>
        CONTENT_ON_SHIPPING_LABEL_PREFERRED
        
        '''<remarks/>
        CONTENT_ON_SUPPLEMENTAL_LABEL_ONLY
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CustomLabelCoordinateUnits
        
        '''<remarks/>
        MILS
        
        '''<remarks/>
        PIXELS
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum CustomsOptionType
        
        '''<remarks/>
        COURTESY_RETURN_LABEL
        
        '''<remarks/>
        EXHIBITION_TRADE_SHOW
        
        '''<remarks/>
        FAULTY_ITEM
        
        '''<remarks/>
        FOLLOWING_REPAIR
        
        '''<remarks/>
        FOR_REPAIR
        
        '''<remarks/>
        ITEM_FOR_LOAN
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        REJECTED
        
        '''<remarks/>
        REPLACEMENT
        
        '''<remarks/>
        TRIAL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum DangerousGoodsAccessibilityType
        
        '''<remarks/>
        ACCESSIBLE
        
        '''<remarks/>
        INACCESSIBLE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum DangerousGoodsPackingOptionType
        
        '''<remarks/>
        OVERPACK
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum DayOfWeekType
        
        '''<remarks/>
        FRI
        
        '''<remarks/>
        MON
        
        '''<remarks/>
        SAT
        
        '''<remarks/>
        SUN
        
        '''<remarks/>
        THU
        
        '''<remarks/>
        TUE
        
        '''<remarks/>
        WED
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum DelayLevelType
        
        '''<remarks/>
        CITY
        
        '''<remarks/>
        COUNTRY
        
        '''<remarks/>
        LOCATION
        
        '''<remarks/>
        POSTAL_CODE
        
        '''<remarks/>
        SERVICE_AREA
        
        '''<remarks/>
        SERVICE_AREA_SPECIAL_SERVICE
        
        '''<remarks/>
        SPECIAL_SERVICE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum DelayPointType
        
        '''<remarks/>
        BROKER
        
        '''<remarks/>
        DESTINATION
        
        '''<remarks/>
        ORIGIN
        
        '''<remarks/>
        ORIGIN_DESTINATION_PAIR
        
        '''<remarks/>
        PROOF_OF_DELIVERY_POINT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum DestinationControlStatementType
        
        '''<remarks/>
        DEPARTMENT_OF_COMMERCE
        
        '''<remarks/>
        DEPARTMENT_OF_STATE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum DistanceUnits
        
        '''<remarks/>
        KM
        
        '''<remarks/>
        MI
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum DocTabContentType
        
        '''<remarks/>
        BARCODED
        
        '''<remarks/>
        CUSTOM
        
        '''<remarks/>
        MINIMUM
        
        '''<remarks/>
        STANDARD
        
        '''<remarks/>
        ZONE001
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum DocTabZoneJustificationType
        
        '''<remarks/>
        LEFT
        
        '''<remarks/>
        RIGHT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum DocumentFormatOptionType
        
        '''<remarks/>
        SUPPRESS_ADDITIONAL_LANGUAGES
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum DropoffType
        
        '''<remarks/>
        BUSINESS_SERVICE_CENTER
        
        '''<remarks/>
        DROP_BOX
        
        '''<remarks/>
        REGULAR_PICKUP
        
        '''<remarks/>
        REQUEST_COURIER
        
        '''<remarks/>
        STATION
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum EdtRequestType
        
        '''<remarks/>
        ALL
        
        '''<remarks/>
        NONE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum EdtTaxType
        
        '''<remarks/>
        ADDITIONAL_TAXES
        
        '''<remarks/>
        CONSULAR_INVOICE_FEE
        
        '''<remarks/>
        CUSTOMS_SURCHARGES
        
        '''<remarks/>
        DUTY
        
        '''<remarks/>
        EXCISE_TAX
        
        '''<remarks/>
        FOREIGN_EXCHANGE_TAX
        
        '''<remarks/>
        GENERAL_SALES_TAX
        
        '''<remarks/>
        IMPORT_LICENSE_FEE
        
        '''<remarks/>
        INTERNAL_ADDITIONAL_TAXES
        
        '''<remarks/>
        INTERNAL_SENSITIVE_PRODUCTS_TAX
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        SENSITIVE_PRODUCTS_TAX
        
        '''<remarks/>
        STAMP_TAX
        
        '''<remarks/>
        STATISTICAL_TAX
        
        '''<remarks/>
        TRANSPORT_FACILITIES_TAX
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum EMailNotificationRecipientType
        
        '''<remarks/>
        BROKER
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        RECIPIENT
        
        '''<remarks/>
        SHIPPER
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum EtdAttributeType
        
        '''<remarks/>
        POST_SHIPMENT_UPLOAD_REQUESTED
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ExpressRegionCode
        
        '''<remarks/>
        APAC
        
        '''<remarks/>
        CA
        
        '''<remarks/>
        EMEA
        
        '''<remarks/>
        LAC
        
        '''<remarks/>
        US
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum FedExLocationType
        
        '''<remarks/>
        FEDEX_EXPRESS_STATION
        
        '''<remarks/>
        FEDEX_FACILITY
        
        '''<remarks/>
        FEDEX_FREIGHT_SERVICE_CENTER
        
        '''<remarks/>
        FEDEX_GROUND_TERMINAL
        
        '''<remarks/>
        FEDEX_HOME_DELIVERY_STATION
        
        '''<remarks/>
        FEDEX_OFFICE
        
        '''<remarks/>
        FEDEX_SHIPSITE
        
        '''<remarks/>
        FEDEX_SMART_POST_HUB
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum FlatbedTrailerOption
        
        '''<remarks/>
        OVER_DIMENSION
        
        '''<remarks/>
        TARP
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum FreightClassType
        
        '''<remarks/>
        CLASS_050
        
        '''<remarks/>
        CLASS_055
        
        '''<remarks/>
        CLASS_060
        
        '''<remarks/>
        CLASS_065
        
        '''<remarks/>
        CLASS_070
        
        '''<remarks/>
        CLASS_077_5
        
        '''<remarks/>
        CLASS_085
        
        '''<remarks/>
        CLASS_092_5
        
        '''<remarks/>
        CLASS_100
        
        '''<remarks/>
        CLASS_110
        
        '''<remarks/>
        CLASS_125
        
        '''<remarks/>
        CLASS_150
        
        '''<remarks/>
        CLASS_175
        
        '''<remarks/>
        CLASS_200
        
        '''<remarks/>
        CLASS_250
        
        '''<remarks/>
        CLASS_300
        
        '''<remarks/>
        CLASS_400
        
        '''<remarks/>
        CLASS_500
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum FreightCollectTermsType
        
        '''<remarks/>
        NON_RECOURSE_SHIPPER_SIGNED
        
        '''<remarks/>
        STANDARD
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum FreightGuaranteeType
        
        '''<remarks/>
        GUARANTEED_DATE
        
        '''<remarks/>
        GUARANTEED_MORNING
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum FreightOnValueType
        
        '''<remarks/>
        CARRIER_RISK
        
        '''<remarks/>
        OWN_RISK
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum FreightServiceSchedulingType
        
        '''<remarks/>
        LIMITED
        
        '''<remarks/>
        STANDARD
        
        '''<remarks/>
        WILL_CALL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum FreightShipmentRoleType
        
        '''<remarks/>
        CONSIGNEE
        
        '''<remarks/>
        SHIPPER
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum HazardousCommodityDescriptionProcessingOptionType
        
        '''<remarks/>
        INCLUDE_SPECIAL_PROVISIONS
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum HazardousCommodityLabelTextOptionType
        
        '''<remarks/>
        APPEND
        
        '''<remarks/>
        OVERRIDE
        
        '''<remarks/>
        STANDARD
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum HazardousCommodityOptionType
        
        '''<remarks/>
        BATTERY
        
        '''<remarks/>
        HAZARDOUS_MATERIALS
        
        '''<remarks/>
        LIMITED_QUANTITIES_COMMODITIES
        
        '''<remarks/>
        ORM_D
        
        '''<remarks/>
        REPORTABLE_QUANTITIES
        
        '''<remarks/>
        SMALL_QUANTITY_EXCEPTION
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum HazardousCommodityPackingGroupType
        
        '''<remarks/>
        [DEFAULT]
        
        '''<remarks/>
        I
        
        '''<remarks/>
        II
        
        '''<remarks/>
        III
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum HazardousCommodityQuantityType
        
        '''<remarks/>
        GROSS
        
        '''<remarks/>
        NET
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum HazardousCommodityRegulationType
        
        '''<remarks/>
        ADR
        
        '''<remarks/>
        DOT
        
        '''<remarks/>
        IATA
        
        '''<remarks/>
        ORMD
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum HazardousContainerPackingType
        
        '''<remarks/>
        ALL_PACKED_IN_ONE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum HomeDeliveryPremiumType
        
        '''<remarks/>
        APPOINTMENT
        
        '''<remarks/>
        DATE_CERTAIN
        
        '''<remarks/>
        EVENING
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ImageId
        
        '''<remarks/>
        IMAGE_1
        
        '''<remarks/>
        IMAGE_2
        
        '''<remarks/>
        IMAGE_3
        
        '''<remarks/>
        IMAGE_4
        
        '''<remarks/>
        IMAGE_5
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum InternationalControlledExportType
        
        '''<remarks/>
        DEA_036
        
        '''<remarks/>
        DEA_236
        
        '''<remarks/>
        DEA_486
        
        '''<remarks/>
        DSP_05
        
        '''<remarks/>
        DSP_61
        
        '''<remarks/>
        DSP_73
        
        '''<remarks/>
        DSP_85
        
        '''<remarks/>
        DSP_94
        
        '''<remarks/>
        DSP_LICENSE_AGREEMENT
        
        '''<remarks/>
        FROM_FOREIGN_TRADE_ZONE
        
        '''<remarks/>
        WAREHOUSE_WITHDRAWAL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum InternationalDocumentContentType
        
        '''<remarks/>
        DOCUMENTS_ONLY
        
        '''<remarks/>
        NON_DOCUMENTS
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum LabelFormatType
        
        '''<remarks/>
        COMMON2D
        
        '''<remarks/>
        LABEL_DATA_ONLY
        
        '''<remarks/>
        MAILROOM
        
        '''<remarks/>
        NO_LABEL
        
        '''<remarks/>
        OPERATIONAL_LABEL
        
        '''<remarks/>
        PRE_COMMON2D
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum LabelMaskableDataType
        
        '''<remarks/>
        CUSTOMS_VALUE
        
        '''<remarks/>
        DIMENSIONS
        
        '''<remarks/>
        DUTIES_AND_TAXES_PAYOR_ACCOUNT_NUMBER
        
        '''<remarks/>
        FREIGHT_PAYOR_ACCOUNT_NUMBER
        
        '''<remarks/>
        PACKAGE_SEQUENCE_AND_COUNT
        
        '''<remarks/>
        SECONDARY_BARCODE
        
        '''<remarks/>
        SHIPPER_ACCOUNT_NUMBER
        
        '''<remarks/>
        SUPPLEMENTAL_LABEL_DOC_TAB
        
        '''<remarks/>
        TERMS_AND_CONDITIONS
        
        '''<remarks/>
        TOTAL_WEIGHT
        
        '''<remarks/>
        TRANSPORTATION_CHARGES_PAYOR_ACCOUNT_NUMBER
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum LabelOrderType
        
        '''<remarks/>
        SHIPPING_LABEL_FIRST
        
        '''<remarks/>
        SHIPPING_LABEL_LAST
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum LabelPrintingOrientationType
        
        '''<remarks/>
        BOTTOM_EDGE_OF_TEXT_FIRST
        
        '''<remarks/>
        TOP_EDGE_OF_TEXT_FIRST
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum LabelRotationType
        
        '''<remarks/>
        LEFT
        
        '''<remarks/>
        NONE
        
        '''<remarks/>
        RIGHT
        
        '''<remarks/>
        UPSIDE_DOWN
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum LabelStockType
        
        '''<remarks/>
        PAPER_4X6
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("PAPER_4X6.75")>  _
        PAPER_4X675
        
        '''<remarks/>
        PAPER_4X8
        
        '''<remarks/>
        PAPER_4X9
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("PAPER_7X4.75")>  _
        PAPER_7X475
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("PAPER_8.5X11_BOTTOM_HALF_LABEL")>  _
        PAPER_85X11_BOTTOM_HALF_LABEL
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("PAPER_8.5X11_TOP_HALF_LABEL")>  _
        PAPER_85X11_TOP_HALF_LABEL
        
        '''<remarks/>
        STOCK_4X6
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("STOCK_4X6.75")>  _
        STOCK_4X675
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("STOCK_4X6.75_LEADING_DOC_TAB")>  _
        STOCK_4X675_LEADING_DOC_TAB
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("STOCK_4X6.75_TRAILING_DOC_TAB")>  _
        STOCK_4X675_TRAILING_DOC_TAB
        
        '''<remarks/>
        STOCK_4X8
        
        '''<remarks/>
        STOCK_4X9
        
        '''<remarks/>
        STOCK_4X9_LEADING_DOC_TAB
        
        '''<remarks/>
        STOCK_4X9_TRAILING_DOC_TAB
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum LiabilityCoverageType
        
        '''<remarks/>
        [NEW]
        
        '''<remarks/>
        USED_OR_RECONDITIONED
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum LinearUnits
        
        '''<remarks/>
        CM
        
        '''<remarks/>
        [IN]
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum MinimumChargeType
        
        '''<remarks/>
        CUSTOMER
        
        '''<remarks/>
        CUSTOMER_FREIGHT_WEIGHT
        
        '''<remarks/>
        EARNED_DISCOUNT
        
        '''<remarks/>
        MIXED
        
        '''<remarks/>
        RATE_SCALE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum NaftaImporterSpecificationType
        
        '''<remarks/>
        IMPORTER_OF_RECORD
        
        '''<remarks/>
        RECIPIENT
        
        '''<remarks/>
        UNKNOWN
        
        '''<remarks/>
        VARIOUS
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum NaftaNetCostMethodCode
        
        '''<remarks/>
        NC
        
        '''<remarks/>
        NO
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum NaftaPreferenceCriterionCode
        
        '''<remarks/>
        A
        
        '''<remarks/>
        B
        
        '''<remarks/>
        C
        
        '''<remarks/>
        D
        
        '''<remarks/>
        E
        
        '''<remarks/>
        F
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum NaftaProducerDeterminationCode
        
        '''<remarks/>
        NO_1
        
        '''<remarks/>
        NO_2
        
        '''<remarks/>
        NO_3
        
        '''<remarks/>
        YES
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum NaftaProducerSpecificationType
        
        '''<remarks/>
        AVAILABLE_UPON_REQUEST
        
        '''<remarks/>
        MULTIPLE_SPECIFIED
        
        '''<remarks/>
        SAME
        
        '''<remarks/>
        SINGLE_SPECIFIED
        
        '''<remarks/>
        UNKNOWN
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum NetExplosiveClassificationType
        
        '''<remarks/>
        NET_EXPLOSIVE_CONTENT
        
        '''<remarks/>
        NET_EXPLOSIVE_MASS
        
        '''<remarks/>
        NET_EXPLOSIVE_QUANTITY
        
        '''<remarks/>
        NET_EXPLOSIVE_WEIGHT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum NotificationEventType
        
        '''<remarks/>
        ON_DELIVERY
        
        '''<remarks/>
        ON_ESTIMATED_DELIVERY
        
        '''<remarks/>
        ON_EXCEPTION
        
        '''<remarks/>
        ON_SHIPMENT
        
        '''<remarks/>
        ON_TENDER
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum NotificationFormatType
        
        '''<remarks/>
        HTML
        
        '''<remarks/>
        TEXT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum NotificationSeverityType
        
        '''<remarks/>
        [ERROR]
        
        '''<remarks/>
        FAILURE
        
        '''<remarks/>
        NOTE
        
        '''<remarks/>
        SUCCESS
        
        '''<remarks/>
        WARNING
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum NotificationType
        
        '''<remarks/>
        EMAIL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum OversizeClassType
        
        '''<remarks/>
        OVERSIZE_1
        
        '''<remarks/>
        OVERSIZE_2
        
        '''<remarks/>
        OVERSIZE_3
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PackageSpecialServiceType
        
        '''<remarks/>
        ALCOHOL
        
        '''<remarks/>
        APPOINTMENT_DELIVERY
        
        '''<remarks/>
        BATTERY
        
        '''<remarks/>
        COD
        
        '''<remarks/>
        DANGEROUS_GOODS
        
        '''<remarks/>
        DRY_ICE
        
        '''<remarks/>
        NON_STANDARD_CONTAINER
        
        '''<remarks/>
        PRIORITY_ALERT
        
        '''<remarks/>
        SIGNATURE_OPTION
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PackagingType
        
        '''<remarks/>
        FEDEX_10KG_BOX
        
        '''<remarks/>
        FEDEX_25KG_BOX
        
        '''<remarks/>
        FEDEX_BOX
        
        '''<remarks/>
        FEDEX_ENVELOPE
        
        '''<remarks/>
        FEDEX_EXTRA_LARGE_BOX
        
        '''<remarks/>
        FEDEX_LARGE_BOX
        
        '''<remarks/>
        FEDEX_MEDIUM_BOX
        
        '''<remarks/>
        FEDEX_PAK
        
        '''<remarks/>
        FEDEX_SMALL_BOX
        
        '''<remarks/>
        FEDEX_TUBE
        
        '''<remarks/>
        YOUR_PACKAGING
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PageQuadrantType
        
        '''<remarks/>
        BOTTOM_LEFT
        
        '''<remarks/>
        BOTTOM_RIGHT
        
        '''<remarks/>
        TOP_LEFT
        
        '''<remarks/>
        TOP_RIGHT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PaymentType
        
        '''<remarks/>
        SENDER
        
        '''<remarks/>
        THIRD_PARTY
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PendingShipmentProcessingOptionType
        
        '''<remarks/>
        ALLOW_MODIFICATIONS
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PendingShipmentType
        
        '''<remarks/>
        EMAIL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PhysicalFormType
        
        '''<remarks/>
        GAS
        
        '''<remarks/>
        LIQUID
        
        '''<remarks/>
        SOLID
        
        '''<remarks/>
        SPECIAL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PhysicalPackagingType
        
        '''<remarks/>
        BAG
        
        '''<remarks/>
        BARREL
        
        '''<remarks/>
        BASKET
        
        '''<remarks/>
        BOX
        
        '''<remarks/>
        BUCKET
        
        '''<remarks/>
        BUNDLE
        
        '''<remarks/>
        CARTON
        
        '''<remarks/>
        [CASE]
        
        '''<remarks/>
        CONTAINER
        
        '''<remarks/>
        CRATE
        
        '''<remarks/>
        CYLINDER
        
        '''<remarks/>
        DRUM
        
        '''<remarks/>
        ENVELOPE
        
        '''<remarks/>
        HAMPER
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        PAIL
        
        '''<remarks/>
        PALLET
        
        '''<remarks/>
        PIECE
        
        '''<remarks/>
        REEL
        
        '''<remarks/>
        ROLL
        
        '''<remarks/>
        SKID
        
        '''<remarks/>
        TANK
        
        '''<remarks/>
        TUBE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PickupRequestSourceType
        
        '''<remarks/>
        AUTOMATION
        
        '''<remarks/>
        CUSTOMER_SERVICE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PickupRequestType
        
        '''<remarks/>
        FUTURE_DAY
        
        '''<remarks/>
        SAME_DAY
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PricingCodeType
        
        '''<remarks/>
        ACTUAL
        
        '''<remarks/>
        ALTERNATE
        
        '''<remarks/>
        BASE
        
        '''<remarks/>
        HUNDREDWEIGHT
        
        '''<remarks/>
        HUNDREDWEIGHT_ALTERNATE
        
        '''<remarks/>
        INTERNATIONAL_DISTRIBUTION
        
        '''<remarks/>
        INTERNATIONAL_ECONOMY_SERVICE
        
        '''<remarks/>
        LTL_FREIGHT
        
        '''<remarks/>
        PACKAGE
        
        '''<remarks/>
        SHIPMENT
        
        '''<remarks/>
        SHIPMENT_FIVE_POUND_OPTIONAL
        
        '''<remarks/>
        SHIPMENT_OPTIONAL
        
        '''<remarks/>
        SPECIAL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PriorityAlertEnhancementType
        
        '''<remarks/>
        PRIORITY_ALERT_PLUS
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum PurposeOfShipmentType
        
        '''<remarks/>
        GIFT
        
        '''<remarks/>
        NOT_SOLD
        
        '''<remarks/>
        PERSONAL_EFFECTS
        
        '''<remarks/>
        REPAIR_AND_RETURN
        
        '''<remarks/>
        SAMPLE
        
        '''<remarks/>
        SOLD
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RadioactiveContainerClassType
        
        '''<remarks/>
        EXCEPTED_PACKAGE
        
        '''<remarks/>
        INDUSTRIAL_IP1
        
        '''<remarks/>
        INDUSTRIAL_IP2
        
        '''<remarks/>
        INDUSTRIAL_IP3
        
        '''<remarks/>
        TYPE_A
        
        '''<remarks/>
        TYPE_B_M
        
        '''<remarks/>
        TYPE_B_U
        
        '''<remarks/>
        TYPE_C
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RadioactivityUnitOfMeasure
        
        '''<remarks/>
        BQ
        
        '''<remarks/>
        GBQ
        
        '''<remarks/>
        KBQ
        
        '''<remarks/>
        MBQ
        
        '''<remarks/>
        PBQ
        
        '''<remarks/>
        TBQ
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RateDimensionalDivisorType
        
        '''<remarks/>
        COUNTRY
        
        '''<remarks/>
        CUSTOMER
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        PRODUCT
        
        '''<remarks/>
        WAIVED
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RateDiscountType
        
        '''<remarks/>
        BONUS
        
        '''<remarks/>
        COUPON
        
        '''<remarks/>
        EARNED
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        VOLUME
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RatedWeightMethod
        
        '''<remarks/>
        ACTUAL
        
        '''<remarks/>
        AVERAGE_PACKAGE_WEIGHT_MINIMUM
        
        '''<remarks/>
        BALLOON
        
        '''<remarks/>
        DEFAULT_WEIGHT_APPLIED
        
        '''<remarks/>
        [DIM]
        
        '''<remarks/>
        FREIGHT_MINIMUM
        
        '''<remarks/>
        MIXED
        
        '''<remarks/>
        OVERSIZE
        
        '''<remarks/>
        OVERSIZE_1
        
        '''<remarks/>
        OVERSIZE_2
        
        '''<remarks/>
        OVERSIZE_3
        
        '''<remarks/>
        PACKAGING_MINIMUM
        
        '''<remarks/>
        WEIGHT_BREAK
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RateElementBasisType
        
        '''<remarks/>
        BASE_CHARGE
        
        '''<remarks/>
        NET_CHARGE
        
        '''<remarks/>
        NET_CHARGE_EXCLUDING_TAXES
        
        '''<remarks/>
        NET_FREIGHT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RateRequestType
        
        '''<remarks/>
        LIST
        
        '''<remarks/>
        NONE
        
        '''<remarks/>
        PREFERRED
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RateTypeBasisType
        
        '''<remarks/>
        ACCOUNT
        
        '''<remarks/>
        LIST
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RebateType
        
        '''<remarks/>
        BONUS
        
        '''<remarks/>
        EARNED
        
        '''<remarks/>
        OTHER
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RecipientCustomsIdType
        
        '''<remarks/>
        COMPANY
        
        '''<remarks/>
        INDIVIDUAL
        
        '''<remarks/>
        PASSPORT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RecommendedDocumentType
        
        '''<remarks/>
        ANTIQUE_STATEMENT_EUROPEAN_UNION
        
        '''<remarks/>
        ANTIQUE_STATEMENT_UNITED_STATES
        
        '''<remarks/>
        ASSEMBLER_DECLARATION
        
        '''<remarks/>
        BEARING_WORKSHEET
        
        '''<remarks/>
        CERTIFICATE_OF_SHIPMENTS_TO_SYRIA
        
        '''<remarks/>
        COMMERCIAL_INVOICE_FOR_THE_CARIBBEAN_COMMON_MARKET
        
        '''<remarks/>
        CONIFEROUS_SOLID_WOOD_PACKAGING_MATERIAL_TO_THE_PEOPLES_REPUBLIC_OF_CHINA
        
        '''<remarks/>
        DECLARATION_FOR_FREE_ENTRY_OF_RETURNED_AMERICAN_PRODUCTS
        
        '''<remarks/>
        DECLARATION_OF_BIOLOGICAL_STANDARDS
        
        '''<remarks/>
        DECLARATION_OF_IMPORTED_ELECTRONIC_PRODUCTS_SUBJECT_TO_RADIATION_CONTROL_STANDARD
        
        '''<remarks/>
        ELECTRONIC_INTEGRATED_CIRCUIT_WORKSHEET
        
        '''<remarks/>
        FILM_AND_VIDEO_CERTIFICATE
        
        '''<remarks/>
        INTERIM_FOOTWEAR_INVOICE
        
        '''<remarks/>
        NAFTA_CERTIFICATE_OF_ORIGIN_CANADA_ENGLISH
        
        '''<remarks/>
        NAFTA_CERTIFICATE_OF_ORIGIN_CANADA_FRENCH
        
        '''<remarks/>
        NAFTA_CERTIFICATE_OF_ORIGIN_SPANISH
        
        '''<remarks/>
        NAFTA_CERTIFICATE_OF_ORIGIN_UNITED_STATES
        
        '''<remarks/>
        PACKING_LIST
        
        '''<remarks/>
        PRINTED_CIRCUIT_BOARD_WORKSHEET
        
        '''<remarks/>
        REPAIRED_WATCH_BREAKOUT_WORKSHEET
        
        '''<remarks/>
        STATEMENT_REGARDING_THE_IMPORT_OF_RADIO_FREQUENCY_DEVICES
        
        '''<remarks/>
        TOXIC_SUBSTANCES_CONTROL_ACT
        
        '''<remarks/>
        UNITED_STATES_CARIBBEAN_BASIN_TRADE_PARTNERSHIP_ACT_CERTIFICATE_OF_ORIGIN_NON_TEXTILES
        
        '''<remarks/>
        UNITED_STATES_CARIBBEAN_BASIN_TRADE_PARTNERSHIP_ACT_CERTIFICATE_OF_ORIGIN_TEXTILES
        
        '''<remarks/>
        UNITED_STATES_NEW_WATCH_WORKSHEET
        
        '''<remarks/>
        UNITED_STATES_WATCH_REPAIR_DECLARATION
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RegulatoryControlType
        
        '''<remarks/>
        EU_CIRCULATION
        
        '''<remarks/>
        FOOD_OR_PERISHABLE
        
        '''<remarks/>
        NAFTA
        
        '''<remarks/>
        NOT_APPLICABLE_FOR_LOW_CUSTOMS_VALUE_EXCEPTION
        
        '''<remarks/>
        NOT_IN_FREE_CIRCULATION
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RegulatoryLabelType
        
        '''<remarks/>
        ALCOHOL_SHIPMENT_LABEL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RelativeVerticalPositionType
        
        '''<remarks/>
        ABOVE
        
        '''<remarks/>
        BELOW
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RequestedShippingDocumentType
        
        '''<remarks/>
        CERTIFICATE_OF_ORIGIN
        
        '''<remarks/>
        COMMERCIAL_INVOICE
        
        '''<remarks/>
        CUSTOMER_SPECIFIED_LABELS
        
        '''<remarks/>
        DANGEROUS_GOODS_SHIPPERS_DECLARATION
        
        '''<remarks/>
        EXPORT_DECLARATION
        
        '''<remarks/>
        FEDEX_FREIGHT_STRAIGHT_BILL_OF_LADING
        
        '''<remarks/>
        GENERAL_AGENCY_AGREEMENT
        
        '''<remarks/>
        LABEL
        
        '''<remarks/>
        NAFTA_CERTIFICATE_OF_ORIGIN
        
        '''<remarks/>
        PRO_FORMA_INVOICE
        
        '''<remarks/>
        RETURN_INSTRUCTIONS
        
        '''<remarks/>
        VICS_BILL_OF_LADING
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RequiredShippingDocumentType
        
        '''<remarks/>
        CANADIAN_B13A
        
        '''<remarks/>
        CERTIFICATE_OF_ORIGIN
        
        '''<remarks/>
        COMMERCIAL_INVOICE
        
        '''<remarks/>
        INTERNATIONAL_AIRWAY_BILL
        
        '''<remarks/>
        MAIL_SERVICE_AIRWAY_BILL
        
        '''<remarks/>
        SHIPPERS_EXPORT_DECLARATION
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ReturnedRateType
        
        '''<remarks/>
        NEGOTIATED
        
        '''<remarks/>
        PAYOR_ACCOUNT_PACKAGE
        
        '''<remarks/>
        PAYOR_ACCOUNT_SHIPMENT
        
        '''<remarks/>
        PAYOR_LIST_PACKAGE
        
        '''<remarks/>
        PAYOR_LIST_SHIPMENT
        
        '''<remarks/>
        PREFERRED_ACCOUNT_PACKAGE
        
        '''<remarks/>
        PREFERRED_ACCOUNT_SHIPMENT
        
        '''<remarks/>
        PREFERRED_LIST_PACKAGE
        
        '''<remarks/>
        PREFERRED_LIST_SHIPMENT
        
        '''<remarks/>
        PREFERRED_NEGOTIATED
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ReturnEMailAllowedSpecialServiceType
        
        '''<remarks/>
        SATURDAY_DELIVERY
        
        '''<remarks/>
        SATURDAY_PICKUP
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ReturnType
        
        '''<remarks/>
        FEDEX_TAG
        
        '''<remarks/>
        PENDING
        
        '''<remarks/>
        PRINT_RETURN_LABEL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum RotationType
        
        '''<remarks/>
        LEFT
        
        '''<remarks/>
        NONE
        
        '''<remarks/>
        RIGHT
        
        '''<remarks/>
        UPSIDE_DOWN
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum SecondaryBarcodeType
        
        '''<remarks/>
        COMMON_2D
        
        '''<remarks/>
        NONE
        
        '''<remarks/>
        SSCC_18
        
        '''<remarks/>
        USPS
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ServiceOptionType
        
        '''<remarks/>
        FEDEX_ONE_RATE
        
        '''<remarks/>
        FREIGHT_GUARANTEE
        
        '''<remarks/>
        SATURDAY_DELIVERY
        
        '''<remarks/>
        SMART_POST_ALLOWED_INDICIA
        
        '''<remarks/>
        SMART_POST_HUB_ID
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ServiceType
        
        '''<remarks/>
        EUROPE_FIRST_INTERNATIONAL_PRIORITY
        
        '''<remarks/>
        FEDEX_1_DAY_FREIGHT
        
        '''<remarks/>
        FEDEX_2_DAY
        
        '''<remarks/>
        FEDEX_2_DAY_AM
        
        '''<remarks/>
        FEDEX_2_DAY_FREIGHT
        
        '''<remarks/>
        FEDEX_3_DAY_FREIGHT
        
        '''<remarks/>
        FEDEX_CARGO_AIRPORT_TO_AIRPORT
        
        '''<remarks/>
        FEDEX_CARGO_FREIGHT_FORWARDING
        
        '''<remarks/>
        FEDEX_CARGO_INTERNATIONAL_EXPRESS_FREIGHT
        
        '''<remarks/>
        FEDEX_CARGO_INTERNATIONAL_PREMIUM
        
        '''<remarks/>
        FEDEX_CARGO_MAIL
        
        '''<remarks/>
        FEDEX_CARGO_REGISTERED_MAIL
        
        '''<remarks/>
        FEDEX_CARGO_SURFACE_MAIL
        
        '''<remarks/>
        FEDEX_CUSTOM_CRITICAL_AIR_EXPEDITE
        
        '''<remarks/>
        FEDEX_CUSTOM_CRITICAL_AIR_EXPEDITE_EXCLUSIVE_USE
        
        '''<remarks/>
        FEDEX_CUSTOM_CRITICAL_AIR_EXPEDITE_NETWORK
        
        '''<remarks/>
        FEDEX_CUSTOM_CRITICAL_CHARTER_AIR
        
        '''<remarks/>
        FEDEX_CUSTOM_CRITICAL_POINT_TO_POINT
        
        '''<remarks/>
        FEDEX_CUSTOM_CRITICAL_SURFACE_EXPEDITE
        
        '''<remarks/>
        FEDEX_CUSTOM_CRITICAL_SURFACE_EXPEDITE_EXCLUSIVE_USE
        
        '''<remarks/>
        FEDEX_CUSTOM_CRITICAL_TEMP_ASSURE_AIR
        
        '''<remarks/>
        FEDEX_CUSTOM_CRITICAL_TEMP_ASSURE_VALIDATED_AIR
        
        '''<remarks/>
        FEDEX_CUSTOM_CRITICAL_WHITE_GLOVE_SERVICES
        
        '''<remarks/>
        FEDEX_DISTANCE_DEFERRED
        
        '''<remarks/>
        FEDEX_EXPRESS_SAVER
        
        '''<remarks/>
        FEDEX_FIRST_FREIGHT
        
        '''<remarks/>
        FEDEX_FREIGHT_ECONOMY
        
        '''<remarks/>
        FEDEX_FREIGHT_PRIORITY
        
        '''<remarks/>
        FEDEX_GROUND
        
        '''<remarks/>
        FEDEX_NEXT_DAY_AFTERNOON
        
        '''<remarks/>
        FEDEX_NEXT_DAY_EARLY_MORNING
        
        '''<remarks/>
        FEDEX_NEXT_DAY_END_OF_DAY
        
        '''<remarks/>
        FEDEX_NEXT_DAY_FREIGHT
        
        '''<remarks/>
        FEDEX_NEXT_DAY_MID_MORNING
        
        '''<remarks/>
        FIRST_OVERNIGHT
        
        '''<remarks/>
        GROUND_HOME_DELIVERY
        
        '''<remarks/>
        INTERNATIONAL_DISTRIBUTION_FREIGHT
        
        '''<remarks/>
        INTERNATIONAL_ECONOMY
        
        '''<remarks/>
        INTERNATIONAL_ECONOMY_DISTRIBUTION
        
        '''<remarks/>
        INTERNATIONAL_ECONOMY_FREIGHT
        
        '''<remarks/>
        INTERNATIONAL_FIRST
        
        '''<remarks/>
        INTERNATIONAL_PRIORITY
        
        '''<remarks/>
        INTERNATIONAL_PRIORITY_DISTRIBUTION
        
        '''<remarks/>
        INTERNATIONAL_PRIORITY_EXPRESS
        
        '''<remarks/>
        INTERNATIONAL_PRIORITY_FREIGHT
        
        '''<remarks/>
        PRIORITY_OVERNIGHT
        
        '''<remarks/>
        SAME_DAY
        
        '''<remarks/>
        SAME_DAY_CITY
        
        '''<remarks/>
        SMART_POST
        
        '''<remarks/>
        STANDARD_OVERNIGHT
        
        '''<remarks/>
        TRANSBORDER_DISTRIBUTION_CONSOLIDATION
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ShipmentDryIceProcessingOptionType
        
        '''<remarks/>
        SHIPMENT_LEVEL_DRY_ICE_ONLY
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ShipmentNotificationAggregationType
        
        '''<remarks/>
        PER_PACKAGE
        
        '''<remarks/>
        PER_SHIPMENT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ShipmentNotificationRoleType
        
        '''<remarks/>
        BROKER
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        RECIPIENT
        
        '''<remarks/>
        SHIPPER
        
        '''<remarks/>
        THIRD_PARTY
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ShipmentOnlyFieldsType
        
        '''<remarks/>
        DIMENSIONS
        
        '''<remarks/>
        INSURED_VALUE
        
        '''<remarks/>
        WEIGHT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ShipmentSpecialServiceType
        
        '''<remarks/>
        BROKER_SELECT_OPTION
        
        '''<remarks/>
        CALL_BEFORE_DELIVERY
        
        '''<remarks/>
        COD
        
        '''<remarks/>
        CUSTOM_DELIVERY_WINDOW
        
        '''<remarks/>
        CUT_FLOWERS
        
        '''<remarks/>
        DANGEROUS_GOODS
        
        '''<remarks/>
        DO_NOT_BREAK_DOWN_PALLETS
        
        '''<remarks/>
        DO_NOT_STACK_PALLETS
        
        '''<remarks/>
        DRY_ICE
        
        '''<remarks/>
        EAST_COAST_SPECIAL
        
        '''<remarks/>
        ELECTRONIC_TRADE_DOCUMENTS
        
        '''<remarks/>
        EVENT_NOTIFICATION
        
        '''<remarks/>
        EXCLUDE_FROM_CONSOLIDATION
        
        '''<remarks/>
        EXTREME_LENGTH
        
        '''<remarks/>
        FEDEX_ONE_RATE
        
        '''<remarks/>
        FOOD
        
        '''<remarks/>
        FREIGHT_GUARANTEE
        
        '''<remarks/>
        FREIGHT_TO_COLLECT
        
        '''<remarks/>
        FUTURE_DAY_SHIPMENT
        
        '''<remarks/>
        HOLD_AT_LOCATION
        
        '''<remarks/>
        HOME_DELIVERY_PREMIUM
        
        '''<remarks/>
        INSIDE_DELIVERY
        
        '''<remarks/>
        INSIDE_PICKUP
        
        '''<remarks/>
        INTERNATIONAL_CONTROLLED_EXPORT_SERVICE
        
        '''<remarks/>
        INTERNATIONAL_TRAFFIC_IN_ARMS_REGULATIONS
        
        '''<remarks/>
        LIFTGATE_DELIVERY
        
        '''<remarks/>
        LIFTGATE_PICKUP
        
        '''<remarks/>
        LIMITED_ACCESS_DELIVERY
        
        '''<remarks/>
        LIMITED_ACCESS_PICKUP
        
        '''<remarks/>
        OVER_LENGTH
        
        '''<remarks/>
        PENDING_SHIPMENT
        
        '''<remarks/>
        PHARMACY_DELIVERY
        
        '''<remarks/>
        POISON
        
        '''<remarks/>
        PROTECTION_FROM_FREEZING
        
        '''<remarks/>
        RETURNS_CLEARANCE
        
        '''<remarks/>
        RETURN_SHIPMENT
        
        '''<remarks/>
        SATURDAY_DELIVERY
        
        '''<remarks/>
        SATURDAY_PICKUP
        
        '''<remarks/>
        THIRD_PARTY_CONSIGNEE
        
        '''<remarks/>
        TOP_LOAD
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ShippingDocumentDispositionType
        
        '''<remarks/>
        CONFIRMED
        
        '''<remarks/>
        DEFERRED_QUEUED
        
        '''<remarks/>
        DEFERRED_RETURNED
        
        '''<remarks/>
        DEFERRED_STORED
        
        '''<remarks/>
        EMAILED
        
        '''<remarks/>
        QUEUED
        
        '''<remarks/>
        RETURNED
        
        '''<remarks/>
        STORED
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ShippingDocumentEMailGroupingType
        
        '''<remarks/>
        BY_RECIPIENT
        
        '''<remarks/>
        NONE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ShippingDocumentGroupingType
        
        '''<remarks/>
        CONSOLIDATED_BY_DOCUMENT_TYPE
        
        '''<remarks/>
        INDIVIDUAL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ShippingDocumentImageType
        
        '''<remarks/>
        EPL2
        
        '''<remarks/>
        PDF
        
        '''<remarks/>
        PNG
        
        '''<remarks/>
        ZPLII
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum ShippingDocumentStockType
        
        '''<remarks/>
        OP_900_LG_B
        
        '''<remarks/>
        OP_900_LL_B
        
        '''<remarks/>
        PAPER_4X6
        
        '''<remarks/>
        PAPER_LETTER
        
        '''<remarks/>
        STOCK_4X6
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("STOCK_4X6.75_LEADING_DOC_TAB")>  _
        STOCK_4X675_LEADING_DOC_TAB
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("STOCK_4X6.75_TRAILING_DOC_TAB")>  _
        STOCK_4X675_TRAILING_DOC_TAB
        
        '''<remarks/>
        STOCK_4X8
        
        '''<remarks/>
        STOCK_4X9_LEADING_DOC_TAB
        
        '''<remarks/>
        STOCK_4X9_TRAILING_DOC_TAB
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum SignatureOptionType
        
        '''<remarks/>
        ADULT
        
        '''<remarks/>
        DIRECT
        
        '''<remarks/>
        INDIRECT
        
        '''<remarks/>
        NO_SIGNATURE_REQUIRED
        
        '''<remarks/>
        SERVICE_DEFAULT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum SmartPostAncillaryEndorsementType
        
        '''<remarks/>
        ADDRESS_CORRECTION
        
        '''<remarks/>
        CARRIER_LEAVE_IF_NO_RESPONSE
        
        '''<remarks/>
        CHANGE_SERVICE
        
        '''<remarks/>
        FORWARDING_SERVICE
        
        '''<remarks/>
        RETURN_SERVICE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum SmartPostIndiciaType
        
        '''<remarks/>
        MEDIA_MAIL
        
        '''<remarks/>
        PARCEL_RETURN
        
        '''<remarks/>
        PARCEL_SELECT
        
        '''<remarks/>
        PRESORTED_BOUND_PRINTED_MATTER
        
        '''<remarks/>
        PRESORTED_STANDARD
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum SmartPostShipmentProcessingOptionType
        
        '''<remarks/>
        GROUND_TRACKING_NUMBER_REQUESTED
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum SpecialRatingAppliedType
        
        '''<remarks/>
        FEDEX_ONE_RATE
        
        '''<remarks/>
        FIXED_FUEL_SURCHARGE
        
        '''<remarks/>
        IMPORT_PRICING
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum SurchargeLevelType
        
        '''<remarks/>
        PACKAGE
        
        '''<remarks/>
        SHIPMENT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum SurchargeType
        
        '''<remarks/>
        ACCOUNT_NUMBER_PROCESSING_FEE
        
        '''<remarks/>
        ADDITIONAL_HANDLING
        
        '''<remarks/>
        ADDRESS_CORRECTION
        
        '''<remarks/>
        ANCILLARY_FEE
        
        '''<remarks/>
        APPOINTMENT_DELIVERY
        
        '''<remarks/>
        BROKER_SELECT_OPTION
        
        '''<remarks/>
        CANADIAN_DESTINATION
        
        '''<remarks/>
        CLEARANCE_ENTRY_FEE
        
        '''<remarks/>
        COD
        
        '''<remarks/>
        CUT_FLOWERS
        
        '''<remarks/>
        DANGEROUS_GOODS
        
        '''<remarks/>
        DELIVERY_AREA
        
        '''<remarks/>
        DELIVERY_CONFIRMATION
        
        '''<remarks/>
        DOCUMENTATION_FEE
        
        '''<remarks/>
        DRY_ICE
        
        '''<remarks/>
        EMAIL_LABEL
        
        '''<remarks/>
        EUROPE_FIRST
        
        '''<remarks/>
        EXCESS_VALUE
        
        '''<remarks/>
        EXHIBITION
        
        '''<remarks/>
        EXPORT
        
        '''<remarks/>
        EXTRA_SURFACE_HANDLING_CHARGE
        
        '''<remarks/>
        EXTREME_LENGTH
        
        '''<remarks/>
        FEDEX_INTRACOUNTRY_FEES
        
        '''<remarks/>
        FEDEX_TAG
        
        '''<remarks/>
        FICE
        
        '''<remarks/>
        FLATBED
        
        '''<remarks/>
        FREIGHT_GUARANTEE
        
        '''<remarks/>
        FREIGHT_ON_VALUE
        
        '''<remarks/>
        FREIGHT_TO_COLLECT
        
        '''<remarks/>
        FUEL
        
        '''<remarks/>
        HOLD_AT_LOCATION
        
        '''<remarks/>
        HOME_DELIVERY_APPOINTMENT
        
        '''<remarks/>
        HOME_DELIVERY_DATE_CERTAIN
        
        '''<remarks/>
        HOME_DELIVERY_EVENING
        
        '''<remarks/>
        INSIDE_DELIVERY
        
        '''<remarks/>
        INSIDE_PICKUP
        
        '''<remarks/>
        INSURED_VALUE
        
        '''<remarks/>
        INTERHAWAII
        
        '''<remarks/>
        LIFTGATE_DELIVERY
        
        '''<remarks/>
        LIFTGATE_PICKUP
        
        '''<remarks/>
        LIMITED_ACCESS_DELIVERY
        
        '''<remarks/>
        LIMITED_ACCESS_PICKUP
        
        '''<remarks/>
        METRO_DELIVERY
        
        '''<remarks/>
        METRO_PICKUP
        
        '''<remarks/>
        NON_MACHINABLE
        
        '''<remarks/>
        OFFSHORE
        
        '''<remarks/>
        ON_CALL_PICKUP
        
        '''<remarks/>
        ON_DEMAND_CARE
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        OUT_OF_DELIVERY_AREA
        
        '''<remarks/>
        OUT_OF_PICKUP_AREA
        
        '''<remarks/>
        OVERSIZE
        
        '''<remarks/>
        OVER_DIMENSION
        
        '''<remarks/>
        OVER_LENGTH
        
        '''<remarks/>
        PIECE_COUNT_VERIFICATION
        
        '''<remarks/>
        PRE_DELIVERY_NOTIFICATION
        
        '''<remarks/>
        PRIORITY_ALERT
        
        '''<remarks/>
        PROTECTION_FROM_FREEZING
        
        '''<remarks/>
        REGIONAL_MALL_DELIVERY
        
        '''<remarks/>
        REGIONAL_MALL_PICKUP
        
        '''<remarks/>
        REROUTE
        
        '''<remarks/>
        RESCHEDULE
        
        '''<remarks/>
        RESIDENTIAL_DELIVERY
        
        '''<remarks/>
        RESIDENTIAL_PICKUP
        
        '''<remarks/>
        RETURN_LABEL
        
        '''<remarks/>
        SATURDAY_DELIVERY
        
        '''<remarks/>
        SATURDAY_PICKUP
        
        '''<remarks/>
        SIGNATURE_OPTION
        
        '''<remarks/>
        TARP
        
        '''<remarks/>
        THIRD_PARTY_CONSIGNEE
        
        '''<remarks/>
        TRANSMART_SERVICE_FEE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum TaxesOrMiscellaneousChargeType
        
        '''<remarks/>
        COMMISSIONS
        
        '''<remarks/>
        DISCOUNTS
        
        '''<remarks/>
        HANDLING_FEES
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        ROYALTIES_AND_LICENSE_FEES
        
        '''<remarks/>
        TAXES
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum TaxType
        
        '''<remarks/>
        EXPORT
        
        '''<remarks/>
        GST
        
        '''<remarks/>
        HST
        
        '''<remarks/>
        INTRACOUNTRY
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        PST
        
        '''<remarks/>
        VAT
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum TinType
        
        '''<remarks/>
        BUSINESS_NATIONAL
        
        '''<remarks/>
        BUSINESS_STATE
        
        '''<remarks/>
        PERSONAL_NATIONAL
        
        '''<remarks/>
        PERSONAL_STATE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum TrackingIdType
        
        '''<remarks/>
        EXPRESS
        
        '''<remarks/>
        FEDEX
        
        '''<remarks/>
        GROUND
        
        '''<remarks/>
        USPS
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum TransitTimeType
        
        '''<remarks/>
        EIGHTEEN_DAYS
        
        '''<remarks/>
        EIGHT_DAYS
        
        '''<remarks/>
        ELEVEN_DAYS
        
        '''<remarks/>
        FIFTEEN_DAYS
        
        '''<remarks/>
        FIVE_DAYS
        
        '''<remarks/>
        FOURTEEN_DAYS
        
        '''<remarks/>
        FOUR_DAYS
        
        '''<remarks/>
        NINETEEN_DAYS
        
        '''<remarks/>
        NINE_DAYS
        
        '''<remarks/>
        ONE_DAY
        
        '''<remarks/>
        SEVENTEEN_DAYS
        
        '''<remarks/>
        SEVEN_DAYS
        
        '''<remarks/>
        SIXTEEN_DAYS
        
        '''<remarks/>
        SIX_DAYS
        
        '''<remarks/>
        TEN_DAYS
        
        '''<remarks/>
        THIRTEEN_DAYS
        
        '''<remarks/>
        THREE_DAYS
        
        '''<remarks/>
        TWELVE_DAYS
        
        '''<remarks/>
        TWENTY_DAYS
        
        '''<remarks/>
        TWO_DAYS
        
        '''<remarks/>
        UNKNOWN
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum UploadDocumentIdProducer
        
        '''<remarks/>
        CUSTOMER
        
        '''<remarks/>
        FEDEX_CAFE
        
        '''<remarks/>
        FEDEX_CSHP
        
        '''<remarks/>
        FEDEX_FXRS
        
        '''<remarks/>
        FEDEX_GSMW
        
        '''<remarks/>
        FEDEX_GTM
        
        '''<remarks/>
        FEDEX_INET
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum UploadDocumentProducerType
        
        '''<remarks/>
        CUSTOMER
        
        '''<remarks/>
        FEDEX_CAFE
        
        '''<remarks/>
        FEDEX_CLS
        
        '''<remarks/>
        FEDEX_FIDT
        
        '''<remarks/>
        FEDEX_FXRS
        
        '''<remarks/>
        FEDEX_GSMW
        
        '''<remarks/>
        FEDEX_GTM
        
        '''<remarks/>
        OTHER
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum UploadDocumentType
        
        '''<remarks/>
        CERTIFICATE_OF_ORIGIN
        
        '''<remarks/>
        COMMERCIAL_INVOICE
        
        '''<remarks/>
        ETD_LABEL
        
        '''<remarks/>
        NAFTA_CERTIFICATE_OF_ORIGIN
        
        '''<remarks/>
        NET_RATE_SHEET
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        PRO_FORMA_INVOICE
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum VolumeUnits
        
        '''<remarks/>
        CUBIC_FT
        
        '''<remarks/>
        CUBIC_M
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Enum WeightUnits
        
        '''<remarks/>
        KG
        
        '''<remarks/>
        LB
    End Enum
    
End Namespace
