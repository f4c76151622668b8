/*
 * Builds small PDF labels and reads them back in order to check clsPDF, which stamps order data on
 * carrier labels, splits and merges pages, converts pages to images, reads barcodes, and patches
 * ZPL text. Etiqueta writes a PDF of given size and text with iTextSharp; Texto and Hojas read
 * results with PdfPig, so the checks do not depend on the library under test. MiraklTests reuses
 * these three helpers as well. Most tests also expect the result written under TestDb.Guias() with
 * the order id as file name, and compare those bytes with the returned base64.
 */
using System;
using System.IO;
using System.Linq;
using iTextSharp.text;
using iTextSharp.text.pdf;
using MerchantBLLWPF.Modelos;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    /// <summary>
    /// Also holds the helpers shared with other test classes, so they are public and static.
    /// </summary>
    public class PdfTests
    {
        /// <summary>A carrier label as the marketplaces send it: pages of the given size, each with its own text.</summary>
        public static byte[] Etiqueta(Rectangle size, params string[] paginas)
        {
            // The writer closes the stream when the document closes; MemoryStream.ToArray still
            // returns its contents after that.
            using (var ms = new MemoryStream())
            {
                // Margins of 10 points on every side.
                var doc = new Document(size, 10, 10, 10, 10);
                // The writer must be attached before Open, or nothing is written to the stream.
                PdfWriter.GetInstance(doc, ms);
                doc.Open();
                for (int i = 0; i < paginas.Length; i++)
                {
                    // Open already starts the first page, so a new page is begun only before the
                    // second and later entries.
                    if (i > 0) doc.NewPage();
                    // Each '\n'-separated line becomes its own paragraph, so every line lands on
                    // its own text line.
                    foreach (var linea in paginas[i].Split('\n')) doc.Add(new Paragraph(linea));
                }
                doc.Close();
                // ToArray runs after Close, which writes the trailer ending in %%EOF.
                return ms.ToArray();
            }
        }

        /// <summary>Runs a label layout on a three-page letter label (as the carriers send them) for an order and tells
        /// "name WxH pages" of what it wrote (sizes in points), or "name 0" when it failed; what it returns must be the
        /// file it wrote.</summary>
        public static string Hojas(string nombre, Func<string, string, string> hacer, string pedido)
        {
            // A three-page letter PDF (612 x 792 points), base64-encoded, is fed to the layout
            // under test.
            string r = hacer(Convert.ToBase64String(Etiqueta(PageSize.Letter, "Guia pagina 1", "Guia pagina 2", "Guia pagina 3")), pedido);
            // "0" means the layout failed; the entry then reads, for example, "DHL 0".
            if (r == "0") return nombre + " 0";
            var pdf = Convert.FromBase64String(r);
            // The returned bytes must equal the file the layout wrote under the order id.
            Assert.Equal(pdf, File.ReadAllBytes(Path.Combine(TestDb.Guias(), pedido + ".pdf")));
            // Only the first page is measured: a 10 cm width of 283.46 points rounds to 283.
            using (var d = UglyToad.PdfPig.PdfDocument.Open(pdf))
                return string.Format("{0} {1}x{2} {3}", nombre, Math.Round(d.GetPage(1).Width), Math.Round(d.GetPage(1).Height), d.NumberOfPages);
        }

        public static string Texto(byte[] pdf)
        {
            // Pages are joined with '\n' and words with single spaces, so callers can split by
            // page and match phrases such as "Guia: 794611112222".
            using (var d = UglyToad.PdfPig.PdfDocument.Open(pdf))
                return string.Join("\n", d.GetPages().Select(p => string.Join(" ", p.GetWords().Select(w => w.Text))));
        }

        [Fact]
        public void Base64ConverterStampsOrderSkuAndQuantityOnEveryPage()
        {
            // 288 x 432 points is a 4 x 6 inch label, with two pages of two lines each.
            var label = Etiqueta(new Rectangle(288, 432), "MERCADO ENVIOS\nGUIA 4455", "MERCADO ENVIOS\nGUIA 4456");
            // The "MercadoEnvios" argument selects the layout that places the stamp.
            string b64 = new clsPDF().Base64Converter(Convert.ToBase64String(label), "7001", "P-55", "SKU-XYZ", 2, "MercadoEnvios", 1, "REF-1");

            var salida = Convert.FromBase64String(b64);
            // The stamped PDF is also saved as 7001.pdf.
            Assert.Equal(salida, File.ReadAllBytes(Path.Combine(TestDb.Guias(), "7001.pdf")));
            var texto = Texto(salida);
            Assert.Contains("GUIA 4455", texto);
            // The MercadoEnvios layout writes order, reference, SKU and quantity as lines at (50, 200) on each page.
            Assert.All(texto.Split('\n'), pagina =>
            {
                foreach (var t in new[] { "SO: 7001", "Reference: REF-1", "SKU: P-55", "SKU-XYZ", "QTY: 2" }) Assert.Contains(t, pagina);
            });
        }

        [Fact]
        public void Base64ConverterGivesBackTheInputWhenItIsNoPdf()
        {
            // Three bytes are valid base64 but no PDF.
            string notPdf = Convert.ToBase64String(new byte[] { 1, 2, 3 });
            // Non-PDF input is returned as given, not replaced by "0".
            Assert.Equal(notPdf, new clsPDF().Base64Converter(notPdf, "7002", "P", "S", 1, "ENVIA", 1, "R"));
        }

        [Fact]
        public void CreateSplitPdfWritesOneFilePerPageAndMergeJoinsThem()
        {
            // Guias() is called here for its effect alone; the returned path is not used.
            TestDb.Guias();
            var label = Etiqueta(PageSize.A6, "Pagina uno", "Pagina dos", "Pagina tres");
            var pdf = new clsPDF();
            // The result holds one file path per page, in page order.
            string[] partes = pdf.CreateSplitPDF(Convert.ToBase64String(label), "7003");
            Assert.Equal(3, partes.Length);
            Assert.Contains("Pagina dos", Texto(File.ReadAllBytes(partes[1])));

            string unido = Path.Combine(TestDb.Guias(), "7003-merged.pdf");
            // The merge takes base64 content, so each split file is read and re-encoded first.
            pdf.CreateMergedPDF(unido, partes.Select(p => Convert.ToBase64String(File.ReadAllBytes(p))).ToArray(), "Fedex");
            Assert.True(pdf.ValidaPDF(unido));
            // The merged text lists the pages in their original order.
            Assert.Equal(new[] { "Pagina uno", "Pagina dos", "Pagina tres" }, Texto(File.ReadAllBytes(unido)).Split('\n'));
        }
    
        [Fact]
        public void ReadsTheTrackingBarcodesOfEachLabelPage()
        {
            byte[] label;
            using (var ms = new MemoryStream())
            {
                // A 4 x 6 inch page, built without the helper because each page needs a barcode
                // image instead of text.
                var doc = new Document(new Rectangle(288, 432));
                var w = PdfWriter.GetInstance(doc, ms);
                doc.Open();
                foreach (var codigo in new[] { "JJD0001110001", "JJD0002220002" })
                {
                    // iText ignores a new page on a still-empty page, so the first pass adds no
                    // blank page and the label has two pages.
                    doc.NewPage();
                    // With null colors the barcode is drawn with the default colors, and the code
                    // is printed as text below it.
                    var img = new Barcode128 { Code = codigo, CodeType = Barcode.CODE128 }.CreateImageWithBarcode(w.DirectContent, null, null);
                    // Doubling the size keeps the bars wide enough to be read from the page.
                    img.ScalePercent(200);
                    img.SetAbsolutePosition(20, 250);
                    w.DirectContent.AddImage(img);
                }
                doc.Close();
                label = ms.ToArray();
            }
            // The three tables are cleared so the counts below cover only this run.
            TestDb.Exec("DELETE FROM sale_order_header WHERE sale_order_id = 7010; DELETE FROM shipping_label_info WHERE sale_order_id = 7010; DELETE FROM sale_order_tracking_number WHERE sale_order_id = 7010");
            TestDb.Exec("INSERT INTO sale_order_header (sale_order_id, customer_id, carrier_id, shipment_provider, reference_order_number, count_items) VALUES (7010, 100, 5, 'DPD', 'REF-7010', 1)");
            TestDb.Guias();
            // The result is not used; the test checks the rows the call stores.
            new clsPDF().LeeCodigoBarrasDePDF(Convert.ToBase64String(label), "7010", 1);
            // MIN and MAX prove that both distinct codes were stored, one per page.
            Assert.Equal(new[] { "JJD0001110001", "JJD0002220002" }, new[] {
                TestDb.Scalar("SELECT MIN(tracking_number) FROM sale_order_tracking_number WHERE sale_order_id = 7010"),
                TestDb.Scalar("SELECT MAX(tracking_number) FROM sale_order_tracking_number WHERE sale_order_id = 7010") });
            // One shipping_label_info row per page read.
            Assert.Equal(2L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM shipping_label_info WHERE sale_order_id = 7010")));
        }

        [Fact]
        public void Base64ConvertStampsInMemory()
        {
            var label = Etiqueta(new Rectangle(288, 432), "DHL\nGUIA 5566");
            // The file is deleted first so the final check proves this method writes none.
            File.Delete(Path.Combine(TestDb.Guias(), "7021.pdf"));
            var salida = Convert.FromBase64String(new clsPDF().Base64Convert(Convert.ToBase64String(label), "7021", "P-21", "SKU-21", 3, "DHL", 1, "REF-21"));
            var texto = Texto(salida);
            // The PDF ends at its %%EOF, with none of the stream's spare capacity after it.
            Assert.EndsWith("%%EOF", System.Text.Encoding.ASCII.GetString(salida).TrimEnd());
            foreach (var t in new[] { "GUIA 5566", "SO: 7021", "Reference: REF-21", "SKU: P-21", "SKU-21", "QTY: 3" }) Assert.Contains(t, texto);
            // Unlike Base64Converter, Base64Convert returns the stamped PDF and leaves no 7021.pdf
            // behind.
            Assert.False(File.Exists(Path.Combine(TestDb.Guias(), "7021.pdf")));
        }

        [Fact]
        public void Base64ConverterZplAddsTheOrderAfterTheSenderLine()
        {
            // One label with a BILL SENDER field; the order data is expected right after that
            // field.
            const string zpl = "^XA\n^FO478,262^AdN,0,0^FWN^FH^FDBILL SENDER^FS\n^FO40,40^FDGuia 1^FS\n^XZ\n";
            string b64 = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(zpl));
            var pdf = new clsPDF();
            // One label comes back as ZPL text; stamping its own output again adds nothing twice.
            string una = pdf.Base64ConverterZPL(b64, "7022", "P-22", "SKU-22", 2, "FEDEX", 1, "REF-22");
            // The stamp lines follow the sender field's ^FS directly, each with its own ^FO
            // position.
            Assert.Contains("^FDBILL SENDER^FS\n^FO360,882^AdN,0,0^FWN^FH^FDSO:7022^FS\n^FO360,902^AdN,0,0^FWN^FH^FDREFERENCE:REF-22^FS", una);
            Assert.Contains("^FDQTY:2^FS", una);
            // Feeding the stamped output back in returns the same text, so a label is never
            // stamped twice.
            string otra = pdf.Base64ConverterZPL(Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(una)), "7022", "P-22", "SKU-22", 2, "FEDEX", 1, "REF-22");
            Assert.Equal(una, otra);
            // Several labels, as GetLabelZPL gives them: each is stamped, each followed by "|".
            var varias = pdf.Base64ConverterZPL(b64 + "|" + b64 + "|", "7022", "P-22", "SKU-22", 2, "FEDEX", 1, "REF-22").Split('|');
            Assert.Equal(3, varias.Length);
            Assert.Contains("^FDSO:7022^FS", varias[1]);
            string archivo = Path.Combine(TestDb.Guias(), "7022.zpl");
            Assert.True(pdf.CreateFileZPL(varias[0], archivo));
            // The file holds the ZPL text followed by one line break.
            Assert.Equal(varias[0] + Environment.NewLine, File.ReadAllText(archivo));
        }

        [Fact]
        public void ConvertsALabelIntoImagesOnly()
        {
            // Two letter-size pages, each with text.
            var label = Convert.ToBase64String(Etiqueta(PageSize.Letter, "GUIA 7023", "GUIA 7024"));
            var pdf = new clsPDF();
            // The pages become images: PdfPig finds no words but finds images on every page.
            var imagenes = Convert.FromBase64String(pdf.ConviertePDFEditable(label));
            Assert.EndsWith("%%EOF", System.Text.Encoding.ASCII.GetString(imagenes).TrimEnd());
            using (var d = UglyToad.PdfPig.PdfDocument.Open(imagenes))
            {
                Assert.Equal(2, d.NumberOfPages);
                Assert.All(d.GetPages(), p => { Assert.Empty(p.GetWords()); Assert.NotEmpty(p.GetImages()); });
            }
            // The second variant also keeps two pages; only the first page is checked for text.
            imagenes = Convert.FromBase64String(pdf.ConviertePDFEditableShopee(label));
            Assert.EndsWith("%%EOF", System.Text.Encoding.ASCII.GetString(imagenes).TrimEnd());
            using (var d = UglyToad.PdfPig.PdfDocument.Open(imagenes))
            {
                Assert.Equal(2, d.NumberOfPages);
                Assert.Empty(d.GetPage(1).GetWords());
            }
            // Non-PDF input gives "0" here, unlike Base64Converter, which returns its input.
            Assert.Equal("0", pdf.ConviertePDFEditable(Convert.ToBase64String(new byte[] { 1, 2, 3 })));
        }

        [Fact]
        public void AgregaImagenPutsTheLogoOnEveryPage()
        {
            var label = Etiqueta(new Rectangle(288, 432), "RAPPI\nGUIA 7025", "RAPPI\nGUIA 7026");
            // Unlike Base64Converter, the quantity and last argument are passed as strings.
            var salida = Convert.FromBase64String(new clsPDF().AgregaImagen(Convert.ToBase64String(label), "7025", "P", "S", "1", "Rappi", "1"));
            Assert.Equal(salida, File.ReadAllBytes(Path.Combine(TestDb.Guias(), "7025.pdf")));
            using (var d = UglyToad.PdfPig.PdfDocument.Open(salida))
                Assert.All(d.GetPages(), p => { Assert.Contains("RAPPI", p.Text); Assert.NotEmpty(p.GetImages()); });
        }
    }
}
