/*
 * Maps the JSON body of an order listing onto typed classes with Newtonsoft.Json and writes it
 * back out. ClsRespuestaGetOrdersCoppel.FromJson is the entry point: the root's orders array fills
 * Order objects, each holding a Customer with two IngAddress values, a Fulfillment, a Promotions
 * object and a list of OrderLine. Serialize.ToJson goes the other way, and both directions share
 * Converter.Settings, so dates are read and written by the same rules. JSON keys with no matching
 * JsonProperty are skipped, and members absent from the JSON keep their default values.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;

namespace MerchantBLLWPF.Modelos
{
    /// <summary>
    /// Root of the response: Orders holds the decoded orders and TotalCount the separate
    /// total_count value, which nothing here checks against Orders.Count.
    /// </summary>
    public class ClsRespuestaGetOrdersCoppel
    {
        /// <summary>
        /// Null, not an empty list, when the orders key is missing or null, so callers must check
        /// it before iterating.
        /// </summary>
        [JsonProperty("orders")]
        public List<Order> Orders { get; set; }

        [JsonProperty("total_count")]
        public long TotalCount { get; set; }

        /// <summary>
        /// JsonConvert throws ArgumentNullException for a null argument, and the JSON literal null
        /// returns null rather than an empty object, so the result needs a null check.
        /// </summary>
        public static ClsRespuestaGetOrdersCoppel FromJson(string json) => JsonConvert.DeserializeObject<ClsRespuestaGetOrdersCoppel>(json, Converter.Settings);
    }

    /// <summary>
    /// One order from the listing. Value-typed members (DateTimeOffset, bool, long, double) cannot
    /// hold null, so a JSON null on any of them makes the whole FromJson call throw, while members
    /// typed object accept any token.
    /// </summary>
    public class Order
    {
        [JsonProperty("acceptance_decision_date")]
        public DateTimeOffset AcceptanceDecisionDate { get; set; }

        [JsonProperty("can_cancel")]
        public bool CanCancel { get; set; }

        [JsonProperty("can_shop_ship")]
        public bool CanShopShip { get; set; }

        /// <summary>
        /// Typed object, so a JSON object or array arrives as a JObject or JArray and a scalar as
        /// its plain value; with DateParseHandling.None a date-like string stays a string.
        /// </summary>
        [JsonProperty("channel")]
        public object Channel { get; set; }

        /// <summary>
        /// commercial_id, customer_id, offer_state_code and order_line_id are the members read
        /// through ParseStringConverter; the other long members use the serializer's default number
        /// handling.
        /// </summary>
        [JsonProperty("commercial_id")]
        [JsonConverter(typeof(ParseStringConverter))]
        public long CommercialId { get; set; }

        /// <summary>
        /// Like every DateTimeOffset here, built by the IsoDateTimeConverter from
        /// Converter.Settings, so a timestamp without an offset is taken as UTC.
        /// </summary>
        [JsonProperty("created_date")]
        public DateTimeOffset CreatedDate { get; set; }

        [JsonProperty("currency_iso_code")]
        public string CurrencyIsoCode { get; set; }

        [JsonProperty("customer")]
        public Customer Customer { get; set; }

        [JsonProperty("customer_debited_date")]
        public DateTimeOffset CustomerDebitedDate { get; set; }

        [JsonProperty("customer_notification_email")]
        public string CustomerNotificationEmail { get; set; }

        [JsonProperty("delivery_date")]
        public object DeliveryDate { get; set; }

        [JsonProperty("fulfillment")]
        public Fulfillment Fulfillment { get; set; }

        [JsonProperty("has_customer_message")]
        public bool HasCustomerMessage { get; set; }

        [JsonProperty("has_incident")]
        public bool HasIncident { get; set; }

        [JsonProperty("has_invoice")]
        public bool HasInvoice { get; set; }

        [JsonProperty("last_updated_date")]
        public DateTimeOffset LastUpdatedDate { get; set; }

        [JsonProperty("leadtime_to_ship")]
        public long LeadtimeToShip { get; set; }

        [JsonProperty("order_additional_fields")]
        public List<object> OrderAdditionalFields { get; set; }

        /// <summary>
        /// order_id stays a string while commercial_id is turned into a long, so the two
        /// identifiers are compared and stored differently.
        /// </summary>
        [JsonProperty("order_id")]
        public string OrderId { get; set; }

        [JsonProperty("order_lines")]
        public List<OrderLine> OrderLines { get; set; }

        [JsonProperty("order_state")]
        public string OrderState { get; set; }

        [JsonProperty("order_state_reason_code")]
        public object OrderStateReasonCode { get; set; }

        [JsonProperty("order_state_reason_label")]
        public object OrderStateReasonLabel { get; set; }

        [JsonProperty("order_tax_mode")]
        public string OrderTaxMode { get; set; }

        /// <summary>
        /// The JSON carries two separately named keys, paymentType and payment_type, and each binds
        /// to its own member; the C# name OrderPaymentType differs from its key so the two members
        /// do not clash.
        /// </summary>
        [JsonProperty("paymentType")]
        public object PaymentType { get; set; }

        [JsonProperty("payment_type")]
        public object OrderPaymentType { get; set; }

        [JsonProperty("payment_workflow")]
        public string PaymentWorkflow { get; set; }

        /// <summary>
        /// double, like the commission fields below, because prices can carry cents.
        /// </summary>
        [JsonProperty("price")]
        public double Price { get; set; }

        [JsonProperty("promotions")]
        public Promotions Promotions { get; set; }

        [JsonProperty("quote_id")]
        public object QuoteId { get; set; }

        [JsonProperty("shipping_carrier_code")]
        public string ShippingCarrierCode { get; set; }

        [JsonProperty("shipping_company")]
        public string ShippingCompany { get; set; }

        [JsonProperty("shipping_deadline")]
        public DateTimeOffset ShippingDeadline { get; set; }

        [JsonProperty("shipping_price")]
        public long ShippingPrice { get; set; }

        [JsonProperty("shipping_pudo_id")]
        public object ShippingPudoId { get; set; }

        [JsonProperty("shipping_tracking")]
        public string ShippingTracking { get; set; }

        /// <summary>
        /// The JSON string is converted into a Uri; a JSON null leaves the property null.
        /// </summary>
        [JsonProperty("shipping_tracking_url")]
        public Uri ShippingTrackingUrl { get; set; }

        [JsonProperty("shipping_type_code")]
        public string ShippingTypeCode { get; set; }

        [JsonProperty("shipping_type_label")]
        public string ShippingTypeLabel { get; set; }

        [JsonProperty("shipping_zone_code")]
        public string ShippingZoneCode { get; set; }

        [JsonProperty("shipping_zone_label")]
        public string ShippingZoneLabel { get; set; }

        [JsonProperty("total_commission")]
        public double TotalCommission { get; set; }

        [JsonProperty("total_price")]
        public double TotalPrice { get; set; }
    }

    /// <summary>
    /// The same IngAddress shape serves both billing_address and shipping_address, so a change to
    /// IngAddress affects both.
    /// </summary>
    public class Customer
    {
        [JsonProperty("billing_address")]
        public IngAddress BillingAddress { get; set; }

        [JsonProperty("civility")]
        public object Civility { get; set; }

        [JsonProperty("customer_id")]
        [JsonConverter(typeof(ParseStringConverter))]
        public long CustomerId { get; set; }

        [JsonProperty("firstname")]
        public string Firstname { get; set; }

        [JsonProperty("lastname")]
        public string Lastname { get; set; }

        [JsonProperty("locale")]
        public object Locale { get; set; }

        [JsonProperty("shipping_address")]
        public IngAddress ShippingAddress { get; set; }
    }

    /// <summary>
    /// Every member is a string or object, so a JSON null in an address never makes deserialization
    /// fail.
    /// </summary>
    public class IngAddress
    {
        [JsonProperty("city")]
        public string City { get; set; }

        [JsonProperty("company")]
        public object Company { get; set; }

        [JsonProperty("country")]
        public string Country { get; set; }

        [JsonProperty("country_iso_code")]
        public object CountryIsoCode { get; set; }

        [JsonProperty("firstname")]
        public string Firstname { get; set; }

        [JsonProperty("lastname")]
        public string Lastname { get; set; }

        [JsonProperty("phone")]
        public string Phone { get; set; }

        [JsonProperty("state")]
        public string State { get; set; }

        [JsonProperty("street_1")]
        public string Street1 { get; set; }

        [JsonProperty("street_2")]
        public string Street2 { get; set; }

        /// <summary>
        /// Stored as text, so the value written back by ToJson is the original text.
        /// </summary>
        [JsonProperty("zip_code")]
        public string ZipCode { get; set; }

        [JsonProperty("additional_info")]
        public object AdditionalInfo { get; set; }
    }

    /// <summary>
    /// Fulfillment and Center only wrap center.code; reading Order.Fulfillment.Center.Code needs a
    /// null check at each step, since a missing or null fulfillment or center leaves that reference
    /// null.
    /// </summary>
    public class Fulfillment
    {
        [JsonProperty("center")]
        public Center Center { get; set; }
    }

    public class Center
    {
        [JsonProperty("code")]
        public string Code { get; set; }
    }

    /// <summary>
    /// One line of an order. Its promotions key is a plain list, whereas the order-level promotions
    /// key maps to the Promotions object, so the two levels have different shapes under the same
    /// key.
    /// </summary>
    public class OrderLine
    {
        [JsonProperty("can_refund")]
        public bool CanRefund { get; set; }

        [JsonProperty("cancelations")]
        public List<object> Cancelations { get; set; }

        [JsonProperty("category_code")]
        public string CategoryCode { get; set; }

        [JsonProperty("category_label")]
        public string CategoryLabel { get; set; }

        [JsonProperty("commission_fee")]
        public double CommissionFee { get; set; }

        /// <summary>
        /// commission_rate_vat is bound to long while commission_vat and commission_fee are
        /// doubles, so only the rate is treated as a whole number.
        /// </summary>
        [JsonProperty("commission_rate_vat")]
        public long CommissionRateVat { get; set; }

        [JsonProperty("commission_taxes")]
        public List<CommissionTax> CommissionTaxes { get; set; }

        [JsonProperty("commission_vat")]
        public double CommissionVat { get; set; }

        [JsonProperty("created_date")]
        public DateTimeOffset CreatedDate { get; set; }

        [JsonProperty("debited_date")]
        public DateTimeOffset DebitedDate { get; set; }

        [JsonProperty("description")]
        public object Description { get; set; }

        [JsonProperty("last_updated_date")]
        public DateTimeOffset LastUpdatedDate { get; set; }

        [JsonProperty("offer_id")]
        public long OfferId { get; set; }

        [JsonProperty("offer_sku")]
        public string OfferSku { get; set; }

        [JsonProperty("offer_state_code")]
        [JsonConverter(typeof(ParseStringConverter))]
        public long OfferStateCode { get; set; }

        /// <summary>
        /// Untyped list: each entry is whatever token the JSON holds, usually a JObject, and is
        /// left for the caller to interpret.
        /// </summary>
        [JsonProperty("order_line_additional_fields")]
        public List<object> OrderLineAdditionalFields { get; set; }

        [JsonProperty("order_line_id")]
        [JsonConverter(typeof(ParseStringConverter))]
        public long OrderLineId { get; set; }

        [JsonProperty("order_line_index")]
        public long OrderLineIndex { get; set; }

        [JsonProperty("order_line_state")]
        public string OrderLineState { get; set; }

        [JsonProperty("order_line_state_reason_code")]
        public object OrderLineStateReasonCode { get; set; }

        [JsonProperty("order_line_state_reason_label")]
        public object OrderLineStateReasonLabel { get; set; }

        [JsonProperty("price")]
        public double Price { get; set; }

        [JsonProperty("price_additional_info")]
        public object PriceAdditionalInfo { get; set; }

        [JsonProperty("price_unit")]
        public double PriceUnit { get; set; }

        [JsonProperty("product_medias")]
        public List<ProductMedia> ProductMedias { get; set; }

        [JsonProperty("product_sku")]
        public string ProductSku { get; set; }

        [JsonProperty("product_title")]
        public string ProductTitle { get; set; }

        [JsonProperty("promotions")]
        public List<object> Promotions { get; set; }

        [JsonProperty("quantity")]
        public long Quantity { get; set; }

        [JsonProperty("received_date")]
        public object ReceivedDate { get; set; }

        [JsonProperty("refunds")]
        public List<object> Refunds { get; set; }

        [JsonProperty("shipped_date")]
        public object ShippedDate { get; set; }

        [JsonProperty("shipping_price")]
        public long ShippingPrice { get; set; }

        [JsonProperty("shipping_price_additional_unit")]
        public object ShippingPriceAdditionalUnit { get; set; }

        [JsonProperty("shipping_price_unit")]
        public object ShippingPriceUnit { get; set; }

        [JsonProperty("shipping_taxes")]
        public List<object> ShippingTaxes { get; set; }

        [JsonProperty("taxes")]
        public List<object> Taxes { get; set; }

        [JsonProperty("total_commission")]
        public double TotalCommission { get; set; }

        [JsonProperty("total_price")]
        public double TotalPrice { get; set; }
    }

    /// <summary>
    /// MediaUrl is kept as a string, unlike Order.ShippingTrackingUrl, so no URI parsing happens
    /// for media entries.
    /// </summary>
    public class ProductMedia
    {
        [JsonProperty("media_url")]
        public string MediaUrl { get; set; }

        [JsonProperty("mime_type")]
        public string MimeType { get; set; }

        [JsonProperty("type")]
        public string Type { get; set; }
    }

    public class Promotions
    {
        [JsonProperty("applied_promotions")]
        public List<object> AppliedPromotions { get; set; }

        /// <summary>
        /// Whole-number total, held as a long like the shipping prices.
        /// </summary>
        [JsonProperty("total_deduced_amount")]
        public long TotalDeducedAmount { get; set; }
    }

    /// <summary>
    /// ToJson extends only the root type, so a single Order cannot be serialized through it. It
    /// uses the same Converter.Settings as FromJson, so each DateTimeOffset is written back as ISO
    /// 8601 text with its offset.
    /// </summary>
    public static class Serialize
    {
        public static string ToJson(this ClsRespuestaGetOrdersCoppel self) => JsonConvert.SerializeObject(self, Converter.Settings);
    }

    internal static class Converter
    {
        /// <summary>
        /// MetadataPropertyHandling.Ignore stops keys such as $type or $ref from being read as
        /// Json.NET metadata, so they are skipped like any other unknown key.
        /// DateParseHandling.None keeps the reader from turning date-like strings into DateTime
        /// early and leaves the IsoDateTimeConverter to build each DateTimeOffset. AssumeUniversal
        /// gives a timestamp that has no offset an offset of zero.
        /// </summary>
        public static readonly JsonSerializerSettings Settings = new JsonSerializerSettings
        {
            MetadataPropertyHandling = MetadataPropertyHandling.Ignore,
            DateParseHandling = DateParseHandling.None,
            Converters =
            {
                new IsoDateTimeConverter { DateTimeStyles = DateTimeStyles.AssumeUniversal }
            },
        };
    }
}
