/*
 * Sender, recipient and date shapes for a message. RespuestaFrom and RespuestaTo share one shape
 * as separate types. The three DateTime fields hold DateTime.MinValue when unset, while notified
 * and read are object.
 */
using System;

namespace MerchantBLLWPF.Modelos
{
	public class RespuestaFrom
	{
		public string user_id { get; set; }
		public string email { get; set; }
		public string name { get; set; }
	}

	public class RespuestaTo
	{
		public string user_id { get; set; }
		public string email { get; set; }
		public string name { get; set; }
	}

	public class MessageDate
	{
		public DateTime received { get; set; }
		public DateTime available { get; set; }
		public object notified { get; set; }
		public DateTime created { get; set; }
		public object read { get; set; }
	}
}
