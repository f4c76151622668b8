' Defines the customs and commodity data types that System.Xml.Serialization turns into XML, and
' reads back from XML, when rate requests and replies are exchanged. Commodity is the largest of
' them. It holds strings, references to Money, Weight and NaftaCommodityDetail, and arrays of
' Measure and EdtExciseCondition, so a caller builds a tree of these objects and the serializer
' walks it in each class's declared element order. CommercialInvoice, RecipientCustomsId,
' CustomsOptionDetail and BrokerDetail follow the same pattern. Every class keeps its data in
' private backing fields behind properties whose setters store the value and then raise
' PropertyChanged with the property's name. Each value-typed element has a Boolean Specified flag
' that decides whether the element is written at all.
Option Strict On
Option Explicit On


Namespace FedexRateWebReference
    
    ''' <summary>
    ''' Holds one category and value pair of text. Both members are strings, so a Nothing field is
    ''' simply left out of the XML and no Specified flag is needed. XmlType puts the type in the
    ''' service namespace that the serializer writes and expects to read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class EdtExciseCondition
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private categoryField As String
        
        Private valueField As String
        
        ''' <summary>
        ''' Order makes Category the first child element and Value the second. Once one member of a
        ''' class uses Order, the serializer demands it on every element member, so any property
        ''' added here needs its own Order value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Category() As String
            Get
                Return Me.categoryField
            End Get
            Set
                Me.categoryField = value
                ' The event fires on every assignment, including one that stores the same text
                ' again, because the setter never compares the old and new values.
                Me.RaisePropertyChanged("Category")
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Implementing INotifyPropertyChanged lets bound views refresh after a setter runs.
        ''' Handlers receive the instance itself as the sender and the property name in the event
        ''' arguments.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so no null check is needed. Every
        ''' setter calls this only after its field has changed, so a handler that reads the property
        ''' back sees the new value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs a decimal amount with a units string. Decimal cannot be Nothing, so a zero Quantity
    ''' and an absent Quantity look the same in the field, and QuantitySpecified records which one
    ''' is meant.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class Measure
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private quantityField As Decimal
        
        ''' <summary>
        ''' Starts False, so a new Measure writes no Quantity element until a caller sets this flag.
        ''' </summary>
        Private quantityFieldSpecified As Boolean
        
        Private unitsField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Quantity() As Decimal
            Get
                Return Me.quantityField
            End Get
            Set
                ' Assigning Quantity leaves QuantitySpecified alone. A caller who sets Quantity to
                ' 2.5 but leaves the flag False sends only the Units element.
                Me.quantityField = value
                Me.RaisePropertyChanged("Quantity")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag out of the XML, but the serializer still finds it through the
        ''' Specified name pattern. It writes Quantity only while this is True, and it sets this to
        ''' True when it reads a Quantity element back.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property QuantitySpecified() As Boolean
            Get
                Return Me.quantityFieldSpecified
            End Get
            Set
                Me.quantityFieldSpecified = value
                Me.RaisePropertyChanged("QuantitySpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Units() As String
            Get
                Return Me.unitsField
            End Get
            Set
                ' Units is a reference type, so a Nothing value is omitted on output without any
                ' companion flag.
                Me.unitsField = value
                Me.RaisePropertyChanged("Units")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes one commodity line. Three value-typed members are each gated by a Specified flag:
    ''' Purpose, Quantity and ExportLicenseExpirationDate. Edits made inside nested objects such as
    ''' UnitPrice or NaftaDetail never raise this Commodity's PropertyChanged, because only this
    ''' class's own setters call its RaisePropertyChanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class Commodity
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private nameField As String
        
        ''' <summary>
        ''' Kept as text even though its property is declared with a nonNegativeInteger schema type.
        ''' The setter does no checking, so whatever string is assigned is what is stored.
        ''' </summary>
        Private numberOfPiecesField As String
        
        Private descriptionField As String
        
        Private purposeField As CommodityPurposeType
        
        ''' <summary>
        ''' Until this is True, Purpose is skipped on output, so the enum's default member is never
        ''' sent unless a caller chooses it.
        ''' </summary>
        Private purposeFieldSpecified As Boolean
        
        Private countryOfManufactureField As String
        
        Private harmonizedCodeField As String
        
        Private weightField As Weight
        
        Private quantityField As Decimal
        
        Private quantityFieldSpecified As Boolean
        
        Private quantityUnitsField As String
        
        ''' <summary>
        ''' Nothing and an empty array behave the same on output: either way, no AdditionalMeasures
        ''' elements are written.
        ''' </summary>
        Private additionalMeasuresField() As Measure
        
        Private unitPriceField As Money
        
        Private customsValueField As Money
        
        Private exciseConditionsField() As EdtExciseCondition
        
        Private exportLicenseNumberField As String
        
        Private exportLicenseExpirationDateField As Date
        
        ''' <summary>
        ''' Date defaults to its minimum value, so this flag, not the date itself, decides whether
        ''' an expiration element appears.
        ''' </summary>
        Private exportLicenseExpirationDateFieldSpecified As Boolean
        
        Private cIMarksAndNumbersField As String
        
        Private partNumberField As String
        
        Private naftaDetailField As NaftaCommodityDetail
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("Name")
            End Set
        End Property
        
        ''' <summary>
        ''' The DataType names the schema type only. The property is still a String, so code that
        ''' reads it must parse the text itself before counting pieces.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property NumberOfPieces() As String
            Get
                Return Me.numberOfPiecesField
            End Get
            Set
                Me.numberOfPiecesField = value
                Me.RaisePropertyChanged("NumberOfPieces")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        ''' Purpose sits at position 3 of the sequence, between Description and
        ''' CountryOfManufacture, but only while PurposeSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Purpose() As CommodityPurposeType
            Get
                Return Me.purposeField
            End Get
            Set
                Me.purposeField = value
                Me.RaisePropertyChanged("Purpose")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PurposeSpecified() As Boolean
            Get
                Return Me.purposeFieldSpecified
            End Get
            Set
                Me.purposeFieldSpecified = value
                Me.RaisePropertyChanged("PurposeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property CountryOfManufacture() As String
            Get
                Return Me.countryOfManufactureField
            End Get
            Set
                Me.countryOfManufactureField = value
                Me.RaisePropertyChanged("CountryOfManufacture")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property HarmonizedCode() As String
            Get
                Return Me.harmonizedCodeField
            End Get
            Set
                Me.harmonizedCodeField = value
                Me.RaisePropertyChanged("HarmonizedCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Weight() As Weight
            Get
                Return Me.weightField
            End Get
            Set
                Me.weightField = value
                Me.RaisePropertyChanged("Weight")
            End Set
        End Property
        
        ''' <summary>
        ''' A caller who sets Quantity to 10 and QuantityUnits to "EA" must also set
        ''' QuantitySpecified to True. Otherwise only QuantityUnits is written, and the receiver
        ''' sees units with no amount.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Quantity() As Decimal
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
                Me.RaisePropertyChanged("Quantity")
            End Set
        End Property
        
        ''' <summary>
        ''' Deserializing a Commodity whose XML has no Quantity element leaves this False and
        ''' Quantity at zero, so readers should check the flag before trusting the amount.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property QuantitySpecified() As Boolean
            Get
                Return Me.quantityFieldSpecified
            End Get
            Set
                Me.quantityFieldSpecified = value
                Me.RaisePropertyChanged("QuantitySpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property QuantityUnits() As String
            Get
                Return Me.quantityUnitsField
            End Get
            Set
                Me.quantityUnitsField = value
                Me.RaisePropertyChanged("QuantityUnits")
            End Set
        End Property
        
        ''' <summary>
        ''' The element name on XmlElement, with no XmlArray wrapper, makes each Measure its own
        ''' AdditionalMeasures element directly inside Commodity. Two entries produce two sibling
        ''' elements at position 9 of the sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AdditionalMeasures", Order:=9)>  _
        Public Property AdditionalMeasures() As Measure()
            Get
                Return Me.additionalMeasuresField
            End Get
            Set
                ' Only replacing the whole array raises PropertyChanged. Writing into a slot, such
                ' as AdditionalMeasures(0), changes the data without any notification.
                Me.additionalMeasuresField = value
                Me.RaisePropertyChanged("AdditionalMeasures")
            End Set
        End Property
        
        ''' <summary>
        ''' No member here multiplies UnitPrice by Quantity or fills CustomsValue from them. For 10
        ''' units at a unit price of 4, CustomsValue keeps whatever the caller stored rather than
        ''' becoming 40, so keeping the two consistent is the caller's job.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property UnitPrice() As Money
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
                Me.RaisePropertyChanged("UnitPrice")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property CustomsValue() As Money
            Get
                Return Me.customsValueField
            End Get
            Set
                Me.customsValueField = value
                Me.RaisePropertyChanged("CustomsValue")
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized like AdditionalMeasures: each condition becomes a separate ExciseConditions
        ''' element at position 12, and a Nothing or empty array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ExciseConditions", Order:=12)>  _
        Public Property ExciseConditions() As EdtExciseCondition()
            Get
                Return Me.exciseConditionsField
            End Get
            Set
                Me.exciseConditionsField = value
                Me.RaisePropertyChanged("ExciseConditions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property ExportLicenseNumber() As String
            Get
                Return Me.exportLicenseNumberField
            End Get
            Set
                Me.exportLicenseNumberField = value
                Me.RaisePropertyChanged("ExportLicenseNumber")
            End Set
        End Property
        
        ''' <summary>
        ''' DataType date makes the serializer write only the calendar day. Any time of day in the
        ''' value is dropped on output and comes back as midnight after a round trip.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=14)>  _
        Public Property ExportLicenseExpirationDate() As Date
            Get
                Return Me.exportLicenseExpirationDateField
            End Get
            Set
                Me.exportLicenseExpirationDateField = value
                Me.RaisePropertyChanged("ExportLicenseExpirationDate")
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set alongside ExportLicenseExpirationDate, because assigning the date alone
        ''' never sends it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ExportLicenseExpirationDateSpecified() As Boolean
            Get
                Return Me.exportLicenseExpirationDateFieldSpecified
            End Get
            Set
                Me.exportLicenseExpirationDateFieldSpecified = value
                Me.RaisePropertyChanged("ExportLicenseExpirationDateSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property CIMarksAndNumbers() As String
            Get
                Return Me.cIMarksAndNumbersField
            End Get
            Set
                Me.cIMarksAndNumbersField = value
                Me.RaisePropertyChanged("CIMarksAndNumbers")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property PartNumber() As String
            Get
                Return Me.partNumberField
            End Get
            Set
                Me.partNumberField = value
                Me.RaisePropertyChanged("PartNumber")
            End Set
        End Property
        
        ''' <summary>
        ''' NaftaDetail is the last element of a Commodity at position 17. A new element placed
        ''' after it needs Order 18 or higher to keep the sequence consistent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property NaftaDetail() As NaftaCommodityDetail
            Get
                Return Me.naftaDetailField
            End Get
            Set
                Me.naftaDetailField = value
                Me.RaisePropertyChanged("NaftaDetail")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries invoice-level data as separate fields: comment lines, four Money charges, strings
    ''' for instructions, statements and terms, and two enum members gated by Specified flags. No
    ''' charge is summed or derived from another, so each one is sent exactly as set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CommercialInvoice
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each string becomes its own Comments element in array order, so three lines give three
        ''' sibling elements ahead of FreightCharge.
        ''' </summary>
        Private commentsField() As String
        
        Private freightChargeField As Money
        
        Private taxesOrMiscellaneousChargeField As Money
        
        Private taxesOrMiscellaneousChargeTypeField As TaxesOrMiscellaneousChargeType
        
        ''' <summary>
        ''' Because the charge type has its own flag, a TaxesOrMiscellaneousCharge amount can be
        ''' sent with no type attached. Likewise, setting the flag without an amount sends a type
        ''' alone.
        ''' </summary>
        Private taxesOrMiscellaneousChargeTypeFieldSpecified As Boolean
        
        Private packingCostsField As Money
        
        Private handlingCostsField As Money
        
        Private specialInstructionsField As String
        
        Private declarationStatementField As String
        
        Private paymentTermsField As String
        
        Private purposeField As PurposeOfShipmentType
        
        Private purposeFieldSpecified As Boolean
        
        Private originatorNameField As String
        
        Private termsOfSaleField As String
        
        ''' <summary>
        ''' Replacing the Comments array raises PropertyChanged, but editing one line in place, such
        ''' as Comments(1), does not.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Comments", Order:=0)>  _
        Public Property Comments() As String()
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
                Me.RaisePropertyChanged("Comments")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FreightCharge() As Money
            Get
                Return Me.freightChargeField
            End Get
            Set
                Me.freightChargeField = value
                Me.RaisePropertyChanged("FreightCharge")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property TaxesOrMiscellaneousCharge() As Money
            Get
                Return Me.taxesOrMiscellaneousChargeField
            End Get
            Set
                Me.taxesOrMiscellaneousChargeField = value
                Me.RaisePropertyChanged("TaxesOrMiscellaneousCharge")
            End Set
        End Property
        
        ''' <summary>
        ''' The enum value is written only while TaxesOrMiscellaneousChargeTypeSpecified is True.
        ''' Assigning this property does not turn that flag on.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property TaxesOrMiscellaneousChargeType() As TaxesOrMiscellaneousChargeType
            Get
                Return Me.taxesOrMiscellaneousChargeTypeField
            End Get
            Set
                Me.taxesOrMiscellaneousChargeTypeField = value
                Me.RaisePropertyChanged("TaxesOrMiscellaneousChargeType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TaxesOrMiscellaneousChargeTypeSpecified() As Boolean
            Get
                Return Me.taxesOrMiscellaneousChargeTypeFieldSpecified
            End Get
            Set
                Me.taxesOrMiscellaneousChargeTypeFieldSpecified = value
                Me.RaisePropertyChanged("TaxesOrMiscellaneousChargeTypeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property PackingCosts() As Money
            Get
                Return Me.packingCostsField
            End Get
            Set
                Me.packingCostsField = value
                Me.RaisePropertyChanged("PackingCosts")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property HandlingCosts() As Money
            Get
                Return Me.handlingCostsField
            End Get
            Set
                Me.handlingCostsField = value
                Me.RaisePropertyChanged("HandlingCosts")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property SpecialInstructions() As String
            Get
                Return Me.specialInstructionsField
            End Get
            Set
                Me.specialInstructionsField = value
                Me.RaisePropertyChanged("SpecialInstructions")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property DeclarationStatement() As String
            Get
                Return Me.declarationStatementField
            End Get
            Set
                Me.declarationStatementField = value
                Me.RaisePropertyChanged("DeclarationStatement")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property PaymentTerms() As String
            Get
                Return Me.paymentTermsField
            End Get
            Set
                Me.paymentTermsField = value
                Me.RaisePropertyChanged("PaymentTerms")
            End Set
        End Property
        
        ''' <summary>
        ''' PurposeOfShipmentType here is a separate enum from the CommodityPurposeType on
        ''' Commodity, so the two purposes are set independently.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Purpose() As PurposeOfShipmentType
            Get
                Return Me.purposeField
            End Get
            Set
                Me.purposeField = value
                Me.RaisePropertyChanged("Purpose")
            End Set
        End Property
        
        ''' <summary>
        ''' Left False, the invoice is written with no Purpose element, even if Purpose was
        ''' assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PurposeSpecified() As Boolean
            Get
                Return Me.purposeFieldSpecified
            End Get
            Set
                Me.purposeFieldSpecified = value
                Me.RaisePropertyChanged("PurposeSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property OriginatorName() As String
            Get
                Return Me.originatorNameField
            End Get
            Set
                Me.originatorNameField = value
                Me.RaisePropertyChanged("OriginatorName")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property TermsOfSale() As String
            Get
                Return Me.termsOfSaleField
            End Get
            Set
                Me.termsOfSaleField = value
                Me.RaisePropertyChanged("TermsOfSale")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each setter above hands this method its own property name as a literal. Renaming a
        ''' property without changing that string makes listeners receive the old name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs an identifier string with an optional enum type. With TypeSpecified left False, only
    ''' Value is written, and the identifier goes out with no type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class RecipientCustomsId
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private typeField As RecipientCustomsIdType
        
        Private typeFieldSpecified As Boolean
        
        Private valueField As String
        
        ''' <summary>
        ''' Type always precedes Value in the XML, whatever order the properties are assigned in
        ''' code, because Order rather than assignment order drives the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As RecipientCustomsIdType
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
                ' Deserialization sets this to True only when a Type element is present, so a
                ' False value after reading means the XML carried no type.
                Me.typeFieldSpecified = value
                Me.RaisePropertyChanged("TypeSpecified")
            End Set
        End Property
        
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
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape as RecipientCustomsId: an optional enum Type gated by TypeSpecified, followed by
    ''' a Description string that is omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class CustomsOptionDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private typeField As CustomsOptionType
        
        Private typeFieldSpecified As Boolean
        
        Private descriptionField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As CustomsOptionType
            Get
                Return Me.typeField
            End Get
            Set
                ' Assigning Type raises PropertyChanged for "Type" only. TypeSpecified must still
                ' be set for the value to reach the XML.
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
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
    ''' Names a broker by linking an optional BrokerType to a Party. Broker holds a reference, so a
    ''' Nothing Broker leaves out the Broker element, and an unspecified Type leaves out the Type
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class BrokerDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private typeField As BrokerType
        
        Private typeFieldSpecified As Boolean
        
        Private brokerField As Party
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As BrokerType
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Broker() As Party
            Get
                Return Me.brokerField
            End Get
            Set
                ' Only this assignment notifies listeners. Edits made later inside the Party
                ' object do not raise this BrokerDetail's PropertyChanged.
                Me.brokerField = value
                Me.RaisePropertyChanged("Broker")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent is a no-op when no handler is attached, so BrokerDetail objects built only
        ''' for serialization do no extra work in their setters.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
