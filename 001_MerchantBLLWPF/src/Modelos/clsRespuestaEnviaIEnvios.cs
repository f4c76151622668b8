/*
 * Shape of a shipping-order reply: error and resultado flags, a message, and data with an order
 * summary plus a PDF link. Every order field, total included, is a string.
 */
namespace MerchantBLLWPF.Modelos
{
	public class Orden
	{
		public string folio_orden { get; set; }
		public string total { get; set; }
		public string fecha_hora { get; set; }
		public string estatus { get; set; }
		public string cp_destino { get; set; }
		public string calle_destino { get; set; }
		public string colonia_destino { get; set; }
		public string num_ext_destino { get; set; }
		public string num_int_destino { get; set; }
		public string ciudad_estado_destino { get; set; }
	}

	public class Data
	{
		public Orden orden { get; set; }
		public string url_pdf { get; set; }
	}

	public class clsRespuestaEnviaIEnvios
	{
		/// <summary>
		/// error and resultado are separate booleans, so read both rather than inferring one from
		/// the other.
		/// </summary>
		public bool error { get; set; }
		public bool resultado { get; set; }
		public Data data { get; set; }
		public string mensaje { get; set; }
	}
}
