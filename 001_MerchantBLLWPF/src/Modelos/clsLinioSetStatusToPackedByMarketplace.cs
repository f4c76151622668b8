/*
 * Maps a marketplace success reply to typed objects for Newtonsoft.Json. The root's
 * SuccessResponse holds a Head of request metadata and a Body that nests OrderItems around one
 * OrderItem with order, purchase-order and package identifiers. Every leaf is a string, so
 * Timestamp and the ids arrive unparsed. OrderItem is a single object rather than a collection, so
 * the reply must carry exactly one item object at that position for it to bind.
 */
using Newtonsoft.Json;
namespace MerchantBLLWPF.Modelos
{
    public class clsLinioSetStatusToPackedByMarketplace
    {
        [JsonProperty("SuccessResponse")]
        public SuccessResponsePackedByMarketplace SuccessResponse { get; set; }
    }
    public class SuccessResponsePackedByMarketplace
    {
        [JsonProperty("Head")]
        public HeadPackedByMarketplace Head { get; set; }

        [JsonProperty("Body")]
        public BodyPackedByMarketplace Body { get; set; }
    }
    public class BodyPackedByMarketplace
    {
        [JsonProperty("OrderItems")]
        public OrderItemsPackedByMarketplace OrderItems { get; set; }
    }

    public class OrderItemsPackedByMarketplace
    {
        [JsonProperty("OrderItem")]
        public OrderItemPackedByMarketplace OrderItem { get; set; }
    }

    public class OrderItemPackedByMarketplace
    {
        [JsonProperty("OrderItemId")]
        public string OrderItemId { get; set; }

        [JsonProperty("PurchaseOrderId")]
        public string PurchaseOrderId { get; set; }

        [JsonProperty("PurchaseOrderNumber")]
        public string PurchaseOrderNumber { get; set; }

        [JsonProperty("PackageId")]
        public string PackageId { get; set; }
    }

    public class HeadPackedByMarketplace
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
