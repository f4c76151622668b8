' Defines serializable data classes that carry label, SmartPost, pickup, export and NAFTA
' commodity details to and from the rate web service through XmlSerializer. Each class keeps one
' private backing field per element. Each field is exposed through a property whose setter stores
' the value and then raises PropertyChanged through the class's own RaisePropertyChanged helper.
' Value-type members are paired with a Boolean Specified flag that the serializer reads to decide
' whether the element is written, so callers must set both. ExportDetail nests a
' DestinationControlDetail, and the other classes refer to types declared elsewhere in the
' namespace.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace FedexRateWebReference

''' <summary>
''' Element order in the XML follows the Order values on the properties, 0 through 7 here. Once one
''' member carries Order, XmlSerializer requires every serialized member to carry one, so a new
''' property needs the next unused number. The type namespace attribute qualifies each element of
''' this class, and the designer category keeps the editor in code view.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")> _
<System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")> _
Public Class LabelSpecification
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Enum field that holds the enum's zero value until assigned, which is why the paired flag
    ''' below, not the value, decides whether anything is sent.
    ''' </summary>
    Private labelFormatTypeField As LabelFormatType

    ''' <summary>
    ''' Flag fields default to False, so a freshly built LabelSpecification serializes with none of
    ''' its six enum elements present.
    ''' </summary>
    Private labelFormatTypeFieldSpecified As Boolean

    Private imageTypeField As ShippingDocumentImageType

    Private imageTypeFieldSpecified As Boolean

    Private labelStockTypeField As LabelStockType

    Private labelStockTypeFieldSpecified As Boolean

    Private labelPrintingOrientationField As LabelPrintingOrientationType

    Private labelPrintingOrientationFieldSpecified As Boolean

    Private labelRotationField As LabelRotationType

    Private labelRotationFieldSpecified As Boolean

    Private labelOrderField As LabelOrderType

    Private labelOrderFieldSpecified As Boolean

    ''' <summary>
    ''' Reference-typed members have no Specified partner: XmlSerializer omits the element while the
    ''' field is Nothing and writes it once an object is assigned.
    ''' </summary>
    Private printedLabelOriginField As ContactAndAddress

    Private customerSpecifiedDetailField As CustomerSpecifiedLabelDetail

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
    Public Property LabelFormatType() As LabelFormatType
        Get
            Return Me.labelFormatTypeField
        End Get
        Set(ByVal value As LabelFormatType)
            Me.labelFormatTypeField = value
            ' The event fires after the field is written, so a handler reading LabelFormatType
            ' sees the new value; it fires on every assignment, even when the value is unchanged.
            Me.RaisePropertyChanged("LabelFormatType")
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps this flag out of the XML. XmlSerializer matches it by name to
    ''' LabelFormatType, writes that element only while the flag is True, and sets it True when the
    ''' element is read back. For example, assigning LabelFormatType alone leaves this False, so the
    ''' output carries no LabelFormatType element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property LabelFormatTypeSpecified() As Boolean
        Get
            Return Me.labelFormatTypeFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            ' Setting the flag does not touch the value; turning it on without assigning
            ' LabelFormatType sends the enum's zero value.
            Me.labelFormatTypeFieldSpecified = value
            Me.RaisePropertyChanged("LabelFormatTypeSpecified")
        End Set
    End Property

    ''' <summary>
    ''' Same value-plus-flag pairing as LabelFormatType; ImageTypeSpecified must be True for this
    ''' element to be emitted at position 1.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>
    Public Property ImageType() As ShippingDocumentImageType
        Get
            Return Me.imageTypeField
        End Get
        Set(ByVal value As ShippingDocumentImageType)
            Me.imageTypeField = value
            Me.RaisePropertyChanged("ImageType")
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property ImageTypeSpecified() As Boolean
        Get
            Return Me.imageTypeFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.imageTypeFieldSpecified = value
            Me.RaisePropertyChanged("ImageTypeSpecified")
        End Set
    End Property

    ''' <summary>
    ''' Written at position 2 only while LabelStockTypeSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>
    Public Property LabelStockType() As LabelStockType
        Get
            Return Me.labelStockTypeField
        End Get
        Set(ByVal value As LabelStockType)
            Me.labelStockTypeField = value
            Me.RaisePropertyChanged("LabelStockType")
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property LabelStockTypeSpecified() As Boolean
        Get
            Return Me.labelStockTypeFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.labelStockTypeFieldSpecified = value
            Me.RaisePropertyChanged("LabelStockTypeSpecified")
        End Set
    End Property

    ''' <summary>
    ''' Written at position 3 only while LabelPrintingOrientationSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>
    Public Property LabelPrintingOrientation() As LabelPrintingOrientationType
        Get
            Return Me.labelPrintingOrientationField
        End Get
        Set(ByVal value As LabelPrintingOrientationType)
            Me.labelPrintingOrientationField = value
            Me.RaisePropertyChanged("LabelPrintingOrientation")
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property LabelPrintingOrientationSpecified() As Boolean
        Get
            Return Me.labelPrintingOrientationFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.labelPrintingOrientationFieldSpecified = value
            Me.RaisePropertyChanged("LabelPrintingOrientationSpecified")
        End Set
    End Property

    ''' <summary>
    ''' Written at position 4 only while LabelRotationSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>
    Public Property LabelRotation() As LabelRotationType
        Get
            Return Me.labelRotationField
        End Get
        Set(ByVal value As LabelRotationType)
            Me.labelRotationField = value
            Me.RaisePropertyChanged("LabelRotation")
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property LabelRotationSpecified() As Boolean
        Get
            Return Me.labelRotationFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.labelRotationFieldSpecified = value
            Me.RaisePropertyChanged("LabelRotationSpecified")
        End Set
    End Property

    ''' <summary>
    ''' Written at position 5 only while LabelOrderSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>
    Public Property LabelOrder() As LabelOrderType
        Get
            Return Me.labelOrderField
        End Get
        Set(ByVal value As LabelOrderType)
            Me.labelOrderField = value
            Me.RaisePropertyChanged("LabelOrder")
        End Set
    End Property

    ''' <summary>
    ''' After deserialization, this reads True exactly when the incoming XML contained a LabelOrder
    ''' element, which lets a caller tell an absent element from one carrying the enum's zero value.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property LabelOrderSpecified() As Boolean
        Get
            Return Me.labelOrderFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.labelOrderFieldSpecified = value
            Me.RaisePropertyChanged("LabelOrderSpecified")
        End Set
    End Property

    ''' <summary>
    ''' Stored by reference, so later edits to the ContactAndAddress object's own members are
    ''' serialized but raise no event on this class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>
    Public Property PrintedLabelOrigin() As ContactAndAddress
        Get
            Return Me.printedLabelOriginField
        End Get
        Set(ByVal value As ContactAndAddress)
            Me.printedLabelOriginField = value
            Me.RaisePropertyChanged("PrintedLabelOrigin")
        End Set
    End Property

    ''' <summary>
    ''' Last element, Order 7; leaving it Nothing omits the whole customer-specified block.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=7)>
    Public Property CustomerSpecifiedDetail() As CustomerSpecifiedLabelDetail
        Get
            Return Me.customerSpecifiedDetailField
        End Get
        Set(ByVal value As CustomerSpecifiedLabelDetail)
            Me.customerSpecifiedDetailField = value
            Me.RaisePropertyChanged("CustomerSpecifiedDetail")
        End Set
    End Property

    ''' <summary>
    ''' Public event required by INotifyPropertyChanged. Subscribers receive the literal string each
    ''' setter passes, so renaming a property means changing that literal too.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Shared by every setter in this class and Protected so a derived class can raise
    ''' notifications for its own members. RaiseEvent does nothing when no handler is attached, so
    ''' setters work without subscribers.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Mixes one array member, two flagged enums and two strings; its five elements serialize in Order
''' 0 to 4.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")> _
<System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")> _
Public Class SmartPostShipmentDetail
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Array field stored as given, so editing its entries after assignment raises no
    ''' PropertyChanged.
    ''' </summary>
    Private processingOptionsRequestedField() As SmartPostShipmentProcessingOptionType

    Private indiciaField As SmartPostIndiciaType

    Private indiciaFieldSpecified As Boolean

    Private ancillaryEndorsementField As SmartPostAncillaryEndorsementType

    Private ancillaryEndorsementFieldSpecified As Boolean

    Private hubIdField As String

    Private customerManifestIdField As String

    ''' <summary>
    ''' XmlArray writes a ProcessingOptionsRequested wrapper element containing one Options child
    ''' per entry. A Nothing array omits the wrapper entirely, while an empty array writes an empty
    ''' wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayAttribute(Order:=0), _
     System.Xml.Serialization.XmlArrayItemAttribute("Options", IsNullable:=False)> _
    Public Property ProcessingOptionsRequested() As SmartPostShipmentProcessingOptionType()
        Get
            Return Me.processingOptionsRequestedField
        End Get
        Set(ByVal value() As SmartPostShipmentProcessingOptionType)
            Me.processingOptionsRequestedField = value
            Me.RaisePropertyChanged("ProcessingOptionsRequested")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property Indicia() As SmartPostIndiciaType
        Get
            Return Me.indiciaField
        End Get
        Set(ByVal value As SmartPostIndiciaType)
            Me.indiciaField = value
            Me.RaisePropertyChanged("Indicia")
        End Set
    End Property

    ''' <summary>
    ''' Controls whether Indicia is written; Indicia's setter leaves this flag unchanged, so both
    ''' must be assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property IndiciaSpecified() As Boolean
        Get
            Return Me.indiciaFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.indiciaFieldSpecified = value
            Me.RaisePropertyChanged("IndiciaSpecified")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property AncillaryEndorsement() As SmartPostAncillaryEndorsementType
        Get
            Return Me.ancillaryEndorsementField
        End Get
        Set(ByVal value As SmartPostAncillaryEndorsementType)
            Me.ancillaryEndorsementField = value
            Me.RaisePropertyChanged("AncillaryEndorsement")
        End Set
    End Property

    ''' <summary>
    ''' Same pairing for AncillaryEndorsement; the serializer skips position 2 while this is False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property AncillaryEndorsementSpecified() As Boolean
        Get
            Return Me.ancillaryEndorsementFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.ancillaryEndorsementFieldSpecified = value
            Me.RaisePropertyChanged("AncillaryEndorsementSpecified")
        End Set
    End Property

    ''' <summary>
    ''' Strings need no flag: Nothing omits the element, while an empty string still writes an empty
    ''' HubId element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
    Public Property HubId() As String
        Get
            Return Me.hubIdField
        End Get
        Set(ByVal value As String)
            Me.hubIdField = value
            Me.RaisePropertyChanged("HubId")
        End Set
    End Property

    ''' <summary>
    ''' Final element at Order 4, omitted while Nothing like HubId.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
    Public Property CustomerManifestId() As String
        Get
            Return Me.customerManifestIdField
        End Get
        Set(ByVal value As String)
            Me.customerManifestIdField = value
            Me.RaisePropertyChanged("CustomerManifestId")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Carries two DateTime members and two enums, each with a flag; CourierInstructions is the only
''' member omitted simply by being Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")> _
<System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")> _
Public Class PickupDetail
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' DateTime defaults to DateTime.MinValue. If ReadyDateTimeSpecified is turned on without a
    ''' time being assigned, that minimum date is transmitted.
    ''' </summary>
    Private readyDateTimeField As System.DateTime

    Private readyDateTimeFieldSpecified As Boolean

    Private latestPickupDateTimeField As System.DateTime

    Private latestPickupDateTimeFieldSpecified As Boolean

    Private courierInstructionsField As String

    Private requestTypeField As PickupRequestType

    Private requestTypeFieldSpecified As Boolean

    Private requestSourceField As PickupRequestSourceType

    Private requestSourceFieldSpecified As Boolean

    ''' <summary>
    ''' XmlSerializer writes DateTime as xs:dateTime text, and the value's Kind decides the suffix:
    ''' Utc adds Z, Local adds the machine's offset, and Unspecified adds none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property ReadyDateTime() As System.DateTime
        Get
            Return Me.readyDateTimeField
        End Get
        Set(ByVal value As System.DateTime)
            Me.readyDateTimeField = value
            Me.RaisePropertyChanged("ReadyDateTime")
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ReadyDateTimeSpecified() As Boolean
        Get
            Return Me.readyDateTimeFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.readyDateTimeFieldSpecified = value
            Me.RaisePropertyChanged("ReadyDateTimeSpecified")
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any value, with no check against ReadyDateTime.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property LatestPickupDateTime() As System.DateTime
        Get
            Return Me.latestPickupDateTimeField
        End Get
        Set(ByVal value As System.DateTime)
            Me.latestPickupDateTimeField = value
            Me.RaisePropertyChanged("LatestPickupDateTime")
        End Set
    End Property

    ''' <summary>
    ''' Independent of ReadyDateTimeSpecified, so either time can be sent without the other.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property LatestPickupDateTimeSpecified() As Boolean
        Get
            Return Me.latestPickupDateTimeFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.latestPickupDateTimeFieldSpecified = value
            Me.RaisePropertyChanged("LatestPickupDateTimeSpecified")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property CourierInstructions() As String
        Get
            Return Me.courierInstructionsField
        End Get
        Set(ByVal value As String)
            Me.courierInstructionsField = value
            Me.RaisePropertyChanged("CourierInstructions")
        End Set
    End Property

    ''' <summary>
    ''' Enum element at position 3, emitted only when RequestTypeSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
    Public Property RequestType() As PickupRequestType
        Get
            Return Me.requestTypeField
        End Get
        Set(ByVal value As PickupRequestType)
            Me.requestTypeField = value
            Me.RaisePropertyChanged("RequestType")
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property RequestTypeSpecified() As Boolean
        Get
            Return Me.requestTypeFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.requestTypeFieldSpecified = value
            Me.RaisePropertyChanged("RequestTypeSpecified")
        End Set
    End Property

    ''' <summary>
    ''' Enum element at position 4, emitted only when RequestSourceSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
    Public Property RequestSource() As PickupRequestSourceType
        Get
            Return Me.requestSourceField
        End Get
        Set(ByVal value As PickupRequestSourceType)
            Me.requestSourceField = value
            Me.RaisePropertyChanged("RequestSource")
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property RequestSourceSpecified() As Boolean
        Get
            Return Me.requestSourceFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.requestSourceFieldSpecified = value
            Me.RaisePropertyChanged("RequestSourceSpecified")
        End Set
    End Property

    ''' <summary>
    ''' Each class declares its own event and helper because none shares a base class beyond Object.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Held by ExportDetail.DestinationControlDetail; it has no flagged members, so every element is
''' omitted only by leaving it Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")> _
Public Class DestinationControlDetail
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged

    Private statementTypesField() As DestinationControlStatementType

    ''' <summary>
    ''' A single String, so any list of countries has to be carried in one text value.
    ''' </summary>
    Private destinationCountriesField As String

    Private endUserField As String

    ''' <summary>
    ''' Unlike ProcessingOptionsRequested, this uses XmlElement on an array. Each entry becomes its
    ''' own sibling StatementTypes element with no wrapper: two entries produce two StatementTypes
    ''' elements in a row, and Nothing or an empty array produces none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("StatementTypes", Order:=0)> _
    Public Property StatementTypes() As DestinationControlStatementType()
        Get
            Return Me.statementTypesField
        End Get
        Set(ByVal value() As DestinationControlStatementType)
            Me.statementTypesField = value
            Me.RaisePropertyChanged("StatementTypes")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property DestinationCountries() As String
        Get
            Return Me.destinationCountriesField
        End Get
        Set(ByVal value As String)
            Me.destinationCountriesField = value
            Me.RaisePropertyChanged("DestinationCountries")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property EndUser() As String
        Get
            Return Me.endUserField
        End Get
        Set(ByVal value As String)
            Me.endUserField = value
            Me.RaisePropertyChanged("EndUser")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Combines one flagged enum, two strings and a nested DestinationControlDetail, serialized in
''' Order 0 to 3.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")> _
Public Class ExportDetail
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged

    Private b13AFilingOptionField As B13AFilingOptionType

    ''' <summary>
    ''' The B13AFilingOption element is written only while this flag is True.
    ''' </summary>
    Private b13AFilingOptionFieldSpecified As Boolean

    Private exportComplianceStatementField As String

    Private permitNumberField As String

    Private destinationControlDetailField As DestinationControlDetail

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property B13AFilingOption() As B13AFilingOptionType
        Get
            Return Me.b13AFilingOptionField
        End Get
        Set(ByVal value As B13AFilingOptionType)
            Me.b13AFilingOptionField = value
            Me.RaisePropertyChanged("B13AFilingOption")
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property B13AFilingOptionSpecified() As Boolean
        Get
            Return Me.b13AFilingOptionFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.b13AFilingOptionFieldSpecified = value
            Me.RaisePropertyChanged("B13AFilingOptionSpecified")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property ExportComplianceStatement() As String
        Get
            Return Me.exportComplianceStatementField
        End Get
        Set(ByVal value As String)
            Me.exportComplianceStatementField = value
            Me.RaisePropertyChanged("ExportComplianceStatement")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property PermitNumber() As String
        Get
            Return Me.permitNumberField
        End Get
        Set(ByVal value As String)
            Me.permitNumberField = value
            Me.RaisePropertyChanged("PermitNumber")
        End Set
    End Property

    ''' <summary>
    ''' Nested object: leaving it Nothing drops the whole destination control block, and when set,
    ''' its StatementTypes, DestinationCountries and EndUser are written inside this element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
    Public Property DestinationControlDetail() As DestinationControlDetail
        Get
            Return Me.destinationControlDetailField
        End Get
        Set(ByVal value As DestinationControlDetail)
            Me.destinationControlDetailField = value
            Me.RaisePropertyChanged("DestinationControlDetail")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

''' <summary>
''' Has three flagged enums plus a producer id string and a DateRange object; only ProducerId and
''' NetCostDateRange are omitted by being Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")> _
<System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")> _
Public Class NaftaCommodityDetail
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged

    Private preferenceCriterionField As NaftaPreferenceCriterionCode

    Private preferenceCriterionFieldSpecified As Boolean

    Private producerDeterminationField As NaftaProducerDeterminationCode

    Private producerDeterminationFieldSpecified As Boolean

    Private producerIdField As String

    Private netCostMethodField As NaftaNetCostMethodCode

    Private netCostMethodFieldSpecified As Boolean

    Private netCostDateRangeField As DateRange

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property PreferenceCriterion() As NaftaPreferenceCriterionCode
        Get
            Return Me.preferenceCriterionField
        End Get
        Set(ByVal value As NaftaPreferenceCriterionCode)
            Me.preferenceCriterionField = value
            Me.RaisePropertyChanged("PreferenceCriterion")
        End Set
    End Property

    ''' <summary>
    ''' Governs the PreferenceCriterion element at position 0; deserialization sets it True when
    ''' that element is present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property PreferenceCriterionSpecified() As Boolean
        Get
            Return Me.preferenceCriterionFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.preferenceCriterionFieldSpecified = value
            Me.RaisePropertyChanged("PreferenceCriterionSpecified")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property ProducerDetermination() As NaftaProducerDeterminationCode
        Get
            Return Me.producerDeterminationField
        End Get
        Set(ByVal value As NaftaProducerDeterminationCode)
            Me.producerDeterminationField = value
            Me.RaisePropertyChanged("ProducerDetermination")
        End Set
    End Property

    ''' <summary>
    ''' Governs ProducerDetermination at position 1; setting the enum alone leaves this False and
    ''' the element unsent.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ProducerDeterminationSpecified() As Boolean
        Get
            Return Me.producerDeterminationFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.producerDeterminationFieldSpecified = value
            Me.RaisePropertyChanged("ProducerDeterminationSpecified")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property ProducerId() As String
        Get
            Return Me.producerIdField
        End Get
        Set(ByVal value As String)
            Me.producerIdField = value
            Me.RaisePropertyChanged("ProducerId")
        End Set
    End Property

    ''' <summary>
    ''' Enum at position 3 that sits between the ProducerId string and the NetCostDateRange object;
    ''' it is emitted only with NetCostMethodSpecified True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
    Public Property NetCostMethod() As NaftaNetCostMethodCode
        Get
            Return Me.netCostMethodField
        End Get
        Set(ByVal value As NaftaNetCostMethodCode)
            Me.netCostMethodField = value
            Me.RaisePropertyChanged("NetCostMethod")
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NetCostMethodSpecified() As Boolean
        Get
            Return Me.netCostMethodFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.netCostMethodFieldSpecified = value
            Me.RaisePropertyChanged("NetCostMethodSpecified")
        End Set
    End Property

    ''' <summary>
    ''' DateRange is a reference type, so no flag exists: Nothing omits the element and any assigned
    ''' object is written in full.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
    Public Property NetCostDateRange() As DateRange
        Get
            Return Me.netCostDateRangeField
        End Get
        Set(ByVal value As DateRange)
            Me.netCostDateRangeField = value
            Me.RaisePropertyChanged("NetCostDateRange")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Each setter in NaftaCommodityDetail calls this after storing the value, passing its own
    ''' property name, which handlers can compare against the names of these members.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

End Namespace
