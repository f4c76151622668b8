/*
 * Calls a carrier REST API with RestSharp in two steps. _Redpack_GetAccessToken obtains an access
 * token and a refresh token; _MultiPack_Redpack then uses an access token passed in by the caller
 * to request one shipment with several parcels. Both read their endpoint and client values from
 * the m_configuration table through clsConexion, and both write a row to pcg_request once parsing
 * has succeeded. Any exception inside their try blocks becomes a null return, but the lookups done
 * before those blocks throw to the caller when a query returns no rows. EscapeJsonText makes
 * database values fit inside the hand-built JSON body.
 */
using Newtonsoft.Json;
using RestSharp;
using Newtonsoft.Json;
using System;
using System.Data;
using System.Linq;
using System.Linq.Expressions;
using MerchantBLLWPF.Modelos;
using MySqlConnector;

namespace MerchantBLLWPF.Modelos
{
    public class clsMultiRedpack
    {
        /// <summary>
        /// Posts a password-grant form to the URL stored under ACCES-TOKEN-URL-REDPACK and returns
        /// the parsed token response. reference_order_number and sale_order_id only label the log
        /// row.
        /// </summary>
        public AttributosResponseTokenRedpack _Redpack_GetAccessToken(string username, string password , string reference_order_number, string sale_order_id)
        {
            clsConexion conexion = new clsConexion();

            string RutaServicioREST = string.Empty;
            string access_token = string.Empty;
            string respuesta1 = string.Empty;
            string refresh_token = string.Empty;

            // Rows[0] needs the configuration row to exist. This sits outside the try, so an empty
            // result throws IndexOutOfRangeException to the caller instead of returning null.
            DataTable dt_token = conexion.TraeDataTable("select value from m_configuration WHERE name = 'ACCES-TOKEN-URL-REDPACK';", new MySqlParameter[0], System.Data.CommandType.Text);
            DataRow row_token = dt_token.Rows[0];
            RutaServicioREST = row_token["value"].ToString();

            try
            {
                var client = new RestClient(RutaServicioREST);
                // A value of -1 lets the request wait with no time limit.
                client.Timeout = -1;
                var request = new RestRequest(Method.POST);
                request.AddHeader("Content-Type", "application/x-www-form-urlencoded");
                // The client credentials travel in the Basic header, and the user's credentials
                // travel in the form body.
                request.AddHeader("Authorization", "Basic <REDPACK_CLIENT_CREDENTIALS>");
                request.AddHeader("Cache-Control", "no-cache");
                request.AddParameter("grant_type", "password");
                request.AddParameter("username", username);
                request.AddParameter("password", password);
                // Execute reports HTTP and network errors in the response instead of throwing, so
                // the body is parsed whatever the status. An empty body deserializes to null, and
                // the token reads below then throw into the catch.
                IRestResponse response = client.Execute(request);
                respuesta1 = response.Content;

                AttributosResponseTokenRedpack arrtokenre = (AttributosResponseTokenRedpack)JsonConvert.DeserializeObject<AttributosResponseTokenRedpack>(respuesta1);
                access_token = arrtokenre.AccessToken;
                refresh_token = arrtokenre.RefreshToken;
                // Both tokens are written back to configuration even when they are missing; in
                // that case they are stored as empty strings.
                conexion.EjecutaConsulta("UPDATE m_configuration set VALUE = @value where name='ACCESSTOKE-REDPACK';",
                           new MySqlParameter[] { new MySqlParameter("@value", access_token ?? string.Empty) },
                           System.Data.CommandType.Text);
                conexion.EjecutaConsulta("UPDATE m_configuration set VALUE = @value where name='TOKEN-REFRESH-REDPACK';",
                           new MySqlParameter[] { new MySqlParameter("@value", refresh_token ?? string.Empty) },
                           System.Data.CommandType.Text);

                // Each token is replaced with *** in the logged copy. The empty checks matter
                // because string.Replace throws on an empty search value.
                string respuestaLog = respuesta1;
                if (!string.IsNullOrEmpty(access_token)) { respuestaLog = respuestaLog.Replace(access_token, "***"); }
                if (!string.IsNullOrEmpty(refresh_token)) { respuestaLog = respuestaLog.Replace(refresh_token, "***"); }

                // Only the endpoint URL is logged as the request, so the form holding the
                // credentials never reaches the table.
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                           new MySqlParameter[] {
                           new MySqlParameter("@request_str", client.BaseUrl.AbsoluteUri),
                           new MySqlParameter("@response_str", respuestaLog),
                           new MySqlParameter("@purchase_order_id", reference_order_number),
                           new MySqlParameter("@sale_order_id", sale_order_id),
                           new MySqlParameter("@date_created", DateTime.Now),
                           new MySqlParameter("@source", "Redpack_multiguia- Token ")
                           },
                           System.Data.CommandType.Text);


                // This is reached only after both configuration updates and the log insert
                // succeed. A failure in any of them, or in the request or parsing, ends in the
                // catch and returns null.
                return arrtokenre;
            }
            catch (Exception ex)
            { return null; }
        }

        /// <summary>
        /// Builds and posts one shipment of numguias identical parcels of product_id, from
        /// warehouse warehouse_id to the address of order sale_order_id. It uses token as the
        /// bearer token and returns the parsed reply or null.
        /// </summary>
        public AttributeRespuestaMultiPackRedpack _MultiPack_Redpack( string sale_order_id,string token, string warehouse_id, int numguias, string product_id)
        {
            clsConexion conexion = new clsConexion();

            string RutaServicioREST = string.Empty;
            string Cadenarespuesta = string.Empty, seriespack = string.Empty
                , coma = "", NumeroCtrlProveedor=string.Empty, Externo ="";

            DataTable dt_token = conexion.TraeDataTable("select value from m_configuration WHERE name = 'ENPOINT-GETLABE-REDPACK';", new MySqlParameter[0], System.Data.CommandType.Text);
            DataRow row_token = dt_token.Rows[0];
            RutaServicioREST = row_token["value"].ToString();

            // Takes the first row with estatus=1 for carrier_id 6 as the tracking number. There is
            // no ORDER BY, so when several rows match, the database decides which one is first;
            // this method does not change its estatus.
            DataTable dt_foliorepack = conexion.TraeDataTable("SELECT folio FROM sale_order_folio WHERE estatus=1 AND carrier_id=6;", new MySqlParameter[0], System.Data.CommandType.Text);
            DataRow row_foliorepack = dt_foliorepack.Rows[0];
            NumeroCtrlProveedor = row_foliorepack["folio"].ToString();

            DataTable datoscliente = conexion.TraeDataTable("SELECT value FROM m_configuration WHERE name='RedPack_Cliente';", new MySqlParameter[0], System.Data.CommandType.Text);
            DataRow row_datoscliente = datoscliente.Rows[0];
            Externo = row_datoscliente["value"].ToString();



            // The warehouse row gives the origin, and its address_2 fills both city and suburb.
            DataTable dt_datosalmacensalida = conexion.TraeDataTable("select * from warehouse where warehouse_id = @warehouse_id;",
                            new MySqlParameter[] { new MySqlParameter("@warehouse_id", warehouse_id) }, System.Data.CommandType.Text);
            DataRow row_datosalmacensalida = dt_datosalmacensalida.Rows[0];

            //Datos envios

            DataTable dt_Datosenvios = conexion.TraeDataTable(@"SELECT a.sale_order_id,a.shipping_recipient,a.shipping_address1,a.shipping_address2,
                            a.shipping_city,a.shipping_state,a.shippinig_statecode,a.shipping_zipcode,a.shipping_neighborhood,a.shipping_municipality,
                            a.shipping_phone,a.shipping_cost,a.comments,a.total_cost_tax_inc,zs.zipcode,zs.state,sod.quantity,a.reference_order_number
                            FROM sale_order_header AS a left outer join zipcode_state zs on a.shipping_zipcode = zs.zipcode 
                            left outer join sale_order_detail as sod on a.sale_order_id = sod.sale_order_id 
                            WHERE a.sale_order_id = @sale_order_id ;",
                            new MySqlParameter[] { new MySqlParameter("@sale_order_id", sale_order_id) }, System.Data.CommandType.Text);
            // The left join to sale_order_detail can return one row per order line. Only the first
            // row is read, and its header columns feed the target address.
            DataRow row_datosenvios = dt_Datosenvios.Rows[0];

            DataTable dt_datosproducto = conexion.TraeDataTable("select product_id,product_name,weight,height,width,length,seller_sku,is_kit from product where product_id = @product_id;",
                            new MySqlParameter[] { new MySqlParameter("@product_id", product_id) }, System.Data.CommandType.Text);
            DataRow row_datosproducto = dt_datosproducto.Rows[0];

            // Sizes and weight are rounded to whole numbers with Math.Round's default to-even
            // rule, e.g. 12.5 becomes 12 and 13.5 becomes 14. double.Parse follows the current
            // culture's decimal separator, and an empty or non-numeric value throws outside the
            // try.
            double height = Math.Round(double.Parse(row_datosproducto["height"].ToString()));
            double length = Math.Round(double.Parse(row_datosproducto["length"].ToString()));
            double weigth = Math.Round(double.Parse(row_datosproducto["weight"].ToString()));
            double width = Math.Round(double.Parse(row_datosproducto["width"].ToString()));

            // Line breaks are removed so reference1 stays on one line; for example, Gate followed
            // by CR LF and 2 becomes Gate2.
            string comments = row_datosenvios["comments"].ToString().Replace("\r\n", "").Replace("\n", "").Replace("\r", "");


            //Varias piezas
            string pack = "" ;
            // Emits parcel objects with piece numbered 1 to numguias and a comma after every one
            // but the last. For numguias 3 that gives pieces 1, 2 and 3 with two separators; for 0
            // or less, the parcels array is left empty.
            for (int i = 0; i < numguias; i++)
            {
                int npackage = i+1;
                
                // Only the piece number changes between parcels. The keys high and weigth are sent
                // exactly as spelled here, so editing them changes the payload.
                seriespack = "{\n \"description\":\"" + EscapeJsonText(row_datosproducto["product_name"]) + "\",\n \"high\":" + height + ",\n \"length\":" + length + ",\n \"piece\":" + npackage + ",\n \"weigth\":" + weigth + ",\n \"width\":" + width + "\n }";
                
                
                if (npackage < numguias) { coma = ",\n"; }
                else { coma = ""; }

                pack = pack + seriespack + coma;
                
            }

            try
            {
                 var client = new RestClient(RutaServicioREST);

                client.Timeout = -1;
                var request = new RestRequest(Method.POST);
                request.AddHeader("Authorization", "Bearer " + token);
                request.AddHeader("Accept", "application/json");
               
                IRestResponse response = null;
                // The body is a JSON array holding one shipment object. Every database value goes
                // through EscapeJsonText, so quotes, backslashes or control characters stay inside
                // their string literal. The delivery, service and shipping type ids, printType 3,
                // currency MXN, target country and shippingValue 0 are fixed.
                var body = "[ " +
                    "\n {" +
                    "\n \"deliveryType\":{"+
                    "\n \"id\":1"+
                    "\n },"+
                    "\n \"idClient\":\"" + EscapeJsonText(Externo) + "\"," +
                    "\n\"nationalCurrency\":\"MXN\"," +
                    "\n\"origin\":{" +
                    "\n \"city\":\"" + EscapeJsonText(row_datosalmacensalida["address_2"]) + "\"," +
                    "\n\"company\":\"" + EscapeJsonText(row_datosalmacensalida["company"]) + "\"," +
                    "\n\"country\":\"" + EscapeJsonText(row_datosalmacensalida["country"]) + "\"," +
                    "\n \"email\":\"" + EscapeJsonText(row_datosalmacensalida["contact_email"]) + "\"," +
                    "\n \"externalNumber\":\"SN\"," +
                    "\n \"internalNumber\":\"SN\"," +
                    "\n \"name\":\"" + EscapeJsonText(row_datosalmacensalida["contact_name"]) + "\"," +
                    "\n \"originRfc\":\" \"," +
                    "\n \"phones\":[" +
                    "\n {" +
                    "\n \"areaCode\":\"NA\"," +
                    "\n\"extension\":\"NA\","+
                    "\n \"phone\":\"" + EscapeJsonText(row_datosalmacensalida["contact_phone"]) + "\""  +
                    "\n }" +
                    "\n ],"+
                    "\n \"reference3\":\" \"," +
                    "\n \"state\":\"" + EscapeJsonText(row_datosalmacensalida["state"]) + "\"," +
                    "\n \"street\":\"" + EscapeJsonText(row_datosalmacensalida["address_1"]) + "\"," +
                    "\n \"suburb\":\"" + EscapeJsonText(row_datosalmacensalida["address_2"]) + "\"," +
                    "\n \"zipCode\":\"" + EscapeJsonText(row_datosalmacensalida["zipcode"]) + "\"" +
                    "\n }," +
                    "\n \"parcels\":[" +
                    "\n "+ pack +"]," +
                    "\n \"printType\":3,"+
                    "\n \"reference2\":\"Referencia1\"," +
                    "\n \"serviceType\":{" +
                    "\n \"id\":1" +
                    "\n }," +
                    "\n \"shippingType\":{" +
                    "\n \"id\":1" +
                    "\n }," +
                    "\n \"shippingValue\":0," +
                    "\n \"target\":{" +
                    "\n \"city\":\"" + EscapeJsonText(row_datosenvios["shipping_city"]) + "\"," +
                    "\n \"company\":\"" + EscapeJsonText(row_datosenvios["shipping_recipient"]) + "\"," +
                    "\n \"country\":\"Mexico\"," +
                    "\n \"email\":\" \"," +
                    "\n \"externalNumber\":\"" + EscapeJsonText(row_datosenvios["shipping_address2"]) + "\"," +
                    "\n \"internalNumber\":\"\"," +
                    "\n \"name\":\"" + EscapeJsonText(row_datosenvios["shipping_recipient"]) + "\"," +
                    "\n \"phones\":[" +
                    "\n {" +
                    "\n \"areaCode\":\"NA\"," +
                    "\n \"extension\":\"NA\"," +
                    "\n \"phone\":\"" + EscapeJsonText(row_datosenvios["shipping_phone"]) + "\"" +
                    "\n }" +
                     "\n ]," +
                     "\n \"reference1\":\"" + EscapeJsonText(comments) + "\"," +
                     "\n \"state\":\"" + EscapeJsonText(row_datosenvios["shipping_state"]) + "\"," +
                     "\n \"street\":\"" + EscapeJsonText(row_datosenvios["shipping_address1"]) + "\"," +
                     "\n \"suburb\":\"" + EscapeJsonText(row_datosenvios["shipping_neighborhood"]) + "\"" +
                     "\n, \"targetRfc\":\"NA\"" +
                     "\n, \"zipCode\":\"" + EscapeJsonText(row_datosenvios["shipping_zipcode"]) + "\"" +
                     "\n },"+
                 "\n \"trackingNumber\":\"" + EscapeJsonText(NumeroCtrlProveedor) + "\"" +
                    "\n }"+
                    "\n ]\n";
                 // The string is sent as the raw request body with content type application/json.
                 request.AddParameter("application/json", body, ParameterType.RequestBody);
                 response = client.Execute(request);
                Cadenarespuesta = response.Content;
                //Inicio de solución parche

                int Tam = Cadenarespuesta.Length-2;
                // Drops the first and last character to unwrap a one-element array: [{"a":1}], of
                // length 9, becomes Substring(1, 7) = {"a":1}. A null body, a body under two
                // characters, trailing whitespace or a second element makes this line or the parse
                // throw, which ends in null.
                string subCadenaRespuesta = Cadenarespuesta.Substring(1, Tam);

                AttributeRespuestaMultiPackRedpack respuestaenvioguia = (AttributeRespuestaMultiPackRedpack)JsonConvert.DeserializeObject<AttributeRespuestaMultiPackRedpack>(subCadenaRespuesta);
                // The log row is written only after the reply has parsed, and it stores the whole
                // request body and the unwrapped reply.
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                           new MySqlParameter[] {
                           new MySqlParameter("@request_str", body),
                           new MySqlParameter("@response_str", subCadenaRespuesta),
                           new MySqlParameter("@purchase_order_id", MySqlDbType.Decimal),
                           new MySqlParameter("@sale_order_id", sale_order_id),
                           new MySqlParameter("@date_created", DateTime.Now),
                           new MySqlParameter("@source", "Merch multipack  RedPack")
                           },
                           System.Data.CommandType.Text);

                // Any exception from the request, unwrapping, parsing or logging returns null
                // instead.
                return respuestaenvioguia;
            }
            catch (Exception ex)
            { return null; }        }

        /// <summary>
        /// Returns value as the inside of a JSON string literal. Convert.ToString turns null or
        /// DBNull into an empty string, JsonConvert.ToString quotes and escapes the text, and the
        /// outer quotes are then cut off. For example, the text Box "A" yields Box \"A\", ready to
        /// place between quotes in a body.
        /// </summary>
        internal static string EscapeJsonText(object value)
        {
            string quoted = JsonConvert.ToString(Convert.ToString(value));
            return quoted.Substring(1, quoted.Length - 2);
        }

        

       
    }
}
