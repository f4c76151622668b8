' Defines the request-side XML data shapes for the rate web service: one package line item with
' its handling-charge detail, plus the document format, disposition and e-mail settings used by
' return instructions. Each class is a property bag that XmlSerializer reads and writes. Element
' names come from the property names, element sequence from the Order values, and the XML
' namespace from XmlTypeAttribute. The classes link by nesting: a line item holds a
' VariableHandlingChargeDetail, ReturnInstructionsDetail holds a ShippingDocumentFormat, which
' holds disposition entries that may hold an e-mail detail. Every setter stores its value first
' and then raises PropertyChanged with the property's name.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace FedexRateWebReference

    ''' <summary>
    ''' One package in a rate request. Reference-typed members left as Nothing are omitted from the
    ''' XML, and the enum PhysicalPackaging is written only while PhysicalPackagingSpecified is
    ''' True. Elements are written in Order 0 through 13 whatever the declaration order. Once any
    ''' member has an Order, XmlSerializer requires every serialized member to have one, so a new
    ''' property must get an Order or the type can no longer be serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class RequestedPackageLineItem
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Held as text although the schema type is positiveInteger. The setter accepts any string,
        ''' so the caller must supply a valid positive integer such as "1".
        ''' </summary>
        Private sequenceNumberField As String

        ''' <summary>
        ''' Stored as a string for a nonNegativeInteger element, so "0" is a legal value here,
        ''' unlike SequenceNumber.
        ''' </summary>
        Private groupNumberField As String

        Private groupPackageCountField As String

        Private variableHandlingChargeDetailField As VariableHandlingChargeDetail

        Private insuredValueField As Money

        Private weightField As Weight

        Private dimensionsField As Dimensions

        Private physicalPackagingField As PhysicalPackagingType

        ''' <summary>
        ''' Presence flag for physicalPackagingField. An enum always holds some value, so without
        ''' this flag the serializer could not tell "not set" from the enum's first member. The
        ''' element is written only while the flag is True, and reading XML that contains the
        ''' element sets the flag to True.
        ''' </summary>
        Private physicalPackagingFieldSpecified As Boolean

        ''' <summary>
        ''' Written as repeated AssociatedFreightLineItems elements directly inside the line item,
        ''' with no wrapper element. Both Nothing and an empty array produce no elements.
        ''' </summary>
        Private associatedFreightLineItemsField() As AssociatedFreightLineItemDetail

        Private itemDescriptionField As String

        Private itemDescriptionForClearanceField As String

        Private customerReferencesField() As CustomerReference

        Private specialServicesRequestedField As PackageSpecialServicesRequested

        Private contentRecordsField() As ContentRecord

        ''' <summary>
        ''' DataType tells the serializer the schema type of the text. The property itself stays a
        ''' String and performs no range check.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger", Order:=0)>  _
        Public Property SequenceNumber() As String
            Get
                Return Me.sequenceNumberField
            End Get
            Set
                Me.sequenceNumberField = value
                ' The event is raised after the assignment, so a handler that reads SequenceNumber
                ' sees the new value. It is raised even when the new value equals the old one.
                Me.RaisePropertyChanged("SequenceNumber")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property GroupNumber() As String
            Get
                Return Me.groupNumberField
            End Get
            Set
                Me.groupNumberField = value
                Me.RaisePropertyChanged("GroupNumber")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=2)>  _
        Public Property GroupPackageCount() As String
            Get
                Return Me.groupPackageCountField
            End Get
            Set
                Me.groupPackageCountField = value
                Me.RaisePropertyChanged("GroupPackageCount")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property VariableHandlingChargeDetail() As VariableHandlingChargeDetail
            Get
                Return Me.variableHandlingChargeDetailField
            End Get
            Set
                Me.variableHandlingChargeDetailField = value
                Me.RaisePropertyChanged("VariableHandlingChargeDetail")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property InsuredValue() As Money
            Get
                Return Me.insuredValueField
            End Get
            Set
                Me.insuredValueField = value
                Me.RaisePropertyChanged("InsuredValue")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Weight() As Weight
            Get
                Return Me.weightField
            End Get
            Set
                Me.weightField = value
                Me.RaisePropertyChanged("Weight")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Dimensions() As Dimensions
            Get
                Return Me.dimensionsField
            End Get
            Set
                Me.dimensionsField = value
                Me.RaisePropertyChanged("Dimensions")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property PhysicalPackaging() As PhysicalPackagingType
            Get
                Return Me.physicalPackagingField
            End Get
            Set
                Me.physicalPackagingField = value
                Me.RaisePropertyChanged("PhysicalPackaging")
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer still uses it, matched by
        ''' the "Specified" suffix, to decide whether PhysicalPackaging is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PhysicalPackagingSpecified() As Boolean
            Get
                Return Me.physicalPackagingFieldSpecified
            End Get
            Set
                Me.physicalPackagingFieldSpecified = value
                Me.RaisePropertyChanged("PhysicalPackagingSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Each array entry becomes one sibling element named AssociatedFreightLineItems. For
        ''' example, two entries produce two such elements between Dimensions and ItemDescription,
        ''' following Orders 7 and 9.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AssociatedFreightLineItems", Order:=8)>  _
        Public Property AssociatedFreightLineItems() As AssociatedFreightLineItemDetail()
            Get
                Return Me.associatedFreightLineItemsField
            End Get
            Set
                Me.associatedFreightLineItemsField = value
                Me.RaisePropertyChanged("AssociatedFreightLineItems")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property ItemDescription() As String
            Get
                Return Me.itemDescriptionField
            End Get
            Set
                Me.itemDescriptionField = value
                Me.RaisePropertyChanged("ItemDescription")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property ItemDescriptionForClearance() As String
            Get
                Return Me.itemDescriptionForClearanceField
            End Get
            Set
                Me.itemDescriptionForClearanceField = value
                Me.RaisePropertyChanged("ItemDescriptionForClearance")
            End Set
        End Property

        ''' <summary>
        ''' Like AssociatedFreightLineItems, entries are written as repeated CustomerReferences
        ''' elements without a wrapper. A Nothing entry array writes nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CustomerReferences", Order:=11)>  _
        Public Property CustomerReferences() As CustomerReference()
            Get
                Return Me.customerReferencesField
            End Get
            Set
                Me.customerReferencesField = value
                Me.RaisePropertyChanged("CustomerReferences")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property SpecialServicesRequested() As PackageSpecialServicesRequested
            Get
                Return Me.specialServicesRequestedField
            End Get
            Set
                Me.specialServicesRequestedField = value
                Me.RaisePropertyChanged("SpecialServicesRequested")
            End Set
        End Property

        ''' <summary>
        ''' Repeated ContentRecords elements form the last block of the line item, because 13 is the
        ''' highest Order in the class.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ContentRecords", Order:=13)>  _
        Public Property ContentRecords() As ContentRecord()
            Get
                Return Me.contentRecordsField
            End Get
            Set
                Me.contentRecordsField = value
                Me.RaisePropertyChanged("ContentRecords")
            End Set
        End Property

        ''' <summary>
        ''' With no handlers attached, RaiseEvent does nothing, so setters work the same whether or
        ''' not anything is bound.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' The name passed must match the property name exactly, because listeners compare it as a
        ''' string. A misspelt name leaves bound views showing stale data without any error.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Handling-charge settings for a package. FixedValue is a reference type and is omitted when
    ''' Nothing. The other three members are value types, and each is written only while its
    ''' matching Specified flag is True.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class VariableHandlingChargeDetail
        Implements System.ComponentModel.INotifyPropertyChanged

        Private fixedValueField As Money

        ''' <summary>
        ''' A Decimal defaults to 0, so on its own it cannot show whether a percentage was given.
        ''' PercentValueSpecified carries that information.
        ''' </summary>
        Private percentValueField As Decimal

        ''' <summary>
        ''' Example: setting PercentValue to 5.5 but leaving this flag False sends no PercentValue
        ''' element at all. Both must be set to send 5.5. When XML is read without the element, the
        ''' value stays 0 and this flag stays False, so an absent value can be told apart from a
        ''' real 0.
        ''' </summary>
        Private percentValueFieldSpecified As Boolean

        Private rateElementBasisField As RateElementBasisType

        Private rateElementBasisFieldSpecified As Boolean

        Private rateTypeBasisField As RateTypeBasisType

        Private rateTypeBasisFieldSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FixedValue() As Money
            Get
                Return Me.fixedValueField
            End Get
            Set
                Me.fixedValueField = value
                Me.RaisePropertyChanged("FixedValue")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PercentValue() As Decimal
            Get
                Return Me.percentValueField
            End Get
            Set
                ' Assigning the value does not set PercentValueSpecified. The caller must set
                ' both, and each assignment raises its own PropertyChanged event.
                Me.percentValueField = value
                Me.RaisePropertyChanged("PercentValue")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PercentValueSpecified() As Boolean
            Get
                Return Me.percentValueFieldSpecified
            End Get
            Set
                Me.percentValueFieldSpecified = value
                Me.RaisePropertyChanged("PercentValueSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property RateElementBasis() As RateElementBasisType
            Get
                Return Me.rateElementBasisField
            End Get
            Set
                Me.rateElementBasisField = value
                Me.RaisePropertyChanged("RateElementBasis")
            End Set
        End Property

        ''' <summary>
        ''' Same presence rule as PercentValueSpecified: RateElementBasis is written only while this
        ''' is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RateElementBasisSpecified() As Boolean
            Get
                Return Me.rateElementBasisFieldSpecified
            End Get
            Set
                Me.rateElementBasisFieldSpecified = value
                Me.RaisePropertyChanged("RateElementBasisSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property RateTypeBasis() As RateTypeBasisType
            Get
                Return Me.rateTypeBasisField
            End Get
            Set
                Me.rateTypeBasisField = value
                Me.RaisePropertyChanged("RateTypeBasis")
            End Set
        End Property

        ''' <summary>
        ''' Controls whether RateTypeBasis appears. If it is left False, the basis is dropped even
        ''' when RateTypeBasis was assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RateTypeBasisSpecified() As Boolean
            Get
                Return Me.rateTypeBasisFieldSpecified
            End Get
            Set
                Me.rateTypeBasisFieldSpecified = value
                Me.RaisePropertyChanged("RateTypeBasisSpecified")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Return-instruction settings. Both members are reference types and are omitted when Nothing,
    ''' so an instance with neither set serializes as an empty element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class ReturnInstructionsDetail
        Implements System.ComponentModel.INotifyPropertyChanged

        Private formatField As ShippingDocumentFormat

        Private customTextField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Format() As ShippingDocumentFormat
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
                Me.RaisePropertyChanged("Format")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CustomText() As String
            Get
                Return Me.customTextField
            End Get
            Set
                Me.customTextField = value
                Me.RaisePropertyChanged("CustomText")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Output format for a shipping document. Dispositions are written as repeated elements, while
    ''' OptionsRequested is wrapped in a container element. ImageType, StockType and
    ''' ProvideInstructions each depend on a Specified flag to appear.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class ShippingDocumentFormat
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Repeated Dispositions elements without a wrapper, in array order, each describing one
        ''' way the document is delivered.
        ''' </summary>
        Private dispositionsField() As ShippingDocumentDispositionDetail

        Private topOfPageOffsetField As LinearMeasure

        Private imageTypeField As ShippingDocumentImageType

        ''' <summary>
        ''' Governs whether ImageType is written. Without it, the enum's default member could not be
        ''' told apart from "not requested".
        ''' </summary>
        Private imageTypeFieldSpecified As Boolean

        Private stockTypeField As ShippingDocumentStockType

        ''' <summary>
        ''' Governs whether StockType is written, under the same rule as ImageTypeSpecified.
        ''' </summary>
        Private stockTypeFieldSpecified As Boolean

        Private provideInstructionsField As Boolean

        ''' <summary>
        ''' A Boolean is False both when not set and when set to False. The element is written only
        ''' while this flag is True, so sending an explicit False needs ProvideInstructions = False
        ''' together with this flag set to True.
        ''' </summary>
        Private provideInstructionsFieldSpecified As Boolean

        Private optionsRequestedField() As DocumentFormatOptionType

        Private localizationField As Localization

        <System.Xml.Serialization.XmlElementAttribute("Dispositions", Order:=0)>  _
        Public Property Dispositions() As ShippingDocumentDispositionDetail()
            Get
                Return Me.dispositionsField
            End Get
            Set
                Me.dispositionsField = value
                Me.RaisePropertyChanged("Dispositions")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TopOfPageOffset() As LinearMeasure
            Get
                Return Me.topOfPageOffsetField
            End Get
            Set
                Me.topOfPageOffsetField = value
                Me.RaisePropertyChanged("TopOfPageOffset")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ImageType() As ShippingDocumentImageType
            Get
                Return Me.imageTypeField
            End Get
            Set
                Me.imageTypeField = value
                Me.RaisePropertyChanged("ImageType")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ImageTypeSpecified() As Boolean
            Get
                Return Me.imageTypeFieldSpecified
            End Get
            Set
                Me.imageTypeFieldSpecified = value
                Me.RaisePropertyChanged("ImageTypeSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property StockType() As ShippingDocumentStockType
            Get
                Return Me.stockTypeField
            End Get
            Set
                Me.stockTypeField = value
                Me.RaisePropertyChanged("StockType")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StockTypeSpecified() As Boolean
            Get
                Return Me.stockTypeFieldSpecified
            End Get
            Set
                Me.stockTypeFieldSpecified = value
                Me.RaisePropertyChanged("StockTypeSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ProvideInstructions() As Boolean
            Get
                Return Me.provideInstructionsField
            End Get
            Set
                Me.provideInstructionsField = value
                Me.RaisePropertyChanged("ProvideInstructions")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProvideInstructionsSpecified() As Boolean
            Get
                Return Me.provideInstructionsFieldSpecified
            End Get
            Set
                Me.provideInstructionsFieldSpecified = value
                Me.RaisePropertyChanged("ProvideInstructionsSpecified")
            End Set
        End Property

        ''' <summary>
        ''' XmlArray places the entries inside one OptionsRequested wrapper, with each entry as an
        ''' Options child. For example, two options give one OptionsRequested element holding two
        ''' Options elements. An empty array writes an empty wrapper, while Nothing writes no
        ''' wrapper at all.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Options", IsNullable:=false)>  _
        Public Property OptionsRequested() As DocumentFormatOptionType()
            Get
                Return Me.optionsRequestedField
            End Get
            Set
                Me.optionsRequestedField = value
                Me.RaisePropertyChanged("OptionsRequested")
            End Set
        End Property

        ''' <summary>
        ''' Omitted when Nothing. It is a separate setting from
        ''' ShippingDocumentEMailDetail.Localization, which sits one level down in each e-mail
        ''' disposition.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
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
    ''' One delivery route for a document. The two enum members use Specified flags, and EMailDetail
    ''' and PrintDetail are omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class ShippingDocumentDispositionDetail
        Implements System.ComponentModel.INotifyPropertyChanged

        Private dispositionTypeField As ShippingDocumentDispositionType

        ''' <summary>
        ''' DispositionType is written only while this is True.
        ''' </summary>
        Private dispositionTypeFieldSpecified As Boolean

        ''' <summary>
        ''' This Grouping element has a different enum type from
        ''' ShippingDocumentEMailDetail.Grouping. Both are named Grouping in XML but live under
        ''' different parents, so the names do not collide.
        ''' </summary>
        Private groupingField As ShippingDocumentGroupingType

        ''' <summary>
        ''' Controls whether Grouping is written, under the same rule as DispositionTypeSpecified.
        ''' </summary>
        Private groupingFieldSpecified As Boolean

        Private eMailDetailField As ShippingDocumentEMailDetail

        Private printDetailField As ShippingDocumentPrintDetail

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DispositionType() As ShippingDocumentDispositionType
            Get
                Return Me.dispositionTypeField
            End Get
            Set
                Me.dispositionTypeField = value
                Me.RaisePropertyChanged("DispositionType")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DispositionTypeSpecified() As Boolean
            Get
                Return Me.dispositionTypeFieldSpecified
            End Get
            Set
                Me.dispositionTypeFieldSpecified = value
                Me.RaisePropertyChanged("DispositionTypeSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Grouping() As ShippingDocumentGroupingType
            Get
                Return Me.groupingField
            End Get
            Set
                Me.groupingField = value
                Me.RaisePropertyChanged("Grouping")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property GroupingSpecified() As Boolean
            Get
                Return Me.groupingFieldSpecified
            End Get
            Set
                Me.groupingFieldSpecified = value
                Me.RaisePropertyChanged("GroupingSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EMailDetail() As ShippingDocumentEMailDetail
            Get
                Return Me.eMailDetailField
            End Get
            Set
                Me.eMailDetailField = value
                Me.RaisePropertyChanged("EMailDetail")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PrintDetail() As ShippingDocumentPrintDetail
            Get
                Return Me.printDetailField
            End Get
            Set
                Me.printDetailField = value
                Me.RaisePropertyChanged("PrintDetail")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' E-mail delivery settings within a disposition: the recipient list, an optional grouping
    ''' controlled by its Specified flag, and an optional localization.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class ShippingDocumentEMailDetail
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Each recipient becomes its own EMailRecipients element, with no wrapper. A Nothing array
        ''' writes no recipients.
        ''' </summary>
        Private eMailRecipientsField() As ShippingDocumentEMailRecipient

        Private groupingField As ShippingDocumentEMailGroupingType

        ''' <summary>
        ''' Presence flag for this class's Grouping. It is independent of the flag on the parent
        ''' ShippingDocumentDispositionDetail, so each level is set separately.
        ''' </summary>
        Private groupingFieldSpecified As Boolean

        Private localizationField As Localization

        <System.Xml.Serialization.XmlElementAttribute("EMailRecipients", Order:=0)>  _
        Public Property EMailRecipients() As ShippingDocumentEMailRecipient()
            Get
                Return Me.eMailRecipientsField
            End Get
            Set
                Me.eMailRecipientsField = value
                Me.RaisePropertyChanged("EMailRecipients")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Grouping() As ShippingDocumentEMailGroupingType
            Get
                Return Me.groupingField
            End Get
            Set
                Me.groupingField = value
                Me.RaisePropertyChanged("Grouping")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property GroupingSpecified() As Boolean
            Get
                Return Me.groupingFieldSpecified
            End Get
            Set
                Me.groupingFieldSpecified = value
                Me.RaisePropertyChanged("GroupingSpecified")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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

        ''' <summary>
        ''' Same pattern as every class here: the change is announced only after the backing field
        ''' has been updated, with this instance as the sender.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
