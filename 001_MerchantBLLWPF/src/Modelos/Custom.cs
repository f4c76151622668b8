/*
 * Maps a JSON object with lowercase keys number, customs, patent and date to four string
 * properties through Json.NET.
 */
using Newtonsoft.Json;

namespace MerchantBLLWPF.Modelos
{
    public class Custom
    {
        [JsonProperty("number")]
        public string Number { get; set; }
        [JsonProperty("customs")]
        public string Customs { get; set; }
        [JsonProperty("patent")]
        public string Patent { get; set; }
        /// <summary>
        /// Date stays a plain string, so deserializing applies no date parsing or format check.
        /// </summary>
        [JsonProperty("date")]
        public string Date { get; set; }



    }
}
