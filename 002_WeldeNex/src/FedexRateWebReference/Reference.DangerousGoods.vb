' Holds rate-service XML data for transportation charge settings, a party's account, contact,
' address and tax identifiers, and the dangerous goods detail down to each container's commodity
' content. Every class keeps its values in private fields and exposes them through properties
' whose setters store the value and then raise PropertyChanged with the property's name.
' XmlSerializer writes and reads elements in the order given by each Order value. Enum, Boolean
' and Date members come with an XmlIgnore'd Specified flag that decides whether their element is
' written. Nesting runs from DangerousGoodsDetail to its DangerousGoodsContainer array, and from
' each container to its HazardousCommodityContent array; Party likewise holds a
' TaxpayerIdentification array.
Option Strict On
Option Explicit On


Namespace FedexRateWebReference
    
    ''' <summary>
    ''' Carries three enum-valued choices for charges. An enum field can never be Nothing, so each
    ''' choice is paired with a Boolean flag, and the element is written only while that flag is
    ''' True. A new instance therefore serializes to an empty element until the caller sets a value
    ''' and also sets its flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CodAddTransportationChargesDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Starts at the enum's zero value, which is indistinguishable from a deliberately chosen
        ''' zero member; rateTypeBasisFieldSpecified is what tells them apart.
        ''' </summary>
        Private rateTypeBasisField As RateTypeBasisType
        
        ''' <summary>
        ''' XmlSerializer sets this to True when RateTypeBasis is read from XML and checks it before
        ''' writing; False leaves the element out.
        ''' </summary>
        Private rateTypeBasisFieldSpecified As Boolean
        
        Private chargeBasisField As CodAddTransportationChargeBasisType
        
        Private chargeBasisFieldSpecified As Boolean
        
        Private chargeBasisLevelField As ChargeBasisLevelType
        
        Private chargeBasisLevelFieldSpecified As Boolean
        
        ''' <summary>
        ''' Order fixes the element sequence on the wire. Once any serialized member of a class uses
        ''' Order, XmlSerializer requires it on every element member, so a new property added here
        ''' needs its own Order or the serializer throws when the type is first used.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property RateTypeBasis() As RateTypeBasisType
            Get
                Return Me.rateTypeBasisField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads
                ' RateTypeBasis sees the new value. There is no equality check, so assigning the
                ' same value again still raises the event.
                Me.rateTypeBasisField = value
                Me.RaisePropertyChanged("RateTypeBasis")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag from becoming an element of its own. XmlSerializer still finds
        ''' it by the name pattern member name plus "Specified", so renaming either property alone
        ''' breaks the pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RateTypeBasisSpecified() As Boolean
            Get
                Return Me.rateTypeBasisFieldSpecified
            End Get
            Set
                ' Setting RateTypeBasis does not touch this flag. For example, assigning a value
                ' to RateTypeBasis while this stays False produces XML with no RateTypeBasis
                ' element at all.
                Me.rateTypeBasisFieldSpecified = value
                Me.RaisePropertyChanged("RateTypeBasisSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ChargeBasis() As CodAddTransportationChargeBasisType
            Get
                Return Me.chargeBasisField
            End Get
            Set
                Me.chargeBasisField = value
                Me.RaisePropertyChanged("ChargeBasis")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ChargeBasisSpecified() As Boolean
            Get
                Return Me.chargeBasisFieldSpecified
            End Get
            Set
                Me.chargeBasisFieldSpecified = value
                Me.RaisePropertyChanged("ChargeBasisSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ChargeBasisLevel() As ChargeBasisLevelType
            Get
                Return Me.chargeBasisLevelField
            End Get
            Set
                Me.chargeBasisLevelField = value
                Me.RaisePropertyChanged("ChargeBasisLevel")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ChargeBasisLevelSpecified() As Boolean
            Get
                Return Me.chargeBasisLevelFieldSpecified
            End Get
            Set
                Me.chargeBasisLevelFieldSpecified = value
                Me.RaisePropertyChanged("ChargeBasisLevelSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' RaiseEvent in Visual Basic does nothing when no handler is attached, so the setters need
        ''' no subscriber check.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each setter passes its property name as a string literal. That literal must match the
        ''' property name exactly, or listeners that filter on the name will miss the change.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Every member here is a reference type, so there are no Specified flags. A property left as
    ''' Nothing is simply omitted from the XML, and a missing element deserializes as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class Party
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept as text, so the setter does not check the account number's format or length.
        ''' </summary>
        Private accountNumberField As String
        
        Private tinsField() As TaxpayerIdentification
        
        Private contactField As Contact
        
        Private addressField As Address
        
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
        
        ''' <summary>
        ''' Naming the element on an array property makes XmlSerializer write one Tins element per
        ''' item as repeated siblings, with no wrapping element. A Nothing or empty array writes no
        ''' Tins elements, and on reading the consecutive Tins elements are gathered back into a new
        ''' array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Tins", Order:=1)>  _
        Public Property Tins() As TaxpayerIdentification()
            Get
                Return Me.tinsField
            End Get
            Set
                ' Only replacing the whole array raises PropertyChanged; changing an item inside
                ' the existing array raises nothing here.
                Me.tinsField = value
                Me.RaisePropertyChanged("Tins")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Contact() As Contact
            Get
                Return Me.contactField
            End Get
            Set
                Me.contactField = value
                Me.RaisePropertyChanged("Contact")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Address() As Address
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
                Me.RaisePropertyChanged("Address")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One identifier entry: an enum type, free-text number and usage, and an optional validity
    ''' window. TinType and both dates have Specified flags; Number and Usage are omitted only when
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class TaxpayerIdentification
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private tinTypeField As TinType
        
        Private tinTypeFieldSpecified As Boolean
        
        Private numberField As String
        
        Private usageField As String
        
        ''' <summary>
        ''' Until set, this holds Date's default of 1 January of year 1. effectiveDateFieldSpecified
        ''' keeps that placeholder off the wire unless the caller opts in.
        ''' </summary>
        Private effectiveDateField As Date
        
        Private effectiveDateFieldSpecified As Boolean
        
        Private expirationDateField As Date
        
        Private expirationDateFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TinType() As TinType
            Get
                Return Me.tinTypeField
            End Get
            Set
                Me.tinTypeField = value
                Me.RaisePropertyChanged("TinType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TinTypeSpecified() As Boolean
            Get
                Return Me.tinTypeFieldSpecified
            End Get
            Set
                Me.tinTypeFieldSpecified = value
                Me.RaisePropertyChanged("TinTypeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
                Me.RaisePropertyChanged("Number")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Usage() As String
            Get
                Return Me.usageField
            End Get
            Set
                Me.usageField = value
                Me.RaisePropertyChanged("Usage")
            End Set
        End Property
        
        ''' <summary>
        ''' A Date with no DataType is written as an XML dateTime, and is only written when
        ''' EffectiveDateSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property EffectiveDate() As Date
            Get
                Return Me.effectiveDateField
            End Get
            Set
                Me.effectiveDateField = value
                Me.RaisePropertyChanged("EffectiveDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EffectiveDateSpecified() As Boolean
            Get
                Return Me.effectiveDateFieldSpecified
            End Get
            Set
                Me.effectiveDateFieldSpecified = value
                Me.RaisePropertyChanged("EffectiveDateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' The setters do not compare this with EffectiveDate, so an expiration earlier than the
        ''' effective date is stored and sent unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ExpirationDate() As Date
            Get
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
                Me.RaisePropertyChanged("ExpirationDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ExpirationDateSpecified() As Boolean
            Get
                Return Me.expirationDateFieldSpecified
            End Get
            Set
                Me.expirationDateFieldSpecified = value
                Me.RaisePropertyChanged("ExpirationDateSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The largest type here, with fourteen ordered elements numbered 0 through 13. Regulation,
    ''' Accessibility, CargoAircraftOnly and PackingOption are value types with Specified flags. The
    ''' strings, the Options and Containers arrays and the nested objects are left out of the XML
    ''' only when they are Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class DangerousGoodsDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private regulationField As HazardousCommodityRegulationType
        
        Private regulationFieldSpecified As Boolean
        
        Private accessibilityField As DangerousGoodsAccessibilityType
        
        Private accessibilityFieldSpecified As Boolean
        
        ''' <summary>
        ''' A Boolean defaults to False, so False alone cannot mean "not given". For example,
        ''' CargoAircraftOnly False with cargoAircraftOnlyFieldSpecified True sends an explicit
        ''' false, while the same value with the flag False sends no element.
        ''' </summary>
        Private cargoAircraftOnlyField As Boolean
        
        Private cargoAircraftOnlyFieldSpecified As Boolean
        
        ''' <summary>
        ''' Although its items are enum values, this array has no Specified flag; presence is
        ''' decided by the array being Nothing or not.
        ''' </summary>
        Private optionsField() As HazardousCommodityOptionType
        
        Private packingOptionField As DangerousGoodsPackingOptionType
        
        Private packingOptionFieldSpecified As Boolean
        
        Private referenceIdField As String
        
        ''' <summary>
        ''' Each item becomes a separate Containers element. The order of the array is the order in
        ''' the XML.
        ''' </summary>
        Private containersField() As DangerousGoodsContainer
        
        Private packagingField As HazardousCommodityPackagingDetail
        
        Private signatoryField As DangerousGoodsSignatory
        
        Private emergencyContactNumberField As String
        
        Private offerorField As String
        
        Private infectiousSubstanceResponsibleContactField As Contact
        
        Private additionalHandlingField As String
        
        Private radioactivityDetailField As RadioactivityDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Regulation() As HazardousCommodityRegulationType
            Get
                Return Me.regulationField
            End Get
            Set
                Me.regulationField = value
                Me.RaisePropertyChanged("Regulation")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RegulationSpecified() As Boolean
            Get
                Return Me.regulationFieldSpecified
            End Get
            Set
                Me.regulationFieldSpecified = value
                Me.RaisePropertyChanged("RegulationSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Accessibility() As DangerousGoodsAccessibilityType
            Get
                Return Me.accessibilityField
            End Get
            Set
                Me.accessibilityField = value
                Me.RaisePropertyChanged("Accessibility")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AccessibilitySpecified() As Boolean
            Get
                Return Me.accessibilityFieldSpecified
            End Get
            Set
                Me.accessibilityFieldSpecified = value
                Me.RaisePropertyChanged("AccessibilitySpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CargoAircraftOnly() As Boolean
            Get
                Return Me.cargoAircraftOnlyField
            End Get
            Set
                Me.cargoAircraftOnlyField = value
                Me.RaisePropertyChanged("CargoAircraftOnly")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CargoAircraftOnlySpecified() As Boolean
            Get
                Return Me.cargoAircraftOnlyFieldSpecified
            End Get
            Set
                Me.cargoAircraftOnlyFieldSpecified = value
                Me.RaisePropertyChanged("CargoAircraftOnlySpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Each enum in the array is written as its own Options element. Unlike the single-valued
        ''' enums in this class, one element per item is written whenever the array is not Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Options", Order:=3)>  _
        Public Property Options() As HazardousCommodityOptionType()
            Get
                Return Me.optionsField
            End Get
            Set
                Me.optionsField = value
                Me.RaisePropertyChanged("Options")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property PackingOption() As DangerousGoodsPackingOptionType
            Get
                Return Me.packingOptionField
            End Get
            Set
                Me.packingOptionField = value
                Me.RaisePropertyChanged("PackingOption")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PackingOptionSpecified() As Boolean
            Get
                Return Me.packingOptionFieldSpecified
            End Get
            Set
                Me.packingOptionFieldSpecified = value
                Me.RaisePropertyChanged("PackingOptionSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ReferenceId() As String
            Get
                Return Me.referenceIdField
            End Get
            Set
                Me.referenceIdField = value
                Me.RaisePropertyChanged("ReferenceId")
            End Set
        End Property
        
        ''' <summary>
        ''' Replacing the array raises PropertyChanged, but editing a container inside it raises
        ''' only that container's own event, not this one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Containers", Order:=6)>  _
        Public Property Containers() As DangerousGoodsContainer()
            Get
                Return Me.containersField
            End Get
            Set
                Me.containersField = value
                Me.RaisePropertyChanged("Containers")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Packaging() As HazardousCommodityPackagingDetail
            Get
                Return Me.packagingField
            End Get
            Set
                Me.packagingField = value
                Me.RaisePropertyChanged("Packaging")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Signatory() As DangerousGoodsSignatory
            Get
                Return Me.signatoryField
            End Get
            Set
                Me.signatoryField = value
                Me.RaisePropertyChanged("Signatory")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property EmergencyContactNumber() As String
            Get
                Return Me.emergencyContactNumberField
            End Get
            Set
                Me.emergencyContactNumberField = value
                Me.RaisePropertyChanged("EmergencyContactNumber")
            End Set
        End Property
        
        ''' <summary>
        ''' Plain text with no format check; Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property Offeror() As String
            Get
                Return Me.offerorField
            End Get
            Set
                Me.offerorField = value
                Me.RaisePropertyChanged("Offeror")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property InfectiousSubstanceResponsibleContact() As Contact
            Get
                Return Me.infectiousSubstanceResponsibleContactField
            End Get
            Set
                Me.infectiousSubstanceResponsibleContactField = value
                Me.RaisePropertyChanged("InfectiousSubstanceResponsibleContact")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property AdditionalHandling() As String
            Get
                Return Me.additionalHandlingField
            End Get
            Set
                Me.additionalHandlingField = value
                Me.RaisePropertyChanged("AdditionalHandling")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property RadioactivityDetail() As RadioactivityDetail
            Get
                Return Me.radioactivityDetailField
            End Get
            Set
                Me.radioactivityDetailField = value
                Me.RaisePropertyChanged("RadioactivityDetail")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One container group, holding a packing enum, a free-text container type, a radioactive class
    ''' enum, a count and the commodities packed in it. Both enums carry Specified flags, and the
    ''' other members are omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class DangerousGoodsContainer
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private packingTypeField As HazardousContainerPackingType
        
        Private packingTypeFieldSpecified As Boolean
        
        Private containerTypeField As String
        
        Private radioactiveContainerClassField As RadioactiveContainerClassType
        
        Private radioactiveContainerClassFieldSpecified As Boolean
        
        ''' <summary>
        ''' Holding the count as String lets values of any size round-trip as text, but nothing here
        ''' parses or range-checks it.
        ''' </summary>
        Private numberOfContainersField As String
        
        Private hazardousCommoditiesField() As HazardousCommodityContent
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PackingType() As HazardousContainerPackingType
            Get
                Return Me.packingTypeField
            End Get
            Set
                Me.packingTypeField = value
                Me.RaisePropertyChanged("PackingType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PackingTypeSpecified() As Boolean
            Get
                Return Me.packingTypeFieldSpecified
            End Get
            Set
                Me.packingTypeFieldSpecified = value
                Me.RaisePropertyChanged("PackingTypeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ContainerType() As String
            Get
                Return Me.containerTypeField
            End Get
            Set
                Me.containerTypeField = value
                Me.RaisePropertyChanged("ContainerType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property RadioactiveContainerClass() As RadioactiveContainerClassType
            Get
                Return Me.radioactiveContainerClassField
            End Get
            Set
                Me.radioactiveContainerClassField = value
                Me.RaisePropertyChanged("RadioactiveContainerClass")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RadioactiveContainerClassSpecified() As Boolean
            Get
                Return Me.radioactiveContainerClassFieldSpecified
            End Get
            Set
                Me.radioactiveContainerClassFieldSpecified = value
                Me.RaisePropertyChanged("RadioactiveContainerClassSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' The DataType marks the schema type as nonNegativeInteger while the .NET type stays
        ''' String. The caller must supply digit text such as "3"; a value like "-1" or "three" is
        ''' accepted by the setter.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=3)>  _
        Public Property NumberOfContainers() As String
            Get
                Return Me.numberOfContainersField
            End Get
            Set
                Me.numberOfContainersField = value
                Me.RaisePropertyChanged("NumberOfContainers")
            End Set
        End Property
        
        ''' <summary>
        ''' Each item becomes its own HazardousCommodities element in array order; Nothing writes
        ''' none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("HazardousCommodities", Order:=4)>  _
        Public Property HazardousCommodities() As HazardousCommodityContent()
            Get
                Return Me.hazardousCommoditiesField
            End Get
            Set
                Me.hazardousCommoditiesField = value
                Me.RaisePropertyChanged("HazardousCommodities")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes one commodity in a container. All six members are reference types, so none has a
    ''' Specified flag and each is omitted when Nothing. InnerReceptacles is the only array, written
    ''' as repeated elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class HazardousCommodityContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private descriptionField As HazardousCommodityDescription
        
        Private quantityField As HazardousCommodityQuantityDetail
        
        Private innerReceptaclesField() As HazardousCommodityInnerReceptacleDetail
        
        ''' <summary>
        ''' This Options is a single object, whereas DangerousGoodsDetail.Options is an array of
        ''' enum values. Code that copies between the two cannot assign one to the other directly.
        ''' </summary>
        Private optionsField As HazardousCommodityOptionDetail
        
        Private radionuclideDetailField As RadionuclideDetail
        
        Private netExplosiveDetailField As NetExplosiveDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Description() As HazardousCommodityDescription
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Quantity() As HazardousCommodityQuantityDetail
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
                Me.RaisePropertyChanged("Quantity")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("InnerReceptacles", Order:=2)>  _
        Public Property InnerReceptacles() As HazardousCommodityInnerReceptacleDetail()
            Get
                Return Me.innerReceptaclesField
            End Get
            Set
                Me.innerReceptaclesField = value
                Me.RaisePropertyChanged("InnerReceptacles")
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a single Options element at position 3, between InnerReceptacles and
        ''' RadionuclideDetail.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Options() As HazardousCommodityOptionDetail
            Get
                Return Me.optionsField
            End Get
            Set
                Me.optionsField = value
                Me.RaisePropertyChanged("Options")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property RadionuclideDetail() As RadionuclideDetail
            Get
                Return Me.radionuclideDetailField
            End Get
            Set
                Me.radionuclideDetailField = value
                Me.RaisePropertyChanged("RadionuclideDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property NetExplosiveDetail() As NetExplosiveDetail
            Get
                Return Me.netExplosiveDetailField
            End Get
            Set
                Me.netExplosiveDetailField = value
                Me.RaisePropertyChanged("NetExplosiveDetail")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised after the field changes, with the same literal-name rule as the other classes, so
        ''' a bound listener sees the updated value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
