' Models a rate reply as plain objects that XmlSerializer fills when it reads the service's XML
' and walks when it writes that XML back. RateReply is the root and holds an overall severity, a
' list of Notification entries with their NotificationParameter pairs, a TransactionDetail with
' its Localization, a version, and one RateReplyDetail per returned result. Every property is a
' get/set over a private field, and every setter raises PropertyChanged with its own name so that
' bound views refresh. Value-type members that may be absent are paired with an XmlIgnore'd
' Specified flag, which the serializer sets when reading and checks when writing.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace FedexRateWebReference
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class Notification
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Severity is an enum, so it can never be Nothing. Whether the element was actually
        ''' present is therefore carried separately in severityFieldSpecified, while the string and
        ''' array fields below use Nothing to mean absent.
        ''' </summary>
        Private severityField As NotificationSeverityType
        
        ''' <summary>
        ''' Presence flag for Severity. When it is False at write time, the Severity element is left
        ''' out even if severityField holds a value. On read, the serializer sets it True only when
        ''' the element appears in the XML.
        ''' </summary>
        Private severityFieldSpecified As Boolean
        
        Private sourceField As String
        
        Private codeField As String
        
        Private messageField As String
        
        Private localizedMessageField As String
        
        ''' <summary>
        ''' Kept as a flat array. The named XmlElement on MessageParameters makes each entry a
        ''' repeated sibling element, with no list element wrapped around them.
        ''' </summary>
        Private messageParametersField() As NotificationParameter
        
        ''' <summary>
        ''' Order values 0 through 5 fix the child element sequence. XmlSerializer rejects a type
        ''' where only some serialized members carry Order, so any property added here needs its own
        ''' Order placed in that sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Severity() As NotificationSeverityType
            Get
                Return Me.severityField
            End Get
            Set
                Me.severityField = value
                ' Raised on every assignment with no check that the value changed, so assigning
                ' the same value twice notifies twice. The serializer also assigns through these
                ' setters while it reads.
                Me.RaisePropertyChanged("Severity")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer pairs it with Severity
        ''' only through the Specified name suffix, so renaming either property breaks the pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SeveritySpecified() As Boolean
            Get
                Return Me.severityFieldSpecified
            End Get
            Set
                ' Setting this True without ever assigning Severity writes whatever severityField
                ' holds, which is the enum's zero value.
                Me.severityFieldSpecified = value
                Me.RaisePropertyChanged("SeveritySpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Source() As String
            Get
                Return Me.sourceField
            End Get
            Set
                ' A Nothing string leaves the Source element out of the output, whereas an empty
                ' string is written as an empty element. The same holds for Code, Message and
                ' LocalizedMessage.
                Me.sourceField = value
                Me.RaisePropertyChanged("Source")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
                Me.RaisePropertyChanged("Code")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
                Me.RaisePropertyChanged("Message")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property LocalizedMessage() As String
            Get
                Return Me.localizedMessageField
            End Get
            Set
                Me.localizedMessageField = value
                Me.RaisePropertyChanged("LocalizedMessage")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("MessageParameters", Order:=5)>  _
        Public Property MessageParameters() As NotificationParameter()
            Get
                ' Returns the stored array itself. Changing an item in it, or replacing a slot of
                ' the array, raises no PropertyChanged; only assigning a new array through the
                ' setter does.
                Return Me.messageParametersField
            End Get
            Set
                Me.messageParametersField = value
                Me.RaisePropertyChanged("MessageParameters")
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers attached to this event run synchronously on whichever thread performs the
        ''' assignment, including the thread doing the deserialization.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so instances the serializer creates
        ''' without listeners only pay for building the event arguments.
        ''' </summary>
        Protected Overloads Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class NotificationParameter
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One Id/Value pair belonging to a Notification's MessageParameters. Both members are
        ''' strings, so no Specified flags are needed, and a Nothing value simply drops its element
        ''' on write.
        ''' </summary>
        Private idField As String
        
        Private valueField As String
        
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
        ''' Order 1 writes Value after Id inside each pair.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each class here carries its own copy of this raiser because they share no base type
        ''' besides Object. The name passed in is the public property name, not the backing field's.
        ''' </summary>
        Protected Overloads Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class RateReplyDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One returned result for the request. Its enum, Date and Boolean members each have a
        ''' matching FieldSpecified flag, while strings, nested objects and arrays use Nothing to
        ''' mean absent.
        ''' </summary>
        Private serviceTypeField As ServiceType
        
        Private serviceTypeFieldSpecified As Boolean
        
        Private serviceDescriptionField As ServiceDescription
        
        Private packagingTypeField As PackagingType
        
        Private packagingTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Each ServiceOptionType here is written as its own AppliedOptions element. Nothing and an
        ''' empty array both produce no elements.
        ''' </summary>
        Private appliedOptionsField() As ServiceOptionType
        
        Private appliedSubOptionsField As ServiceSubOptionDetail
        
        Private deliveryStationField As String
        
        Private deliveryDayOfWeekField As DayOfWeekType
        
        Private deliveryDayOfWeekFieldSpecified As Boolean
        
        ''' <summary>
        ''' A Date cannot be Nothing, so an unset timestamp reads as Date's default value. Only
        ''' deliveryTimestampFieldSpecified tells a real timestamp apart from that default.
        ''' </summary>
        Private deliveryTimestampField As Date
        
        Private deliveryTimestampFieldSpecified As Boolean
        
        Private commitDetailsField() As CommitDetail
        
        Private destinationAirportIdField As String
        
        ''' <summary>
        ''' Read this together with its flag. Flag False means the element was absent; flag True
        ''' with this False means it was present as false; both True means present as true. Testing
        ''' the Boolean alone cannot tell the first two cases apart.
        ''' </summary>
        Private ineligibleForMoneyBackGuaranteeField As Boolean
        
        Private ineligibleForMoneyBackGuaranteeFieldSpecified As Boolean
        
        Private originServiceAreaField As String
        
        Private destinationServiceAreaField As String
        
        ''' <summary>
        ''' TransitTime and MaximumTransitTime share the TransitTimeType enum but have separate
        ''' presence flags, so either may be present without the other.
        ''' </summary>
        Private transitTimeField As TransitTimeType
        
        Private transitTimeFieldSpecified As Boolean
        
        Private maximumTransitTimeField As TransitTimeType
        
        Private maximumTransitTimeFieldSpecified As Boolean
        
        Private signatureOptionField As SignatureOptionType
        
        Private signatureOptionFieldSpecified As Boolean
        
        Private actualRateTypeField As ReturnedRateType
        
        Private actualRateTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Holds one RatedShipmentDetail per repeated element. Because they carry the highest
        ''' Order, 17, they are written after every other member of this type.
        ''' </summary>
        Private ratedShipmentDetailsField() As RatedShipmentDetail
        
        ''' <summary>
        ''' Orders run from 0 to 17 across the serialized properties. The Specified properties take
        ''' no Order because XmlIgnore keeps them out of the element sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ServiceType() As ServiceType
            Get
                Return Me.serviceTypeField
            End Get
            Set
                Me.serviceTypeField = value
                ' Assigning ServiceType does not set ServiceTypeSpecified. Code that builds this
                ' object for output must set both, or the ServiceType element is dropped.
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
        Public Property ServiceDescription() As ServiceDescription
            Get
                Return Me.serviceDescriptionField
            End Get
            Set
                Me.serviceDescriptionField = value
                Me.RaisePropertyChanged("ServiceDescription")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        
        <System.Xml.Serialization.XmlElementAttribute("AppliedOptions", Order:=3)>  _
        Public Property AppliedOptions() As ServiceOptionType()
            Get
                Return Me.appliedOptionsField
            End Get
            Set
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
        Public Property DeliveryStation() As String
            Get
                Return Me.deliveryStationField
            End Get
            Set
                Me.deliveryStationField = value
                Me.RaisePropertyChanged("DeliveryStation")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DeliveryDayOfWeek() As DayOfWeekType
            Get
                Return Me.deliveryDayOfWeekField
            End Get
            Set
                Me.deliveryDayOfWeekField = value
                Me.RaisePropertyChanged("DeliveryDayOfWeek")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DeliveryDayOfWeekSpecified() As Boolean
            Get
                Return Me.deliveryDayOfWeekFieldSpecified
            End Get
            Set
                Me.deliveryDayOfWeekFieldSpecified = value
                Me.RaisePropertyChanged("DeliveryDayOfWeekSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property DeliveryTimestamp() As Date
            Get
                Return Me.deliveryTimestampField
            End Get
            Set
                Me.deliveryTimestampField = value
                ' The same rule as for ServiceType applies: a timestamp assigned here is written
                ' only if DeliveryTimestampSpecified is also set True. For example, assigning a
                ' delivery time and leaving the flag False produces XML with no DeliveryTimestamp
                ' element at all.
                Me.RaisePropertyChanged("DeliveryTimestamp")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DeliveryTimestampSpecified() As Boolean
            Get
                Return Me.deliveryTimestampFieldSpecified
            End Get
            Set
                Me.deliveryTimestampFieldSpecified = value
                Me.RaisePropertyChanged("DeliveryTimestampSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Each CommitDetail is written as a repeated CommitDetails element. Nothing and an empty
        ''' array look the same once written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CommitDetails", Order:=8)>  _
        Public Property CommitDetails() As CommitDetail()
            Get
                Return Me.commitDetailsField
            End Get
            Set
                Me.commitDetailsField = value
                Me.RaisePropertyChanged("CommitDetails")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property DestinationAirportId() As String
            Get
                Return Me.destinationAirportIdField
            End Get
            Set
                Me.destinationAirportIdField = value
                Me.RaisePropertyChanged("DestinationAirportId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property IneligibleForMoneyBackGuarantee() As Boolean
            Get
                Return Me.ineligibleForMoneyBackGuaranteeField
            End Get
            Set
                Me.ineligibleForMoneyBackGuaranteeField = value
                Me.RaisePropertyChanged("IneligibleForMoneyBackGuarantee")
            End Set
        End Property
        
        ''' <summary>
        ''' Reading IneligibleForMoneyBackGuarantee without first checking this flag treats a
        ''' missing element as False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IneligibleForMoneyBackGuaranteeSpecified() As Boolean
            Get
                Return Me.ineligibleForMoneyBackGuaranteeFieldSpecified
            End Get
            Set
                Me.ineligibleForMoneyBackGuaranteeFieldSpecified = value
                Me.RaisePropertyChanged("IneligibleForMoneyBackGuaranteeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property OriginServiceArea() As String
            Get
                Return Me.originServiceAreaField
            End Get
            Set
                Me.originServiceAreaField = value
                Me.RaisePropertyChanged("OriginServiceArea")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property DestinationServiceArea() As String
            Get
                Return Me.destinationServiceAreaField
            End Get
            Set
                Me.destinationServiceAreaField = value
                Me.RaisePropertyChanged("DestinationServiceArea")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property SignatureOption() As SignatureOptionType
            Get
                Return Me.signatureOptionField
            End Get
            Set
                Me.signatureOptionField = value
                Me.RaisePropertyChanged("SignatureOption")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SignatureOptionSpecified() As Boolean
            Get
                Return Me.signatureOptionFieldSpecified
            End Get
            Set
                Me.signatureOptionFieldSpecified = value
                Me.RaisePropertyChanged("SignatureOptionSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Paired with ActualRateTypeSpecified. When that flag is False, the element is omitted and
        ''' the zero enum value held here carries no meaning.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property ActualRateType() As ReturnedRateType
            Get
                Return Me.actualRateTypeField
            End Get
            Set
                Me.actualRateTypeField = value
                Me.RaisePropertyChanged("ActualRateType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ActualRateTypeSpecified() As Boolean
            Get
                Return Me.actualRateTypeFieldSpecified
            End Get
            Set
                Me.actualRateTypeFieldSpecified = value
                Me.RaisePropertyChanged("ActualRateTypeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("RatedShipmentDetails", Order:=17)>  _
        Public Property RatedShipmentDetails() As RatedShipmentDetail()
            Get
                Return Me.ratedShipmentDetailsField
            End Get
            Set
                Me.ratedShipmentDetailsField = value
                Me.RaisePropertyChanged("RatedShipmentDetails")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Overloads Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class RateReply
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Root of the reply. HighestSeverity has no Specified flag, so unlike
        ''' Notification.Severity it is always written. When the element is missing on read, it
        ''' keeps the enum's zero value rather than being marked absent.
        ''' </summary>
        Private highestSeverityField As NotificationSeverityType
        
        ''' <summary>
        ''' Each Notification becomes a repeated Notifications element directly under the reply.
        ''' Callers iterating it should allow for Nothing, since nothing here initialises the array.
        ''' </summary>
        Private notificationsField() As Notification
        
        Private transactionDetailField As TransactionDetail
        
        Private versionField As VersionId
        
        ''' <summary>
        ''' Holds the per-result entries. Callers should allow for Nothing before indexing or
        ''' looping, because the field starts unassigned and is only set by the serializer or a
        ''' caller.
        ''' </summary>
        Private rateReplyDetailsField() As RateReplyDetail
        
        ''' <summary>
        ''' Order places HighestSeverity first, then Notifications, TransactionDetail, Version and
        ''' RateReplyDetails, which fixes the element sequence of the reply.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property HighestSeverity() As NotificationSeverityType
            Get
                Return Me.highestSeverityField
            End Get
            Set
                Me.highestSeverityField = value
                Me.RaisePropertyChanged("HighestSeverity")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Notifications", Order:=1)>  _
        Public Property Notifications() As Notification()
            Get
                Return Me.notificationsField
            End Get
            Set
                Me.notificationsField = value
                Me.RaisePropertyChanged("Notifications")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property TransactionDetail() As TransactionDetail
            Get
                Return Me.transactionDetailField
            End Get
            Set
                Me.transactionDetailField = value
                Me.RaisePropertyChanged("TransactionDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Version() As VersionId
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
                Me.RaisePropertyChanged("Version")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("RateReplyDetails", Order:=4)>  _
        Public Property RateReplyDetails() As RateReplyDetail()
            Get
                Return Me.rateReplyDetailsField
            End Get
            Set
                Me.rateReplyDetailsField = value
                Me.RaisePropertyChanged("RateReplyDetails")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Follows the same pattern as the other classes. The root's event fires only for its own
        ''' five properties, not for changes inside the nested Notification or RateReplyDetail
        ''' objects.
        ''' </summary>
        Protected Overloads Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class TransactionDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Pairs a transaction identifier string with a Localization. Both are reference types, so
        ''' Nothing simply omits the matching element and no presence flags are needed.
        ''' </summary>
        Private customerTransactionIdField As String
        
        Private localizationField As Localization
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CustomerTransactionId() As String
            Get
                Return Me.customerTransactionIdField
            End Get
            Set
                Me.customerTransactionIdField = value
                Me.RaisePropertyChanged("CustomerTransactionId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Localization() As Localization
            Get
                Return Me.localizationField
            End Get
            Set
                ' Replacing the Localization object raises PropertyChanged here. Edits to
                ' LanguageCode or LocaleCode on the existing object raise only that object's own
                ' event.
                Me.localizationField = value
                Me.RaisePropertyChanged("Localization")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Overloads Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class Localization
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Two plain strings, written as LanguageCode then LocaleCode. No format is checked, so any
        ''' string assigned is stored and serialized exactly as given.
        ''' </summary>
        Private languageCodeField As String
        
        Private localeCodeField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property LanguageCode() As String
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
                Me.RaisePropertyChanged("LanguageCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property LocaleCode() As String
            Get
                Return Me.localeCodeField
            End Get
            Set
                Me.localeCodeField = value
                Me.RaisePropertyChanged("LocaleCode")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised from both setters above with the public property names, which is what binding
        ''' listeners compare against.
        ''' </summary>
        Protected Overloads Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
