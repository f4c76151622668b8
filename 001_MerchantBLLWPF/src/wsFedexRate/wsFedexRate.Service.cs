// FedEx Web Services client types (the members clsFedex uses), written in the shape wsdl.exe gives them.
namespace MerchantBLLWPF.wsFedexRate
{
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://fedex.com/ws/rate/v24", IsNullable=false)]
    public partial class RateRequest
    {
        /// <summary>
        /// RateRequest is the single argument of RateService.getRates. WebAuthenticationDetail
        /// carries the key and password pairs, and ClientDetail carries the account and meter
        /// numbers. RequestedShipment describes the parcels to be priced.
        /// </summary>
        public WebAuthenticationDetail WebAuthenticationDetail { get; set; }
        public ClientDetail ClientDetail { get; set; }
        public TransactionDetail TransactionDetail { get; set; }
        public VersionId Version { get; set; }
        public RequestedShipment RequestedShipment { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://fedex.com/ws/rate/v24", IsNullable=false)]
    public partial class RateReply
    {
        /// <summary>
        /// This member has no Specified flag, and ERROR is the first member of
        /// NotificationSeverityType. A reply that omits the element therefore reads as ERROR, not
        /// SUCCESS.
        /// </summary>
        public NotificationSeverityType HighestSeverity { get; set; }
        /// <summary>
        /// XmlElement on an array writes each entry as a repeated Notifications element directly
        /// under RateReply, with no wrapping container element; the other flat arrays below work
        /// the same way.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("Notifications")]
        public Notification[] Notifications { get; set; }
        public TransactionDetail TransactionDetail { get; set; }
        public VersionId Version { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("RateReplyDetails")]
        public RateReplyDetail[] RateReplyDetails { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class RateReplyDetail
    {
        /// <summary>
        /// On reading, XmlSerializer sets ServiceTypeSpecified to true only when the element was
        /// present. An unset ServiceType otherwise looks like the first enum value,
        /// FEDEX_2_DAY_FREIGHT.
        /// </summary>
        public ServiceType ServiceType { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ServiceTypeSpecified { get; set; }
        public PackagingType PackagingType { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PackagingTypeSpecified { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("RatedShipmentDetails")]
        public RatedShipmentDetail[] RatedShipmentDetails { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class RatedShipmentDetail
    {
        /// <summary>
        /// A price is reached through
        /// RateReplyDetails[i].RatedShipmentDetails[j].ShipmentRateDetail.TotalNetCharge.Amount,
        /// and any link in that chain can be missing.
        /// </summary>
        public ShipmentRateDetail ShipmentRateDetail { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class ShipmentRateDetail
    {
        /// <summary>
        /// Money.Amount has its own AmountSpecified flag, so an Amount of 0 with the flag false
        /// means the charge was not sent, not that it was free.
        /// </summary>
        public Money TotalBaseCharge { get; set; }
        public Money TotalNetCharge { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class RequestedShipment
    {
        /// <summary>
        /// XmlSerializer writes a value-type member only when its XmlIgnore'd XxxSpecified
        /// companion is true. Setting ShipTimestamp without ShipTimestampSpecified = true leaves
        /// the element out of the request; the same holds for every Specified pair in these
        /// classes.
        /// </summary>
        public System.DateTime ShipTimestamp { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ShipTimestampSpecified { get; set; }
        public DropoffType DropoffType { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DropoffTypeSpecified { get; set; }
        public ServiceType ServiceType { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ServiceTypeSpecified { get; set; }
        public PackagingType PackagingType { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PackagingTypeSpecified { get; set; }
        /// <summary>
        /// TotalWeight itself is always written when not null, but its Units and Value still need
        /// their own Specified flags set.
        /// </summary>
        public Weight TotalWeight { get; set; }
        public Party Shipper { get; set; }
        public Party Recipient { get; set; }
        /// <summary>
        /// Inside this namespace, Payment and Address resolve to the FedEx classes below, not to
        /// the same-named classes in MerchantBLLWPF.Modelos.
        /// </summary>
        public Payment ShippingChargesPayment { get; set; }
        public LabelSpecification LabelSpecification { get; set; }
        /// <summary>
        /// This is text, for example "2" for two parcels, and nothing ties it to the length of
        /// RequestedPackageLineItems.
        /// </summary>
        public string PackageCount { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("RequestedPackageLineItems")]
        public RequestedPackageLineItem[] RequestedPackageLineItems { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class Weight
    {
        /// <summary>
        /// If only Value = 2.5m is set and ValueSpecified stays false, the request carries an empty
        /// Weight element, with neither the number nor the unit in it.
        /// </summary>
        public WeightUnits Units { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool UnitsSpecified { get; set; }
        public decimal Value { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ValueSpecified { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class Dimensions
    {
        /// <summary>
        /// Length, Width and Height go out as the strings given; only Units is an enum and needs
        /// UnitsSpecified.
        /// </summary>
        public string Length { get; set; }
        public string Width { get; set; }
        public string Height { get; set; }
        public LinearUnits Units { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool UnitsSpecified { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class Payment
    {
        /// <summary>
        /// Without PaymentTypeSpecified the payment type is dropped. Payor.ResponsibleParty names
        /// the account that is billed.
        /// </summary>
        public PaymentType PaymentType { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PaymentTypeSpecified { get; set; }
        public Payor Payor { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class LabelSpecification
    {
        /// <summary>
        /// All three label choices are enums, and each is sent only when its flag is true.
        /// </summary>
        public LabelFormatType LabelFormatType { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool LabelFormatTypeSpecified { get; set; }
        public ShippingDocumentImageType ImageType { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ImageTypeSpecified { get; set; }
        public LabelStockType LabelStockType { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool LabelStockTypeSpecified { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class RequestedPackageLineItem
    {
        /// <summary>
        /// Sequence and group counts are strings in this model, so a caller numbering parcels
        /// passes "1", "2" and so on.
        /// </summary>
        public string SequenceNumber { get; set; }
        public string GroupPackageCount { get; set; }
        public Weight Weight { get; set; }
        public Dimensions Dimensions { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("CustomerReferences")]
        public CustomerReference[] CustomerReferences { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class WebAuthenticationDetail
    {
        /// <summary>
        /// Both credentials share one class, each holding a Key and Password pair that is sent as
        /// plain element text in the SOAP body.
        /// </summary>
        public WebAuthenticationCredential ParentCredential { get; set; }
        public WebAuthenticationCredential UserCredential { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class WebAuthenticationCredential
    {
        public string Key { get; set; }
        public string Password { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class ClientDetail
    {
        public string AccountNumber { get; set; }
        public string MeterNumber { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class TransactionDetail
    {
        /// <summary>
        /// The same TransactionDetail type also appears in RateReply.
        /// </summary>
        public string CustomerTransactionId { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class VersionId
    {
        /// <summary>
        /// Major, Intermediate and Minor have no Specified flags and are always written, so a
        /// VersionId left unfilled sends 0 for each.
        /// </summary>
        public string ServiceId { get; set; }
        public int Major { get; set; }
        public int Intermediate { get; set; }
        public int Minor { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class Party
    {
        public string AccountNumber { get; set; }
        public Contact Contact { get; set; }
        public Address Address { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class Contact
    {
        public string PersonName { get; set; }
        public string CompanyName { get; set; }
        public string PhoneNumber { get; set; }
        public string EMailAddress { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class Address
    {
        /// <summary>
        /// Each street line becomes its own repeated StreetLines element.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("StreetLines")]
        public string[] StreetLines { get; set; }
        public string City { get; set; }
        public string StateOrProvinceCode { get; set; }
        public string PostalCode { get; set; }
        public string CountryCode { get; set; }
        public string CountryName { get; set; }
        /// <summary>
        /// A false Residential is sent only when ResidentialSpecified is true. With the flag false
        /// the element is omitted, which is not the same as stating "not residential".
        /// </summary>
        public bool Residential { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ResidentialSpecified { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class Payor
    {
        public Party ResponsibleParty { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class CustomerReference
    {
        public CustomerReferenceType CustomerReferenceType { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CustomerReferenceTypeSpecified { get; set; }
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class Notification
    {
        /// <summary>
        /// Each Notification carries its own severity, gated by SeveritySpecified; HighestSeverity
        /// in RateReply summarises them.
        /// </summary>
        public NotificationSeverityType Severity { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SeveritySpecified { get; set; }
        public string Source { get; set; }
        public string Code { get; set; }
        public string Message { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public partial class Money
    {
        public string Currency { get; set; }
        public decimal Amount { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AmountSpecified { get; set; }
    }

    /// <summary>
    /// XmlSerializer writes and reads enum members by their names, so renaming a member changes the
    /// wire value. A reply holding a service name not listed here makes deserialization throw an
    /// InvalidOperationException.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public enum ServiceType
    {
        FEDEX_2_DAY_FREIGHT,
        FEDEX_EXPRESS_SAVER,
        FEDEX_GROUND,
        PRIORITY_OVERNIGHT,
        STANDARD_OVERNIGHT,
    }

    /// <summary>
    /// Packaging names, like the other enums below, must match the service's text exactly.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public enum PackagingType
    {
        FEDEX_BOX,
        FEDEX_ENVELOPE,
        FEDEX_PAK,
        FEDEX_TUBE,
        YOUR_PACKAGING,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public enum PaymentType
    {
        ACCOUNT,
        COLLECT,
        RECIPIENT,
        SENDER,
        THIRD_PARTY,
    }

    /// <summary>
    /// Units are only sent with UnitsSpecified set, as shown in Weight.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public enum WeightUnits
    {
        KG,
        LB,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public enum LinearUnits
    {
        CM,
        IN,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public enum LabelFormatType
    {
        COMMON2D,
        LABEL_DATA_ONLY,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public enum LabelStockType
    {
        PAPER_4X6,
        PAPER_7X475,
        PAPER_LETTER,
        STOCK_4X6,
    }

    /// <summary>
    /// Members are in alphabetical order, so ERROR is value 0 and is the default for any unread
    /// severity.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    public enum NotificationSeverityType
    {
        ERROR,
        FAILURE,
        NOTE,
        SUCCESS,
        WARNING,
    }

    [System.Web.Services.WebServiceBindingAttribute(Name="RateServiceSoapBinding", Namespace="http://fedex.com/ws/rate/v24")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class RateService : System.Web.Services.Protocols.SoapHttpClientProtocol
    {
        /// <summary>The address comes from the setting FedexRateServiceUrl.</summary>
        public RateService()
        {
            // The address is read through Settings each time an instance is built: the appSettings
            // key FedexRateServiceUrl, or the built-in default when the key is absent or empty. A
            // config change therefore affects only instances created afterwards.
            this.Url = global::MerchantBLLWPF.Properties.Settings.Default.FedexRateServiceUrl;
        }

        /// <summary>
        /// Literal use with Bare parameter style puts the RateRequest element itself directly in
        /// the SOAP body, with no getRates wrapper; the first argument is the SOAPAction value sent
        /// with the call.
        /// </summary>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://fedex.com/ws/rate/v24/getRates", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("RateReply", Namespace="http://fedex.com/ws/rate/v24")]
        public RateReply getRates([System.Xml.Serialization.XmlElementAttribute(Namespace="http://fedex.com/ws/rate/v24")] RateRequest RateRequest)
        {
            // Invoke sends the call synchronously and blocks until the reply arrives; a SOAP fault
            // surfaces as a thrown SoapException. The reply element is the first entry of the
            // returned array.
            object[] results = this.Invoke("getRates", new object[] { RateRequest });
            return ((RateReply)(results[0]));
        }
    }
}
