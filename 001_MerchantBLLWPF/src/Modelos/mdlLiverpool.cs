using iTextSharp.text;
using iTextSharp.text.pdf;
using MerchantBLLWPF.Properties;
using MySqlConnector;
using Newtonsoft.Json;
using RestSharp;
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing.Imaging;
using System.IO;
using System.IO.Compression;

namespace MerchantBLLWPF.Modelos
{
    /// <summary>
    /// Has no fields; each call builds its own REST client, database connection, streams and PDF
    /// objects as it needs them, so instances carry nothing from one call to the next.
    /// </summary>
    public class mdlLiverpool
    {
        /// <summary>
        /// Sends one order's tracking number with a PUT to orders/{reference}/tracking under
        /// LiverpoolApiUrl and returns whether the reply had a success status. The carrier block
        /// depends on carrier_name: "BigTicket" gets three constant carrier fields, and any other
        /// name is echoed into carrier and carrier_name. Both the normal path and the exception
        /// path insert a pcg_request row tagged "LiverPool", so every attempt that reaches the
        /// database leaves a trace.
        /// </summary>
        public bool ConfirmShippingGuiasPropias(string reference_order_number, DataTable dtalmacen, string tracking_number, string carrier_name, string sale_order_id)
        {
            // Created before the branches so that both the try path and the catch path of either
            // branch can log through the same connection object.
            var conexion = new clsConexion();

            // Exact, case-sensitive comparison: "bigticket" or "BIGTICKET" fall to the else branch
            // and get the carrier name echoed instead of the constant block.
            if (carrier_name == "BigTicket")
            {
                // Built outside the try, so the catch block can still serialize it into
                // request_str when anything inside the try throws.
                var request = new
                {
                    carrier = "Liver",
                    carrier_name = "Liverpool",
                    carrier_url = "https://api.ixvario.com/dashboard/go/radar.php",
                    tracking_number = tracking_number
                };
                try
                {

                    // A reference of exactly 14 characters loses its last two, so "12345678901234"
                    // becomes "123456789012"; any other length is used unchanged. A null reference
                    // throws here, inside the try, and ends in the catch path with false.
                    if (reference_order_number.Length == 14)
                        reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                    // The trimmed reference becomes a path segment, so the URL shape is
                    // LiverpoolApiUrl + /api/orders/{reference}/tracking; a new client is created
                    // on every call.
                    var client = new RestClient(Properties.Settings.Default.LiverpoolApiUrl + "/api/orders/" + reference_order_number + "/tracking");

                    var requ = new RestRequest(Method.PUT);
                    requ.AddHeader("Authorization", "<LIVERPOOL_API_KEY>");
                    // AddJsonBody serializes the anonymous object, so its property names become
                    // the JSON field names the API receives: carrier, carrier_name, carrier_url
                    // and tracking_number.
                    requ.AddJsonBody(request);
                    // A rejected request still reaches the success log, with the rejection text
                    // stored in response_str, and returns false.
                    IRestResponse response = client.Execute(requ);
                    // Stores the JSON sent, the response body, the trimmed reference and the sale
                    // order with local time. The HTTP status is not stored, so a log row alone
                    // doesn't show whether the call was accepted. Because the insert runs inside
                    // the try, a failing insert also lands in the catch below.
                    conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                            new MySqlParameter[] {
                            new MySqlParameter("@request_str", JsonConvert.SerializeObject(request)),
                            new MySqlParameter("@response_str", response.Content),
                            new MySqlParameter("@purchase_order_id", reference_order_number),
                            new MySqlParameter("@sale_order_id", sale_order_id),
                            new MySqlParameter("@date_created", DateTime.Now),
                            new MySqlParameter("@source", "LiverPool") }, CommandType.Text);

                    // True means the marketplace accepted the tracking number (a 2xx status).
                    return response.IsSuccessful;
                }
                catch (Exception ex)
                {
                    #region error
                    // Exception path: ex.Message takes the place of the response body in
                    // response_str. The purchase_order_id holds the trimmed reference only if the
                    // failure came after the trimming step.
                    conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                             new MySqlParameter[] {
                             new MySqlParameter("@request_str", JsonConvert.SerializeObject(request)),
                             new MySqlParameter("@response_str", ex.Message),
                             new MySqlParameter("@purchase_order_id", reference_order_number),
                             new MySqlParameter("@sale_order_id", sale_order_id),
                             new MySqlParameter("@date_created", DateTime.Now),
                             new MySqlParameter("@source", "LiverPool") }, CommandType.Text);
                    #endregion


                    return false;
                }
            }
            else
            {
                // Any carrier other than "BigTicket": carrier and carrier_name both carry the
                // argument, and carrier_url is chosen by an exact match. "DHL" picks the first
                // address, while "dhl", "FEDEX" or any other text picks the second.
                var request = new
                {
                    carrier = carrier_name,
                    carrier_name = carrier_name,
                    carrier_url = carrier_name == "DHL" ? "https://www.dhl.com/mx-es/home.html" : "https://www.fedex.com/es-mx/home.html",
                    tracking_number = tracking_number
                };

                // Same trimming, PUT, logging and return as the first branch; only the body built
                // above differs.
                try
                {

                    if (reference_order_number.Length == 14)
                        reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                    var client = new RestClient(Properties.Settings.Default.LiverpoolApiUrl + "/api/orders/" + reference_order_number + "/tracking");

                    var requ = new RestRequest(Method.PUT);
                    requ.AddHeader("Authorization", "<LIVERPOOL_API_KEY>");
                    requ.AddJsonBody(request);
                    IRestResponse response = client.Execute(requ);
                    conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                            new MySqlParameter[] {
                            new MySqlParameter("@request_str", JsonConvert.SerializeObject(request)),
                            new MySqlParameter("@response_str", response.Content),
                            new MySqlParameter("@purchase_order_id", reference_order_number),
                            new MySqlParameter("@sale_order_id", sale_order_id),
                            new MySqlParameter("@date_created", DateTime.Now),
                            new MySqlParameter("@source", "LiverPool") }, CommandType.Text);

                    return response.IsSuccessful;
                }
                catch (Exception ex)
                {
                    #region error
                    conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                             new MySqlParameter[] {
                             new MySqlParameter("@request_str", JsonConvert.SerializeObject(request)),
                             new MySqlParameter("@response_str", ex.Message),
                             new MySqlParameter("@purchase_order_id", reference_order_number),
                             new MySqlParameter("@sale_order_id", sale_order_id),
                             new MySqlParameter("@date_created", DateTime.Now),
                             new MySqlParameter("@source", "LiverPool") }, CommandType.Text);
                    #endregion


                    return false;
                }
            }
        }

        /// <summary>
        /// Performs the same PUT to orders/{reference}/tracking with the same two carrier blocks,
        /// logging and return value as ConfirmShippingGuiasPropias, without the DataTable argument.
        /// </summary>
        public bool ConfirmShippingTrackingNumberLP(string reference_order_number, string tracking_number, string carrier_name, string sale_order_id)
        {
            var conexion = new clsConexion();

            // Same exact, case-sensitive test: only the literal "BigTicket" selects the constant
            // carrier fields.
            if (carrier_name == "BigTicket")
            {
                var request = new
                {
                    carrier = "Liver",
                    carrier_name = "Liverpool",
                    carrier_url = "https://api.ixvario.com/dashboard/go/radar.php",
                    tracking_number = tracking_number
                };
                try
                {

                    // Trimming happens inside the try. In the catch path, the logged
                    // purchase_order_id is the shortened one only if the exception came after this
                    // line.
                    if (reference_order_number.Length == 14)
                        reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                    var client = new RestClient(Properties.Settings.Default.LiverpoolApiUrl + "/api/orders/" + reference_order_number + "/tracking");

                    var requ = new RestRequest(Method.PUT);
                    requ.AddHeader("Authorization", "<LIVERPOOL_API_KEY>");
                    requ.AddJsonBody(request);
                    IRestResponse response = client.Execute(requ);
                    // One pcg_request row per attempt on this path, holding the serialized
                    // anonymous body and whatever text the server sent back.
                    conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                               new MySqlParameter[] {
                               new MySqlParameter("@request_str", JsonConvert.SerializeObject(request)),
                               new MySqlParameter("@response_str", response.Content),
                               new MySqlParameter("@purchase_order_id", reference_order_number),
                               new MySqlParameter("@sale_order_id", sale_order_id),
                               new MySqlParameter("@date_created", DateTime.Now),
                               new MySqlParameter("@source", "LiverPool") }, CommandType.Text);

                    return response.IsSuccessful;
                }
                catch (Exception ex)
                {
                    #region error
                    conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                             new MySqlParameter[] {
                             new MySqlParameter("@request_str", JsonConvert.SerializeObject(request)),
                             new MySqlParameter("@response_str", ex.Message),
                             new MySqlParameter("@purchase_order_id", reference_order_number),
                             new MySqlParameter("@sale_order_id", sale_order_id),
                             new MySqlParameter("@date_created", DateTime.Now),
                             new MySqlParameter("@source", "LiverPool") }, CommandType.Text);
                    #endregion


                    return false;
                }
            }
            else
            {
                // The carrier fields come straight from carrier_name, so the casing the caller
                // passes is exactly what the API receives.
                var request = new
                {
                    carrier = carrier_name,
                    carrier_name = carrier_name,
                    carrier_url = carrier_name == "DHL" ? "https://www.dhl.com/mx-es/home.html" : "https://www.fedex.com/es-mx/home.html",
                    tracking_number = tracking_number
                };

                try
                {

                    if (reference_order_number.Length == 14)
                        reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                    var client = new RestClient(Properties.Settings.Default.LiverpoolApiUrl + "/api/orders/" + reference_order_number + "/tracking");

                    var requ = new RestRequest(Method.PUT);
                    requ.AddHeader("Authorization", "<LIVERPOOL_API_KEY>");
                    requ.AddJsonBody(request);
                    IRestResponse response = client.Execute(requ);
                    // Same log layout as the first branch; the source tag "LiverPool" lets these
                    // rows be told apart from the "Coppel" rows written by the other endpoint's
                    // methods.
                    conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                            new MySqlParameter[] {
                            new MySqlParameter("@request_str", JsonConvert.SerializeObject(request)),
                            new MySqlParameter("@response_str", response.Content),
                            new MySqlParameter("@purchase_order_id", reference_order_number),
                            new MySqlParameter("@sale_order_id", sale_order_id),
                            new MySqlParameter("@date_created", DateTime.Now),
                            new MySqlParameter("@source", "LiverPool") }, CommandType.Text);

                    return response.IsSuccessful;
                }
                catch (Exception ex)
                {
                    #region error
                    conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                             new MySqlParameter[] {
                             new MySqlParameter("@request_str", JsonConvert.SerializeObject(request)),
                             new MySqlParameter("@response_str", ex.Message),
                             new MySqlParameter("@purchase_order_id", reference_order_number),
                             new MySqlParameter("@sale_order_id", sale_order_id),
                             new MySqlParameter("@date_created", DateTime.Now),
                             new MySqlParameter("@source", "LiverPool") }, CommandType.Text);
                    #endregion


                    return false;
                }
            }
        }

        /// <summary>
        /// Reports a tracking number to orders/{reference}/tracking under CoppelApiUrl. The carrier
        /// block is constant, whatever the shipment, and only tracking_number varies. Every attempt
        /// is logged in pcg_request with source "Coppel", and the method returns whether the reply
        /// status was a success.
        /// </summary>
        public bool ConfirmShippingTrackingNumberCoppel(string reference_order_number, string tracking_number, string sale_order_id)
        {
            var conexion = new clsConexion();


            // Only tracking_number comes from the caller; carrier, carrier_name and carrier_url
            // are fixed literals.
            var request = new
            {
                carrier = "fedex",
                carrier_name = "FEDEX",
                carrier_url = "https://www.fedex.com/es-mx/home.html",
                tracking_number = tracking_number
            };

            try
            {

                // Done inside the try, so a null reference is caught and logged with the exception
                // message instead of being thrown to the caller.
                if (reference_order_number.Length == 14)
                    reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                var client = new RestClient(Properties.Settings.Default.CoppelApiUrl + "/api/orders/" + reference_order_number + "/tracking");

                var requ = new RestRequest(Method.PUT);
                requ.AddHeader("Authorization", "<COPPEL_API_KEY>");
                requ.AddJsonBody(request);
                IRestResponse response = client.Execute(requ);
                // Same row layout as the tracking calls above, tagged "Coppel" so these rows can
                // be separated from the other marketplace's rows in the shared table.
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                        new MySqlParameter[] {
                        new MySqlParameter("@request_str", JsonConvert.SerializeObject(request)),
                        new MySqlParameter("@response_str", response.Content),
                        new MySqlParameter("@purchase_order_id", reference_order_number),
                        new MySqlParameter("@sale_order_id", sale_order_id),
                        new MySqlParameter("@date_created", DateTime.Now),
                        new MySqlParameter("@source", "Coppel") }, CommandType.Text);

                return response.IsSuccessful;
            }
            catch (Exception ex)
            {
                #region error
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                         new MySqlParameter[] {
                         new MySqlParameter("@request_str", JsonConvert.SerializeObject(request)),
                         new MySqlParameter("@response_str", ex.Message),
                         new MySqlParameter("@purchase_order_id", reference_order_number),
                         new MySqlParameter("@sale_order_id", sale_order_id),
                         new MySqlParameter("@date_created", DateTime.Now),
                         new MySqlParameter("@source", "Coppel") }, CommandType.Text);
                #endregion


                return false;
            }
        }

        /// <summary>
        /// Marks an order as shipped with a PUT that has no body, sent to orders/{reference}/ship
        /// under CoppelApiUrl. It returns whether the reply status was a success and logs the
        /// attempt with source "Coppel".
        /// </summary>
        public bool ConfirmShippingCoppel(string reference_order_number, string sale_order_id)
        {
            var conexion = new clsConexion();

            // Never assigned afterwards, so request_str is stored as an empty string on both the
            // success path and the exception path.
            string request = string.Empty;

            try
            {

                if (reference_order_number.Length == 14)
                    reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                var client = new RestClient(Properties.Settings.Default.CoppelApiUrl + "/api/orders/" + reference_order_number + "/ship");

                var requ = new RestRequest(Method.PUT);
                requ.AddHeader("Authorization", "<COPPEL_API_KEY>");
                // No body is attached, so the path and the Authorization header are all the server
                // gets.
                IRestResponse response = client.Execute(requ);
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                        new MySqlParameter[] {
                        new MySqlParameter("@request_str", request),
                        new MySqlParameter("@response_str", response.Content),
                        new MySqlParameter("@purchase_order_id", reference_order_number),
                        new MySqlParameter("@sale_order_id", sale_order_id),
                        new MySqlParameter("@date_created", DateTime.Now),
                        new MySqlParameter("@source", "Coppel") }, CommandType.Text);

                return response.IsSuccessful;
            }
            catch (Exception ex)
            {
                #region error
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                         new MySqlParameter[] {
                         new MySqlParameter("@request_str", request),
                         new MySqlParameter("@response_str", ex.Message),
                         new MySqlParameter("@purchase_order_id", reference_order_number),
                         new MySqlParameter("@sale_order_id", sale_order_id),
                         new MySqlParameter("@date_created", DateTime.Now),
                         new MySqlParameter("@source", "Coppel") }, CommandType.Text);
                #endregion


                return false;
            }
        }

        /// <summary>
        /// Same ship call against LiverpoolApiUrl. Here the full URL is kept in request, so the log
        /// row records which address was called.
        /// </summary>
        public bool ConfirmShippingLP(string reference_order_number, string sale_order_id)
        {
            var conexion = new clsConexion();

            string request = string.Empty;

            try
            {

                if (reference_order_number.Length == 14)
                    reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                // Assigned after trimming, so the logged URL carries the shortened reference. If
                // the trimming throws, request is still empty when the catch block logs it.
                request = Properties.Settings.Default.LiverpoolApiUrl + "/api/orders/" + reference_order_number + "/ship";

                var client = new RestClient(request);

                var requ = new RestRequest(Method.PUT);
                requ.AddHeader("Authorization", "<LIVERPOOL_API_KEY>");
                // No body is attached to the PUT; the URL built above is both the target and the
                // text stored in request_str.
                IRestResponse response = client.Execute(requ);
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                        new MySqlParameter[] {
                        new MySqlParameter("@request_str", request),
                        new MySqlParameter("@response_str", response.Content),
                        new MySqlParameter("@purchase_order_id", reference_order_number),
                        new MySqlParameter("@sale_order_id", sale_order_id),
                        new MySqlParameter("@date_created", DateTime.Now),
                        new MySqlParameter("@source", "LiverPool") }, CommandType.Text);

                return response.IsSuccessful;
            }
            catch (Exception ex)
            {
                #region error
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                         new MySqlParameter[] {
                         new MySqlParameter("@request_str", request),
                         new MySqlParameter("@response_str", ex.Message),
                         new MySqlParameter("@purchase_order_id", reference_order_number),
                         new MySqlParameter("@sale_order_id", sale_order_id),
                         new MySqlParameter("@date_created", DateTime.Now),
                         new MySqlParameter("@source", "LiverPool") }, CommandType.Text);
                #endregion


                return false;
            }
        }
        /// <summary>
        /// Turns a base64 label PDF into 10 x 20 cm pages saved at
        /// ExportRoot\guias\{sale_order_id}.pdf. Each copied page is rotated 90 degrees, scaled to
        /// 90% and shifted to (-30, -20) points. When the order's comments say so, an extra page
        /// with an image and the order number is appended. Returns the saved file as base64.
        /// Nothing is caught: a missing header row, bad base64 or an unwritable folder throws to
        /// the caller.
        /// </summary>
        public string ManipulatePdf(string origenBase64, string sale_order_id)
        {
            #region get
            var conexion = new clsConexion();
            // The header row supplies comments and reference_order_number for the optional extra
            // page. With no row for this sale order, Rows[0] throws before any file is opened.
            var cabecera = conexion.TraeDataTable("SELECT * FROM sale_order_header WHERE sale_order_id=@sale_order_id", new MySqlParameter[] { new MySqlParameter("@sale_order_id", sale_order_id) }, CommandType.Text);
            var cabVenta = cabecera.Rows[0];
            #endregion

            //Ruta Base
            string RutaBase = Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf";

            //Reader en memoria de la guia
            PdfReader origen = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));
            // Only page 1 is measured. Each imported page later keeps its own size before the 90%
            // scaling.
            Rectangle t = origen.GetPageSize(1);
            float xAlturaOrigen = t.Height;
            float xAnchoOrigen = t.Width;

            //Variables de Salida
            Rectangle psSalida = new Rectangle(CmAUnits(10.0f), CmAUnits(20.0f));
            // The output page is about 283.5 x 566.9 points, since CmAUnits(10) = 10 / 2.54 * 72
            // and CmAUnits(20) = 20 / 2.54 * 72.
            float xAlturaSalida = psSalida.Height;
            float xAnchoSalida = psSalida.Width;

            //Escalas
            float Escalar = xAlturaSalida / xAlturaOrigen;
            float Ancho = xAnchoSalida / xAnchoOrigen;

            //Variable de Nuevo Documento
            Document docSalida = new Document(psSalida, 0, 0, 0, 0);

            //Escribir documento
            FileStream salida = new FileStream(RutaBase, FileMode.Create);
            // The writer streams into a FileStream opened with FileMode.Create, so it replaces any
            // earlier file for this sale order, including one saved by the download methods.
            PdfWriter wSalida = PdfWriter.GetInstance(docSalida, salida);
            // With strict image sequence, images are placed in the order they are added relative
            // to text, so the logo on the extra page stays ahead of the order-number paragraph.
            wSalida.StrictImageSequence = true;
            //Abrir el Documento
            docSalida.Open();

            int Paginas = origen.NumberOfPages;

            // With more than one source page, the loop stops at Paginas - 1, so the final page is
            // not copied and a three-page label yields two output pages. A single-page label is
            // copied whole by the else branch.
            if (Paginas > 1)
            {
                //Generar Rotación
                for (int i = 1; i <= Paginas - 1; i++)
                {
                    docSalida.NewPage();
                    // GetImportedPage wraps the source page as a form object the writer can place,
                    // and Image.GetInstance lets that form be rotated, scaled and positioned like
                    // a picture.
                    PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                    Image physicalPart = Image.GetInstance(part);
                    physicalPart.RotationDegrees = 90;
                    // ScalePercent(90) shrinks the imported page to 90% of its own size, not of
                    // the output page; a 288 x 432-point source becomes about 259 x 389 points.
                    physicalPart.ScalePercent(90);
                    // Absolute position in points from the lower-left corner of the output page.
                    // The negative values push part of the rotated page past the left and bottom
                    // edges.
                    physicalPart.SetAbsolutePosition(-30, -20);
                    docSalida.Add(physicalPart);
                }
            }
            else
            {
                //Generar Rotación
                for (int i = 1; i <= Paginas; i++)
                {
                    // Same rotation, scale and offset as the multi-page branch, applied to the
                    // only page.
                    docSalida.NewPage();
                    PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                    Image physicalPart = Image.GetInstance(part);
                    physicalPart.RotationDegrees = 90;
                    physicalPart.ScalePercent(90);
                    physicalPart.SetAbsolutePosition(-30, -20);
                    docSalida.Add(physicalPart);
                }
            }

            //Agregar pagina para nota de Liverpool en tienda
            if (cabVenta["comments"].ToString().IndexOf("Click & Collect in Liverpool Store", StringComparison.CurrentCultureIgnoreCase) >= 0)
            {
                #region
                // Added only when the header's comments contain the pickup phrase, in any letter
                // case under the current culture. A database null in comments turns into an empty
                // string through ToString and adds no page.
                docSalida.NewPage();
                var stream = new MemoryStream();
                // The bundled bitmap is encoded as PNG into memory so that iText can load it from
                // a byte array.
                Resources.MarketPlace_LiverPool.Save(stream, ImageFormat.Png);
                var img = Image.GetInstance(stream.GetBuffer());
                // ScaleToFit keeps the image's proportions while fitting it inside the full 10 x
                // 20 cm page.
                img.ScaleToFit(CmAUnits(10.0f), CmAUnits(20.0f));

                img.Alignment = Image.ALIGN_LEFT;
                docSalida.Add(img);

                // Regular and bold Helvetica at 16 points: the label text in the first font, the
                // order number in the second.
                Font labelFont = iTextSharp.text.FontFactory.GetFont("Helvetica", 16f);
                Font valueFont = iTextSharp.text.FontFactory.GetFont("Helvetica-Bold", 16f);

                Phrase item_01 = new Phrase();
                item_01.Add(new Chunk("   Número de pedido:", labelFont));
                // The value comes from reference_order_number in the header row as stored. It is
                // not trimmed, unlike the API calls that cut 14-character references to 12.
                item_01.Add(new Chunk(cabVenta["reference_order_number"].ToString(), valueFont));
                Phrase phrase_02 = item_01;

                iTextSharp.text.Paragraph orderId = new iTextSharp.text.Paragraph(phrase_02);

                orderId.Alignment = Element.ALIGN_LEFT;
                // 50 points of space above and below separate the order-number line from the image
                // added just before.
                orderId.SpacingAfter = 50;
                orderId.SpacingBefore = 50;

                docSalida.Add(orderId);
                #endregion
            }


            // Closing the document completes the PDF. The FileStream is closed right after so that
            // File.ReadAllBytes can read a finished file.
            docSalida.Close();
            salida.Close();

            //Enviar como base 64
            return Convert.ToBase64String(File.ReadAllBytes(RutaBase));
        }

        #region ManipulatePdf
        /// <summary>
        /// Converts centimetres to PDF points at 2.54 cm per inch and 72 points per inch: 10 cm
        /// gives about 283.46, 20 cm about 566.93 and 11 cm about 311.81.
        /// </summary>
        private float CmAUnits(float cm)
        {
            var inch = cm / 2.54f;
            var f = inch * 72;
            return f;
        }

        /// <summary>
        /// Downloads the order's documents with code Guia from LiverpoolApiUrl as a zip and returns
        /// the label as base64. For carrier "DHL", in any case, only the first PDF entry is saved
        /// and returned. For any other carrier, all PDF entries are merged through
        /// clsPDF.CreateMergedPDF into ExportRoot\guias\{sale_order_id}.pdf, and that file is
        /// returned. The result "0" means either a failure or, in the first branch, that no entry
        /// ended in .pdf.
        /// </summary>
        public string GetLabel(string reference_order_number, string sale_order_id, string carrier_name)
        {
            try
            {
                clsPDF objClsPDF = new clsPDF();
                List<string> lstBase64 = new List<string>();

                if (reference_order_number.Length == 14)
                    reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                var client =
                    new RestClient(
                        Properties.Settings.Default.LiverpoolApiUrl + "/api/orders/documents/download?order_ids=" +
                        reference_order_number + "&document_codes=Guia");
                var request = new RestRequest(Method.GET);
                request.AddHeader("Authorization", "<LIVERPOOL_API_KEY>");
                IRestResponse response = client.Execute(request);
                // RawBytes is the whole response body. A null body makes the MemoryStream
                // constructor throw, and a body that isn't a zip makes ZipArchive throw; both end
                // in the catch as "0".
                using (var zipToOpen = new MemoryStream(response.RawBytes))
                {
                    using (var archive = new ZipArchive(zipToOpen))
                    {
                        // Starts as "0", so a zip with no PDF entry returns the same value as the
                        // catch block.
                        string Base64 = "0";
                        // String.Compare with CurrentCultureIgnoreCase returns 0 for "DHL", "dhl"
                        // or "Dhl", so all of them take this branch.
                        if (string.Compare(carrier_name, "DHL", StringComparison.CurrentCultureIgnoreCase) == 0)
                        {
                            foreach (var entry in archive.Entries)
                            {
                                // Entries are matched by extension, ignoring case, so "label.PDF"
                                // counts. FullName includes any folder path, so entries inside
                                // subfolders count too.
                                if (entry.FullName.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase))
                                {
                                    var fsRead = entry.Open();
                                    // Sized to the entry's uncompressed length. The MemoryStream
                                    // below wraps this array at a fixed size, so CopyTo fills
                                    // buffer in place.
                                    var buffer = new byte[entry.Length];

                                    fsRead.CopyTo(new MemoryStream(buffer));

                                    Base64 = Convert.ToBase64String(buffer);

                                    File.WriteAllBytes(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf", buffer);
                                    // Only the first matching entry is used in this branch; later
                                    // PDF entries in the archive are ignored.
                                    break;
                                }
                            }

                        }
                        else
                        {
                            foreach (var entry in archive.Entries)
                            {
                                if (entry.FullName.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase))
                                {
                                    var fsRead = entry.Open();
                                    var buffer = new byte[entry.Length];

                                    fsRead.CopyTo(new MemoryStream(buffer));

                                    Base64 = Convert.ToBase64String(buffer);

                                    // Entries are collected in archive order, and the merge
                                    // receives them in that order.
                                    lstBase64.Add(Base64);

                                }
                            }

                            // CreateMergedPDF receives the output path, the collected base64
                            // strings and the literal "Fedex". The file it leaves at that path is
                            // read back on the next line, so the return value reflects the merged
                            // file rather than the individual entries.
                            objClsPDF.CreateMergedPDF(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf", lstBase64.ToArray(), "Fedex");

                            Base64 = Convert.ToBase64String(File.ReadAllBytes(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf"));

                        }

                        archive.Dispose();
                        return Base64;
                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception becomes "0"; the exception itself is neither logged nor rethrown.
                return "0";
            }
        }


        /// <summary>
        /// Works like GetLabel, but sets IsPDF from clsPDF.ValidaPDF on each saved entry and
        /// changes its result when that check fails. For "DHL" it then returns the entry's raw
        /// base64; for other carriers it returns every PDF-named entry joined with "|". When the
        /// check passes, the entries are merged and the merged file is returned. IsPDF is a ref
        /// parameter, so when no entry matches, it keeps the value the caller passed in.
        /// </summary>
        public string GetLabelZPL(string reference_order_number, string sale_order_id, string carrier_name, ref bool IsPDF)
        {
            try
            {
                clsPDF objClsPDF = new clsPDF();
                List<string> lstBase64 = new List<string>();
                List<string> lstBase64Info = new List<string>();
                if (reference_order_number.Length == 14)
                    reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                var client =
                    new RestClient(
                        Properties.Settings.Default.LiverpoolApiUrl + "/api/orders/documents/download?order_ids=" +
                        reference_order_number + "&document_codes=Guia");
                var request = new RestRequest(Method.GET);
                request.AddHeader("Authorization", "<LIVERPOOL_API_KEY>");
                IRestResponse response = client.Execute(request);
                using (var zipToOpen = new MemoryStream(response.RawBytes))
                {
                    using (var archive = new ZipArchive(zipToOpen))
                    {
                        string Base64 = "0";
                        if (string.Compare(carrier_name, "DHL", StringComparison.CurrentCultureIgnoreCase) == 0)
                        {
                            foreach (var entry in archive.Entries)
                            {
                                if (entry.FullName.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase))
                                {
                                    var fsRead = entry.Open();
                                    var buffer = new byte[entry.Length];

                                    fsRead.CopyTo(new MemoryStream(buffer));

                                    Base64 = Convert.ToBase64String(buffer);
                                    // Added to the list before the check, so that the merge below
                                    // has the single entry to work from.
                                    lstBase64.Add(Base64);

                                    // The bytes are written to disk first because ValidaPDF takes
                                    // a file path, not a byte array.
                                    File.WriteAllBytes(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf", buffer);
                                    IsPDF = objClsPDF.ValidaPDF(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf");
                                    if (IsPDF)
                                    {
                                        // Merging a one-element list rewrites the same file that
                                        // was just checked, and the rewritten file is what gets
                                        // returned.
                                        objClsPDF.CreateMergedPDF(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf", lstBase64.ToArray(), "Fedex");
                                        Base64 = Convert.ToBase64String(File.ReadAllBytes(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf"));
                                    }
                                    else
                                    {
                                        // Returns with the entry's base64 unchanged and IsPDF
                                        // false, so the caller gets bytes that did not pass the
                                        // PDF check and can tell from the flag.
                                        return Base64;

                                    }

                                    break;
                                }
                            }

                        }
                        else
                        {
                            foreach (var entry in archive.Entries)
                            {
                                if (entry.FullName.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase))
                                {
                                    var fsRead = entry.Open();
                                    var buffer = new byte[entry.Length];

                                    fsRead.CopyTo(new MemoryStream(buffer));

                                    Base64 = Convert.ToBase64String(buffer);

                                    lstBase64.Add(Base64);
                                    File.WriteAllBytes(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf", buffer);
                                    // Every entry overwrites the same file, so after the loop
                                    // IsPDF reflects only the last matching entry.
                                    IsPDF = objClsPDF.ValidaPDF(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf");


                                }
                            }
                            // One decision covers all collected entries, though only the last of
                            // them was checked.
                            if (IsPDF)
                            {
                                objClsPDF.CreateMergedPDF(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf", lstBase64.ToArray(), "Fedex");

                                Base64 = Convert.ToBase64String(File.ReadAllBytes(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf"));

                            }
                            else
                            {
                                // Joins the entries with a trailing separator: entries "AAA" and
                                // "BBB" give "AAA|BBB|". With no entries, this block is skipped
                                // and Base64 stays "0".
                                if (lstBase64.Count > 0)
                                {
                                    Base64 = "";
                                    foreach (var item in lstBase64)
                                    {
                                        Base64 += item + "|";
                                    }
                                    return Base64;
                                }
                            }

                        }


                        archive.Dispose();
                        return Base64;
                    }
                }
            }
            catch (Exception ex)
            {
                // Failures of the download, zip parsing, file writes or the clsPDF calls all
                // collapse into "0"; the caller's IsPDF keeps whatever was assigned before the
                // exception.
                return "0";
            }
        }

        /// <summary>
        /// Performs the same download, check and return steps as GetLabelZPL, with the same Guia
        /// document code and the same "DHL" branching. The results, the "|"-joined fallback and the
        /// "0" failures match it case for case.
        /// </summary>
        public string CreateLabelZPLBigTicket(string reference_order_number, string sale_order_id, string carrier_name, ref bool IsPDF)
        {
            try
            {
                clsPDF objClsPDF = new clsPDF();
                List<string> lstBase64 = new List<string>();
                List<string> lstBase64Info = new List<string>();
                if (reference_order_number.Length == 14)
                    reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                var client =
                    new RestClient(
                        Properties.Settings.Default.LiverpoolApiUrl + "/api/orders/documents/download?order_ids=" +
                        reference_order_number + "&document_codes=Guia");
                var request = new RestRequest(Method.GET);
                request.AddHeader("Authorization", "<LIVERPOOL_API_KEY>");
                IRestResponse response = client.Execute(request);
                // A null or non-zip body throws here or on the next line and returns "0" from the
                // catch block.
                using (var zipToOpen = new MemoryStream(response.RawBytes))
                {
                    using (var archive = new ZipArchive(zipToOpen))
                    {
                        string Base64 = "0";
                        // Carrier names are compared ignoring case, as in the other download
                        // methods, so any casing of "DHL" takes the single-entry path.
                        if (string.Compare(carrier_name, "DHL", StringComparison.CurrentCultureIgnoreCase) == 0)
                        {
                            foreach (var entry in archive.Entries)
                            {
                                if (entry.FullName.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase))
                                {
                                    var fsRead = entry.Open();
                                    var buffer = new byte[entry.Length];

                                    fsRead.CopyTo(new MemoryStream(buffer));

                                    Base64 = Convert.ToBase64String(buffer);
                                    lstBase64.Add(Base64);

                                    File.WriteAllBytes(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf", buffer);
                                    IsPDF = objClsPDF.ValidaPDF(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf");
                                    if (IsPDF)
                                    {
                                        objClsPDF.CreateMergedPDF(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf", lstBase64.ToArray(), "Fedex");
                                        Base64 = Convert.ToBase64String(File.ReadAllBytes(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf"));
                                    }
                                    else
                                    {
                                        return Base64;

                                    }

                                    break;
                                }
                            }

                        }
                        else
                        {
                            foreach (var entry in archive.Entries)
                            {
                                if (entry.FullName.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase))
                                {
                                    var fsRead = entry.Open();
                                    var buffer = new byte[entry.Length];

                                    fsRead.CopyTo(new MemoryStream(buffer));

                                    Base64 = Convert.ToBase64String(buffer);

                                    lstBase64.Add(Base64);
                                    File.WriteAllBytes(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf", buffer);
                                    // As in GetLabelZPL, each entry overwrites the file, and IsPDF
                                    // ends up describing only the last entry written.
                                    IsPDF = objClsPDF.ValidaPDF(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf");


                                }
                            }
                            if (IsPDF)
                            {
                                objClsPDF.CreateMergedPDF(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf", lstBase64.ToArray(), "Fedex");

                                Base64 = Convert.ToBase64String(File.ReadAllBytes(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf"));

                            }
                            else
                            {
                                // Produces one base64 item per entry, each followed by "|", so
                                // callers splitting on "|" get an empty last element.
                                if (lstBase64.Count > 0)
                                {
                                    Base64 = "";
                                    foreach (var item in lstBase64)
                                    {
                                        Base64 += item + "|";
                                    }
                                    return Base64;
                                }
                            }

                        }


                        archive.Dispose();
                        return Base64;
                    }
                }
            }
            catch (Exception ex)
            {
                return "0";
            }
        }

        /// <summary>
        /// Runs the same flow as ManipulatePdf without rotation: pages keep their orientation on 10
        /// x 20 cm pages saved at ExportRoot\guias\{sale_order_id}.pdf and returned as base64. For
        /// multi-page sources, scale and offset depend on the header's customer_id and the source
        /// width. The optional pickup page and the lack of exception handling are the same.
        /// </summary>
        public string ManipulatePdfDHL(string origenBase64, string sale_order_id)
        {
            #region get
            var conexion = new clsConexion();
            // The header row is read before anything else, for customer_id and comments. A missing
            // row throws before the output file is created.
            var cabecera = conexion.TraeDataTable("SELECT * FROM sale_order_header WHERE sale_order_id=@sale_order_id", new MySqlParameter[] { new MySqlParameter("@sale_order_id", sale_order_id) }, CommandType.Text);
            var cabVenta = cabecera.Rows[0];
            #endregion
            //Ruta Base
            string RutaBase = Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf";

            //Reader en memoria de la guia
            PdfReader origen = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));
            Rectangle t = origen.GetPageSize(1);
            float xAlturaOrigen = t.Height;
            float xAnchoOrigen = t.Width;

            //Variables de Salida
            Rectangle psSalida = new Rectangle(CmAUnits(10.0f), CmAUnits(20.0f));
            float xAlturaSalida = psSalida.Height;
            float xAnchoSalida = psSalida.Width;

            //Escalas
            float Escalar = xAlturaSalida / xAlturaOrigen;
            float Ancho = xAnchoSalida / xAnchoOrigen;

            //Variable de Nuevo Documento
            Document docSalida = new Document(psSalida, 0, 0, 0, 0);

            //Escribir documento
            FileStream salida = new FileStream(RutaBase, FileMode.Create);
            PdfWriter wSalida = PdfWriter.GetInstance(docSalida, salida);
            wSalida.StrictImageSequence = true;
            //Abrir el Documento
            docSalida.Open();

            int Paginas = origen.NumberOfPages;

            if (Paginas > 1)
            {
                // As in ManipulatePdf, a multi-page source stops at Paginas - 1, so its last page
                // is not copied.
                for (int i = 1; i <= Paginas - 1; i++)
                {
                    docSalida.NewPage();
                    PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                    Image physicalPart = Image.GetInstance(part);
                    //Ajuste de posición por seller: 106 y 102
                    if (cabVenta["customer_id"].ToString() == "106")
                    {
                        physicalPart.ScalePercent(90);
                        physicalPart.SetAbsolutePosition(-50, 0);
                    }
                    else if (cabVenta["customer_id"].ToString() == "102")
                    {
                        // The width test uses the first source page. At 400 points or more, the
                        // page is placed at full size and shifted 95 points left; a narrower
                        // source gets 90% and is raised 100 points.
                        if (xAnchoOrigen >= 400)
                        {
                            physicalPart.ScalePercent(100);
                            physicalPart.SetAbsolutePosition(-95, 0);
                        }
                        else
                        {
                            physicalPart.ScalePercent(90);
                            physicalPart.SetAbsolutePosition(+10, +100);
                        }
                    }
                    else
                    {
                        // Default for every other customer_id: 90% with a 10-point gap on the left
                        // and the page resting on the bottom edge.
                        physicalPart.ScalePercent(90);
                        physicalPart.SetAbsolutePosition(+10, 0);
                    }

                    docSalida.Add(physicalPart);
                }
            }
            else
            {
                for (int i = 1; i <= Paginas; i++)
                {
                    docSalida.NewPage();
                    PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                    Image physicalPart = Image.GetInstance(part);
                    // Single-page sources ignore customer_id and always use the default 90% at
                    // (10, 0).
                    physicalPart.ScalePercent(90);
                    physicalPart.SetAbsolutePosition(+10, 0);
                    docSalida.Add(physicalPart);
                }
            }

            //Agregar pagina para nota de Liverpool en tienda
            if (cabVenta["comments"].ToString().IndexOf("Click & Collect in Liverpool Store", StringComparison.CurrentCultureIgnoreCase) >= 0)
            {
                #region
                // Same pickup page as ManipulatePdf: the bundled logo scaled to fit, then the
                // untrimmed reference_order_number in bold.
                docSalida.NewPage();
                var stream = new MemoryStream();
                Resources.MarketPlace_LiverPool.Save(stream, ImageFormat.Png);
                var img = Image.GetInstance(stream.GetBuffer());
                img.ScaleToFit(CmAUnits(10.0f), CmAUnits(20.0f));

                img.Alignment = Image.ALIGN_LEFT;
                docSalida.Add(img);

                Font labelFont = iTextSharp.text.FontFactory.GetFont("Helvetica", 16f);
                Font valueFont = iTextSharp.text.FontFactory.GetFont("Helvetica-Bold", 16f);

                Phrase item_01 = new Phrase();
                item_01.Add(new Chunk("   Número de pedido:", labelFont));
                item_01.Add(new Chunk(cabVenta["reference_order_number"].ToString(), valueFont));
                Phrase phrase_02 = item_01;

                iTextSharp.text.Paragraph orderId = new iTextSharp.text.Paragraph(phrase_02);

                orderId.Alignment = Element.ALIGN_LEFT;
                orderId.SpacingAfter = 50;
                orderId.SpacingBefore = 50;

                docSalida.Add(orderId);
                #endregion
            }


            // The document and the file are closed before reading, so the base64 below covers the
            // finished PDF.
            docSalida.Close();
            salida.Close();

            //Enviar como base 64
            return Convert.ToBase64String(File.ReadAllBytes(RutaBase));
        }

        /// <summary>
        /// Downloads the order's SHIPPING_LABEL documents from CoppelApiUrl as a zip, saves the
        /// first PDF entry at ExportRoot\guias\{sale_order_id}.pdf and returns it as base64. There
        /// is no carrier branching and no validation. It returns "0" when no entry ends in .pdf or
        /// when anything throws.
        /// </summary>
        public string GetLabelCoppel(string reference_order_number, string sale_order_id)
        {
            try
            {
                if (reference_order_number.Length == 14)
                    reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                var client = new RestClient(Properties.Settings.Default.CoppelApiUrl + "/api/orders/documents/download?order_ids=" + reference_order_number + "&document_codes=SHIPPING_LABEL");
                var request = new RestRequest(Method.GET);
                request.AddHeader("Authorization", "<COPPEL_API_KEY>");
                IRestResponse response = client.Execute(request);
                // A null body or one that isn't a zip archive throws here or on the next line and
                // ends as "0".
                using (var zipToOpen = new MemoryStream(response.RawBytes))
                {
                    using (var archive = new ZipArchive(zipToOpen))
                    {
                        string Base64 = "0";
                        foreach (var entry in archive.Entries)
                        {
                            if (entry.FullName.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase))
                            {
                                var fsRead = entry.Open();
                                var buffer = new byte[entry.Length];

                                fsRead.CopyTo(new MemoryStream(buffer));

                                Base64 = Convert.ToBase64String(buffer);
                                File.WriteAllBytes(Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf", buffer);


                                // Stops at the first PDF entry; any further entries in the archive
                                // are ignored.
                                break;
                            }
                        }
                        archive.Dispose();
                        return Base64;
                    }
                }

            }
            catch (Exception ex)
            {
                return "0";
            }
        }

        /// <summary>
        /// Queries the CoppelApiUrl orders list for one order and returns its shipping tracking
        /// number, or "" when the body deserializes to null. When the first order carries a
        /// tracking value, that value is also recorded in shipping_label_info. The parameters are
        /// ref, so the caller sees the trimmed reference and, when tracking is present,
        /// carrier_name replaced by the order's ShippingCompany. Non-null responses and exceptions
        /// are both logged in pcg_request.
        /// </summary>
        public string _gettrackignumberCoppel(ref string reference_order_number, ref string carrier_name, ref string sale_order_id)
        {
            string tracking_number = "";
            string service_type = "";
            string responseContent = string.Empty;
            clsConexion conexion = new clsConexion();
            string request = string.Empty;

            try
            {
                if (reference_order_number.Length == 14)
                    reference_order_number = reference_order_number.Substring(0, reference_order_number.Length - 2);

                // The trimmed reference goes into the order_ids query value, so the reply
                // describes that single order.
                var client = new RestClient(Properties.Settings.Default.CoppelApiUrl + "/api/orders?order_ids=" + reference_order_number);

                var requ = new RestRequest(Method.GET);
                requ.AddHeader("Authorization", "<COPPEL_API_KEY>");

                IRestResponse response = client.Execute(requ);
                responseContent = response.Content;
                // Maps the body onto ClsRespuestaGetOrdersCoppel. An empty body gives null and
                // skips straight to returning "", while malformed JSON throws into the catch.
                ClsRespuestaGetOrdersCoppel items = JsonConvert.DeserializeObject<ClsRespuestaGetOrdersCoppel>(responseContent);

                if (items != null)
                {
                    if (items.Orders.Count > 0)
                    {
                        // Only the first order in the result is used, and only when its
                        // ShippingTracking is set.
                        if (items.Orders[0].ShippingTracking != null)
                        {
                            tracking_number = items.Orders[0].ShippingTracking.ToString();
                            service_type = items.Orders[0].ShippingTypeCode.ToString();
                            // Overwrites the caller's carrier_name through the ref parameter with
                            // the carrier the service reports.
                            carrier_name = items.Orders[0].ShippingCompany.ToString();

                            // Stores the first order's tracking number, carrier and shipping type
                            // code for this sale order, with fixed shipment_type and user_id
                            // values. A new row is inserted on every call that finds tracking;
                            // nothing checks for an earlier row.
                            conexion.EjecutaConsulta("INSERT INTO shipping_label_info (sale_order_id, tracking_number, carrier_name, service_type, shipment_cost, shipment_type, user_id, date_created) VALUES(@sale_order_id, @tracking_number, @carrier_name, @service_type, @shipment_cost, @shipment_type, @user_id, @date_created)",
 new MySqlParameter[] {
 new MySqlParameter("@sale_order_id", sale_order_id),
 new MySqlParameter("@tracking_number", tracking_number),
 new MySqlParameter("@carrier_name", carrier_name),
 new MySqlParameter("@service_type", service_type),
 new MySqlParameter("@shipment_cost", MySqlDbType.Decimal),
 new MySqlParameter("@shipment_type", 1),
 new MySqlParameter("@user_id", 1),
 new MySqlParameter("@date_created", System.DateTime.Now)
 }, CommandType.Text);
                        }
                    }

                    // Logs the request URL and the re-serialized object rather than the raw body,
                    // so response fields the class doesn't map are absent from response_str.
                    conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                       new MySqlParameter[] {
                       new MySqlParameter("@request_str", client.BaseUrl.ToString()),
                       new MySqlParameter("@response_str", JsonConvert.SerializeObject(items)),
                       new MySqlParameter("@purchase_order_id", reference_order_number),
                       new MySqlParameter("@sale_order_id", sale_order_id),
                       new MySqlParameter("@date_created", DateTime.Now),
                       new MySqlParameter("@source", "Coppel") }, CommandType.Text);

                    tracking_number = items.Orders[0].ShippingTracking.ToString(); //Carga la guia que se imprimie

                    return tracking_number;
                }

                // Reached only when the body deserialized to null; tracking_number is still ""
                // here.
                return tracking_number;
            }
            catch (Exception ex)
            {
                #region error

                // The exception message is logged with source "Coppel", under the reference as it
                // stood when the failure happened.
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                         new MySqlParameter[] {
                         new MySqlParameter("@request_str", request),
                         new MySqlParameter("@response_str", ex.Message),
                         new MySqlParameter("@purchase_order_id", reference_order_number),
                         new MySqlParameter("@sale_order_id", sale_order_id),
                         new MySqlParameter("@date_created", DateTime.Now),
                         new MySqlParameter("@source", "Coppel") }, CommandType.Text);
                #endregion

                // Returns whatever tracking_number held when the exception hit, so a failure after
                // the first assignment can still hand back a value.
                return tracking_number;
            }
        }
        
#endregion
        /// <summary>
        /// Builds the label in two passes. First, each source page is placed unrotated at 80% at
        /// (10, 10) on 10 x 20 cm pages in memory. Then that PDF is reopened and two bundled images
        /// are stamped over every page, one at (50, 500) and one at (50, 50). The stamped result
        /// replaces ExportRoot\guias\{sale_order_id}.pdf and is returned as base64. Every source
        /// page is copied.
        /// </summary>
        public string ManipulatePdfFedex(string origenBase64, string sale_order_id)
        {
            string RutaBase = Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf";

            //Reader en memoria de la guia
            PdfReader origen = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));


            //Variables de Salida
            Rectangle psSalida = new Rectangle(CmAUnits(10.0f), CmAUnits(20.0f));

            //Variable de Nuevo Documento
            Document docSalida = new Document(psSalida, 0, 0, 0, 0);

            // Holds the first-pass PDF so the stamper can read it before anything is written to
            // disk.
            var documentStream = new MemoryStream();


            //Escribir documento
            PdfWriter wSalida = PdfWriter.GetInstance(docSalida, documentStream);
            wSalida.StrictImageSequence = true;
            //Abrir el Documento
            docSalida.Open();
            int Paginas = origen.NumberOfPages;
            // Copies every source page, including the last one, unlike the multi-page branch of
            // ManipulatePdf.
            for (int i = 1; i <= Paginas; i++)
            {
                docSalida.NewPage();
                PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                Image physicalPart = Image.GetInstance(part);
                physicalPart.RotationDegrees = 0;
                physicalPart.ScalePercent(80);
                physicalPart.SetAbsolutePosition(10, 10);
                docSalida.Add(physicalPart);
            }

            // Closing the document completes the in-memory PDF, which must be finished before the
            // second reader parses the buffer.
            docSalida.Close();



            // GetBuffer hands the stream's backing array to the reader without copying it.
            PdfReader reader = new PdfReader(documentStream.GetBuffer());
            FileStream salida = new FileStream(RutaBase, FileMode.Create);
            // The stamper copies the first-pass pages into the file and allows extra content to be
            // drawn over them.
            PdfStamper stamper = new PdfStamper(reader, salida);

            var ArialFont = BaseFont.CreateFont("Helvetica", "Cp1252", false);

            //// Add watermark image for all pages
            for (var pageIndex = 1; pageIndex <= reader.NumberOfPages; pageIndex++)
            {
                // Over-content sits on top of the page's existing content, so the images cover
                // whatever the label shows at those positions.
                PdfContentByte overContent = stamper.GetOverContent(pageIndex);

                Rectangle pageSize = reader.GetPageSize(pageIndex);
                float xAnchoSalida = pageSize.Width;
                float xAlturaSalida = pageSize.Height;
                Image watermarkImage = Image.GetInstance(Properties.Resources.ToBytes(Resources.Fedex, System.Drawing.Imaging.ImageFormat.Png));
                // Measured in points from the lower-left corner: 500 points up on a 566.9-point
                // page puts this image near the top.
                watermarkImage.SetAbsolutePosition(50, 500);
                overContent.AddImage(watermarkImage, false);


                // The second bundled image sits 50 points in from the bottom-left corner on every
                // page.
                watermarkImage = Image.GetInstance(Properties.Resources.ToBytes(Resources.Liverpool_250, System.Drawing.Imaging.ImageFormat.Png));
                watermarkImage.SetAbsolutePosition(50, 50);
                overContent.AddImage(watermarkImage, false);
            }

            // The stamper is closed first so that it finishes writing the file; then the file
            // stream and the reader are released before the read-back.
            stamper.Close();
            salida.Close();
            reader.Close();

            //Enviar como base 64
            return Convert.ToBase64String(File.ReadAllBytes(RutaBase));
        }

        /// <summary>
        /// Uses the same two-pass build as ManipulatePdfFedex. Each source page is placed at 80%
        /// and shifted to (10, -200), and the stamp pass places one bundled image at (50, 50) on
        /// every page. The result replaces ExportRoot\guias\{sale_order_id}.pdf and is returned as
        /// base64.
        /// </summary>
        public string ManipulatePdfIenvios(string origenBase64, string sale_order_id)
        {
            string RutaBase = Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf";

            //Reader en memoria de la guia
            PdfReader origen = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));


            //Variables de Salida
            Rectangle psSalida = new Rectangle(CmAUnits(10.0f), CmAUnits(20.0f));

            //Variable de Nuevo Documento
            Document docSalida = new Document(psSalida, 0, 0, 0, 0);

            var documentStream = new MemoryStream();


            //Escribir documento
            PdfWriter wSalida = PdfWriter.GetInstance(docSalida, documentStream);
            wSalida.StrictImageSequence = true;
            //Abrir el Documento
            docSalida.Open();
            int Paginas = origen.NumberOfPages;
            for (int i = 1; i <= Paginas; i++)
            {
                docSalida.NewPage();
                PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                Image physicalPart = Image.GetInstance(part);
                physicalPart.RotationDegrees = 0;
                physicalPart.ScalePercent(80);
                // The negative y moves the imported page down, so its lowest 200 points, after
                // scaling, fall below the 10 x 20 cm page.
                physicalPart.SetAbsolutePosition(10, -200);
                docSalida.Add(physicalPart);
            }

            docSalida.Close();



            PdfReader reader = new PdfReader(documentStream.GetBuffer());
            FileStream salida = new FileStream(RutaBase, FileMode.Create);
            PdfStamper stamper = new PdfStamper(reader, salida);

            var ArialFont = BaseFont.CreateFont("Helvetica", "Cp1252", false);

            //// Add watermark image for all pages
            for (var pageIndex = 1; pageIndex <= reader.NumberOfPages; pageIndex++)
            {
                PdfContentByte overContent = stamper.GetOverContent(pageIndex);

                Rectangle pageSize = reader.GetPageSize(pageIndex);
                float xAnchoSalida = pageSize.Width;
                float xAlturaSalida = pageSize.Height;
                // The image loaded here is replaced by the next assignment before it is added, so
                // only one image per page is stamped.
                Image watermarkImage = Image.GetInstance(Properties.Resources.ToBytes(Resources.Fedex, System.Drawing.Imaging.ImageFormat.Png));

                watermarkImage = Image.GetInstance(Properties.Resources.ToBytes(Resources.Liverpool_250, System.Drawing.Imaging.ImageFormat.Png));
                watermarkImage.SetAbsolutePosition(50, 50);
                overContent.AddImage(watermarkImage, false);
            }

            stamper.Close();
            salida.Close();
            reader.Close();

            //Enviar como base 64
            return Convert.ToBase64String(File.ReadAllBytes(RutaBase));
        }

        /// <summary>
        /// Uses the same two-pass build, with every source page at full size at (5, 100) and one
        /// bundled image stamped at (50, 50) on each page. The result replaces the per-order file
        /// and is returned as base64.
        /// </summary>
        public string ManipulatePdfRedpack(string origenBase64, string sale_order_id)
        {
            string RutaBase = Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf";

            //Reader en memoria de la guia
            PdfReader origen = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));


            //Variables de Salida
            Rectangle psSalida = new Rectangle(CmAUnits(10.0f), CmAUnits(20.0f));

            //Variable de Nuevo Documento
            Document docSalida = new Document(psSalida, 0, 0, 0, 0);

            var documentStream = new MemoryStream();


            //Escribir documento
            PdfWriter wSalida = PdfWriter.GetInstance(docSalida, documentStream);
            wSalida.StrictImageSequence = true;
            //Abrir el Documento
            docSalida.Open();
            int Paginas = origen.NumberOfPages;
            for (int i = 1; i <= Paginas; i++)
            {
                docSalida.NewPage();
                PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                Image physicalPart = Image.GetInstance(part);
                physicalPart.RotationDegrees = 0;
                physicalPart.ScalePercent(100);
                // At 100% and raised 100 points, any source page taller than about 467 points runs
                // past the top of the 566.9-point output page.
                physicalPart.SetAbsolutePosition(5, 100);
                docSalida.Add(physicalPart);
            }

            docSalida.Close();



            PdfReader reader = new PdfReader(documentStream.GetBuffer());
            FileStream salida = new FileStream(RutaBase, FileMode.Create);
            PdfStamper stamper = new PdfStamper(reader, salida);

            var ArialFont = BaseFont.CreateFont("Helvetica", "Cp1252", false);

            //// Add watermark image for all pages
            for (var pageIndex = 1; pageIndex <= reader.NumberOfPages; pageIndex++)
            {
                PdfContentByte overContent = stamper.GetOverContent(pageIndex);

                Rectangle pageSize = reader.GetPageSize(pageIndex);
                float xAnchoSalida = pageSize.Width;
                float xAlturaSalida = pageSize.Height;
                Image watermarkImage = Image.GetInstance(Properties.Resources.ToBytes(Resources.Fedex, System.Drawing.Imaging.ImageFormat.Png));

                watermarkImage = Image.GetInstance(Properties.Resources.ToBytes(Resources.Liverpool_250, System.Drawing.Imaging.ImageFormat.Png));
                // The stamp sits 50 points from the left and bottom edges, over the lower part of
                // the placed label.
                watermarkImage.SetAbsolutePosition(50, 50);
                overContent.AddImage(watermarkImage, false);
            }

            stamper.Close();
            salida.Close();
            reader.Close();

            //Enviar como base 64
            return Convert.ToBase64String(File.ReadAllBytes(RutaBase));
        }

        /// <summary>
        /// Uses the two-pass build of ManipulatePdfFedex, with every page rotated 90 degrees at
        /// full size at (10, 10). The stamping loop draws nothing, so the saved file carries the
        /// first-pass layout. The result is returned as base64.
        /// </summary>
        public string ManipulatePdf99Min(string origenBase64, string sale_order_id)
        {
            string RutaBase = Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf";

            //Reader en memoria de la guia
            PdfReader origen = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));


            //Variables de Salida
            Rectangle psSalida = new Rectangle(CmAUnits(10.0f), CmAUnits(20.0f));

            //Variable de Nuevo Documento
            Document docSalida = new Document(psSalida, 0, 0, 0, 0);

            var documentStream = new MemoryStream();


            //Escribir documento
            PdfWriter wSalida = PdfWriter.GetInstance(docSalida, documentStream);
            wSalida.StrictImageSequence = true;
            //Abrir el Documento
            docSalida.Open();
            int Paginas = origen.NumberOfPages;
            //Generar Rotación
            for (int i = 1; i <= Paginas; i++)
            {
                docSalida.NewPage();
                PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                Image physicalPart = Image.GetInstance(part);
                physicalPart.RotationDegrees = 90;
                // At full size with a 10-point lift, a rotated source wider than about 557 points
                // exceeds the 566.9-point height of the output page.
                physicalPart.ScalePercent(100);
                physicalPart.SetAbsolutePosition(10, 10);
                docSalida.Add(physicalPart);
            }

            docSalida.Close();



            PdfReader reader = new PdfReader(documentStream.GetBuffer());
            FileStream salida = new FileStream(RutaBase, FileMode.Create);
            PdfStamper stamper = new PdfStamper(reader, salida);

            var ArialFont = BaseFont.CreateFont("Helvetica", "Cp1252", false);

            // Reads each page's size but adds no content; the stamper still rewrites the document
            // into the file.
            for (var pageIndex = 1; pageIndex <= reader.NumberOfPages; pageIndex++)
            {
                PdfContentByte overContent = stamper.GetOverContent(pageIndex);

                Rectangle pageSize = reader.GetPageSize(pageIndex);
                float xAnchoSalida = pageSize.Width;
                float xAlturaSalida = pageSize.Height;
            }

            stamper.Close();
            salida.Close();
            reader.Close();

            //Enviar como base 64
            return Convert.ToBase64String(File.ReadAllBytes(RutaBase));
        }

        /// <summary>
        /// Chooses the output page by the width of the first source page. A source wider than 11 cm
        /// (about 311.8 points), such as a 612-point Letter page, goes onto US Letter pages
        /// unscaled at the origin; a 288-point-wide label goes onto 10 x 20 cm pages at 95% at (10,
        /// 10). Every source page is copied to ExportRoot\guias\{sale_order_id}.pdf, and the file
        /// is returned as base64. Nothing is caught.
        /// </summary>
        public string ManipulatePdfFedexCoppel(string origenBase64, string sale_order_id)
        {


            //Ruta Base
            string RutaBase = Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf";

            //Reader en memoria de la guia
            PdfReader origen = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));
            Rectangle t = origen.GetPageSize(1);
            float xAlturaOrigen = t.Height;
            float xAnchoOrigen = t.Width;

            // The width test compares points with points: CmAUnits(11) is about 311.8, so a
            // 312-point-wide page already counts as wide.
            bool IsCarta = xAnchoOrigen > CmAUnits(11.0f);

            if (IsCarta)
            {

                //Variables de Salida

                Rectangle psSalida = iTextSharp.text.PageSize.Letter;
                // PageSize.Letter is 612 x 792 points, so a Letter source placed at 100% at (0, 0)
                // fills the page exactly.
                float xAlturaSalida = psSalida.Height;
                float xAnchoSalida = psSalida.Width;

                //Escalas
                float Escalar = xAlturaSalida / xAlturaOrigen;
                float Ancho = xAnchoSalida / xAnchoOrigen;

                //Variable de Nuevo Documento
                Document docSalida = new Document(psSalida, 0, 0, 0, 0);

                //Escribir documento
                FileStream salida = new FileStream(RutaBase, FileMode.Create);
                PdfWriter wSalida = PdfWriter.GetInstance(docSalida, salida);
                wSalida.StrictImageSequence = true;
                //Abrir el Documento
                docSalida.Open();

                int Paginas = origen.NumberOfPages;

                for (int i = 1; i <= Paginas; i++)
                {
                    docSalida.NewPage();
                    PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                    Image physicalPart = Image.GetInstance(part);
                    // IsCarta cannot change inside this branch, so only the first arm runs here.
                    // The else arm runs only in the copy of this check in the other branch.
                    if (IsCarta)
                    {
                        physicalPart.ScalePercent(100);
                        physicalPart.SetAbsolutePosition(0, 0);
                    }
                    else
                    {
                        //Escalas
                        physicalPart.ScalePercent(95);
                        physicalPart.SetAbsolutePosition(10, 10);
                    }




                    docSalida.Add(physicalPart);
                }
                docSalida.Close();
                salida.Close();
            }
            else
            {
                //Variables de Salida
                Rectangle psSalida = new Rectangle(CmAUnits(10.0f), CmAUnits(20.0f));
                // Narrow sources use the 10 x 20 cm page, about 283.5 x 566.9 points.
                float xAlturaSalida = psSalida.Height;
                float xAnchoSalida = psSalida.Width;

                //Escalas
                float Escalar = xAlturaSalida / xAlturaOrigen;
                float Ancho = xAnchoSalida / xAnchoOrigen;

                //Variable de Nuevo Documento
                Document docSalida = new Document(psSalida, 0, 0, 0, 0);

                //Escribir documento
                FileStream salida = new FileStream(RutaBase, FileMode.Create);
                PdfWriter wSalida = PdfWriter.GetInstance(docSalida, salida);
                wSalida.StrictImageSequence = true;
                //Abrir el Documento
                docSalida.Open();

                int Paginas = origen.NumberOfPages;

                for (int i = 1; i <= Paginas; i++)
                {
                    docSalida.NewPage();
                    PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                    Image physicalPart = Image.GetInstance(part);
                    if (IsCarta)
                    {
                        physicalPart.ScalePercent(100);
                        physicalPart.SetAbsolutePosition(0, 0);
                    }
                    else
                    {
                        //Escalas
                        physicalPart.ScalePercent(95);
                        // At 95%, a 288-point-wide label becomes about 274 points wide, which fits
                        // the 283.5-point page with the 10-point shift.
                        physicalPart.SetAbsolutePosition(10, 10);
                    }




                    docSalida.Add(physicalPart);
                }
                docSalida.Close();
                salida.Close();
            }



            //Enviar como base 64
            return Convert.ToBase64String(File.ReadAllBytes(RutaBase));
        }

        /// <summary>
        /// Returns the stored base64 label for the sale order: the first row of
        /// sale_order_tracking_number that has a tracking number and label_type 1. With no such
        /// row, Rows[0] throws and the method returns null; a database null in tracking_base64
        /// comes back as "" through ToString.
        /// </summary>
        public string GetLabelPDFLP(string sale_order_id)
        {
            try
            {
                #region load
                var conexion = new clsConexion();
                // Only sale_order_id is a parameter; the other conditions are fixed text joined
                // into the query. With several matching rows, the query has no ORDER BY, so which
                // one comes first is up to the database.
                var dtlabelstrack = conexion.TraeDataTable("select * from sale_order_tracking_number where sale_order_id =@sale_order_id" + " and  tracking_number is not null" + " AND label_type = 1", new MySqlParameter[] { new MySqlParameter("@sale_order_id", sale_order_id) }, CommandType.Text);
                var dslabelstrack = dtlabelstrack.Rows[0];

                #endregion
                #region Trae la Guia Recibida del Servicio
                string Base64Lab = dslabelstrack["tracking_base64"].ToString();
                return Base64Lab;
                #endregion

            }
            catch (Exception ex)
            {
                return null;
            }
        }

        /// <summary>
        /// Posts a shipment confirmation with the base64 label to the endpoint stored under
        /// ENPOINT-LP, sending the LIVERPOOL-TOKEN value as the key. It loads configuration,
        /// product, warehouse, carrier status and shipping rows, builds sender, recipient, totals
        /// and article sections from them, then records the outcome: "OK" adds an order comment,
        /// sets pack_id and logs the exchange; "ERR" only adds the comment. Lookups run outside the
        /// try, so a missing row throws to the caller; failures during the call return null.
        /// </summary>
        public AttributosResponseShippingLavelLP ConfirmacionShippingLavelLP(string sale_order_id, string tracking_number, string base64, string references_order_number, string warehouse_id, string quantity, string product_id, string carrier, string shipping_id_number, string user)
        {

            #region get
            var conexion = new clsConexion();
            string endpointlp = string.Empty;
            string keyliverpool = string.Empty;
            string responseContent = string.Empty;


            // Each configuration lookup takes the first row, so the name must exist in
            // m_configuration or Rows[0] throws before any request is built.
            var dtendpointlp = conexion.TraeDataTable("SELECT value FROM m_configuration where name = 'ENPOINT-LP';", new MySqlParameter[] { }, CommandType.Text);
            var dsendpointlp = dtendpointlp.Rows[0];
            var endpointupdate = dsendpointlp["value"].ToString();
            endpointlp = endpointupdate;


            var dtkeyliverpool = conexion.TraeDataTable("SELECT value FROM m_configuration where name = 'LIVERPOOL-TOKEN';", new MySqlParameter[] { }, CommandType.Text);
            var dskeyliverpool = dtkeyliverpool.Rows[0];
            var keylivepooldb = dskeyliverpool["value"].ToString();
            keyliverpool = keylivepooldb;



            // Weight and dimensions are later read back as text, so the column's stored format
            // decides what is sent.
            var dtpackage = conexion.TraeDataTable("SELECT product_id,seller_sku,product_name,weight,height,width,length,category_id, product_real_cost FROM product where product_id = @product_id ", new MySqlParameter[] { new MySqlParameter("@product_id", product_id) }, CommandType.Text);
            var dspackage = dtpackage.Rows[0];


            var dtwarehouse = conexion.TraeDataTable("select * from warehouse where warehouse_id = @warehouse_id;", new MySqlParameter[] { new MySqlParameter("@warehouse_id", warehouse_id) }, CommandType.Text);
            var dswarehouse = dtwarehouse.Rows[0];


            // Only the first status code linked to the carrier name is used; with several codes
            // and no ORDER BY, the database decides which.
            var dtcarrier = conexion.TraeDataTable("SELECT a.status_code, a.status_code_name FROM status_code AS a INNER JOIN carrier AS b ON a.carrier_id = b.carrier_id where b.carrier_name = @carrier ", new MySqlParameter[] { new MySqlParameter("@carrier", carrier) }, CommandType.Text);
            var dsstatus = dtcarrier.Rows[0];


            // Joining sale_order_detail gives one row per detail line for orders with several
            // items, and only the first is read. The no_bultos value in the body comes from the
            // quantity argument, not from this row.
            var dtshipping = conexion.TraeDataTable("SELECT a.sale_order_id, a.shipping_recipient, a.shipping_address1,  a.shipping_address2,  a.shipping_city, a.shipping_state, a.shippinig_statecode, LTRIM(RTRIM(a.shipping_zipcode)) as zipcode, a.shipping_neighborhood, a.shipping_municipality, LTRIM(RTRIM(a.shipping_phone)) as phone, a.shipping_cost, a.comments, a.total_cost_tax_inc, zs.zipcode, zs.state, sod.quantity FROM sale_order_header AS a  left outer join zipcode_state zs on a.shipping_zipcode = zs.zipcode  left outer join sale_order_detail as sod on a.sale_order_id = sod.sale_order_id  WHERE  a.sale_order_id = @sale_order_id;", new MySqlParameter[] { new MySqlParameter("@sale_order_id", sale_order_id) }, CommandType.Text);
            var dsshipping = dtshipping.Rows[0];
            #endregion

            var shippid = "MKPL";
            var centerid = "2425";
            var companyid = "99999";
            // Needs at least 10 characters, or Substring throws outside the try: "ABCDEFGHIJ12"
            // gives remision "ABCDEFGHIJ".
            var remision = references_order_number.Substring(0, 10);
            // Worked example: remision "ABCDEFGHIJ" gives referencia "ABCDEFGHIJ0000012425". This
            // value is later saved as the order's pack_id.
            var referencia = remision + "000001" + centerid;// numero de remision de mirakl + 000001 + centerid
            // Prefixes "0" to the first two phone characters, so "5512345678" gives "055". A phone
            // shorter than two characters throws here, outside the try.
            var lada = "0" + dsshipping["phone"].ToString().Substring(0, 2);

            //Se realiza la conversion de los campos del producto ya que tienen decimales
            string[] weightconv = dspackage["weight"].ToString().Split(new string[] { ".00" }, StringSplitOptions.None);
            string[] lengthconv = dspackage["length"].ToString().Split(new string[] { ".00" }, StringSplitOptions.None);
            string[] widthconv = dspackage["width"].ToString().Split(new string[] { ".00" }, StringSplitOptions.None);
            string[] heightconv = dspackage["height"].ToString().Split(new string[] { ".00" }, StringSplitOptions.None);


            // Cutting at ".00" drops a zero fraction: "12.00" becomes "12", while "12.50" contains
            // no ".00" and is sent as "12.50". A value such as "3.005" is cut to "3".
            var weight = weightconv[0];
            var length = lengthconv[0];
            var width = widthconv[0];
            var height = heightconv[0];

            // Remove(0, 7) keeps the last three characters of the 10-character remision, so
            // "ABCDEFGHIJ" gives "PRODMKPLHIJ".
            var id_peticion = "PROD" + shippid + remision.Remove(0, 7);




            try
            {
                var urlrequest = endpointlp;

                var client = new RestClient(urlrequest);
                // A timeout of -1 removes the request time limit, so the call waits as long as the
                // server takes.
                client.Timeout = -1;
                var request = new RestRequest(Method.POST);
                // The key read from m_configuration is sent in an apikey header, not in
                // Authorization as in the PUT methods.
                request.AddHeader("apikey", keyliverpool);
                request.AddHeader("Accept", "application/json");
                // The JSON is assembled by string concatenation. The text read from the database
                // is escaped as JSON string content; the arguments are inserted as given. The
                // base64 label goes into "etiqueta" unchanged.
                var body = "{\n\"hdr\":{\n\"remitente\":{\n\"id_solicitante\":\"" + shippid + "\",\n\"id_peticion\":  \"" + id_peticion + "\",\n\"remision\":\"" + remision + "\",\n\"referencia\":\"" + referencia + "\",\n\"centro\": \"" + centerid + "\",\n\"empresa\": \"" + companyid + "\",\n\"usuario\":\"" + shippid + "\",\n\"empresaDesc\":\"" + clsMultiRedpack.EscapeJsonText(dswarehouse["company"]) + "\",\n\"nombre_contacto_centro\":\"" + clsMultiRedpack.EscapeJsonText(dswarehouse["contact_name"]) + "\",\n\"calle_centro\": \"" + clsMultiRedpack.EscapeJsonText(dswarehouse["address_1"]) + "\",\n\"num_ext_centro\":\"SN\",\n\"num_int_centro\": \"SN\",\n\"asentamiento_centro\":\"" + clsMultiRedpack.EscapeJsonText(dswarehouse["city"]) + "\",\n\"delegacion_municipio_centro\":\"" + clsMultiRedpack.EscapeJsonText(dswarehouse["address_2"]) + "\",\n\"estado_centro\":\"" + clsMultiRedpack.EscapeJsonText(dswarehouse["state"]) + "\",\n\"cp_centro\":\"" + clsMultiRedpack.EscapeJsonText(dswarehouse["zipcode"]) + "\"\n},\n"
                    + "\"destinatario\": {\n\"nombre_cliente\":\"" + clsMultiRedpack.EscapeJsonText(dsshipping["shipping_recipient"]) + "\",\n\"email_cliente\":\"\",\n\"lada_cliente\":\"" + clsMultiRedpack.EscapeJsonText(lada) + "\",\n\"tel_cliente\":\"" + clsMultiRedpack.EscapeJsonText(dsshipping["phone"]) + "\",\n\"calle_cliente\":\"" + clsMultiRedpack.EscapeJsonText(dsshipping["shipping_address1"]) + "\",\n\"num_ext_cliente\":\"" + clsMultiRedpack.EscapeJsonText(dsshipping["shipping_address2"]) + "\",\n\"num_int_cliente\":\"SN\",\n\"edificio_cliente\":\"\",\n\"entre_calles\":\"" + clsMultiRedpack.EscapeJsonText(dsshipping["comments"]) + "\",\n\"colonia_cliente\":\"" + clsMultiRedpack.EscapeJsonText(dsshipping["shipping_neighborhood"]) + "\",\n\"delegacion_municipio_cliente\":\"" + clsMultiRedpack.EscapeJsonText(dsshipping["shipping_municipality"]) + "\",\n\"ciudad_client\":\"" + clsMultiRedpack.EscapeJsonText(dsshipping["shipping_city"]) + "\",\n\"estado_cliente\":\"" + clsMultiRedpack.EscapeJsonText(dsshipping["shipping_state"]) + "\",\n\"pais_cliente\":\"Mexico\",\n\"cp_cliente\":\"" + clsMultiRedpack.EscapeJsonText(dsshipping["zipcode"]) + "\",\n\"lat_cliente\":\"100\",\n\"lng_cliente\":\"100\"\n},\n"
                    + "\"totales\":{\n\"no_bultos\":\"" + quantity + "\",\n\"peso_total\": \"" + weight + "\"\n}\n" +
                    "},\n" +
                    "\"articulos\": [\n" +
                    "{\n" +
                    "\"unidad_medida_peso\":\"KG\",\n" +
                    "\"peso\":\"" + weight + "\",\n" +
                    "\"unidad_medida_dimension\": \"CM\",\n" +
                    "\"largo\": \"" + length + "\",\n" +
                    "\"ancho\":\"" + width + "\",\n" +
                    "\"alto\": \"" + height + "\",\n" +
                    "\"precio\": \"0\",\n" +
                    "\"lp\": \"" + shipping_id_number + "\"\n" +
                    "}\n" +
                    "],\n" +
                    "\"auth\": {\n" +
                    "\"id_solicitante\": \"" + shippid + "\",\n" +
                    "\"token\": \"\"\n" +
                    "},\n" +
                    "\"pl3\": {\n" +
                    "\"id\": \"" + clsMultiRedpack.EscapeJsonText(dsstatus["status_code"]) + "\",\n" +
                    "\"alias\": \"" + clsMultiRedpack.EscapeJsonText(dsstatus["status_code_name"]) + "\"\n" +
                    "} ,\n" +
                    "\"guiaid\": \"" + tracking_number + "\",\n" +
                    "\"etiqueta\": \"" + base64 + "\",\n" +
                    "\" guiaTipoEtiqueta\": \"PDF\"\n" +
                    "}";
                // Sent as the raw request body under the application/json content type; the body
                // is not reformatted.
                request.AddParameter("application/json", body, ParameterType.RequestBody);
                IRestResponse response = client.Execute(request);
                responseContent = response.Content;
                // If the reply doesn't map to an object, importFileContent is null, the next line
                // throws, and the catch returns null.
                AttributosResponseShippingLavelLP importFileContent = JsonConvert.DeserializeObject<AttributosResponseShippingLavelLP>(responseContent);


                // Exact, case-sensitive match. Any TipoRespuesta other than "OK" or "ERR" writes
                // nothing to the database, but the parsed object is still returned.
                if (importFileContent.TipoRespuesta == "OK")
                {
                    // Stores the service's Respuesta text as an order comment attributed to the
                    // user argument, with the current local time.
                    conexion.EjecutaConsulta("INSERT INTO sale_order_comments(sale_order_id,comment_type_id,comments,user_id,date_created) VALUES(@sale_order_id,@comment_type_id,@comments,@id_user,@fecha_create)",
     new MySqlParameter[] {
     new MySqlParameter("@sale_order_id", sale_order_id),
     new MySqlParameter("@comment_type_id", (int)1),
     new MySqlParameter("@comments", importFileContent.Respuesta),
     new MySqlParameter("@id_user", user),
     new MySqlParameter("@fecha_create", DateTime.Now)
     }, CommandType.Text);


                    // pack_id takes referencia, tying the order to the reference sent in the body.
                    conexion.EjecutaConsulta("update sale_order_header set pack_id = @referencia where sale_order_id = @sale_order_id",
new MySqlParameter[] {
new MySqlParameter("@referencia", referencia),
new MySqlParameter("@sale_order_id", sale_order_id)
}, CommandType.Text);


                    // Logged under the 10-character remision rather than the full reference. The
                    // source literal is cased differently from the one the PUT methods use, so a
                    // case-sensitive filter on source treats them as separate values.
                    conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, @date_created, @source)",
                                                new MySqlParameter[] {
                                                new MySqlParameter("@request_str", body),
                                                new MySqlParameter("@response_str", responseContent),
                                                new MySqlParameter("@purchase_order_id", remision),
                                                new MySqlParameter("@sale_order_id", sale_order_id),
                                                new MySqlParameter("@date_created", DateTime.Now),
                                                new MySqlParameter("@source", "Liverpool") }, CommandType.Text);
                }
                else if (importFileContent.TipoRespuesta == "ERR")
                {
                    // A failure reply is recorded only as an order comment; no pcg_request row is
                    // written and pack_id keeps its earlier value.
                    conexion.EjecutaConsulta("INSERT INTO sale_order_comments(sale_order_id,comment_type_id,comments,user_id,date_created) VALUES(@sale_order_id,@comment_type_id,@comments,@id_user,@fecha_create)",
     new MySqlParameter[] {
     new MySqlParameter("@sale_order_id", sale_order_id),
     new MySqlParameter("@comment_type_id", (int)1),
     new MySqlParameter("@comments", importFileContent.Respuesta),
     new MySqlParameter("@id_user", user),
     new MySqlParameter("@fecha_create", DateTime.Now)
     }, CommandType.Text);
                }


                return importFileContent;

            }
            catch (Exception ex)
            {
                // Exceptions from the request, the deserialization or the inserts return null
                // without being logged.
                return null;
            }

        }

        /// <summary>
        /// For sources wider than 11 cm, redraws every page on 10 x 20 cm pages at 90%, shifted to
        /// (-10, -10), saves them at ExportRoot\guias\{sale_order_id}.pdf and returns the file at
        /// that path as base64. Nothing is caught.
        /// </summary>
        public string ManipulatePdfFedexCoppelNew(string origenBase64, string sale_order_id)
        {


            //Ruta Base
            string RutaBase = Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf";

            //Reader en memoria de la guia
            PdfReader origen = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));
            Rectangle t = origen.GetPageSize(1);
            float xAlturaOrigen = t.Height;
            float xAnchoOrigen = t.Width;

            // Same width test as ManipulatePdfFedexCoppel: wider than about 311.8 points counts as
            // a large page.
            bool IsCarta = xAnchoOrigen > CmAUnits(11.0f);

            if (IsCarta)
            {
                Rectangle psSalida = new Rectangle(CmAUnits(10.0f), CmAUnits(20.0f));
                float xAlturaSalida = psSalida.Height;
                float xAnchoSalida = psSalida.Width;

                //Escalas
                float Escalar = xAlturaSalida / xAlturaOrigen;
                float Ancho = xAnchoSalida / xAnchoOrigen;

                //Variable de Nuevo Documento
                Document docSalida = new Document(psSalida, 0, 0, 0, 0);

                //Escribir documento
                FileStream salida = new FileStream(RutaBase, FileMode.Create);
                PdfWriter wSalida = PdfWriter.GetInstance(docSalida, salida);
                wSalida.StrictImageSequence = true;
                //Abrir el Documento
                docSalida.Open();

                int Paginas = origen.NumberOfPages;

                for (int i = 1; i <= Paginas; i++)
                {
                    docSalida.NewPage();
                    PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                    Image physicalPart = Image.GetInstance(part);
                    // 360 degrees is a full turn, so the page keeps its original orientation.
                    physicalPart.RotationDegrees = 360;
                    // At 90%, a 612-point-wide source becomes about 551 points wide, nearly twice
                    // the 283.5-point width of the output page.
                    physicalPart.ScalePercent(90);
                    physicalPart.SetAbsolutePosition(-10, -10);


                    docSalida.Add(physicalPart);
                }
                docSalida.Close();
                salida.Close();
            }



            //Enviar como base 64
            return Convert.ToBase64String(File.ReadAllBytes(RutaBase));
        }


        /// <summary>
        /// Copies only the third source page onto a landscape 20 x 10 cm page, turned 180 degrees,
        /// scaled to 68% and placed at (60, -28). Saves it at ExportRoot\guias\{sale_order_id}.pdf
        /// and returns it as base64. Any exception returns "0".
        /// </summary>
        public string ManipulatePdfPaqueteExpress(string origenBase64, string sale_order_id)
        {
            try
            {
                //Ruta Base
                string RutaBase = Properties.Settings.Default.ExportRoot + "\\guias\\" + sale_order_id + ".pdf";

                //Reader en memoria de la guia
                PdfReader origen = new PdfReader(new MemoryStream(Convert.FromBase64String(origenBase64)));
                Rectangle t = origen.GetPageSize(1);
                float xAlturaOrigen = t.Height;
                float xAnchoOrigen = t.Width;

                //Variables de Salida
                Rectangle psSalida = new Rectangle(CmAUnits(10.0f), CmAUnits(20.0f));
                // These two values describe the portrait size; Rotate() below swaps the sides, so
                // the document actually uses 566.9 x 283.5-point pages.
                float xAlturaSalida = psSalida.Height;
                float xAnchoSalida = psSalida.Width;

                //Escalas
                float Escalar = xAlturaSalida / xAlturaOrigen;
                float Ancho = xAnchoSalida / xAnchoOrigen;

                //Variable de Nuevo Documento
                Document docSalida = new Document(psSalida.Rotate(), 0, 0, 0, 0);

                //Escribir documento
                FileStream salida = new FileStream(RutaBase, FileMode.Create);
                PdfWriter wSalida = PdfWriter.GetInstance(docSalida, salida);
                wSalida.StrictImageSequence = true;
                //Abrir el Documento
                docSalida.Open();

                int Paginas = origen.NumberOfPages;

                //Generar Rotación
                for (int i = 1; i <= Paginas; i++)
                {
                    // Only page 3 is drawn. With fewer than three source pages, nothing is added
                    // to the document.
                    if (i == 3)
                    {
                        docSalida.NewPage();
                        PdfImportedPage part = wSalida.GetImportedPage(origen, i);
                        Image physicalPart = Image.GetInstance(part);
                        physicalPart.RotationDegrees = 180;
                        // 68% of a 612 x 792-point source is about 416 x 539 points, which is
                        // taller than the 283.5-point landscape page.
                        physicalPart.ScalePercent(68);
                        physicalPart.SetAbsolutePosition(60, -28);


                        docSalida.Add(physicalPart);
                    }
                }
                docSalida.Close();
                salida.Close();

                //Enviar como base 64
                return Convert.ToBase64String(File.ReadAllBytes(RutaBase));
            }
            catch (Exception ex)
            {
                // Returns "0" whatever went wrong: bad base64, an unreadable PDF or a failed file
                // write.
                return "0";
            }
        }
    }
}
