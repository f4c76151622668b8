/*
 * Shape of a paged order list: meta gives a total count and a limit, and order holds purchase
 * orders. Each purchase order has shipping and billing info, lines, shipments and a total. The
 * money and quantity types here pair a currency or unit string with a string amount, so parsing
 * and unit checks fall to the caller. Dates are non-nullable DateTime, which stay
 * DateTime.MinValue when absent.
 */
using System;
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
	public class Meta
	{
		/// <summary>
		/// Unlike the order fields, these two counts are int and usable as numbers without parsing.
		/// </summary>
		public int totalCount { get; set; }
		public int limit { get; set; }
	}

	public class ShippingInfo
	{
		public string phone { get; set; }
		public DateTime estimatedDeliveryDate { get; set; }
		public PostalAddress postalAddress { get; set; }
	}

	public class BillingInfoWalmart
	{
		public string phone { get; set; }
		public PostalAddress2 postalAddress { get; set; }
	}

	public class UnitPrice
	{
		public string currency { get; set; }
		public string amount { get; set; }
	}

	public class Commission
	{
		public string currency { get; set; }
		public string amount { get; set; }
	}

	public class ItemWalmart
	{
		public string upc { get; set; }
		public string offerId { get; set; }
		public string productName { get; set; }
		public string sku { get; set; }
		public string condition { get; set; }
		public string imageUrl { get; set; }
		public UnitPrice unitPrice { get; set; }
		public Commission commission { get; set; }
	}

	public class ChargeAmount
	{
		public string currency { get; set; }
		public string amount { get; set; }
	}

	public class TaxAmount
	{
		public string currency { get; set; }
		public string amount { get; set; }
	}

	public class Tax
	{
		public string taxName { get; set; }
		public TaxAmount taxAmount { get; set; }
	}

	public class OrderLineQuantity
	{
		public string unitOfMeasurement { get; set; }
		public string amount { get; set; }
	}

	public class StatusQuantity
	{
		public string unitOfMeasurement { get; set; }
		public string amount { get; set; }
	}

	/// <summary>
	/// One status entry of a line. orderLineStatus is a list, so a line can carry several statuses,
	/// each with its own date and quantity.
	/// </summary>
	public class OrderLineStatu
	{
		public string status { get; set; }
		public string statusCode { get; set; }
		public DateTime statusDate { get; set; }
		public StatusQuantity statusQuantity { get; set; }
	}

	public class SellerWalmart
	{
		public string id { get; set; }
		public string name { get; set; }
		public string shipNodeType { get; set; }
	}

	public class OrderLineWalmart
	{
		/// <summary>
		/// Line numbers and the isMSIEnabled flag are strings, so compare them as text or parse
		/// them first.
		/// </summary>
		public string primeLineNumber { get; set; }
		public string coLineNumber { get; set; }
		public ItemWalmart item { get; set; }
		public List<Charge> charges { get; set; }
		public OrderLineQuantity orderLineQuantity { get; set; }
		public List<OrderLineStatu> orderLineStatus { get; set; }
		public string shippingMethod { get; set; }
		public string soPrimeLineSubLineNo { get; set; }
		public DateTime promiseDeliveryDate { get; set; }
		public string isMSIEnabled { get; set; }
		public SellerWalmart seller { get; set; }
	}

	public class Quantity
	{
		public string unitOfMeasurement { get; set; }
		public string amount { get; set; }
	}

	public class ShipmentLine
	{
		public string primeLineNo { get; set; }
		public string shipmentLineNo { get; set; }
		public Quantity quantity { get; set; }
	}

	/// <summary>
	/// All four shipment dates are value types, so an unset acknowledgement date can't be told
	/// apart from DateTime.MinValue by type alone.
	/// </summary>
	public class ShipmentAdditionalDate
	{
		public DateTime shipmentActualCreatedDate { get; set; }
		public DateTime expectedShipmentACKDate { get; set; }
		public DateTime shipmentACKDate { get; set; }
		public DateTime expectedShipmentShippedDate { get; set; }
	}

	public class Shipment
	{
		public List<ShipmentLine> shipmentLines { get; set; }
		public string shipmentNo { get; set; }
		public string carrier { get; set; }
		public string trackingNumber { get; set; }
		public string trackingUrl { get; set; }
		public ShipmentAdditionalDate shipmentAdditionalDate { get; set; }
	}

	public class OrderTotal
	{
		public string currency { get; set; }
		public string amount { get; set; }
	}

	public class OrderWalmart
	{
		public string purchaseOrderId { get; set; }
		public string customerOrderId { get; set; }
		public string customerEmailId { get; set; }
		public DateTime orderDate { get; set; }
		public ShippingInfo shippingInfo { get; set; }
		public BillingInfoWalmart billingInfo { get; set; }
		/// <summary>
		/// totalLines and totalQuantity are strings, so checking them against orderLines.Count
		/// needs a parse.
		/// </summary>
		public string totalLines { get; set; }
		public string totalQuantity { get; set; }
		public List<OrderLineWalmart> orderLines { get; set; }
		public List<Shipment> shipments { get; set; }
		public OrderTotal orderTotal { get; set; }
		public string rfc { get; set; }
		public string paymentMethod { get; set; }
		/// <summary>
		/// rfc, paymentMethod and cfdi are plain strings with no format enforced here.
		/// </summary>
		public string cfdi { get; set; }
	}

	public class clsPedidoWalmart
	{
		public Meta meta { get; set; }
		/// <summary>
		/// The orders sit in a list named order, and input without that key leaves it null rather
		/// than empty.
		/// </summary>
		public List<OrderWalmart> order { get; set; }
	}
}
