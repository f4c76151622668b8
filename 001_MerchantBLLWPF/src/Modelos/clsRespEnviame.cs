/*
 * Shape of a shipment reply whose data object holds the shipment id, tracking number, status,
 * customer, address, carrier, service, label and links. There are no JsonProperty attributes, so
 * Newtonsoft matches JSON keys to these property names, ignoring case by default.
 */
using Newtonsoft.Json;
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
    public class CustomerEnviame
    {
        public string full_name { get; set; }
        /// <summary>
        /// phone and email are typed as object, so any JSON type, including null, is accepted.
        /// </summary>
        public object phone { get; set; }

        public object email { get; set; }
    }

    public class DataResp
    {
        /// <summary>
        /// identifier must be a JSON integer within int range, or the read fails.
        /// </summary>
        public int identifier { get; set; }
        public string imported_id { get; set; }
        public string tracking_number { get; set; }
        public Status status { get; set; }
        public CustomerEnviame customer { get; set; }
        public ShippingAddress shipping_address { get; set; }
        public string country { get; set; }
        public string carrier { get; set; }
        public string service { get; set; }
        /// <summary>
        /// Label keeps PDF as text, while ZPL and PNG take any JSON value.
        /// </summary>
        public Label label { get; set; }
        public string barcodes { get; set; }
        /// <summary>
        /// These dates stay as text; nothing here parses them.
        /// </summary>
        public string deadline_at { get; set; }
        public string created_at { get; set; }
        public string updated_at { get; set; }
        public List<Link> links { get; set; }
    }

    public class Label
    {
        public string PDF { get; set; }
        public object ZPL { get; set; }
        public object PNG { get; set; }
    }

    public class Link
    {
        public string rel { get; set; }
        public string href { get; set; }
    }
    public partial class clsRespEnviame
    {
        public DataResp data { get; set; }
    }

    public class ShippingAddress
    {
        public string full_address { get; set; }
        public string place { get; set; }
        public string type { get; set; }
    }

    public class Status
    {
        public int id { get; set; }
        public string name { get; set; }
        public string code { get; set; }
        public string info { get; set; }
        public string created_at { get; set; }
    }

}
