/*
 * Calls a marketplace's v2 logistics API for one order. CreateShipping requests a shipping
 * document and returns the raw JSON reply, and GetLabel downloads the document and returns it
 * Base64-encoded. Both load the endpoint, access token and secret key from m_configuration on each
 * call, sign the path with HMAC-SHA256, and put the signature and its inputs in the query string.
 * The methods share no state, nothing here makes CreateShipping run before GetLabel, and both
 * return null on failure instead of throwing.
 */
using MySqlConnector;
using RestSharp;
using System;
using System.IO;
using System.Net;
using System.Security.Cryptography;
using System.Text;

namespace MerchantBLLWPF.Modelos
{
    public class mdlShopee
    {
        public string CreateShipping(string reference_order_number, string tracking_number)
        {

            string url = string.Empty;
            string postData = string.Empty;
            string jsonResult = string.Empty;
            try
            {
                clsConexion conn = new clsConexion();
                var endpoint = conn.TraeDataTable("SELECT value FROM m_configuration WHERE name = 'ENDPOINT_SHOPEE_API';", new MySqlParameter[0], System.Data.CommandType.Text);
                // Rows[0] throws when the setting is missing, and the catch turns that into a null
                // result.
                var getEndpoint = endpoint.Rows[0]["value"];
                var at = conn.TraeDataTable("select VALUE from m_configuration where name='SHOPEE_ACCESS_TOKEN';", new MySqlParameter[0], System.Data.CommandType.Text);
                var getAccessToken = at.Rows[0]["value"];
                var sk = conn.TraeDataTable("select value from m_configuration where name='SHOPEE_SECRET_KEY';", new MySqlParameter[0], System.Data.CommandType.Text);
                var getSecretKey = sk.Rows[0]["value"];
                var path = "/api/v2/logistics/create_shipping_document";
                var partner_id = "<SHOPEE_PARTNER_ID>";
                var shop_id = "<SHOPEE_SHOP_ID>";
                // The timestamp is Unix seconds at call time and goes into both the signed text
                // and the query string, so both must use this one value.
                var timestap = DateTimeOffset.Now.ToUnixTimeSeconds();
                string hmac256 = "";
                // The signed text joins partner id, path, timestamp, access token and shop id in
                // that order with no separators; changing the order or the path changes the
                // signature.
                hmac256 = partner_id + path + timestap.ToString() + getAccessToken + shop_id;
                // The cast needs the setting to be a string, so a NULL value fails here and ends
                // in the catch.
                byte[] key = Encoding.UTF8.GetBytes((string)getSecretKey);
                byte[] message = Encoding.UTF8.GetBytes(hmac256);
                HMACSHA256 h = new HMACSHA256(key);
                byte[] hash = h.ComputeHash(message);
                string Hash = string.Empty;
                // Each of the 32 hash bytes becomes two lowercase hex digits, e.g. 10 gives "0a"
                // and 255 gives "ff", for a 64-character sign.
                foreach (byte b in hash)
                {
                    Hash += string.Format("{0:x2}", b);
                }
                url = getEndpoint + path + "?partner_id=" + partner_id + "&timestamp=" + timestap.ToString() + "&access_token=" + getAccessToken + "&shop_id=" + shop_id + "&sign=" + Hash;
                HttpWebRequest request = (HttpWebRequest)WebRequest.Create(url);
                request.Method = "POST";
                request.ContentType = "application/json";

                // The JSON body is built by concatenation, so both arguments go into the text
                // exactly as given.
                postData = "{\n" +
                " \"order_list\":[\n" +
                "{\n" +
                "\"order_sn\":\"" + reference_order_number + "\",\n" +
                "\"tracking_number\":\"" + tracking_number + "\"\n" +
                "}\n" +
                "]\n" +
                "}\n";
                using (var stream = request.GetRequestStream())
                    stream.Write(UTF8Encoding.UTF8.GetBytes(postData), 0, postData.Length);
                using (var response = (HttpWebResponse)request.GetResponse())
                using (var reader = new StreamReader(response.GetResponseStream()))
                    jsonResult = reader.ReadToEnd();

                // The reply text is returned as is, without parsing.
                return jsonResult;
            }
            catch (Exception e)
            {
                // An error status comes as a WebException holding the response, which is closed too.
                (e as WebException)?.Response?.Close();
                // Null comes back both for HTTP error statuses and for local failures, so the
                // caller cannot tell which one happened.
                return null;
            }
        }
        public string GetLabel(string reference_order_number, string tracking_number, string sale_order_id)
        {


            string url = string.Empty;
            string postData = string.Empty;
            string jsonResult = string.Empty;
            var path2 = Properties.Settings.Default.ExportRoot + "\\guias";


            var file = sale_order_id + ".pdf";
            try
            {
                clsConexion conn = new clsConexion();
                var endpoint = conn.TraeDataTable("SELECT value FROM m_configuration WHERE name = 'ENDPOINT_SHOPEE_API';", new MySqlParameter[0], System.Data.CommandType.Text);
                var getEndpoint = endpoint.Rows[0]["value"];
                var at = conn.TraeDataTable("select VALUE from m_configuration where name='SHOPEE_ACCESS_TOKEN';", new MySqlParameter[0], System.Data.CommandType.Text);
                var getAccessToken = at.Rows[0]["value"];
                var sk = conn.TraeDataTable("select value from m_configuration where name='SHOPEE_SECRET_KEY';", new MySqlParameter[0], System.Data.CommandType.Text);
                var getSecretKey = sk.Rows[0]["value"];
                var path = "/api/v2/logistics/download_shipping_document";
                var partner_id = "<SHOPEE_PARTNER_ID>";
                var shop_id = "<SHOPEE_SHOP_ID>";
                var timestap = DateTimeOffset.Now.ToUnixTimeSeconds();
                string hmac256 = "";
                hmac256 = partner_id + path + timestap.ToString() + getAccessToken + shop_id;
                byte[] key = Encoding.UTF8.GetBytes((string)getSecretKey);
                byte[] message = Encoding.UTF8.GetBytes(hmac256);
                HMACSHA256 h = new HMACSHA256(key);
                byte[] hash = h.ComputeHash(message);
                string Hash = string.Empty;
                foreach (byte b in hash)
                {
                    Hash += string.Format("{0:x2}", b);
                }
                url = getEndpoint + path + "?partner_id=" + partner_id + "&timestamp=" + timestap.ToString() + "&access_token=" + getAccessToken + "&shop_id=" + shop_id + "&sign=" + Hash;
                HttpWebRequest request = (HttpWebRequest)WebRequest.Create(url);
                request.Method = "POST";
                request.ContentType = "application/json";

                // This body lists the order by order_sn alone.
                postData = "{\n" +
                " \"order_list\":[\n" +
                "{\n" +
                "\"order_sn\":\"" + reference_order_number + "\"\n" +
                "}\n" +
                "]\n" +
                "}\n";


                // The full signed URL serves as the client's base address, and the request adds an
                // empty resource path.
                var client = new RestClient(url);
                var requests = new RestRequest("", Method.POST, DataFormat.Json);
                requests.Timeout = 0;
                requests.ReadWriteTimeout = 0;
                requests.AddBody(postData);

                // Execute does not throw on an error status; Base64 later turns every 3 bytes into
                // 4 characters, so a 300-byte PDF gives 400 characters.
                var response = client.Execute(requests);


                var data = client.DownloadData(response.Request);


                // RawBytes is the body of the first Execute call; an error status, or no body
                // (Convert throws), returns null.
                return response.IsSuccessful ? Convert.ToBase64String(response.RawBytes) : null;
            }
            catch (Exception e)
            {
                // Any exception, such as a missing setting or a failed cast, gives null, the same
                // result as an unsuccessful reply.
                return null;
            }
        }
    }
}
