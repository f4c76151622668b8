using System;
using System.Collections.Generic;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace MerchantBLLWPF.Modelos
{
    /// <summary>Redpack OAuth token answer (clsMultiRedpack._Redpack_GetAccessToken).</summary>
    public class AttributosResponseTokenRedpack
    {
        [JsonProperty("access_token")]
        public string AccessToken { get; set; }
        [JsonProperty("refresh_token")]
        public string RefreshToken { get; set; }
    }

    /// <summary>Redpack multi-parcel label answer (clsMultiRedpack._MultiPack_Redpack): kept as sent.</summary>
    public class AttributeRespuestaMultiPackRedpack
    {
        [JsonExtensionData]
        public IDictionary<string, JToken> Datos { get; set; }
    }

    /// <summary>Liverpool logistics answer to a label registration (mdlLiverpool.ConfirmacionShippingLavelLP).</summary>
    public class AttributosResponseShippingLavelLP
    {
        public string TipoRespuesta { get; set; }
        public string Respuesta { get; set; }
    }

    /// <summary>ClaroShop label ("Anexos") answer (mdlClaro.GetLabel): kept as sent.</summary>
    public class clsGuiaClaro
    {
        [JsonExtensionData]
        public IDictionary<string, JToken> Datos { get; set; }
    }

    /// <summary>Shipping data block of a ClaroShop order (clsPedidoClaro.datosenvio): kept as sent.</summary>
    public class Datosenvio
    {
        [JsonExtensionData]
        public IDictionary<string, JToken> Datos { get; set; }
    }

    /// <summary>Coppel (Mirakl) commission tax line; no member is read.</summary>
    public class CommissionTax
    {
        [JsonExtensionData]
        public IDictionary<string, JToken> Datos { get; set; }
    }

    // Sub-objects of the Elektra, Walmart and Mercado Libre order models that no code reads; each keeps what was sent.
    public class Address { [JsonExtensionData] public IDictionary<string, JToken> Datos { get; set; } }
    public class LogisticsInfo { [JsonExtensionData] public IDictionary<string, JToken> Datos { get; set; } }
    public class Item { [JsonExtensionData] public IDictionary<string, JToken> Datos { get; set; } }
    public class ClientProfileData { [JsonExtensionData] public IDictionary<string, JToken> Datos { get; set; } }
    public class PostalAddress { [JsonExtensionData] public IDictionary<string, JToken> Datos { get; set; } }
    public class PostalAddress2 { [JsonExtensionData] public IDictionary<string, JToken> Datos { get; set; } }
    public class Charge { [JsonExtensionData] public IDictionary<string, JToken> Datos { get; set; } }
    public class ItemMercadoLibre { [JsonExtensionData] public IDictionary<string, JToken> Datos { get; set; } }
    public class Payment { [JsonExtensionData] public IDictionary<string, JToken> Datos { get; set; } }
    public class Buyer { [JsonExtensionData] public IDictionary<string, JToken> Datos { get; set; } }
    public class Seller2 { [JsonExtensionData] public IDictionary<string, JToken> Datos { get; set; } }

    /// <summary>
    /// Reads a JSON string holding a number as a long (and writes it back as a string), for the
    /// Coppel ids that the listing sends quoted.
    /// </summary>
    internal class ParseStringConverter : JsonConverter
    {
        public override bool CanConvert(Type t) => t == typeof(long) || t == typeof(long?);

        public override object ReadJson(JsonReader reader, Type t, object existingValue, JsonSerializer serializer)
        {
            if (reader.TokenType == JsonToken.Null) return null;
            var value = serializer.Deserialize<string>(reader);
            long l;
            if (Int64.TryParse(value, out l))
            {
                return l;
            }
            throw new Exception("Cannot unmarshal type long");
        }

        public override void WriteJson(JsonWriter writer, object untypedValue, JsonSerializer serializer)
        {
            if (untypedValue == null)
            {
                serializer.Serialize(writer, null);
                return;
            }
            var value = (long)untypedValue;
            serializer.Serialize(writer, value.ToString());
        }
    }

    /// <summary>One row of the refunds list (Formas.ListadoReembolsos grid and Excel export).</summary>
    public class gridListadoReembolsos
    {
        public string sale_order_id { get; set; }
        public string reference_order_number { get; set; }
        public string customer_name { get; set; }
        public string shipping_recipient { get; set; }
        public string date_add { get; set; }
        public string product_name { get; set; }
        public int quantity { get; set; }
        public string unit_price_tax_inc { get; set; }
        public string payment_name { get; set; }
        public string TipoDevolucion { get; set; }
        public string Total { get; set; }
        public string Observacion { get; set; }
        public string CLABE { get; set; }
        public string bank_name { get; set; }
        public string Factura { get; set; }
        public string FechaSolicitudDevolucion { get; set; }
        public string FechaEntradaAlmacen { get; set; }
        public string TieneComprobante { get; set; }
    }
}
