/*
 * Signs and sends requests to a marketplace seller API, updates local MySQL order tables from its
 * answers, and reshapes shipping-label PDFs onto a 10 x 20 cm page. The four API methods share one
 * recipe: fetch the order item row from m_linioorderitem, build a query string, sign it with
 * HMAC-SHA256 and deserialize the JSON reply. Errors end in null for the API methods and in the
 * string "0" for the PDF methods. The class keeps no state; each call opens its own clsConexion.
 * Every PDF method writes to the same ExportRoot\guias\{sale_order_id}.pdf path, so a later call
 * for the same id overwrites the earlier file.
 */
namespace MerchantBLLWPF.Modelos
{
    using System;
    using System.IO;
    using System.Linq;
    using System.Text;
    using System.Windows;
    using System.Net;
    using System.Security;
    using System.Text.RegularExpressions;
    using System.Security.Cryptography;
    using System.Data;
    using RestSharp;
    using Newtonsoft.Json;
    using iTextSharp.text;
    using iTextSharp.text.pdf;

    public class mdlLinio
    {
        /// <summary>
        /// Fetches the marketplace's item details for one local order item. Only the row's
        /// linio_oid value is sent; the two arguments serve to find that row. Any exception along
        /// the way returns null, so a caller cannot tell a missing row from a failed request or
        /// unreadable JSON.
        /// </summary>
        public clsPedidoLinio GetOrder(string pedido, string shipping_id_number)
        {
            try
            {
                var conexion = new clsConexion();
                var tabla = conexion.TraeDataTable("SELECT * FROM m_linioorderitem WHERE OrderNumber=@OrderNumber and OrderItemId = @OrderItemId",
                    new MySqlConnector.MySqlParameter[] {
                        new MySqlConnector.MySqlParameter("@OrderNumber", pedido),
                        new MySqlConnector.MySqlParameter("@OrderItemId", shipping_id_number) },
                    CommandType.Text);
                // If no row matches both the order number and the item id, Rows[0] throws and the
                // catch returns null before any request is sent.
                var row = tabla.Rows[0];

                // Builds an ISO-8601-style text such as "...T14:05:09-06:00" from the local clock.
                // The "-06:00" suffix is appended as fixed text; DateTime.Now is not converted to
                // that offset.
                var Timestamp = DateTime.Now.ToString("yyyy-MM-dd") + DateTime.Now.ToString("THH") + DateTime.Now.ToString(":mm") + DateTime.Now.ToString(":ss") + "-06:00";

                // Parameters are listed in alphabetical order by name. This exact text is both
                // signed and sent, so any change to it, even to spacing, gives a different
                // signature. OrderId comes from the row's linio_oid column, not from the method
                // arguments.
                var value_concatenate = "Action=GetOrderItems&Format=JSON&OrderId=" + row["linio_oid"] + "&Timestamp=" + Timestamp + "&UserID=ventas@tienda.example&Version=1.0";
                var key = "YOUR_LINIO_API_KEY";
                // For example, "Action=GetOrderItems&Format=JSON" encodes to
                // "Action%3DGetOrderItems%26Format%3DJSON", and the replacements below turn it
                // back into the same text with '=' and '&' restored.
                var header_firm = WebUtility.UrlEncode(value_concatenate);

                // The signed text is the URL-encoded query with literal '=' and '&' separators.
                // WebUtility.UrlEncode emits uppercase hex, which the pattern below (lowercase hex
                // only) leaves as it is: ':' in the timestamp stays "%3A" and "[123]" becomes
                // "%5B123%5D", as the server signs it.
                // Changing the order of these replacements changes the signature.
                header_firm = Regex.Replace(header_firm, "(%[0-9a-f]{2})", c => c.Value.ToLowerInvariant());
                // "%3D" is the form that actually occurs here; "%3d" is also matched.
                header_firm = Regex.Replace(header_firm, "(%3d|%3D)", c => "=");
                header_firm = Regex.Replace(header_firm, "(%26)", c => "&");

                // The key's UTF-8 bytes are the HMAC key. The 32-byte digest becomes 64 lowercase
                // hex characters through "x2", and that hex text is the signature.
                HMACSHA256 hash = new HMACSHA256(Encoding.UTF8.GetBytes(key));
                byte[] hashBytes = hash.ComputeHash(Encoding.UTF8.GetBytes(header_firm));
                StringBuilder HexString = new StringBuilder();
                foreach (byte aux in hashBytes)
                    HexString.Append(aux.ToString("x2"));

                // The Signature parameter is added after signing and is not part of the signed
                // text. The query is appended unencoded, exactly as it was signed, to the base URL
                // taken from settings.
                var client = new RestClient(Properties.Settings.Default.LinioApiUrl + "/?" + value_concatenate + "&Signature=" + HexString);
                // The resource is empty, so the request goes to the full URL held by the client,
                // query included.
                var request = new RestRequest("", Method.GET, RestSharp.DataFormat.Json);
                IRestResponse response = client.Execute(request);
                // The reply body is read straight into the result type. The HTTP status code is
                // not checked, so an error reply is deserialized just like a success.
                clsPedidoLinio result = JsonConvert.DeserializeObject<clsPedidoLinio>(response.Content);

                return result;
            }
            catch (Exception exc)
            {
                return null;
            }
        }

        /// <summary>
        /// Asks the marketplace to mark one order item as ready to ship under the dropship delivery
        /// type. It uses the same lookup, timestamp and signing steps as GetOrder; only the query
        /// text and the HTTP verb differ. Returns null on any failure, including a missing local
        /// row.
        /// </summary>
        public clsLinioSetStatusToReadyToShip SetStatusToReadyToShip(string pedido, string shipping_id_number)
        {
            try
            {
                var conexion = new clsConexion();
                var tabla = conexion.TraeDataTable("SELECT * FROM m_linioorderitem WHERE OrderNumber=@OrderNumber and OrderItemId = @OrderItemId",
                    new MySqlConnector.MySqlParameter[] {
                        new MySqlConnector.MySqlParameter("@OrderNumber", pedido),
                        new MySqlConnector.MySqlParameter("@OrderItemId", shipping_id_number) },
                    CommandType.Text);
                // The id sent below is this row's OrderItemId column. The row already matched
                // shipping_id_number, so the lookup mainly requires that the local row exist.
                var row = tabla.Rows[0];

                var Timestamp = DateTime.Now.ToString("yyyy-MM-dd") + DateTime.Now.ToString("THH") + DateTime.Now.ToString(":mm") + DateTime.Now.ToString(":ss") + "-06:00";

                // OrderItemIds carries a bracketed list holding a single id. Parameters stay in
                // alphabetical order: Action, DeliveryType, Format, OrderItemIds, Timestamp,
                // UserID, Version. The brackets are percent-encoded in the signed text but sent as
                // they are.
                var value_concatenate = "Action=SetStatusToReadyToShip&DeliveryType=dropship&Format=JSON&OrderItemIds=[" + row["OrderItemId"] + "]&Timestamp=" + Timestamp + "&UserID=ventas@tienda.example&Version=1.0";
                var key = "YOUR_LINIO_API_KEY";
                var header_firm = WebUtility.UrlEncode(value_concatenate);

                header_firm = Regex.Replace(header_firm, "(%[0-9a-f]{2})", c => c.Value.ToLowerInvariant());
                header_firm = Regex.Replace(header_firm, "(%3d|%3D)", c => "=");
                header_firm = Regex.Replace(header_firm, "(%26)", c => "&");

                HMACSHA256 hash = new HMACSHA256(Encoding.UTF8.GetBytes(key));
                byte[] hashBytes = hash.ComputeHash(Encoding.UTF8.GetBytes(header_firm));
                StringBuilder HexString = new StringBuilder();
                foreach (byte aux in hashBytes)
                    HexString.Append(aux.ToString("x2"));

                var client = new RestClient(Properties.Settings.Default.LinioApiUrl + "/?" + value_concatenate + "&Signature=" + HexString);
                // POST with no body: every parameter travels in the query string, exactly as it
                // was signed.
                var request = new RestRequest("", Method.POST, RestSharp.DataFormat.Json);
                IRestResponse response = client.Execute(request);
                clsLinioSetStatusToReadyToShip result = JsonConvert.DeserializeObject<clsLinioSetStatusToReadyToShip>(response.Content);

                return result;
            }
            catch (Exception exc)
            {
                return null;
            }
        }

        /// <summary>
        /// Same as SetStatusToReadyToShip except for the Action value: the dropship delivery type,
        /// the single bracketed item id, the POST verb and a null result on any failure are all
        /// shared.
        /// </summary>
        public clsLinioSetStatusToPackedByMarketplace SetStatusToPackedByMarketplace(string pedido, string shipping_id_number)
        {
            try
            {
                var conexion = new clsConexion();
                var tabla = conexion.TraeDataTable("SELECT * FROM m_linioorderitem WHERE OrderNumber=@OrderNumber  and OrderItemId = @OrderItemId",
                    new MySqlConnector.MySqlParameter[] {
                        new MySqlConnector.MySqlParameter("@OrderNumber", pedido),
                        new MySqlConnector.MySqlParameter("@OrderItemId", shipping_id_number) },
                    CommandType.Text);
                var row = tabla.Rows[0];

                var Timestamp = DateTime.Now.ToString("yyyy-MM-dd") + DateTime.Now.ToString("THH") + DateTime.Now.ToString(":mm") + DateTime.Now.ToString(":ss") + "-06:00";

                var value_concatenate = "Action=SetStatusToPackedByMarketplace&DeliveryType=dropship&Format=JSON&OrderItemIds=[" + row["OrderItemId"] + "]&Timestamp=" + Timestamp + "&UserID=ventas@tienda.example&Version=1.0";
                var key = "YOUR_LINIO_API_KEY";
                var header_firm = WebUtility.UrlEncode(value_concatenate);

                header_firm = Regex.Replace(header_firm, "(%[0-9a-f]{2})", c => c.Value.ToLowerInvariant());
                header_firm = Regex.Replace(header_firm, "(%3d|%3D)", c => "=");
                header_firm = Regex.Replace(header_firm, "(%26)", c => "&");

                HMACSHA256 hash = new HMACSHA256(Encoding.UTF8.GetBytes(key));
                byte[] hashBytes = hash.ComputeHash(Encoding.UTF8.GetBytes(header_firm));
                StringBuilder HexString = new StringBuilder();
                foreach (byte aux in hashBytes)
                    HexString.Append(aux.ToString("x2"));

                var client = new RestClient(Properties.Settings.Default.LinioApiUrl + "/?" + value_concatenate + "&Signature=" + HexString);
                var request = new RestRequest("", Method.POST, RestSharp.DataFormat.Json);
                IRestResponse response = client.Execute(request);
                clsLinioSetStatusToPackedByMarketplace result = JsonConvert.DeserializeObject<clsLinioSetStatusToPackedByMarketplace>(response.Content);

                return result;
            }
            catch (Exception exc)
            {
                return null;
            }
        }

        /// <summary>
        /// Requests the shippingParcel document for one order item by GET, signed like the other
        /// calls. The typed reply is returned as is; any failure, including a missing local row,
        /// gives null.
        /// </summary>
        public clsLinioGetDocument GetDocument(string pedido, string shipping_id_number)
        {
            try
            {
                var conexion = new clsConexion();
                var tabla = conexion.TraeDataTable("SELECT * FROM m_linioorderitem WHERE OrderNumber=@OrderNumber and  OrderItemId = @OrderItemId",
                    new MySqlConnector.MySqlParameter[] {
                        new MySqlConnector.MySqlParameter("@OrderNumber", pedido),
                        new MySqlConnector.MySqlParameter("@OrderItemId", shipping_id_number) },
                    CommandType.Text);
                var row = tabla.Rows[0];

                var Timestamp = DateTime.Now.ToString("yyyy-MM-dd") + DateTime.Now.ToString("THH") + DateTime.Now.ToString(":mm") + DateTime.Now.ToString(":ss") + "-06:00";

                // DocumentType sorts between Action and Format, which keeps the alphabetical order
                // the signed text follows.
                var value_concatenate = "Action=GetDocument&DocumentType=shippingParcel&Format=JSON&OrderItemIds=[" + row["OrderItemId"] + "]&Timestamp=" + Timestamp + "&UserID=ventas@tienda.example&Version=1.0";
                var key = "YOUR_LINIO_API_KEY";
                var header_firm = WebUtility.UrlEncode(value_concatenate);

                header_firm = Regex.Replace(header_firm, "(%[0-9a-f]{2})", c => c.Value.ToLowerInvariant());
                header_firm = Regex.Replace(header_firm, "(%3d|%3D)", c => "=");
                header_firm = Regex.Replace(header_firm, "(%26)", c => "&");

                HMACSHA256 hash = new HMACSHA256(Encoding.UTF8.GetBytes(key));
                byte[] hashBytes = hash.ComputeHash(Encoding.UTF8.GetBytes(header_firm));
                StringBuilder HexString = new StringBuilder();
                foreach (byte aux in hashBytes)
                    HexString.Append(aux.ToString("x2"));

                var client = new RestClient(Properties.Settings.Default.LinioApiUrl + "/?" + value_concatenate + "&Signature=" + HexString);
                var request = new RestRequest("", Method.GET, RestSharp.DataFormat.Json);
                IRestResponse response = client.Execute(request);
                clsLinioGetDocument result = JsonConvert.DeserializeObject<clsLinioGetDocument>(response.Content);

                return result;
            }
            catch (Exception exc)
            {
                return null;
            }
        }

        /// <summary>
        /// Stores a base64 label for a tracking number, inserting a row or updating an existing
        /// one. There is no try/catch here, so database errors reach the caller.
        /// </summary>
        public void InsertaBase64Linio(string sale_order_id, string codigo, string sbase64)
        {
            const string selectsql = "SELECT * FROM sale_order_tracking_number WHERE tracking_number=@tracking_number";
            var conexion = new clsConexion();
            // The existence check looks at tracking_number alone, while the UPDATE below also
            // filters on sale_order_id.
            var tabla = conexion.TraeDataTable(selectsql, new MySqlConnector.MySqlParameter[] { new MySqlConnector.MySqlParameter("@tracking_number", codigo) }, CommandType.Text);
            const string sql = "INSERT INTO sale_order_tracking_number (sale_order_id, tracking_number, tracking_base64, date_created) VALUES (@sale_order_id, @tracking_number, @tracking_base64, NOW())";
            const string upsql = "UPDATE sale_order_tracking_number SET tracking_base64=@tracking_base64 WHERE sale_order_id=@sale_order_id AND tracking_number=@tracking_number";
            // With no match, a new row is inserted with NOW() as its creation time. With a match,
            // only tracking_base64 is overwritten, and only on rows whose sale_order_id also
            // equals the argument. So a tracking number stored under another sale order is left
            // unchanged, and no new row is added for it.
            conexion.EjecutaConsulta(tabla.Rows.Count == 0 ? sql : upsql,
                new MySqlConnector.MySqlParameter[] {
                new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                new MySqlConnector.MySqlParameter("@tracking_number", codigo),
                new MySqlConnector.MySqlParameter("@tracking_base64", sbase64) },
                CommandType.Text);
        }

        /// <summary>
        /// Copies status, carrier and tracking code from a GetOrder reply into sale_order_header
        /// for the sale order matching referencia. The reply must hold a single OrderItem object.
        /// Returns whatever EjecutaConsulta gave for the header update, or 0 if an exception occurs
        /// before that update finishes.
        /// </summary>
        public int ActualizaEstatus(clsPedidoLinio pedido, string referencia)
        {
            int resultado = 0;

            try
            {
                var conexion = new clsConexion();
                // The view's combination column is matched against the marketplace OrderItemId,
                // which ties the local sale order line to the item in the reply.
                DataTable DtTabla = conexion.TraeDataTable("SELECT * FROM v_getSaleOrderDetailList2 WHERE reference_order_number=@reference_order_number AND combination=@combination",
                    new MySqlConnector.MySqlParameter[] {
                        new MySqlConnector.MySqlParameter("@reference_order_number", referencia),
                        new MySqlConnector.MySqlParameter("@combination", (object)pedido.SuccessResponse.Body.OrderItems.OrderItem.OrderItemId) },
                    CommandType.Text);

                // With no matching row, Rows[0] throws and the method returns 0 without touching
                // the header.
                DataRow DrFila = DtTabla.Rows[0];
                // The WHERE clause uses both the reference number and the sale_order_id found
                // above, so only that sale order's header changes.
                resultado = conexion.EjecutaConsulta("UPDATE sale_order_header SET shipping_status = @shipping_status, " +
                    "shipment_provider=@shipment_provider, tracking_number=@tracking_number " +
                    "WHERE reference_order_number=@reference_order_number AND sale_order_id=@sale_order_id",
                new MySqlConnector.MySqlParameter[] {
                new MySqlConnector.MySqlParameter("@shipping_status", pedido.SuccessResponse.Body.OrderItems.OrderItem.Status),
                new MySqlConnector.MySqlParameter("@shipment_provider", pedido.SuccessResponse.Body.OrderItems.OrderItem.ShipmentProvider),
                new MySqlConnector.MySqlParameter("@tracking_number", pedido.SuccessResponse.Body.OrderItems.OrderItem.TrackingCode),
                new MySqlConnector.MySqlParameter("@reference_order_number", referencia),
                new MySqlConnector.MySqlParameter("@sale_order_id", DrFila["sale_order_id"]) },
                CommandType.Text
                );

                // The comparison is exact and case-sensitive. Only "ready_to_ship" sets
                // status_bloq = 1 on the m_linioorderitem row, which is keyed by referencia as
                // OrderNumber plus the item id.
                if (pedido.SuccessResponse.Body.OrderItems.OrderItem.Status == "ready_to_ship")
                {
                    var respuesta = conexion.EjecutaConsulta("update m_linioorderitem set status_bloq = 1 where OrderNumber = @OrderNumber and OrderItemId = @OrderItemId",
                        new MySqlConnector.MySqlParameter[] {
                            new MySqlConnector.MySqlParameter("@OrderNumber", referencia),
                            new MySqlConnector.MySqlParameter("@OrderItemId", (object)pedido.SuccessResponse.Body.OrderItems.OrderItem.OrderItemId) },
                        CommandType.Text);
                }

                // If the status_bloq update throws, the catch still returns the result already
                // stored from the header update.
                return resultado;
            }
            catch (Exception exc)
            {
                return resultado;
            }
        }

        /// <summary>
        /// Decodes a base64 PDF, places its pages as images on 10 x 20 cm pages with zero margins,
        /// saves the file, then returns the saved file as base64. With more than one source page
        /// the last one is dropped; a single page is scaled to 96% and raised 150 points. Returns
        /// "0" on any failure, such as invalid base64 or an unreadable PDF.
        /// </summary>
        public string ManipulatePdf(string origenBase64, string sale_order_id)
        {
            try
            {
                // The output path depends only on sale_order_id, so every label method writes to
                // the same file for a given order.
                string dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                // Convert.FromBase64String throws FormatException on invalid input, and the catch
                // turns that into "0".
                Stream stream = new MemoryStream(Convert.FromBase64String(origenBase64));
                PdfReader pdfOriginal = new PdfReader(stream);

                // Only page 1's size is read; later pages are assumed to need no separate
                // handling.
                Rectangle sizeOriginal = pdfOriginal.GetPageSize(1);
                float yOriginal = sizeOriginal.Height;
                float xOriginal = sizeOriginal.Width;

                // CmAUnits turns 10 cm into about 283.46 points and 20 cm into about 566.93
                // points, so each output page is 283.46 x 566.93 points.
                Rectangle sizeDestino = new Rectangle(CmAUnits(10f), CmAUnits(20f));
                float yDestino = sizeDestino.Height;
                float xDestino = sizeDestino.Width;

                float acomodY = yDestino / yOriginal;
                float acomodX = xDestino / xOriginal;

                // Zero margins let an image placed at (0, 0) sit right at the page's lower-left
                // corner.
                Document document = new Document(sizeDestino, 0f, 0f, 0f, 0f);

                // FileMode.Create overwrites any earlier file at the same path.
                FileStream salida = new FileStream(dest, System.IO.FileMode.Create);
                PdfWriter PDFwriter = PdfWriter.GetInstance(document, salida);
                // With StrictImageSequence on, each image is written in the order it is added
                // rather than held back, so page i of the output holds the image added after the
                // i-th NewPage.
                PDFwriter.StrictImageSequence = true;

                document.Open();

                int PageCount = pdfOriginal.NumberOfPages;

                // With more than one source page the loop stops at PageCount - 1, so the last page
                // is left out. For example, 3 source pages give 2 output pages, while a 1-page
                // source still gives 1.
                if (PageCount > 1)
                {
                    for (int i = 1; i <= PageCount - 1; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        // At 100% an imported page keeps its size in points. A 612-point-wide page
                        // therefore runs past the 283-point output width, and the page edge cuts
                        // off the excess.
                        image.ScalePercent(100f);

                        image.SetAbsolutePosition(0, 0);
                        document.Add(image);
                    }
                }
                else
                {
                    for (int i = 1; i <= PageCount; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        // The single-page case is scaled to 96% and its lower-left corner is set
                        // 150 points (about 5.3 cm) above the bottom edge.
                        image.ScalePercent(96f);

                        image.SetAbsolutePosition(0, 150);
                        document.Add(image);
                    }
                }

                // Close flushes the document and salida.Close() closes the file. The file must not be
                // read back before these calls.
                document.Close();
                salida.Close();

                // The file is read back only after both Close calls, so the returned base64
                // matches the finished PDF on disk.
                var PdfBytes = File.ReadAllBytes(dest);
                return Convert.ToBase64String(PdfBytes);
            }
            catch (Exception exc)
            {
                // Failure is signalled by the text "0", not by null, so callers must compare
                // against "0".
                return "0";
            }
        }

        /// <summary>
        /// Reshapes a label onto the 10 x 20 cm page, rotated 90 degrees, at 95%, with its
        /// lower-left corner 30 points from the left edge. Both branches do the same thing, so the
        /// result always holds exactly one output page made from source page 1. Returns the saved
        /// PDF as base64, or "0" on failure.
        /// </summary>
        public string ManipulateServiEntregaPdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                Stream stream = new MemoryStream(Convert.FromBase64String(origenBase64));
                PdfReader pdfOriginal = new PdfReader(stream);

                Rectangle sizeOriginal = pdfOriginal.GetPageSize(1);
                float yOriginal = sizeOriginal.Height;
                float xOriginal = sizeOriginal.Width;

                Rectangle sizeDestino = new Rectangle(CmAUnits(10f), CmAUnits(20f));
                float yDestino = sizeDestino.Height;
                float xDestino = sizeDestino.Width;

                float acomodY = yDestino / yOriginal;
                float acomodX = xDestino / xOriginal;

                Document document = new Document(sizeDestino, 0f, 0f, 0f, 0f);

                FileStream salida = new FileStream(dest, System.IO.FileMode.Create);
                PdfWriter PDFwriter = PdfWriter.GetInstance(document, salida);
                PDFwriter.StrictImageSequence = true;

                document.Open();

                int PageCount = pdfOriginal.NumberOfPages;

                // This loop runs once whatever the page count, so pages after the first are
                // ignored.
                if (PageCount > 1)
                {
                    for (int i = 1; i <= 1; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        // In iText a positive rotation turns the image counterclockwise around its
                        // placement.
                        image.RotationDegrees = 90f;
                        image.ScalePercent(95f);

                        image.SetAbsolutePosition(30f, 0f);
                        document.Add(image);
                    }
                }
                else
                {
                    for (int i = 1; i <= PageCount; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        image.RotationDegrees = 90f;
                        image.ScalePercent(95f);

                        image.SetAbsolutePosition(30f, 0f);
                        document.Add(image);
                    }
                }

                document.Close();
                salida.Close();

                var PdfBytes = File.ReadAllBytes(dest);
                return Convert.ToBase64String(PdfBytes);
            }
            catch (Exception exc)
            {
                return "0";
            }
        }

        /// <summary>
        /// Places only the first source page on the 10 x 20 cm page at 95%, with no rotation. Page
        /// 1's width picks the placement: wider than 600 points goes to (-10, 144), otherwise to
        /// (0, 114). Inside each width branch the multi-page and single-page paths are identical.
        /// Returns base64 of the saved file, or "0" on failure.
        /// </summary>
        public string ManipulateDeprisaPdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                Stream stream = new MemoryStream(Convert.FromBase64String(origenBase64));
                PdfReader pdfOriginal = new PdfReader(stream);

                Rectangle sizeOriginal = pdfOriginal.GetPageSize(1);
                float yOriginal = sizeOriginal.Height;
                float xOriginal = sizeOriginal.Width;

                Rectangle sizeDestino = new Rectangle(CmAUnits(10f), CmAUnits(20f));
                float yDestino = sizeDestino.Height;
                float xDestino = sizeDestino.Width;

                float acomodY = yDestino / yOriginal;
                float acomodX = xDestino / xOriginal;

                Document document = new Document(sizeDestino, 0f, 0f, 0f, 0f);

                FileStream salida = new FileStream(dest, System.IO.FileMode.Create);
                PdfWriter PDFwriter = PdfWriter.GetInstance(document, salida);
                PDFwriter.StrictImageSequence = true;

                document.Open();

                int PageCount = pdfOriginal.NumberOfPages;
                
                // For example, a 612-point-wide first page takes the first branch, and a
                // 595-point-wide one takes the second.
                if (xOriginal > 600)
                {
                    if (PageCount > 1)
                    {
                        for (int i = 1; i <= 1; i++)
                        {
                            document.NewPage();
                            PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                            Image image = Image.GetInstance(page1);
                            image.RotationDegrees = 0f;
                            image.ScalePercent(95f);

                            // The negative x moves the image 10 points past the left edge, so that
                            // strip is cut off.
                            image.SetAbsolutePosition(-10, 144);
                            document.Add(image);
                        }
                    }
                    else
                    {
                        for (int i = 1; i <= PageCount; i++)
                        {
                            document.NewPage();
                            PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                            Image image = Image.GetInstance(page1);
                            image.RotationDegrees = 0f;
                            image.ScalePercent(95f);

                            image.SetAbsolutePosition(-10, 144);
                            document.Add(image);
                        }
                    }
                }
                else

                {
                    if (PageCount > 1)
                    {
                        for (int i = 1; i <= 1; i++)
                        {
                            document.NewPage();
                            PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                            Image image = Image.GetInstance(page1);
                            image.RotationDegrees = 0f;
                            image.ScalePercent(95f);

                            // Narrower sources sit flush with the left edge, 114 points up, which
                            // is 30 points lower than in the wide case.
                            image.SetAbsolutePosition(0, 114);
                            document.Add(image);
                        }
                    }
                    else
                    {
                        for (int i = 1; i <= PageCount; i++)
                        {
                            document.NewPage();
                            PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                            Image image = Image.GetInstance(page1);
                            image.RotationDegrees = 0f;
                            image.ScalePercent(95f);

                            image.SetAbsolutePosition(0, 114);
                            document.Add(image);
                        }
                    }
                }

                document.Close();
                salida.Close();

                var PdfBytes = File.ReadAllBytes(dest);
                return Convert.ToBase64String(PdfBytes);
            }
            catch (Exception exc)
            {
                return "0";
            }
        }
        
        /// <summary>
        /// Rotates each placed page 90 degrees, scales it to 87% and anchors it at the origin. With
        /// more than one source page the last page is dropped. Returns base64 of the saved file, or
        /// "0" on failure.
        /// </summary>
        public string ManipulatePdfRedPack(string origenBase64, string sale_order_id)
        {
            try
            {
                string dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                Stream stream = new MemoryStream(Convert.FromBase64String(origenBase64));
                PdfReader pdfOriginal = new PdfReader(stream);

                Rectangle sizeOriginal = pdfOriginal.GetPageSize(1);
                float yOriginal = sizeOriginal.Height;
                float xOriginal = sizeOriginal.Width;

                Rectangle sizeDestino = new Rectangle(CmAUnits(10f), CmAUnits(20f));
                float yDestino = sizeDestino.Height;
                float xDestino = sizeDestino.Width;

                float acomodY = yDestino / yOriginal;
                float acomodX = xDestino / xOriginal;

                Document document = new Document(sizeDestino, 0f, 0f, 0f, 0f);

                FileStream salida = new FileStream(dest, System.IO.FileMode.Create);
                PdfWriter PDFwriter = PdfWriter.GetInstance(document, salida);
                PDFwriter.StrictImageSequence = true;

                document.Open();

                int PageCount = pdfOriginal.NumberOfPages;
                // For example, a 2-page source gives a single output page made from page 1.
                if (PageCount > 1)
                {
                    for (int i = 1; i <= PageCount - 1; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        image.RotationDegrees = 90f;
                        image.ScalePercent(87f);

                        image.SetAbsolutePosition(0f, 0f);
                        document.Add(image);
                    }
                }
                else
                {
                    for (int i = 1; i <= PageCount; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        image.RotationDegrees = 90f;
                        image.ScalePercent(87f);

                        image.SetAbsolutePosition(0, 0);
                        document.Add(image);
                    }
                }

                document.Close();
                salida.Close();

                var PdfBytes = File.ReadAllBytes(dest);
                return Convert.ToBase64String(PdfBytes);
            }
            catch (Exception exc)
            {
                return "0";
            }
        }
        
        /// <summary>
        /// Places source pages at 45% in the lower-left corner without rotation, dropping the last
        /// page when there are two or more. Returns base64 of the saved file, or "0" on failure.
        /// </summary>
        public string ManipulatePdfClubPremier(string origenBase64, string sale_order_id)
        {
            try
            {
                string dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                Stream stream = new MemoryStream(Convert.FromBase64String(origenBase64));
                PdfReader pdfOriginal = new PdfReader(stream);

                Rectangle sizeOriginal = pdfOriginal.GetPageSize(1);
                float yOriginal = sizeOriginal.Height;
                float xOriginal = sizeOriginal.Width;

                Rectangle sizeDestino = new Rectangle(CmAUnits(10f), CmAUnits(20f));
                float yDestino = sizeDestino.Height;
                float xDestino = sizeDestino.Width;

                float acomodY = yDestino / yOriginal;
                float acomodX = xDestino / xOriginal;

                Document document = new Document(sizeDestino, 0f, 0f, 0f, 0f);

                FileStream salida = new FileStream(dest, System.IO.FileMode.Create);
                PdfWriter PDFwriter = PdfWriter.GetInstance(document, salida);
                PDFwriter.StrictImageSequence = true;

                document.Open();

                int PageCount = pdfOriginal.NumberOfPages;
                if (PageCount > 1)
                {
                    for (int i = 1; i <= PageCount - 1; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        // At 45% a 612 x 792 point page becomes 275.4 x 356.4 points, which fits
                        // inside the 283.46-point-wide output page.
                        image.ScalePercent(45f);

                        image.SetAbsolutePosition(0f, 0f);
                        document.Add(image);
                    }
                }
                else
                {
                    for (int i = 1; i <= PageCount; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        image.ScalePercent(45f);

                        image.SetAbsolutePosition(0, 0);
                        document.Add(image);
                    }
                }

                document.Close();
                salida.Close();

                var PdfBytes = File.ReadAllBytes(dest);
                return Convert.ToBase64String(PdfBytes);
            }
            catch (Exception exc)
            {
                return "0";
            }
        }
        
        /// <summary>
        /// Scales pages to 45% and places each one 10 points from the left edge and 150 points up.
        /// With two or more source pages the last one is dropped. Returns base64 of the saved file,
        /// or "0" on failure.
        /// </summary>
        public string ManipulateLinio99minutos(string origenBase64, string sale_order_id)
        {
            try
            {
                string dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                Stream stream = new MemoryStream(Convert.FromBase64String(origenBase64));
                PdfReader pdfOriginal = new PdfReader(stream);

                Rectangle sizeOriginal = pdfOriginal.GetPageSize(1);
                float yOriginal = sizeOriginal.Height;
                float xOriginal = sizeOriginal.Width;

                Rectangle sizeDestino = new Rectangle(CmAUnits(10f), CmAUnits(20f));
                float yDestino = sizeDestino.Height;
                float xDestino = sizeDestino.Width;

                float acomodY = yDestino / yOriginal;
                float acomodX = xDestino / xOriginal;

                Document document = new Document(sizeDestino, 0f, 0f, 0f, 0f);

                FileStream salida = new FileStream(dest, System.IO.FileMode.Create);
                PdfWriter PDFwriter = PdfWriter.GetInstance(document, salida);
                PDFwriter.StrictImageSequence = true;

                document.Open();

                int PageCount = pdfOriginal.NumberOfPages;
                if (PageCount > 1)
                {
                    for (int i = 1; i <= PageCount - 1; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        image.ScalePercent(45f);

                        // The 150-point lift leaves about 5.3 cm of blank space below the image.
                        image.SetAbsolutePosition(10f, 150f);
                        document.Add(image);
                    }
                }
                else
                {
                    for (int i = 1; i <= PageCount; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        image.ScalePercent(45f);

                        image.SetAbsolutePosition(10f, 150f);
                        document.Add(image);
                    }
                }

                document.Close();
                salida.Close();

                var PdfBytes = File.ReadAllBytes(dest);
                return Convert.ToBase64String(PdfBytes);
            }
            catch (Exception exc)
            {
                return "0";
            }
        }

        /// <summary>
        /// Places pages at full size, 10 points from the left edge and 150 points up, dropping the
        /// last page when there are two or more. Returns base64 of the saved file, or "0" on
        /// failure.
        /// </summary>
        public string ManipulateLinioPickit(string origenBase64, string sale_order_id)
        {
            try
            {
                string dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                Stream stream = new MemoryStream(Convert.FromBase64String(origenBase64));
                PdfReader pdfOriginal = new PdfReader(stream);

                Rectangle sizeOriginal = pdfOriginal.GetPageSize(1);
                float yOriginal = sizeOriginal.Height;
                float xOriginal = sizeOriginal.Width;

                Rectangle sizeDestino = new Rectangle(CmAUnits(10f), CmAUnits(20f));
                float yDestino = sizeDestino.Height;
                float xDestino = sizeDestino.Width;

                float acomodY = yDestino / yOriginal;
                float acomodX = xDestino / xOriginal;

                Document document = new Document(sizeDestino, 0f, 0f, 0f, 0f);

                FileStream salida = new FileStream(dest, System.IO.FileMode.Create);
                PdfWriter PDFwriter = PdfWriter.GetInstance(document, salida);
                PDFwriter.StrictImageSequence = true;

                document.Open();

                int PageCount = pdfOriginal.NumberOfPages;
                if (PageCount > 1)
                {
                    for (int i = 1; i <= PageCount - 1; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        // At 100% anything beyond about 273 points of width (283.46 minus the
                        // 10-point offset) falls off the right edge.
                        image.ScalePercent(100f);

                        image.SetAbsolutePosition(10f, 150f);
                        document.Add(image);
                    }
                }
                else
                {
                    for (int i = 1; i <= PageCount; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        image.ScalePercent(100f);

                        image.SetAbsolutePosition(10f, 150f);
                        document.Add(image);
                    }
                }

                document.Close();
                salida.Close();

                var PdfBytes = File.ReadAllBytes(dest);
                return Convert.ToBase64String(PdfBytes);
            }
            catch (Exception exc)
            {
                return "0";
            }
        }

        /// <summary>
        /// The two branches lay out differently. Several pages go in at 45% at the origin, without
        /// the last page. A single page goes in at 85%, shifted down and left so that only part of
        /// it shows. Returns base64 of the saved file, or "0" on failure.
        /// </summary>
        public string ManipulatePdfFlechaAmarilla(string origenBase64, string sale_order_id)
        {
            try
            {
                string dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                Stream stream = new MemoryStream(Convert.FromBase64String(origenBase64));
                PdfReader pdfOriginal = new PdfReader(stream);

                Rectangle sizeOriginal = pdfOriginal.GetPageSize(1);
                float yOriginal = sizeOriginal.Height;
                float xOriginal = sizeOriginal.Width;

                Rectangle sizeDestino = new Rectangle(CmAUnits(10f), CmAUnits(20f));
                float yDestino = sizeDestino.Height;
                float xDestino = sizeDestino.Width;

                float acomodY = yDestino / yOriginal;
                float acomodX = xDestino / xOriginal;

                Document document = new Document(sizeDestino, 0f, 0f, 0f, 0f);

                FileStream salida = new FileStream(dest, System.IO.FileMode.Create);
                PdfWriter PDFwriter = PdfWriter.GetInstance(document, salida);
                PDFwriter.StrictImageSequence = true;

                document.Open();

                int PageCount = pdfOriginal.NumberOfPages;
                // The page count decides both how many pages are kept and which scale and position
                // apply.
                if (PageCount > 1)
                {
                    for (int i = 1; i <= PageCount - 1; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        image.ScalePercent(45f);

                        image.SetAbsolutePosition(0f, 0f);
                        document.Add(image);
                    }
                }
                else
                {
                    for (int i = 1; i <= PageCount; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        image.ScalePercent(85f);

                        // The image's lower-left corner lies 100 points left of and 200 points
                        // below the page corner. The visible window therefore starts 100 points in
                        // and 200 points up within the scaled image. For a 612 x 792 source at 85%
                        // (520.2 x 673.2), that window is about 100–383 by 200–567 scaled points.
                        image.SetAbsolutePosition(-100, -200);
                        document.Add(image);
                    }
                }

                document.Close();
                salida.Close();

                var PdfBytes = File.ReadAllBytes(dest);
                return Convert.ToBase64String(PdfBytes);
            }
            catch (Exception exc)
            {
                return "0";
            }
        }

        /// <summary>
        /// Unlike most sibling methods, it keeps every source page in both branches, each at 45%
        /// and lifted 100 points from the bottom edge. Returns base64 of the saved file, or "0" on
        /// failure.
        /// </summary>
        public string ManipulatePdfLinio(string origenBase64, string sale_order_id)
        {
            try
            {
                string dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                Stream stream = new MemoryStream(Convert.FromBase64String(origenBase64));
                PdfReader pdfOriginal = new PdfReader(stream);

                Rectangle sizeOriginal = pdfOriginal.GetPageSize(1);
                float yOriginal = sizeOriginal.Height;
                float xOriginal = sizeOriginal.Width;

                Rectangle sizeDestino = new Rectangle(CmAUnits(10f), CmAUnits(20f));
                float yDestino = sizeDestino.Height;
                float xDestino = sizeDestino.Width;

                float acomodY = yDestino / yOriginal;
                float acomodX = xDestino / xOriginal;

                Document document = new Document(sizeDestino, 0f, 0f, 0f, 0f);

                FileStream salida = new FileStream(dest, System.IO.FileMode.Create);
                PdfWriter PDFwriter = PdfWriter.GetInstance(document, salida);
                PDFwriter.StrictImageSequence = true;

                document.Open();

                int PageCount = pdfOriginal.NumberOfPages;
                // Both branches run from page 1 to PageCount with the same layout, so the page
                // count does not change the output.
                if (PageCount > 1)
                {
                    for (int i = 1; i <= PageCount; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        // A 612 x 792 page at 45% takes 275.4 x 356.4 points; lifted by 100 it
                        // reaches 456.4, below the 566.93-point page top.
                        image.ScalePercent(45f);

                        image.SetAbsolutePosition(0f, 100f);
                        document.Add(image);
                    }
                }
                else
                {
                    for (int i = 1; i <= PageCount; i++)
                    {
                        document.NewPage();
                        PdfImportedPage page1 = PDFwriter.GetImportedPage(pdfOriginal, i);
                        Image image = Image.GetInstance(page1);
                        image.ScalePercent(45f);

                        image.SetAbsolutePosition(0, 100);
                        document.Add(image);
                    }
                }

                document.Close();
                salida.Close();

                var PdfBytes = File.ReadAllBytes(dest);
                return Convert.ToBase64String(PdfBytes);
            }
            catch (Exception exc)
            {
                return "0";
            }
        }

        /// <summary>
        /// Converts centimetres to PDF points at 72 points per inch (2.54 cm). For example, 10 cm
        /// gives 10 / 2.54 * 72 ≈ 283.46.
        /// </summary>
        private float CmAUnits(float cm)
        {
            return cm / 2.54f * 72f;
        }

        public mdlLinio()
        {
        }
    }
}
