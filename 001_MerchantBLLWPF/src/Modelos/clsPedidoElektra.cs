/*
 * Shape of an order with client, shipping, package and total data. The order root holds items,
 * shipping data and a package attachment, and each package carries a courier status and its own
 * item lines. Amounts use double, so sums may show binary rounding. Several fields are typed
 * object and hold whatever value is supplied, so callers check the runtime type before use.
 */
using System;
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
	public class ShippingData
	{
		public object id { get; set; }
		public Address address { get; set; }
		public List<LogisticsInfo> logisticsInfo { get; set; }
	}

	public class OpenTextField
	{
		public object value { get; set; }
	}

	public class CourierStatus
	{
		public string status { get; set; }
		public bool finished { get; set; }
	}

	/// <summary>
	/// Item line inside a package, a separate type from the Item used in the order's own items
	/// list.
	/// </summary>
	public class Item2
	{
		public object itemIndex { get; set; }
		public string id { get; set; }
		public int quantity { get; set; }
		public double price { get; set; }
	}

	public class Package
	{
		public string courier { get; set; }
		public double invoiceValue { get; set; }
		public string trackingNumber { get; set; }
		public string invoiceNumber { get; set; }
		public object invoiceUrl { get; set; }
		/// <summary>
		/// Non-nullable, so a package without an issuance date keeps DateTime.MinValue.
		/// </summary>
		public DateTime issuanceDate { get; set; }
		public object invoiceKey { get; set; }
		public string trackingUrl { get; set; }
		public string embeddedInvoice { get; set; }
		public string type { get; set; }
		public CourierStatus courierStatus { get; set; }
		public List<Item2> items { get; set; }
		public object urlTrackingLabel { get; set; }
	}

	public class PackageAttachment
	{
		public List<Package> packages { get; set; }
	}

	public class Total
	{
		public string id { get; set; }
		public string name { get; set; }
		public double value { get; set; }
	}

	public class clsPedidoElektra
	{
		public string id { get; set; }
		public double marketplacePaymentValue { get; set; }
		public List<Item> items { get; set; }
		public ClientProfileData clientProfileData { get; set; }
		public ShippingData shippingData { get; set; }
		public OpenTextField openTextField { get; set; }
		public DateTime creationDate { get; set; }
		public string status { get; set; }
		public PackageAttachment packageAttachment { get; set; }
		public double value { get; set; }
		/// <summary>
		/// Each total carries an id, name and value, and the order's overall value is kept apart in
		/// value.
		/// </summary>
		public List<Total> totals { get; set; }
		public string accountName { get; set; }
		public object controversies { get; set; }
		public object liquidated { get; set; }
		public object punishment { get; set; }
		public List<object> tags { get; set; }
	}
}
