' Holds request data for the rate service as plain XML-serializable classes:
' ShippingDocumentSpecification nests CertificateOfOriginDetail among its document details, and
' CustomerSpecifiedLabelDetail collects arrays of ConfigurableLabelReferenceEntry,
' RegulatoryLabelContentDetail and AdditionalLabelsDetail. Each class keeps private backing fields
' behind public properties whose XmlElementAttribute Order values fix the element sequence
' XmlSerializer writes and expects. Every setter stores its value first and then raises
' PropertyChanged with the property's name through the class's own RaisePropertyChanged. Some
' properties pair with a Boolean ...Specified flag, marked XmlIgnore, that decides whether the
' serializer emits that element at all.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace FedexRateWebReference

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class CertificateOfOriginDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Serialized first (Order 0) inside the certificate element; while it is Nothing,
        ''' XmlSerializer writes no DocumentFormat element at all.
        ''' </summary>
        Private documentFormatField As ShippingDocumentFormat

        ''' <summary>
        ''' Because the property uses XmlElementAttribute instead of XmlArrayAttribute, each item
        ''' becomes its own CustomerImageUsages element placed directly under the parent, with no
        ''' wrapper element; a Nothing or empty array writes none.
        ''' </summary>
        Private customerImageUsagesField() As CustomerImageUsage

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DocumentFormat() As ShippingDocumentFormat
            Get
                ' Returns the stored reference itself, so a caller that changes the returned
                ' object changes this instance without any PropertyChanged notification.
                Return Me.documentFormatField
            End Get
            Set
                ' The field is written before the event fires, so a handler that reads
                ' DocumentFormat during the callback already sees the new value.
                Me.documentFormatField = value
                ' There is no comparison with the old value: assigning the same object again still
                ' raises PropertyChanged, and assigning Nothing raises it too.
                Me.RaisePropertyChanged("DocumentFormat")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CustomerImageUsages", Order:=1)>  _
        Public Property CustomerImageUsages() As CustomerImageUsage()
            Get
                ' Hands out the array itself rather than a copy; replacing an element inside it
                ' bypasses the setter, so listeners hear nothing.
                Return Me.customerImageUsagesField
            End Get
            Set
                ' Keeps the caller's array reference, so later edits the caller makes to that
                ' array show up here without an event.
                Me.customerImageUsagesField = value
                ' The name passed is a string literal matched to the property by hand; renaming
                ' the property without changing this literal sends listeners the old name.
                Me.RaisePropertyChanged("CustomerImageUsages")
            End Set
        End Property

        ''' <summary>
        ''' Fulfils INotifyPropertyChanged; handlers receive this instance as sender and the changed
        ''' property's name in the event arguments.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected because a VB event can only be raised by its declaring class, so a derived
        ''' class must call this helper to announce its own changes; the argument is passed through
        ''' unchecked, Nothing included.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent with no attached handlers does nothing, so the setters work unsubscribed;
            ' XmlSerializer fills objects through these same setters, so deserializing also raises
            ' events for any handler already attached.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class ShippingDocumentSpecification
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Requested document types, written as repeated ShippingDocumentTypes elements first in
        ''' the sequence; the other eleven element members follow at Orders 1 to 11.
        ''' </summary>
        Private shippingDocumentTypesField() As RequestedShippingDocumentType

        ''' <summary>
        ''' Nests the CertificateOfOriginDetail class above; once set, XmlSerializer writes its
        ''' DocumentFormat and CustomerImageUsages children inside a CertificateOfOrigin element at
        ''' Order 1.
        ''' </summary>
        Private certificateOfOriginField As CertificateOfOriginDetail

        Private commercialInvoiceDetailField As CommercialInvoiceDetail

        ''' <summary>
        ''' This field and the next both hold CustomDocumentDetail arrays but serialize under
        ''' different repeated element names, CustomPackageDocumentDetail at Order 3 and
        ''' CustomShipmentDocumentDetail at Order 4, so the array an item is placed in decides which
        ''' element it is written as.
        ''' </summary>
        Private customPackageDocumentDetailField() As CustomDocumentDetail

        Private customShipmentDocumentDetailField() As CustomDocumentDetail

        Private exportDeclarationDetailField As ExportDeclarationDetail

        Private generalAgencyAgreementDetailField As GeneralAgencyAgreementDetail

        Private naftaCertificateOfOriginDetailField As NaftaCertificateOfOriginDetail

        Private op900DetailField As Op900Detail

        Private dangerousGoodsShippersDeclarationDetailField As DangerousGoodsShippersDeclarationDetail

        Private freightAddressLabelDetailField As FreightAddressLabelDetail

        Private returnInstructionsDetailField As ReturnInstructionsDetail

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ShippingDocumentTypes", Order:=0)>  _
        Public Property ShippingDocumentTypes() As RequestedShippingDocumentType()
            Get
                ' Returns the same array instance last assigned, so listeners are notified only
                ' when the whole array is replaced through the setter.
                Return Me.shippingDocumentTypesField
            End Get
            Set
                Me.shippingDocumentTypesField = value
                Me.RaisePropertyChanged("ShippingDocumentTypes")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CertificateOfOrigin() As CertificateOfOriginDetail
            Get
                ' No lazy creation happens here: the getter returns Nothing until something
                ' assigns a value, so callers must create a CertificateOfOriginDetail before
                ' setting properties on it.
                Return Me.certificateOfOriginField
            End Get
            Set
                Me.certificateOfOriginField = value
                Me.RaisePropertyChanged("CertificateOfOrigin")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CommercialInvoiceDetail() As CommercialInvoiceDetail
            Get
                ' Reading back returns the very object that was assigned, not a copy.
                Return Me.commercialInvoiceDetailField
            End Get
            Set
                Me.commercialInvoiceDetailField = value
                Me.RaisePropertyChanged("CommercialInvoiceDetail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CustomPackageDocumentDetail", Order:=3)>  _
        Public Property CustomPackageDocumentDetail() As CustomDocumentDetail()
            Get
                Return Me.customPackageDocumentDetailField
            End Get
            Set
                Me.customPackageDocumentDetailField = value
                Me.RaisePropertyChanged("CustomPackageDocumentDetail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CustomShipmentDocumentDetail", Order:=4)>  _
        Public Property CustomShipmentDocumentDetail() As CustomDocumentDetail()
            Get
                Return Me.customShipmentDocumentDetailField
            End Get
            Set
                Me.customShipmentDocumentDetailField = value
                Me.RaisePropertyChanged("CustomShipmentDocumentDetail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property ExportDeclarationDetail() As ExportDeclarationDetail
            Get
                Return Me.exportDeclarationDetailField
            End Get
            Set
                Me.exportDeclarationDetailField = value
                Me.RaisePropertyChanged("ExportDeclarationDetail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property GeneralAgencyAgreementDetail() As GeneralAgencyAgreementDetail
            Get
                Return Me.generalAgencyAgreementDetailField
            End Get
            Set
                Me.generalAgencyAgreementDetailField = value
                Me.RaisePropertyChanged("GeneralAgencyAgreementDetail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property NaftaCertificateOfOriginDetail() As NaftaCertificateOfOriginDetail
            Get
                Return Me.naftaCertificateOfOriginDetailField
            End Get
            Set
                Me.naftaCertificateOfOriginDetailField = value
                ' Changes made later inside the nested object do not pass through this setter, so
                ' this instance raises nothing for them.
                Me.RaisePropertyChanged("NaftaCertificateOfOriginDetail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Op900Detail() As Op900Detail
            Get
                Return Me.op900DetailField
            End Get
            Set
                Me.op900DetailField = value
                Me.RaisePropertyChanged("Op900Detail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property DangerousGoodsShippersDeclarationDetail() As DangerousGoodsShippersDeclarationDetail
            Get
                Return Me.dangerousGoodsShippersDeclarationDetailField
            End Get
            Set
                Me.dangerousGoodsShippersDeclarationDetailField = value
                Me.RaisePropertyChanged("DangerousGoodsShippersDeclarationDetail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property FreightAddressLabelDetail() As FreightAddressLabelDetail
            Get
                Return Me.freightAddressLabelDetailField
            End Get
            Set
                Me.freightAddressLabelDetailField = value
                Me.RaisePropertyChanged("FreightAddressLabelDetail")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property ReturnInstructionsDetail() As ReturnInstructionsDetail
            Get
                Return Me.returnInstructionsDetailField
            End Get
            Set
                ' ReturnInstructionsDetail takes the highest Order, 11; a new element member needs
                ' its own Order too, because XmlSerializer refuses a type where only some element
                ' members set Order.
                Me.returnInstructionsDetailField = value
                Me.RaisePropertyChanged("ReturnInstructionsDetail")
            End Set
        End Property

        ''' <summary>
        ''' Declared again in each class here, since each inherits directly from Object and shares
        ''' no base that could supply the event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Creates a new PropertyChangedEventArgs per call, even when nobody is subscribed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class AdditionalLabelsDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Type sits at Order 0, but the field alone never decides output: XmlSerializer writes the
        ''' Type element only while TypeSpecified is True.
        ''' </summary>
        Private typeField As AdditionalLabelsType

        ''' <summary>
        ''' Companion flag found by XmlSerializer through the Specified naming pattern: True on
        ''' write emits Type, and on read the serializer sets it True when a Type element was
        ''' present. It starts False, so assigning Type alone sends nothing.
        ''' </summary>
        Private typeFieldSpecified As Boolean

        ''' <summary>
        ''' Holds a nonNegativeInteger as text; assigning the string 2 makes 2 the Count element's
        ''' content, and the setter does no parsing or range check, so any text is carried as given.
        ''' </summary>
        Private countField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As AdditionalLabelsType
            Get
                Return Me.typeField
            End Get
            Set
                ' Leaves typeFieldSpecified unchanged, so a caller must also set TypeSpecified;
                ' the two assignments raise two separate events.
                Me.typeField = value
                Me.RaisePropertyChanged("Type")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TypeSpecified() As Boolean
            Get
                ' XmlIgnoreAttribute keeps this flag out of the XML itself, and with no Order it
                ' stays outside the element sequence rule.
                Return Me.typeFieldSpecified
            End Get
            Set
                Me.typeFieldSpecified = value
                Me.RaisePropertyChanged("TypeSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1, DataType:="nonNegativeInteger")>  _
        Public Property Count() As String
            Get
                ' Returns Nothing until a count is assigned, in which case no Count element is
                ' written.
                Return Me.countField
            End Get
            Set
                Me.countField = value
                Me.RaisePropertyChanged("Count")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same helper shape as the other classes; the property name argument is the only data
            ' carried.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/rate/v24")>  _
    Partial Public Class RegulatoryLabelContentDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Uses the same Type plus TypeSpecified pairing as AdditionalLabelsDetail, followed by a
        ''' GenerationOptions array at Order 1.
        ''' </summary>
        Private typeField As RegulatoryLabelType

        Private typeFieldSpecified As Boolean

        ''' <summary>
        ''' Each option becomes a repeated GenerationOptions element, written in the order the items
        ''' sit in the array.
        ''' </summary>
        Private generationOptionsField() As CustomerSpecifiedLabelGenerationOptionType

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Type() As RegulatoryLabelType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
                ' As with AdditionalLabelsDetail, setting Type does not set TypeSpecified; both
                ' are needed for the element to appear.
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
        <System.Xml.Serialization.XmlElementAttribute("GenerationOptions", Order:=1)>  _
        Public Property GenerationOptions() As CustomerSpecifiedLabelGenerationOptionType()
            Get
                Return Me.generationOptionsField
            End Get
            Set
                Me.generationOptionsField = value
                Me.RaisePropertyChanged("GenerationOptions")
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
    Partial Public Class ConfigurableLabelReferenceEntry
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' ZoneNumber uses the positiveInteger schema type but is stored as String, and the setter
        ''' checks nothing, so the text is carried exactly as assigned.
        ''' </summary>
        Private zoneNumberField As String

        ''' <summary>
        ''' Header, DataField and LiteralValue are free text at Orders 1 to 3; each left as Nothing
        ''' is omitted, so an entry may carry any subset of them.
        ''' </summary>
        Private headerField As String

        Private dataFieldField As String

        Private literalValueField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0, DataType:="positiveInteger")>  _
        Public Property ZoneNumber() As String
            Get
                Return Me.zoneNumberField
            End Get
            Set
                Me.zoneNumberField = value
                Me.RaisePropertyChanged("ZoneNumber")
            End Set
        End Property

        '''<remarks/>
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

        '''<remarks/>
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

        '''<remarks/>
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
    Partial Public Class CustomerSpecifiedLabelDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Ten element members at Orders 0 to 9 plus two XmlIgnore flags make up this class;
        ''' DocTabContent is written first.
        ''' </summary>
        Private docTabContentField As DocTabContent

        ''' <summary>
        ''' Emitted at Order 1 only while CustomContentPositionSpecified is True; otherwise the
        ''' field's value is ignored on write.
        ''' </summary>
        Private customContentPositionField As RelativeVerticalPositionType

        ''' <summary>
        ''' Set True by XmlSerializer when reading a document that contains CustomContentPosition,
        ''' so callers can tell an absent position from a default one.
        ''' </summary>
        Private customContentPositionFieldSpecified As Boolean

        Private customContentField As CustomLabelDetail

        ''' <summary>
        ''' Array of the ConfigurableLabelReferenceEntry class above, each item written as a
        ''' repeated ConfigurableReferenceEntries element with no wrapper.
        ''' </summary>
        Private configurableReferenceEntriesField() As ConfigurableLabelReferenceEntry

        Private maskedDataField() As LabelMaskableDataType

        ''' <summary>
        ''' Same gating as the position: SecondaryBarcode at Order 5 appears only while
        ''' secondaryBarcodeFieldSpecified is True.
        ''' </summary>
        Private secondaryBarcodeField As SecondaryBarcodeType

        Private secondaryBarcodeFieldSpecified As Boolean

        Private termsAndConditionsLocalizationField As Localization

        ''' <summary>
        ''' Items are the RegulatoryLabelContentDetail class above, so each regulatory label carries
        ''' its own Specified-gated Type inside this detail.
        ''' </summary>
        Private regulatoryLabelsField() As RegulatoryLabelContentDetail

        ''' <summary>
        ''' Items are the AdditionalLabelsDetail class above; each item's Count and Type are
        ''' serialized independently of the others.
        ''' </summary>
        Private additionalLabelsField() As AdditionalLabelsDetail

        ''' <summary>
        ''' Last element, Order 9, held as nonNegativeInteger text like the Count property above;
        ''' Nothing leaves it out.
        ''' </summary>
        Private airWaybillSuppressionCountField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DocTabContent() As DocTabContent
            Get
                Return Me.docTabContentField
            End Get
            Set
                Me.docTabContentField = value
                Me.RaisePropertyChanged("DocTabContent")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CustomContentPosition() As RelativeVerticalPositionType
            Get
                Return Me.customContentPositionField
            End Get
            Set
                ' Assigning a position leaves CustomContentPositionSpecified False, so the element
                ' is still not written until that flag is set.
                Me.customContentPositionField = value
                Me.RaisePropertyChanged("CustomContentPosition")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CustomContentPositionSpecified() As Boolean
            Get
                Return Me.customContentPositionFieldSpecified
            End Get
            Set
                ' Setting the flag True without ever assigning the position writes whatever the
                ' field holds, its default when never assigned.
                Me.customContentPositionFieldSpecified = value
                Me.RaisePropertyChanged("CustomContentPositionSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CustomContent() As CustomLabelDetail
            Get
                Return Me.customContentField
            End Get
            Set
                Me.customContentField = value
                Me.RaisePropertyChanged("CustomContent")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ConfigurableReferenceEntries", Order:=3)>  _
        Public Property ConfigurableReferenceEntries() As ConfigurableLabelReferenceEntry()
            Get
                ' Returns the stored array, so per-item edits bypass PropertyChanged; only
                ' replacing the whole array notifies.
                Return Me.configurableReferenceEntriesField
            End Get
            Set
                Me.configurableReferenceEntriesField = value
                Me.RaisePropertyChanged("ConfigurableReferenceEntries")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("MaskedData", Order:=4)>  _
        Public Property MaskedData() As LabelMaskableDataType()
            Get
                Return Me.maskedDataField
            End Get
            Set
                Me.maskedDataField = value
                Me.RaisePropertyChanged("MaskedData")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property SecondaryBarcode() As SecondaryBarcodeType
            Get
                Return Me.secondaryBarcodeField
            End Get
            Set
                Me.secondaryBarcodeField = value
                Me.RaisePropertyChanged("SecondaryBarcode")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SecondaryBarcodeSpecified() As Boolean
            Get
                Return Me.secondaryBarcodeFieldSpecified
            End Get
            Set
                ' Toggling this flag raises its own event even though it changes no serialized
                ' value directly, only whether SecondaryBarcode is written.
                Me.secondaryBarcodeFieldSpecified = value
                Me.RaisePropertyChanged("SecondaryBarcodeSpecified")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property TermsAndConditionsLocalization() As Localization
            Get
                Return Me.termsAndConditionsLocalizationField
            End Get
            Set
                Me.termsAndConditionsLocalizationField = value
                Me.RaisePropertyChanged("TermsAndConditionsLocalization")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("RegulatoryLabels", Order:=7)>  _
        Public Property RegulatoryLabels() As RegulatoryLabelContentDetail()
            Get
                Return Me.regulatoryLabelsField
            End Get
            Set
                Me.regulatoryLabelsField = value
                Me.RaisePropertyChanged("RegulatoryLabels")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("AdditionalLabels", Order:=8)>  _
        Public Property AdditionalLabels() As AdditionalLabelsDetail()
            Get
                Return Me.additionalLabelsField
            End Get
            Set
                Me.additionalLabelsField = value
                Me.RaisePropertyChanged("AdditionalLabels")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9, DataType:="nonNegativeInteger")>  _
        Public Property AirWaybillSuppressionCount() As String
            Get
                Return Me.airWaybillSuppressionCountField
            End Get
            Set
                ' No check that the text is a non-negative integer; the string is stored and later
                ' serialized exactly as given.
                Me.airWaybillSuppressionCountField = value
                Me.RaisePropertyChanged("AirWaybillSuppressionCount")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Raised synchronously on the caller's thread; a handler that throws propagates out of
            ' the setter after the field has already changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
