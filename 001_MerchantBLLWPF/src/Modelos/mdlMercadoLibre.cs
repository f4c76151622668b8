/*
 * Wraps order fulfilment against the MercadoLibre API. It reads an access token from the
 * m_configuration table, fetches orders and shipments over REST, writes their shipping state into
 * sale_order_header, and sends tracking, split and buyer-message requests. Login must run, or
 * Token must be assigned, before any API call, because each request authenticates with Token as a
 * bearer header, an access_token query parameter, or both. Label methods take a Base64 PDF, redraw
 * its pages onto a fixed-size page with iTextSharp (one method rasterizes with Magick.NET
 * instead), save the result as ExportRoot\guias\<sale_order_id>.pdf and return that file as
 * Base64, or "0" on any failure. Each label call overwrites the same file name, and only
 * GetLabelPDF creates the guias folder. Tracking calls record their request and response bodies in
 * pcg_request.
 */
using iTextSharp.text;
using iTextSharp.text.pdf;
using iTextSharp.text.pdf.parser;
using ImageMagick;
using Newtonsoft.Json;
using RestSharp;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.IO;
using System.Net;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Windows;
using ZXing;
using ZXing.Common;
using ZXing.OneD;

namespace MerchantBLLWPF.Modelos
{
    /// <summary>
    /// Holds a single token and offers request, database and PDF helpers. Each method opens its own
    /// clsConexion or HTTP client, so the only state shared between calls is Token.
    /// </summary>
    public class mdlMercadoLibre
    {
        /// <summary>
        /// Backing store for Token. It is null until Login runs or a caller assigns it, and it
        /// holds "0" after a Login that failed.
        /// </summary>
        private string _Token;

        public mdlMercadoLibre()
        {
        }

        /// <summary>
        /// Every HTTP method reads this at call time, so changing it between calls changes the
        /// credentials used by all later requests.
        /// </summary>
        public string Token { get => this._Token; set => this._Token = value; }

        /// <summary>
        /// Reads the token from the configuration row named MCO_ACCESS_TOKEN_COML, stores it in
        /// Token and returns the same value. A missing row or a database error lands in the catch
        /// and leaves Token as "0", so callers can compare the return with "0" before using the
        /// API. A NULL value in the row gives an empty string instead, because DBNull converts to
        /// empty text.
        /// </summary>
        public string Login()
        {
            try
            {
                clsConexion objConexion = new clsConexion();
                DataTable dtConfig = objConexion.TraeDataTable(@"SELECT value FROM m_configuration WHERE name = 'MCO_ACCESS_TOKEN_COML'", new MySqlConnector.MySqlParameter[] { }, CommandType.Text);
                // Rows[0] throws when no row matches the name. If the name appears more than once,
                // only the first row is read.
                DataRow ConfigRow = dtConfig.Rows[0];
                this.Token = ConfigRow["value"].ToString();
            }
            catch (Exception)
            {
                this.Token = "0";
            }
            // Returning the stored value lets a caller log in and check the outcome in one step.
            return Token;
        }

        /// <summary>
        /// Fetches one order by id from the orders endpoint and deserializes the JSON into
        /// clsPedidoMercadoLibre. The token is sent both in the access_token query parameter and in
        /// a bearer header. The HTTP status is not checked: an error body that is valid JSON still
        /// produces an object, with missing fields left at their defaults. Only an exception during
        /// the call or during parsing returns null.
        /// </summary>
        public clsPedidoMercadoLibre GetOrder(string pedido)
        {
            try
            {
                // pedido is appended to the path unchanged, so it must already be the bare order
                // id.
                var client = new RestClient(Properties.Settings.Default.MercadoLibreApiUrl + "/orders/" + pedido + "?access_token=" + this.Token);
                var request = new RestRequest(Method.GET);
                request.AddHeader("Authorization", $"Bearer {Token}");
                // RestSharp's Execute does not throw on error statuses by default, so the content
                // is parsed whatever status came back.
                IRestResponse response = client.Execute(request);
                clsPedidoMercadoLibre pedidoResponse = JsonConvert.DeserializeObject<clsPedidoMercadoLibre>(response.Content);
                return pedidoResponse;
            }
            catch (Exception)
            {
                return null;
            }
        }
        /// <summary>
        /// Sends the same request as GetOrder but parses the reply into clsPedidoMercadoLibre2.
        /// ActualizaEstatus2 takes that type, so callers should use the two as a pair.
        /// </summary>
        public clsPedidoMercadoLibre2 GetOrder2(string pedido)
        {
            try
            {
                var client = new RestClient(Properties.Settings.Default.MercadoLibreApiUrl + "/orders/" + pedido + "?access_token=" + this.Token);
                var request = new RestRequest(Method.GET);
                request.AddHeader("Authorization", $"Bearer {Token}");
                IRestResponse response = client.Execute(request);
                clsPedidoMercadoLibre2 pedidoResponse = JsonConvert.DeserializeObject<clsPedidoMercadoLibre2>(response.Content);
                return pedidoResponse;
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Fetches a shipment by numeric id, with the same token handling and null-on-exception
        /// rule as GetOrder. Its result feeds ActualizaEstatus and ActualizaEstatus2, which read
        /// Mode, TrackingMethod, Status, Substatus and TrackingNumber from it.
        /// </summary>
        public ClsShipmentMercadoLibre GetShipmentInfo(long id)
        {
            try
            {
                var client = new RestClient(Properties.Settings.Default.MercadoLibreApiUrl + "/shipments/" + id + "?access_token=" + this.Token);
                var request = new RestRequest(Method.GET);
                request.AddHeader("Authorization", $"Bearer {Token}");
                IRestResponse response = client.Execute(request);
                ClsShipmentMercadoLibre shipmentResponse = JsonConvert.DeserializeObject<ClsShipmentMercadoLibre>(response.Content);
                return shipmentResponse;
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Copies the platform's order and shipment state onto the local sale_order_header rows
        /// whose reference_order_number equals the order id, and returns the number of affected
        /// rows. It first reads the header through inner joins to customer, user, order type,
        /// payment list, status and carrier. A header missing any of those related rows is
        /// therefore treated as absent. Any exception is swallowed and yields 0: no matching row, a
        /// null shipment, or a null field dereferenced below.
        /// </summary>
        public int ActualizaEstatus(clsPedidoMercadoLibre pedido, ClsShipmentMercadoLibre shipment)
        {
            int rows = 0;
            try
            {
                clsConexion objConexion = new clsConexion();
                string shipment_provider = string.Empty;
                string shipping_status = string.Empty;
                int sale_order_type = 0;
                // Only tracking_number is used from this result. It takes the header's own value,
                // then the first shipping_label_info row for the order, then an empty string. A
                // blank result therefore means no tracking number is recorded in either place.
                DataTable dtCheck = objConexion.TraeDataTable(@"select `soh`.`sale_order_id`                                          AS `sale_order_id`,
       `soh`.`customer_id`                                            AS `customer_id`,
       `c`.`customer_name`                                            AS `customer_name`,
       `c`.`customer_phone`                                           AS `customer_phone`,
       `c`.`customer_address1`                                        AS `customer_address1`,
       `c`.`customer_address2`                                        AS `customer_address2`,
       `c`.`customer_address3`                                        AS `customer_address3`,
       `c`.`customer_taxid`                                           AS `customer_taxid`,
       `c`.`grouptype`                                                AS `grouptype`,
       `soh`.`user_id`                                                AS `user_id`,
       `u`.`user_name`                                                AS `user_name`,
       `soh`.`sale_order_type_id`                                     AS `sale_order_type_id`,
       `sot`.`order_sale_name`                                        AS `sale_order_type_name`,
       `soh`.`payment_id`                                             AS `payment_id`,
       `sopl`.`payment_name`                                          AS `payment_name`,
       `soh`.`sale_order_status_id`                                   AS `sale_order_status_id`,
       `sos`.`status_name`                                            AS `status_name`,
       `soh`.`carrier_id`                                             AS `carrier_id`,
       `cc`.`carrier_name`                                            AS `carrier_name`,
       `soh`.`date_add`                                               AS `date_add`,
       `soh`.`shipping_recipient`                                     AS `shipping_recipient`,
       `soh`.`shipping_address1`                                      AS `shipping_address1`,
       `soh`.`shipping_address2`                                      AS `shipping_address2`,
       `soh`.`shipping_city`                                          AS `shipping_city`,
       `soh`.`shipping_zipcode`                                       AS `shipping_zipcode`,
       `soh`.`shipping_phone`                                         AS `shipping_phone`,
       `soh`.`shipping_cost`                                          AS `shipping_cost`,
       `soh`.`comments`                                               AS `comments`,
       `soh`.`linio_order_number`                                     AS `linio_order_number`,
       `soh`.`ml_order_number`                                        AS `ml_order_number`,
       `soh`.`reference_order_number`                                 AS `reference_order_number`,
       `soh`.`shipment_provider`                                      AS `shipment_provider`,
       `soh`.`shipping_status`                                        AS `shipping_status`,
       `soh`.`shipping_substatus`                                     AS `shipping_substatus`,
       ifnull(`soh`.`tracking_number`, IFNULL((select tracking_number from shipping_label_info where sale_order_id = `soh`.`sale_order_id` limit 1),'') ) AS `tracking_number`
from `merchantu`.`sale_order_header` `soh`
   join `merchantu`.`customer` `c` on `soh`.`customer_id` = `c`.`customer_id`
   join `merchantu`.`user` `u` on `soh`.`user_id` = `u`.`user_id`
   join `merchantu`.`sale_order_type` `sot` on `soh`.`sale_order_type_id` = `sot`.`sale_order_type_id`
   join `merchantu`.`sale_order_payment_list` `sopl` on `soh`.`payment_id` = `sopl`.`payment_id`
   join `merchantu`.`sale_order_status` `sos` on `soh`.`sale_order_status_id` = `sos`.`sale_order_status_id`
        join `merchantu`.`carrier` `cc` on `soh`.`carrier_id` = `cc`.`carrier_id` WHERE soh.reference_order_number=@reference_order_number",
new MySqlConnector.MySqlParameter[] { new MySqlConnector.MySqlParameter("@reference_order_number", pedido.id?.ToString()) }, CommandType.Text);

                // Throws when the lookup found nothing. The catch turns that into a return of 0,
                // and no update runs.
                DataRow dr = dtCheck.Rows[0];

                // Custom-mode shipments are stored as "custom". Otherwise the tracking method's
                // text is stored, and a null TrackingMethod throws, which aborts the whole update.
                shipment_provider = shipment.Mode == "custom" ? "custom" : shipment.TrackingMethod.ToString();
                // Precedence: a cancelled order always wins. Otherwise a shipment status longer
                // than two characters is used, and an empty or shorter one falls back to the order
                // status. Example: order "paid" with shipment "shipped" gives "shipped"; shipment
                // "" or "ok" gives "paid".
                if (pedido.status == "cancelled")
                    shipping_status = "cancelled";
                else if (string.IsNullOrEmpty(shipment.Status))
                    shipping_status = pedido.status;
                else
                    shipping_status = shipment.Status.Length <= 2 ? pedido.status : shipment.Status;

                // Every update made by this method sets sale_order_type_id to 1.
                sale_order_type = 1;

                // Branches on the stored tracking number. When it is blank, the update also writes
                // the provider and the shipment's tracking number. When one already exists,
                // provider and tracking are left alone so the earlier values are not replaced.
                if (!(dr["tracking_number"].ToString().Length > 0))
                {
                    // Matches every header carrying this reference number, not only the row read
                    // above. pedido.shipping must not be null, or building the parameters throws
                    // before the statement runs.
                    rows = objConexion.EjecutaConsulta("UPDATE sale_order_header SET shipment_provider = @shipment_provider, " +
                    "shipping_status=@shipping_status, tracking_number=@tracking_number, shipping_id_number=@shipping_id_number, shipping_substatus=@shipping_substatus," +
                     " sale_order_type_id=@sale_order_type_id WHERE reference_order_number=@reference_order_number",
                    new MySqlConnector.MySqlParameter[] {
                    new MySqlConnector.MySqlParameter("@shipment_provider", shipment_provider),
                    new MySqlConnector.MySqlParameter("@shipping_status", shipping_status),
                    new MySqlConnector.MySqlParameter("@tracking_number", shipment.TrackingNumber),
                    new MySqlConnector.MySqlParameter("@shipping_id_number", pedido.shipping.id),
                    new MySqlConnector.MySqlParameter("@shipping_substatus", shipment.Substatus), new MySqlConnector.MySqlParameter("@sale_order_type_id", sale_order_type),
                    new MySqlConnector.MySqlParameter("@reference_order_number", pedido.id) }, CommandType.Text);
                }
                else
                {
                    // Same update without shipment_provider and tracking_number, which keeps the
                    // existing tracking value and provider.
                    rows = objConexion.EjecutaConsulta("UPDATE sale_order_header SET shipping_status=@shipping_status, " +
                " shipping_id_number=@shipping_id_number, shipping_substatus=@shipping_substatus, sale_order_type_id=@sale_order_type_id WHERE reference_order_number=@reference_order_number",
                new MySqlConnector.MySqlParameter[] { new MySqlConnector.MySqlParameter("@shipping_status", shipping_status),
                   new MySqlConnector.MySqlParameter("@shipping_id_number", pedido.shipping.id),
                    new MySqlConnector.MySqlParameter("@shipping_substatus", shipment.Substatus), new MySqlConnector.MySqlParameter("@sale_order_type_id", sale_order_type),
                    new MySqlConnector.MySqlParameter("@reference_order_number", pedido.id) }, CommandType.Text);
                }
            }
            catch (Exception)
            {
            }
            // 0 can mean either that nothing matched or that something failed; the two cases are
            // not told apart.
            return rows;
        }

        /// <summary>
        /// Variant of ActualizaEstatus for clsPedidoMercadoLibre2 orders. Its lookup can leave
        /// tracking_number NULL when neither source has one, but DBNull converts to empty text, so
        /// the blank-tracking test below still works. It differs from ActualizaEstatus in two ways.
        /// A null shipment Status throws (caught, result 0) instead of falling back.
        /// sale_order_type keeps its initial 0, so every update here writes sale_order_type_id = 0.
        /// </summary>
        public int ActualizaEstatus2(clsPedidoMercadoLibre2 pedido, ClsShipmentMercadoLibre shipment)
        {
            int rows = 0;
            try
            {
                clsConexion objConexion = new clsConexion();
                string shipment_provider = string.Empty;
                string shipping_status = string.Empty;
                int sale_order_type = 0;
                DataTable dtCheck = objConexion.TraeDataTable(@"select `soh`.`sale_order_id`                                          AS `sale_order_id`,
       `soh`.`customer_id`                                            AS `customer_id`,
       `c`.`customer_name`                                            AS `customer_name`,
       `c`.`customer_phone`                                           AS `customer_phone`,
       `c`.`customer_address1`                                        AS `customer_address1`,
       `c`.`customer_address2`                                        AS `customer_address2`,
       `c`.`customer_address3`                                        AS `customer_address3`,
       `c`.`customer_taxid`                                           AS `customer_taxid`,
       `c`.`grouptype`                                                AS `grouptype`,
       `soh`.`user_id`                                                AS `user_id`,
       `u`.`user_name`                                                AS `user_name`,
       `soh`.`sale_order_type_id`                                     AS `sale_order_type_id`,
       `sot`.`order_sale_name`                                        AS `sale_order_type_name`,
       `soh`.`payment_id`                                             AS `payment_id`,
       `sopl`.`payment_name`                                          AS `payment_name`,
       `soh`.`sale_order_status_id`                                   AS `sale_order_status_id`,
       `sos`.`status_name`                                            AS `status_name`,
       `soh`.`carrier_id`                                             AS `carrier_id`,
       `cc`.`carrier_name`                                            AS `carrier_name`,
       `soh`.`date_add`                                               AS `date_add`,
       `soh`.`shipping_recipient`                                     AS `shipping_recipient`,
       `soh`.`shipping_address1`                                      AS `shipping_address1`,
       `soh`.`shipping_address2`                                      AS `shipping_address2`,
       `soh`.`shipping_city`                                          AS `shipping_city`,
       `soh`.`shipping_zipcode`                                       AS `shipping_zipcode`,
       `soh`.`shipping_phone`                                         AS `shipping_phone`,
       `soh`.`shipping_cost`                                          AS `shipping_cost`,
       `soh`.`comments`                                               AS `comments`,
       `soh`.`linio_order_number`                                     AS `linio_order_number`,
       `soh`.`ml_order_number`                                        AS `ml_order_number`,
       `soh`.`reference_order_number`                                 AS `reference_order_number`,
       `soh`.`shipment_provider`                                      AS `shipment_provider`,
       `soh`.`shipping_status`                                        AS `shipping_status`,
       `soh`.`shipping_substatus`                                     AS `shipping_substatus`,
       ifnull(`soh`.`tracking_number`, (select `merchantu`.`shipping_label_info`.`tracking_number`
                                                from `merchantu`.`shipping_label_info`
                                                where `merchantu`.`shipping_label_info`.`sale_order_id` = `soh`.`sale_order_id`
                                                limit 1) ) AS `tracking_number`
from `merchantu`.`sale_order_header` `soh`
   join `merchantu`.`customer` `c` on `soh`.`customer_id` = `c`.`customer_id`
   join `merchantu`.`user` `u` on `soh`.`user_id` = `u`.`user_id`
   join `merchantu`.`sale_order_type` `sot` on `soh`.`sale_order_type_id` = `sot`.`sale_order_type_id`
   join `merchantu`.`sale_order_payment_list` `sopl` on `soh`.`payment_id` = `sopl`.`payment_id`
   join `merchantu`.`sale_order_status` `sos` on `soh`.`sale_order_status_id` = `sos`.`sale_order_status_id`
        join `merchantu`.`carrier` `cc` on `soh`.`carrier_id` = `cc`.`carrier_id` WHERE soh.reference_order_number=@reference_order_number",
new MySqlConnector.MySqlParameter[] { new MySqlConnector.MySqlParameter("@reference_order_number", pedido.id.ToString()) }, CommandType.Text);

                // No header for the order makes this throw, and the method returns 0 without
                // updating.
                DataRow dr = dtCheck.Rows[0];

                // Same provider rule as ActualizaEstatus: "custom" for custom mode, otherwise the
                // tracking method text.
                shipment_provider = shipment.Mode == "custom" ? "custom" : shipment.TrackingMethod.ToString();
                // A cancelled order wins. Otherwise a shipment status longer than two characters
                // is kept, else the order status is used. There is no empty check, so Status must
                // not be null here.
                if (pedido.status == "cancelled")
                    shipping_status = "cancelled";
                else
                    shipping_status = (shipment.Status).Length <= 2 ? pedido.status : shipment.Status;

                // Same blank-tracking branch as ActualizaEstatus. The sale_order_type_id written
                // by both statements is 0.
                if (!(dr["tracking_number"].ToString().Length > 0))
                {
                    rows = objConexion.EjecutaConsulta("UPDATE sale_order_header SET shipment_provider = @shipment_provider, " +
                    "shipping_status=@shipping_status, tracking_number=@tracking_number, shipping_id_number=@shipping_id_number, shipping_substatus=@shipping_substatus," +
                     " sale_order_type_id=@sale_order_type_id WHERE reference_order_number=@reference_order_number",
                    new MySqlConnector.MySqlParameter[] {
                    new MySqlConnector.MySqlParameter("@shipment_provider", shipment_provider),
                    new MySqlConnector.MySqlParameter("@shipping_status", shipping_status),
                    new MySqlConnector.MySqlParameter("@tracking_number", shipment.TrackingNumber),
                    new MySqlConnector.MySqlParameter("@shipping_id_number", pedido.shipping.id),
                    new MySqlConnector.MySqlParameter("@shipping_substatus", shipment.Substatus), new MySqlConnector.MySqlParameter("@sale_order_type_id", sale_order_type),
                    new MySqlConnector.MySqlParameter("@reference_order_number", pedido.id) }, CommandType.Text);
                }
                else
                {
                    rows = objConexion.EjecutaConsulta("UPDATE sale_order_header SET shipping_status=@shipping_status, " +
                " shipping_id_number=@shipping_id_number, shipping_substatus=@shipping_substatus, sale_order_type_id=@sale_order_type_id WHERE reference_order_number=@reference_order_number",
                new MySqlConnector.MySqlParameter[] { new MySqlConnector.MySqlParameter("@shipping_status", shipping_status),
                   new MySqlConnector.MySqlParameter("@shipping_id_number", pedido.shipping.id),
                    new MySqlConnector.MySqlParameter("@shipping_substatus", shipment.Substatus), new MySqlConnector.MySqlParameter("@sale_order_type_id", sale_order_type),
                    new MySqlConnector.MySqlParameter("@reference_order_number", pedido.id) }, CommandType.Text);
                }
            }
            catch (Exception)
            {
            }
            return rows;
        }

        /// <summary>
        /// Reformats a label PDF to seven eighths of its first page's displayed size, turned to
        /// landscape. Each source page is imported as an image, rotated 90 degrees, scaled to 87
        /// percent (close to 7/8) and pinned at the lower-left corner. For a 400 x 600 pt first
        /// page the target is 350 x 525, which Rotate() turns into a 525 x 350 page. The output is
        /// written to the guias file and returned as Base64; any failure returns "0".
        /// </summary>
        public string ManipulatePdf(string origenBase64, string sale_order_id)
        {
            try
            {
                // Path under ExportRoot used by every label method. FileMode.Create below
                // overwrites any existing label for the same order, and the guias folder must
                // already exist.
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                // The reader works on the decoded bytes in memory, so overwriting the file at Path
                // does not disturb the source, even when the source bytes came from that same
                // file.
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                // The WithRotation variant honours the page's rotation entry, so width and height
                // are the displayed ones. Most other label methods use GetPageSize, which gives
                // the unrotated size.
                Rectangle sourceSize = sourceDocument.GetPageSizeWithRotation(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                // Float arithmetic keeps fractions, e.g. a 612 pt width gives 612 / 8 * 7 = 535.5
                // pt.
                Rectangle targetSize = new Rectangle(sourceSize.Width / 8 * 7, sourceSize.Height / 8 * 7);
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                // Zero margins let the absolute positions below be measured from the page edge.
                Document Doc = new Document(targetSize.Rotate(), 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                // StrictImageSequence makes iText place images in the order they are added,
                // instead of holding back an image that does not fit on the current page.
                writer.StrictImageSequence = true;

                // The document must be opened before NewPage or Add; the writer starts producing
                // pages from here.
                Doc.Open();
                // iTextSharp page numbers are 1-based, hence the range 1 to NumberOfPages
                // inclusive.
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    // GetImportedPage copies the source page as a form object owned by this
                    // writer. Wrapping it in an Image lets the code rotate, scale and position it
                    // like a picture.
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    // Rotation turns the page sideways to suit the landscape target; the
                    // percentage scale applies to the page's own dimensions.
                    instance.RotationDegrees = 90;
                    instance.ScalePercent(87f);
                    // Absolute positioning fixes the image's lower-left corner and bypasses the
                    // document's flow layout, so anything extending past the page edge is cut off.
                    instance.SetAbsolutePosition(0, 0);

                    Doc.Add(instance);
                }
                // Closing the document flushes the last page and writes the PDF trailer. The
                // stream must also be closed before the file is read back.
                Doc.Close();
                salida.Close();

                // Returns the finished file rather than an in-memory copy, so callers receive
                // exactly what was saved.
                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                // Any error, from invalid Base64 to an unwritable path, collapses to the sentinel
                // "0".
                return "0";
            }
        }

        /// <summary>
        /// Fits labels onto a 10 x 15 cm portrait page (about 283.5 x 425.2 pt). The layout is
        /// chosen once, from page 1's unrotated size. If both sides are under 300 pt, pages go in
        /// upright at 95 percent from (8, 150). Otherwise they are rotated 90 degrees, scaled to 95
        /// percent and placed at (80, -90), which pushes part of the image below the page edge.
        /// </summary>
        public string ManipulateCoordinadoraPdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                // CmAUnits converts centimetres to PDF points: 10 cm = 283.46 pt, 15 cm = 425.20
                // pt.
                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(15));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                writer.StrictImageSequence = true;

                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    // The threshold test uses page 1's size for every page, so a source with mixed
                    // page sizes is laid out according to its first page.
                    if (sourceSize.Height < 300 && sourceSize.Width < 300)
                    {
                        instance.ScalePercent(95f);
                        instance.SetAbsolutePosition(8f, 150f);
                    }
                    else
                    {
                        instance.RotationDegrees = 90;
                        instance.ScalePercent(95f);
                        // The negative y places the image's lower edge 90 pt below the page, so
                        // that strip of the placed image is not shown.
                        instance.SetAbsolutePosition(80f, -90f);
                    }
                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Uses the same 10 x 15 cm page and the same placement as the large-page case above,
        /// applied to every page with no size test: rotated 90 degrees, 95 percent, lower-left at
        /// (80, -90).
        /// </summary>
        public string ManipulateCoordinadoraV2Pdf(string origenBase64, string sale_order_id, int quantity)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(15));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;


                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.RotationDegrees = 90;
                    instance.ScalePercent(95f);
                    instance.SetAbsolutePosition(80f, -90f);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Same 10 x 15 cm page and 300 pt small-label test as the method above. Large labels are
        /// instead rotated and shrunk to 68 percent, with their corner at (50, 5).
        /// </summary>
        public string ManipulateEnviaPdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(15));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                writer.StrictImageSequence = true;

                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    if (sourceSize.Height < 300 && sourceSize.Width < 300)
                    {
                        instance.ScalePercent(95f);
                        instance.SetAbsolutePosition(8f, 150f);
                    }
                    else
                    {
                        instance.RotationDegrees = 90;
                        instance.ScalePercent(68f);
                        instance.SetAbsolutePosition(50f, 5f);
                    }
                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Same layout as the 10 x 15 cm methods above, except that large labels are rotated at 90
        /// percent and anchored at the page's lower-left corner (0, 0).
        /// </summary>
        public string ManipulateFalabellaPdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(15));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                writer.StrictImageSequence = true;

                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    if (sourceSize.Height < 300 && sourceSize.Width < 300)
                    {
                        instance.ScalePercent(95f);
                        instance.SetAbsolutePosition(8f, 150f);
                    }
                    else
                    {
                        instance.RotationDegrees = 90;
                        instance.ScalePercent(90f);
                        instance.SetAbsolutePosition(0, 0);
                    }

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Places every page except the last, unrotated at 94 percent and anchored at (0, 0), on a
        /// 10 x 20 cm page (about 283.5 x 566.9 pt). Because the loop stops at NumberOfPages - 1, a
        /// three-page source yields two label pages and a one-page source yields none.
        /// </summary>
        public string ManipulateMercadoEnviosPdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                // 20 cm converts to 566.93 pt, making this page twice as tall as it is wide.
                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                writer.StrictImageSequence = true;

                Doc.Open();
                // The upper bound leaves out the final source page.
                for (int p = 1; p <= (sourceDocument.NumberOfPages - 1); p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.ScalePercent(94f);
                    instance.SetAbsolutePosition(0, 0);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Same as the method above: every page but the last, at 94 percent, from the origin of a
        /// 10 x 20 cm page.
        /// </summary>
        public string ManipulateEnviaEstandarPdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                writer.StrictImageSequence = true;

                Doc.Open();
                for (int p = 1; p <= (sourceDocument.NumberOfPages - 1); p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.ScalePercent(94f);
                    instance.SetAbsolutePosition(0, 0);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// A third copy of the same 10 x 20 cm layout that drops the last page; a single-page
        /// source produces no label page.
        /// </summary>
        public string ManipulateMensajerosUrbanosPdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                writer.StrictImageSequence = true;

                Doc.Open();
                for (int p = 1; p <= (sourceDocument.NumberOfPages - 1); p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.ScalePercent(94f);
                    instance.SetAbsolutePosition(0, 0);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// 10 x 15 cm label with a 500 pt threshold on page 1. If both sides are under 500 pt,
        /// pages are set upright at 90 percent from (8, 100). Otherwise they go in at 95 percent
        /// from (0, -20), which trims the bottom 20 pt. Neither branch rotates.
        /// </summary>
        public string ManipulateDeprisaPdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(15));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                writer.StrictImageSequence = true;

                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    // A letter-size source (612 x 792 pt) fails this test and takes the 95 percent
                    // branch.
                    if (sourceSize.Height < 500 && sourceSize.Width < 500)
                    {
                        instance.ScalePercent(90f);
                        instance.SetAbsolutePosition(8f, 100f);
                    }
                    else
                    {
                        instance.ScalePercent(95f);
                        instance.SetAbsolutePosition(0f, -20f);
                    }
                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// 10 x 15 cm label where every page is rotated 90 degrees. If page 1 is under 500 pt on
        /// both sides, pages are scaled to 75 percent at (8, 100); larger pages are scaled to 70
        /// percent at the corner.
        /// </summary>
        public string ManipulateTCCPdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(15));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                writer.StrictImageSequence = true;

                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    // Rotation is set before the branch, so pages of both sizes are turned.
                    instance.RotationDegrees = 90;
                    if (sourceSize.Height < 500 && sourceSize.Width < 500)
                    {
                        instance.ScalePercent(75f);
                        instance.SetAbsolutePosition(8f, 100f);
                    }
                    else
                    {
                        instance.ScalePercent(70);
                        instance.SetAbsolutePosition(0, 0);
                    }
                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        //------------------ INICIO TCCPDF SPLIT ------------------
        public string ManipulateTCCPdfSplitLabels(string origenBase64, string sale_order_id, int labelsPerPage = 3, float marginPts = 5f, bool rotate90 = false)
        {
            // Filtros
            const int MIN_CHARS = 60;
            // A band is kept if its normalized text is at least MIN_CHARS (60) characters long or
            // contains any of these words, matched case-insensitively. Both spellings of POSICION
            // are listed because the accented and unaccented forms are different strings.
            var keywords = new[] { "REMESA", "UNIDAD", "DATOS ORIGEN", "DATOS DESTINO", "CEDI DEST", "RUTA", "POSICIÓN", "POSICION", "DESTINO" };

            // Cuts each source page into labelsPerPage equal horizontal bands, insets each band by
            // marginPts, and copies every band that holds label-like text onto its own output page
            // sized to the band. With rotate90 the page is treated as turned: working width and
            // height are swapped and each band is mapped back to drawn coordinates. The result is
            // saved to the guias file and returned as Base64; any exception gives "0".
            try
            {
                // --- IO
                var outPath = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                // Decoding happens inside the try, so malformed Base64 also ends in "0".
                var src = Convert.FromBase64String(origenBase64);

                // The reader and the output stream are both disposed on exit, including when an
                // exception escapes.
                using (var reader = new PdfReader(new MemoryStream(src)))
                using (var fs = new FileStream(outPath, FileMode.Create, FileAccess.Write))
                {
                    // Each emitted page gets its band's size through SetPageSize before NewPage,
                    // so the document's initial size does not decide the output size.
                    var doc = new Document();
                    var writer = PdfWriter.GetInstance(doc, fs);
                    doc.Open();

                    // Pages are handled independently. The output has between zero and pages ×
                    // labelsPerPage pages, depending on how many bands pass the filter.
                    int pages = reader.NumberOfPages;
                    for (int p = 1; p <= pages; p++)
                    {
                        // --- Tamaño y rotación de la página fuente
                        var srcRect = reader.GetPageSizeWithRotation(p);
                        float pageW = srcRect.Width;
                        float pageH = srcRect.Height;

                        // Si viene rotada a 90, intercambiamos el ancho/alto para trabajar cómodo
                        if (rotate90)
                        {
                            // Swaps so that the bands run across the turned view. srcRect keeps
                            // the unswapped dimensions, which the mapping below relies on.
                            float t = pageW; pageW = pageH; pageH = t;
                        }

                        // Band height in points. A 792 pt tall page with 3 labels per page gives
                        // 264 pt bands. A labelsPerPage of zero or less means the loop below never
                        // runs.
                        float h = pageH / labelsPerPage;

                        // i = 0 is the top band, because PDF y coordinates grow upward.
                        for (int i = 0; i < labelsPerPage; i++)
                        {
                            // Rect de la franja "lógica" en coordenadas del PDF original (sin transformaciones)
                            float top = pageH - (i * h);
                            // For the 792 / 3 example, band 0 spans y 528 to 792, band 1 spans 264
                            // to 528, and band 2 spans 0 to 264.
                            float bottom = pageH - ((i + 1) * h);

                            // The margin is removed from all four sides, so with the default 5 pt
                            // band 0 becomes (5, 533) to (pageW - 5, 787).
                            var bandBase = new iTextSharp.text.Rectangle(
                                0f + marginPts,
                                bottom + marginPts,
                                pageW - marginPts,
                                top - marginPts
                            );

                            // Skips bands that a large margin has reduced to nothing; e.g.
                            // marginPts 150 on a 264 pt band leaves -36 pt of height.
                            if (bandBase.Width <= 0 || bandBase.Height <= 0) continue;

                            // Convertimos a lo que está realmente dibujado en la página
                            iTextSharp.text.Rectangle band;
                            if (!rotate90)
                            {
                                band = bandBase;
                            }
                            else
                            {
                                // Inversa de nuestra rotación: x' = y, y' = W - x
                                float x1 = bandBase.Bottom;
                                // Maps the turned working frame back to the page's own
                                // coordinates: x comes from the band's y range, and y from its
                                // mirrored x range. For a 612 x 792 page, pageW 792 and pageH 612
                                // give h = 204. Band 0's base (5, 413, 787, 607) maps to x 413 to
                                // 607 and y 5 to 787.
                                float y1 = srcRect.Height - bandBase.Right;
                                float x2 = bandBase.Top;
                                float y2 = srcRect.Height - bandBase.Left;

                                // Min and Max order the corners, so the rectangle is valid
                                // whichever way the mapping produced them.
                                band = new iTextSharp.text.Rectangle(
                                    Math.Min(x1, x2),
                                    Math.Min(y1, y2),
                                    Math.Max(x1, x2),
                                    Math.Max(y1, y2)
                                );
                            }

                            // --- Extraer texto SOLO del área visible de la franja
                            var strat = new iTextSharp.text.pdf.parser.LocationTextExtractionStrategy();
                            // RegionTextRenderFilter passes only text chunks inside band, so text
                            // from neighbouring labels on the same page is not counted.
                            var filter = new iTextSharp.text.pdf.parser.RegionTextRenderFilter(band);
                            var listener = new iTextSharp.text.pdf.parser.FilteredTextRenderListener(strat, filter);

                            // Extraction reads the whole page through the filter. It runs once per
                            // band, so each page is parsed labelsPerPage times.
                            string raw = PdfTextExtractor.GetTextFromPage(reader, p, listener);
                            // Collapsing line breaks and repeated spaces makes the MIN_CHARS test
                            // count content rather than layout whitespace.
                            string norm = NormalizeWhitespace(raw);

                            // Filtros
                            bool enough = norm.Length >= MIN_CHARS;
                            bool hasKeywords = keywords.Any(k => norm.IndexOf(k, StringComparison.OrdinalIgnoreCase) >= 0);

                            // A band that is both short and free of keywords is treated as an
                            // empty slot and produces no page.
                            if (!(enough || hasKeywords)) continue; // se descarta

                            // --- Crear página nueva del tamaño de la franja (dimensiones "vistas")
                            var outSize = !rotate90
                                ? new iTextSharp.text.Rectangle(band.Width, band.Height)
                                : new iTextSharp.text.Rectangle(band.Height, band.Width);

                            // SetPageSize applies to the page started by the next NewPage, so it
                            // must come first. In the rotated example the 194 x 782 band gives a
                            // 782 x 194 output page.
                            doc.SetPageSize(outSize);
                            doc.NewPage();

                            // --- Importar página y recortar por franja
                            var imported = writer.GetImportedPage(reader, p);
                            // Direct content is drawn outside the document's flow and ignores
                            // margins, so the clip below is the only boundary.
                            var content = writer.DirectContent;

                            // Clip al tamaño visible de la nueva página
                            content.SaveState();
                            // Clips to the new page's size so that the rest of the imported page,
                            // which is drawn at full size, stays hidden.
                            content.Rectangle(0, 0, outSize.Width, outSize.Height);
                            content.Clip();
                            // NewPath ends the clipping path without stroking or filling it, so no
                            // border is drawn.
                            content.NewPath();

                            // Unrotated case: translating by the band's lower-left corner moves
                            // that corner to (0, 0); band (5, 533) is drawn with offset (-5,
                            // -533).
                            if (!rotate90)
                            {
                                // Simple: trasladar para que la banda quede en (0,0)
                                content.AddTemplate(imported, 1f, 0f, 0f, 1f, -band.Left, -band.Bottom);
                            }
                            else
                            {
                                // Rotates the coordinate system by 90 degrees and shifts it by
                                // band.Height, so a point (x, y) lands at (band.Height - y, x).
                                // With the template offset by (-413, -5), corner (413, 5) lands at
                                // (782, 0) and corner (607, 787) at (0, 194), which fills the 782
                                // x 194 page.
                                content.ConcatCtm(0f, 1f, -1f, 0f, band.Height, 0f);

                                // Ahora dibujamos alineando la banda en (0,0)
                                content.AddTemplate(imported, 1f, 0f, 0f, 1f, -band.Left, -band.Bottom);
                            }

                            // Restoring the state drops both the clip and the rotation, so the
                            // next band starts from a clean graphics state.
                            content.RestoreState();
                        }
                    }

                    // Closing inside the using block writes the complete PDF before the stream is
                    // disposed.
                    doc.Close();
                }

                // The file is read only after the using block has released its handle.
                return Convert.ToBase64String(File.ReadAllBytes(outPath));
            }
            catch
            {
                return "0";
            }
        }
        //------------------  FIN TCCPDF SPLIT  ------------------

        public string ManipulateServiEntregaPdf(string origenBase64, string sale_order_id)
        {
            // Produces a 10 x 15 cm label whose layout depends on how many pages the source has.
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(15));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                writer.StrictImageSequence = true;

                Doc.Open();
                // With more than one source page, only page 1 is used, rotated 90 degrees at 95
                // percent from (30, 0), and the remaining pages are dropped. A single page is
                // rotated as well: 80 percent from (10, 10) when both sides are under 200 pt,
                // otherwise 85 percent from the corner.
                int pag = sourceDocument.NumberOfPages;
                if (pag > 1)
                {
                    // This loop runs exactly once, for page 1.
                    for (int p = 1; p <= (1); p++)
                    {
                        Doc.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                        iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);
                        instance.RotationDegrees = 90;
                        instance.ScalePercent(95f);
                        instance.SetAbsolutePosition(30f, 0f);

                        Doc.Add(instance);
                    }
                }
                else
                {
                    for (int p = 1; p <= pag; p++)
                    {
                        Doc.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                        iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                        // The size test uses page 1, which in this branch is the only page.
                        if (sourceSize.Height < 200 && sourceSize.Width < 200)
                            {
                            instance.RotationDegrees = 90;
                            instance.ScalePercent(80f);
                            instance.SetAbsolutePosition(10, 10);
                            }
                            else
                            {
                                instance.RotationDegrees = 90;
                                instance.ScalePercent(85f);
                                instance.SetAbsolutePosition(0, 0);
                            }
                        Doc.Add(instance);
                    }
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Same logic as the method above: only the first page for multi-page sources, and a
        /// size-dependent scale for single pages.
        /// </summary>
        public string ManipulateServiEntregaV2Pdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                // 10 x 15 cm again, about 283.5 x 425.2 pt.
                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(15));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                writer.StrictImageSequence = true;

                Doc.Open();
                int pag = sourceDocument.NumberOfPages;
                if (pag > 1)
                {
                    for (int p = 1; p <= (1); p++)
                    {
                        Doc.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                        iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);
                        instance.RotationDegrees = 90;
                        instance.ScalePercent(95f);
                        instance.SetAbsolutePosition(30f, 0f);

                        Doc.Add(instance);
                    }
                }
                else
                {
                    for (int p = 1; p <= pag; p++)
                    {
                        Doc.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                        iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                        if (sourceSize.Height < 200 && sourceSize.Width < 200)
                            {
                            instance.RotationDegrees = 90;
                            instance.ScalePercent(80f);
                            instance.SetAbsolutePosition(10, 10);
                        }
                        else
                        {
                            instance.RotationDegrees = 90;
                            instance.ScalePercent(85f);
                            instance.SetAbsolutePosition(0, 0);
                        }
                        Doc.Add(instance);
                    }
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }
        /// <summary>
        /// Repeats source page 1 quantity times on 10 x 20 cm pages. Each copy is rotated,
        /// stretched to 120 percent wide and 150 percent tall, and shifted 280 pt further left than
        /// the one before, so successive pages show successive slices of the enlarged label. The
        /// two branches on page count run the same code. A quantity of zero or less emits no pages.
        /// </summary>
        public string ManipulateCoordinadoraExitoPdf(string origenBase64, string sale_order_id, int quantity)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;
                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;
                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);
                writer.StrictImageSequence = true;

                Doc.Open();
                int pag = sourceDocument.NumberOfPages;
                // count is shared across the outer page loop. Once page 1 has produced quantity
                // copies, later source pages add nothing.
                int count = 0;
                if (pag > 1)
                {
                    for (int p = 1; p <= pag; p++)
                    {
                        // The offset restarts at 0 for each source page, so it depends only on the
                        // copy's position within that page's run.
                        int cont2 = 0;
                        if (count < quantity)
                        {
                            // i starts at count, which is 0 on the first page, so this emits
                            // quantity - count pages.
                            for (int i = count; i < quantity; i++)
                            {
                                Doc.NewPage();
                                PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                                iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);
                                instance.RotationDegrees = 90;
                                // Unequal x and y percentages change the label's aspect ratio.
                                instance.ScalePercent(120f, 150f);
                                // For quantity 3 the copies sit at x = 0, -280 and -560, each 70
                                // pt below the bottom edge.
                                instance.SetAbsolutePosition(cont2, -70f);

                                Doc.Add(instance);

                                cont2 -= 280;
                                count++;
                            }
                        }
                    }
                }
                else
                {
                    for (int p = 1; p <= pag; p++)
                    {
                        int cont1 = 0;
                        if (count < quantity)
                        {
                            for (int i = count; i < quantity; i++)
                            {
                                Doc.NewPage();
                                PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                                iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);
                                instance.RotationDegrees = 90;
                                instance.ScalePercent(120f, 150f);
                                instance.SetAbsolutePosition(cont1, -70f);

                                Doc.Add(instance);

                                cont1 -= 280;
                                count++;
                            }
                        }
                    }
                }

                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// 10 x 20 cm page with every source page rotated 90 degrees at 90 percent, nudged 10 pt
        /// past the left edge.
        /// </summary>
        public string Manipulate_SamsPdf(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;


                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.RotationDegrees = 90;
                    instance.ScalePercent(90f);
                    instance.SetAbsolutePosition(-10f, 0f);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Chooses placement from page 1's width, and neither case rotates. A width over 11 cm
        /// (about 311.8 pt) counts as horizontal: a 612 pt wide sheet is drawn at 75 percent from
        /// (0, -100). A 288 pt wide label is drawn at 98 percent from (10, 100).
        /// </summary>
        public string ManipulatePdfRedPack(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                // CmAUnits(11) is 311.81 pt; the flag is computed once and applies to every page.
                bool isHorizontal = sourceWidth > CmAUnits(11);

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;

                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    if (isHorizontal)
                    {
                        instance.ScalePercent(75f);
                        instance.SetAbsolutePosition(0, -100);
                    }
                    else
                    {
                        instance.ScalePercent(98f);
                        instance.SetAbsolutePosition(10f, 100f);
                    }

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Works on rasters instead of PDF objects. Magick.NET renders every page at 300 DPI in
        /// monochrome, each page is cropped to letter width and a fixed height, and the set is
        /// written back as a multi-page PDF. The width is CmADPI(21.59) = 2550 px. The height is
        /// CmADPI(13.5) = 1594 px for every page but the last, and CmADPI(16) = 1889 px for the
        /// last. The output text becomes pixels, so it is no longer selectable.
        /// </summary>
        public string ManipulatePdfPaqueteExpress(string origenBase64, string sale_order_id)
        {
            try
            {
                // The collection holds one image per rendered page, in source order.
                var images = new MagickImageCollection();

                // Density must be set at read time because it decides the pixel size of the
                // rendered pages; the pixel crops below assume 300 DPI.
                images.Read(Convert.FromBase64String(origenBase64),
                    new MagickReadSettings()
                    {
                        Density = new Density(300, 300),
                        UseMonochrome = true,
                        Compression = CompressionMethod.NoCompression
                    }
                );
                for (int i = 0; i < images.Count; i++)
                {
                    // The last index gets the taller crop. With a single-page source that page is
                    // also the last, so it is cropped to 16 cm.
                    images[i].Crop((uint)CmADPI(21.59), (uint)((i < images.Count - 1) ? CmADPI(13.5) : CmADPI(16)));
                    // ResetPage clears the virtual canvas offset left by Crop, so the written page
                    // matches the cropped size.
                    images[i].ResetPage();
                }

                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                // The using block disposes the stream, so the file is complete before it is read
                // back.
                using (FileStream output = new FileStream(Path, FileMode.Create))
                {
                    // Every image in the collection becomes one page of a single PDF.
                    images.Write(output, MagickFormat.Pdf);
                }

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Converts centimetres to PDF points (72 per inch, 2.54 cm per inch): 10 cm gives 283.46
        /// pt and 20 cm gives 566.93 pt.
        /// </summary>
        private float CmAUnits(float cm)
        {
            return (cm / 2.54f) * 72f;
        }

        /// <summary>
        /// Downloads the platform's label for one shipment as a PDF, saves it in guias under the
        /// order's file name and returns its bytes as Base64. It is the only method that creates
        /// the guias folder, so it normally runs before the label methods, which overwrite the same
        /// file with a reformatted version. The response status is not inspected; the body is
        /// stored and encoded as received. Exceptions return "0".
        /// </summary>
        public string GetLabelPDF(long shipmentId, string sale_order_id)
        {
            try
            {
                string folderPath = Properties.Settings.Default.ExportRoot + @"\guias";
                string fileName = sale_order_id + ".pdf";

                // Creates the folder before the first save; the reformatting methods open their
                // output file without creating it.
                if (!Directory.Exists(folderPath))
                    Directory.CreateDirectory(folderPath);
                var client = new RestClient(Properties.Settings.Default.MercadoLibreApiUrl + "/shipment_labels?shipment_ids=" + shipmentId + "&response_type=pdf&access_token=" + Token);
                var request = new RestRequest(Method.GET);
                request.AddHeader("Authorization", $"Bearer {Token}");
                IRestResponse response = client.Execute(request);

                // Path.Combine is fully qualified because Path is also used as a local variable
                // name in the other methods.
                File.WriteAllBytes(System.IO.Path.Combine(folderPath, fileName), response.RawBytes);

                // The same raw bytes are saved and returned, so the Base64 can be passed straight
                // into a label-reformatting method.
                return Convert.ToBase64String(response.RawBytes);
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Places every page but the last at 90 percent on a 10 x 20 cm page, shifted 15 pt left
        /// and 200 pt down, so the bottom 200 pt of the scaled page fall outside it.
        /// </summary>
        public string ManipulatePdfDHL(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;


                Doc.Open();
                // Like the other last-page-dropping methods, a one-page source yields no label
                // page.
                for (int p = 1; p <= sourceDocument.NumberOfPages - 1; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.ScalePercent(90f);
                    instance.SetAbsolutePosition(-15f, -200f);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Places every page but the last at 98 percent on a 10 x 15 cm page, offset to (-20,
        /// -140), which trims the left and bottom edges.
        /// </summary>
        public string ManipulatePdfMEL(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(15));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;


                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages - 1; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.ScalePercent(98f);
                    instance.SetAbsolutePosition(-20f, -140f);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Places every page at 85 percent on a 10 x 20 cm page, offset to (-30, -200), which hides
        /// the lowest 200 pt.
        /// </summary>
        public string ManipulatePdfEstafeta(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;


                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.ScalePercent(85f);
                    instance.SetAbsolutePosition(-30f, -200f);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Posts a fixed buyer message through the action-guide endpoint for the given pack, with
        /// option OTHER. It then logs request and response in pcg_request with source "Mensaje ML"
        /// and returns the parsed reply. Only the bearer header authenticates this call. Any
        /// exception, including a failed log insert, returns null.
        /// </summary>
        public clsRespuestaMensajeMercadoLibre EnviaMensaje(string pedido, string sale_order_id)
        {
            try
            {
                var client = new RestClient(Properties.Settings.Default.MercadoLibreApiUrl + "/messages/action_guide/packs/" + pedido + "/option");
                var request = new RestRequest(Method.POST);
                request.AddHeader("Authorization", $"Bearer {Token}");
                string linkLormelix = "https://store.example/content/9-problemas-con-tu-compra";
                // The pack id is appended to this link unescaped, so it must be the bare id.
                string linkMiFactura = "https://quieromifactura.mx/PROD/pages/?WEBID1=TME1_" + pedido;
                // The message is HTML: two links, each shown with its own URL as the link text,
                // separated by line breaks.
                string mensaje = "Si tienes problemas o dudas con tu compra, ingresa:<br/><a href=\"" + linkLormelix + "\">" + linkLormelix + "</a><br/>Para facturar haz click en la siguiente liga:<br/><a href=\"" + linkMiFactura + "\">" + linkMiFactura + "</a>";
                // The anonymous object is sent as the JSON body and serialized again with Json.NET
                // for the log entry.
                var requestObj = new { option_id = "OTHER", text = mensaje };
                request.AddJsonBody(requestObj);
                IRestResponse response = client.Execute(request);

                clsConexion objConexion = new clsConexion();
                // Logging happens before deserialization, so the reply is stored even when it
                // cannot be parsed.
                objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
               "(@request_str, @response_str, @purchase_order_id, @sale_order_id, NOW(), @source)", new MySqlConnector.MySqlParameter[] {
                    new MySqlConnector.MySqlParameter("@request_str", JsonConvert.SerializeObject(requestObj)),
                    new MySqlConnector.MySqlParameter("@response_str", response.Content),
                    new MySqlConnector.MySqlParameter("@purchase_order_id", pedido),
                    new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                    new MySqlConnector.MySqlParameter("@source", "Mensaje ML")
               }, CommandType.Text);

                clsRespuestaMensajeMercadoLibre respuesta = JsonConvert.DeserializeObject<clsRespuestaMensajeMercadoLibre>(response.Content);
                return respuesta;
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Marks a shipment as shipped with a PUT to its shipment id. The body carries the carrier
        /// prefix joined to the tracking number, and the buyer looked up in m_meliorder. Every
        /// outcome, success or exception, is written to pcg_request with source "ML". The method
        /// returns the response body or the exception message. An order id missing from m_meliorder
        /// throws on Rows[0] and is logged with an empty request body.
        /// </summary>
        public string MeliUpdOrderTracking(int sale_order_id, string reference_order_number, string shipping_id_number, string tracking_number, string carrier)
        {
            string result;
            string sBody = string.Empty;
            clsConexion objConexion = new clsConexion();
            try
            {
                DataTable dtData = objConexion.TraeDataTable(@"SELECT buyer_id FROM m_meliorder WHERE meli_oid = @meli_oid", new MySqlConnector.MySqlParameter[] { new MySqlConnector.MySqlParameter("@meli_oid", reference_order_number) }, CommandType.Text);
                // Only the first matching buyer row is used.
                string buyer_id = dtData.Rows[0]["buyer_id"].ToString();

                using (var httpClient = new HttpClient())
                {
                    using (var request = new HttpRequestMessage(new HttpMethod("PUT"), Properties.Settings.Default.MercadoLibreApiUrl + "/shipments/" + shipping_id_number))
                    {
                        request.Headers.TryAddWithoutValidation("Authorization", "Bearer " + Token);
                        request.Headers.TryAddWithoutValidation("Accept", "application/json");

                        // carrier and tracking_number are joined with nothing between them, so
                        // carrier "ABC" and tracking "123" give "ABC123". buyer_id is written
                        // unquoted, so it must be numeric text.
                        sBody = "{\"speed\": 240,\"status\":\"shipped\",\"tracking_number\": \"" + carrier + tracking_number + "\",\"receiver_id\": " + buyer_id + "}";

                        request.Content = new StringContent(sBody);
                        request.Content.Headers.ContentType = MediaTypeHeaderValue.Parse("application/json");

                        // Blocking on Result keeps the method synchronous. An HTTP error status
                        // does not throw, so its body is returned and logged like a success.
                        var response = httpClient.SendAsync(request).Result;

                        result = response.Content.ReadAsStringAsync().Result;

                        objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                        "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                             new MySqlConnector.MySqlParameter("@request_str", sBody),
                             new MySqlConnector.MySqlParameter("@response_str", result),
                             new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                             new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                             new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                             new MySqlConnector.MySqlParameter("@source", "ML")

                        }, CommandType.Text);
                    }
                }
            }
            catch (WebException ex)
            {
                // Both handlers log the same fields. sBody is empty when the failure came before
                // the body was built.
                result = ex.Message;

                objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                    new MySqlConnector.MySqlParameter("@request_str", sBody),
                    new MySqlConnector.MySqlParameter("@response_str", ex.Message),
                    new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                    new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                    new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                    new MySqlConnector.MySqlParameter("@source", "ML")

                }, CommandType.Text);
            }
            catch (Exception ex)
            {
                result = ex.Message;

                objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                     new MySqlConnector.MySqlParameter("@request_str", sBody),
                     new MySqlConnector.MySqlParameter("@response_str", ex.Message),
                     new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                     new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                     new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                     new MySqlConnector.MySqlParameter("@source", "ML")

                }, CommandType.Text);
            }
            return result;
        }

        /// <summary>
        /// Sends two PUTs to the same shipment, with the token in the query string. The first
        /// carries the tracking number and buyer id; the second adds a fixed speed and the status
        /// shipped. Each response is logged, and the method returns the second body. If the first
        /// request throws, the second is never sent. Unlike the method above, buyer_id is sent as a
        /// JSON string and no carrier prefix is added.
        /// </summary>
        public string MeliUpdOrderTrackingNew(int sale_order_id, string reference_order_number, string shipping_id_number, string tracking_number, string carrier)
        {
            string result;
            string sBody = string.Empty;
            clsConexion objConexion = new clsConexion();
            try
            {
                DataTable dtData = objConexion.TraeDataTable(@"SELECT buyer_id FROM m_meliorder WHERE meli_oid = @meli_oid", new MySqlConnector.MySqlParameter[] { new MySqlConnector.MySqlParameter("@meli_oid", reference_order_number) }, CommandType.Text);
                string buyer_id = dtData.Rows[0]["buyer_id"].ToString();

                using (var httpClient = new HttpClient())
                {
                    using (var request = new HttpRequestMessage(new HttpMethod("PUT"), Properties.Settings.Default.MercadoLibreApiUrl + "/shipments/" + shipping_id_number + "?access_token=" + Token))
                    {
                        // Content-Type is a content header; the value the server receives is the
                        // one set on request.Content below.
                        request.Headers.TryAddWithoutValidation("Content-Type", "application/json");
                        request.Headers.TryAddWithoutValidation("Accept", "application/json");

                        sBody = "{\"tracking_number\":\"" + tracking_number + "\",\"receiver_id\":\"" + buyer_id + "\"}";

                        request.Content = new StringContent(sBody);
                        request.Content.Headers.ContentType = MediaTypeHeaderValue.Parse("application/json");

                        var response = httpClient.SendAsync(request).Result;

                        result = response.Content.ReadAsStringAsync().Result;

                        objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                        "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                             new MySqlConnector.MySqlParameter("@request_str", sBody),
                             new MySqlConnector.MySqlParameter("@response_str", result),
                             new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                             new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                             new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                             new MySqlConnector.MySqlParameter("@source", "ML")

                        }, CommandType.Text);
                    }
                }

                // A new request object is built because an HttpRequestMessage can be sent only
                // once.
                using (var httpClient = new HttpClient())
                {
                    using (var request = new HttpRequestMessage(new HttpMethod("PUT"), Properties.Settings.Default.MercadoLibreApiUrl + "/shipments/" + shipping_id_number+ "?access_token=" + Token))
                    {
                        request.Headers.TryAddWithoutValidation("Content-Type", "application/json");
                        request.Headers.TryAddWithoutValidation("Accept", "application/json");
                        // Fixed values sent as given. result is overwritten here, so only this
                        // second reply reaches the caller.
                        int speed = 240;
                        string status = "shipped";
                        sBody = "{\"speed\":" + speed.ToString() + ",\"status\":\"" + status + "\",\"tracking_number\":\"" + tracking_number + "\",\"receiver_id\":\"" + buyer_id + "\"}";

                        request.Content = new StringContent(sBody);
                        request.Content.Headers.ContentType = MediaTypeHeaderValue.Parse("application/json");

                        var response = httpClient.SendAsync(request).Result;

                        result = response.Content.ReadAsStringAsync().Result;

                        objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                        "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                             new MySqlConnector.MySqlParameter("@request_str", sBody),
                             new MySqlConnector.MySqlParameter("@response_str", result),
                             new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                             new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                             new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                             new MySqlConnector.MySqlParameter("@source", "ML")

                        }, CommandType.Text);
                    }
                }
            }
            catch (WebException ex)
            {
                result = ex.Message;

                objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                    new MySqlConnector.MySqlParameter("@request_str", sBody),
                    new MySqlConnector.MySqlParameter("@response_str", ex.Message),
                    new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                    new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                    new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                    new MySqlConnector.MySqlParameter("@source", "ML")

                }, CommandType.Text);
            }
            catch (Exception ex)
            {
                result = ex.Message;

                objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                     new MySqlConnector.MySqlParameter("@request_str", sBody),
                     new MySqlConnector.MySqlParameter("@response_str", ex.Message),
                     new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                     new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                     new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                     new MySqlConnector.MySqlParameter("@source", "ML")

                }, CommandType.Text);
            }
            return result;
        }

        /// <summary>
        /// Sends a PUT to the shipment with a fixed service_id and the tracking number, logged with
        /// source "ML_1_5" on every path, and returns the body or the exception message. The buyer
        /// lookup runs first, so an order missing from m_meliorder ends in the catch before any
        /// request is sent.
        /// </summary>
        public string MeliUpdOrderTracking_1_5(int sale_order_id, string reference_order_number, string shipping_id_number, string tracking_number, string carrier)
        {
            string result;
            string sBody = string.Empty;
            clsConexion objConexion = new clsConexion();
            try
            {
                DataTable dtData = objConexion.TraeDataTable(@"SELECT buyer_id FROM m_meliorder WHERE meli_oid = @meli_oid", new MySqlConnector.MySqlParameter[] { new MySqlConnector.MySqlParameter("@meli_oid", reference_order_number) }, CommandType.Text);
                string buyer_id = dtData.Rows[0]["buyer_id"].ToString();

                using (var httpClient = new HttpClient())
                {
                    using (var request = new HttpRequestMessage(new HttpMethod("PUT"), Properties.Settings.Default.MercadoLibreApiUrl + "/shipments/" + shipping_id_number))
                    {
                        request.Headers.TryAddWithoutValidation("Authorization", "Bearer " + Token);
                        request.Headers.TryAddWithoutValidation("Accept", "application/json");
                        // tracking_number is written as a bare JSON number, so it must be plain
                        // numeric text.
                        sBody = "{\"service_id\": 231876,\"tracking_number\":" + tracking_number + "}";

                        request.Content = new StringContent(sBody);
                        request.Content.Headers.ContentType = MediaTypeHeaderValue.Parse("application/json");

                        var response = httpClient.SendAsync(request).Result;

                        result = response.Content.ReadAsStringAsync().Result;

                        objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                        "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                             new MySqlConnector.MySqlParameter("@request_str", sBody),
                             new MySqlConnector.MySqlParameter("@response_str", result),
                             new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                             new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                             new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                             new MySqlConnector.MySqlParameter("@source", "ML_1_5")

                        }, CommandType.Text);
                    }
                }
            }
            catch (WebException ex)
            {
                result = ex.Message;

                objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                    new MySqlConnector.MySqlParameter("@request_str", sBody),
                    new MySqlConnector.MySqlParameter("@response_str", ex.Message),
                    new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                    new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                    new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                    new MySqlConnector.MySqlParameter("@source", "ML_1_5")

                }, CommandType.Text);
            }
            catch (Exception ex)
            {
                result = ex.Message;

                objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                     new MySqlConnector.MySqlParameter("@request_str", sBody),
                     new MySqlConnector.MySqlParameter("@response_str", ex.Message),
                     new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                     new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                     new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                     new MySqlConnector.MySqlParameter("@source", "ML_1_5")

                }, CommandType.Text);
            }
            return result;
        }

        /// <summary>
        /// Posts a seller notification that the shipment was dispatched. It sends a tracking URL
        /// chosen from the carrier name, the current local time and the status shipped. Success is
        /// logged with source "ML_1_5", failures with "ML". The buyer lookup must find a row, or
        /// the method ends in the catch before any request is sent.
        /// </summary>
        public string MeliUpdOrderTracking_1_5_New(int sale_order_id, string reference_order_number, string shipping_id_number, string tracking_number, string carrier)
        {
            string result;
            string sBody = string.Empty;


            clsConexion objConexion = new clsConexion();
            try
            {
                DataTable dtData = objConexion.TraeDataTable(@"SELECT buyer_id FROM m_meliorder WHERE meli_oid = @meli_oid", new MySqlConnector.MySqlParameter[] { new MySqlConnector.MySqlParameter("@meli_oid", reference_order_number) }, CommandType.Text);
                string buyer_id = dtData.Rows[0]["buyer_id"].ToString();

                using (var httpClient = new HttpClient())
                {
                    string url = "";

                    // Tests run in order on the upper-cased name, and the first match wins. The
                    // first test is an exact comparison and the rest are substring checks, so a
                    // name containing two tested words gets the earlier one's URL. Unknown names
                    // fall through to the default at the end. Some URLs append the tracking
                    // number; others point to a fixed page. A null carrier throws and is logged as
                    // a failure.
                    if (carrier.ToString().ToUpper() == "99MIN" || carrier.ToString().ToUpper() == "99MINUTOS" || carrier.ToString().ToUpper() == "99MINUTOS")
                    {
                        url = "https://tracking.99minutos.com/search/" + tracking_number;
                    }
                    else if (carrier.ToString().ToUpper().Contains("FEDEX"))
                    {
                        url = "https://www.fedex.com/fedextrack/?trknbr=" + tracking_number;
                    }
                    else if (carrier.ToString().ToUpper().Contains("BIGTICKET"))
                    {
                        url = "https://radar.example/dashboard/go/radar.php";
                    }
                    else if (carrier.ToString().ToUpper().Contains("DHL"))
                    {
                        url = "https://www.dhl.com/mx-es/home/rastreo.html";
                    }
                    else if (carrier.ToString().ToUpper().Contains("ESTAFETA"))
                    {
                        url = "https://www.estafeta.com/Herramientas/Rastreo";
                    }
                    else if (carrier.ToString().ToUpper().Contains("FLECHA AMARILLA"))
                    {
                        url = "https://www.paqueteria-flechaamarilla.com.mx/";
                    }
                    else if (carrier.ToString().ToUpper().Contains("IENVIOS"))
                    {
                        url = "https://ienvios.mx/rastrea.html";
                    }
                    else if (carrier.ToString().ToUpper().Contains("LINIO"))
                    {
                        url = "https://www.linio.com.mx";
                    }
                    else if (carrier.ToString().ToUpper().Contains("MELI"))
                    {
                        url = "https://www.mercadolibre.com.mx/";
                    }
                    else if (carrier.ToString().ToUpper().Contains("PAQUETEXPRESS"))
                    {
                        url = "https://www.paquetexpress.com.mx/rastreo/" + tracking_number;
                    }
                    else if (carrier.ToString().ToUpper().Contains("PICKIT"))
                    {
                        url = "https://tracking.pickit.net";
                    }
                    else if (carrier.ToString().ToUpper().Contains("RAPPI"))
                    {
                        url = "https://www.rappi.com.mx";
                    }
                    else if (carrier.ToString().ToUpper().Contains("REDPACK"))
                    {
                        url = "https://www.redpack.com.mx/es/rastreo/?guias=" + tracking_number;
                    }
                    else if (carrier.ToString().ToUpper().Contains("COORDINADORA"))
                    {
                        url = "https://www.coordinadora.com/portafolio-de-servicios/servicios-en-linea/rastrear-guias/";
                    }
                    else
                    {
                        url = "https://radar.example/dashboard/go/radar.php";
                    }


                    // The notification goes to the seller_notifications sub-resource with POST,
                    // unlike the PUT calls above.
                    using (var request = new HttpRequestMessage(new HttpMethod("POST"), Properties.Settings.Default.MercadoLibreApiUrl + "/shipments/" + shipping_id_number + "/seller_notifications"))
                    {
                        request.Headers.TryAddWithoutValidation("Authorization", "Bearer " + Token);
                        request.Headers.TryAddWithoutValidation("Content-Type", "application/json");
                        request.Headers.TryAddWithoutValidation("Accept", "application/json");
                        // The date is local time with milliseconds and K, which appends the local
                        // UTC offset (e.g. a value ending in .123-06:00). substatus is sent as the
                        // text "null", not as JSON null.
                        sBody = "{\"payload\":{\"comment\":\"despachado\",\"date\":\"" + DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss.fffK") + "\"},\"tracking_url\":\"" + url + "\",\"status\":\"shipped\",\"substatus\":\"null\"}";

                        request.Content = new StringContent(sBody);
                        request.Content.Headers.ContentType = MediaTypeHeaderValue.Parse("application/json");

                        var response = httpClient.SendAsync(request).Result;

                        result = response.Content.ReadAsStringAsync().Result;

                        objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                        "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                             new MySqlConnector.MySqlParameter("@request_str", sBody),
                             new MySqlConnector.MySqlParameter("@response_str", result),
                             new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                             new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                             new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                             new MySqlConnector.MySqlParameter("@source", "ML_1_5")

                        }, CommandType.Text);
                    }
                }
            }
            catch (WebException ex)
            {
                result = ex.Message;

                objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                    new MySqlConnector.MySqlParameter("@request_str", sBody),
                    new MySqlConnector.MySqlParameter("@response_str", ex.Message),
                    new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                    new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                    new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                    new MySqlConnector.MySqlParameter("@source", "ML")

                }, CommandType.Text);
            }
            catch (Exception ex)
            {
                result = ex.Message;

                objConexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES " +
                "(@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)", new MySqlConnector.MySqlParameter[] {
                     new MySqlConnector.MySqlParameter("@request_str", sBody),
                     new MySqlConnector.MySqlParameter("@response_str", ex.Message),
                     new MySqlConnector.MySqlParameter("@purchase_order_id", reference_order_number),
                     new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id),
                     new MySqlConnector.MySqlParameter("@date_created", DateTime.Now),
                     new MySqlConnector.MySqlParameter("@source", "ML")

                }, CommandType.Text);
            }
            return result;
        }

        /// <summary>
        /// Asks the platform to split a shipment, naming one order and using reason as both reason
        /// and description. The raw response body is returned whatever its status, and exceptions
        /// return their message. Callers receive text either way and must inspect it to tell
        /// success from failure.
        /// </summary>
        public string MeliSplitOrder(int sale_order_id, string reference_order_number, string shipping_id_number, string reason)
        {
            string result;
            try
            {
                var client = new RestClient(Properties.Settings.Default.MercadoLibreApiUrl + "/shipments/" + shipping_id_number + "/split");
                var request = new RestRequest(Method.POST);
                request.AddHeader("Authorization", $"Bearer {Token}");
                
                // One shipment entry holding one order, with the order id sent as the given
                // string.
                clsEnvioSplitMercadoLibre main = new clsEnvioSplitMercadoLibre()
                {
                    shipments = new System.Collections.Generic.List<ShipmentSPlitMercadoLibre>()
                    {
                        new ShipmentSPlitMercadoLibre()
                        {
                            reason = reason,
                            description = reason,
                            orders = new System.Collections.Generic.List<OrderSplitMercadoLibre>() { new OrderSplitMercadoLibre()
                            {
                                id = reference_order_number
                            }}
                        }
                    }
                };
                request.AddJsonBody(main);
                IRestResponse response = client.Execute(request);
                result = response.Content;
            }
            catch (WebException ex)
            {
                result = ex.Message;
            }
            catch (Exception ex)
            {
                result = ex.Message;

            }

            return result;
        }

        /// <summary>
        /// Splits a shipment into two packages for the same order and divides the quantity between
        /// them: package 1 gets floor(quantity / 2), package 2 gets the rest. Returns true only
        /// when the response status is 200 OK; any exception inside the try returns false.
        /// </summary>
        public bool MeliSplitOrderNew(int sale_order_id, string reference_order_number, string shipping_id_number, string reason, string quantity)
        {

            //Revision de cuantos productos vienen en la orden
            double piezasTotales = double.Parse(quantity.ToString());
            // quantity is parsed above the try, so null or non-numeric text throws to the caller
            // instead of returning false.
            double piezasOrdenObligatorias = (piezasTotales / 2);
            piezasOrdenObligatorias = Math.Floor(piezasOrdenObligatorias);
            // quantity 5 gives 2 and 3, 4 gives 2 and 2, and 1 gives 0 and 1, so package 1 can be
            // empty.
            double piezasOrdenOpcionales = (piezasTotales - Math.Floor((piezasTotales / 2)));

            //cuando no son pares reparto la mitad obligatoria y el resto a la orden opcional
            try
            {
                string result;
                var client = new RestClient(Properties.Settings.Default.MercadoLibreApiUrl + "/shipments/" + shipping_id_number + "/split");
                var request = new RestRequest(Method.POST);
                request.AddHeader("Authorization", $"Bearer {Token}");
                // An extra header sent only with this split call, not with MeliSplitOrder.
                request.AddHeader("x-split-order" , "true");
                ShipmentSPlitMercadoLibreNew main = new ShipmentSPlitMercadoLibreNew()
                {
                    
                    reason = reason,
                    packs = new System.Collections.Generic.List<Pack>()
                   {
                      new Pack
                      {
                          package_id = 1,
                          orders = new System.Collections.Generic.List<Order_1>(){ new Order_1()
                          {
                            // long.Parse throws on a non-numeric order id; that lands in the catch
                            // and returns false.
                            id = long.Parse(reference_order_number),
                            quantity = piezasOrdenObligatorias
                          }}
                      },
                           new Pack
                      {
                          package_id = 2,
                          orders = new System.Collections.Generic.List<Order_1>(){ new Order_1()
                          {
                            id = long.Parse(reference_order_number),
                            quantity = piezasOrdenOpcionales
                          }}
                      }
                  }
                };
                request.AddJsonBody(main);
                IRestResponse response = client.Execute(request);
                // The status is compared by enum name, so any status other than OK, including
                // other 2xx codes, counts as failure.
                if(response.StatusCode.ToString() != "OK")
                {
                    return false;
                }
                result = response.Content;
            }
            catch (WebException)
            {
                return false;
            }
            catch (Exception)
            {
                return false;

            }

            return true;
        }
        /// <summary>
        /// Places every page at 85 percent on a 10 x 20 cm page, raised to (30, 100) rather than
        /// pushed below the edge.
        /// </summary>
        public string ManipulatePdfEstafeta2(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;


                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.ScalePercent(85f);
                    instance.SetAbsolutePosition(30f, 100f);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Converts centimetres to pixels at 300 DPI, taking 21.59 cm as 2550 px. Fractions are
        /// truncated: 13.5 cm gives 1594.49, which becomes 1594.
        /// </summary>
        private int CmADPI(double cm)
        {
            return (int)(cm / 21.59 * 2550);
        }

        /// <summary>
        /// Full-size pages on a 10 x 20 cm sheet, dropped 300 pt so that only the upper part of
        /// each page shows.
        /// </summary>
        public string ManipulatePdfIENVIOS(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;


                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.ScalePercent(100f);
                    instance.SetAbsolutePosition(0, -300f);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Pages at 95 percent with no absolute position, so the document flow places each image
        /// from the top of the page within zero margins.
        /// </summary>
        public string ManipulatePdf99MinShopee(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;


                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.ScalePercent(95f);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }
        /// <summary>
        /// Pages rotated 90 degrees at their natural size, lifted 50 pt from the bottom edge.
        /// </summary>
        public string ManipulatePdf99Min(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;


                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.RotationDegrees = 90;
                    instance.SetAbsolutePosition(0f, 50);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Keeps only source page 3, turned 180 degrees at 68 percent, on a landscape page. A
        /// source with fewer than three pages adds no page.
        /// </summary>
        public string ManipulatePdfPaqueteExpress2(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                // Rotate() swaps the sides of the 10 x 20 cm rectangle, giving about 566.9 x 283.5
                // pt.
                Document Doc = new Document(targetSize.Rotate(), 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;


                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    // Other page numbers are skipped entirely, without a NewPage call.
                    if (p == 3)
                    {
                        Doc.NewPage();
                        PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                        iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                        // 180 degrees turns the page upside down relative to the source.
                        instance.RotationDegrees = 180;
                        instance.ScalePercent(68f);
                        instance.SetAbsolutePosition(60, -28);

                        Doc.Add(instance);
                    }
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Places every page at 60 percent on a 10 x 20 cm page, shifted 50 pt left and 100 pt up.
        /// </summary>
        public string ManipulatePdfEstafeta3Renvilor(string origenBase64, string sale_order_id)
        {
            try
            {
                string Path = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                PdfReader sourceDocument = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));

                Rectangle sourceSize = sourceDocument.GetPageSize(1);
                float sourceHeight = sourceSize.Height;
                float sourceWidth = sourceSize.Width;

                Rectangle targetSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float targetHeight = targetSize.Height;
                float targetWidth = targetSize.Width;

                float scaleY = targetHeight / sourceHeight;
                float scaleX = targetWidth / sourceWidth;

                Document Doc = new Document(targetSize, 0, 0, 0, 0);
                FileStream salida = new FileStream(Path, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(Doc, salida);

                writer.StrictImageSequence = true;


                Doc.Open();
                for (int p = 1; p <= sourceDocument.NumberOfPages; p++)
                {
                    Doc.NewPage();
                    PdfImportedPage page = writer.GetImportedPage(sourceDocument, p);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(page);

                    instance.ScalePercent(60f);
                    instance.SetAbsolutePosition(-50f, 100f);

                    Doc.Add(instance);
                }
                Doc.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(Path));
            }
            catch (Exception)
            {
                return "0";
            }
        }

        /// <summary>
        /// Turns CR and LF into spaces, trims, and collapses runs of spaces to a single space; null
        /// or empty input gives "". Tabs are left unchanged. "A\r\n\nB" becomes "A   B", then "A
        /// B", then "A B".
        /// </summary>
        private static string NormalizeWhitespace(string s)
        {
            if (string.IsNullOrEmpty(s))
                return string.Empty;

            s = s.Replace("\r", " ").Replace("\n", " ").Trim();
            // The loop is needed because one Replace pass works on non-overlapping pairs: it
            // shortens runs of three or more spaces but does not reduce them to one.
            while (s.Contains("  "))
                s = s.Replace("  ", " ");
            return s;
        }

    }
}
