' Defines serializable data classes for the commitment part of a rate service reply: the delivery
' commitment details, the service description with its product names, sub-options and signature
' options. CommitDetail is the root of this group and holds ServiceDescription,
' ServiceSubOptionDetail and SignatureOptionDetail instances in its properties, so an XML commit
' element is read or written as a single object tree. Every class stores each value in a private
' backing field behind a public property whose setter raises PropertyChanged, so bound views can
' follow edits. Optional scalar elements travel with a companion Specified flag that XmlSerializer
' checks before writing and sets after reading.
Namespace FedexRateWebReference
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class CommitDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing fields for CommitDetail, one per XML child element of the commit record; none is
        ''' initialised, so reference fields start as Nothing and dates start at Date.MinValue until
        ''' the serializer or the caller assigns them.
        ''' </summary>
        Private commodityNameField As String
        
        ''' <summary>
        ''' The serializer writes ServiceType only when serviceTypeFieldSpecified is True, so
        ''' assigning a service type alone leaves it out of the XML output.
        ''' </summary>
        Private serviceTypeField As ServiceType
        
        ''' <summary>
        ''' XmlSerializer sets this flag to True when the element is present on read; after parsing,
        ''' a False value means the reply carried no service type and the backing field still holds
        ''' its default.
        ''' </summary>
        Private serviceTypeFieldSpecified As Boolean
        
        Private serviceDescriptionField As ServiceDescription
        
        Private appliedOptionsField() As ServiceOptionType
        
        Private appliedSubOptionsField As ServiceSubOptionDetail
        
        Private derivedShipmentSignatureOptionField As SignatureOptionDetail
        
        Private derivedPackageSignatureOptionsField() As SignatureOptionDetail
        
        ''' <summary>
        ''' Origin and destination share one detail type, so code that reads both can use the same
        ''' handling for each side.
        ''' </summary>
        Private derivedOriginDetailField As CleansedAddressAndLocationDetail
        
        Private derivedDestinationDetailField As CleansedAddressAndLocationDetail
        
        ''' <summary>
        ''' Holds a full date and time, unlike proofOfDeliveryDateField, which is mapped to the XML
        ''' date type and keeps no time of day.
        ''' </summary>
        Private commitTimestampField As Date
        
        Private commitTimestampFieldSpecified As Boolean
        
        Private dayOfWeekField As DayOfWeekType
        
        Private dayOfWeekFieldSpecified As Boolean
        
        Private transitTimeField As TransitTimeType
        
        Private transitTimeFieldSpecified As Boolean
        
        Private maximumTransitTimeField As TransitTimeType
        
        Private maximumTransitTimeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Kept as plain text; the class does not parse or validate it, so any format checks belong
        ''' to the caller.
        ''' </summary>
        Private destinationServiceAreaField As String
        
        Private brokerAddressField As Address
        
        Private brokerLocationIdField As String
        
        Private brokerCommitTimestampField As Date
        
        Private brokerCommitTimestampFieldSpecified As Boolean
        
        Private brokerCommitDayOfWeekField As DayOfWeekType
        
        Private brokerCommitDayOfWeekFieldSpecified As Boolean
        
        ''' <summary>
        ''' Held as String although the XML type is a non-negative integer, so the value is not
        ''' range-checked here and callers must convert it themselves, for example with
        ''' Integer.TryParse.
        ''' </summary>
        Private brokerToDestinationDaysField As String
        
        Private proofOfDeliveryDateField As Date
        
        Private proofOfDeliveryDateFieldSpecified As Boolean
        
        Private proofOfDeliveryDayOfWeekField As DayOfWeekType
        
        Private proofOfDeliveryDayOfWeekFieldSpecified As Boolean
        
        ''' <summary>
        ''' Array fields have no Specified flag: a Nothing array writes no elements, while an array
        ''' with items writes one element per item.
        ''' </summary>
        Private commitMessagesField() As Notification
        
        Private deliveryMessagesField() As String
        
        Private delayDetailsField() As DelayDetail
        
        Private documentContentField As InternationalDocumentContentType
        
        Private documentContentFieldSpecified As Boolean
        
        Private requiredDocumentsField() As RequiredShippingDocumentType
        
        Private freightCommitDetailField As FreightCommitDetail
        
        ''' <summary>
        ''' Order numbers fix the element sequence the serializer writes and expects when reading;
        ''' they run from 0 to 26 in this class, so adding a property means giving it an Order that
        ''' keeps the sequence the schema requires.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CommodityName() As String
            Get
                Return Me.commodityNameField
            End Get
            Set
                ' The setter stores first and then notifies, so a handler reading CommodityName
                ' sees the new text; no equality check is made, so assigning the same value still
                ' raises the event.
                Me.commodityNameField = value
                Me.RaisePropertyChanged("CommodityName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ServiceType() As ServiceType
            Get
                Return Me.serviceTypeField
            End Get
            Set
                Me.serviceTypeField = value
                Me.RaisePropertyChanged("ServiceType")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML itself; the serializer only consults it to
        ''' decide whether ServiceType is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ServiceTypeSpecified() As Boolean
            Get
                Return Me.serviceTypeFieldSpecified
            End Get
            Set
                ' Changing the flag does not reset or alter serviceTypeField, so clearing it and
                ' setting it again restores the last stored value to the output.
                Me.serviceTypeFieldSpecified = value
                Me.RaisePropertyChanged("ServiceTypeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ServiceDescription() As ServiceDescription
            Get
                Return Me.serviceDescriptionField
            End Get
            Set
                Me.serviceDescriptionField = value
                Me.RaisePropertyChanged("ServiceDescription")
            End Set
        End Property
        
        ''' <summary>
        ''' Naming the element on an array property makes each option its own repeated
        ''' AppliedOptions element with no wrapper element around the group.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AppliedOptions", Order:=3)>  _
        Public Property AppliedOptions() As ServiceOptionType()
            Get
                Return Me.appliedOptionsField
            End Get
            Set
                ' Only the array reference is stored, so replacing an element inside the existing
                ' array raises no PropertyChanged; assign a new array to notify listeners.
                Me.appliedOptionsField = value
                Me.RaisePropertyChanged("AppliedOptions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property AppliedSubOptions() As ServiceSubOptionDetail
            Get
                Return Me.appliedSubOptionsField
            End Get
            Set
                Me.appliedSubOptionsField = value
                Me.RaisePropertyChanged("AppliedSubOptions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property DerivedShipmentSignatureOption() As SignatureOptionDetail
            Get
                Return Me.derivedShipmentSignatureOptionField
            End Get
            Set
                Me.derivedShipmentSignatureOptionField = value
                Me.RaisePropertyChanged("DerivedShipmentSignatureOption")
            End Set
        End Property
        
        ''' <summary>
        ''' Holds one signature option per entry, written as repeated DerivedPackageSignatureOptions
        ''' elements in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DerivedPackageSignatureOptions", Order:=6)>  _
        Public Property DerivedPackageSignatureOptions() As SignatureOptionDetail()
            Get
                Return Me.derivedPackageSignatureOptionsField
            End Get
            Set
                Me.derivedPackageSignatureOptionsField = value
                Me.RaisePropertyChanged("DerivedPackageSignatureOptions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property DerivedOriginDetail() As CleansedAddressAndLocationDetail
            Get
                Return Me.derivedOriginDetailField
            End Get
            Set
                Me.derivedOriginDetailField = value
                Me.RaisePropertyChanged("DerivedOriginDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property DerivedDestinationDetail() As CleansedAddressAndLocationDetail
            Get
                Return Me.derivedDestinationDetailField
            End Get
            Set
                Me.derivedDestinationDetailField = value
                Me.RaisePropertyChanged("DerivedDestinationDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an XML dateTime, including the time of day, whenever CommitTimestampSpecified
        ''' is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property CommitTimestamp() As Date
            Get
                Return Me.commitTimestampField
            End Get
            Set
                Me.commitTimestampField = value
                Me.RaisePropertyChanged("CommitTimestamp")
            End Set
        End Property
        
        ''' <summary>
        ''' Without this flag set, even a non-default CommitTimestamp is dropped from the output;
        ''' after a read, True means the timestamp came from the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CommitTimestampSpecified() As Boolean
            Get
                Return Me.commitTimestampFieldSpecified
            End Get
            Set
                Me.commitTimestampFieldSpecified = value
                Me.RaisePropertyChanged("CommitTimestampSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' This property has the same name as System.DayOfWeek and DayOfWeekType is its own type,
        ''' so values from .NET dates are not assignable to it directly.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property DayOfWeek() As DayOfWeekType
            Get
                Return Me.dayOfWeekField
            End Get
            Set
                Me.dayOfWeekField = value
                Me.RaisePropertyChanged("DayOfWeek")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DayOfWeekSpecified() As Boolean
            Get
                Return Me.dayOfWeekFieldSpecified
            End Get
            Set
                Me.dayOfWeekFieldSpecified = value
                Me.RaisePropertyChanged("DayOfWeekSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other flagged values, TransitTime is written only after TransitTimeSpecified is
        ''' set to True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property TransitTime() As TransitTimeType
            Get
                Return Me.transitTimeField
            End Get
            Set
                Me.transitTimeField = value
                Me.RaisePropertyChanged("TransitTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TransitTimeSpecified() As Boolean
            Get
                Return Me.transitTimeFieldSpecified
            End Get
            Set
                Me.transitTimeFieldSpecified = value
                Me.RaisePropertyChanged("TransitTimeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Stored independently of TransitTime; the class does not require or check any ordering
        ''' between the two values.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property MaximumTransitTime() As TransitTimeType
            Get
                Return Me.maximumTransitTimeField
            End Get
            Set
                Me.maximumTransitTimeField = value
                Me.RaisePropertyChanged("MaximumTransitTime")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MaximumTransitTimeSpecified() As Boolean
            Get
                Return Me.maximumTransitTimeFieldSpecified
            End Get
            Set
                Me.maximumTransitTimeFieldSpecified = value
                Me.RaisePropertyChanged("MaximumTransitTimeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing string is left out of the XML entirely rather than written as an empty
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property DestinationServiceArea() As String
            Get
                Return Me.destinationServiceAreaField
            End Get
            Set
                Me.destinationServiceAreaField = value
                Me.RaisePropertyChanged("DestinationServiceArea")
            End Set
        End Property
        
        ''' <summary>
        ''' BrokerAddress, BrokerLocationId and the broker commit values below are separate fields;
        ''' setting one does not fill or clear the others.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property BrokerAddress() As Address
            Get
                Return Me.brokerAddressField
            End Get
            Set
                Me.brokerAddressField = value
                Me.RaisePropertyChanged("BrokerAddress")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property BrokerLocationId() As String
            Get
                Return Me.brokerLocationIdField
            End Get
            Set
                Me.brokerLocationIdField = value
                Me.RaisePropertyChanged("BrokerLocationId")
            End Set
        End Property
        
        ''' <summary>
        ''' Has its own Specified flag, separate from CommitTimestampSpecified, so either timestamp
        ''' can be present without the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property BrokerCommitTimestamp() As Date
            Get
                Return Me.brokerCommitTimestampField
            End Get
            Set
                Me.brokerCommitTimestampField = value
                Me.RaisePropertyChanged("BrokerCommitTimestamp")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BrokerCommitTimestampSpecified() As Boolean
            Get
                Return Me.brokerCommitTimestampFieldSpecified
            End Get
            Set
                Me.brokerCommitTimestampFieldSpecified = value
                Me.RaisePropertyChanged("BrokerCommitTimestampSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property BrokerCommitDayOfWeek() As DayOfWeekType
            Get
                Return Me.brokerCommitDayOfWeekField
            End Get
            Set
                Me.brokerCommitDayOfWeekField = value
                Me.RaisePropertyChanged("BrokerCommitDayOfWeek")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BrokerCommitDayOfWeekSpecified() As Boolean
            Get
                Return Me.brokerCommitDayOfWeekFieldSpecified
            End Get
            Set
                Me.brokerCommitDayOfWeekFieldSpecified = value
                Me.RaisePropertyChanged("BrokerCommitDayOfWeekSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' DataType tells the serializer the schema type while the .NET type stays String, so a
        ''' value such as "3" passes through unchanged as text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=18)>  _
        Public Property BrokerToDestinationDays() As String
            Get
                Return Me.brokerToDestinationDaysField
            End Get
            Set
                Me.brokerToDestinationDaysField = value
                Me.RaisePropertyChanged("BrokerToDestinationDays")
            End Set
        End Property
        
        ''' <summary>
        ''' The date data type makes the serializer write only the calendar date, so a value of 2:30
        ''' PM on some day is written as just that day, and a read value comes back with midnight as
        ''' its time.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=19)>  _
        Public Property ProofOfDeliveryDate() As Date
            Get
                Return Me.proofOfDeliveryDateField
            End Get
            Set
                Me.proofOfDeliveryDateField = value
                Me.RaisePropertyChanged("ProofOfDeliveryDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Must be True for ProofOfDeliveryDate to be written at all; a default Date with the flag
        ''' False produces no element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProofOfDeliveryDateSpecified() As Boolean
            Get
                Return Me.proofOfDeliveryDateFieldSpecified
            End Get
            Set
                Me.proofOfDeliveryDateFieldSpecified = value
                Me.RaisePropertyChanged("ProofOfDeliveryDateSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
        Public Property ProofOfDeliveryDayOfWeek() As DayOfWeekType
            Get
                Return Me.proofOfDeliveryDayOfWeekField
            End Get
            Set
                Me.proofOfDeliveryDayOfWeekField = value
                Me.RaisePropertyChanged("ProofOfDeliveryDayOfWeek")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProofOfDeliveryDayOfWeekSpecified() As Boolean
            Get
                Return Me.proofOfDeliveryDayOfWeekFieldSpecified
            End Get
            Set
                Me.proofOfDeliveryDayOfWeekFieldSpecified = value
                Me.RaisePropertyChanged("ProofOfDeliveryDayOfWeekSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Each Notification becomes one CommitMessages element; Nothing and an empty array both
        ''' write no elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CommitMessages", Order:=21)>  _
        Public Property CommitMessages() As Notification()
            Get
                Return Me.commitMessagesField
            End Get
            Set
                Me.commitMessagesField = value
                Me.RaisePropertyChanged("CommitMessages")
            End Set
        End Property
        
        ''' <summary>
        ''' Plain strings, one DeliveryMessages element per entry; the order of the array is the
        ''' order written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DeliveryMessages", Order:=22)>  _
        Public Property DeliveryMessages() As String()
            Get
                Return Me.deliveryMessagesField
            End Get
            Set
                Me.deliveryMessagesField = value
                Me.RaisePropertyChanged("DeliveryMessages")
            End Set
        End Property
        
        ''' <summary>
        ''' Repeated DelayDetails elements map to this array one entry each, in document order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DelayDetails", Order:=23)>  _
        Public Property DelayDetails() As DelayDetail()
            Get
                Return Me.delayDetailsField
            End Get
            Set
                Me.delayDetailsField = value
                Me.RaisePropertyChanged("DelayDetails")
            End Set
        End Property
        
        ''' <summary>
        ''' Like the other flagged values, this one needs DocumentContentSpecified set to True
        ''' before it is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=24)>  _
        Public Property DocumentContent() As InternationalDocumentContentType
            Get
                Return Me.documentContentField
            End Get
            Set
                Me.documentContentField = value
                Me.RaisePropertyChanged("DocumentContent")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DocumentContentSpecified() As Boolean
            Get
                Return Me.documentContentFieldSpecified
            End Get
            Set
                Me.documentContentFieldSpecified = value
                Me.RaisePropertyChanged("DocumentContentSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Each entry becomes one RequiredDocuments element; the array is written in its stored
        ''' order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RequiredDocuments", Order:=25)>  _
        Public Property RequiredDocuments() As RequiredShippingDocumentType()
            Get
                Return Me.requiredDocumentsField
            End Get
            Set
                Me.requiredDocumentsField = value
                Me.RaisePropertyChanged("RequiredDocuments")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element of the sequence at Order 26; a Nothing value omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=26)>  _
        Public Property FreightCommitDetail() As FreightCommitDetail
            Get
                Return Me.freightCommitDetailField
            End Get
            Set
                Me.freightCommitDetailField = value
                Me.RaisePropertyChanged("FreightCommitDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' Subscribers receive the property name as a string, and flag properties report their own
        ''' names, so a handler watching ServiceType does not see ServiceTypeSpecified changes
        ''' unless it checks for both.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by every setter in this class; Protected lets other partial parts or subclasses
        ''' raise the same notification for values they change.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' VB RaiseEvent does nothing when no handler is attached, so setters are harmless on
            ' objects nobody observes, including those filled during deserialization.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class ServiceDescription
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' ServiceDescription fields: one flagged service type, three strings and an array of
        ''' product names; only the service type needs a Specified flag, as the other members use
        ''' Nothing to mean absent.
        ''' </summary>
        Private serviceTypeField As ServiceType
        
        Private serviceTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Code and the service type are stored separately; neither setter derives or checks the
        ''' other.
        ''' </summary>
        Private codeField As String
        
        ''' <summary>
        ''' Each ProductName entry is its own repeated Names element inside the description.
        ''' </summary>
        Private namesField() As ProductName
        
        Private descriptionField As String
        
        Private astraDescriptionField As String
        
        ''' <summary>
        ''' Element order inside ServiceDescription runs from 0 to 4 and is independent of the Order
        ''' values used in CommitDetail.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ServiceType() As ServiceType
            Get
                Return Me.serviceTypeField
            End Get
            Set
                ' Assigning the type does not set ServiceTypeSpecified; both must be set for the
                ' type to be written.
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
                Me.RaisePropertyChanged("Code")
            End Set
        End Property
        
        ''' <summary>
        ''' Replacing the array raises the event; editing a ProductName already in it raises that
        ''' item's own PropertyChanged, not this one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Names", Order:=2)>  _
        Public Property Names() As ProductName()
            Get
                Return Me.namesField
            End Get
            Set
                Me.namesField = value
                Me.RaisePropertyChanged("Names")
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
        
        ''' <summary>
        ''' Use AstraDescription as it stands; it is a separate string from Description and is
        ''' written after it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property AstraDescription() As String
            Get
                Return Me.astraDescriptionField
            End Get
            Set
                Me.astraDescriptionField = value
                Me.RaisePropertyChanged("AstraDescription")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event, so listeners must subscribe on every nested object
        ''' they want to follow.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification helper as in CommitDetail, kept per class because these types share no
        ''' base class other than Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class ProductName
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' ProductName holds three strings and no flags; any of them left as Nothing is simply
        ''' omitted from the XML.
        ''' </summary>
        Private typeField As String
        
        Private encodingField As String
        
        Private valueField As String
        
        ''' <summary>
        ''' The property named Type hides nothing from System.Type inside this class, but callers
        ''' referring to both may need the full System.Type name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                Me.RaisePropertyChanged("Type")
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as text only; this class applies no encoding to Value based on this field.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Encoding() As String
            Get
                Return Me.encodingField
            End Get
            Set
                Me.encodingField = value
                Me.RaisePropertyChanged("Encoding")
            End Set
        End Property
        
        ''' <summary>
        ''' The backing field is named valueField to avoid confusion with the implicit value
        ''' parameter that every setter receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Here Me.valueField is the field and value is the setter argument, so the
                ' assignment copies the incoming string into the field.
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class ServiceSubOptionDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Sub-option fields: two flagged values and one string, written in the order
        ''' FreightGuarantee, SmartPostHubId, SmartPostIndicia.
        ''' </summary>
        Private freightGuaranteeField As FreightGuaranteeType
        
        Private freightGuaranteeFieldSpecified As Boolean
        
        ''' <summary>
        ''' A string, so it needs no Specified flag; Nothing omits the element.
        ''' </summary>
        Private smartPostHubIdField As String
        
        Private smartPostIndiciaField As SmartPostIndiciaType
        
        Private smartPostIndiciaFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property FreightGuarantee() As FreightGuaranteeType
            Get
                Return Me.freightGuaranteeField
            End Get
            Set
                Me.freightGuaranteeField = value
                Me.RaisePropertyChanged("FreightGuarantee")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FreightGuaranteeSpecified() As Boolean
            Get
                Return Me.freightGuaranteeFieldSpecified
            End Get
            Set
                Me.freightGuaranteeFieldSpecified = value
                Me.RaisePropertyChanged("FreightGuaranteeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property SmartPostHubId() As String
            Get
                Return Me.smartPostHubIdField
            End Get
            Set
                Me.smartPostHubIdField = value
                Me.RaisePropertyChanged("SmartPostHubId")
            End Set
        End Property
        
        ''' <summary>
        ''' Paired with SmartPostIndiciaSpecified below; the setter alone does not make the value
        ''' appear in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property SmartPostIndicia() As SmartPostIndiciaType
            Get
                Return Me.smartPostIndiciaField
            End Get
            Set
                Me.smartPostIndiciaField = value
                Me.RaisePropertyChanged("SmartPostIndicia")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SmartPostIndiciaSpecified() As Boolean
            Get
                Return Me.smartPostIndiciaFieldSpecified
            End Get
            Set
                Me.smartPostIndiciaFieldSpecified = value
                Me.RaisePropertyChanged("SmartPostIndiciaSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class SignatureOptionDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' SignatureOptionDetail pairs one flagged option type with a free-text release number;
        ''' CommitDetail uses it for both the shipment option and the per-package array.
        ''' </summary>
        Private optionTypeField As SignatureOptionType
        
        Private optionTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' No link to OptionType is enforced, so a release number can be set or read whatever
        ''' option type is stored.
        ''' </summary>
        Private signatureReleaseNumberField As String
        
        ''' <summary>
        ''' Written as the first child element, and only when OptionTypeSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property OptionType() As SignatureOptionType
            Get
                Return Me.optionTypeField
            End Get
            Set
                Me.optionTypeField = value
                Me.RaisePropertyChanged("OptionType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OptionTypeSpecified() As Boolean
            Get
                Return Me.optionTypeFieldSpecified
            End Get
            Set
                ' Sets only the flag and notifies under OptionTypeSpecified; optionTypeField keeps
                ' its current value.
                Me.optionTypeFieldSpecified = value
                Me.RaisePropertyChanged("OptionTypeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property SignatureReleaseNumber() As String
            Get
                Return Me.signatureReleaseNumberField
            End Get
            Set
                Me.signatureReleaseNumberField = value
                Me.RaisePropertyChanged("SignatureReleaseNumber")
            End Set
        End Property
        
        ''' <summary>
        ''' Same PropertyChanged contract as the other classes: raised on every assignment, with no
        ''' equality check.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called by both setters in this class; a handler can tell them apart only by the property
        ''' name passed in the event arguments.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
