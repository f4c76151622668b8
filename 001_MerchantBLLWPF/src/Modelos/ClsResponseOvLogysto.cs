/*
 * Shape of a service-creation response: a status flag, counts and lists of created and rejected
 * services, and guide records with their label links. The lists typed List<object> come back
 * holding Newtonsoft JToken values, so reading them needs casting or token access.
 */
using Newtonsoft.Json;
using System;
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
    public partial class ClsResponseOvLogysto
    {
        [JsonProperty("status")]
        public bool Status { get; set; }

        /// <summary>
        /// Counts and lists are read separately; nothing here checks that CountNotCreate equals the
        /// length of ServicesNotCreate.
        /// </summary>
        [JsonProperty("count_not_create")]
        public long CountNotCreate { get; set; }

        [JsonProperty("services_not_create")]
        public List<ServicesNotCreate> ServicesNotCreate { get; set; }

        [JsonProperty("count_create")]
        public long CountCreate { get; set; }

        [JsonProperty("services_created")]
        public List<string> ServicesCreated { get; set; }

        [JsonProperty("services_guides")]
        public List<ServicesGuide> ServicesGuides { get; set; }

        [JsonProperty("services_multiguide")]
        public List<object> ServicesMultiguide { get; set; }

        [JsonProperty("services_not_dispatched")]
        public List<object> ServicesNotDispatched { get; set; }
    }

    public partial class ServicesGuide
    {
        [JsonProperty("code")]
        public string Code { get; set; }

        [JsonProperty("order_number")]
        public string OrderNumber { get; set; }

        /// <summary>
        /// Guide URLs are converted to Uri on reading; a JSON null leaves the property null.
        /// </summary>
        [JsonProperty("url_guide")]
        public Uri UrlGuide { get; set; }

        [JsonProperty("alt_url_guide")]
        public Uri AltUrlGuide { get; set; }

        [JsonProperty("status")]
        public string Status { get; set; }

        [JsonProperty("delivery_novelty")]
        public string DeliveryNovelty { get; set; }

        [JsonProperty("outsourcing")]
        public object Outsourcing { get; set; }

        [JsonProperty("pdfB64")]
        public object PdfB64 { get; set; }
    }

    public partial class ServicesNotCreate
    {
        /// <summary>
        /// Each rejected service carries its reason, the address sent, its order and guide, and
        /// NoGeo as a boolean flag.
        /// </summary>
        [JsonProperty("razon")]
        public string Razon { get; set; }

        [JsonProperty("direccion")]
        public string Direccion { get; set; }

        [JsonProperty("noGeo")]
        public bool NoGeo { get; set; }

        [JsonProperty("order")]
        public string Order { get; set; }

        [JsonProperty("guide")]
        public string Guide { get; set; }
    }
}
