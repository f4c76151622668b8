' Describes the customs clearance, duties payment, volume, freight line item, freight
' special-service payment and liability coverage parts of a rate web service message, so that
' XmlSerializer can turn them into XML elements and back. Each class stores every element in a
' private field and exposes it through a property whose setter stores the value and then calls
' RaisePropertyChanged, which raises the INotifyPropertyChanged event for any subscriber.
' XmlSerializer writes elements in the sequence given by each Order argument and omits reference
' members left as Nothing. It writes a value-typed member only when its paired Specified flag is
' True. The classes nest: CustomsClearanceDetail holds a Payment for duties, Payment holds a
' Payor, Payor holds a Party, and FreightShipmentLineItem holds a Volume, so a caller builds the
' tree bottom-up or top-down and the serializer walks it from the root.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace FedexRateWebReference

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class CustomsClearanceDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Serialized as one repeated Brokers element per array item with no wrapper element;
        ''' Nothing or an empty array writes no Brokers element at all.
        ''' </summary>
        Private brokersField() As BrokerDetail

        ''' <summary>
        ''' Enum value that defaults to the enum's first member, so on its own it cannot show
        ''' whether the caller chose a brokerage type; the flag below carries that.
        ''' </summary>
        Private clearanceBrokerageField As ClearanceBrokerageType

        ''' <summary>
        ''' Set this to True together with ClearanceBrokerage, or the element is left out of the XML
        ''' even though the field holds a value. After deserialization it is True only if the
        ''' element was present.
        ''' </summary>
        Private clearanceBrokerageFieldSpecified As Boolean

        Private customsOptionsField As CustomsOptionDetail

        ''' <summary>
        ''' Reference members such as this Party need no Specified flag, because leaving them as
        ''' Nothing already omits the element.
        ''' </summary>
        Private importerOfRecordField As Party

        Private recipientCustomsIdField As RecipientCustomsId

        ''' <summary>
        ''' Holds a Payment, which in turn holds a Payor and then a Party, so the duties payer is
        ''' reached through three levels of nesting.
        ''' </summary>
        Private dutiesPaymentField As Payment

        Private documentContentField As InternationalDocumentContentType

        ''' <summary>
        ''' For example, assigning DocumentContent but leaving this False produces XML with no
        ''' DocumentContent element, so the service sees no document content type.
        ''' </summary>
        Private documentContentFieldSpecified As Boolean

        ''' <summary>
        ''' Money instances are shared by reference when assigned, so changing the object after
        ''' assignment changes what this detail serializes.
        ''' </summary>
        Private customsValueField As Money

        Private freightOnValueField As FreightOnValueType

        ''' <summary>
        ''' Same pairing rule as the other flags: FreightOnValue is written only while this is True.
        ''' </summary>
        Private freightOnValueFieldSpecified As Boolean

        Private insuranceChargesField As Money

        ''' <summary>
        ''' A Boolean cannot be Nothing, so False is both the default and a real answer; the
        ''' Specified flag below tells the serializer which one is meant.
        ''' </summary>
        Private partiesToTransactionAreRelatedField As Boolean

        ''' <summary>
        ''' With PartiesToTransactionAreRelated = False and this flag True the XML carries an
        ''' explicit false element; with the flag False the element is omitted entirely.
        ''' </summary>
        Private partiesToTransactionAreRelatedFieldSpecified As Boolean

        Private commercialInvoiceField As CommercialInvoice

        ''' <summary>
        ''' Like Brokers, each Commodity becomes its own Commodities element; three items give three
        ''' consecutive Commodities elements placed after CommercialInvoice (Order 11) and before
        ''' ExportDetail (Order 13).
        ''' </summary>
        Private commoditiesField() As Commodity

        Private exportDetailField As ExportDetail

        ''' <summary>
        ''' Array of enum values, each written as its own RegulatoryControls element in array order;
        ''' duplicates are written as many times as they appear.
        ''' </summary>
        Private regulatoryControlsField() As RegulatoryControlType

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Brokers", Order:=0)>
        Public Property Brokers() As BrokerDetail()
            Get
                ' Returns the stored array itself rather than a copy, so a caller that changes its
                ' items changes this object's content without any PropertyChanged event.
                Return Me.brokersField
            End Get
            Set(ByVal value As BrokerDetail())
                ' The field is stored before the event fires, so a handler that reads the property
                ' already sees the new value.
                Me.brokersField = value
                ' Fires on every assignment, including one that stores the same value again,
                ' because the setter does no equality check.
                Me.RaisePropertyChanged("Brokers")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property ClearanceBrokerage() As ClearanceBrokerageType
            Get
                Return Me.clearanceBrokerageField
            End Get
            Set(ByVal value As ClearanceBrokerageType)
                Me.clearanceBrokerageField = value
                Me.RaisePropertyChanged("ClearanceBrokerage")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property ClearanceBrokerageSpecified() As Boolean
            Get
                ' XmlIgnore on this property keeps the flag itself out of the XML; the serializer
                ' only consults it to decide whether ClearanceBrokerage is written.
                Return Me.clearanceBrokerageFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                ' Changing the flag raises its own event, separate from the one for
                ' ClearanceBrokerage, so a caller setting both gets two notifications.
                Me.clearanceBrokerageFieldSpecified = value
                Me.RaisePropertyChanged("ClearanceBrokerageSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
        Public Property CustomsOptions() As CustomsOptionDetail
            Get
                Return Me.customsOptionsField
            End Get
            Set(ByVal value As CustomsOptionDetail)
                Me.customsOptionsField = value
                Me.RaisePropertyChanged("CustomsOptions")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>
        Public Property ImporterOfRecord() As Party
            Get
                Return Me.importerOfRecordField
            End Get
            Set(ByVal value As Party)
                Me.importerOfRecordField = value
                Me.RaisePropertyChanged("ImporterOfRecord")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>
        Public Property RecipientCustomsId() As RecipientCustomsId
            Get
                Return Me.recipientCustomsIdField
            End Get
            Set(ByVal value As RecipientCustomsId)
                Me.recipientCustomsIdField = value
                Me.RaisePropertyChanged("RecipientCustomsId")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>
        Public Property DutiesPayment() As Payment
            Get
                Return Me.dutiesPaymentField
            End Get
            Set(ByVal value As Payment)
                Me.dutiesPaymentField = value
                Me.RaisePropertyChanged("DutiesPayment")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>
        Public Property DocumentContent() As InternationalDocumentContentType
            Get
                Return Me.documentContentField
            End Get
            Set(ByVal value As InternationalDocumentContentType)
                Me.documentContentField = value
                Me.RaisePropertyChanged("DocumentContent")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property DocumentContentSpecified() As Boolean
            Get
                Return Me.documentContentFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.documentContentFieldSpecified = value
                Me.RaisePropertyChanged("DocumentContentSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>
        Public Property CustomsValue() As Money
            Get
                Return Me.customsValueField
            End Get
            Set(ByVal value As Money)
                Me.customsValueField = value
                Me.RaisePropertyChanged("CustomsValue")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>
        Public Property FreightOnValue() As FreightOnValueType
            Get
                Return Me.freightOnValueField
            End Get
            Set(ByVal value As FreightOnValueType)
                Me.freightOnValueField = value
                Me.RaisePropertyChanged("FreightOnValue")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property FreightOnValueSpecified() As Boolean
            Get
                Return Me.freightOnValueFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.freightOnValueFieldSpecified = value
                Me.RaisePropertyChanged("FreightOnValueSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>
        Public Property InsuranceCharges() As Money
            Get
                Return Me.insuranceChargesField
            End Get
            Set(ByVal value As Money)
                Me.insuranceChargesField = value
                Me.RaisePropertyChanged("InsuranceCharges")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>
        Public Property PartiesToTransactionAreRelated() As Boolean
            Get
                ' Read the matching Specified flag before trusting this value after
                ' deserialization, because an absent element and an explicit false both return
                ' False here.
                Return Me.partiesToTransactionAreRelatedField
            End Get
            Set(ByVal value As Boolean)
                ' Setting the value does not set the Specified flag; the caller must set both
                ' before serializing.
                Me.partiesToTransactionAreRelatedField = value
                Me.RaisePropertyChanged("PartiesToTransactionAreRelated")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property PartiesToTransactionAreRelatedSpecified() As Boolean
            Get
                Return Me.partiesToTransactionAreRelatedFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.partiesToTransactionAreRelatedFieldSpecified = value
                Me.RaisePropertyChanged("PartiesToTransactionAreRelatedSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>
        Public Property CommercialInvoice() As CommercialInvoice
            Get
                Return Me.commercialInvoiceField
            End Get
            Set(ByVal value As CommercialInvoice)
                Me.commercialInvoiceField = value
                Me.RaisePropertyChanged("CommercialInvoice")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Commodities", Order:=12)>
        Public Property Commodities() As Commodity()
            Get
                Return Me.commoditiesField
            End Get
            Set(ByVal value As Commodity())
                Me.commoditiesField = value
                Me.RaisePropertyChanged("Commodities")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>
        Public Property ExportDetail() As ExportDetail
            Get
                Return Me.exportDetailField
            End Get
            Set(ByVal value As ExportDetail)
                Me.exportDetailField = value
                Me.RaisePropertyChanged("ExportDetail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("RegulatoryControls", Order:=14)>
        Public Property RegulatoryControls() As RegulatoryControlType()
            Get
                Return Me.regulatoryControlsField
            End Get
            Set(ByVal value As RegulatoryControlType())
                Me.regulatoryControlsField = value
                Me.RaisePropertyChanged("RegulatoryControls")
            End Set
        End Property

        ''' <summary>
        ''' Declaring the event gives the class a hidden backing delegate field named
        ''' PropertyChangedEvent, which RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected, so only this class and classes derived from it can raise the notification;
        ''' every property setter here calls it with its own property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate into a local first, so a handler removed on another thread
            ' between the check and the call cannot leave a Nothing delegate to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing and the notification is skipped
            ' silently.
            If (Not (propertyChanged) Is Nothing) Then
                ' The sender is this instance and the args carry only the property name, so a
                ' handler must read the property to get the new value.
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
    Partial Public Class Payment
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' PaymentType is an enum, so it needs the paired flag below to appear in the XML at all.
        ''' </summary>
        Private paymentTypeField As PaymentType

        ''' <summary>
        ''' If this stays False the Payment element carries only Payor, or is empty when Payor is
        ''' also Nothing.
        ''' </summary>
        Private paymentTypeFieldSpecified As Boolean

        ''' <summary>
        ''' Written after PaymentType because of its Order of 1; a Nothing Payor omits the element.
        ''' </summary>
        Private payorField As Payor

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property PaymentType() As PaymentType
            Get
                Return Me.paymentTypeField
            End Get
            Set(ByVal value As PaymentType)
                Me.paymentTypeField = value
                ' As in the other classes, notification follows the store, and an assignment of
                ' the same value still raises the event.
                Me.RaisePropertyChanged("PaymentType")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property PaymentTypeSpecified() As Boolean
            Get
                Return Me.paymentTypeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.paymentTypeFieldSpecified = value
                Me.RaisePropertyChanged("PaymentTypeSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property Payor() As Payor
            Get
                Return Me.payorField
            End Get
            Set(ByVal value As Payor)
                Me.payorField = value
                Me.RaisePropertyChanged("Payor")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Same local-copy guard as in CustomsClearanceDetail, repeated because each class
            ' keeps its own event and raiser.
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
    Partial Public Class Payor
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The only member of Payor; leaving it as Nothing makes Payor serialize as an empty
        ''' element when Payor itself is set.
        ''' </summary>
        Private responsiblePartyField As Party

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property ResponsibleParty() As Party
            Get
                Return Me.responsiblePartyField
            End Get
            Set(ByVal value As Party)
                Me.responsiblePartyField = value
                Me.RaisePropertyChanged("ResponsibleParty")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Each class carries its own copy of this raiser because the event's backing field is
        ''' private to the declaring class.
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
    Partial Public Class Volume
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Enum units with no usable default meaning; they are written only when UnitsSpecified is
        ''' True.
        ''' </summary>
        Private unitsField As VolumeUnits

        Private unitsFieldSpecified As Boolean

        ''' <summary>
        ''' Decimal keeps the volume amount exact in base ten; its default of 0 is indistinguishable
        ''' from an explicit zero without ValueSpecified.
        ''' </summary>
        Private valueField As Decimal

        ''' <summary>
        ''' For example, Value = 2.5 with this flag False yields a Volume element with no Value
        ''' child, so the amount never reaches the service.
        ''' </summary>
        Private valueFieldSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property Units() As VolumeUnits
            Get
                Return Me.unitsField
            End Get
            Set(ByVal value As VolumeUnits)
                Me.unitsField = value
                Me.RaisePropertyChanged("Units")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property UnitsSpecified() As Boolean
            Get
                Return Me.unitsFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.unitsFieldSpecified = value
                Me.RaisePropertyChanged("UnitsSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property Value() As Decimal
            Get
                ' Returns the field even when ValueSpecified is False, so a consumer gets 0 rather
                ' than any sign that the element was absent.
                Return Me.valueField
            End Get
            Set(ByVal value As Decimal)
                ' Inside this setter the name value refers to the incoming parameter, not to the
                ' Value property, so this line stores the new amount.
                Me.valueField = value
                Me.RaisePropertyChanged("Value")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property ValueSpecified() As Boolean
            Get
                Return Me.valueFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.valueFieldSpecified = value
                Me.RaisePropertyChanged("ValueSpecified")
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
    Partial Public Class FreightShipmentLineItem
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Plain string with no format check here; Nothing omits the Id element.
        ''' </summary>
        Private idField As String

        Private freightClassField As FreightClassType

        ''' <summary>
        ''' Paired flag for the FreightClass enum; without it the class is not sent.
        ''' </summary>
        Private freightClassFieldSpecified As Boolean

        Private packagingField As PhysicalPackagingType

        ''' <summary>
        ''' Paired flag for the Packaging enum, following the same rule.
        ''' </summary>
        Private packagingFieldSpecified As Boolean

        ''' <summary>
        ''' Kept as a string, although it holds a count, because the schema type nonNegativeInteger
        ''' has no direct numeric mapping in XmlSerializer.
        ''' </summary>
        Private piecesField As String

        Private descriptionField As String

        Private weightField As Weight

        Private dimensionsField As Dimensions

        ''' <summary>
        ''' Holds a Volume whose own Units and Value each depend on their Specified flags, so a set
        ''' Volume can still serialize as an empty element.
        ''' </summary>
        Private volumeField As Volume

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set(ByVal value As String)
                Me.idField = value
                Me.RaisePropertyChanged("Id")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property FreightClass() As FreightClassType
            Get
                Return Me.freightClassField
            End Get
            Set(ByVal value As FreightClassType)
                Me.freightClassField = value
                Me.RaisePropertyChanged("FreightClass")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property FreightClassSpecified() As Boolean
            Get
                Return Me.freightClassFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.freightClassFieldSpecified = value
                Me.RaisePropertyChanged("FreightClassSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
        Public Property Packaging() As PhysicalPackagingType
            Get
                Return Me.packagingField
            End Get
            Set(ByVal value As PhysicalPackagingType)
                Me.packagingField = value
                Me.RaisePropertyChanged("Packaging")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property PackagingSpecified() As Boolean
            Get
                Return Me.packagingFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.packagingFieldSpecified = value
                Me.RaisePropertyChanged("PackagingSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", Order:=3)>
        Public Property Pieces() As String
            Get
                ' The string is written as given; setting a value that is not a non-negative whole
                ' number can make serialization fail or the service reject it.
                Return Me.piecesField
            End Get
            Set(ByVal value As String)
                Me.piecesField = value
                Me.RaisePropertyChanged("Pieces")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
                Me.RaisePropertyChanged("Description")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>
        Public Property Weight() As Weight
            Get
                ' Weight, Dimensions and Volume are all optional references here, each omitted
                ' when Nothing.
                Return Me.weightField
            End Get
            Set(ByVal value As Weight)
                Me.weightField = value
                Me.RaisePropertyChanged("Weight")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>
        Public Property Dimensions() As Dimensions
            Get
                Return Me.dimensionsField
            End Get
            Set(ByVal value As Dimensions)
                Me.dimensionsField = value
                Me.RaisePropertyChanged("Dimensions")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>
        Public Property Volume() As Volume
            Get
                Return Me.volumeField
            End Get
            Set(ByVal value As Volume)
                Me.volumeField = value
                ' Notifies with the name Volume, which is also the name of the property's type;
                ' handlers receive only the string.
                Me.RaisePropertyChanged("Volume")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same local-copy guard against a handler being removed between the check and the
            ' call.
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
    Partial Public Class FreightSpecialServicePayment
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Enum naming the special service; it is serialized only while SpecialServiceSpecified is
        ''' True.
        ''' </summary>
        Private specialServiceField As ShipmentSpecialServiceType

        Private specialServiceFieldSpecified As Boolean

        ''' <summary>
        ''' Despite sharing the name PaymentType with Payment, this field holds a
        ''' FreightShipmentRoleType, so values of Payment.PaymentType cannot be assigned here under
        ''' type checking.
        ''' </summary>
        Private paymentTypeField As FreightShipmentRoleType

        ''' <summary>
        ''' Flag for the paymentTypeField enum; both flags in this class default to False, so a new
        ''' instance serializes as an empty element.
        ''' </summary>
        Private paymentTypeFieldSpecified As Boolean

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property SpecialService() As ShipmentSpecialServiceType
            Get
                Return Me.specialServiceField
            End Get
            Set(ByVal value As ShipmentSpecialServiceType)
                Me.specialServiceField = value
                Me.RaisePropertyChanged("SpecialService")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property SpecialServiceSpecified() As Boolean
            Get
                Return Me.specialServiceFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.specialServiceFieldSpecified = value
                Me.RaisePropertyChanged("SpecialServiceSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property PaymentType() As FreightShipmentRoleType
            Get
                ' Returns the stored role value whether or not PaymentTypeSpecified is True.
                Return Me.paymentTypeField
            End Get
            Set(ByVal value As FreightShipmentRoleType)
                Me.paymentTypeField = value
                Me.RaisePropertyChanged("PaymentType")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property PaymentTypeSpecified() As Boolean
            Get
                Return Me.paymentTypeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.paymentTypeFieldSpecified = value
                Me.RaisePropertyChanged("PaymentTypeSpecified")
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
    Partial Public Class LiabilityCoverageDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Coverage type is an enum and needs CoverageTypeSpecified to be written.
        ''' </summary>
        Private coverageTypeField As LiabilityCoverageType

        Private coverageTypeFieldSpecified As Boolean

        ''' <summary>
        ''' The coverage amount as Money; left as Nothing the element is omitted, independently of
        ''' the coverage type flag.
        ''' </summary>
        Private coverageAmountField As Money

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
        Public Property CoverageType() As LiabilityCoverageType
            Get
                Return Me.coverageTypeField
            End Get
            Set(ByVal value As LiabilityCoverageType)
                Me.coverageTypeField = value
                ' Raises the event after storing, matching every other setter in these classes.
                Me.RaisePropertyChanged("CoverageType")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property CoverageTypeSpecified() As Boolean
            Get
                Return Me.coverageTypeFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.coverageTypeFieldSpecified = value
                Me.RaisePropertyChanged("CoverageTypeSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
        Public Property CoverageAmount() As Money
            Get
                Return Me.coverageAmountField
            End Get
            Set(ByVal value As Money)
                Me.coverageAmountField = value
                Me.RaisePropertyChanged("CoverageAmount")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Identical raiser to the other classes; changes to the notification pattern must be
            ' made in each class separately.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class

End Namespace
