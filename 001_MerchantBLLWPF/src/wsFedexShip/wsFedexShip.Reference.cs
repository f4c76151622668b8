// FedEx Web Services client types (the members clsFedex uses), written in the shape wsdl.exe gives them.
namespace MerchantBLLWPF.wsFedexShip
{
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://fedex.com/ws/ship/v26", IsNullable=false)]
    public partial class ProcessShipmentRequest
    {
        /// <summary>
        /// XmlSerializer writes these properties as child elements in the order they are declared,
        /// so reordering them changes the element order of the request body.
        /// </summary>
        public WebAuthenticationDetail WebAuthenticationDetail { get; set; }
        public ClientDetail ClientDetail { get; set; }
        public TransactionDetail TransactionDetail { get; set; }
        /// <summary>
        /// Major, Intermediate and Minor are plain ints with no Specified flag, so they are always
        /// sent; if left unset, each goes out as 0.
        /// </summary>
        public VersionId Version { get; set; }
        public RequestedShipment RequestedShipment { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://fedex.com/ws/ship/v26", IsNullable=false)]
    public partial class ProcessShipmentReply
    {
        /// <summary>
        /// There is no Specified flag here, so a reply that omits this element leaves the default
        /// value, which is ERROR, the first member and so the zero value of
        /// NotificationSeverityType.
        /// </summary>
        public NotificationSeverityType HighestSeverity { get; set; }
        /// <summary>
        /// XmlElement on an array means each Notifications element in the reply becomes one array
        /// entry, with no wrapper element around the list.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("Notifications")]
        public Notification[] Notifications { get; set; }
        public TransactionDetail TransactionDetail { get; set; }
        public VersionId Version { get; set; }
        /// <summary>
        /// CompletedShipmentDetail is a reference type, so it stays null when the reply carries no
        /// such element.
        /// </summary>
        public CompletedShipmentDetail CompletedShipmentDetail { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class CompletedShipmentDetail
    {
        public TrackingId MasterTrackingId { get; set; }
        /// <summary>
        /// Each repeated CompletedPackageDetails element becomes one entry here, in the order it
        /// appears in the reply.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("CompletedPackageDetails")]
        public CompletedPackageDetail[] CompletedPackageDetails { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class CompletedPackageDetail
    {
        /// <summary>
        /// SequenceNumber is a string, so its text is passed through as is and never parsed as a
        /// number.
        /// </summary>
        public string SequenceNumber { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("TrackingIds")]
        public TrackingId[] TrackingIds { get; set; }
        /// <summary>
        /// The label is a ShippingDocument whose Parts carry the bytes, and its ImageType says how
        /// to read them.
        /// </summary>
        public ShippingDocument Label { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class ShippingDocument
    {
        public ShippingDocumentImageType ImageType { get; set; }
        /// <summary>
        /// This is XmlSerializer's Specified pattern: ImageType is written only when this flag is
        /// true, and on reading the flag is set true when the element was present. For example,
        /// setting ImageType to PDF but leaving this false sends no ImageType at all.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ImageTypeSpecified { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("Parts")]
        public ShippingDocumentPart[] Parts { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class ShippingDocumentPart
    {
        public string DocumentPartSequenceNumber { get; set; }
        /// <summary>
        /// The element's base64 text is decoded into these raw bytes on read and encoded back on
        /// write, so Image holds the document content itself.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")]
        public byte[] Image { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class TrackingId
    {
        public TrackingIdType TrackingIdType { get; set; }
        /// <summary>
        /// TrackingIdType is sent only when this is true. After a read, false means the reply had
        /// no TrackingIdType and the enum still holds its zero value, EXPRESS.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TrackingIdTypeSpecified { get; set; }
        public string TrackingNumber { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class RequestedShipment
    {
        /// <summary>
        /// DateTime has no Specified flag, so it is always sent; if never set, it goes out as
        /// DateTime.MinValue.
        /// </summary>
        public System.DateTime ShipTimestamp { get; set; }
        /// <summary>
        /// DropoffType is always sent, so a request that never sets it carries
        /// BUSINESS_SERVICE_CENTER, the zero value of the enum.
        /// </summary>
        public DropoffType DropoffType { get; set; }
        /// <summary>
        /// ServiceType and PackagingType are plain strings, so the client checks nothing about
        /// their values before sending.
        /// </summary>
        public string ServiceType { get; set; }
        public string PackagingType { get; set; }
        public Weight TotalWeight { get; set; }
        public Party Shipper { get; set; }
        public Party Recipient { get; set; }
        public Payment ShippingChargesPayment { get; set; }
        public LabelSpecification LabelSpecification { get; set; }
        /// <summary>
        /// A null MasterTrackingId is left out of the request rather than sent as an empty element.
        /// </summary>
        public TrackingId MasterTrackingId { get; set; }
        public string PackageCount { get; set; }
        /// <summary>
        /// Each line item is written as its own RequestedPackageLineItems element, in array order.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("RequestedPackageLineItems")]
        public RequestedPackageLineItem[] RequestedPackageLineItems { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class Weight
    {
        /// <summary>
        /// Units and Value are always written. Setting only Value to 5 sends 5 with KG, because KG
        /// is the zero value of WeightUnits.
        /// </summary>
        public WeightUnits Units { get; set; }
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class Dimensions
    {
        /// <summary>
        /// Length, Width and Height are strings, so any text goes through unchanged; Units below
        /// defaults to CM when not set.
        /// </summary>
        public string Length { get; set; }
        public string Width { get; set; }
        public string Height { get; set; }
        public LinearUnits Units { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class Payment
    {
        /// <summary>
        /// PaymentType has no Specified flag and defaults to ACCOUNT, its first member, when not
        /// set.
        /// </summary>
        public PaymentType PaymentType { get; set; }
        public Payor Payor { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class LabelSpecification
    {
        /// <summary>
        /// LabelFormatType is always sent and defaults to COMMON2D, while ImageType and
        /// LabelStockType below are sent only when their flags are true.
        /// </summary>
        public LabelFormatType LabelFormatType { get; set; }
        public ShippingDocumentImageType ImageType { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ImageTypeSpecified { get; set; }
        public LabelStockType LabelStockType { get; set; }
        /// <summary>
        /// LabelStockType follows the same pattern as ImageTypeSpecified: it is omitted unless this
        /// is true, even when LabelStockType holds a value.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool LabelStockTypeSpecified { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class RequestedPackageLineItem
    {
        public string SequenceNumber { get; set; }
        public string GroupPackageCount { get; set; }
        public Weight Weight { get; set; }
        public Dimensions Dimensions { get; set; }
        /// <summary>
        /// Each reference becomes its own CustomerReferences element; within each one,
        /// CustomerReferenceType defaults to BILL_OF_LADING when unset.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("CustomerReferences")]
        public CustomerReference[] CustomerReferences { get; set; }
        public string ItemDescription { get; set; }
        public string ItemDescriptionForClearance { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class WebAuthenticationDetail
    {
        /// <summary>
        /// The two credentials share one type, and each is a Key and Password pair of strings.
        /// </summary>
        public WebAuthenticationCredential ParentCredential { get; set; }
        public WebAuthenticationCredential UserCredential { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class WebAuthenticationCredential
    {
        public string Key { get; set; }
        public string Password { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class ClientDetail
    {
        public string AccountNumber { get; set; }
        public string MeterNumber { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class TransactionDetail
    {
        public string CustomerTransactionId { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class VersionId
    {
        public string ServiceId { get; set; }
        public int Major { get; set; }
        public int Intermediate { get; set; }
        public int Minor { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class Party
    {
        /// <summary>
        /// Party is the shared shape for Shipper, Recipient and the payor's ResponsibleParty.
        /// </summary>
        public string AccountNumber { get; set; }
        public Contact Contact { get; set; }
        public Address Address { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class Contact
    {
        public string PersonName { get; set; }
        public string CompanyName { get; set; }
        public string PhoneNumber { get; set; }
        public string EMailAddress { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class Address
    {
        /// <summary>
        /// Each street line is written as its own StreetLines element, in array order.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("StreetLines")]
        public string[] StreetLines { get; set; }
        public string City { get; set; }
        public string StateOrProvinceCode { get; set; }
        public string PostalCode { get; set; }
        public string CountryCode { get; set; }
        public string CountryName { get; set; }
        public bool Residential { get; set; }
        /// <summary>
        /// When this is false, Residential is left out of the request rather than sent as false. On
        /// reading, it tells whether the reply stated the value at all.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ResidentialSpecified { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class Payor
    {
        public Party ResponsibleParty { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class CustomerReference
    {
        public CustomerReferenceType CustomerReferenceType { get; set; }
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class Notification
    {
        public NotificationSeverityType Severity { get; set; }
        /// <summary>
        /// Check this flag before trusting Severity, because a missing element leaves Severity at
        /// its zero value, ERROR.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SeveritySpecified { get; set; }
        public string Source { get; set; }
        public string Code { get; set; }
        public string Message { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public partial class Money
    {
        public string Currency { get; set; }
        public decimal Amount { get; set; }
        /// <summary>
        /// Amount is written only when this flag is true, so an Amount of 0 with the flag false
        /// leaves the element out entirely.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AmountSpecified { get; set; }
    }

    /// <summary>
    /// With no XmlEnum attributes, each member is written and read by its own name. Renaming a
    /// member changes the text on the wire, and a reply value not listed here makes deserialization
    /// throw.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public enum DropoffType
    {
        BUSINESS_SERVICE_CENTER,
        DROP_BOX,
        REGULAR_PICKUP,
        REQUEST_COURIER,
        STATION,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public enum CustomerReferenceType
    {
        BILL_OF_LADING,
        CUSTOMER_REFERENCE,
        DEPARTMENT_NUMBER,
        INVOICE_NUMBER,
        P_O_NUMBER,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public enum TrackingIdType
    {
        EXPRESS,
        FEDEX,
        FREIGHT,
        GROUND,
        USPS,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public enum PaymentType
    {
        ACCOUNT,
        COLLECT,
        RECIPIENT,
        SENDER,
        THIRD_PARTY,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public enum WeightUnits
    {
        KG,
        LB,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public enum LinearUnits
    {
        CM,
        IN,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public enum LabelFormatType
    {
        COMMON2D,
        LABEL_DATA_ONLY,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public enum ShippingDocumentImageType
    {
        DOC,
        EPL2,
        PDF,
        PNG,
        RTF,
        TEXT,
        ZPLII,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public enum LabelStockType
    {
        PAPER_4X6,
        PAPER_7X475,
        PAPER_LETTER,
        STOCK_4X6,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/ship/v26")]
    public enum NotificationSeverityType
    {
        /// <summary>
        /// The member order matters here, because ERROR, as the first member, is what an unset or
        /// absent Severity reads as.
        /// </summary>
        ERROR,
        FAILURE,
        NOTE,
        SUCCESS,
        WARNING,
    }

    [System.Web.Services.WebServiceBindingAttribute(Name="ShipServiceSoapBinding", Namespace="http://fedex.com/ws/ship/v26")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class ShipService : System.Web.Services.Protocols.SoapHttpClientProtocol
    {
        /// <summary>The address comes from the setting FedexShipServiceUrl.</summary>
        public ShipService()
        {
            // Each new client reads the setting once, when it is constructed; a later change to
            // the setting does not affect an instance that already exists.
            this.Url = global::MerchantBLLWPF.Properties.Settings.Default.FedexShipServiceUrl;
        }

        /// <summary>
        /// The Bare style sends the ProcessShipmentRequest object itself as the body element, with
        /// no operation wrapper, and the SOAP action named here is sent as the request's action
        /// header.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://fedex.com/ws/ship/v26/processShipment", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("ProcessShipmentReply", Namespace="http://fedex.com/ws/ship/v26")]
        public ProcessShipmentReply processShipment([System.Xml.Serialization.XmlElementAttribute(Namespace="http://fedex.com/ws/ship/v26")] ProcessShipmentRequest ProcessShipmentRequest)
        {
            // Invoke serializes the request, posts it to Url and blocks until the reply arrives. A
            // SOAP fault is thrown as a SoapException, so a fault never reaches the return below.
            object[] results = this.Invoke("processShipment", new object[] { ProcessShipmentRequest });
            // The single element of the reply body arrives as results[0] and is cast to the reply
            // type.
            return ((ProcessShipmentReply)(results[0]));
        }
    }
}
