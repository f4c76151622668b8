' Holds rate-service data that XmlSerializer maps to and from elements of one XML namespace. Each
' class keeps one private field per element and exposes it through a property whose setter stores
' the value and then raises PropertyChanged. The types nest: RatedShipmentDetail holds a
' ShipmentRateDetail, which holds a CurrencyExchangeRate, weights, money totals and arrays of
' charge items, while Distance is a standalone value-and-units pair. Value-type members that may
' be absent from the XML are paired with a Boolean ...Specified property that the serializer reads
' to decide whether to write the element and sets when it reads one.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace FedexRateWebReference
    
    ''' <summary>
    ''' Pairs two currency codes with a conversion rate. The XmlType namespace makes its child
    ''' elements serialize in the same namespace as the other types here, so a mismatch would make
    ''' the serializer skip them when reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class CurrencyExchangeRate
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private fromCurrencyField As String
        
        Private intoCurrencyField As String
        
        ''' <summary>
        ''' A Decimal cannot be Nothing, so a missing Rate element reads back as 0. Only
        ''' rateFieldSpecified tells a real zero from an absent value.
        ''' </summary>
        Private rateField As Decimal
        
        Private rateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Once one member carries an Order, XmlSerializer requires an Order on every
        ''' element-mapped member of the class. XmlIgnore members are exempt. Order 0 makes
        ''' FromCurrency the first child element written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FromCurrency() As String
            Get
                Return Me.fromCurrencyField
            End Get
            Set
                ' The value is stored before the event fires, so a handler that reads FromCurrency
                ' inside its callback sees the new value. The event fires even when the assigned
                ' value equals the old one.
                Me.fromCurrencyField = value
                Me.RaisePropertyChanged("FromCurrency")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property IntoCurrency() As String
            Get
                Return Me.intoCurrencyField
            End Get
            Set
                Me.intoCurrencyField = value
                Me.RaisePropertyChanged("IntoCurrency")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Rate() As Decimal
            Get
                Return Me.rateField
            End Get
            Set
                Me.rateField = value
                Me.RaisePropertyChanged("Rate")
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer treats a Boolean named after another member plus "Specified" as that
        ''' member's presence flag. For example, Rate = 1.25 with RateSpecified = False writes no
        ''' Rate element at all. Reading XML that contains Rate sets this flag to True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RateSpecified() As Boolean
            Get
                Return Me.rateFieldSpecified
            End Get
            Set
                ' Setting the flag does not touch Rate, and setting Rate does not set the flag. A
                ' caller that assigns Rate must also set RateSpecified = True, or the value is
                ' silently left out of the request.
                Me.rateFieldSpecified = value
                Me.RaisePropertyChanged("RateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' VB creates a hidden backing delegate for this event named PropertyChangedEvent.
        ''' RaisePropertyChanged reads that field directly, because a VB event cannot be tested for
        ''' Nothing by its own name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate to a local first means a handler removed by another thread
            ' between the Nothing test and the call cannot cause a call on Nothing.
            Dim propertyChangedHandler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChangedHandler) Is Nothing) Then
                ' The string passed in must match the property's name exactly. Listeners such as
                ' data bindings look the property up by that name, and a misspelled name updates
                ' nothing.
                propertyChangedHandler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class ShipmentRateDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' An enum is a value type, so this holds its first member by default even when the service
        ''' sent nothing. Check RateTypeSpecified before trusting it.
        ''' </summary>
        Private rateTypeField As ReturnedRateType
        
        Private rateTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Reference-typed members like this string need no Specified flag. The serializer omits
        ''' the element when the field is Nothing and leaves the field Nothing when the element is
        ''' missing.
        ''' </summary>
        Private rateScaleField As String
        
        Private rateZoneField As String
        
        Private pricingCodeField As PricingCodeType
        
        Private pricingCodeFieldSpecified As Boolean
        
        Private ratedWeightMethodField As RatedWeightMethod
        
        Private ratedWeightMethodFieldSpecified As Boolean
        
        Private minimumChargeTypeField As MinimumChargeType
        
        Private minimumChargeTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Shares the CurrencyExchangeRate type declared above. This class holds a reference to the
        ''' object, so changes made through the object are visible from here, and the object's
        ''' PropertyChanged does not bubble up to this class.
        ''' </summary>
        Private currencyExchangeRateField As CurrencyExchangeRate
        
        ''' <summary>
        ''' Arrays are assigned and returned by reference, without copying. Editing an element of
        ''' the returned array changes this object's data, and that edit raises no PropertyChanged.
        ''' </summary>
        Private specialRatingAppliedField() As SpecialRatingAppliedType
        
        ''' <summary>
        ''' Kept as a String even though the schema type is a non-negative integer, so the digits
        ''' pass through exactly as read or assigned, for example "250", without conversion to a
        ''' numeric type.
        ''' </summary>
        Private dimDivisorField As String
        
        Private dimDivisorTypeField As RateDimensionalDivisorType
        
        Private dimDivisorTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Like the other Decimal members, this reads back as 0 when the element is absent, and
        ''' fuelSurchargePercentFieldSpecified records whether a value was actually present.
        ''' </summary>
        Private fuelSurchargePercentField As Decimal
        
        Private fuelSurchargePercentFieldSpecified As Boolean
        
        Private totalBillingWeightField As Weight
        
        Private totalDimWeightField As Weight
        
        ''' <summary>
        ''' The Money totals, Order 13 through 24, are independent fields. Nothing here computes one
        ''' from another or checks that they agree, so each holds only what was deserialized or
        ''' assigned.
        ''' </summary>
        Private totalBaseChargeField As Money
        
        Private totalFreightDiscountsField As Money
        
        Private totalNetFreightField As Money
        
        Private totalSurchargesField As Money
        
        Private totalNetFedExChargeField As Money
        
        Private totalTaxesField As Money
        
        Private totalNetChargeField As Money
        
        Private totalRebatesField As Money
        
        Private totalDutiesAndTaxesField As Money
        
        Private totalAncillaryFeesAndTaxesField As Money
        
        Private totalDutiesTaxesAndFeesField As Money
        
        Private totalNetChargeWithDutiesAndTaxesField As Money
        
        ''' <summary>
        ''' This array and the arrays that follow become repeated elements. A Nothing array and an
        ''' empty array both produce no elements on write, and reading XML without those elements
        ''' leaves the field Nothing rather than an empty array.
        ''' </summary>
        Private shipmentLegRateDetailsField() As ShipmentLegRateDetail
        
        Private freightRateDetailField As FreightRateDetail
        
        Private freightDiscountsField() As RateDiscount
        
        Private rebatesField() As Rebate
        
        Private surchargesField() As Surcharge
        
        Private taxesField() As Tax
        
        Private dutiesAndTaxesField() As EdtCommodityTax
        
        Private ancillaryFeesAndTaxesField() As AncillaryFeeAndTax
        
        ''' <summary>
        ''' The same VariableHandlingCharges type serves two elements. The serializer tells them
        ''' apart only by element name and position (Order 33 and 34), so the two fields must not be
        ''' swapped.
        ''' </summary>
        Private variableHandlingChargesField As VariableHandlingCharges
        
        Private totalVariableHandlingChargesField As VariableHandlingCharges
        
        ''' <summary>
        ''' The Order values run without gaps from 0 to 34 and fix the child element sequence.
        ''' Inserting a member means renumbering the ones after it, or the serializer throws when it
        ''' builds its mapping.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property RateType() As ReturnedRateType
            Get
                Return Me.rateTypeField
            End Get
            Set
                Me.rateTypeField = value
                Me.RaisePropertyChanged("RateType")
            End Set
        End Property
        
        ''' <summary>
        ''' Without this flag set to True, RateType is never written, whatever enum value it holds.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RateTypeSpecified() As Boolean
            Get
                Return Me.rateTypeFieldSpecified
            End Get
            Set
                Me.rateTypeFieldSpecified = value
                Me.RaisePropertyChanged("RateTypeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property RateScale() As String
            Get
                Return Me.rateScaleField
            End Get
            Set
                Me.rateScaleField = value
                Me.RaisePropertyChanged("RateScale")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property RateZone() As String
            Get
                Return Me.rateZoneField
            End Get
            Set
                Me.rateZoneField = value
                Me.RaisePropertyChanged("RateZone")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PricingCode() As PricingCodeType
            Get
                Return Me.pricingCodeField
            End Get
            Set
                Me.pricingCodeField = value
                Me.RaisePropertyChanged("PricingCode")
            End Set
        End Property
        
        ''' <summary>
        ''' When reading, this flag is the only way to tell whether PricingCode came from the XML or
        ''' is just the enum's default value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PricingCodeSpecified() As Boolean
            Get
                Return Me.pricingCodeFieldSpecified
            End Get
            Set
                Me.pricingCodeFieldSpecified = value
                Me.RaisePropertyChanged("PricingCodeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property RatedWeightMethod() As RatedWeightMethod
            Get
                Return Me.ratedWeightMethodField
            End Get
            Set
                Me.ratedWeightMethodField = value
                Me.RaisePropertyChanged("RatedWeightMethod")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RatedWeightMethodSpecified() As Boolean
            Get
                Return Me.ratedWeightMethodFieldSpecified
            End Get
            Set
                Me.ratedWeightMethodFieldSpecified = value
                Me.RaisePropertyChanged("RatedWeightMethodSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property MinimumChargeType() As MinimumChargeType
            Get
                Return Me.minimumChargeTypeField
            End Get
            Set
                Me.minimumChargeTypeField = value
                Me.RaisePropertyChanged("MinimumChargeType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinimumChargeTypeSpecified() As Boolean
            Get
                Return Me.minimumChargeTypeFieldSpecified
            End Get
            Set
                Me.minimumChargeTypeFieldSpecified = value
                Me.RaisePropertyChanged("MinimumChargeTypeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' The property shares its name with its type. Inside this class, CurrencyExchangeRate in
        ''' the As clause still resolves to the type, and the element name on the wire comes from
        ''' the property name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property CurrencyExchangeRate() As CurrencyExchangeRate
            Get
                Return Me.currencyExchangeRateField
            End Get
            Set
                Me.currencyExchangeRateField = value
                Me.RaisePropertyChanged("CurrencyExchangeRate")
            End Set
        End Property
        
        ''' <summary>
        ''' Using XmlElement rather than XmlArray on an array property makes each item a sibling
        ''' element named SpecialRatingApplied, directly under this type's element, with no wrapping
        ''' container.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SpecialRatingApplied", Order:=7)>  _
        Public Property SpecialRatingApplied() As SpecialRatingAppliedType()
            Get
                Return Me.specialRatingAppliedField
            End Get
            Set
                Me.specialRatingAppliedField = value
                Me.RaisePropertyChanged("SpecialRatingApplied")
            End Set
        End Property
        
        ''' <summary>
        ''' DataType only changes the schema type the serializer declares and expects for the text.
        ''' The property itself performs no range or digit check on the string it stores.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=8)>  _
        Public Property DimDivisor() As String
            Get
                Return Me.dimDivisorField
            End Get
            Set
                Me.dimDivisorField = value
                Me.RaisePropertyChanged("DimDivisor")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property DimDivisorType() As RateDimensionalDivisorType
            Get
                Return Me.dimDivisorTypeField
            End Get
            Set
                Me.dimDivisorTypeField = value
                Me.RaisePropertyChanged("DimDivisorType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DimDivisorTypeSpecified() As Boolean
            Get
                Return Me.dimDivisorTypeFieldSpecified
            End Get
            Set
                Me.dimDivisorTypeFieldSpecified = value
                Me.RaisePropertyChanged("DimDivisorTypeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 10 sits between the divisor fields and the weight totals. The element is written
        ''' only when FuelSurchargePercentSpecified is True, so for example 4.5 with the flag False
        ''' sends nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property FuelSurchargePercent() As Decimal
            Get
                Return Me.fuelSurchargePercentField
            End Get
            Set
                Me.fuelSurchargePercentField = value
                Me.RaisePropertyChanged("FuelSurchargePercent")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FuelSurchargePercentSpecified() As Boolean
            Get
                Return Me.fuelSurchargePercentFieldSpecified
            End Get
            Set
                Me.fuelSurchargePercentFieldSpecified = value
                Me.RaisePropertyChanged("FuelSurchargePercentSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Weight members have no Specified flag. Assigning Nothing drops the element, and a
        ''' missing element reads back as Nothing, so callers must test for Nothing before reading
        ''' members of the Weight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property TotalBillingWeight() As Weight
            Get
                Return Me.totalBillingWeightField
            End Get
            Set
                Me.totalBillingWeightField = value
                Me.RaisePropertyChanged("TotalBillingWeight")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property TotalDimWeight() As Weight
            Get
                Return Me.totalDimWeightField
            End Get
            Set
                Me.totalDimWeightField = value
                Me.RaisePropertyChanged("TotalDimWeight")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property TotalBaseCharge() As Money
            Get
                Return Me.totalBaseChargeField
            End Get
            Set
                Me.totalBaseChargeField = value
                Me.RaisePropertyChanged("TotalBaseCharge")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property TotalFreightDiscounts() As Money
            Get
                Return Me.totalFreightDiscountsField
            End Get
            Set
                Me.totalFreightDiscountsField = value
                Me.RaisePropertyChanged("TotalFreightDiscounts")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property TotalNetFreight() As Money
            Get
                Return Me.totalNetFreightField
            End Get
            Set
                Me.totalNetFreightField = value
                Me.RaisePropertyChanged("TotalNetFreight")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property TotalSurcharges() As Money
            Get
                Return Me.totalSurchargesField
            End Get
            Set
                Me.totalSurchargesField = value
                Me.RaisePropertyChanged("TotalSurcharges")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property TotalNetFedExCharge() As Money
            Get
                Return Me.totalNetFedExChargeField
            End Get
            Set
                Me.totalNetFedExChargeField = value
                Me.RaisePropertyChanged("TotalNetFedExCharge")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property TotalTaxes() As Money
            Get
                Return Me.totalTaxesField
            End Get
            Set
                Me.totalTaxesField = value
                Me.RaisePropertyChanged("TotalTaxes")
            End Set
        End Property
        
        ''' <summary>
        ''' Any total may be Nothing when the service omits it. Code that sums or displays totals
        ''' has to handle a missing Money object, not just a zero amount.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property TotalNetCharge() As Money
            Get
                Return Me.totalNetChargeField
            End Get
            Set
                Me.totalNetChargeField = value
                Me.RaisePropertyChanged("TotalNetCharge")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property TotalRebates() As Money
            Get
                Return Me.totalRebatesField
            End Get
            Set
                Me.totalRebatesField = value
                Me.RaisePropertyChanged("TotalRebates")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
        Public Property TotalDutiesAndTaxes() As Money
            Get
                Return Me.totalDutiesAndTaxesField
            End Get
            Set
                Me.totalDutiesAndTaxesField = value
                Me.RaisePropertyChanged("TotalDutiesAndTaxes")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property TotalAncillaryFeesAndTaxes() As Money
            Get
                Return Me.totalAncillaryFeesAndTaxesField
            End Get
            Set
                Me.totalAncillaryFeesAndTaxesField = value
                Me.RaisePropertyChanged("TotalAncillaryFeesAndTaxes")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property TotalDutiesTaxesAndFees() As Money
            Get
                Return Me.totalDutiesTaxesAndFeesField
            End Get
            Set
                Me.totalDutiesTaxesAndFeesField = value
                Me.RaisePropertyChanged("TotalDutiesTaxesAndFees")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property TotalNetChargeWithDutiesAndTaxes() As Money
            Get
                Return Me.totalNetChargeWithDutiesAndTaxesField
            End Get
            Set
                Me.totalNetChargeWithDutiesAndTaxesField = value
                Me.RaisePropertyChanged("TotalNetChargeWithDutiesAndTaxes")
            End Set
        End Property
        
        ''' <summary>
        ''' An explicit element name keeps each leg serialized as a repeated ShipmentLegRateDetails
        ''' element. Renaming the property would not change the wire name while this attribute names
        ''' it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ShipmentLegRateDetails", Order:=25)>  _
        Public Property ShipmentLegRateDetails() As ShipmentLegRateDetail()
            Get
                Return Me.shipmentLegRateDetailsField
            End Get
            Set
                Me.shipmentLegRateDetailsField = value
                Me.RaisePropertyChanged("ShipmentLegRateDetails")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property FreightRateDetail() As FreightRateDetail
            Get
                Return Me.freightRateDetailField
            End Get
            Set
                Me.freightRateDetailField = value
                Me.RaisePropertyChanged("FreightRateDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("FreightDiscounts", Order:=27)>  _
        Public Property FreightDiscounts() As RateDiscount()
            Get
                Return Me.freightDiscountsField
            End Get
            Set
                Me.freightDiscountsField = value
                Me.RaisePropertyChanged("FreightDiscounts")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Rebates", Order:=28)>  _
        Public Property Rebates() As Rebate()
            Get
                Return Me.rebatesField
            End Get
            Set
                Me.rebatesField = value
                Me.RaisePropertyChanged("Rebates")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Surcharges", Order:=29)>  _
        Public Property Surcharges() As Surcharge()
            Get
                Return Me.surchargesField
            End Get
            Set
                Me.surchargesField = value
                Me.RaisePropertyChanged("Surcharges")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Taxes", Order:=30)>  _
        Public Property Taxes() As Tax()
            Get
                Return Me.taxesField
            End Get
            Set
                Me.taxesField = value
                Me.RaisePropertyChanged("Taxes")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("DutiesAndTaxes", Order:=31)>  _
        Public Property DutiesAndTaxes() As EdtCommodityTax()
            Get
                Return Me.dutiesAndTaxesField
            End Get
            Set
                Me.dutiesAndTaxesField = value
                Me.RaisePropertyChanged("DutiesAndTaxes")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("AncillaryFeesAndTaxes", Order:=32)>  _
        Public Property AncillaryFeesAndTaxes() As AncillaryFeeAndTax()
            Get
                Return Me.ancillaryFeesAndTaxesField
            End Get
            Set
                Me.ancillaryFeesAndTaxesField = value
                Me.RaisePropertyChanged("AncillaryFeesAndTaxes")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 33 is the per-shipment VariableHandlingCharges element. The element at Order 34
        ''' carries the same type under the TotalVariableHandlingCharges name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=33)>  _
        Public Property VariableHandlingCharges() As VariableHandlingCharges
            Get
                Return Me.variableHandlingChargesField
            End Get
            Set
                Me.variableHandlingChargesField = value
                Me.RaisePropertyChanged("VariableHandlingCharges")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=34)>  _
        Public Property TotalVariableHandlingCharges() As VariableHandlingCharges
            Get
                Return Me.totalVariableHandlingChargesField
            End Get
            Set
                Me.totalVariableHandlingChargesField = value
                Me.RaisePropertyChanged("TotalVariableHandlingCharges")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The setters raise the PropertyChanged event that each instance declares for itself.
        ''' Nothing here forwards changes from nested objects such as the Money or Weight members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChangedHandler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChangedHandler) Is Nothing) Then
                ' The sender is Me, so a handler subscribed to several instances can tell which
                ' one changed.
                propertyChangedHandler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class RatedShipmentDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the shipment-level result. Two Money values come first, then the detailed
        ''' ShipmentRateDetail breakdown, then one entry per rated package, in element Order 0 to 3.
        ''' </summary>
        Private effectiveNetDiscountField As Money
        
        Private adjustedCodCollectionAmountField As Money
        
        ''' <summary>
        ''' Nesting the breakdown as its own object means a response can carry the summary amounts
        ''' while this stays Nothing, if the service omits the detail element.
        ''' </summary>
        Private shipmentRateDetailField As ShipmentRateDetail
        
        ''' <summary>
        ''' Package details are a separate array from the shipment totals inside ShipmentRateDetail.
        ''' This class does not reconcile the two, so per-package sums need not equal the shipment
        ''' totals.
        ''' </summary>
        Private ratedPackagesField() As RatedPackageDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property EffectiveNetDiscount() As Money
            Get
                Return Me.effectiveNetDiscountField
            End Get
            Set
                Me.effectiveNetDiscountField = value
                Me.RaisePropertyChanged("EffectiveNetDiscount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AdjustedCodCollectionAmount() As Money
            Get
                Return Me.adjustedCodCollectionAmountField
            End Get
            Set
                Me.adjustedCodCollectionAmountField = value
                Me.RaisePropertyChanged("AdjustedCodCollectionAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ShipmentRateDetail() As ShipmentRateDetail
            Get
                Return Me.shipmentRateDetailField
            End Get
            Set
                Me.shipmentRateDetailField = value
                Me.RaisePropertyChanged("ShipmentRateDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' Each RatedPackageDetail becomes a repeated RatedPackages element directly inside this
        ''' type, with no wrapper. Reading a response with three such elements fills an array of
        ''' length 3.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RatedPackages", Order:=3)>  _
        Public Property RatedPackages() As RatedPackageDetail()
            Get
                Return Me.ratedPackagesField
            End Get
            Set
                Me.ratedPackagesField = value
                Me.RaisePropertyChanged("RatedPackages")
            End Set
        End Property
        
        ''' <summary>
        ''' This event is separate from the one on the nested ShipmentRateDetail. Assigning a new
        ''' ShipmentRateDetail raises it here, but changing a total inside the existing one does
        ''' not.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChangedHandler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChangedHandler) Is Nothing) Then
                propertyChangedHandler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class Distance
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A distance is a number and a unit kept as two optional parts. Each part has its own
        ''' presence flag, so either can be sent or received without the other.
        ''' </summary>
        Private valueField As Decimal
        
        Private valueFieldSpecified As Boolean
        
        Private unitsField As DistanceUnits
        
        Private unitsFieldSpecified As Boolean
        
        ''' <summary>
        ''' Value and Units serialize independently. For example, Value = 12.5 with ValueSpecified =
        ''' True and UnitsSpecified = False writes only the Value element, leaving the unit
        ''' undetermined on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValueSpecified() As Boolean
            Get
                Return Me.valueFieldSpecified
            End Get
            Set
                Me.valueFieldSpecified = value
                Me.RaisePropertyChanged("ValueSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Units defaults to the enum's first member when absent. Read UnitsSpecified before
        ''' treating that member as an actual unit.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Units() As DistanceUnits
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
                Me.RaisePropertyChanged("Units")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UnitsSpecified() As Boolean
            Get
                Return Me.unitsFieldSpecified
            End Get
            Set
                ' Toggling this raises its own change notification, named UnitsSpecified,
                ' separately from Units. A listener watching only Units is not told when the unit
                ' starts or stops being sent.
                Me.unitsFieldSpecified = value
                Me.RaisePropertyChanged("UnitsSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The local copy has the same purpose as in the other classes: the delegate is read
            ' once, so the test for Nothing and the call use the same handler list.
            Dim propertyChangedHandler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChangedHandler) Is Nothing) Then
                ' Each RaisePropertyChanged is Protected, so a class deriving from this one can
                ' raise notifications for properties it adds under their own names.
                propertyChangedHandler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
