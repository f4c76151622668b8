/*
 * Shape of an order with status, shipping data, comments and product lines. Dates and amounts here
 * are text, except fechaenvio, so callers parse values themselves.
 */
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
	public class Estatuspedido
	{
		public string estatus { get; set; }
		public string fechacolocado { get; set; }
	}

	public class Producto
	{
		public string fechaasignacion { get; set; }
		/// <summary>
		/// Typed object, unlike the string fechaasignacion, so it can hold null or a non-string
		/// value.
		/// </summary>
		public object fechaenvio { get; set; }
		public string producto { get; set; }
		/// <summary>
		/// importe and envio are strings, so convert them before any arithmetic.
		/// </summary>
		public string importe { get; set; }
		public string envio { get; set; }
		public string estatus { get; set; }
		public string asignado { get; set; }
		public string guia { get; set; }
		public string claroid { get; set; }
		public string idpedidorelacion { get; set; }
		public string skuhijo { get; set; }
		public string sku { get; set; }
	}

	public class clsPedidoClaro
	{
		public Estatuspedido estatuspedido { get; set; }
		public Datosenvio datosenvio { get; set; }
		public List<object> comentarios { get; set; }
		public List<Producto> productos { get; set; }
		public string versionConfig { get; set; }
		public string versionAPP { get; set; }
		public string tagManagerID { get; set; }
		public string tagManagerIDCS { get; set; }
	}
}
