' Holds the per-package rate breakdown that the rate service returns, as plain objects that
' XmlSerializer maps to and from XML elements in the service's namespace. PackageRateDetail is the
' root: it holds Weight values for billing, dimensional and oversize weight, Money values for each
' charge total, and arrays of RateDiscount, Rebate, Surcharge and Tax entries, each of which again
' holds a Money amount. Each optional value-type member is paired with a Boolean ...Specified
' property. That flag decides whether the element is written and shows whether it was read. Every
' setter stores its value and then raises PropertyChanged with the property's own name, so bound
' views refresh on each assignment.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace FedexRateWebReference

    ''' <summary>
    ''' XmlType places the class in the rate service's namespace, so the element names below must
    ''' match that schema exactly. DesignerCategory("code") opens the file as code rather than in a
    ''' designer. DebuggerStepThrough makes the debugger step over these accessors instead of into
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class PackageRateDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' An enum can never be Nothing, so when no RateType element is present this field keeps
        ''' the enum's default member, and only the paired flag below tells the two cases apart.
        ''' </summary>
        Private rateTypeField As ReturnedRateType

        ''' <summary>
        ''' Backing store for RateTypeSpecified. It stays False after deserialization unless a
        ''' RateType element was actually present in the XML.
        ''' </summary>
        Private rateTypeFieldSpecified As Boolean

        Private ratedWeightMethodField As RatedWeightMethod

        Private ratedWeightMethodFieldSpecified As Boolean

        ''' <summary>
        ''' MinimumChargeType follows the same value-plus-flag pattern as RateType and
        ''' RatedWeightMethod, because it is also a value type that cannot signal absence by being
        ''' Nothing.
        ''' </summary>
        Private minimumChargeTypeField As MinimumChargeType

        Private minimumChargeTypeFieldSpecified As Boolean

        ''' <summary>
        ''' The Weight and Money fields have no Specified companion because they are reference
        ''' types. Nothing means the element is omitted on write, and the field stays Nothing when
        ''' the element is missing on read.
        ''' </summary>
        Private billingWeightField As Weight

        Private dimWeightField As Weight

        Private oversizeWeightField As Weight

        ''' <summary>
        ''' BaseCharge and the totals that follow are each independent Money objects. Nothing here
        ''' computes one total from another, so callers read each value exactly as the service sent
        ''' it.
        ''' </summary>
        Private baseChargeField As Money

        Private totalFreightDiscountsField As Money

        Private netFreightField As Money

        Private totalSurchargesField As Money

        Private netFedExChargeField As Money

        Private totalTaxesField As Money

        Private netChargeField As Money

        Private totalRebatesField As Money

        ''' <summary>
        ''' The four array fields start as Nothing. Callers must check for Nothing before looping,
        ''' because a response with no matching elements gives no array to iterate.
        ''' </summary>
        Private freightDiscountsField() As RateDiscount

        Private rebatesField() As Rebate

        Private surchargesField() As Surcharge

        Private taxesField() As Tax

        ''' <summary>
        ''' A single nested object rather than an array, so at most one VariableHandlingCharges
        ''' element is mapped.
        ''' </summary>
        Private variableHandlingChargesField As VariableHandlingCharges

        ''' <summary>
        ''' XmlSerializer requires an Order on every element member once any member of the class has
        ''' one. The values 0 to 18 fix the sequence the schema expects. Adding a property without
        ''' an Order, or repeating a number, makes the serializer throw when it is built for this
        ''' type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property RateType() As ReturnedRateType
            Get
                Return Me.rateTypeField
            End Get
            Set(value As ReturnedRateType)
                ' The setter does not touch RateTypeSpecified. Assigning a value alone is not
                ' enough for it to appear in outgoing XML; the caller must also set the flag to
                ' True.
                Me.rateTypeField = value
                ' The event fires on every assignment, even when the new value equals the old one,
                ' so handlers should not assume that a real change occurred.
                Me.RaisePropertyChanged("RateType")
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer still recognises the name
        ''' pattern "RateType" plus "Specified" and uses it as the presence switch for RateType. For
        ''' example, RateType set with this flag False writes no RateType element at all. On read,
        ''' the serializer sets this flag to True when the element appears.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RateTypeSpecified() As Boolean
            Get
                Return Me.rateTypeFieldSpecified
            End Get
            Set(value As Boolean)
                Me.rateTypeFieldSpecified = value
                Me.RaisePropertyChanged("RateTypeSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Order 1 places RatedWeightMethod directly after RateType. Like RateType, it is only
        ''' written when its Specified flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property RatedWeightMethod() As RatedWeightMethod
            Get
                Return Me.ratedWeightMethodField
            End Get
            Set(value As RatedWeightMethod)
                Me.ratedWeightMethodField = value
                Me.RaisePropertyChanged("RatedWeightMethod")
            End Set
        End Property

        ''' <summary>
        ''' This is the presence switch for RatedWeightMethod, following the same Specified
        ''' convention: False omits the element on write regardless of the enum value held.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RatedWeightMethodSpecified() As Boolean
            Get
                Return Me.ratedWeightMethodFieldSpecified
            End Get
            Set(value As Boolean)
                Me.ratedWeightMethodFieldSpecified = value
                Me.RaisePropertyChanged("RatedWeightMethodSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Order 2. The enum value is ignored on output unless MinimumChargeTypeSpecified is also
        ''' set.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property MinimumChargeType() As MinimumChargeType
            Get
                Return Me.minimumChargeTypeField
            End Get
            Set(value As MinimumChargeType)
                Me.minimumChargeTypeField = value
                Me.RaisePropertyChanged("MinimumChargeType")
            End Set
        End Property

        ''' <summary>
        ''' This flag is set by the serializer only when a MinimumChargeType element was read. Code
        ''' that inspects MinimumChargeType should test this flag first, because an absent element
        ''' leaves the enum's default member in place.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinimumChargeTypeSpecified() As Boolean
            Get
                Return Me.minimumChargeTypeFieldSpecified
            End Get
            Set(value As Boolean)
                Me.minimumChargeTypeFieldSpecified = value
                Me.RaisePropertyChanged("MinimumChargeTypeSpecified")
            End Set
        End Property

        ''' <summary>
        ''' The three weights are separate Weight objects, each with its own units and value flags.
        ''' A present BillingWeight element can still carry an unset Value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property BillingWeight() As Weight
            Get
                Return Me.billingWeightField
            End Get
            Set(value As Weight)
                Me.billingWeightField = value
                Me.RaisePropertyChanged("BillingWeight")
            End Set
        End Property

        ''' <summary>
        ''' DimWeight is written only when a Weight object is assigned. Setting it to Nothing drops
        ''' the element rather than writing an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property DimWeight() As Weight
            Get
                Return Me.dimWeightField
            End Get
            Set(value As Weight)
                Me.dimWeightField = value
                Me.RaisePropertyChanged("DimWeight")
            End Set
        End Property

        ''' <summary>
        ''' Order 5 keeps OversizeWeight after the other two weights and before the Money elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property OversizeWeight() As Weight
            Get
                Return Me.oversizeWeightField
            End Get
            Set(value As Weight)
                Me.oversizeWeightField = value
                Me.RaisePropertyChanged("OversizeWeight")
            End Set
        End Property

        ''' <summary>
        ''' The Money elements start here at Order 6 and run through TotalRebates at Order 13, each
        ''' mapped as one optional element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property BaseCharge() As Money
            Get
                Return Me.baseChargeField
            End Get
            Set(value As Money)
                Me.baseChargeField = value
                Me.RaisePropertyChanged("BaseCharge")
            End Set
        End Property

        ''' <summary>
        ''' A summary amount that stands beside the FreightDiscounts array at Order 14. The
        ''' serializer maps both independently and does not check that they agree.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property TotalFreightDiscounts() As Money
            Get
                Return Me.totalFreightDiscountsField
            End Get
            Set(value As Money)
                Me.totalFreightDiscountsField = value
                Me.RaisePropertyChanged("TotalFreightDiscounts")
            End Set
        End Property

        ''' <summary>
        ''' NetFreight is kept exactly as received; this class performs no arithmetic on it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property NetFreight() As Money
            Get
                Return Me.netFreightField
            End Get
            Set(value As Money)
                Me.netFreightField = value
                Me.RaisePropertyChanged("NetFreight")
            End Set
        End Property

        ''' <summary>
        ''' A summary amount that stands beside the Surcharges array. Both are read independently.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property TotalSurcharges() As Money
            Get
                Return Me.totalSurchargesField
            End Get
            Set(value As Money)
                Me.totalSurchargesField = value
                Me.RaisePropertyChanged("TotalSurcharges")
            End Set
        End Property

        ''' <summary>
        ''' Order 10. It is omitted from output while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property NetFedExCharge() As Money
            Get
                Return Me.netFedExChargeField
            End Get
            Set(value As Money)
                Me.netFedExChargeField = value
                Me.RaisePropertyChanged("NetFedExCharge")
            End Set
        End Property

        ''' <summary>
        ''' TotalTaxes pairs with the Taxes array in the same way TotalSurcharges pairs with
        ''' Surcharges, and neither is derived from the other here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property TotalTaxes() As Money
            Get
                Return Me.totalTaxesField
            End Get
            Set(value As Money)
                Me.totalTaxesField = value
                Me.RaisePropertyChanged("TotalTaxes")
            End Set
        End Property

        ''' <summary>
        ''' NetCharge is one more independent Money element. A caller that needs a single price must
        ''' pick which total to use, since this class does not choose one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property NetCharge() As Money
            Get
                Return Me.netChargeField
            End Get
            Set(value As Money)
                Me.netChargeField = value
                Me.RaisePropertyChanged("NetCharge")
            End Set
        End Property

        ''' <summary>
        ''' TotalRebates is Order 13, the last scalar element before the repeating arrays begin.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property TotalRebates() As Money
            Get
                Return Me.totalRebatesField
            End Get
            Set(value As Money)
                Me.totalRebatesField = value
                Me.RaisePropertyChanged("TotalRebates")
            End Set
        End Property

        ''' <summary>
        ''' Naming the element on an array property makes each item a sibling FreightDiscounts
        ''' element with no wrapper element around them. For example, three such elements in the
        ''' response give an array of length 3 in document order. A Nothing array writes no
        ''' elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("FreightDiscounts", Order:=14)>  _
        Public Property FreightDiscounts() As RateDiscount()
            Get
                Return Me.freightDiscountsField
            End Get
            Set(value As RateDiscount())
                Me.freightDiscountsField = value
                Me.RaisePropertyChanged("FreightDiscounts")
            End Set
        End Property

        ''' <summary>
        ''' Rebates is mapped in the same flattened way as FreightDiscounts. Each Rebate becomes one
        ''' Rebates element at the position fixed by Order 15.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Rebates", Order:=15)>  _
        Public Property Rebates() As Rebate()
            Get
                Return Me.rebatesField
            End Get
            Set(value As Rebate())
                Me.rebatesField = value
                Me.RaisePropertyChanged("Rebates")
            End Set
        End Property

        ''' <summary>
        ''' Each Surcharge is written as its own Surcharges element. Replacing the array raises one
        ''' PropertyChanged for the whole array; editing its items raises none here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Surcharges", Order:=16)>  _
        Public Property Surcharges() As Surcharge()
            Get
                Return Me.surchargesField
            End Get
            Set(value As Surcharge())
                Me.surchargesField = value
                Me.RaisePropertyChanged("Surcharges")
            End Set
        End Property

        ''' <summary>
        ''' Taxes is the last repeating element. Only assigning a new array raises the event;
        ''' changing an element of the existing array does not notify.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Taxes", Order:=17)>  _
        Public Property Taxes() As Tax()
            Get
                Return Me.taxesField
            End Get
            Set(value As Tax())
                Me.taxesField = value
                Me.RaisePropertyChanged("Taxes")
            End Set
        End Property

        ''' <summary>
        ''' VariableHandlingCharges is the final element in the sequence at Order 18. It is omitted
        ''' while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
        Public Property VariableHandlingCharges() As VariableHandlingCharges
            Get
                Return Me.variableHandlingChargesField
            End Get
            Set(value As VariableHandlingCharges)
                Me.variableHandlingChargesField = value
                Me.RaisePropertyChanged("VariableHandlingCharges")
            End Set
        End Property

        ''' <summary>
        ''' This event satisfies INotifyPropertyChanged so data-binding can observe each property of
        ''' the class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected, so the class and any subclass can raise notifications while outside code can
        ''' only subscribe.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters work normally on
            ' objects that nobody is bound to. A fresh event-args instance is created for every
            ' call.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' A measured weight made of a unit and a numeric value. Each part has its own presence flag,
    ''' so the two can be written or omitted separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class Weight
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Because WeightUnits is an enum, an omitted Units element leaves the default member here.
        ''' UnitsSpecified is the only indication of whether units were actually supplied.
        ''' </summary>
        Private unitsField As WeightUnits

        Private unitsFieldSpecified As Boolean

        ''' <summary>
        ''' A Decimal maps to a numeric XML element. Zero is also its default, so ValueSpecified is
        ''' needed to tell a real zero from a missing value.
        ''' </summary>
        Private valueField As Decimal

        Private valueFieldSpecified As Boolean

        ''' <summary>
        ''' Order restarts at 0 in each class, because the sequence applies only within this type's
        ''' own element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Units() As WeightUnits
            Get
                Return Me.unitsField
            End Get
            Set(value As WeightUnits)
                Me.unitsField = value
                Me.RaisePropertyChanged("Units")
            End Set
        End Property

        ''' <summary>
        ''' The presence switch for Units. For example, Value = 12.5 with ValueSpecified True but
        ''' UnitsSpecified False writes a Value element and no Units element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UnitsSpecified() As Boolean
            Get
                Return Me.unitsFieldSpecified
            End Get
            Set(value As Boolean)
                Me.unitsFieldSpecified = value
                Me.RaisePropertyChanged("UnitsSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Although the property is named Value, the setter parameter is also named value. Inside
        ''' the setter, the name refers to the parameter, which is then copied into valueField.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set(value As Decimal)
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property

        ''' <summary>
        ''' ValueSpecified must be set to True alongside Value before sending. Otherwise the weight
        ''' is written with no number in it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValueSpecified() As Boolean
            Get
                Return Me.valueFieldSpecified
            End Get
            Set(value As Boolean)
                Me.valueFieldSpecified = value
                Me.RaisePropertyChanged("ValueSpecified")
            End Set
        End Property

        ''' <summary>
        ''' The same INotifyPropertyChanged pattern as in PackageRateDetail, declared separately
        ''' because these classes share no base class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Subscribers see the name of whichever property was just assigned, including the
        ''' Specified flags.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' An amount of money as a currency code and a decimal amount. Only the amount carries a
    ''' presence flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class Money
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Currency is a String, so Nothing omits the element. No check is made that the text is a
        ''' valid currency code.
        ''' </summary>
        Private currencyField As String

        ''' <summary>
        ''' An amount of 0 with AmountSpecified False is omitted on write, whereas 0 with the flag
        ''' True is written as an explicit zero.
        ''' </summary>
        Private amountField As Decimal

        Private amountFieldSpecified As Boolean

        ''' <summary>
        ''' Currency comes first at Order 0 and Amount second, matching the order the serializer
        ''' expects when reading.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Currency() As String
            Get
                Return Me.currencyField
            End Get
            Set(value As String)
                Me.currencyField = value
                Me.RaisePropertyChanged("Currency")
            End Set
        End Property

        ''' <summary>
        ''' Setting Amount does not set AmountSpecified; callers building a request must set both.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set(value As Decimal)
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property

        ''' <summary>
        ''' After deserialization, this flag is False when the Amount element was absent, in which
        ''' case Amount reads as 0 and should not be treated as a real charge.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AmountSpecified() As Boolean
            Get
                Return Me.amountFieldSpecified
            End Get
            Set(value As Boolean)
                Me.amountFieldSpecified = value
                Me.RaisePropertyChanged("AmountSpecified")
            End Set
        End Property

        ''' <summary>
        ''' The event is raised for each of the three properties, always after the backing field has
        ''' been updated.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Handlers receive the object itself as sender. A handler can therefore read the new value
        ''' straight from the property named in the event arguments.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' One entry of the FreightDiscounts array. It can carry a fixed Amount, a Percent, or both,
    ''' and this class does not enforce any relationship between them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class RateDiscount
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The discount type is an enum with a presence flag, so an untyped entry reads back as the
        ''' enum's default member with the flag False.
        ''' </summary>
        Private rateDiscountTypeField As RateDiscountType

        Private rateDiscountTypeFieldSpecified As Boolean

        Private descriptionField As String

        ''' <summary>
        ''' Amount is a nested Money object and can be Nothing even when Percent is present.
        ''' </summary>
        Private amountField As Money

        ''' <summary>
        ''' Percent is stored as given, with no scaling or range check. Its default of 0 is
        ''' indistinguishable from a real 0 without PercentSpecified.
        ''' </summary>
        Private percentField As Decimal

        Private percentFieldSpecified As Boolean

        ''' <summary>
        ''' Elements are read and written in the sequence RateDiscountType, Description, Amount,
        ''' Percent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property RateDiscountType() As RateDiscountType
            Get
                Return Me.rateDiscountTypeField
            End Get
            Set(value As RateDiscountType)
                Me.rateDiscountTypeField = value
                Me.RaisePropertyChanged("RateDiscountType")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RateDiscountTypeSpecified() As Boolean
            Get
                Return Me.rateDiscountTypeFieldSpecified
            End Get
            Set(value As Boolean)
                Me.rateDiscountTypeFieldSpecified = value
                Me.RaisePropertyChanged("RateDiscountTypeSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Description is free text with no flag. Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(value As String)
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property

        ''' <summary>
        ''' Order 2 places the Money amount between Description and Percent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Amount() As Money
            Get
                Return Me.amountField
            End Get
            Set(value As Money)
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property

        ''' <summary>
        ''' Percent is written only when PercentSpecified is also True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Percent() As Decimal
            Get
                Return Me.percentField
            End Get
            Set(value As Decimal)
                Me.percentField = value
                Me.RaisePropertyChanged("Percent")
            End Set
        End Property

        ''' <summary>
        ''' This flag is set by the serializer when a Percent element is read. Test it before
        ''' treating Percent as meaningful.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PercentSpecified() As Boolean
            Get
                Return Me.percentFieldSpecified
            End Get
            Set(value As Boolean)
                Me.percentFieldSpecified = value
                Me.RaisePropertyChanged("PercentSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Each discount entry raises its own notifications. A listener on the parent
        ''' PackageRateDetail does not hear changes made inside an entry.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' One entry of the Rebates array, with the same shape and rules as RateDiscount except that
    ''' its type enum is RebateType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class Rebate
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' RebateType has a companion flag because an enum holds its default member when the
        ''' element is absent.
        ''' </summary>
        Private rebateTypeField As RebateType

        Private rebateTypeFieldSpecified As Boolean

        Private descriptionField As String

        ''' <summary>
        ''' Amount can be Nothing, so callers must check it before reading Currency or Amount from
        ''' the nested Money.
        ''' </summary>
        Private amountField As Money

        ''' <summary>
        ''' Percent uses the same value-plus-flag pairing as in RateDiscount. With the flag False,
        ''' the 0 default should be read as "not supplied".
        ''' </summary>
        Private percentField As Decimal

        Private percentFieldSpecified As Boolean

        ''' <summary>
        ''' The sequence RebateType, Description, Amount, Percent must be kept when editing, or the
        ''' serializer reads fields out of place.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property RebateType() As RebateType
            Get
                Return Me.rebateTypeField
            End Get
            Set(value As RebateType)
                Me.rebateTypeField = value
                Me.RaisePropertyChanged("RebateType")
            End Set
        End Property

        ''' <summary>
        ''' This is the presence switch for RebateType in both directions: it is set by the
        ''' serializer on read and checked on write.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RebateTypeSpecified() As Boolean
            Get
                Return Me.rebateTypeFieldSpecified
            End Get
            Set(value As Boolean)
                Me.rebateTypeFieldSpecified = value
                Me.RaisePropertyChanged("RebateTypeSpecified")
            End Set
        End Property

        ''' <summary>
        ''' The description is plain text and is omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(value As String)
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property

        ''' <summary>
        ''' Order 2, after Description and before Percent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Amount() As Money
            Get
                Return Me.amountField
            End Get
            Set(value As Money)
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property

        ''' <summary>
        ''' Written only when PercentSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Percent() As Decimal
            Get
                Return Me.percentField
            End Get
            Set(value As Decimal)
                Me.percentField = value
                Me.RaisePropertyChanged("Percent")
            End Set
        End Property

        ''' <summary>
        ''' Test this flag first, because a rebate that carries only an Amount leaves Percent at 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PercentSpecified() As Boolean
            Get
                Return Me.percentFieldSpecified
            End Get
            Set(value As Boolean)
                Me.percentFieldSpecified = value
                Me.RaisePropertyChanged("PercentSpecified")
            End Set
        End Property

        ''' <summary>
        ''' This is the notification event for Rebate entries, separate from the parent's event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Called by each setter, after the field has been assigned.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' One entry of the Surcharges array. Unlike discounts and rebates it has no Percent, but it
    ''' adds a Level enum with its own presence flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class Surcharge
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Both enum fields in this class, SurchargeType and Level, need companion flags to show
        ''' whether a value was supplied.
        ''' </summary>
        Private surchargeTypeField As SurchargeType

        Private surchargeTypeFieldSpecified As Boolean

        ''' <summary>
        ''' Level is an independent enum from SurchargeType, and each is written or omitted by its
        ''' own flag.
        ''' </summary>
        Private levelField As SurchargeLevelType

        Private levelFieldSpecified As Boolean

        Private descriptionField As String

        Private amountField As Money

        ''' <summary>
        ''' The element sequence is SurchargeType, Level, Description, Amount.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property SurchargeType() As SurchargeType
            Get
                Return Me.surchargeTypeField
            End Get
            Set(value As SurchargeType)
                Me.surchargeTypeField = value
                Me.RaisePropertyChanged("SurchargeType")
            End Set
        End Property

        ''' <summary>
        ''' With this False, SurchargeType holds only the enum default and is not written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SurchargeTypeSpecified() As Boolean
            Get
                Return Me.surchargeTypeFieldSpecified
            End Get
            Set(value As Boolean)
                Me.surchargeTypeFieldSpecified = value
                Me.RaisePropertyChanged("SurchargeTypeSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Order 1 places Level between the type and the description.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Level() As SurchargeLevelType
            Get
                Return Me.levelField
            End Get
            Set(value As SurchargeLevelType)
                Me.levelField = value
                Me.RaisePropertyChanged("Level")
            End Set
        End Property

        ''' <summary>
        ''' A Level read from a response is meaningful only when this flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LevelSpecified() As Boolean
            Get
                Return Me.levelFieldSpecified
            End Get
            Set(value As Boolean)
                Me.levelFieldSpecified = value
                Me.RaisePropertyChanged("LevelSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Description has no flag. Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(value As String)
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property

        ''' <summary>
        ''' Amount is the last element and the only monetary value on a surcharge. It can be
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Amount() As Money
            Get
                Return Me.amountField
            End Get
            Set(value As Money)
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property

        ''' <summary>
        ''' Notifies listeners for each of the six surcharge properties.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Creates a fresh event-args object per call and raises the event, which does nothing when
        ''' there are no subscribers.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' One entry of the Taxes array, made of a typed tax, a description and a Money amount. Only
    ''' the type carries a presence flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class Tax
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' TaxType is an enum, so absence is recorded only through TaxTypeSpecified.
        ''' </summary>
        Private taxTypeField As TaxType

        ''' <summary>
        ''' Backing store for TaxTypeSpecified. It is False after reading unless a TaxType element
        ''' was present.
        ''' </summary>
        Private taxTypeFieldSpecified As Boolean

        Private descriptionField As String

        ''' <summary>
        ''' Amount is a reference type with no flag. Nothing omits it, and it stays Nothing when the
        ''' response has no amount.
        ''' </summary>
        Private amountField As Money

        ''' <summary>
        ''' The sequence TaxType, Description, Amount must stay as written for the serializer to map
        ''' elements correctly.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TaxType() As TaxType
            Get
                Return Me.taxTypeField
            End Get
            Set(value As TaxType)
                Me.taxTypeField = value
                Me.RaisePropertyChanged("TaxType")
            End Set
        End Property

        ''' <summary>
        ''' Set this to True together with TaxType when building outgoing XML. Otherwise the type is
        ''' dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TaxTypeSpecified() As Boolean
            Get
                Return Me.taxTypeFieldSpecified
            End Get
            Set(value As Boolean)
                Me.taxTypeFieldSpecified = value
                Me.RaisePropertyChanged("TaxTypeSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Free text that is omitted while Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(value As String)
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property

        ''' <summary>
        ''' The last element of a tax entry, at Order 2.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Amount() As Money
            Get
                Return Me.amountField
            End Get
            Set(value As Money)
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property

        ''' <summary>
        ''' The same notification event as in the other classes, declared again because each class
        ''' implements the interface on its own.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Raised once per property assignment on a Tax entry, after the field has been updated.
        ''' </summary>
        Protected Sub RaisePropertyChanged(propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
