/*
 * Shape of an order with line items, payments, a shipping reference, buyer, seller and taxes. Many
 * numeric and id fields are typed object, so they carry whatever value the input gives, null
 * included, and need a runtime type check before use. The order id is a long, and the four date
 * fields are non-nullable DateTime that read DateTime.MinValue when absent.
 */
using System;
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
	public class Feedback
	{
		public object sale { get; set; }
		public object purchase { get; set; }
	}

	public class OrderRequest
	{
		/// <summary>
		/// The @ prefix lets the C# keyword be a property name. Its runtime name is return, so the
		/// member maps to a key spelled that way.
		/// </summary>
		public object @return { get; set; }
		public object change { get; set; }
	}

	public class Coupon
	{
		public object id { get; set; }
		public object amount { get; set; }
	}

	public class OrderItem
	{
		public ItemMercadoLibre item { get; set; }
		/// <summary>
		/// quantity and both prices are object, while sale_fee is double, so a missing sale_fee
		/// reads as 0.
		/// </summary>
		public object quantity { get; set; }
		public object unit_price { get; set; }
		public object full_unit_price { get; set; }
		public string currency_id { get; set; }
		public object manufacturing_days { get; set; }
		public double sale_fee { get; set; }
		public string listing_type_id { get; set; }
	}

	public class Collector
	{
		public object id { get; set; }
	}

	public class AtmTransferReference
	{
		public object company_id { get; set; }
		public string transaction_id { get; set; }
	}

	public class Shipping
	{
		public object id { get; set; }
	}

	public class BillingInfo
	{
		public object doc_type { get; set; }
		public object doc_number { get; set; }
	}

	public class Phone
	{
		public string area_code { get; set; }
		public string extension { get; set; }
		public string number { get; set; }
		public bool verified { get; set; }
	}

	public class AlternativePhone
	{
		public string area_code { get; set; }
		public string extension { get; set; }
		public string number { get; set; }
	}

	public class Taxes
	{
		public object amount { get; set; }
		public object currency_id { get; set; }
	}

	/// <summary>
	/// Phone2 and AlternativePhone2 repeat the shapes of Phone and AlternativePhone as separate
	/// types, so a change to one pair does not carry over to the other.
	/// </summary>
	public class Phone2
	{
		public string area_code { get; set; }
		public string extension { get; set; }
		public string number { get; set; }
		public bool verified { get; set; }
	}

	public class AlternativePhone2
	{
		public string area_code { get; set; }
		public string extension { get; set; }
		public string number { get; set; }
	}

	public class clsPedidoMercadoLibre2
	{
		public long id { get; set; }
		public DateTime date_created { get; set; }
		public DateTime date_closed { get; set; }
		public DateTime last_updated { get; set; }
		public object manufacturing_ending_date { get; set; }
		public Feedback feedback { get; set; }
		public List<object> mediations { get; set; }
		public object comments { get; set; }
		public object pack_id { get; set; }
		public object pickup_id { get; set; }
		public OrderRequest order_request { get; set; }
		public object fulfilled { get; set; }
		/// <summary>
		/// Both amounts are object-typed, so check for null and convert before summing.
		/// </summary>
		public object total_amount { get; set; }
		public object paid_amount { get; set; }
		public Coupon coupon { get; set; }
		public DateTime expiration_date { get; set; }
		public List<OrderItem> order_items { get; set; }
		public string currency_id { get; set; }
		public List<Payment> payments { get; set; }
		public Shipping shipping { get; set; }
		public string status { get; set; }
		public object status_detail { get; set; }
		public List<string> tags { get; set; }
		public Buyer buyer { get; set; }
		public Seller2 seller { get; set; }
		public Taxes taxes { get; set; }
	}
}
