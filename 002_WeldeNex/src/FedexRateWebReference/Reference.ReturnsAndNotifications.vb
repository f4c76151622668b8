' Defines the XML-serializable data classes for the return, event-notification and
' hold-at-location parts of FedEx rate messages. XmlSerializer reads and writes each class in the
' element order fixed by its Order arguments. Nesting sets the path data takes:
' ShipmentEventNotificationDetail holds an array of ShipmentEventNotificationSpecification, each
' holding a NotificationDetail (with its EMailDetail) and a
' ShipmentNotificationFormatSpecification, while ReturnShipmentDetail holds an Rma. Every setter
' stores its value and then raises PropertyChanged with the property's name. Members paired with
' an XmlIgnore'd Specified flag are written only when the caller sets that flag as well as the
' value.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace FedexRateWebReference
    
    ''' <summary>
    ''' Serializable lets runtime formatters copy the private fields, DebuggerStepThrough makes the
    ''' debugger step over these accessors, DesignerCategory("code") opens the class in the code
    ''' editor rather than a designer, and XmlType places the element in the rate schema namespace;
    ''' every class below carries the same set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class Rma
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for Reason; when it is Nothing, XmlSerializer omits the Reason element, so
        ''' no Specified flag is needed for this string.
        ''' </summary>
        Private reasonField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Reason() As String
            Get
                Return Me.reasonField
            End Get
            Set
                Me.reasonField = value
                ' Raised on every assignment, even when the new value equals the old one, so a
                ' listener cannot treat the event as proof that the value really changed.
                Me.RaisePropertyChanged("Reason")
            End Set
        End Property
        
        ''' <summary>
        ''' Satisfies INotifyPropertyChanged so data-binding code can subscribe; handlers run
        ''' synchronously on whatever thread ran the setter, before the setter returns.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters also work on objects
            ' nobody listens to; the name string passed in must match the property exactly or
            ' bound controls will not refresh.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ReturnShipmentDetail
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Written to XML only while returnTypeFieldSpecified is True; assigning ReturnType leaves
        ''' that flag unchanged.
        ''' </summary>
        Private returnTypeField As ReturnType
        
        Private returnTypeFieldSpecified As Boolean
        
        Private rmaField As Rma
        
        Private returnEMailDetailField As ReturnEMailDetail
        
        Private returnAssociationField As ReturnAssociationDetail
        
        ''' <summary>
        ''' Order values 0 to 3 fix the sequence ReturnType, Rma, ReturnEMailDetail,
        ''' ReturnAssociation; once any member of a class uses Order, XmlSerializer requires it on
        ''' every serialized member, so a new property needs the next number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ReturnType() As ReturnType
            Get
                Return Me.returnTypeField
            End Get
            Set
                Me.returnTypeField = value
                Me.RaisePropertyChanged("ReturnType")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer recognises the MemberSpecified naming: when False the ReturnType element
        ''' is skipped on output, and on input it becomes True only if the element was present. For
        ''' example, ReturnType assigned but this flag left False produces no ReturnType element at
        ''' all. XmlIgnore keeps the flag itself out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ReturnTypeSpecified() As Boolean
            Get
                Return Me.returnTypeFieldSpecified
            End Get
            Set
                Me.returnTypeFieldSpecified = value
                Me.RaisePropertyChanged("ReturnTypeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a nested Rma element containing Reason; Nothing omits the whole element,
        ''' which is distinct from an Rma whose Reason is Nothing (an empty Rma element).
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Rma() As Rma
            Get
                Return Me.rmaField
            End Get
            Set
                Me.rmaField = value
                Me.RaisePropertyChanged("Rma")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ReturnEMailDetail() As ReturnEMailDetail
            Get
                Return Me.returnEMailDetailField
            End Get
            Set
                Me.returnEMailDetailField = value
                Me.RaisePropertyChanged("ReturnEMailDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ReturnAssociation() As ReturnAssociationDetail
            Get
                Return Me.returnAssociationField
            End Get
            Set
                Me.returnAssociationField = value
                Me.RaisePropertyChanged("ReturnAssociation")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a subclass can raise the same event for properties it adds; each class here
        ''' declares its own copy rather than sharing a base class.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ShipmentNotificationFormatSpecification
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the format choice; it reaches the XML only while typeFieldSpecified is True,
        ''' whatever value it has.
        ''' </summary>
        Private typeField As NotificationFormatType
        
        Private typeFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As NotificationFormatType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                Me.RaisePropertyChanged("Type")
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set True by callers that want Type sent; after deserialization it is True only
        ''' if a Type element was present, which is how absence is told apart from the default
        ''' value.
        ''' </summary>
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class EMailDetail
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stored exactly as given; neither the setter nor the serializer checks the address format
        ''' or rejects an empty string.
        ''' </summary>
        Private emailAddressField As String
        
        Private nameField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property EmailAddress() As String
            Get
                Return Me.emailAddressField
            End Get
            Set
                Me.emailAddressField = value
                Me.RaisePropertyChanged("EmailAddress")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 1 places Name after EmailAddress inside the EMailDetail element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("Name")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class NotificationDetail
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Like the other flagged members, written only while notificationTypeFieldSpecified is
        ''' True.
        ''' </summary>
        Private notificationTypeField As NotificationType
        
        Private notificationTypeFieldSpecified As Boolean
        
        Private emailDetailField As EMailDetail
        
        Private localizationField As Localization
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NotificationType() As NotificationType
            Get
                Return Me.notificationTypeField
            End Get
            Set
                Me.notificationTypeField = value
                Me.RaisePropertyChanged("NotificationType")
            End Set
        End Property
        
        ''' <summary>
        ''' Setting NotificationType alone is not enough to send it; this flag must also be True,
        ''' and it is set automatically when a parsed message contains the element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NotificationTypeSpecified() As Boolean
            Get
                Return Me.notificationTypeFieldSpecified
            End Get
            Set
                Me.notificationTypeFieldSpecified = value
                Me.RaisePropertyChanged("NotificationTypeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Nested element at position 1, between NotificationType and Localization; Nothing omits
        ''' it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property EmailDetail() As EMailDetail
            Get
                Return Me.emailDetailField
            End Get
            Set
                Me.emailDetailField = value
                Me.RaisePropertyChanged("EmailDetail")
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
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ShipmentEventNotificationSpecification
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Role is sent only when roleFieldSpecified is True, so a specification can carry Events
        ''' without a Role.
        ''' </summary>
        Private roleField As ShipmentNotificationRoleType
        
        Private roleFieldSpecified As Boolean
        
        ''' <summary>
        ''' The setter stores the array reference without copying it, so later edits to the caller's
        ''' array show up here without raising PropertyChanged.
        ''' </summary>
        Private eventsField() As NotificationEventType
        
        Private notificationDetailField As NotificationDetail
        
        Private formatSpecificationField As ShipmentNotificationFormatSpecification
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Role() As ShipmentNotificationRoleType
            Get
                Return Me.roleField
            End Get
            Set
                Me.roleField = value
                Me.RaisePropertyChanged("Role")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RoleSpecified() As Boolean
            Get
                Return Me.roleFieldSpecified
            End Get
            Set
                Me.roleFieldSpecified = value
                Me.RaisePropertyChanged("RoleSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Naming the element on an array property writes each item as its own sibling Events
        ''' element with no wrapper element; Nothing or an empty array writes none. For example, two
        ''' events give two consecutive Events elements between Role and NotificationDetail, and
        ''' reading them back yields a two-item array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Events", Order:=1)>  _
        Public Property Events() As NotificationEventType()
            Get
                Return Me.eventsField
            End Get
            Set
                Me.eventsField = value
                Me.RaisePropertyChanged("Events")
            End Set
        End Property
        
        ''' <summary>
        ''' Carries the recipient details (EMailDetail and Localization) for this one specification;
        ''' each entry in the parent's EventNotifications array has its own.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property NotificationDetail() As NotificationDetail
            Get
                Return Me.notificationDetailField
            End Get
            Set
                Me.notificationDetailField = value
                Me.RaisePropertyChanged("NotificationDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element (Order 3); Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property FormatSpecification() As ShipmentNotificationFormatSpecification
            Get
                Return Me.formatSpecificationField
            End Get
            Set
                Me.formatSpecificationField = value
                Me.RaisePropertyChanged("FormatSpecification")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ShipmentEventNotificationDetail
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Sent only while aggregationTypeFieldSpecified is True; the value on its own is ignored
        ''' by the serializer.
        ''' </summary>
        Private aggregationTypeField As ShipmentNotificationAggregationType
        
        Private aggregationTypeFieldSpecified As Boolean
        
        Private personalMessageField As String
        
        Private eventNotificationsField() As ShipmentEventNotificationSpecification
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property AggregationType() As ShipmentNotificationAggregationType
            Get
                Return Me.aggregationTypeField
            End Get
            Set
                Me.aggregationTypeField = value
                Me.RaisePropertyChanged("AggregationType")
            End Set
        End Property
        
        ''' <summary>
        ''' Pairs with AggregationType under the MemberSpecified convention; XmlIgnore keeps it from
        ''' becoming an element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AggregationTypeSpecified() As Boolean
            Get
                Return Me.aggregationTypeFieldSpecified
            End Get
            Set
                Me.aggregationTypeFieldSpecified = value
                Me.RaisePropertyChanged("AggregationTypeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' A plain string shared by the whole notification detail, written before the
        ''' EventNotifications elements because of its Order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PersonalMessage() As String
            Get
                Return Me.personalMessageField
            End Get
            Set
                Me.personalMessageField = value
                Me.RaisePropertyChanged("PersonalMessage")
            End Set
        End Property
        
        ''' <summary>
        ''' Each array item becomes a separate EventNotifications element, unwrapped. An array of
        ''' three specifications writes three consecutive elements in array order after
        ''' PersonalMessage; Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("EventNotifications", Order:=2)>  _
        Public Property EventNotifications() As ShipmentEventNotificationSpecification()
            Get
                Return Me.eventNotificationsField
            End Get
            Set
                Me.eventNotificationsField = value
                Me.RaisePropertyChanged("EventNotifications")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class HoldAtLocationDetail
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept as text, so no numeric parsing or length check is applied to the phone number.
        ''' </summary>
        Private phoneNumberField As String
        
        ''' <summary>
        ''' Nested element at position 1; Nothing omits it.
        ''' </summary>
        Private locationContactAndAddressField As ContactAndAddress
        
        ''' <summary>
        ''' Written only while locationTypeFieldSpecified is True.
        ''' </summary>
        Private locationTypeField As FedExLocationType
        
        Private locationTypeFieldSpecified As Boolean
        
        Private locationIdField As String
        
        ''' <summary>
        ''' Defaults to 0. A message read without a LocationNumber element leaves 0 here with
        ''' locationNumberFieldSpecified False, and that flag is the only way to tell absence from a
        ''' real 0.
        ''' </summary>
        Private locationNumberField As Integer
        
        Private locationNumberFieldSpecified As Boolean
        
        ''' <summary>
        ''' Order 0 to 4 fixes the sequence PhoneNumber, LocationContactAndAddress, LocationType,
        ''' LocationId, LocationNumber; the two Specified flags take no Order because they are
        ''' XmlIgnore'd.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
                Me.RaisePropertyChanged("PhoneNumber")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property LocationContactAndAddress() As ContactAndAddress
            Get
                Return Me.locationContactAndAddressField
            End Get
            Set
                Me.locationContactAndAddressField = value
                Me.RaisePropertyChanged("LocationContactAndAddress")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property LocationType() As FedExLocationType
            Get
                Return Me.locationTypeField
            End Get
            Set
                Me.locationTypeField = value
                Me.RaisePropertyChanged("LocationType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LocationTypeSpecified() As Boolean
            Get
                Return Me.locationTypeFieldSpecified
            End Get
            Set
                Me.locationTypeFieldSpecified = value
                Me.RaisePropertyChanged("LocationTypeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' A string, so Nothing omits it without a flag, unlike LocationNumber, which needs its own
        ''' flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property LocationId() As String
            Get
                Return Me.locationIdField
            End Get
            Set
                Me.locationIdField = value
                Me.RaisePropertyChanged("LocationId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property LocationNumber() As Integer
            Get
                Return Me.locationNumberField
            End Get
            Set
                Me.locationNumberField = value
                Me.RaisePropertyChanged("LocationNumber")
            End Set
        End Property
        
        ''' <summary>
        ''' Must be True for LocationNumber to be written. For example, LocationNumber = 5 with this
        ''' flag False sends no LocationNumber element, while LocationNumber = 0 with the flag True
        ''' sends an element holding 0.
        ''' </summary>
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
