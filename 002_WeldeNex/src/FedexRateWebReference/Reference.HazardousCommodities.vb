' Defines XML-serializable data classes for hazardous commodities in the rate service's XML
' namespace: a commodity description and its packing detail, a quantity with units and type, an
' inner receptacle that wraps a quantity, label-text options, and radionuclide detail with its
' activity. Every class pairs private backing fields with public properties whose setters store
' the value and then raise PropertyChanged with the property's name. XmlSerializer writes and
' reads the properties in the sequence fixed by each Order value. It skips each Boolean, Decimal
' or enum element unless the matching Specified flag is True, so callers must set a value and its
' flag together.
Namespace FedexRateWebReference
    
    ''' <summary>
    ''' Holds one commodity's descriptive elements, numbered Order 0 through 12. XmlTypeAttribute
    ''' binds the type to the service namespace, so its elements carry that namespace when
    ''' serialized. Reference-typed members (strings, arrays and PackingDetails) are left out of the
    ''' XML when Nothing, while the Boolean, Decimal and enum members depend on their Specified
    ''' flags.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class HazardousCommodityDescription
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing here means no Id element is written.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' Kept as text although the schema type is nonNegativeInteger, so a caller passes digits
        ''' such as "1" rather than a number, and nothing in the setter checks the text.
        ''' </summary>
        Private sequenceNumberField As String
        
        ''' <summary>
        ''' Defaults to the enum's first member when never assigned; that default looks like a
        ''' deliberate choice, so packingGroupFieldSpecified alone decides whether the element is
        ''' written.
        ''' </summary>
        Private packingGroupField As HazardousCommodityPackingGroupType
        
        ''' <summary>
        ''' False until a caller sets PackingGroupSpecified; XmlSerializer sets it to True itself
        ''' when it reads a PackingGroup element from XML.
        ''' </summary>
        Private packingGroupFieldSpecified As Boolean
        
        ''' <summary>
        ''' Stored by reference, so later changes to the nested object's own properties raise events
        ''' on that object only, not on this description.
        ''' </summary>
        Private packingDetailsField As HazardousCommodityPackingDetail
        
        ''' <summary>
        ''' False is both the default and a real answer, so reportableQuantityFieldSpecified must be
        ''' True for a False value to be sent at all.
        ''' </summary>
        Private reportableQuantityField As Boolean
        
        Private reportableQuantityFieldSpecified As Boolean
        
        Private properShippingNameField As String
        
        Private technicalNameField As String
        
        ''' <summary>
        ''' Example: setting Percentage = 12.5D alone writes nothing; adding PercentageSpecified =
        ''' True writes the element as 12.5 in invariant form.
        ''' </summary>
        Private percentageField As Decimal
        
        Private percentageFieldSpecified As Boolean
        
        Private hazardClassField As String
        
        ''' <summary>
        ''' Serialized as repeated SubsidiaryClasses sibling elements with no wrapper element; an
        ''' array of two strings yields two elements in array order.
        ''' </summary>
        Private subsidiaryClassesField() As String
        
        Private labelTextField As String
        
        ''' <summary>
        ''' Written the same way as subsidiaryClassesField: one ProcessingOptions element per array
        ''' entry, in array order, with no enclosing list element.
        ''' </summary>
        Private processingOptionsField() As HazardousCommodityDescriptionProcessingOptionType
        
        Private authorizationField As String
        
        ''' <summary>
        ''' Each setter in this class assigns and then raises PropertyChanged even when the new
        ''' value equals the old one, so listeners can see events with no real change.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("Id")
            End Set
        End Property
        
        ''' <summary>
        ''' DataType tells XmlSerializer to treat this string as the schema's nonNegativeInteger
        ''' type rather than as xsd:string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property SequenceNumber() As String
            Get
                Return Me.sequenceNumberField
            End Get
            Set
                Me.sequenceNumberField = value
                Me.RaisePropertyChanged("SequenceNumber")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PackingGroup() As HazardousCommodityPackingGroupType
            Get
                Return Me.packingGroupField
            End Get
            Set
                Me.packingGroupField = value
                Me.RaisePropertyChanged("PackingGroup")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML itself; XmlSerializer finds it by the Specified
        ''' suffix on the PackingGroup name and checks it before writing PackingGroup.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PackingGroupSpecified() As Boolean
            Get
                Return Me.packingGroupFieldSpecified
            End Get
            Set
                Me.packingGroupFieldSpecified = value
                Me.RaisePropertyChanged("PackingGroupSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing here omits the PackingDetails element; there is no Specified flag because a
        ''' reference can already be Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PackingDetails() As HazardousCommodityPackingDetail
            Get
                Return Me.packingDetailsField
            End Get
            Set
                Me.packingDetailsField = value
                Me.RaisePropertyChanged("PackingDetails")
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this does not set ReportableQuantitySpecified, so the two must be assigned
        ''' together for the value to reach the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ReportableQuantity() As Boolean
            Get
                Return Me.reportableQuantityField
            End Get
            Set
                Me.reportableQuantityField = value
                Me.RaisePropertyChanged("ReportableQuantity")
            End Set
        End Property
        
        ''' <summary>
        ''' Gates ReportableQuantity in the same way that PackingGroupSpecified gates PackingGroup.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ReportableQuantitySpecified() As Boolean
            Get
                Return Me.reportableQuantityFieldSpecified
            End Get
            Set
                Me.reportableQuantityFieldSpecified = value
                Me.RaisePropertyChanged("ReportableQuantitySpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ProperShippingName() As String
            Get
                Return Me.properShippingNameField
            End Get
            Set
                Me.properShippingNameField = value
                Me.RaisePropertyChanged("ProperShippingName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property TechnicalName() As String
            Get
                Return Me.technicalNameField
            End Get
            Set
                Me.technicalNameField = value
                Me.RaisePropertyChanged("TechnicalName")
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal keeps the exact digits given, such as 12.5, without binary rounding; 0 is sent
        ''' only when PercentageSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Percentage() As Decimal
            Get
                Return Me.percentageField
            End Get
            Set
                Me.percentageField = value
                Me.RaisePropertyChanged("Percentage")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer sets this to True on reading a Percentage element, so after a round trip a
        ''' caller can tell a sent 0 from an absent one.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PercentageSpecified() As Boolean
            Get
                Return Me.percentageFieldSpecified
            End Get
            Set
                Me.percentageFieldSpecified = value
                Me.RaisePropertyChanged("PercentageSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property HazardClass() As String
            Get
                Return Me.hazardClassField
            End Get
            Set
                Me.hazardClassField = value
                Me.RaisePropertyChanged("HazardClass")
            End Set
        End Property
        
        ''' <summary>
        ''' The setter stores the caller's array reference, so changing that array's elements later
        ''' alters what gets serialized but raises no PropertyChanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SubsidiaryClasses", Order:=9)>  _
        Public Property SubsidiaryClasses() As String()
            Get
                Return Me.subsidiaryClassesField
            End Get
            Set
                Me.subsidiaryClassesField = value
                Me.RaisePropertyChanged("SubsidiaryClasses")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property LabelText() As String
            Get
                Return Me.labelTextField
            End Get
            Set
                Me.labelTextField = value
                Me.RaisePropertyChanged("LabelText")
            End Set
        End Property
        
        ''' <summary>
        ''' Like SubsidiaryClasses, each entry becomes its own ProcessingOptions element; a Nothing
        ''' array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ProcessingOptions", Order:=11)>  _
        Public Property ProcessingOptions() As HazardousCommodityDescriptionProcessingOptionType()
            Get
                Return Me.processingOptionsField
            End Get
            Set
                Me.processingOptionsField = value
                Me.RaisePropertyChanged("ProcessingOptions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Authorization() As String
            Get
                Return Me.authorizationField
            End Get
            Set
                Me.authorizationField = value
                Me.RaisePropertyChanged("Authorization")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event; handlers receive the sender and the public property
        ''' name as a string.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' In Visual Basic, RaiseEvent with no subscribers does nothing, so setters work before
        ''' anyone listens. The name passed is a string literal, so renaming a property without
        ''' changing its literal leaves listeners matching the old name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Two elements in order, CargoAircraftOnly then PackingInstructions;
    ''' HazardousCommodityDescription.PackingDetails holds an instance of this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class HazardousCommodityPackingDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' False by default; without cargoAircraftOnlyFieldSpecified set True, neither True nor
        ''' False is written.
        ''' </summary>
        Private cargoAircraftOnlyField As Boolean
        
        Private cargoAircraftOnlyFieldSpecified As Boolean
        
        Private packingInstructionsField As String
        
        ''' <summary>
        ''' Because Order is set on every serialized member, any member added to these classes also
        ''' needs an Order value, or XmlSerializer rejects the type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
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
        ''' Free text written only when not Nothing; there is no flag for it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PackingInstructions() As String
            Get
                Return Me.packingInstructionsField
            End Get
            Set
                Me.packingInstructionsField = value
                Me.RaisePropertyChanged("PackingInstructions")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Amount, Units and QuantityType are written in that order. Units is a plain string holding
    ''' whatever text the caller supplies, while Amount and QuantityType each need their own
    ''' Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class HazardousCommodityQuantityDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Example: Amount = 0D with AmountSpecified = True writes a 0 element, and leaving the
        ''' flag False omits Amount, which is the only way to tell zero from absent.
        ''' </summary>
        Private amountField As Decimal
        
        Private amountFieldSpecified As Boolean
        
        Private unitsField As String
        
        ''' <summary>
        ''' Defaults to the enum's first member, so quantityTypeFieldSpecified decides whether that
        ''' default is sent.
        ''' </summary>
        Private quantityTypeField As HazardousCommodityQuantityType
        
        Private quantityTypeFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer consults this before writing Amount and sets it to True after reading an
        ''' Amount element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AmountSpecified() As Boolean
            Get
                Return Me.amountFieldSpecified
            End Get
            Set
                Me.amountFieldSpecified = value
                Me.RaisePropertyChanged("AmountSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Units() As String
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
                Me.RaisePropertyChanged("Units")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property QuantityType() As HazardousCommodityQuantityType
            Get
                Return Me.quantityTypeField
            End Get
            Set
                Me.quantityTypeField = value
                Me.RaisePropertyChanged("QuantityType")
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set True alongside QuantityType for the element to be written; setting
        ''' QuantityType alone leaves this False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property QuantityTypeSpecified() As Boolean
            Get
                Return Me.quantityTypeFieldSpecified
            End Get
            Set
                Me.quantityTypeFieldSpecified = value
                Me.RaisePropertyChanged("QuantityTypeSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Wraps a single HazardousCommodityQuantityDetail. When Quantity is Nothing, an instance still
    ''' serializes, but as an empty element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class HazardousCommodityInnerReceptacleDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stored by reference, so one quantity object assigned to two receptacles is shared, and
        ''' edits through either one show in both.
        ''' </summary>
        Private quantityField As HazardousCommodityQuantityDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Quantity() As HazardousCommodityQuantityDetail
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
                Me.RaisePropertyChanged("Quantity")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' LabelTextOption is an enum gated by LabelTextOptionSpecified, and CustomerSuppliedLabelText
    ''' is a plain string written only when not Nothing. No code here links the two, so any rule
    ''' between them is left to the caller or the receiving side.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class HazardousCommodityOptionDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Defaults to the enum's first member; labelTextOptionFieldSpecified decides whether it is
        ''' written.
        ''' </summary>
        Private labelTextOptionField As HazardousCommodityLabelTextOptionType
        
        Private labelTextOptionFieldSpecified As Boolean
        
        Private customerSuppliedLabelTextField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property LabelTextOption() As HazardousCommodityLabelTextOptionType
            Get
                Return Me.labelTextOptionField
            End Get
            Set
                Me.labelTextOptionField = value
                Me.RaisePropertyChanged("LabelTextOption")
            End Set
        End Property
        
        ''' <summary>
        ''' Setting LabelTextOption does not touch this flag, and clearing this flag leaves
        ''' LabelTextOption's stored value as it was, but that value is then omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LabelTextOptionSpecified() As Boolean
            Get
                Return Me.labelTextOptionFieldSpecified
            End Get
            Set
                Me.labelTextOptionFieldSpecified = value
                Me.RaisePropertyChanged("LabelTextOptionSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CustomerSuppliedLabelText() As String
            Get
                Return Me.customerSuppliedLabelTextField
            End Get
            Set
                Me.customerSuppliedLabelTextField = value
                Me.RaisePropertyChanged("CustomerSuppliedLabelText")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds Radionuclide and ChemicalForm as text, Activity as a nested RadionuclideActivity, and
    ''' two value-type members gated by Specified flags, in Order 0 through 4.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class RadionuclideDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private radionuclideField As String
        
        ''' <summary>
        ''' When Nothing, no Activity element is written; like other reference members it has no
        ''' Specified flag.
        ''' </summary>
        Private activityField As RadionuclideActivity
        
        ''' <summary>
        ''' A False value is sent only if exceptedPackagingIsReportableQuantityFieldSpecified is
        ''' True, because False is also the unset default.
        ''' </summary>
        Private exceptedPackagingIsReportableQuantityField As Boolean
        
        Private exceptedPackagingIsReportableQuantityFieldSpecified As Boolean
        
        ''' <summary>
        ''' Defaults to the enum's first member; physicalFormFieldSpecified decides whether it is
        ''' written.
        ''' </summary>
        Private physicalFormField As PhysicalFormType
        
        Private physicalFormFieldSpecified As Boolean
        
        Private chemicalFormField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Radionuclide() As String
            Get
                Return Me.radionuclideField
            End Get
            Set
                Me.radionuclideField = value
                Me.RaisePropertyChanged("Radionuclide")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Activity() As RadionuclideActivity
            Get
                Return Me.activityField
            End Get
            Set
                Me.activityField = value
                Me.RaisePropertyChanged("Activity")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ExceptedPackagingIsReportableQuantity() As Boolean
            Get
                Return Me.exceptedPackagingIsReportableQuantityField
            End Get
            Set
                Me.exceptedPackagingIsReportableQuantityField = value
                Me.RaisePropertyChanged("ExceptedPackagingIsReportableQuantity")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ExceptedPackagingIsReportableQuantitySpecified() As Boolean
            Get
                Return Me.exceptedPackagingIsReportableQuantityFieldSpecified
            End Get
            Set
                Me.exceptedPackagingIsReportableQuantityFieldSpecified = value
                Me.RaisePropertyChanged("ExceptedPackagingIsReportableQuantitySpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PhysicalForm() As PhysicalFormType
            Get
                Return Me.physicalFormField
            End Get
            Set
                Me.physicalFormField = value
                Me.RaisePropertyChanged("PhysicalForm")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer sets this to True when a PhysicalForm element is read, so callers reading
        ''' a reply should check it before trusting PhysicalForm.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PhysicalFormSpecified() As Boolean
            Get
                Return Me.physicalFormFieldSpecified
            End Get
            Set
                Me.physicalFormFieldSpecified = value
                Me.RaisePropertyChanged("PhysicalFormSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ChemicalForm() As String
            Get
                Return Me.chemicalFormField
            End Get
            Set
                Me.chemicalFormField = value
                Me.RaisePropertyChanged("ChemicalForm")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs a Decimal Value with an enum UnitOfMeasure, each with its own Specified flag, so one
    ''' can be sent without the other: ValueSpecified True with UnitOfMeasureSpecified False writes
    ''' only Value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class RadionuclideActivity
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backs the Value property; 0 is the default and is written only when valueFieldSpecified
        ''' is True.
        ''' </summary>
        Private valueField As Decimal
        
        Private valueFieldSpecified As Boolean
        
        Private unitOfMeasureField As RadioactivityUnitOfMeasure
        
        Private unitOfMeasureFieldSpecified As Boolean
        
        ''' <summary>
        ''' Inside this setter, value means the setter's implicit argument, which hides the property
        ''' of the same name, so Me.valueField = value stores the incoming argument.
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
        ''' Defaults to the enum's first member; without UnitOfMeasureSpecified set True that
        ''' default is never sent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property UnitOfMeasure() As RadioactivityUnitOfMeasure
            Get
                Return Me.unitOfMeasureField
            End Get
            Set
                Me.unitOfMeasureField = value
                Me.RaisePropertyChanged("UnitOfMeasure")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UnitOfMeasureSpecified() As Boolean
            Get
                Return Me.unitOfMeasureFieldSpecified
            End Get
            Set
                Me.unitOfMeasureFieldSpecified = value
                Me.RaisePropertyChanged("UnitOfMeasureSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' As in the other classes, the event fires for flag changes too, with names such as
        ''' "ValueSpecified".
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
