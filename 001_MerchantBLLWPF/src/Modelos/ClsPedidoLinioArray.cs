/*
 * Gives Newtonsoft.Json the shape of an order-items response so it can be read in one
 * DeserializeObject call. The root holds SuccessResponse, which holds a Head with request metadata
 * and a Body; the Body's OrderItems wraps a list of item records. Each class only maps JSON keys
 * to properties through JsonProperty and has no logic of its own, so a key missing from the JSON
 * leaves its property at its default. Most item fields are kept as text; only the three timestamps
 * are converted on reading.
 */
using System;
using System.Collections.Generic;

using Newtonsoft.Json;
using Newtonsoft.Json.Converters;
using Newtonsoft.Json.Linq;

namespace MerchantBLLWPF.Modelos
{
    /// <summary>
    /// A response without a SuccessResponse key deserializes with this property null, so callers
    /// must check each level before reaching the items.
    /// </summary>
    public class ClsPedidoLinioArray
    {
        [JsonProperty("SuccessResponse")]
        public SuccessResponseArray SuccessResponse { get; set; }
    }

    public class SuccessResponseArray
    {
        [JsonProperty("Head")]
        public HeadArray Head { get; set; }

        [JsonProperty("Body")]
        public BodyArray Body { get; set; }
    }

    public class BodyArray
    {
        [JsonProperty("OrderItems")]
        public OrderItemsArray OrderItems { get; set; }
    }

    /// <summary>
    /// OrderItem is a List, so the JSON value under that key must be an array. A lone object there
    /// does not deserialize into the list and makes the whole read fail.
    /// </summary>
    public class OrderItemsArray
    {
        [JsonProperty("OrderItem")]
        public List<OrderItemArray> OrderItem { get; set; }
    }

    /// <summary>
    /// Prices, amounts, ids and flags such as IsProcessable and IsDigital stay as the raw JSON
    /// text. Any caller doing arithmetic or tests on them must parse them itself.
    /// </summary>
    public class OrderItemArray
    {
        [JsonProperty("OrderItemId")]
        public string OrderItemId { get; set; }

        [JsonProperty("ShopId")]
        public string ShopId { get; set; }

        [JsonProperty("OrderId")]
        public string OrderId { get; set; }

        [JsonProperty("Name")]
        public string Name { get; set; }

        [JsonProperty("Sku")]
        public string Sku { get; set; }

        [JsonProperty("Variation")]
        public string Variation { get; set; }

        [JsonProperty("ShopSku")]
        public string ShopSku { get; set; }

        [JsonProperty("ShippingType")]
        public string ShippingType { get; set; }

        [JsonProperty("ItemPrice")]
        public string ItemPrice { get; set; }

        [JsonProperty("PaidPrice")]
        public string PaidPrice { get; set; }

        [JsonProperty("Currency")]
        public string Currency { get; set; }

        [JsonProperty("WalletCredits")]
        public string WalletCredits { get; set; }

        [JsonProperty("TaxAmount")]
        public string TaxAmount { get; set; }

        [JsonProperty("CodCollectableAmount")]
        public string CodCollectableAmount { get; set; }

        [JsonProperty("ShippingAmount")]
        public string ShippingAmount { get; set; }

        [JsonProperty("ShippingServiceCost")]
        public string ShippingServiceCost { get; set; }

        [JsonProperty("VoucherAmount")]
        public string VoucherAmount { get; set; }

        [JsonProperty("VoucherCode")]
        public string VoucherCode { get; set; }

        [JsonProperty("Status")]
        public string Status { get; set; }

        [JsonProperty("IsProcessable")]
        public string IsProcessable { get; set; }

        [JsonProperty("ShipmentProvider")]
        public string ShipmentProvider { get; set; }

        [JsonProperty("IsDigital")]
        public string IsDigital { get; set; }

        [JsonProperty("DigitalDeliveryInfo")]
        public string DigitalDeliveryInfo { get; set; }

        [JsonProperty("TrackingCode")]
        public string TrackingCode { get; set; }

        [JsonProperty("TrackingCodePre")]
        public string TrackingCodePre { get; set; }

        [JsonProperty("Reason")]
        public string Reason { get; set; }

        [JsonProperty("ReasonDetail")]
        public string ReasonDetail { get; set; }

        [JsonProperty("PurchaseOrderId")]
        public string PurchaseOrderId { get; set; }

        [JsonProperty("PurchaseOrderNumber")]
        public string PurchaseOrderNumber { get; set; }

        [JsonProperty("PackageId")]
        public string PackageId { get; set; }

        /// <summary>
        /// DateTimeOffset is not nullable: an absent key leaves DateTimeOffset.MinValue, while an
        /// explicit JSON null makes deserialization throw. The same holds for CreatedAt and
        /// UpdatedAt.
        /// </summary>
        [JsonProperty("PromisedShippingTime")]
        public DateTimeOffset PromisedShippingTime { get; set; }

        [JsonProperty("ExtraAttributes")]
        public string ExtraAttributes { get; set; }

        [JsonProperty("ShippingProviderType")]
        public string ShippingProviderType { get; set; }

        [JsonProperty("CreatedAt")]
        public DateTimeOffset CreatedAt { get; set; }

        [JsonProperty("UpdatedAt")]
        public DateTimeOffset UpdatedAt { get; set; }

        [JsonProperty("Vouchers")]
        public string Vouchers { get; set; }

        [JsonProperty("Imei")]
        public string Imei { get; set; }

        [JsonProperty("ReturnStatus")]
        public string ReturnStatus { get; set; }
    }

    /// <summary>
    /// Timestamp here stays as text, unlike the item dates.
    /// </summary>
    public class HeadArray
    {
        [JsonProperty("RequestId")]
        public string RequestId { get; set; }

        [JsonProperty("RequestAction")]
        public string RequestAction { get; set; }

        [JsonProperty("ResponseType")]
        public string ResponseType { get; set; }

        [JsonProperty("Timestamp")]
        public string Timestamp { get; set; }
    }
}
