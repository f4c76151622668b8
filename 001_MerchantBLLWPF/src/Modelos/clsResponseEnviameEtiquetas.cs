/*
 * Shape of a label reply: a data list whose entries give the carrier, url, labels, summary text
 * and an integer summary_id, matched to JSON keys by name.
 */
using Newtonsoft.Json;
using System.Collections.Generic;

namespace MerchantBLLWPF.Modelos
{
    public partial class clsResponseEnviameEtiquetas
    {
        public List<DatumEti> data { get; set; }
    }

    public partial class DatumEti
    {
        public string carrier { get; set; }
        public string url { get; set; }
        public string labels { get; set; }
        public string summary { get; set; }
        public int summary_id { get; set; }
    }



}
