using System;
using System.IO;
using System.Linq;
using iTextSharp.text;
using iTextSharp.text.pdf;
using MerchantBLLWPF.Modelos;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    public class PdfTests
    {
        /// <summary>A carrier label as the marketplaces send it: pages of the given size, each with its own text.</summary>
        public static byte[] Etiqueta(Rectangle size, params string[] paginas)
        {
            using (var ms = new MemoryStream())
            {
                var doc = new Document(size, 10, 10, 10, 10);
                PdfWriter.GetInstance(doc, ms);
                doc.Open();
                for (int i = 0; i < paginas.Length; i++)
                {
                    if (i > 0) doc.NewPage();
                    foreach (var linea in paginas[i].Split('\n')) doc.Add(new Paragraph(linea));
                }
                doc.Close();
                return ms.ToArray();
            }
        }

        public static string Texto(byte[] pdf)
        {
            using (var d = UglyToad.PdfPig.PdfDocument.Open(pdf))
                return string.Join("\n", d.GetPages().Select(p => string.Join(" ", p.GetWords().Select(w => w.Text))));
        }

        [Fact]
        public void Base64ConverterStampsOrderSkuAndQuantityOnEveryPage()
        {
            var label = Etiqueta(new Rectangle(288, 432), "MERCADO ENVIOS\nGUIA 4455", "MERCADO ENVIOS\nGUIA 4456");
            string b64 = new clsPDF().Base64Converter(Convert.ToBase64String(label), "7001", "P-55", "SKU-XYZ", 2, "MercadoEnvios", 1, "REF-1");

            var salida = Convert.FromBase64String(b64);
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
            string notPdf = Convert.ToBase64String(new byte[] { 1, 2, 3 });
            Assert.Equal(notPdf, new clsPDF().Base64Converter(notPdf, "7002", "P", "S", 1, "ENVIA", 1, "R"));
        }

        [Fact]
        public void CreateSplitPdfWritesOneFilePerPageAndMergeJoinsThem()
        {
            TestDb.Guias();
            var label = Etiqueta(PageSize.A6, "Pagina uno", "Pagina dos", "Pagina tres");
            var pdf = new clsPDF();
            string[] partes = pdf.CreateSplitPDF(Convert.ToBase64String(label), "7003");
            Assert.Equal(3, partes.Length);
            Assert.Contains("Pagina dos", Texto(File.ReadAllBytes(partes[1])));

            string unido = Path.Combine(TestDb.Guias(), "7003-merged.pdf");
            pdf.CreateMergedPDF(unido, partes.Select(p => Convert.ToBase64String(File.ReadAllBytes(p))).ToArray(), "Fedex");
            Assert.True(pdf.ValidaPDF(unido));
            Assert.Equal(new[] { "Pagina uno", "Pagina dos", "Pagina tres" }, Texto(File.ReadAllBytes(unido)).Split('\n'));
        }
    
        [Fact]
        public void ReadsTheTrackingBarcodesOfEachLabelPage()
        {
            byte[] label;
            using (var ms = new MemoryStream())
            {
                var doc = new Document(new Rectangle(288, 432));
                var w = PdfWriter.GetInstance(doc, ms);
                doc.Open();
                foreach (var codigo in new[] { "JJD0001110001", "JJD0002220002" })
                {
                    doc.NewPage();
                    var img = new Barcode128 { Code = codigo, CodeType = Barcode.CODE128 }.CreateImageWithBarcode(w.DirectContent, null, null);
                    img.ScalePercent(200);
                    img.SetAbsolutePosition(20, 250);
                    w.DirectContent.AddImage(img);
                }
                doc.Close();
                label = ms.ToArray();
            }
            TestDb.Exec("DELETE FROM sale_order_header WHERE sale_order_id = 7010; DELETE FROM shipping_label_info WHERE sale_order_id = 7010; DELETE FROM sale_order_tracking_number WHERE sale_order_id = 7010");
            TestDb.Exec("INSERT INTO sale_order_header (sale_order_id, customer_id, carrier_id, shipment_provider, reference_order_number, count_items) VALUES (7010, 100, 5, 'DPD', 'REF-7010', 1)");
            TestDb.Guias();
            new clsPDF().LeeCodigoBarrasDePDF(Convert.ToBase64String(label), "7010", 1);
            Assert.Equal(new[] { "JJD0001110001", "JJD0002220002" }, new[] {
                TestDb.Scalar("SELECT MIN(tracking_number) FROM sale_order_tracking_number WHERE sale_order_id = 7010"),
                TestDb.Scalar("SELECT MAX(tracking_number) FROM sale_order_tracking_number WHERE sale_order_id = 7010") });
            Assert.Equal(2L, Convert.ToInt64(TestDb.Scalar("SELECT COUNT(*) FROM shipping_label_info WHERE sale_order_id = 7010")));
        }
    }
}
