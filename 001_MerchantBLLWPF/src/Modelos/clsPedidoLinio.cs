/*
 * Shape of a single-order-item response: a root wraps SuccessResponse, whose Head carries request
 * metadata and whose Body nests OrderItems and then one OrderItemLinio. Newtonsoft JsonProperty
 * attributes fix each JSON key to the exact spelling shown. A property can therefore be renamed in
 * C# without changing the key it reads. Apart from Head.Timestamp, every leaf value is a string.
 */
using System;
using Newtonsoft.Json;

namespace MerchantBLLWPF.Modelos
{
	public class clsPedidoLinio
	{
		/// <summary>
		/// Reading an item means walking SuccessResponse.Body.OrderItems.OrderItem. Any level the
		/// input leaves null makes a chained access throw NullReferenceException.
		/// </summary>
		public SuccessResponse SuccessResponse { get; set; }
	}

	public class SuccessResponse
	{
		[JsonProperty("Head")]
		public Head Head { get; set; }

		[JsonProperty("Body")]
		public Body Body { get; set; }
	}

	public class Body
	{
		[JsonProperty("OrderItems")]
		public OrderItems OrderItems { get; set; }
	}

	public class OrderItems
	{
		/// <summary>
		/// Holds one item object, not a list, so the JSON value under OrderItem must be an object
		/// for deserialization into this property to succeed.
		/// </summary>
		[JsonProperty("OrderItem")]
		public OrderItemLinio OrderItem { get; set; }
	}

	public class OrderItemLinio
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

		/// <summary>
		/// ItemPrice, PaidPrice, TaxAmount, ShippingAmount and the other amounts stay as text.
		/// Callers convert them before arithmetic, minding the decimal separator.
		/// </summary>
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

		/// <summary>
		/// Flag-like values such as IsProcessable and IsDigital are strings, not bool, so they are
		/// compared as text.
		/// </summary>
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

		[JsonProperty("PromisedShippingTime")]
		public string PromisedShippingTime { get; set; }

		[JsonProperty("ExtraAttributes")]
		public string ExtraAttributes { get; set; }

		[JsonProperty("ShippingProviderType")]
		public string ShippingProviderType { get; set; }

		/// <summary>
		/// CreatedAt and UpdatedAt are plain strings, unlike Head.Timestamp, so no date parsing
		/// happens when they are read.
		/// </summary>
		[JsonProperty("CreatedAt")]
		public string CreatedAt { get; set; }

		[JsonProperty("UpdatedAt")]
		public string UpdatedAt { get; set; }

		[JsonProperty("Vouchers")]
		public string Vouchers { get; set; }

		[JsonProperty("ReturnStatus")]
		public string ReturnStatus { get; set; }
	}

	public class Head
	{
		[JsonProperty("RequestId")]
		public string RequestId { get; set; }

		[JsonProperty("RequestAction")]
		public string RequestAction { get; set; }

		[JsonProperty("ResponseType")]
		public string ResponseType { get; set; }

		[JsonProperty("Timestamp")]
		public DateTime Timestamp { get; set; }
	}
}
