/*
 * Fetches order and shipping-label data from a remote marketplace API and reshapes label PDFs for
 * printing. GetOrder and GetLabel first find the order in the database through clsConexion. They
 * then sign the request by hashing a public key, the current local timestamp and a private key
 * with SHA-256, and deserialize the JSON reply into clsPedidoClaro or clsGuiaClaro.
 * ActualizaEstatus writes a fetched order status back into sale_order_header. The ManipulatePdf
 * methods decode a base64 label, place its pages as scaled images on a 10 by 20 cm page, save the
 * result under ExportRoot\guias named after the sale order, and return the saved file as base64.
 * Errors are caught and turned into null, 0 or the string "0".
 */
using MerchantBLLWPF.Modelos;
using Newtonsoft.Json;
using RestSharp;
using System;
using System.Data;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using System.IO;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace MerchantBLLWPF.Modelos
{
    /// <summary>
    /// Holds no fields, so each call builds its own connection object and HTTP client and does not
    /// depend on earlier calls.
    /// </summary>
    public class mdlClaro
    {
        /// <summary>
        /// Looks up the order's cs_id in m_claroshoporderitem, then requests the order detail for
        /// that id. Any exception returns null instead of propagating, including the one thrown
        /// when no row matches and Rows[0] is read.
        /// </summary>
        public clsPedidoClaro GetOrder(String pedido)
        {
            try
            {
                clsConexion objConexion = new clsConexion();
                DataTable dt = objConexion.TraeDataTable("SELECT * FROM m_claroshoporderitem WHERE claroshop_order_number=@pedido", new MySqlConnector.MySqlParameter[]
                {
                    new MySqlConnector.MySqlParameter("@pedido", pedido)
                }, CommandType.Text);
                DataRow dataRow = dt.Rows[0];

                string uDate = "";
                // Produces a timestamp in the form yyyy-MM-ddTHH:mm:ss. T is not a custom format
                // letter, so it is emitted as a literal. The same string is hashed and also placed
                // in the URL.
                uDate = DateTime.Now.ToString("yyyy-MM-dd") + DateTime.Now.ToString("THH") + DateTime.Now.ToString(":mm") + DateTime.Now.ToString(":ss");
                SHA256 mySHA256 = SHA256.Create();
                // The signed input is the public key, then the timestamp, then the private key, in
                // that order. Changing the order or the format of uDate changes the signature.
                byte[] hashValue = mySHA256.ComputeHash(Encoding.UTF8.GetBytes("YOUR_CLAROSHOP_PUBLIC_KEY" + uDate + "YOUR_CLAROSHOP_PRIVATE_KEY"));
                StringBuilder builder = new StringBuilder();
                foreach (byte c in hashValue)
                {
                    // x2 writes each byte as two lowercase hex digits, so the 32-byte SHA-256 hash
                    // becomes a 64-character string.
                    builder.Append(c.ToString("x2"));
                }

                // The path carries the public key, the hex signature and the timestamp in that
                // order, followed by a query that asks for the detail of the order whose number is
                // the cs_id from the database row.
                var client = new RestClient(Properties.Settings.Default.ClaroShopApiUrl + "/apicm/v1/YOUR_CLAROSHOP_PUBLIC_KEY/" + builder?.ToString() + "/" + uDate + "/pedidos?action=detallepedido&nopedido=" + dataRow["cs_id"]?.ToString());
                var request = new RestRequest("", Method.GET, DataFormat.Json);
                request.Timeout = 0;
                request.ReadWriteTimeout = 0;
                IRestResponse response = client.Execute(request);

                // The response body is mapped straight onto clsPedidoClaro; a body with a
                // different shape produces an object with unset members or an exception, and an
                // exception leads to null.
                clsPedidoClaro rtpedido = JsonConvert.DeserializeObject<clsPedidoClaro>(response.Content);

                return rtpedido;
            }
            catch (Exception ex)
            {
                return null;
            }
        }

        /// <summary>
        /// Copies pedido.estatuspedido.estatus into shipping_status for every sale_order_header row
        /// whose reference_order_number equals referencia. Returns the affected-row count reported
        /// by clsConexion. A null pedido or any database error is swallowed and gives 0.
        /// </summary>
        public int ActualizaEstatus(clsPedidoClaro pedido, String referencia)
        {
            int actualiza = 0;
            try
            {
                clsConexion objConexion = new clsConexion();
                actualiza = objConexion.EjecutaConsulta("UPDATE sale_order_header SET shipping_status = @shipping_status WHERE reference_order_number=@reference_order_number", new MySqlConnector.MySqlParameter[]
                {
                    new MySqlConnector.MySqlParameter("@shipping_status", pedido.estatuspedido.estatus),
                    new MySqlConnector.MySqlParameter("@reference_order_number", referencia)
                }, CommandType.Text);
            }
            catch (Exception ex)
            {
            }
            return actualiza;
        }

        /// <summary>
        /// Finds the marketplace item id for the order and the tracking number for sale_order_id,
        /// then requests the label attachment for that id and tracking number. Returns null on any
        /// exception, including when either query returns no rows.
        /// </summary>
        public clsGuiaClaro GetLabel(String pedido, int customer_id, String sale_order_id)
        {
            try
            {
                clsConexion objConexion = new clsConexion();
                DataTable dt = new DataTable();
                // customer_id 80 reads the cs_id columns of m_claroshoporderitem. Every other
                // value reads the sr_id columns of m_searsorderitem and later adds a canal
                // parameter to the URL.
                if (customer_id == 80)
                {
                    // The count subquery counts the item's own row, so the ">= 1" test drops only
                    // rows whose cs_id is NULL. The conditions on b in WHERE drop items with no
                    // matching header, even though the join is a LEFT JOIN. GROUP BY collapses the
                    // result to one row per order number.
                    dt = objConexion.TraeDataTable(@"SELECT 
                    (SELECT count(z.cs_id) 
                    FROM m_claroshoporderitem AS z 
                    WHERE a.cs_id = z.cs_id ) AS count,
                    a.cs_id, 
                    a.claroshop_order_number, 
                    a.estatus, 
                    a.guia, 
                    a.estatus_guia,
                    b.sale_order_id,
                    b.date_add,
                    b.tracking_number
                    FROM m_claroshoporderitem AS a
                    LEFT JOIN
                    sale_order_header AS b ON a.claroshop_order_number = b.reference_order_number
                    WHERE 
                    (SELECT count(z.cs_id) FROM m_claroshoporderitem AS z WHERE a.cs_id = z.cs_id) >= 1 
                    AND b.date_add >= '2019-09-04' AND b.reference_order_number = @pedido GROUP BY b.reference_order_number ORDER BY a.estatus", new MySqlConnector.MySqlParameter[]
                    {
                        new MySqlConnector.MySqlParameter("@pedido", pedido)
                    }, CommandType.Text);
                }
                else
                {
                    // Mirror of the query above for the other item table, keyed by sr_id and
                    // sears_order_number.
                    dt = objConexion.TraeDataTable(@"SELECT 
                    (SELECT count(z.sr_id) 
                    FROM m_searsorderitem AS z 
                    WHERE a.sr_id = z.sr_id ) AS count,
                    a.sr_id, 
                    a.sears_order_number, 
                    a.estatus, 
                    a.guia, 
                    a.estatus_guia,
                    b.sale_order_id,
                    b.date_add,
                    b.tracking_number
                    FROM m_searsorderitem AS a
                    LEFT JOIN
                    sale_order_header AS b ON a.sears_order_number = b.reference_order_number
                    WHERE 
                    (SELECT count(z.sr_id) FROM m_searsorderitem AS z WHERE a.sr_id = z.sr_id) >= 1 
                    AND b.date_add >= '2019-09-04' AND b.reference_order_number = @pedido GROUP BY b.reference_order_number ORDER BY a.estatus", new MySqlConnector.MySqlParameter[]
                    {
                        new MySqlConnector.MySqlParameter("@pedido", pedido)
                    }, CommandType.Text);
                }
                

                // Only the first row's id is used. The tracking_number column selected here is not
                // read, because the next query supplies it.
                DataRow dataRow = dt.Rows[0];

                // The tracking number comes from the header matched by sale_order_id, not from the
                // header matched by the order number above, so the two arguments must refer to the
                // same order.
                DataTable dt2 = objConexion.TraeDataTable("select tracking_number from sale_order_header where sale_order_id = @sale_order_id", new MySqlConnector.MySqlParameter[]
                {
                    new MySqlConnector.MySqlParameter("@sale_order_id", sale_order_id)
                }, CommandType.Text);
                DataRow d2 = dt2.Rows[0];

                // Same signing scheme as in GetOrder: timestamp, SHA-256 over public key,
                // timestamp and private key, then lowercase hex.
                string uDate = "";
                uDate = DateTime.Now.ToString("yyyy-MM-dd") + DateTime.Now.ToString("THH") + DateTime.Now.ToString(":mm") + DateTime.Now.ToString(":ss");
                SHA256 mySHA256 = SHA256.Create();
                byte[] hashValue = mySHA256.ComputeHash(Encoding.UTF8.GetBytes("YOUR_CLAROSHOP_PUBLIC_KEY" + uDate + "YOUR_CLAROSHOP_PRIVATE_KEY"));
                StringBuilder builder = new StringBuilder();
                
                foreach (byte c in hashValue)
                {
                    builder.Append(c.ToString("x2"));
                }
                string cnl = "";
                // Empty for customer 80. Otherwise the URL gains &canal=SR, which matches the
                // choice of item table above.
                if (customer_id == 80)
                {
                    cnl = "";
                }
                else
                {
                    cnl = "&canal=SR";
                }

                // Path ends in Anexos/{item id}, where the id is cs_id or sr_id depending on
                // customer_id. The query carries the tracking number, a fixed mensajeria value and
                // the optional canal suffix.
                var client = new RestClient(Properties.Settings.Default.ClaroShopApiUrl + "/apicm/v1/YOUR_CLAROSHOP_PUBLIC_KEY/" + builder?.ToString() + "/" + uDate + "/Anexos/" + (customer_id == 80 ? dataRow["cs_id"] : dataRow["sr_id"])?.ToString() + "?guia=" + d2["tracking_number"]?.ToString() + "&mensajeria=fedex" + cnl);
                var request = new RestRequest("", Method.GET, DataFormat.Json);
                request.Timeout = 0;
                request.ReadWriteTimeout = 0;
                IRestResponse response = client.Execute(request);

                // Any deserialization failure is caught below and returns null.
                clsGuiaClaro rtpedido = JsonConvert.DeserializeObject<clsGuiaClaro>(response.Content);

                return rtpedido;
            }
            catch (Exception ex)
            {
                return null;
            }
        }

        /// <summary>
        /// Re-lays a base64 PDF label onto 10 x 20 cm pages, one output page for each input page.
        /// Saves it to ExportRoot\guias\{sale_order_id}.pdf, replacing any earlier file with that
        /// name, and returns the saved bytes as base64. Any failure returns "0", so callers must
        /// check for that value before decoding the result.
        /// </summary>
        public string ManipulatePdf(String origenBase64, String sale_order_id)
        {
            try
            {
                // The guias folder must already exist; otherwise the FileStream below throws and
                // the method returns "0".
                String dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                byte[] pdfBytes = Convert.FromBase64String(origenBase64);
                // Only the first page's size is read, and that size decides the scaling branch for
                // every page.
                Rectangle tamPagIn = new iTextSharp.text.pdf.PdfReader(new MemoryStream(pdfBytes)).GetPageSize(1);
                float altoPagIn = tamPagIn.Height;
                float anchoPagIn = tamPagIn.Width;

                // About 283.46 by 566.93 points; see CmAUnits.
                Rectangle pageSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                // Zero margins let SetAbsolutePosition coordinates run from the page's bottom-left
                // corner.
                Document document = new Document(pageSize, 0, 0, 0, 0);
                document.AddAuthor("Lormelix");
                document.AddCreator("Merchant Ultimate");
                document.AddKeywords("guia, merchant, lormelix, pedido, " + sale_order_id);
                document.AddSubject("Guia pedido " + sale_order_id);
                document.AddTitle("Guia pedido " + sale_order_id);

                FileStream salida = new FileStream(dest, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(document, salida);
                // Keeps each image in the order it is added to the document.
                writer.StrictImageSequence = true;

                document.Open();

                // A second reader over the same bytes supplies the pages to import; the first
                // reader is used only to measure page one.
                PdfReader reader = new PdfReader(new MemoryStream(pdfBytes));
                int n = reader.NumberOfPages;

                for (int page = 1; page <= n; page++)
                {
                    // iText ignores NewPage on a page that is still empty, so the first call does
                    // not leave a blank page.
                    document.NewPage();
                    PdfImportedPage importedPage = writer.GetImportedPage(reader, page);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(importedPage);
                    // A first page exactly 792 points wide is scaled to 98% and shifted left 30
                    // and down 50 points. Other widths are scaled to 130% at the origin. Example:
                    // 792 x 0.98 = 776.16 points, much wider than the 283.46-point page, so
                    // anything past the right edge is not shown.
                    if (anchoPagIn == 792)
                    {
                        instance.ScalePercent(98f);
                       instance.SetAbsolutePosition(-30, -50); 
                    }
                    else
                    {
                        instance.ScalePercent(130f);
                        instance.SetAbsolutePosition(0, 0);
                    }
                    document.Add(instance);
                }

                document.Close();
                // The document is closed first so iText finishes writing, then the stream is
                // closed so the file can be read back.
                salida.Close();

                

                // Returns the saved file, not an in-memory buffer, so the output on disk and the
                // returned string match.
                return Convert.ToBase64String(File.ReadAllBytes(dest));
            }
            catch (Exception ex)
            {
                return "0";
            }
        }
        /// <summary>
        /// Same steps as ManipulatePdf except for the scale of the non-792 branch. It writes to the
        /// same file path, so calling both for one sale order keeps only the later output.
        /// </summary>
        public string ManipulatePdfFedexClaro(String origenBase64, String sale_order_id)
        {
            try
            {

                String dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";
                

                byte[] pdfBytes = Convert.FromBase64String(origenBase64);
                Rectangle tamPagIn = new iTextSharp.text.pdf.PdfReader(new MemoryStream(pdfBytes)).GetPageSize(1);
                float altoPagIn = tamPagIn.Height;
                float anchoPagIn = tamPagIn.Width;

                Rectangle pageSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                Document document = new Document(pageSize, 0, 0, 0, 0);
                document.AddAuthor("Lormelix");
                document.AddCreator("Merchant Ultimate");
                document.AddKeywords("guia, merchant, lormelix, pedido, " + sale_order_id);
                document.AddSubject("Guia pedido " + sale_order_id);
                document.AddTitle("Guia pedido " + sale_order_id);

                FileStream salida = new FileStream(dest, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(document, salida);
                writer.StrictImageSequence = true;

                document.Open();

                PdfReader reader = new PdfReader(new MemoryStream(pdfBytes));
                int n = reader.NumberOfPages;

                for (int page = 1; page <= n; page++)
                {
                    document.NewPage();
                    PdfImportedPage importedPage = writer.GetImportedPage(reader, page);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(importedPage);
                    // A 792-wide first page gets the same 98% scale and (-30,-50) offset as in
                    // ManipulatePdf.
                    if (anchoPagIn == 792)
                    {
                        instance.ScalePercent(98f);
                        instance.SetAbsolutePosition(-30, -50);
                    }
                    else
                    {
                        // Other widths are placed at natural size instead of the 130% used in
                        // ManipulatePdf.
                        instance.ScalePercent(100f);
                        instance.SetAbsolutePosition(0, 0);
                    }
                    document.Add(instance);
                }
                document.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(dest));
            }
            catch (Exception ex)
            {
                return "0";
            }
        }

        /// <summary>
        /// Same pipeline without the width check: every page is placed at 100%, 15 points left and
        /// 110 points above the bottom edge.
        /// </summary>
        public string ManipulatePdfShopeeEstafeta(String origenBase64, String sale_order_id)
        {
            try
            {

                String dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";


                byte[] pdfBytes = Convert.FromBase64String(origenBase64);
                Rectangle tamPagIn = new iTextSharp.text.pdf.PdfReader(new MemoryStream(pdfBytes)).GetPageSize(1);
                float altoPagIn = tamPagIn.Height;
                float anchoPagIn = tamPagIn.Width;

                Rectangle pageSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                Document document = new Document(pageSize, 0, 0, 0, 0);
                document.AddAuthor("Lormelix");
                document.AddCreator("Merchant Ultimate");
                document.AddKeywords("guia, merchant, lormelix, pedido, " + sale_order_id);
                document.AddSubject("Guia pedido " + sale_order_id);
                document.AddTitle("Guia pedido " + sale_order_id);

                FileStream salida = new FileStream(dest, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(document, salida);
                writer.StrictImageSequence = true;

                document.Open();

                PdfReader reader = new PdfReader(new MemoryStream(pdfBytes));
                int n = reader.NumberOfPages;

                for (int page = 1; page <= n; page++)
                {
                    document.NewPage();
                    PdfImportedPage importedPage = writer.GetImportedPage(reader, page);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(importedPage);
                   
                    instance.ScalePercent(100f);
                    // Raising the image by 110 points leaves the bottom strip of the 566.93-point
                    // page empty and pushes the top 110 points of a page-height source past the
                    // top edge.
                    instance.SetAbsolutePosition(-15, 110);

                    document.Add(instance);
                }
                document.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(dest));
            }
            catch (Exception ex)
            {
                return "0";
            }
        }
        /// <summary>
        /// Same pipeline as ManipulatePdfShopeeEstafeta, but pages are shrunk to 96% and kept flush
        /// with the left edge at 110 points up.
        /// </summary>
        public string ManipulatePdfShopeeExpress(String origenBase64, String sale_order_id)
        {
            try
            {

                String dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";


                byte[] pdfBytes = Convert.FromBase64String(origenBase64);
                Rectangle tamPagIn = new iTextSharp.text.pdf.PdfReader(new MemoryStream(pdfBytes)).GetPageSize(1);
                float altoPagIn = tamPagIn.Height;
                float anchoPagIn = tamPagIn.Width;

                Rectangle pageSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                Document document = new Document(pageSize, 0, 0, 0, 0);
                document.AddAuthor("Lormelix");
                document.AddCreator("Merchant Ultimate");
                document.AddKeywords("guia, merchant, lormelix, pedido, " + sale_order_id);
                document.AddSubject("Guia pedido " + sale_order_id);
                document.AddTitle("Guia pedido " + sale_order_id);

                FileStream salida = new FileStream(dest, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(document, salida);
                writer.StrictImageSequence = true;

                document.Open();

                PdfReader reader = new PdfReader(new MemoryStream(pdfBytes));
                int n = reader.NumberOfPages;

                for (int page = 1; page <= n; page++)
                {
                    document.NewPage();
                    PdfImportedPage importedPage = writer.GetImportedPage(reader, page);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(importedPage);

                    instance.ScalePercent(96f);
                    instance.SetAbsolutePosition(0, 110);

                    document.Add(instance);
                }
                document.Close();
                salida.Close();

                return Convert.ToBase64String(File.ReadAllBytes(dest));
            }
            catch (Exception ex)
            {
                return "0";
            }
        }
        /// <summary>
        /// Same pipeline with every page scaled to 95% and shifted 10 points left, with no
        /// dependence on the input width.
        /// </summary>
        public string ManipulatePdfSears(String origenBase64, String sale_order_id)
        {
            try
            {
                string dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                byte[] pdfBytes = Convert.FromBase64String(origenBase64);
                Rectangle tamPagIn = new iTextSharp.text.pdf.PdfReader(new MemoryStream(pdfBytes)).GetPageSize(1);
                float altoPagIn = tamPagIn.Height;
                float anchoPagIn = tamPagIn.Width;

                Rectangle pageSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float altoPagEmb = pageSize.Height;
                float anchoPagEmb = pageSize.Width;
                float altoPag = altoPagEmb / altoPagIn;
                float anchoPag = anchoPagEmb / anchoPagIn;

                Document document = new Document(pageSize, 0, 0, 0, 0);
                document.AddAuthor("Lormelix");
                document.AddCreator("Merchant Ultimate");
                document.AddKeywords("guia, merchant, lormelix, pedido, " + sale_order_id);
                document.AddSubject("Guia pedido " + sale_order_id);
                document.AddTitle("Guia pedido " + sale_order_id);

                FileStream salida = new FileStream(dest, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(document, salida);
                writer.StrictImageSequence = true;

                document.Open();

                PdfReader reader = new PdfReader(new MemoryStream(pdfBytes));
                int n = reader.NumberOfPages;

                for (int page = 1; page <= n; page++)
                {
                    document.NewPage();
                    PdfImportedPage importedPage = writer.GetImportedPage(reader, page);
                    iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(importedPage);
                    instance.ScalePercent(95);
                    instance.SetAbsolutePosition(-10, 0);
                    document.Add(instance);
                }

                document.Close();
                salida.Close();



                return Convert.ToBase64String(File.ReadAllBytes(dest));
            }
            catch (Exception ex)
            {
                return "0";
            }
        }

       /// <summary>
       /// Builds a landscape page and copies only page three of the input, turned upside down. No
       /// metadata is added here, unlike the other PDF methods.
       /// </summary>
       public string ManipulatePdfPaqueteExpress(String origenBase64, String sale_order_id)
        {
            try
            {
                string dest = Properties.Settings.Default.ExportRoot + @"\guias\" + sale_order_id + ".pdf";

                byte[] pdfBytes = Convert.FromBase64String(origenBase64);
                Rectangle tamPagIn = new iTextSharp.text.pdf.PdfReader(new MemoryStream(pdfBytes)).GetPageSize(1);
                float altoPagIn = tamPagIn.Height;
                float anchoPagIn = tamPagIn.Width;

                Rectangle pageSize = new Rectangle(CmAUnits(10), CmAUnits(20));
                float altoPagEmb = pageSize.Height;
                float anchoPagEmb = pageSize.Width;
                float altoPag = altoPagEmb / altoPagIn;
                float anchoPag = anchoPagEmb / anchoPagIn;

                // Rotate swaps the sides, giving about 566.93 by 283.46 points.
                Document document = new Document(pageSize.Rotate(), 0, 0, 0, 0);

                FileStream salida = new FileStream(dest, FileMode.Create);
                PdfWriter writer = PdfWriter.GetInstance(document, salida);
                writer.StrictImageSequence = true;

                document.Open();

                PdfReader reader = new PdfReader(new MemoryStream(pdfBytes));
                int n = reader.NumberOfPages;

                for (int page = 1; page <= n; page++)
                {
                    // Only page three is taken. An input with fewer than three pages produces a
                    // document with no page added.
                    if (page == 3)
                    {
                        document.NewPage();
                        PdfImportedPage importedPage = writer.GetImportedPage(reader, page);
                        iTextSharp.text.Image instance = iTextSharp.text.Image.GetInstance(importedPage);
                        // The page is turned 180 degrees, scaled to 68%, then placed 60 points
                        // right and 28 points below the bottom edge, so its lowest strip is cut
                        // off.
                        instance.RotationDegrees = 180;
                        instance.ScalePercent(68f);
                        instance.SetAbsolutePosition(60, -28);

                        document.Add(instance);
                    }
                }

                document.Close();
                salida.Close();



                return Convert.ToBase64String(File.ReadAllBytes(dest));
            }
            catch (Exception ex)
            {
                return "0";
            }
        }

        /// <summary>
        /// Converts centimetres to PDF points: 2.54 cm per inch and 72 points per inch. Example: 10
        /// / 2.54 x 72 = about 283.46.
        /// </summary>
        private float CmAUnits(float cm)
        {
            return (cm / 2.54f) * 72.0f;
        }
    }
}
