' Data classes that XmlSerializer maps to and from elements of the rate service schema, for the
' special services in a rate request, an authorizing account, variation options and the
' delivery-on-invoice-acceptance details. Each class keeps its values in private backing fields
' and exposes them through properties. Attributes on those properties fix the XML element names
' and their order. Every setter stores the value and then raises PropertyChanged, so bound
' controls or listeners see each update. ShipmentSpecialServicesRequested nests a
' DeliveryOnInvoiceAcceptanceDetail among its other detail objects; nothing here validates values,
' so whatever is set is written out as it stands.
Option Strict On
Option Explicit On


Namespace FedexRateWebReference
    
    ''' <summary>
    ''' The XmlType namespace puts every element of this class in the rate service's namespace,
    ''' which the service needs in order to recognize it. DebuggerStepThrough makes the debugger
    ''' step over these accessors. Serializable allows runtime serialization in addition to
    ''' XmlSerializer.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ShipmentSpecialServicesRequested
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the requested service types. Each entry is written as its own SpecialServiceTypes
        ''' element. A Nothing or empty array writes no such element.
        ''' </summary>
        Private specialServiceTypesField() As ShipmentSpecialServiceType
        
        ''' <summary>
        ''' This field and the detail fields below stay Nothing until assigned. XmlSerializer leaves
        ''' a Nothing member out of the output, so only the details that were set are sent.
        ''' </summary>
        Private codDetailField As CodDetail
        
        Private deliveryOnInvoiceAcceptanceDetailField As DeliveryOnInvoiceAcceptanceDetail
        
        Private holdAtLocationDetailField As HoldAtLocationDetail
        
        Private eventNotificationDetailField As ShipmentEventNotificationDetail
        
        Private returnShipmentDetailField As ReturnShipmentDetail
        
        Private pendingShipmentDetailField As PendingShipmentDetail
        
        Private internationalControlledExportDetailField As InternationalControlledExportDetail
        
        Private internationalTrafficInArmsRegulationsDetailField As InternationalTrafficInArmsRegulationsDetail
        
        Private shipmentDryIceDetailField As ShipmentDryIceDetail
        
        Private homeDeliveryPremiumDetailField As HomeDeliveryPremiumDetail
        
        Private flatbedTrailerDetailField() As FlatbedTrailerOption
        
        Private freightGuaranteeDetailField As FreightGuaranteeDetail
        
        Private etdDetailField As EtdDetail
        
        Private customDeliveryWindowDetailField As CustomDeliveryWindowDetail
        
        ''' <summary>
        ''' XmlElement on an array flattens it with no wrapper element. For example, an array of two
        ''' types becomes two sibling SpecialServiceTypes elements at position 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SpecialServiceTypes", Order:=0)>  _
        Public Property SpecialServiceTypes() As ShipmentSpecialServiceType()
            Get
                Return Me.specialServiceTypesField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads the
                ' property sees the new value. The event fires even when the value is unchanged,
                ' because the setter does no equality check.
                Me.specialServiceTypesField = value
                Me.RaisePropertyChanged("SpecialServiceTypes")
            End Set
        End Property
        
        ''' <summary>
        ''' The Order values 0 to 14 fix the element sequence in the XML, which must match the
        ''' schema's sequence. XmlSerializer rejects the type if some members of a class have Order
        ''' and others do not, so any property added here needs an Order too.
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
        
        ''' <summary>
        ''' This detail is the DeliveryOnInvoiceAcceptanceDetail class defined later in this
        ''' namespace, and it is written third, at Order 2.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property DeliveryOnInvoiceAcceptanceDetail() As DeliveryOnInvoiceAcceptanceDetail
            Get
                Return Me.deliveryOnInvoiceAcceptanceDetailField
            End Get
            Set
                Me.deliveryOnInvoiceAcceptanceDetailField = value
                Me.RaisePropertyChanged("DeliveryOnInvoiceAcceptanceDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property HoldAtLocationDetail() As HoldAtLocationDetail
            Get
                Return Me.holdAtLocationDetailField
            End Get
            Set
                Me.holdAtLocationDetailField = value
                Me.RaisePropertyChanged("HoldAtLocationDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property EventNotificationDetail() As ShipmentEventNotificationDetail
            Get
                Return Me.eventNotificationDetailField
            End Get
            Set
                Me.eventNotificationDetailField = value
                Me.RaisePropertyChanged("EventNotificationDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ReturnShipmentDetail() As ReturnShipmentDetail
            Get
                Return Me.returnShipmentDetailField
            End Get
            Set
                Me.returnShipmentDetailField = value
                Me.RaisePropertyChanged("ReturnShipmentDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property PendingShipmentDetail() As PendingShipmentDetail
            Get
                Return Me.pendingShipmentDetailField
            End Get
            Set
                Me.pendingShipmentDetailField = value
                Me.RaisePropertyChanged("PendingShipmentDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property InternationalControlledExportDetail() As InternationalControlledExportDetail
            Get
                Return Me.internationalControlledExportDetailField
            End Get
            Set
                Me.internationalControlledExportDetailField = value
                Me.RaisePropertyChanged("InternationalControlledExportDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property InternationalTrafficInArmsRegulationsDetail() As InternationalTrafficInArmsRegulationsDetail
            Get
                Return Me.internationalTrafficInArmsRegulationsDetailField
            End Get
            Set
                Me.internationalTrafficInArmsRegulationsDetailField = value
                Me.RaisePropertyChanged("InternationalTrafficInArmsRegulationsDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property ShipmentDryIceDetail() As ShipmentDryIceDetail
            Get
                Return Me.shipmentDryIceDetailField
            End Get
            Set
                Me.shipmentDryIceDetailField = value
                Me.RaisePropertyChanged("ShipmentDryIceDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property HomeDeliveryPremiumDetail() As HomeDeliveryPremiumDetail
            Get
                Return Me.homeDeliveryPremiumDetailField
            End Get
            Set
                Me.homeDeliveryPremiumDetailField = value
                Me.RaisePropertyChanged("HomeDeliveryPremiumDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike SpecialServiceTypes, this array is wrapped. XmlArray writes one
        ''' FlatbedTrailerDetail element, and XmlArrayItem names each entry Options inside it. For
        ''' example, two options give one FlatbedTrailerDetail element containing two Options
        ''' children.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=11), _
         System.Xml.Serialization.XmlArrayItemAttribute("Options", IsNullable:=false)>  _
        Public Property FlatbedTrailerDetail() As FlatbedTrailerOption()
            Get
                Return Me.flatbedTrailerDetailField
            End Get
            Set
                Me.flatbedTrailerDetailField = value
                Me.RaisePropertyChanged("FlatbedTrailerDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property FreightGuaranteeDetail() As FreightGuaranteeDetail
            Get
                Return Me.freightGuaranteeDetailField
            End Get
            Set
                Me.freightGuaranteeDetailField = value
                Me.RaisePropertyChanged("FreightGuaranteeDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property EtdDetail() As EtdDetail
            Get
                Return Me.etdDetailField
            End Get
            Set
                Me.etdDetailField = value
                Me.RaisePropertyChanged("EtdDetail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property CustomDeliveryWindowDetail() As CustomDeliveryWindowDetail
            Get
                Return Me.customDeliveryWindowDetailField
            End Get
            Set
                Me.customDeliveryWindowDetailField = value
                Me.RaisePropertyChanged("CustomDeliveryWindowDetail")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event and raiser with no shared base class, so any change to
        ''' how notification works has to be repeated in every class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every property setter calls this with its own property name as a literal string, so
        ''' renaming a property also means updating that string.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the hidden backing field that the language creates for the
            ' event. Copying it to a local first means that a handler removed on another thread
            ' between the check and the call cannot cause a null reference.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously inside the setter. An exception thrown by a handler
                ' propagates out of the property assignment after the field has already changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries just one account number string, written as an AccountNumber element. The class does
    ''' not check its format or whether it is empty.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ShipmentAuthorizationDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing here means the AccountNumber element is omitted from the output entirely, rather
        ''' than written empty.
        ''' </summary>
        Private accountNumberField As String
        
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
        ''' Same event contract as the other classes, so a binding can listen to this object alone.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs an Id string with a list of Values strings. The Id is written first at Order 0 and the
    ''' values follow at Order 1.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ShipmentVariationOptionDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private idField As String
        
        ''' <summary>
        ''' Each string in this array becomes its own Values element with no wrapper. For example,
        ''' Id "X" with values "A" and "B" writes one Id element followed by two Values elements.
        ''' </summary>
        Private valuesField() As String
        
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
        ''' The element name is given explicitly, so renaming the property in code leaves the XML
        ''' name unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Values", Order:=1)>  _
        Public Property Values() As String()
            Get
                Return Me.valuesField
            End Get
            Set
                ' Only the array reference is stored. Changing elements inside an array that was
                ' already assigned raises no PropertyChanged, because the setter does not run.
                Me.valuesField = value
                Me.RaisePropertyChanged("Values")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Groups a recipient Party with a TrackingId. ShipmentSpecialServicesRequested holds an
    ''' instance of this class in its DeliveryOnInvoiceAcceptanceDetail property.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeliveryOnInvoiceAcceptanceDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The Party type is defined elsewhere. Whatever it serializes to appears nested inside the
        ''' Recipient element.
        ''' </summary>
        Private recipientField As Party
        
        Private trackingIdField As TrackingId
        
        ''' <summary>
        ''' Recipient is written before TrackingId because of Order 0 and Order 1. Either one may be
        ''' Nothing, and a Nothing value is simply omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Recipient() As Party
            Get
                Return Me.recipientField
            End Get
            Set
                Me.recipientField = value
                Me.RaisePropertyChanged("Recipient")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TrackingId() As TrackingId
            Get
                Return Me.trackingIdField
            End Get
            Set
                ' Replacing the TrackingId object raises the event, but changes made inside the
                ' existing TrackingId object do not raise an event on this class.
                Me.trackingIdField = value
                Me.RaisePropertyChanged("TrackingId")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same snapshot-then-invoke pattern as the other classes, with the sender set to this
        ''' detail object rather than to any parent that contains it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
