/*
 * Shape of a quote reply: a status string, execution metadata, and one entry per carrier listing
 * its services with price, formatted price, transit days and freight cost details.
 * ConverterEnviame.Settings holds the serializer settings for reading it, and its converters apply
 * only when those settings are passed to the deserializer.
 */
using Newtonsoft.Json;
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{

    //Quote
    public partial class clsRespuestaEnviame
    {
        [JsonProperty("meta")]
        public MetaEnviame MetaEnviame { get; set; }

        [JsonProperty("status")]
        public string Status { get; set; }

        [JsonProperty("data")]
        public List<Datum> Data { get; set; }
    }
    public partial class Datum
    {
        [JsonProperty("carrier")]
        public string Carrier { get; set; }

        [JsonProperty("name")]
        public string Name { get; set; }

        [JsonProperty("weight")]
        public decimal Weight { get; set; }

        [JsonProperty("services")]
        public List<ServiceEnviame> Services { get; set; }
    }

    public partial class ServiceEnviame
    {
        [JsonProperty("name")]
        public string Name { get; set; }

        [JsonProperty("code")]
        public string Code { get; set; }

        [JsonProperty("service_types")]
        public List<ServiceTypeEnviame> ServiceTypes { get; set; }

        /// <summary>
        /// Transit days are typed as object, so a number, string or null is accepted as it comes.
        /// </summary>
        [JsonProperty("transit_days_base_value")]
        public object TransitDaysBaseValue { get; set; }

        [JsonProperty("transit_days")]
        public object TransitDays { get; set; }

        [JsonProperty("cost_freight_included")]
        public bool CostFreightIncluded { get; set; }

        [JsonProperty("cost_freight_information")]
        public CostFreightInformation CostFreightInformation { get; set; }

        /// <summary>
        /// A missing or null group_by_carrier_service_type stays null instead of becoming false.
        /// </summary>
        [JsonProperty("group_by_carrier_service_type")]
        public bool? GroupByCarrierServiceType { get; set; }

        /// <summary>
        /// Price is a decimal, while PriceFormatted is the ready-to-show text.
        /// </summary>
        [JsonProperty("price")]
        public decimal Price { get; set; }

        [JsonProperty("price_formatted")]
        public string PriceFormatted { get; set; }
    }

    public partial class CostFreightInformation
    {
        [JsonProperty("original_price")]
        public long OriginalPrice { get; set; }

        [JsonProperty("route_charges_minimum_cost")]
        public decimal RouteChargesMinimumCost { get; set; }

        [JsonProperty("route_charges_percentage_cost")]
        public decimal RouteChargesPercentageCost { get; set; }
    }

    public partial class MetaEnviame
    {
        [JsonProperty("exec_seconds")]
        public string ExecSeconds { get; set; }
    }

    internal static class ConverterEnviame
    {
        /// <summary>
        /// Metadata keys such as $id and $type are read as ordinary properties, and date-like
        /// strings are not turned into dates while reading. IsoDateTimeConverter reads dates
        /// without an offset as UTC.
        /// </summary>
        public static readonly JsonSerializerSettings Settings = new JsonSerializerSettings
        {
            MetadataPropertyHandling = MetadataPropertyHandling.Ignore,
            DateParseHandling = DateParseHandling.None,
            Converters =
            {
                ServiceTypeEnviameConverter.Singleton,
                new Newtonsoft.Json.Converters.IsoDateTimeConverter
                {
                    DateTimeStyles = System.Globalization.DateTimeStyles.AssumeUniversal
                }
            },
        };
    }
}
