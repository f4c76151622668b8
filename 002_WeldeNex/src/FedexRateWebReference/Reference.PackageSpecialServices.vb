' Declares XML-serializable data classes for the package special-services part of a rate request:
' a version block, content records, and the alcohol, priority-alert, battery and cash-on-delivery
' details that PackageSpecialServicesRequested gathers. The classes only store values.
' XmlSerializer reads their public properties and writes each one as an element, in the sequence
' set by its Order argument and under the service's XML namespace. Optional enum values carry a
' paired Specified flag that the caller must set, because assigning the value alone leaves the
' flag False. Every setter raises PropertyChanged with the property's name, so listeners see each
' assignment.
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
    ''' Identifies the service and interface version that a message is written against. None of its
    ''' members has a Specified flag, so all four values are always written. Any default from the
    ''' constructor is sent unless the caller replaces it. DebuggerStepThrough makes the debugger
    ''' step over these accessors, so breakpoints must be placed in calling code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class VersionId
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private serviceIdField As String
        
        Private majorField As Integer
        
        Private intermediateField As Integer
        
        Private minorField As Integer
        
        ''' <summary>
        ''' Preloads the version values so that a new instance serializes a complete version block
        ''' without any setup. XmlSerializer also calls this parameterless constructor when reading.
        ''' Elements found in the incoming XML then overwrite these defaults one by one, so any
        ''' element that is missing keeps its value from here.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.serviceIdField = "crs"
            ' Read as major.intermediate.minor, these assignments give version 24.0.0.
            Me.majorField = 24
            Me.intermediateField = 0
            Me.minorField = 0
        End Sub
        
        ''' <summary>
        ''' Order fixes element position, so XmlSerializer writes ServiceId, Major, Intermediate and
        ''' Minor in that sequence. Once any member of a class carries Order, every serialized
        ''' member of that class must carry it too, or building the serializer throws.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ServiceId() As String
            Get
                Return Me.serviceIdField
            End Get
            Set
                ' The event is raised on every assignment, even when the new value equals the old
                ' one. The serializer's own assignments during deserialization go through this
                ' setter as well, so handlers attached before reading would fire for each element.
                Me.serviceIdField = value
                Me.RaisePropertyChanged("ServiceId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Major() As Integer
            Get
                Return Me.majorField
            End Get
            Set
                Me.majorField = value
                Me.RaisePropertyChanged("Major")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Intermediate() As Integer
            Get
                Return Me.intermediateField
            End Get
            Set
                Me.intermediateField = value
                Me.RaisePropertyChanged("Intermediate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Minor() As Integer
            Get
                Return Me.minorField
            End Get
            Set
                Me.minorField = value
                Me.RaisePropertyChanged("Minor")
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers attach here to hear about changes. The serializer does not treat the event as
        ''' data, so no handler list ever appears in the XML.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This method is protected so that derived classes can announce their own properties
        ''' through the same event. In VB, RaiseEvent does nothing when no handler is attached, so
        ''' no null check is needed before raising.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes one line of package contents. Every member is a String with no Specified flag, so
    ''' a property left as Nothing simply omits its element. A record whose properties are all
    ''' Nothing serializes as an empty ContentRecord element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ContentRecord
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private partNumberField As String
        
        Private itemNumberField As String
        
        Private receivedQuantityField As String
        
        Private descriptionField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PartNumber() As String
            Get
                Return Me.partNumberField
            End Get
            Set
                Me.partNumberField = value
                Me.RaisePropertyChanged("PartNumber")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ItemNumber() As String
            Get
                Return Me.itemNumberField
            End Get
            Set
                Me.itemNumberField = value
                Me.RaisePropertyChanged("ItemNumber")
            End Set
        End Property
        
        ''' <summary>
        ''' The quantity is kept as text, and the text is written as the element content. The
        ''' nonNegativeInteger schema type admits only whole numbers from zero up, such as "3", so
        ''' callers must supply digits rather than, for example, "3.5" or "-1".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=2)>  _
        Public Property ReceivedQuantity() As String
            Get
                Return Me.receivedQuantityField
            End Get
            Set
                Me.receivedQuantityField = value
                Me.RaisePropertyChanged("ReceivedQuantity")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds a single enum value. An enum field always has some value, even the default, so
    ''' RecipientTypeSpecified alone decides whether the RecipientType element is written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class AlcoholDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private recipientTypeField As AlcoholRecipientType
        
        ''' <summary>
        ''' This flag starts as False. A new AlcoholDetail therefore serializes as an empty element
        ''' until both RecipientType and this flag are set.
        ''' </summary>
        Private recipientTypeFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property RecipientType() As AlcoholRecipientType
            Get
                Return Me.recipientTypeField
            End Get
            Set
                Me.recipientTypeField = value
                Me.RaisePropertyChanged("RecipientType")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer pairs it with
        ''' RecipientType because of the name RecipientType plus Specified. It checks the flag
        ''' before writing and sets it True when the element is present on reading.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RecipientTypeSpecified() As Boolean
            Get
                Return Me.recipientTypeFieldSpecified
            End Get
            Set
                Me.recipientTypeFieldSpecified = value
                Me.RaisePropertyChanged("RecipientTypeSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries two optional lists. Both are reference-typed arrays, so Nothing simply leaves their
    ''' elements out and no Specified flags are needed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class PriorityAlertDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private enhancementTypesField() As PriorityAlertEnhancementType
        
        Private contentField() As String
        
        ''' <summary>
        ''' An array member with a named XmlElement is written as repeated sibling elements with no
        ''' wrapper. For example, two enhancement types produce two EnhancementTypes elements, while
        ''' a Nothing or empty array produces none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("EnhancementTypes", Order:=0)>  _
        Public Property EnhancementTypes() As PriorityAlertEnhancementType()
            Get
                Return Me.enhancementTypesField
            End Get
            Set
                Me.enhancementTypesField = value
                Me.RaisePropertyChanged("EnhancementTypes")
            End Set
        End Property
        
        ''' <summary>
        ''' Each string becomes its own Content element. Because Order 1 follows Order 0, all
        ''' Content elements come after every EnhancementTypes element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Content", Order:=1)>  _
        Public Property Content() As String()
            Get
                Return Me.contentField
            End Get
            Set
                Me.contentField = value
                Me.RaisePropertyChanged("Content")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Classifies one battery with three optional enums, and each enum has its own Specified flag.
    ''' For example, setting only Material and MaterialSpecified writes a single Material element
    ''' and omits Packing and RegulatorySubType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class BatteryClassificationDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private materialField As BatteryMaterialType
        
        Private materialFieldSpecified As Boolean
        
        Private packingField As BatteryPackingType
        
        Private packingFieldSpecified As Boolean
        
        Private regulatorySubTypeField As BatteryRegulatorySubType
        
        Private regulatorySubTypeFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Material() As BatteryMaterialType
            Get
                Return Me.materialField
            End Get
            Set
                Me.materialField = value
                Me.RaisePropertyChanged("Material")
            End Set
        End Property
        
        ''' <summary>
        ''' Only this flag decides whether Material is written, and setting Material does not change
        ''' it. If a caller assigns Material but forgets this flag, the value is silently dropped
        ''' from the request.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MaterialSpecified() As Boolean
            Get
                Return Me.materialFieldSpecified
            End Get
            Set
                Me.materialFieldSpecified = value
                Me.RaisePropertyChanged("MaterialSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Packing() As BatteryPackingType
            Get
                Return Me.packingField
            End Get
            Set
                Me.packingField = value
                Me.RaisePropertyChanged("Packing")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PackingSpecified() As Boolean
            Get
                Return Me.packingFieldSpecified
            End Get
            Set
                Me.packingFieldSpecified = value
                Me.RaisePropertyChanged("PackingSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property RegulatorySubType() As BatteryRegulatorySubType
            Get
                Return Me.regulatorySubTypeField
            End Get
            Set
                Me.regulatorySubTypeField = value
                Me.RaisePropertyChanged("RegulatorySubType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RegulatorySubTypeSpecified() As Boolean
            Get
                Return Me.regulatorySubTypeFieldSpecified
            End Get
            Set
                Me.regulatorySubTypeFieldSpecified = value
                Me.RaisePropertyChanged("RegulatorySubTypeSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Collects the special-service codes for one package together with the detail objects that
    ''' describe them. The class does not link a code in SpecialServiceTypes to its matching detail.
    ''' Keeping the codes and details consistent is therefore up to the code that fills this object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class PackageSpecialServicesRequested
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The two array fields start as Nothing, and no collection is created for them. A caller
        ''' must assign a whole array rather than add items to an existing list.
        ''' </summary>
        Private specialServiceTypesField() As PackageSpecialServiceType
        
        Private codDetailField As CodDetail
        
        Private dangerousGoodsDetailField As DangerousGoodsDetail
        
        Private batteryDetailsField() As BatteryClassificationDetail
        
        Private dryIceWeightField As Weight
        
        Private signatureOptionDetailField As SignatureOptionDetail
        
        Private priorityAlertDetailField As PriorityAlertDetail
        
        Private alcoholDetailField As AlcoholDetail
        
        ''' <summary>
        ''' Each code is written as a separate SpecialServiceTypes element, in array order, ahead of
        ''' every detail element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SpecialServiceTypes", Order:=0)>  _
        Public Property SpecialServiceTypes() As PackageSpecialServiceType()
            Get
                Return Me.specialServiceTypesField
            End Get
            Set
                Me.specialServiceTypesField = value
                Me.RaisePropertyChanged("SpecialServiceTypes")
            End Set
        End Property
        
        ''' <summary>
        ''' The reference-typed details, like CodDetail here, are omitted when Nothing. When set,
        ''' each is written as a nested element at its Order position.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CodDetail() As CodDetail
            Get
                Return Me.codDetailField
            End Get
            Set
                Me.codDetailField = value
                Me.RaisePropertyChanged("CodDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property DangerousGoodsDetail() As DangerousGoodsDetail
            Get
                Return Me.dangerousGoodsDetailField
            End Get
            Set
                Me.dangerousGoodsDetailField = value
                Me.RaisePropertyChanged("DangerousGoodsDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' Each BatteryClassificationDetail becomes a separate BatteryDetails element. Orders 2 to
        ''' 4 place them after DangerousGoodsDetail and before DryIceWeight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BatteryDetails", Order:=3)>  _
        Public Property BatteryDetails() As BatteryClassificationDetail()
            Get
                Return Me.batteryDetailsField
            End Get
            Set
                Me.batteryDetailsField = value
                Me.RaisePropertyChanged("BatteryDetails")
            End Set
        End Property
        
        ''' <summary>
        ''' The dry ice weight is an object rather than a number, so leaving it as Nothing omits the
        ''' element entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property DryIceWeight() As Weight
            Get
                Return Me.dryIceWeightField
            End Get
            Set
                Me.dryIceWeightField = value
                Me.RaisePropertyChanged("DryIceWeight")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property SignatureOptionDetail() As SignatureOptionDetail
            Get
                Return Me.signatureOptionDetailField
            End Get
            Set
                Me.signatureOptionDetailField = value
                Me.RaisePropertyChanged("SignatureOptionDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property PriorityAlertDetail() As PriorityAlertDetail
            Get
                Return Me.priorityAlertDetailField
            End Get
            Set
                Me.priorityAlertDetailField = value
                Me.RaisePropertyChanged("PriorityAlertDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' AlcoholDetail comes last, at Order 7. An AlcoholDetail whose RecipientTypeSpecified is
        ''' False still produces an empty AlcoholDetail element here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property AlcoholDetail() As AlcoholDetail
            Get
                Return Me.alcoholDetailField
            End Get
            Set
                Me.alcoholDetailField = value
                Me.RaisePropertyChanged("AlcoholDetail")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Gathers the cash-on-delivery settings for a package. Its two enums, CollectionType and
    ''' ReferenceIndicator, each rely on a Specified flag to be written. All other members are
    ''' references that are omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CodDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private codCollectionAmountField As Money
        
        Private addTransportationChargesDetailField As CodAddTransportationChargesDetail
        
        Private collectionTypeField As CodCollectionType
        
        Private collectionTypeFieldSpecified As Boolean
        
        Private codRecipientField As Party
        
        Private financialInstitutionContactAndAddressField As ContactAndAddress
        
        Private remitToNameField As String
        
        Private referenceIndicatorField As CodReturnReferenceIndicatorType
        
        Private referenceIndicatorFieldSpecified As Boolean
        
        Private returnTrackingIdField As TrackingId
        
        ''' <summary>
        ''' The collection amount is a Money object. When it is Nothing, no amount element is
        ''' written, and nothing in this class enforces that one is present.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodCollectionAmount() As Money
            Get
                Return Me.codCollectionAmountField
            End Get
            Set
                Me.codCollectionAmountField = value
                Me.RaisePropertyChanged("CodCollectionAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property AddTransportationChargesDetail() As CodAddTransportationChargesDetail
            Get
                Return Me.addTransportationChargesDetailField
            End Get
            Set
                Me.addTransportationChargesDetailField = value
                Me.RaisePropertyChanged("AddTransportationChargesDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CollectionType() As CodCollectionType
            Get
                Return Me.collectionTypeField
            End Get
            Set
                Me.collectionTypeField = value
                Me.RaisePropertyChanged("CollectionType")
            End Set
        End Property
        
        ''' <summary>
        ''' This flag must be set to True alongside CollectionType. Otherwise the collection type is
        ''' left out even after a value has been assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CollectionTypeSpecified() As Boolean
            Get
                Return Me.collectionTypeFieldSpecified
            End Get
            Set
                Me.collectionTypeFieldSpecified = value
                Me.RaisePropertyChanged("CollectionTypeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property CodRecipient() As Party
            Get
                Return Me.codRecipientField
            End Get
            Set
                Me.codRecipientField = value
                Me.RaisePropertyChanged("CodRecipient")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property FinancialInstitutionContactAndAddress() As ContactAndAddress
            Get
                Return Me.financialInstitutionContactAndAddressField
            End Get
            Set
                Me.financialInstitutionContactAndAddressField = value
                Me.RaisePropertyChanged("FinancialInstitutionContactAndAddress")
            End Set
        End Property
        
        ''' <summary>
        ''' RemitToName is plain text with no length or format check in this class, so it is written
        ''' exactly as assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property RemitToName() As String
            Get
                Return Me.remitToNameField
            End Get
            Set
                Me.remitToNameField = value
                Me.RaisePropertyChanged("RemitToName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property ReferenceIndicator() As CodReturnReferenceIndicatorType
            Get
                Return Me.referenceIndicatorField
            End Get
            Set
                Me.referenceIndicatorField = value
                Me.RaisePropertyChanged("ReferenceIndicator")
            End Set
        End Property
        
        ''' <summary>
        ''' This flag works like CollectionTypeSpecified but governs ReferenceIndicator, at Order 6,
        ''' between RemitToName and ReturnTrackingId.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ReferenceIndicatorSpecified() As Boolean
            Get
                Return Me.referenceIndicatorFieldSpecified
            End Get
            Set
                Me.referenceIndicatorFieldSpecified = value
                Me.RaisePropertyChanged("ReferenceIndicatorSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' ReturnTrackingId takes the final position, at Order 7. Adding a new element after it
        ''' would need Order 8 to keep the sequence intact.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property ReturnTrackingId() As TrackingId
            Get
                Return Me.returnTrackingIdField
            End Get
            Set
                Me.returnTrackingIdField = value
                Me.RaisePropertyChanged("ReturnTrackingId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Handlers receive this CodDetail as the sender and the property's name as a string, for
        ''' example "RemitToName". That string must match the property name for binding to find it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
