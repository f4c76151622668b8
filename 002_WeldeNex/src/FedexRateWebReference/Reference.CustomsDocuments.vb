' Defines serializable request classes that describe customs and shipping documents for the rate
' web service, each mapped by XmlSerializer to an element type in that service's XML namespace.
' Each class keeps its data in private backing fields and exposes them through properties. The
' XmlElement Order values on those properties fix the element sequence in the XML, and each setter
' raises PropertyChanged after storing the value. Several optional members are paired with an
' XmlIgnore'd "Specified" flag, and the serializer writes the element only while that flag is
' True, so callers must set the value and its flag together. The classes nest:
' NaftaCertificateOfOriginDetail holds a DateRange and an array of NaftaProducer, and several
' classes carry CustomerImageUsage arrays.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace FedexRateWebReference
    
    
    ''' <summary>
    ''' Request detail for the Op900 document, carrying a format, an optional reference choice,
    ''' image usages and a signature name, written as elements 0 through 3 in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class Op900Detail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for Format; it is only changed through the property, so every change goes
        ''' through RaisePropertyChanged.
        ''' </summary>
        Private formatField As ShippingDocumentFormat
        
        Private referenceField As CustomerReferenceType
        
        ''' <summary>
        ''' Starts False on a new instance, so no Reference element is sent, even after Reference is
        ''' assigned, until ReferenceSpecified is also set True.
        ''' </summary>
        Private referenceFieldSpecified As Boolean
        
        ''' <summary>
        ''' Each array item is written as its own CustomerImageUsages element directly under the
        ''' parent, with no wrapper element around the group.
        ''' </summary>
        Private customerImageUsagesField() As CustomerImageUsage
        
        Private signatureNameField As String
        
        ''' <summary>
        ''' Order:=0 places Format first. XmlSerializer requires an Order on every element member
        ''' once any member has one, so an added property needs the next free number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Format() As ShippingDocumentFormat
            Get
                Return Me.formatField
            End Get
            Set
                ' The value is stored before the event is raised, so a handler that reads Format
                ' back already sees the new value.
                Me.formatField = value
                ' Raised on every assignment, even when the new value equals the old one, because
                ' the setter makes no comparison.
                Me.RaisePropertyChanged("Format")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Reference() As CustomerReferenceType
            Get
                Return Me.referenceField
            End Get
            Set
                Me.referenceField = value
                Me.RaisePropertyChanged("Reference")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML. The serializer pairs it with Reference by the
        ''' name-plus-Specified convention, and on reading it sets the flag True when a Reference
        ''' element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ReferenceSpecified() As Boolean
            Get
                Return Me.referenceFieldSpecified
            End Get
            Set
                Me.referenceFieldSpecified = value
                Me.RaisePropertyChanged("ReferenceSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' The attribute's name is given to each array item. Whether the array is Nothing or empty,
        ''' no CustomerImageUsages element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CustomerImageUsages", Order:=2)>  _
        Public Property CustomerImageUsages() As CustomerImageUsage()
            Get
                Return Me.customerImageUsagesField
            End Get
            Set
                Me.customerImageUsagesField = value
                Me.RaisePropertyChanged("CustomerImageUsages")
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing string is left out of the output entirely; an empty string is written as an
        ''' empty SignatureName element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property SignatureName() As String
            Get
                Return Me.signatureNameField
            End Get
            Set
                Me.signatureNameField = value
                Me.RaisePropertyChanged("SignatureName")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event because these types implement INotifyPropertyChanged
        ''' separately, with no shared base class.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can raise notifications. RaiseEvent does nothing when no
        ''' handler is attached, so no null check is needed here.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is this instance, and the name is passed exactly as the setter spells it.
            ' A misspelt name would notify listeners about a property that does not exist.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Links an identifier string to a Party. It appears as the item type of
    ''' NaftaCertificateOfOriginDetail.Producers, where each instance becomes one Producers element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class NaftaProducer
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private idField As String
        
        Private producerField As Party
        
        ''' <summary>
        ''' Id is written before Producer; a Nothing Id is omitted rather than sent empty.
        ''' </summary>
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
        ''' Order:=1 puts the Party after Id inside each producer element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Producer() As Party
            Get
                Return Me.producerField
            End Get
            Set
                Me.producerField = value
                Me.RaisePropertyChanged("Producer")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Certificate-of-origin request with seven ordered elements. ImporterSpecification and
    ''' ProducerSpecification are optional through Specified flags, and Producers lists any number
    ''' of NaftaProducer entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class NaftaCertificateOfOriginDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private formatField As ShippingDocumentFormat
        
        ''' <summary>
        ''' Holds a DateRange whose own flags decide which bounds are sent. A DateRange with neither
        ''' flag set still produces an empty BlanketPeriod element, because the object itself is
        ''' present.
        ''' </summary>
        Private blanketPeriodField As DateRange
        
        Private importerSpecificationField As NaftaImporterSpecificationType
        
        ''' <summary>
        ''' False by default; ImporterSpecification is only serialized once this is set True.
        ''' </summary>
        Private importerSpecificationFieldSpecified As Boolean
        
        Private signatureContactField As Contact
        
        Private producerSpecificationField As NaftaProducerSpecificationType
        
        ''' <summary>
        ''' False by default; ProducerSpecification is only serialized once this is set True.
        ''' </summary>
        Private producerSpecificationFieldSpecified As Boolean
        
        ''' <summary>
        ''' One Producers element is written per array entry, in array order.
        ''' </summary>
        Private producersField() As NaftaProducer
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property BlanketPeriod() As DateRange
            Get
                Return Me.blanketPeriodField
            End Get
            Set
                Me.blanketPeriodField = value
                Me.RaisePropertyChanged("BlanketPeriod")
            End Set
        End Property
        
        ''' <summary>
        ''' Holds position 2, but the element is skipped entirely while
        ''' ImporterSpecificationSpecified is False, so the next element written is then
        ''' SignatureContact.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property ImporterSpecification() As NaftaImporterSpecificationType
            Get
                Return Me.importerSpecificationField
            End Get
            Set
                Me.importerSpecificationField = value
                Me.RaisePropertyChanged("ImporterSpecification")
            End Set
        End Property
        
        ''' <summary>
        ''' On reading, this becomes True only if the input held an ImporterSpecification element.
        ''' Code reading a deserialized instance should check it before relying on
        ''' ImporterSpecification.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ImporterSpecificationSpecified() As Boolean
            Get
                Return Me.importerSpecificationFieldSpecified
            End Get
            Set
                Me.importerSpecificationFieldSpecified = value
                Me.RaisePropertyChanged("ImporterSpecificationSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order:=3 keeps the signer's contact between the importer and producer choices.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property SignatureContact() As Contact
            Get
                Return Me.signatureContactField
            End Get
            Set
                Me.signatureContactField = value
                Me.RaisePropertyChanged("SignatureContact")
            End Set
        End Property
        
        ''' <summary>
        ''' Position 4, controlled by ProducerSpecificationSpecified in the same way as
        ''' ImporterSpecification is controlled by its own flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property ProducerSpecification() As NaftaProducerSpecificationType
            Get
                Return Me.producerSpecificationField
            End Get
            Set
                Me.producerSpecificationField = value
                Me.RaisePropertyChanged("ProducerSpecification")
            End Set
        End Property
        
        ''' <summary>
        ''' Setting ProducerSpecification alone leaves this False, so the element would still be
        ''' missing from the request.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ProducerSpecificationSpecified() As Boolean
            Get
                Return Me.producerSpecificationFieldSpecified
            End Get
            Set
                Me.producerSpecificationFieldSpecified = value
                Me.RaisePropertyChanged("ProducerSpecificationSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order:=5 places all producer entries after ProducerSpecification and before any image
        ''' usages.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Producers", Order:=5)>  _
        Public Property Producers() As NaftaProducer()
            Get
                Return Me.producersField
            End Get
            Set
                Me.producersField = value
                Me.RaisePropertyChanged("Producers")
            End Set
        End Property
        
        ''' <summary>
        ''' Last element of the certificate; written as repeated CustomerImageUsages siblings, as in
        ''' the other document classes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CustomerImageUsages", Order:=6)>  _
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Optional start and end dates, each with its own Specified flag. A range can therefore be
    ''' sent open at either end, or with no bounds at all.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class DateRange
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private beginsField As Date
        
        ''' <summary>
        ''' Begins is sent only while this flag is True; it starts False.
        ''' </summary>
        Private beginsFieldSpecified As Boolean
        
        Private endsField As Date
        
        Private endsFieldSpecified As Boolean
        
        ''' <summary>
        ''' DataType "date" writes only the calendar date as an xs:date value. The time of day is
        ''' not sent, and on reading the time part comes back as midnight.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=0)>  _
        Public Property Begins() As Date
            Get
                Return Me.beginsField
            End Get
            Set
                Me.beginsField = value
                Me.RaisePropertyChanged("Begins")
            End Set
        End Property
        
        ''' <summary>
        ''' For example, if Begins is set but BeginsSpecified stays False while EndsSpecified is
        ''' True, the XML carries only an Ends element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BeginsSpecified() As Boolean
            Get
                Return Me.beginsFieldSpecified
            End Get
            Set
                Me.beginsFieldSpecified = value
                Me.RaisePropertyChanged("BeginsSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same date-only encoding as Begins. Nothing in this class checks that Ends falls
        ''' on or after Begins.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date", Order:=1)>  _
        Public Property Ends() As Date
            Get
                Return Me.endsField
            End Get
            Set
                Me.endsField = value
                Me.RaisePropertyChanged("Ends")
            End Set
        End Property
        
        ''' <summary>
        ''' Ends is sent only while this flag is True; the XmlIgnore keeps the flag itself out of
        ''' the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EndsSpecified() As Boolean
            Get
                Return Me.endsFieldSpecified
            End Get
            Set
                Me.endsFieldSpecified = value
                Me.RaisePropertyChanged("EndsSpecified")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds only the output format for the general agency agreement document, so its XML has a
    ''' single Format element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class GeneralAgencyAgreementDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private formatField As ShippingDocumentFormat
        
        ''' <summary>
        ''' Sole element; it is given Order:=0 like the first member of every other class here.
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
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Has the same two-member shape as CommercialInvoiceDetail, but the format element is named
    ''' DocumentFormat rather than Format. The two types therefore produce different XML even with
    ''' equal values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class ExportDeclarationDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private documentFormatField As ShippingDocumentFormat
        
        Private customerImageUsagesField() As CustomerImageUsage
        
        ''' <summary>
        ''' The property name becomes the element name, so renaming DocumentFormat would change the
        ''' XML sent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DocumentFormat() As ShippingDocumentFormat
            Get
                Return Me.documentFormatField
            End Get
            Set
                Me.documentFormatField = value
                Me.RaisePropertyChanged("DocumentFormat")
            End Set
        End Property
        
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Custom document request: a format, optional label orientation and rotation, a specification
    ''' identifier, and custom label content, written in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class CustomDocumentDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private formatField As ShippingDocumentFormat
        
        Private labelPrintingOrientationField As LabelPrintingOrientationType
        
        ''' <summary>
        ''' Starts False; LabelPrintingOrientation is left out of the XML until this is set True.
        ''' </summary>
        Private labelPrintingOrientationFieldSpecified As Boolean
        
        Private labelRotationField As LabelRotationType
        
        ''' <summary>
        ''' Starts False; LabelRotation is left out of the XML until this is set True.
        ''' </summary>
        Private labelRotationFieldSpecified As Boolean
        
        Private specificationIdField As String
        
        Private customContentField As CustomLabelDetail
        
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
        ''' Position 1, sent only when LabelPrintingOrientationSpecified is True. Otherwise the
        ''' serializer moves straight to the next element that is present.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property LabelPrintingOrientation() As LabelPrintingOrientationType
            Get
                Return Me.labelPrintingOrientationField
            End Get
            Set
                Me.labelPrintingOrientationField = value
                Me.RaisePropertyChanged("LabelPrintingOrientation")
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set together with LabelPrintingOrientation. On reading, it is True only if the
        ''' orientation element appeared in the input.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LabelPrintingOrientationSpecified() As Boolean
            Get
                Return Me.labelPrintingOrientationFieldSpecified
            End Get
            Set
                Me.labelPrintingOrientationFieldSpecified = value
                Me.RaisePropertyChanged("LabelPrintingOrientationSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Position 2, governed by LabelRotationSpecified. Orientation and rotation can be sent
        ''' independently of each other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property LabelRotation() As LabelRotationType
            Get
                Return Me.labelRotationField
            End Get
            Set
                Me.labelRotationField = value
                Me.RaisePropertyChanged("LabelRotation")
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set together with LabelRotation; the XmlIgnore keeps this flag itself out of the
        ''' XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LabelRotationSpecified() As Boolean
            Get
                Return Me.labelRotationFieldSpecified
            End Get
            Set
                Me.labelRotationFieldSpecified = value
                Me.RaisePropertyChanged("LabelRotationSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing SpecificationId is omitted, and no format check is applied to the string here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property SpecificationId() As String
            Get
                Return Me.specificationIdField
            End Get
            Set
                Me.specificationIdField = value
                Me.RaisePropertyChanged("SpecificationId")
            End Set
        End Property
        
        ''' <summary>
        ''' The nested CustomLabelDetail is serialized in full as the last element when it is not
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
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
    
    ''' <summary>
    ''' Commercial invoice request holding a document format and any image usages, written as
    ''' elements 0 and 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/rate/v24")>  _
    Public Class CommercialInvoiceDetail
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private formatField As ShippingDocumentFormat
        
        Private customerImageUsagesField() As CustomerImageUsage
        
        ''' <summary>
        ''' Format comes before the image usages because of Order:=0.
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
        ''' Items are written as repeated CustomerImageUsages elements after Format; a Nothing array
        ''' adds nothing to the invoice element.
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
