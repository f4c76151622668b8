' Holds the shipment special-service details that the rate service exchanges as XML: a freight
' guarantee, a home delivery premium, dry ice, an arms-regulation licence, a controlled export, a
' pending shipment, a return association and a return e-mail. Each class keeps its data in private
' fields behind properties whose setters store the value and then raise PropertyChanged with that
' property's name, so any listener sees every assignment. XmlSerializer reads the attributes to
' map each property to an element in the service namespace, in a fixed Order. Each optional enum
' or date is paired with an XmlIgnore'd Specified flag that decides whether it is written and
' records whether it was read, so callers must set both.
Option Strict On
Option Explicit On


Namespace FedexRateWebReference
    
    ''' <summary>
    ''' Pairs a guarantee type with a date. Both are value types, so neither reaches the XML unless
    ''' its Specified flag is true, and a fresh instance serializes with no child elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class FreightGuaranteeDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' An unassigned enum holds zero, which cannot be told apart from a value chosen on
        ''' purpose, so typeFieldSpecified carries presence instead.
        ''' </summary>
        Private typeField As FreightGuaranteeType
        
        ''' <summary>
        ''' XmlSerializer reads this through TypeSpecified: false leaves the Type element out on
        ''' write, and on read it becomes true only when the element was present.
        ''' </summary>
        Private typeFieldSpecified As Boolean
        
        Private dateField As Date
        
        Private dateFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As FreightGuaranteeType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                ' Notifies after the store, so handlers that read Type see the new value. There is
                ' no equality check, so assigning the same value again still raises the event.
                Me.RaisePropertyChanged("Type")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TypeSpecified() As Boolean
            Get
                Return Me.typeFieldSpecified
            End Get
            Set
                Me.typeFieldSpecified = value
                ' Setting Type does not change this flag. A caller must set both, or the assigned
                ' Type is left out of the request with no error.
                Me.RaisePropertyChanged("TypeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=1)>  _
        Public Property [Date]() As Date
            Get
                ' DataType "date" makes XmlSerializer write and read only the calendar date, so
                ' any time-of-day part of the stored value is dropped in transit.
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
                ' The literal "Date" must match the property name. The declaration uses brackets
                ' only because Date is a Visual Basic keyword, and the brackets are not part of
                ' the name.
                Me.RaisePropertyChanged("Date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DateSpecified() As Boolean
            Get
                Return Me.dateFieldSpecified
            End Get
            Set
                Me.dateFieldSpecified = value
                ' Example: assigning Date but leaving this false sends no Date element. Setting
                ' this true without ever assigning Date sends Date.MinValue.
                Me.RaisePropertyChanged("DateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' With no handler attached, RaiseEvent does nothing, and the setters only store their
        ''' values.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Passes Me as the sender and the name exactly as given. The setters pass string
            ' literals, so renaming a property means updating its literal, or listeners receive a
            ' name that no longer exists.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class HomeDeliveryPremiumDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Three optional parts, written in Order 0 to 2. The enum and the date each need a
        ''' Specified flag, while the phone number string is controlled only by whether it is
        ''' Nothing.
        ''' </summary>
        Private homeDeliveryPremiumTypeField As HomeDeliveryPremiumType
        
        ''' <summary>
        ''' Defaults to false, so a HomeDeliveryPremiumType assigned without this flag never appears
        ''' in the XML.
        ''' </summary>
        Private homeDeliveryPremiumTypeFieldSpecified As Boolean
        
        Private dateField As Date
        
        Private dateFieldSpecified As Boolean
        
        ''' <summary>
        ''' A string needs no flag, because XmlSerializer omits an element whose string is Nothing.
        ''' </summary>
        Private phoneNumberField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property HomeDeliveryPremiumType() As HomeDeliveryPremiumType
            Get
                Return Me.homeDeliveryPremiumTypeField
            End Get
            Set
                Me.homeDeliveryPremiumTypeField = value
                ' Listeners match on this literal, which duplicates the property name and must
                ' change with it.
                Me.RaisePropertyChanged("HomeDeliveryPremiumType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property HomeDeliveryPremiumTypeSpecified() As Boolean
            Get
                Return Me.homeDeliveryPremiumTypeFieldSpecified
            End Get
            Set
                Me.homeDeliveryPremiumTypeFieldSpecified = value
                Me.RaisePropertyChanged("HomeDeliveryPremiumTypeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=1)>  _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                ' Only the date part is serialized, as in the other date properties here. A value
                ' carrying a time sends just its day.
                Me.dateField = value
                Me.RaisePropertyChanged("Date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DateSpecified() As Boolean
            Get
                Return Me.dateFieldSpecified
            End Get
            Set
                Me.dateFieldSpecified = value
                ' Must be set true alongside Date. Deserialization sets it from the incoming XML,
                ' so reading this shows whether the service actually sent a date.
                Me.RaisePropertyChanged("DateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PhoneNumber() As String
            Get
                ' Order 2 places PhoneNumber after the type and date elements. XmlSerializer
                ' writes elements in Order sequence, whatever order the properties were set in.
                Return Me.phoneNumberField
            End Get
            Set
                Me.phoneNumberField = value
                Me.RaisePropertyChanged("PhoneNumber")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ShipmentDryIceDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Typed as String because the schema type nonNegativeInteger is carried as text. The
        ''' setter stores what it receives, such as "3", without parsing or range checks.
        ''' </summary>
        Private packageCountField As String
        
        Private totalWeightField As Weight
        
        ''' <summary>
        ''' Serialized as a wrapper element named ProcessingOptions, with one "Options" child per
        ''' array item. For example, two values produce one ProcessingOptions element holding two
        ''' Options elements.
        ''' </summary>
        Private processingOptionsField() As ShipmentDryIceProcessingOptionType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=0)>  _
        Public Property PackageCount() As String
            Get
                Return Me.packageCountField
            End Get
            Set
                Me.packageCountField = value
                Me.RaisePropertyChanged("PackageCount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property TotalWeight() As Weight
            Get
                ' No Specified flag accompanies TotalWeight, so the only thing that decides
                ' whether it is written is the value assigned here.
                Return Me.totalWeightField
            End Get
            Set
                Me.totalWeightField = value
                Me.RaisePropertyChanged("TotalWeight")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Options", IsNullable:=false)>  _
        Public Property ProcessingOptions() As ShipmentDryIceProcessingOptionType()
            Get
                ' When the array is Nothing, the ProcessingOptions wrapper is omitted entirely. An
                ' empty array writes the wrapper with no Options inside.
                Return Me.processingOptionsField
            End Get
            Set
                Me.processingOptionsField = value
                ' Stores the array reference itself, so changing an item inside the array raises
                ' no event. Only assigning a whole array notifies.
                Me.RaisePropertyChanged("ProcessingOptions")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class InternationalTrafficInArmsRegulationsDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' A single optional string. When it is Nothing, this class writes no child element at all.
        ''' </summary>
        Private licenseOrExemptionNumberField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property LicenseOrExemptionNumber() As String
            Get
                Return Me.licenseOrExemptionNumberField
            End Get
            Set
                Me.licenseOrExemptionNumberField = value
                ' Like every setter here, this stores first and then notifies, even when the value
                ' is unchanged.
                Me.RaisePropertyChanged("LicenseOrExemptionNumber")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class InternationalControlledExportDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Five elements in Order 0 to 4. Only Type and the expiration date are value types with
        ''' Specified flags. The three strings are omitted when Nothing.
        ''' </summary>
        Private typeField As InternationalControlledExportType
        
        Private typeFieldSpecified As Boolean
        
        Private foreignTradeZoneCodeField As String
        
        Private entryNumberField As String
        
        Private licenseOrPermitNumberField As String
        
        Private licenseOrPermitExpirationDateField As Date
        
        ''' <summary>
        ''' Must be true for LicenseOrPermitExpirationDate to be sent. Assigning the date alone
        ''' leaves this false.
        ''' </summary>
        Private licenseOrPermitExpirationDateFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As InternationalControlledExportType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                Me.RaisePropertyChanged("Type")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ForeignTradeZoneCode() As String
            Get
                Return Me.foreignTradeZoneCodeField
            End Get
            Set
                Me.foreignTradeZoneCodeField = value
                Me.RaisePropertyChanged("ForeignTradeZoneCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EntryNumber() As String
            Get
                ' EntryNumber sits between ForeignTradeZoneCode and LicenseOrPermitNumber in the
                ' XML because of its Order of 2, not because of its position in the class.
                Return Me.entryNumberField
            End Get
            Set
                Me.entryNumberField = value
                Me.RaisePropertyChanged("EntryNumber")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property LicenseOrPermitNumber() As String
            Get
                Return Me.licenseOrPermitNumberField
            End Get
            Set
                Me.licenseOrPermitNumberField = value
                Me.RaisePropertyChanged("LicenseOrPermitNumber")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=4)>  _
        Public Property LicenseOrPermitExpirationDate() As Date
            Get
                ' Date-only on the wire. Before reading this value after deserialization, check
                ' LicenseOrPermitExpirationDateSpecified, because an absent element leaves
                ' Date.MinValue here.
                Return Me.licenseOrPermitExpirationDateField
            End Get
            Set
                Me.licenseOrPermitExpirationDateField = value
                Me.RaisePropertyChanged("LicenseOrPermitExpirationDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LicenseOrPermitExpirationDateSpecified() As Boolean
            Get
                Return Me.licenseOrPermitExpirationDateFieldSpecified
            End Get
            Set
                Me.licenseOrPermitExpirationDateFieldSpecified = value
                Me.RaisePropertyChanged("LicenseOrPermitExpirationDateSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class PendingShipmentDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Combines an optional type and expiration date, each with a Specified flag, with two
        ''' wrapped enum arrays. The two arrays use different item element names, "Options" and
        ''' "Types".
        ''' </summary>
        Private typeField As PendingShipmentType
        
        Private typeFieldSpecified As Boolean
        
        Private expirationDateField As Date
        
        Private expirationDateFieldSpecified As Boolean
        
        Private processingOptionsField() As PendingShipmentProcessingOptionType
        
        ''' <summary>
        ''' Written as a RecommendedDocumentSpecification wrapper with one "Types" child per entry.
        ''' Nothing omits the wrapper.
        ''' </summary>
        Private recommendedDocumentSpecificationField() As RecommendedDocumentType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As PendingShipmentType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                Me.RaisePropertyChanged("Type")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=1)>  _
        Public Property ExpirationDate() As Date
            Get
                ' Only the calendar date is exchanged, so a time component set by the caller does
                ' not survive a round trip.
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
                Me.RaisePropertyChanged("ExpirationDate")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Options", IsNullable:=false)>  _
        Public Property ProcessingOptions() As PendingShipmentProcessingOptionType()
            Get
                ' Uses the same wrapper layout as the dry ice options: a ProcessingOptions element
                ' around repeated "Options" items.
                Return Me.processingOptionsField
            End Get
            Set
                Me.processingOptionsField = value
                Me.RaisePropertyChanged("ProcessingOptions")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=3),  _
         System.Xml.Serialization.XmlArrayItemAttribute("Types", IsNullable:=false)>  _
        Public Property RecommendedDocumentSpecification() As RecommendedDocumentType()
            Get
                Return Me.recommendedDocumentSpecificationField
            End Get
            Set
                Me.recommendedDocumentSpecificationField = value
                ' Replacing the array notifies. Editing its items in place does not, because only
                ' the reference is stored.
                Me.RaisePropertyChanged("RecommendedDocumentSpecification")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ReturnAssociationDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Links a return to a tracking number string and an optional ship date. The date needs
        ''' ShipDateSpecified to be true before it is written.
        ''' </summary>
        Private trackingNumberField As String
        
        Private shipDateField As Date
        
        Private shipDateFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TrackingNumber() As String
            Get
                Return Me.trackingNumberField
            End Get
            Set
                Me.trackingNumberField = value
                Me.RaisePropertyChanged("TrackingNumber")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=1)>  _
        Public Property ShipDate() As Date
            Get
                ' The date-only element means two values on the same day but at different times
                ' serialize identically.
                Return Me.shipDateField
            End Get
            Set
                Me.shipDateField = value
                Me.RaisePropertyChanged("ShipDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ShipDateSpecified() As Boolean
            Get
                Return Me.shipDateFieldSpecified
            End Get
            Set
                Me.shipDateFieldSpecified = value
                ' False by default, so a ShipDate set without this flag is dropped from the
                ' request.
                Me.RaisePropertyChanged("ShipDateSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class ReturnEMailDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds a phone number string and a flat list of allowed special services, written in
        ''' Order 0 then 1.
        ''' </summary>
        Private merchantPhoneNumberField As String
        
        ''' <summary>
        ''' Unlike the wrapped arrays above, XmlElement on an array writes each item as its own
        ''' repeated AllowedSpecialServices element, with no wrapper. Nothing or an empty array
        ''' writes none.
        ''' </summary>
        Private allowedSpecialServicesField() As ReturnEMailAllowedSpecialServiceType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property MerchantPhoneNumber() As String
            Get
                Return Me.merchantPhoneNumberField
            End Get
            Set
                Me.merchantPhoneNumberField = value
                Me.RaisePropertyChanged("MerchantPhoneNumber")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("AllowedSpecialServices", Order:=1)>  _
        Public Property AllowedSpecialServices() As ReturnEMailAllowedSpecialServiceType()
            Get
                ' For example, an array of two values produces two consecutive
                ' AllowedSpecialServices elements directly under this type's element.
                Return Me.allowedSpecialServicesField
            End Get
            Set
                Me.allowedSpecialServicesField = value
                Me.RaisePropertyChanged("AllowedSpecialServices")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same pattern as the other classes: the sender is this instance, and the name is the
            ' literal passed in by the setter.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
