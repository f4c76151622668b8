/*
 * Request body that serializes to an object with one addresses array. Each entry is an order with
 * its address, contact data and a products list. The JsonProperty names equal the property names,
 * so the JSON keys match them exactly.
 */
using Newtonsoft.Json;
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
    public class ClsRequestOvLogysto
    {
        [JsonProperty("addresses")]
        public List<AddressLogysto> addresses { get; set; }
    }

    public class AddressLogysto
    {
        [JsonProperty("direccion")]
        public string direccion { get; set; }

        [JsonProperty("details")]
        public string details { get; set; }

        [JsonProperty("city_code")]
        public string city_code { get; set; }

        [JsonProperty("codigo_centro_acopio")]
        public string codigo_centro_acopio { get; set; }

        [JsonProperty("orden_numero")]
        public string orden_numero { get; set; }

        /// <summary>
        /// how_much_raise is sent as a JSON number and pickup_transporter as a JSON boolean, while
        /// every other field is sent as text.
        /// </summary>
        [JsonProperty("how_much_raise")]
        public long how_much_raise { get; set; }

        [JsonProperty("contacto")]
        public string contacto { get; set; }

        [JsonProperty("telefono")]
        public string telefono { get; set; }

        [JsonProperty("email")]
        public string email { get; set; }

        [JsonProperty("operation_type")]
        public string operation_type { get; set; }

        [JsonProperty("pickup_transporter")]
        public bool pickup_transporter { get; set; }

        [JsonProperty("pickup_transporter_label_url")]
        public string pickup_transporter_label_url { get; set; }

        [JsonProperty("products")]
        public List<ProductLogysto> products { get; set; }
    }

    public class ProductLogysto
    {
        [JsonProperty("sku")]
        public string sku { get; set; }

        /// <summary>
        /// cantidad is a string, so quantities go out as JSON strings, e.g. "2" rather than 2.
        /// </summary>
        [JsonProperty("cantidad")]
        public string cantidad { get; set; }
    }
}
