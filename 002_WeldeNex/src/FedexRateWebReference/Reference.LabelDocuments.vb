Namespace FedexRateWebReference

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class ShippingDocumentEMailRecipient
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Enum backing field; until assigned it holds the enum's default (zero) value, and that
        ''' value is only written when recipientTypeFieldSpecified is True.
        ''' </summary>
        Private recipientTypeField As EMailNotificationRecipientType

        ''' <summary>
        ''' Presence flag for recipientTypeField; starts False, so a new recipient omits
        ''' RecipientType from the XML until the flag is set.
        ''' </summary>
        Private recipientTypeFieldSpecified As Boolean

        ''' <summary>
        ''' Reference-type field with no Specified companion; Nothing means the Address element is
        ''' left out, and an empty string still produces an element.
        ''' </summary>
        Private addressField As String

        ''' <summary>
        ''' Order 0 puts RecipientType before Address. XmlSerializer requires Order on every
        ''' serialized member once any member uses it, so a new property here also needs an Order
        ''' value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property RecipientType() As EMailNotificationRecipientType
            Get
                Return Me.recipientTypeField
            End Get
            Set
                Me.recipientTypeField = value
                Me.RaisePropertyChanged("RecipientType")
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer treats a public Boolean named &lt;Property&gt;Specified as the switch for
        ''' &lt;Property&gt;. When serializing, False suppresses the element; when deserializing,
        ''' the flag is set to True if the element was present. XmlIgnore keeps the flag itself out
        ''' of the XML.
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

        ''' <summary>
        ''' Written second, after the optional RecipientType element; a Nothing value produces no
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
                Me.RaisePropertyChanged("Address")
            End Set
        End Property

        ''' <summary>
        ''' Raised by every setter through RaisePropertyChanged, with the property name as the
        ''' argument.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached. The setters raise the event without
        ''' comparing old and new values, so assigning the same value still notifies. The name
        ''' strings are literals and must be changed by hand if a property is renamed.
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
    Partial Public Class ShippingDocumentPrintDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Only field of the print detail; Nothing leaves the type as an empty element body.
        ''' </summary>
        Private printerIdField As String

        ''' <summary>
        ''' A string property needs no Specified flag: Nothing is the "absent" state.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property PrinterId() As String
            Get
                Return Me.printerIdField
            End Get
            Set
                Me.printerIdField = value
                Me.RaisePropertyChanged("PrinterId")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Same notification helper as the other classes; no handlers means no effect.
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
    Partial Public Class LinearMeasure
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Decimal backing field defaults to 0D. Because 0 is a real measurement, presence is
        ''' carried separately by valueFieldSpecified rather than by a sentinel value.
        ''' </summary>
        Private valueField As Decimal

        ''' <summary>
        ''' Must be set together with valueField. For example, Value = 12.5 with ValueSpecified left
        ''' False serializes no Value element at all.
        ''' </summary>
        Private valueFieldSpecified As Boolean

        ''' <summary>
        ''' Enum field for the measurement's units; like valueField it needs its own presence flag.
        ''' </summary>
        Private unitsField As LinearUnits

        Private unitsFieldSpecified As Boolean

        ''' <summary>
        ''' Order 0: Value precedes Units in the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property

        ''' <summary>
        ''' Setting Value does not set this flag; a caller who assigns Value must also set
        ''' ValueSpecified = True, and each assignment raises its own PropertyChanged.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValueSpecified() As Boolean
            Get
                Return Me.valueFieldSpecified
            End Get
            Set
                Me.valueFieldSpecified = value
                Me.RaisePropertyChanged("ValueSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Order 1: written after Value when UnitsSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Units() As LinearUnits
            Get
                Return Me.unitsField
            End Get
            Set
                Me.unitsField = value
                Me.RaisePropertyChanged("Units")
            End Set
        End Property

        ''' <summary>
        ''' Controls only the Units element; Value and Units can be present independently, so a
        ''' measure may be written with a number and no units.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UnitsSpecified() As Boolean
            Get
                Return Me.unitsFieldSpecified
            End Get
            Set
                Me.unitsFieldSpecified = value
                Me.RaisePropertyChanged("UnitsSpecified")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Notification for LinearMeasure setters; the event arguments carry the property name
            ' only, not the old or new value.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class FreightAddressLabelDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private formatField As ShippingDocumentFormat

        ''' <summary>
        ''' Held as text even though the XML schema type is nonNegativeInteger; the property itself
        ''' does not check that the string is numeric or non-negative.
        ''' </summary>
        Private copiesField As String

        ''' <summary>
        ''' Enum field for the label's starting position, paired with
        ''' startingPositionFieldSpecified.
        ''' </summary>
        Private startingPositionField As PageQuadrantType

        Private startingPositionFieldSpecified As Boolean

        ''' <summary>
        ''' Nested object; Nothing omits the whole DocTabContent subtree.
        ''' </summary>
        Private docTabContentField As DocTabContent

        ''' <summary>
        ''' Enum field for where custom content is placed; only written when
        ''' customContentPositionFieldSpecified is True.
        ''' </summary>
        Private customContentPositionField As RelativeVerticalPositionType

        Private customContentPositionFieldSpecified As Boolean

        ''' <summary>
        ''' Nested custom-label layout; Nothing omits it.
        ''' </summary>
        Private customContentField As CustomLabelDetail

        ''' <summary>
        ''' Order 0 in the six-element sequence Format, Copies, StartingPosition, DocTabContent,
        ''' CustomContentPosition, CustomContent.
        ''' </summary>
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
        ''' DataType tells XmlSerializer the schema type is nonNegativeInteger, while values travel
        ''' as strings such as "2". Nothing omits the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property Copies() As String
            Get
                Return Me.copiesField
            End Get
            Set
                Me.copiesField = value
                Me.RaisePropertyChanged("Copies")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property StartingPosition() As PageQuadrantType
            Get
                Return Me.startingPositionField
            End Get
            Set
                Me.startingPositionField = value
                Me.RaisePropertyChanged("StartingPosition")
            End Set
        End Property

        ''' <summary>
        ''' False by default, so StartingPosition is skipped even after it is assigned, unless this
        ''' is also set to True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StartingPositionSpecified() As Boolean
            Get
                Return Me.startingPositionFieldSpecified
            End Get
            Set
                Me.startingPositionFieldSpecified = value
                Me.RaisePropertyChanged("StartingPositionSpecified")
            End Set
        End Property

        ''' <summary>
        ''' The property shares its name with its type; within this class the name DocTabContent
        ''' refers to the property unless it is qualified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DocTabContent() As DocTabContent
            Get
                Return Me.docTabContentField
            End Get
            Set
                Me.docTabContentField = value
                Me.RaisePropertyChanged("DocTabContent")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property CustomContentPosition() As RelativeVerticalPositionType
            Get
                Return Me.customContentPositionField
            End Get
            Set
                Me.customContentPositionField = value
                Me.RaisePropertyChanged("CustomContentPosition")
            End Set
        End Property

        ''' <summary>
        ''' Governs only CustomContentPosition. CustomContent, being a reference, is present
        ''' whenever it is not Nothing, regardless of this flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CustomContentPositionSpecified() As Boolean
            Get
                Return Me.customContentPositionFieldSpecified
            End Get
            Set
                Me.customContentPositionFieldSpecified = value
                Me.RaisePropertyChanged("CustomContentPositionSpecified")
            End Set
        End Property

        ''' <summary>
        ''' Last element in the sequence; holds the coordinate units and entry arrays defined in
        ''' CustomLabelDetail.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property CustomContent() As CustomLabelDetail
            Get
                Return Me.customContentField
            End Get
            Set
                Me.customContentField = value
                Me.RaisePropertyChanged("CustomContent")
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
    Partial Public Class DocTabContent
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Enum field selecting the content type, with its own presence flag.
        ''' </summary>
        Private docTabContentTypeField As DocTabContentType

        Private docTabContentTypeFieldSpecified As Boolean

        ''' <summary>
        ''' Array of zone specifications; Nothing means no Zone001 wrapper element is written.
        ''' </summary>
        Private zone001Field() As DocTabZoneSpecification

        Private barcodedField As DocTabContentBarcoded

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DocTabContentType() As DocTabContentType
            Get
                Return Me.docTabContentTypeField
            End Get
            Set
                Me.docTabContentTypeField = value
                Me.RaisePropertyChanged("DocTabContentType")
            End Set
        End Property

        ''' <summary>
        ''' Must be True for DocTabContentType to appear. Deserialization sets it when the element
        ''' is read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DocTabContentTypeSpecified() As Boolean
            Get
                Return Me.docTabContentTypeFieldSpecified
            End Get
            Set
                Me.docTabContentTypeFieldSpecified = value
                Me.RaisePropertyChanged("DocTabContentTypeSpecified")
            End Set
        End Property

        ''' <summary>
        ''' XmlArray produces a wrapper element named Zone001 with one DocTabZoneSpecifications
        ''' child per item. For example, two items give
        ''' &lt;Zone001&gt;&lt;DocTabZoneSpecifications/&gt;&lt;DocTabZoneSpecifications/&gt;&lt;/Zone001&gt;.
        ''' IsNullable false means Nothing items are not written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1),  _
         System.Xml.Serialization.XmlArrayItemAttribute("DocTabZoneSpecifications", IsNullable:=false)>  _
        Public Property Zone001() As DocTabZoneSpecification()
            Get
                Return Me.zone001Field
            End Get
            Set
                Me.zone001Field = value
                Me.RaisePropertyChanged("Zone001")
            End Set
        End Property

        ''' <summary>
        ''' A single barcoded specification, written after the zone array; Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Barcoded() As DocTabContentBarcoded
            Get
                Return Me.barcodedField
            End Get
            Set
                Me.barcodedField = value
                Me.RaisePropertyChanged("Barcoded")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Raised by DocTabContent's setters; replacing an item inside the Zone001 array does
            ' not go through the setter, so it raises no event.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class DocTabZoneSpecification
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Held as a string although the schema type is positiveInteger; the property does not
        ''' enforce a value of at least 1.
        ''' </summary>
        Private zoneNumberField As String

        Private headerField As String

        ''' <summary>
        ''' String field whose property is named DataField, hence the doubled "Field" in the backing
        ''' name.
        ''' </summary>
        Private dataFieldField As String

        Private literalValueField As String

        ''' <summary>
        ''' Enum field; only serialized when justificationFieldSpecified is True.
        ''' </summary>
        Private justificationField As DocTabZoneJustificationType

        Private justificationFieldSpecified As Boolean

        ''' <summary>
        ''' Order 0 puts ZoneNumber first, followed by Header, DataField, LiteralValue and
        ''' Justification.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger", Order:=0)>  _
        Public Property ZoneNumber() As String
            Get
                Return Me.zoneNumberField
            End Get
            Set
                Me.zoneNumberField = value
                Me.RaisePropertyChanged("ZoneNumber")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Header() As String
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
                Me.RaisePropertyChanged("Header")
            End Set
        End Property

        ''' <summary>
        ''' The four string elements have no Specified flags; each one is omitted only when it is
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property DataField() As String
            Get
                Return Me.dataFieldField
            End Get
            Set
                Me.dataFieldField = value
                Me.RaisePropertyChanged("DataField")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property LiteralValue() As String
            Get
                Return Me.literalValueField
            End Get
            Set
                Me.literalValueField = value
                Me.RaisePropertyChanged("LiteralValue")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Justification() As DocTabZoneJustificationType
            Get
                Return Me.justificationField
            End Get
            Set
                Me.justificationField = value
                Me.RaisePropertyChanged("Justification")
            End Set
        End Property

        ''' <summary>
        ''' Presence switch for Justification. This is the only value-type member of the zone
        ''' specification, so it is the only one needing a flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property JustificationSpecified() As Boolean
            Get
                Return Me.justificationFieldSpecified
            End Get
            Set
                Me.justificationFieldSpecified = value
                Me.RaisePropertyChanged("JustificationSpecified")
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
    Partial Public Class DocTabContentBarcoded
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Enum field selecting the barcode symbology, paired with symbologyFieldSpecified.
        ''' </summary>
        Private symbologyField As BarcodeSymbologyType

        Private symbologyFieldSpecified As Boolean

        ''' <summary>
        ''' Reuses the zone specification type as a single object rather than an array.
        ''' </summary>
        Private specificationField As DocTabZoneSpecification

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Symbology() As BarcodeSymbologyType
            Get
                Return Me.symbologyField
            End Get
            Set
                Me.symbologyField = value
                Me.RaisePropertyChanged("Symbology")
            End Set
        End Property

        ''' <summary>
        ''' Left False, the Symbology element is omitted while Specification may still be written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SymbologySpecified() As Boolean
            Get
                Return Me.symbologyFieldSpecified
            End Get
            Set
                Me.symbologyFieldSpecified = value
                Me.RaisePropertyChanged("SymbologySpecified")
            End Set
        End Property

        ''' <summary>
        ''' Order 1: written after Symbology; Nothing omits it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Specification() As DocTabZoneSpecification
            Get
                Return Me.specificationField
            End Get
            Set
                Me.specificationField = value
                Me.RaisePropertyChanged("Specification")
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
    Partial Public Class CustomLabelDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Enum field giving the units for the entries' coordinates; written only when
        ''' coordinateUnitsFieldSpecified is True.
        ''' </summary>
        Private coordinateUnitsField As CustomLabelCoordinateUnits

        Private coordinateUnitsFieldSpecified As Boolean

        ''' <summary>
        ''' The five entry arrays have no wrapper element. Each item becomes a repeated sibling
        ''' element, and Nothing writes no elements.
        ''' </summary>
        Private textEntriesField() As CustomLabelTextEntry

        Private graphicEntriesField() As CustomLabelGraphicEntry

        Private boxEntriesField() As CustomLabelBoxEntry

        Private textBoxEntriesField() As CustomLabelTextBoxEntry

        Private barcodeEntriesField() As CustomLabelBarcodeEntry

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CoordinateUnits() As CustomLabelCoordinateUnits
            Get
                Return Me.coordinateUnitsField
            End Get
            Set
                Me.coordinateUnitsField = value
                Me.RaisePropertyChanged("CoordinateUnits")
            End Set
        End Property

        ''' <summary>
        ''' Only CoordinateUnits needs a presence flag; the arrays signal absence by being Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CoordinateUnitsSpecified() As Boolean
            Get
                Return Me.coordinateUnitsFieldSpecified
            End Get
            Set
                Me.coordinateUnitsFieldSpecified = value
                Me.RaisePropertyChanged("CoordinateUnitsSpecified")
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on an array, unlike XmlArray on Zone001, writes items unwrapped. For example,
        ''' two text entries become two consecutive &lt;TextEntries&gt; elements directly after
        ''' CoordinateUnits.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TextEntries", Order:=1)>  _
        Public Property TextEntries() As CustomLabelTextEntry()
            Get
                Return Me.textEntriesField
            End Get
            Set
                Me.textEntriesField = value
                Me.RaisePropertyChanged("TextEntries")
            End Set
        End Property

        ''' <summary>
        ''' Graphic entries follow all TextEntries elements, because Order fixes groups by property
        ''' rather than interleaving items.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("GraphicEntries", Order:=2)>  _
        Public Property GraphicEntries() As CustomLabelGraphicEntry()
            Get
                Return Me.graphicEntriesField
            End Get
            Set
                Me.graphicEntriesField = value
                Me.RaisePropertyChanged("GraphicEntries")
            End Set
        End Property

        ''' <summary>
        ''' Box entries are written as repeated BoxEntries elements after the graphic entries.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BoxEntries", Order:=3)>  _
        Public Property BoxEntries() As CustomLabelBoxEntry()
            Get
                Return Me.boxEntriesField
            End Get
            Set
                Me.boxEntriesField = value
                Me.RaisePropertyChanged("BoxEntries")
            End Set
        End Property

        ''' <summary>
        ''' Text box entries come fourth, as repeated TextBoxEntries elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TextBoxEntries", Order:=4)>  _
        Public Property TextBoxEntries() As CustomLabelTextBoxEntry()
            Get
                Return Me.textBoxEntriesField
            End Get
            Set
                Me.textBoxEntriesField = value
                Me.RaisePropertyChanged("TextBoxEntries")
            End Set
        End Property

        ''' <summary>
        ''' Barcode entries are written last. An empty array writes nothing, just as Nothing does.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BarcodeEntries", Order:=5)>  _
        Public Property BarcodeEntries() As CustomLabelBarcodeEntry()
            Get
                Return Me.barcodeEntriesField
            End Get
            Set
                Me.barcodeEntriesField = value
                Me.RaisePropertyChanged("BarcodeEntries")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Array setters notify only when the whole array is replaced; changing an element in
            ' place raises no event.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
