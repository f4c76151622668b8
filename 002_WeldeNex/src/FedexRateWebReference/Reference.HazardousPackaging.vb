' Data-transfer classes that the XML serializer writes as, and reads from, elements of the rate
' service's v24 schema: explosive net amounts, hazardous packaging counts, the dangerous-goods
' signatory, radioactivity readings, package dimensions, customer references and freight line item
' ids. Each class keeps one private backing field per element, and its property setter stores the
' value and then calls that class's own RaisePropertyChanged, so subscribers hear of every
' assignment. Optional value-type elements are paired with an XmlIgnore Boolean ...Specified
' property. The serializer reads that flag to decide whether to write the element and sets it when
' it reads one. RadioactivityDetail holds a Dimensions instance, so that element nests inside it,
' and the Order values fix the sequence of child elements.
Option Strict On
Option Explicit On


Namespace FedexRateWebReference
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class NetExplosiveDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the classification enum, which is a value type and can't be Nothing, so its
        ''' default value 0 would look like a real choice without typeFieldSpecified beside it.
        ''' </summary>
        Private typeField As NetExplosiveClassificationType
        
        ''' <summary>
        ''' The serializer reads this through TypeSpecified: while it is False the Type element is
        ''' left out of the output entirely, whatever typeField holds.
        ''' </summary>
        Private typeFieldSpecified As Boolean
        
        ''' <summary>
        ''' A Decimal, so an amount that was never set reads as 0; amountFieldSpecified is what
        ''' tells a real 0 apart from an absent element.
        ''' </summary>
        Private amountField As Decimal
        
        Private amountFieldSpecified As Boolean
        
        ''' <summary>
        ''' A reference type, so it needs no Specified flag: Nothing leaves the element out on
        ''' writing, and a missing element leaves it Nothing after reading.
        ''' </summary>
        Private unitsField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As NetExplosiveClassificationType
            Get
                Return Me.typeField
            End Get
            Set
                ' Assigning Type does not set TypeSpecified; a caller who sets Type but leaves
                ' TypeSpecified False gets no Type element in the request.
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
                ' The serializer sets this to True when it reads a Type element, so after
                ' deserialization it reports whether the response carried one.
                Me.typeFieldSpecified = value
                Me.RaisePropertyChanged("TypeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                ' Example: Amount = 2.5D with AmountSpecified = True writes an Amount element
                ' holding 2.5 after Type and before Units, by Order 0, 1 and 2; with
                ' AmountSpecified left False, nothing is written for Amount.
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Units() As String
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
                Me.RaisePropertyChanged("Units")
            End Set
        End Property
        
        ''' <summary>
        ''' VB creates a hidden PropertyChangedEvent delegate field for this event, and
        ''' RaisePropertyChanged reads that field directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by every setter in this class; the name passed must match the property's name
        ''' exactly, because listeners match on that string and the compiler does not check it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate to a local before testing it, so a handler removed on another
            ' thread between the test and the call cannot leave Nothing to be invoked.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the field is Nothing and the call is skipped, so setters behave
            ' the same with or without listeners.
            If (Not (propertyChanged) Is Nothing) Then
                ' Raised on every assignment, including one that stores the same value again,
                ' since no comparison with the old value is made.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class HazardousCommodityPackagingDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Held as text even though the element is typed nonNegativeInteger; the code does no
        ''' numeric conversion, so a value such as "3" is written exactly as stored.
        ''' </summary>
        Private countField As String
        
        Private unitsField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=0)>  _
        Public Property Count() As String
            Get
                Return Me.countField
            End Get
            Set
                ' Nothing here checks that the text is a non-negative whole number; any string
                ' assigned is stored and announced.
                Me.countField = value
                Me.RaisePropertyChanged("Count")
            End Set
        End Property
        
        '''<remarks/>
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each class declares its own copy of this helper and event, so a handler subscribed to
        ''' one instance hears only that instance's setters.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class DangerousGoodsSignatory
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' All three elements are strings with no Specified flags, so each one appears in the
        ''' output exactly when its field is not Nothing.
        ''' </summary>
        Private contactNameField As String
        
        Private titleField As String
        
        Private placeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ContactName() As String
            Get
                Return Me.contactNameField
            End Get
            Set
                ' ContactName, Title and Place are always written in that order (Order 0, 1, 2),
                ' whatever order the setters were called in.
                Me.contactNameField = value
                Me.RaisePropertyChanged("ContactName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
                Me.RaisePropertyChanged("Title")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Place() As String
            Get
                Return Me.placeField
            End Get
            Set
                Me.placeField = value
                Me.RaisePropertyChanged("Place")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run synchronously on the thread that called the setter, before the setter
            ' returns, so a slow handler slows every assignment.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class RadioactivityDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each of the three Decimal readings has its own Specified flag, so any subset can be
        ''' sent, for instance TransportIndex and CriticalitySafetyIndex with SurfaceReading left
        ''' out.
        ''' </summary>
        Private transportIndexField As Decimal
        
        Private transportIndexFieldSpecified As Boolean
        
        Private surfaceReadingField As Decimal
        
        Private surfaceReadingFieldSpecified As Boolean
        
        Private criticalitySafetyIndexField As Decimal
        
        Private criticalitySafetyIndexFieldSpecified As Boolean
        
        ''' <summary>
        ''' Written as a nested child element after the three readings (Order 3); leaving it Nothing
        ''' omits the whole dimensions block.
        ''' </summary>
        Private dimensionsField As Dimensions
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TransportIndex() As Decimal
            Get
                Return Me.transportIndexField
            End Get
            Set
                ' Example: TransportIndex = 0.5D with TransportIndexSpecified = True writes a
                ' TransportIndex element holding 0.5; if only the flag is set, the default 0 held
                ' in the field is written.
                Me.transportIndexField = value
                Me.RaisePropertyChanged("TransportIndex")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TransportIndexSpecified() As Boolean
            Get
                Return Me.transportIndexFieldSpecified
            End Get
            Set
                Me.transportIndexFieldSpecified = value
                Me.RaisePropertyChanged("TransportIndexSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property SurfaceReading() As Decimal
            Get
                Return Me.surfaceReadingField
            End Get
            Set
                ' No range check is made, so a negative reading is stored and sent as given.
                Me.surfaceReadingField = value
                Me.RaisePropertyChanged("SurfaceReading")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SurfaceReadingSpecified() As Boolean
            Get
                Return Me.surfaceReadingFieldSpecified
            End Get
            Set
                ' Like the other flags, this is only toggled here and never derived from
                ' SurfaceReading, so the two can disagree until the caller sets both.
                Me.surfaceReadingFieldSpecified = value
                Me.RaisePropertyChanged("SurfaceReadingSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CriticalitySafetyIndex() As Decimal
            Get
                Return Me.criticalitySafetyIndexField
            End Get
            Set
                Me.criticalitySafetyIndexField = value
                Me.RaisePropertyChanged("CriticalitySafetyIndex")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CriticalitySafetyIndexSpecified() As Boolean
            Get
                Return Me.criticalitySafetyIndexFieldSpecified
            End Get
            Set
                Me.criticalitySafetyIndexFieldSpecified = value
                Me.RaisePropertyChanged("CriticalitySafetyIndexSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Dimensions() As Dimensions
            Get
                Return Me.dimensionsField
            End Get
            Set
                ' Only replacing the Dimensions reference raises Dimensions here; changing Length
                ' or Width on the held object raises PropertyChanged on that Dimensions instance,
                ' not on this one.
                Me.dimensionsField = value
                Me.RaisePropertyChanged("Dimensions")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' The sender passed is Me, so one handler shared by several instances can tell
                ' which one changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class Dimensions
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Length, Width and Height are strings mapped to nonNegativeInteger, so a value such as
        ''' "10" is stored and written as text with no parsing in this class.
        ''' </summary>
        Private lengthField As String
        
        Private widthField As String
        
        Private heightField As String
        
        ''' <summary>
        ''' An enum, so it needs unitsFieldSpecified; without that flag set, serialized dimensions
        ''' carry no unit element even when Units holds a value.
        ''' </summary>
        Private unitsField As LinearUnits
        
        Private unitsFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=0)>  _
        Public Property Length() As String
            Get
                Return Me.lengthField
            End Get
            Set
                Me.lengthField = value
                Me.RaisePropertyChanged("Length")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property Width() As String
            Get
                Return Me.widthField
            End Get
            Set
                Me.widthField = value
                Me.RaisePropertyChanged("Width")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=2)>  _
        Public Property Height() As String
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
                Me.RaisePropertyChanged("Height")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Units() As LinearUnits
            Get
                Return Me.unitsField
            End Get
            Set
                ' Setting Units does not touch UnitsSpecified, so both must be set for the unit to
                ' be sent.
                Me.unitsField = value
                Me.RaisePropertyChanged("Units")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UnitsSpecified() As Boolean
            Get
                Return Me.unitsFieldSpecified
            End Get
            Set
                ' Also set to True by the serializer when a Units element is read, so it reports
                ' whether the received dimensions named a unit.
                Me.unitsFieldSpecified = value
                Me.RaisePropertyChanged("UnitsSpecified")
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class CustomerReference
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Enum-typed, so paired with customerReferenceTypeFieldSpecified, while the string Value
        ''' beside it is omitted only when Nothing.
        ''' </summary>
        Private customerReferenceTypeField As CustomerReferenceType
        
        Private customerReferenceTypeFieldSpecified As Boolean
        
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CustomerReferenceType() As CustomerReferenceType
            Get
                Return Me.customerReferenceTypeField
            End Get
            Set
                ' Example: setting CustomerReferenceType without CustomerReferenceTypeSpecified =
                ' True sends only the Value element, leaving the reference without its type.
                Me.customerReferenceTypeField = value
                Me.RaisePropertyChanged("CustomerReferenceType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CustomerReferenceTypeSpecified() As Boolean
            Get
                Return Me.customerReferenceTypeFieldSpecified
            End Get
            Set
                Me.customerReferenceTypeFieldSpecified = value
                Me.RaisePropertyChanged("CustomerReferenceTypeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' In this setter value is the implicit parameter, not the Value property, because
                ' VB ignores case and gives them the same name; Me.valueField keeps the backing
                ' field distinct.
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class AssociatedFreightLineItemDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The only element of this class; an instance whose Id is Nothing is still written as the
        ''' wrapper element with no children when its container references it.
        ''' </summary>
        Private idField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                ' Id is free text; no format or length is checked before it is stored and
                ' announced.
                Me.idField = value
                Me.RaisePropertyChanged("Id")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The same local-copy pattern as the other classes, so adding a property here only
            ' needs a setter that calls this helper with the property's exact name.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
