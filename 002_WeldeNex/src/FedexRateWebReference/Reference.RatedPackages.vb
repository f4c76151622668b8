' Declares the XML data shapes for per-package rating results and related fee, tax, tracking and
' notation records, which XmlSerializer maps to and from elements in the rate service's XML
' namespace. Each class keeps its values in private fields behind public properties. Every setter
' stores the value and then calls RaisePropertyChanged with the property's name, so listeners see
' each assignment, including those XmlSerializer makes while reading a response. Element order on
' the wire is set by the Order values. Enum and Date members are paired with an ignored Boolean
' Specified flag that decides whether the element is written and records whether it was read;
' reference-typed members are left out when Nothing.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace FedexRateWebReference
    
    ''' <summary>
    ''' XmlType puts this type and, by default, its member elements in the rate service's namespace,
    ''' so incoming elements in any other namespace are not matched and leave these properties
    ''' Nothing. The four Order values fix the output sequence as VariableHandlingCharge,
    ''' FixedVariableHandlingCharge, PercentVariableHandlingCharge, TotalCustomerCharge, whatever
    ''' order the setters ran in.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class VariableHandlingCharges
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stays Nothing until assigned or read, and while it is Nothing XmlSerializer writes no
        ''' VariableHandlingCharge element at all.
        ''' </summary>
        Private variableHandlingChargeField As Money
        
        Private fixedVariableHandlingChargeField As Money
        
        Private percentVariableHandlingChargeField As Money
        
        ''' <summary>
        ''' Kept exactly as received or assigned; nothing in this class adds up the other three
        ''' amounts, so a caller that changes them must update this one itself.
        ''' </summary>
        Private totalCustomerChargeField As Money
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property VariableHandlingCharge() As Money
            Get
                Return Me.variableHandlingChargeField
            End Get
            Set
                Me.variableHandlingChargeField = value
                ' The literal must match the property name exactly, because listeners that filter
                ' on it, such as data bindings, stop updating if the property is renamed and this
                ' string is not. No equality check comes first, so assigning the same value again
                ' still raises the event.
                Me.RaisePropertyChanged("VariableHandlingCharge")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FixedVariableHandlingCharge() As Money
            Get
                Return Me.fixedVariableHandlingChargeField
            End Get
            Set
                Me.fixedVariableHandlingChargeField = value
                Me.RaisePropertyChanged("FixedVariableHandlingCharge")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PercentVariableHandlingCharge() As Money
            Get
                Return Me.percentVariableHandlingChargeField
            End Get
            Set
                Me.percentVariableHandlingChargeField = value
                Me.RaisePropertyChanged("PercentVariableHandlingCharge")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property TotalCustomerCharge() As Money
            Get
                Return Me.totalCustomerChargeField
            End Get
            Set
                Me.totalCustomerChargeField = value
                Me.RaisePropertyChanged("TotalCustomerCharge")
            End Set
        End Property
        
        ''' <summary>
        ''' Implements INotifyPropertyChanged; each handler attached here receives this instance as
        ''' the sender and the changed property's name in the event arguments.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters work on objects
            ' nobody listens to. Handlers run synchronously inside the setter, and an exception
            ' thrown by one propagates out of that setter after the field has already been
            ' updated.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Public Class RatedPackageDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Declared with XmlElement rather than XmlArray, so each entry is written as its own
        ''' repeated TrackingIds element with no wrapper element around them. Nothing writes no
        ''' element, and reading a package with zero such elements leaves the property Nothing
        ''' rather than an empty array.
        ''' </summary>
        Private trackingIdsField() As TrackingId
        
        ''' <summary>
        ''' Held as a String although the schema type is nonNegativeInteger, so the text passes
        ''' through unchanged and this class does no parsing or range check; callers that need a
        ''' number must convert it themselves.
        ''' </summary>
        Private groupNumberField As String
        
        Private effectiveNetDiscountField As Money
        
        Private adjustedCodCollectionAmountField As Money
        
        ''' <summary>
        ''' An enum is a value type and can never be Nothing; it defaults to the enum's zero value,
        ''' so whether it carries real data is told by the companion Specified flag, not by its
        ''' value.
        ''' </summary>
        Private oversizeClassField As OversizeClassType
        
        ''' <summary>
        ''' XmlSerializer links this flag to OversizeClass through the Specified naming rule.
        ''' OversizeClass is written only while the flag is True, and reading the element sets the
        ''' flag True. Assigning OversizeClass alone leaves it False, so a caller building an object
        ''' must set both or the class is silently dropped.
        ''' </summary>
        Private oversizeClassFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nested rate breakdown for this package; Nothing omits the element, and any listener on
        ''' this object is not told about changes made inside the nested object.
        ''' </summary>
        Private packageRateDetailField As PackageRateDetail
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("TrackingIds", Order:=0)>  _
        Public Property TrackingIds() As TrackingId()
            Get
                Return Me.trackingIdsField
            End Get
            Set
                Me.trackingIdsField = value
                Me.RaisePropertyChanged("TrackingIds")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=1)>  _
        Public Property GroupNumber() As String
            Get
                Return Me.groupNumberField
            End Get
            Set
                Me.groupNumberField = value
                Me.RaisePropertyChanged("GroupNumber")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property EffectiveNetDiscount() As Money
            Get
                Return Me.effectiveNetDiscountField
            End Get
            Set
                Me.effectiveNetDiscountField = value
                Me.RaisePropertyChanged("EffectiveNetDiscount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property AdjustedCodCollectionAmount() As Money
            Get
                Return Me.adjustedCodCollectionAmountField
            End Get
            Set
                Me.adjustedCodCollectionAmountField = value
                Me.RaisePropertyChanged("AdjustedCodCollectionAmount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property OversizeClass() As OversizeClassType
            Get
                Return Me.oversizeClassField
            End Get
            Set
                Me.oversizeClassField = value
                Me.RaisePropertyChanged("OversizeClass")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OversizeClassSpecified() As Boolean
            Get
                Return Me.oversizeClassFieldSpecified
            End Get
            Set
                ' Raises its own notification under the name OversizeClassSpecified, separate from
                ' the one for OversizeClass, so a listener watching both sees two events when a
                ' caller sets value and flag.
                Me.oversizeClassFieldSpecified = value
                Me.RaisePropertyChanged("OversizeClassSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property PackageRateDetail() As PackageRateDetail
            Get
                Return Me.packageRateDetailField
            End Get
            Set
                Me.packageRateDetailField = value
                Me.RaisePropertyChanged("PackageRateDetail")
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
    Public Class TrackingId
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same Specified pairing as OversizeClass: TrackingIdType is emitted only while
        ''' TrackingIdTypeSpecified is True. A zero enum value with the flag False means the element
        ''' was absent, not that the zero member was sent.
        ''' </summary>
        Private trackingIdTypeField As TrackingIdType
        
        Private trackingIdTypeFieldSpecified As Boolean
        
        Private formIdField As String
        
        ''' <summary>
        ''' Kept as a String, so the text survives exactly as received, including any leading zeros
        ''' that a numeric conversion would drop.
        ''' </summary>
        Private trackingNumberField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TrackingIdType() As TrackingIdType
            Get
                Return Me.trackingIdTypeField
            End Get
            Set
                Me.trackingIdTypeField = value
                Me.RaisePropertyChanged("TrackingIdType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TrackingIdTypeSpecified() As Boolean
            Get
                Return Me.trackingIdTypeFieldSpecified
            End Get
            Set
                Me.trackingIdTypeFieldSpecified = value
                Me.RaisePropertyChanged("TrackingIdTypeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property FormId() As String
            Get
                Return Me.formIdField
            End Get
            Set
                Me.formIdField = value
                Me.RaisePropertyChanged("FormId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property TrackingNumber() As String
            Get
                Return Me.trackingNumberField
            End Get
            Set
                Me.trackingNumberField = value
                Me.RaisePropertyChanged("TrackingNumber")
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
    Public Class AncillaryFeeAndTax
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The fee or tax category; like the other enum members it needs TypeSpecified set to True
        ''' before it is written.
        ''' </summary>
        Private typeField As AncillaryFeeAndTaxType
        
        Private typeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Free text that accompanies Type, written only when not Nothing; this class never fills
        ''' it from Type.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' The fee or tax value; Nothing omits the element, so a missing amount cannot be told
        ''' apart from one the caller never set.
        ''' </summary>
        Private amountField As Money
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As AncillaryFeeAndTaxType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                ' The name passed is the property name, which here is Type, so listeners compare
                ' against that literal.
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
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Amount() As Money
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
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
    Public Class EdtTaxDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same enum pairing as the other types: TaxType is written only while TaxTypeSpecified is
        ''' True, and reading the element sets that flag.
        ''' </summary>
        Private taxTypeField As EdtTaxType
        
        Private taxTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' DataType date means only the calendar date is written and read. Any time of day held in
        ''' the Date value is not written, and a value read back has a midnight time.
        ''' </summary>
        Private effectiveDateField As Date
        
        ''' <summary>
        ''' Date is a value type whose default is a real-looking date, so this flag, not the value,
        ''' tells whether EffectiveDate was sent. While it is False the element is omitted even when
        ''' a date has been assigned.
        ''' </summary>
        Private effectiveDateFieldSpecified As Boolean
        
        Private nameField As String
        
        Private taxableValueField As Money
        
        Private descriptionField As String
        
        ''' <summary>
        ''' Kept as plain text; nothing in this class evaluates it, and Amount is not computed here
        ''' from TaxableValue or from this formula.
        ''' </summary>
        Private formulaField As String
        
        ''' <summary>
        ''' Written last, after Formula, because of its Order value; Nothing omits the element.
        ''' </summary>
        Private amountField As Money
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TaxType() As EdtTaxType
            Get
                Return Me.taxTypeField
            End Get
            Set
                Me.taxTypeField = value
                Me.RaisePropertyChanged("TaxType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TaxTypeSpecified() As Boolean
            Get
                Return Me.taxTypeFieldSpecified
            End Get
            Set
                Me.taxTypeFieldSpecified = value
                Me.RaisePropertyChanged("TaxTypeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=1)>  _
        Public Property EffectiveDate() As Date
            Get
                Return Me.effectiveDateField
            End Get
            Set
                Me.effectiveDateField = value
                Me.RaisePropertyChanged("EffectiveDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EffectiveDateSpecified() As Boolean
            Get
                Return Me.effectiveDateFieldSpecified
            End Get
            Set
                Me.effectiveDateFieldSpecified = value
                Me.RaisePropertyChanged("EffectiveDateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("Name")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property TaxableValue() As Money
            Get
                Return Me.taxableValueField
            End Get
            Set
                Me.taxableValueField = value
                Me.RaisePropertyChanged("TaxableValue")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Formula() As String
            Get
                Return Me.formulaField
            End Get
            Set
                Me.formulaField = value
                Me.RaisePropertyChanged("Formula")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Amount() As Money
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
                Me.RaisePropertyChanged("Amount")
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
    Public Class EdtCommodityTax
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Plain text code for the commodity that the Taxes entries belong to; this class does not
        ''' check its format or length.
        ''' </summary>
        Private harmonizedCodeField As String
        
        ''' <summary>
        ''' Written as repeated Taxes elements with no wrapper, one per EdtTaxDetail, in array
        ''' order. Nothing writes none, and a response with no Taxes elements leaves this array
        ''' Nothing, so readers should check for Nothing before looping.
        ''' </summary>
        Private taxesField() As EdtTaxDetail
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property HarmonizedCode() As String
            Get
                Return Me.harmonizedCodeField
            End Get
            Set
                Me.harmonizedCodeField = value
                Me.RaisePropertyChanged("HarmonizedCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Taxes", Order:=1)>  _
        Public Property Taxes() As EdtTaxDetail()
            Get
                Return Me.taxesField
            End Get
            Set
                Me.taxesField = value
                ' Fires only when the whole array is replaced; changing an element inside the
                ' existing array raises nothing here.
                Me.RaisePropertyChanged("Taxes")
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
    Public Class FreightRateNotation
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Code and Description are plain strings written in that order; either may be Nothing, in
        ''' which case its element is left out.
        ''' </summary>
        Private codeField As String
        
        Private descriptionField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
                Me.RaisePropertyChanged("Code")
            End Set
        End Property
        
        '''<remarks/>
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
            ' Protected, so only this class or a subclass can raise the event, and each class in
            ' this namespace carries its own copy with the same behavior.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
