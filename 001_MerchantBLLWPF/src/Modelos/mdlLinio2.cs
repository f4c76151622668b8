/*
 * Calls a marketplace seller API to fetch an order's items and to move one item to ready-to-ship
 * or packed status, then copies the returned status, shipment provider and tracking code into the
 * local sale order tables. Each of the three API methods looks up the stored item row in
 * m_linioorderitem by order number and item id, builds a query string with a timestamp, signs its
 * encoded form with HMAC-SHA256, sends it with RestSharp and deserializes the JSON reply into a
 * reply class declared below. ActualizaEstatus takes a reply from GetOrder and writes it back to
 * the database. The remaining classes are JSON shapes for document, status-change and
 * shipment-split payloads.
 */
using MerchantBLLWPF.Modelos;
using MySqlConnector;
using Newtonsoft.Json;
using RestSharp;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Net;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;

namespace MerchantBLLWPF.Modelos
{
    /// <summary>
    /// Holds no state, and every method opens its own clsConexion, so the methods can be called in
    /// any order; ActualizaEstatus does need a reply that GetOrder produced.
    /// </summary>
    public class mdlLinio2
    {
        /// <summary>
        /// Asks the API for the items of one order, using the order id stored in the linio_oid
        /// column of the matching local row. Returns null when no row matches, or when the call or
        /// deserialization throws.
        /// </summary>
        public ClsPedidoLinioArray GetOrder(string pedido, string shipping_id_number)
        {
            try
            {
                clsConexion conexion = new clsConexion();

                // Both values are bound as parameters. The pair is expected to identify one row,
                // and only the first row is used if several match.
                DataTable Dts = conexion.TraeDataTable("SELECT * FROM m_linioorderitem WHERE OrderNumber=@pedido and OrderItemId = @shipping_id_number", new MySqlParameter[] {
                    new MySqlParameter("@pedido", pedido),
                    new MySqlParameter("@shipping_id_number", shipping_id_number)
                });
                
                // Throws when the query found nothing; the catch below turns that into a null
                // return.
                DataRow row = Dts.Rows[0];

                // Builds a local timestamp ending like T10:05:09-06:00. The -06:00 offset is
                // appended as fixed text and is not taken from the machine's time zone.
                string dataTime = DateTime.Now.ToString("yyyy-MM-dd") + DateTime.Now.ToString("THH") + DateTime.Now.ToString(":mm") + DateTime.Now.ToString(":ss") + "-06:00";

                // Parameter names are in alphabetical order. The same string is both signed, after
                // encoding, and sent in the URL, so a parameter added here ends up in both places.
                string parameters = "Action=GetOrderItems&Format=JSON&OrderId=" + row["linio_oid"]?.ToString() + "&Timestamp=" + dataTime + "&UserID=ventas@seller.example&Version=1.0";
                // Key for the HMAC below; the same literal is repeated in each API method.
                string apiKey = "YOUR_LINIO_API_KEY";

                // UrlEncode escapes every reserved character, including the = and & separators.
                // For example, T10:05:09 becomes T10%3A05%3A09 and = becomes %3D.
                string encodedUrl = WebUtility.UrlEncode(parameters);

                //RFC 3986 ensures that the characters are encoded. %3d is encoded as %3D
                //Encapsulation of hexadecimal characters must be in lower character for the generated signature
                encodedUrl = Regex.Replace(encodedUrl, "(%[0-9a-f]{2})", c => c.Value.ToLowerInvariant());
                // Puts back the = between each name and its value, so only characters inside the
                // values stay escaped.
                encodedUrl = Regex.Replace(encodedUrl, "(%3d|%3D)", c => "=");
                // Puts back the & separators. After this step the signed text differs from
                // parameters only inside values: the timestamp colons stay as %3A and the @ in
                // UserID stays as %40.
                encodedUrl = Regex.Replace(encodedUrl, "(%26)", c => "&");

                // HMAC-SHA256 is keyed with the UTF-8 bytes of apiKey and runs over the encoded
                // string; the digest is always 32 bytes.
                var hmacsha256 = new HMACSHA256(Encoding.UTF8.GetBytes(apiKey));
                byte[] signatureBytes = hmacsha256.ComputeHash(Encoding.UTF8.GetBytes(encodedUrl));

                StringBuilder signature = new StringBuilder();
                // Each byte becomes two lowercase hex digits, so the signature is 64 characters
                // long; for example, byte 0x0A gives 0a.
                foreach (byte signatureByte in signatureBytes)
                {
                    signature.Append(signatureByte.ToString("x2"));
                }

                // The URL carries the unencoded parameters rather than encodedUrl, with the
                // signature appended as the last parameter. The base address comes from the
                // LinioApiUrl application setting.
                var client = new RestClient(Properties.Settings.Default.LinioApiUrl + "/?" + parameters + "&Signature=" + signature);
                var request = new RestRequest("", Method.GET);
                // The HTTP status is not checked here, so an error reply's body is deserialized
                // the same way. That can give an object whose SuccessResponse is null rather than
                // a null result.
                IRestResponse response = client.Execute(request);
                ClsPedidoLinioArray pedido_arreglo = JsonConvert.DeserializeObject<ClsPedidoLinioArray>(response.Content);

                return pedido_arreglo;
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Marks one order item as ready to ship with delivery type dropship. It uses the same
        /// lookup, timestamp and signing steps as GetOrder but sends a POST, and returns null on
        /// any exception.
        /// </summary>
        public clsLinioSetStatusToReadyToShipArray SetStatusToReadyToShip(string pedido, string shipping_id_number)
        {
            try
            {
                clsConexion conexion = new clsConexion();
                DataTable Dts = conexion.TraeDataTable("SELECT * FROM m_linioorderitem WHERE OrderNumber=@pedido and  OrderItemId = @shipping_id_number", new MySqlParameter[] {
                    new MySqlParameter("@pedido", pedido),
                    new MySqlParameter("@shipping_id_number", shipping_id_number)
                });

                DataRow row = Dts.Rows[0];

                string dataTime = DateTime.Now.ToString("yyyy-MM-dd") + DateTime.Now.ToString("THH") + DateTime.Now.ToString(":mm") + DateTime.Now.ToString(":ss") + "-06:00";

                // OrderItemIds is a bracketed list holding the single item id read from the row,
                // e.g. [123]. The brackets are escaped as %5B and %5D in the signed text but sent
                // raw. Parameter names again stay in alphabetical order.
                string parameters = "Action=SetStatusToReadyToShip&DeliveryType=dropship&Format=JSON&OrderItemIds=[" + row["OrderItemId"]?.ToString() + "]&Timestamp=" + dataTime + "&UserID=ventas@seller.example&Version=1.0";
                string apiKey = "YOUR_LINIO_API_KEY";

                string encodedUrl = WebUtility.UrlEncode(parameters);

                //RFC 3986 ensures that the characters are encoded. %3d is encoded as %3D
                //Encapsulation of hexadecimal characters must be in lower character for the generated signature
                encodedUrl = Regex.Replace(encodedUrl, "(%[0-9a-f]{2})", c => c.Value.ToLowerInvariant());
                encodedUrl = Regex.Replace(encodedUrl, "(%3d|%3D)", c => "=");
                encodedUrl = Regex.Replace(encodedUrl, "(%26)", c => "&");

                var hmacsha256 = new HMACSHA256(Encoding.UTF8.GetBytes(apiKey));
                byte[] signatureBytes = hmacsha256.ComputeHash(Encoding.UTF8.GetBytes(encodedUrl));

                StringBuilder signature = new StringBuilder();
                foreach (byte signatureByte in signatureBytes)
                {
                    signature.Append(signatureByte.ToString("x2"));
                }

                var client = new RestClient(Properties.Settings.Default.LinioApiUrl + "/?" + parameters + "&Signature=" + signature);
                // Sent as POST, while the other two API methods use GET. The query string still
                // carries every parameter, and no body is added to the request.
                var request = new RestRequest("", Method.POST);
                IRestResponse response = client.Execute(request);
                // In the reply class, OrderItem is a single object. A JSON array in that position
                // makes Newtonsoft throw, and the method then returns null.
                clsLinioSetStatusToReadyToShipArray pedido_arreglo = JsonConvert.DeserializeObject<clsLinioSetStatusToReadyToShipArray>(response.Content);

                return pedido_arreglo;
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Asks the API to mark one item as packed by the marketplace for dropship delivery. It is
        /// built like SetStatusToReadyToShip except for the Action value and the GET verb, and
        /// returns null on any exception.
        /// </summary>
        public clsLinioSetStatusToPackedByMarketplaceArray SetStatusToPackedByMarketplace (string pedido, string shipping_id_number)
        {
            try
            {
                clsConexion conexion = new clsConexion();
                DataTable Dts = conexion.TraeDataTable("SELECT * FROM m_linioorderitem WHERE OrderNumber=@pedido and OrderItemId = @shipping_id_number", new MySqlParameter[] {
                    new MySqlParameter("@pedido", pedido),
                    new MySqlParameter("@shipping_id_number", shipping_id_number)
                });

                DataRow row = Dts.Rows[0];

                string dataTime = DateTime.Now.ToString("yyyy-MM-dd") + DateTime.Now.ToString("THH") + DateTime.Now.ToString(":mm") + DateTime.Now.ToString(":ss") + "-06:00";

                string parameters = "Action=SetStatusToPackedByMarketplace&DeliveryType=dropship&Format=JSON&OrderItemIds=[" + row["OrderItemId"]?.ToString() + "]&Timestamp=" + dataTime + "&UserID=ventas@seller.example&Version=1.0";
                string apiKey = "YOUR_LINIO_API_KEY";

                string encodedUrl = WebUtility.UrlEncode(parameters);

                //RFC 3986 ensures that the characters are encoded. %3d is encoded as %3D
                //Encapsulation of hexadecimal characters must be in lower character for the generated signature
                encodedUrl = Regex.Replace(encodedUrl, "(%[0-9a-f]{2})", c => c.Value.ToLowerInvariant());
                encodedUrl = Regex.Replace(encodedUrl, "(%3d|%3D)", c => "=");
                encodedUrl = Regex.Replace(encodedUrl, "(%26)", c => "&");

                var hmacsha256 = new HMACSHA256(Encoding.UTF8.GetBytes(apiKey));
                byte[] signatureBytes = hmacsha256.ComputeHash(Encoding.UTF8.GetBytes(encodedUrl));

                StringBuilder signature = new StringBuilder();
                foreach (byte signatureByte in signatureBytes)
                {
                    signature.Append(signatureByte.ToString("x2"));
                }

                var client = new RestClient(Properties.Settings.Default.LinioApiUrl + "/?" + parameters + "&Signature=" + signature);
                var request = new RestRequest("", Method.GET);
                IRestResponse response = client.Execute(request);
                // The reply's OrderItem also maps to a single object, here with PackageId
                // alongside the purchase order fields.
                clsLinioSetStatusToPackedByMarketplaceArray pedido_arreglo = JsonConvert.DeserializeObject<clsLinioSetStatusToPackedByMarketplaceArray>(response.Content);

                return pedido_arreglo;

            }
            catch (Exception)
            {
                return null;
            }
        }
        
        /// <summary>
        /// Copies the status, shipment provider and tracking code of each item in a GetOrder reply
        /// onto the matching local sale order header. It locks the local item row when the item is
        /// ready to ship, and returns the result of the last header UPDATE, or 0 if none ran.
        /// </summary>
        public int ActualizaEstatus(ClsPedidoLinioArray pedido, string referencia)
        {
            // Overwritten for every item, so with several items only the last UPDATE's result is
            // returned.
            int success = 0;

            // A null reply, a missing nested part or an item with no matching sale order throws
            // here. The empty catch stops the loop at that point, keeps the updates already made
            // and returns success as it stood.
            try
            {
                clsConexion conexion = new clsConexion();
                foreach (OrderItemArray i_pedido in pedido.SuccessResponse.Body.OrderItems.OrderItem) {

                    // The view row is found by reference number and by combination equal to the
                    // marketplace item id, which links that item to a local sale_order_id.
                    DataTable dts = conexion.TraeDataTable("SELECT * FROM v_getSaleOrderDetailList2 WHERE reference_order_number=@referencia AND combination=@combination", new MySqlParameter[] {
                        new MySqlParameter("@referencia", referencia),
                        new MySqlParameter("@combination", i_pedido.OrderItemId)
                    });
                    // Only the first matching row is used; no match throws and ends the whole
                    // loop.
                    DataRow r = dts.Rows[0];

                    // The header is selected by both reference number and sale_order_id. Items of
                    // one marketplace order that map to different sale orders therefore each
                    // update their own header.
                    success = conexion.EjecutaConsulta("UPDATE sale_order_header SET shipping_status = @shipping_status, shipment_provider=@shipment_provider, tracking_number=@tracking_number WHERE " +
                        "reference_order_number=@reference_order_number AND sale_order_id=@sale_order_id", new MySqlParameter[] {
                        new MySqlParameter("@shipping_status", i_pedido.Status),
                        new MySqlParameter("@shipment_provider", i_pedido.ShipmentProvider),
                        new MySqlParameter("@tracking_number", i_pedido.TrackingCode),
                        new MySqlParameter("@reference_order_number", referencia),
                        new MySqlParameter("@sale_order_id", r["sale_order_id"])
                        }
                    );


                    // The status text is compared exactly, so only the value ready_to_ship sets
                    // status_bloq to 1; other statuses leave that flag unchanged.
                    if (i_pedido.Status == "ready_to_ship")
                    {
                        int o_success = conexion.EjecutaConsulta("update m_linioorderitem set status_bloq = 1 where OrderNumber = @referencia and OrderItemId = @OrderItemId", new MySqlParameter[] {
                            new MySqlParameter("@referencia", referencia),
                            new MySqlParameter("@OrderItemId", i_pedido.OrderItemId)
                        });
                    }
                }
            }
            catch (Exception)
            {
                
            }

            return success;
        }
    }

    //Get Document inicio
    public class clsLinioGetDocument
    {
        /// <summary>
        /// Root of a document reply. SuccessResponse wraps Head, which holds request metadata, and
        /// Body, which holds a single Document with its type, MIME type and File text.
        /// </summary>
        [JsonProperty("SuccessResponse")]
        public SuccessResponseGetDocument SuccessResponse { get; set; }
    }

    public class SuccessResponseGetDocument
    {
        [JsonProperty("Head")]
        public HeadGetDocument Head { get; set; }

        [JsonProperty("Body")]
        public BodyGetDocument Body { get; set; }
    }

    public class BodyGetDocument
    {
        [JsonProperty("Documents")]
        public DocumentsGetDocument Documents { get; set; }
    }

    public class DocumentsGetDocument
    {
        [JsonProperty("Document")]
        public DocumentGetDocument Document { get; set; }
    }

    public class DocumentGetDocument
    {
        [JsonProperty("DocumentType")]
        public string DocumentType { get; set; }

        [JsonProperty("MimeType")]
        public string MimeType { get; set; }

        /// <summary>
        /// File is kept as the raw string from the reply; nothing in this file decodes it.
        /// </summary>
        [JsonProperty("File")]
        public string File { get; set; }
    }

    public class HeadGetDocument
    {
        [JsonProperty("RequestId")]
        public string RequestId { get; set; }

        [JsonProperty("RequestAction")]
        public string RequestAction { get; set; }

        [JsonProperty("ResponseType")]
        public string ResponseType { get; set; }

        [JsonProperty("Timestamp")]
        public string Timestamp { get; set; }
    }

    //Get Document fin
    //SetStatusToPackedByMarketPlace inicio
    public class clsLinioSetStatusToPackedByMarketplaceArray
    {
        /// <summary>
        /// Root of the reply that SetStatusToPackedByMarketplace returns. A reply without a
        /// SuccessResponse key leaves this property null.
        /// </summary>
        [JsonProperty("SuccessResponse")]
        public SuccessResponsePackedByMarketplaceArray SuccessResponse { get; set; }
    }

    public class SuccessResponsePackedByMarketplaceArray
    {
        [JsonProperty("Head")]
        public HeadPackedByMarketplaceArray Head { get; set; }

        [JsonProperty("Body")]
        public BodyPackedByMarketplaceArray Body { get; set; }
    }

    public class BodyPackedByMarketplaceArray
    {
        [JsonProperty("OrderItems")]
        public OrderItemsPackedByMarketplaceArray OrderItems { get; set; }
    }

    public class OrderItemsPackedByMarketplaceArray
    {
        /// <summary>
        /// A single object, not a list, so this shape holds one item per reply.
        /// </summary>
        [JsonProperty("OrderItem")]
        public OrderItemPackedByMarketplaceArray OrderItem { get; set; }
    }

    public class OrderItemPackedByMarketplaceArray
    {
        [JsonProperty("OrderItemId")]
        public string OrderItemId { get; set; }

        [JsonProperty("PurchaseOrderId")]
        public string PurchaseOrderId { get; set; }

        [JsonProperty("PurchaseOrderNumber")]
        public string PurchaseOrderNumber { get; set; }

        [JsonProperty("PackageId")]
        public string PackageId { get; set; }
    }

    public class HeadPackedByMarketplaceArray
    {
        [JsonProperty("RequestId")]
        public string RequestId { get; set; }

        [JsonProperty("RequestAction")]
        public string RequestAction { get; set; }

        [JsonProperty("ResponseType")]
        public string ResponseType { get; set; }

        [JsonProperty("Timestamp")]
        public string Timestamp { get; set; }
    }

    //SetStatusToPackedByMarketPlace fin

    //SetStatusToReadyToShip inicio

    public class clsLinioSetStatusToReadyToShip
    {
        /// <summary>
        /// Same JSON layout as clsLinioSetStatusToReadyToShipArray below. The C# property names
        /// carry a ReadyToShip suffix, but JsonProperty maps them to the plain API keys such as
        /// Head and Body.
        /// </summary>
        [JsonProperty("SuccessResponse")]
        public SuccessResponseReadyToShip SuccessResponseReadyToShip { get; set; }
    }

    public class SuccessResponseReadyToShip
    {
        [JsonProperty("Head")]
        public HeadReadyToShip HeadReadyToShip { get; set; }

        [JsonProperty("Body")]
        public BodyReadyToShip BodyReadyToShip { get; set; }
    }

    public class BodyReadyToShip
    {
        [JsonProperty("OrderItems")]
        public OrderItemsReadyToShip OrderItemsReadyToShip { get; set; }
    }

    public class OrderItemsReadyToShip
    {
        [JsonProperty("OrderItem")]
        public OrderItemReadyToShip OrderItemReadyToShip { get; set; }
    }

    public class OrderItemReadyToShip
    {
        [JsonProperty("PurchaseOrderId")]
        public string PurchaseOrderIdReadyToShip { get; set; }

        [JsonProperty("PurchaseOrderNumber")]
        public string PurchaseOrderNumberReadyToShip { get; set; }
    }

    public class HeadReadyToShip
    {
        [JsonProperty("RequestId")]
        public string RequestIdReadyToShip { get; set; }

        [JsonProperty("RequestAction")]
        public string RequestActionReadyToShip { get; set; }

        [JsonProperty("ResponseType")]
        public string ResponseTypeReadyToShip { get; set; }

        [JsonProperty("Timestamp")]
        public string TimestampReadyToShip { get; set; }
    }

    public class clsLinioSetStatusToReadyToShipArray
    {
        /// <summary>
        /// SetStatusToReadyToShip deserializes into this type. Code reading the reply uses the
        /// suffixed names such as SuccessResponseReadyToShip and BodyReadyToShip, not the JSON
        /// keys.
        /// </summary>
        [JsonProperty("SuccessResponse")]
        public SuccessResponseReadyToShipArray SuccessResponseReadyToShip { get; set; }
    }

    public class SuccessResponseReadyToShipArray
    {
        [JsonProperty("Head")]
        public HeadReadyToShipArray HeadReadyToShip { get; set; }

        [JsonProperty("Body")]
        public BodyReadyToShipArray BodyReadyToShip { get; set; }
    }

    public class BodyReadyToShipArray
    {
        [JsonProperty("OrderItems")]
        public OrderItemsReadyToShipArray OrderItemsReadyToShip { get; set; }
    }

    public class OrderItemsReadyToShipArray
    {
        [JsonProperty("OrderItem")]
        public OrderItemReadyToShipArray OrderItemReadyToShip { get; set; }
    }

    public class OrderItemReadyToShipArray
    {
        /// <summary>
        /// Only the purchase order id and number are kept from the item; Newtonsoft ignores the
        /// other keys in the reply by default.
        /// </summary>
        [JsonProperty("PurchaseOrderId")]
        public string PurchaseOrderIdReadyToShip { get; set; }

        [JsonProperty("PurchaseOrderNumber")]
        public string PurchaseOrderNumberReadyToShip { get; set; }
    }

    public class HeadReadyToShipArray
    {
        [JsonProperty("RequestId")]
        public string RequestIdReadyToShip { get; set; }

        [JsonProperty("RequestAction")]
        public string RequestActionReadyToShip { get; set; }

        [JsonProperty("ResponseType")]
        public string ResponseTypeReadyToShip { get; set; }

        [JsonProperty("Timestamp")]
        public string TimestampReadyToShip { get; set; }
    }

    //SetStatusToReadyToShip fin
    public class OrderSplitMercadoLibre
    {
        /// <summary>
        /// This group has no JsonProperty attributes, so the property names themselves (id, reason,
        /// description, orders) are the JSON keys.
        /// </summary>
        public string id { get; set; }
    }

    public class ShipmentSPlitMercadoLibre
    {
        public string reason { get; set; }
        public string description { get; set; }
        public List<OrderSplitMercadoLibre> orders { get; set; }
    }

    public class clsEnvioSplitMercadoLibre
    {
        /// <summary>
        /// Holds two alternative layouts. shipments is a list of shipments, each with a reason, a
        /// description and string order ids. shipments_split is one split request whose packs carry
        /// numeric ids.
        /// </summary>
        public List<ShipmentSPlitMercadoLibre> shipments { get; set; }
        
        public ShipmentSPlitMercadoLibreNew shipments_split { get; set; }
    }

    public class ShipmentSPlitMercadoLibreNew
    {
        [JsonProperty("reason")]
        public string reason { get; set; }
        [JsonProperty("packs")]
        public List<Pack> packs { get; set; }
    }

    public class Pack
    {
        /// <summary>
        /// package_id is a long here, while OrderSplitMercadoLibre keeps its id as a string.
        /// </summary>
        [JsonProperty("package_id")]
        public long package_id { get; set; }
        [JsonProperty("orders")]
        public List<Order_1> orders { get; set; }
    }

    public class Order_1
    {
        [JsonProperty("id")]
        public long id { get; set; }
        /// <summary>
        /// quantity is a double, so fractional quantities are accepted, and Newtonsoft writes a
        /// whole number such as 2 as 2.0.
        /// </summary>
        [JsonProperty("quantity")]
        public double quantity { get; set; }
    }
}
