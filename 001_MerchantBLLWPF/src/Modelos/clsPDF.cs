/*
 * Stamps order details (sale order, reference, SKU, seller SKU and quantity) onto shipping-label
 * PDFs and ZPL labels supplied as base64, and also merges, splits and rasterizes those labels. The
 * PDF stamping methods read the label with iTextSharp, choose a text origin per carrier, customer
 * and page size, draw a fixed block of lines over each page and hand back base64.
 * LeeCodigoBarrasDePDF splits a label into one file per page through CreateSplitPDF, rasterizes
 * each page with Magick.NET and decodes its barcodes with ZXing. It records each decoded tracking
 * code and its page file in MySQL through the private lookup-and-insert helpers. Several methods
 * write intermediate files under the configured export root's "guias" folder, named after the sale
 * order id, so two calls for the same order reuse the same paths.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.IO;
using System.Threading;
using iTextSharp.text;
using iTextSharp.text.pdf;
using ImageMagick;
using MySqlConnector;
using ZXing;
using Image = iTextSharp.text.Image;
using Rectangle = iTextSharp.text.Rectangle;

namespace MerchantBLLWPF.Modelos
{
   /// <summary>
   /// Holds no fields, so every method works only from its arguments, the export-root setting and
   /// the database reached through clsConexion.
   /// </summary>
   public class clsPDF
    {

        /// <summary>
        /// Decodes a base64 PDF label, writes order details as 8-point Helvetica text over every
        /// page at a position chosen per carrier, customer and page size, and returns the stamped
        /// PDF as base64. If reading or stamping throws, the untouched input string is returned, so
        /// callers get a usable label either way.
        /// </summary>
        public string Base64Converter(string string_b64, string sale_order_id, string product_id, string seller_sku,
            int quantity, string carrier_name, int customer_id, string reference_order_number)
        {

            // Working folder for stamped labels; the file name comes from the sale order id, so
            // repeated calls for one order overwrite the same file.
            string filePath_nuevo = Properties.Settings.Default.ExportRoot + @"\guias";

            string FileName = sale_order_id + ".pdf";

            // Creates the folder on first use, so the write below cannot fail for a missing
            // directory.
            if (!Directory.Exists(filePath_nuevo))
                Directory.CreateDirectory(filePath_nuevo);

            // This raw copy is written before stamping and is still on disk if the try block
            // fails, because the catch returns without touching the file.
            File.WriteAllBytes(Path.Combine(filePath_nuevo, FileName), Convert.FromBase64String(string_b64));

            // Any failure from here on, including a malformed PDF or a file already in use, falls
            // through to the catch and returns the original base64.
            try
            {

                // reader will be used to read the existing pdf
                PdfReader reader = new PdfReader(Convert.FromBase64String(string_b64));

                // FileMode.Create truncates the raw copy written above; the reader works from the
                // in-memory bytes, so the stamper never reads the file it is writing.
                FileStream salida = new FileStream(Path.Combine(filePath_nuevo, FileName), FileMode.Create);
                // The stamper sends the source pages plus the added content to the file stream;
                // nothing reaches disk in final form until stamper.Close.
                PdfStamper stamper = new PdfStamper(reader, salida);

                // create the fonts
                BaseFont baseFont = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, false);

                // Looked up once per call, before the page loop, and used only for the Code 128
                // barcode in the branch keyed to customer 114; an empty string comes back when the
                // order is missing or the query fails.
                string tracking_number = BuscaTrackingNumber(sale_order_id);
                // loop through all the pages and write the text
                float x;
                // x and y are left unassigned here on purpose: every case of the switch below,
                // including default, sets both, which C# definite assignment requires before they
                // are read.
                float y;
                // iTextSharp numbers pages from 1, so the loop runs 1..NumberOfPages inclusive.
                for (int i = 1; i <= reader.NumberOfPages; i++)
                {
                    // Over-content draws above the existing page content, so the stamped text
                    // stays visible on top of the label artwork.
                    PdfContentByte copy = stamper.GetOverContent(i);
                    // Opens a PDF text object; every branch below must reach EndText before the
                    // barcode image is added, because images cannot be placed inside a text
                    // object.
                    copy.BeginText();
                    copy.SetFontAndSize(baseFont, 8);


                    // Page size is in PDF points with the origin at the bottom-left corner, so
                    // larger y values place text higher on the page.
                    Rectangle size = reader.GetPageSize(i);
                    float width = size.Width;
                    float height = size.Height;

                    
                    // Uppercasing lets the case labels match any input casing; it is repeated for
                    // each page but has no further effect after the first pass.
                    carrier_name = carrier_name.ToUpper();
                    // Picks the lower-left origin of the text block. Most cases use a fixed point,
                    // some refine it by customer_id or by page width and height, and unknown
                    // carriers get the size-based default.
                    switch (carrier_name)
                    {
                        // Pages under 300 points in both directions are treated as small labels
                        // here and get a low-left origin (10, 87); larger pages depend on the
                        // customer.
                        case "COORDINADORA":
                            if (width < 300 && height < 300)
                            {

                                x = 10;
                                y = 78+9;
                            }
                            else
                            {
                                // Customer 113 gets a high origin (390, 680) because its block is
                                // repeated downward once per unit in the output branch below.
                                if (customer_id == 113)
                                {
                                    x = 390;
                                    y = 680;
                                }
                                else
                                {
                                    x = 50;
                                    y = 500;
                                }
                            }
                            break;

                        // Two case labels share one fixed position; the same stacking of labels is
                        // used for other groups further down.
                        case "MERCADOENVIOS":
                        case "MEL DISTRIBUTION":
                            x = 50;
                            y = 200;
                            break;

                        case "ESTÁNDAR A DOMICILIO":
                            x = 175;
                            y = 350;
                            break;

                        case "ENVÍA ESTÁNDAR":
                            x = 175;
                            y = 170;
                            break;

                        case "ENVIA":
                            x = 500;
                            y = 600;
                            break;

                        case "FALABELLA":
                        case "LINIO":
                        case "FLOTA LINIO":
                            x = 300;
                            y = 600;
                            break;

                        // Customers 111 and 101 share the left origin (50, 50); every other
                        // customer for this carrier starts at x = 250.
                        case "SERVIENTREGA":

                            if (customer_id == 111 || customer_id == 101)
                            {
                                x = 50;
                                y = 50;
                            }
                            else
                            {
                                x = 250;
                                y = 50;
                            }

                            break;

                        // Customer 114 is moved to (470, 40) so the text sits beside the barcode
                        // that its output branch adds at (120, 5).
                        case "TCC":

                            if (customer_id == 114)
                            {
                                x = 470;
                                y = 40;
                            }
                            else
                            {
                                x = 250;
                                y = 50;
                            }

                            break;

                        // Customer 23 depends on page width: wider than 600 points gives (38,
                        // 121), anything else (15, 130); customers 113 and 111 share (140, 50),
                        // and the rest get (10, 5).
                        case "DEPRISA":
                            if (customer_id == 23)
                            {
                                if (width> 600)
                                {
                                    x = 38;
                                    y = 121;
                                }
                                else
                                {
                                    x = 15;
                                    y = 130;
                                }
                            }
                            else if (customer_id == 113)
                            {
                                x = 140;
                                y = 50;
                            }

                            else if (customer_id == 111)
                            {
                                x = 140;
                                y = 50;
                            }
                            else
                            {
                                x = 10;
                                y = 5;
                            }

                            break;

                        // Default origin: for a 612 x 792 portrait page, 612 is not over 800 so x
                        // = 170, and 792 is over 450 so y = 660. For an 842 x 595 landscape page,
                        // x = 842 - 470 = 372 and y = 660.
                        default:
                            // Keeps the block 470 points from the right edge on very wide pages
                            // instead of using a fixed column.
                            x = (width) > 800 ? width - 470 : (float) 170;
                            y = (height) > 450 ? (float) 660 : (float) 90;
                            break;
                    }
                    
                    // Passed as the rotation angle of ShowTextAligned, so every line is drawn
                    // horizontally.
                    Int32 adj = 0;
                    // Output branches are tested in this order, so a small page from the first
                    // carrier takes this single-line layout even for customer 113, matching the
                    // small-page origin chosen above.
                    if (carrier_name.ToUpper() == "COORDINADORA" && (width < 300 && height < 300))
                    {
                        // The reference goes 140 points to the right and 13 points above the
                        // summary line, since the small label has room for only two lines.
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "Reference: " + reference_order_number, x + 140, y + 13, (float)adj);
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "SO: " + sale_order_id + " QTY: " + quantity.ToString() + " SKU: " + product_id + " " + seller_sku, x, y, (float)adj);
                        copy.EndText();
                    }
                    else if (carrier_name.ToUpper() == "COORDINADORA" && customer_id == 113)
                    {
                        // A quantity of exactly 1 draws one four-line block at y+10..y+40; the
                        // sale order and quantity share the top line.
                        if (quantity == 1)
                        {
                            copy.ShowTextAligned(Element.ALIGN_LEFT, "Reference: " + reference_order_number, x, y + 10, (float)adj);
                            copy.ShowTextAligned(Element.ALIGN_LEFT, "SKU: " + product_id, x, y + 20, (float)adj);
                            copy.ShowTextAligned(Element.ALIGN_LEFT, seller_sku, x, y + 30, (float)adj);
                            copy.ShowTextAligned(Element.ALIGN_LEFT, "SO: " + sale_order_id + "  -  QTY: " + quantity.ToString(), x, y + 40, (float)adj);
                            copy.EndText();
                        }
                        // For a quantity above 1, the same block is drawn once per unit, each copy
                        // 187 points lower. With y = 680 and quantity 3, the blocks start at 690,
                        // 503 and 316. A quantity of 0 or below matches neither test and draws
                        // nothing on the page.
                        if (quantity > 1)
                        {
                            // Every copy repeats the full quantity in its text rather than a unit
                            // counter, so all copies read the same.
                            for (int j = 1; j <= quantity; j++)
                            { 
                                copy.ShowTextAligned(Element.ALIGN_LEFT, "Reference: " + reference_order_number, x, y + 10, (float)adj);
                                copy.ShowTextAligned(Element.ALIGN_LEFT, "SKU: " + product_id, x, y + 20, (float)adj);
                                copy.ShowTextAligned(Element.ALIGN_LEFT, seller_sku, x, y + 30, (float)adj);
                                copy.ShowTextAligned(Element.ALIGN_LEFT, "SO: " + sale_order_id + "  -  QTY: " + quantity.ToString(), x, y + 40, (float)adj);
                                // The 187-point step moves to the next copy; large quantities can
                                // push y below zero, and that text falls off the page.
                                y = y - 187;
                            }
                            copy.EndText();
                        }
                    }
                    else if (carrier_name.ToUpper() == "SERVIENTREGA")
                    {
                            // Five lines stacked upward 10 points apart: the sale order at y and
                            // the quantity at y+40, the same layout as the generic branch at the
                            // end.
                            copy.ShowTextAligned(Element.ALIGN_LEFT, "SO: " + sale_order_id, x, y , (float)adj);
                            copy.ShowTextAligned(Element.ALIGN_LEFT, "Reference: " + reference_order_number, x, y + 10, (float)adj);
                            copy.ShowTextAligned(Element.ALIGN_LEFT, "SKU: " + product_id, x, y + 20, (float)adj);
                            copy.ShowTextAligned(Element.ALIGN_LEFT, seller_sku, x, y + 30, (float)adj);
                            copy.ShowTextAligned(Element.ALIGN_LEFT, "QTY: " + quantity.ToString(), x, y + 40, (float)adj);
                            copy.EndText();
                    }
                    else if (carrier_name.ToUpper() == "DEPRISA" && (width < 500 && height < 500))
                    {
                        // Pages under 500 points both ways for this carrier get one long line,
                        // with the reference last; this test comes before the customer-23 test, so
                        // small customer-23 pages also land here.
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "SO: " + sale_order_id + " QTY: " + quantity.ToString() + " SKU: " + product_id + " " + seller_sku + " Reference: " + reference_order_number, x, y, (float)adj);
                        copy.EndText();
                    }

                    else if (carrier_name.ToUpper() == "DEPRISA" && customer_id == 23)
                    {
                        // Larger customer-23 pages also get the single combined line, at the
                        // width-dependent origin chosen in the switch.
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "SO: " + sale_order_id + " QTY: " + quantity.ToString() + " SKU: " + product_id + " " + seller_sku + " Reference: " + reference_order_number, x, y, (float)adj);
                        copy.EndText();
                    }

                    else if (carrier_name.ToUpper() == "TCC" && customer_id == 114)
                    { 
                        // Fixed barcode origin near the bottom-left corner, independent of the
                        // text origin.
                        Int32 x1 = 120;
                        Int32 y1 = 5;


                        // The text block is written and closed with EndText before the barcode
                        // image is added below.
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "SO: " + sale_order_id, x, y , (float)adj);
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "Reference: " + reference_order_number, x, y + 10, (float)adj);
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "SKU: " + product_id, x, y + 20, (float)adj);
                        copy.ShowTextAligned(Element.ALIGN_LEFT, seller_sku, x, y + 30, (float)adj);
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "QTY: " + quantity.ToString(), x, y + 40, (float)adj);
                        copy.EndText();

                        // CODIGO DE BARRAS
                        Barcode128 bc = new Barcode128
                        {
                            Code = tracking_number,
                            CodeType = Barcode.CODE128
                        };
                        // Builds the Code 128 image from the tracking number looked up before the
                        // loop; the null colors leave the library defaults in place.
                        Image img = bc.CreateImageWithBarcode(copy, null, null);
                        // The absolute position is the image's lower-left corner in page points.
                        img.SetAbsolutePosition(x1, y1);
                        // Scales the barcode to fit within 130 x 100 points while keeping its
                        // proportions.
                        img.ScaleToFit(130, 100);
                        copy.AddImage(img);
                    }
                    else
                    {
                        // Generic layout for every other carrier and customer combination: five
                        // lines rising from (x, y) in 10-point steps.
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "SO: " + sale_order_id, x, y, (float)adj);
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "Reference: " + reference_order_number, x, y + 10, (float)adj);
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "SKU: " + product_id, x, y + 20, (float)adj);
                        copy.ShowTextAligned(Element.ALIGN_LEFT, seller_sku, x, y + 30, (float)adj);
                        copy.ShowTextAligned(Element.ALIGN_LEFT, "QTY: " + quantity.ToString(), x, y + 40, (float)adj);
                        copy.EndText();
                    }
                }

                // Closing the stamper writes the finished PDF into the file stream; the file is
                // then read back, so this must happen before the read below.
                stamper.Close();
                salida.Close();
                reader.Close();

                // The result comes from the file on disk rather than from memory, so it reflects
                // exactly what the stamper wrote.
                string base64 = Convert.ToBase64String(File.ReadAllBytes(Path.Combine(filePath_nuevo, FileName)));
                // Blocks the calling thread for 250 ms before returning.
                Thread.Sleep(250);
                return base64;
            }
            catch (Exception e)
            {
                // On any failure the caller receives the original label unchanged and cannot tell
                // that stamping failed.
                return string_b64;
            }
        }
        /// <summary>
        /// Adds order details to ZPL labels supplied as base64. A single label is returned as raw
        /// ZPL text; several labels joined by '|' are returned as their processed texts, each
        /// followed by '|'. Lines are copied through, except that five field lines are inserted
        /// right after the line that holds the BILL SENDER field. On any exception the original
        /// base64 input is returned instead.
        /// </summary>
        public string Base64ConverterZPL(string string_b64, string sale_order_id, string product_id, string seller_sku,
            int quantity, string carrier_name, int customer_id, string reference_order_number)
        {
            // Number of '|'-separated segments; input with no '|' gives one segment.
            int cuenta = 0;
            string filePath_nuevo = Properties.Settings.Default.ExportRoot + @"\guias";
            string FileName = "";
            cuenta = string_b64.Split('|').Length;
            if (cuenta==1)
            {
                // The decoded label is staged in a .zpl file named after the order and then read
                // back line by line.
                FileName = sale_order_id + ".zpl";
                if (!Directory.Exists(filePath_nuevo))
                    Directory.CreateDirectory(filePath_nuevo);

                File.WriteAllBytes(Path.Combine(filePath_nuevo, FileName), Convert.FromBase64String(string_b64));

                try
                {
                    string text = "";

                    // Reading through a StreamReader splits the label on its line endings, so the
                    // marker test below works per line.
                    using (StreamReader sr = new StreamReader(Path.Combine(filePath_nuevo, FileName)))
                    { 
                        // Peek returns -1 at end of stream, which ends the loop once every line
                        // has been read.
                        while (sr.Peek() >= 0)
                        {
                            string zpl_linea = sr.ReadLine();
                            // Empty lines are dropped from the output.
                            if (zpl_linea.Length > 0)
                            {
                                // The marker is one exact field command; a label without it passes
                                // through with no order data added.
                                if (zpl_linea.Contains("^FO478,262^AdN,0,0^FWN^FH^FDBILL SENDER^FS"))
                                {
                                    // The marker is kept and followed by five fields at x = 360,
                                    // stepping down from row 882 to 962 in 20-dot steps (882, 902,
                                    // 922, 942, 962), each closed by ^FS so it prints as its own
                                    // field.
                                    text += zpl_linea.Replace("^FO478,262^AdN,0,0^FWN^FH^FDBILL SENDER^FS", "^FO478,262^AdN,0,0^FWN^FH^FDBILL SENDER^FS\n^FO360,882^AdN,0,0^FWN^FH^FDSO:" + sale_order_id + "^FS\n^FO360,902^AdN,0,0^FWN^FH^FDREFERENCE:" + reference_order_number + "^FS\n^FO360,922^AdN,0,0^FWN^FH^FDSKU:" + product_id + "^FS\n^FO360,942^AdN,0,0^FWN^FH^FDSELLER_SKU:" + seller_sku + "^FS\n^FO360,962^AdN,0,0^FWN^FH^FDQTY:" + quantity.ToString() + "^FS") + "\n";
                                }
                                else
                                {
                                    // Lines that already carry one of the five inserted field
                                    // prefixes are dropped, so a label stamped once and processed
                                    // again ends with a single set of order fields.
                                    if (zpl_linea.Contains("^FO360,882^AdN,0,0^FWN^FH^FDSO:") || zpl_linea.Contains("^FO360,902^AdN,0,0^FWN^FH^FDREFERENCE:") || zpl_linea.Contains("^FO360,922^AdN,0,0^FWN^FH^FDSKU:") || zpl_linea.Contains("^FO360,942^AdN,0,0^FWN^FH^FDSELLER_SKU:") || zpl_linea.Contains("^FO360,962^AdN,0,0^FWN^FH^FDQTY:"))
                                    {

                                    }
                                    else
                                    {
                                        // Each kept line gets "\n", so the output ends with a
                                        // newline.
                                        text += zpl_linea + "\n";
                                    }
                                }
                            }
                        }
                    }
                    Thread.Sleep(250);
                    // Here the return value is plain ZPL text, not base64, while the catch below
                    // returns the base64 input.
                    return text;
                }
                catch (Exception e)
                {
                    // A bad base64 segment or a file error returns the caller's original string.
                    return string_b64;
                }

            }
            else
            {


                // Each segment is meant to be one base64-encoded label.
                string[] strValues = string_b64.Split('|');
                
                string text = "";

                // All segments share one output string; a failure in any segment discards the work
                // done so far and returns the whole input.
                foreach (string right_label in strValues)
                {
                    if (!Directory.Exists(filePath_nuevo))
                        Directory.CreateDirectory(filePath_nuevo);
                    // Every segment reuses the same file name, so each one overwrites the previous
                    // segment's staging file.
                    FileName = sale_order_id + ".zpl";
                    // Segments of 10 characters or fewer, such as the empty piece left by a
                    // trailing '|', are skipped and add nothing to the output.
                    if (right_label.Length>10)
                    { 
                    // Decoding and writing sit outside the try, so a segment that is not valid
                    // base64 throws to the caller instead of returning the input.
                    File.WriteAllBytes(Path.Combine(filePath_nuevo, FileName), Convert.FromBase64String(right_label));
                    try
                    {
                        using (StreamReader sr = new StreamReader(Path.Combine(filePath_nuevo, FileName)))
                        {
                            while (sr.Peek() >= 0)
                            {
                                string zpl_linea = sr.ReadLine();
                                if (zpl_linea.Length > 0)
                                {
                                    if (zpl_linea.Contains("^FO478,262^AdN,0,0^FWN^FH^FDBILL SENDER^FS"))
                                    {
                                        // Same insertion as in the single-label path, but this
                                        // path does not filter out order fields left from an
                                        // earlier run.
                                        text += zpl_linea.Replace("^FO478,262^AdN,0,0^FWN^FH^FDBILL SENDER^FS", "^FO478,262^AdN,0,0^FWN^FH^FDBILL SENDER^FS\n^FO360,882^AdN,0,0^FWN^FH^FDSO:" + sale_order_id + "^FS\n^FO360,902^AdN,0,0^FWN^FH^FDREFERENCE:" + reference_order_number + "^FS\n^FO360,922^AdN,0,0^FWN^FH^FDSKU:" + product_id + "^FS\n^FO360,942^AdN,0,0^FWN^FH^FDSELLER_SKU:" + seller_sku + "^FS\n^FO360,962^AdN,0,0^FWN^FH^FDQTY:" + quantity.ToString() + "^FS") + "\n";
                                    }
                                    else
                                    {
                                        text += zpl_linea + "\n";
                                    }
                                }
                            }
                        }
                        Thread.Sleep(250);
                            // A '|' follows every processed segment. With labels A and B the
                            // result is "A-lines\n|B-lines\n|", a trailing separator included.
                            text += "|";
                        }
                    catch (Exception e)
                    {
                        // Returns the whole original multi-label input, not only the segment that
                        // failed.
                        return string_b64;
                    }
                }

            }
            // The combined text of the multi-label branch, not re-encoded as base64.
            return text;
            }
        }

        /// <summary>
        /// In-memory stamping of a base64 PDF that returns the stamped PDF as base64, or the input
        /// on failure. Carrier names are matched case-sensitively, which is why some carriers
        /// appear under more than one spelling, and every carrier gets the same five-line block.
        /// </summary>
        public string Base64Convert(string string_b64, string sale_order_id, string product_id, string seller_sku,
     int quantity, string carrier_name, int customer_id, string reference_order_number)
        {
            try
            {
                // The label is decoded straight from the string; nothing is written to disk in
                // this method.
                PdfReader reader = new PdfReader(Convert.FromBase64String(string_b64));
                MemoryStream memoryStream = new MemoryStream();
                // Stamped output goes to the memory stream, which is read after the stamper is
                // closed.
                PdfStamper stamper = new PdfStamper(reader, memoryStream);
                BaseFont baseFont = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, false);
                float x;
                float y;
                for (int i = 1; i <= reader.NumberOfPages; i++)
                {
                    PdfContentByte copy = stamper.GetOverContent(i);
                    copy.BeginText();
                    copy.SetFontAndSize(baseFont, 8);

                    Rectangle size = reader.GetPageSize(i);
                    float width = size.Width;
                    float height = size.Height;
                    // No uppercasing here, so only the exact spellings in the case labels match;
                    // any other spelling takes the size-based default.
                    switch (carrier_name)
                    {
                        case "PAQUETEXPRESS":
                            x = 200;
                            y = 570;
                            break;

                        case "CARSSA":
                            x = 500;
                            y = 90;
                            break;

                        case "SENDEX":
                            x = 450;
                            y = 440;
                            break;

                        // Two spellings of the same carrier share one nested switch on
                        // customer_id; customers not listed get (240, 570).
                        case "FEDEX":
                        case "Fedex":
                            switch (customer_id)
                            {
                                case 100:
                                    x = 300;
                                    y = 600;
                                    break;
                                case 102:
                                    x = 200;
                                    y = 150;
                                    break;
                                case 80:
                                    x = 100;
                                    // Customer 80's y depends on page height: a 4 x 6 inch label
                                    // (288 x 432 points) is under 450, so y = 90; a letter page
                                    // (792) gives y = 480.
                                    y = (height < 450) ? 90 : 480;
                                    break;
                                case 96:
                                    x = 240;
                                    y = 570;
                                    break;
                                case 103:
                                    x = 180;
                                    y = 450;
                                    break;
                                default:
                                    x = 240;
                                    y = 570;
                                    break;
                            }
                            break;

                        case "Express":
                            x = 190;
                            y = 210;
                            break;

                        case "DHL  a sucursal":
                        case "Paquetexpress normal a domicilio":
                        case "FedEx Express Saver":
                        case "FedEx a sucursal":
                        case "MEL Distribution":
                            x = 170;
                            y = 360;
                            break;

                        case "ESTAFETA":
                        case "Estafeta Estándar Domicilio":
                            x = 170;
                            y = 400;
                            break;

                        case "DHL":
                            x = 230;
                            y = 300;
                            break;

                        case "REDPACK":
                            x = 200;
                            y = 350;
                            break;
                        case "1":
                            x = 200;
                            y = 50;
                            break;
                        case "99Min":
                            x = 220;
                            y = 400;
                            break;
                        // An empty carrier name has its own fixed position instead of the
                        // size-based default.
                        case "":
                            x = 230;
                            y = 300;
                            break;
                        // Same formula as in Base64Converter: x is width - 470 on pages wider than
                        // 800 points, else 170; y is 660 on pages taller than 450, else 90.
                        default:
                            x = (width) > 800 ? width - 470 : (float)170;
                            y = (height) > 450 ? (float)660 : 90;
                            break;
                    }
                    // Lines rise in 10-point steps: sale order at y, reference at y+10, SKU at
                    // y+20, seller SKU at y+30 and quantity at y+40.
                    copy.ShowTextAligned(Element.ALIGN_LEFT, "SO: " + sale_order_id, x, y, 0);
                    copy.ShowTextAligned(Element.ALIGN_LEFT, "Reference: " + reference_order_number, x, y + 10, 0);
                    copy.ShowTextAligned(Element.ALIGN_LEFT, "SKU: " + product_id, x, y + 20, 0);
                    copy.ShowTextAligned(Element.ALIGN_LEFT, seller_sku, x, y + 30, 0);
                    copy.ShowTextAligned(Element.ALIGN_LEFT, "QTY: " + quantity.ToString(), x, y + 40, 0);
                    copy.EndText();
                }

                // Closing the stamper also closes the memory stream; MemoryStream.ToArray still
                // returns the written bytes after the stream is closed.
                stamper.Close();
                reader.Close();
                string base64 = Convert.ToBase64String(memoryStream.ToArray());

                return base64;
            }
            catch (Exception e)
            {
                // Failures give back the original label, as in Base64Converter.
                return string_b64;
            }
        }

        /// <summary>
        /// Treats a file as a PDF when any of its first three text lines contains the "%PDF-"
        /// header marker. The argument is a file path, not base64.
        /// </summary>
        public bool ValidaPDF(string targetPDF)
        {
            try
            {
                // Opening the file as text inside the try means a missing or locked file returns
                // false instead of throwing.
                using (StreamReader sr = new StreamReader(targetPDF))
                {
                    int cuenta = 0;
                    while (sr.Peek() >= 0)
                    {
                        string zpl_linea = sr.ReadLine();
                        if (zpl_linea.Length > 0)
                        {
                            // The marker may sit anywhere in the line, so leading bytes before
                            // "%PDF-" are tolerated.
                            if (zpl_linea.Contains("%PDF-"))
                            {
                                return true;
                            }
                        }

                        // Empty lines count toward the three-line limit too.
                        cuenta += 1;

                        // Reads at most three lines, so large files are not scanned to the end.
                        if (cuenta == 3)
                        {
                            break;
                        }
                    }
                    // Reached when the first three lines, or a shorter whole file, hold no marker.
                    return false;
                }

            }
            catch (Exception e)
            {
                // Any read error is reported as "not a PDF".
                return false;
            }
        }

        /// <summary>
        /// Writes one PDF to targetPDF holding every page of each base64 PDF in archivos, in array
        /// order. For the carrier named in the comparison below, each input is first rasterized and
        /// rebuilt page by page; any other carrier's pages are copied as they are.
        /// </summary>
        public void CreateMergedPDF(string targetPDF, string[] archivos, string carrier)
        {
            // FileMode.Create replaces any existing target, and the using block closes the stream
            // once the document is done.
            using (FileStream stream = new FileStream(targetPDF, FileMode.Create))
            {

                // The comparison ignores case under the current culture, so any casing of the name
                // takes the raster path.
                if (string.Compare(carrier, "Estafeta", StringComparison.CurrentCultureIgnoreCase) == 0)
                {
                    // The raster path starts a letter-size document; PdfCopy adds the pages that
                    // follow.
                    Document document = new Document(PageSize.Letter);
                    PdfCopy pdf = new PdfCopy(document, stream);
                    document.Open();

                    // Each entry is decoded from base64 and read as a set of page images, one
                    // collection per input document.
                    foreach (string bases in archivos)
                    using (MagickImageCollection collection = new MagickImageCollection())
                    {

                        // Pages are rendered at 300 x 300 dpi in monochrome, so the output pages
                        // are pure black-and-white images.
                        collection.Read(Convert.FromBase64String(bases), new MagickReadSettings
                        {
                            Density = new Density(300, 300),
                            UseMonochrome = true,
                            Compression = CompressionMethod.LZMA
                        });

                        // Each rendered page is re-encoded as a one-page PDF in memory and then
                        // imported by PdfCopy.
                        foreach (IMagickImage<byte> item in collection)
                        {
                            //Note that twice the memory usage is used (Take care of that fat images!)
                            MemoryStream memoryStream = new MemoryStream();

                            // Magick.NET writes the page image as a PDF; the bytes are handed to a
                            // PdfReader in the block that follows.
                            item.Write(memoryStream, MagickFormat.Pdf);

                            { PdfReader pagina = new PdfReader(memoryStream.GetBuffer()); for (int n = 1; n <= pagina.NumberOfPages; n++) pdf.AddPage(pdf.GetImportedPage(pagina, n)); }
                        }
                    }
                    // Closing the document finishes the PDF structure in the target file.
                    document.Close();
                }
                else
                {

                    // Plain path: pages are imported straight from the source PDFs with no
                    // rasterizing.
                    Document document = new Document();
                    PdfCopy pdf = new PdfCopy(document, stream);
                    document.Open();

                    // Entries are base64 strings, not paths; one that cannot be decoded throws out
                    // of this method with the target file already created.
                    foreach (string bases in archivos)
                    {
                        // Every page of each source is appended before the next source is read, so
                        // page order follows the input array.
                        PdfReader reader = new PdfReader(Convert.FromBase64String(bases));
                        for (int n = 1; n <= reader.NumberOfPages; n++) pdf.AddPage(pdf.GetImportedPage(reader, n));
                        reader.Close();
                    }

                    document.Close();
                }
            }
        }
        /// <summary>
        /// Reads the barcodes on each page of a base64 label for one sale order and stores each
        /// tracking code it finds, together with that page's PDF, in the tracking tables. It acts
        /// only for customer 100; for any other customer, or on any exception, it returns the
        /// input. In the multi-order case it returns the page that belongs to sale_order_id.
        /// </summary>
        public string LeeCodigoBarrasDePDF(string origenBase64, string sale_order_id, int user_id)
        {
            // Starts as the input and is replaced only in the multi-order branch, so the other
            // paths return the original label.
            string base64 = origenBase64;
            try
            {
                clsConexion oConx = new clsConexion();

                // Reads the order header to decide the customer, carrier and whether the label
                // covers several orders.
                DataTable dtDatos = oConx.TraeDataTable(
                    "SELECT customer_id, carrier_id, shipment_provider, reference_order_number, count_items, sale_order_id, tracking_number FROM sale_order_header WHERE sale_order_id=@sale_order_id",
                    new MySqlParameter[] { new MySqlParameter("@sale_order_id", sale_order_id) }, CommandType.Text);

                // An unknown sale_order_id leaves the table empty, and indexing row 0 throws into
                // the outer catch, which returns the input.
                DataRow row = dtDatos.Rows[0];

                // The whole barcode flow runs only for customer 100; other customers skip straight
                // to the return.
                if (Int32.Parse(row["customer_id"].ToString()) == 100)
                using (MagickImageCollection imageCollection = new MagickImageCollection())
                {
                    // Each page becomes one image at 300 dpi, monochrome and uncompressed, which
                    // the barcode reader decodes below.
                    imageCollection.Read(Convert.FromBase64String(origenBase64), new MagickReadSettings
                    {
                        Density = new Density(300, 300),
                        UseMonochrome = true,
                        Compression = CompressionMethod.NoCompression
                    });

                    // Per-page PDF files on disk; lista_pdf[i] holds page i + 1, so index i lines
                    // up with imageCollection[i].
                    string[] lista_pdf = CreateSplitPDF(origenBase64, sale_order_id);

                    // Orders with fewer than two items are treated as single orders and read page
                    // by page.
                    if (Int32.Parse(row["count_items"].ToString()) < 2) //No es multiorden
                    {
                        // A single-order label with only one page is not scanned, so nothing is
                        // recorded for it.
                        if (imageCollection.Count > 1)
                        {
                            for (int i = 0; i < imageCollection.Count; i++)
                            {
                                MemoryStream memoryStream = new MemoryStream();
                                // The page is re-encoded as PNG so that System.Drawing can build
                                // the Bitmap the ZXing reader needs.
                                imageCollection[i].Write(memoryStream, MagickFormat.Png);

                                BarcodeReader reader = new BarcodeReader();
                                // DecodeMultiple returns every barcode found on the page.
                                Result[] results = reader.DecodeMultiple(new Bitmap(memoryStream));

                                foreach (Result result in results)
                                {
                                    // For carrier 5 only barcode texts starting with "JJD" count
                                    // as tracking codes, and each is stored whole.
                                    if (Int32.Parse(row["carrier_id"].ToString()) == 5)
                                    {
                                        // More than one matching barcode on a page stores each of
                                        // them against the same page file.
                                        if (result.Text.StartsWith("JJD"))
                                        {
                                            BuscaShippingLabelInfo(sale_order_id, result.Text, user_id, Int32.Parse(row["carrier_id"].ToString()));
                                            InsertaBase64(sale_order_id, result.Text, lista_pdf[i]);
                                            // Guarda archivo
                                        }
                                    }
                                    else
                                    {
                                        // For other carriers, texts of 100 characters or more are
                                        // ignored; the tracking code is the 12 characters starting
                                        // at index 22.
                                        if (result.Text.Length < 100)
                                        {
                                            // Substring(22, 12) needs at least 34 characters: a
                                            // 40-character text gives characters 22..33, while a
                                            // 30-character text throws, and the outer catch stops
                                            // all further processing.
                                            BuscaShippingLabelInfo(sale_order_id, result.Text.Substring(22, 12), user_id, Int32.Parse(row["carrier_id"].ToString()));
                                            InsertaBase64(sale_order_id, result.Text.Substring(22, 12), lista_pdf[i]);
                                            // Guarda archivo
                                        }
                                    }
                                }
                            }
                        }
                    }
                    else // Es multiorden
                    {
                        // Finds the sibling orders whose reference shares everything but its last
                        // two characters, with one row per order detail line. For example,
                        // "A1234-01" becomes the pattern "A1234-%". Sorting by sale_order_id
                        // decides which pages each order takes.
                        DataTable splitOrdenes = oConx.TraeDataTable("SELECT H.customer_id, H.carrier_id, H.shipment_provider, H.reference_order_number, H.count_items, H.sale_order_id, D.quantity FROM sale_order_header H JOIN sale_order_detail D ON H.sale_order_id = D.sale_order_id WHERE H.reference_order_number LIKE @reference_order_number ORDER BY H.sale_order_id; ",
                            new MySqlParameter[] { new MySqlParameter("@reference_order_number", row["reference_order_number"].ToString().Substring(0, row["reference_order_number"].ToString().Length - 2) + "%") }, CommandType.Text);

                        // Page cursor shared across all sibling orders; it advances once per unit
                        // of quantity.
                        Int32 cuenta = 0;
                        // Pages are given out in order: each detail row takes as many consecutive
                        // pages as its quantity. Quantities 2 and 1 map pages 0-1 to the first row
                        // and page 2 to the second.
                        foreach (DataRow splitOrdenesRow in splitOrdenes.Rows)
                        {
                            // If the quantities add up to more pages than the label has,
                            // imageCollection[cuenta] throws and the outer catch returns base64 as
                            // it stands.
                            for (int i = 0; i < Int32.Parse(splitOrdenesRow["quantity"].ToString()); i++)
                            {
                                MemoryStream memoryStream = new MemoryStream();
                                // The page for the current unit is rasterized to PNG for decoding,
                                // as in the single-order branch.
                                imageCollection[cuenta].Write(memoryStream, MagickFormat.Png);

                                BarcodeReader reader = new BarcodeReader();
                                Result[] results = reader.DecodeMultiple(new Bitmap(memoryStream));
                                // Pages that belong to the requested order replace the return
                                // value, so when that order has several pages the last one is
                                // returned.
                                if (string.Compare(sale_order_id, splitOrdenesRow["sale_order_id"].ToString(), StringComparison.CurrentCultureIgnoreCase) == 0)
                                    base64 = Convert.ToBase64String(File.ReadAllBytes(lista_pdf[cuenta]));

                                // Set when a newly recorded tracking code is found, and used to
                                // stop scanning the rest of this page's barcodes.
                                bool tracking = false;
                                foreach (Result result in results)
                                {
                                    // Tracking codes are picked with the same rules as above:
                                    // whole "JJD" texts for carrier 5, otherwise 12 characters
                                    // from index 22 of texts under 100 characters.
                                    if (Int32.Parse(row["carrier_id"].ToString()) == 5)
                                    {
                                        if (result.Text.StartsWith("JJD"))
                                        {
                                            // Checks the tracking number across all orders, so a
                                            // code already stored under any order returns false.
                                            tracking = BuscaShippingLabelInfoXTrackingNumber(splitOrdenesRow["sale_order_id"].ToString(), result.Text, user_id, Int32.Parse(row["carrier_id"].ToString()));
                                            InsertaBase64(splitOrdenesRow["sale_order_id"].ToString(), result.Text, lista_pdf[cuenta]);
                                            // Guarda archivo
                                            if (tracking)
                                            {
                                                // Only the first newly inserted code on a page is
                                                // kept; a code that was already known does not stop
                                                // the loop, so a later barcode can still be
                                                // recorded.
                                                break;
                                            }
                                        }
                                    }
                                    else
                                    {
                                        // A short text still reaches the Substring below and
                                        // throws, which ends the whole method through the outer
                                        // catch.
                                        if (result.Text.Length < 100)
                                        {
                                            tracking = BuscaShippingLabelInfoXTrackingNumber(splitOrdenesRow["sale_order_id"].ToString(), result.Text.Substring(22, 12), user_id, Int32.Parse(row["carrier_id"].ToString()));
                                            InsertaBase64(splitOrdenesRow["sale_order_id"].ToString(), result.Text.Substring(22, 12), lista_pdf[cuenta]);
                                            // Guarda archivo
                                            if (tracking)
                                            {
                                                break;
                                            }
                                        }
                                    }
                                }
                                // Advances to the next page once per unit, whether or not a code
                                // was found on it.
                                cuenta++;
                            }
                        }
                    }
                }

            }
            catch (Exception ex)
            {
                // The exception message is read but not logged or returned; the method falls
                // through to return base64.
                string str_error = ex.Message;
            }
            // Either the original input or the requested order's page file re-read as base64.
            return base64;
        }

        /// <summary>
        /// Writes each page of a base64 PDF to its own file, "{sale_order_id}_{page}.pdf", in the
        /// export "guias" folder, and returns the paths in page order. On an exception it returns
        /// the paths written up to that point, which may be none.
        /// </summary>
        public string[] CreateSplitPDF(string origenBase64, string sale_order_id)
        {

            // Filled as pages are written, so the partial list survives a failure in the loop.
            List<String> lista_archivos = new List<String>();
            try
            {
                // This method does not create the folder; it relies on it already existing.
                string filePath_nuevo = Properties.Settings.Default.ExportRoot + @"\guias";

                PdfReader reader = new PdfReader(Convert.FromBase64String(origenBase64));

                Int32 total_paginas = reader.NumberOfPages;

                // Pages are numbered from 1, so the first file ends in "_1.pdf" and sits at index
                // 0 of the result.
                for (int i = 1; i <= reader.NumberOfPages; i++)
                {
                    string path = Path.Combine(filePath_nuevo, sale_order_id + "_" + i + ".pdf");
                    // Each file takes the size of its own page, so mixed page sizes are preserved.
                    Document document = new Document(reader.GetPageSize(i));
                    FileStream salida = new FileStream(path, FileMode.Create);
                    PdfCopy writer = new PdfCopy(document, salida);
                    document.Open();

                    // The page is imported from the shared reader and added as the only page of
                    // the new document.
                    PdfImportedPage page = writer.GetImportedPage(reader, i);
                    writer.AddPage(page);
                    document.Close();
                    salida.Close();

                    writer.Close();

                    // A path is added only after its document is closed, so listed files are
                    // complete.
                    lista_archivos.Add(path);

                    Thread.Sleep(250);
                }
            }
            catch (Exception exc)
            {

            }

            // Callers index this array by page position, as LeeCodigoBarrasDePDF does.
            return lista_archivos.ToArray();
        }

        /// <summary>
        /// Rasterizes a base64 PDF at 300 dpi in monochrome, rebuilds each page image as a PDF page
        /// inside a letter-size document and returns the result as base64, or the string "0" if
        /// anything fails.
        /// </summary>
        public string ConviertePDFEditable(string origenBase64)
        {

            try
            {
                // The combined PDF is built in memory; nothing is written to disk.
                MemoryStream stream = new MemoryStream();
                Document document = new Document(PageSize.Letter);
                PdfCopy pdf = new PdfCopy(document, stream);
                document.Open();

                MagickImageCollection collection = new MagickImageCollection();

                // Each page of the input becomes one monochrome image in the collection.
                collection.Read(Convert.FromBase64String(origenBase64), new MagickReadSettings
                {
                    Density = new Density(300, 300),
                    UseMonochrome = true,
                    Compression = CompressionMethod.LZMA
                });

                // Page order is preserved, since images are added in the order they were read.
                foreach (IMagickImage<byte> item in collection)
                {

                    MemoryStream memoryStream = new MemoryStream();
                    // Each image is written as a one-page PDF and imported into the combined
                    // document in the block below.
                    item.Write(memoryStream, MagickFormat.Pdf);

                    { PdfReader pagina = new PdfReader(memoryStream.GetBuffer()); for (int n = 1; n <= pagina.NumberOfPages; n++) pdf.AddPage(pdf.GetImportedPage(pagina, n)); }
                }
                // Disposes the image collection before closing the document and encoding the
                // result.
                collection.Dispose();

                document.Close();

                string base64 = Convert.ToBase64String(stream.ToArray());

                // ToArray works after document.Close has closed the stream.
                return base64;
            }
            catch (Exception e)
            {
                // "0" signals failure instead of the input, unlike the stamping methods, so
                // callers must test for it.
                return "0";
            }
        }

        /// <summary>
        /// Same raster-and-rebuild flow as ConviertePDFEditable, but each image is shrunk to fit
        /// 100 x 100 pixels before conversion, and the document page size is 1016 x 2032 points. It
        /// returns the rebuilt PDF as base64, or "0" on failure.
        /// </summary>
        public string ConviertePDFEditableShopee(string origenBase64)
        {

            try
            {
                MemoryStream stream = new MemoryStream();
                // Custom document size in points, given as width 1016 by height 2032.
                Rectangle pagesize = new Rectangle(1016, 2032);

                Document document = new Document(pagesize);
                PdfCopy pdf = new PdfCopy(document, stream);
                document.Open();

                MagickImageCollection collection = new MagickImageCollection();

                collection.Read(Convert.FromBase64String(origenBase64), new MagickReadSettings
                {
                    Density = new Density(300, 300),
                    UseMonochrome = true,
                    Compression = CompressionMethod.LZMA
                });

                foreach (IMagickImage<byte> item in collection)
                {

                    MemoryStream memoryStream = new MemoryStream();
                    // Target box for the resize below.
                    int width = 100;
                    int heigth = 100;

                    // ImageMagick's resize fits the image inside the 100 x 100 box and keeps its
                    // aspect ratio, so a 1200 x 1800 page becomes about 67 x 100.
                    item.Resize((uint)width, (uint)heigth);
                    item.Write(memoryStream, MagickFormat.Pdf);


                    { PdfReader pagina = new PdfReader(memoryStream.GetBuffer()); for (int n = 1; n <= pagina.NumberOfPages; n++) pdf.AddPage(pdf.GetImportedPage(pagina, n)); }
                }
                // The collection is disposed only on success; on an exception the catch returns
                // first.
                collection.Dispose();

                document.Close();

                string base64 = Convert.ToBase64String(stream.ToArray());

                return base64;
            }
            catch (Exception e)
            {
                // Failure is reported as "0", as in ConviertePDFEditable.
                return "0";
            }
        }

        /// <summary>
        /// Reads the tracking_number column of one order header; used by Base64Converter for the
        /// barcode.
        /// </summary>
        private string BuscaTrackingNumber(string sale_order_id)
        {
            clsConexion oConx = new clsConexion();
            try
            {
                DataTable dtTrackingNumber = oConx.TraeDataTable(
                    "SELECT tracking_number FROM sale_order_header WHERE sale_order_id=@sale_order_id",
                    new MySqlParameter[] { new MySqlParameter("@sale_order_id", sale_order_id) }, CommandType.Text);

                // No matching row gives an empty string instead of throwing.
                string tracking_number = dtTrackingNumber.Rows.Count > 0 ? dtTrackingNumber.Rows[0]["tracking_number"].ToString() : string.Empty;

                return tracking_number;
            }
            catch (Exception e)
            {
                // Query failures are hidden behind an empty string, so callers cannot tell a
                // missing order from a database error.
                return "";
            }
        }


        /// <summary>
        /// Stamps an embedded PNG resource at the point (50, 50) on every page of a base64 PDF
        /// label and returns the result as base64, or the input on failure. The file handling and
        /// write order are the same as in Base64Converter.
        /// </summary>
        public string AgregaImagen(string string_b64, string sale_order_id, string product_id, string seller_sku,
    string quantity, string carrier_name, string customer_id)
            {
            
            // Same working folder and file name as Base64Converter, so both methods overwrite one
            // file per order.
            string filePath_nuevo = Properties.Settings.Default.ExportRoot + @"\guias";
            
            // Convierte pdf
            string FileName = sale_order_id + ".pdf";
            
            if (!Directory.Exists(filePath_nuevo))
                Directory.CreateDirectory(filePath_nuevo);

            // The raw decoded label is written first and then overwritten by the stamped output
            // below.
            File.WriteAllBytes(Path.Combine(filePath_nuevo, FileName), Convert.FromBase64String(string_b64));

            try
            {

                // reader will be used to read the existing pdf
                PdfReader reader = new PdfReader(Convert.FromBase64String(string_b64));

                // FileMode.Create truncates the raw copy; the reader works from the decoded bytes
                // in memory, not from the file.
                FileStream salida = new FileStream(Path.Combine(filePath_nuevo, FileName), FileMode.Create);
                PdfStamper stamper = new PdfStamper(reader, salida);

                // create the fonts
                BaseFont baseFont = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, false);

                // One image is added per page; the text font created above is not drawn with here.
                for (int i = 1; i <= reader.NumberOfPages; i++)
                {
                    PdfContentByte copy = stamper.GetOverContent(i);
                    
                    Rectangle size = reader.GetPageSize(i);
                    float width = size.Width;
                    float height = size.Height;

                    // The resource bitmap is converted to PNG bytes and loaded fresh on every
                    // page.
                    var rappi_image = iTextSharp.text.Image.GetInstance(Properties.Resources.ToBytes(Properties.Resources.Rappi_Transparente, System.Drawing.Imaging.ImageFormat.Png));

                    // The lower-left corner sits 50 points from the left and bottom edges; the
                    // image keeps its native size.
                    rappi_image.SetAbsolutePosition(50, 50);
                    copy.AddImage(rappi_image, false);
                }

                stamper.Close();
                salida.Close();
                reader.Close();

                // The output is read back from disk after the stamper, its file stream and the
                // reader are closed.
                string base64 = Convert.ToBase64String(File.ReadAllBytes(Path.Combine(filePath_nuevo, FileName)));
                Thread.Sleep(250);
                return base64;
            }
            catch (Exception e)
            {
                // Any failure returns the unmodified label, as in Base64Converter.
                return string_b64;
            }
        }

        /// <summary>
        /// Inserts one shipping_label_info row for this order and tracking code unless that pair is
        /// already stored, so calling it twice with the same pair adds only one row.
        /// </summary>
        private void BuscaShippingLabelInfo(string sale_order_id, string codigo, Int32 user_id, Int32 carrier_id)
        {
            clsConexion oConx = new clsConexion();
            // The duplicate check needs both the order and the tracking number to match.
            DataTable dtDatos = oConx.TraeDataTable(
                "SELECT * FROM shipping_label_info WHERE sale_order_id=@sale_order_id AND tracking_number=@tracking_number",
                new MySqlParameter[]
                {
                    new MySqlParameter("@sale_order_id", sale_order_id),
                    new MySqlParameter("@tracking_number", codigo)
                },
                CommandType.Text);

            // New rows get cost 0, shipment type 1 and the server's NOW() time; carrier id 5 is
            // stored as "DHL" and any other id as "Fedex", in both the carrier and service fields.
            if (dtDatos.Rows.Count == 0)
                oConx.EjecutaConsulta(
                    "INSERT INTO shipping_label_info (sale_order_id, tracking_number, carrier_name, service_type, shipment_cost, shipment_type, user_id, date_created) VALUES(@sale_order_id, @tracking_number, @carrier_name, @service_type, 0, 1, @user_id, NOW()) ",
                    new MySqlParameter[]
                    {
                        new MySqlParameter("@sale_order_id", sale_order_id),
                        new MySqlParameter("@tracking_number", codigo),
                        new MySqlParameter("@carrier_name", carrier_id == 5 ? "DHL" : "Fedex"),
                        new MySqlParameter("@service_type", carrier_id == 5 ? "DHL" : "Fedex"),
                        new MySqlParameter("@user_id", user_id)
                    },
                    CommandType.Text);
        }

        /// <summary>
        /// Like BuscaShippingLabelInfo, except that the duplicate check uses only the tracking
        /// number, and it reports whether a row was inserted. It returns true only the first time a
        /// code is seen under any order.
        /// </summary>
        private bool BuscaShippingLabelInfoXTrackingNumber(string sale_order_id, string codigo, Int32 user_id, Int32 carrier_id)
        {
            clsConexion oConx = new clsConexion();
            // Because only the tracking number is checked, a code already stored under another
            // order is not inserted again for this one.
            DataTable dtDatos = oConx.TraeDataTable(
                "SELECT * FROM shipping_label_info WHERE tracking_number=@tracking_number",
                new MySqlParameter[] { new MySqlParameter("@tracking_number", codigo) },
                CommandType.Text);

            // Same inserted values as BuscaShippingLabelInfo.
            if (dtDatos.Rows.Count == 0)
            {
                oConx.EjecutaConsulta(
                    "INSERT INTO shipping_label_info (sale_order_id, tracking_number, carrier_name, service_type, shipment_cost, shipment_type, user_id, date_created) VALUES(@sale_order_id, @tracking_number, @carrier_name, @service_type, 0, 1, @user_id, NOW()) ",
                    new MySqlParameter[]
                    {
                        new MySqlParameter("@sale_order_id", sale_order_id),
                        new MySqlParameter("@tracking_number", codigo),
                        new MySqlParameter("@carrier_name", carrier_id == 5 ? "DHL" : "Fedex"),
                        new MySqlParameter("@service_type", carrier_id == 5 ? "DHL" : "Fedex"),
                        new MySqlParameter("@user_id", user_id)
                    },
                    CommandType.Text);
                // A false result tells the caller the code was already known and lets it keep
                // scanning that page.
                return true; // Retorna true si es la primera vez
            }
            else
                return false;
        }

        /// <summary>
        /// Stores the file at path archivo as base64 against a tracking code: it inserts a row when
        /// the code is new and otherwise updates the stored base64.
        /// </summary>
        private void InsertaBase64(string sale_order_id, string codigo, string archivo)
        {
            clsConexion oConx = new clsConexion();
            // The existence check looks only at the tracking number.
            DataTable dtDatos = oConx.TraeDataTable(
                "SELECT * FROM sale_order_tracking_number WHERE tracking_number=@tracking_number",
                new MySqlParameter[] { new MySqlParameter("@tracking_number", codigo) },
                CommandType.Text);

            // The file is read from disk at this point, so it must still exist when this runs.
            if (dtDatos.Rows.Count == 0)
                oConx.EjecutaConsulta(
                    "INSERT INTO sale_order_tracking_number (sale_order_id, tracking_number, tracking_base64, date_created) VALUES (@sale_order_id, @tracking_number, @tracking_base64, NOW())",
                    new MySqlParameter[]
                    {
                        new MySqlParameter("@sale_order_id", sale_order_id),
                        new MySqlParameter("@tracking_number", codigo),
                        new MySqlParameter("@tracking_base64", Convert.ToBase64String(File.ReadAllBytes(archivo)))
                    },
                    CommandType.Text);
            else
                oConx.EjecutaConsulta(
                    "UPDATE sale_order_tracking_number SET tracking_base64=@tracking_base64 WHERE sale_order_id=@sale_order_id AND tracking_number=@tracking_number",
                    new MySqlParameter[]
                    {
                        new MySqlParameter("@sale_order_id", sale_order_id),
                        new MySqlParameter("@tracking_number", codigo),
                        new MySqlParameter("@tracking_base64", Convert.ToBase64String(File.ReadAllBytes(archivo)))
                    },
                    CommandType.Text);
        }

        /// <summary>
        /// Writes ZPL text to the given path, replacing any existing file, and returns true on
        /// success; on any error it prints the exception to the console and returns false.
        /// </summary>
        public bool CreateFileZPL(string zpl, string path)
        {
            string filePath_nuevo = path;
            try
            {
                // Deleting first means the old content is fully replaced; File.CreateText would
                // also truncate an existing file.
                if (File.Exists(filePath_nuevo))
                {
                    File.Delete(filePath_nuevo);
                }

                // File.CreateText writes UTF-8 without a byte-order mark and fails if the folder
                // does not exist; that failure lands in the catch.
                using (StreamWriter sw = File.CreateText(filePath_nuevo))
                {
                    // WriteLine adds a line terminator after the ZPL text.
                    sw.WriteLine(zpl);
                }
                return true;
            }
            catch(Exception err)
            {
                // The error goes only to the console; the caller sees just the false result.
                Console.WriteLine(err.ToString());
                return false;
            }
        }
    }
}
