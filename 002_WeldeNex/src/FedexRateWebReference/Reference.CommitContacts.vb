' Plain data classes that XmlSerializer maps to and from elements of the rate service's v24 XML
' namespace. They cover freight service-center details, contacts and addresses, commitment delays,
' and a cleansed address and location record. Each class keeps one private backing field per
' element and exposes it through a property whose setter stores the value and then calls
' RaisePropertyChanged. FreightCommitDetail nests two FreightServiceCenterDetail objects, which
' nest ContactAndAddress, which holds Contact and Address, so a deserialized response is a tree
' read top-down. Value-type elements are paired with Boolean ...Specified flags that the
' serializer consults before writing them.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace FedexRateWebReference

    ''' <summary>
    ''' XmlType binds the class to the service namespace, so its child elements are read and written
    ''' under that namespace; DebuggerStepThrough makes the debugger step over these trivial
    ''' accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class FreightServiceCenterDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' String fields left as Nothing produce no element, because XmlSerializer writes nothing
        ''' for a null reference that is not marked nullable.
        ''' </summary>
        Private interlineCarrierCodeField As String

        Private interlineCarrierNameField As String

        ''' <summary>
        ''' Integer defaults to 0, which cannot be told apart from "not sent"; that is why the flag
        ''' below exists.
        ''' </summary>
        Private additionalDaysField As Integer

        ''' <summary>
        ''' AdditionalDays is only written when this is True. For example, AdditionalDays = 3 with
        ''' this flag left False emits no element at all. When reading, the serializer sets it True
        ''' only if the element was present.
        ''' </summary>
        Private additionalDaysFieldSpecified As Boolean

        ''' <summary>
        ''' An enum cannot be Nothing, so its presence is tracked by the flag on the next field, not
        ''' by the value.
        ''' </summary>
        Private localServiceField As ServiceType

        Private localServiceFieldSpecified As Boolean

        ''' <summary>
        ''' Reference-typed element: leaving it Nothing omits it, so it needs no Specified flag.
        ''' </summary>
        Private localDistanceField As Distance

        ''' <summary>
        ''' Held as a String rather than a TimeSpan because the property maps it to xsd:duration, so
        ''' it carries the lexical form, e.g. "PT4H".
        ''' </summary>
        Private localDurationField As String

        Private localServiceSchedulingField As FreightServiceSchedulingType

        Private localServiceSchedulingFieldSpecified As Boolean

        ''' <summary>
        ''' Array of repeated day elements; Nothing and an empty array both serialize to no
        ''' elements.
        ''' </summary>
        Private limitedServiceDaysField() As DayOfWeekType

        Private gatewayLocationIdField As String

        Private locationField As String

        Private contactAndAddressField As ContactAndAddress

        ''' <summary>
        ''' The Order values 0 to 10 fix the sequence in which elements are written and expected. A
        ''' new member needs an Order slot that keeps the sequence matching the schema.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property InterlineCarrierCode() As String
            Get
                Return Me.interlineCarrierCodeField
            End Get
            Set
                Me.interlineCarrierCodeField = value
                ' The event is raised after the assignment, so a handler that reads the property
                ' sees the new value. The literal must match the property name for bindings to
                ' react.
                Me.RaisePropertyChanged("InterlineCarrierCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property InterlineCarrierName() As String
            Get
                Return Me.interlineCarrierNameField
            End Get
            Set
                Me.interlineCarrierNameField = value
                Me.RaisePropertyChanged("InterlineCarrierName")
            End Set
        End Property

        ''' <summary>
        ''' Setting this alone is not enough to send it; AdditionalDaysSpecified must also be True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property AdditionalDays() As Integer
            Get
                Return Me.additionalDaysField
            End Get
            Set
                Me.additionalDaysField = value
                Me.RaisePropertyChanged("AdditionalDays")
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer still pairs it with
        ''' AdditionalDays through the name pattern.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AdditionalDaysSpecified() As Boolean
            Get
                Return Me.additionalDaysFieldSpecified
            End Get
            Set
                Me.additionalDaysFieldSpecified = value
                ' Specified flags raise change notifications too, so UI bound to them tracks
                ' presence as well as value.
                Me.RaisePropertyChanged("AdditionalDaysSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Paired with LocalServiceSpecified; without the flag, the enum value is never written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property LocalService() As ServiceType
            Get
                Return Me.localServiceField
            End Get
            Set
                Me.localServiceField = value
                Me.RaisePropertyChanged("LocalService")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LocalServiceSpecified() As Boolean
            Get
                Return Me.localServiceFieldSpecified
            End Get
            Set
                Me.localServiceFieldSpecified = value
                Me.RaisePropertyChanged("LocalServiceSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Nothing here omits the element. A Distance object is written with whatever its own
        ''' members hold.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property LocalDistance() As Distance
            Get
                Return Me.localDistanceField
            End Get
            Set
                Me.localDistanceField = value
                Me.RaisePropertyChanged("LocalDistance")
            End Set
        End Property

        ''' <summary>
        ''' DataType "duration" makes the serializer treat the string as xsd:duration text. Assign
        ''' ISO 8601 duration text here, not a plain number of hours.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="duration", Order:=5)>  _
        Public Property LocalDuration() As String
            Get
                Return Me.localDurationField
            End Get
            Set
                Me.localDurationField = value
                Me.RaisePropertyChanged("LocalDuration")
            End Set
        End Property

        ''' <summary>
        ''' Paired with LocalServiceSchedulingSpecified under the same rule as the other enum
        ''' elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property LocalServiceScheduling() As FreightServiceSchedulingType
            Get
                Return Me.localServiceSchedulingField
            End Get
            Set
                Me.localServiceSchedulingField = value
                Me.RaisePropertyChanged("LocalServiceScheduling")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LocalServiceSchedulingSpecified() As Boolean
            Get
                Return Me.localServiceSchedulingFieldSpecified
            End Get
            Set
                Me.localServiceSchedulingFieldSpecified = value
                Me.RaisePropertyChanged("LocalServiceSchedulingSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Naming the element explicitly with no XmlArray wrapper means each array item becomes a
        ''' sibling LimitedServiceDays element directly inside this object's element. Two entries
        ''' produce two repeated elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("LimitedServiceDays", Order:=7)>  _
        Public Property LimitedServiceDays() As DayOfWeekType()
            Get
                Return Me.limitedServiceDaysField
            End Get
            Set
                Me.limitedServiceDaysField = value
                Me.RaisePropertyChanged("LimitedServiceDays")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property GatewayLocationId() As String
            Get
                Return Me.gatewayLocationIdField
            End Get
            Set
                Me.gatewayLocationIdField = value
                Me.RaisePropertyChanged("GatewayLocationId")
            End Set
        End Property

        ''' <summary>
        ''' A plain string element, independent of GatewayLocationId; both may be sent or omitted
        ''' separately.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Location() As String
            Get
                Return Me.locationField
            End Get
            Set
                Me.locationField = value
                Me.RaisePropertyChanged("Location")
            End Set
        End Property

        ''' <summary>
        ''' The property shares its name with its type, which VB allows. Inside the class, the name
        ''' refers to the property unless qualified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property ContactAndAddress() As ContactAndAddress
            Get
                Return Me.contactAndAddressField
            End Get
            Set
                Me.contactAndAddressField = value
                Me.RaisePropertyChanged("ContactAndAddress")
            End Set
        End Property

        ''' <summary>
        ''' Only direct property assignments raise this. Changes made inside a nested object, such
        ''' as a ContactAndAddress, raise that object's own event, not this one.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' The event is raised unconditionally, even when the new value equals the old one.
        ''' RaiseEvent with no subscribers does nothing, so setters work without handlers.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Groups one Contact and one Address, written in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ContactAndAddress
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Nothing omits the Contact element, leaving only Address, if that is set.
        ''' </summary>
        Private contactField As Contact

        ''' <summary>
        ''' Address is a separate class; its serialized layout comes from its own members.
        ''' </summary>
        Private addressField As Address

        ''' <summary>
        ''' Contact is written first (Order 0), so a reader expecting the schema sequence finds it
        ''' before Address.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Contact() As Contact
            Get
                Return Me.contactField
            End Get
            Set
                Me.contactField = value
                Me.RaisePropertyChanged("Contact")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Address() As Address
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
                Me.RaisePropertyChanged("Address")
            End Set
        End Property

        ''' <summary>
        ''' Subscribers here are notified only when Contact or Address is reassigned, not when their
        ''' inner fields change.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' All members are Strings, so this class has no Specified flags; any member left Nothing is
    ''' simply omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class Contact
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The identifier is carried as text, so leading zeros or letters survive unchanged.
        ''' </summary>
        Private contactIdField As String

        Private personNameField As String

        Private titleField As String

        Private companyNameField As String

        ''' <summary>
        ''' Phone number and extension are separate elements; combining them into one string would
        ''' send both as the number.
        ''' </summary>
        Private phoneNumberField As String

        Private phoneExtensionField As String

        Private tollFreePhoneNumberField As String

        Private pagerNumberField As String

        Private faxNumberField As String

        Private eMailAddressField As String

        ''' <summary>
        ''' Element order 0 through 9 follows the field declaration order above.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ContactId() As String
            Get
                Return Me.contactIdField
            End Get
            Set
                Me.contactIdField = value
                Me.RaisePropertyChanged("ContactId")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PersonName() As String
            Get
                Return Me.personNameField
            End Get
            Set
                Me.personNameField = value
                Me.RaisePropertyChanged("PersonName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
                Me.RaisePropertyChanged("CompanyName")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
                Me.RaisePropertyChanged("PhoneNumber")
            End Set
        End Property

        ''' <summary>
        ''' Written right after PhoneNumber (Order 4 then 5), keeping the pair adjacent in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property PhoneExtension() As String
            Get
                Return Me.phoneExtensionField
            End Get
            Set
                Me.phoneExtensionField = value
                Me.RaisePropertyChanged("PhoneExtension")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property TollFreePhoneNumber() As String
            Get
                Return Me.tollFreePhoneNumberField
            End Get
            Set
                Me.tollFreePhoneNumberField = value
                Me.RaisePropertyChanged("TollFreePhoneNumber")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property PagerNumber() As String
            Get
                Return Me.pagerNumberField
            End Get
            Set
                Me.pagerNumberField = value
                Me.RaisePropertyChanged("PagerNumber")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property FaxNumber() As String
            Get
                Return Me.faxNumberField
            End Get
            Set
                Me.faxNumberField = value
                Me.RaisePropertyChanged("FaxNumber")
            End Set
        End Property

        ''' <summary>
        ''' Stored and sent as given; nothing here checks the address format.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property EMailAddress() As String
            Get
                Return Me.eMailAddressField
            End Get
            Set
                Me.eMailAddressField = value
                Me.RaisePropertyChanged("EMailAddress")
            End Set
        End Property

        ''' <summary>
        ''' Raised on every setter call of this class, with the property name as the argument.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Shared by all ten setters. Keeping it Protected lets a derived class raise the same
        ''' event for properties it adds.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Origin and destination reuse the same FreightServiceCenterDetail type, so each side carries
    ''' its own Specified flags and its own LocalDistance. TotalDistance is a separate element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class FreightCommitDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Nothing omits the origin block entirely, including its nested ContactAndAddress.
        ''' </summary>
        Private originDetailField As FreightServiceCenterDetail

        ''' <summary>
        ''' Independent of OriginDetail. Setting Specified flags on one side does not affect the
        ''' other.
        ''' </summary>
        Private destinationDetailField As FreightServiceCenterDetail

        ''' <summary>
        ''' Not computed from the two local distances; it is whatever value was assigned or read.
        ''' </summary>
        Private totalDistanceField As Distance

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property OriginDetail() As FreightServiceCenterDetail
            Get
                Return Me.originDetailField
            End Get
            Set
                Me.originDetailField = value
                Me.RaisePropertyChanged("OriginDetail")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property DestinationDetail() As FreightServiceCenterDetail
            Get
                Return Me.destinationDetailField
            End Get
            Set
                Me.destinationDetailField = value
                Me.RaisePropertyChanged("DestinationDetail")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property TotalDistance() As Distance
            Get
                Return Me.totalDistanceField
            End Get
            Set
                Me.totalDistanceField = value
                Me.RaisePropertyChanged("TotalDistance")
            End Set
        End Property

        ''' <summary>
        ''' Replacing OriginDetail or DestinationDetail raises this. Edits inside those objects
        ''' raise their own PropertyChanged events instead.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Every element except Description is a value type, so five Specified flags decide which of
    ''' them appear in the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class DelayDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Date defaults to its minimum value when unset. Only DateSpecified tells a real date
        ''' apart from that default.
        ''' </summary>
        Private dateField As Date

        ''' <summary>
        ''' Must be True for Date to be written. On reading, it becomes True only when a Date
        ''' element was present.
        ''' </summary>
        Private dateFieldSpecified As Boolean

        Private dayOfWeekField As DayOfWeekType

        Private dayOfWeekFieldSpecified As Boolean

        Private levelField As DelayLevelType

        Private levelFieldSpecified As Boolean

        Private pointField As DelayPointType

        Private pointFieldSpecified As Boolean

        Private typeField As CommitmentDelayType

        Private typeFieldSpecified As Boolean

        Private descriptionField As String

        ''' <summary>
        ''' DataType "date" writes only the calendar day and drops the time of day. A value at 14:30
        ''' is sent as the date alone and reads back at midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=0)>  _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
                Me.RaisePropertyChanged("Date")
            End Set
        End Property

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

        ''' <summary>
        ''' Uses the service's DayOfWeekType enum rather than System.DayOfWeek, so values must come
        ''' from that enum.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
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
        ''' Paired with LevelSpecified under the same rule as the other enum elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Level() As DelayLevelType
            Get
                Return Me.levelField
            End Get
            Set
                Me.levelField = value
                Me.RaisePropertyChanged("Level")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LevelSpecified() As Boolean
            Get
                Return Me.levelFieldSpecified
            End Get
            Set
                Me.levelFieldSpecified = value
                Me.RaisePropertyChanged("LevelSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Paired with PointSpecified; an unflagged Point is never serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Point() As DelayPointType
            Get
                Return Me.pointField
            End Get
            Set
                Me.pointField = value
                Me.RaisePropertyChanged("Point")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PointSpecified() As Boolean
            Get
                Return Me.pointFieldSpecified
            End Get
            Set
                Me.pointFieldSpecified = value
                Me.RaisePropertyChanged("PointSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Named Type, which hides Object.GetType only by name, not by signature; it maps to the
        ''' Type element, and TypeSpecified decides whether it is sent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Type() As CommitmentDelayType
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

        ''' <summary>
        ''' A string, so it needs no flag; Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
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
        ''' Notifies on assignment of any of the eleven properties here, including the five
        ''' Specified flags.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Same pattern as the other classes: the event is built with the given name and raised
        ''' whether or not the value changed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Six string elements plus one Integer; only the Integer needs a Specified flag to be sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CleansedAddressAndLocationDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private countryCodeField As String

        Private stateOrProvinceCodeField As String

        Private postalCodeField As String

        Private serviceAreaField As String

        Private locationIdField As String

        ''' <summary>
        ''' 0 here may mean "unset"; LocationNumberSpecified is what distinguishes it.
        ''' </summary>
        Private locationNumberField As Integer

        ''' <summary>
        ''' LocationNumber = 42 with this left False produces no element. Set it True whenever the
        ''' number should be sent.
        ''' </summary>
        Private locationNumberFieldSpecified As Boolean

        Private airportIdField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
                Me.RaisePropertyChanged("CountryCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property StateOrProvinceCode() As String
            Get
                Return Me.stateOrProvinceCodeField
            End Get
            Set
                Me.stateOrProvinceCodeField = value
                Me.RaisePropertyChanged("StateOrProvinceCode")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PostalCode() As String
            Get
                Return Me.postalCodeField
            End Get
            Set
                Me.postalCodeField = value
                Me.RaisePropertyChanged("PostalCode")
            End Set
        End Property

        ''' <summary>
        ''' Text element placed between PostalCode and LocationId in the output sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ServiceArea() As String
            Get
                Return Me.serviceAreaField
            End Get
            Set
                Me.serviceAreaField = value
                Me.RaisePropertyChanged("ServiceArea")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set
                Me.locationIdField = value
                Me.RaisePropertyChanged("LocationId")
            End Set
        End Property

        ''' <summary>
        ''' Written only when LocationNumberSpecified is True; otherwise the element is skipped even
        ''' for nonzero values.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property LocationNumber() As Integer
            Get
                Return Me.locationNumberField
            End Get
            Set
                Me.locationNumberField = value
                Me.RaisePropertyChanged("LocationNumber")
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LocationNumberSpecified() As Boolean
            Get
                Return Me.locationNumberFieldSpecified
            End Get
            Set
                Me.locationNumberFieldSpecified = value
                Me.RaisePropertyChanged("LocationNumberSpecified")
            End Set
        End Property

        ''' <summary>
        ''' The last element (Order 6); omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property AirportId() As String
            Get
                Return Me.airportIdField
            End Get
            Set
                Me.airportIdField = value
                Me.RaisePropertyChanged("AirportId")
            End Set
        End Property

        ''' <summary>
        ''' Raised for each of the eight properties of this class, the flag included.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Identical to the helper in the other classes; each class owns its own event, so
        ''' subscribers must attach to each instance separately.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
