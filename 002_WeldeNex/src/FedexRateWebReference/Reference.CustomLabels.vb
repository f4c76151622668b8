' Defines the XML data objects for custom label layout entries (text, graphic, box, text box and
' barcode) and for a declaration document with its customer image list, all in the rate web
' service namespace. XmlSerializer maps each public property to a child element in the sequence
' set by its Order value. Value-type members have a companion Specified flag that decides whether
' their element is written. Every layout entry places itself through CustomLabelPosition objects.
' Every setter reports the change through the class's own RaisePropertyChanged, so bound UI or
' other listeners see each assignment.
Namespace FedexRateWebReference
    
    ''' <summary>
    ''' Describes one piece of text placed on a custom label: its anchor point, a format string with
    ''' the values that fill it, and font and rotation choices. The XmlType namespace puts this
    ''' type's elements in the rate namespace, so XML in another namespace will not bind to it.
    ''' DebuggerStepThrough makes the debugger pass over these accessors when stepping.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CustomLabelTextEntry
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Held by reference: assigning a CustomLabelPosition shares that object, so later edits to
        ''' its X or Y show up here without any PropertyChanged from this entry.
        ''' </summary>
        Private positionField As CustomLabelPosition
        
        ''' <summary>
        ''' Left as Nothing, no Format element is written at all.
        ''' </summary>
        Private formatField As String
        
        Private dataFieldsField() As String
        
        Private thermalFontIdField As String
        
        Private fontNameField As String
        
        ''' <summary>
        ''' Kept as text even though the schema type is numeric; see FontSize.
        ''' </summary>
        Private fontSizeField As String
        
        ''' <summary>
        ''' An enum has no Nothing state, so rotationFieldSpecified alone decides whether a Rotation
        ''' element is sent.
        ''' </summary>
        Private rotationField As RotationType
        
        Private rotationFieldSpecified As Boolean
        
        ''' <summary>
        ''' Order values fix the element sequence on write and the sequence expected on read. Once
        ''' one member carries Order, XmlSerializer requires it on every serialized member of the
        ''' class, so a new property here must also get one, e.g. the next number, 7.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Position() As CustomLabelPosition
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
                ' Raised on every assignment, even when the new value equals the old one.
                Me.RaisePropertyChanged("Position")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Format() As String
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
                Me.RaisePropertyChanged("Format")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement rather than XmlArray writes the array flat: each item becomes its own
        ''' DataFields element with no wrapper. For example, {"a","b"} gives two sibling DataFields
        ''' elements, and an empty array or Nothing gives none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DataFields", Order:=2)>  _
        Public Property DataFields() As String()
            Get
                Return Me.dataFieldsField
            End Get
            Set
                ' Stores the caller's array itself; changing its items afterwards changes what is
                ' sent and raises no event.
                Me.dataFieldsField = value
                Me.RaisePropertyChanged("DataFields")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ThermalFontId() As String
            Get
                Return Me.thermalFontIdField
            End Get
            Set
                Me.thermalFontIdField = value
                Me.RaisePropertyChanged("ThermalFontId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property FontName() As String
            Get
                Return Me.fontNameField
            End Get
            Set
                Me.fontNameField = value
                Me.RaisePropertyChanged("FontName")
            End Set
        End Property
        
        ''' <summary>
        ''' XML Schema positiveInteger admits 1 and up. The property is a String and checks nothing,
        ''' so "10" passes through as written and "0" falls outside the schema type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger", Order:=5)>  _
        Public Property FontSize() As String
            Get
                Return Me.fontSizeField
            End Get
            Set
                Me.fontSizeField = value
                Me.RaisePropertyChanged("FontSize")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Rotation() As RotationType
            Get
                Return Me.rotationField
            End Get
            Set
                ' Setting Rotation leaves RotationSpecified alone: assigning a rotation while the
                ' flag stays False writes no Rotation element.
                Me.rotationField = value
                Me.RaisePropertyChanged("Rotation")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. XmlSerializer pairs it with Rotation by the
        ''' Specified suffix: it writes Rotation only when the flag is True and sets the flag True
        ''' when it reads a Rotation element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RotationSpecified() As Boolean
            Get
                Return Me.rotationFieldSpecified
            End Get
            Set
                Me.rotationFieldSpecified = value
                Me.RaisePropertyChanged("RotationSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Implementing INotifyPropertyChanged lets binding code that looks for that interface
        ''' receive the property name after each set.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by every setter of this class. PropertyChangedEvent is the hidden delegate field
        ''' VB creates for the event. Copying it to a local before the Nothing test means a handler
        ''' removed on another thread between test and call cannot leave a null delegate to invoke.
        ''' With no handlers attached the call does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the setter's thread, so an exception from a
                ' handler propagates out of the property assignment after the field has already
                ' been changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' A point on the label used by every layout entry defined here, either as the anchor of text,
    ''' a graphic or a barcode, or as a box corner.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CustomLabelPosition
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' X is kept as text under the nonNegativeInteger schema type (0 and up), while Y is a
        ''' plain Integer, so the two behave differently when left unset.
        ''' </summary>
        Private xField As String
        
        Private yField As Integer
        
        Private yFieldSpecified As Boolean
        
        ''' <summary>
        ''' As a String, X is omitted only when Nothing; "0" is a legal value and is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=0)>  _
        Public Property X() As String
            Get
                Return Me.xField
            End Get
            Set
                Me.xField = value
                Me.RaisePropertyChanged("X")
            End Set
        End Property
        
        ''' <summary>
        ''' Y has no Nothing state, so YSpecified gates it. Setting Y = 40 while YSpecified stays
        ''' False writes a position with an X element only. As an Integer it also accepts negative
        ''' values without complaint.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Y() As Integer
            Get
                Return Me.yField
            End Get
            Set
                Me.yField = value
                Me.RaisePropertyChanged("Y")
            End Set
        End Property
        
        ''' <summary>
        ''' Set True together with Y whenever a Y coordinate must be sent; deserializing a Y element
        ''' sets it True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property YSpecified() As Boolean
            Get
                Return Me.yFieldSpecified
            End Get
            Set
                Me.yFieldSpecified = value
                Me.RaisePropertyChanged("YSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same guarded raise as in CustomLabelTextEntry. A change here is reported only to this
        ''' position's listeners, not to any entry that holds the position.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Places an image on the label, naming it either by PrinterGraphicId or by
    ''' FileGraphicFullName. Both are plain strings, each written only when not Nothing, and nothing
    ''' here stops a caller from setting both or neither.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CustomLabelGraphicEntry
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private positionField As CustomLabelPosition
        
        Private printerGraphicIdField As String
        
        Private fileGraphicFullNameField As String
        
        ''' <summary>
        ''' Position comes first on the wire, then the two image references in the order given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Position() As CustomLabelPosition
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
                Me.RaisePropertyChanged("Position")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property PrinterGraphicId() As String
            Get
                Return Me.printerGraphicIdField
            End Get
            Set
                Me.printerGraphicIdField = value
                Me.RaisePropertyChanged("PrinterGraphicId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property FileGraphicFullName() As String
            Get
                Return Me.fileGraphicFullNameField
            End Get
            Set
                Me.fileGraphicFullNameField = value
                Me.RaisePropertyChanged("FileGraphicFullName")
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
    ''' A rectangle given by two CustomLabelPosition corners. The class does not compare them, so
    ''' nothing checks that the top-left point really lies above and left of the bottom-right one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CustomLabelBoxEntry
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The corners are separate references; passing the same CustomLabelPosition object to both
        ''' makes them move together.
        ''' </summary>
        Private topLeftCornerField As CustomLabelPosition
        
        Private bottomRightCornerField As CustomLabelPosition
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TopLeftCorner() As CustomLabelPosition
            Get
                Return Me.topLeftCornerField
            End Get
            Set
                Me.topLeftCornerField = value
                Me.RaisePropertyChanged("TopLeftCorner")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BottomRightCorner() As CustomLabelPosition
            Get
                Return Me.bottomRightCornerField
            End Get
            Set
                Me.bottomRightCornerField = value
                Me.RaisePropertyChanged("BottomRightCorner")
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
    ''' Combines the box corners with the full set of text settings, giving nine serialized members
    ''' ordered 0 to 8: the two corners, then Position, then the text fields. It inherits only
    ''' Object, so it shares no members with CustomLabelBoxEntry or CustomLabelTextEntry, and code
    ''' filling several of these must set each member separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CustomLabelTextBoxEntry
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private topLeftCornerField As CustomLabelPosition
        
        Private bottomRightCornerField As CustomLabelPosition
        
        Private positionField As CustomLabelPosition
        
        Private formatField As String
        
        Private dataFieldsField() As String
        
        Private thermalFontIdField As String
        
        Private fontNameField As String
        
        Private fontSizeField As String
        
        Private rotationField As RotationType
        
        Private rotationFieldSpecified As Boolean
        
        ''' <summary>
        ''' The corner elements come before Position in the XML; changing these Order numbers
        ''' changes the element sequence the other side reads.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TopLeftCorner() As CustomLabelPosition
            Get
                Return Me.topLeftCornerField
            End Get
            Set
                Me.topLeftCornerField = value
                Me.RaisePropertyChanged("TopLeftCorner")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BottomRightCorner() As CustomLabelPosition
            Get
                Return Me.bottomRightCornerField
            End Get
            Set
                Me.bottomRightCornerField = value
                Me.RaisePropertyChanged("BottomRightCorner")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Position() As CustomLabelPosition
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
                Me.RaisePropertyChanged("Position")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Format() As String
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
                Me.RaisePropertyChanged("Format")
            End Set
        End Property
        
        ''' <summary>
        ''' Written flat like the text entry's DataFields: one sibling element per array item, none
        ''' for an empty array or Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DataFields", Order:=4)>  _
        Public Property DataFields() As String()
            Get
                Return Me.dataFieldsField
            End Get
            Set
                Me.dataFieldsField = value
                Me.RaisePropertyChanged("DataFields")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ThermalFontId() As String
            Get
                Return Me.thermalFontIdField
            End Get
            Set
                Me.thermalFontIdField = value
                Me.RaisePropertyChanged("ThermalFontId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property FontName() As String
            Get
                Return Me.fontNameField
            End Get
            Set
                Me.fontNameField = value
                Me.RaisePropertyChanged("FontName")
            End Set
        End Property
        
        ''' <summary>
        ''' positiveInteger again: the schema admits 1 and up, and this String setter checks
        ''' nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger", Order:=7)>  _
        Public Property FontSize() As String
            Get
                Return Me.fontSizeField
            End Get
            Set
                Me.fontSizeField = value
                Me.RaisePropertyChanged("FontSize")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Rotation() As RotationType
            Get
                Return Me.rotationField
            End Get
            Set
                ' As in the text entry, assigning Rotation does not set RotationSpecified; both
                ' must be set for a rotation to be sent.
                Me.rotationField = value
                Me.RaisePropertyChanged("Rotation")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RotationSpecified() As Boolean
            Get
                Return Me.rotationFieldSpecified
            End Get
            Set
                Me.rotationFieldSpecified = value
                Me.RaisePropertyChanged("RotationSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same local-copy guard as the other classes, so an unsubscribe racing with a set cannot
        ''' cause a null call.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Places a barcode built from DataFields laid out by Format. BarHeight, ThinBarWidth and
    ''' BarcodeSymbology are value types, so each has its own Specified flag and each is sent
    ''' independently of the others.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CustomLabelBarcodeEntry
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private positionField As CustomLabelPosition
        
        Private formatField As String
        
        Private dataFieldsField() As String
        
        ''' <summary>
        ''' Integer starts at 0, so two entries differ on the wire: one with the flag False omits
        ''' BarHeight, while one set to 0 with the flag True writes a BarHeight element of 0.
        ''' </summary>
        Private barHeightField As Integer
        
        Private barHeightFieldSpecified As Boolean
        
        Private thinBarWidthField As Integer
        
        Private thinBarWidthFieldSpecified As Boolean
        
        Private barcodeSymbologyField As BarcodeSymbologyType
        
        Private barcodeSymbologyFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Position() As CustomLabelPosition
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
                Me.RaisePropertyChanged("Position")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Format() As String
            Get
                Return Me.formatField
            End Get
            Set
                Me.formatField = value
                Me.RaisePropertyChanged("Format")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("DataFields", Order:=2)>  _
        Public Property DataFields() As String()
            Get
                Return Me.dataFieldsField
            End Get
            Set
                Me.dataFieldsField = value
                Me.RaisePropertyChanged("DataFields")
            End Set
        End Property
        
        ''' <summary>
        ''' Example: BarHeight = 50 with BarHeightSpecified True and ThinBarWidthSpecified False
        ''' writes BarHeight but no ThinBarWidth, whatever ThinBarWidth holds.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property BarHeight() As Integer
            Get
                Return Me.barHeightField
            End Get
            Set
                Me.barHeightField = value
                Me.RaisePropertyChanged("BarHeight")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BarHeightSpecified() As Boolean
            Get
                Return Me.barHeightFieldSpecified
            End Get
            Set
                Me.barHeightFieldSpecified = value
                Me.RaisePropertyChanged("BarHeightSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ThinBarWidth() As Integer
            Get
                Return Me.thinBarWidthField
            End Get
            Set
                Me.thinBarWidthField = value
                Me.RaisePropertyChanged("ThinBarWidth")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ThinBarWidthSpecified() As Boolean
            Get
                Return Me.thinBarWidthFieldSpecified
            End Get
            Set
                Me.thinBarWidthFieldSpecified = value
                Me.RaisePropertyChanged("ThinBarWidthSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Written after the size elements because of its Order value 5; its flag works like the
        ''' other two.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property BarcodeSymbology() As BarcodeSymbologyType
            Get
                Return Me.barcodeSymbologyField
            End Get
            Set
                Me.barcodeSymbologyField = value
                Me.RaisePropertyChanged("BarcodeSymbology")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BarcodeSymbologySpecified() As Boolean
            Get
                Return Me.barcodeSymbologyFieldSpecified
            End Get
            Set
                Me.barcodeSymbologyFieldSpecified = value
                Me.RaisePropertyChanged("BarcodeSymbologySpecified")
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
    ''' Settings for a shipper's declaration document: the output format and a list of customer
    ''' images to place on it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class DangerousGoodsShippersDeclarationDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Format is an object reference, so it needs no Specified flag; left as Nothing, no Format
        ''' element is written.
        ''' </summary>
        Private formatField As ShippingDocumentFormat
        
        Private customerImageUsagesField() As CustomerImageUsage
        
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
        
        ''' <summary>
        ''' Flattened like DataFields: each CustomerImageUsage becomes a sibling CustomerImageUsages
        ''' element, and each item follows its own Specified rules.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CustomerImageUsages", Order:=1)>  _
        Public Property CustomerImageUsages() As CustomerImageUsage()
            Get
                Return Me.customerImageUsagesField
            End Get
            Set
                Me.customerImageUsagesField = value
                Me.RaisePropertyChanged("CustomerImageUsages")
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
    ''' Pairs an image usage type with an image id. Both members carry Specified flags, so an item
    ''' can be written with only one of them, or as an empty element when both flags are False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CustomerImageUsage
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private typeField As CustomerImageUsageType
        
        Private typeFieldSpecified As Boolean
        
        Private idField As ImageId
        
        Private idFieldSpecified As Boolean
        
        ''' <summary>
        ''' With TypeSpecified False this element is skipped even though Type still holds its
        ''' default enum value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As CustomerImageUsageType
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
        ''' Written after Type because of Order 1, and only when IdSpecified is True; a read that
        ''' finds an Id element sets that flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Id() As ImageId
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("Id")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IdSpecified() As Boolean
            Get
                Return Me.idFieldSpecified
            End Get
            Set
                Me.idFieldSpecified = value
                Me.RaisePropertyChanged("IdSpecified")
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
End Namespace
