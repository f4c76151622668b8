/*
 * Posts an order string to the configured AutoFacturaUrl and turns the JSON reply into a
 * RespuestaAutoFactura; if anything throws, it returns one with success false and the exception
 * text.
 */
using Newtonsoft.Json;
using System;
using System.Net.Http;
using System.Text;

namespace MerchantBLLWPF.Modelos
{
    public class clsAutoFactura
    {
        public RespuestaAutoFactura Enviar(string pedido)
        {
            try
            {
                HttpClient client = new HttpClient();

                // A new client is built on each call, so these three headers apply only to this
                // request.
                client.DefaultRequestHeaders.Add("Company", "<COMPANY_ID>");
                client.DefaultRequestHeaders.Add("Password", "<PASSWORD>");
                client.DefaultRequestHeaders.Add("User", "<USER>");

                // Url del Metodo SaleOrderPDV

                var response = client.PostAsync(Properties.Settings.Default.AutoFacturaUrl, new StringContent(pedido, Encoding.UTF8, "application/x-www-form-urlencoded")).Result;

                // The body is deserialized whatever the HTTP status; only an exception reaches the
                // catch.
                return JsonConvert.DeserializeObject<RespuestaAutoFactura>(response.Content.ReadAsStringAsync().Result);
            }
            catch (Exception exm)
            {
                return new RespuestaAutoFactura { msg = exm.Message, success = false };
            }
        }
    }

    public class RespuestaAutoFactura
    {

        /// <summary>
        /// success and trans_no are typed object, so the value can be a bool, number or string, and
        /// callers must check its runtime type.
        /// </summary>
        public object success { get; set; }

        public string msg { get; set; }

        public object trans_no { get; set; }
        public string @ref { get; set; }
    }

}
