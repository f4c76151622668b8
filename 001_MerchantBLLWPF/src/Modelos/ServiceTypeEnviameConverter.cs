/*
 * Translates a shipping service type enum to and from five lowercase JSON strings for
 * Newtonsoft.Json. It also declares plain classes that shipment status, label and transaction
 * responses deserialize into. The converter runs once it is attached to a serializer or property,
 * either as a new instance or as the shared Singleton. ReadJson and WriteJson are then called for
 * each ServiceTypeEnviame or nullable ServiceTypeEnviame value. The response classes have no logic
 * and depend on their property names matching the JSON keys.
 */
using Newtonsoft.Json;
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
    internal class ServiceTypeEnviameConverter : JsonConverter
    {
        /// <summary>
        /// Accepting the nullable form as well lets one converter handle optional fields, which is
        /// why ReadJson can return null.
        /// </summary>
        public override bool CanConvert(System.Type t) => t == typeof(ServiceTypeEnviame) || t == typeof(ServiceTypeEnviame?);

        public override object ReadJson(JsonReader reader, System.Type t, object existingValue, JsonSerializer serializer)
        {
            // A JSON null gives null, which can only be assigned when the target is the nullable
            // enum.
            if (reader.TokenType == JsonToken.Null) return null;
            var value = serializer.Deserialize<string>(reader);
            // Matching is exact and case-sensitive: "express" gives Express, while "Express" or
            // any unlisted string falls through to the exception.
            switch (value)
            {
                case "estandar":
                    return ServiceTypeEnviame.Estandar;
                case "logisticainversa":
                    return ServiceTypeEnviame.Logisticainversa;
                case "express":
                    return ServiceTypeEnviame.Express;
                case "nextday":
                    return ServiceTypeEnviame.Nextday;
                case "sameday":
                    return ServiceTypeEnviame.Sameday;
            }
            throw new System.Exception("Cannot unmarshal type ServiceType");
        }

        /// <summary>
        /// The output mirrors ReadJson, so a value written here reads back as the same member.
        /// </summary>
        public override void WriteJson(JsonWriter writer, object untypedValue, JsonSerializer serializer)
        {
            if (untypedValue == null)
            {
                serializer.Serialize(writer, null);
                return;
            }
            // The cast unboxes the value, and the switch then picks its string; a numeric value
            // outside the five named members reaches the throw below.
            var value = (ServiceTypeEnviame)untypedValue;
            switch (value)
            {
                case ServiceTypeEnviame.Estandar:
                    serializer.Serialize(writer, "estandar");
                    return;
                case ServiceTypeEnviame.Logisticainversa:
                    serializer.Serialize(writer, "logisticainversa");
                    return;
                case ServiceTypeEnviame.Express:
                    serializer.Serialize(writer, "express");
                    return;
                case ServiceTypeEnviame.Nextday:
                    serializer.Serialize(writer, "nextday");
                    return;
                case ServiceTypeEnviame.Sameday:
                    serializer.Serialize(writer, "sameday");
                    return;
            }
            throw new System.Exception("Cannot marshal type ServiceType");
        }

        /// <summary>
        /// The converter keeps no instance state, so one shared instance can serve every
        /// serializer.
        /// </summary>
        public static readonly ServiceTypeEnviameConverter Singleton = new ServiceTypeEnviameConverter();
    }

   
    public class DataclsRespuestaEstatusIEnvios
   {
        public string clave_estatus { get; set; }
        public string estatus { get; set; }
    }
    public class clsRespuestaEstatusIEnvios
    {
        public bool error { get; set; }
        public bool resultado { get; set; }
        public DataclsRespuestaEstatusIEnvios data { get; set; }

    }
    public class AttributesRespuestaEtiquetaSrEnvios
    {
        public System.DateTime created_at { get; set; }
        public System.DateTime updated_at { get; set; }
        /// <summary>
        /// Typed as object, so whatever JSON token arrives is kept without conversion; the same
        /// applies to tracking_status.
        /// </summary>
        public object status { get; set; }
        public string tracking_number { get; set; }
        public object tracking_status { get; set; }
        public string label_url { get; set; }
        public string tracking_url_provider { get; set; }
        public int rate_id { get; set; }
        public string payload { get; set; }
        public List<ErrorMessage> error_message { get; set; }
    }

    public class DataRespuestaEtiquetaSrEnvios
    {
        public string id { get; set; }
        public string type { get; set; }
        public AttributesRespuestaEtiquetaSrEnvios attributes { get; set; }
    }

    public class ErrorMessage
    {
        public string message { get; set; }
    }

    public class clsRespuestaEtiquetaSrEnvios
    {
        public DataRespuestaEtiquetaSrEnvios data { get; set; }
    }

    /// <summary>
    /// Wraps a list of code and description pairs, one for each transaction response entry.
    /// </summary>
    public class Root
    {
        public List<clsRespuestaMikels> TransactionResponse { get; set; }
    }

    public class clsRespuestaMikels
    {
        public string TransactionCode { get; set; }
        public string TransactionDesc { get; set; }
    }
}
